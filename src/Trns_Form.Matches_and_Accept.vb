Partial Public Class Trns_Form
    Inherits System.Windows.Forms.Form

#Region "Methods that are used by both Trjm_Form and Trns_Form"

    ''' <summary>
    ''' The freeze flag is held True only while the message box is open and is then restored to the
    ''' caller's value. This keeps nested calls from clearing a freeze set elsewhere.
    ''' </summary>
    Public Sub Say_Message(ByVal m_Message As String)
        Dim Old_Setting As Boolean

        Old_Setting = Freeze_Current_Sentences_on_Deactivation_and_Activation
        Freeze_Current_Sentences_on_Deactivation_and_Activation = True
        MsgBox(m_Message, MsgBoxStyle.OkOnly, "Wait a minute ..")
        Freeze_Current_Sentences_on_Deactivation_and_Activation = Old_Setting
    End Sub

    Public Function Is_Current_Sentence_New() As Boolean
        ' This function returns false and warns the translator if the sentence pointed 
        ' at by the mouse pointer is missing one of the three HandyTranslator markers
        Dim m_Range As Word.Range
        Dim m_Marker As String = ""
        Dim m_Marker_Location As String = ""

        m_Range = Trjm_Form.App.Selection.Range
        m_Range.TextRetrievalMode.IncludeHiddenText = True
        ' InStr returns 0 when a marker is absent, so the bitwise Or of the positions is non-zero
        ' exactly when at least one marker occurs.
        If InStr(m_Range.Text, "{{") Or _
           InStr(m_Range.Text, "||") Or _
           InStr(m_Range.Text, "}}") Then
            ' At least one marker exists
            If InStr(m_Range.Text, "{{") = 0 Or _
               InStr(m_Range.Text, "||") = 0 Or _
               InStr(m_Range.Text, "}}") = 0 Then
                ' Only one missing marker is reported, checked in the order "||", "{{", "}}".
                If InStr(m_Range.Text, "||") = 0 Then
                    m_Marker = "||" : m_Marker_Location = "between source and target sentences."
                ElseIf InStr(m_Range.Text, "{{") = 0 Then
                    m_Marker = "{{" : m_Marker_Location = "before the source sentence."
                ElseIf InStr(m_Range.Text, "}}") = 0 Then
                    m_Marker = "}}" : m_Marker_Location = "after the target sentence."
                End If
                Say_Message("The current source/target pair ==> " & m_Range.Text & " <== is missing one of " & _
                            "HandyTranslator's markers." & Environment.NewLine & Environment.NewLine & _
                            "HandyTranslator's markers are:  '{{' before the source sentence, '||' between the source and target sentences and '}}' after the target sentence." & Environment.NewLine & Environment.NewLine & _
                            "The missing marker is: " & m_Marker & " .  Please insert it " & m_Marker_Location)
                Return False
            Else
                ' All three markers are present, so the pair is already translated. False is
                ' returned without a message.
                Return False
            End If
        Else
            ' Text without any marker counts as a new sentence.
            Return True
        End If
    End Function

    ''' <summary>
    ''' True when the text holds no letter (numbers, punctuation and marks only), so there is
    ''' nothing in it to translate.
    ''' </summary>
    Public Function Is_Untranslatable(ByVal m_Text As String) As Boolean
        Dim m_Counter As Integer
        For m_Counter = 0 To Len(m_Text) - 1
            If Char.IsLetter(m_Text, m_Counter) Then Return False
        Next
        Return True
    End Function

    Public Function Is_Next_Sentence_New() As Boolean
        ' This function finds out whether the sentence following is a new one that requires translation
        Dim m_Range As Word.Range

        ' First, handle the case when the next sentence is a blank line
        Do While Trjm_Form.App.Selection.Information(Word.WdInformation.wdAtEndOfRowMarker)
            Trjm_Form.App.Selection.Move()
        Loop

        ' Extend the range over the first seven characters of the next sentence
        m_Range = Trjm_Form.App.Selection.Range
        m_Range.TextRetrievalMode.IncludeHiddenText = True
        If Trjm_Form.App.Selection.Information(Word.WdInformation.wdWithInTable) Then
            ' If we are already dealing with the last Right sentence, return True
            If Trjm_Form.App.Selection.Tables(1).Cell(Me.Current_Row("Forward"), Me.Current_Column("Forward")).Range.End - m_Range.End < 7 Then
                Return True
            Else
                m_Range.MoveEnd(Count:=7)
            End If
        Else
            m_Range.MoveEnd(Count:=7)
        End If

        ' Discover if the next sentence is a new one by checking if it contains a '{{' or a '}}'
        m_Range.TextRetrievalMode.IncludeHiddenText = True
        ' Only "{{" and "}}" are searched in the next 7 characters. Finding either means the next
        ' text is an already marked pair.
        If InStr(m_Range.Text, "{{") Or _
           InStr(m_Range.Text, "}}") Then
            ' No, the next sentence is an already marked pair
            Return False
        Else
            Return True
        End If

    End Function

    Public Function UNUSED_Is_Previous_Sentence_New() As Boolean

        ' This function finds out whether the sentence before is a new one that requires translation

        ' check if we are going before the top row of the table
        Dim m_Range As Word.Range

        ' Any error in this function closes the form and returns False.
        On Error GoTo Error_Before_Top
        ' Set range to first eight characters of the previous sentence
        m_Range = Trjm_Form.App.Selection.Range
        m_Range.TextRetrievalMode.IncludeHiddenText = True
        If Trjm_Form.App.Selection.Information(Word.WdInformation.wdWithInTable) Then
            ' If we are already dealing with the first Right sentence, return True
            If m_Range.Start - Trjm_Form.App.Selection.Tables(1).Cell(Me.Current_Row("Backward"), Me.Current_Column("Backward")).Range.Start < 8 Then
                Return True
            Else
                m_Range.MoveStart(Count:=-8)
            End If
        Else
            m_Range.MoveStart(Count:=-8)
        End If

        ' Discover if the previous sentence is a new one by checking if it contains a '}}' or a '||'
        If InStr(m_Range.Text, "}}") Or _
           InStr(m_Range.Text, "||") Then
            ' No, the previous sentence is not a new one that requires translation
            Return False
        Else
            Return True
        End If

Error_Before_Top:
        Me.Close()
        Exit Function

    End Function

    Private Sub Perform_Search_and_Allow_Editing()

        ' The user asked to translate a new sentence
        Progress_Bar.Visible = True
        ' Remove any possible tailing spaces in the search text
        Source_Box.Text = Trjm_Form.Src_Sentence.Trim
        ' Old_Source_Box is reset to a single space. It only receives the memory's source text
        ' when a match is found.
        Old_Source_Box.Text = " "
        Me.Refresh()

        ' Launch the search
        Select Case Trjm_Form.Search_Type
            Case "Linear"
                Trjm_Form.Search_Linear()
            Case "Binary"
                Trjm_Form.Search_Binary()
            Case Else
        End Select

        Progress_Bar.Visible = False

        If Trjm_Form.Search_Result = 0 Then
            ' We found no match, start a new translation
            Source_Box.Text += " "
            Target_Box.Text = " "
            Copy_Untranslatables_From_Source()
        Else
            ' We found a match, present it to the user
            Target_Box.Text = Trjm_Form.Arb
            Trjm_Form.Old_Arb = "  "
            ' The matched memory source is kept beside the document's source so the two can be
            ' compared.
            Old_Source_Box.Text = Trjm_Form.Eng                   ' So that the tranlated button will know whether to activate
        End If

    End Sub

    Private Sub Copy_Untranslatables_From_Source()
        ' This function copies all numbers and web addresses to the
        ' translation box to save time for the translator
        New_Source_Counter = 0                                      ' Global variable

        ' New_Source_Counter is shared with the two reader functions, and they advance it. After a
        ' number or address is copied, the += 1 below also skips the character that ended it.
        Do While New_Source_Counter < Len(Source_Box.Text) - 1
            If Source_Box.Text.Substring(New_Source_Counter, 1) Like "*[0-9]*" Then
                ' Current character is a number
                Target_Box.Text += "  " + Read_Number_From_Source()
            ElseIf Len(Source_Box.Text) - New_Source_Counter > 8 Then
                ' Current character is not a number, check if the next 4 characters could start a web address
                If Source_Box.Text.Substring(New_Source_Counter, 4).ToUpper = "HTTP" Or _
                   Source_Box.Text.Substring(New_Source_Counter, 4).ToUpper = "WWW." Then
                    ' Copy all characters up to the next space
                    Target_Box.Text += "  " + Read_Continuous_String_From_Source()
                End If
            End If
            New_Source_Counter += 1
        Loop

    End Sub

    Private Function Read_Continuous_String_From_Source() As String
        ' the functions reads and returns all charaters from 'New_Source_Counter' till the first space
        ' and increases 'New_Source_Counter accordingly'
        Dim m_String As String = ""

        ' The loop stops at a space or at the last index, and the last index is never copied. With
        ' the padding space added before the search, that last index is the pad itself.
        Do Until Source_Box.Text.Substring(New_Source_Counter, 1) = " " Or _
                 New_Source_Counter >= Len(Source_Box.Text) - 1
            m_String += Source_Box.Text.Substring(New_Source_Counter, 1)
            New_Source_Counter += 1
        Loop
        Return m_String
    End Function

    Private Function Read_Number_From_Source() As String
        ' this function starts at 'New_Source_Counter', reads the number, adjusts 'New_Source_Counter'
        ' and returns the the number as a string
        Dim m_Number As String = ""

        m_Number += Source_Box.Text.Substring(New_Source_Counter, 1)
        New_Source_Counter += 1

        ' Digits may be joined by ".", "/" or ",". For "Total 1,250.75 units " this returns
        ' "1,250.75", and the target box gets "  1,250.75" appended.
        Do While Source_Box.Text.Substring(New_Source_Counter, 1) Like "*[0-9]*" Or _
                 Source_Box.Text.Substring(New_Source_Counter, 1) = "." Or _
                 Source_Box.Text.Substring(New_Source_Counter, 1) = "/" Or _
                 Source_Box.Text.Substring(New_Source_Counter, 1) = "," And _
                 New_Source_Counter < Len(Source_Box.Text) - 1

            Do While Source_Box.Text.Substring(New_Source_Counter, 1) Like "*[0-9]*" And _
                     New_Source_Counter < Len(Source_Box.Text) - 1
                m_Number += Source_Box.Text.Substring(New_Source_Counter, 1)
                New_Source_Counter += 1
            Loop

            If Source_Box.Text.Substring(New_Source_Counter, 1) = "." Or _
               Source_Box.Text.Substring(New_Source_Counter, 1) = "/" Or _
               Source_Box.Text.Substring(New_Source_Counter, 1) = "," Then
                m_Number += Source_Box.Text.Substring(New_Source_Counter, 1)
                New_Source_Counter += 1
                Do While Source_Box.Text.Substring(New_Source_Counter, 1) Like "*[0-9]*" And _
                         New_Source_Counter < Len(Source_Box.Text) - 1
                    m_Number += Source_Box.Text.Substring(New_Source_Counter, 1)
                    New_Source_Counter += 1
                Loop
            End If

        Loop

        Return m_Number
    End Function

    Private Sub Clear_Text_Boxes()

        ' This function clears and empties the text boxes on the Translation Form
        Target_Box.Text = " "
        Source_Box.Text = " "
        Old_Source_Box.Text = " "
        Or_PictureBox.Visible = False
        Radio_Buttons_Table.Visible = False

    End Sub

    Public Sub Parse_Selected_Translated_Sentence()
        ' This function copies the already translated sentence into the text boxes of the translaton form
        ' and gives formats to control the behavior of the translation form as if the translation is already
        ' in the translation memory

        Dim m_Letter As String
        Dim m_Counter As Integer
        Dim m_Selection As Word.Range
        Dim m_String As String
        Dim m_Delimiters As String


        Trjm_Form.Src_Sentence = ""
        Trjm_Form.Trgt_Sentence = ""
        Source_Box.Text = Trjm_Form.Src_Sentence
        Target_Box.Text = Trjm_Form.Trgt_Sentence

        ' Read selected text and dump it into the two text boxes
        m_Selection = Trjm_Form.App.Selection.Range
        m_Selection.TextRetrievalMode.IncludeHiddenText = True

        ' Copy source sentence
        m_String = m_Selection.Text
        m_Delimiters = vbTab + vbLf + vbCr + " "
        Do While InStr(m_Delimiters, m_String.Substring(0, 1), CompareMethod.Text) 'Check first letter of string
            m_String = m_String.Substring(1, Len(m_String) - 1)
        Loop

        ' Extract the source tranlatable
        m_Counter = 3
        m_Letter = Mid(m_String, m_Counter, 1)
        Do Until m_Letter = "|" Or m_Counter >= Len(m_String) + 1
            Trjm_Form.Src_Sentence += m_Letter
            m_Counter += 1
            m_Letter = Mid(m_String, m_Counter, 1)
        Loop

        ' Initialise old text to source text

        Trjm_Form.Old_Eng = Trjm_Form.Src_Sentence.Trim

        ' Skips every "|" of the "||" marker so the target starts at its first real character.
        Do Until m_Letter <> "|" Or m_Counter >= Len(m_String) + 1
            m_Counter += 1
            m_Letter = Mid(m_String, m_Counter, 1)
        Loop

        ' Extract target sentence
        Do Until m_Letter = "}" Or m_Counter >= Len(m_String) + 1
            Trjm_Form.Trgt_Sentence += m_Letter
            m_Counter += 1
            m_Letter = Mid(m_String, m_Counter, 1)
        Loop

        ' Write sentences to textt boxes and reflect them in color
        Source_Box.Text = Trjm_Form.Src_Sentence
        Target_Box.Text = Trjm_Form.Trgt_Sentence
        ' A memory search is not run for an already translated pair. The result is forced to 0,
        ' which shows "0%" in black on white.
        Old_Source_Box.Text = "= = ="
        Trjm_Form.Search_Result = 0
        Reflect_Result_In_Color(Trjm_Form.Search_Result)

    End Sub

    Public Sub Select_Translated_Sentence()
        Dim m_Selection As Word.Range
        Dim m_String As String

        m_Selection = Trjm_Form.App.Selection.Range
        m_Selection.TextRetrievalMode.IncludeHiddenText = True
        m_String = m_Selection.Text
        ' The end is extended one character at a time until "}}" is inside the selection. MoveEnd
        ' returns 0 at the end of the document, which ends the loop with a message.
        Do Until InStr(m_String, "}}")
            If m_Selection.MoveEnd() = 0 Then
                Say_Message("Error reading text")
                Exit Do
            End If
            m_String = m_Selection.Text
        Loop
        m_Selection.Select()

        m_Selection.MoveEnd()
        ' The start is then walked back one character at a time until "{{" is included, so the
        ' highlighted range covers the whole marked pair.
        Do Until InStr(m_String, "{{")
            If m_Selection.MoveStart(Count:=-1) = 0 Then
                Say_Message("Error reading text")
                Exit Do
            End If
            m_String = m_Selection.Text
        Loop

        m_Selection.HighlightColorIndex = Word.WdColorIndex.wdYellow
        m_Selection.Select()

    End Sub

    Public Sub Reflect_Result_In_Color(ByVal m_Result As Long)

        ' This function takes the search result and displays the proper color and remarks
        ' Different colors and remarks would apply to different scores
        ' Remove the color in the translated sentence

        Target_Box.ForeColor = Color.Black
        ' And the color inthe result button ..
        Result_Btn.Text = Str(m_Result).Trim + "%"
        ' then the color in the result button ..
        Select Case m_Result
            Case 96 To 100
                Result_Btn.BackColor = Color.Olive
                Target_Box.BackColor = Color.Olive
                Result_Btn.ForeColor = Color.Yellow
                Target_Box.ForeColor = Color.Yellow
            Case 90 To 95
                Result_Btn.BackColor = Color.LightGreen
                Target_Box.BackColor = Color.LightGreen
                Result_Btn.ForeColor = Color.Blue
                Target_Box.ForeColor = Color.Blue
            Case 60 To 89
                Result_Btn.BackColor = Color.YellowGreen
                Target_Box.BackColor = Color.YellowGreen
                Result_Btn.ForeColor = Color.Blue
                Target_Box.ForeColor = Color.Blue
            Case 0 To 59
                Result_Btn.BackColor = Color.White
                Target_Box.BackColor = Color.White
                Result_Btn.ForeColor = Color.Black
                Target_Box.ForeColor = Color.Black
            Case Else
                Result_Btn.BackColor = Color.White
                Target_Box.BackColor = Color.White
                Result_Btn.ForeColor = Color.Black
                Target_Box.ForeColor = Color.Black
        End Select

    End Sub

    Private Sub Accept_Btn_Click(sender As Object, e As EventArgs) Handles Accept_Btn.Click
        Accept_Translation(Force_Updating_of_TM:=False)
    End Sub

    Private Sub Accept_and_Update_Btn_Click(sender As Object, e As EventArgs) Handles Accept_and_Update_Btn.Click
        Accept_Translation(Force_Updating_of_TM:=True)
    End Sub

    Private Sub Accept_Translation(ByVal Force_Updating_of_TM As Boolean)
        ' Prepare for changes brought about by the translator into the Translation Form:
        ' 1. If the user has translated the current sentence, reflect this change into the database and the 
        '    source document:
        '    A. If the current sentence is a new one, add the translation as a new db record
        '    B. Else,
        '       I. If the current sentence has been changed by the translator, update db record
        '       II. Else, leave db record as is.
        '    C. Update (or insert) translation into the source document
        '    D. Clear out the source and target sentences from text boxes


        'If the translaton form was opened by the end-button (non-translation mode) ..
        If Source_Box.Text = " " And Target_Box.Text = " " Then
            Close_Trns_Form_Normally()
            Exit Sub
        End If

        If Source_Box.Text > " " And Target_Box.Text = " " Then
            Say_Message("Please enter some translation or click the 'End' Button")
            Exit Sub
        End If

        'If the current sentence is new, add the translation as a new db record
        If Trjm_Form.Src_Sentence <> Trjm_Form.Eng Then
            Trjm_Form.Add_New_Segment_From_Translation()
        ElseIf Trjm_Form.Old_Arb = Target_Box.Text.Trim Then
            ' If the translation is unchanged, add it to the db only when asked to
            If Force_Updating_of_TM Then
                Trjm_Form.Add_New_Segment_From_Translation()
            Else
                Skip_Sentence()
            End If
        Else
            Trjm_Form.Update_Segments_From_Translation()
        End If

        ' Set the translation into the Word selection
        If Is_Next_Sentence_New() Then
            Insert_Translation()
        Else
            ' The underline is removed from the current selection before deciding whether to
            ' insert or skip.
            Trjm_Form.App.Selection.Font.Underline = Word.WdUnderline.wdUnderlineNone
            If Trjm_Form.Old_Arb <> Target_Box.Text.Trim Then
                Insert_Translation()
            Else
                ' Mark the current sentence as skipped
                Skip_Sentence()
            End If
        End If

        Result_Btn.Text = ""
        Result_Btn.BackColor = Color.White
        Source_Box.Text = ""
        Target_Box.Text = ""
        Target_Box.BackColor = Color.White
        Old_Source_Box.Text = ""
        ' The boxes are reset to truly empty strings, not single spaces, before the next sentence
        ' is loaded.
        Translate_Next_Sentence()

    End Sub

    Private Function Current_Row(ByVal Direction_of_Last_Move As String) As Integer
        Dim m_Range As Word.Range
        m_Range = Trjm_Form.App.Selection.Range
        On Error GoTo Cover_Error
        ' This fails when the selection start is not inside a table cell. The handler then walks
        ' the selection until it is within a table and reads the row from there.
        Return m_Range.Cells.Item(1).Range.Information(Word.WdInformation.wdStartOfRangeRowNumber)
Cover_Error:
        If Direction_of_Last_Move = "Forward" Then
            ' Forward: step one unit on and extend the end. While still outside a table, step back
            ' and extend the start.
            Trjm_Form.App.Selection.Collapse()
            ' Move to the next Cell
            Trjm_Form.App.Selection.Move()
            Trjm_Form.App.Selection.MoveEnd()
            Do While Not Trjm_Form.App.Selection.Range.Information(Word.WdInformation.wdWithInTable)
                Trjm_Form.App.Selection.Move(Count:=-1)
                Trjm_Form.App.Selection.MoveStart(Count:=-1)
            Loop
        Else
            ' Backward: step back and extend the start. While outside a table, step forward and
            ' extend the end.
            Trjm_Form.App.Selection.Collapse()
            Trjm_Form.App.Selection.Move(Count:=-1)
            Trjm_Form.App.Selection.MoveStart(Count:=-1)
            Do While Not Trjm_Form.App.Selection.Range.Information(Word.WdInformation.wdWithInTable)
                Trjm_Form.App.Selection.Move()
                Trjm_Form.App.Selection.MoveEnd()
            Loop
        End If

        m_Range = Trjm_Form.App.Selection.Range
        Return m_Range.Cells.Item(1).Range.Information(Word.WdInformation.wdStartOfRangeRowNumber)

    End Function

    Private Function Max_Rows() As Integer
        Dim m_Range As Word.Range
        m_Range = Trjm_Form.App.Selection.Range
        ' Tables.Item(1) requires the selection to be inside a table.
        Return m_Range.Tables.Item(1).Range.Information(Word.WdInformation.wdMaximumNumberOfRows)
    End Function

    Private Function Current_Column(ByVal Direction_of_Last_Move As String) As Integer
        Dim m_Range As Word.Range
        m_Range = Trjm_Form.App.Selection.Range
        On Error GoTo Cover_Error
        Return m_Range.Cells.Item(1).Range.Information(Word.WdInformation.wdStartOfRangeColumnNumber)
Cover_Error:
        If Direction_of_Last_Move = "Forward" Then
            ' Move to the next Cell
            Trjm_Form.App.Selection.Move()
            Trjm_Form.App.Selection.MoveEnd()
            Do While Not Trjm_Form.App.Selection.Range.Information(Word.WdInformation.wdWithInTable)
                Trjm_Form.App.Selection.Move(Count:=-1)
                Trjm_Form.App.Selection.MoveStart(Count:=-1)
            Loop
        Else
            Trjm_Form.App.Selection.Move(Count:=-1)
            Trjm_Form.App.Selection.MoveStart(Count:=-1)
            Do While Not Trjm_Form.App.Selection.Range.Information(Word.WdInformation.wdWithInTable)
                Trjm_Form.App.Selection.Move()
                Trjm_Form.App.Selection.MoveEnd()
            Loop
        End If

        ' Unlike Current_Row, this reports -1 when the walk still ends outside a table.
        If Trjm_Form.App.Selection.Range.Information(Word.WdInformation.wdWithInTable) Then
            Return Trjm_Form.App.Selection.Range.Cells.Item(1).Range.Information(Word.WdInformation.wdStartOfRangeColumnNumber)
        Else
            ' No column so far ..
            Return -1
        End If

    End Function

    Private Function Max_Columns() As Integer
        Dim m_Range As Word.Range
        m_Range = Trjm_Form.App.Selection.Range
        Return m_Range.Tables.Item(1).Range.Information(Word.WdInformation.wdMaximumNumberOfColumns)
    End Function

#End Region

End Class
