' Stand-in for the part of MONO_IOMAP=all that Mono 6.8 lacks: files are opened by their Windows
' path, but File.Delete is not mapped and silently deletes nothing. Built only where the OS is not
' Windows, this class stands before System.IO.File for the forms' File.Delete calls and deletes
' the file that the same Windows path opens.
Friend NotInheritable Class File

    Public Shared Sub Delete(ByVal path As String)
        IO.File.Delete(path.Replace("\", "/"))
    End Sub

End Class
