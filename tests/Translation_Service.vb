''' <summary>
''' Starts the translation stand-in (stubs/Translator, built by the README's test command) for a
''' test, and stops it when disposed.
''' </summary>
Friend Class Translation_Service
    Implements IDisposable

    Private ReadOnly Service As Process

    Friend Sub New()
        ' The test host's few pool threads are mostly waiting; the service client needs free ones
        ' to finish its calls in time.
        Threading.ThreadPool.SetMinThreads(16, 16)
        Dim folder As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not Directory.Exists(Path.Combine(folder.FullName, "stubs"))
            folder = folder.Parent
        End While
        Dim program As String = Path.Combine(folder.FullName, "stubs", "Translator", "bin", "Debug", "net48", "Translator.exe")
        Service = Process.Start(New ProcessStartInfo("mono", """" & program & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Ready once it says it is listening.
        Dim said As String = Service.StandardOutput.ReadLine()
        Assert.True(said IsNot Nothing AndAlso said.Contains("listening"), "The translation stand-in did not start: " & said)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Service.Kill()
        Service.WaitForExit()
        ' The connections kept open to the service that ended would otherwise be tried again.
        Net.ServicePointManager.FindServicePoint(New Uri("http://localhost:8733/LanguageService")).CloseConnectionGroup("")
    End Sub
End Class
