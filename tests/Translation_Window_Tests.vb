Imports Microsoft.Office.Interop

''' <summary>
''' The translation window's jobs and the main window's Word jobs, run from the main window as the
''' program joins them, on the Word stand-in.
''' </summary>
Public Class Translation_Window_Tests

    ''' <summary>
    ''' Each entry is a source sentence and its translation joined by a tab. The third source begins
    ''' with the whole of the second, so "The house is big." has two matches, its exact pair and the
    ''' longer one. That is why the first test sees a second closest match and no third. "Good
    ''' morning." has only its exact pair.
    ''' </summary>
    Private Shared ReadOnly Memory() As String = {"Good morning." & vbTab & "Bonjour.", "The house is big." & vbTab & "La maison est grande.",
                                                  "The house is big and red." & vbTab & "La maison est grande et rouge."}

    ''' <summary>
    ''' Presses a key in the target box, where the translator types: the key goes down, and what
    ''' it types (Enter's line break) follows unless the key down suppressed it.
    ''' </summary>
    Private Shared Sub Press(ByVal window As Trns_Form, ByVal key As Keys)
        ' WndProc is protected, so it is fetched from Control by reflection. Invoking that
        ' MethodInfo still dispatches to the box's own override, so the box handles the messages
        ' as if Windows had delivered them, with its key events included.
        Dim handler = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Reading box.Handle below creates the box's window handle if it has none yet, so each
        ' message is addressed to a real handle.
        Dim box As Control = window.Target_Box
        ' &H100 is WM_KEYDOWN, with the key code as wParam. It is handled as a key down, which is
        ' where the window reacts to Enter, Escape, Page Up and Page Down in the tests below.
        handler.Invoke(box, New Object() {Message.Create(box.Handle, &H100, New IntPtr(key), IntPtr.Zero)})
        ' &H102 is WM_CHAR, and 13 is the carriage return that Enter types. It is sent only for
        ' Enter, so Page Up, Page Down and Escape arrive as key downs alone. Because it follows
        ' the key down, a line break the window did not suppress would land in whatever the target
        ' box holds after the accept.
        If key = Keys.Enter Then handler.Invoke(box, New Object() {Message.Create(box.Handle, &H102, New IntPtr(13), IntPtr.Zero)})
    End Sub

    <Fact>
    Public Sub Translating_a_document_opens_it_with_its_closest_TM_matches()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        ' The first sentence has two matches in Memory and the second has one, so
                        ' the window opens on an exact match with a second choice offered.
                        Dim letter = Work_File("letter.txt", "The house is big. Good morning.")
                        ' Before any memory is open, the menu item only shows a message. The
                        ' single Ok answer dismisses it, and Assert_Said checks its text.
                        Using answers As New Dialog_Answers(MsgBoxResult.Ok)
                            main.TranslateANewWordDocumentToolStripMenuItem.PerformClick()
                            answers.Assert_Said("You must open a translation memory first!")
                        End Using

                        Open_TM(main, Memory)
                        ' The delegate receives the translation window while it is open. Main is
                        ' already hidden and Word is running, so these assertions see the program
                        ' in the middle of a translation.
                        Translate_Document(main, letter, Sub(window)
                                                             Assert.False(main.Visible)
                                                             Assert.True(main.Is_MSWord_Running())
                                                             Assert.Equal("The house is big.", window.Source_Box.Text)
                                                             Assert.Equal("La maison est grande.", window.Target_Box.Text)
                                                             ' An exact match reads "100%" on Result_Btn and
                                                             ' colours the target box olive.
                                                             Assert.Equal("100%", window.Result_Btn.Text)
                                                             Assert.Equal(System.Drawing.Color.Olive, window.Target_Box.BackColor)
                                                             ' Closest_2 is visible because two Memory entries
                                                             ' match "The house is big.". Closest_3 stays hidden
                                                             ' because there is no third.
                                                             Assert.True(window.Closest_2.Visible)
                                                             Assert.False(window.Closest_3.Visible)
                                                             ' Checking the second choice swaps in the longer
                                                             ' pair's translation and its score. The expected
                                                             ' text is built from Closest_Percentage_2, so it
                                                             ' follows whatever that score is rather than a fixed
                                                             ' number.
                                                             window.Closest_2.Checked = True
                                                             Assert.Equal("La maison est grande et rouge.", window.Target_Box.Text)
                                                             Assert.Equal(window.Closest_Percentage_2 & "%", window.Result_Btn.Text)
                                                             ' End closes the window, and main is visible again
                                                             ' once the delegate returns.
                                                             window.End_Btn.PerformClick()
                                                         End Sub)
                        Assert.True(main.Visible)
                    End Sub)
    End Sub

    <Fact>
    Public Sub Accept_writes_the_translation_behind_hidden_markers_and_adds_it_to_the_TM()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        Open_TM(main, Memory)
                        ' "A new sentence here." has no entry in Memory, hence "0%". "Good
                        ' morning." is the exact match the window moves to after the accept.
                        Dim letter = Work_File("letter.txt", "A new sentence here. Good morning.")
                        Translate_Document(main, letter, Sub(window)
                                                             Assert.Equal("0%", window.Result_Btn.Text)
                                                             Using answers As New Dialog_Answers(MsgBoxResult.Ok)
                                                                 ' Accepting with an empty target is refused with a
                                                                 ' message and leaves the document unchanged.
                                                                 window.Accept_Btn.PerformClick()
                                                                 answers.Assert_Said("Please enter some translation")
                                                             End Using
                                                             window.Target_Box.Text = "Une nouvelle phrase ici."
                                                             ' Enter in the target box accepts, as Accept_Btn
                                                             ' does.
                                                             Press(window, Keys.Enter)
                                                             ' The accepted sentence is wrapped as
                                                             ' {{source||translation}} in place. The trailing
                                                             ' vbCr is the end mark of Word's last paragraph,
                                                             ' which Document_Text includes.
                                                             Assert.Equal("{{A new sentence here.||Une nouvelle phrase ici.}} Good morning." & vbCr, Document_Text())
                                                             Dim document = main.App.ActiveDocument
                                                             ' Word reports Font.Hidden as -1 for true and 0 for
                                                             ' false. Counting characters: "{{" (2) plus "A new
                                                             ' sentence here." (20) plus "||" (2) makes 24, so
                                                             ' 0–24 is hidden. The 24 characters of "Une nouvelle
                                                             ' phrase ici." run from 24 to 48 and stay visible.
                                                             ' "}}" at 48–50 is hidden again.
                                                             Assert.Equal(-1, document.Range(0, 24).Font.Hidden)
                                                             Assert.Equal(0, document.Range(24, 48).Font.Hidden)
                                                             Assert.Equal(-1, document.Range(48, 50).Font.Hidden)
                                                             ' The accepted translation is also added to the
                                                             ' memory's list of translations.
                                                             Assert.Contains("Une nouvelle phrase ici.", main.Active_TM_Arb)
                                                             ' Memory started with three pairs, so the accepted
                                                             ' pair makes the last segment number 4.
                                                             Assert.Equal(4L, main.Last_Seg_No)
                                                             ' After accepting, the window has already moved on
                                                             ' to the next sentence.
                                                             Assert.Equal("Good morning.", window.Source_Box.Text)

                                                             ' Accept & Update on the translated sentence puts the new translation in both.
                                                             window.Previous_Btn.PerformClick()
                                                             ' On an already translated sentence the window shows
                                                             ' Accept_and_Update_Btn, and the target box holds
                                                             ' the translation stored in the pair.
                                                             Assert.True(window.Accept_and_Update_Btn.Visible)
                                                             Assert.Equal("Une nouvelle phrase ici.", window.Target_Box.Text)
                                                             window.Target_Box.Text = "Une phrase nouvelle."
                                                             window.Accept_and_Update_Btn.PerformClick()
                                                             Assert.StartsWith("{{A new sentence here.||Une phrase nouvelle.}} Good morning.", Document_Text())
                                                             Assert.Contains("Une phrase nouvelle.", main.Active_TM_Arb)

                                                             ' Accept with both boxes blank only closes the window.
                                                             Dim Text_Before = Document_Text(), TUs_Before = main.Last_Seg_No
                                                             ' Single spaces are enough to count as blank here.
                                                             window.Source_Box.Text = " "
                                                             window.Target_Box.Text = " "
                                                             window.Accept_Btn.PerformClick()
                                                             ' The window is hidden, not moved to another
                                                             ' sentence.
                                                             Assert.False(window.Visible)
                                                             Assert.Equal(Text_Before, Document_Text())
                                                             Assert.Equal(TUs_Before, main.Last_Seg_No)
                                                         End Sub)
                        ' Leaving Word saves the document with its markers.
                        main.Close_Applications()
                        ' After Close_Applications the file on disk holds the pair markers as
                        ' plain text, carrying the translation written by Accept & Update.
                        Assert.StartsWith("{{A new sentence here.||Une phrase nouvelle.}} Good morning.", File.ReadAllText(letter))
                    End Sub)
    End Sub

    <Fact>
    Public Sub Enter_accepts_without_typing_a_line_break_and_Esc_exits()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        Open_TM(main, Memory)
                        ' "Good morning." comes first and its exact match is already in the target
                        ' box, so Enter alone accepts it.
                        Translate_Document(main, Work_File("letter.txt", "Good morning. The house is big."), Sub(window)
                                                                                                                  Press(window, Keys.Enter)
                                                                                                                  ' The next sentence's exact match fills the target
                                                                                                                  ' box with nothing added. A typed line break would
                                                                                                                  ' have been appended to this text, so the equality
                                                                                                                  ' shows that Enter's character was suppressed.
                                                                                                                  Assert.Equal("La maison est grande.", window.Target_Box.Text)
                                                                                                                  ' Escape leaves the translation window without
                                                                                                                  ' accepting, and main is shown again.
                                                                                                                  Press(window, Keys.Escape)
                                                                                                                  Assert.False(window.Visible)
                                                                                                              End Sub)
                        Assert.True(main.Visible)
                    End Sub)
    End Sub

    <Fact>
    Public Sub Next_and_Previous_skip_and_go_back()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        Open_TM(main, Memory)
                        ' Four sentences, of which only the first two have matches in Memory.
                        Dim letter = Work_File("letter.txt", "Good morning. The house is big. Two more lines. Three.")
                        Translate_Document(main, letter, Sub(window)
                                                             ' Enter accepts "Good morning." with "Bonjour.".
                                                             Press(window, Keys.Enter)
                                                             ' Untranslated sentences are compared trimmed, so
                                                             ' spaces around them in the box do not matter.
                                                             Assert.Equal("The house is big.", window.Source_Box.Text.Trim)
                                                             ' Page Down skips "The house is big." without
                                                             ' writing anything, as Next_Btn does on the
                                                             ' following line.
                                                             Press(window, Keys.PageDown)
                                                             Assert.Equal("Two more lines.", window.Source_Box.Text.Trim)
                                                             window.Next_Btn.PerformClick()
                                                             Assert.Equal("Three.", window.Source_Box.Text.Trim)
                                                             ' Page Up goes back one sentence, as Previous_Btn
                                                             ' does.
                                                             Press(window, Keys.PageUp)
                                                             Assert.Equal("Two more lines.", window.Source_Box.Text.Trim)
                                                             ' A skipped sentence after a translated pair is read without the pair.
                                                             window.Previous_Btn.PerformClick()
                                                             ' Going back over the skipped sentence reads it
                                                             ' alone, not joined to the "Good morning." pair
                                                             ' before it, and its exact match is found again.
                                                             Assert.Equal("The house is big.", window.Source_Box.Text.Trim)
                                                             Assert.Equal("100%", window.Result_Btn.Text)
                                                             ' Accepting it now turns it into a pair and moves on
                                                             ' to "Two more lines.".
                                                             Press(window, Keys.Enter)
                                                             Assert.Equal("Two more lines.", window.Source_Box.Text.Trim)
                                                             ' Right after a translated pair, the pair is read.
                                                             window.Previous_Btn.PerformClick()
                                                             ' Now that the sentence is a pair, the source and
                                                             ' target boxes hold its two halves exactly, with no
                                                             ' trimming needed.
                                                             Assert.Equal("The house is big.", window.Source_Box.Text)
                                                             Assert.Equal("La maison est grande.", window.Target_Box.Text)
                                                             Assert.True(window.Accept_and_Update_Btn.Visible)
                                                         End Sub)
                        ' Only the two accepted sentences became pairs, and the two skipped ones
                        ' remain plain text at the end.
                        Assert.StartsWith("{{Good morning.||Bonjour.}} {{The house is big.||La maison est grande.}} ", Document_Text())
                        Assert.EndsWith(" Two more lines. Three." & vbCr, Document_Text())
                    End Sub)
    End Sub

    <Fact>
    Public Sub Text_running_into_a_translated_pair_is_read_without_it()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        Open_TM(main, Memory)
                        ' The letter already contains a pair in the middle of plain text.
                        Translate_Document(main, Work_File("letter.txt", "Dear Sir {{Good morning.||Bonjour.}} Bye."), Sub(window)
                                                                                                                       ' Reading starts at "Dear Sir", which has no full
                                                                                                                       ' stop and runs straight into the pair. The pair's
                                                                                                                       ' text is not taken into this sentence.
                                                                                                                       Assert.Equal("Dear Sir", window.Source_Box.Text.Trim)
                                                                                                                       window.Target_Box.Text = "Cher Monsieur"
                                                                                                                       ' Accepting wraps "Dear Sir" in its own pair. The
                                                                                                                       ' window then moves to the existing pair and treats
                                                                                                                       ' it as translated.
                                                                                                                       Press(window, Keys.Enter)
                                                                                                                       Assert.Equal("Good morning.", window.Source_Box.Text)
                                                                                                                       Assert.True(window.Accept_and_Update_Btn.Visible)
                                                                                                                   End Sub)
                        ' The old pair is left as it was, and the space between the two pairs is
                        ' kept.
                        Assert.Equal("{{Dear Sir||Cher Monsieur}} {{Good morning.||Bonjour.}} Bye." & vbCr, Document_Text())
                    End Sub)
    End Sub

    <Fact>
    Public Sub A_sentence_and_its_notes_keep_their_first_character_and_place()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        Open_TM(main, Memory)
                        ' "42." has no letters, and "A" stands before a tab; these are the two
                        ' cases the assertions after the Enters cover.
                        Translate_Document(main, Work_File("letter.txt", "Good morning. The house is big. 42. A" & vbTab & "list item."), Sub(window)
                                                                                                                                           Dim document = main.App.ActiveDocument
                                                                                                                                           ' Offset 30 counts from the document's start and
                                                                                                                                           ' falls inside "The house is big.". The footnote
                                                                                                                                           ' added there, with "A note." as its text, therefore
                                                                                                                                           ' belongs to the second sentence.
                                                                                                                                           document.Footnotes.Add(document.Range(30, 30), , "A note.")
                                                                                                                                           ' The two Enters accept "Good morning." and "The
                                                                                                                                           ' house is big." with their exact matches.
                                                                                                                                           Press(window, Keys.Enter)
                                                                                                                                           Press(window, Keys.Enter)
                                                                                                                                           ' A sentence without letters is passed over, and a letter before a tab is a sentence of its
                                                                                                                                           ' own, also when read backwards.
                                                                                                                                           Assert.Equal("A", window.Source_Box.Text.Trim)
                                                                                                                                           ' Page Down moves from "A" to "list item.", so the
                                                                                                                                           ' tab splits the two into separate sentences.
                                                                                                                                           Press(window, Keys.PageDown)
                                                                                                                                           Assert.Equal("list item.", window.Source_Box.Text.Trim)
                                                                                                                                           ' Page Up returns to "A" alone. It neither joins it
                                                                                                                                           ' to "list item." nor steps back to "42.".
                                                                                                                                           Press(window, Keys.PageUp)
                                                                                                                                           Assert.Equal("A", window.Source_Box.Text.Trim)
                                                                                                                                           ' The note follows the translation, inside its pair.
                                                                                                                                           Dim Translation_End = Document_Text().IndexOf("La maison est grande.") + "La maison est grande.".Length
                                                                                                                                           ' Exactly one footnote sits there, so the note moved
                                                                                                                                           ' into the pair after the translation, without a
                                                                                                                                           ' duplicate.
                                                                                                                                           Assert.Equal(1, document.Range(Translation_End, Translation_End + 1).Footnotes.Count)
                                                                                                                                       End Sub)
                    End Sub)
    End Sub

    <Fact>
    Public Sub Expand_and_Shrink_change_the_segment()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        Open_TM(main, Memory)
                        Dim letter = Work_File("letter.txt", "First part. Second part. Good morning.")
                        Translate_Document(main, letter, Sub(window)
                                                             ' Expand_Btn2 joins the next sentence to the current
                                                             ' one, and Shrink_Btn takes it off again.
                                                             window.Expand_Btn2.PerformClick()
                                                             Assert.Equal("First part. Second part.", window.Source_Box.Text.Trim)
                                                             window.Shrink_Btn.PerformClick()
                                                             Assert.Equal("First part.", window.Source_Box.Text.Trim)
                                                             window.Target_Box.Text = "Première partie."
                                                             ' Accept makes "First part." a pair, and Previous
                                                             ' returns to it.
                                                             window.Accept_Btn.PerformClick()
                                                             window.Previous_Btn.PerformClick()
                                                             ' Two Ok answers, one for each refusal that follows,
                                                             ' in the order the clicks raise them.
                                                             Using answers As New Dialog_Answers(MsgBoxResult.Ok, MsgBoxResult.Ok)
                                                                 window.Expand_Btn2.PerformClick()
                                                                 window.Shrink_Btn.PerformClick()
                                                                 ' A translated pair can be neither expanded nor
                                                                 ' shrunk.
                                                                 answers.Assert_Said("Cannot expand")
                                                                 answers.Assert_Said("Cannot shrink a previously translated sentence.")
                                                             End Using
                                                         End Sub)
                    End Sub)
    End Sub

    <Fact>
    Public Sub Search_type_and_TM_direction_changes_search_again()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        Open_TM(main, Memory)
                        ' French text searched against the English-to-French memory finds nothing,
                        ' hence "0%".
                        Dim letter = Work_File("lettre.txt", "Bonjour. La maison est grande.")
                        Translate_Document(main, letter, Sub(window)
                                                             Assert.Equal("0%", window.Result_Btn.Text)
                                                             Using answers As New Dialog_Answers(MsgBoxResult.Ok)
                                                                 ' The single Ok answers the message this change
                                                                 ' shows.
                                                                 window.Change_Search_Type_Btn.PerformClick()
                                                             End Using
                                                             ' Main's setting and the window's label both report
                                                             ' the new search type.
                                                             Assert.Equal("Linear", main.Search_Type)
                                                             Assert.Equal("Linear", window.Search_Type_Lbl.Text)
                                                             Using answers As New Dialog_Answers(MsgBoxResult.Ok, MsgBoxResult.Ok)
                                                                 ' Button1 reverses the memory's direction, and its
                                                                 ' two messages are answered. The current sentence is
                                                                 ' then searched again, so "Bonjour." finds "Good
                                                                 ' morning." exactly.
                                                                 window.Button1.PerformClick()
                                                             End Using
                                                             Assert.Equal("Reversed_Direction", main.TM_Direction)
                                                             Assert.Equal("Bonjour.", window.Source_Box.Text)
                                                             Assert.Equal("Good morning.", window.Target_Box.Text)
                                                             Assert.Equal("100%", window.Result_Btn.Text)
                                                             Using answers As New Dialog_Answers(MsgBoxResult.Ok)
                                                                 window.Change_Search_Type_Btn.PerformClick()
                                                             End Using
                                                             ' The second change flips the type back to "Binary",
                                                             ' and the exact match survives the new search.
                                                             Assert.Equal("Binary", main.Search_Type)
                                                             Assert.Equal("Good morning.", window.Target_Box.Text)
                                                         End Sub)
                    End Sub)
    End Sub

    <Fact>
    Public Sub Show_source_and_Clean_up_work_on_the_hidden_text()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        Open_TM(main, Memory)
                        Dim letter = Work_File("letter.txt", "Good morning. The house is big.")
                        Translate_Document(main, letter, Sub(window)
                                                             ' Accepting the first sentence with its exact match
                                                             ' writes its pair, so the document begins with the
                                                             ' "{{" marker.
                                                             window.Accept_Btn.PerformClick()
                                                             ' The same Range is read again after each click, so
                                                             ' each read gives the current size of those two
                                                             ' marker characters.
                                                             Dim markers = main.App.ActiveDocument.Range(0, 2)
                                                             ' The markers sit at 1 point. Show Source raises
                                                             ' them to 12, and a second click brings them back to
                                                             ' 1.
                                                             Assert.Equal(1.0F, markers.Font.Size)
                                                             window.Show_Source_Btn.PerformClick()
                                                             Assert.Equal(12.0F, markers.Font.Size)
                                                             window.Show_Source_Btn.PerformClick()
                                                             Assert.Equal(1.0F, markers.Font.Size)
                                                             ' The source box font is set to 17 points now, so
                                                             ' the settings file written later can be checked for
                                                             ' it.
                                                             window.Source_Box.Font = New System.Drawing.Font(window.Source_Box.Font.FontFamily, 17.0F)
                                                             Using answers As New Dialog_Answers(MsgBoxResult.Ok, MsgBoxResult.Ok)
                                                                 ' Two Ok answers cover Clean Up's dialogs, and
                                                                 ' Assert_Said checks that the completion message was
                                                                 ' among them.
                                                                 window.Clean_Up_Btn.PerformClick()
                                                                 answers.Assert_Said("All hidden text has been removed from the document.")
                                                             End Using
                                                             Assert.False(window.Visible)
                                                         End Sub)
                        Assert.True(main.Visible)
                        ' Clean Up keeps the pair's translation and the untranslated sentence, and
                        ' drops the markers and the hidden source.
                        Assert.Equal("Bonjour. The house is big." & vbCr, Document_Text())
                        ' No highlighting is left anywhere in the document.
                        Assert.Equal(Word.WdColorIndex.wdNoHighlight, main.App.ActiveDocument.Range.HighlightColorIndex)
                        ' Closing the window, here by Clean Up, keeps its fonts for the settings file.
                        main.ToolStripMenuItem1.PerformClick()
                        ' The fifth line of HandyTranslator.ini holds the 17 set on the source
                        ' box, quoted and with a leading space.
                        Assert.Equal(""" 17""", File.ReadAllLines("HandyTranslator.ini")(4))
                    End Sub)
    End Sub

    <Fact>
    Public Sub Segmentation_characters_end_sentences_and_are_kept()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        Open_TM(main, Memory)
                        ' The settings dialog is answered by an action that fills Settings_Form
                        ' and presses its OK button.
                        Using answers As New Dialog_Answers(New Action(Of Form)(Sub(f)
                                                                                   ' The characters are entered separated by a space.
                                                                                   CType(f, Settings_Form).Segmentation_Chars_Box.Text = "? !"
                                                                                   CType(f, Settings_Form).OK_Btn.PerformClick()
                                                                               End Sub))
                            main.SegmentationTMRulesToolStripMenuItem.PerformClick()
                        End Using
                        ' The third line of the settings file stores them as "?!", with the space
                        ' dropped.
                        Assert.Equal("""?!""", File.ReadAllLines("HandyTranslator.ini")(2))
                        Translate_Document(main, Work_File("letter.txt", "Is it big? Yes it is."), Sub(window)
                                                                                                        ' The sentence ends at "?" and keeps it.
                                                                                                        Assert.Equal("Is it big?", window.Source_Box.Text.Trim)
                                                                                                    End Sub)
                    End Sub)
    End Sub

    <Fact>
    Public Sub Align_previous_translations_and_import_them()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        ' The memory starts with one pair, so the import can be seen to merge into
                        ' it and sort.
                        Open_TM(main, "Yes" & vbTab & "Oui")
                        ' Each file has two paragraphs, and the first paragraph holds two
                        ' sentences.
                        Dim source = Work_File("source.txt", "Good morning. The house is big.", "Thank you.")
                        Dim translation = Work_File("translation.txt", "Bonjour. La maison est grande.", "Merci.")
                        Dim aligned = Work_Folder & "aligned.doc"
                        ' The answers go in order: a message, the source file, a message, the
                        ' translation file, a message, and the path for the aligned document.
                        Using answers As New Dialog_Answers(MsgBoxResult.Ok, source, MsgBoxResult.Ok, translation, MsgBoxResult.Ok, aligned)
                            main.AlignPreviousTranslationsToolStripMenuItem.PerformClick()
                        End Using
                        ' After aligning, the memory name box shows the active memory.
                        Assert.Equal(main.Active_TM, main.TM_Name.Text)
                        ' Closing Word saves the aligned document, which is then read back as
                        ' text.
                        main.Close_Applications()
                        ' Each line is one table row, and Chr(7) follows each cell's text. The
                        ' first paragraphs are split into one row per sentence, and a row of empty
                        ' cells ends the table.
                        Assert.Equal(New String() {"Good morning." & Chr(7) & "Bonjour." & Chr(7), "The house is big." & Chr(7) & "La maison est grande." & Chr(7),
                                                   "Thank you." & Chr(7) & "Merci." & Chr(7), Chr(7) & Chr(7)}, File.ReadAllLines(aligned))

                        Using answers As New Dialog_Answers(MsgBoxResult.Ok, aligned, MsgBoxResult.Ok)
                            ' Importing the aligned document counts three TUs, so the empty last
                            ' row adds none.
                            main.FromAnAlignedDocumentToolStripMenuItem.PerformClick()
                            answers.Assert_Said(" 3 TU's were successfully imported into the current TM.")
                        End Using
                        Assert.Equal(main.Active_TM, main.TM_Name.Text)
                        ' A table's last row is read too; the TM is sorted after the import.
                        Using answers As New Dialog_Answers(MsgBoxResult.Ok, Work_File("row.doc", "See you tomorrow." & Chr(7) & "A demain." & Chr(7)), MsgBoxResult.Ok)
                            main.FromAnAlignedDocumentToolStripMenuItem.PerformClick()
                            answers.Assert_Said(" 1 TU's were successfully imported into the current TM.")
                        End Using
                        ' Entries are held from index 1, with index 0 left Nothing. After the
                        ' import there are 1 + 3 + 1 = 5 sources, in ordinal order: "Good", "See",
                        ' "Thank", "The", "Yes".
                        Assert.Equal(New String() {Nothing, "Good morning.", "See you tomorrow.", "Thank you.", "The house is big.", "Yes"}, main.Active_TM_Eng)
                        ' Translations move with their sources through the sort, so this list
                        ' follows the sources' order, not its own.
                        Assert.Equal(New String() {Nothing, "Bonjour.", "A demain.", "Merci.", "La maison est grande.", "Oui"}, main.Active_TM_Arb)
                    End Sub)
    End Sub

    <Fact>
    Public Sub Languages_Google_and_the_hints_of_the_translation_window()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        Open_TM(main, "Yes" & vbTab & "Oui")
                        Translate_Document(main, Work_File("letter.txt", "Good morning."), Sub(window)
                                                                                               ' An action sets Languages_Frm's new target language
                                                                                               ' to "es" and accepts. The two Ok answers are for
                                                                                               ' the messages from the two Google buttons.
                                                                                               Using answers As New Dialog_Answers(New Action(Of Form)(Sub(f)
                                                                                                                                                          CType(f, Languages_Frm).New_Target_Language.Text = "es"
                                                                                                                                                          CType(f, Languages_Frm).Accept_Btn.PerformClick()
                                                                                                                                                      End Sub), MsgBoxResult.Ok, MsgBoxResult.Ok)
                                                                                                   window.Languages_btn.PerformClick()
                                                                                                   window.Google_translate_btn.PerformClick()
                                                                                                   window.Google_Translate_All_Btn.PerformClick()
                                                                                                   ' Each Google button only shows this message, so it
                                                                                                   ' is counted exactly twice.
                                                                                                   Assert.Equal(2, answers.Messages.Where(Function(m) m = "This part of the program is still under constrution.").Count())
                                                                                               End Using
                                                                                               Assert.Equal("es", main.Target_Language)
                                                                                               ' The sentence stays read while the dialogs hold the focus.
                                                                                               Assert.Equal("Good morning.", window.Source_Box.Text.Trim)

                                                                                               ' Each listed button carries a description. Hovering
                                                                                               ' must show Btn_Description with some text, and
                                                                                               ' leaving must hide it. button.Name labels any
                                                                                               ' failing assertion.
                                                                                               For Each button As Control In New Control() {window.Bing_Translator_Btn, window.Bing_Translate_All_Btn, window.Google_translate_btn,
                                                                                                                                            window.Google_Translate_All_Btn, window.Languages_btn, window.Next_Btn, window.Previous_Btn,
                                                                                                                                            window.Source_Box_Text_Dir_Left_Btn, window.Source_Box_Text_Dir_Right_Btn,
                                                                                                                                            window.Target_Box_Text_Dir_Left_Btn, window.Target_Box_Text_Dir_Right_Btn}
                                                                                                   Hover(button)
                                                                                                   Assert.True(window.Btn_Description.Visible, button.Name)
                                                                                                   Assert.NotEqual("", window.Btn_Description.Text)
                                                                                                   Hover(button, Leave:=True)
                                                                                                   Assert.False(window.Btn_Description.Visible, button.Name)
                                                                                               Next
                                                                                               ' The expand button and the fourth match show their own text only.
                                                                                               Hover(window.Expand_Btn2)
                                                                                               ' The expand button shows exactly its own name, with
                                                                                               ' nothing added.
                                                                                               Assert.Equal("Expand Segment", window.Btn_Description.Text)
                                                                                               Hover(window.Closest_4)
                                                                                               ' The fourth match's description does not mention
                                                                                               ' the search type.
                                                                                               Assert.DoesNotContain("search type", window.Btn_Description.Text)

                                                                                               ' Halved, restored by a drag back, then halved again.
                                                                                               Dim Full_Height = window.Height, Heights As New List(Of Integer)
                                                                                               For Each Height In New Integer() {Full_Height \ 2, Full_Height, Full_Height \ 2}
                                                                                                   ' OnResizeBegin and OnResizeEnd are protected, so
                                                                                                   ' they are called by reflection around the height
                                                                                                   ' change, as a drag of the border raises them. This
                                                                                                   ' lets the window's own resize handling run on each
                                                                                                   ' pass.
                                                                                                   GetType(Form).GetMethod("OnResizeBegin", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(window, New Object() {EventArgs.Empty})
                                                                                                   window.Height = Height
                                                                                                   GetType(Form).GetMethod("OnResizeEnd", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(window, New Object() {EventArgs.Empty})
                                                                                                   Heights.Add(window.Height)
                                                                                               Next
                                                                                               ' The first and third heights must agree and the
                                                                                               ' middle must be the full height. The first is taken
                                                                                               ' as measured rather than as Full_Height \ 2, so the
                                                                                               ' window may settle on its own smaller height. With
                                                                                               ' a full height of 600, requests of 300, 600 and 300
                                                                                               ' pass if the results are x, 600 and x, with x below
                                                                                               ' 600.
                                                                                               Assert.Equal({Heights(0), Full_Height, Heights(0)}, Heights)
                                                                                               Assert.True(Heights(0) < Full_Height)
                                                                                           End Sub)
                    End Sub)
    End Sub

End Class
