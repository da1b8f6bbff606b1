Public Class frmUp

    Private Sub btnRegist_Click(sender As Object, e As EventArgs) Handles btnRegist.Click
        Dim strKey As String = Trim(txtKey.Text)

        If strKey = "" Then
            MsgBox("ライセンスキーを入力してください。", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Only a key that the licence server accepts is stored.
        If LicenseServer.Register(strKey) = False Then
            MsgBox("ライセンスキーが認証されませんでした。", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The key becomes the second SBU row, which frmMain.blnRegist counts as registration.
        Dim conL As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=""c:\sb\op\SBUL""")
        Dim strSQLLc As OleDbCommand = conL.CreateCommand()
        conL.Open()
        strSQLLc.CommandText = "INSERT INTO SBU VALUES(?)"
        strSQLLc.Parameters.AddWithValue("@DATA", strKey)
        strSQLLc.ExecuteNonQuery()
        conL.Close()
        MsgBox("ライセンス登録が完了しました。", MsgBoxStyle.Information)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
