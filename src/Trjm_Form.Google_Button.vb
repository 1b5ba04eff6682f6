' Hovering over the Google translate button shows a shared description label just below the
' button, and moving the pointer away clears and hides that label again.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports System.Runtime.Serialization.Json
Imports System.ServiceModel.Channels
Imports System.ServiceModel
Imports System.Security.Cryptography

Partial Public Class Trjm_Form
    Inherits System.Windows.Forms.Form

    Private Sub Google_translate_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Google_translate_btn.Click
        MsgBox("This part of the program is still under constrution.")

    End Sub

    Private Sub Google_translate_btn_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Google_translate_btn.MouseHover
        Btn_Description.Text = "Translate this sentence with Google Translate"
        ' The label sits 70 pixels below the button's top edge, so a button at Top 100 puts it at
        ' 170.
        Btn_Description.Top = Google_translate_btn.Top + 70
        Btn_Description.Left = Google_translate_btn.Left
        Btn_Description.Visible = True
        ' Raising the label keeps overlapping controls from hiding it.
        Btn_Description.BringToFront()
    End Sub

    Private Sub Google_translate_btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Google_translate_btn.MouseLeave
        Btn_Description.Text = ""
        Btn_Description.Visible = False
        ' Sending the hidden label back keeps it below the other controls.
        Btn_Description.SendToBack()
    End Sub

End Class
