Partial Public Class Trns_Form
    Inherits System.Windows.Forms.Form

    Private Sub Close_Trns_Form_Normally()
        ' Fonts are read from the boxes before end_translation and Close run.
        Trjm_Form.Source_Segment_Display_Font_Name = Source_Box.Font.Name
        Trjm_Form.Source_Segment_Display_Font_Size = CInt(Source_Box.Font.Size)
        Trjm_Form.Target_Segment_Display_Font_Name = Target_Box.Font.Name
        Trjm_Form.Target_Segment_Display_Font_Size = CInt(Target_Box.Font.Size)
        Trjm_Form.Old_Src_Box_Font_Name = Old_Source_Box.Font.Name
        Trjm_Form.Old_Src_Box_Font_Size = CInt(Old_Source_Box.Font.Size)

        end_translation()

        Me.Close()
    End Sub
    Private Sub Trns_Form_Deactivate(sender As Object, e As System.EventArgs) Handles Me.Deactivate
        ' Any Word automation failure here closes the companion window.
        On Error GoTo Quit_Trns_Form_Deactivate

        ' Leaving the window un-reads the current sentence, and Activated re-reads it from its
        ' start. The freeze flag suspends both together.
        If Freeze_Current_Sentences_on_Deactivation_and_Activation = False Then
            Unread_Sentence("Backward")
        End If

        Exit Sub

Quit_Trns_Form_Deactivate:

        Me.Close()
    End Sub


    Private Sub Trns_Form_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If Trjm_Form.Is_MSWord_Running = False Then
            ' Me.Close raises further form events. The flag makes any re-entrant Activated call
            ' return at once instead of touching Word.
            Activated_Sub_Called_By_Closing_Process = True
            On Error Resume Next
            Me.Close()
        End If

        If Activated_Sub_Called_By_Closing_Process Then
            Exit Sub
        End If
        On Error GoTo Quit_Trns_Form_Activated

        If Freeze_Current_Sentences_on_Deactivation_and_Activation = False Then
            Go_To_Beginning_of_Current_Sentence()
            Translate_Next_Sentence()
        End If

        With Trjm_Form.App.ActiveDocument.ActiveWindow.View
            ' This runs on every activation, so formatting marks are hidden and hidden text is
            ' shown again even if changed in Word.
            If .ShowAll = True Then .ShowAll = False
            If .ShowHiddenText = False Then .ShowHiddenText = True
        End With

        Exit Sub

Quit_Trns_Form_Activated:

        With Me
            ' Freeze is raised before hiding the form so the Deactivate and Activated events fired
            ' by hiding and re-showing do not un-read or re-read a sentence. It is restored only
            ' on OK.
            Dim Original_Freeze_Sent_Value As Boolean = Freeze_Current_Sentences_on_Deactivation_and_Activation
            Freeze_Current_Sentences_on_Deactivation_and_Activation = True
            .Visible = False

            If MsgBox("It seems that either the document has been closed, or that MSWord has a dialog window open. " & vbCr & vbCr _
             & "If the document is stil open and there is a dialog window open in MS Word, then close the MS Word open dialog and then Click 'OK' to resume using HandyTranslator," & vbCr & vbCr & "or: " & vbCr & vbCr & "If the document has been closed, please Click 'Cancel' to EXIT HandyTranslator now.", MsgBoxStyle.OkCancel, "MSWord is NOT RESPONDING ..") = MsgBoxResult.Cancel Then
                Activated_Sub_Called_By_Closing_Process = True
                On Error Resume Next
                Me.Close()
                Exit Sub
            End If

            Freeze_Current_Sentences_on_Deactivation_and_Activation = Original_Freeze_Sent_Value
            .Visible = True
            ' Execution continues after the statement that failed. For example, if
            ' Translate_Next_Sentence failed, the view settings below still run.
            Resume Next
        End With

    End Sub
    Sub Close_All_MSWord_Dialogs()
        For Each Doc_Dialog As Word.Dialog In Trjm_Form.App.Dialogs
            With Doc_Dialog
                .Display(0)
            End With
        Next
    End Sub
    Sub Translate_Next_Sentence()

        maximize_document_window()

        ' Inside a table, an end-of-row marker holds no sentence, so the selection steps right
        ' until it leaves the marker.
        While Trjm_Form.App.Selection.Information(Word.WdInformation.wdAtEndOfRowMarker) = True
            Trjm_Form.App.Selection.Move()  'move right 1 character and look for a sentence there
        End While

        ' With no argument, Collapse keeps the start of the selection.
        Trjm_Form.App.Selection.Collapse() 'set insertion point in the beginning of the current sentence

        Skip_empty_parts()

        Clear_Text_Boxes()

        Select_Until_End_Of_Next_Sentence()

        Process_Selection()

    End Sub
    ''' <summary>
    ''' Releases the current sentence: its highlight goes and the Selection collapses to the
    ''' sentence's start ("Backward", so the next read takes the same sentence again) or to its end
    ''' ("Forward", so the next read goes on after it).
    ''' </summary>
    Sub Unread_Sentence(ByVal Direction As String)
        Trjm_Form.App.Selection.Range.HighlightColorIndex = Word.WdColorIndex.wdNoHighlight
        If Direction = "Backward" Then
            Trjm_Form.App.Selection.Collapse(Word.WdCollapseDirection.wdCollapseStart)
        Else
            Trjm_Form.App.Selection.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
        End If
    End Sub

    Sub Go_To_Beginning_of_Current_Sentence()
        ' Deactivate left the insertion point at the start of the sentence it released.
        Trjm_Form.App.Selection.Collapse(Word.WdCollapseDirection.wdCollapseStart)
    End Sub

    Sub Skip_Sentence()
        Unread_Sentence("Forward")
        Translate_Next_Sentence()
    End Sub

    Sub Go_To_Previous_Sentence()
        Unread_Sentence("Backward")
        Clear_Text_Boxes()
        Select_Backwards_Until_Beginning_Of_Previous_Sentence()
        Process_Selection()
    End Sub

    Sub Process_Selection()

        'Move the selection start 1 character at a time until Superscript = 0
        If Trjm_Form.App.Selection.Information(Word.WdInformation.wdInFootnoteEndnotePane) Then
            Dim C_Range As Word.Range = Trjm_Form.App.Selection.Range
            With C_Range
                .Collapse(Word.WdCollapseDirection.wdCollapseStart)
                .MoveEnd()
            End With

            ' Font.Superscript is 9999999 for mixed formatting, so a partly superscript character
            ' also counts as a footnote mark here.
            While C_Range.Font.Superscript <> 0 'Keep moving the start of the selection character by character in the current footnote until the superscript format = 0.
                ' The highlight is removed before the first character is dropped, so the reference
                ' mark does not stay yellow.
                Trjm_Form.App.Selection.Range.HighlightColorIndex = Word.WdColorIndex.wdNoHighlight
                Trjm_Form.App.Selection.MoveStart() 'Loose the first character of the selection
                Trjm_Form.App.Selection.Range.HighlightColorIndex = Word.WdColorIndex.wdYellow

                'Check if the first character is still a superscript
                With C_Range
                    ' C_Range is re-collapsed to its end and widened by one, so it always holds
                    ' the single character that now starts the selection.
                    .Collapse(Word.WdCollapseDirection.wdCollapseEnd)
                    .MoveEnd()
                End With
            End While

        End If

        'Fill the footnotes and endnotes arrays if necessary
        Copy_Selection_Footnotes_and_Endnotes_to_Arrays()

        ' Accept_and_Update_Btn is visible only when a translation already exists for this
        ' sentence.
        If Is_Current_Sentence_New() Then
            'If the target map has no information about the current sentence
            Me.Accept_and_Update_Btn.Visible = False
            ' Src_Sentence holds the trimmed selection, without surrounding spaces.
            Trjm_Form.Src_Sentence = Trjm_Form.App.Selection.Text.Trim
            Perform_Search_and_Allow_Editing()
        Else
            Me.Accept_and_Update_Btn.Visible = True
            Parse_Selected_Translated_Sentence()
        End If

        'Display Source and Target Sentences according to previosly determined Text Direction attribute
        Me.Source_Box.SelectAll()
        Me.Source_Box.SelectionAlignment = Source_Box_Text_Direction
        Me.Source_Box.DeselectAll()

        Me.Target_Box.SelectAll()
        Me.Target_Box.SelectionAlignment = Target_Box_Text_Direction
        Me.Target_Box.DeselectAll()
        ' Focus returns False when the target box cannot take focus; the result is kept in
        ' Focus_Status.
        Focus_Status = Me.Target_Box.Focus
    End Sub

    Sub Select_Until_End_Of_Next_Sentence()

        'INITIALIZE
        ' Allocate ranges for working with bookmarks that fall in the middle of current sentence
        Dim W_Range As Word.Range = Trjm_Form.App.Selection.Range
        ' Hidden characters are included in Text so the marker search and the
        ' character-by-character moves see every character the range spans.
        W_Range.TextRetrievalMode.IncludeHiddenText = True
        Dim W2_Range As Word.Range = Trjm_Form.App.Selection.Range
        W2_Range.TextRetrievalMode.IncludeHiddenText = True

        Trjm_Form.Src_Sentence = ""

        Dim S As String = Trjm_Form.App.Selection.Text
        W_Range.MoveEnd()
        W2_Range.MoveEnd()
        Dim Char_to_Add_After_S As String
        ' After MoveEnd widens the range by one, its last character is the one being tested next.
        Char_to_Add_After_S = W2_Range.Text.Substring(Len(W2_Range.Text) - 1, 1)
        ' Tested_substring is a two-character window: the previous character followed by the next
        ' one. The scan stops when that pair occurs anywhere in Segmentation_String, when the next
        ' character is a tab, line feed, vertical tab, form feed or carriage return, or when the
        ' pair is "}}". For example, "." followed by " " gives ". ", which ends the sentence if
        ' Segmentation_String contains it.
        Dim Tested_substring As String = S & Char_to_Add_After_S

        'Stop when you encounter the end of sentence chars, ie: a period in Latin test or two carriage returns in Hebrews.
        While InStr(Trjm_Form.Segmentation_String, Tested_substring) = 0 And Char_to_Add_After_S <> vbTab And Char_to_Add_After_S <> vbLf And Char_to_Add_After_S <> vbVerticalTab And Char_to_Add_After_S <> vbFormFeed And Char_to_Add_After_S <> vbCr And Tested_substring <> "}}"
            'Check for beginning of Bookmark chars "{{"
            'if the bookmark occurs in the middle of the current sentence, omit it from the translated sentence, and then move the insertion pointer .End past it
            If InStr(W_Range.Text, "{{") Then
                ' MoveEndUntil stops at the first character from the set, so the end lands at the
                ' first "}". MoveEnd(wdWord) then takes in both closing braces.
                W_Range.MoveEndUntil("}}")

                W_Range.MoveEnd(Word.WdUnits.wdWord)
                'Remove these characters from the Range W_Range
                While InStr(W_Range.Text, Chr(7)) > 0
                    W_Range.MoveEnd(Count:=-1)
                End While

                ' This skips the two "{{" characters already found and looks for a second opening
                ' marker before the matched "}}". If one is there, text comes before the pair, so
                ' the end is pulled back until the range holds no "{{", then one character more.
                W2_Range.SetRange(W_Range.Start + 2, W_Range.End)
                If InStr(W2_Range.Text, "{{") > 0 Then
                    While InStr(W_Range.Text, "{{")
                        If W_Range.MoveEnd(Count:=-1) = 0 Then
                            Exit While
                        End If
                    End While
                    W_Range.MoveEnd(Count:=-1)
                End If
                Exit While
            End If

            S = Char_to_Add_After_S

            W2_Range.MoveEnd()

            'In case the K character is a Footnote skip it too
            If InStr(W2_Range.Text, Chr(7)) Then Exit While
            W_Range.MoveEnd()

            Char_to_Add_After_S = W2_Range.Text.Substring(Len(W2_Range.Text) - 1, 1)
            Tested_substring = S & Char_to_Add_After_S
        End While


        'Remove the line termination char and.or carriage returns from current sentence
        If Len(W_Range.Text) > 0 Then
            ' Leading carriage returns, line feeds and tabs are dropped. A range made of them alone
            ' ends empty, and Substring then throws and jumps to Move_To_Next_Sentence.
            On Error GoTo Move_To_Next_Sentence
            While W_Range.Text.Substring(0, 1) = vbCr Or W_Range.Text.Substring(0, 1) = vbLf Or W_Range.Text.Substring(0, 1) = vbTab
                W_Range.MoveStart()
            End While

            If W_Range.Text.Substring(W_Range.Text.Length - 1, 1) = vbCr Or W_Range.Text.Substring(W_Range.Text.Length - 1, 1) = vbLf Or W_Range.Text.Substring(W_Range.Text.Length - 1, 1) = vbTab Then
                W_Range.MoveEnd(Count:=-1)
            End If

        Else
            'If the current sentence is empty
            W_Range.Select()
            Trjm_Form.App.Selection.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
            ' Each empty or skipped sentence adds a nested call, so a long run of them deepens the
            ' call stack. The nested call selects and highlights the next sentence, which the caller
            ' then processes once.
            Skip_empty_parts()
            Select_Until_End_Of_Next_Sentence()
            Exit Sub
        End If

        'Remove the Chr(7) characters that refer to non-textual items from the current Sentence
        'This way they are not displayed in the Selected Translation TextBoxes, but they are still safely stored in the DOC
        If InStr(W_Range.Text, Chr(7)) <> 0 Then
            ' The end is pulled back while any Chr(7) remains, so the range ends just before the
            ' first Chr(7). Everything after that character is left out, not only the marker
            ' itself.
            While InStr(W_Range.Text, Chr(7)) <> 0
                W_Range.MoveEnd(Count:=-1)
            End While
        End If

        'Check if the paragraph is actually in the Hebrew text, if it is change the selection alignment property of Source and Target boxes .
        Check_for_Hebrew(W_Range)

        W_Range.Select()

        ' Untranslatable text is not shown. It is un-read forward and the next sentence is
        ' selected in its place, as in the backward walk.
        If Is_Untranslatable(Trjm_Form.App.Selection.Text.Trim) Then
            Unread_Sentence("Forward")
            W_Range.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
            Skip_empty_parts()
            Select_Until_End_Of_Next_Sentence()
        End If

        'Highlight the next Sentence in yellow
        Trjm_Form.App.Selection.Range.HighlightColorIndex = Word.WdColorIndex.wdYellow
        Exit Sub

Move_To_Next_Sentence:
        W_Range.Select()
        Trjm_Form.App.Selection.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
        Skip_empty_parts()
        Select_Until_End_Of_Next_Sentence()


    End Sub

    Sub OLD_Select_Until_End_Of_Next_Sentence()

        'INITIALIZE
        ' Allocate ranges for working with bookmarks that fall in the middle of current sentence
        Dim W_Range As Word.Range = Trjm_Form.App.Selection.Range
        W_Range.TextRetrievalMode.IncludeHiddenText = True
        Dim W2_Range As Word.Range = Trjm_Form.App.Selection.Range
        W2_Range.TextRetrievalMode.IncludeHiddenText = True

        Trjm_Form.Src_Sentence = ""

        Dim S As String = Trjm_Form.App.Selection.Text
        W_Range.MoveEnd()
        W2_Range.MoveEnd()
        Dim Char_to_Add_After_S As String
        Char_to_Add_After_S = W2_Range.Text.Substring(Len(W2_Range.Text) - 1, 1)
        ' Unlike Select_Until_End_Of_Next_Sentence, this one ends a sentence only on ". " and ":
        ' ", besides the control characters and "}}".
        Dim Tested_substring As String = S & Char_to_Add_After_S

        'Stop when you encounter the end of sentence chars, ie: a period in Latin test or two carriage returns in Hebrews.
        While Not Tested_substring = ". " And Not Tested_substring = ": " And Char_to_Add_After_S <> vbTab And Char_to_Add_After_S <> vbLf And Char_to_Add_After_S <> vbVerticalTab And Char_to_Add_After_S <> vbFormFeed And Char_to_Add_After_S <> vbCr And Not Tested_substring = "}}"
            'Check for beginning of Bookmark chars "{{"
            'if the bookmark occurs in the middle of the current sentence, omit it from the translated sentence, and then move the insertion pointer .End past it
            If InStr(W_Range.Text, "{{") Then
                W_Range.MoveEndUntil("}}")

                W_Range.MoveEnd(Word.WdUnits.wdWord)
                'Remove these characters from the Range W_Range
                While InStr(W_Range.Text, Chr(7)) > 0
                    W_Range.MoveEnd(Count:=-1)
                End While

                W2_Range.SetRange(W_Range.Start + 2, W_Range.End)
                If InStr(W2_Range.Text, "{{") > 0 Then
                    While InStr(W2_Range.Text, "{{")
                        If W_Range.MoveEnd(Count:=-1) = 0 Then
                            Exit While
                        End If
                    End While
                    W_Range.MoveEnd(Count:=-1)
                End If
                Exit While
            End If

            S = Char_to_Add_After_S

            W2_Range.MoveEnd()

            'In case the K character is a Footnote skip it too
            If InStr(W2_Range.Text, Chr(7)) Then Exit While
            W_Range.MoveEnd()

            Char_to_Add_After_S = W2_Range.Text.Substring(Len(W2_Range.Text) - 1, 1)
            Tested_substring = S & Char_to_Add_After_S
        End While


        'Remove the line termination char and.or carriage returns from current sentence
        If Len(W_Range.Text) > 0 Then
            On Error GoTo Move_To_Next_Sentence
            While W_Range.Text.Substring(1, 1) = vbCr Or W_Range.Text.Substring(1, 1) = vbLf Or W_Range.Text.Substring(1, 1) = vbTab
                W_Range.MoveStart()
            End While

            If W_Range.Text.Substring(W_Range.Text.Length - 1, 1) = vbCr Or W_Range.Text.Substring(W_Range.Text.Length - 1, 1) = vbLf Or W_Range.Text.Substring(W_Range.Text.Length - 1, 1) = vbTab Then
                W_Range.MoveEnd(Count:=-1)
            End If

        Else
            'If the current sentence is empty
            W_Range.Select()
            Trjm_Form.App.Selection.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
            Translate_Next_Sentence()
        End If

        'Remove the Chr(7) characters that refer to non-textual items from the current Sentence
        'This way they are not displayed in the Selected Translation TextBoxes, but they are still safely stored in the DOC
        If InStr(W_Range.Text, Chr(7)) <> 0 Then
            While InStr(W_Range.Text, Chr(7)) <> 0
                W_Range.MoveEnd(Count:=-1)
            End While
        End If

        W_Range.Select()

        If Is_Untranslatable(Trjm_Form.App.Selection.Text.Trim) Then
            Unread_Sentence("Forward")
            W_Range.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
            Translate_Next_Sentence()
        End If

        'Highlight the next Sentence in yellow
        Trjm_Form.App.Selection.Range.HighlightColorIndex = Word.WdColorIndex.wdYellow
        Exit Sub

Move_To_Next_Sentence:
        W_Range.Select()
        Trjm_Form.App.Selection.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
        Translate_Next_Sentence()


    End Sub
    Sub Select_Backwards_Until_Beginning_Of_Previous_Sentence()

        'INITIALIZE
        ' Allocate ranges for working with bookmarks that fall in the middle of current sentence
        Trjm_Form.App.Selection.Collapse(Word.WdCollapseDirection.wdCollapseStart)
        Dim W_Range As Word.Range = Trjm_Form.App.Selection.Range
        W_Range.TextRetrievalMode.IncludeHiddenText = True
        Dim W2_Range As Word.Range = Trjm_Form.App.Selection.Range
        W2_Range.TextRetrievalMode.IncludeHiddenText = True

        Trjm_Form.Src_Sentence = ""
        'Make sure backwards selection does not reach the beginning of the visible text
        If W2_Range.MoveStart(Count:=-1) = 0 Then Exit Sub

        'Make sure backwards selection does not reach beginning of the document
        If W_Range.MoveStart(Count:=-1) = 0 Then Exit Sub

        Dim S As String = W_Range.Text
        Dim Char_to_Add_after_S As String
        ' The first step moves onto the last character of the previous sentence, and the second
        ' step reaches the character before it.
        If W2_Range.MoveStart(Count:=-1) = 0 Then Exit Sub 'Move from Char_To_Add... to last char in previous sentence
        If W_Range.MoveStart(Count:=-1) = 0 Then Exit Sub 'Move from last char in prev Sentence, to 2'nd Char_To_Add...
        Char_to_Add_after_S = W2_Range.Text.Substring(0, 1)
        ' In the backward scan the new character goes in front, so the pair reads in text order,
        ' such as ". ".
        Dim Tested_substring As String = Char_to_Add_after_S & S

        'Stop when you encounter the end of sentence chars, ie: a period in Latin test or two carriage returns in Hebrews.
        While InStr(Trjm_Form.Segmentation_String, Tested_substring) = 0 And Char_to_Add_after_S <> Chr(7) And Char_to_Add_after_S <> vbTab And Char_to_Add_after_S <> vbLf And Char_to_Add_after_S <> vbVerticalTab And Char_to_Add_after_S <> vbFormFeed And Char_to_Add_after_S <> vbCr And Not Tested_substring = "{{"

            'Check for ending of Bookmark chars "}}" i.e. of a non-text item 
            'if the non-text item occurs in the middle of the current sentence, omit it from the translated sentence, and then move the insertion pointer .End past it
            If InStr(W_Range.Text, "}}") Then
                ' The search for the opening "{{" reaches back at most 1000 characters; a marker
                ' farther away is not found.
                W_Range.MoveStartUntil("{{", -1000)
                W_Range.MoveStart(Count:=-2)
                'Remove these characters from the Range W_Range
                While InStr(W_Range.Text, Chr(7)) > 0
                    W_Range.MoveStart()
                End While
                ' Mirror of the forward check: the last two characters aside, a "}}" inside means
                ' that text follows the pair, so the start advances past the "}}" and only that
                ' text is read.
                W2_Range.SetRange(W_Range.Start, W_Range.End - 2)
                If InStr(W2_Range.Text, "}}") > 0 Then
                    While InStr(W_Range.Text, "}}")
                        If W_Range.MoveStart() = 0 Then
                            Exit While
                        End If
                    End While
                    W_Range.MoveStart()
                    ' The space Insert_Translation writes after a pair stays with the pair.
                    If W_Range.Text.Substring(0, 1) = " " Then W_Range.MoveStart()
                End If

                Exit While
            End If


            S = Char_to_Add_after_S
            ' The scan stops at the start of the document.
            If W2_Range.MoveStart(Count:=-1) = 0 Then
                Exit While
            End If

            'In case the previous character handled was a Footnote skip it, could run into an infinite loop without this Exit
            If InStr(W2_Range.Text, Chr(7)) Then
                Exit While
            End If

            W_Range.MoveStart(Count:=-1)

            Char_to_Add_after_S = W2_Range.Text.Substring(0, 1)
            Tested_substring = Char_to_Add_after_S & S
        End While

        'Remove the beginning of sentence chars ". " and ": " from the last entered S in the loop above, as well the beginning of Carriage or other White Space Code
        If Tested_substring = ". " Or Tested_substring = ": " Then
            W_Range.MoveStart(Word.WdUnits.wdWord)
        End If
        ' A single control character that ended the scan is dropped from the start.
        If Char_to_Add_after_S = vbTab Or Char_to_Add_after_S = vbLf Or Char_to_Add_after_S = vbVerticalTab Or Char_to_Add_after_S = vbFormFeed Or Char_to_Add_after_S = vbCr Then
            W_Range.MoveStart()
        End If

        On Error GoTo Move_To_Previous_Sentence

        'Remove the line termination char and.or carriage returns from current sentence
        While W_Range.Text.Substring(0, 1) = vbCr Or W_Range.Text.Substring(0, 1) = vbLf Or W_Range.Text.Substring(0, 1) = vbTab
            W_Range.MoveStart()
        End While

        If W_Range.Text.Substring(W_Range.Text.Length - 1, 1) = vbCr Or W_Range.Text.Substring(W_Range.Text.Length - 1, 1) = vbLf Or W_Range.Text.Substring(W_Range.Text.Length - 1, 1) = vbTab Then
            W_Range.MoveEnd(Count:=-1)
        End If

        'Remove the Chr(7) characters that refer to non-textual items from the current Sentence
        'This way they are not displayed in the Selected Translation TextBoxes, but they are still safely stored in the DOC
        If InStr(W_Range.Text, Chr(7)) Then
            ' Mirror of the forward case: the start moves forward while any Chr(7) remains, so the
            ' range begins just after the last Chr(7).
            While InStr(W_Range.Text, Chr(7))
                W_Range.MoveStart()
            End While
        End If

        W_Range.Select()

        If Is_Untranslatable(Trjm_Form.App.Selection.Text.Trim) Then
            ' The backward walk skips untranslatable text, then empty parts, and recurses to
            ' select the sentence before it.
            Unread_Sentence("Backward")
            W_Range.Collapse(Word.WdCollapseDirection.wdCollapseStart)
            Skip_empty_Parts_Backwards()
            Select_Backwards_Until_Beginning_Of_Previous_Sentence()
        End If

        'Highlight the next Sentence in yellow
        Trjm_Form.App.Selection.Range.HighlightColorIndex = Word.WdColorIndex.wdYellow
        Exit Sub 'Needed for following "On Error GoTo.."


Move_To_Previous_Sentence:
        W_Range.Select()
        Trjm_Form.App.Selection.Collapse(Word.WdCollapseDirection.wdCollapseStart)
        Skip_empty_Parts_Backwards()
        Select_Backwards_Until_Beginning_Of_Previous_Sentence()


    End Sub
End Class
