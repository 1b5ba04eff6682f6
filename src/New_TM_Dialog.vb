''' <summary>
''' When the dialog loads with a non-empty Trjm_Form.Active_TM, New_TM_Text_Box is prefilled with
''' its full path followed by "*.txt".
''' </summary>
Public Class New_TM_Dialog
    Private Sub New_TM_Dialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Trjm_Form.Active_TM > "" Then
            New_TM_Text_Box.Text = IO.Path.GetFullPath(Trjm_Form.Active_TM) & "*.txt"
        End If
    End Sub
End Class
