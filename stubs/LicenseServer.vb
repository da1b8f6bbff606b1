' Stand-in for the maker's licence server, which cannot be had here. It refuses every key, so no
' registration succeeds and the 7-day trial check stays in force.
Public Class LicenseServer

    Public Shared Function Register(ByVal strKey As String) As Boolean
        Return False
    End Function

End Class
