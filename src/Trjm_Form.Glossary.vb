' Handles glossaries for the main translation form, along with several TM menu and button
' handlers. A glossary is a text file with one pair per line and a tab between the two sides.
' Open_Glossary opens it as file number 1. Read_Chosen_Glossary_from_Disk_File then pulls records
' through Load_Next_Glossary_Seg into the parallel arrays Active_Glossary_Eng and
' Active_Glossary_Arb, starting at index 1, and sorts and displays them. A dropped line, a skipped
' repeat or a direction swap sets Glossary_Has_Been_Changed; Close_Glossary and the closing
' handler then call Save_Glossary, which clears the flag once it succeeds. The TM handlers act on
' the segment at Seg_counter and set TM_Has_Been_Changed, and the TMX import adds units after the
' last segment.
Imports System.Text
Imports System.IO
Partial Public Class Trjm_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exchanges the two glossary arrays through a temporary copy, resizing each target to the
    ''' length of its new contents. The arrays are then sorted again, flagged as changed so
    ''' Save_Glossary writes the columns in their new order, and redrawn.
    ''' </summary>
    Private Sub Swap_Glossary_Arrays()
        Dim Temp_Glossary_Arr() As String
        ReDim Temp_Glossary_Arr(Active_Glossary_Eng.Length - 1)
        'Swap English and Arabic
        Active_Glossary_Eng.CopyTo(Temp_Glossary_Arr, 0)
        ReDim Active_Glossary_Eng(Active_Glossary_Arb.Length - 1)
        Active_Glossary_Arb.CopyTo(Active_Glossary_Eng, 0)
        ReDim Active_Glossary_Arb(Temp_Glossary_Arr.Length - 1)
        Temp_Glossary_Arr.CopyTo(Active_Glossary_Arb, 0)
        'Re_sort
        Sort_Glossary_Arrays()
        Glossary_Has_Been_Changed = True
        'Re_display
        Display_Glossary_in_Open_Glossary_Form()
    End Sub
    Private Sub Search_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Search_Btn.Click
        'Searches the TM from the current segment counter
        say("Searching ..")
        ' Nothing or an empty name is treated as no TM open.
        If Active_TM = "" Then
            MsgBox("You must open a TM first!") : Un_say() : Exit Sub
        End If
        ' The text is trimmed only after this non-empty check. It reaches Search_Form through the
        ' shared Text_To_Search_For field, and since the dialog is modal, Un_say runs only after
        ' it closes.
        If Search_Text_Box.Text > "" Then
            Text_To_Search_For = Trim(Search_Text_Box.Text)
            Search_Form.TopLevel = True
            Search_Form.ShowDialog()
        Else
            MsgBox("Type some text in the search box and click 'Search'")
        End If
        Un_say()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Write_INI_File()
        Save_TM()
    End Sub

    ''' <summary>
    ''' Exchanges the two sides of the segment at Seg_counter in place, redraws it and marks the TM
    ''' as changed so that closing warns before discarding it.
    ''' </summary>
    Private Sub Reverse_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Reverse_Btn.Click
        'Reverse current segment translation
        If Active_TM = "" Then MsgBox("Open or create a TM first") : Exit Sub
        Dim Temp_Eng As String
        Temp_Eng = Active_TM_Eng(Seg_counter)
        Active_TM_Eng(Seg_counter) = Active_TM_Arb(Seg_counter)
        Active_TM_Arb(Seg_counter) = Temp_Eng
        Load_and_Display_TU()
        TM_Has_Been_Changed = True
    End Sub

    Private Sub Delete_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete_Btn.Click
        If Active_TM = "" Then MsgBox("Open or create a TM first") : Exit Sub
        ' The segment is blanked rather than removed, so the arrays keep their length and later
        ' segments keep their numbers.
        Active_TM_Eng(Seg_counter) = "" : Active_TM_Arb(Seg_counter) = ""
        Load_and_Display_TU()
        TM_Has_Been_Changed = True
    End Sub

    Private Sub Trjm_Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'prepare for exiting

        Dim result As MsgBoxResult

        ' Prepare_for_exiting runs when a TM is open or the segment counter has moved past 0.
        If Active_TM > "" Or Seg_counter > 0 Then Prepare_for_exiting()

        If Active_TM > "" And TM_Has_Been_Changed = True Then 'Give the user one last chance
            result = MsgBox("Changes to the TM have not been saved.  Are you sure you want to exit?", MsgBoxStyle.YesNo, "Exiting without saving changes!")
            ' Answering No sets e.Cancel, which keeps the form open.
            If result = MsgBoxResult.No Then e.Cancel = True
        End If

        ' A changed glossary is saved without asking, and this runs even when the close was just
        ' cancelled above.
        If Active_Glossary > "" And Glossary_Has_Been_Changed = True Then Save_Glossary()

    End Sub

    Private Sub TranslateANewWordDocumentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TranslateANewWordDocumentToolStripMenuItem.Click
        Switch_Translation_Form()
    End Sub

    Private Sub OpenGlossaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenGlossaryToolStripMenuItem.Click
        Open_Glossary()
    End Sub

    Sub Open_Glossary()
        say("Opening an existing Glossary")
        ' Only one glossary may be open at a time, so an open one must be closed first.
        If Active_Glossary > "" Then MsgBox("You have an open glossary.  Close it first.") : Un_say() : Exit Sub
        ' When the dialog is cancelled, open_dialog returns False and the routine leaves with no
        ' glossary open.
        If open_dialog("Open a glossary", False, Last_Glossary_Directory_Name, ".txt") = False Then Active_Glossary = "" : Un_say() : Exit Sub 'Open the file 
        Active_Glossary = OpenDialog.FileName
        Last_Glossary_Directory_Name = Get_Last_Path()
        OpenDialog.FileName = ""
        If Active_Glossary = Active_TM Then say("Incorrect glossary") : MsgBox("You cannot open the same file as both a TM and a glossary.") : Active_Glossary = "" : Un_say() : Exit Sub
        If Active_Glossary > "" Then 'Open the glossary
            say("Openening Glossary .. please wait.")
            ' File number 1 is fixed here because Read_Chosen_Glossary_from_Disk_File and
            ' Load_Next_Glossary_Seg read and close that number.
            FileOpen(1, Active_Glossary, OpenMode.Input, OpenAccess.Default)
            Read_Chosen_Glossary_from_Disk_File()
            Display_Glossary_in_Open_Glossary_Form()
        Else
            Un_say() : Exit Sub
        End If
        Un_say()
        'Display file name and path
        Display_Glossary_Details()
    End Sub

    Sub Display_Glossary_in_Open_Glossary_Form() 'Display the glossary in the table
        Dim glossary_row As Integer, row_str As String, Row_Width As Integer
        ' Rebuilds the display text from scratch each time and keeps Open_Glossary_Form above
        ' other windows.
        Open_Glossary_Form.Visible = True
        Open_Glossary_Form.TopMost = True
        Open_Glossary_Form.Glossary_Display_Box.Text = ""
        'Display it on the table
        Row_Width = 84
        row_str = ""
        glossary_row = 1
        ' Starts after the unused slot 0 and stops after the array's last index or index 200, so
        ' at most 200 rows are listed. Rows missing either side are skipped. Rows end in vbLf, which
        ' Mono's RichTextBox also takes as a line break.
        Do While glossary_row < Active_Glossary_Eng.Length And glossary_row < 201
            If Active_Glossary_Eng(glossary_row) > "" And Active_Glossary_Arb(glossary_row) > "" Then
                ' Each side is padded or cut to half of Row_Width, 84 / 2 = 42 characters, and the
                ' two halves are joined by two tabs.
                row_str = pad_or_cut_to_specified_length(Active_Glossary_Eng(glossary_row), Row_Width / 2) & vbTab & vbTab & pad_or_cut_to_specified_length(Active_Glossary_Arb(glossary_row), Row_Width / 2) & vbLf
                Open_Glossary_Form.Glossary_Display_Box.Text = Open_Glossary_Form.Glossary_Display_Box.Text & row_str
            End If
            glossary_row = glossary_row + 1
        Loop
        glossary_row = glossary_row - 1

    End Sub

    ''' <summary>
    ''' Reads file number 1 to its end, so Open_Glossary must open it beforehand. Glossary_counter
    ''' starts at 0 and is raised before each store, so the first pair lands at index 1.
    ''' </summary>
    Sub Read_Chosen_Glossary_from_Disk_File()
        Glossary_counter = 0

        'Initialize progress bar
        Dim lngth As Integer, f As FileInfo
        Dim bytes_done As Integer : bytes_done = 0
        With File_Open_ProgBar
            .Value = 0
            .Maximum = 100
            .Minimum = 0
            .Visible = True
        End With
        'Open file info to read length
        f = My.Computer.FileSystem.GetFileInfo(Active_Glossary)
        lngth = f.Length

        'Read the glossary
        Glossary_Has_Been_Changed = False ' reset flag
        Do Until EOF(1)
            Load_Next_Glossary_Seg()
            bytes_done = bytes_done + Len(Rcrd_Buffer)
            ' bytes_done counts each line's characters without its line ending. For a 1000-byte
            ' file with 250 characters read, Value is 250 / 1000 * 100 = 25.
            File_Open_ProgBar.Value = bytes_done / lngth * 100
            File_Open_ProgBar.Increment(bytes_done + 1000000)
        Loop
        'Close file
        FileClose(1)
        ' Sorting comes after all records are in, so the repeat check during reading compares each
        ' line with the one before it in file order.
        Sort_Glossary_Arrays()
        File_Open_ProgBar.Visible = False
        Un_say()

    End Sub
    Function Load_Next_Glossary_Seg() As Boolean
        'Extract unit into array
        'Return True if added, falsoe if not
        Dim added_seg As Boolean

        Dim save_eng_seg As String, save_arb_seg As String
        ' The last stored pair is kept so that a record equal to it after trimming can be dropped;
        ' only a repeat of the immediately preceding pair is caught.
        save_eng_seg = Active_Glossary_Eng(Glossary_counter) : save_arb_seg = Active_Glossary_Arb(Glossary_counter)
        Rcrd_Buffer = ""
        ' Blank lines and lines under 3 characters are skipped until a usable line or the end of
        ' the file.
        Do While (Trim(Rcrd_Buffer) = "" Or Len(Rcrd_Buffer) < 3) And EOF(1) = False
            Rcrd_Buffer = LineInput(1)
        Loop
        ' Reaching the end of the file with nothing usable goes to Bad_Seg.
        If Trim(Rcrd_Buffer) = "" Or Len(Rcrd_Buffer) < 3 Then GoTo Bad_Seg

        'Extract the record
        If Glossary_Direction = "Original_Direction" Then
            Eng_start = 1 : Eng_end = InStr(CInt(Eng_start), Rcrd_Buffer, vbTab)
            ' A result below 2 means there is no tab (0) or the line starts with one (1), which
            ' leaves no first side.
            If Eng_end < 2 Then GoTo Bad_Seg
            Active_Glossary_Current_Eng = Mid(Rcrd_Buffer, Eng_start, Eng_end - Eng_start)
            Arb_start = Eng_end + 1 : Active_Glossary_Current_Arb = Mid(Rcrd_Buffer, Arb_start)
        Else
            Arb_start = 1 : Arb_end = InStr(CInt(Arb_start), Rcrd_Buffer, vbTab)
            If Arb_end < 2 Then GoTo Bad_Seg
            Active_Glossary_Current_Arb = Mid(Rcrd_Buffer, Arb_start, Arb_end - Arb_start)
            Eng_start = Arb_end + 1 : Active_Glossary_Current_Eng = Mid(Rcrd_Buffer, Eng_start)
        End If
        'Dop out doubles (English)
        If Trim(Active_Glossary_Current_Eng) = Trim(save_eng_seg) And Trim(Active_Glossary_Current_Arb) = Trim(save_arb_seg) Then
            ' A repeat is dropped but still marks the glossary changed, so the next save writes
            ' the file without it. The function returns False because added_seg was never set.
            Glossary_Has_Been_Changed = True : Return added_seg
        ElseIf Trim(Active_Glossary_Current_Eng) = "" Or Trim(Active_Glossary_Current_Arb) = "" Then
            GoTo Bad_Seg
        Else
            Glossary_counter = Glossary_counter + 1
            ' Both arrays grow by one slot together so that their indices stay paired.
            ReDim Preserve Active_Glossary_Eng(Glossary_counter), Active_Glossary_Arb(Glossary_counter)
            Active_Glossary_Eng(Glossary_counter) = Trim(Active_Glossary_Current_Eng)
            Active_Glossary_Arb(Glossary_counter) = Trim(Active_Glossary_Current_Arb)
            added_seg = True
            Return added_seg
        End If

' Bad_Seg sets the working strings to a single space and marks the glossary changed, since the
' skipped line will be missing from the next save.
Bad_Seg:
        Rcrd_Buffer = " "
        Active_Glossary_Current_Eng = " "
        Active_Glossary_Current_Arb = " "
        Glossary_Has_Been_Changed = True
        added_seg = False
        Return added_seg
    End Function

    ' 2. Close the Glossary (you can only open/edit/save one TM/glossary at a time)

    Private Sub CloseGlossaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseGlossaryToolStripMenuItem.Click
        Close_Glossary()
    End Sub
    Sub Close_Glossary()
        say("Closing Glossary, please wait ..")

        If Active_Glossary = "" Then MsgBox("No Glossary Open!") : Un_say() : Exit Sub

        'If changes have been made we must save the glossary
        If Glossary_Has_Been_Changed = True Then Save_Glossary()

        Active_Glossary = ""
        Glossary_counter = 0
        ' Both arrays shrink to the unused slot 0, and the direction returns to the default that
        ' Load_Next_Glossary_Seg reads.
        ReDim Active_Glossary_Eng(0), Active_Glossary_Arb(0)
        Glossary_Direction = "Original_Direction"
        Glossary_Name.Text = ""
        Label3.Visible = False

        Un_say()
    End Sub

    Sub Save_Glossary()
        say("Saving the glossary")
        If Active_Glossary = "" Then MsgBox("No glossary Open") : Un_say() : Exit Sub
        If Glossary_Has_Been_Changed = False Then MsgBox("No changes have been made to the glossary.") : Un_say() : Exit Sub
        say("Saving, please wait..")
        'To save the glossary to the last saved path (may differ from that which is flagged active)
        Dim FreeFileNumber As Integer

        ' FreeFile picks an unused file number, so the save does not take a number the reading
        ' code has open.
        FreeFileNumber = FreeFile()

        ' Any error while opening or writing jumps to write_error.
        On Error GoTo write_error

        FileOpen(FreeFileNumber, Active_Glossary, OpenMode.Output, OpenAccess.Default)

        Dim glossary_row As Integer = 0
        ' glossary_row is raised before use, so indices 1 to Length - 1 are written and index 0
        ' never is.
        Do While glossary_row < Active_Glossary_Eng.Length - 1
            glossary_row = glossary_row + 1
            Active_Glossary_Current_Eng = Trim(Active_Glossary_Eng(glossary_row))
            Active_Glossary_Current_Arb = Trim(Active_Glossary_Arb(glossary_row))
            ' Pairs with an empty side are left out of the file.
            If Active_Glossary_Current_Eng > " " And Active_Glossary_Current_Arb > " " Then
                'Remove stray spaces and other rubbish
                Active_Glossary_Current_Eng = Replace(Active_Glossary_Current_Eng, vbCr, " ")
                Active_Glossary_Current_Eng = Replace(Active_Glossary_Current_Eng, vbLf, " ")
                Active_Glossary_Current_Eng = Replace(Active_Glossary_Current_Eng, vbTab, " ")
                ' These two passes shrink runs of spaces: four spaces become two after the first
                ' pass and one after the second.
                Active_Glossary_Current_Eng = Replace(Active_Glossary_Current_Eng, "   ", " ")
                Active_Glossary_Current_Eng = Replace(Active_Glossary_Current_Eng, "  ", " ")
                Active_Glossary_Current_Arb = Replace(Active_Glossary_Current_Arb, vbCr, " ")
                Active_Glossary_Current_Arb = Replace(Active_Glossary_Current_Arb, vbLf, " ")
                Active_Glossary_Current_Arb = Replace(Active_Glossary_Current_Arb, vbTab, " ")
                Active_Glossary_Current_Arb = Replace(Active_Glossary_Current_Arb, "   ", " ")
                Active_Glossary_Current_Arb = Replace(Active_Glossary_Current_Arb, "  ", " ")

                PrintLine(FreeFileNumber, Active_Glossary_Current_Eng + vbTab + Active_Glossary_Current_Arb)

            End If

        Loop
        ' From here errors go to read_error, so a failed close is reported without a second
        ' FileClose.
        On Error GoTo read_error
        ' The changed flag is cleared only after the file closes without error, so a failed save
        ' leaves it set for the next attempt.
        FileClose(FreeFileNumber) : Glossary_Has_Been_Changed = False
        Un_say()
        Exit Sub

write_error:
        MsgBox("Could not open disk file.  Please check if file is not used by another person or process.")
        MsgBox(FreeFileNumber & ": " & Active_Glossary)
        ' The file is closed here because the error may come after FileOpen has succeeded, during
        ' the writes.
        FileClose(FreeFileNumber)
        Un_say() : Exit Sub
read_error:
        MsgBox("Could not save to the disk file.  Please check if file is not used by another person or process.")
        MsgBox(FreeFileNumber & ": " & Active_Glossary)
        Un_say() : Exit Sub

    End Sub

    Sub Display_Glossary_Details()
        ' Paths shorter than 73 characters are shown whole; longer ones show " ... " and their
        ' last 73 characters. A 100-character path shows characters from index 27 onward.
        If Len(Active_Glossary) < 73 Then
            Glossary_Name.Text = Active_Glossary
        Else
            Glossary_Name.Text = " ... " & Active_Glossary.Substring(Len(Active_Glossary) - 73, 73)
        End If
        Label3.Visible = True : Glossary_Name.Visible = True
        Un_say()
    End Sub

    'Attach the correct events to the open and switch direction menu of the table
    ' 1. Switch glosssary direction
    Private Sub ChangeGlossaryDirectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeGlossaryDirectionToolStripMenuItem.Click
        Change_Glossary_Direction()
    End Sub
    Private Sub SegmentationTMRulesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SegmentationTMRulesToolStripMenuItem.Click
        ' ShowDialog refuses a form that is already visible, so the form is hidden first.
        Settings_Form.Visible = False
        Settings_Form.ShowDialog()
    End Sub
    Private Sub AboutHandyTranslatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutHandyTranslatorToolStripMenuItem.Click
        Info_Waver_Form.Visible = False
        ' Show_Start_Program_Btn is False only while the modal dialog is open, and it is set back
        ' once ShowDialog returns.
        Show_Start_Program_Btn = False
        Info_Waver_Form.ShowDialog()
        Show_Start_Program_Btn = True
    End Sub


    Private Sub TranslateAnMSPowerPointFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TranslateAnMSPowerPointFileToolStripMenuItem.Click
        MsgBox("This part of the program is still under Construction.", MsgBoxStyle.OkOnly, "Sorry!")
    End Sub

    Private Sub FromATMXFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromATMXFileToolStripMenuItem.Click
        Open_and_Read_Source_TMX_TM()
    End Sub

    Function Open_and_Read_Source_TMX_TM() As Boolean
        Dim imported_file As FileInfo, lngth As Integer
        'Initialize progress bar
        Dim bytes_done As Integer : bytes_done = 0
        With File_Open_ProgBar
            .Value = 0
            .Maximum = 100
            .Minimum = 0
            .Visible = True
        End With

        ' With a TM open, imported units are added to it. Choosing Cancel hides the bar and leaves
        ' the function returning False.
        If Active_TM > "" Then
            Dim msg As String = "You have an open TM.  Any imported translation units will be copied onto it. If you do not wish to do so, please press 'Esc' then close the current TM"
            If MsgBox(msg, MsgBoxStyle.OkCancel, "A TM is open") = MsgBoxResult.Cancel Then File_Open_ProgBar.Visible = False : Exit Function
        End If

        Dim tu_status As String
        tu_status = ""
        If open_dialog("Open the TM to be imported", True, Last_TM_Directory_Name, "*.*") = False Then
            Open_and_Read_Source_TMX_TM = False
            File_Open_ProgBar.Visible = False
            Exit Function
        Else
            Open_TM_To_Be_Imported(OpenDialog.FileName)

        End If
        'Open file info to read length
        imported_file = My.Computer.FileSystem.GetFileInfo(OpenDialog.FileName)
        lngth = imported_file.Length
        'Open save file for unimported segments
        Dim save_file As String
        ' The directory name is joined to the file name directly. If that name is taken, the last
        ' five characters, "1.txt", are cut off and the next number is added, so
        ' Unimported_Segments_1.txt gives way to Unimported_Segments_2.txt.
        save_file = Last_TM_Directory_Name & "Unimported_Segments_1.txt"
        If File.Exists(save_file) = True Then
            Dim suffix_no As Integer = 1
            While File.Exists(save_file) = True
                suffix_no = suffix_no + 1
                save_file = save_file.Substring(0, Len(save_file) - 5) & Trim(Str(suffix_no)) & ".txt"
            End While
        End If
        FileOpen(3, save_file, OpenMode.Append)

        'Read the TU's
        Dim incomplete_TUs_encountered As Boolean = False, Num_Good_TUs As Integer = 0
        ' Read_Next_TMX_TU adds each unit after Seg_counter, so it must stand on the last TU.
        Seg_counter = Last_Seg_No
        Do Until tu_status = "End of file"
            tu_status = Read_Next_TMX_TU()
            ' Each call reports a status. "Good" units are counted, an "Incomplete TU" is flagged,
            ' and "End of file" ends the loop.
            If tu_status = "Good" Then Num_Good_TUs = Num_Good_TUs + 1
            If tu_status = "Incomplete TU" Then incomplete_TUs_encountered = True
            bytes_done = bytes_done + Len(Rcrd_Buffer)
            ' An empty file has no length to measure progress against.
            If lngth > 0 Then File_Open_ProgBar.Value = bytes_done / lngth * 100
            File_Open_ProgBar.Increment(bytes_done + 1000000)
        Loop

        If Num_Good_TUs > 0 Then Open_and_Read_Source_TMX_TM = True
        Sort_Arrays()
        ' Str puts a leading space before non-negative numbers, which Trim removes before display.
        Last_Seg_Number.Text = Trim(Str(Last_Seg_No))
        TM_Has_Been_Changed = True
        ' Seg_counter moves to Last_Seg_No, which now lies past the imported units, and that
        ' segment is displayed.
        Seg_counter = Last_Seg_No
        Load_and_Display_TU()

        Un_say()
        ' True only when at least one unit came back as "Good".
        Open_and_Read_Source_TMX_TM = Num_Good_TUs > 0
        ' The side file is kept only when an incomplete unit was met; otherwise it is closed and
        ' deleted.
        If incomplete_TUs_encountered Then
            FileClose(3) : MsgBox("The following file: " & vbCr & vbCr & save_file & vbCr & vbCr & "contains a copy of the incomplete segments encountered. If you wish, you may edit the file using any text editor to correct them and then import this file.")
        Else
            FileClose(3) : File.Delete(save_file)
        End If
        ' File number 2 is closed once reading has ended.
        FileClose(2)

        File_Open_ProgBar.Visible = False
    End Function


End Class
