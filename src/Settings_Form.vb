Public Class Settings_Form

    Private Sub Settings_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Segmentation_Chars_Box.Text = Trjm_Form.Segmentation_String_in_INI
    End Sub

    Private Sub OK_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Btn.Click
        ' Stored without spaces and rebuilt as Read_INI_File builds it, so the translation window
        ' ends sentences at these characters from its next sentence on.
        Trjm_Form.Segmentation_String_in_INI = Segmentation_Chars_Box.Text.Replace(" ", "")
        Trjm_Form.Segmentation_String = Trjm_Form.Insert_spaces_between_characters(Trjm_Form.Segmentation_String_in_INI) + Trjm_Form.Segmentation_Mandatory_Elements
        Trjm_Form.Write_INI_File()
        Me.Close()
    End Sub

    Private Sub Cancel_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Btn.Click
        Me.Close()
    End Sub
End Class
