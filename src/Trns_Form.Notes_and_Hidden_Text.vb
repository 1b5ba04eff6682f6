' Drives a translator's walk through a Word document from a form: it moves the Selection cell by
' cell through tables and past blank runs, and writes each translation into the document as hidden
' markup that keeps the source beside the visible target. Footnotes and endnotes of the current
' selection are saved in the shared Footnotes_Text and Endnotes_Text arrays and deleted, then
' re-added after the new text, so the copy step has to run before Insert_Translation deletes the
' selection. Hidden text is squeezed to near-invisible size or enlarged again, following the
' Hidden_Text_Concealed flag, and Remove_Hidden_Text finally deletes it from the document's
' stories.
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class Trns_Form
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Steps right along the current row of the first table in the Selection and wraps to column 1
    ''' of the next row; past the last cell it hands over to Skip_empty_parts. Collapsing to the
    ''' start leaves the insertion point at the beginning of the chosen cell.
    ''' </summary>
    Private Sub Move_to_Next_Cell()
        If Current_Column("Forward") < Max_Columns() Then
            Trjm_Form.App.Selection.Tables(1).Cell(Current_Row("Forward"), Current_Column("Forward") + 1).Range.Select()
        Else
            If Current_Row("Forward") < Max_Rows() Then
                Trjm_Form.App.Selection.Tables(1).Cell(Current_Row("Forward") + 1, 1).Range.Select()
            Else
                Skip_empty_parts()
            End If
        End If

        Trjm_Form.App.Selection.Collapse(Word.WdCollapseDirection.wdCollapseStart)

    End Sub

    ''' <summary>
    ''' Mirror of Move_to_Next_Cell: steps left, wraps to the last column of the row above, and from
    ''' the first cell falls back to Skip_empty_Parts_Backwards; the Selection then collapses to the
    ''' end of the chosen cell's range.
    ''' </summary>
    Private Sub Move_to_Previous_Cell()
        If Current_Column("Backward") > 1 Then
            Trjm_Form.App.Selection.Tables(1).Cell(Current_Row("Backward"), Current_Column("Backward") - 1).Range.Select()
        Else
            If Current_Row("Backward") > 1 Then
                Trjm_Form.App.Selection.Tables(1).Cell(Current_Row("Backward") - 1, Max_Columns()).Range.Select()
            Else
                Skip_empty_Parts_Backwards()
            End If
        End If

        Trjm_Form.App.Selection.Collapse(Word.WdCollapseDirection.wdCollapseEnd)

    End Sub

    ''' <summary>
    ''' Acts only when the Selection is in the main text; in other stories the arrays are untouched.
    ''' When the Selection has no footnotes (or endnotes), the matching array also keeps whatever it
    ''' held.
    ''' </summary>
    Private Sub Copy_Selection_Footnotes_and_Endnotes_to_Arrays()
        Dim Footnote_Counter As Integer = 0
        Dim Type_Of_Text As Word.WdStoryType = Trjm_Form.App.Selection.StoryType
        If Type_Of_Text = Word.WdStoryType.wdMainTextStory Then

            ' Resetting to one slot drops notes left from an earlier call; the loop then grows the
            ' array by one slot per note, so three footnotes fill indexes 0 to 2 with Word's notes
            ' 1 to 3, whose collection starts at 1.
            If Trjm_Form.App.Selection.Footnotes.Count >= 1 Then
                ReDim Footnotes_Text(0)
            End If
            Do While Footnote_Counter < Trjm_Form.App.Selection.Footnotes.Count

                ReDim Preserve Footnotes_Text(Footnote_Counter)
                Footnotes_Text(Footnote_Counter) = Trjm_Form.App.Selection.Footnotes(Footnote_Counter + 1).Range.Text
                Footnote_Counter = Footnote_Counter + 1

            Loop
            ' The counter stays at 1: each Delete shrinks the collection, so note 1 is always the
            ' next one, and the loop ends when Count reaches 0 (1 < 0 + 1 is false).
            Footnote_Counter = 1
            Do While Footnote_Counter < Trjm_Form.App.Selection.Footnotes.Count + 1
                Trjm_Form.App.Selection.Footnotes(Footnote_Counter).Delete()
            Loop

            Footnote_Counter = 0
            ' The same copy-then-delete steps for endnotes, reusing the counter.
            If Trjm_Form.App.Selection.Endnotes.Count >= 1 Then
                ReDim Endnotes_Text(0)
            End If
            Do While Footnote_Counter < Trjm_Form.App.Selection.Endnotes.Count

                ReDim Preserve Endnotes_Text(Footnote_Counter)
                Endnotes_Text(Footnote_Counter) = Trjm_Form.App.Selection.Endnotes(Footnote_Counter + 1).Range.Text
                Footnote_Counter = Footnote_Counter + 1

            Loop
            Footnote_Counter = 1
            Do While Footnote_Counter < Trjm_Form.App.Selection.Endnotes.Count + 1
                Trjm_Form.App.Selection.Endnotes(Footnote_Counter).Delete()
            Loop
        End If

    End Sub

    ''' <summary>
    ''' Re-adds the saved notes, only when the Selection is in the main text, and resets each array
    ''' afterwards so the same notes are not added twice.
    ''' </summary>
    Private Sub Paste_Selection_Footnotes_and_Endnotes_from_Arrays()
        Dim Type_Of_Text As Word.WdStoryType = Trjm_Form.App.Selection.StoryType
        Dim Footnote_Counter As Integer
        If Type_Of_Text = Word.WdStoryType.wdMainTextStory Then

            Footnote_Counter = 0
            ' array_to_str returns "" when every slot is empty or Nothing, which is the state
            ' ReDim(0) leaves, so arrays with no saved notes are skipped.
            If array_to_str(Footnotes_Text, False) <> "" Then
                Do While Footnotes_Text(Footnote_Counter) <> ""
                    ' A space goes in at the start of the Selection, then the Selection collapses
                    ' to its end, so the note reference lands after the selected text; each note
                    ' therefore adds one space.
                    Trjm_Form.App.Selection.InsertBefore(" ")
                    Trjm_Form.App.Selection.Collapse(Word.WdCollapseDirection.wdCollapseEnd)

                    'Availible when the Footnotes were copied to the Array:
                    Trjm_Form.App.ActiveDocument.Footnotes.Add(Trjm_Form.App.Selection.Range, , Footnotes_Text(Footnote_Counter))

                    Footnote_Counter = Footnote_Counter + 1
                    ' Stops at the array's end, since the text test alone would run past the last
                    ' slot when every slot holds text.
                    If Footnote_Counter = Footnotes_Text.Length Then Exit Do
                Loop
                ReDim Footnotes_Text(0)
            End If

            Footnote_Counter = 0
            If array_to_str(Endnotes_Text, False) <> "" Then
                Do While Endnotes_Text(Footnote_Counter) <> ""
                    Trjm_Form.App.Selection.InsertBefore(" ")
                    Trjm_Form.App.Selection.Collapse(Word.WdCollapseDirection.wdCollapseEnd)

                    'Availible when the Footnotes were copied to the Array:
                    Trjm_Form.App.ActiveDocument.Endnotes.Add(Trjm_Form.App.Selection.Range, , Endnotes_Text(Footnote_Counter))

                    Footnote_Counter = Footnote_Counter + 1
                    If Footnote_Counter = Endnotes_Text.Length Then Exit Do
                Loop
                ReDim Endnotes_Text(0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Joins the array's texts, Nothing counting as empty, so "" means that no text is held.
    ''' </summary>
    Private Function array_to_str(ByVal m_Array() As String, ByVal Separate_With_Spaces As Boolean) As String
        Dim m_String As String = ""
        Dim m_Counter As Integer
        For m_Counter = 0 To UBound(m_Array)
            ' With spaces on, a space is added only between two non-empty parts: {"a", "", "b"}
            ' gives "a b", not "a  b".
            If Separate_With_Spaces And m_String > "" And m_Array(m_Counter) > "" Then m_String += " "
            m_String += m_Array(m_Counter)
        Next
        Return m_String
    End Function

    Private Sub Insert_Translation()
        Trjm_Form.App.Selection.Range.HighlightColorIndex = Word.WdColorIndex.wdNoHighlight
        ' Each InsertBefore on the collapsed range widens it to just the inserted piece, so the
        ' font settings that follow apply to that piece only; collapsing to the end readies the
        ' next insert. The result is "{{source||target}} " with braces, bars and source hidden, so
        ' source "Hello" and target "Bonjour" show only "Bonjour ".
        With Trjm_Form.App.Selection.Range
            ' The color is read before the Delete, so the target text and trailing space keep the
            ' color the sentence had.
            Old_Font_Color = Trjm_Form.App.Selection.Range.Font.Color
            .TextRetrievalMode.IncludeHiddenText = True
            .Delete()
            .InsertBefore("{{")
            .Font.Color = Word.WdColor.wdColorRed
            .Font.Hidden = True
            If .Information(Word.WdInformation.wdInFootnoteEndnotePane) Then .Font.Superscript = False


            .Collapse(Word.WdCollapseDirection.wdCollapseEnd)
            .InsertBefore(Source_Box.Text.Trim())
            .Font.Color = Word.WdColor.wdColorBlue
            .Font.Hidden = True
            .Collapse(Word.WdCollapseDirection.wdCollapseEnd)
            .InsertBefore("||")
            .Font.Color = Word.WdColor.wdColorRed
            .Font.Hidden = True
            .Collapse(Word.WdCollapseDirection.wdCollapseEnd)
            .Font.Color = Old_Font_Color

            .InsertBefore(Target_Box.Text.Trim())
            .Font.Color = Old_Font_Color
            ' Notes are added at the end of the Word Selection, which is the translation.
            .Select()
            ' The paste step works on the Selection, which is why the range is selected first.
            Paste_Selection_Footnotes_and_Endnotes_from_Arrays()
            .Font.Color = Old_Font_Color

            .Font.Hidden = False

            .Collapse(Word.WdCollapseDirection.wdCollapseEnd)
            .InsertBefore("}}")
            .Font.Color = Word.WdColor.wdColorRed
            .Font.Hidden = True
            .Collapse(Word.WdCollapseDirection.wdCollapseEnd)
            .Font.Color = Old_Font_Color

            ' The trailing space stays visible in the original color, separating this translation
            ' from the next sentence.
            .InsertBefore(" ")
            .Font.Hidden = False
            .Font.Color = Old_Font_Color
            .Collapse(Word.WdCollapseDirection.wdCollapseEnd)
            .Select()
            Trjm_Form.App.Selection.Collapse(Word.WdCollapseDirection.wdCollapseEnd)

            ' New hidden text is inserted at normal size, so while hidden text is concealed the
            ' document is squeezed again to match.
            If Hidden_Text_Concealed Then Minimize_Hidden_Text()
        End With
    End Sub

    Private Sub End_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles End_Btn.Click
        Close_Trns_Form_Normally()
    End Sub

    Private Sub end_translation()
        Unread_Sentence("Backward")
    End Sub

    ''' <summary>
    ''' Toggles Hidden_Text_Concealed and reformats the document to match; the hover text names what
    ''' the next click will do.
    ''' </summary>
    Private Sub Show_Source_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Show_Source_Btn.Click
        If Hidden_Text_Concealed Then
            Hidden_Text_Concealed = False
            Enlarge_Hidden_Text()
            Show_Hidden_Text_Btn_Hover_Text = "Hide hidden text"
        Else
            Hidden_Text_Concealed = True
            Minimize_Hidden_Text()
            Show_Hidden_Text_Btn_Hover_Text = "Show hidden text"
        End If
    End Sub

    ''' <summary>
    ''' Hidden text is squeezed to size 1 and 1% width. Visible text is then set back to normal
    ''' width and spacing.
    ''' </summary>
    Private Sub Minimize_Hidden_Text()
        ' A Find with empty Text and only a font condition matches every run with that formatting,
        ' so Replace All restyles those runs without changing text. ActiveDocument.Range covers
        ' the main text story only.
        With Trjm_Form.App.ActiveDocument.Range.Find
            .ClearFormatting()
            .Text = ""
            .Font.Hidden = True
            With .Replacement
                .ClearFormatting()
                .Text = ""
                .Font.Size = 1
                .Font.Scaling = 1
                .Font.Spacing = -1000
            End With
            .Execute(Forward:=True, Replace:=Word.WdReplace.wdReplaceAll)
        End With

        ' Only scaling and spacing are reset on visible text; its size is left as it is.
        With Trjm_Form.App.ActiveDocument.Range.Find
            .ClearFormatting()
            .Text = ""
            .Font.Hidden = False

            With .Replacement
                .ClearFormatting()
                .Text = ""
                .Font.Scaling = 100
                .Font.Spacing = 0
            End With
            .Execute(Forward:=True, Replace:=Word.WdReplace.wdReplaceAll)
        End With
        ' These two passes change text, not formatting: a space right after a paragraph mark is
        ' removed, and each run of three spaces found becomes two.
        With Trjm_Form.App.ActiveDocument.Range.Find
            .ClearFormatting()
            .Text = vbCr & " "

            With .Replacement
                .Text = vbCr
            End With
            .Execute(Forward:=True, Replace:=Word.WdReplace.wdReplaceAll)
        End With
        With Trjm_Form.App.ActiveDocument.Range.Find
            .ClearFormatting()
            .Text = "   "

            With .Replacement
                .Text = "  "
            End With
            .Execute(Forward:=True, Replace:=Word.WdReplace.wdReplaceAll)
        End With

    End Sub

    ''' <summary>
    ''' Reverses only the first pass of Minimize_Hidden_Text: hidden text gets a fixed size of 12
    ''' whatever it had before, and the spaces removed there are not restored.
    ''' </summary>
    Private Sub Enlarge_Hidden_Text()
        With Trjm_Form.App.ActiveDocument.Range.Find
            .ClearFormatting()
            .Text = ""
            .Font.Hidden = True

            With .Replacement
                .ClearFormatting()
                .Text = ""
                .Font.Size = 12
                .Font.Scaling = 100
                .Font.Spacing = 1
            End With
            .Execute(Forward:=True, Replace:=Word.WdReplace.wdReplaceAll)
        End With
    End Sub

    Public Sub Insert_Marker_After()
        ' Move with no arguments collapses the Selection and moves it one character forward.
        Trjm_Form.App.Selection.Move()
    End Sub

    Public Sub Insert_Marker_Before()
    End Sub

    Public Sub Go_Back_to_Marker()
        Dim temp_string As String = Trjm_Form.App.Selection.Text
        ' Move(Count:=-1) returns 0 when the Selection cannot move back, at the start of the
        ' document.
        If Trjm_Form.App.Selection.Move(Count:=-1) = 0 Then
            temp_string = Trjm_Form.App.Selection.Text
        End If

        temp_string = Trjm_Form.App.Selection.Text
    End Sub

    Private Sub Clean_Up_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clean_Up_Btn.Click
        ' The freeze flag is saved and switched off while the confirmation box is shown, then
        ' restored whatever the answer.
        Dim Freeze_Current_Sentences_on_Deactivation_and_Activation_before_pressing_Clean_Up_Btn As Boolean = Freeze_Current_Sentences_on_Deactivation_and_Activation
        Unread_Sentence("Backward")
        Freeze_Current_Sentences_on_Deactivation_and_Activation = False
        If MsgBox("This will permanently remove all source and other hidden text from the translated part of this document.  Click 'OK' to proceed or 'Cancel' to abort.", vbOKCancel, "Warning ..") = vbOK Then
            Remove_Hidden_Text()
            Me.Close()
        End If
        Freeze_Current_Sentences_on_Deactivation_and_Activation = Freeze_Current_Sentences_on_Deactivation_and_Activation_before_pressing_Clean_Up_Btn
        ' A confirmed Clean Up has closed the window, so no next sentence is read and highlighted.
        If Me.Visible Then Translate_Next_Sentence()

    End Sub

    ''' <summary>
    ''' Deletes hidden text by replacing it with nothing in each range the StoryRanges collection
    ''' yields and in the text frames of shapes anchored there, then reports through Say_Message.
    ''' </summary>
    Public Sub Remove_Hidden_Text()
        Dim myRange As Word.Range
        Dim myShape As Word.Shape
        Dim Shape_Text_Range As Word.Range

        For Each myRange In Trjm_Form.App.ActiveDocument.StoryRanges
            With myRange.Find
                .ClearFormatting()
                .Text = ""
                .Font.Hidden = True
                With .Replacement
                    .ClearFormatting()
                    .Text = ""
                End With
                .Execute(Forward:=True, Replace:=Word.WdReplace.wdReplaceAll)
            End With

            If myRange.ShapeRange.Count > 0 Then
                For Each myShape In myRange.ShapeRange
                    ' A shape without text, such as a picture, has no text range to read.
                    If myShape.TextFrame.HasText Then
                        Shape_Text_Range = myShape.TextFrame.TextRange
                        With Shape_Text_Range.Find
                            .ClearFormatting()
                            .Text = ""
                            .Font.Hidden = True
                            With .Replacement
                                .ClearFormatting()
                                .Text = ""
                            End With
                            .Execute(Forward:=True, Replace:=Word.WdReplace.wdReplaceAll)
                        End With
                    End If
                Next
            End If
        Next
        Say_Message("All hidden text has been removed from the document.")

    End Sub


    ''' <summary>
    ''' Moves the Selection forward past end-of-row markers, spaces, cell marks (Chr 7), tabs and
    ''' line breaks so it rests just before real text. myRange runs one character ahead of the
    ''' Selection and its last character decides each step: from a point before "  " &amp; vbCr
    ''' &amp; "Hello" the Selection moves three times and stops before "H".
    ''' </summary>
    Public Sub Skip_empty_parts()
        Dim myRange As Word.Range
        Dim lastchar As String

        Do While Trjm_Form.App.Selection.Information(Word.WdInformation.wdAtEndOfRowMarker)
            Trjm_Form.App.Selection.Move()
        Loop

        myRange = Trjm_Form.App.Selection.Range
        myRange.TextRetrievalMode.IncludeHiddenText = True
        myRange.MoveEnd()

        lastchar = myRange.Text.Substring(myRange.Text.Length - 1, 1)

        Do While lastchar = " " Or lastchar = "" Or InStr(lastchar, Chr(7)) <> 0 Or InStr(lastchar, vbTab) <> 0 Or InStr(lastchar, vbLf) <> 0 Or InStr(lastchar, vbCr) <> 0
            myRange.MoveEnd()
            ' Move returns less than 1 at the end of the document; the Selection then goes back to
            ' the start of the previous sentence, the text boxes are cleared and focus goes to the
            ' target box.
            If Trjm_Form.App.Selection.Move() < 1 Then
                Select_Backwards_Until_Beginning_Of_Previous_Sentence()
                Trjm_Form.App.Selection.Collapse(Word.WdCollapseDirection.wdCollapseStart)

                Clear_Text_Boxes()
                Focus_Status = Target_Box.Focus()
                Exit Sub
            End If
            lastchar = myRange.Text.Substring(myRange.Text.Length - 1, 1)
        Loop
    End Sub
    ''' <summary>
    ''' The mirror of Skip_empty_parts: moves the Selection back over end-of-row markers, spaces,
    ''' cell marks (Chr 7), tabs and line breaks until it stands after real text, stopping at the
    ''' start of the document.
    ''' </summary>
    Public Sub Skip_empty_Parts_Backwards()
        Dim myRange As Word.Range
        Dim firstchar As String

        Do While Trjm_Form.App.Selection.Information(Word.WdInformation.wdAtEndOfRowMarker)
            If Trjm_Form.App.Selection.Move(Count:=-1) = 0 Then Exit Sub
        Loop

        myRange = Trjm_Form.App.Selection.Range
        myRange.TextRetrievalMode.IncludeHiddenText = True
        ' MoveStart returns 0 when nothing lies before the Selection, so both loops stop at the
        ' start of the document.
        If myRange.MoveStart(Count:=-1) = 0 Then Exit Sub

        firstchar = myRange.Text.Substring(0, 1)

        ' myRange's first character is the one just before the Selection; each pass moves the
        ' Selection back one and widens myRange by one, so from just after "Hi " & vbTab the
        ' Selection moves back twice and stops right after "Hi".
        Do While firstchar = " " Or InStr(firstchar, Chr(7)) <> 0 Or InStr(firstchar, vbTab) <> 0 Or InStr(firstchar, vbLf) <> 0 Or InStr(firstchar, vbCr) <> 0
            Trjm_Form.App.Selection.Move(Count:=-1)
            If myRange.MoveStart(Count:=-1) = 0 Then Exit Sub
            firstchar = myRange.Text.Substring(0, 1)
        Loop
    End Sub
    ''' <summary>
    ''' The same forward skip as Skip_empty_parts with two differences: it first slides a
    ''' one-character window past text holding cell marks, and at the end of the document it reports
    ''' "Document Completed" and jumps to the document's start rather than the previous sentence.
    ''' </summary>
    Public Sub OLD_Skip_empty_parts()
        Dim myRange As Word.Range
        Dim lastchar As String

        Do While Trjm_Form.App.Selection.Information(Word.WdInformation.wdAtEndOfRowMarker)
            Trjm_Form.App.Selection.Move()
        Loop
        myRange = Trjm_Form.App.Selection.Range
        myRange.TextRetrievalMode.IncludeHiddenText = True
        myRange.MoveEnd()

        ' Range.Move collapses myRange and shifts it one character, and MoveEnd widens it back to
        ' one character, so the window and the Selection advance together while the window holds
        ' Chr(7).
        Do While InStr(myRange.Text, Chr(7)) <> 0
            Trjm_Form.App.Selection.Move()
            myRange.Move()
            myRange.MoveEnd()
        Loop

        lastchar = myRange.Text.Substring(myRange.Text.Length - 1, 1)

        Do While lastchar = " " Or lastchar = "" Or lastchar = Chr(7) Or lastchar = vbTab Or lastchar = vbLf Or lastchar = vbCr
            myRange.MoveEnd()
            If Trjm_Form.App.Selection.Move() < 1 Then
                Say_Message("Document Completed")
                Trjm_Form.App.Selection.HomeKey(Unit:=Word.WdUnits.wdStory)
                Clear_Text_Boxes()
                Focus_Status = Target_Box.Focus()
                Exit Sub
            End If
            lastchar = myRange.Text.Substring(myRange.Text.Length - 1, 1)
        Loop

    End Sub

End Class
