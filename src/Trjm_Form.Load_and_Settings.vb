' Loads the saved settings when the form opens and writes a default settings file when none can be
' used. Read_INI_File reads HandyTranslator.ini from the current directory through file number 1,
' one value per line in a fixed order. Create_Ini_File_with_Default_Values writes that same order
' back. Both share the form's setting fields, so the write order must match the read order.
' Form_Load runs the read before it decides whether to show the info waiver dialog.
Partial Public Class Trjm_Form
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Array.Sort with two arrays sorts Active_TM_Eng by the myReverserClass comparer and moves
    ''' each Active_TM_Arb entry with its key, so pairs at the same index stay aligned.
    ''' </summary>
    Public Function Sort_Arrays()
        Array.Sort(Active_TM_Eng, Active_TM_Arb, New myReverserClass)
    End Function

    ''' <summary>
    ''' Same keyed sort as Sort_Arrays, for the glossary pair; Active_Glossary_Arb must be at least
    ''' as long as Active_Glossary_Eng.
    ''' </summary>
    Public Function Sort_Glossary_Arrays()
        Array.Sort(Active_Glossary_Eng, Active_Glossary_Arb, New myReverserClass)
    End Function


    Public WithEvents App As Word.Application
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Settings must be loaded first, because Dont_Show_Info_Waiver_Form comes from the file.
        Call Read_INI_File()

        If Dont_Show_Info_Waiver_Form = False Then
            Call Info_Waver_Form.ShowDialog()
        End If
        ' Me.Close has no Exit Sub after it, so Un_say still runs in this handler.
        If User_Chose_To_Start_Program = False Then
            Me.Close()
        End If

        Call Un_say()

    End Sub


    ''' <summary>
    ''' Puts a space after every character, including the last. For example "a;b" becomes "a ; b "
    ''' and an empty string stays empty.
    ''' </summary>
    Function Insert_spaces_between_characters(ByVal m_String As String)

        Dim m As Integer
        Dim m_Spaced_String As String = ""

        m = 0
        While m < Len(m_String)

            m_Spaced_String = m_Spaced_String & m_String.Substring(m, 1) & " "
            m += 1
        End While

        Return (m_Spaced_String)

    End Function
    Sub Read_INI_File()

        Dim INI_Line As String
        Dim INI_Value As String = ""
        Dim INI_Is_Valid As Boolean = False
        ' The path is relative, so the file is found in the process's working directory.
        If My.Computer.FileSystem.FileExists("HandyTranslator.ini") Then


            FileOpen(1, "HandyTranslator.ini", OpenMode.Input)


            If Not EOF(1) Then
                INI_Line = LineInput(1)
                ' WriteLine stores strings inside double quotes, so the quotes are stripped before
                ' comparing.
                INI_Value = INI_Line.Trim({""""c})
                If INI_Value = "" Then
                    Dont_Show_Info_Waiver_Form = True

                Else
                    If INI_Value = "True" Then
                        Dont_Show_Info_Waiver_Form = True

                    Else

                          Dont_Show_Info_Waiver_Form = False
                    End If

                End If



            End If


            If Not EOF(1) Then
                INI_Line = LineInput(1)
                INI_Value = INI_Line.Trim({""""c})
                If INI_Value = "" Then
                    Dont_Show_Machine_Translation_Warning_Form = True

                Else
                    If INI_Value = "True" Then
                        Dont_Show_Machine_Translation_Warning_Form = True

                    Else

                        Dont_Show_Machine_Translation_Warning_Form = False
                    End If

                End If
          
            End If


            If Not EOF(1) Then
                INI_Line = LineInput(1)
                INI_Value = INI_Line.Trim({""""c})
                If INI_Value = "" Then
                    Segmentation_String_in_INI = ""
                Else
                    Segmentation_String_in_INI = INI_Value.Replace(" ", "")
                    INI_Is_Valid = True
                End If

                Segmentation_String = Me.Insert_spaces_between_characters(Segmentation_String_in_INI) + Segmentation_Mandatory_Elements
            End If


            If Not EOF(1) Then
                INI_Line = LineInput(1)
                INI_Value = INI_Line.Trim({""""c})
                If INI_Value = "" Then
                    Source_Segment_Display_Font_Name = "Arial"

                Else
                    Source_Segment_Display_Font_Name = INI_Value
                    INI_Is_Valid = True
                End If
            End If


            ' Val reads the leading number, so "14pt" gives 14. Text that yields 0, such as "abc"
            ' or "", falls back to size 13.
            If Not EOF(1) Then
                INI_Line = LineInput(1)
                INI_Value = INI_Line.Trim({""""c})
                If Val(INI_Value) = 0 Then
                    Source_Segment_Display_Font_Size = 13

                Else
                    Source_Segment_Display_Font_Size = Val(INI_Value)
                    INI_Is_Valid = True
                End If
            End If

            If Not EOF(1) Then
                INI_Line = LineInput(1)
                INI_Value = INI_Line.Trim({""""c})
                If INI_Value = "" Then
                    Target_Segment_Display_Font_Name = "Arial"

                Else
                    Target_Segment_Display_Font_Name = INI_Value
                    INI_Is_Valid = True
                End If
            End If


            If Not EOF(1) Then
                INI_Line = LineInput(1)
                INI_Value = INI_Line.Trim({""""c})
                If Val(INI_Value) = 0 Then
                    Target_Segment_Display_Font_Size = 13

                Else
                    Target_Segment_Display_Font_Size = Val(INI_Value)
                    INI_Is_Valid = True
                End If
            End If


            If Not EOF(1) Then
                INI_Line = LineInput(1)
                INI_Value = INI_Line.Trim({""""c})
                If INI_Value = "" Then
                    Old_Src_Box_Font_Name = "Arial"

                Else
                    Old_Src_Box_Font_Name = INI_Value
                    INI_Is_Valid = True
                End If
            End If


            If Not EOF(1) Then
                INI_Line = LineInput(1)
                INI_Value = INI_Line.Trim({""""c})
                If Val(INI_Value) = 0 Then
                    Old_Src_Box_Font_Size = 13

                Else
                    Old_Src_Box_Font_Size = Val(INI_Value)
                    INI_Is_Valid = True
                End If
            End If


            If Not EOF(1) Then
                INI_Line = LineInput(1)
                INI_Value = INI_Line.Trim({""""c})
                If INI_Value = "" Then
                    Last_TM_Directory_Name = "Desktop"

                Else
                    Last_TM_Directory_Name = INI_Value
                    INI_Is_Valid = True
                End If
            End If

            If Not EOF(1) Then
                INI_Line = LineInput(1)
                INI_Value = INI_Line.Trim({""""c})
                If INI_Value = "" Then
                    Last_Glossary_Directory_Name = "Desktop"

                Else
                    Last_Glossary_Directory_Name = INI_Value
                    INI_Is_Valid = True
                End If
            End If
         

            ' The default path written is a single space. Once read back it is non-empty, so it
            ' counts toward INI_Is_Valid.
            If Not EOF(1) Then
                INI_Line = LineInput(1)
                INI_Value = INI_Line.Trim({""""c})
                If INI_Value = "" Then
                    Last_Document_Path = " "

                Else
                    Last_Document_Path = INI_Value
                    INI_Is_Valid = True
                End If
            End If


            If Not EOF(1) Then
                INI_Line = LineInput(1)
                INI_Value = INI_Line.Trim({""""c})
                If INI_Value = "" Then
                    Search_Type = "Binary"

                Else
                    Search_Type = INI_Value
                    INI_Is_Valid = True
                End If
            End If

            ' Only the two language lines have a default for the case where the file ends before
            ' them.
            If Not EOF(1) Then
                INI_Line = LineInput(1)
                INI_Value = INI_Line.Trim({""""c})
                If INI_Value = "" Then
                    Source_Language = "en"
                Else

                    Source_Language = INI_Value
                    INI_Is_Valid = True
                End If
            Else


                Source_Language = "en"

            End If

            If Not EOF(1) Then
                INI_Line = LineInput(1)
                INI_Value = INI_Line.Trim({""""c})
                If INI_Value = "" Then
                    Target_Language = "fr"
                Else

                    Target_Language = INI_Value
                    INI_Is_Valid = True
                End If
            Else


                Target_Language = "fr"

            End If

    
            If INI_Is_Valid = False Then
                ' File number 1 must be closed here so that Create_Ini_File_with_Default_Values
                ' can reopen it for output.
                FileClose(1)

                MsgBox("Invalid settings file.  A new one ('HandyTranslator.ini') will be created with default values.")

                Call Create_Ini_File_with_Default_Values()
            End If

        Else
            Call Create_Ini_File_with_Default_Values()
        End If

        ' On both paths through Create_Ini_File_with_Default_Values, the output file is left open,
        ' and this close flushes and releases it.
        FileClose(1)

    End Sub

    ''' <summary>
    ''' Resets most settings, then writes the 15 lines in the exact order Read_INI_File expects. The
    ''' file is left open on number 1 for the caller to close.
    ''' Dont_Show_Machine_Translation_Warning_Form and Search_Type are not reset, so their current
    ''' values are written.
    ''' </summary>
    Sub Create_Ini_File_with_Default_Values()

        FileOpen(1, "HandyTranslator.ini", OpenMode.Output)
       
        ' False here makes the waiver form appear on the next start.
        Dont_Show_Info_Waiver_Form = False

        Source_Segment_Display_Font_Name = "Arial"
        Source_Segment_Display_Font_Size = 13

        Target_Segment_Display_Font_Name = "Arial"
        Target_Segment_Display_Font_Size = 13

        Old_Src_Box_Font_Name = "Arial"
        Old_Src_Box_Font_Size = 13

        Last_TM_Directory_Name = "Desktop"

        Last_Glossary_Directory_Name = "Desktop"

        Last_Document_Path = " "


        Segmentation_String_in_INI = ""
        ' With an empty INI string, Segmentation_String holds only
        ' Segmentation_Mandatory_Elements.
        Segmentation_String = Me.Insert_spaces_between_characters(Segmentation_String_in_INI) + Segmentation_Mandatory_Elements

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

        WriteLine(1, Segmentation_String_in_INI)

       

        WriteLine(1, Source_Segment_Display_Font_Name)

        ' Str puts a leading space before positive numbers, for example " 13", and LTrim removes
        ' it so the line reads "13".
        WriteLine(1, LTrim(Str(Source_Segment_Display_Font_Size)))


        WriteLine(1, Target_Segment_Display_Font_Name)

        WriteLine(1, LTrim(Str(Target_Segment_Display_Font_Size)))

        WriteLine(1, Old_Src_Box_Font_Name)

        WriteLine(1, LTrim(Str(Old_Src_Box_Font_Size)))

        WriteLine(1, Last_TM_Directory_Name)

        WriteLine(1, Last_Glossary_Directory_Name)


        WriteLine(1, Last_Document_Path)

        ' If Search_Type is empty, the next read turns it into "Binary".
        WriteLine(1, Search_Type)


        ' An empty language is set to "en" in memory and written as "en" to the file.
        If Source_Language = "" Then
            Source_Language = "en"
            WriteLine(1, "en")
        Else
            WriteLine(1, Source_Language)
        End If

        ' The target language follows the same rule, with "fr" as its default.
        If Target_Language = "" Then
            Target_Language = "fr"
            WriteLine(1, "fr")
        Else
            WriteLine(1, Target_Language)
        End If


    End Sub


End Class
