' Finds the translation-memory segment that best matches the sentence being translated and offers
' up to four close matches. It also handles the menu and navigation clicks, exiting, and swapping
' the direction of the TM or glossary. Search_Binary halves the segment range by comparing
' case-insensitive prefixes of Active_TM_Eng entries with Src_Sentence through Compare_First_15.
' It then widens the hit to every neighbour with the same prefix, scores each one with Sen_Compare
' and sorts the scores. OLD3_Search_Linear instead scores every segment from last to first. Both
' move the shared Seg_counter cursor, reload with Load_and_Display_TU, and write the ranked
' results into Trns_Form's Closest_Seg and Closest_Percentage fields and its radio buttons.
Partial Public Class Trjm_Form
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Walks every segment from last to first, scoring each one with Sen_Compare against
    ''' Src_Sentence. Each nonzero score is kept with its segment number in two parallel arrays,
    ''' which are then sorted so the best hit can be loaded. It finishes by copying the target side
    ''' of the unit it lands on into Trns_Form.Target_Box.
    ''' </summary>
    Public Sub OLD3_Search_Linear()

        'This approach searches the whole TM and gives the user the closest matches top by top
        Dim Search_Counter As Integer = 0
        ' Index 0, and the slot above the newest hit, stay 0. After sorting, these zeros fall to
        ' the bottom and the real hits fill the top Hit_Counter positions.
        Dim Closest_Array(1) As Integer
        Dim Closest_Value_Array(1) As Long

        Search_Result = 0
        Dim Hit_Counter As Integer = 0
        Dim Good_Choice_Straight_Hit As Integer

        ReDim Closest_Array(1)
        ReDim Closest_Value_Array(1)

        ' The cursor is held here and put back after the Trns_Form fields are reset.
        Good_Choice_Straight_Hit = Seg_counter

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

        Seg_counter = Good_Choice_Straight_Hit

        ' The walk starts at the end and leaves the loop only after segment 1 has been scored.
        Go_To_Last_Seg()

        'Start Search from the end of the TM

        While Seg_counter > 0
            Search_Result = Sen_Compare(Eng, Src_Sentence)
            If Search_Result > 0 Then
                Hit_Counter += 1

                ReDim Preserve Closest_Array(Hit_Counter + 1)
                ReDim Preserve Closest_Value_Array(Hit_Counter + 1)

                Closest_Array(Hit_Counter) = Seg_counter
                Closest_Value_Array(Hit_Counter) = Search_Result
            Else
            End If

            If Seg_counter > 1 Then
                Previous_Segment()
            Else
                Exit While
            End If
        End While


        ' Sorting the two matched arrays

        Array.Sort(Closest_Value_Array, Closest_Array)
        ' Array.Sort orders Closest_Array by the scores, ascending, so the highest score sits at
        ' UBound. If no segment scored, every slot is 0 and Search_Result stays 0, so nothing is
        ' loaded here.
        Search_Result = Closest_Value_Array(UBound(Closest_Value_Array))
        If Search_Result > 0 Then
            Seg_counter = Closest_Array(UBound(Closest_Array))
            Load_and_Display_TU()
        End If
        Trns_Form.Reflect_Result_In_Color(Search_Result)

        ' Ranks are read downward from UBound. With a single hit nothing is copied, so
        ' Closest_Percentage_2 stays 0 and the choice buttons below stay hidden.
        If Hit_Counter > 1 Then
            Trns_Form.Closest_Seg_1 = Closest_Array(UBound(Closest_Array))
            Trns_Form.Closest_Percentage_1 = Closest_Value_Array(UBound(Closest_Value_Array))
            Trns_Form.Closest_Seg_2 = Closest_Array(UBound(Closest_Array) - 1)
            Trns_Form.Closest_Percentage_2 = Closest_Value_Array(UBound(Closest_Value_Array) - 1)
            If Hit_Counter > 2 Then
                Trns_Form.Closest_Seg_3 = Closest_Array(UBound(Closest_Array) - 2)
                Trns_Form.Closest_Percentage_3 = Closest_Value_Array(UBound(Closest_Value_Array) - 2)
                If Hit_Counter > 3 Then
                    Trns_Form.Closest_Seg_4 = Closest_Array(UBound(Closest_Array) - 3)
                    Trns_Form.Closest_Percentage_4 = Closest_Value_Array(UBound(Closest_Value_Array) - 3)
                End If
            End If
        End If

        ' When there was a hit, this is the best hit; otherwise it is the segment where the walk
        ' stopped.
        Good_Choice_Straight_Hit = Seg_counter

        ' The choice buttons appear only when a second nonzero match exists, and Closest_1 is then
        ' pre-selected.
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

        If Search_Counter > 0 Then
            Seg_counter = Search_Counter
        Else
            Seg_counter = Good_Choice_Straight_Hit
        End If

        Load_and_Display_TU()

        Old_Arb = Trim(Arb_Seg.Text)

        ' Any TM_Direction other than "Original_Direction" copies the Arb side.
        If TM_Direction = "Original_Direction" Then
            Trns_Form.Target_Box.Text = Trim(Eng)
        Else
            Trns_Form.Target_Box.Text = Trim(Arb)
        End If
    End Sub
    ''' <summary>
    ''' Returns the prefix of the segment two after the cursor. It falls back to one after when
    ''' fewer than three segments follow, and to the cursor itself at the last segment. Example:
    ''' with Last_Seg_No 10 and Seg_counter 8, 10 - 8 = 2 is not over 2, so segment 9 is used.
    ''' </summary>
    Private Function First_15_of_Seg_After_Next_Eng()

        'This function will provide the source segment that will follow the next target segment for length of 15

        Dim Source_Seg As Integer

        If Seg_counter < Last_Seg_No Then
            If Last_Seg_No - Seg_counter > 2 Then
                Source_Seg = Seg_counter + 2
            Else
                If Last_Seg_No > 1 Then
                    Source_Seg = Seg_counter + 1
                Else
                    Source_Seg = Seg_counter
                End If

            End If
        Else
            Source_Seg = Seg_counter
        End If

        ' A segment shorter than the prefix lowers the shared Length_of_Comparison_Substring. The
        ' lower value stays for every later prefix built by these helpers, and it keeps Substring
        ' within the string.
        If Len(Active_TM_Eng(Source_Seg)) < Length_of_Comparison_Substring Then Length_of_Comparison_Substring = Len(Active_TM_Eng(Source_Seg))
        Return (Active_TM_Eng(Source_Seg).Substring(0, Length_of_Comparison_Substring))
    End Function
    ''' <summary>
    ''' Mirrors the function above toward the start: it uses two segments before the cursor, one
    ''' before at segment 2, and the cursor itself at segment 1.
    ''' </summary>
    Private Function First_15_of_Seg_Before_Prev_Eng()

        'This makes sure that there is no confusion if this segment is not the previos is exactly the same as the last one Take care of traling blanks.

        Dim Source_Seg As Integer

        If Seg_counter > 2 Then
            Source_Seg = Seg_counter - 2
        Else
            If Seg_counter > 1 Then
                Source_Seg = Seg_counter - 1
            Else
                Source_Seg = Seg_counter
            End If
        End If
        If Len(Active_TM_Eng(Source_Seg)) < Length_of_Comparison_Substring Then Length_of_Comparison_Substring = Len(Active_TM_Eng(Source_Seg))

        Return (Active_TM_Eng(Source_Seg).Substring(0, Length_of_Comparison_Substring))


    End Function
    ''' <summary>
    ''' The padding keeps Substring from running short. At segment 1 it returns blanks of the
    ''' comparison length instead, which match only a source prefix made of blanks.
    ''' </summary>
    Private Function First_15_of_Prev_Eng()
        If Seg_counter > 1 Then
            Return (pad_to_length(Active_TM_Eng(Seg_counter - 1)).Substring(0, Length_of_Comparison_Substring))
        Else
            Return (Replicate(" ", Length_of_Comparison_Substring))
        End If

    End Function
    ''' <summary>
    ''' Same as the previous-segment prefix, but at the last segment blanks are returned.
    ''' </summary>
    Private Function First_15_of_Next_Eng()
        If Seg_counter < Last_Seg_No Then
            Return (pad_to_length(Active_TM_Eng(Seg_counter + 1)).Substring(0, Length_of_Comparison_Substring))
        Else
            Return (Replicate(" ", Length_of_Comparison_Substring))
        End If

    End Function
    ''' <summary>
    ''' The loaded segment and the sentence to translate are padded first, so even short strings
    ''' yield Length_of_Comparison_Substring characters.
    ''' </summary>
    Private Function First_15_of_Eng()
        Return (pad_to_length(Eng).Substring(0, Length_of_Comparison_Substring))
    End Function
    Private Function First_15_of_Src()
        Return (pad_to_length(Src_Sentence).Substring(0, Length_of_Comparison_Substring))
    End Function
    ''' <summary>
    ''' Short strings end up one longer than Length_of_Comparison_Substring. With length 15, "abc"
    ''' gets 13 spaces and becomes 16 characters; strings already that long come back unchanged.
    ''' </summary>
    Function pad_to_length(ByVal m_String As String) As String

        If Len(m_String) < Length_of_Comparison_Substring Then
            m_String = m_String & Replicate(" ", Length_of_Comparison_Substring - Len(m_String) + 1)
        End If
        pad_to_length = m_String
    End Function
    ''' <summary>
    ''' Shorter strings are padded to m_length + 1. Strings of m_length or more are cut to exactly
    ''' m_length ending in "...", so "abcdefghij" with m_length 10 becomes "abcdefg...". The cut
    ''' branch needs m_length of at least 3.
    ''' </summary>
    Function pad_or_cut_to_specified_length(ByVal m_String As String, ByVal m_length As Integer) As String

        If Len(m_String) < m_length Then
            m_String = m_String & Replicate(" ", m_length - Len(m_String) + 1)
        Else
            m_String = m_String.Substring(0, m_length - 3) & "..."
        End If
        pad_or_cut_to_specified_length = m_String
    End Function

    ''' <summary>
    ''' Because the count starts at 1, a count of zero or less still returns one copy; for example,
    ''' Replicate(" ", 0) gives one space.
    ''' </summary>
    Function Replicate(ByVal m_Str As String, ByVal Number_of_times As Integer) As String
        Dim k As Integer = 1
        Replicate = m_Str
        While k < Number_of_times
            Replicate = Replicate & m_Str
            k += 1
        End While
    End Function
    ''' <summary>
    ''' Sets Compare_First_of_15_Result for the binary search. A case-insensitive prefix match on
    ''' the current, next or previous segment gives "Yes". Otherwise, the order of the current
    ''' segment relative to the source decides which half of the range is kept.
    ''' </summary>
    Private Sub Compare_First_15(ByVal Beginning_of_Matching_Range, ByVal End_of_Matching_Range)

        'This function will compare the first 15 characters in the current target segment 'Eng' with the first characters in the current 'Src_Sentence'

        ' Right side to the source to translate. If both are the same then exit function with a "Yes" result

        If String.Compare(First_15_of_Eng, First_15_of_Src, True) <> 0 And String.Compare(First_15_of_Next_Eng, First_15_of_Src, True) <> 0 And String.Compare(First_15_of_Prev_Eng, First_15_of_Src, True) <> 0 Then
            ' A positive result means the current segment sorts after the source, so the source
            ' lies in the lower part of the range.
            If String.Compare(First_15_of_Eng, First_15_of_Src, True) > 0 Then
                Compare_First_of_15_Result = "No - Source is smaller"

            Else
                Compare_First_of_15_Result = "No - Source is greater"
            End If
        Else
            ' On a neighbour match the cursor moves onto that neighbour before loading, so the
            ' caller finds the hit at Seg_counter. The next segment is checked before the previous
            ' one.
            If String.Compare(First_15_of_Eng, First_15_of_Src, True) <> 0 Then

                If String.Compare(First_15_of_Next_Eng, First_15_of_Src, True) = 0 Then Seg_counter += 1
                If String.Compare(First_15_of_Prev_Eng, First_15_of_Src, True) = 0 Then Seg_counter = Seg_counter - 1
            End If

            Compare_First_of_15_Result = "Yes"
            Load_and_Display_TU()

        End If
    End Sub
    ''' <summary>
    ''' Runs a binary search over segment prefixes, which assumes Active_TM_Eng is ordered by them.
    ''' It then scores the full sentence of every adjacent segment whose prefix equals the source's.
    ''' The best score is loaded and shown, and up to three runners-up fill the Closest options.
    ''' </summary>
    Public Sub Search_Binary()

        Dim Best_Seg As Integer
        Dim Closest_Array(1) As Integer
        Dim Closest_Value_Array(1) As Long
        Dim Temp_Middle_ofRange As Double = Last_Seg_No

        Dim Good_Choice_Straight_Hit, Beginning_of_Matching_Range, End_of_Matching_Range As Integer

        Beginning_of_Matching_Range = 1
        Best_Seg = 0
        Good_Choice_Straight_Hit = Seg_counter
        End_of_Matching_Range = Last_Seg_No
        ReDim Closest_Array(1)
        ReDim Closest_Value_Array(1)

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

        Compare_First_of_15_Result = "No - Source is smaller"
        Search_Result = 0

        ' Find out if there is a match for the whole sentence in the target segment

        Temp_Middle_ofRange = Last_Seg_No / 2
        ' Math.Round uses banker's rounding, so with Last_Seg_No 5 the start of 2.5 rounds to 2.
        Seg_counter = Math.Round(Temp_Middle_ofRange)
        Load_and_Display_TU()

        Compare_First_15(Beginning_of_Matching_Range, End_of_Matching_Range)

        ' Each pass moves one end of the range to the cursor. Example with 100 segments: the
        ' cursor starts at 50. "Source is greater" sets Beginning to 50 and the cursor to 75.
        ' "Source is smaller" then sets End to 75 and the cursor to 62.5, which rounds to 62. The
        ' loop stops on a match or once the ends are adjacent.
        While Compare_First_of_15_Result <> "Yes" And End_of_Matching_Range - Beginning_of_Matching_Range > 1


            If Compare_First_of_15_Result = "No - Source is greater" Then

                Beginning_of_Matching_Range = Seg_counter
            Else
                End_of_Matching_Range = Seg_counter
            End If

            Temp_Middle_ofRange = Beginning_of_Matching_Range + (End_of_Matching_Range - Beginning_of_Matching_Range) / 2
            Seg_counter = Math.Round(Temp_Middle_ofRange, 0)
            Load_and_Display_TU()

            Compare_First_15(Beginning_of_Matching_Range, End_of_Matching_Range)

        End While

        ' With no prefix match the colour shows 0 and the Closest fields stay cleared.
        If Compare_First_of_15_Result <> "Yes" Then
            Trns_Form.Reflect_Result_In_Color(0)
            Exit Sub


        Else
            'Get to the end (in terms of segment sequence) of matching range
Go_to_end_of_range:
            Dim Hit_Counter As Object

            ' From the hit, the cursor walks back and then forward while neighbours share the
            ' prefix, so the range covers every adjacent segment with that prefix. The cursor is
            ' reset to the hit between the two walks.
            Good_Choice_Straight_Hit = Seg_counter
            While String.Compare(First_15_of_Prev_Eng, First_15_of_Src, True) = 0 And Seg_counter > 1
                Seg_counter = Seg_counter - 1
                Load_and_Display_TU()
            End While
            Beginning_of_Matching_Range = Seg_counter

            Seg_counter = Good_Choice_Straight_Hit

            While String.Compare(First_15_of_Next_Eng, First_15_of_Src, True) = 0 And Seg_counter < Last_Seg_No
                Seg_counter = Seg_counter + 1
                Load_and_Display_TU()
            End While
            End_of_Matching_Range = Seg_counter


            Seg_counter = Good_Choice_Straight_Hit

            '' Adding the chance to change the initial hit with all hits that are equal in the first 15 characters to the source
Successful_Hit:
            ' Each segment in the range is scored and stored at indexes 1 to Hit_Counter. Index 0
            ' stays 0 and sorts to the bottom, and Hit_Counter ends as the number of entries
            ' stored.
            Hit_Counter = 1
            Seg_counter = Beginning_of_Matching_Range
            Load_and_Display_TU()

            While Seg_counter < End_of_Matching_Range + 1
                'Search for exact match within range (Any segment in the range fully equal to the source)
                Search_Result = Sen_Compare(Eng, Src_Sentence)
                ReDim Preserve Closest_Array(Hit_Counter)
                ReDim Preserve Closest_Value_Array(Hit_Counter)

                Closest_Array(Hit_Counter) = Seg_counter
                Closest_Value_Array(Hit_Counter) = Search_Result

                If Seg_counter = End_of_Matching_Range Then Exit While

                Next_Seg_Click()

                Hit_Counter += 1

            End While

            ' The ascending sort puts the best score at UBound. Array.Sort is unstable, so among
            ' equal scores the order of segments is not fixed.
            Array.Sort(Closest_Value_Array, Closest_Array)
            Search_Result = Closest_Value_Array(UBound(Closest_Value_Array))
            Seg_counter = Closest_Array(UBound(Closest_Array))
            Load_and_Display_TU()
            Best_Seg = Seg_counter
            Trns_Form.Closest_Seg_1 = Closest_Array(UBound(Closest_Array))
            Trns_Form.Closest_Percentage_1 = Closest_Value_Array(UBound(Closest_Value_Array))

            If Hit_Counter > 1 Then
                Trns_Form.Closest_Seg_2 = Closest_Array(UBound(Closest_Array) - 1)
                Trns_Form.Closest_Percentage_2 = Closest_Value_Array(UBound(Closest_Value_Array) - 1)
                If Hit_Counter > 2 Then
                    Trns_Form.Closest_Seg_3 = Closest_Array(UBound(Closest_Array) - 2)
                    Trns_Form.Closest_Percentage_3 = Closest_Value_Array(UBound(Closest_Value_Array) - 2)
                    If Hit_Counter > 3 Then
                        Trns_Form.Closest_Seg_4 = Closest_Array(UBound(Closest_Array) - 3)
                        Trns_Form.Closest_Percentage_4 = Closest_Value_Array(UBound(Closest_Value_Array) - 3)
                    End If
                End If
            End If

            ' All choice controls are hidden first and shown again only when a second nonzero
            ' score exists.
            Trns_Form.Radio_Buttons_Table.Visible = False
            Trns_Form.Or_PictureBox.Visible = False
            Trns_Form.Closest_1.Visible = False
            Trns_Form.Closest_2.Visible = False
            Trns_Form.Closest_3.Visible = False
            Trns_Form.Closest_4.Visible = False


            If Trns_Form.Closest_Percentage_2 > 0 Then
                Trns_Form.Radio_Buttons_Table.Visible = True
                Trns_Form.Or_PictureBox.Visible = True
                Trns_Form.Closest_1.Visible = True
                Trns_Form.Closest_2.Visible = True

                If Trns_Form.Closest_Percentage_3 > 0 Then
                    Trns_Form.Closest_3.Visible = True
                    If Trns_Form.Closest_Percentage_4 > 0 Then
                        Trns_Form.Closest_4.Visible = True
                    End If
                End If
            End If

            Trns_Form.Closest_1.Checked = True
            Seg_counter = Best_Seg
            Load_and_Display_TU()
            ' Old_Arb is taken after the final Load_and_Display_TU, so it reflects the best unit.
            Old_Arb = Trim(Arb_Seg.Text)

            If TM_Direction = "Original_Direction" Then
                Trns_Form.Target_Box.Text = Trim(Eng)
            Else
                Trns_Form.Target_Box.Text = Trim(Arb)
            End If
            Trns_Form.Reflect_Result_In_Color(Trns_Form.Closest_Percentage_1)

        End If
    End Sub
    ''' <summary>
    ''' Returns a score from 0 to 100 for how well Compared fits Compared_To. Each word found in the
    ''' other sentence earns its share, then each word of Compared_To missing from Compared costs
    ''' its share. Example: "the red car" against "the red bus stops" earns 33 twice, about 66;
    ''' losing 25 each for "bus" and "stops" leaves 16, which is under 20 and gives 0.
    ''' </summary>
    Private Function Sen_Compare(ByVal Compared_To As String, ByVal Compared As String) As Integer
        Dim Match_Per_Value As Long = 0
        Dim Compared_Word As String
        Dim Match_Threshold As Integer = 20

        ' When given two strings this function will return in percentage the general match of 'Compared' with the source 'Compared_To'. It will handle dups as well.
        ' For 'True' comparison we will assume general guideline for translations; Overlaps and dups lower the quality of translation since additional time need to be spent


        'Highly Optimized function - will detect subsets and overlaps
        Compared_To_Array = Compared_To.Split(" ")
        Compared_Array = Compared.Split(" ")

        ' A word is worth 100 divided by the word count of its own sentence.
        Compared_To_Array_wrd_weight = 100 / Compared_To_Array.GetLength(0)
        Compared_Array_wrd_weight = 100 / Compared_Array.GetLength(0)

        ' Matching looks for the word anywhere inside the whole other sentence, so "car" is found
        ' in "cart".
        For Each Compared_Word In Compared_Array
            If InStr(Compared_To, Compared_Word) > 0 Then Match_Per_Value += Compared_Array_wrd_weight
        Next

        ' Only a total over 20 goes on to the penalty pass; exactly 20 already becomes 0.
        If Match_Per_Value > Match_Threshold Then

            For Each Compared_Word In Compared_To_Array
                If InStr(Compared, Trim(Compared_Word)) = 0 Then Match_Per_Value = Match_Per_Value - Compared_To_Array_wrd_weight
            Next
        Else
            Match_Per_Value = 0
        End If

        ' Give a general benefit of doubt for longer sentences - It could get here only if results were sufficient to assume detection


        If Match_Per_Value > 98.9 Then
            Match_Per_Value = 100
        ElseIf Match_Per_Value < Match_Threshold Then
            Match_Per_Value = 0
        End If

        ' After the clamps, the result is 0, something from 20 to 98, or 100, because 99 is above
        ' 98.9.
        Sen_Compare = Match_Per_Value

    End Function
    ''' <summary>
    ''' Does only the first pass of Sen_Compare: the share of Compared's words found in Compared_To,
    ''' with no penalty, threshold or clamping. For example, "a b" against "a c" gives 50.
    ''' </summary>
    Private Function Fast_Sen_Compare(ByVal Compared_To As String, ByVal Compared As String) As Integer
        Dim Match_Per_Value As Long = 0
        Dim Compared_Word As String
        'Fast compare - Only words form the first that is in the second


        Compared_Array = Compared.Split(" ")
        Compared_Array_wrd_weight = 100 / Compared_Array.GetLength(0)

        For Each Compared_Word In Compared_Array
            If InStr(Compared_To, Compared_Word) > 0 Then Match_Per_Value += Compared_Array_wrd_weight
        Next
        'Expermental
        Fast_Sen_Compare = Match_Per_Value
    End Function
    ''' <summary>
    ''' Copies the entries that are not blank into a new array, growing it one slot at a time; a
    ''' message box is shown on each call.
    ''' </summary>
    Function Remove_Blanks_from_Array(ByVal m_array() As String)
        'This function gets an array and returns with it with no empty units
        Dim AdvancePosition As Integer
        Dim m_Temp(1) As String
        MsgBox("Removing blanks")

        AdvancePosition = 0
        For i = 0 To m_array.Length - 1
            ' Entries are kept when they sort after a single space, so empty strings and " " are
            ' dropped.
            If m_array(i) > " " Then
                m_Temp(AdvancePosition) = m_array(i)
                AdvancePosition += 1
                ' The array grows one slot ahead of the last entry; the spare slot is cut off below.
                ReDim Preserve m_Temp(AdvancePosition)
            End If
        Next
        ' This cuts off the spare slot. When nothing was kept, the upper bound becomes -1, which
        ' gives a zero-length array.
        ReDim Preserve m_Temp(AdvancePosition - 1)

        Return (m_Temp)

    End Function
    Private Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click
        Open_TM()
    End Sub

    ''' <summary>
    ''' Pending screen edits are checked before the TM is closed, and the settings are written
    ''' afterwards.
    ''' </summary>
    Private Sub CloseSourceTMToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CloseSourceTMToolStripMenuItem1.Click
        Check_For_Screen_Changes()
        Close_TM()
        Write_INI_File()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click

        ' Exit skips the preparation when no TM name is set and the cursor is 0.
        If Active_TM > "" Or Seg_counter > 0 Then
            Prepare_for_exiting()
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes settings and checks screen edits before any save decision, then always closes the TM.
    ''' </summary>
    Public Sub Prepare_for_exiting()
        Write_INI_File()
        Check_For_Screen_Changes()
        ' The prompt appears only when Active_TM is empty and TM_Has_Been_Changed is set. OK
        ' discards the changes with Reset_TM, and Cancel saves them.
        If Active_TM = "" And TM_Has_Been_Changed = True Then
            If MsgBox("There are changes to the TM that will be lost if you chose to exit without savig. Press 'OK' to exit without saving or 'Cancel' to save the TM changes.", vbOKCancel, "TM has been changed!") = vbOK Then
                Reset_TM()
                Un_say()
            Else
                Save_TM()
            End If
        End If
        Close_TM()
    End Sub
    ''' <summary>
    ''' Yes saves and then closes, No closes without saving; both close every file opened with
    ''' FileOpen and then close the form. With no changes only the files are closed, and the form
    ''' stays open.
    ''' </summary>
    Public Sub OLD_Prepare_for_exiting()
        Dim Exit_with_Changes As MsgBoxResult

        Write_INI_File()
        Check_For_Screen_Changes()

        If TM_Has_Been_Changed = True Then
            Exit_with_Changes = MsgBox("Additions/changes have been made to the TM.  Click 'Yes' to save them and exit or 'No' to exit without saving changes made to the TM.", vbYesNo, "TM has changed!")
            Select Case Exit_with_Changes
                Case MsgBoxResult.Yes
                    Save_TM()
                    FileClose()
                    Me.Close()
                Case MsgBoxResult.No
                    FileClose()
                    Me.Close()
            End Select
        Else
            FileClose()

        End If


    End Sub
    Private Sub TranslateToolStripMenuItem_Click_1(sender As Object, e As EventArgs)
        Switch_Translation_Form()
    End Sub

    ''' <summary>
    ''' Each navigation button runs Check_For_Screen_Changes before moving, so edits to the shown
    ''' unit are handled before Seg_counter changes.
    ''' </summary>
    Private Sub First_Seg_Click(sender As Object, e As EventArgs) Handles First_Seg.Click
        Check_For_Screen_Changes()
        Go_To_First_Seg()
    End Sub
    Private Sub Last_Seg_Click(sender As Object, e As EventArgs) Handles Last_Seg.Click
        Check_For_Screen_Changes()
        Go_To_Last_Seg()
    End Sub
    Private Sub Previos_Seg_Click(sender As Object, e As EventArgs) Handles Previos_Seg.Click
        Check_For_Screen_Changes()
        Previous_Segment()
    End Sub
    Private Sub Next_Seg_Click(sender As Object, e As EventArgs) Handles Next_Seg.Click
        Check_For_Screen_Changes()
        ' This calls the parameterless Next_Seg_Click overload, which does the move.
        Next_Seg_Click()
    End Sub
    Private Sub Save_Btn_Click(sender As Object, e As EventArgs)
        ' With no TM name set, only a message is shown.
        If Active_TM = "" Then
            MsgBox("Open a Translation Memroy 'TM' first.")
        Else
            Check_For_Screen_Changes()
        End If

    End Sub
    Private Sub Chng_Dir_Btn_Click(sender As Object, e As EventArgs) Handles Chng_Dir_Btn.Click
        Change_TM_Direction()
    End Sub
    ''' <summary>
    ''' Toggles TM_Direction, relabels the two boxes and swaps the TM arrays, warning first that
    ''' searches depend on the direction.
    ''' </summary>
    Public Sub Change_TM_Direction()
        say("Changing TM Direction ..")

        If Active_TM = "" Then
            MsgBox("No TM open!")
            Un_say()
            Exit Sub
        End If

        MsgBox("Please note that a wrong TM direction affects the search capabilities.  It is not recommended to change the TM direction except if the source and target languages of the translation at hand are reversed.")

        ' Any value other than "Reversed_Direction", including an empty one, becomes
        ' "Reversed_Direction".
        ' The labels follow, so each still names the side of the TM its box shows.
        If TM_Direction = "Reversed_Direction" Then
            TM_Direction = "Original_Direction"
            Left_Seg_Box_Label.Text = "Source"
            Right_Seg_Box_Label.Text = "Target"

        Else

            TM_Direction = "Reversed_Direction"
            Left_Seg_Box_Label.Text = "Target"
            Right_Seg_Box_Label.Text = "Source"
        End If

        Swap_TM_arrays()
        Un_say()

    End Sub

    ''' <summary>
    ''' Exchanges the two sides through a temporary copy, so each array takes on the other's length.
    ''' Sort_Arrays runs before the reload, and the TM is marked changed so that exiting offers to
    ''' save.
    ''' </summary>
    Private Sub Swap_TM_arrays()


        Dim Temp_TM_Arr(Active_TM_Eng.Length - 1) As String

        Active_TM_Eng.CopyTo(Temp_TM_Arr, 0)
        ReDim Active_TM_Eng(Active_TM_Arb.Length - 1)
        Active_TM_Arb.CopyTo(Active_TM_Eng, 0)

        ReDim Active_TM_Arb(Temp_TM_Arr.Length - 1)
        Temp_TM_Arr.CopyTo(Active_TM_Arb, 0)
        Sort_Arrays()


        Load_and_Display_TU()

        TM_Has_Been_Changed = True

    End Sub
    ''' <summary>
    ''' Applies the same toggle to the glossary, without the warning or relabelling. The display box
    ''' is cleared before the open check, so it ends up empty even when no glossary is open.
    ''' </summary>
    Public Sub Change_Glossary_Direction()
        Open_Glossary_Form.Glossary_Display_Box.Text = ""

        say("Changing Glossary Direction ..")

        If Active_Glossary = "" Then
            MsgBox("No Glossary open!")
            Un_say()
            Exit Sub
        End If


        If Glossary_Direction = "Reversed_Direction" Then
            Glossary_Direction = "Original_Direction"


        Else

            Glossary_Direction = "Reversed_Direction"
        End If
        Swap_Glossary_Arrays()
        Un_say()


    End Sub

End Class
