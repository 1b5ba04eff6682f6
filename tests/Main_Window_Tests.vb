''' <summary>
''' The main window's jobs, run through Trjm_Form and the forms it opens as the program joins them.
''' </summary>
Public Class Main_Window_Tests

    ''' <summary>
    ''' File.ReadAllLines drops each line's terminator and yields no empty last element for a final
    ''' newline, so Length counts the pairs a saved TM or glossary holds, one tab-separated pair per
    ''' line.
    ''' </summary>
    Private Shared Function Lines_Of(ByVal file_path As String) As String()
        Return File.ReadAllLines(file_path)
    End Function

    <Fact>
    Public Sub Settings_written_by_the_program_are_read_back_at_start()
        ' The settings are written by one Trjm_Form instance and read back by another. Any modal
        ' dialog appearing here would block the thread until Run_Program's three-minute timeout,
        ' because no Dialog_Answers set is active in this run.
        Run_Program(Sub()
                        ' This instance is never shown; it only writes the settings file into
                        ' Work_Folder, which Run_Program made the current directory. Read_INI_File
                        ' runs first, as Start_Main_Window also does, so the instance holds the
                        ' file's values before some are changed.
                        Dim writer As New Trjm_Form()
                        writer.Read_INI_File()
                        ' Skipping the information window here is what lets main.Show below open
                        ' without a dialog, since nothing is set to answer one.
                        writer.Dont_Show_Info_Waiver_Form = True
                        writer.Dont_Show_Machine_Translation_Warning_Form = True
                        writer.Segmentation_String_in_INI = "?!"
                        writer.Source_Segment_Display_Font_Name = "Tahoma"
                        writer.Target_Segment_Display_Font_Size = 15
                        writer.Last_TM_Directory_Name = Work_Folder
                        writer.Search_Type = "Linear"
                        writer.Source_Language = "en"
                        writer.Target_Language = "es"
                        ' Each value set above has a matching assert below, so a value that
                        ' Write_INI_File drops or writes in a different place fails the matching
                        ' assert.
                        writer.Write_INI_File()

                        ' My.Forms.Trjm_Form is the default instance for this run's thread.
                        ' Run_Program starts a new STA thread for each run, so this instance is
                        ' fresh and its start must read the file just written.
                        Dim main As Trjm_Form = My.Forms.Trjm_Form
                        main.Show()
                        Assert.True(main.Visible)
                        Assert.True(main.Dont_Show_Machine_Translation_Warning_Form)
                        Assert.Equal("?!", main.Segmentation_String_in_INI)
                        ' The stored string keeps its raw form, while the working one is expected
                        ' to have a space after each character with the mandatory elements
                        ' appended: "?!" becomes "? ! " followed by
                        ' Segmentation_Mandatory_Elements.
                        Assert.Equal("? ! " & main.Segmentation_Mandatory_Elements, main.Segmentation_String)
                        Assert.Equal("Tahoma", main.Source_Segment_Display_Font_Name)
                        Assert.Equal(15, main.Target_Segment_Display_Font_Size)
                        ' Work_Folder ends with a directory separator, so the folder path has to
                        ' round-trip with that trailing separator intact.
                        Assert.Equal(Work_Folder, main.Last_TM_Directory_Name)
                        Assert.Equal("Linear", main.Search_Type)
                        Assert.Equal("en", main.Source_Language)
                        Assert.Equal("es", main.Target_Language)
                    End Sub)
    End Sub

    <Fact>
    Public Sub First_start_shows_the_information_and_waiver_window()
        ' Exit closes the program.
        Run_Program(Sub()
                        ' Without Same_Folder the run gets a new empty folder with no settings
                        ' file, so this is a first start and the waiver window appears during
                        ' Show.
                        Dim main As Trjm_Form = My.Forms.Trjm_Form
                        ' The Dialog_Answers timer finds the modal Info_Waver_Form opened by Show
                        ' and runs this action, which presses Exit.
                        Using answers As New Dialog_Answers(New Action(Of Form)(Sub(f) CType(f, Info_Waver_Form).Exit_Btn.PerformClick()))
                            main.Show()
                        End Using
                        ' After Exit on the waiver window the main window is expected to stay
                        ' hidden.
                        Assert.False(main.Visible)
                    End Sub)
        ' Start opens the main window; "do not show again" is kept in the settings file.
        Run_Program(Sub()
                        ' Same_Folder:=True keeps Work_Folder and its settings file from the run
                        ' before, while the new thread still gives fresh default forms.
                        Dim main As Trjm_Form = My.Forms.Trjm_Form
                        Using answers As New Dialog_Answers(New Action(Of Form)(Sub(f)
                                                                                   Dim waiver = CType(f, Info_Waver_Form)
                                                                                   Assert.True(waiver.Start_Btn.Visible)
                                                                                   ' The box is checked before Start is pressed, so the
                                                                                   ' choice is in place when the waiver window closes.
                                                                                   waiver.Do_Not_Show_Again_ChkBox.Checked = True
                                                                                   waiver.Start_Btn.PerformClick()
                                                                               End Sub))
                            main.Show()
                        End Using
                        ' Start closes the waiver window and lets the main window show.
                        Assert.True(main.Visible)
                    End Sub, Same_Folder:=True)
        ' The next start skips it (a dialog would be left unanswered); Settings > About shows it
        ' without the start button.
        Run_Program(Sub()
                        Dim main As Trjm_Form = My.Forms.Trjm_Form
                        ' An empty set cancels any modal dialog, records it in Unanswered and
                        ' fails in Dispose. This proves the saved "do not show again" choice skips
                        ' the waiver window on this start.
                        Using answers As New Dialog_Answers()
                            main.Show()
                        End Using
                        Assert.True(main.Visible)
                        ' The same Info_Waver_Form appears from the About menu item, this time
                        ' with Start hidden, and Exit there closes only that window, as the assert
                        ' after it checks.
                        Using answers As New Dialog_Answers(New Action(Of Form)(Sub(f)
                                                                                   Assert.False(CType(f, Info_Waver_Form).Start_Btn.Visible)
                                                                                   CType(f, Info_Waver_Form).Exit_Btn.PerformClick()
                                                                               End Sub))
                            main.AboutHandyTranslatorToolStripMenuItem.PerformClick()
                        End Using
                        Assert.True(main.Visible)
                    End Sub, Same_Folder:=True)
    End Sub

    <Fact>
    Public Sub Open_TM_loads_the_pairs_sorted_and_moves_through_them()
        Run_Program(Sub()
                        ' Start_Main_Window writes a settings file that skips the waiver window,
                        ' so no answers are needed for Show.
                        Dim main = Start_Main_Window()
                        ' Open_TM writes memory.txt with these tab-separated pairs and answers the
                        ' Open dialog with its path. The pairs are deliberately out of order and
                        ' mixed in case.
                        Open_TM(main, "Cherry" & vbTab & "Cerise", "banana" & vbTab & "banane", "Apple" & vbTab & "Pomme")
                        ' Sorted as Search_Binary compares: ascending, case ignored, the empty slot 0 first.
                        Assert.Equal(New String() {Nothing, "Apple", "banana", "Cherry"}, main.Active_TM_Eng)
                        ' The target array is permuted together with the source, so each index
                        ' still holds a matching pair.
                        Assert.Equal(New String() {Nothing, "Pomme", "banane", "Cerise"}, main.Active_TM_Arb)
                        ' The last number is the count of pairs, because slot 0 is left empty and
                        ' the pairs fill 1 through 3.
                        Assert.Equal("3", main.Last_Seg_Number.Text)
                        ' The boxes show the TU whose number is shown.
                        Assert.Equal("3", main.Seg_Number.Text)
                        Assert.Equal("Cherry", main.Eng_Seg.Text)

                        main.First_Seg.PerformClick()
                        Assert.Equal("1", main.Seg_Number.Text)
                        Assert.Equal("Apple", main.Eng_Seg.Text)
                        Assert.Equal("Pomme", main.Arb_Seg.Text)
                        main.Next_Seg.PerformClick()
                        Assert.Equal("banana", main.Eng_Seg.Text)
                        main.Last_Seg.PerformClick()
                        Assert.Equal("Cherry", main.Eng_Seg.Text)
                        ' Going past the last TU brings up a message box. Ok answers it, and
                        ' Assert_Said checks that some message contains this text.
                        Using answers As New Dialog_Answers(MsgBoxResult.Ok)
                            main.Next_Seg.PerformClick()
                            answers.Assert_Said("This is the last record in this TM.")
                        End Using
                        ' Previous from 3 reaching 2 shows that the refused Next left the position
                        ' unchanged.
                        main.Previos_Seg.PerformClick()
                        Assert.Equal("2", main.Seg_Number.Text)
                        Assert.Equal("banane", main.Arb_Seg.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub New_TM_Add_As_New_TU_and_Save_TM_write_the_pairs()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        ' A String answer is typed into the file dialog's editable combo box, and
                        ' then its Open or Save button is pressed. The new file does not need to
                        ' exist yet.
                        Using answers As New Dialog_Answers(Work_Folder & "new.txt")
                            main.NewTMToolStripMenuItem.PerformClick()
                        End Using
                        ' Active_TM keeps the full path chosen in the dialog.
                        Assert.Equal(Work_Folder & "new.txt", main.Active_TM)
                        main.Eng_Seg.Text = "Good night."
                        main.Arb_Seg.Text = "Bonne nuit."
                        ' Each add inserts the boxes' pair into the sorted arrays.
                        main.Add_New_TU_Btn.PerformClick()
                        main.Eng_Seg.Text = "Good morning."
                        main.Arb_Seg.Text = "Bonjour."
                        main.Add_New_TU_Btn.PerformClick()
                        ' "Good morning." sorts before "Good night." ("m" before "n"), so the
                        ' second pair added takes slot 1 and the first moves to 2.
                        Assert.Equal("2", main.Last_Seg_Number.Text)
                        ' The new TU is shown where sorting put it.
                        Assert.Equal("1", main.Seg_Number.Text)
                        Assert.Equal("Bonjour.", main.Arb_Seg.Text)
                        main.First_Seg.PerformClick()
                        ' After this click the file must hold both pairs in sorted order, with no
                        ' line for the empty slot 0, as the next assert checks.
                        main.ToolStripMenuItem1.PerformClick()
                        Assert.Equal(New String() {"Good morning." & vbTab & "Bonjour.", "Good night." & vbTab & "Bonne nuit."}, Lines_Of(main.Active_TM))
                        ' Nothing was edited since the save, so Close TM asks nothing.
                        Dim tm = main.Active_TM
                        ' An empty set fails on any dialog, so this Close must not ask about
                        ' saving.
                        Using answers As New Dialog_Answers()
                            main.CloseSourceTMToolStripMenuItem1.PerformClick()
                        End Using
                        ' The file the TM was saved to is left as it was after the close.
                        Assert.Equal(2, Lines_Of(tm).Length)
                    End Sub)
    End Sub

    <Fact>
    Public Sub Close_TM_asks_about_unsaved_changes()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        ' Open_TM returns the TM's path, so the file can be checked after the TM
                        ' is closed.
                        Dim tm = Open_TM(main, "One" & vbTab & "Un")
                        main.Eng_Seg.Text = "Two"
                        main.Arb_Seg.Text = "Deux"
                        ' Adding a TU marks the TM as changed, which makes Close ask before
                        ' closing.
                        main.Add_New_TU_Btn.PerformClick()

                        ' Cancel on the unsaved-changes question keeps the TM open.
                        Using answers As New Dialog_Answers(MsgBoxResult.Cancel)
                            main.CloseSourceTMToolStripMenuItem1.PerformClick()
                        End Using
                        Assert.Equal(tm, main.Active_TM)

                        main.First_Seg.PerformClick()
                        ' Yes saves before closing, so the file grows from one pair to two.
                        Using answers As New Dialog_Answers(MsgBoxResult.Yes)
                            main.CloseSourceTMToolStripMenuItem1.PerformClick()
                        End Using
                        Assert.Equal("", main.Active_TM)
                        Assert.Equal(2, Lines_Of(tm).Length)

                        ' The pair last shown is no part of the TM opened next.
                        Open_TM(main, "One" & vbTab & "Un")
                        ' Last_Seg_No is a Long, hence 1L. Only the one pair from the file is
                        ' loaded, with nothing carried over from before.
                        Assert.Equal(1L, main.Last_Seg_No)
                        main.Eng_Seg.Text = "Two"
                        main.Arb_Seg.Text = "Deux"
                        main.Add_New_TU_Btn.PerformClick()
                        ' No closes without saving, so memory.txt keeps only the single pair
                        ' Open_TM wrote.
                        Using answers As New Dialog_Answers(MsgBoxResult.No)
                            main.CloseSourceTMToolStripMenuItem1.PerformClick()
                        End Using
                        Assert.Equal("", main.Active_TM)
                        Assert.Equal(1, Lines_Of(tm).Length)
                    End Sub)
    End Sub

    <Fact>
    Public Sub Editing_a_TU_updates_adds_reverses_and_deletes()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        ' These sort as Blue then Green, so First shows Blue/Bleu in slot 1.
                        Open_TM(main, "Blue" & vbTab & "Bleu", "Green" & vbTab & "Vert")
                        main.First_Seg.PerformClick()

                        ' No updates the changed TU.
                        main.Arb_Seg.Text = "Azur"
                        ' Moving away from a TU whose boxes were edited asks this question. No
                        ' writes the edit over that same slot, and the count stays at 2.
                        Using answers As New Dialog_Answers(MsgBoxResult.No)
                            main.Next_Seg.PerformClick()
                            answers.Assert_Said("Save as a new Translation Unit?")
                        End Using
                        Assert.Equal("Azur", main.Active_TM_Arb(1))
                        Assert.Equal(2L, main.Last_Seg_No)

                        ' Yes adds it as a new TU.
                        main.Arb_Seg.Text = "Verte"
                        ' Next left the window on Green (slot 2). Its target edit answered with
                        ' Yes is added as a third TU, and the original pair stays as it was.
                        Using answers As New Dialog_Answers(MsgBoxResult.Yes)
                            main.Previos_Seg.PerformClick()
                        End Using
                        Assert.Equal(3L, main.Last_Seg_No)
                        Assert.Contains("Vert", main.Active_TM_Arb)
                        Assert.Contains("Verte", main.Active_TM_Arb)

                        main.First_Seg.PerformClick()
                        ' Slot 1 is still Blue/Azur, because the added Green pair sorted after it.
                        ' Reverse swaps the two sides both in the boxes and in the arrays.
                        main.Reverse_Btn.PerformClick()
                        Assert.Equal("Azur", main.Eng_Seg.Text)
                        Assert.Equal("Blue", main.Active_TM_Arb(1))

                        ' Delete blanks the shown slot instead of removing it, so slot 1 holds ""
                        ' and the TM counts as changed.
                        main.Delete_Btn.PerformClick()
                        Assert.Equal("", main.Active_TM_Eng(1))
                        Assert.Equal("", main.Arb_Seg.Text)
                        Assert.True(main.TM_Has_Been_Changed)
                    End Sub)
    End Sub

    <Fact>
    Public Sub Change_direction_swaps_the_TM_and_its_labels()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        Open_TM(main, "Cat" & vbTab & "Chat", "Dog" & vbTab & "Chien")
                        ' Changing direction shows a message box, which Ok answers.
                        Using answers As New Dialog_Answers(MsgBoxResult.Ok)
                            main.Chng_Dir_Btn.PerformClick()
                        End Using
                        ' No empty slots are added: TU 1 and the last TU hold the swapped pairs.
                        Assert.Equal(New String() {Nothing, "Chat", "Chien"}, main.Active_TM_Eng)
                        Assert.Equal(New String() {Nothing, "Cat", "Dog"}, main.Active_TM_Arb)
                        ' The box labels swap along with the arrays.
                        Assert.Equal("Target", main.Left_Seg_Box_Label.Text)
                        Assert.Equal("Source", main.Right_Seg_Box_Label.Text)
                        ' The swapped pairs stay in order, so Last shows the former target of Dog.
                        main.Last_Seg.PerformClick()
                        Assert.Equal("Chien", main.Eng_Seg.Text)

                        ' A second change restores the original arrays and labels.
                        Using answers As New Dialog_Answers(MsgBoxResult.Ok)
                            main.Chng_Dir_Btn.PerformClick()
                        End Using
                        Assert.Equal(New String() {Nothing, "Cat", "Dog"}, main.Active_TM_Eng)
                        Assert.Equal("Source", main.Left_Seg_Box_Label.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub Search_lists_the_TM_and_glossary_matches()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        Dim pairs As New List(Of String)
                        ' The numbers are zero-padded to three digits so the lines sort in numeric
                        ' order. Every line contains "text", and "Zebra crossing" sorts after all
                        ' of them as the TM's last pair.
                        For i = 1 To 205
                            pairs.Add("Line " & i.ToString("000") & " of the text" & vbTab & "Ligne " & i)
                        Next
                        pairs.Add("Zebra crossing" & vbTab & "Passage pour piétons")
                        Open_TM(main, pairs.ToArray())
                        ' The glossary gives a match for both searched words, "zebra" and "text".
                        Using answers As New Dialog_Answers(Work_File("glossary.txt", "zebra" & vbTab & "zèbre", "text" & vbTab & "texte"))
                            main.OpenGlossaryToolStripMenuItem.PerformClick()
                        End Using

                        ' A word found only in the TM's last pair is found.
                        main.Search_Text_Box.Text = "Zebra"
                        ' Search_Btn opens Search_Form as a modal dialog. The action inspects it
                        ' and closes it, which returns control to the main window.
                        Using answers As New Dialog_Answers(New Action(Of Form)(Sub(f)
                                                                                   Dim search = CType(f, Search_Form)
                                                                                   Assert.Contains("Passage pour piétons", search.Results_Label.Text)
                                                                                   ' A single match fits on one page, so the ">>"
                                                                                   ' button stays hidden.
                                                                                   Assert.False(search.More_TM_Results_Btn.Visible)
                                                                                   f.Close()
                                                                               End Sub))
                            main.Search_Btn.PerformClick()
                        End Using

                        ' 205 matches: 200 shown, ">>" shows the rest; New Search starts again.
                        main.Search_Text_Box.Text = "text"
                        Using answers As New Dialog_Answers(New Action(Of Form)(Sub(f)
                                                                                   Dim search = CType(f, Search_Form)
                                                                                   Assert.Contains("texte", search.Glossary_Results_Box.Text)
                                                                                   Assert.DoesNotContain("Line 201", search.Results_Label.Text)
                                                                                   Assert.True(search.More_TM_Results_Btn.Visible)
                                                                                   search.More_TM_Results_Btn.PerformClick()
                                                                                   Assert.Contains("Line 205", search.Results_Label.Text)
                                                                                   ' The second page replaces the first one instead of
                                                                                   ' adding to it.
                                                                                   Assert.DoesNotContain("Line 001", search.Results_Label.Text)
                                                                                   search.Search_TextBox.Text = "crossing"
                                                                                   ' A new search from inside the form uses its own
                                                                                   ' text box. "crossing" matches no glossary entry, so
                                                                                   ' the glossary box shows the exact no-match text.
                                                                                   search.New_Search_Btn.PerformClick()
                                                                                   Assert.Contains("Zebra crossing", search.Results_Label.Text)
                                                                                   Assert.Equal("No matches found ..", search.Glossary_Results_Box.Text)
                                                                                   f.Close()
                                                                               End Sub))
                            main.Search_Btn.PerformClick()
                        End Using
                    End Sub)
    End Sub

    <Fact>
    Public Sub Search_refuses_without_a_TM_and_its_other_buttons_are_under_construction()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        main.Search_Text_Box.Text = "text"
                        ' With no TM open, Search shows only a message box, answered here by Ok.
                        Using answers As New Dialog_Answers(MsgBoxResult.Ok)
                            main.Search_Btn.PerformClick()
                            answers.Assert_Said("You must open a TM first!")
                        End Using

                        Open_TM(main, "Some text" & vbTab & "Du texte")
                        ' The action's two button presses each show a message box. The set's inner
                        ' timer calls Poll_Tick on this same set, which is still Current, and that
                        ' dequeues the two Ok answers in turn after the action's own.
                        Using answers As New Dialog_Answers(New Action(Of Form)(Sub(f)
                                                                                   CType(f, Search_Form).Corpus_Search_Btn.PerformClick()
                                                                                   CType(f, Search_Form).Internet_Search_Btn.PerformClick()
                                                                                   f.Close()
                                                                               End Sub), MsgBoxResult.Ok, MsgBoxResult.Ok)
                            main.Search_Btn.PerformClick()
                            ' This counts exact matches, so both buttons must give the same
                            ' message text.
                            Assert.Equal(2, answers.Messages.Where(Function(m) m = "This part is still under construction").Count())
                        End Using
                    End Sub)
    End Sub

    <Fact>
    Public Sub Glossary_opens_changes_direction_and_is_saved_on_close()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        Dim entries As New List(Of String)
                        ' The source terms are zero-padded (term001), but the targets are not
                        ' (terme1), so the two sides sort differently once the direction is
                        ' changed.
                        For i = 1 To 210
                            entries.Add("term" & i.ToString("000") & vbTab & "terme" & i)
                        Next
                        Dim glossary = Work_File("glossary.txt", entries.ToArray())
                        ' The only answer goes to the Open dialog. The glossary window that
                        ' follows must be shown without being modal, or the empty queue would
                        ' cancel it and Dispose would fail.
                        Using answers As New Dialog_Answers(glossary)
                            main.OpenGlossaryToolStripMenuItem.PerformClick()
                        End Using
                        Dim shown = My.Forms.Open_Glossary_Form.Glossary_Display_Box.Text
                        Assert.True(My.Forms.Open_Glossary_Form.Visible)
                        ' The display starts at the first entry and lists 200 of the 210, so
                        ' term201 is absent.
                        Assert.StartsWith("term001", shown)
                        Assert.Contains("term200", shown)
                        Assert.DoesNotContain("term201", shown)

                        main.ChangeGlossaryDirectionToolStripMenuItem.PerformClick()
                        ' After the change the target side leads. Sorted as strings, "terme1"
                        ' comes first and is followed by a space.
                        Assert.StartsWith("terme1 ", My.Forms.Open_Glossary_Form.Glossary_Display_Box.Text)
                        ' The glossary window's own direction button swaps it back, just like the
                        ' menu item.
                        My.Forms.Open_Glossary_Form.Chng_Dir_Btn.PerformClick()
                        Assert.StartsWith("term001", My.Forms.Open_Glossary_Form.Glossary_Display_Box.Text)
                        main.ChangeGlossaryDirectionToolStripMenuItem.PerformClick()
                        ' The third change leaves the glossary reversed. String order puts terme1
                        ' before terme10 before terme100, so the first three slots are Nothing,
                        ' terme1 and terme10.
                        Assert.Equal(New String() {Nothing, "terme1", "terme10"}, main.Active_Glossary_Eng.Take(3).ToArray())

                        ' No answer set is active here, so closing must save without a dialog,
                        ' which would otherwise block until the timeout.
                        main.CloseGlossaryToolStripMenuItem.PerformClick()
                        Assert.Equal("", main.Active_Glossary)
                        Assert.Equal(210, Lines_Of(glossary).Length)
                        ' The glossary is written in its current reversed direction and sorted
                        ' order, one line per entry.
                        Assert.Equal("terme1" & vbTab & "term001", Lines_Of(glossary)(0))
                    End Sub)
    End Sub

    <Fact>
    Public Sub Glossary_lists_its_last_entry_and_drops_a_repeated_one()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        ' The leaf pair appears twice and omega is the last line of the file.
                        Using answers As New Dialog_Answers(Work_File("glossary.txt", "alpha" & vbTab & "alpha", "leaf" & vbTab & "feuille", "leaf" & vbTab & "feuille", "omega" & vbTab & "oméga"))
                            main.OpenGlossaryToolStripMenuItem.PerformClick()
                        End Using
                        Assert.Contains("oméga", My.Forms.Open_Glossary_Form.Glossary_Display_Box.Text)
                        ' The repeated leaf pair is kept once, leaving three entries after the
                        ' empty slot 0.
                        Assert.Equal(New String() {Nothing, "alpha", "leaf", "omega"}, main.Active_Glossary_Eng)
                    End Sub)
    End Sub

    <Fact>
    Public Sub TMX_import_adds_the_units_and_keeps_the_incomplete_ones_apart()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        ' Sorted, this TM is Maybe then Yes.
                        Open_TM(main, "Yes" & vbTab & "Oui", "Maybe" & vbTab & "Peut-être")
                        main.First_Seg.PerformClick()
                        ' Each unit starts at a "<TU>" line with one "<seg l=...>" line per
                        ' language. The second unit has only an English segment.
                        Dim tmx = Work_File("import.tmx", "<body>", "<TU>", "<seg l=""en""> Good morning.", "<seg l=""fr""> Bonjour.",
                                            "<TU>", "<seg l=""en""> Left alone.",
                                            "<TU>", "<seg l=""en""> Thank you.", "<seg l=""fr""> Merci.", "</body>")
                        ' Answers are used in the order the dialogs appear: Ok for a first message
                        ' box, the TMX path for the file dialog, then Ok for the message naming
                        ' the unimported file.
                        Using answers As New Dialog_Answers(MsgBoxResult.Ok, tmx, MsgBoxResult.Ok)
                            main.FromATMXFileToolStripMenuItem.PerformClick()
                            answers.Assert_Said("Unimported_Segments_1.txt")
                        End Using
                        ' Only the two complete units are added, making 4. They sort into the
                        ' existing pairs with targets kept alongside.
                        Assert.Equal(4L, main.Last_Seg_No)
                        Assert.Equal(New String() {Nothing, "Good morning.", "Maybe", "Thank you.", "Yes"}, main.Active_TM_Eng)
                        Assert.Equal(New String() {Nothing, "Bonjour.", "Peut-être", "Merci.", "Oui"}, main.Active_TM_Arb)
                        ' The incomplete unit's text is written to that file in Work_Folder.
                        Assert.Contains("Left alone.", File.ReadAllText(Work_Folder & "Unimported_Segments_1.txt"))

                    End Sub)
        ' On a fresh start the units fill the TM from TU 1; with no incomplete unit, no file of them
        ' is kept.
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        ' A new folder and a fresh window with no TM open. This file has no
                        ' "<body>" line at the start, and the path is the only answer, so no
                        ' message box may appear.
                        Using answers As New Dialog_Answers(Work_File("complete.tmx", "<TU>", "<seg l=""en""> No.", "<seg l=""fr""> Non.", "</body>"))
                            main.FromATMXFileToolStripMenuItem.PerformClick()
                        End Using
                        Assert.Equal(New String() {Nothing, "No."}, main.Active_TM_Eng)
                        Assert.Equal("1", main.Last_Seg_Number.Text)
                        ' No file whose name contains "Unimported" is left in the folder.
                        Assert.Empty(Directory.GetFiles(Work_Folder, "*Unimported*"))
                    End Sub)
    End Sub

    <Fact>
    Public Sub PowerPoint_and_Google_are_under_construction()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        ' Two Ok answers for the two message boxes. Each Assert_Said checks a
                        ' substring of the message as that button words it.
                        Using answers As New Dialog_Answers(MsgBoxResult.Ok, MsgBoxResult.Ok)
                            main.TranslateAnMSPowerPointFileToolStripMenuItem.PerformClick()
                            main.Google_translate_btn.PerformClick()
                            answers.Assert_Said("This part of the program is still under Construction.")
                            answers.Assert_Said("This part of the program is still under constrution.")
                        End Using
                    End Sub)
    End Sub

    <Fact>
    Public Sub Text_direction_buttons_align_their_boxes_and_every_hint_shows_and_goes()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        ' Each pair of buttons sets the alignment of its own segment box.
                        main.Eng_Seg_Text_Dir_Right_Btn.PerformClick()
                        Assert.Equal(HorizontalAlignment.Right, main.Eng_Seg.TextAlign)
                        main.Eng_Seg_Text_Dir_Left_Btn.PerformClick()
                        Assert.Equal(HorizontalAlignment.Left, main.Eng_Seg.TextAlign)
                        main.Arb_Seg_Text_Dir_Right_Btn.PerformClick()
                        Assert.Equal(HorizontalAlignment.Right, main.Arb_Seg.TextAlign)
                        main.Arb_Seg_Text_Dir_Left_Btn.PerformClick()
                        Assert.Equal(HorizontalAlignment.Left, main.Arb_Seg.TextAlign)

                        ' Every button in this list must show a hint on hover and hide it on
                        ' leave.
                        For Each button As Control In New Control() {main.Eng_Seg_Text_Dir_Right_Btn, main.Eng_Seg_Text_Dir_Left_Btn, main.Arb_Seg_Text_Dir_Right_Btn,
                                                                     main.Arb_Seg_Text_Dir_Left_Btn, main.Chng_Dir_Btn, main.Search_Btn, main.First_Seg, main.Last_Seg,
                                                                     main.Next_Seg, main.Previos_Seg, main.Reverse_Btn, main.Delete_Btn, main.Add_New_TU_Btn,
                                                                     main.Bing_Translator_Btn, main.Languages_btn, main.Google_translate_btn}
                            ' Hover calls Control's protected OnMouseHover through reflection,
                            ' which raises MouseHover as a real pointer would.
                            Hover(button)
                            ' The button's name is the failure message, so a failing assert names
                            ' the button without a hint.
                            Assert.True(main.Btn_Description.Visible, button.Name)
                            Assert.NotEqual("", main.Btn_Description.Text)
                            ' Leaving must both hide the hint and clear its text.
                            Hover(button, Leave:=True)
                            Assert.False(main.Btn_Description.Visible, button.Name)
                            Assert.Equal("", main.Btn_Description.Text)
                        Next
                    End Sub)
    End Sub

    <Fact>
    Public Sub Exit_writes_the_settings_and_saves_what_the_user_keeps()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        ' The TM and the glossary are opened first, so Exit has both to deal with.
                        Dim tm = Open_TM(main, "One" & vbTab & "Un")
                        Dim glossary = Work_File("glossary.txt", "one" & vbTab & "un")
                        Using answers As New Dialog_Answers(glossary)
                            main.OpenGlossaryToolStripMenuItem.PerformClick()
                        End Using
                        ' The glossary is reversed before Exit, so the saved file shows the
                        ' direction it was in.
                        main.ChangeGlossaryDirectionToolStripMenuItem.PerformClick()
                        ' The value is set only in memory, so finding it in the settings file
                        ' proves that Exit writes the settings.
                        main.Search_Type = "Linear"
                        main.Eng_Seg.Text = "Two"
                        main.Arb_Seg.Text = "Deux"
                        ' Adding a TU leaves the TM changed, which makes Exit ask the question
                        ' answered by Yes below.
                        main.Add_New_TU_Btn.PerformClick()

                        Using answers As New Dialog_Answers(MsgBoxResult.Yes)
                            main.ExitToolStripMenuItem.PerformClick()
                            answers.Assert_Said("Additions/changes have been made to the TM.")
                        End Using
                        Assert.False(main.Visible)
                        ' The relative path resolves in Work_Folder, because Run_Program makes it
                        ' the current directory. The thirteenth line holds Search_Type written in
                        ' quotes.
                        Assert.Equal("""Linear""", Lines_Of("HandyTranslator.ini")(12))
                        Assert.Equal(2, Lines_Of(tm).Length)
                        ' The glossary was saved in its reversed direction.
                        Assert.Equal("un" & vbTab & "one", Lines_Of(glossary)(0))
                    End Sub)
    End Sub

End Class
