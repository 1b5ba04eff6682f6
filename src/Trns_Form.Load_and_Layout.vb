' Sets up the translation form when it loads and manages its layout when the user resizes it.
' Loading prepares the Word document held by Trjm_Form and then starts translating with
' Translate_Next_Sentence: revisions are accepted or the form is closed, tracking is turned off,
' and hidden text is shown or unhidden. Layout uses two sets of parallel arrays indexed like
' Me.Controls. The master set is taken once at load, and the working set is retaken at the start
' of every drag. A drag that ends taller or shorter than the load height doubles or halves every
' control from the working set, and the next drag restores the master layout, so the height
' toggles rather than following the mouse.
Partial Public Class Trns_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order matters here: the size snapshots must be taken before any resize, and the document
    ''' must be free of revisions before the first sentence is searched for.
    ''' </summary>
    Private Sub Form_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Activated_Sub_Called_By_Closing_Process = False
        Char_Cntr = 1
        Result_Btn.Text = "0%"
        Me.SetDesktopLocation(200, 200)


        Trjm_Form.Visible = False

        Trjm_Form.TM_Has_Been_Optimized = False

        Use_Bookmark = True

        End_of_Cell_Has_Been_Encountered = False
        Beginning_of_Cell_Has_Been_Encountered = False

        Btn_Description.SendToBack()
        Btn_Description_Percentage.SendToBack()

        Minimize_Hidden_Text()
        Hidden_Text_Concealed = True

        ' The load size is the reference for every later resize decision: ResizeEnd compares
        ' against it, and the halve, double and restore routines compute from it.
        Original_Form_Height = Me.Height
        Original_Form_Width = Me.Width

        ' The master arrays hold the layout at load, which every restore goes back to; the working
        ' arrays start as the same snapshot and are retaken on each drag.
        Update_Master_Sizes_Arrays()

        Update_Sizes_Arrays()


        Source_Box.Font = New System.Drawing.Font(Trjm_Form.Source_Segment_Display_Font_Name, Trjm_Form.Source_Segment_Display_Font_Size)
        Target_Box.Font = New System.Drawing.Font(Trjm_Form.Target_Segment_Display_Font_Name, Trjm_Form.Target_Segment_Display_Font_Size)

        Old_Source_Box.Font = New System.Drawing.Font(Trjm_Form.Old_Src_Box_Font_Name, Trjm_Form.Old_Src_Box_Font_Size)


        '*** Important ***   Remember never to have both deactivation and activation of the Translator's form freezing the current sentences above at the same time  *** 

        Freeze_Current_Sentences_on_Deactivation_and_Activation = False

        ' Formatting marks are turned off while hidden text stays on screen.
        Trjm_Form.App.ActiveDocument.ActiveWindow.View.ShowAll = False
        Trjm_Form.App.ActiveDocument.ActiveWindow.View.ShowHiddenText = True

        Unhide_all_Hidden_Text_in_New_Document()

        ' Remove_Tracking either accepts every revision and turns tracking off, or closes this
        ' form on Cancel; it does not end Form_Load itself, hence the check that follows.
        Remove_Tracking()
        ' Revisions left in place mean that the user refused them and the window has closed.
        If Trjm_Form.App.ActiveDocument.Revisions.Count >= 1 Then Exit Sub

        Trjm_Form.App.ActiveDocument.Range.TextRetrievalMode.IncludeHiddenText = True

        Search_Type_Lbl.Text = Trjm_Form.Search_Type

        Selected_Sentence_Type = "Unknown"

        Accept_and_Update_Btn.Visible = False
        Radio_Buttons_Table.Visible = False
        Or_PictureBox.Visible = False

        ' Only reached once the document has no revisions, so the first sentence comes from a
        ' document with tracking off.
        Translate_Next_Sentence()


    End Sub

    ''' <summary>
    ''' Captures the size at the start of a drag and snapshots the current control layout into the
    ''' working arrays, which the halve and double routines scale from.
    ''' </summary>
    Private Sub Trns_Form_ResizeBegin(sender As Object, e As System.EventArgs) Handles Me.ResizeBegin
        Previous_Form_Height = Me.Height
        Previous_Form_Width = Me.Width
        Update_Sizes_Arrays()
    End Sub

    Private Sub Trns_Form_ResizeEnd(sender As Object, e As System.EventArgs) Handles Me.ResizeEnd

        ' The two comparisons mean the drag started at a height other than the load height, i.e.
        ' the form was already halved or doubled, and any such drag returns to the master layout.
        ' Example with a load height of 600: dragging from 600 to 700 doubles the form to 1200,
        ' and the next drag starts at 1200 and restores 600. A drag that ends at exactly 600
        ' changes nothing here.
        If Previous_Form_Height < Original_Form_Height Or Previous_Form_Height > Original_Form_Height Then
            Restore_Master_Sizes_and_Locations()
            Exit Sub
        ElseIf Me.Height > Original_Form_Height Then
            Redraw_Controls_At_Double_Height()
            Exit Sub
        ElseIf Me.Height < Original_Form_Height Then
            Redraw_Controls_At_Half_Height()
            Exit Sub
        End If

    End Sub

    Private Sub OLD_Trns_Form_ResizeEnd(sender As Object, e As System.EventArgs)


        If Me.Height > Original_Form_Height Then
            Redraw_Controls_At_Double_Height()
            Exit Sub
        ElseIf Me.Height < Original_Form_Height Then
            Redraw_Controls_At_Half_Height()
            Exit Sub
        End If


    End Sub
    ''' <summary>
    ''' Rebuilds the working arrays so that index x holds control x of Me.Controls. ReDim Preserve
    ''' grows each array by one per pass and keeps earlier entries; with no controls the arrays are
    ''' left as they were. The scaling routines rely on Me.Controls keeping the same count and order
    ''' afterwards.
    ''' </summary>
    Private Sub Update_Sizes_Arrays()
        Dim x As Integer

        For x = 0 To Me.Controls.Count - 1 'Store original heights

            ReDim Preserve Original_Heights(x)
            ReDim Preserve Original_Widths(x)
            ReDim Preserve Original_Positions_Left(x)
            ReDim Preserve Original_Positions_Top(x)

            Original_Heights(x) = Me.Controls.Item(x).Height
            Original_Widths(x) = Me.Controls.Item(x).Width
            Original_Positions_Left(x) = Me.Controls.Item(x).Left
            Original_Positions_Top(x) = Me.Controls.Item(x).Top
        Next

    End Sub
    ''' <summary>
    ''' Same snapshot, taken into the master arrays, which Restore_Master_Heights and
    ''' Restore_Master_Sizes_and_Locations read back.
    ''' </summary>
    Private Sub Update_Master_Sizes_Arrays()
        Dim x As Integer

        For x = 0 To Me.Controls.Count - 1 'Store original heights

            ReDim Preserve Master_Heights(x)
            ReDim Preserve Master_Widths(x)
            ReDim Preserve Master_Positions_Left(x)
            ReDim Preserve Master_Positions_Top(x)

            Master_Heights(x) = Me.Controls.Item(x).Height
            Master_Widths(x) = Me.Controls.Item(x).Width
            Master_Positions_Left(x) = Me.Controls.Item(x).Left
            Master_Positions_Top(x) = Me.Controls.Item(x).Top
        Next

    End Sub

    ''' <summary>
    ''' Halves the form and each control's height and top, taken from the working arrays; if the
    ''' form is already halved, it restores the master heights instead. Example: a load height of
    ''' 600 gives a form height of 315. A control at top 100 with height 25 moves to top 50 with
    ''' height 12, since VB converts 12.5 to Integer by rounding to the even value.
    ''' </summary>
    Private Sub Redraw_Controls_At_Half_Height()


        Dim x As Integer

        If Form_Height_Reduced = False Then
            Me.Height = (Original_Form_Height / 2) + 15

            For x = 0 To Me.Controls.Count - 1           ' reduce Height to its half

                ' With anchoring cleared, later changes to the form's size no longer stretch the
                ' control away from the values set here.
                Me.Controls.Item(x).Anchor = AnchorStyles.None

                Me.Controls.Item(x).Height = Original_Heights(x) / 2
                Me.Controls.Item(x).Top = Original_Positions_Top(x) / 2
            Next
            ' The two flags are kept opposite so that halving after a doubling goes ahead instead
            ' of restoring.
            Form_Height_Reduced = True
            Form_Height_Increased = False

        Else
            Restore_Master_Heights()
        End If

    End Sub
    Private Sub OLD_Redraw_Controls_At_Half_Height()


        Dim x As Integer

        If Form_Height_Reduced = False Then
            Me.Height = (Original_Form_Height / 2) + 15

            For x = 0 To Me.Controls.Count - 1           ' reduce Height to its half

                Me.Controls.Item(x).Anchor = AnchorStyles.None

                Me.Controls.Item(x).Height = Original_Heights(x) / 2
                Me.Controls.Item(x).Top = Original_Positions_Top(x) / 2
            Next
            Form_Height_Reduced = True
            Form_Height_Increased = False

        Else
            Restore_Master_Heights()
        End If

    End Sub

    ''' <summary>
    ''' Doubles the form height from the load height, and each control's height and top from the
    ''' working arrays; a second call while doubled restores the master heights instead. Anchors are
    ''' left as they are.
    ''' </summary>
    Private Sub Redraw_Controls_At_Double_Height()
        Dim x As Integer


        If Form_Height_Increased = False Then
            Me.Height = Original_Form_Height * 2

            For x = 0 To Me.Controls.Count - 1     ' increase Height to double

                Me.Controls.Item(x).Height = Original_Heights(x) * 2
                Me.Controls.Item(x).Top = Original_Positions_Top(x) * 2

            Next

            ' Old_Source_Box's height is doubled again from whatever the loop left. For example,
            ' 100 becomes 200 in the loop and 400 here when the box is a direct child of the form.
            Old_Source_Box.Height = Old_Source_Box.Height * 2

            Form_Height_Increased = True
            Form_Height_Reduced = False
        Else
            Restore_Master_Heights()
        End If

    End Sub

    Private Sub OLD_Redraw_Controls_At_Double_Height()
        Dim x As Integer


        If Form_Height_Increased = False Then
            Me.Height = Original_Form_Height * 2

            For x = 0 To Me.Controls.Count - 1     ' increase Height to double

                Me.Controls.Item(x).Height = Original_Heights(x) * 2
                Me.Controls.Item(x).Top = Original_Positions_Top(x) * 2

            Next


            Form_Height_Increased = True
            Form_Height_Reduced = False
        Else
            Restore_Master_Heights()
        End If

    End Sub
    Private Sub UNUSED_Restore_Previous_Heights()
        Dim x As Integer

        Me.Height = Previous_Form_Height

        For x = 0 To Me.Controls.Count - 1

            Me.Controls.Item(x).Anchor = AnchorStyles.None

            Me.Controls.Item(x).Height = Original_Heights(x)
            Me.Controls.Item(x).Top = Original_Positions_Top(x)

        Next

        Form_Height_Increased = False
        Form_Height_Reduced = False

    End Sub

    ''' <summary>
    ''' Returns the form to its load height and each control to its master height and top, while
    ''' widths and left positions stay untouched. Clearing both flags lets the next drag halve or
    ''' double again.
    ''' </summary>
    Private Sub Restore_Master_Heights()
        Dim x As Integer

        Me.Height = Original_Form_Height

        For x = 0 To Me.Controls.Count - 1

            Me.Controls.Item(x).Anchor = AnchorStyles.None

            Me.Controls.Item(x).Height = Master_Heights(x)
            Me.Controls.Item(x).Top = Master_Positions_Top(x)

        Next

        Form_Height_Increased = False
        Form_Height_Reduced = False

    End Sub
    ''' <summary>
    ''' Full restore of the form size and of each control's height, width, left and top from the
    ''' master arrays. It is used when a drag starts from a halved or doubled height and when
    ''' Check_All_Positions finds a problem.
    ''' </summary>
    Private Sub Restore_Master_Sizes_and_Locations()
        Dim x As Integer

        Me.Height = Original_Form_Height
        Me.Width = Original_Form_Width

        For x = 0 To Me.Controls.Count - 1


            Me.Controls.Item(x).Height = Master_Heights(x)
            Me.Controls.Item(x).Width = Master_Widths(x)
            Me.Controls.Item(x).Left = Master_Positions_Left(x)
            Me.Controls.Item(x).Top = Master_Positions_Top(x)

        Next
        ' The working arrays and flags are reset so that the next halving or doubling starts from
        ' the master layout.
        Update_Sizes_Arrays()
        Form_Height_Increased = False
        Form_Height_Reduced = False

    End Sub

    ''' <summary>
    ''' Reports each control lying outside the form through Say_Message, with its index and name,
    ''' and restores the master layout if any check failed. Value serves only as a failure flag.
    ''' </summary>
    Private Function Check_All_Positions() As Boolean
        Dim x As Integer
        Dim Value As String = ""

        For x = 0 To Me.Controls.Count - 1

            If Me.Controls.Item(x).Height > Me.Height Then Value = "Wrong" : Say_Message(Str(x) + ": " + Me.Controls.Item(x).Name + ": Height larger than the form")
            If Me.Controls.Item(x).Width > Me.Width Then Value = "Wrong" : Say_Message(Str(x) + ": " + Me.Controls.Item(x).Name + ": Width larger than the form")
            If Me.Controls.Item(x).Left < 0 Then Value = "Wrong" : Say_Message(Str(x) + ": " + Me.Controls.Item(x).Name + ": 'Left' less than zero")
            If Me.Controls.Item(x).Left + Me.Controls.Item(x).Width > Me.Left + Me.Width Then Value = "Wrong" : Say_Message(Str(x) + ": " + Me.Controls.Item(x).Name + ": 'right' exceeds the form's 'right'")
            If Me.Controls.Item(x).Top < 0 Then Value = "Wrong" : Say_Message(Str(x) + ": " + Me.Controls.Item(x).Name + ": 'top' less than zero")
            If Me.Controls.Item(x).Top + Me.Controls.Item(x).Height > Me.Top + Me.Height Then Value = "Wrong" : Say_Message(Str(x) + ": " + Me.Controls.Item(x).Name + ": 'bottom' greater than the form's 'bottom'")

        Next
        If Value = "Wrong" Then Say_Message("Something Wrong") : Restore_Master_Sizes_and_Locations()

    End Function

    Private Sub maximize_document_window()
        With Trjm_Form.App.ActiveDocument.ActiveWindow

            .WindowState = Word.WdWindowState.wdWindowStateMaximize  ' Makes window maximized


        End With

    End Sub

    Private Sub Remove_Tracking()

        ' The freeze setting is saved, cleared while the message box is up, and put back only on
        ' the OK path.
        Dim Saved_State As Boolean = Freeze_Current_Sentences_on_Deactivation_and_Activation

        If Trjm_Form.App.ActiveDocument.Revisions.Count >= 1 Then
            ' The vbLf + vbCr pairs give blank lines between the paragraphs in the message
            ' box.
            Dim message As String = "This document contains revisions. Revisions conflict with this Program." + vbLf + vbCr + vbLf + vbCr + _
"If you wish to proceed, you must accept all the revisions first." + vbLf + vbCr + vbLf + vbCr + _
"Would you like to accept all revisions in the document? Y='OK', No='Cancel'"

            Freeze_Current_Sentences_on_Deactivation_and_Activation = False

            If MsgBox(message, MsgBoxStyle.OkCancel, "Warning ..") = MsgBoxResult.Ok Then
                Trjm_Form.App.ActiveDocument.Revisions.AcceptAll()

            Else

                ' The document is left as it is once the window has closed.
                Close_Trns_Form_Normally()
                Exit Sub
            End If

            Freeze_Current_Sentences_on_Deactivation_and_Activation = Saved_State

        End If
        ' Reached when there were no revisions or they were all accepted; Cancel exits above, so
        ' tracking stays as it was in that case. Turning tracking off keeps later edits from being
        ' recorded as new revisions.
        Trjm_Form.App.ActiveDocument.TrackRevisions = False

    End Sub

    ''' <summary>
    ''' Makes all hidden-formatted text in the document visible, unless the document already
    ''' contains any of the '{{', '||' or '}}' markers, in which case hidden text is left as it is.
    ''' </summary>
    Private Sub Unhide_all_Hidden_Text_in_New_Document()
        Dim rng As Word.Range

        Hidden_Text_Concealed = True   ' tell the 'Minimize_Hidden_Text' sub that all bookmarks in the document 
        ' have not been hidden and that they need to be hidden.
        Trjm_Form.App.ActiveDocument.ActiveWindow.View.ShowHiddenText = True

        rng = Trjm_Form.App.ActiveDocument.Range
        rng.TextRetrievalMode.IncludeHiddenText = True

        ' InStr gives a position or 0, and Or on those integers is non-zero if any marker occurs.
        ' For example, 5 Or 0 Or 0 = 5, which If treats as True. Hidden text is searched too,
        ' because of the retrieval mode set just above.
        If InStr(rng.Text, "{{") Or InStr(rng.Text, "||") Or InStr(rng.Text, "}}") Then Exit Sub

        ' The whole document is selected so that the Find below, which works on the Selection,
        ' covers all of it.
        Trjm_Form.App.ActiveDocument.Range.Select()
        With Trjm_Form.App.Selection.Find
            .ClearFormatting()
            .Text = ""

            ' This finds all hidden-formatted text and replaces its formatting with visible text.
            .Font.Hidden = True
            .Replacement.ClearFormatting()
            .Replacement.Text = ""
            .Replacement.Font.Hidden = False
            .Execute(Forward:=True, Replace:=Word.WdReplace.wdReplaceAll)
        End With


    End Sub

End Class
