''' <summary>
''' Checks the program's start-up and menus: the licence agreement on a fresh data folder, the trial
''' message, an expired trial, licence registration, About, help, folder pickers and tab switching.
''' Dialogs runs an action and returns the titles or texts of the dialogs it raised, handing each
''' dialog in turn to the handlers given after the action. The SBUL database's SBU table records
''' acceptance: agreeing adds one row, declining adds none, and an old value there makes the trial
''' expire. Most tests begin with FirstStart; those testing first-run behaviour call NewDataFolder
''' instead.
''' </summary>
Public Class StartTests

    <Fact>
    Sub Program_starts_on_a_fresh_data_folder_and_closes_from_the_file_menu()
        NewDataFolder()
        ' Clearing the default instance makes the application create a new main form, which the
        ' timer compares with the one it finds.
        MyProject.Forms.frmMain = Nothing
        Dim app As New Smart_Backup.My.MyApplication()
        Dim shown As frmMain = Nothing
        Dim general As Boolean
        ' The WinForms timer ticks on the UI thread inside app.Run's message loop, polling every
        ' 100 ms for the main form.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick,
            Sub()
                shown = Application.OpenForms.OfType(Of frmMain)().FirstOrDefault()
                ' A single open form means the agreement dialog is already closed; the timer stops
                ' before the click so it closes the form only once.
                If shown IsNot Nothing AndAlso shown.Visible AndAlso Application.OpenForms.Count = 1 Then
                    closer.Stop()
                    general = shown Is MyProject.Forms.frmMain AndAlso shown.tabMain.SelectedTab Is shown.tpGeneral AndAlso shown.lvPdG.Visible AndAlso shown.lvMrG.Visible
                    shown.終了QToolStripMenuItem.PerformClick()
                End If
            End Sub
        closer.Start()
        Dim texts = Dialogs(Sub() app.Run(New String() {}), AddressOf Agree)

        Assert.Equal({"使用許諾契約"}, texts)
        Assert.True(general)
        Assert.True(shown.IsDisposed)
        ' Agreeing stores exactly one row in SBU.
        Assert.Equal(1, Query("SBUL", "SELECT * FROM SBU").Rows.Count)
    End Sub

    <Fact>
    Sub View_menu_switches_to_each_tab()
        Dim main = FirstStart()
        main.定期バックアップの設定BToolStripMenuItem.PerformClick()
        Assert.Same(main.tpPeriodical, main.tabMain.SelectedTab)
        main.リアルタイム同期の設定MToolStripMenuItem.PerformClick()
        Assert.Same(main.tpMirror, main.tabMain.SelectedTab)
        main.一般GToolStripMenuItem.PerformClick()
        Assert.Same(main.tpGeneral, main.tabMain.SelectedTab)
        main.Close()
    End Sub

    <Fact>
    Sub Declining_stores_nothing_and_agreeing_starts_the_trial()
        NewDataFolder()
        Assert.Equal({"使用許諾契約"}, Dialogs(Sub() Start().Close(), Sub(eula) Press(eula, "btnDisagree")))
        Assert.Equal(0, Query("SBUL", "SELECT * FROM SBU").Rows.Count)

        Assert.Equal({"使用許諾契約"}, Dialogs(Sub() Start().Close(), AddressOf Agree))
        ' With the agreement stored, the next start shows only the trial message.
        Assert.Equal({"7日間の試用期間内です。"}, Dialogs(Sub() Start().Close()))
    End Sub

    <Fact>
    Sub An_expired_trial_warns_and_opens_licence_registration()
        NewDataFolder()
        ' A stored time 7 days and 1 minute ago is just past the 7-day trial.
        Query("SBUL", "INSERT INTO SBU VALUES(?)", CStr(Now.AddDays(-7).AddMinutes(-1)))
        Dim texts = Dialogs(Sub() Start().Close(), Nothing, Sub(up) Press(up, "btnCancel"))
        Assert.Equal({"7日間の試用期間を過ぎました。ライセンス登録してください。", "ライセンス登録"}, texts)
    End Sub

    <Fact>
    Sub Licence_registration_asks_for_a_key_and_stores_none_that_the_server_refuses()
        Dim main = FirstStart()
        Dim up As Form = Nothing
        ' Handlers take the dialogs in order: registration, empty-key warning, refusal message.
        Dim texts = Dialogs(Sub() main.ライセンス登録ToolStripMenuItem.PerformClick(),
                            Sub(dialog)
                                up = dialog
                                Press(up, "btnRegist")
                            End Sub,
                            Sub(empty)
                                empty.Close()
                                up.Controls.Find("txtKey", True)(0).Text = "ABCD-EFGH-IJKL"
                                Press(up, "btnRegist")
                            End Sub,
                            Sub(refused)
                                refused.Close()
                                Press(up, "btnCancel")
                            End Sub)
        Assert.Equal({"ライセンス登録", "ライセンスキーを入力してください。", "ライセンスキーが認証されませんでした。"}, texts)
        ' The refused key leaves SBU with only the row from agreeing.
        Assert.Equal(1, Query("SBUL", "SELECT * FROM SBU").Rows.Count)
        main.Close()
    End Sub

    <Fact>
    Sub About_shows_the_name_and_version_of_the_title()
        Dim main = FirstStart()
        Dim product As String = Nothing
        Dim texts = Dialogs(Sub() main.SmartBackupについてToolStripMenuItem.PerformClick(),
                            Sub(about)
                                product = about.Controls.Find("lblProduct", True)(0).Text
                                Press(about, "btnOK")
                            End Sub)
        Assert.Equal({"Smart Backupについて"}, texts)
        Assert.Equal(main.Text, product)
        main.Close()
    End Sub

    <Fact>
    Sub Help_hands_the_manual_beside_the_program_to_the_opener_and_the_program_stays_open()
        Dim main = FirstStart()
        Dim opened = Path.Combine(Environment.CurrentDirectory, "opened")
        ' The fake opener writes its argument to a temporary file and renames it, so the poll
        ' below never reads a half-written path.
        OnPath("xdg-open", "printf '%s' ""$1"" > ""$0.tmp"" && mv ""$0.tmp"" """ & opened & """",
               Sub() Assert.Empty(Dialogs(Sub() main.ヘルプの表示ToolStripMenuItem.PerformClick())))
        ' The opener may run apart from the click, so this waits up to 100 × 100 ms, ten seconds.
        For i = 1 To 100
            If File.Exists(opened) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Dim manual = File.ReadAllText(opened)
        Assert.Equal(Path.GetFullPath(AppDomain.CurrentDomain.BaseDirectory & "/help.pdf"), Path.GetFullPath(manual))
        ' The manual must exist and start with the PDF signature.
        Assert.Equal("%PDF", File.ReadAllText(manual).Substring(0, 4))
        Assert.True(main.Visible)
        main.Close()
    End Sub

    <Fact>
    Sub Folder_buttons_fill_their_path_box_on_OK_and_leave_it_on_cancel()
        Dim main = FirstStart()
        Dim chosen = Directory.CreateDirectory(Path.Combine(Environment.CurrentDirectory, "選択")).FullName
        ' Each tuple is the menu item showing the tab, the browse button, its folder dialog and
        ' the text box it fills.
        For Each field In {(main.定期バックアップの設定BToolStripMenuItem, main.btnPreodSrc, main.fbdPreodSrc, main.txtPeriodSrc),
                           (main.定期バックアップの設定BToolStripMenuItem, main.btnPreodDest, main.fbdPreodDest, main.txtPeriodDest),
                           (main.リアルタイム同期の設定MToolStripMenuItem, main.btnMirrSrc, main.fbdMirrorSrc, main.txtMirrSrc),
                           (main.リアルタイム同期の設定MToolStripMenuItem, main.btnMirrDst, main.fbdMirrorDest, main.txtMirrDst)}
            field.Item1.PerformClick()
            field.Item4.Text = "入力済み"
            ' Presetting SelectedPath makes OK return the chosen folder.
            field.Item3.SelectedPath = chosen
            Dialogs(Sub() field.Item2.PerformClick(), Sub(dialog) Press(dialog, "Cancel"))
            Assert.Equal("入力済み", field.Item4.Text)
            Dialogs(Sub() field.Item2.PerformClick(), Sub(dialog) Press(dialog, "OK"))
            Assert.Equal(chosen, field.Item4.Text)
        Next
        main.Close()
    End Sub

End Class
