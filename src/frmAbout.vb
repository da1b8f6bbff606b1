''' <summary>
''' Closes the form when its OK button is clicked, ending the modal display that frmMain opens with
''' ShowDialog.
''' </summary>
Public Class frmAbout

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
