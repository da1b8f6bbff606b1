' Stand-in for the shell's opening of a document, which Mono 6.8 does not do on Linux: Process.Start
' on a .pdf throws Win32Exception. Built only where the OS is not Windows, this class stands before
' System.Diagnostics.Process for the forms' Process.Start(fileName) and hands the file that the
' same Windows path opens to the desktop's opener, xdg-open. As the shell does when it opens a
' document in a viewer, it returns Nothing.
Friend NotInheritable Class Process

    Public Shared Function Start(ByVal fileName As String) As Process
        Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("xdg-open", """" & fileName.Replace("\", "/") & """") With {.UseShellExecute = False}).Dispose()
        Return Nothing
    End Function

End Class
