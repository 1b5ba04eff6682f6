Imports System.Windows.Forms
Partial Public Class Trns_Form
    Inherits System.Windows.Forms.Form

    Friend WithEvents Source_Box As System.Windows.Forms.RichTextBox
    Friend WithEvents Table1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Accept_Btn As Button
    Friend WithEvents Clean_Up_Btn As Button
    Public WithEvents Target_Box As System.Windows.Forms.RichTextBox
    Friend WithEvents End_Btn As System.Windows.Forms.Button
    Friend WithEvents Result_Btn As System.Windows.Forms.Button
    Friend WithEvents Show_Source_Btn As System.Windows.Forms.Button
    Friend WithEvents Previous_Btn As System.Windows.Forms.Button
    Friend WithEvents Next_Btn As System.Windows.Forms.Button
    Friend WithEvents Lable1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Table2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Search_Btn As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Table3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Btn_Description As System.Windows.Forms.Label
    Friend WithEvents Chng_Src_Box_Font_Btn As System.Windows.Forms.Button
    Friend WithEvents Chng_Trgt_Box_Font_Btn As System.Windows.Forms.Button
    Friend WithEvents Closest_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Closest_2 As System.Windows.Forms.RadioButton
    Friend WithEvents Closest_3 As System.Windows.Forms.RadioButton
    Friend WithEvents Closest_4 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio_Buttons_Table As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Btn_Description_Percentage As System.Windows.Forms.Label
    Friend WithEvents Search_Type_Lbl As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Change_Search_Type_Btn As System.Windows.Forms.Button
    Friend WithEvents Old_Source_Box As System.Windows.Forms.TextBox
    Friend WithEvents Expand_Btn2 As System.Windows.Forms.Button
    Friend WithEvents Shrink_Btn As System.Windows.Forms.Button
    Friend WithEvents Change_Old_Src_Box_Font As System.Windows.Forms.Button
    Friend WithEvents Accept_and_Update_Btn As System.Windows.Forms.Button
End Class
