' Defines a Windows Forms window, with Word interop types aliased as Word, whose designer-created
' buttons, image list, progress bar and picture box are declared WithEvents so handlers can bind
' to them. Most of its private fields hold state that event handlers share. Paired Decimal fields
' record each layout element's original or previous size and position, and per-control integer
' arrays hold heights, widths and offsets. When the form is built, the field initializers run
' first, then New calls InitializeComponent, and Dispose releases the component container before
' the base form.
Option Explicit On
Imports Word = Microsoft.Office.Interop.Word
Imports System
Imports System.Drawing
Imports System.Runtime.Serialization.Formatters.Binary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Trns_Form
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in other parts of this partial class attach to these
    ''' controls' events; reassigning a field moves the handlers to the new control.
    ''' </summary>
    Friend WithEvents Full_Screen_Text_Btn As System.Windows.Forms.Button
    Friend WithEvents Full_Screen_Text_Btn_Image_List As System.Windows.Forms.ImageList
    Friend WithEvents Progress_Bar As System.Windows.Forms.ProgressBar
    Friend WithEvents Or_PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Target_Box_Text_Dir_Left_Btn As System.Windows.Forms.Button
    Friend WithEvents Target_Box_Text_Dir_Right_Btn As System.Windows.Forms.Button
    Friend WithEvents Source_Box_Text_Dir_Left_Btn As System.Windows.Forms.Button
    Friend WithEvents Source_Box_Text_Dir_Right_Btn As System.Windows.Forms.Button
    Friend WithEvents Bing_Translator_Btn As System.Windows.Forms.Button
    Friend WithEvents Languages_btn As System.Windows.Forms.Button
    Friend WithEvents Bing_Translate_All_Btn As System.Windows.Forms.Button
    Friend WithEvents Google_Translate_All_Btn As System.Windows.Forms.Button
    Friend WithEvents Google_translate_btn As System.Windows.Forms.Button

    ''' <summary>
    ''' Declared with Dim at class level, so it is Private, and its default is False until code sets
    ''' it.
    ''' </summary>
    Dim Focus_Status As Boolean
    Dim Freeze_Current_Sentences_on_Deactivation_and_Activation As Boolean

    Dim delimited_src As String
    Dim delimited_trgt As String
    Dim delimited_block As String
    Dim last_success As String
    Dim Char_Cntr As Int32
    Dim cleaned_src As String

    Private m_Start As Int32

    Dim Activated_Sub_Called_By_Closing_Process As Boolean

    ''' <summary>
    ''' The four segment fields and the four percentage fields below are paired by suffix number;
    ''' they are Public, so code outside the form can read and write them, and all start at 0.
    ''' </summary>
    Public Closest_Seg_1 As Int32
    Public Closest_Seg_2 As Int32
    Public Closest_Seg_3 As Int32
    Public Closest_Seg_4 As Int32

    Public Closest_Percentage_1 As Int32
    Public Closest_Percentage_2 As Int32
    Public Closest_Percentage_3 As Int32
    Public Closest_Percentage_4 As Int32

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string operations on it do not need a null
    ''' check.
    ''' </summary>
    Dim m_message As String = ""

    Dim Old_Para_Format As Word.ParagraphFormat = New Word.ParagraphFormat
    Dim Old_Font_Color As Word.WdColor
    Dim Old_List_Template As Word.ListTemplate
    Dim Use_Bookmark As Boolean
    ''' <summary>
    ''' Starts True, and the hover text below starts as "Show hidden text", which matches that
    ''' concealed state.
    ''' </summary>
    Dim Hidden_Text_Concealed As Boolean = True

    Dim Show_Hidden_Text_Btn_Hover_Text As String = "Show hidden text"
    Public Information As Word.WdInformation

    Dim End_of_Cell_Has_Been_Encountered As Boolean
    Dim Beginning_of_Cell_Has_Been_Encountered As Boolean

    'The following arrays store values for height and reposition factors when the form is enlarged or reduced in size--there is one array element for each control.
    Dim Master_Heights(Me.Controls.Count + 1) As Integer
    ''' <summary>
    ''' Like Master_Heights, each of these arrays has upper bound Controls.Count + 1, so N counted
    ''' controls give N + 2 elements (indices 0 to N + 1). Field initializers run before the
    ''' constructor body, so the count is read before InitializeComponent adds the designer's
    ''' controls.
    ''' </summary>
    Dim Master_Widths(Me.Controls.Count + 1) As Integer
    Dim Master_Positions_Left(Me.Controls.Count + 1) As Integer
    Dim Master_Positions_Top(Me.Controls.Count + 1) As Integer

    'The following arrays store the values for the Original height, original position, etc. of controls as they changed during the current sub 
    Dim Original_Heights(Me.Controls.Count + 1) As Integer
    Dim Original_Widths(Me.Controls.Count + 1) As Integer
    Dim Original_Positions_Left(Me.Controls.Count + 1) As Integer
    Dim Original_Positions_Top(Me.Controls.Count + 1) As Integer

    Dim Original_Form_Height As Decimal
    Dim Original_Form_Width As Decimal

    Dim Previous_Form_Height As Decimal
    Dim Previous_Form_Width As Decimal

    ''' <summary>
    ''' Both flags start False, so neither direction of height change is assumed before the form is
    ''' resized.
    ''' </summary>
    Dim Form_Height_Reduced As Boolean = False
    Dim Form_Height_Increased As Boolean = False

    Dim Old_Form_Height As Int32
    Dim Old_Form_Width As Int32

    Dim Distance_1 As Int32
    Dim Distance_2 As Int32
    Dim Distance_3 As Int32

    Dim Original_Result_Btn_Height As Decimal
    Dim Original_Result_Btn_Width As Decimal
    Dim Original_Src_Height As Decimal
    Dim Original_Src_Width As Decimal
    Dim Original_Src_Top As Decimal
    Dim Original_Src_Right As Decimal
    Dim Original_Src_Left As Decimal
    Dim Original_Trgt_Width As Decimal
    Dim Original_Trgt_Top As Decimal
    Dim Original_Trgt_Left As Decimal
    Dim Original_Trgt_Height As Decimal
    Dim Original_Trgt_Right As Decimal

    Dim Original_Distance_1 As Decimal
    Dim Original_Distance_2 As Decimal
    Dim Original_Distance_3 As Decimal
    Dim Original_Distance_4 As Decimal

    Dim Original_Table1_Height As Decimal
    Dim Original_Table1_Width As Decimal
    Dim Original_Table1_Top As Decimal
    Dim Original_Table1_Right As Decimal
    Dim Original_Table1_Left As Decimal

    Dim Original_Table2_Height As Decimal
    Dim Original_Table2_Width As Decimal
    Dim Original_Table2_Top As Decimal
    Dim Original_Table2_Right As Decimal
    Dim Original_Table2_Left As Decimal

    Dim Original_Table3_Height As Decimal
    Dim Original_Table3_Width As Decimal
    Dim Original_Table3_Top As Decimal
    Dim Original_Table3_Right As Decimal
    Dim Original_Table3_Left As Decimal

    Dim Original_Old_Source_Box_Height As Decimal
    Dim Original_Old_Source_Box_Width As Decimal
    Dim Original_Old_Source_Box_Right As Decimal
    Dim Original_Old_Source_Box_Left As Decimal
    Dim Original_Old_Source_Box_Top As Decimal

    Dim Original_Previous_Btn_Height As Decimal
    Dim Original_Previous_Btn_Width As Decimal
    Dim Original_Previous_Btn_Top As Decimal
    Dim Original_Previous_Btn_Right As Decimal
    Dim Original_Previous_Btn_left As Decimal
    Dim Original_Next_Btn_Height As Decimal
    Dim Original_Next_Btn_Width As Decimal
    Dim Original_Next_Btn_Top As Integer
    Dim Original_Next_Btn_Right As Decimal
    Dim Original_Next_Btn_Left As Decimal

    Dim Original_Lable1_Width As Decimal
    Dim Original_Lable1_height As Decimal
    Dim Original_Lable1_Left As Decimal

    Dim New_Source_Counter As Int32

    ''' <summary>
    ''' Both text-direction fields start at RichTextBoxSelectionAttribute.None, meaning no direction
    ''' attribute is chosen yet.
    ''' </summary>
    Dim Source_Box_Text_Direction As System.Windows.Forms.RichTextBoxSelectionAttribute = RichTextBoxSelectionAttribute.None
    Dim Target_Box_Text_Direction As System.Windows.Forms.RichTextBoxSelectionAttribute = RichTextBoxSelectionAttribute.None

    Dim Para_Cntr As Integer
    Dim Src_Para As String
    Dim Trgt_Para As String

    Dim Selected_Sentence_Type As String

    ''' <summary>
    ''' The bound (0) gives each array a single element at index 0, which starts as Nothing.
    ''' </summary>
    Dim Footnotes_Text(0) As String
    Dim Endnotes_Text(0) As String

    ''' <summary>
    ''' InitializeComponent is the designer-generated method that creates and places the controls;
    ''' it must run before any code touches the WithEvents fields.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso short-circuits, so components is touched only when disposing is True and the
        ' container exists; MyBase.Dispose runs in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
