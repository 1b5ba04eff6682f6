Imports Xunit.Abstractions
Imports Xunit.Sdk

''' <summary>
''' The translation stand-in (stubs/Translator, built by the README's test command), started by
''' the first test of a class that needs it and stopped after the class's tests, which By_Name
''' runs so that those needing no stand-in come first.
''' </summary>
Public Class Translation_Service
    Implements IDisposable

    Private Service As Process

    Friend Sub Start()
        If Service IsNot Nothing Then Exit Sub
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
        If Service IsNot Nothing Then Service.Kill()
    End Sub

End Class

''' <summary>
''' Runs a class's tests in the order of their names, so that those named
''' Failure_without_the_service_... run before the translation stand-in is started.
''' </summary>
Public Class By_Name
    Implements ITestCaseOrderer

    Public Function OrderTestCases(Of TTestCase As ITestCase)(ByVal testCases As IEnumerable(Of TTestCase)) As IEnumerable(Of TTestCase) Implements ITestCaseOrderer.OrderTestCases
        Return testCases.OrderBy(Function(t) t.TestMethod.Method.Name)
    End Function
End Class
