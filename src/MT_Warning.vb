''' <summary>
''' Records the user's answer to a machine translation warning on Trjm_Form: OK and Cancel set
''' MT_Warning_Result and close, and checking the do-not-show option sets a flag this form never
''' clears.
''' </summary>
Public Class MT_Warning

    Private Sub OK_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Btn.Click

        Trjm_Form.MT_Warning_Result = "OK"
        Me.Close()
    End Sub

    Private Sub Do_Not_Show_Again_RadBtn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Do_Not_Show_Again_RadBtn.CheckedChanged
        Trjm_Form.Dont_Show_Machine_Translation_Warning_Form = True
    End Sub

    Private Sub Cancel_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Btn.Click
        Trjm_Form.MT_Warning_Result = "Cancel"
        Me.Close()
    End Sub
End Class
