' Finds the translation-memory segments whose source text best matches Src_Sentence and shows up
' to four of them on Trns_Form. It also holds two helpers that strip trailing line breaks and
' tabs, and a routine that opens a Word document for translation. Each search variant clears the
' four Closest_Seg/Closest_Percentage pairs, scores segments with Sen_Compare, and stores each
' score beside its segment number in two parallel arrays. It then sorts the arrays together so the
' best hits sit at the top indices. The three linear variants first run Search_Binary and keep its
' result when the top score exceeds 95. Seg_counter and Search_Result are class-wide state that
' every search overwrites, so callers see the loaded segment change.
Partial Public Class Trjm_Form
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Cleans m_Sentence in place. VB Trim removes only spaces, so the loop then peels CR, LF and
    ''' tab characters off the end one at a time; for example "Hello" &amp; vbCr &amp; vbLf becomes
    ''' "Hello". Spaces uncovered by that peeling stay, so "Hi " &amp; vbTab ends as "Hi ".
    ''' </summary>
    Public Sub seg_clean()
        Dim Ends_In_Break_Or_Tab As Boolean
        m_Sentence = Trim(m_Sentence)
        ' Only strings that compare greater than a single space get the trailing-character loop;
        ' an empty string is left as it is.
        If m_Sentence > " " Then
            Ends_In_Break_Or_Tab = (Mid(m_Sentence, Len(m_Sentence), 1) = vbCr) Or _
            (Mid(m_Sentence, Len(m_Sentence), 1) = vbLf) Or _
            (Mid(m_Sentence, Len(m_Sentence), 1) = vbTab)
            ' Each pass drops one character and then re-tests the new last character, so mixed
            ' runs such as CR LF CR are all removed.
            While Ends_In_Break_Or_Tab
                m_Sentence = Mid(m_Sentence, 1, Len(m_Sentence) - 1)
                Ends_In_Break_Or_Tab = (Mid(m_Sentence, Len(m_Sentence), 1) = vbCr) Or _
                (Mid(m_Sentence, Len(m_Sentence), 1) = vbLf) Or _
                (Mid(m_Sentence, Len(m_Sentence), 1) = vbTab)
            End While
        End If
    End Sub
    ''' <summary>
    ''' Same cleanup as seg_clean, but on a ByVal copy that is returned, leaving the caller's
    ''' variable and m_Sentence untouched. With no declared return type, the result comes back as an
    ''' Object.
    ''' </summary>
    Public Function clean(ByVal Sentence As String)
        Dim Ends_In_Break_Or_Tab As Boolean
        Sentence = Trim(Sentence)
        If Sentence > " " Then
            Ends_In_Break_Or_Tab = (Mid(Sentence, Len(Sentence), 1) = vbCr) Or _
            (Mid(Sentence, Len(Sentence), 1) = vbLf) Or _
            (Mid(Sentence, Len(Sentence), 1) = vbTab)
            While Ends_In_Break_Or_Tab
                Sentence = Mid(Sentence, 1, Len(Sentence) - 1)
                Ends_In_Break_Or_Tab = (Mid(Sentence, Len(Sentence), 1) = vbCr) Or _
                (Mid(Sentence, Len(Sentence), 1) = vbLf) Or _
                (Mid(Sentence, Len(Sentence), 1) = vbTab)
            End While
        End If
        Return Sentence
    End Function
    ''' <summary>
    ''' Lets the user pick a Word document and shows Trns_Form modally over it, then brings this
    ''' form back when Trns_Form closes. Every exit path after the say call also calls Un_say.
    ''' </summary>
    Public Sub Switch_Translation_Form()
        Dim File_Spec As String
        say("Starting the Translation Form ..")
        File_Spec = ""
        ' Close_Applications runs before the translation-memory check, so it happens even when the
        ' method then exits early.
        Close_Applications()
        ' Nothing or an empty name means no translation memory is open, so one must be loaded
        ' first.
        If Active_TM = "" Then
            MsgBox("You must open a translation memory first!")
            Un_say()
            Exit Sub
        End If
        open_dialog("Open the MS Word file you need to translate", True, Last_Document_Path, ".doc*")
        ' Last_Document_Path is updated even when the dialog is cancelled.
        Last_Document_Path = Get_Last_Path()
        File_Spec = OpenDialog.FileName
        ' Clearing FileName keeps this name from being read as a new choice the next time the
        ' dialog is used.
        OpenDialog.FileName = ""
        If File_Spec = "" Then
            Un_say()
        Else
            ' Open_MSWord counts as successful only when it returns the same path it was given.
            If Open_MSWord(File_Spec) = File_Spec Then
                App.Visible = True
                Me.Visible = False 'Always hide the Translation Manager when switching to the MSWord editor
                ' ShowDialog blocks here, so bringing this form back below waits until the
                ' translation window is closed.
                Trns_Form.ShowDialog()
            Else
                MsgBox("Could not open file!")
                Un_say()
                Exit Sub
            End If
            Me.Visible = True
            Un_say()
        End If
    End Sub
    ''' <summary>
    ''' Scores each entry of Optimized_TM_Eng, from the highest index down to 1, against
    ''' Src_Sentence. Index 0 is never compared because the loop stops when Seg_counter reaches 0,
    ''' and only positive scores are kept.
    ''' </summary>
    Public Sub Search_Optimized()
        Dim Hit_Counter As Integer = 0
        Dim Results(1) As Integer
        Dim Percentages(1) As Long
        Search_Result = 0
        Hit_Counter = 0
        ReDim Results(1)
        ReDim Percentages(1)
        Dim Last_Seg_Display As Integer
        Dim Pointer As Integer
        Pointer = Seg_counter
        Trns_Form.Closest_1.Visible = False
        Trns_Form.Closest_2.Visible = False
        Trns_Form.Closest_3.Visible = False
        Trns_Form.Closest_4.Visible = False
        Trns_Form.Closest_Seg_1 = 0
        Trns_Form.Closest_Seg_2 = 0
        Trns_Form.Closest_Seg_3 = 0
        Trns_Form.Closest_Seg_4 = 0
        Trns_Form.Closest_Percentage_1 = 0
        Trns_Form.Closest_Percentage_2 = 0
        Trns_Form.Closest_Percentage_3 = 0
        Trns_Form.Closest_Percentage_4 = 0
        Seg_counter = Optimized_TM_Eng.Length - 1
        Do While Seg_counter <> 0
            Search_Result = Sen_Compare(Optimized_TM_Eng(Seg_counter), Src_Sentence)
            If Search_Result > 0 Then
                Hit_Counter = Hit_Counter + 1
                ' Each match grows both arrays to Hit_Counter + 1, which always leaves one spare
                ' zero slot above the newest entry.
                ReDim Preserve Results(Hit_Counter + 1)
                ReDim Preserve Percentages(Hit_Counter + 1)
                ' Hits are stored from index 1, so slot 0 and the spare top slot remain 0.
                Results(Hit_Counter) = Seg_counter
                Percentages(Hit_Counter) = Search_Result
            End If
            Seg_counter = Seg_counter - 1
        Loop
        ' Array.Sort orders Percentages ascending and moves each Results entry with its score, so
        ' the best score lands at the upper bound and the zero padding sinks to the bottom. For
        ' example, hits of 40 at segment 7 and 80 at segment 3 give Percentages 0,40,80,0 and
        ' Results 0,7,3,0, which sort to 0,0,40,80 and 0,0,7,3, so segment 3 wins. Equal scores
        ' may come out in either order.
        Array.Sort(Percentages, Results)
        Search_Result = Percentages(UBound(Percentages))
        ' With no hit the top value is 0, nothing is loaded here, and Seg_counter stays at the 0
        ' the loop ended on.
        If Search_Result > 0 Then
            Seg_counter = Results(UBound(Results))
            Load_and_Display_TU()
        End If
        ' Reflect_Result_In_Color receives the best score, or 0 when nothing matched.
        Trns_Form.Reflect_Result_In_Color(Search_Result)
        ' The alternatives are filled only when there are at least two hits. With exactly two,
        ' UBound is 3, so indices 3 and 2 hold them and the spare zeros are never read. With a
        ' single hit the Closest fields stay 0 and the choices stay hidden.
        If Hit_Counter > 1 Then
            Trns_Form.Closest_Seg_1 = Results(UBound(Results))
            Trns_Form.Closest_Percentage_1 = Percentages(UBound(Percentages))
            Trns_Form.Closest_Seg_2 = Results(UBound(Results) - 1)
            Trns_Form.Closest_Percentage_2 = Percentages(UBound(Percentages) - 1)
            If Hit_Counter > 2 Then
                Trns_Form.Closest_Seg_3 = Results(UBound(Results) - 2)
                Trns_Form.Closest_Percentage_3 = Percentages(UBound(Percentages) - 2)
                If Hit_Counter > 3 Then
                    Trns_Form.Closest_Seg_4 = Results(UBound(Results) - 3)
                    Trns_Form.Closest_Percentage_4 = Percentages(UBound(Percentages) - 3)
                End If
            End If
        End If
        ' Pointer is overwritten with the winning segment (or 0), so the value saved at the start
        ' does not drive the final display.
        Pointer = Seg_counter
        ' The choices appear only when a second candidate exists, and the first one is
        ' preselected.
        If Trns_Form.Closest_Percentage_2 > 0 Then
            Trns_Form.Closest_1.Checked = True
            Trns_Form.Closest_1.Visible = True
            Trns_Form.Closest_2.Visible = True
            If Trns_Form.Closest_Percentage_3 > 0 Then
                Trns_Form.Closest_3.Visible = True
                If Trns_Form.Closest_Percentage_4 > 0 Then
                    Trns_Form.Closest_4.Visible = True
                End If
            End If
        End If
        If Last_Seg_Display > 0 Then
            Seg_counter = Last_Seg_Display
        Else
            Seg_counter = Pointer
        End If
        Load_and_Display_TU()
        ' Old_Arb takes a snapshot of the Arb_Seg text only after Load_and_Display_TU has filled
        ' it.
        Old_Arb = Trim(Arb_Seg.Text)
        ' When TM_Direction is "Original_Direction" the target box gets Eng; any other value gives
        ' it Arb.
        If TM_Direction = "Original_Direction" Then
            Trns_Form.Target_Box.Text = Trim(Eng)
        Else
            Trns_Form.Target_Box.Text = Trim(Arb)
        End If
    End Sub
    ''' <summary>
    ''' Follows the same flow as Search_Linear, but reads Active_TM_Eng directly by index and stores
    ''' every segment's score, zero or not, rather than only the hits.
    ''' </summary>
    Public Sub NEW_UNUSED_Search_Linear()
        ' Search_Binary runs first, and a top score above 95 ends the method with its results left
        ' on Trns_Form.
        Search_Binary()
        If Trns_Form.Closest_Percentage_1 > 95 Then
            Exit Sub
        End If
        Dim Scored_Counter As Integer = 0
        Dim Results(1) As Integer
        Dim Percentages(1) As Long
        Search_Result = 0
        Dim Real_Counter As Integer
        Scored_Counter = 0
        ReDim Results(1)
        ReDim Percentages(1)
        Dim Last_Seg_Display As Integer
        Dim Pointer As Integer
        Pointer = Seg_counter
        Trns_Form.Closest_1.Visible = False
        Trns_Form.Closest_2.Visible = False
        Trns_Form.Closest_3.Visible = False
        Trns_Form.Closest_4.Visible = False
        Trns_Form.Closest_Seg_1 = 0
        Trns_Form.Closest_Seg_2 = 0
        Trns_Form.Closest_Seg_3 = 0
        Trns_Form.Closest_Seg_4 = 0
        Trns_Form.Closest_Percentage_1 = 0
        Trns_Form.Closest_Percentage_2 = 0
        Trns_Form.Closest_Percentage_3 = 0
        Trns_Form.Closest_Percentage_4 = 0
        Seg_counter = Pointer
        Go_To_Last_Seg()
        ' Both arrays are sized from whatever Seg_counter holds after Go_To_Last_Seg, giving one
        ' slot per segment from that index down to 1, plus index 0 and a spare.
        ReDim Preserve Results(Seg_counter + 1)
        ReDim Preserve Percentages(Seg_counter + 1)
        Do While Seg_counter > 0
            Search_Result = Sen_Compare(Active_TM_Eng(Seg_counter), Src_Sentence)
            ' Because every score is stored, Scored_Counter counts compared segments, so the
            ' Closest fields can receive zero-percent segments. The choices still need
            ' Closest_Percentage_2 above 0 to show.
            Scored_Counter = Scored_Counter + 1
            Results(Scored_Counter) = Seg_counter
            Percentages(Scored_Counter) = Search_Result
            Seg_counter = Seg_counter - 1
        Loop
        Array.Sort(Percentages, Results)
        Search_Result = Percentages(UBound(Percentages))
        If Search_Result > 0 Then
            Seg_counter = Results(UBound(Results))
            Load_and_Display_TU()
        End If
        Trns_Form.Reflect_Result_In_Color(Search_Result)
        If Scored_Counter > 1 Then
            Trns_Form.Closest_Seg_1 = Results(UBound(Results))
            Trns_Form.Closest_Percentage_1 = Percentages(UBound(Percentages))
            Trns_Form.Closest_Seg_2 = Results(UBound(Results) - 1)
            Trns_Form.Closest_Percentage_2 = Percentages(UBound(Percentages) - 1)
            If Scored_Counter > 2 Then
                Trns_Form.Closest_Seg_3 = Results(UBound(Results) - 2)
                Trns_Form.Closest_Percentage_3 = Percentages(UBound(Percentages) - 2)
                If Scored_Counter > 3 Then
                    Trns_Form.Closest_Seg_4 = Results(UBound(Results) - 3)
                    Trns_Form.Closest_Percentage_4 = Percentages(UBound(Percentages) - 3)
                End If
            End If
        End If
        Real_Counter = Seg_counter
        If Trns_Form.Closest_Percentage_2 > 0 Then
            Trns_Form.Closest_1.Checked = True
            Trns_Form.Closest_1.Visible = True
            Trns_Form.Closest_2.Visible = True
            If Trns_Form.Closest_Percentage_3 > 0 Then
                Trns_Form.Closest_3.Visible = True
                If Trns_Form.Closest_Percentage_4 > 0 Then
                    Trns_Form.Closest_4.Visible = True
                End If
            End If
        End If
        If Last_Seg_Display > 0 Then
            Seg_counter = Last_Seg_Display
        Else
            Seg_counter = Real_Counter
        End If
        Load_and_Display_TU()
        Old_Arb = Trim(Arb_Seg.Text)
        If TM_Direction = "Original_Direction" Then
            Trns_Form.Target_Box.Text = Trim(Eng)
        Else
            Trns_Form.Target_Box.Text = Trim(Arb)
        End If
    End Sub
    ''' <summary>
    ''' Walks the memory backward from the last segment with Previous_Segment and scores the shared
    ''' Eng text at each step. Correct results therefore depend on Previous_Segment lowering
    ''' Seg_counter and refreshing Eng. Progress_Bar advances one step per segment, up to
    ''' Last_Seg_No.
    ''' </summary>
    Public Sub Search_Linear()
        Search_Binary()
        If Trns_Form.Closest_Percentage_1 > 95 Then
            Exit Sub
        End If
        Dim Hit_Counter As Integer = 0
        Dim Results(1) As Integer
        Dim Percentages(1) As Long
        Search_Result = 0
        Dim Real_Counter As Integer
        Hit_Counter = 0
        ReDim Results(1)
        ReDim Percentages(1)
        Dim Last_Seg_Display As Integer
        Dim Pointer As Integer
        Pointer = Seg_counter
        Trns_Form.Progress_Bar.Maximum = Last_Seg_No
        Trns_Form.Progress_Bar.Minimum = 0
        Trns_Form.Progress_Bar.Step = 1
        Trns_Form.Closest_1.Visible = False
        Trns_Form.Closest_2.Visible = False
        Trns_Form.Closest_3.Visible = False
        Trns_Form.Closest_4.Visible = False
        Trns_Form.Closest_Seg_1 = 0
        Trns_Form.Closest_Seg_2 = 0
        Trns_Form.Closest_Seg_3 = 0
        Trns_Form.Closest_Seg_4 = 0
        Trns_Form.Closest_Percentage_1 = 0
        Trns_Form.Closest_Percentage_2 = 0
        Trns_Form.Closest_Percentage_3 = 0
        Trns_Form.Closest_Percentage_4 = 0
        Seg_counter = Pointer
        Go_To_Last_Seg()
        ' Both arrays are pre-sized for all segments, so they never need to grow. Hits fill from
        ' index 1, and every unfilled slot stays 0 and sorts below real scores.
        ReDim Preserve Results(Seg_counter + 1)
        ReDim Preserve Percentages(Seg_counter + 1)
        Do While Seg_counter > 0
            Trns_Form.Progress_Bar.PerformStep()
            Search_Result = Sen_Compare(Eng, Src_Sentence)
            If Search_Result > 0 Then
                Hit_Counter = Hit_Counter + 1
                Results(Hit_Counter) = Seg_counter
                Percentages(Hit_Counter) = Search_Result
            End If
            ' Segment 1 is scored before the loop exits, so the walk never moves before segment 1.
            If Seg_counter > 1 Then
                Previous_Segment()
            Else
                Exit Do
            End If
        Loop
        Array.Sort(Percentages, Results)
        Search_Result = Percentages(UBound(Percentages))
        If Search_Result > 0 Then
            Seg_counter = Results(UBound(Results))
            ' Rather than calling Load_and_Display_TU, the best segment's texts are copied
            ' straight into Eng and Arb, and the display happens once below.
            Eng = Trim(Active_TM_Eng(Seg_counter))
            Arb = Trim(Active_TM_Arb(Seg_counter))
        End If
        Trns_Form.Reflect_Result_In_Color(Search_Result)
        If Hit_Counter > 1 Then
            Trns_Form.Closest_Seg_1 = Results(UBound(Results))
            Trns_Form.Closest_Percentage_1 = Percentages(UBound(Percentages))
            Trns_Form.Closest_Seg_2 = Results(UBound(Results) - 1)
            Trns_Form.Closest_Percentage_2 = Percentages(UBound(Percentages) - 1)
            If Hit_Counter > 2 Then
                Trns_Form.Closest_Seg_3 = Results(UBound(Results) - 2)
                Trns_Form.Closest_Percentage_3 = Percentages(UBound(Percentages) - 2)
                If Hit_Counter > 3 Then
                    Trns_Form.Closest_Seg_4 = Results(UBound(Results) - 3)
                    Trns_Form.Closest_Percentage_4 = Percentages(UBound(Percentages) - 3)
                End If
            End If
        End If
        Real_Counter = Seg_counter
        If Trns_Form.Closest_Percentage_2 > 0 Then
            ' This variant also shows Radio_Buttons_Table and Or_PictureBox along with the
            ' choices.
            Trns_Form.Radio_Buttons_Table.Visible = True
            Trns_Form.Or_PictureBox.Visible = True
            Trns_Form.Closest_1.Checked = True
            Trns_Form.Closest_1.Visible = True
            Trns_Form.Closest_2.Visible = True
            If Trns_Form.Closest_Percentage_3 > 0 Then
                Trns_Form.Closest_3.Visible = True
                If Trns_Form.Closest_Percentage_4 > 0 Then
                    Trns_Form.Closest_4.Visible = True
                End If
            End If
        End If
        If Last_Seg_Display > 0 Then
            Seg_counter = Last_Seg_Display
        Else
            Seg_counter = Real_Counter
        End If
        ' Shows the best segment, or with no hit, the segment where the walk stopped.
        Load_and_Display_TU()
        Old_Arb = Trim(Arb_Seg.Text)
        If TM_Direction = "Original_Direction" Then
            Trns_Form.Target_Box.Text = Trim(Eng)
        Else
            Trns_Form.Target_Box.Text = Trim(Arb)
        End If
    End Sub
    ''' <summary>
    ''' Follows the same walk as Search_Linear, without the progress bar. It loads the best segment
    ''' through Load_and_Display_TU instead of copying Eng and Arb.
    ''' </summary>
    Public Sub OLD2_Search_Linear()
        Search_Binary()
        If Trns_Form.Closest_Percentage_1 > 95 Then
            Exit Sub
        End If
        Dim Hit_Counter As Integer = 0
        Dim Results(1) As Integer
        Dim Percentages(1) As Long
        Search_Result = 0
        Dim Real_Counter As Integer
        Hit_Counter = 0
        ReDim Results(1)
        ReDim Percentages(1)
        Dim Last_Seg_Display As Integer
        Dim Pointer As Integer
        Pointer = Seg_counter
        Trns_Form.Closest_1.Visible = False
        Trns_Form.Closest_2.Visible = False
        Trns_Form.Closest_3.Visible = False
        Trns_Form.Closest_4.Visible = False
        Trns_Form.Closest_Seg_1 = 0
        Trns_Form.Closest_Seg_2 = 0
        Trns_Form.Closest_Seg_3 = 0
        Trns_Form.Closest_Seg_4 = 0
        Trns_Form.Closest_Percentage_1 = 0
        Trns_Form.Closest_Percentage_2 = 0
        Trns_Form.Closest_Percentage_3 = 0
        Trns_Form.Closest_Percentage_4 = 0
        Seg_counter = Pointer
        Go_To_Last_Seg()
        ReDim Preserve Results(Seg_counter + 1)
        ReDim Preserve Percentages(Seg_counter + 1)
        Do While Seg_counter > 0
            ' Scores the shared Eng field, so each step relies on Previous_Segment having
            ' refreshed it for the new Seg_counter.
            Search_Result = Sen_Compare(Eng, Src_Sentence)
            If Search_Result > 0 Then
                Hit_Counter = Hit_Counter + 1
                Results(Hit_Counter) = Seg_counter
                Percentages(Hit_Counter) = Search_Result
            End If
            If Seg_counter > 1 Then
                Previous_Segment()
            Else
                Exit Do
            End If
        Loop
        Array.Sort(Percentages, Results)
        Search_Result = Percentages(UBound(Percentages))
        If Search_Result > 0 Then
            Seg_counter = Results(UBound(Results))
            Load_and_Display_TU()
        End If
        Trns_Form.Reflect_Result_In_Color(Search_Result)
        If Hit_Counter > 1 Then
            Trns_Form.Closest_Seg_1 = Results(UBound(Results))
            Trns_Form.Closest_Percentage_1 = Percentages(UBound(Percentages))
            Trns_Form.Closest_Seg_2 = Results(UBound(Results) - 1)
            Trns_Form.Closest_Percentage_2 = Percentages(UBound(Percentages) - 1)
            If Hit_Counter > 2 Then
                Trns_Form.Closest_Seg_3 = Results(UBound(Results) - 2)
                Trns_Form.Closest_Percentage_3 = Percentages(UBound(Percentages) - 2)
                If Hit_Counter > 3 Then
                    Trns_Form.Closest_Seg_4 = Results(UBound(Results) - 3)
                    Trns_Form.Closest_Percentage_4 = Percentages(UBound(Percentages) - 3)
                End If
            End If
        End If
        Real_Counter = Seg_counter
        If Trns_Form.Closest_Percentage_2 > 0 Then
            Trns_Form.Closest_1.Checked = True
            Trns_Form.Closest_1.Visible = True
            Trns_Form.Closest_2.Visible = True
            If Trns_Form.Closest_Percentage_3 > 0 Then
                Trns_Form.Closest_3.Visible = True
                If Trns_Form.Closest_Percentage_4 > 0 Then
                    Trns_Form.Closest_4.Visible = True
                End If
            End If
        End If
        If Last_Seg_Display > 0 Then
            Seg_counter = Last_Seg_Display
        Else
            Seg_counter = Real_Counter
        End If
        ' Loads the display a second time, after the alternatives are set, so the form ends on the
        ' best segment or, with no hit, on the segment where the walk stopped.
        Load_and_Display_TU()
        Old_Arb = Trim(Arb_Seg.Text)
        If TM_Direction = "Original_Direction" Then
            Trns_Form.Target_Box.Text = Trim(Eng)
        Else
            Trns_Form.Target_Box.Text = Trim(Arb)
        End If
    End Sub
End Class
