' Stand-in for WINWORD, Microsoft Word's process, used because Word can't run here. The Word
' stand-in starts it so that a process named WINWORD exists while its Application lives; it does
' nothing but wait, and ends when Application.Quit kills it or when the program that started it
' (whose process id is the only argument) has ended.

Imports System.Threading

Module Program

    Sub Main(args As String())
        Dim ownerId As Integer
        If args.Length = 0 OrElse Not Integer.TryParse(args(0), ownerId) Then Return

        While IsRunning(ownerId)
            Thread.Sleep(500)
        End While
    End Sub

    Private Function IsRunning(processId As Integer) As Boolean
        Try
            Return Not Process.GetProcessById(processId).HasExited
        Catch ex As ArgumentException
            ' GetProcessById throws when no process has this id any more.
            Return False
        Catch ex As InvalidOperationException
            Return False
        End Try
    End Function

End Module
