Public Class Info_Waver_Form

    Private Sub Info_Waver_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The start button is hidden when the form is opened from Settings > About.
        Start_Btn.Visible = Trjm_Form.Show_Start_Program_Btn
        Do_Not_Show_Again_ChkBox.Checked = Trjm_Form.Dont_Show_Info_Waiver_Form
    End Sub

    Private Sub Start_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Start_Btn.Click
        Trjm_Form.User_Chose_To_Start_Program = True
        Me.Close()
    End Sub

    Private Sub Exit_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Exit_Btn.Click
        ' The main window closes itself when it reads False after this dialog.
        Trjm_Form.User_Chose_To_Start_Program = False
        Me.Close()
    End Sub

    Private Sub Do_Not_Show_Again_ChkBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Do_Not_Show_Again_ChkBox.CheckedChanged
        ' The choice is written at once, since the settings file is otherwise only written when a TM
        ' is closed or the program exits with one open.
        Trjm_Form.Dont_Show_Info_Waiver_Form = Do_Not_Show_Again_ChkBox.Checked
        Trjm_Form.Write_INI_File()
    End Sub
End Class
