' Shows the details of a selected backup and collects and checks the settings for a scheduled
' backup. For a selected periodic backup, its PERIOD row is read and the OPT text is parsed back
' into a readable interval, weekday list or day of month, plus a start time. A selected mirror
' backup is shown straight from its list columns, with no database read. blnSetSchedule first runs
' blnSetPeriRobo, then blnExamTime where a time is needed, and leaves its results in the form
' fields strSrc, strDst, strRobo, strSC, strOption, strTime and strSche. A caller should use those
' fields only after the function returns True.
Option Explicit On

Imports System.IO

Partial Public Class frmMain
    Inherits Form

    ''' <summary>
    ''' Fills txtDetail for the selected periodic backup. The PID in the item's first column selects
    ''' the PERIOD row, and TYPE picks how OPT is sliced. OPT is expected in the same text form that
    ''' blnSetSchedule builds in strSche. A TYPE other than MINUTE, WEEKLY or MONTHLY leaves
    ''' txtDetail unchanged.
    ''' </summary>
    Private Sub lvPdG_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvPdG.SelectedIndexChanged
        Dim lvItem As New ListViewItem
        Dim dtPd As New DataTable
        Dim intIndex, intNum, lngLast, strPID, SRC, DST
        Dim strType, strOpt, num
        Dim strTime As Object = ""
        Dim strTimeR As Object = ""
        Dim strTimeS As Object = ""

        If lvPdG.SelectedItems.Count > 0 Then
            intIndex = lvPdG.SelectedItems.Item(0).Index
            lvItem = lvPdG.Items.Item(intIndex)
            strPID = lvItem.Text
            strSQLPd.CommandText = "SELECT * FROM PERIOD WHERE PID = " & strPID

            ' A new table is filled for each selection, and only Rows(0) is read, so each PID is
            ' expected to match one row.
            adpPd.Fill(dtPd)
            SRC = dtPd.Rows(0)("SRC_P")
            DST = dtPd.Rows(0)("DST_P")
            strType = dtPd.Rows(0)("TYPE")
            strOpt = dtPd.Rows(0)("OPT")

            Select Case strType
                Case "MINUTE"
                    strTimeR = "実行間隔"
                    ' The +4 skips "/mo" and the space after it. For "/sc MINUTE /mo 720", "/mo"
                    ' starts at 12, so the slice runs from 16 to the end (18) and gives "720".
                    intNum = InStr(strOpt, "/mo") + 4
                    lngLast = Len(strOpt)
                    num = Mid(strOpt, intNum, lngLast - intNum + 1)

                    ' Only the seven intervals that blnSetSchedule can write get a label. Any
                    ' other value leaves strTime empty, so the interval line shows blank.
                    Select Case num
                        ' num is text cut from OPT, so each Case compares it with a number. "720"
                        ' therefore matches Case 720.
                        Case 720
                            strTime = "12時間毎"
                        Case 360
                            strTime = "6時間毎"
                        Case 240
                            strTime = "4時間毎"
                        Case 120
                            strTime = "2時間毎"
                        Case 60
                            strTime = "1時間毎"
                        Case 30
                            strTime = "30分毎"
                        Case 10
                            strTime = "10分毎"
                    End Select
                    ' Each label is padded and followed by a tab and a colon so the values line up
                    ' in the text box. The MINUTE layout has no time line because the hourly form
                    ' stores no start time.
                    txtDetail.Text = "バックアップID　 " & vbTab & ": " & strPID & vbCrLf &
                                  "コピー元         " & vbTab & ": " & SRC & vbCrLf &
                                  "コピー先         " & vbTab & ": " & DST & vbCrLf &
                                  "バックアップ種別 " & vbTab & ": " & strTimeR & vbCrLf &
                                  "バックアップ間隔 " & vbTab & ": " & strTime
                Case "WEEKLY"
                    strTimeR = "毎週"
                    ' Days are tested in fixed Sunday-to-Saturday order, so the list always shows
                    ' in that order whatever order is stored. strTime starts as "", which tells the
                    ' first day found from the later days that get a comma.
                    If InStr(strOpt, "SUN") > 0 Then
                        strTime = "日曜日"
                    End If
                    If InStr(strOpt, "MON") > 0 Then
                        If strTime = "" Then strTime = "月曜日" Else strTime &= ", 月曜日"
                    End If
                    If InStr(strOpt, "TUE") > 0 Then
                        If strTime = "" Then strTime = "火曜日" Else strTime &= ", 火曜日"
                    End If
                    If InStr(strOpt, "WED") > 0 Then
                        If strTime = "" Then strTime = "水曜日" Else strTime &= ", 水曜日"
                    End If
                    If InStr(strOpt, "THU") > 0 Then
                        If strTime = "" Then strTime = "木曜日" Else strTime &= ", 木曜日"
                    End If
                    If InStr(strOpt, "FRI") > 0 Then
                        If strTime = "" Then strTime = "金曜日" Else strTime &= ", 金曜日"
                    End If
                    If InStr(strOpt, "SAT") > 0 Then
                        If strTime = "" Then strTime = "土曜日" Else strTime &= ", 土曜日"
                    End If
                    ' The time is everything after "/st ". For "/sc WEEKLY /d MON,FRI /st 09:00",
                    ' "/st" is at 23, so the slice is characters 27 to 31, which gives "09:00".
                    intNum = InStr(strOpt, "/st") + 4
                    lngLast = Len(strOpt)
                    strTimeS = Mid(strOpt, intNum, lngLast - intNum + 1)
                    txtDetail.Text = "バックアップID 　" & vbTab & ": " & strPID & vbCrLf &
                                  "コピー元         " & vbTab & ": " & SRC & vbCrLf &
                                  "コピー先         " & vbTab & ": " & DST & vbCrLf &
                                  "バックアップ種別 " & vbTab & ": " & strTimeR & vbCrLf &
                                  "実行曜日 　　　　" & vbTab & ": " & strTime & vbCrLf &
                                  "実行時刻　　　　 " & vbTab & ": " & strTimeS

                Case "MONTHLY"
                    strTimeR = "毎月"
                    ' The day number sits between "/d " and " /st". For "/sc MONTHLY /d 15 /st
                    ' 09:00", intNum is 13 + 3 = 16 and " /st" is found at 18, so Mid takes 18 -
                    ' 16 = 2 characters, which gives "15".
                    intNum = InStr(strOpt, "/d") + 3
                    lngLast = InStr(strOpt, " /st")
                    num = Mid(strOpt, intNum, lngLast - intNum)
                    ' The "日" suffix turns "15" into "15日" for display.
                    strTime = num & "日"
                    intNum = InStr(strOpt, "/st") + 4
                    lngLast = Len(strOpt)
                    strTimeS = Mid(strOpt, intNum, lngLast - intNum + 1)
                    txtDetail.Text = "バックアップID　 " & vbTab & ": " & strPID & vbCrLf &
                                  "コピー元         " & vbTab & ": " & SRC & vbCrLf &
                                  "コピー先         " & vbTab & ": " & DST & vbCrLf &
                                  "バックアップ種別 " & vbTab & ": " & strTimeR & vbCrLf &
                                  "実行日　 　　　　" & vbTab & ": " & strTime & vbCrLf &
                                  "実行時刻　　　　 " & vbTab & ": " & strTimeS
            End Select

        End If

        ' Runs whether or not a row was selected, so the table made at the top is always released.
        dtPd.Dispose()

    End Sub

    ''' <summary>
    ''' Shows a mirror backup from its ListView columns only. It repeats what
    ''' lvMrG_SelectedIndexChanged does, so clicking a row that is already selected, which does not
    ''' change the selection, still refreshes the details.
    ''' </summary>
    Private Sub lvMrG_Click(sender As Object, e As EventArgs) Handles lvMrG.Click
        Dim lvItem As New ListViewItem
        Dim intIndex, strID, strSrc, strDst

        If lvMrG.SelectedItems.Count > 0 Then
            intIndex = lvMrG.SelectedItems.Item(0).Index
            lvItem = lvMrG.Items.Item(intIndex)
            strID = lvItem.Text
            ' Expects each row to have at least three columns: ID, source and destination.
            strSrc = lvItem.SubItems(1).Text
            strDst = lvItem.SubItems(2).Text
            txtDetail.Text = "バックアップID　 " & vbTab & ": " & strID & vbCrLf &
                              "コピー元         " & vbTab & ": " & strSrc & vbCrLf &
                              "コピー先         " & vbTab & ": " & strDst
        End If

    End Sub

    ''' <summary>
    ''' Refreshes the mirror details when the selection moves, including moves made with the
    ''' keyboard. When the selection is cleared, the previous text stays.
    ''' </summary>
    Private Sub lvMrG_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvMrG.SelectedIndexChanged
        Dim lvItem As New ListViewItem
        Dim intIndex, strID, strSrc, strDst

        If lvMrG.SelectedItems.Count > 0 Then
            intIndex = lvMrG.SelectedItems.Item(0).Index
            lvItem = lvMrG.Items.Item(intIndex)
            strID = lvItem.Text
            strSrc = lvItem.SubItems(1).Text
            strDst = lvItem.SubItems(2).Text
            txtDetail.Text = "バックアップID　 " & vbTab & ": " & strID & vbCrLf &
                              "コピー元         " & vbTab & ": " & strSrc & vbCrLf &
                              "コピー先         " & vbTab & ": " & strDst
        End If

    End Sub

    ''' <summary>
    ''' Checks the source and destination folder boxes and builds the copy command in strRobo. It
    ''' returns False after showing a message at the first failed check. The order of checks is:
    ''' both filled in, source exists, destination exists, and each path is 255 characters or fewer.
    ''' </summary>
    Private Function blnSetPeriRobo() As Boolean
        blnSetPeriRobo = False
        ' strRobo is emptied first, so a failed check never leaves an earlier command in place.
        strSrc = ""
        strDst = ""
        strRobo = ""

        strSrc = Trim(txtPeriodSrc.Text)
        strDst = Trim(txtPeriodDest.Text)

        ' The paths are trimmed first, so a box holding only spaces counts as empty.
        If strSrc = "" Or strDst = "" Then
            MsgBox("コピー元、コピー先は必須項目です。")
            blnSetPeriRobo = False
            Exit Function
        End If

        If Directory.Exists(strSrc) = False Then
            MsgBox("コピー元のフォルダがありません。")
            blnSetPeriRobo = False
            Exit Function
        End If

        If Directory.Exists(strDst) = False Then
            MsgBox("コピー先のフォルダがありません。")
            blnSetPeriRobo = False
            Exit Function
        End If

        If Len(strSrc) > 255 Or Len(strDst) > 255 Then
            MsgBox("コピー元、コピー先は255文字以下で指定してください。")
            blnSetPeriRobo = False
            Exit Function
        End If

        ' Chr(34) puts quotes around each path so a path with spaces stays one argument. The
        ' robocopy switches used are /E (include subfolders, even empty ones), /R:3 (three
        ' retries) and /W:5 (five-second waits). The trailing CRLF ends the command as a complete
        ' line.
        strRobo = "robocopy " & Chr(34) & strSrc & Chr(34) & " " & Chr(34) & strDst & Chr(34) & " /E /R:3 /W:5 /XJD" & vbCrLf
        blnSetPeriRobo = True
    End Function

    ''' <summary>
    ''' Checks that a start time has the shape hh:mm: five characters, two numeric ones, a colon,
    ''' then two numeric ones. "09:30" passes, while "9:30" fails on length. On failure it shows its
    ''' own message, so callers only need to test the result.
    ''' </summary>
    Public Function blnExamTime(ByVal TimeText As String)
        blnExamTime = False
        If Len(TimeText) = 5 Then
            ' Only the shape is tested. The hour and minute values are not checked against any
            ' range.
            If IsNumeric(Mid(TimeText, 1, 2)) And IsNumeric(Mid(TimeText, 4, 2)) And (Mid(TimeText, 3, 1) = ":") Then
                '検証正常。
                blnExamTime = True
            Else
                MsgBox("実行時刻は半角英数字で24時間、hh:mmの形式で入力してください。", MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox("実行時刻は半角英数字で24時間、hh:mmの形式で入力してください。", MsgBoxStyle.Exclamation)
        End If
        Return blnExamTime
    End Function

    ''' <summary>
    ''' Builds the schedule settings from the form after the folder checks pass. strSC holds the
    ''' type, strOption holds the minutes, day codes or day number, and strSche holds the full text.
    ''' For example, weekly on Monday and Friday at 09:00 gives "/sc WEEKLY /d MON,FRI /st 09:00".
    ''' It returns False, with a message already shown, when anything is missing or invalid.
    ''' </summary>
    Private Function blnSetSchedule() As Boolean
        blnSetSchedule = False
        strOption = ""
        strTime = ""
        strSC = ""
        strSche = ""

        ' When the folder checks fail, nothing below runs. The function stays False and the
        ' message from blnSetPeriRobo is the only one shown.
        If blnSetPeriRobo() = True Then
            ' The interval buttons are tested from 12 hours down to 10 minutes, and the first one
            ' checked wins. The interval is stored in minutes, so 12 hours becomes 720. No start
            ' time is read, and strTime stays empty.
            If rdHourly.Checked = True Then
                strSC = "MINUTE"
                If rd12h.Checked = True Then
                    strOption = "720"
                    strSche = "/sc MINUTE /mo 720"
                    blnSetSchedule = True
                Else
                    If rd6h.Checked = True Then
                        strOption = "360"
                        strSche = "/sc MINUTE /mo 360"
                        blnSetSchedule = True
                    Else
                        If rd4h.Checked = True Then
                            strOption = "240"
                            strSche = "/sc MINUTE /mo 240"
                            blnSetSchedule = True
                        Else
                            If rd2h.Checked = True Then
                                strOption = "120"
                                strSche = "/sc MINUTE /mo 120"
                                blnSetSchedule = True
                            Else

                                If rd1h.Checked = True Then
                                    strOption = "60"
                                    strSche = "/sc MINUTE /mo 60"
                                    blnSetSchedule = True

                                Else
                                    If rd30m.Checked = True Then
                                        strOption = "30"
                                        strSche = "/sc MINUTE /mo 30"
                                        blnSetSchedule = True
                                    Else
                                        If rd10m.Checked = True Then
                                            strOption = "10"
                                            strSche = "/sc MINUTE /mo 10"
                                            blnSetSchedule = True
                                        Else
                                            '実行間隔が選ばれていない場合。
                                            MsgBox("実行間隔を選択してください。", MsgBoxStyle.Exclamation)
                                            blnSetSchedule = False
                                        End If
                                    End If
                                End If
                            End If

                        End If
                    End If
                End If

            ElseIf rdWeekly.Checked = True Then
                strSC = "WEEKLY"

                ' Checked days are joined with commas in Sunday-to-Saturday order. With Monday and
                ' Friday checked, strOption becomes "MON,FRI". This is the order the detail view
                ' reads them back in.
                If ckSun.Checked = True Then
                    strOption = "SUN"
                End If
                If ckMon.Checked = True Then
                    If strOption = "" Then
                        strOption = "MON"
                    Else
                        strOption &= ",MON"
                    End If
                End If
                If ckTue.Checked = True Then
                    If strOption = "" Then
                        strOption = "TUE"
                    Else
                        strOption &= ",TUE"
                    End If
                End If
                If ckWed.Checked = True Then
                    If strOption = "" Then
                        strOption = "WED"
                    Else
                        strOption &= ",WED"
                    End If
                End If
                If ckThu.Checked = True Then
                    If strOption = "" Then
                        strOption = "THU"
                    Else
                        strOption &= ",THU"
                    End If
                End If
                If ckFri.Checked = True Then
                    If strOption = "" Then
                        strOption = "FRI"
                    Else
                        strOption &= ",FRI"
                    End If
                End If
                If ckSat.Checked = True Then
                    If strOption = "" Then
                        strOption = "SAT"
                    Else
                        strOption &= ",SAT"
                    End If
                End If
                ' At least one day is required before the time is checked.
                If strOption = "" Then
                    MsgBox("実行する曜日を指定してください", MsgBoxStyle.Exclamation)
                    blnSetSchedule = False
                Else
                    ' The time is validated only after a day is present, so the user sees at most
                    ' one message per attempt.
                    If blnExamTime(txtTime.Text) = True Then
                        strTime = txtTime.Text
                        strSche = "/sc WEEKLY /d " & strOption & " /st " & strTime
                        blnSetSchedule = True
                    Else
                        blnSetSchedule = False
                    End If
                End If

            ElseIf rdMonthly.Checked = True Then
                strSC = "MONTHLY"

                ' The first checked button from rd01 to rd31 sets the day number. 15 gives
                ' strOption "15" and strSche "/sc MONTHLY /d 15 /st …".
                If rd01.Checked = True Then
                    strOption = "1"
                ElseIf rd02.Checked = True Then
                    strOption = "2"
                ElseIf rd03.Checked = True Then
                    strOption = "3"
                ElseIf rd04.Checked = True Then
                    strOption = "4"
                ElseIf rd05.Checked = True Then
                    strOption = "5"
                ElseIf rd06.Checked = True Then
                    strOption = "6"
                ElseIf rd07.Checked = True Then
                    strOption = "7"
                ElseIf rd08.Checked = True Then
                    strOption = "8"
                ElseIf rd09.Checked = True Then
                    strOption = "9"
                ElseIf rd10.Checked = True Then
                    strOption = "10"
                ElseIf rd11.Checked = True Then
                    strOption = "11"
                ElseIf rd12.Checked = True Then
                    strOption = "12"
                ElseIf rd13.Checked = True Then
                    strOption = "13"
                ElseIf rd14.Checked = True Then
                    strOption = "14"
                ElseIf rd15.Checked = True Then
                    strOption = "15"
                ElseIf rd16.Checked = True Then
                    strOption = "16"
                ElseIf rd17.Checked = True Then
                    strOption = "17"
                ElseIf rd18.Checked = True Then
                    strOption = "18"
                ElseIf rd19.Checked = True Then
                    strOption = "19"
                ElseIf rd20.Checked = True Then
                    strOption = "20"
                ElseIf rd21.Checked = True Then
                    strOption = "21"
                ElseIf rd22.Checked = True Then
                    strOption = "22"
                ElseIf rd23.Checked = True Then
                    strOption = "23"
                ElseIf rd24.Checked = True Then
                    strOption = "24"
                ElseIf rd25.Checked = True Then
                    strOption = "25"
                ElseIf rd26.Checked = True Then
                    strOption = "26"
                ElseIf rd27.Checked = True Then
                    strOption = "27"
                ElseIf rd28.Checked = True Then
                    strOption = "28"
                ElseIf rd29.Checked = True Then
                    strOption = "29"
                ElseIf rd30.Checked = True Then
                    strOption = "30"
                ElseIf rd31.Checked = True Then
                    strOption = "31"
                End If

                If strOption = "" Then
                    MsgBox("実行する日を指定してください", MsgBoxStyle.Exclamation)
                    blnSetSchedule = False
                Else
                    If blnExamTime(txtTime.Text) = True Then
                        strTime = txtTime.Text
                        strSche = "/sc MONTHLY /d " & strOption & " /st " & strTime
                        blnSetSchedule = True
                    Else
                        blnSetSchedule = False
                    End If
                End If

            Else
                ' Reached when none of the three type buttons is checked, so the user is asked to
                ' choose a backup type and the result stays False.
                If rdHourly.Checked = False And rdWeekly.Checked = False And rdMonthly.Checked = False Then
                    MsgBox("バックアップ種別を選んでください。", MsgBoxStyle.Exclamation)
                Else
                    MsgBox("Errorが発生しました。", MsgBoxStyle.Exclamation)
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Copies the chosen folder into the source box only when the dialog returns OK. Cancelling
    ''' leaves the box as it was.
    ''' </summary>
    Private Sub btnPreodSrc_Click(sender As Object, e As EventArgs) Handles btnPreodSrc.Click
        If fbdPreodSrc.ShowDialog(Me) = DialogResult.OK Then txtPeriodSrc.Text = fbdPreodSrc.SelectedPath
    End Sub
    ''' <summary>
    ''' Does the same for the destination box, so both paths go through the folder checks in
    ''' blnSetPeriRobo.
    ''' </summary>
    Private Sub btnPreodDest_Click(sender As Object, e As EventArgs) Handles btnPreodDest.Click
        If fbdPreodDest.ShowDialog(Me) = DialogResult.OK Then txtPeriodDest.Text = fbdPreodDest.SelectedPath
    End Sub

    ''' <summary>
    ''' Clears every choice in the hourly, weekly and monthly groups, then leaves only the hourly
    ''' group enabled. Any earlier day, weekday or interval choice is dropped, so blnSetSchedule
    ''' reports a missing selection until a new one is made.
    ''' </summary>
    Private Sub rdHourly_CheckedChanged(sender As Object, e As EventArgs) Handles rdHourly.CheckedChanged
        Dim rb As RadioButton
        Dim ck As CheckBox

        ' The typed loop variable requires every control in gpHourly and gpMonthly to be a
        ' RadioButton, and every control in gpWeekly to be a CheckBox. Any other control type in
        ' these groups would fail the cast.
        For Each rb In gpHourly.Controls
            rb.Checked = False
        Next

        For Each ck In gpWeekly.Controls
            ck.Checked = False
        Next

        For Each rb In gpMonthly.Controls
            rb.Checked = False
        Next

        gpHourly.Enabled = True
        gpWeekly.Enabled = False
        gpMonthly.Enabled = False
        ' The time box is disabled because hourly schedules carry no start time.
        txtTime.Enabled = False

    End Sub

End Class
