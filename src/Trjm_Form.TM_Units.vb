' Manages a translation memory held as two parallel arrays, Active_TM_Eng and Active_TM_Arb,
' indexed from 1 by Seg_counter up to Last_Seg_No. Reading opens the file as file number 1, then
' Read_Chosen_TM_from_Disk_File calls Load_Next_Seg for each tab-separated line, sorts the arrays
' and shows the current pair. Navigation, editing and adding all move Seg_counter and then call
' Load_and_Display_TU, which copies the pair into Eng/Arb and the two text boxes. Any edit sets
' TM_Has_Been_Changed, and a separate Word session is opened, saved and quit through the shared
' App and Application_used fields.
Imports System.IO

Partial Public Class Trjm_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True if any running process name contains "WINWORD". The function result is never
    ''' set to False, so it keeps its default False when nothing matches.
    ''' </summary>
    Public Function Is_MSWord_Running() As Boolean
        Dim Process_List() As Process
        Dim Counter As Integer
        Dim Process_Found As Boolean = False
        Process_List = Process.GetProcesses()
        Counter = 0
        While Counter < Process_List.Length
            If InStr(Process_List(Counter).ProcessName, "WINWORD.EXE") Or _
               InStr(Process_List(Counter).ProcessName, "WINWORD") Then
                Process_Found = True
                Exit While
            End If
            Counter = Counter + 1
        End While

        If Process_Found Then Is_MSWord_Running = True
    End Function

    Private Sub NewTMToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles NewTMToolStripMenuItem.Click

        say("Creating a new TM")

        ' Active_TM holds the path of the open TM; a non-empty value means one is already loaded.
        If Active_TM > "" Then
            MsgBox("You have an open TM.  Close it first.")
            Un_say()
            Exit Sub
        End If
        'Ask for the file name.
        If open_dialog("Create a new TM", False, Last_TM_Directory_Name, ".txt") = False Then
            Active_TM = ""
            Un_say()
            Exit Sub
        End If
        Active_TM = OpenDialog.FileName
        Last_TM_Directory_Name = Get_Last_Path()
        OpenDialog.FileName = ""
        ' The comparison is case-sensitive, so a name ending in ".TXT" is also renamed to ".txt".
        If System.IO.Path.GetExtension(Active_TM) <> ".txt" Then
            Active_TM = IO.Path.ChangeExtension(Active_TM, ".txt")
            MsgBox("Incorrect extention.  File name will be: " & Active_TM)
        End If
        ' An existing file is read as it is; a missing one is created empty and reopened for
        ' input, so Read_Chosen_TM_from_Disk_File always finds file number 1 open for reading.
        If My.Computer.FileSystem.FileExists(Active_TM) Then
            FileOpen(1, Active_TM, OpenMode.Input)
        Else
            FileOpen(1, Active_TM, OpenMode.Output)
            FileClose(1)
            FileOpen(1, Active_TM, OpenMode.Input)
        End If
        Read_Chosen_TM_from_Disk_File()

        Un_say()
    End Sub

    Public Sub Open_TM()
        say("Opening an existing Translation Memory 'TM'")
        If Active_TM > "" Then
            MsgBox("You have an open TM.  Close it first.")
            Un_say()
            Exit Sub
        End If
        ' With no file open but Seg_counter above zero, pairs exist only in memory; they are
        ' either saved through Save_TM and Close_TM or dropped by Reset_TM before another file is
        ' chosen.
        If Active_TM = "" And Seg_counter > 0 Then
            If (MsgBox("You have imported segments but not saved them yet." & vbCr & _
                       vbCr & _
                       "Press 'OK' to save them, 'Cancel' to " & _
                       "discard them and open a differen TM", vbOKCancel, _
                       "Imported segments will be lost!") = MsgBoxResult.Ok) Then
                Save_TM()
                Close_TM()
            Else
                Reset_TM()
            End If
            Un_say()
        End If

        If open_dialog("Open a Translation Memory (TM)", False, Last_TM_Directory_Name, ".txt") = False Then
            Active_TM = ""
            Un_say()
            Exit Sub
        End If
        Active_TM = OpenDialog.FileName
        Last_TM_Directory_Name = Get_Last_Path()
        OpenDialog.FileName = ""

        If Active_TM > "" Then
            say("Openening Source TM .. please wait.")
            ' From here, an error while opening or reading the file jumps to CannotOpenTM, which
            ' clears Active_TM so no TM counts as open.
            On Error GoTo CannotOpenTM
            FileOpen(1, Active_TM, OpenMode.Input)
            Read_Chosen_TM_from_Disk_File()
        Else
            Un_say()
            Exit Sub
        End If

        Un_say()
        Exit Sub
CannotOpenTM:
        MsgBox("Could not open this TM: (" & Active_TM & _
               ")." & "  Check that the file exists and that it is " & _
               "not locked by another user or process.")
        Active_TM = ""
        Display_TM_Details()
        Un_say()
    End Sub

    ''' <summary>
    ''' Expects file number 1 to be open for input on Active_TM; it reads the file to its end,
    ''' closes it, sorts the arrays and shows the pair at Seg_counter.
    ''' </summary>
    Public Sub Read_Chosen_TM_from_Disk_File()
        Seg_counter = 0
        Dim total_so_far As Integer = 0
        Dim New_File_Length As Integer

        File_Open_ProgBar.Value = 0
        File_Open_ProgBar.Maximum = 100
        File_Open_ProgBar.Minimum = 0
        File_Open_ProgBar.Visible = True

        ' The file length is used only to scale the progress bar.
        New_File_Length = My.Computer.FileSystem.GetFileInfo(Active_TM).Length
        TM_Has_Been_Changed = False

        While Not EOF(1)
            Load_Next_Seg()
            total_so_far = total_so_far + Len(Rcrd_Buffer)
            ' Len counts characters and leaves out line breaks, so the value is approximate: for
            ' example, 500 characters read from a 2000-byte file gives 500 / 2000 * 100 = 25.
            File_Open_ProgBar.Value = total_so_far / New_File_Length * 100
            File_Open_ProgBar.Increment(total_so_far + 1000000)
        End While
        ' Last_Seg_No becomes the count of pairs kept, which is the highest index in use.
        Last_Seg_No = Seg_counter
        FileClose(1)

        Sort_Arrays()
        ' The sorted TU at Seg_counter, the number shown, is put in the boxes.
        Load_and_Display_TU()

        File_Open_ProgBar.Visible = False
        Display_TM_Details()
        Un_say()
    End Sub

    ''' <summary>
    ''' Reads the next pair from file number 1. Lines that are blank or shorter than three
    ''' characters are skipped until end of file. A pair equal to the one added just before it is not
    ''' added, but the TM is marked changed. Only neighbouring duplicates are caught, because the
    ''' comparison is with the previous pair.
    ''' </summary>
    Public Function Load_Next_Seg() As Boolean
        ' On the first call Seg_counter is 0, so both arrays must already hold an element at index
        ' 0.
        Dim Previous_Eng As String = Active_TM_Eng(Seg_counter)
        Dim Previous_Arb As String = Active_TM_Arb(Seg_counter)
        Rcrd_Buffer = ""
        ' Keeps reading until a line has at least three characters and is not only spaces, or the
        ' file ends.
        Do While (Trim(Rcrd_Buffer) = "" Or Len(Rcrd_Buffer) < 3) And _
            Not EOF(1)
            Rcrd_Buffer = LineInput(1)
        Loop
        If Trim(Rcrd_Buffer) = "" Or Len(Rcrd_Buffer) < 3 Then GoTo Bad_Seg

        ' Text before the first tab goes to Eng in Original_Direction and to Arb otherwise. For
        ' example, "abc<tab>def" has its tab at position 4, giving "abc" in the first field and
        ' "def" in the second.
        If TM_Direction = "Original_Direction" Then
            Eng_start = 1
            Eng_end = InStr(CInt(Eng_start), Rcrd_Buffer, vbTab)
            ' A result of 0 means there is no tab, and 1 means the first field is empty; either
            ' way the line is rejected.
            If Eng_end < 2 Then GoTo Bad_Seg
            Eng = Mid(Rcrd_Buffer, Eng_start, Eng_end - Eng_start)
            Arb_start = Eng_end + 1
            Arb = Mid(Rcrd_Buffer, Arb_start)

        Else
            Arb_start = 1
            Arb_end = InStr(CInt(Arb_start), Rcrd_Buffer, vbTab)
            If Arb_end < 2 Then GoTo Bad_Seg
            Arb = Mid(Rcrd_Buffer, _
                       Arb_start, Arb_end - Arb_start)
            Eng_start = Arb_end + 1
            Eng = Mid(Rcrd_Buffer, Eng_start)
        End If

        ' The skipped duplicate returns False, the default result, with no new pair added.
        If Trim(Eng) = Trim(Previous_Eng) And _
            Trim(Arb) = Trim(Previous_Arb) Then
            TM_Has_Been_Changed = True
            Exit Function
        End If

        If Trim(Eng) = "" Or Trim(Arb) = "" Then
            GoTo Bad_Seg
        End If
        ' Each accepted pair makes both arrays one element longer at the same index, so they stay
        ' the same length.
        Seg_counter = Seg_counter + 1
        ReDim Preserve Active_TM_Eng(Seg_counter)
        ReDim Preserve Active_TM_Arb(Seg_counter)
        Active_TM_Eng(Seg_counter) = Trim(Eng)
        Active_TM_Arb(Seg_counter) = Trim(Arb)
        Load_and_Display_TU()
        Return True

Bad_Seg:
        ' A rejected line marks the TM as changed, because saving it will leave that line out.
        Rcrd_Buffer = " "
        Eng = " "
        Arb = " "
        TM_Has_Been_Changed = True
        Return False
    End Function

    ''' <summary>
    ''' Reads and splits a line the way Load_Next_Seg does, but without the duplicate check, and it
    ''' leaves TM_Has_Been_Changed alone for rejected lines.
    ''' </summary>
    Public Function OLD_Load_Next_Seg() As Boolean
        Rcrd_Buffer = ""
        Do While (Trim(Rcrd_Buffer) = "" Or Len(Rcrd_Buffer) < 3) And _
            Not EOF(1)
            Rcrd_Buffer = LineInput(1)
        Loop
        If Trim(Rcrd_Buffer) = "" Or Len(Rcrd_Buffer) < 3 Then GoTo Bad_Seg

        If TM_Direction = "Original_Direction" Then
            Eng_start = 1
            Eng_end = InStr(CInt(Eng_start), Rcrd_Buffer, vbTab)
            If Eng_end < 2 Then GoTo Bad_Seg
            Eng = Mid(Rcrd_Buffer, Eng_start, Eng_end - Eng_start)
            Arb_start = Eng_end + 1
            Arb = Mid(Rcrd_Buffer, Arb_start)

        Else
            Arb_start = 1
            Arb_end = InStr(CInt(Arb_start), Rcrd_Buffer, vbTab)
            If Arb_end < 2 Then GoTo Bad_Seg
            Arb = Mid(Rcrd_Buffer, _
                       Arb_start, Arb_end - Arb_start)
            Eng_start = Arb_end + 1
            Eng = Mid(Rcrd_Buffer, Eng_start)
        End If

        If Trim(Eng) = "" Or Trim(Arb) = "" Then
            GoTo Bad_Seg
        End If
        Seg_counter = Seg_counter + 1
        ReDim Preserve Active_TM_Eng(Seg_counter)
        ReDim Preserve Active_TM_Arb(Seg_counter)
        Active_TM_Eng(Seg_counter) = Trim(Eng)
        Active_TM_Arb(Seg_counter) = Trim(Arb)
        Load_and_Display_TU()
        Return True

Bad_Seg:
        Rcrd_Buffer = " "
        Eng = " "
        Arb = " "
        Return False
    End Function

    ''' <summary>
    ''' After sorting, it steps through TUs 1 to Last_Seg_No in order, loading each one into Eng/Arb
    ''' so it can be compared with the pair loaded before it.
    ''' </summary>
    Public Sub Remove_Identical_TUs()
        Dim Previous_Eng As String
        Dim Previous_Arb As String

        Sort_Arrays()
        Seg_counter = 1
        Load_and_Display_TU()
        Previous_Eng = Eng
        Previous_Arb = Arb

        While Seg_counter < Last_Seg_No
            Previous_Eng = Eng
            Previous_Arb = Arb
            Seg_counter = Seg_counter + 1
            Load_and_Display_TU()
            If Trim(Eng) = Trim(Previous_Eng) And _
               Trim(Arb) = Trim(Previous_Arb) Then
            End If
        End While
    End Sub

    ''' <summary>
    ''' Shows the current and last segment numbers, leaving a box blank when its value is 0, and
    ''' shows the TM path.
    ''' </summary>
    Public Sub Display_TM_Details()
        Label2.Visible = True
        If Seg_counter > 0 Then
            Seg_Number.Text = Trim(Str(Seg_counter))
        Else
            Seg_Number.Text = ""
        End If
        If Last_Seg_No > 0 Then
            Last_Seg_Number.Text = Trim(Str(Last_Seg_No))
        Else
            Last_Seg_Number.Text = ""
        End If

        ' A path of 73 characters or more is cut to its last 73 characters after a " ... " prefix;
        ' a 100-character path, for example, shows characters 28 to 100.
        If Len(Active_TM) < 73 Then
            TM_Name.Text = Active_TM
        Else
            TM_Name.Text = " ... " & Active_TM.Substring(Len(Active_TM) - 73, 73)
        End If
        Un_say()
    End Sub

    Public Sub Next_Seg_Click()
        ' A TM is treated as open if it has a file or holds pairs in memory.
        If Active_TM = "" And Seg_counter = 0 Then
            MsgBox("No TM Open!")
            Exit Sub
        End If
        ' Seg_counter is kept within 1 to Last_Seg_No; at the end, a message appears and the
        ' position does not change.
        If Seg_counter < Last_Seg_No Then
            Seg_counter = Seg_counter + 1
            Load_and_Display_TU()
        Else
            MsgBox("This is the last record in this TM.")
        End If
    End Sub
    Public Sub Go_To_First_Seg()
        If Active_TM = "" And Seg_counter = 0 Then
            MsgBox("No TM Open!")
            Exit Sub
        End If
        ' Moves only when it is not already on the first TU and there is more than one.
        If Seg_counter > 1 And Last_Seg_No > 1 Then
            Seg_counter = 1
            Load_and_Display_TU()
        End If
    End Sub
    Public Sub Go_To_Last_Seg()
        say("Moving to last segment")
        If Active_TM = "" And Seg_counter = 0 Then
            MsgBox("No TM Open!")
        Else
            If Seg_counter < Last_Seg_No Then
                Seg_counter = Last_Seg_No
                Load_and_Display_TU()
            End If
        End If
        Un_say()
    End Sub

    Public Sub Previous_Segment()
        If Active_TM = "" And Seg_counter = 0 Then
            MsgBox("No TM Open!")
            Exit Sub
        End If
        ' Index 1 is the first TU, so going below it is refused.
        If Seg_counter < 2 Then
            MsgBox("This is the first record in this TM.")
            Exit Sub
        End If
        Seg_counter = Seg_counter - 1
        Load_and_Display_TU()
    End Sub

    ''' <summary>
    ''' Shows the pair at Seg_counter from the active arrays only, with no optimized view.
    ''' </summary>
    Public Sub OLD_Load_and_Display_TU_2()
        Eng = Trim(Active_TM_Eng(Seg_counter))
        Arb = Trim(Active_TM_Arb(Seg_counter))
        Seg_Number.Text = Seg_counter
        Eng_Seg.Text = Eng
        Arb_Seg.Text = Arb
    End Sub

    ''' <summary>
    ''' Has the same body as Load_and_Display_TU.
    ''' </summary>
    Public Sub OLD_Load_and_Display_TU()
        If Search_Type = "Optimized" Then
            Eng = Trim(Optimized_TM_Eng(Seg_counter))
            Arb = Trim(Optimized_TM_Arb(Seg_counter))
            Seg_Number.Text = " "
        Else
            Eng = Trim(Active_TM_Eng(Seg_counter))
            Arb = Trim(Active_TM_Arb(Seg_counter))
            Seg_Number.Text = Seg_counter
        End If

        Eng_Seg.Text = Eng
        Arb_Seg.Text = Arb

    End Sub

    ''' <summary>
    ''' In Optimized mode, Seg_counter indexes Optimized_TM_Eng/Arb rather than the active TM, so
    ''' the segment number box is blanked because it would not match a TU number. The trimmed texts
    ''' are also kept in Eng and Arb, which Check_For_Screen_Changes compares with the boxes.
    ''' </summary>
    Public Sub Load_and_Display_TU()
        If Search_Type = "Optimized" Then
            Eng = Trim(Optimized_TM_Eng(Seg_counter))
            Arb = Trim(Optimized_TM_Arb(Seg_counter))
            Seg_Number.Text = " "
        Else
            Eng = Trim(Active_TM_Eng(Seg_counter))
            Arb = Trim(Active_TM_Arb(Seg_counter))
            Seg_Number.Text = Seg_counter
        End If

        Eng_Seg.Text = Eng
        Arb_Seg.Text = Arb

    End Sub

    Public Sub Update_Segments_From_Translation()
        Dim Last_Element As Integer

        If Search_Type = "Optimized" Then
            ' Seg_counter indexes the optimized arrays, so the changed pair is added as a new last TU
            ' of the active TM and of the optimized TM, and shown from the optimized one.
            Last_Seg_No = Last_Seg_No + 1
            Last_Element = Last_Seg_No
            ReDim Preserve Active_TM_Eng(Last_Element)
            ReDim Preserve Active_TM_Arb(Last_Element)
            Active_TM_Eng(Last_Element) = Trim(Trns_Form.Source_Box.Text)
            Active_TM_Arb(Last_Element) = Trim(Trns_Form.Target_Box.Text)

            ' Length is one past the highest index, so ReDim to it adds exactly one slot; for a
            ' length of 5 (indexes 0 to 4), the new pair goes to index 5.
            Last_Element = Optimized_TM_Eng.Length
            ReDim Preserve Optimized_TM_Eng(Last_Element)
            ReDim Preserve Optimized_TM_Arb(Last_Element)
            Optimized_TM_Eng(Last_Element) = Active_TM_Eng(Last_Seg_No)
            Optimized_TM_Arb(Last_Element) = Active_TM_Arb(Last_Seg_No)
            Seg_counter = Last_Element
            Load_and_Display_TU()

        Else
            ' Without the optimized view, the TU on screen is overwritten in place in the active
            ' TM.
            Active_TM_Eng(Seg_counter) = Trim(Trns_Form.Source_Box.Text)
            Active_TM_Arb(Seg_counter) = Trim(Trns_Form.Target_Box.Text)
        End If
        TM_Has_Been_Changed = True
    End Sub

    ''' <summary>
    ''' With Seg_counter at 0 no TU is on screen, so the box contents become a new TU; otherwise the
    ''' TU shown is overwritten.
    ''' </summary>
    Public Sub Update_Segments_From_Main_Screen()
        say("Updating, please wait ..")

        If Seg_counter = 0 Then
            Add_New_TU_From_Main_Screen()
            Un_say()
            Exit Sub
        End If

        Active_TM_Eng(Seg_counter) = Trim(Eng_Seg.Text)
        Active_TM_Arb(Seg_counter) = Trim(Arb_Seg.Text)
        TM_Has_Been_Changed = True

        Load_and_Display_TU()
        Un_say()
    End Sub


    Public Sub Add_New_TU_From_Main_Screen()
        say("Adding a new segment, please wait ..")
        ' Adds the new pair at index Last_Seg_No + 1 in both arrays, which keeps them in step.
        Last_Seg_No = Last_Seg_No + 1
        ReDim Preserve Active_TM_Eng(Last_Seg_No)
        ReDim Preserve Active_TM_Arb(Last_Seg_No)
        Active_TM_Eng(Last_Seg_No) = Trim(Eng_Seg.Text)
        Active_TM_Arb(Last_Seg_No) = Trim(Arb_Seg.Text)

        ' Only Binary search keeps the arrays sorted, so only then is the new pair sorted into
        ' place.
        If Search_Type = "Binary" Then
            Sort_Arrays()
        End If

        Last_Seg_Number.Text = Trim(Str(Last_Seg_No))
        TM_Has_Been_Changed = True
        Seg_counter = Last_Seg_No
        ' Sorting may have moved the new pair, so it is looked up by its texts.
        Do Until Active_TM_Eng(Seg_counter) = Trim(Eng_Seg.Text) And Active_TM_Arb(Seg_counter) = Trim(Arb_Seg.Text)
            Seg_counter = Seg_counter - 1
        Loop
        Load_and_Display_TU()
        Un_say()
    End Sub

    ''' <summary>
    ''' Compares the boxes with the Eng/Arb last loaded to decide whether the shown TU was edited.
    ''' If either box is blank, it marks the TM changed but stores nothing. With no TU shown, the
    ''' text is added. A TU that was loaded blank is overwritten. Otherwise, the user chooses
    ''' between overwriting the TU and adding a new one.
    ''' </summary>
    Public Sub Check_For_Screen_Changes()
        Dim Save_As_New_Answer As MsgBoxResult
        If Eng <> Trim(Eng_Seg.Text) Or _
                Arb <> Trim(Arb_Seg.Text) Then

            TM_Has_Been_Changed = True
            If Trim(Eng_Seg.Text) = "" Or Trim(Arb_Seg.Text) = "" Then Exit Sub

            If Seg_counter = 0 Then
                Add_New_TU_From_Main_Screen()
                Exit Sub
            End If

            If Trim(Eng) = "" Or Trim(Arb) = "" Then
                Update_Segments_From_Main_Screen()
                Exit Sub
            End If

            Save_As_New_Answer = MsgBox("Save as a new Translation Unit?", _
                    MsgBoxStyle.YesNo, "This Translation Unit has been changed!")

            If Save_As_New_Answer = MsgBoxResult.No Then
                Update_Segments_From_Main_Screen()
            Else
                Add_New_TU_From_Main_Screen()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does the same as Add_New_TU_From_Main_Screen, but takes the pair from Trns_Form's source and
    ''' target boxes.
    ''' </summary>
    Public Sub Add_New_Segment_From_Translation()
        Last_Seg_No = Last_Seg_No + 1
        ReDim Preserve Active_TM_Eng(Last_Seg_No)
        ReDim Preserve Active_TM_Arb(Last_Seg_No)

        Active_TM_Eng(Last_Seg_No) = Trim(Trns_Form.Source_Box.Text)
        Active_TM_Arb(Last_Seg_No) = Trim(Trns_Form.Target_Box.Text)

        If Search_Type = "Binary" Then
            Sort_Arrays()
        End If

        Last_Seg_Number.Text = Trim(Str(Last_Seg_No))
        TM_Has_Been_Changed = True
        Seg_counter = Last_Seg_No
        ' Sorting may have moved the new pair, so it is looked up by its texts.
        Do Until Active_TM_Eng(Seg_counter) = Trim(Trns_Form.Source_Box.Text) And Active_TM_Arb(Seg_counter) = Trim(Trns_Form.Target_Box.Text)
            Seg_counter = Seg_counter - 1
        Loop
        Load_and_Display_TU()
    End Sub

    ''' <summary>
    ''' Acts only when Application_used marks a Word session as this program's. It saves and closes
    ''' any open documents, quits Word, and releases App. On any error, it just clears
    ''' Application_used.
    ''' </summary>
    Public Sub Close_Applications()
        On Error GoTo CannotClose
        If Application_used > "" Then
            If App.Documents.Count > 0 Then
                App.Visible = True
                App.Documents.Save(1)
                App.Documents.Close()
            End If
            App.Quit()
            App = Nothing
            Application_used = ""
        End If
        Exit Sub
CannotClose:
        Application_used = ""
    End Sub

    ''' <summary>
    ''' Opens File_Spec in MS Word as the active document, starting Word first when none is held.
    ''' Returns the document's full name, which is File_Spec on success, or "" when it could not be
    ''' opened.
    ''' </summary>
    Public Function Open_MSWord(ByVal File_Spec As String) As String
        ' Any failure, either in starting Word or in opening the document, goes to CannotOpen and
        ' returns "".
        On Error GoTo CannotOpen
        If App Is Nothing Then
            App = New Word.Application
        End If
        ' Marks the Word session as this program's, so Close_Applications saves and quits it.
        Application_used = "MSWord"
        App.Documents.Open(File_Spec)
        Return App.ActiveDocument.FullName
CannotOpen:
        Return ""
    End Function

    ''' <summary>
    ''' Shows a status message in the form title, with the busy cursor; Un_say restores the plain
    ''' title and the arrow cursor.
    ''' </summary>
    Public Sub say(ByVal text As Object)
        Me.Text = "HandyTranslator - " + text
        Me.Cursor = Cursors.AppStarting
    End Sub
    Public Sub Un_say()
        Me.Text = "HandyTranslator"
        Me.Cursor = Cursors.Arrow
    End Sub
End Class
