''' <summary>
''' Small dialog: its OK button closes it, and its other button calls
''' Trjm_Form.Change_Glossary_Direction.
''' </summary>
Public Class Open_Glossary_Form

    Private Sub OK_Btn_Click(sender As System.Object, e As System.EventArgs) Handles OK_Btn.Click
        Me.Close()
    End Sub

    Private Sub Chng_Dir_Btn_Click(sender As System.Object, e As System.EventArgs) Handles Chng_Dir_Btn.Click
        ' The dialog stays open after this call.
        Trjm_Form.Change_Glossary_Direction()
    End Sub
End Class
