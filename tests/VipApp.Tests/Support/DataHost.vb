Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.ServiceModel

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The data host of the tests: once per run, a fresh PostgreSQL database made by the README's own
''' start script (stubs/QuavotixService/start.sh) plus every tests/data/*.sql in name order, and the
''' web-service stand-in on a free port; the program's service client is pointed at it. Both go
''' when the run ends.
''' </summary>
Public NotInheritable Class DataHost
    Private Shared m_blnStarted As Boolean
    Public Shared ReadOnly Property Root As String
    Public Shared ReadOnly Property DbName As String = "vipapp_test_" & Process.GetCurrentProcess().Id
    Public Shared Property Port As Integer

    Shared Sub New()
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        While Not File.Exists(Path.Combine(dir, "stubs", "QuavotixService", "start.sh"))
            dir = Path.GetDirectoryName(dir.TrimEnd("/"c))
        End While
        Root = dir
    End Sub

    Public Shared Sub EnsureStarted()
        If m_blnStarted Then Return
        ' A test host is ended without running ProcessExit, so the leftovers of earlier runs go here.
        For Each pidFile As String In Directory.GetFiles("/tmp", "vipapp_test_*.pid")
            Dim strDb As String = Path.GetFileNameWithoutExtension(pidFile)
            If Process.GetProcesses().Any(Function(p) p.Id.ToString() = strDb.Substring(12)) Then Continue For
            StopHost(strDb)
        Next
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Port = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Dim env As New Dictionary(Of String, String) From {
            {"QUAVOTIX_DB", DbName}, {"QUAVOTIX_PORT", Port.ToString()},
            {"QUAVOTIX_PIDFILE", "/tmp/" & DbName & ".pid"}, {"QUAVOTIX_LOG", "/tmp/" & DbName & ".log"}}
        Run("bash", "stubs/QuavotixService/start.sh --background", env)
        For Each f As String In Directory.GetFiles(Path.Combine(Root, "tests", "data"), "*.sql").OrderBy(Function(x) x, StringComparer.Ordinal)
            Psql("-v ON_ERROR_STOP=1 -q -f """ & f & """")
        Next
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() StopHost(DbName)
        webQUAVOTIXService.Endpoint.Address = New EndpointAddress("http://127.0.0.1:" & Port & "/ZennoLio.asmx")
        m_blnStarted = True
    End Sub

    ''' <summary>The first column of the first row of a query run straight on the database ("" if none).</summary>
    Public Shared Function Scalar(ByVal sql As String) As String
        Dim lines As String() = Psql("-tA -c """ & sql.Replace("""", "\""") & """").Split(ControlChars.Lf)
        Return lines(0).Split("|"c)(0).Trim()
    End Function

    ''' <summary>Runs a statement straight on the database (test data of a test's own).</summary>
    Public Shared Sub Execute(ByVal sql As String)
        Psql("-v ON_ERROR_STOP=1 -q -c """ & sql.Replace("""", "\""") & """")
    End Sub

    Private Shared Function Psql(ByVal args As String) As String
        Return Run("psql", "-h 127.0.0.1 -U quavotix -d " & DbName & " " & args,
                   New Dictionary(Of String, String) From {{"PGPASSWORD", "quavotix"}})
    End Function

    Private Shared Function Run(ByVal exe As String, ByVal args As String, ByVal env As Dictionary(Of String, String)) As String
        Dim psi As New ProcessStartInfo(exe, args) With {.WorkingDirectory = Root, .UseShellExecute = False,
            .RedirectStandardOutput = True, .RedirectStandardError = True}
        For Each kv In env
            psi.EnvironmentVariables(kv.Key) = kv.Value
        Next
        Using p As Process = Process.Start(psi)
            Dim errText = p.StandardError.ReadToEndAsync()
            Dim outText As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New Exception(exe & " " & args & " failed: " & errText.Result & outText)
            Return outText
        End Using
    End Function

    Private Shared Sub StopHost(ByVal strDb As String)
        Try
            Dim pidFile As String = "/tmp/" & strDb & ".pid"
            If File.Exists(pidFile) Then
                Dim pid As Integer = CInt(File.ReadAllText(pidFile).Trim())
                File.Delete(pidFile)
                ' Only the stand-in itself: a pid left by an earlier machine may now be any other process.
                Dim cmdline As String = "/proc/" & pid & "/cmdline"
                If File.Exists(cmdline) AndAlso File.ReadAllText(cmdline).Contains("QuavotixService.exe") Then Process.GetProcessById(pid).Kill()
            End If
            Run("dropdb", "-h 127.0.0.1 -U quavotix --if-exists --force " & strDb,
                New Dictionary(Of String, String) From {{"PGPASSWORD", "quavotix"}})
        Catch
        End Try
    End Sub
End Class
