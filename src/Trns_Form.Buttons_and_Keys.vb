' Event handlers for the translation form. Clicks and key presses become calls on this class's
' sentence-stepping methods (Translate_Next_Sentence, Unread_Sentence, Skip_Sentence,
' Accept_Translation) or on shared state held by Trjm_Form. That shared state includes the search
' type, the segment counter and the Word application in Trjm_Form.App. Buttons come with a hover
' handler that places and fills the one shared Btn_Description label, and a leave handler that
' empties and hides it again. Most handlers that open a modal dialog set
' Freeze_Current_Sentences_on_Deactivation_and_Activation to True for as long as the dialog is up.
' Choosing one of the four Closest radio buttons loads that stored unit through Trjm_Form and
' shows its texts, and closing the form calls end_translation and writes the three box fonts back
' to Trjm_Form.
Imports System.Reflection.Assembly
Imports System.Data.OleDb
Imports Microsoft.Win32
Partial Public Class Trns_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the caller's freeze flag so it can be put back on both paths. The flag is held True
    ''' only while the warning box is up and is restored before the sentence is stepped back. Then
    ''' the TM direction is switched and the sentence is read again. The restore after End If is
    ''' what the Cancel path relies on; on OK it writes the same value a second time.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim temp_Freeze_Current_Sentences_on_Deactivation_and_Activation As Boolean = Freeze_Current_Sentences_on_Deactivation_and_Activation

        ' Set before MsgBox so that the focus moving to the message box and back happens with the
        ' flag True.
        Freeze_Current_Sentences_on_Deactivation_and_Activation = True
        If MsgBox("Please note that a wrong TM direction affects the search capabilities.  It is not recommended to change the TM direction except if the source and target languages of the translation at hand are reversed. Press OK to go on, Cancel to abort..", MsgBoxStyle.OkCancel, "Warning") = MsgBoxResult.Ok Then
            ' Restored here, before the sentence work, so Unread_Sentence and
            ' Translate_Next_Sentence run with the flag as the caller had it and not with the True
            ' used for the message box.
            Freeze_Current_Sentences_on_Deactivation_and_Activation = temp_Freeze_Current_Sentences_on_Deactivation_and_Activation
            ' The pair Unread_Sentence("Backward") then Translate_Next_Sentence is also used by
            ' Shrink_Btn_Click and Change_Search_Type_Btn_Click; here it brackets
            ' Change_TM_Direction, so the sentence is read again only after the switch.
            Unread_Sentence("Backward")
            Trjm_Form.Change_TM_Direction()
            Translate_Next_Sentence()
        End If
        Freeze_Current_Sentences_on_Deactivation_and_Activation = temp_Freeze_Current_Sentences_on_Deactivation_and_Activation
    End Sub

    Private Sub Search_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Search_Btn.Click

        ' Cleared first, so an empty selection leaves Text_To_Search_For empty rather than holding
        ' the text of the previous search.
        Trjm_Form.Text_To_Search_For = ""

        If Source_Box.SelectionLength = 0 Then
            Say_Message("No text selected in the Source Text Box")
            Exit Sub
        Else
            ' Trim removes outer spaces, so selecting " cat " searches for "cat", and a selection
            ' made only of spaces gives an empty search text even though SelectionLength was above
            ' 0.
            Trjm_Form.Text_To_Search_For = Source_Box.SelectedText.Trim
        End If

        ' This form is hidden while Search_Form is shown top-most and modally; ShowDialog blocks
        ' until it closes, and only then is this form made visible and activated again.
        Me.Visible = False

        Search_Form.TopLevel = True
        Search_Form.TopMost = True
        Search_Form.ShowDialog()

        Me.Visible = True
        Activate()

    End Sub

    ''' <summary>
    ''' Hover pattern shared by most buttons: the one Btn_Description label goes 50 pixels below
    ''' Table3's top, lined up with the button's left edge, is shown, raised above its siblings and
    ''' given its text. With Table3.Top at 400 and the button at Left 120, the label sits at (120,
    ''' 450).
    ''' </summary>
    Private Sub Accept_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Accept_Btn.MouseHover
        Btn_Description.Top = Table3.Top + 50
        Btn_Description.Left = Accept_Btn.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "(Enter), Accept translation"
    End Sub

    ''' <summary>
    ''' Leave pattern: the text is emptied as well as hidden, because the hover handlers make the
    ''' label visible before they set its new text, and an old text would otherwise show for that
    ''' moment.
    ''' </summary>
    Private Sub Accept_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Accept_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' Same placement as Accept_Btn's label, lined up on Accept_and_Update_Btn instead.
    ''' </summary>
    Private Sub Accept_and_Update_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Accept_and_Update_Btn.MouseHover
        Btn_Description.Top = Table3.Top + 50
        Btn_Description.Left = Accept_and_Update_Btn.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "Accept and update TM"
    End Sub

    Private Sub Accept_and_Update_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Accept_and_Update_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    Private Sub Other_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Btn_Description.Top = Table3.Top + 50
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "No, look for another translation"
    End Sub

    Private Sub Other_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' The text comes from Show_Hidden_Text_Btn_Hover_Text rather than a literal, so the label
    ''' shows whatever that field holds at the moment of hovering.
    ''' </summary>
    Private Sub Show_Source_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Show_Source_Btn.MouseHover
        Btn_Description.Top = Table3.Top + 50
        Btn_Description.Left = Show_Source_Btn.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = Show_Hidden_Text_Btn_Hover_Text
    End Sub

    Private Sub Show_Source_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Show_Source_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' Clean_Up_Btn uses the same Table3-based placement as the other toolbar buttons.
    ''' </summary>
    Private Sub Clean_Up_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clean_Up_Btn.MouseHover
        Btn_Description.Top = Table3.Top + 50
        Btn_Description.Left = Clean_Up_Btn.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "Remove source (hidden) text"
    End Sub

    Private Sub Clean_Up_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clean_Up_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub


    ''' <summary>
    ''' Search_Btn hover; the click handler above is the action it describes.
    ''' </summary>
    Private Sub Search_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Search_Btn.MouseHover
        Btn_Description.Top = Table3.Top + 50
        Btn_Description.Left = Search_Btn.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "Search TM"
    End Sub

    Private Sub Search_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Search_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' Button1's hover text names the action of Button1_Click_1, which asks for confirmation before
    ''' switching.
    ''' </summary>
    Private Sub Button1_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.MouseHover
        Btn_Description.Top = Table3.Top + 50
        Btn_Description.Left = Button1.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "Change TM Direction"
    End Sub

    Private Sub Button1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()

    End Sub

    ''' <summary>
    ''' The Esc shown here is handled by the key handlers below through Close_Trns_Form_Normally.
    ''' </summary>
    Private Sub End_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles End_Btn.MouseHover
        Btn_Description.Top = Table3.Top + 50
        Btn_Description.Left = End_Btn.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "(Esc), Exit"
    End Sub
    Private Sub End_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles End_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' Unlike the toolbar buttons, Result_Btn's label goes 20 pixels above the button itself; a
    ''' button at Top 300 puts the label at 280.
    ''' </summary>
    Private Sub Result_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Result_Btn.MouseHover
        Btn_Description.Top = Result_Btn.Top - 20
        Btn_Description.Left = Result_Btn.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "Match"
    End Sub
    Private Sub Result_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Result_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub
    ''' <summary>
    ''' VB's And evaluates both sides, so Is_Next_Sentence_New is called even when the current
    ''' sentence is not new. Both sentences must be untranslated before
    ''' Select_Until_End_Of_Next_Sentence widens the selection over the next sentence and
    ''' Process_Selection handles the widened range.
    ''' </summary>
    Private Sub Expand_Btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Expand_Btn2.Click
        If Is_Current_Sentence_New() And Is_Next_Sentence_New() Then
            Select_Until_End_Of_Next_Sentence()

            Process_Selection()

        Else
            Say_Message("Cannot expand because either the current (or the following) sentence is a previously translated sentence.")
        End If
    End Sub
    Private Sub Expand_Btn2_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Expand_Btn2.MouseHover
        Btn_Description.Top = Table3.Top + 50
        Btn_Description.Left = Expand_Btn2.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "Expand Segment"
    End Sub
    Private Sub Expand_Btn2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Expand_Btn2.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub


    ''' <summary>
    ''' Only a sentence that Is_Current_Sentence_New accepts can be shrunk. It is stepped back with
    ''' Unread_Sentence("Backward") and then read again by Translate_Next_Sentence, in that order.
    ''' </summary>
    Private Sub Shrink_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Shrink_Btn.Click
        If Is_Current_Sentence_New() Then
            Unread_Sentence("Backward")
            Translate_Next_Sentence()
        Else
            Say_Message("Cannot shrink a previously translated sentence.")
        End If
    End Sub
    Private Sub Shrink_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Shrink_Btn.MouseHover
        Btn_Description.Top = Table3.Top + 50
        Btn_Description.Left = Shrink_Btn.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "Shrink Segment"
    End Sub

    Private Sub Shrink_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Shrink_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' Previous_Btn and Next_Btn place the label 50 pixels below their own top, not Table3's, and
    ''' their texts name the PageUp and PageDown keys handled below.
    ''' </summary>
    Private Sub Previous_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Previous_Btn.MouseHover
        Btn_Description.Top = Previous_Btn.Top + 50
        Btn_Description.Left = Previous_Btn.Left

        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "(Pg-Up), Back to previous sentence."
    End Sub

    Private Sub Previous_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Previous_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    Private Sub Next_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Next_Btn.MouseHover
        Btn_Description.Top = Next_Btn.Top + 50
        Btn_Description.Left = Next_Btn.Left

        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "(Pg-Dn), Skip and move to next sentence."
    End Sub

    Private Sub Next_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Next_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' The four keypressed handlers, for the form and for each text box, map the same keys and must
    ''' be kept in step. Enter and Escape are marked handled and their key press suppressed, so the
    ''' boxes do not also act on them; PageUp and PageDown re-activate this form after moving.
    ''' </summary>
    Private Sub keypressed(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Me.KeyDown reaches this handler for keys the form itself receives; the three box
        ' handlers below map the same keys for when a box holds the focus.
        Select Case e.KeyCode
            Case Keys.Enter
                e.SuppressKeyPress = True
                ' Accept_Translation(False) is the same call Bing_Translate_All_Btn_Click makes
                ' for each new sentence it translates.
                Accept_Translation(False)

            Case Keys.PageDown
                Skip_Sentence()
                Activate()
            Case Keys.PageUp
                Go_To_Previous_Sentence()
                Activate()
            Case Keys.Escape
                e.SuppressKeyPress = True
                Close_Trns_Form_Normally()
        End Select
    End Sub

    ''' <summary>
    ''' Same key map as keypressed, wired to Source_Box's KeyDown.
    ''' </summary>
    Private Sub keypressed_in_Source_Box(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Source_Box.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                e.SuppressKeyPress = True
                Accept_Translation(False)
            Case Keys.PageDown
                Skip_Sentence()
                Activate()
            Case Keys.PageUp
                Go_To_Previous_Sentence()
                Activate()
            Case Keys.Escape
                e.SuppressKeyPress = True
                Close_Trns_Form_Normally()
        End Select
    End Sub

    ''' <summary>
    ''' Same key map as keypressed, wired to Target_Box's KeyDown, so Enter accepts instead of
    ''' starting a new line.
    ''' </summary>
    Private Sub keypressed_in_Target_Box(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Target_Box.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                e.SuppressKeyPress = True
                Accept_Translation(False)

            Case Keys.PageDown
                Skip_Sentence()
                Activate()
            Case Keys.PageUp
                Go_To_Previous_Sentence()
                Activate()
            Case Keys.Escape
                e.SuppressKeyPress = True
                Close_Trns_Form_Normally()
        End Select

    End Sub

    ''' <summary>
    ''' Same key map as keypressed, wired to Old_Source_Box's KeyDown.
    ''' </summary>
    Private Sub keypressed_in_Old_Source_Box(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Old_Source_Box.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                e.SuppressKeyPress = True
                Accept_Translation(False)
            Case Keys.PageDown
                Skip_Sentence()
                Activate()
            Case Keys.PageUp
                Go_To_Previous_Sentence()
                Activate()
            Case Keys.Escape
                e.SuppressKeyPress = True
                Close_Trns_Form_Normally()
        End Select
    End Sub

    ''' <summary>
    ''' The flag is set True for the length of the font dialog and then set to False, not back to an
    ''' earlier value. Only OK changes Source_Box's font; Cancel leaves it as it was.
    ''' </summary>
    Private Sub Chng_Src_Box_Font_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chng_Src_Box_Font_Btn.Click

        Freeze_Current_Sentences_on_Deactivation_and_Activation = True

        Dim Font_Dialog As New System.Windows.Forms.FontDialog()

        If Font_Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Source_Box.Font = Font_Dialog.Font

        End If
        Freeze_Current_Sentences_on_Deactivation_and_Activation = False
    End Sub

    ''' <summary>
    ''' Same steps as the source box font button, applied to Target_Box.
    ''' </summary>
    Private Sub Chng_Trgt_Box_Font_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chng_Trgt_Box_Font_Btn.Click

        Freeze_Current_Sentences_on_Deactivation_and_Activation = True

        Dim Font_Dialog As New System.Windows.Forms.FontDialog()

        If Font_Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Target_Box.Font = Font_Dialog.Font

        End If
        Freeze_Current_Sentences_on_Deactivation_and_Activation = False
    End Sub

    ''' <summary>
    ''' The source font button's label goes 50 pixels below that button, not below Table3.
    ''' </summary>
    Private Sub Chng_Src_Box_Font_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chng_Src_Box_Font_Btn.MouseHover
        Btn_Description.Top = Chng_Src_Box_Font_Btn.Top + 50
        Btn_Description.Left = Chng_Src_Box_Font_Btn.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "Change Font"
    End Sub
    Private Sub Chng_Src_Box_Font_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chng_Src_Box_Font_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' Shifted 80 pixels left of the target font button, like the target box alignment labels; a
    ''' button at Left 500 puts the label at 420.
    ''' </summary>
    Private Sub Chng_Trgt_Box_Font_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chng_Trgt_Box_Font_Btn.MouseHover
        Btn_Description.Top = Chng_Trgt_Box_Font_Btn.Top + 50
        Btn_Description.Left = Chng_Trgt_Box_Font_Btn.Left - 80
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "Change Font"
    End Sub
    Private Sub Chng_Trgt_Box_Font_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chng_Trgt_Box_Font_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' Runs for every close of this form, including the Me.Close in Check_for_Hebrew, and comes
    ''' before FormClosed stores the fonts.
    ''' </summary>
    Private Sub Trns_Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        end_translation()

    End Sub

    Private Sub Closest_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Closest_1.CheckedChanged
        ' A segment number of 0 or less means this slot holds no match, and the boxes are then
        ' left as they are.
        If Closest_Seg_1 > 0 Then

            ' Seg_counter is set before Load_and_Display_TU is called, and Trjm_Form.Arb and
            ' Trjm_Form.Eng are read only after it returns, so this order has to stay.
            Trjm_Form.Seg_counter = Closest_Seg_1

            Trjm_Form.Load_and_Display_TU()

            Target_Box.Text = Trjm_Form.Arb
            ' Old_Arb is set to the same text now shown in Target_Box.
            Trjm_Form.Old_Arb = Trjm_Form.Arb

            Old_Source_Box.Text = Trjm_Form.Eng

            ' The percentage stored with this slot is passed to Reflect_Result_In_Color, the
            ' routine that is given 0 when the search type changes.
            Reflect_Result_In_Color(Closest_Percentage_1)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as Closest_1_CheckedChanged, using slot 2's segment number and percentage.
    ''' </summary>
    Private Sub Closest_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Closest_2.CheckedChanged

        If Closest_Seg_2 > 0 Then

            Trjm_Form.Seg_counter = Closest_Seg_2

            Trjm_Form.Load_and_Display_TU()

            Target_Box.Text = Trjm_Form.Arb

            Trjm_Form.Old_Arb = Trjm_Form.Arb

            Old_Source_Box.Text = Trjm_Form.Eng

            Reflect_Result_In_Color(Closest_Percentage_2)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as Closest_1_CheckedChanged, using slot 3's segment number and percentage.
    ''' </summary>
    Private Sub Closest_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Closest_3.CheckedChanged
        If Closest_Seg_3 > 0 Then

            Trjm_Form.Seg_counter = Closest_Seg_3

            Trjm_Form.Load_and_Display_TU()
            Target_Box.Text = Trjm_Form.Arb
            Trjm_Form.Old_Arb = Trjm_Form.Arb

            Old_Source_Box.Text = Trjm_Form.Eng

            Reflect_Result_In_Color(Closest_Percentage_3)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as Closest_1_CheckedChanged, using slot 4's segment number and percentage.
    ''' </summary>
    Private Sub Closest_4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Closest_4.CheckedChanged
        If Closest_Seg_4 > 0 Then

            Trjm_Form.Seg_counter = Closest_Seg_4

            Trjm_Form.Load_and_Display_TU()

            Target_Box.Text = Trjm_Form.Arb
            Trjm_Form.Old_Arb = Trjm_Form.Arb

            Old_Source_Box.Text = Trjm_Form.Eng

            Reflect_Result_In_Color(Closest_Percentage_4)
        End If
    End Sub

    Private Sub Closest_1_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Closest_1.MouseHover

        ' Shows the start of the stored Active_TM_Arb text for this slot. A text longer than 60
        ' characters is cut to its first 59, so 75 characters show 59, while exactly 60 show all
        ' 60.
        m_message = Trjm_Form.Active_TM_Arb(Closest_Seg_1)
        If Len(m_message) > 60 Then m_message = m_message.Substring(0, 59)

        ' Str puts a leading space before a positive number, which Trim removes, so 87 becomes " =
        ' 87%".
        Btn_Description_Percentage.Text = " = " + Str(Closest_Percentage_1).Trim + "%"

        Btn_Description.Text = m_message
        Btn_Description.Top = Closest_1.Top + 50
        Btn_Description_Percentage.Top = Closest_1.Top + 65
        ' Both labels take Btn_Description's width, so they share one left edge that ends 10
        ' pixels short of Radio_Buttons_Table. For example, table Left 600 and label Width 250
        ' give Left 340. The percentage label sits 15 pixels below the text label.
        Btn_Description.Left = Radio_Buttons_Table.Left - (10 + Btn_Description.Width)
        Btn_Description_Percentage.Left = Radio_Buttons_Table.Left - (10 + Btn_Description.Width)
        Btn_Description.Visible = True
        Btn_Description_Percentage.Visible = True
        Btn_Description.BringToFront()
        Btn_Description_Percentage.BringToFront()

    End Sub

    ''' <summary>
    ''' Both labels are cleared, hidden and lowered, because the hover shows two.
    ''' </summary>
    Private Sub Closest_1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Closest_1.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()

        Btn_Description_Percentage.Text = ""
        Btn_Description_Percentage.Visible = False
        Btn_Description_Percentage.SendToBack()
    End Sub

    ''' <summary>
    ''' Same as Closest_1_MouseHover for slot 2.
    ''' </summary>
    Private Sub Closest_2_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Closest_2.MouseHover

        m_message = Trjm_Form.Active_TM_Arb(Closest_Seg_2)
        If Len(m_message) > 60 Then m_message = m_message.Substring(0, 59)

        Btn_Description_Percentage.Text = " = " + Str(Closest_Percentage_2).Trim + "%"


        Btn_Description.Text = m_message
        Btn_Description.Top = Closest_2.Top + 50
        Btn_Description_Percentage.Top = Closest_2.Top + 65
        Btn_Description.Left = Radio_Buttons_Table.Left - (10 + Btn_Description.Width)
        Btn_Description_Percentage.Left = Radio_Buttons_Table.Left - (10 + Btn_Description.Width)
        Btn_Description.Visible = True
        Btn_Description_Percentage.Visible = True
        Btn_Description.BringToFront()
        Btn_Description_Percentage.BringToFront()
    End Sub

    Private Sub Closest_2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Closest_2.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()

        Btn_Description_Percentage.Text = ""
        Btn_Description_Percentage.Visible = False
        Btn_Description_Percentage.SendToBack()
    End Sub

    ''' <summary>
    ''' Same as Closest_1_MouseHover for slot 3.
    ''' </summary>
    Private Sub Closest_3_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Closest_3.MouseHover

        m_message = Trjm_Form.Active_TM_Arb(Closest_Seg_3)
        If Len(m_message) > 60 Then m_message = m_message.Substring(0, 59)

        Btn_Description_Percentage.Text = " = " + Str(Closest_Percentage_3).Trim + "%"

        Btn_Description.Text = m_message
        Btn_Description.Top = Closest_3.Top + 50
        Btn_Description_Percentage.Top = Closest_3.Top + 65
        Btn_Description.Left = Radio_Buttons_Table.Left - (10 + Btn_Description.Width)
        Btn_Description_Percentage.Left = Radio_Buttons_Table.Left - (10 + Btn_Description.Width)
        Btn_Description.Visible = True
        Btn_Description_Percentage.Visible = True
        Btn_Description.BringToFront()
        Btn_Description_Percentage.BringToFront()
    End Sub

    Private Sub Closest_3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Closest_3.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()

        Btn_Description_Percentage.Text = ""
        Btn_Description_Percentage.Visible = False
        Btn_Description_Percentage.SendToBack()
    End Sub

    ''' <summary>
    ''' Same as Closest_1_MouseHover for slot 4.
    ''' </summary>
    Private Sub Closest_4_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Closest_4.MouseHover

        m_message = Trjm_Form.Active_TM_Arb(Closest_Seg_4)
        If Len(m_message) > 60 Then m_message = m_message.Substring(0, 59)

        Btn_Description_Percentage.Text = " = " + Str(Closest_Percentage_4).Trim + "%"

        Btn_Description.Text = m_message
        Btn_Description.Top = Closest_4.Top + 50
        Btn_Description_Percentage.Top = Closest_4.Top + 65
        Btn_Description.Left = Radio_Buttons_Table.Left - (10 + Btn_Description.Width)
        Btn_Description_Percentage.Left = Radio_Buttons_Table.Left - (10 + Btn_Description.Width)
        Btn_Description.Visible = True
        Btn_Description_Percentage.Visible = True
        Btn_Description.BringToFront()
        Btn_Description_Percentage.BringToFront()
    End Sub

    Private Sub Closest_4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Closest_4.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()

        Btn_Description_Percentage.Text = ""
        Btn_Description_Percentage.Visible = False
        Btn_Description_Percentage.SendToBack()
    End Sub

    Private Sub Change_Search_Type_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Change_Search_Type_Btn.Click
        ' The sentence is stepped back and the colour is reset with 0 before the type flips, so
        ' the Translate_Next_Sentence at the end searches again under the new type.
        Unread_Sentence("Backward")
        Reflect_Result_In_Color(0)

        ' Only "Linear" and "Binary" are switched; any other value gets no message and is left as
        ' it is, and the label still shows it.
        Select Case Trjm_Form.Search_Type
            Case Is = "Linear"

                Trjm_Form.Search_Type = "Binary"
                Freeze_Current_Sentences_on_Deactivation_and_Activation = True

                ' The count quoted in the message comes from Length_of_Comparison_Substring, and
                ' LTrim drops the leading space Str gives a positive number.
                MsgBox("You are changing the Search Type to 'Binary Search'." + vbLf + vbCr + vbLf + vbCr + "Binary Search is quite fast, but it uses an index and the search result is based on a comparison between only the first (" + LTrim(Str(Trjm_Form.Length_of_Comparison_Substring)) + ") characters of the target text (including spaces, if any)." + vbCr + vbCr + "As such, binary search results are poor when the new text being searched for in the TM is 'nested' in another text.", MsgBoxStyle.OkOnly, "Changing to Binary Search")

                Freeze_Current_Sentences_on_Deactivation_and_Activation = False

            Case Is = "Binary"

                Freeze_Current_Sentences_on_Deactivation_and_Activation = True
                Trjm_Form.Search_Type = "Linear"

                MsgBox("You are changin the Search Type to 'Linear Search'." + vbLf + vbCr + vbLf + vbCr + "Linear Search is slower but much more accurate as the search result is based on a full comparison of the target text with each and every record in the TM.", MsgBoxStyle.OkOnly, "Changing to Linear Search")

                Freeze_Current_Sentences_on_Deactivation_and_Activation = False

        End Select

        ' The label is updated after the Select Case, so it always shows the value the search will
        ' use.
        Search_Type_Lbl.Text = Trjm_Form.Search_Type

        Translate_Next_Sentence()

    End Sub

    Private Sub Change_Search_Type_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Change_Search_Type_Btn.MouseHover
        Btn_Description.Top = Change_Search_Type_Btn.Top + 50
        Btn_Description.Top = Table3.Top + 50
        Btn_Description.Left = Change_Search_Type_Btn.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        ' Describes the toggle done by Change_Search_Type_Btn_Click.
        Btn_Description.Text = "Change the search type from linear to binary and vice versa"
    End Sub
    Private Sub Change_Search_Type_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Change_Search_Type_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    Private Sub Trns_Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Writes the three boxes' fonts back to Trjm_Form as a name and a whole size. CInt rounds
        ' halves to the even number, so 10.5 points stores 10 and 11.5 stores 12.
        Trjm_Form.Source_Segment_Display_Font_Name = Source_Box.Font.Name
        Trjm_Form.Source_Segment_Display_Font_Size = CInt(Source_Box.Font.Size)


        Trjm_Form.Target_Segment_Display_Font_Name = Target_Box.Font.Name
        Trjm_Form.Target_Segment_Display_Font_Size = CInt(Target_Box.Font.Size)


        Trjm_Form.Old_Src_Box_Font_Name = Old_Source_Box.Font.Name
        Trjm_Form.Old_Src_Box_Font_Size = CInt(Old_Source_Box.Font.Size)

    End Sub

    ''' <summary>
    ''' Same steps as the other font buttons, applied to Old_Source_Box.
    ''' </summary>
    Private Sub Change_Old_Src_Box_Font_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Change_Old_Src_Box_Font.Click

        Freeze_Current_Sentences_on_Deactivation_and_Activation = True

        Dim Font_Dialog As New System.Windows.Forms.FontDialog()

        If Font_Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Old_Source_Box.Font = Font_Dialog.Font

        End If
        Freeze_Current_Sentences_on_Deactivation_and_Activation = False
    End Sub

    Private Sub Result_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Result_Btn.Click

    End Sub

    Private Sub Full_Screen_Text_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Full_Screen_Text_Btn.Click

        ' Toggles full-screen view of Word's active window through Trjm_Form.App. ImageIndex 1 is
        ' set while full screen is on and 0 while it is off, so the icon follows the state just
        ' set.
        If Trjm_Form.App.ActiveWindow.View.FullScreen = False Then
            Trjm_Form.App.ActiveWindow.View.FullScreen = True
            Full_Screen_Text_Btn.ImageIndex = 1
        Else
            Trjm_Form.App.ActiveWindow.View.FullScreen = False
            Full_Screen_Text_Btn.ImageIndex = 0
        End If

    End Sub

    Private Sub Full_Screen_Text_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Full_Screen_Text_Btn.MouseHover
        Btn_Description.Top = Full_Screen_Text_Btn.Top + 50
        Btn_Description.Top = Table3.Top + 50
        Btn_Description.Left = Full_Screen_Text_Btn.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        ' The text is chosen from Word's current full-screen state, so it names what a click would
        ' do next.
        If Trjm_Form.App.ActiveWindow.View.FullScreen = False Then
            Btn_Description.Text = "Full screen text display"
        Else
            Btn_Description.Text = "Switch off full screen text display"
        End If

    End Sub

    Private Sub Full_Screen_Text_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Full_Screen_Text_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub
    Private Function Check_for_Hebrew(ByVal m_Range As Word.Range) As Boolean

        ' When the range's LanguageID equals 1037, the active document and Word are closed without
        ' saving and this form is closed; otherwise nothing happens.
        If m_Range.LanguageID = 1037 Then

            ' Activated_Sub_Called_By_Closing_Process is set before anything is closed.
            Activated_Sub_Called_By_Closing_Process = True

            ' On Error Resume Next lets each later line run even if closing the document or
            ' quitting Word raises an error, so Me.Close is still reached.
            On Error Resume Next
            Trjm_Form.App.ActiveDocument.Close(Word.WdSaveOptions.wdDoNotSaveChanges)
            Trjm_Form.App.Quit(Word.WdSaveOptions.wdDoNotSaveChanges)

            Me.Close()
        End If

    End Function
    Private Sub Check_Expiry()

        MsgBox("MSWord product: " + Trjm_Form.App.Name)
        MsgBox("MS Word Version: " + Str(Trjm_Form.App.Version))

    End Sub

    Private Sub Target_Box_Text_Dir_Right_Btn_Click(sender As Object, e As EventArgs) Handles Target_Box_Text_Dir_Right_Btn.Click
        ' Selecting all the text first makes SelectionAlignment apply to every paragraph, and
        ' DeselectAll then drops the selection again.
        Target_Box.SelectAll()
        Target_Box.SelectionAlignment = HorizontalAlignment.Right
        Target_Box.DeselectAll()
        ' Target_Box_Text_Direction records the choice, with RichTextBoxSelectionAttribute.All for
        ' right alignment and None for left.
        Target_Box_Text_Direction = RichTextBoxSelectionAttribute.All
    End Sub

    ''' <summary>
    ''' Mirror of the right button: left alignment for the whole box, recorded as None.
    ''' </summary>
    Private Sub Target_Box_Text_Dir_Left_Btn_Click(sender As Object, e As EventArgs) Handles Target_Box_Text_Dir_Left_Btn.Click
        Target_Box.SelectAll()
        Target_Box.SelectionAlignment = HorizontalAlignment.Left
        Target_Box.DeselectAll()
        Target_Box_Text_Direction = RichTextBoxSelectionAttribute.None
    End Sub

    ''' <summary>
    ''' Same steps for Source_Box, recorded in Source_Box_Text_Direction as None.
    ''' </summary>
    Private Sub Source_Box_Text_Dir_Left_Btn_Click(sender As Object, e As EventArgs) Handles Source_Box_Text_Dir_Left_Btn.Click
        Source_Box.SelectAll()
        Source_Box.SelectionAlignment = HorizontalAlignment.Left
        Source_Box.DeselectAll()
        Source_Box_Text_Direction = RichTextBoxSelectionAttribute.None
    End Sub

    ''' <summary>
    ''' Same steps for Source_Box, recorded in Source_Box_Text_Direction as All.
    ''' </summary>
    Private Sub Source_Box_Text_Dir_Right_Btn_Click(sender As Object, e As EventArgs) Handles Source_Box_Text_Dir_Right_Btn.Click
        Source_Box.SelectAll()
        Source_Box.SelectionAlignment = HorizontalAlignment.Right
        Source_Box.DeselectAll()
        Source_Box_Text_Direction = RichTextBoxSelectionAttribute.All
    End Sub

    Private Sub Next_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Next_Btn.Click
        ' Same move as PageDown in the key handlers, without the Activate call that follows there.
        Skip_Sentence()
    End Sub

    Private Sub Previous_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Previous_Btn.Click
        ' Same move as PageUp in the key handlers, without the Activate call that follows there.
        Go_To_Previous_Sentence()
    End Sub

    Private Sub Languages_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Languages_btn.Click
        Dim Saved_State As Boolean = Freeze_Current_Sentences_on_Deactivation_and_Activation

        ' The current sentence stays read while the dialog holds the focus.
        Freeze_Current_Sentences_on_Deactivation_and_Activation = True
        Languages_Frm.TopLevel = True
        Languages_Frm.TopMost = True
        Languages_Frm.ShowDialog()
        Me.Activate()
        ' The saved value is put back, not False, so a flag that was already True before the click
        ' stays True.
        Freeze_Current_Sentences_on_Deactivation_and_Activation = Saved_State
    End Sub

    ''' <summary>
    ''' Puts the machine translation of the source box into the target box, as the main window's
    ''' Bing_Translator_Btn_Click does. The warning shows only when Show_Warning is True and the
    ''' user has not turned it off. Returns False on a cancel or a failure.
    ''' </summary>
    Private Function Machine_Translate_Source_Box(ByVal Show_Warning As Boolean) As Boolean
        ' And evaluates both operands; the warning dialog is skipped when the caller passes False
        ' or when Dont_Show_Machine_Translation_Warning_Form is True.
        If Show_Warning And Trjm_Form.Dont_Show_Machine_Translation_Warning_Form = False Then
            MT_Warning.TopLevel = True
            MT_Warning.TopMost = True
            MT_Warning.ShowDialog()
        Else
            ' With no dialog shown, MT_Warning_Result is set to "OK" so the check below lets the
            ' translation go ahead, overwriting any value left from an earlier run.
            Trjm_Form.MT_Warning_Result = "OK"
        End If
        ' Any result other than exactly "OK" ends here, before the translation form opens.
        If Trjm_Form.MT_Warning_Result <> "OK" Then Return False

        ' The trimmed source text is handed over through Trjm_Form.MT_Source_Text, and the outcome
        ' is read back from MT_Warning_Result, MT_Translation_Form_Message and MT_Target_Text.
        Trjm_Form.MT_Source_Text = Source_Box.Text.Trim
        MT_Translation_Frm.TopLevel = True
        MT_Translation_Frm.TopMost = True
        MT_Translation_Frm.ShowDialog()
        ' Only the exact value "Failure" counts as a failure; any other result fills Target_Box
        ' with MT_Target_Text.
        If Trjm_Form.MT_Warning_Result = "Failure" Then
            Say_Message(Trjm_Form.MT_Translation_Form_Message)
            Return False
        End If
        Target_Box.Text = Trjm_Form.MT_Target_Text
        Return True
    End Function

    Private Sub Bing_Translator_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bing_Translator_Btn.Click
        Dim Saved_State As Boolean = Freeze_Current_Sentences_on_Deactivation_and_Activation

        Freeze_Current_Sentences_on_Deactivation_and_Activation = True
        ' The Boolean result is not needed here: on a cancel or a failure Target_Box is left as it
        ' was.
        Machine_Translate_Source_Box(True)
        ' Focus is brought back from the dialogs before the saved flag is restored.
        Me.Activate()
        Freeze_Current_Sentences_on_Deactivation_and_Activation = Saved_State
    End Sub

    ''' <summary>
    ''' Translates and accepts every sentence from the current one to the end of the document,
    ''' passing over those already translated. It stops on a cancel or a failure, and at the end of
    ''' the document, where the sentence read next does not start after the one just done.
    ''' </summary>
    Private Sub Bing_Translate_All_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bing_Translate_All_Btn.Click
        Dim Saved_State As Boolean = Freeze_Current_Sentences_on_Deactivation_and_Activation
        ' Show_Warning is True only until the first translation succeeds, so the warning dialog
        ' can appear at most once per click.
        Dim Show_Warning As Boolean = True
        Dim Sentence_Start As Integer

        Freeze_Current_Sentences_on_Deactivation_and_Activation = True
        Do
            ' Selection.Start is taken before each step, and the loop goes on only while that step
            ' moved it further. A sentence at 120 accepted with the next one at 185 loops again,
            ' while a step that leaves it at 120 or earlier ends the loop.
            Sentence_Start = Trjm_Form.App.Selection.Start
            If Is_Current_Sentence_New() Then
                ' A cancel or failure leaves the loop at once, and the sentence in hand is not
                ' accepted.
                If Not Machine_Translate_Source_Box(Show_Warning) Then Exit Do
                Show_Warning = False
                Accept_Translation(False)
            Else
                ' Sentences that Is_Current_Sentence_New rejects are passed over with
                ' Skip_Sentence, which has to advance Selection.Start or the loop ends there.
                Skip_Sentence()
            End If
        Loop While Trjm_Form.App.Selection.Start > Sentence_Start
        Me.Activate()
        ' The flag is restored only after the whole run, so every sentence in the loop is handled
        ' with it True.
        Freeze_Current_Sentences_on_Deactivation_and_Activation = Saved_State
    End Sub

    Private Sub Google_translate_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Google_translate_btn.Click
        Say_Message("This part of the program is still under constrution.")
    End Sub

    Private Sub Google_Translate_All_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Google_Translate_All_Btn.Click
        Say_Message("This part of the program is still under constrution.")
    End Sub

    ''' <summary>
    ''' The Bing buttons and the language button place the label 50 pixels below their own top.
    ''' </summary>
    Private Sub Bing_Translator_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bing_Translator_Btn.MouseHover
        Btn_Description.Top = Bing_Translator_Btn.Top + 50
        Btn_Description.Left = Bing_Translator_Btn.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "Translate this sentence with MicrosoftTranslator (Bing)"
    End Sub

    Private Sub Bing_Translator_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bing_Translator_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' Describes the loop in Bing_Translate_All_Btn_Click, which starts at the current sentence.
    ''' </summary>
    Private Sub Bing_Translate_All_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bing_Translate_All_Btn.MouseHover
        Btn_Description.Top = Bing_Translate_All_Btn.Top + 50
        Btn_Description.Left = Bing_Translate_All_Btn.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "Translate all the following sentences with MicrosoftTranslator (Bing)"
    End Sub

    Private Sub Bing_Translate_All_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bing_Translate_All_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    Private Sub Google_translate_btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Google_translate_btn.MouseHover
        Btn_Description.Top = Google_translate_btn.Top + 50
        Btn_Description.Left = Google_translate_btn.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "Translate this sentence with Google Translate"
    End Sub

    Private Sub Google_translate_btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Google_translate_btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    Private Sub Google_Translate_All_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Google_Translate_All_Btn.MouseHover
        Btn_Description.Top = Google_Translate_All_Btn.Top + 50
        Btn_Description.Left = Google_Translate_All_Btn.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "Translate all the following sentences with Google Translate"
    End Sub

    Private Sub Google_Translate_All_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Google_Translate_All_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' Describes Languages_btn_Click, which opens Languages_Frm modally.
    ''' </summary>
    Private Sub Languages_btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Languages_btn.MouseHover
        Btn_Description.Top = Languages_btn.Top + 50
        Btn_Description.Left = Languages_btn.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "Change language selections for machine translation."
    End Sub

    Private Sub Languages_btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Languages_btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' The source box alignment labels sit directly under their buttons, unlike the target box
    ''' ones, which are shifted 80 pixels left.
    ''' </summary>
    Private Sub Source_Box_Text_Dir_Left_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Source_Box_Text_Dir_Left_Btn.MouseHover
        Btn_Description.Top = Source_Box_Text_Dir_Left_Btn.Top + 50
        Btn_Description.Left = Source_Box_Text_Dir_Left_Btn.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "Left align this text box"
    End Sub

    Private Sub Source_Box_Text_Dir_Left_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Source_Box_Text_Dir_Left_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    Private Sub Source_Box_Text_Dir_Right_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Source_Box_Text_Dir_Right_Btn.MouseHover
        Btn_Description.Top = Source_Box_Text_Dir_Right_Btn.Top + 50
        Btn_Description.Left = Source_Box_Text_Dir_Right_Btn.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "Right align this text box"
    End Sub

    Private Sub Source_Box_Text_Dir_Right_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Source_Box_Text_Dir_Right_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' Shifted 80 pixels left like the target font button's label; a button at Left 520 puts the
    ''' label at 440.
    ''' </summary>
    Private Sub Target_Box_Text_Dir_Left_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Target_Box_Text_Dir_Left_Btn.MouseHover
        Btn_Description.Top = Target_Box_Text_Dir_Left_Btn.Top + 50
        Btn_Description.Left = Target_Box_Text_Dir_Left_Btn.Left - 80
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "Left align this text box"
    End Sub

    Private Sub Target_Box_Text_Dir_Left_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Target_Box_Text_Dir_Left_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' Same shift as the left alignment button, with the text for right alignment.
    ''' </summary>
    Private Sub Target_Box_Text_Dir_Right_Btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Target_Box_Text_Dir_Right_Btn.MouseHover
        Btn_Description.Top = Target_Box_Text_Dir_Right_Btn.Top + 50
        Btn_Description.Left = Target_Box_Text_Dir_Right_Btn.Left - 80
        Btn_Description.Visible = True
        Btn_Description.BringToFront()
        Btn_Description.Text = "Right align this text box"
    End Sub

    Private Sub Target_Box_Text_Dir_Right_Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Target_Box_Text_Dir_Right_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

End Class
