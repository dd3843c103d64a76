Imports System.Diagnostics
Imports System.Net

''' <summary>
''' What the program talks to, started once for the tests on 127.0.0.1: the portal's web service
''' stand-in (stubs/PortalService) and a real FTP server (Debian's pyftpdlib) with the rental account.
''' </summary>
Friend Module Portal
    ''' <summary>
    ''' User and Password are the only credentials the web service is started with (see the command
    ''' line built in Start), so any other pair is refused at sign-in; FtpPassword is passed to the
    ''' FTP server as the rentportal account's password.
    ''' </summary>
    Public Const User As String = "user1", Password As String = "pass1", FtpPassword As String = "YOUR_FTP_PASSWORD"
    ''' <summary>
    ''' Climbs four levels up from the test binaries' directory to reach the repository root, under
    ''' which the web service's build output is looked up.
    ''' </summary>
    Public ReadOnly RepoRoot As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
    ''' <summary>
    ''' The GUID gives each test run its own FTP root, so uploads from an earlier run are never
    ''' found by a later one.
    ''' </summary>
    Public ReadOnly FtpRoot As String = Path.Combine(Path.GetTempPath(), "wellenor-ftp-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Both ports are picked once, when the module is first touched, and stay the same for every
    ''' test in the process.
    ''' </summary>
    Public ReadOnly WebPort As Integer = FreePort(), FtpPort As Integer = FreePort()
    ''' <summary>
    ''' Holds the two server processes; it stays Nothing until Start has run, which makes it the
    ''' started-once guard.
    ''' </summary>
    Private _servers As Object()

    Public ReadOnly Property FtpHost As String
        Get
            Return "ftp://127.0.0.1:" & FtpPort & "/"
        End Get
    End Property

    ''' <summary>Starts the servers once; points this process's web proxy and FtpHost setting at them.</summary>
    Public Sub Start()
        If _servers IsNot Nothing Then Return
        Directory.CreateDirectory(FtpRoot)
        Dim service = Path.Combine(RepoRoot, "stubs", "PortalService", "bin", "Debug", "net48", "PortalService.exe")
        ' Element 0 is the web service run under mono with its port and the one accepted account;
        ' element 1 is pyftpdlib bound to loopback, with -w allowing writes and -d making FtpRoot
        ' the account's home.
        _servers = {StartProcess(New ProcessStartInfo("mono", """" & service & """ " & WebPort & " " & User & " " & Password) With {.UseShellExecute = False, .RedirectStandardOutput = True}),
                    StartProcess(New ProcessStartInfo("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p " & FtpPort & " -u rentportal -P " & FtpPassword & " -w -d """ & FtpRoot & """") With {.UseShellExecute = False, .RedirectStandardError = True})}
        ' Reading the redirected streams asynchronously keeps their pipes drained, so neither
        ' server blocks while writing output.
        _servers(0).BeginOutputReadLine()
        _servers(1).BeginErrorReadLine()
        ' Kills any server still running when the test domain unloads or the process exits, so no
        ' server outlives the tests.
        Dim stopServers As EventHandler = Sub()
                                              For Each server In _servers
                                                  If Not server.HasExited Then server.Kill()
                                              Next
                                          End Sub
        AddHandler AppDomain.CurrentDomain.DomainUnload, stopServers
        AddHandler AppDomain.CurrentDomain.ProcessExit, stopServers
        ' Waits until each port accepts a TCP connection, retrying every 200 ms. After 30 seconds
        ' the exception filter no longer matches, and the SocketException escapes from Start.
        For Each port In {WebPort, FtpPort}
            Dim until = DateTime.Now.AddSeconds(30)
            Do
                Try
                    Using client As New Sockets.TcpClient("127.0.0.1", port)
                    End Using
                    Exit Do
                Catch ex As Sockets.SocketException When DateTime.Now < until
                    Threading.Thread.Sleep(200)
                End Try
            Loop
        Next
        ' Sends this process's web requests through the web service as their proxy, so the
        ' program's portal requests reach it.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & WebPort)
        Global.WelleNor.My.MySettings.Default("FtpHost") = FtpHost
    End Sub

    Friend Function FreePort() As Integer
        ' Port 0 lets the system pick a free loopback port; the port is read back and the listener
        ' is stopped, so a server can bind it.
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return port
    End Function
End Module
