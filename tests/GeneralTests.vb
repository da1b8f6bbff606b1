''' <summary>
''' Seeds four scheduled and two mirror jobs straight into SBUD, opens the general tab by its menu
''' item, then checks that each list holds only the active jobs and that selecting a row fills
''' txtDetail with that job.
''' </summary>
Public Class GeneralTests

    <Fact>
    Sub General_tab_lists_the_active_jobs_and_details_the_selected_one()
        Dim main = FirstStart()
        ' State -1 is True as Jet stores it; the fourth row, at 0, is stopped and must not be
        ' listed.
        For Each row In {({1, -1, "MINUTE", "/sc MINUTE /mo 720"}), ({2, -1, "WEEKLY", "/sc WEEKLY /d MON,FRI /st 09:30"}),
                         ({3, -1, "MONTHLY", "/sc MONTHLY /d 15 /st 02:00"}), ({4, 0, "MINUTE", "/sc MINUTE /mo 10"})}
            Query("SBUD", "INSERT INTO PERIOD VALUES(?, ?, 'C:\元', 'D:\先', ?, ?)", row)
        Next
        Query("SBUD", "INSERT INTO MIRROR VALUES(1, -1, 'C:\同期元', 'D:\同期先'), (2, 0, 'C:\停止', 'D:\停止')")
        main.定期バックアップの設定BToolStripMenuItem.PerformClick()
        main.一般GToolStripMenuItem.PerformClick()

        Assert.Equal({"1 間隔", "2 毎週", "3 毎月"}, main.lvPdG.Items.Cast(Of ListViewItem).Select(Function(x) x.Text & " " & x.SubItems(1).Text))
        Assert.Equal({"1"}, main.lvMrG.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
        For Each shown In {(main.lvPdG, 0, {": 1", ": C:\元", ": D:\先", ": 実行間隔", ": 12時間毎"}),
                           (main.lvPdG, 1, {": 2", ": 毎週", ": 月曜日, 金曜日", ": 09:30"}),
                           (main.lvPdG, 2, {": 3", ": 毎月", ": 15日", ": 02:00"}),
                           (main.lvMrG, 0, {": 1", ": C:\同期元", ": D:\同期先"})}
            shown.Item1.Items(shown.Item2).Selected = True
            Dim lines = main.txtDetail.Text.Split({vbCrLf}, StringSplitOptions.None)
            ' Each line is cut at its first ": ", and Intersect keeps the detail lines' own order,
            ' so every expected value must appear, in this order.
            Assert.Equal(shown.Item3, lines.Select(Function(line) line.Substring(line.IndexOf(": "))).Intersect(shown.Item3))
        Next
        main.Close()
    End Sub

End Class
