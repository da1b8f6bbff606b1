Public Class frmEULA

    Private Sub btnAgree_Click(sender As Object, e As EventArgs) Handles btnAgree.Click
        ' frmMain_Load reads the flag from the default instance after ShowDialog returns.
        frmMain.blnAgree = True
        Me.Close()
    End Sub

    Private Sub btnDisagree_Click(sender As Object, e As EventArgs) Handles btnDisagree.Click
        Me.Close()
    End Sub

End Class
