''' <summary>
''' The main window's translate and Languages buttons, through MT_Warning, MT_Translation_Frm and
''' the service reference, against the translation stand-in.
''' </summary>
Public Class Machine_Translation_Tests

    <Fact>
    Public Sub Translate_button_puts_the_translation_in_the_target_box()
        Using service As New Translation_Service()
            Run_Program(Sub()
                            Dim main = Start_Main_Window()
                            Open_TM(main, "Yes" & vbTab & "Oui")
                            main.Eng_Seg.Text = "This house is red."
                            Using answers As New Dialog_Answers(New Action(Of Form)(Sub(f)
                                                                                       CType(f, MT_Warning).Do_Not_Show_Again_RadBtn.Checked = True
                                                                                       CType(f, MT_Warning).OK_Btn.PerformClick()
                                                                                   End Sub))
                                main.Bing_Translator_Btn.PerformClick()
                            End Using
                            Assert.Equal("Ce maison est rouge.", main.Arb_Seg.Text)

                            ' The warning is not shown again, and the choice is kept in the settings file.
                            main.Eng_Seg.Text = "Good morning"
                            Using answers As New Dialog_Answers()
                                main.Bing_Translator_Btn.PerformClick()
                            End Using
                            Assert.Equal("Bon matin", main.Arb_Seg.Text)
                            main.Eng_Seg.Text = "Yes"
                            main.Arb_Seg.Text = "Oui"
                            main.ExitToolStripMenuItem.PerformClick()
                            Assert.Equal("""True""", File.ReadAllLines("HandyTranslator.ini")(1))
                        End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Without_the_service_the_failure_is_shown_and_the_target_box_kept()
        Run_Program(Sub()
                        Dim main = Start_Main_Window()
                        main.Eng_Seg.Text = "Hello"
                        main.Arb_Seg.Text = "Kept"
                        Using answers As New Dialog_Answers(New Action(Of Form)(Sub(f) CType(f, MT_Warning).OK_Btn.PerformClick()), MsgBoxResult.Ok)
                            main.Bing_Translator_Btn.PerformClick()
                            answers.Assert_Said("Oops!")
                        End Using
                        Assert.Equal("Kept", main.Arb_Seg.Text)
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
        Using service As New Translation_Service()
            Run_Program(Sub()
                            Dim main = Start_Main_Window()
                            main.Dont_Show_Machine_Translation_Warning_Form = True
                            ' An empty code is refused and the dialog stays open.
                            Using answers As New Dialog_Answers(New Action(Of Form)(Sub(f)
                                                                                       Dim languages = CType(f, Languages_Frm)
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
                            Assert.Equal("es", main.Target_Language)
                            main.Eng_Seg.Text = "The cat is small."
                            main.Bing_Translator_Btn.PerformClick()
                            Assert.Equal("El gato es pequeño.", main.Arb_Seg.Text)

                            ' A pair with no word list answers a fault.
                            main.Target_Language = "xx"
                            Using answers As New Dialog_Answers(MsgBoxResult.Ok)
                                main.Bing_Translator_Btn.PerformClick()
                                answers.Assert_Said("No word list for en-xx")
                            End Using
                        End Sub)
        End Using
    End Sub

End Class
