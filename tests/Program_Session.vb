Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test's body the way the program runs: on a new STA thread (so My.Forms hands out fresh
''' default forms), in a fresh working folder that holds the settings file, with the program's
''' modal dialogs answered in turn by a Dialog_Answers.
''' </summary>
Friend Module Program_Session

    Friend Work_Folder As String

    Friend Sub Run_Program(ByVal body As Action, Optional ByVal Same_Folder As Boolean = False)
        Dim failure As Exception = Nothing
        If Not Same_Folder Then
            Work_Folder = Path.Combine(Path.GetTempPath(), "ht_" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
            Directory.CreateDirectory(Work_Folder)
        End If
        Environment.CurrentDirectory = Work_Folder
        Dim worker As New Thread(Sub()
                                     Try
                                         body()
                                     Catch ex As Exception
                                         failure = ex
                                     Finally
                                         If My.Forms.Trjm_Form.App IsNot Nothing Then My.Forms.Trjm_Form.App.Quit(Microsoft.Office.Interop.Word.WdSaveOptions.wdDoNotSaveChanges)
                                         For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                             f.Dispose()
                                         Next
                                     End Try
                                 End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        If Not worker.Join(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("The program did not finish.")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Writes a file of lines in the working folder and returns its full path.
    ''' </summary>
    Friend Function Work_File(ByVal name As String, ByVal ParamArray lines() As String) As String
        Dim file_path As String = Work_Folder & name
        File.WriteAllLines(file_path, lines)
        Return file_path
    End Function

    ''' <summary>
    ''' Starts the main window as My.Application does, with a settings file that skips the
    ''' information window, and returns it.
    ''' </summary>
    Friend Function Start_Main_Window() As Trjm_Form
        Dim main As Trjm_Form = My.Forms.Trjm_Form
        main.Read_INI_File()
        main.Dont_Show_Info_Waiver_Form = True
        main.Write_INI_File()
        main.Show()
        Return main
    End Function

    ''' <summary>
    ''' Opens a TM of the given pairs through TM > Open TM.
    ''' </summary>
    Friend Function Open_TM(ByVal main As Trjm_Form, ByVal ParamArray pairs() As String) As String
        Dim tm As String = Work_File("memory.txt", pairs)
        Using answers As New Dialog_Answers(tm)
            main.OpenToolStripMenuItem.PerformClick()
        End Using
        Return tm
    End Function

    ''' <summary>
    ''' Opens a document through Translate > Translate an MSWord Document and runs in_window in the
    ''' translation window, which in_window leaves open or closes.
    ''' </summary>
    Friend Sub Translate_Document(ByVal main As Trjm_Form, ByVal document As String, ByVal in_window As Action(Of Trns_Form))
        Using answers As New Dialog_Answers(document, New Action(Of Form)(Sub(f)
                                                                             in_window(CType(f, Trns_Form))
                                                                             If f.Visible Then CType(f, Trns_Form).End_Btn.PerformClick()
                                                                         End Sub))
            main.TranslateANewWordDocumentToolStripMenuItem.PerformClick()
        End Using
    End Sub

    ''' <summary>
    ''' The document's text as the translation window sees it, hidden text included.
    ''' </summary>
    Friend Function Document_Text() As String
        Return My.Forms.Trjm_Form.App.ActiveDocument.Range.Text
    End Function

    ''' <summary>
    ''' Raises a control's MouseHover (or, with Leave True, its MouseLeave) as the pointer would.
    ''' </summary>
    Friend Sub Hover(ByVal target As Control, Optional ByVal Leave As Boolean = False)
        Dim handler = GetType(Control).GetMethod(If(Leave, "OnMouseLeave", "OnMouseHover"), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        handler.Invoke(target, New Object() {EventArgs.Empty})
    End Sub

End Module

''' <summary>
''' Answers the program's modal dialogs in the order they appear: a MsgBoxResult presses that
''' button of a message box, a String types that path into a file dialog and opens it, and an
''' Action(Of Form) is run with the dialog (it may open and answer further dialogs). The text of
''' every message box is kept in Messages. A dialog with no answer left is cancelled and reported.
''' </summary>
Friend Class Dialog_Answers
    Implements IDisposable

    Private ReadOnly Answers As New Queue(Of Object)
    Private ReadOnly Handled As New HashSet(Of Form)
    Private ReadOnly Failures As New List(Of Exception)
    Private WithEvents Poll As New System.Windows.Forms.Timer With {.Interval = 50}
    Friend ReadOnly Messages As New List(Of String)
    Friend ReadOnly Unanswered As New List(Of String)
    ' Only the newest set answers, so a dialog's answer may use a set of its own.
    Private Shared Current As Dialog_Answers
    Private ReadOnly Previous As Dialog_Answers

    Friend Sub New(ByVal ParamArray answers() As Object)
        For Each answer In answers
            Me.Answers.Enqueue(answer)
        Next
        Previous = Current
        Current = Me
        ' Dialogs already open (such as the one whose answer made this set) are not for this set.
        Handled.UnionWith(Application.OpenForms.Cast(Of Form)())
        Poll.Start()
    End Sub

    Private Sub Poll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Poll.Tick
        If Current IsNot Me Then Exit Sub
        ' A dialog that closed may be shown again (Mono reuses its file dialog's form).
        Handled.RemoveWhere(Function(f) Not f.Visible)
        ' MT_Translation_Frm closes itself once the service has answered.
        Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not Handled.Contains(f) AndAlso Not TypeOf f Is MT_Translation_Frm)
        If dialog Is Nothing Then Exit Sub
        Handled.Add(dialog)
        Dim message As String = Message_Of(dialog)
        If message IsNot Nothing Then Messages.Add(message)
        If Answers.Count = 0 Then
            Unanswered.Add(If(message, dialog.Text))
            dialog.DialogResult = DialogResult.Cancel
            Exit Sub
        End If
        Dim answer As Object = Answers.Dequeue()
        Try
            Answer_Dialog(dialog, answer)
        Catch ex As Exception
            ' Kept for Dispose: thrown here it would only reach the dialog's message loop.
            Failures.Add(ex)
            If dialog.Visible Then dialog.DialogResult = DialogResult.Cancel
        End Try
    End Sub

    Private Sub Answer_Dialog(ByVal dialog As Form, ByVal answer As Object)
        If TypeOf answer Is MsgBoxResult Then
            dialog.DialogResult = CType(answer, DialogResult)
        ElseIf TypeOf answer Is String Then
            For Each box As Control In dialog.Controls
                If box.GetType() Is GetType(ComboBox) AndAlso CType(box, ComboBox).DropDownStyle <> ComboBoxStyle.DropDownList Then box.Text = CStr(answer)
            Next
            dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
        Else
            ' This tick is busy until the action returns, so a timer of its own answers the
            ' dialogs that the action opens.
            Using inner As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler inner.Tick, AddressOf Poll_Tick
                inner.Start()
                CType(answer, Action(Of Form))(dialog)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' The text a message box shows, or Nothing for any other dialog.
    ''' </summary>
    Private Shared Function Message_Of(ByVal dialog As Form) As String
        Dim field = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If field Is Nothing Then Return Nothing
        Return CStr(field.GetValue(dialog))
    End Function

    ''' <summary>
    ''' Fails unless some message box's text holds the given text.
    ''' </summary>
    Friend Sub Assert_Said(ByVal text As String)
        Assert.True(Messages.Any(Function(m) m.Contains(text)), "No message said """ & text & """; they said: " & String.Join(" | ", Messages))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Poll.Stop()
        Poll.Dispose()
        Current = Previous
        If Failures.Count > 0 Then Throw New Exception("A dialog's answer failed: " & Failures(0).Message, Failures(0))
        Assert.True(Unanswered.Count = 0, "Dialogs left unanswered: " & String.Join(" | ", Unanswered))
        Assert.True(Answers.Count = 0, Answers.Count & " answers were not used.")
    End Sub
End Class
