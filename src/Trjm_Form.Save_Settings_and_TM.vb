' Saves the form's settings and translation memory (TM) to disk and manages the TM's lifecycle.
' Settings go to HandyTranslator.ini, resolved against the current directory, as one value per
' line. The TM is held in parallel arrays of source and target segments, filled from index 1.
' Save_TM writes these arrays as tab-separated lines, Close_TM can save them before Reset_TM
' clears them, and Optimize_TM keeps only the entries that score above a threshold against
' sentences of the active Word document. open_dialog sets up a shared OpenDialog, and
' Get_Last_Path and Save_TM then read its FileName, so those reads must follow a successful
' open_dialog call.
Imports Microsoft.Office.Interop 'Use this to access MS word VBA functionalities.
Imports System.Math 'Use this to use abs function
Imports System.ServiceModel 'to use EndpointAddress
Imports System.IO    'to use Files
Imports Microsoft.Office.Interop.Word.WdLanguageID 'to use wdFrenchCanadian
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.Permissions
Imports System.Runtime.Serialization.Formatters
Imports Microsoft.Office.Interop.Word
Imports System.Windows.Forms.DialogResult

Partial Public Class Trjm_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rewrites the whole settings file as 15 lines in a fixed order: two flags, the segmentation
    ''' string, three font name/size pairs, the TM and glossary directories, the last document path,
    ''' the search type, and the source and target languages. Each setting writes exactly one line,
    ''' using " ", "0" or "Desktop" when the value is empty, so every value keeps its position.
    ''' </summary>
    Public Sub Write_INI_File()

        ' Output truncates an existing file, and Append is used only when the file is absent,
        ' where it creates an empty one, so both branches start writing into an empty file.
        If FileIO.FileSystem.FileExists("HandyTranslator.ini") Then
            FileOpen(1, "HandyTranslator.ini", OpenMode.Output)
        Else
            MsgBox("No settings file found.  A new file ('HandyTranslator.ini') will be created.")
            FileOpen(1, "HandyTranslator.ini", OpenMode.Append)
        End If

        If Dont_Show_Info_Waiver_Form = True Then
            WriteLine(1, "True")
        Else
            WriteLine(1, "False")
        End If

        If Dont_Show_Machine_Translation_Warning_Form = True Then
            WriteLine(1, "True")
        Else
            WriteLine(1, "False")
        End If

        ' Spaces are stripped from the field itself, not just from the written copy, so the
        ' in-memory setting changes too.
        If Segmentation_String_in_INI > "" Then
            Segmentation_String_in_INI = Segmentation_String_in_INI.Replace(" ", "")
            WriteLine(1, Segmentation_String_in_INI)
        Else
            WriteLine(1, " ")
        End If

        If Source_Segment_Display_Font_Name > "" Then
            WriteLine(1, Source_Segment_Display_Font_Name)
        Else
            WriteLine(1, " ")
        End If

        ' Str puts a leading space before a non-negative number, so a size of 12 is written as "
        ' 12".
        If Source_Segment_Display_Font_Size > 0 Then
            WriteLine(1, Str(Source_Segment_Display_Font_Size))
        Else
            WriteLine(1, Str(0))
        End If

        If Target_Segment_Display_Font_Name > "" Then
            WriteLine(1, Target_Segment_Display_Font_Name)
        Else
            WriteLine(1, " ")
        End If

        If Target_Segment_Display_Font_Size > 0 Then
            WriteLine(1, Str(Target_Segment_Display_Font_Size))
        Else
            WriteLine(1, Str(0))
        End If

        If Old_Src_Box_Font_Name > "" Then
            WriteLine(1, Old_Src_Box_Font_Name)
        Else
            WriteLine(1, " ")
        End If

        If Old_Src_Box_Font_Size > 0 Then
            WriteLine(1, Str(Old_Src_Box_Font_Size))
        Else
            WriteLine(1, Str(0))
        End If

        If Last_TM_Directory_Name > "" Then
            WriteLine(1, Last_TM_Directory_Name)
        Else
            WriteLine(1, "Desktop")
        End If

        If Last_Glossary_Directory_Name > "" Then
            WriteLine(1, Last_Glossary_Directory_Name)
        Else
            WriteLine(1, "Desktop")
        End If

        If Last_Document_Path > "" Then
            WriteLine(1, Last_Document_Path)
        Else
            WriteLine(1, " ")
        End If

        ' These last three values are written unconditionally, with no placeholder.
        WriteLine(1, Search_Type)

        WriteLine(1, Source_Language)

        WriteLine(1, Target_Language)

        FileClose(1)

    End Sub

    ''' <summary>
    ''' Unlike Write_INI_File, skips any value that is empty or zero, so the number of lines and the
    ''' position of each value depend on which settings are set, and it covers only eight settings.
    ''' </summary>
    Public Sub OLD_Write_INI_File()

        If FileIO.FileSystem.FileExists("HandyTranslator.ini") Then
            FileOpen(1, "HandyTranslator.ini", OpenMode.Output)
        Else
            MsgBox("No settings file found.  A new file ('HandyTranslator.ini') will be created.")
            FileOpen(1, "HandyTranslator.ini", OpenMode.Append)
        End If

        If Source_Segment_Display_Font_Name > "" Then
            WriteLine(1, Source_Segment_Display_Font_Name)
        End If

        If Source_Segment_Display_Font_Size > 0 Then
            WriteLine(1, Source_Segment_Display_Font_Size)
        End If

        If Target_Segment_Display_Font_Name > "" Then
            WriteLine(1, Target_Segment_Display_Font_Name)
        End If

        If Target_Segment_Display_Font_Size > 0 Then
            WriteLine(1, Target_Segment_Display_Font_Size)
        End If

        If Old_Src_Box_Font_Name > "" Then
            WriteLine(1, Old_Src_Box_Font_Name)
        End If

        If Old_Src_Box_Font_Size > 0 Then
            WriteLine(1, Old_Src_Box_Font_Size)
        End If

        If Last_TM_Directory_Name > "" Then
            WriteLine(1, Last_TM_Directory_Name)
        End If

        If Last_Document_Path > "" Then
            WriteLine(1, Last_Document_Path)
        End If

        FileClose(1)

    End Sub

    ''' <summary>
    ''' Builds Optimized_TM_Eng and Optimized_TM_Arb from the TM pairs whose source segment scores
    ''' above the threshold against at least one sentence of the active document, then sets
    ''' TM_Has_Been_Optimized.
    ''' </summary>
    Public Sub Optimize_TM()
        Dim Doc_Sentences(2) As String
        Dim i As Integer = 0
        Dim j As Integer
        Dim Threshold = 49
        Dim Score As Integer = 0
        Dim BestScore As Integer
        Dim Optimized_Sentence_counter As Integer

        j = 1
        BestScore = 0
        Optimized_Sentence_counter = 1

        ' Copies sentence texts into indexes 1 to Count and leaves index 0 unused, matching the
        ' 1-based TM arrays.
        While i < App.ActiveDocument.Sentences.Count
            i = i + 1
            ReDim Preserve Doc_Sentences(i)
            Doc_Sentences(i) = App.ActiveDocument.Sentences(i).Text
        End While

        MsgBox("Doc_Sentences contains " & Doc_Sentences.Length & " sentences.")

        'Always redimension without preserve to wipe out leftover data 
        ReDim Optimized_TM_Eng(1)
        ReDim Optimized_TM_Arb(1)
        i = 1
        ' Index 0 of Active_TM_Eng is skipped, so i runs from 1 to Length-1.
        While Not i = Active_TM_Eng.Length
            BestScore = 0
            ' The scan of document sentences stops as soon as BestScore passes Threshold (49), so
            ' a close match ends the search early.
            While Not j = Doc_Sentences.Length And BestScore <= Threshold
                Score = Fast_Sen_Compare(Active_TM_Eng(i), Doc_Sentences(j))
                If Score > BestScore Then
                    BestScore = Score
                End If
                j = j + 1
            End While
            ' j is reset so that the next TM entry scans the document from its first sentence.
            j = 1
            ' Kept pairs are packed from index 1 in TM order; for example, best scores of 30, 60
            ' and 80 for entries 1 to 3 keep entries 2 and 3, which land at indexes 1 and 2.
            If BestScore > Threshold Then
                ReDim Preserve Optimized_TM_Eng(Optimized_Sentence_counter)
                ReDim Preserve Optimized_TM_Arb(Optimized_Sentence_counter)
                Optimized_TM_Eng(Optimized_Sentence_counter) = Active_TM_Eng(i)
                Optimized_TM_Arb(Optimized_Sentence_counter) = Active_TM_Arb(i)
                Optimized_Sentence_counter = Optimized_Sentence_counter + 1
            End If
            i = i + 1
        End While

        MsgBox("Optimization returned " & Optimized_TM_Eng.Length & " sentences.")

        TM_Has_Been_Optimized = True
    End Sub

    ''' <summary>
    ''' Edits the current pair in the Eng and Arb fields only; the TM arrays are not touched here.
    ''' </summary>
    Public Sub Edit_TM_Click()
        ' InputBox returns an empty string on Cancel, which leaves Eng or Arb as it was.
        Dim Answer As String = InputBox("Is this source text OK? ", "Please Confirm", Eng)
        If Answer > "" Then Eng = Answer
        Answer = InputBox("Is this target text OK? ", "Please Confirm", Arb)
        If Answer > "" Then Arb = Answer
    End Sub

    ''' <summary>
    ''' The integer size becomes the font's em size, which is in points by default.
    ''' </summary>
    Sub change_font(ByVal m_control As System.Windows.Forms.Control, ByVal m_font_name As String, ByVal m_font_size As Integer)
        m_control.Font = New System.Drawing.Font(m_font_name, m_font_size)
    End Sub

    ''' <summary>
    ''' Configures the shared OpenDialog and returns True only when the user confirmed a file name
    ''' with a non-empty base name; the caller then reads the chosen path from OpenDialog.FileName.
    ''' The return type is undeclared, so the Boolean comes back as Object.
    ''' </summary>
    Function open_dialog(ByVal Dialog_Title As String, ByVal should_check As Boolean, ByVal m_Initial_Directory As String, ByVal m_Default_Extension As String)
        OpenDialog.CheckFileExists = should_check
        OpenDialog.DefaultExt = m_Default_Extension
        ' Clearing FileName stops a previous selection from being offered again, whereas
        ' InitialDirectory keeps its previous value when none is passed.
        OpenDialog.FileName = ""
        OpenDialog.Title = Dialog_Title

        If m_Initial_Directory > "" Then
            OpenDialog.InitialDirectory = m_Initial_Directory
        End If

        ' A name such as ".txt" has an empty base name, so it is treated the same as a cancel.
        If OpenDialog.ShowDialog() = DialogResult.Cancel Or OpenDialog.SafeFileName = "" Or System.IO.Path.GetFileNameWithoutExtension(OpenDialog.SafeFileName) = "" Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Same as open_dialog, except that the default extension is fixed to ".txt".
    ''' </summary>
    Function OLD_open_dialog(ByVal Dialog_Title As String, ByVal should_check As Boolean, ByVal m_Initial_Directory As String)
        OpenDialog.CheckFileExists = should_check
        OpenDialog.DefaultExt = ".txt"
        OpenDialog.FileName = ""
        OpenDialog.Title = Dialog_Title

        If m_Initial_Directory > "" Then
            OpenDialog.InitialDirectory = m_Initial_Directory
        End If

        If OpenDialog.ShowDialog() = DialogResult.Cancel Or OpenDialog.SafeFileName = "" Or System.IO.Path.GetFileNameWithoutExtension(OpenDialog.SafeFileName) = "" Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Cuts the file name off the selected path, leaving the folder with its trailing separator:
    ''' "C:\TM\a.txt" minus "a.txt" (5 characters) gives "C:\TM\". It relies on OpenDialog still
    ''' holding the selection, so it must run before FileName is cleared.
    ''' </summary>
    Function Get_Last_Path()
        Return OpenDialog.FileName.Substring(0, Len(OpenDialog.FileName) - Len(OpenDialog.SafeFileName))
    End Function

    Sub Change_to_fullstop(ByVal m_text As String)

        MsgBox("All occurrences of (" & m_text & ") will now be replaced with fulltops")

        ' Selecting the whole document makes the Find below act on all of its text.
        App.ActiveDocument.Range.Select()
        With App.Selection.Find
            .Text = m_text
            ' Clearing formatting on both the search and the replacement keeps formatting criteria
            ' left over from an earlier Find from limiting the matches.
            .ClearFormatting()
            .Replacement.Text = ". "
            .Replacement.ClearFormatting()
            ' The 7th argument is Forward=True and the 11th is wdReplaceAll, so every match in
            ' the document is replaced with ". ".
            .Execute(, , , , , , True, , , , Word.WdReplace.wdReplaceAll)
        End With
    End Sub

    ''' <summary>
    ''' Every exit path calls Un_say to clear the status message shown by say.
    ''' </summary>
    Sub Close_TM()
        say("Closing Source TM, please wait ..")
        Dim Save_TM_Answer As MsgBoxResult

        If Active_TM = "" Then
            MsgBox("No TM Open!")
            Un_say()
            Exit Sub
        End If

        If TM_Has_Been_Changed = True Then
            Save_TM_Answer = MsgBox("Additions/changes have been made to the TM.  Click 'Yes' to save them, 'No' to discard all changes and close the TM, or 'Cancel' to leave the TM open", vbYesNoCancel, "TM has changed!")

            Select Case Save_TM_Answer
                Case MsgBoxResult.Cancel
                    Un_say()
                    Exit Sub
                ' No falls through to Reset_TM without saving, which discards the in-memory
                ' changes; Yes saves first.
                Case MsgBoxResult.No
                Case MsgBoxResult.Yes
                    Save_TM()
            End Select
        End If

        Reset_TM()
        Un_say()
    End Sub

    ''' <summary>
    ''' Returns the TM to its empty state: no file name, counters at zero, blank segment boxes, and
    ''' one-element arrays whose index 0 never holds data. Display_TM_Details runs after Active_TM
    ''' is cleared, so it shows no TM.
    ''' </summary>
    Sub Reset_TM()
        Active_TM = ""
        Seg_counter = 0
        Last_Seg_No = 0
        Display_TM_Details()
        Label2.Visible = False
        Eng_Seg.Text = " "
        Arb_Seg.Text = " "

        ReDim Active_TM_Eng(0)
        ReDim Active_TM_Arb(0)

        TM_Direction = "Original_Direction"
        Left_Seg_Box_Label.Text = "Source"
        Right_Seg_Box_Label.Text = "Target"

    End Sub

    Sub Save_TM()
        Dim FreeFileNumber As Integer
        Dim line As Object
        ' The pair on screen is kept here because the write loop overwrites Eng and Arb.
        Dim Shown_Eng As String = Eng, Shown_Arb As String = Arb

        FreeFileNumber = FreeFile()

        say("Saving the TM")
        ' There is nothing to save only when no TM file is named and both segment boxes are blank.
        If Active_TM = "" And Trim(Eng_Seg.Text) = "" And Trim(Arb_Seg.Text) = "" Then
            MsgBox("Nothing to save!")
            Un_say()
            Exit Sub
        End If

        If Not TM_Has_Been_Changed Then
            MsgBox("No changes to save to the TM")
            Un_say()
            Exit Sub
        End If

        'WORKAROUND

        If (Active_TM = "" And TM_Has_Been_Changed = True) Then
            ' With no file open, the user must pick or name one. On Cancel, OK discards the
            ' changes, while Esc calls Save_TM again, which shows the dialog again because
            ' Active_TM is still empty, and does the whole save.
            If open_dialog("Opening or creating a Translation Memory", False, Last_TM_Directory_Name, ".txt") = False Then
                If TM_Has_Been_Changed = True Then
                    If MsgBox("There are changes to the TM that will be lost if you chose to exit without savig. Press 'OK' to exit without saving or 'Esc' to save the TM changes.", MsgBoxStyle.OkCancel, "TM has been changed!") = MsgBoxResult.Ok Then
                        Reset_TM()
                        Un_say()
                        Exit Sub
                    Else
                        Save_TM()
                        Exit Sub
                    End If
                End If
            Else
                ' Takes the full path as the TM file and records its folder before FileName is
                ' cleared, since Get_Last_Path reads FileName.
                Active_TM = OpenDialog.FileName
                Last_TM_Directory_Name = Get_Last_Path()
                OpenDialog.FileName = ""
            End If
        End If

        'END OF THE WORKAROUND

        say("Saving, please wait..")

        ' This handler also covers the write loop, so a failed write reports as a failed open and
        ' closes the file.
        On Error GoTo CannotOpenFile
        FileOpen(FreeFileNumber, Active_TM, OpenMode.Output)
        line = 0
        ' line runs from 1 to Length-1, skipping index 0.
        While line < Active_TM_Eng.Length - 1
            line = line + 1
            ' This loop reuses the form fields Eng and Arb; the pair on screen is put back in them
            ' afterwards.
            Eng = Trim(Active_TM_Eng(line))
            Arb = Trim(Active_TM_Arb(line))
            ' A pair is not written if either side is blank after trimming, so such pairs drop out
            ' of the saved file.
            If Eng > " " And Arb > " " Then
                ' CR, LF and tab become spaces so that each pair stays on one line with a single
                ' tab between its sides; "a" CR LF tab "b" becomes "a   b", and the triple-space
                ' replace then turns that into "a b".
                Eng = Replace(Eng, vbCr, " ")
                Eng = Replace(Eng, vbLf, " ")
                Eng = Replace(Eng, vbTab, " ")
                Eng = Replace(Eng, "   ", " ")
                Eng = Replace(Eng, "  ", " ")
                Arb = Replace(Arb, vbCr, " ")
                Arb = Replace(Arb, vbLf, " ")
                Arb = Replace(Arb, vbTab, " ")
                Arb = Replace(Arb, "   ", " ")
                Arb = Replace(Arb, "  ", " ")
                PrintLine(FreeFileNumber, Eng & vbTab & Arb)
            End If
        End While
        Eng = Shown_Eng : Arb = Shown_Arb

        ' From here on, a failure is reported as a failed save, and this handler does not close
        ' the file.
        On Error GoTo CannotSave
        FileClose(FreeFileNumber)
        ' The flag is cleared only after a successful close, so a failed save leaves the changes
        ' marked as unsaved.
        TM_Has_Been_Changed = False
        Un_say()

        Display_TM_Details()

        Exit Sub

CannotOpenFile:
        MsgBox("Could not open disk file.  Please check if file is not used by another person or process.")
        MsgBox(FreeFileNumber & ": " & Active_TM)
        ' The file is closed here because the write loop may have failed after the file was
        ' opened.
        FileClose(FreeFileNumber)
        Un_say()
        Exit Sub

CannotSave:
        MsgBox("Could not save to the disk file.  Please check if file is not used by another person or process.")
        MsgBox(FreeFileNumber & ": " & Active_TM)
        Un_say()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Saves only a TM that already has a file name; unlike Save_TM, it offers no dialog to choose
    ''' one and does not restore the on-screen pair afterwards.
    ''' </summary>
    Sub OLD_Save_TM()
        Dim FreeFileNumber As Integer
        Dim line As Object

        say("Saving the TM")
        If Active_TM = "" Then
            MsgBox("No TM Open")
            Un_say()
            Exit Sub
        End If

        If Not TM_Has_Been_Changed Then
            MsgBox("No changes to TM")
            Un_say()
            Exit Sub
        End If

        say("Saving, please wait..")

        FreeFileNumber = FreeFile()

        On Error GoTo CannotOpenFile
        FileOpen(FreeFileNumber, Active_TM, OpenMode.Output)
        line = 0
        While line < Active_TM_Eng.Length - 1
            line = line + 1
            Eng = Trim(Active_TM_Eng(line))
            Arb = Trim(Active_TM_Arb(line))
            If Eng > " " And Arb > " " Then
                Eng = Replace(Eng, vbCr, " ")
                Eng = Replace(Eng, vbLf, " ")
                Eng = Replace(Eng, vbTab, " ")
                Eng = Replace(Eng, "   ", " ")
                Eng = Replace(Eng, "  ", " ")
                Arb = Replace(Arb, vbCr, " ")
                Arb = Replace(Arb, vbLf, " ")
                Arb = Replace(Arb, vbTab, " ")
                Arb = Replace(Arb, "   ", " ")
                Arb = Replace(Arb, "  ", " ")
                PrintLine(FreeFileNumber, Eng & vbTab & Arb)
            End If
        End While

        On Error GoTo CannotSave
        FileClose(1)
        TM_Has_Been_Changed = False
        Un_say()
        Exit Sub

CannotOpenFile:
        MsgBox("Could not open disk file.  Please check if file is not used by another person or process.")
        MsgBox(FreeFileNumber & ": " & Active_TM)
        Un_say()
        Exit Sub

CannotSave:
        MsgBox("Could not save to the disk file.  Please check if file is not used by another person or process.")
        MsgBox(FreeFileNumber & ": " & Active_TM)
        Un_say()
        Exit Sub

    End Sub

End Class
