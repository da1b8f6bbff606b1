' Manages the periodic-backup tab. Each entry is stored three ways: a row in the PERIOD table, a
' batch file pd<ID>.bat under strAppPath\pd that holds strRobo, and a Windows scheduled task named
' pd<ID> that runs pd.vbs with the ID. The add, modify, delete and toggle handlers change these
' together, then call UpdatePeriList, which reloads the table into lvPd and resets the input
' controls through ClearRadio. Selecting a list row does the reverse, parsing the stored OPT text
' back into the schedule radio buttons, day boxes and time box. The add and modify handlers read
' the shared fields strSche, strRobo, strSrc, strDst and strSC after blnSetSchedule returns True.
Imports System.IO
Imports System.Text

Partial Public Class frmMain
    Inherits Form

    ''' <summary>
    ''' Runs whenever rdWeekly's Checked changes, in either direction. It clears every choice in all
    ''' three option groups so nothing from another schedule type is kept, then enables only the day
    ''' boxes and the time box. The For Each loops cast each child control, so these groups must
    ''' hold only controls of the declared types.
    ''' </summary>
    Private Sub rdWeekly_CheckedChanged(sender As Object, e As EventArgs) Handles rdWeekly.CheckedChanged
        ' 中の時計をすべて外す
        Dim x As RadioButton
        For Each x In gpHourly.Controls
            x.Checked = False
        Next
        ' 中の曜日をすべて外す
        Dim y As CheckBox
        For Each y In gpWeekly.Controls
            y.Checked = False
        Next
        ' 中の日付をすべて外す
        Dim z As RadioButton
        For Each z In gpMonthly.Controls
            z.Checked = False
        Next

        ' オプションの選択をする
        gpHourly.Enabled = False
        gpWeekly.Enabled = True
        gpMonthly.Enabled = False
        txtTime.Enabled = True

    End Sub
    ''' <summary>
    ''' Does the same clearing as the weekly handler, but leaves only the day-of-month group and the
    ''' time box enabled.
    ''' </summary>
    Private Sub rdMonthly_CheckedChanged(sender As Object, e As EventArgs) Handles rdMonthly.CheckedChanged
        ' 中の時計をすべて外す
        Dim x As RadioButton
        For Each x In gpHourly.Controls
            x.Checked = False
        Next
        ' 中の曜日をすべて外す
        Dim y As CheckBox
        For Each y In gpWeekly.Controls
            y.Checked = False
        Next
        ' 中の日付をすべて外す
        Dim z As RadioButton
        For Each z In gpMonthly.Controls
            z.Checked = False
        Next

        ' オプションの選択をする
        gpHourly.Enabled = False
        gpWeekly.Enabled = False
        gpMonthly.Enabled = True
        txtTime.Enabled = True

    End Sub
    ''' <summary>
    ''' Rebuilds lvPd from the whole PERIOD table, then blanks the path boxes and resets the
    ''' schedule controls, so every add, change, delete or toggle ends with an empty form.
    ''' </summary>
    Private Sub UpdatePeriList()
        Dim i As Object
        Dim dtPeri As New DataTable

        strSQLPd.CommandText = "SELECT * FROM PERIOD"
        adpPd.Fill(dtPeri)

        lvPd.Items.Clear()
        For i = 0 To dtPeri.Rows.Count - 1
            Dim lvi As New ListViewItem

            ' Column order is a contract: the other handlers read the ID from the item text, the
            ' state at SubItems(1), and the source and destination at SubItems(3) and SubItems(4).
            lvi.Text = dtPeri.Rows(i).Item("PID")

            If dtPeri.Rows(i).Item("STATE_P") = True Then
                ' btnPeriAct decides which way to toggle by comparing the state column with 実行, so
                ' this label must stay identical to that text.
                lvi.SubItems.Add("実行")
            Else
                lvi.SubItems.Add("停止")
            End If

            Select Case dtPeri.Rows(i).Item("TYPE")
                Case "MINUTE"
                    lvi.SubItems.Add("間隔")
                Case "WEEKLY"
                    lvi.SubItems.Add("毎週")
                Case "MONTHLY"
                    lvi.SubItems.Add("毎月")
            End Select
            lvi.SubItems.Add(dtPeri.Rows(i).Item("SRC_P"))
            lvi.SubItems.Add(dtPeri.Rows(i).Item("DST_P"))

            lvPd.Items.Add(lvi)
            lvi = Nothing
        Next

        txtPeriodSrc.Text = ""
        txtPeriodDest.Text = ""

        ClearRadio()

        '後処理
        dtPeri.Dispose()

    End Sub
    ''' <summary>
    ''' Unchecks the three schedule-type buttons and every choice inside their groups, then disables
    ''' the groups and the time box, leaving no schedule type selected.
    ''' </summary>
    Private Sub ClearRadio()
        rdHourly.Checked = False
        rdMonthly.Checked = False
        rdWeekly.Checked = False

        ' 中の時計をすべて外す
        Dim x2 As RadioButton
        For Each x2 In gpHourly.Controls
            x2.Checked = False
        Next
        ' 中の曜日をすべて外す
        Dim y2 As CheckBox
        For Each y2 In gpWeekly.Controls
            y2.Checked = False
        Next
        ' 中の日付をすべて外す
        Dim z2 As RadioButton
        For Each z2 In gpMonthly.Controls
            z2.Checked = False
        Next

        gpHourly.Enabled = False
        gpWeekly.Enabled = False
        gpMonthly.Enabled = False
        ' 13:00 is the time shown whenever no entry is loaded.
        txtTime.Text = "13:00"
        txtTime.Enabled = False

    End Sub

    ''' <summary>
    ''' Creates a new entry. It picks the next ID, lets blnSetSchedule fill the shared schedule
    ''' fields, writes the batch file, then registers and starts the task before storing the row.
    ''' </summary>
    Private Sub btnPeriAdd_Click(sender As Object, e As EventArgs) Handles btnPeriAdd.Click
        Dim idInt, idNum As Object
        Dim strTaskName As String
        Dim dtPeri As New DataTable

        ' 定期バックアップのテーブルを取得
        strSQLPd.CommandText = "SELECT * FROM PERIOD ORDER BY PID"
        adpPd.Fill(dtPeri)
        If dtPeri.Rows.Count = 0 Then
            idInt = 0
            idNum = 1
        Else
            ' Rows are ordered by PID, so the last index holds the highest ID.
            idInt = dtPeri.Rows.Count - 1
            ' The new ID is one more than the highest PID. E.g. PIDs 1, 2, 5 give 6, and an empty
            ' table starts at 1.
            idNum = dtPeri.Rows(idInt).Item("PID") + 1
        End If
        ' 新しいIDを定義
        strTaskName = "pd" & idNum
        ' スケジューラのオプションを定義
        strSche = ""

        If blnSetSchedule() = True Then
            Dim sw As StreamWriter
            Dim strOpt As String

            ' The batch file name matches the task name, e.g. pd6.bat, so modify and delete can
            ' rebuild the path from the ID alone.
            Dim strSBFile As String = strAppPath + "\pd\" + strTaskName + ".bat"
            '１行ずつ書き込む
            sw = New StreamWriter(strSBFile, True, System.Text.Encoding.Default)
            sw.WriteLine(strRobo)
            sw.Close()

            ' スケジュル登録
            strOpt = strSche

            ' strSche held only the schedule options until here. They were copied to strOpt
            ' first because this line replaces them with the whole command. The task has the same
            ' name as the batch file, e.g. pd6, and passes the bare number 6 to pd.vbs.
            strSche = "schtasks /create /tn " & strTaskName & " /tr """ & strAppPath & "\pd\pd.vbs " & idNum & """" & " " & strSche
            ' Shell waits for cmd to finish, so the task exists before it is run.
            Shell("cmd /c " & strSche, AppWinStyle.Hide, True)

            ' Starts the new task once right away, without waiting for it.
            strSche = "schtasks /run /tn " & strTaskName
            Shell("cmd /c " & strSche, AppWinStyle.Hide)

            '定期バックアップのテーブルを更新
            strSQLPd.CommandText = "INSERT INTO PERIOD VALUES(" & idNum & ", True, '" & Replace(strSrc, "'", "''") & "', '" & Replace(strDst, "'", "''") & "', '" & Replace(strSC, "'", "''") & "', '" & Replace(strOpt, "'", "''") & "')"
            ' With no column list, the six values must follow the table's column order. The rest
            ' of the code reads them as PID, STATE_P, SRC_P, DST_P, TYPE and OPT. Single quotes
            ' are doubled to fit inside the SQL literals, and OPT keeps the raw option text that
            ' lvPd_SelectedIndexChanged parses later.
            strSQLPd.ExecuteNonQuery()

            'リストビューを更新
            UpdatePeriList()

            MsgBox(strSrc & "から" & strDst & "への定期バックアップを追加しました。", MsgBoxStyle.Information)
        Else
            ' When blnSetSchedule returns False, no file, task or row is written.
            Exit Sub
        End If

        dtPeri.Dispose()
    End Sub
    ''' <summary>
    ''' Rewrites the selected entry in place under the same ID. The task is deleted and created
    ''' again with the new options, the batch file is replaced and the row is updated.
    ''' </summary>
    Private Sub btnPeriMod_Click(sender As Object, e As EventArgs) Handles btnPeriMod.Click
        Dim idInt As Object
        Dim idStr As String
        Dim Liv As New ListViewItem

        If lvPd.SelectedItems.Count > 0 Then
            ' The ID comes from the item text, which UpdatePeriList fills from PID.
            idInt = lvPd.SelectedItems(0).Index
            Liv = lvPd.Items.Item(idInt)
            idStr = Liv.Text

            If blnSetSchedule() = True Then
                Dim sw As StreamWriter
                Dim strOpt As String
                Dim strDelSC As String
                Dim strSBFile As String

                ' スケジュルの更新
                ' スケジュール削除
                strOpt = strSche

                ' /F makes schtasks delete the task without asking for confirmation.
                strDelSC = "schtasks /delete /tn pd" + idStr + " /F"
                ' Shell waits for the delete to finish before the task is created again.
                Shell("cmd /c " & strDelSC, AppWinStyle.Hide, True)

                ' スケジュール登録
                strSche = "schtasks /create /tn pd" + idStr + " /tr """ & strAppPath & "\pd\pd.vbs " & idStr & """" & " " & strSche
                Shell("cmd /c " & strSche, AppWinStyle.Hide)

                'バッチファイルの更新
                strSBFile = strAppPath + "\pd\pd" + idStr + ".bat"
                ' File.Delete does not throw when the file is missing. Deleting first makes the
                ' append below write a fresh file holding only the new command.
                File.Delete(strSBFile)

                '１行ずつ書き込む
                sw = New StreamWriter(strSBFile, True, System.Text.Encoding.Default)
                sw.WriteLine(strRobo)
                sw.Close()

                '定期バックアップのテーブルを更新
                strSQLPd.CommandText = "UPDATE PERIOD SET SRC_P = '" + Replace(strSrc, "'", "''") + "', DST_P = '" + Replace(strDst, "'", "''") + "', TYPE = '" + Replace(strSC, "'", "''") + "', OPT = '" + Replace(strOpt, "'", "''") + "' WHERE PID = " + idStr
                strSQLPd.ExecuteNonQuery()
                'リストビューを更新
                UpdatePeriList()
                'ラジオボタンなどの初期化
                ClearRadio()
                txtPeriodSrc.Text = ""
                txtPeriodDest.Text = ""
                MsgBox("ID = " & idStr & "の定期バックアップを変更しました。", MsgBoxStyle.Information)
            End If
        Else
            MsgBox("リストから更新したい設定を選んでください。", MsgBoxStyle.Exclamation)
        End If
    End Sub
    ''' <summary>
    ''' Removes the selected entry from all three places: the table row, the scheduled task and the
    ''' batch file, each found from the ID in the first column.
    ''' </summary>
    Private Sub btnPeriDel_Click(sender As Object, e As EventArgs) Handles btnPeriDel.Click
        Dim idInt As Object
        Dim idStr As String
        Dim Liv As New ListViewItem
        Dim strSC As String

        If lvPd.SelectedItems.Count > 0 Then
            idInt = lvPd.SelectedItems(0).Index
            Liv = lvPd.Items.Item(idInt)
            idStr = Liv.Text
            ' The paths are read from the list item before UpdatePeriList rebuilds it, so the
            ' closing message can still show them.
            Dim srcAdd As String = Liv.SubItems(3).Text
            Dim dstAdd As String = Liv.SubItems(4).Text

            '定期バックアップのテーブルを更新
            strSQLPd.CommandText = "DELETE FROM PERIOD WHERE PID = " & idStr
            strSQLPd.ExecuteNonQuery()
            ' スケジュールの削除
            strSC = "schtasks /delete /tn pd" + idStr + " /F"
            Shell("cmd /c " & strSC, AppWinStyle.Hide)
            ' バッチファイルの削除
            File.Delete(strAppPath + "\pd\pd" + idStr + ".bat")
            'リストビューを更新
            UpdatePeriList()
            MsgBox(srcAdd & "から" & dstAdd & "への定期バックアップを削除しました。", MsgBoxStyle.Information)
        Else
            MsgBox("リストから削除したい設定を選んでください。", MsgBoxStyle.Exclamation)
        End If
    End Sub
    ''' <summary>
    ''' Toggles the selected entry. A running entry has its task disabled; a stopped one is enabled
    ''' and then run once at once. Afterwards the new state is written to STATE_P and the list is
    ''' reloaded.
    ''' </summary>
    Private Sub btnPeriAct_Click(sender As Object, e As EventArgs) Handles btnPeriAct.Click
        Dim idInt As Object
        Dim idStr As String
        Dim Liv As New ListViewItem
        Dim stateInt As Boolean
        Dim strSC As String

        If lvPd.SelectedItems.Count > 0 Then
            idInt = lvPd.SelectedItems(0).Index
            Liv = lvPd.Items.Item(idInt)
            idStr = Liv.Text

            If Liv.SubItems(1).Text = "実行" Then
                stateInt = False
                strSC = "schtasks /change /tn pd" + idStr + " /disable"
                Shell("cmd /c " & strSC, AppWinStyle.Hide)
                MsgBox("定期バックアップを停止しました。", MsgBoxStyle.Information)
            Else
                stateInt = True
                strSC = "schtasks /change /tn pd" + idStr + " /enable"
                ' Shell waits for the enable to finish, so the task is enabled before it is run.
                Shell("cmd /c " & strSC, AppWinStyle.Hide, True)
                strSC = "schtasks /run /tn pd" + idStr
                Shell("cmd /c " & strSC, AppWinStyle.Hide)
                MsgBox("定期バックアップを再開しました。", MsgBoxStyle.Information)
            End If

            ' In Visual Basic CInt(True) is -1 and CInt(False) is 0, so the SQL sets STATE_P to -1
            ' or 0.
            strSQLPd.CommandText = "UPDATE PERIOD SET STATE_P = " & CInt(stateInt) & " WHERE PID = " & idStr
            strSQLPd.ExecuteNonQuery()
            UpdatePeriList()
        Else
            MsgBox("リストから変更したい設定を選んでください。", MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected entry back into the form, choosing the controls from its TYPE and the
    ''' text of its OPT column.
    ''' </summary>
    Private Sub lvPd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvPd.SelectedIndexChanged
        Dim idInt, intNum, strOpt, lngLast, strTime, idStr As Object
        Dim Liv As New ListViewItem
        Dim dtPerioChange As New DataTable

        If lvPd.SelectedItems.Count > 0 Then
            ' ClearRadio runs first so no choice from a previously selected entry is left behind.
            ClearRadio()
            txtPeriodSrc.Text = ""
            txtPeriodDest.Text = ""

            idInt = lvPd.SelectedItems(0).Index
            Liv = lvPd.Items.Item(idInt)
            txtPeriodSrc.Text = Liv.SubItems(3).Text
            txtPeriodDest.Text = Liv.SubItems(4).Text

            idStr = Liv.Text
            strSQLPd.CommandText = "SELECT * FROM PERIOD WHERE PID = " & idStr
            adpPd.Fill(dtPerioChange)

            strOpt = dtPerioChange.Rows(0).Item("OPT")

            Select Case dtPerioChange.Rows(0).Item("TYPE")
                Case "MINUTE"
                    rdHourly.Checked = True

                    ' The interval starts four characters after the position of /mo, past "/mo ",
                    ' and runs to the end of OPT. For an OPT of "/mo 30": InStr gives 1, so intNum
                    ' is 5, Len is 6, and Mid(5, 2) gives "30".
                    intNum = InStr(strOpt, "/mo") + 4
                    lngLast = Len(strOpt)
                    strTime = Mid(strOpt, intNum, lngLast - intNum + 1)
                    ' strTime holds a string, but under late binding each Case compares it as a
                    ' number, so "30" matches Case 30. The values are minutes, e.g. 720 for 12
                    ' hours; any other value leaves no interval chosen.
                    Select Case strTime
                        Case 720
                            rd12h.Checked = True
                        Case 360
                            rd6h.Checked = True
                        Case 240
                            rd4h.Checked = True
                        Case 120
                            rd2h.Checked = True
                        Case 60
                            rd1h.Checked = True
                        Case 30
                            rd30m.Checked = True
                        Case 10
                            rd10m.Checked = True
                    End Select

                Case "WEEKLY"
                    ' Checking rdWeekly fires its handler, which clears the day boxes and enables
                    ' their group. So the days must be ticked after this line, not before.
                    rdWeekly.Checked = True

                    ' Each day that OPT names is ticked.
                    If InStr(strOpt, "SUN") > 0 Then
                        ckSun.Checked = True
                    End If
                    If InStr(strOpt, "MON") > 0 Then
                        ckMon.Checked = True
                    End If
                    If InStr(strOpt, "TUE") > 0 Then
                        ckTue.Checked = True
                    End If
                    If InStr(strOpt, "WED") > 0 Then
                        ckWed.Checked = True
                    End If
                    If InStr(strOpt, "THU") > 0 Then
                        ckThu.Checked = True
                    End If
                    If InStr(strOpt, "FRI") > 0 Then
                        ckFri.Checked = True
                    End If
                    If InStr(strOpt, "SAT") > 0 Then
                        ckSat.Checked = True
                    End If

                    ' The time runs from four characters after /st to the end of OPT, so "/st
                    ' 13:00" gives 13:00.
                    intNum = InStr(strOpt, "/st") + 4
                    lngLast = Len(strOpt)
                    strTime = Mid(strOpt, intNum, lngLast - intNum + 1)
                    txtTime.Text = strTime

                Case "MONTHLY"
                    rdMonthly.Checked = True

                    ' The day lies between "/d " and " /st". For "/d 15 /st 13:00": intNum is 1 +
                    ' 3 = 4 and lngLast is 6, so Mid takes 6 - 4 = 2 characters, "15".
                    intNum = InStr(strOpt, "/d") + 3
                    lngLast = InStr(strOpt, " /st")
                    strTime = Mid(strOpt, intNum, lngLast - intNum)
                    ' As with the interval, the day text is compared as a number, so "15" selects
                    ' rd15. Checking rdMonthly above has already cleared the group and enabled it.
                    Select Case strTime
                        Case 1
                            rd01.Checked = True
                        Case 2
                            rd02.Checked = True
                        Case 3
                            rd03.Checked = True
                        Case 4
                            rd04.Checked = True
                        Case 5
                            rd05.Checked = True
                        Case 6
                            rd06.Checked = True
                        Case 7
                            rd07.Checked = True
                        Case 8
                            rd08.Checked = True
                        Case 9
                            rd09.Checked = True
                        Case 10
                            rd10.Checked = True
                        Case 11
                            rd11.Checked = True
                        Case 12
                            rd12.Checked = True
                        Case 13
                            rd13.Checked = True
                        Case 14
                            rd14.Checked = True
                        Case 15
                            rd15.Checked = True
                        Case 16
                            rd16.Checked = True
                        Case 17
                            rd17.Checked = True
                        Case 18
                            rd18.Checked = True
                        Case 19
                            rd19.Checked = True
                        Case 20
                            rd20.Checked = True
                        Case 21
                            rd21.Checked = True
                        Case 22
                            rd22.Checked = True
                        Case 23
                            rd23.Checked = True
                        Case 24
                            rd24.Checked = True
                        Case 25
                            rd25.Checked = True
                        Case 26
                            rd26.Checked = True
                        Case 27
                            rd27.Checked = True
                        Case 28
                            rd28.Checked = True
                        Case 29
                            rd29.Checked = True
                        Case 30
                            rd30.Checked = True
                        Case 31
                            rd31.Checked = True
                    End Select

                    ' Uses the same time extraction as the weekly case. In the example above,
                    ' "/st" is at 7, so intNum is 11 and Mid(11, 5) gives "13:00".
                    intNum = InStr(strOpt, "/st") + 4
                    lngLast = Len(strOpt)
                    strTime = Mid(strOpt, intNum, lngLast - intNum + 1)
                    txtTime.Text = strTime

            End Select
        End If

        dtPerioChange.Dispose()
    End Sub

    ''' <summary>
    ''' Copies the chosen folder into the mirror source box; Cancel leaves the text unchanged.
    ''' </summary>
    Private Sub btnMirrSrc_Click(sender As Object, e As EventArgs) Handles btnMirrSrc.Click

        If fbdMirrorSrc.ShowDialog(Me) = DialogResult.OK Then
            txtMirrSrc.Text = fbdMirrorSrc.SelectedPath

        End If
    End Sub
    ''' <summary>
    ''' Copies the chosen folder into the mirror destination box; Cancel leaves the text unchanged.
    ''' </summary>
    Private Sub btnMirrDest_Click(sender As Object, e As EventArgs) Handles btnMirrDst.Click

        If fbdMirrorDest.ShowDialog(Me) = DialogResult.OK Then
            txtMirrDst.Text = fbdMirrorDest.SelectedPath
        End If
    End Sub

End Class
