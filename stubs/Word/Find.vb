' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word), used because Word
' can't run here. Find looks, within its Range or Selection, for text and/or formatting, and can
' replace what it finds. Text matches never take in end-of-cell or end-of-row marks. As in Word's
' Find and Replace dialog, the text and formatting set last hold for every Find of the session.

Namespace Microsoft.Office.Interop.Word

    Friend Class Find_Settings
        Public Text As String = ""
        Public ReadOnly Font As New Font
        Public ReadOnly Replacement As New Replacement
    End Class

    Public Class Find
        Private ReadOnly _range As Range
        Private ReadOnly _settings As Find_Settings
        Private ReadOnly _font As Font
        Private ReadOnly _replacement As Replacement

        Friend Sub New(range As Range)
            _range = range
            _settings = If(range.Doc.App Is Nothing, New Find_Settings, range.Doc.App.Find_Settings)
            _font = _settings.Font
            _replacement = _settings.Replacement
        End Sub

        Public Property Text As String
            Get
                Return _settings.Text
            End Get
            Set(value As String)
                _settings.Text = value
            End Set
        End Property

        ''' <summary>The formatting to look for; only what was set counts.</summary>
        Public ReadOnly Property Font As Font
            Get
                Return _font
            End Get
        End Property

        Public ReadOnly Property Replacement As Replacement
            Get
                Return _replacement
            End Get
        End Property

        Public Sub ClearFormatting()
            _font.Clear()
        End Sub

        ''' <summary>
        ''' Word's Find.Execute, with its arguments by position or by name; MatchWholeWord,
        ''' MatchWildcards, MatchSoundsLike, MatchAllWordForms, Wrap and Format are accepted and
        ''' not used. It searches the range (from an insertion point, to the end of the story).
        ''' With an empty text it finds each run of characters having the formatting asked for.
        ''' Without Replace, the range (or Selection) becomes the first match (the last one when
        ''' Forward is False); with wdReplaceOne or wdReplaceAll, the match's text becomes the
        ''' replacement text if one was set ("" deletes the match, unless the Replacement has Font
        ''' settings), and the Replacement's Font settings are applied. Returns whether anything was
        ''' found.
        ''' </summary>
        Public Function Execute(Optional FindText As Object = Nothing, Optional MatchCase As Object = Nothing,
                                Optional MatchWholeWord As Object = Nothing, Optional MatchWildcards As Object = Nothing,
                                Optional MatchSoundsLike As Object = Nothing, Optional MatchAllWordForms As Object = Nothing,
                                Optional Forward As Object = Nothing, Optional Wrap As Object = Nothing,
                                Optional Format As Object = Nothing, Optional ReplaceWith As Object = Nothing,
                                Optional Replace As Object = Nothing) As Boolean
            Dim what = If(FindText Is Nothing, Text, CStr(FindText))
            If what = "" AndAlso _font.Settings.Count = 0 Then Return False
            Dim ignoreCase = MatchCase Is Nothing OrElse Not CBool(MatchCase)
            Dim mode = If(Replace Is Nothing, WdReplace.wdReplaceNone, CType(CInt(Replace), WdReplace))
            Dim newText = If(ReplaceWith IsNot Nothing, CStr(ReplaceWith), _replacement.TextIfSet)
            Dim backward = Forward IsNot Nothing AndAlso Not CBool(Forward)

            Dim doc = _range.Doc
            Dim scope = New Range(doc, _range.Start, If(_range.Start = _range.End, doc.Length, _range.End))
            Dim position = scope.Start
            Dim found As Range = Nothing
            Dim match As Range = NextMatch(what, ignoreCase, position, scope.End)
            While match IsNot Nothing
                found = match
                If mode = WdReplace.wdReplaceNone Then
                    If Not backward Then Exit While
                Else
                    If newText IsNot Nothing AndAlso (newText <> "" OrElse _replacement.Font.Settings.Count = 0) Then match.ReplaceText(newText, doc.CharAt(match.Start).Format)
                    _replacement.Font.ApplyTo(match)
                    If mode = WdReplace.wdReplaceOne Then Exit While
                End If
                match = NextMatch(what, ignoreCase, match.End, scope.End)
            End While

            If found IsNot Nothing AndAlso mode = WdReplace.wdReplaceNone Then _range.SetRange(found.Start, found.End)
            Return found IsNot Nothing
        End Function

        ''' <summary>The next match in [from, limit), or Nothing.</summary>
        Private Function NextMatch(what As String, ignoreCase As Boolean, from As Integer, limit As Integer) As Range
            Dim doc = _range.Doc
            If what = "" Then
                Dim start = from
                While start < limit AndAlso Not HasFormatting(doc.CharAt(start))
                    start += 1
                End While
                If start >= limit Then Return Nothing
                Dim [end] = start
                While [end] < limit AndAlso HasFormatting(doc.CharAt([end]))
                    [end] += 1
                End While
                Return New Range(doc, start, [end])
            End If

            For start = from To limit - what.Length
                Dim k = 0
                While k < what.Length AndAlso Matches(doc.CharAt(start + k), what(k), ignoreCase)
                    k += 1
                End While
                If k = what.Length Then Return New Range(doc, start, start + what.Length)
            Next
            Return Nothing
        End Function

        Private Function Matches(c As DocChar, wanted As Char, ignoreCase As Boolean) As Boolean
            If c.Kind <> MarkKind.None OrElse Not HasFormatting(c) Then Return False
            If ignoreCase Then Return Char.ToUpperInvariant(c.Ch) = Char.ToUpperInvariant(wanted)
            Return c.Ch = wanted
        End Function

        Private Function HasFormatting(c As DocChar) As Boolean
            Return _font.Settings.All(Function(setting) c.Format(setting.Key) = setting.Value)
        End Function
    End Class

    Public Class Replacement
        Private ReadOnly _font As New Font
        Private _text As String = ""
        Private _textWasSet As Boolean

        ''' <summary>The replacement text; "" set here deletes what is found.</summary>
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                _textWasSet = True
            End Set
        End Property

        ''' <summary>The formatting to apply; only what was set counts.</summary>
        Public ReadOnly Property Font As Font
            Get
                Return _font
            End Get
        End Property

        Public Sub ClearFormatting()
            _font.Clear()
        End Sub

        ''' <summary>The replacement text, or Nothing if it was never set.</summary>
        Friend ReadOnly Property TextIfSet As String
            Get
                Return If(_textWasSet, _text, Nothing)
            End Get
        End Property
    End Class

End Namespace
