' Test helpers: the SQL Server stand-in started once for the run (fresh data folder, the shipped
' initial database), the program's root folders, and calls to the forms' private handlers.
Imports System.Data.SqlClient
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestEnv

    Private server As Process
    Private port As Integer

    Public ReadOnly RepoRoot As String = FindRepoRoot()

    ''' <summary>The program's root as it computes it: the parent of the test host's folder.</summary>
    Public ReadOnly Property AppRoot As String
        Get
            Return Path.GetFullPath(Path.Combine(Application.StartupPath, "..")) & Path.DirectorySeparatorChar
        End Get
    End Property

    Private Function FindRepoRoot() As String
        Dim dir = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not Directory.Exists(Path.Combine(dir.FullName, "stubs"))
            dir = dir.Parent
        End While
        Return dir.FullName
    End Function

    ''' <summary>Points the program at a stand-in whose TRACE_PC is the shipped, empty database.</summary>
    Public Sub UseEmptyDatabase()
        If server Is Nothing OrElse server.HasExited Then StartServer()
        Environment.SetEnvironmentVariable("TRACE_PC_CONNECTION", ConnectionString("TRACE_PC"))
        Execute("master", "RESTORE DATABASE TRACE_PC FROM DISK = N'" & InitBackup() & "' WITH REPLACE")
        For Each folder In {"CSV", "UNKNOWN", "BACKUP"}
            If Directory.Exists(AppRoot & folder) Then Directory.Delete(AppRoot & folder, True)
        Next
        Directory.CreateDirectory(AppRoot & "INITDB")
        File.Copy(InitBackup(), AppRoot & "INITDB/TRACE_PC_INIT.bak", True)
    End Sub

    ''' <summary>Points the program at a port where nothing listens.</summary>
    Public Sub UseNoServer()
        Environment.SetEnvironmentVariable("TRACE_PC_CONNECTION", "Data Source=127.0.0.1,1;Initial Catalog=TRACE_PC;User ID=sa;Password=x;Connect Timeout=3")
    End Sub

    Public Function InitBackup() As String
        Return Path.Combine(RepoRoot, "src", "INITDB", "TRACE_PC_INIT.bak")
    End Function

    Public Function ConnectionString(db As String) As String
        Return "Data Source=127.0.0.1," & port & ";Initial Catalog=" & db & ";User ID=sa;Password=standin"
    End Function

    Public Sub Execute(db As String, sql As String)
        Using con As New SqlConnection(ConnectionString(db))
            con.Open()
            Using cmd As New SqlCommand(sql, con)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function Query(sql As String) As DataTable
        Dim ds As New DataSet()
        Using da As New SqlDataAdapter(sql, ConnectionString("TRACE_PC"))
            da.Fill(ds)
        End Using
        Return ds.Tables(0)
    End Function

    Private Sub StartServer()
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        port = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Dim dll = Path.Combine(RepoRoot, "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServerStandIn.dll")
        Dim data = Path.Combine(Path.GetTempPath(), "trace-pc-test-" & port)
        server = Process.Start(New ProcessStartInfo("dotnet", """" & dll & """ " & port & " """ & data & """ TRACE_PC=""" & InitBackup() & """") With {.UseShellExecute = False})
        For i = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", port)
                    Return
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Throw New InvalidOperationException("the SQL Server stand-in did not start")
    End Sub

    ''' <summary>Copies a file of tests/data to the program's root, as folder\day\name.</summary>
    Public Function PutCsv(folder As String, day As String, name As String) As String
        Dim target = Path.Combine(AppRoot, folder, day, name)
        Directory.CreateDirectory(Path.GetDirectoryName(target))
        File.Copy(Path.Combine(RepoRoot, "tests", "data", name), target, True)
        Return target
    End Function

    ''' <summary>A customer with every field filled.</summary>
    Public Function NewKokyaku(code As String, name As String, kana As String) As clsDefine.KOKYAKU
        Return New clsDefine.KOKYAKU With {.sKokyakuNo = code, .sKokyakuName = name, .sKanaName = kana,
            .sSetti = "東京都", .sSettibi = "2026/01/10", .sYuubin = "100-0001", .sJyuusyo = "千代田区1-1",
            .sTel1 = "03-0000-0000", .sTel2 = "", .sMail = "a@example.jp", .sPanelMaker = "0001",
            .sPanelKata = "KATA-1", .sPawakonMaker = "PC", .sTourokubi = "2026/12/15"}
    End Function

    ''' <summary>Calls a form's private handler as its event would.</summary>
    Public Sub Click(target As Object, handler As String, Optional e As EventArgs = Nothing)
        Dim m = target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Try
            m.Invoke(target, New Object() {target, If(e, EventArgs.Empty)})
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Sub

    ''' <summary>
    ''' Runs action, answering every message box it shows with answer (and a common dialog with
    ''' OK); returns their texts.
    ''' </summary>
    Public Function AnsweringMessageBoxes(answer As DialogResult, action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick,
            Sub()
                For Each box In Application.OpenForms.Cast(Of Form)().ToArray()
                    If box.GetType().Name = "MessageBoxForm" Then
                        seen.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)))
                        box.DialogResult = answer
                    ElseIf box.GetType().Name = "DialogForm" Then ' a common dialog: its OK button
                        seen.Add(box.Text)
                        DirectCast(box.AcceptButton, Button).PerformClick()
                    End If
                Next
            End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
        Return seen
    End Function

    ''' <summary>Runs action, closing the first form that it opens; returns that form.</summary>
    Public Function ClosingTheFormItOpens(action As Action) As Form
        Dim before = Application.OpenForms.Cast(Of Form)().ToList()
        Dim opened As Form = Nothing
        Using t As New Timer With {.Interval = 200, .Enabled = True}
            AddHandler t.Tick,
                Sub()
                    If opened Is Nothing Then opened = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) Not before.Contains(x))
                    If opened IsNot Nothing Then opened.Close()
                End Sub
            action()
        End Using
        Return opened
    End Function

    ''' <summary>Calls a private method of the program by name.</summary>
    Public Function CallPrivate(target As Object, name As String, ParamArray args As Object()) As Object
        Dim m = target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Try
            Return m.Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

End Module
