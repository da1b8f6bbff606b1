' Stand-in for the Jet 4.0 OLE DB provider, which Mono lacks: only the members that the forms call.
' Each Data Source is one SQLite file, reached through Mono.Data.Sqlite. The build takes this file
' only where the OS is not Windows, so a Windows build keeps the real provider.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As Mono.Data.Sqlite.SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim builder As New Common.DbConnectionStringBuilder()
            builder.ConnectionString = connectionString
            ' The Windows path is taken as relative to the working folder, where MONO_IOMAP=all
            ' puts it too. Like Jet, opening a database that does not exist fails.
            Sqlite = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & CStr(builder("Data Source")).Replace("\", "/") & ";FailIfMissing=True")
        End Sub

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand(Sqlite.CreateCommand())
        End Function
    End Class

    Public Class OleDbCommand
        Friend ReadOnly Sqlite As Mono.Data.Sqlite.SqliteCommand
        Public ReadOnly Property Parameters As OleDbParameterCollection

        Friend Sub New(ByVal command As Mono.Data.Sqlite.SqliteCommand)
            Sqlite = command
            Parameters = New OleDbParameterCollection(command.Parameters)
        End Sub

        ''' <summary>
        ''' In Jet SQL True is -1, where SQLite reads 1. Outside quoted text True is written as -1,
        ''' so a row stored with True and one stored with CInt(True) compare alike.
        ''' </summary>
        Public WriteOnly Property CommandText As String
            Set(value As String)
                Dim parts() As String = value.Split("'"c)
                For i As Integer = 0 To parts.Length - 1 Step 2
                    parts(i) = Text.RegularExpressions.Regex.Replace(parts(i), "\bTrue\b", "-1", Text.RegularExpressions.RegexOptions.IgnoreCase)
                Next
                Sqlite.CommandText = String.Join("'", parts)
            End Set
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return Sqlite.ExecuteNonQuery()
        End Function
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly sqliteParameters As Mono.Data.Sqlite.SqliteParameterCollection

        Friend Sub New(ByVal parameters As Mono.Data.Sqlite.SqliteParameterCollection)
            sqliteParameters = parameters
        End Sub

        Public Sub Clear()
            sqliteParameters.Clear()
        End Sub

        ''' <summary>
        ''' OLE DB binds each ? by position and ignores the name, so the value is added unnamed.
        ''' </summary>
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            sqliteParameters.Add(New Mono.Data.Sqlite.SqliteParameter() With {.Value = value})
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly sqliteAdapter As Mono.Data.Sqlite.SqliteDataAdapter

        Public Sub New(ByVal selectCommand As OleDbCommand)
            sqliteAdapter = New Mono.Data.Sqlite.SqliteDataAdapter(selectCommand.Sqlite)
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return sqliteAdapter.Fill(dataTable)
        End Function
    End Class

End Namespace
