Public Class Search_Form
    Dim TM_counter As Integer = 1
    Dim Glossary_Counter As Integer = 1

    Private Sub Search_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.Visible = True
        Me.Focus()
        More_TM_Results_Btn.Visible = False
        More_Glossary_Results_Btn.Visible = False
        Search_TextBox.Text = Trjm_Form.Text_To_Search_For
        ' Each showing is a new search: this form keeps its counters and glossary results between
        ' showings otherwise.
        TM_counter = 1
        Glossary_Counter = 1
        Glossary_Results_Box.Text = ""


        ' ====================================================================
        ' go to first segment
        ' ====================================================================
        Trjm_Form.Go_To_First_Seg()

        ' searching in glossary

        Search_in_Glossary()

        ' searching in TM

        Search_in_TM()

    End Sub

    Sub Search_in_TM()
        Results_Label.UseWaitCursor = True
        ' Each TM batch replaces the previous one rather than adding to it.
        Results_Label.Text = ""
        Dim Match_Count As Integer = 0
        ' TM_counter is kept between calls, so each '>>' click continues from the segment after
        ' the last one scanned. Scanning starts at index 1 and stops after Last_Seg_No, or once
        ' 200 matches are shown.
        While TM_counter <= Trjm_Form.Last_Seg_No And Match_Count < 200
            ' InStr returns 0 when there is no match, and Or treats any nonzero position as true.
            ' An empty or all-space search term matches every segment. Lines end in vbLf, which
            ' Mono's RichTextBox also takes as a line break.
            If InStr(Trjm_Form.Active_TM_Eng(TM_counter), Trim(Search_TextBox.Text)) Or InStr(Trjm_Form.Active_TM_Arb(TM_counter), Trim(Search_TextBox.Text)) Then
                Results_Label.Text = Results_Label.Text & vbLf & Trjm_Form.Active_TM_Eng(TM_counter) & vbLf & Trjm_Form.Active_TM_Arb(TM_counter) & _
                vbLf & "  = = = = = = = = = = " & vbLf

                Match_Count = Match_Count + 1
            End If

            TM_counter += 1
        End While
        Match_Count = 1

        Results_Label.UseWaitCursor = False

        'showing that there are more results in the TM box
        If TM_counter <= Trjm_Form.Last_Seg_No Then
            More_TM_Results_Btn.Visible = True
            Results_Label.Text = Results_Label.Text & vbLf & "  - - - - - - - -  " & vbLf & " More, Click the '>>' button." & _
            vbLf & "  - - - - - - - -  "
        Else
            ' A later batch with no matches also shows this message.
            If Results_Label.Text = "" Then
                Results_Label.Text = "No matches found .."
            End If
            
            More_TM_Results_Btn.Visible = False
        End If

    End Sub

    Private Sub More_TM_Results_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles More_TM_Results_Btn.Click
        Search_in_TM()
    End Sub

    Private Sub New_Search_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles New_Search_Btn.Click
        ' Resetting both counters makes the next scan start again from index 1, using the current
        ' text box contents.
        TM_counter = 1
        Glossary_Counter = 1
        Glossary_Results_Box.Text = ""
        Results_Label.Text = ""
        Search_in_Glossary()
        Search_in_TM()
    End Sub

    Sub Search_in_Glossary()
        ' Glossary_Counter is left unchanged when no glossary is open.
        If Trjm_Form.Active_Glossary = "" Then
            Glossary_Results_Box.Visible = False
            Glossary_Search_Counter.Text = "No glossary open"
            Exit Sub
        End If
        Dim Match_Count As Integer = 0
        Glossary_Results_Box.UseWaitCursor = True
        Glossary_Results_Box.Visible = True
        Glossary_Search_Counter.BringToFront()
        While Glossary_Counter < Trjm_Form.Active_Glossary_Eng.Length And Match_Count < 200
            If InStr(Trjm_Form.Active_Glossary_Eng(Glossary_Counter), Trim(Search_TextBox.Text)) Or InStr _
            (Trjm_Form.Active_Glossary_Arb(Glossary_Counter), Trim(Search_TextBox.Text)) Then

                ' Unlike the TM box, glossary results build up across '>>' clicks. Only New Search
                ' clears them.
                Glossary_Results_Box.Text = Glossary_Results_Box.Text & Trjm_Form.Active_Glossary_Eng(Glossary_Counter) & vbTab & _
                Trjm_Form.Active_Glossary_Arb(Glossary_Counter) & vbLf & vbLf
                Match_Count = Match_Count + 1

            End If

            Glossary_Counter += 1
        End While
        Match_Count = 1
        Glossary_Results_Box.BringToFront()
        Glossary_Results_Box.UseWaitCursor = False

        'showing that there are more results in the glossary
        If Glossary_Counter < Trjm_Form.Active_Glossary_Eng.Length Then
            More_Glossary_Results_Btn.Visible = True
            Glossary_Search_Counter.Text = "  - - - - - - - -  " & vbCr & " More, Click the '>>' button." & _
              vbCr & "  - - - - - - - -  "
        Else
            Glossary_Search_Counter.Text = ""
            If Glossary_Results_Box.Text = "" Then
                Glossary_Results_Box.Text = "No matches found .."
            End If
          
            More_Glossary_Results_Btn.Visible = False
        End If
    End Sub

    Private Sub More_Glossary_Results_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles More_Glossary_Results_Btn.Click
        Search_in_Glossary()
    End Sub

    Private Sub Corpus_Search_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Corpus_Search_Btn.Click

        MsgBox("This part is still under construction")
    End Sub

    Private Sub Internet_Search_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Internet_Search_Btn.Click
        MsgBox("This part is still under construction")
    End Sub


End Class
