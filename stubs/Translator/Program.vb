' Stand-in for the outside translation web service. It hosts the same
' LanguageService contract as src/Service References/BingTranslatorService on
' the localhost address named in app.config, and translates word by word from
' word lists (en-fr.txt, ...) in its own folder. Runs until killed.

Imports System.Configuration
Imports System.IO
Imports System.ServiceModel
Imports System.Text.RegularExpressions

' Own copy of the contract: same name, namespace, operation and actions as the
' program's service reference, so the wire messages match.
<ServiceContract([Namespace]:="urn:WindowsApplication1:LanguageService", Name:="LanguageService")> _
Public Interface LanguageService

    <OperationContract(Action:="urn:WindowsApplication1:LanguageService/LanguageService/Translate", ReplyAction:="urn:WindowsApplication1:LanguageService/LanguageService/TranslateResponse")> _
    Function Translate(ByVal appId As String, ByVal text As String, ByVal [from] As String, ByVal [to] As String) As String

End Interface

' IncludeExceptionDetailInFaults: under Mono a FaultException thrown here otherwise
' reaches the caller only as a generic "internal error" fault; with it the caller
' gets the fault's own message (e.g. "No word list for en-xx").
<ServiceBehavior(IncludeExceptionDetailInFaults:=True)> _
Public Class WordListTranslator
    Implements LanguageService

    Public Function Translate(ByVal appId As String, ByVal text As String, ByVal [from] As String, ByVal [to] As String) As String Implements LanguageService.Translate
        Dim pair As String = (If([from], "") & "-" & If([to], "")).ToLowerInvariant()
        Dim listFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, pair & ".txt")
        ' Only plain language codes name a file; anything else has no list either.
        If Not Regex.IsMatch(pair, "^[a-z0-9]+(-[a-z0-9]+)*$") OrElse Not File.Exists(listFile) Then
            Throw New FaultException("No word list for " & [from] & "-" & [to])
        End If

        Dim words As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each line As String In File.ReadAllLines(listFile)
            Dim parts() As String = line.Split(ControlChars.Tab)
            If parts.Length >= 2 AndAlso Not line.StartsWith("#") Then
                words(parts(0).Trim()) = parts(1).Trim()
            End If
        Next

        ' Each run of non-blank characters is one word; spacing is kept as it is.
        Return Regex.Replace(If(text, ""), "\S+", Function(m) TranslateWord(m.Value, words))
    End Function

    Private Shared Function TranslateWord(ByVal token As String, ByVal words As Dictionary(Of String, String)) As String
        ' Leading and trailing punctuation is set aside for the look-up and put back.
        Dim m As Match = Regex.Match(token, "^([^\p{L}\p{N}]*)(.*?)([^\p{L}\p{N}]*)$")
        Dim word As String = m.Groups(2).Value
        Dim translation As String = Nothing
        If word = "" OrElse Not words.TryGetValue(word, translation) Then
            Return token
        End If

        If word.Length > 1 AndAlso word = word.ToUpperInvariant() Then
            translation = translation.ToUpperInvariant()
        ElseIf Char.IsUpper(word(0)) AndAlso translation <> "" Then
            translation = Char.ToUpperInvariant(translation(0)) & translation.Substring(1)
        End If
        Return m.Groups(1).Value & translation & m.Groups(3).Value
    End Function

End Class

Module Program

    Sub Main()
        Dim address As String = ConfigurationManager.AppSettings("LanguageServiceAddress")
        Dim binding As New BasicHttpBinding()
        ' Exact: listen on the address's own host (localhost) only, not on every interface.
        binding.HostNameComparisonMode = HostNameComparisonMode.Exact
        Dim host As New ServiceHost(GetType(WordListTranslator))
        host.AddServiceEndpoint(GetType(LanguageService), binding, address)
        host.Open()
        Console.WriteLine("Translator stand-in listening on " & address)
        ' Started in the background with stdin closed: sleep until killed.
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

End Module
