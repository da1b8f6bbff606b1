''' <summary>
''' Drives the periodic backup tab of the main form and checks the pd batch file, the schtasks
''' commands logged, the PERIOD row and both list views. Add opens the tab, Fill sets the fixed
''' folders plus one schedule type, any day or interval choices and a time, then the add button is
''' clicked. Selecting an lvPd item reloads all saved settings into the controls, which modify,
''' delete and stop act on. Commands are asserted by log position, and each add logs a create
''' followed by a run.
''' </summary>
Public Class PeriodicTests

    Private ReadOnly main As frmMain = FirstStart()
    Private ReadOnly sb As String = Path.Combine(Environment.CurrentDirectory, "c:", "sb")
    Private ReadOnly src As String = Directory.CreateDirectory(Path.Combine(Environment.CurrentDirectory, "元 フォルダ")).FullName
    Private ReadOnly dst As String = Directory.CreateDirectory(Path.Combine(Environment.CurrentDirectory, "先")).FullName

    ''' <summary>Fills the 定期バックアップ設定 tab as a user does and presses 追加.</summary>
    Private Function Add(type As RadioButton, time As String, ParamArray choices() As Object) As List(Of String)
        main.定期バックアップの設定BToolStripMenuItem.PerformClick()
        Fill(type, time, choices)
        Return Dialogs(Sub() main.btnPeriAdd.PerformClick())
    End Function

    ''' <summary>
    ''' The source and destination are always the shared src and dst; only the schedule part varies
    ''' between calls.
    ''' </summary>
    Private Sub Fill(type As RadioButton, time As String, ParamArray choices() As Object)
        main.txtPeriodSrc.Text = src
        main.txtPeriodDest.Text = dst
        If type IsNot Nothing Then type.Checked = True
        For Each choice In choices
            ' choice is an Object, so Checked is set late-bound and works for radio buttons and
            ' check boxes alike.
            choice.Checked = True
        Next
        ' Nothing keeps the current time text; interval backups take no /st argument.
        If time IsNot Nothing Then main.txtTime.Text = time
    End Sub

    Private Function Rows() As DataRow()
        Return Query("SBUD", "SELECT * FROM PERIOD").Select()
    End Function

    <Fact>
    Sub Adding_an_interval_backup_writes_its_batch_file_task_and_row_and_keeps_them_after_a_restart()
        Assert.Equal({src & "から" & dst & "への定期バックアップを追加しました。"}, Add(main.rdHourly, Nothing, main.rd30m))

        ' The batch holds one robocopy line; /R:3 /W:5 retry a failed copy three times, five
        ' seconds apart.
        Assert.Equal("robocopy """ & src & """ """ & dst & """ /E /R:3 /W:5 /XJD", File.ReadAllText(Path.Combine(sb, "pd", "pd1.bat")).TrimEnd())
        ' Unlike a mirror, adding a backup also runs the new task immediately.
        AssertLogged(0, "/c schtasks /create /tn pd1 /tr ""c:\sb\pd\pd.vbs 1"" /sc MINUTE /mo 30", "/c schtasks /run /tn pd1")
        ' The row stores ID, state, folders, the schedule type and the exact schtasks schedule
        ' arguments; rdHourly with rd30m gives MINUTE and /sc MINUTE /mo 30.
        Assert.Equal({1L, True, src, dst, "MINUTE", "/sc MINUTE /mo 30"}, Rows().Single().ItemArray)
        Assert.Equal({"1", "実行", "間隔", src, dst}, main.lvPd.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text))

        ' After closing, a fresh start must rebuild both lists from the database; the default form
        ' instance is the new one.
        main.Close()
        Dialogs(Sub() Start())
        Assert.Equal("1", MyProject.Forms.frmMain.lvPd.Items.Cast(Of ListViewItem).Single().Text)
        Assert.Equal("1", MyProject.Forms.frmMain.lvPdG.Items.Cast(Of ListViewItem).Single().Text)
    End Sub

    <Fact>
    Sub Weekly_and_monthly_backups_take_their_days_and_time()
        Add(main.rdWeekly, "09:30", main.ckMon, main.ckFri)
        Add(main.rdMonthly, "02:00", main.rd15)
        ' Weekly days join as MON,FRI; monthly rd15 becomes /d 15, and the second backup gets ID 2
        ' with its own task and vbs argument.
        AssertLogged(0, "/c schtasks /create /tn pd1 /tr ""c:\sb\pd\pd.vbs 1"" /sc WEEKLY /d MON,FRI /st 09:30", "/c schtasks /run /tn pd1",
                     "/c schtasks /create /tn pd2 /tr ""c:\sb\pd\pd.vbs 2"" /sc MONTHLY /d 15 /st 02:00", "/c schtasks /run /tn pd2")
        Assert.Equal({"WEEKLY", "MONTHLY"}, Rows().Select(Function(r) r("TYPE")))
        Assert.Equal({"毎週", "毎月"}, main.lvPd.Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(2).Text))
    End Sub

    <Fact>
    Sub Selecting_a_backup_shows_its_saved_settings_with_each_weekday_it_names()
        Add(main.rdHourly, Nothing, main.rd12h)
        Add(main.rdWeekly, "09:30", main.ckMon, main.ckFri)
        Add(main.rdMonthly, "02:00", main.rd15)

        main.lvPd.Items(0).Selected = True
        Assert.Equal({src, dst}, {main.txtPeriodSrc.Text, main.txtPeriodDest.Text})
        Assert.True(main.rdHourly.Checked And main.rd12h.Checked)
        main.lvPd.Items(1).Selected = True
        ' The Controls collection yields the checked boxes in the opposite order, so Reverse gives
        ' 月曜日 then 金曜日.
        Assert.Equal({"月曜日", "金曜日"}, main.gpWeekly.Controls.OfType(Of CheckBox).Where(Function(c) c.Checked).Select(Function(c) c.Text).Reverse())
        Assert.Equal("09:30", main.txtTime.Text)
        main.lvPd.Items(2).Selected = True
        Assert.True(main.rdMonthly.Checked And main.rd15.Checked)
        Assert.Equal("02:00", main.txtTime.Text)
    End Sub

    <Fact>
    Sub Modifying_a_backup_rewrites_its_batch_file_task_and_row()
        Add(main.rdHourly, Nothing, main.rd30m)
        main.lvPd.Items(0).Selected = True
        Dim other = Directory.CreateDirectory(Path.Combine(Environment.CurrentDirectory, "別")).FullName
        main.txtPeriodDest.Text = other
        main.rdWeekly.Checked = True
        main.ckSun.Checked = True
        main.txtTime.Text = "22:00"

        ' A task scheduler that is slow to delete: the task must be gone before it is made again.
        OnPath("cmd", "case ""$*"" in *"" /delete ""*) sleep 1 ;; esac" & vbLf & "PATH=""${PATH#*:}"" exec cmd ""$@""",
               Sub() Assert.Equal({"ID = 1の定期バックアップを変更しました。"}, Dialogs(Sub() main.btnPeriMod.PerformClick())))
        ' With delete slowed to one second, it must still be the first command after the add's
        ' create and run.
        Assert.Equal("/c schtasks /delete /tn pd1 /F", Logged(2, 2)(0))
        Assert.Equal("robocopy """ & src & """ """ & other & """ /E /R:3 /W:5 /XJD", File.ReadAllText(Path.Combine(sb, "pd", "pd1.bat")).TrimEnd())
        ' A modify logs delete and create but no run.
        AssertLogged(2, "/c schtasks /delete /tn pd1 /F", "/c schtasks /create /tn pd1 /tr ""c:\sb\pd\pd.vbs 1"" /sc WEEKLY /d SUN /st 22:00")
        Assert.Equal({1L, True, src, other, "WEEKLY", "/sc WEEKLY /d SUN /st 22:00"}, Rows().Single().ItemArray)
    End Sub

    <Fact>
    Sub Deleting_a_backup_removes_its_row_task_and_batch_file()
        Add(main.rdHourly, Nothing, main.rd30m)
        main.lvPd.Items(0).Selected = True
        Assert.Equal({src & "から" & dst & "への定期バックアップを削除しました。"}, Dialogs(Sub() main.btnPeriDel.PerformClick()))
        ' The delete follows the add's two commands at index 2.
        AssertLogged(2, "/c schtasks /delete /tn pd1 /F")
        Assert.Empty(Rows())
        Assert.False(File.Exists(Path.Combine(sb, "pd", "pd1.bat")))
        Assert.Equal(0, main.lvPd.Items.Count)
    End Sub

    <Fact>
    Sub A_stopped_backup_leaves_the_general_tab_and_comes_back_when_resumed()
        Add(main.rdHourly, Nothing, main.rd30m)
        main.lvPd.Items(0).Selected = True
        Assert.Equal({"定期バックアップを停止しました。"}, Dialogs(Sub() main.btnPeriAct.PerformClick()))
        ' Stopping a backup logs only the disable, with no process to end.
        AssertLogged(2, "/c schtasks /change /tn pd1 /disable")
        Assert.Equal("停止", main.lvPd.Items(0).SubItems(1).Text)
        ' STATE_P holds the running state that the list shows as 実行 or 停止.
        Assert.False(Rows().Single()("STATE_P"))
        main.一般GToolStripMenuItem.PerformClick()
        Assert.Equal(0, main.lvPdG.Items.Count)

        main.定期バックアップの設定BToolStripMenuItem.PerformClick()
        main.lvPd.Items(0).Selected = True
        Assert.Equal({"定期バックアップを再開しました。"}, Dialogs(Sub() main.btnPeriAct.PerformClick()))
        AssertLogged(3, "/c schtasks /change /tn pd1 /enable", "/c schtasks /run /tn pd1")
        Assert.Equal("実行", main.lvPd.Items(0).SubItems(1).Text)
        main.一般GToolStripMenuItem.PerformClick()
        Assert.Equal("1", main.lvPdG.Items.Cast(Of ListViewItem).Single().Text)
    End Sub

    <Fact>
    Sub Incomplete_settings_or_no_selection_say_what_is_missing_and_change_nothing()
        main.定期バックアップの設定BToolStripMenuItem.PerformClick()
        ' Each entry pairs an expected message with one change to an otherwise valid weekly 09:30
        ' Monday setting; the dictionary keeps this order.
        Dim cases As New Dictionary(Of String, Action) From {
            {"コピー元、コピー先は必須項目です。", Sub() main.txtPeriodSrc.Text = ""},
            {"コピー元のフォルダがありません。", Sub() main.txtPeriodSrc.Text = src & "x"},
            {"コピー先のフォルダがありません。", Sub() main.txtPeriodDest.Text = dst & "x"},
            {"バックアップ種別を選んでください。", Sub() main.rdWeekly.Checked = False},
            {"実行間隔を選択してください。", Sub() main.rdHourly.Checked = True},
            {"実行する曜日を指定してください", Sub() main.ckMon.Checked = False},
            {"実行する日を指定してください", Sub() main.rdMonthly.Checked = True},
            {"実行時刻は半角英数字で24時間、hh:mmの形式で入力してください。", Sub() main.txtTime.Text = "9:30"}}
        For Each check In cases
            ' Refilling restores the valid base, and checking rdWeekly clears any other type
            ' chosen by an earlier case.
            Fill(main.rdWeekly, "09:30", main.ckMon)
            check.Value.Invoke()
            Assert.Equal({check.Key}, Dialogs(Sub() main.btnPeriAdd.PerformClick()))
        Next
        Assert.Equal({"リストから更新したい設定を選んでください。"}, Dialogs(Sub() main.btnPeriMod.PerformClick()))
        Assert.Equal({"リストから削除したい設定を選んでください。"}, Dialogs(Sub() main.btnPeriDel.PerformClick()))
        Assert.Equal({"リストから変更したい設定を選んでください。"}, Dialogs(Sub() main.btnPeriAct.PerformClick()))

        ' No row, no batch file and no cmd.log under the data root show that no failed attempt ran
        ' any command.
        Assert.Empty(Rows())
        Assert.Empty(Directory.GetFiles(Path.Combine(sb, "pd"), "*.bat"))
        Assert.False(File.Exists(Path.Combine(sb, "cmd.log")))
    End Sub

End Class
