<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lays out the data folder as the start script does, shows the main form as the program does,
''' and reads and answers the dialogs that open on the way.
''' </summary>
Public Module Harness

    ''' <summary>A fresh working folder, made the current one, with c:\sb laid out in it.</summary>
    Public Sub NewDataFolder()
        Dim sb As String = Path.Combine(Path.GetTempPath(), "sbtest-" & Guid.NewGuid().ToString("N"), "c:", "sb")
        Dim shipped As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sb")
        For Each name In {"pd", "mr"}
            Directory.CreateDirectory(Path.Combine(sb, name))
            File.Copy(Path.Combine(shipped, name, name & ".vbs"), Path.Combine(sb, name, name & ".vbs"))
        Next
        Directory.CreateDirectory(Path.Combine(sb, "op"))
        Environment.CurrentDirectory = Path.GetDirectoryName(Path.GetDirectoryName(sb))
        For Each db In {"SBUD", "SBUL"}
            Query(db, File.ReadAllText(Path.Combine(shipped, "op", db & ".sql")))
        Next
    End Sub

    ''' <summary>Runs SQL on SBUD or SBUL of the current data folder.</summary>
    Public Function Query(db As String, sql As String, ParamArray values() As Object) As DataTable
        Using con As New SqliteConnection("Data Source=" & Path.Combine(Environment.CurrentDirectory, "c:", "sb", "op", db))
            con.Open()
            Using cmd = con.CreateCommand()
                cmd.CommandText = sql
                For Each value In values
                    cmd.Parameters.Add(New SqliteParameter() With {.Value = value})
                Next
                Dim dt As New DataTable
                dt.Load(cmd.ExecuteReader())
                Return dt
            End Using
        End Using
    End Function

    ''' <summary>Makes the default instance afresh and shows it, as the program shows its main form.</summary>
    Public Function Start() As frmMain
        MyProject.Forms.frmMain = Nothing
        MyProject.Forms.frmMain.Show()
        Return MyProject.Forms.frmMain
    End Function

    ''' <summary>The main form on a fresh data folder, its usage agreement accepted.</summary>
    Public Function FirstStart() As frmMain
        NewDataFolder()
        Dim main As frmMain = Nothing
        Dialogs(Sub() main = Start(), AddressOf Agree)
        Return main
    End Function

    ''' <summary>
    ''' Runs action. Each dialog that opens meanwhile is handed in turn to the next answer, or
    ''' closed when there is none left. Returns the dialogs' texts, a message box's message.
    ''' </summary>
    Public Function Dialogs(action As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim texts As New List(Of String)
        Dim seen As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each f In Application.OpenForms.Cast(Of Form).ToList()
                    If f.Modal AndAlso f.Visible AndAlso Not seen.Contains(f) Then
                        seen.Add(f)
                        Dim message = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        texts.Add(If(message Is Nothing, f.Text, message.GetValue(f)))
                        Dim answer = If(texts.Count <= answers.Length, answers(texts.Count - 1), Nothing)
                        If answer Is Nothing Then f.Close() Else answer(f)
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>Clicks a dialog's button, found by name or text, once the answer has returned.</summary>
    Public Sub Press(dialog As Form, button As String)
        Dim found = dialog.Controls.OfType(Of Button).First(Function(b) b.Name = button OrElse b.Text = button)
        dialog.BeginInvoke(Sub() found.PerformClick())
    End Sub

    ''' <summary>The answer to the usage agreement on a first start.</summary>
    Public Sub Agree(eula As Form)
        Press(eula, "btnAgree")
    End Sub

    ''' <summary>
    ''' Waits until the cmd stand-in has logged count lines after the first skip ones, and returns
    ''' the lines after those.
    ''' </summary>
    Public Function Logged(skip As Integer, count As Integer) As String()
        Dim log = Path.Combine(Environment.CurrentDirectory, "c:", "sb", "cmd.log")
        Dim lines As String() = {}
        For i = 1 To 100
            If File.Exists(log) Then lines = File.ReadAllLines(log)
            If lines.Length >= skip + count Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return lines.Skip(skip).ToArray()
    End Function

    ''' <summary>
    ''' Compares the lines logged after the first skip ones with expected in any order, since each
    ''' Shell call that does not wait runs on its own.
    ''' </summary>
    Public Sub AssertLogged(skip As Integer, ParamArray expected() As String)
        Assert.Equal(expected.OrderBy(Function(x) x), Logged(skip, expected.Length).OrderBy(Function(x) x))
    End Sub

    ''' <summary>Runs action with a shell script of the given name and body first on PATH.</summary>
    Public Sub OnPath(name As String, script As String, action As Action)
        Dim folder = Directory.CreateDirectory(Path.Combine(Environment.CurrentDirectory, name & "-bin")).FullName
        File.WriteAllText(Path.Combine(folder, name), "#!/bin/sh" & vbLf & script & vbLf)
        Diagnostics.Process.Start("chmod", "+x """ & Path.Combine(folder, name) & """").WaitForExit()
        Dim search = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", folder & ":" & search)
        Try
            action()
        Finally
            Environment.SetEnvironmentVariable("PATH", search)
        End Try
    End Sub

End Module
