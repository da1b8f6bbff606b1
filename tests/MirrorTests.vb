''' <summary>
''' Drives the real-time sync tab of the main form through its controls and checks every effect: the
''' batch file under the data root, the logged schtasks commands, the MIRROR row and the list views.
''' Add fills the tab and returns the dialog texts a click raised. Selecting an lvMr item loads its
''' paths into the text boxes and must come before modify, delete or stop. Logged commands are
''' checked by position, so the one command an add logs shifts every later index.
''' </summary>
Public Class MirrorTests

    Private ReadOnly main As frmMain = FirstStart()
    ''' <summary>
    ''' The data root is a folder literally named "c:" under the working directory; batch files are
    ''' read here, while logged task commands name c:\sb.
    ''' </summary>
    Private ReadOnly sb As String = Path.Combine(Environment.CurrentDirectory, "c:", "sb")
    ''' <summary>
    ''' The space and non-ASCII characters in the name exercise the quoting of robocopy arguments.
    ''' </summary>
    Private ReadOnly src As String = Directory.CreateDirectory(Path.Combine(Environment.CurrentDirectory, "同期 元")).FullName
    Private ReadOnly dst As String = Directory.CreateDirectory(Path.Combine(Environment.CurrentDirectory, "同期先")).FullName

    ''' <summary>Fills the リアルタイム同期設定 tab as a user does and presses 追加.</summary>
    Private Function Add(source As String, target As String) As List(Of String)
        main.リアルタイム同期の設定MToolStripMenuItem.PerformClick()
        main.txtMirrSrc.Text = source
        main.txtMirrDst.Text = target
        Return Dialogs(Sub() main.btnMirrAdd.PerformClick())
    End Function

    Private Function Rows() As DataRow()
        Return Query("SBUD", "SELECT * FROM MIRROR").Select()
    End Function

    Private Function Batch() As String()
        ' TrimEnd drops the final line break so splitting on CRLF leaves no empty last element.
        Return File.ReadAllText(Path.Combine(sb, "mr", "mr1.bat")).TrimEnd().Split({vbCrLf}, StringSplitOptions.None)
    End Function

    <Fact>
    Sub Adding_a_mirror_writes_its_batch_loop_task_and_row()
        Assert.Equal({src & "から" & dst & "へのリアルタイム同期を追加しました。"}, Add(src, dst))
        ' The loop runs robocopy for i = 1 through 58, one-second wait first, so each minute's
        ' task run copies about 58 times.
        Assert.Equal({"set i = 1", ":loop", "timeout 1 /nobreak >nul", "robocopy """ & src & """ """ & dst & """ /MIR /XJD  /XD ""System Volume Information""",
                      "set /a i += 1", "if %i% leq 58 goto :loop"}, Batch())
        ' The first argument counts commands logged before the listed ones; adding logs only this
        ' create, with no immediate run.
        AssertLogged(0, "/c schtasks /create /tn mr1 /tr ""c:\sb\mr\mr.vbs 1"" /sc minute /mo 1")
        Assert.Equal({1L, True, src, dst}, Rows().Single().ItemArray)
        Assert.Equal({"1", "実行", src, dst}, main.lvMr.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text))
    End Sub

    <Fact>
    Sub Selecting_and_modifying_a_mirror_rewrites_its_batch_file_and_row_only()
        Add(src, dst)
        main.lvMr.Items(0).Selected = True
        ' Selecting a list item loads its saved paths back into the text boxes that modify reads.
        Assert.Equal({src, dst}, {main.txtMirrSrc.Text, main.txtMirrDst.Text})
        Dim other = Directory.CreateDirectory(Path.Combine(Environment.CurrentDirectory, "別")).FullName
        main.txtMirrDst.Text = other

        Assert.Equal({src & "から" & other & "へのリアルタイム同期に更新しました。"}, Dialogs(Sub() main.btnMirrMod.PerformClick()))
        Assert.Equal("robocopy """ & src & """ """ & other & """ /MIR /XJD /XD ""System Volume Information""", Batch().Single(Function(line) line.StartsWith("robocopy")))
        Assert.Equal({1L, True, src, other}, Rows().Single().ItemArray)
        ' Nothing is logged after the add's create: the task names only mr.vbs and the ID, not the
        ' paths, so it stays unchanged.
        AssertLogged(1)
    End Sub

    <Fact>
    Sub Deleting_a_mirror_removes_its_row_task_and_batch_file()
        Add(src, dst)
        main.lvMr.Items(0).Selected = True
        Assert.Equal({src & "から" & dst & "へのリアルタイム同期を削除しました。"}, Dialogs(Sub() main.btnMirrDel.PerformClick()))
        AssertLogged(1, "/c schtasks /delete /tn mr1 /F")
        Assert.Empty(Rows())
        Assert.False(File.Exists(Path.Combine(sb, "mr", "mr1.bat")))
    End Sub

    <Fact>
    Sub A_stopped_mirror_leaves_the_general_tab_and_comes_back_when_resumed()
        Add(src, dst)
        main.lvMr.Items(0).Selected = True
        Assert.Equal({"リアルタイム同期を停止しました。"}, Dialogs(Sub() main.btnMirrAct.PerformClick()))
        ' Stopping logs two commands after the add's create, the disable and a powershell call.
        Dim stopping = Logged(1, 2)
        Assert.Contains("/c schtasks /change /tn mr1 /disable", stopping)
        ' Only the cmd.exe that runs mr1.bat is ended, found by its command line.
        Assert.Contains(stopping, Function(line) line.StartsWith("/c powershell ") AndAlso line.Contains("'%\\mr\\mr1.bat%'"))
        Assert.Equal("停止", main.lvMr.Items(0).SubItems(1).Text)
        main.一般GToolStripMenuItem.PerformClick()
        ' The general tab lists only running mirrors.
        Assert.Equal(0, main.lvMrG.Items.Count)

        main.リアルタイム同期の設定MToolStripMenuItem.PerformClick()
        main.lvMr.Items(0).Selected = True
        Assert.Equal({"リアルタイム同期を再開しました。"}, Dialogs(Sub() main.btnMirrAct.PerformClick()))
        ' Resuming enables the task and runs it at once, after the three earlier commands.
        AssertLogged(3, "/c schtasks /change /tn mr1 /enable", "/c schtasks /run /tn mr1")
        Assert.Equal("実行", main.lvMr.Items(0).SubItems(1).Text)
        main.一般GToolStripMenuItem.PerformClick()
        Assert.Equal("1", main.lvMrG.Items.Cast(Of ListViewItem).Single().Text)
    End Sub

    <Fact>
    Sub Missing_paths_or_no_selection_say_so_and_change_nothing()
        ' Empty fields are reported before existence is checked; a path with "x" appended names no
        ' folder.
        Assert.Equal({"コピー元、コピー先は必須項目です。"}, Add(src, ""))
        Assert.Equal({"コピー元のフォルダがありません。"}, Add(src & "x", dst))
        Assert.Equal({"コピー先のフォルダがありません。"}, Add(src, dst & "x"))
        Assert.Equal({"リストから更新したい設定を選んでください。"}, Dialogs(Sub() main.btnMirrMod.PerformClick()))
        Assert.Equal({"リストから削除したい設定を選んでください。"}, Dialogs(Sub() main.btnMirrDel.PerformClick()))
        Assert.Equal({"リストから変更したい設定を選んでください。"}, Dialogs(Sub() main.btnMirrAct.PerformClick()))
        Assert.Empty(Rows())

        Add(src, dst)
        ' Each array holds source, destination and the expected update message, which lacks the
        ' closing 。 of the add messages.
        For Each check In {({"", dst, "コピー元、コピー先は必須項目です"}), ({src & "x", dst, "コピー元のフォルダがありません"}), ({src, dst & "x", "コピー先のフォルダがありません"})}
            ' Reselecting reloads the saved paths, so the bad values are typed after it.
            main.lvMr.Items(0).Selected = True
            main.txtMirrSrc.Text = check(0)
            main.txtMirrDst.Text = check(1)
            Assert.Equal({check(2)}, Dialogs(Sub() main.btnMirrMod.PerformClick()))
        Next
        Assert.Equal({1L, True, src, dst}, Rows().Single().ItemArray)
    End Sub

End Class
