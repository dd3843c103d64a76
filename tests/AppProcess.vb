Imports System.Diagnostics
Imports System.Text.RegularExpressions

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs WelleNor.exe as a user does (mono, MONO_IOMAP=all) from a fresh folder under the X display
''' that .ci/run starts, and finds and clicks its windows with xwininfo and xdotool.
''' </summary>
Friend Class AppProcess
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "wellenor-" & Guid.NewGuid().ToString("N"))
    Private _process As Process

    ''' <param name="files">files to create beside the exe, such as "db/C11ProDB.mdb"</param>
    Public Sub New(ParamArray files() As String)
        Directory.CreateDirectory(Folder)
        For Each f In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            File.Copy(f, Path.Combine(Folder, Path.GetFileName(f)))
        Next
        For Each f In files
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(Folder, f)))
            File.WriteAllText(Path.Combine(Folder, f), "")
        Next
    End Sub

    Public Sub Start(Optional arguments As String = "")
        Dim info As New ProcessStartInfo("mono", ("WelleNor.exe " & arguments).Trim()) With {.WorkingDirectory = Folder, .UseShellExecute = False}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        _process = Process.Start(info)
    End Sub

    ''' <summary>Id of the first shown window whose title is title, or Nothing when none shows in time.</summary>
    Public Function WaitWindow(title As String, Optional seconds As Integer = 60) As String
        Dim until = DateTime.Now.AddSeconds(seconds)
        Do
            Dim tree = Run("xwininfo", "-root -tree")
            For Each m As Match In Regex.Matches(tree, "(0x[0-9a-f]+) ""([^""]*)""")
                If m.Groups(2).Value = title AndAlso Run("xwininfo", "-id " & m.Groups(1).Value).Contains("IsViewable") Then Return m.Groups(1).Value
            Next
            If DateTime.Now > until OrElse _process.HasExited Then Return Nothing
            Threading.Thread.Sleep(500)
        Loop
    End Function

    ''' <summary>Clicks the button titled button (it must show) and waits a little.</summary>
    Public Sub Click(button As String)
        Dim id = WaitWindow(button)
        Assert.NotNull(id)
        Run("xdotool", "mousemove --window " & id & " 5 5 click 1")
        Threading.Thread.Sleep(1000)
    End Sub

    Public Function WaitExit(Optional seconds As Integer = 30) As Boolean
        Return _process.WaitForExit(seconds * 1000)
    End Function

    Public Function Log() As String
        Dim logs = Path.Combine(Folder, "melritia", "log")
        If Not Directory.Exists(logs) Then Return ""
        Return String.Join("", Directory.GetFiles(logs).Select(Function(f) File.ReadAllText(f)))
    End Function

    Private Shared Function Run(command As String, arguments As String) As String
        Dim info As New ProcessStartInfo(command, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(info)
            Dim text = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return text
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If _process IsNot Nothing AndAlso Not _process.HasExited Then _process.Kill()
        If _process IsNot Nothing Then _process.WaitForExit()
        Directory.Delete(Folder, True)
    End Sub
End Class
