' Manages real-time folder mirroring entries and the form's menu commands. Each mirror has a
' numeric ID kept in three places: a MIRROR table row reached through adpMr and strSQLMr, a batch
' script mr<ID>.bat under the app's mr folder that loops robocopy, and a scheduled task mr<ID>
' that schtasks creates to run mr.vbs with that ID every minute. The add, modify, delete and
' activate handlers keep these in step, then call UpdateMirrList to reload lvMr, whose columns the
' other handlers read by index. blnSetMirrRobo leaves its results in shared variables strSrc,
' strDst and strRobo, which btnMirrAdd_Click reads right after calling it.
Imports System.IO
Imports System.Data.OleDb

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Realtime Mirroring Tasks"
    ''' <summary>
    ''' Checks the source and destination boxes in this order: both filled, source exists,
    ''' destination exists, then both 255 characters or fewer. On the first failed check it shows a
    ''' message and returns False. Otherwise it builds the batch script in strRobo and returns True.
    ''' </summary>
    Private Function blnSetMirrRobo(ByVal intFileName As Integer) As Boolean
        blnSetMirrRobo = False

        ' Clearing strRobo first means it stays empty when validation fails, instead of keeping
        ' the script from an earlier call.
        strSrc = ""
        strDst = ""
        strRobo = ""

        strSrc = Trim(txtMirrSrc.Text)
        strDst = Trim(txtMirrDst.Text)

        If strSrc = "" Or strDst = "" Then
            MsgBox("コピー元、コピー先は必須項目です。")
            blnSetMirrRobo = False
            Exit Function
        End If

        If Not Directory.Exists(strSrc) Then
            MsgBox("コピー元のフォルダがありません。")
            blnSetMirrRobo = False
            Exit Function
        End If

        If Not Directory.Exists(strDst) Then
            MsgBox("コピー先のフォルダがありません。")
            blnSetMirrRobo = False
            Exit Function
        End If

        If Len(strSrc) > 255 Or Len(strDst) > 255 Then
            MsgBox("コピー元、コピー先は255文字以下で指定してください。")
            blnSetMirrRobo = False
            Exit Function
        End If

        ' Trace of the script: i starts at 1, and each pass waits one second, then runs robocopy
        ' /MIR to make the destination match the source, deleting extra files there. Junctions and
        ' "System Volume Information" are skipped, then i is incremented. It loops back while i <=
        ' 58, so each launch runs 58 passes.
        strRobo = "set i = 1" + vbNewLine + ":loop" + vbNewLine + "timeout 1 /nobreak >nul" + vbNewLine +
            "robocopy """ + strSrc + """ """ + strDst + """ /MIR /XJD " _
            + " /XD ""System Volume Information""" + vbNewLine + "set /a i += 1" + vbNewLine + "if %i% leq 58 goto :loop" + vbNewLine

        blnSetMirrRobo = True

    End Function

    ''' <summary>
    ''' Reloads every MIRROR row into lvMr. Subitems 1–3 hold the state label, source and
    ''' destination, which the delete, activate and selection handlers read by those indexes. It
    ''' also empties both text boxes.
    ''' </summary>
    Private Sub UpdateMirrList()
        Dim i As Object
        Dim dtMr As DataTable

        dtMr = New DataTable
        strSQLMr.CommandText = "SELECT * FROM MIRROR"
        adpMr.Fill(dtMr)

        lvMr.Items.Clear()

        For i = 0 To dtMr.Rows.Count - 1
            Dim lviMr As New ListViewItem
            lviMr.Text = dtMr.Rows(i).Item("MID")

            ' btnMirrAct_Click compares the label "実行" shown here to decide whether to stop or
            ' restart the mirror.
            If dtMr.Rows(i).Item("STATE_M") = True Then
                lviMr.SubItems.Add("実行")
            Else
                lviMr.SubItems.Add("停止")
            End If

            lviMr.SubItems.Add(dtMr.Rows(i).Item("SRC_M"))
            lviMr.SubItems.Add(dtMr.Rows(i).Item("DST_M"))
            lvMr.Items.Add(lviMr)
            lviMr = Nothing
        Next i

        txtMirrSrc.Text = ""
        txtMirrDst.Text = ""

        dtMr.Dispose()
    End Sub

    Private Sub btnMirrAdd_Click(sender As Object, e As EventArgs) Handles btnMirrAdd.Click
        Dim dtMr As DataTable
        Dim strTaskName, strPath As String
        Dim sw As StreamWriter
        Dim i, intName As Object

        dtMr = New DataTable
        strSQLMr.CommandText = "SELECT * FROM MIRROR ORDER BY MID"
        adpMr.Fill(dtMr)

        ' The new ID is the highest MID plus one, or 1 for an empty table. For example, if the
        ' MIDs are 1, 2, 5, the new ID is 6.
        If dtMr.Rows.Count = 0 Then
            i = 0
            intName = 1
        Else
            i = dtMr.Rows.Count - 1
            intName = dtMr.Rows(i).Item("MID") + 1
        End If

        ' The task and script names both come from the ID. For example, ID 6 gives task mr6 and
        ' file mr6.bat, and the delete and activate handlers rebuild the names the same way.
        strTaskName = "mr" + CStr(intName)
        strSche = ""

        ' On False the handler exits before any file, task or row is created. On True, strSrc,
        ' strDst and strRobo hold the values used below.
        If blnSetMirrRobo(intName) Then
            strPath = strAppPath + "\mr\" & strTaskName & ".bat"
            ' The file is opened in append mode with the system's default ANSI encoding, the code
            ' page cmd uses to read the batch file.
            sw = New StreamWriter(strPath, True, System.Text.Encoding.Default)
            sw.WriteLine(strRobo)
            sw.Close()

            ' /sc minute /mo 1 schedules the task every minute. Its command is mr.vbs followed by
            ' the ID.
            strSche = "schtasks /create /tn " + strTaskName + " /tr """ + strAppPath + _
                "\mr\mr.vbs " + CStr(intName) + """ /sc minute /mo 1"
            ' Shell returns without waiting, so schtasks may still be running when the row is
            ' inserted.
            Shell("cmd /c " + strSche, vbHide)

            ' Values are positional: the ID, then STATE_M True so a new entry starts as running,
            ' then source and destination. OleDb binds ? placeholders by order, not by parameter
            ' name.
            strSQLMr.CommandText = "INSERT INTO MIRROR VALUES(" + CStr(intName) + ", True, ?, ?)"
            strSQLMr.Parameters.Clear()
            strSQLMr.Parameters.AddWithValue("@SRC_M", strSrc)
            strSQLMr.Parameters.AddWithValue("@DST_M", strDst)
            strSQLMr.ExecuteNonQuery()
            strSQLMr.Parameters.Clear()

            Call UpdateMirrList()

            MsgBox(strSrc + "から" + strDst + "へのリアルタイム同期を追加しました。", MsgBoxStyle.Information)
        Else
            Exit Sub
        End If

        dtMr.Dispose()
    End Sub

    ''' <summary>
    ''' Rewrites the selected mirror's script and updates its paths in the table. The scheduled task
    ''' is not changed, since its command holds only the ID. The local strSrc and strDst hide the
    ''' shared variables of the same name.
    ''' </summary>
    Private Sub btnMirrMod_Click(sender As Object, e As EventArgs) Handles btnMirrMod.Click
        Dim i, strID, strSrc, strDst As Object
        Dim lvix As New ListViewItem

        If lvMr.SelectedItems.Count > 0 Then
            i = lvMr.SelectedItems(0).Index

            lvix = lvMr.Items.Item(i)
            strID = lvix.Text

            strSrc = Trim(txtMirrSrc.Text)
            strDst = Trim(txtMirrDst.Text)

            If strSrc = "" Or strDst = "" Then
                MsgBox("コピー元、コピー先は必須項目です")
                Exit Sub
            End If

            If Not Directory.Exists(strSrc) Then
                MsgBox("コピー元のフォルダがありません")
                Exit Sub
            End If

            If Not Directory.Exists(strDst) Then
                MsgBox("コピー先のフォルダがありません")
                Exit Sub
            End If

            strRobo = "Set i = 1" + vbNewLine + ":loop" + vbNewLine + "timeout 1 /nobreak >nul" + vbNewLine + _
                "robocopy """ & strSrc & """ """ & strDst & """ /MIR /XJD /XD ""System Volume Information""" & _
                vbNewLine & "set /a i += 1" & vbNewLine & _
                "if %i% leq 58 goto :loop" & vbNewLine

            Dim strBat, w
            strBat = strAppPath + "\mr\mr" + strID + ".bat"
            ' The delete is needed because the writer below appends, so without it the old script
            ' would stay in the file ahead of the new one.
            File.Delete(strBat)
            w = New StreamWriter(strBat, True, System.Text.Encoding.Default)
            w.WriteLine(strRobo)
            w.Close()

            ' The ID comes from the list text. The two ? placeholders bind in order, source then
            ' destination.
            strSQLMr.CommandText = "UPDATE MIRROR SET SRC_M = ?, " + _
                "DST_M = ? WHERE MID = " + strID
            strSQLMr.Parameters.Clear()
            strSQLMr.Parameters.AddWithValue("@SRC_M", strSrc)
            strSQLMr.Parameters.AddWithValue("@DST_M", strDst)
            strSQLMr.ExecuteNonQuery()
            strSQLMr.Parameters.Clear()

            Call UpdateMirrList()

            MsgBox(strSrc & "から" & strDst & "へのリアルタイム同期に更新しました。", MsgBoxStyle.Information)

        Else
            MsgBox("リストから更新したい設定を選んでください。", vbExclamation)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Removes the table row, the scheduled task (/F skips the confirmation prompt) and the script
    ''' file. Source and destination are read from list columns 2 and 3 before the list reloads, so
    ''' the final message can show them.
    ''' </summary>
    Private Sub btnMirrDel_Click(sender As Object, e As EventArgs) Handles btnMirrDel.Click
        Dim i, strID, strSrc, strDst As Object
        Dim strSheMr As String
        Dim lvix As New ListViewItem

        If lvMr.SelectedItems.Count > 0 Then
            i = lvMr.SelectedItems(0).Index

            lvix = lvMr.Items.Item(i)
            strID = lvix.Text
            strSrc = lvix.SubItems(2).Text
            strDst = lvix.SubItems(3).Text

            strSQLMr.CommandText = "DELETE FROM MIRROR WHERE MID = " + strID
            strSQLMr.ExecuteNonQuery()

            strSheMr = "schtasks /delete /tn mr" + strID + " /F"
            Shell("cmd /c " + strSheMr, vbHide)
            File.Delete(strAppPath + "\mr\mr" + strID + ".bat")
            Call UpdateMirrList()

            MsgBox(strSrc & "から" & strDst & "へのリアルタイム同期を削除しました。", MsgBoxStyle.Information)
        Else
            MsgBox("リストから削除したい設定を選んでください。", vbExclamation)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The direction is chosen from the state label shown in the list, not read back from the
    ''' table.
    ''' </summary>
    Private Sub btnMirrAct_Click(sender As Object, e As EventArgs) Handles btnMirrAct.Click
        Dim i, strID As Object
        Dim strSheB, strTask As String
        Dim blnState As Boolean
        Dim lvix As New ListViewItem

        If lvMr.SelectedItems.Count > 0 Then
            i = lvMr.SelectedItems(0).Index

            lvix = lvMr.Items.Item(i)
            strID = lvix.Text

            If lvix.SubItems(1).Text = "実行" Then
                blnState = False
                strSheB = "schtasks /change /tn mr" & strID & " /disable"
                Shell("cmd /c " & strSheB, vbHide)
                ' This ends only the cmd.exe that runs this mirror's mr<ID>.bat, found by its command
                ' line. The filter's doubled backslashes keep it from matching this command's own cmd.
                strTask = "powershell -NoProfile -Command ""Get-CimInstance Win32_Process -Filter \""Name='cmd.exe' AND CommandLine LIKE '%\\mr\\mr" & strID & ".bat%'\"" | Invoke-CimMethod -MethodName Terminate"""
                Shell("cmd /c " & strTask, vbHide)
                MsgBox("リアルタイム同期を停止しました。", MsgBoxStyle.Information)
            Else
                blnState = True
                strSheB = "schtasks /change /tn mr" + strID + " /enable"
                ' Shell waits for the enable to finish, so the task is enabled before it is run.
                Shell("cmd /c " & strSheB, vbHide, True)
                strSheB = "schtasks /run /tn mr" + strID
                Shell("cmd /c " + strSheB, vbHide)
                MsgBox("リアルタイム同期を再開しました。", MsgBoxStyle.Information)
            End If

            ' In VB, True is -1, so blnState * 1 turns into "-1" when running and "0" when
            ' stopped, the numeric forms of True and False.
            strSQLMr.CommandText = "UPDATE MIRROR SET STATE_M = " + CStr(blnState * 1) + " WHERE MID = " + strID
            strSQLMr.ExecuteNonQuery()

            Call UpdateMirrList()
        Else
            MsgBox("リストから変更したい設定を選んでください。", vbExclamation)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Copies the selected row's paths into the text boxes, so Modify starts from the current
    ''' values. When nothing is selected, the boxes keep their text.
    ''' </summary>
    Private Sub lvMr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvMr.SelectedIndexChanged
        Dim i As Object
        Dim lvix As New ListViewItem

        If lvMr.SelectedItems.Count > 0 Then
            i = lvMr.SelectedItems(0).Index
            lvix = lvMr.Items.Item(i)

            txtMirrSrc.Text = lvix.SubItems(2).Text
            txtMirrDst.Text = lvix.SubItems(3).Text
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Each of these three menu items selects its matching tab page.
    ''' </summary>
    Private Sub 一般GToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 一般GToolStripMenuItem.Click
        tabMain.SelectedTab = tpGeneral
    End Sub

    Private Sub 定期バックアップの設定BToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 定期バックアップの設定BToolStripMenuItem.Click
        tabMain.SelectedTab = tpPeriodical
    End Sub

    Private Sub リアルタイム同期の設定MToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles リアルタイム同期の設定MToolStripMenuItem.Click
        tabMain.SelectedTab = tpMirror
    End Sub

    Private Sub 終了QToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 終了QToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SmartBackupについてToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SmartBackupについてToolStripMenuItem.Click
        Dim frmAbout As New frmAbout
        frmAbout.ShowDialog()
    End Sub

    Private Sub ヘルプの表示ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ヘルプの表示ToolStripMenuItem.Click
        ' Process.Start with a document path opens it in the viewer associated with its file type.
        Process.Start(AppDomain.CurrentDomain.BaseDirectory + "\help.pdf")
    End Sub

    Private Sub ライセンス登録ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ライセンス登録ToolStripMenuItem.Click
        ' Both this and the About item show their forms modally, so the main form waits until the
        ' dialog closes.
        Dim frmUp As New frmUp
        frmUp.ShowDialog()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if components.Dispose throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
