Imports System.Diagnostics
Imports System.Reflection
Imports System.Text.RegularExpressions

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Finds and clicks windows on the X display that .ci/run starts (xwininfo, xdotool).</summary>
Friend Module Screen

    ''' <summary>Id of the first shown window titled title, or Nothing when none shows in time.</summary>
    Public Function FindWindow(title As String, Optional seconds As Integer = 60, Optional running As Func(Of Boolean) = Nothing) As String
        Dim until = DateTime.Now.AddSeconds(seconds)
        Do
            For Each m As Match In Regex.Matches(Run("xwininfo", "-root -tree"), "(0x[0-9a-f]+) ""([^""]*)""")
                If m.Groups(2).Value = title AndAlso Run("xwininfo", "-id " & m.Groups(1).Value).Contains("IsViewable") Then Return m.Groups(1).Value
            Next
            If DateTime.Now > until OrElse (running IsNot Nothing AndAlso Not running()) Then Return Nothing
            Threading.Thread.Sleep(500)
        Loop
    End Function

    ''' <summary>Clicks the shown button titled button and waits a little.</summary>
    Public Sub Click(button As String)
        Dim id = FindWindow(button)
        Assert.NotNull(id)
        Threading.Thread.Sleep(500)
        Run("xdotool", "mousemove 0 0 mousemove --window " & id & " 5 5 click 1")
        Threading.Thread.Sleep(1000)
    End Sub

    ''' <summary>
    ''' From another thread, clicks button of the message box titled title once it shows; its result
    ''' tells whether it showed. When it does not, OK is clicked, should another box block the test.
    ''' </summary>
    Public Function Answer(title As String, button As String) As Threading.Tasks.Task(Of Boolean)
        Return Threading.Tasks.Task.Run(Function()
                                             Dim shown = FindWindow(title, 30) IsNot Nothing
                                             Click(If(shown, button, "OK"))
                                             Return shown
                                         End Function)
    End Function

    Public Function Run(command As String, arguments As String) As String
        Dim p = StartProcess(New ProcessStartInfo(command, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return text
    End Function

    ''' <summary>
    ''' The framework's Process.Start, late bound: the program's exe holds a System.Diagnostics.Process
    ''' stand-in of its own that these tests see too.
    ''' </summary>
    Public Function StartProcess(info As ProcessStartInfo) As Object
        Return GetType(ProcessStartInfo).Assembly.GetType("System.Diagnostics.Process").GetMethod("Start", {GetType(ProcessStartInfo)}).Invoke(Nothing, {info})
    End Function

    ''' <summary>Calls a private member of the program's own classes.</summary>
    Public Function CallPrivate(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

End Module

''' <summary>
''' A fresh folder laid out as beside the exe (melritia\db\WelleNorDB.mdb as the build makes it),
''' made the program's application path for tests that run its classes in this process.
''' </summary>
Public MustInherit Class AppFolder
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "wellenor-" & Guid.NewGuid().ToString("N"))

    Protected Sub New()
        Directory.CreateDirectory(Path.Combine(Folder, "melritia", "db"))
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "melritia", "db", "WelleNorDB.mdb"), DatabaseFile)
        mdlDataBox._ApplicationPath = Folder
        clsLogger.LogFilePath = Path.Combine(Folder, "test.log")
    End Sub

    ''' <summary>
    ''' The database as a first start leaves it: password set and account table made, holding the
    ''' test account when withAccount is True.
    ''' </summary>
    Friend Shared Sub PrepareAccountTable(withAccount As Boolean)
        DBWrapper.SetMDBPassword()
        Using db As New DBAccountMast
            db.CreateMSTLoginAccount()
            If withAccount Then db.AddLoginAccount(New clsAccountMast With {.USER_NAME = User, .USER_PASSWORD = Password})
            db.DBClose()
        End Using
    End Sub

    Protected ReadOnly Property DatabaseFile As String
        Get
            Return Path.Combine(Folder, "melritia", "db", "WelleNorDB.mdb")
        End Get
    End Property

    ''' <summary>Runs sql on the test database through the OleDb types the program is built with.</summary>
    Friend Sub ExecuteSql(sql As String)
        Dim types = GetType(DBWrapper).Assembly
        Dim connection = Activator.CreateInstance(types.GetType("System.Data.OleDb.OleDbConnection"))
        connection.ConnectionString = Global.WelleNor.My.Settings.OleDbConnection.Replace("@DataSource@", DatabaseFile).Replace("@Password@", mdlDataBox.DATABASE_PASSWORD)
        connection.Open()
        Activator.CreateInstance(types.GetType("System.Data.OleDb.OleDbCommand"), {sql, connection}).ExecuteNonQuery()
        connection.Close()
    End Sub

    ''' <summary>How many files this process holds open on the test database.</summary>
    Friend Function DatabaseHandles() As Integer
        Return Screen.Run("sh", "-c ""ls -l /proc/$PPID/fd""").Split(ControlChars.Lf).Count(Function(l) l.EndsWith(DatabaseFile))
    End Function

    Protected Shared ReadOnly Property SampleCsv As String
        Get
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "C_WelleNor.csv")
        End Get
    End Property

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        ' Hands this process's pending window requests to the X server, so that the windows of the
        ' forms a test closed are gone before the next test looks for a window by its title.
        Application.DoEvents()
        Directory.Delete(Folder, True)
    End Sub
End Class

''' <summary>
''' Runs WelleNor.exe as a user does (mono, MONO_IOMAP=all) from a fresh folder holding the build's
''' output, the shipped database and the files named.
''' </summary>
Friend Class AppProcess
    Inherits AppFolder

    Private _process As Object

    ''' <param name="files">files to create empty beside the exe, such as "db/C11ProDB.mdb"</param>
    Public Sub New(ParamArray files() As String)
        Portal.Start()
        For Each f In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            File.Copy(f, Path.Combine(Folder, Path.GetFileName(f)))
        Next
        Dim config = Path.Combine(Folder, "WelleNor.exe.config")
        File.WriteAllText(config, File.ReadAllText(config).Replace("ftp://203.0.113.10/", FtpHost))
        For Each f In files
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(Folder, f)))
            File.WriteAllText(Path.Combine(Folder, f), "")
        Next
    End Sub

    Public Sub Start(Optional arguments As String = "")
        Dim info As New ProcessStartInfo("mono", ("WelleNor.exe " & arguments).Trim()) With {.WorkingDirectory = Folder, .UseShellExecute = False}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        info.EnvironmentVariables("http_proxy") = "http://127.0.0.1:" & WebPort
        info.EnvironmentVariables("PATH") = Path.Combine(RepoRoot, "stubs", "browser") & ":" & Environment.GetEnvironmentVariable("PATH")
        info.EnvironmentVariables("BROWSER_LOG") = Path.Combine(Folder, "browser.log")
        _process = StartProcess(info)
    End Sub

    Public Function WaitWindow(title As String, Optional seconds As Integer = 60) As String
        Return FindWindow(title, seconds, Function() Not CBool(_process.HasExited))
    End Function

    Public Function WaitExit(Optional seconds As Integer = 30) As Boolean
        Return _process.WaitForExit(seconds * 1000)
    End Function

    Public Function Log() As String
        Dim logs = Path.Combine(Folder, "melritia", "log")
        If Not Directory.Exists(logs) Then Return ""
        Return String.Join("", Directory.GetFiles(logs).Select(Function(f) File.ReadAllText(f)))
    End Function

    Public Overrides Sub Dispose()
        If _process IsNot Nothing AndAlso Not _process.HasExited Then _process.Kill()
        If _process IsNot Nothing Then _process.WaitForExit()
        MyBase.Dispose()
    End Sub
End Class
