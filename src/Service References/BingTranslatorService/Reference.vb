'------------------------------------------------------------------------------
' Service reference to the translation web service (the machine-translation
' service that MT_Translation_Frm calls). The service's binding and endpoint
' address are set in app.config (system.serviceModel/client, contract
' "BingTranslatorService.LanguageService").
'
' Only the Translate operation and the parameterless client constructor are
' here.
'------------------------------------------------------------------------------

Namespace BingTranslatorService

    <System.ServiceModel.ServiceContractAttribute([Namespace]:="urn:WindowsApplication1:LanguageService", ConfigurationName:="BingTranslatorService.LanguageService")> _
    Public Interface LanguageService

        <System.ServiceModel.OperationContractAttribute(Action:="urn:WindowsApplication1:LanguageService/LanguageService/Translate", ReplyAction:="urn:WindowsApplication1:LanguageService/LanguageService/TranslateResponse")> _
        Function Translate(ByVal appId As String, ByVal text As String, ByVal [from] As String, ByVal [to] As String) As String

    End Interface

    <System.Diagnostics.DebuggerStepThroughAttribute()> _
    Partial Public Class LanguageServiceClient
        Inherits System.ServiceModel.ClientBase(Of LanguageService)
        Implements LanguageService

        ' Takes the binding and the endpoint address from app.config.
        Public Sub New()
            MyBase.New()
        End Sub

        Public Function Translate(ByVal appId As String, ByVal text As String, ByVal [from] As String, ByVal [to] As String) As String Implements LanguageService.Translate
            Return MyBase.Channel.Translate(appId, text, [from], [to])
        End Function

    End Class

End Namespace
