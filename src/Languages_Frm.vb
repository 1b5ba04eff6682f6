''' <summary>
''' Lets the user change the source and target language pair kept on Trjm_Form: loading copies the
''' current pair into the two text boxes, Accept writes them back, and Cancel closes without writing
''' anything.
''' </summary>
Class Languages_Frm

    Private Sub Accept_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Accept_Btn.Click

        ' If either box is empty, nothing is written back and the window stays open so the user
        ' can finish the pair.
        If New_Source_Language.Text = "" Or New_Target_Language.Text = "" Then

            Trns_Form.Say_Message("Please select Source and Target languages")
            Exit Sub
        Else

            Trjm_Form.Source_Language = New_Source_Language.Text
            Trjm_Form.Target_Language = New_Target_Language.Text
            Me.Close()
        End If

    End Sub

    Private Sub Cancel_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Btn.Click
        Me.Close()
    End Sub

    Private Sub Languages_Frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        New_Source_Language.Text = Trjm_Form.Source_Language
        New_Target_Language.Text = Trjm_Form.Target_Language
    End Sub
End Class
