Imports System.IO
Imports System.Security.AccessControl
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Security.Cryptography
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Trjm_Form
    Inherits System.Windows.Forms.Form

    ' Form Variables
    Public Active_TM As String
    Public TM_Direction As String = "Original_Direction"
    Public Search_Type As String = "Binary"
    Public Seg_counter As Long
    Public Rcrd_Buffer As String
    Public Arb_Separator As String
    Public m_Sentence As String

    'Form1 Variables
    Public TM_Being_Imported As String
    Public User_Chose_To_Start_Program As Boolean = True
    Public Dont_Show_Info_Waiver_Form As Boolean = False
    Public Show_Start_Program_Btn As Boolean = True
    Public Dont_Show_Machine_Translation_Warning_Form As Boolean = False


    'Translation Memory File Access and Edit Variables
    Public Active_Glossary As String = "" 'Used inside the program to store the current TM name
    ''' <summary>
    ''' New String(1) {} makes a two-element array, indices 0 and 1, with both elements Nothing. It
    ''' does not make an empty array, so code reading index 0 or 1 before loading data gets Nothing.
    ''' </summary>
    Public Active_Glossary_Eng() As String = New String(1) {}
    Public Active_Glossary_Arb() As String = New String(1) {}
    Public Active_Glossary_Maximum_Number As Long = 100000
    Public Active_Glossary_Rcrd_Buffer As String
    Public Active_Glossary_Current_Eng As String
    Public Active_Glossary_Current_Arb As String
    Public Last_Glossary_Directory_Name As String = "Desktop"
    Public Glossary_Has_Been_Changed As Boolean = False
    Public Glossary_Direction As String = "Original_Direction"
    Public Glossary_counter As Integer = 1


    ' Form2 Variables
    ' Policy About Displaying Databound Text Boxes:
    ' Data in databound text boxes are shown with the original, database-valid direction and encapsulation of the data.
    ' As they are not used while being shown, the direction and encapsulation of databound text boxes is not considered.
    ' The situation is different with TextBox1_Source_Segment and TextBox2_Target_Segment: Their contents are converted to the direction and encapulation of focused text box
    Public Source_Segment_Display_Font_Name As String
    Public Source_Segment_Display_Font_Size As Integer
    Public Target_Segment_Display_Font_Name As String
    Public Target_Segment_Display_Font_Size As Integer
    Public Old_Src_Box_Font_Name As String
    Public Old_Src_Box_Font_Size As Integer

    Public Last_TM_Directory_Name As String = "Desktop"
    Public Last_Document_Path As String

    Public Segmentation_String_in_INI As String = ""
    Public Segmentation_String As String = ""
    ''' <summary>
    ''' Holds period, space, colon, space, then the control characters Chr(7), tab, line feed, form
    ''' feed and carriage return, in that order.
    ''' </summary>
    Public Segmentation_Mandatory_Elements As String = ". : " & Chr(7) & vbTab & vbLf & vbFormFeed & vbCr
    Public Max_Number_of_TUs As Long = 100000


    'Translation Memory File Access and Edit Variables
    Public Active_TM_Eng() As String = New String(1) {}
    Public Active_TM_Arb() As String = New String(1) {}
    Public Optimized_TM_Eng() As String = New String(1) {}
    Public Optimized_TM_Arb() As String = New String(1) {}
    Public Last_Seg_No As Long = 0

    Public TM_Has_Been_Changed As Boolean = False
    Public TM_Has_Been_Optimized As Boolean = False


    'Text Comparison Variables

    Public Old_Arb As String
    Public Old_Eng As String
    Public Eng As String
    Public Arb As String
    Public Eng_start As Long
    Public Eng_end As Long
    Public Arb_start As Long
    Public Arb_end As Long
    Public Src_Sentence As String
    Public Trgt_Sentence As String
    Public Search_Result As Long = 0
    Public Text_To_Search_For As String
    ''' <summary>
    ''' Dim at class level makes this field and the three after it Private to the form. This differs
    ''' from the Public fields around them.
    ''' </summary>
    Dim Compared_To_Array() As String
    Dim Compared_Array() As String
    Dim Compared_To_Array_wrd_weight As Integer
    Dim Compared_Array_wrd_weight As Integer
    Public Length_of_Comparison_Substring As Integer = 15
    Dim Compare_First_of_15_Result As String
    Dim Matching_Segment_No As Integer

    'Document_Translation Variables
    Public ActiveDocument As Object
    Public Application_used As String
    Public Table_Counter As Long
    Public Row_Counter As Long
    Public Source_Language As String
    Public Target_Language As String

    'Machine Translation form variables
    Public MT_Warning_Result As String
    Public MT_Translation_Form_Message As String

    Public MT_Source_Text As String = ""
    Public MT_Target_Text As String = ""

    ''' <summary>
    ''' InitializeComponent creates and assigns every designer control. Any code in this constructor
    ''' that uses a control must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ' Dispose overrides the dispose method for the base class to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso short-circuits, so components is never touched when it is Nothing. The component
        ' list is disposed only when disposing is True, meaning Dispose was called from code
        ' rather than from the finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose must run on every path, including when disposing is False or components
        ' is Nothing. This lets the form release its own handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Eng_Seg_Text_Dir_Right_Btn As System.Windows.Forms.Button
    Friend WithEvents Arb_Seg_Text_Dir_Left_Btn As System.Windows.Forms.Button
    Friend WithEvents Eng_Seg_Text_Dir_Left_Btn As System.Windows.Forms.Button
    Friend WithEvents Btn_Description As System.Windows.Forms.Label
    Friend WithEvents Add_New_TU_Btn As System.Windows.Forms.Button
    Friend WithEvents Google_translate_btn As System.Windows.Forms.Button
    Friend WithEvents Languages_btn As System.Windows.Forms.Button
    Friend WithEvents Bing_Translator_Btn As System.Windows.Forms.Button

End Class
