' Runs one machine translation as soon as the window loads and reports the outcome through fields
' on Trjm_Form. The load handler sends MT_Source_Text and the language pair through the service
' client in a blocking call. On success it stores the result in MT_Target_Text and sets
' MT_Warning_Result to "Success". On any exception it stores an error message, sets "Failure" and
' empties the target, and the window then closes itself.
Imports WindowsApplication1.BingTranslatorService

Public Class MT_Translation_Frm
    Private Sub MT_Translation_Frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Visible = True
        ' Under Mono the client ends its call through this window's synchronization context, which
        ' is busy waiting for that call until it times out, so the call is made without it.
        Dim Window_Context As System.Threading.SynchronizationContext = System.Threading.SynchronizationContext.Current
        System.Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
        Try

            Dim Translator_Client As New LanguageServiceClient

            Trjm_Form.MT_Target_Text = Translator_Client.Translate("YOUR_TRANSLATOR_APP_ID", _
                                                                    Trjm_Form.MT_Source_Text, Trjm_Form.Source_Language, _
                                                                    Trjm_Form.Target_Language)
            Trjm_Form.MT_Warning_Result = "Success"

        Catch ex As Exception
            Trjm_Form.MT_Translation_Form_Message = "Oops!" & vbCr & vbCr & "The external machine translation website seems " & _
            "to have encountered a problem and returned the following error message: " & vbCr & vbCr & ex.Message

            Trjm_Form.MT_Warning_Result = "Failure"
            ' Cleared so that a caller reading the target after a failure gets an empty string
            ' rather than an earlier result.
            Trjm_Form.MT_Target_Text = ""

        Finally
            ' Restored in Finally so the window's context is back in place whether the call
            ' returned or threw.
            System.Threading.SynchronizationContext.SetSynchronizationContext(Window_Context)
        End Try

        Me.Close()

    End Sub

    Private Sub Cancel_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Btn.Click
        Trjm_Form.MT_Warning_Result = "Cancel"
        Me.Close()

    End Sub

End Class
