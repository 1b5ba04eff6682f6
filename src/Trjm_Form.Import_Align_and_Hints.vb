' Imports translation units into the in-memory TM, which is held in the parallel arrays
' Active_TM_Eng and Active_TM_Arb, and wires up several main-screen buttons.
' Open_TM_To_Be_Imported opens a TMX file as file number 2. Each call to Read_Next_TMX_TU then
' reads one unit from that file, appends its cleaned source and target, and reports "Good",
' "Incomplete TU" or "End of file". Align_Translations reads two Word documents sentence by
' sentence and writes them side by side as a two-column table in a new document.
' Import_Aligned_Translations reads such a table back, appends each row whose two cells are both
' filled, and then sorts the arrays. The remaining handlers set text alignment, open the machine
' translation dialogs, and move one shared label, Btn_Description, so that it serves as a hover
' hint for each button.
Imports System.IO
Imports System.Security
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.ServiceModel.Channels
Imports System.ServiceModel
Imports System.ServiceModel.Dispatcher
Imports Microsoft.Office.Interop


Partial Public Class Trjm_Form
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads from file number 2, so Open_TM_To_Be_Imported must run first. A unit's source and
    ''' target are the first two lines that begin "&lt;SEG L=" (in any case) after the unit's
    ''' opening line. Rcrd_Buffer collects every raw line read during this call, joined with no
    ''' separators. The result is "Good" when a pair was appended, "Incomplete TU" when the next
    ''' unit starts before a target appears, and "End of file" when input runs out.
    ''' </summary>
    Public Function Read_Next_TMX_TU() As String

        ' Static, so that when an incomplete unit ends on the next unit's "<TU>" line, the next
        ' call starts that unit from the line already read.
        Static m_Line As String = ""
        Dim m_Source_Line As String = ""
        Dim m_Target_Line As String = ""
        ' Reset on every call, so the buffer holds only the lines read for this unit.
        Rcrd_Buffer = ""


        ' The whole line must equal "<TU>" or "<TRU>" after upper-casing, so an opening tag with
        ' attributes or surrounding spaces is not matched and its line is skipped like any other.
        Do While m_Line.ToUpper <> "<TU>" And m_Line.ToUpper <> "<TRU>" '' The second condition is for truncated TU's
            If EOF(2) Then
                Read_Next_TMX_TU = "End of file"
                Exit Function
            End If
            m_Line = LineInput(2)
            Rcrd_Buffer = Rcrd_Buffer & m_Line
        Loop



        ' Only the first seven characters are compared, so the rest of the line can hold anything.
        ' Lines read before the first match are only added to Rcrd_Buffer.
        Do While Mid(m_Line, 1, 7).ToUpper <> "<SEG L="
            If EOF(2) Then
                Read_Next_TMX_TU = "End of file"
                Exit Function
            End If
            m_Line = LineInput(2)
            Rcrd_Buffer = Rcrd_Buffer & m_Line
        Loop

        m_Source_Line = m_Line
        ' m_Line still holds the source line, which starts with "<SEG L=". Without this reset the
        ' next loop would end at once and the source would become its own target.
        m_Line = ""

        Do While Mid(m_Line, 1, 7).ToUpper <> "<SEG L="

            ' When input ends after a source but before any target, the source is written alone to
            ' file 3 and nothing is added to the arrays.
            If EOF(2) Then
                Read_Next_TMX_TU = "End of file"
                ' File number 3 must be open for output. The source line is written with an empty
                ' target because m_Target_Line is still "".
                WriteLine(3, m_Source_Line & vbTab & m_Target_Line)
                Exit Function
            End If

            ' The next unit began before a target was seen. The source goes to file 3 with an
            ' empty target and is not added. On "<TU>", m_Line keeps that line, so the next call
            ' starts its unit there.
            If m_Line.ToUpper = "<TU>" Or m_Line.ToUpper = "</TRU>" Then
                Read_Next_TMX_TU = "Incomplete TU"

                WriteLine(3, m_Source_Line & vbTab & m_Target_Line)
                Exit Function
            End If

            m_Line = LineInput(2)
            Rcrd_Buffer = Rcrd_Buffer & m_Line
        Loop

        m_Target_Line = m_Line
        ' Mid is 1-based, so everything from the 14th character on is kept. For example, a
        ' 20-character line yields its last 7 characters.
        Eng = Mid(m_Source_Line, 14)
        Arb = Mid(m_Target_Line, 14)


        '' remove parts between curly brackts and delete them. This could be either MS formatting codes or RTL markers
        Eng = Remove_Parts_Between_Curly_Brackets(Eng)
        Arb = Remove_Parts_Between_Curly_Brackets(Arb)

        ' Seg_counter is the append position. For example, at 10 it becomes 11, both arrays are
        ' resized to 0..11 keeping their contents, and the new pair goes in slot 11. Last_Seg_No
        ' follows it, so other code sees the new end.
        Seg_counter = Seg_counter + 1
        ReDim Preserve Active_TM_Eng(Seg_counter)
        ReDim Preserve Active_TM_Arb(Seg_counter)
        Active_TM_Eng(Seg_counter) = Trim(Eng)
        Active_TM_Arb(Seg_counter) = Trim(Arb)
        Last_Seg_No = Seg_counter
        TM_Has_Been_Changed = True
        Read_Next_TMX_TU = "Good"
        m_Line = ""

        '' In case of a truncated TU, skip to the next TU
        Do While m_Line.ToUpper = "<TU>" Or m_Line.ToUpper = "</TRU>" And Not EOF(2)
            m_Line = LineInput(2)
            Rcrd_Buffer = Rcrd_Buffer & m_Line
        Loop
    End Function




    ''' <summary>
    ''' Copies the string one character at a time, dropping each "{" and everything up to and
    ''' including the next "}". For example, "ab{x}c" gives "abc". Brackets do not nest: "a{b{c}d}e"
    ''' gives "ad}e". An unclosed "{" drops the rest of the string, and an empty input returns "". A
    ''' message box appears once for every "{" found.
    ''' </summary>
    Private Function Remove_Parts_Between_Curly_Brackets(m_string As String) As String
        Dim indx As Integer = 0
        Remove_Parts_Between_Curly_Brackets = ""
        Do While indx < Len(m_string)
            If m_string.Substring(indx, 1) = "{" Then
                MsgBox("Brackets encountered..")
                indx = indx + 1
                Do While indx < Len(m_string) AndAlso m_string.Substring(indx, 1) <> "}"

                    indx = indx + 1
                Loop
                ' Steps past the "}". When no "}" was found, indx is already past the end and the
                ' outer loop stops.
                indx = indx + 1
            Else
                Remove_Parts_Between_Curly_Brackets = Remove_Parts_Between_Curly_Brackets & m_string.Substring(indx, 1)
                indx = indx + 1
            End If
        Loop
    End Function

    ''' <summary>
    ''' Opens the file as file number 2, the number Read_Next_TMX_TU reads from. If opening fails, a
    ''' message is shown and TM_Being_Imported is cleared, so the import is dropped.
    ''' </summary>
    Public Sub Open_TM_To_Be_Imported(m_file As String)
        say("Openening a TM for importation .. please wait.")

        ' Covers FileOpen, so a missing or locked file jumps to the label instead of raising an
        ' error.
        On Error GoTo CannotOpenFile '' In case the file was not accessible ..
        FileOpen(2, m_file, OpenMode.Input)

        Un_say()
        Exit Sub
CannotOpenFile:
        MsgBox("Could not open this TM: (" & m_file & ").  Check that the file exists and that it is not locked by another user or process.")
        TM_Being_Imported = ""
        Un_say()
        Exit Sub
    End Sub

    Private Sub AlignPreviousTranslationsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlignPreviousTranslationsToolStripMenuItem.Click
        Call Align_Translations()
    End Sub

    Private Sub Align_Translations()
        '' to facilite alignment, cleaning, and import of the aligned translations in HT, I will run an extra manual alignment step for those who already have translations 
        '' in Word format (instead of tables). These do not have TM's, so they have no other alternatives; otherwise, they need to open entire documents all the time.
        '' Thus, the user will be asked to open a file for the source text and one for the target text. 
        '' Each of the two files will be opened and all its segments will be stored in two parallel arrays. The shorter array is then extended to the size of the longer one.  
        '' Now the user will be asked to open an empty file (could be the same one) where the aligned translation will be stored as a two-column table.  

        Dim SrcFile As String
        Dim Lw_src As Integer
        Dim Trg_file As String
        Dim Lw_trg As Integer
        Dim Doc_Range As Microsoft.Office.Interop.Word.Range
        Dim Aligned_File As String
        Dim NoTbl As Integer
        Dim indx As Integer
        Dim Src(1) As String
        Dim Osstr As String
        Dim Table_Rows As Integer
        Dim trg(1) As String

        m_Sentence = " "
        Call Close_Applications()

        MsgBox("You will now be prompted to open the two files including the source text and its translation." & vbCr &
               vbCr & "First, the file containing the source text.", , "The source text file ..")
        Call open_dialog("Open the file containing the source Text", False, Last_Document_Path, "*.doc*")
        SrcFile = OpenDialog.FileName

        If SrcFile = "" Then Exit Sub
        ' The name box shows the open TM. Active_TM names the file that Save TM writes, so it is
        ' not set to this document, which Save TM would overwrite.
        TM_Name.Text = Active_TM

        Open_MSWord(SrcFile)

        ' Word's Sentences collection is 1-based, and so are Src and trg; slot 0 is never filled.
        ' Each slot stores m_Sentence as seg_clean leaves it, empty sentences included, so row
        ' positions still match sentence positions.
        indx = 1
        Do While indx <= App.ActiveDocument.Sentences.Count
            Osstr = Trim(m_Sentence)
            m_Sentence = App.ActiveDocument.Sentences(indx).Text
            seg_clean()
            '' Keep all segments (even if they are empty).
            ReDim Preserve Src(indx)
            Src(indx) = m_Sentence
            indx = indx + 1
        Loop
        ' indx has moved one past the last sentence, so Lw_src is the sentence count plus one. For
        ' example, 3 sentences give 4.
        Lw_src = indx
        App.ActiveDocument.Close()

        MsgBox(".. now the file containing the translation ..", , "The translation file")
        Call open_dialog("Open the file containing the translation", True, Last_Document_Path, ".doc*")
        Trg_file = OpenDialog.FileName
        If Trg_file = "" Then Exit Sub
        Open_MSWord(Trg_file)

        indx = 1
        Do While indx <= App.ActiveDocument.Sentences.Count
            Osstr = Trim(m_Sentence)
            m_Sentence = App.ActiveDocument.Sentences(indx).Text
            seg_clean()
            '' Keep all segments (even if they are empty).
            ReDim Preserve trg(indx)
            trg(indx) = m_Sentence
            indx = indx + 1
        Loop
        Lw_trg = indx
        App.ActiveDocument.Close()

        ' The shorter array is padded with Nothing. Trim turns Nothing into "", so the extra rows
        ' get empty cells. Table_Rows is one more than the larger sentence count.
        If Lw_trg > Lw_src Then
            ReDim Preserve Src(Lw_trg)
            Table_Rows = Lw_trg
        Else
            ReDim Preserve trg(Lw_src)
            Table_Rows = Lw_src
        End If

        indx = 1

        MsgBox("Now you will be prompted to open or create the file where the aligned translation will be stored." & vbCr & vbCr &
               "If you wish to create a new file for this purpose, you must provide both a name and an extension, i.e, '.doc' or '.docx'", , "Opening / Creating a file for the aligned segments")
        Call open_dialog("Open/Create Alignment Target File (if new, provide fileName + extension)", False, Last_Document_Path, ".doc*")

        Aligned_File = OpenDialog.FileName

        ' The new blank document is saved under the chosen name, so the table is built in a fresh
        ' document rather than in whatever that file held.
        App.Documents.Add()
        App.ActiveDocument.SaveAs(Aligned_File)

        Doc_Range = App.ActiveDocument.Range

        ' NoTbl is the table count before the table is added, so NoTbl + 1 names the new table. In
        ' a new document that count is 0, which is why the fill loop can use Tables(1).
        NoTbl = App.ActiveDocument.Tables.Count
        App.ActiveDocument.Tables.Add(Doc_Range, Table_Rows, 2)
        App.ActiveDocument.Tables(NoTbl + 1).Borders.Enable = True

        indx = 1
        ' The loop runs while indx < Table_Rows. For example, with 3 source and 5 target
        ' sentences, Table_Rows is 6: rows 1 to 5 get text, source cells 4 and 5 are empty, and
        ' row 6 stays blank.
        Do While indx < Table_Rows
            App.ActiveDocument.Tables(1).Columns(1).Cells(indx).Range.Text = Trim(Src(indx))
            App.ActiveDocument.Tables(1).Columns(2).Cells(indx).Range.Text = Trim(trg(indx))
            indx = indx + 1
        Loop
        App.ActiveDocument.SaveAs(OpenDialog.FileName)


        ' Word is left open and visible with the aligned document, so the user can check and edit
        ' the table.
        App.Visible = True
        Call say("Ready")

        Exit Sub

    End Sub

    ''' <summary>
    ''' Only the first table is read. Each row with text in both cells is appended after
    ''' Last_Seg_No, and rows with either cell empty are skipped. The arrays are sorted at the end,
    ''' so the imported units do not stay at the end.
    ''' </summary>
    Private Sub Import_Aligned_Translations()
        '' Import translation segments that have been previouly translated and aligned as a table.
        '' Segments are arranged in a two-column table. The first column contains the English Text, the second 
        '' column contains the translation. 

        Dim Trg_file As String
        ' Kept to count the rows added and to tell whether any were added.
        Dim Seg_No_Before_Import As Integer = Last_Seg_No
        Dim indx As Integer
        Dim Osstr As String
        Dim Cell_1_Text As String, Cell_2_Text As String
        say("Importing Alignedg Translation")

        MsgBox("You will now be prompted to open the file including the aligned translation.", , "The aligned translation file ..")
        Call open_dialog("Open the file containing the aligned translation", True, Last_Document_Path, "*.doc*")
        Trg_file = OpenDialog.FileName
        If Trg_file = "" Then Exit Sub
        ' The name box shows the open TM. Active_TM names the file that Save TM writes, so it is
        ' not set to this document, which Save TM would overwrite.
        TM_Name.Text = Active_TM

        Open_MSWord(Trg_file)

        ' With no table, the document is closed and the TM is left unchanged.
        If App.ActiveDocument.Tables.Count = 0 Then
            MsgBox("Document does not contain any tables ..")
            App.ActiveDocument.Close()
            Exit Sub
        End If

        indx = 1
        Do While indx <= App.ActiveDocument.Tables(1).Rows.Count
            ' A cell's text ends with its end-of-cell mark, Chr(13) & Chr(7), which is no part of the TU.
            Cell_1_Text = Replace(App.ActiveDocument.Tables(1).Rows(indx).Cells(1).Range.Text, vbCr & Chr(7), "")
            Cell_2_Text = Replace(App.ActiveDocument.Tables(1).Rows(indx).Cells(2).Range.Text, vbCr & Chr(7), "")
            ' A string is > "" only when it is non-empty. For example, a row with a source but an
            ' empty translation adds nothing.
            If Cell_1_Text > "" And Cell_2_Text > "" Then
                Last_Seg_No = Last_Seg_No + 1
                ReDim Preserve Active_TM_Eng(Last_Seg_No)
                ReDim Preserve Active_TM_Arb(Last_Seg_No)
                Active_TM_Eng(Last_Seg_No) = Cell_1_Text
                Active_TM_Arb(Last_Seg_No) = Cell_2_Text
                Osstr = App.ActiveDocument.Tables(1).Rows(indx).Cells(1).Range.Text & " || " & App.ActiveDocument.Tables(1).Rows(indx).Cells(2).Range.Text
            End If
            indx = indx + 1
        Loop

        ' Nothing was added, so the document closes without setting TM_Has_Been_Changed.
        If Seg_No_Before_Import = Last_Seg_No Then
            MsgBox("No TU's could be imported from this file.")
            App.ActiveDocument.Close()
            Exit Sub
        End If

        ' For example, Last_Seg_No going from 100 to 112 reports 12 units. Str puts a leading
        ' space before positive numbers.
        MsgBox(Str(Last_Seg_No - Seg_No_Before_Import) & " TU's were successfully imported into the current TM.")

        ' Sorting runs before moving to the last unit and updating the count label, so both
        ' reflect the sorted arrays.
        Sort_Arrays()
        Go_To_Last_Seg()
        Last_Seg_Number.Text = Str(Last_Seg_No)
        TM_Has_Been_Changed = True
        App.ActiveDocument.Close()
        Call say("Ready")
        Exit Sub

    End Sub

    Private Sub FromAnAlignedDocumentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FromAnAlignedDocumentToolStripMenuItem.Click

        Call Import_Aligned_Translations()

    End Sub


    ''' <summary>
    ''' Each of the four alignment buttons sets TextAlign on one text box only.
    ''' </summary>
    Private Sub Arb_Seg_Text_Dir_Right_Btn_Click(sender As Object, e As EventArgs) Handles Arb_Seg_Text_Dir_Right_Btn.Click
        Arb_Seg.TextAlign = HorizontalAlignment.Right
    End Sub

    Private Sub Arb_Seg_Text_Dir_Left_Btn_Click(sender As Object, e As EventArgs) Handles Arb_Seg_Text_Dir_Left_Btn.Click
        Arb_Seg.TextAlign = HorizontalAlignment.Left
    End Sub

    Private Sub Eng_Seg_Text_Dir_Right_Btn_Click(sender As Object, e As EventArgs) Handles Eng_Seg_Text_Dir_Right_Btn.Click
        Eng_Seg.TextAlign = HorizontalAlignment.Right
    End Sub

    Private Sub Eng_Seg_Text_Dir_Left_Btn_Click(sender As Object, e As EventArgs) Handles Eng_Seg_Text_Dir_Left_Btn.Click
        Eng_Seg.TextAlign = HorizontalAlignment.Left
    End Sub

    ''' <summary>
    ''' Places the hint 20 pixels below the button, with its right edge lined up with the button's
    ''' right edge. For example, a button at Left 500 with Width 30 and a label 150 wide gives Left
    ''' 380. Width is read after Text is set.
    ''' </summary>
    Private Sub Arb_Seg_Text_Dir_Right_Btn_MouseHover(sender As Object, e As EventArgs) Handles Arb_Seg_Text_Dir_Right_Btn.MouseHover
        Btn_Description.Visible = True
        Btn_Description.Text = "Right align this text box"
        Btn_Description.Top = Arb_Seg_Text_Dir_Right_Btn.Top + 20
        Btn_Description.Left = Arb_Seg_Text_Dir_Right_Btn.Left + Arb_Seg_Text_Dir_Right_Btn.Width - Btn_Description.Width
        Btn_Description.BringToFront()
    End Sub

    ''' <summary>
    ''' Every MouseLeave handler clears, hides and sends back the shared label, so the next hover
    ''' always starts from a hidden, empty label.
    ''' </summary>
    Private Sub Arb_Seg_Text_Dir_Right_Btn_MouseLeave(sender As Object, e As EventArgs) Handles Arb_Seg_Text_Dir_Right_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    Private Sub Arb_Seg_Text_Dir_Left_Btn_MouseHover(sender As Object, e As EventArgs) Handles Arb_Seg_Text_Dir_Left_Btn.MouseHover
        Btn_Description.Visible = True
        Btn_Description.Text = "Left align this text box"
        Btn_Description.Top = Arb_Seg_Text_Dir_Left_Btn.Top + 20
        Btn_Description.Left = Arb_Seg_Text_Dir_Left_Btn.Left + Arb_Seg_Text_Dir_Left_Btn.Width - Btn_Description.Width
        Btn_Description.BringToFront()
    End Sub

    Private Sub Arb_Seg_Text_Dir_Left_Btn_MouseLeave(sender As Object, e As EventArgs) Handles Arb_Seg_Text_Dir_Left_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' For the source-side buttons, the hint's left edge lines up with the button's left edge
    ''' instead.
    ''' </summary>
    Private Sub Eng_Seg_Text_Dir_Right_Btn_MouseHover(sender As Object, e As EventArgs) Handles Eng_Seg_Text_Dir_Right_Btn.MouseHover
        Btn_Description.Visible = True
        Btn_Description.Text = "Right align this text box"
        Btn_Description.Top = Eng_Seg_Text_Dir_Right_Btn.Top + 20
        Btn_Description.Left = Eng_Seg_Text_Dir_Right_Btn.Left
        Btn_Description.BringToFront()
    End Sub

    Private Sub Eng_Seg_Text_Dir_Right_Btn_MouseLeave(sender As Object, e As EventArgs) Handles Eng_Seg_Text_Dir_Right_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    Private Sub Eng_Seg_Text_Dir_Left_Btn_MouseHover(sender As Object, e As EventArgs) Handles Eng_Seg_Text_Dir_Left_Btn.MouseHover
        Btn_Description.Visible = True
        Btn_Description.Text = "Left align this text box"
        Btn_Description.Top = Eng_Seg_Text_Dir_Left_Btn.Top + 20
        Btn_Description.Left = Eng_Seg_Text_Dir_Left_Btn.Left
        Btn_Description.BringToFront()
    End Sub

    Private Sub Eng_Seg_Text_Dir_Left_Btn_MouseLeave(sender As Object, e As EventArgs) Handles Eng_Seg_Text_Dir_Left_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' Centers the hint under the button. For example, Left 100, Width 40 and a label 120 wide give
    ''' 100 + 20 - 60 = 60. The "/" yields a Double, which is rounded when assigned to the Integer
    ''' Left.
    ''' </summary>
    Private Sub Chng_Dir_Btn_MouseHover(sender As Object, e As EventArgs) Handles Chng_Dir_Btn.MouseHover
        Btn_Description.Visible = True
        Btn_Description.Text = "Reverse the TM direction (Swith target and source languages)"
        Btn_Description.Top = Chng_Dir_Btn.Top + 40
        Btn_Description.Left = Chng_Dir_Btn.Left + (Chng_Dir_Btn.Width / 2) - (Btn_Description.Width / 2)
        Btn_Description.BringToFront()
    End Sub

    Private Sub Chng_Dir_Btn_MouseLeave(sender As Object, e As EventArgs) Handles Chng_Dir_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    Private Sub Search_Btn_MouseHover(sender As Object, e As EventArgs) Handles Search_Btn.MouseHover
        Btn_Description.Visible = True
        Btn_Description.Text = "Search the TM for text (Type the text in the box then click this button)"
        Btn_Description.Top = Search_Btn.Top + 30
        Btn_Description.Left = Search_Btn.Left + (Search_Btn.Width / 2) - (Btn_Description.Width / 2)
        Btn_Description.BringToFront()
    End Sub

    Private Sub Search_Btn_MouseLeave(sender As Object, e As EventArgs) Handles Search_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' The hint starts at the button's left edge, 25 pixels below its top.
    ''' </summary>
    Private Sub First_Seg_MouseHover(sender As Object, e As EventArgs) Handles First_Seg.MouseHover
        Btn_Description.Visible = True
        Btn_Description.Text = "Go to the first translation unit in this TM"
        Btn_Description.Top = First_Seg.Top + 25
        Btn_Description.Left = First_Seg.Left
        Btn_Description.BringToFront()
    End Sub

    Private Sub First_Seg_MouseLeave(sender As Object, e As EventArgs) Handles First_Seg.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' The hint starts 10 pixels left of the button's right edge and extends to the right, 15
    ''' pixels below its top.
    ''' </summary>
    Private Sub Last_Seg_MouseHover_1(sender As Object, e As EventArgs) Handles Last_Seg.MouseHover
        Btn_Description.Visible = True
        Btn_Description.Text = "Go to the last translation unit in this TM"
        Btn_Description.Top = Last_Seg.Top + 15
        Btn_Description.Left = Last_Seg.Left + Last_Seg.Width - 10
        Btn_Description.BringToFront()
    End Sub

    Private Sub Last_Seg_MouseLeave_1(sender As Object, e As EventArgs) Handles Last_Seg.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    Private Sub Next_Seg_MouseHover(sender As Object, e As EventArgs) Handles Next_Seg.MouseHover
        Btn_Description.Visible = True
        Btn_Description.Text = "Go to the next translation unit"
        Btn_Description.Top = Next_Seg.Top + 25
        Btn_Description.Left = Next_Seg.Left
        Btn_Description.BringToFront()
    End Sub

    Private Sub Next_Seg_MouseLeave(sender As Object, e As EventArgs) Handles Next_Seg.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub


    Private Sub Reverse_Btn_MouseHover(sender As Object, e As EventArgs) Handles Reverse_Btn.MouseHover
        Btn_Description.Visible = True
        Btn_Description.Text = "Reverse the direction of this translation unit only (not the whole TM)"
        Btn_Description.Top = Reverse_Btn.Top + 25
        Btn_Description.Left = Reverse_Btn.Left
        Btn_Description.BringToFront()
    End Sub

    Private Sub Reverse_Btn_MouseLeave(sender As Object, e As EventArgs) Handles Reverse_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub


    Private Sub Previos_Seg_MouseHover(sender As Object, e As EventArgs) Handles Previos_Seg.MouseHover
        Btn_Description.Visible = True
        Btn_Description.Text = "Go to the previous translation unit"
        Btn_Description.Top = Previos_Seg.Top + 15
        Btn_Description.Left = Previos_Seg.Left + Previos_Seg.Width - 10
        Btn_Description.BringToFront()
    End Sub

    Private Sub Previos_Seg_MouseLeave(sender As Object, e As EventArgs) Handles Previos_Seg.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub


    Private Sub Delete_Btn_MouseHover(sender As Object, e As EventArgs) Handles Delete_Btn.MouseHover
        Btn_Description.Visible = True
        Btn_Description.Text = "Delete this translation unit"
        Btn_Description.Top = Delete_Btn.Top + 15
        Btn_Description.Left = Delete_Btn.Left + Delete_Btn.Width - 10
        Btn_Description.BringToFront()
    End Sub

    Private Sub Delete_Btn_MouseLeave(sender As Object, e As EventArgs) Handles Delete_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' A unit can only be added once a TM is open or has been created, which is shown by a
    ''' non-empty Active_TM.
    ''' </summary>
    Private Sub Add_New_TU_Btn_Click(sender As Object, e As EventArgs) Handles Add_New_TU_Btn.Click
        If Active_TM = "" Then
            MsgBox("Open or create a TM first")
            Exit Sub
        End If

        Call Add_New_TU_From_Main_Screen()

    End Sub

    Private Sub Add_New_TU_Btn_MouseHover(sender As Object, e As EventArgs) Handles Add_New_TU_Btn.MouseHover
        Btn_Description.Visible = True
        Btn_Description.Text = "Add the text in the text boxes to the TM as a new translation unit"
        Btn_Description.Top = Add_New_TU_Btn.Top + 15
        Btn_Description.Left = Add_New_TU_Btn.Left + Add_New_TU_Btn.Width - 10
        Btn_Description.BringToFront()

    End Sub

    Private Sub Add_New_TU_Btn_MouseLeave(sender As Object, e As EventArgs) Handles Add_New_TU_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' Text and position are set before the label is made visible, so it appears already in place,
    ''' 70 pixels below the button.
    ''' </summary>
    Private Sub Bing_Translator_Btn_MouseHover(sender As Object, e As EventArgs) Handles Bing_Translator_Btn.MouseHover
        Btn_Description.Text = "Translate with MicrosoftTranslator (Bing)"
        Btn_Description.Top = Bing_Translator_Btn.Top + 70
        Btn_Description.Left = Bing_Translator_Btn.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()

    End Sub

    Private Sub Bing_Translator_Btn_MouseLeave(sender As Object, e As EventArgs) Handles Bing_Translator_Btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub

    ''' <summary>
    ''' Shows the warning dialog unless it has been turned off, and continues only if
    ''' MT_Warning_Result is "OK" after it closes. The source box text goes to MT_Translation_Frm
    ''' through MT_Source_Text, and on success MT_Target_Text fills the target box.
    ''' </summary>
    Private Sub Bing_Translator_Btn_Click(sender As Object, e As EventArgs) Handles Bing_Translator_Btn.Click
        If Dont_Show_Machine_Translation_Warning_Form = False Then
            MT_Warning.TopLevel = True
            MT_Warning.TopMost = True
            MT_Warning.ShowDialog()
            Me.Activate()
        Else
            ' With the warning turned off, the result is set directly so the translation still
            ' runs.
            MT_Warning_Result = "OK"
        End If
        If MT_Warning_Result = "OK" Then

            MT_Source_Text = Eng_Seg.Text
            MT_Translation_Frm.TopLevel = True
            MT_Translation_Frm.TopMost = True
            MT_Translation_Frm.ShowDialog()
            ' The translation dialog reports failure through the same MT_Warning_Result variable
            ' that the warning step uses. On failure the target box is left unchanged and
            ' MT_Translation_Form_Message is shown.
            If MT_Warning_Result = "Failure" Then
                MsgBox(MT_Translation_Form_Message)
            Else
                Arb_Seg.Text = MT_Target_Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' The languages dialog is shown modally, so the main form waits until it is closed.
    ''' </summary>
    Private Sub Languages_btn_Click(sender As Object, e As EventArgs) Handles Languages_btn.Click
        Languages_Frm.TopLevel = True
        Languages_Frm.TopMost = True
        Languages_Frm.ShowDialog()
        '' Give focus back to the main form once the Language dilaog window is closed.
        Me.Activate()
    End Sub

    Private Sub Languages_btn_MouseHover(sender As Object, e As EventArgs) Handles Languages_btn.MouseHover
        Btn_Description.Text = "Change language selections for machine translation."
        Btn_Description.Top = Languages_btn.Top + 70
        Btn_Description.Left = Languages_btn.Left
        Btn_Description.Visible = True
        Btn_Description.BringToFront()

    End Sub

    Private Sub Languages_btn_MouseLeave(sender As Object, e As EventArgs) Handles Languages_btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        Btn_Description.SendToBack()
    End Sub


End Class
