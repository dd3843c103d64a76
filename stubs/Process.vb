' Stand-in for Process.Start(url), compiled into the exe when the build is not on Windows. Mono 6.8
' fails to shell-execute a URL on Linux ("Cannot find the specified file") even when xdg-open is
' there, so the program's Process.Start(url) reaches this type instead: it hands the address to
' xdg-open, the desktop's opener, through the framework's own Process, and waits for the opener as
' Mono's shell-execute does, so addresses reach the browser in the order they were given.
Namespace Global.System.Diagnostics

    Friend NotInheritable Class Process

        Public Shared Function Start(fileName As String) As Object
            Dim frameworkProcess = GetType(ProcessStartInfo).Assembly.GetType("System.Diagnostics.Process")
            Dim opener As New ProcessStartInfo("xdg-open", """" & fileName & """") With {.UseShellExecute = False}
            Dim started = frameworkProcess.GetMethod("Start", {GetType(ProcessStartInfo)}).Invoke(Nothing, {opener})
            started.WaitForExit()
            Return started
        End Function

    End Class

End Namespace
