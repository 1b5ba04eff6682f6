' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word), used because Word
' can't run here. While an Application lives, a process named WINWORD runs, as Word's would: the
' placeholder WINWORD.exe beside this assembly, ended by Quit or when the program ends. The
' stand-in has no window in which a user could save documents, so those still open when the
' program ends are saved to their files then.

Imports System.Diagnostics
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Word

    <ProgId("Word.Application")>
    Public Class Application
        Private ReadOnly _documents As Documents
        Private ReadOnly _dialogs As New Dialogs
        Private _winword As Process

        ''' <summary>What every Find of this session looks for and replaces with, kept until changed.</summary>
        Friend ReadOnly Find_Settings As New Find_Settings

        Public Sub New()
            _documents = New Documents(Me)
            _winword = StartWinword()
            AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf OnProcessExit
        End Sub

        Public Property Visible As Boolean

        Public ReadOnly Property Name As String
            Get
                Return "Microsoft Word"
            End Get
        End Property

        Public ReadOnly Property Version As String
            Get
                Return "16.0"
            End Get
        End Property

        Public ReadOnly Property Documents As Documents
            Get
                Return _documents
            End Get
        End Property

        Public ReadOnly Property ActiveDocument As Document
            Get
                Return _documents.Active
            End Get
        End Property

        Public ReadOnly Property Selection As Selection
            Get
                Return ActiveDocument.Selection
            End Get
        End Property

        Public ReadOnly Property ActiveWindow As Window
            Get
                Return ActiveDocument.ActiveWindow
            End Get
        End Property

        ''' <summary>The stand-in never has a dialog open.</summary>
        Public ReadOnly Property Dialogs As Dialogs
            Get
                Return _dialogs
            End Get
        End Property

        ''' <summary>Closes the documents, saving them unless SaveChanges is wdDoNotSaveChanges, and ends WINWORD.</summary>
        Public Sub Quit(Optional SaveChanges As Object = Nothing)
            _documents.Close(SaveChanges)
            StopWinword()
            RemoveHandler AppDomain.CurrentDomain.ProcessExit, AddressOf OnProcessExit
        End Sub

        Private Sub OnProcessExit(sender As Object, e As EventArgs)
            _documents.Save()
            StopWinword()
        End Sub

        ''' <summary>
        ''' Starts WINWORD.exe, found beside this assembly, with this process's id so that it ends
        ''' with the program. The assembly's CodeBase is where it was loaded from, even when a test
        ''' runner works on a shadow copy of it elsewhere.
        ''' </summary>
        Private Shared Function StartWinword() As Process
            Dim folder = Path.GetDirectoryName(New Uri(GetType(Application).Assembly.CodeBase).LocalPath)
            Dim exe = Path.Combine(folder, "WINWORD.exe")
            If Not File.Exists(exe) Then Throw New FileNotFoundException("WINWORD.exe should be beside the Word stand-in.", exe)

            Dim ownerId = Process.GetCurrentProcess().Id.ToString()
            Dim start As ProcessStartInfo
            If Type.GetType("Mono.Runtime") IsNot Nothing Then
                start = New ProcessStartInfo(MonoNamedWinword(), """" & exe & """ " & ownerId)
            Else
                start = New ProcessStartInfo(exe, ownerId)
            End If
            start.UseShellExecute = False
            start.CreateNoWindow = True
            ' Pipes of its own keep it off the program's standard streams.
            start.RedirectStandardInput = True
            start.RedirectStandardOutput = True
            start.RedirectStandardError = True
            Return Process.Start(start)
        End Function

        ''' <summary>
        ''' Mono names a process after its native executable, so "mono WINWORD.exe" would show as
        ''' mono-sgen. WINWORD.exe is run instead by a copy of the Mono runtime named WINWORD, made
        ''' once in the temporary folder.
        ''' </summary>
        Private Shared Function MonoNamedWinword() As String
            Dim runtime = Process.GetCurrentProcess().MainModule.FileName
            Dim host = Path.Combine(Path.GetTempPath(), "word-stand-in", "WINWORD")
            If File.Exists(host) AndAlso New FileInfo(host).Length = New FileInfo(runtime).Length Then Return host

            Directory.CreateDirectory(Path.GetDirectoryName(host))
            Dim copy = host & "." & Guid.NewGuid().ToString("N")
            File.Copy(runtime, copy)
            Try
                If File.Exists(host) Then File.Delete(host)
                File.Move(copy, host)
            Catch ex As IOException
                ' Another program put its copy there meanwhile; that one will do.
                File.Delete(copy)
            End Try
            Return host
        End Function

        Private Sub StopWinword()
            If _winword Is Nothing Then Return
            Try
                If Not _winword.HasExited Then
                    _winword.Kill()
                    _winword.WaitForExit()
                End If
            Catch ex As InvalidOperationException
                ' It had ended already.
            End Try
            _winword.Dispose()
            _winword = Nothing
        End Sub
    End Class

    Public Class Documents
        Private ReadOnly _app As Application
        ''' <summary>The open documents, the active one last.</summary>
        Private ReadOnly _open As New List(Of Document)

        Friend Sub New(app As Application)
            _app = app
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _open.Count
            End Get
        End Property

        ''' <summary>Opens a text file as the active document, with the Selection at its start.</summary>
        Public Function Open(FileName As Object) As Document
            Dim doc As New Document(_app, WdStoryType.wdMainTextStory)
            doc.Load(CStr(FileName))
            _open.Add(doc)
            Return doc
        End Function

        ''' <summary>A new empty document, with no file until SaveAs.</summary>
        Public Function Add() As Document
            Dim doc As New Document(_app, WdStoryType.wdMainTextStory)
            _open.Add(doc)
            Return doc
        End Function

        ''' <summary>Saves the changed documents that have a file.</summary>
        Public Sub Save(Optional NoPrompt As Object = Nothing)
            For Each doc In _open
                doc.SaveIfChanged()
            Next
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing)
            For Each doc In _open.ToList()
                doc.Close(SaveChanges)
            Next
        End Sub

        Friend ReadOnly Property Active As Document
            Get
                If _open.Count = 0 Then Throw New InvalidOperationException("This command is not available because no document is open.")
                Return _open(_open.Count - 1)
            End Get
        End Property

        Friend Sub Remove(doc As Document)
            _open.Remove(doc)
        End Sub
    End Class

    Public Class Window
        Private ReadOnly _view As New View

        Friend Sub New()
        End Sub

        Public Property WindowState As WdWindowState

        Public ReadOnly Property View As View
            Get
                Return _view
            End Get
        End Property
    End Class

    Public Class View
        Friend Sub New()
        End Sub

        Public Property FullScreen As Boolean
        Public Property ShowAll As Boolean
        Public Property ShowHiddenText As Boolean
    End Class

    ''' <summary>The stand-in never has a dialog open, so there are none.</summary>
    Public Class Dialogs
        Implements IEnumerable

        Friend Sub New()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return 0
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return New Dialog() {}.GetEnumerator()
        End Function
    End Class

    Public Class Dialog
        Friend Sub New()
        End Sub

        Public Function Display(Optional TimeOut As Object = Nothing) As Integer
            Return 0
        End Function
    End Class

End Namespace
