''' <summary>
''' Machine translation from the main window and the translation window, through MT_Warning,
''' MT_Translation_Frm and the service reference, against the translation stand-in.
''' </summary>
<TestCaseOrderer("WindowsApplication1.By_Name", "Tests")>
Public Class Machine_Translation_Tests
    Implements IClassFixture(Of Translation_Service)

    ''' <summary>
    ''' The fixture is shared by all tests in the class. The three tests that expect translations
    ''' call Start on it. The two Failure tests do not, and they expect the failure message instead;
    ''' their names sort before the other three.
    ''' </summary>
    Private ReadOnly Service As Translation_Service

    Public Sub New(ByVal service As Translation_Service)
        Me.Service = service
    End Sub

    <Fact>
    Public Sub Translate_button_puts_the_translation_in_the_target_box()
        ' The service is started before Run_Program, so the first click of the translate button
        ' gets an answer.
        Service.Start()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        ' The translation memory holds one pair, Yes/Oui. The test later sets the
                        ' two segment boxes to that same pair before it exits the window.
                        Open_TM(main, "Yes" & vbTab & "Oui")
                        main.Eng_Seg.Text = "This house is red."
                        ' The action answers the MT_Warning form. It ticks the radio button and
                        ' clicks OK, so the warning closes and the request goes on to the service,
                        ' whose French answer lands in Arb_Seg.
                        Using answers As New Dialog_Answers(New Action(Of Form)(Sub(f)
                                                                                   CType(f, MT_Warning).Do_Not_Show_Again_RadBtn.Checked = True
                                                                                   CType(f, MT_Warning).OK_Btn.PerformClick()
                                                                               End Sub))
                            main.Bing_Translator_Btn.PerformClick()
                        End Using
                        Assert.Equal("Ce maison est rouge.", main.Arb_Seg.Text)

                        ' The warning is not shown again, and the choice is kept in the settings file.
                        main.Eng_Seg.Text = "Good morning"
                        ' No form answer is given here, because the choice made above is expected
                        ' to keep MT_Warning from showing for this second request.
                        Using answers As New Dialog_Answers()
                            main.Bing_Translator_Btn.PerformClick()
                        End Using
                        Assert.Equal("Bon matin", main.Arb_Seg.Text)
                        main.Eng_Seg.Text = "Yes"
                        main.Arb_Seg.Text = "Oui"
                        main.ExitToolStripMenuItem.PerformClick()
                        ' Index 1 is the settings file's second line. It holds the kept choice,
                        ' with quotes, after the exit menu item has run.
                        Assert.Equal("""True""", File.ReadAllLines("HandyTranslator.ini")(1))
                        End Sub)
    End Sub

    <Fact>
    Public Sub Failure_without_the_service_is_shown_and_the_target_box_kept()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        main.Eng_Seg.Text = "Hello"
                        main.Arb_Seg.Text = "Kept"
                        ' Two answers are given: the form action clicks OK on the warning, and
                        ' MsgBoxResult.Ok closes the message box that reports the failure.
                        Using answers As New Dialog_Answers(New Action(Of Form)(Sub(f) CType(f, MT_Warning).OK_Btn.PerformClick()), MsgBoxResult.Ok)
                            main.Bing_Translator_Btn.PerformClick()
                            answers.Assert_Said("Oops!")
                        End Using
                        Assert.Equal("Kept", main.Arb_Seg.Text)
                        ' The failed request leaves its outcome in MT_Warning_Result as "Failure",
                        ' while the target box keeps "Kept".
                        Assert.Equal("Failure", main.MT_Warning_Result)

                        ' Cancel on the warning sends nothing.
                        Using answers As New Dialog_Answers(New Action(Of Form)(Sub(f) CType(f, MT_Warning).Cancel_Btn.PerformClick()))
                            main.Bing_Translator_Btn.PerformClick()
                        End Using
                        Assert.Equal("Kept", main.Arb_Seg.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub Languages_button_changes_the_pair_used()
        Service.Start()
        Run_Program(Sub()
                            Dim main = Start_Main_Window()
                            ' Setting the flag directly skips MT_Warning, so the dialog answers
                            ' below cover only Languages_Frm and its message box.
                            main.Dont_Show_Machine_Translation_Warning_Form = True
                            ' An empty code is refused and the dialog stays open.
                            Using answers As New Dialog_Answers(New Action(Of Form)(Sub(f)
                                                                                       Dim languages = CType(f, Languages_Frm)
                                                                                       ' The dialog opens with the current target, "fr". An
                                                                                       ' empty code on Accept brings up the message
                                                                                       ' answered by MsgBoxResult.Ok and leaves the form
                                                                                       ' visible, so the second Accept with "es" is needed
                                                                                       ' to close it.
                                                                                       Assert.Equal("fr", languages.New_Target_Language.Text)
                                                                                       languages.New_Target_Language.Text = ""
                                                                                       languages.Accept_Btn.PerformClick()
                                                                                       Assert.True(f.Visible)
                                                                                       languages.New_Target_Language.Text = "es"
                                                                                       languages.Accept_Btn.PerformClick()
                                                                                   End Sub), MsgBoxResult.Ok)
                                main.Languages_btn.PerformClick()
                                answers.Assert_Said("Please select Source and Target languages")
                            End Using
                            ' The accepted code becomes the main window's Target_Language, which
                            ' is why the next sentence comes back in Spanish.
                            Assert.Equal("es", main.Target_Language)
                            main.Eng_Seg.Text = "The cat is small."
                            main.Bing_Translator_Btn.PerformClick()
                            Assert.Equal("El gato es pequeño.", main.Arb_Seg.Text)

                            ' A pair with no word list answers a fault.
                            main.Target_Language = "xx"
                            Using answers As New Dialog_Answers(MsgBoxResult.Ok)
                                main.Bing_Translator_Btn.PerformClick()
                                ' The message names the pair as source-target: the source "en" and
                                ' the target "xx" set just above.
                                answers.Assert_Said("No word list for en-xx")
                            End Using
                        End Sub)
    End Sub

    <Fact>
    Public Sub Translate_this_sentence_and_translate_all_through_the_service()
        Service.Start()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        Open_TM(main, "Yes" & vbTab & "Oui")
                        ' Each string passed after the file name becomes one paragraph, as the
                        ' vbCr endings in the expected text show. The middle sentence is already a
                        ' {{source||target}} pair.
                        Dim letter = Work_File("letter.txt", "This house is red. {{Good morning.||Bonjour.}} The cat is small.", "Hello world.")
                        Translate_Document(main, letter, Sub(window)
                                                             Using answers As New Dialog_Answers(New Action(Of Form)(Sub(f) CType(f, MT_Warning).OK_Btn.PerformClick()))
                                                                 window.Bing_Translator_Btn.PerformClick()
                                                             End Using
                                                             ' Translating one sentence fills only Target_Box;
                                                             ' Source_Box, trimmed, still shows the first
                                                             ' sentence of the letter.
                                                             Assert.Equal("Ce maison est rouge.", window.Target_Box.Text)
                                                             Assert.Equal("This house is red.", window.Source_Box.Text.Trim)

                                                             ' The warning shows once; the translated pair is passed over.
                                                             Using answers As New Dialog_Answers(New Action(Of Form)(Sub(f) CType(f, MT_Warning).OK_Btn.PerformClick()))
                                                                 window.Bing_Translate_All_Btn.PerformClick()
                                                             End Using
                                                         End Sub)
                        ' Each sentence that was translated is wrapped as {{source||target}} and
                        ' followed by a space. The pair that was already there is left as it was,
                        ' and each paragraph still ends in vbCr.
                        Assert.Equal("{{This house is red.||Ce maison est rouge.}} {{Good morning.||Bonjour.}} {{The cat is small.||Le chat est petit.}} " & vbCr &
                                     "{{Hello world.||Bonjour monde.}} " & vbCr, Document_Text())
                        ' Translate all also adds each new pair to the active translation memory,
                        ' so its target text is found in Active_TM_Arb.
                        Assert.Contains("Le chat est petit.", main.Active_TM_Arb)
                        End Sub)
    End Sub

    <Fact>
    Public Sub Failure_without_the_service_stops_Translate_all()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        Open_TM(main, "Yes" & vbTab & "Oui")
                        main.Dont_Show_Machine_Translation_Warning_Form = True
                        ' The warning flag is set, so Translate all goes straight to the service,
                        ' which is not running; the message box is answered with Ok.
                        Translate_Document(main, Work_File("letter.txt", "This house is red. The cat is small."), Sub(window)
                                                                                                                      Using answers As New Dialog_Answers(MsgBoxResult.Ok)
                                                                                                                          window.Bing_Translate_All_Btn.PerformClick()
                                                                                                                          answers.Assert_Said("Oops!")
                                                                                                                      End Using
                                                                                                                      ' After the failure the window stays on the first
                                                                                                                      ' sentence rather than moving on.
                                                                                                                      Assert.Equal("This house is red.", window.Source_Box.Text.Trim)
                                                                                                                  End Sub)
                        ' The document text is unchanged, with no {{source||target}} pair written,
                        ' so the failure stops Translate all before any sentence is replaced.
                        Assert.Equal("This house is red. The cat is small." & vbCr, Document_Text())
                    End Sub)
    End Sub

End Class
