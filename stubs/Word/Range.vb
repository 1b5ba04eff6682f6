' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word), used because Word
' can't run here. A Range is a span of a story's characters. Like Word's, it stays on its text
' when text is inserted or deleted elsewhere. Moves go by words for the unit wdWord, as the
' program's MoveEnd(2) needs to take in a whole "}}" marker, and by characters for any other unit.

Namespace Microsoft.Office.Interop.Word

    Public Class Range
        Private ReadOnly _doc As Document
        Private ReadOnly _forSelection As Boolean
        Private _start As Integer
        Private _end As Integer
        Private _textRetrievalMode As TextRetrievalMode
        Private _find As Find

        ''' <summary>
        ''' A range over [start, end). The Selection's own range can't be an insertion point
        ''' after the final paragraph mark, as in Word.
        ''' </summary>
        Friend Sub New(doc As Document, start As Integer, [end] As Integer, Optional forSelection As Boolean = False)
            _doc = doc
            _forSelection = forSelection
            SetSpan(start, [end])
            doc.Track(Me)
        End Sub

        Public Property Start As Integer
            Get
                Return _start
            End Get
            Set(value As Integer)
                SetSpan(value, Math.Max(value, _end))
            End Set
        End Property

        Public Property [End] As Integer
            Get
                Return _end
            End Get
            Set(value As Integer)
                SetSpan(Math.Min(_start, value), value)
            End Set
        End Property

        ''' <summary>
        ''' The range's text. Hidden characters are left out unless TextRetrievalMode includes
        ''' them or the document's view shows hidden text. Setting it replaces the range's text,
        ''' though end-of-cell and end-of-row marks stay.
        ''' </summary>
        Public Property Text As String
            Get
                Dim includeHidden = _doc.ShowsHiddenText OrElse
                    (_textRetrievalMode IsNot Nothing AndAlso _textRetrievalMode.IncludeHiddenText)
                Return _doc.GetText(_start, _end, includeHidden)
            End Get
            Set(value As String)
                ReplaceText(value, Nothing)
            End Set
        End Property

        Public Sub SetRange(Start As Integer, [End] As Integer)
            SetSpan(Start, [End])
        End Sub

        ''' <summary>Collapses to the start unless Direction is wdCollapseEnd.</summary>
        Public Sub Collapse(Optional Direction As Object = Nothing)
            If Direction IsNot Nothing AndAlso CInt(Direction) = WdCollapseDirection.wdCollapseEnd Then
                SetSpan(_end, _end)
            Else
                SetSpan(_start, _start)
            End If
        End Sub

        ''' <summary>
        ''' Collapses to the end (Count &gt; 0) or the start (Count &lt; 0) and moves by Count units
        ''' (1 by default). As in Word, collapsing a range that isn't collapsed counts as one unit.
        ''' Returns the units moved: 0 at the story's start or end.
        ''' </summary>
        Public Function Move(Optional Unit As Object = Nothing, Optional Count As Object = Nothing) As Integer
            Dim n = CountOf(Count)
            If n = 0 Then Return 0
            Dim moved = 0
            If _start <> _end Then
                Collapse(If(n > 0, WdCollapseDirection.wdCollapseEnd, WdCollapseDirection.wdCollapseStart))
                moved = Math.Sign(n)
                n -= Math.Sign(n)
            End If
            ' The Selection can't be an insertion point after the final paragraph mark.
            Dim position = MovedPosition(_start, Unit, n, If(_forSelection, _doc.Length - 1, _doc.Length), moved)
            SetSpan(position, position)
            Return moved
        End Function

        ''' <summary>Moves the start by Count units; past the end, the end goes with it. Returns the units moved.</summary>
        Public Function MoveStart(Optional Unit As Object = Nothing, Optional Count As Object = Nothing) As Integer
            Dim units = 0
            Dim start = MovedPosition(_start, Unit, CountOf(Count), _doc.Length, units)
            SetSpan(start, Math.Max(start, _end))
            Return units
        End Function

        ''' <summary>Moves the end by Count units; before the start, the start goes with it. Returns the units moved.</summary>
        Public Function MoveEnd(Optional Unit As Object = Nothing, Optional Count As Object = Nothing) As Integer
            Dim units = 0
            Dim [end] = MovedPosition(_end, Unit, CountOf(Count), _doc.Length, units)
            SetSpan(Math.Min(_start, [end]), [end])
            Return units
        End Function

        ''' <summary>
        ''' Moves the end until it is just before (forward) or just after (backward) one of the
        ''' characters of Cset, at most Count characters away (forward by default). Returns, as
        ''' Word does, the characters moved plus 1 (forward) or minus 1 (backward), or 0 when no
        ''' character of Cset is found, in which case the range stays.
        ''' </summary>
        Public Function MoveEndUntil(Cset As Object, Optional Count As Object = Nothing) As Integer
            Dim moved = CharactersUntil(CStr(Cset), _end, UntilCount(Count))
            If moved = 0 Then Return 0
            Dim [end] = _end + If(moved > 0, moved - 1, moved + 1)
            SetSpan(Math.Min(_start, [end]), [end])
            Return moved
        End Function

        ''' <summary>Moves the start as MoveEndUntil moves the end.</summary>
        Public Function MoveStartUntil(Cset As Object, Optional Count As Object = Nothing) As Integer
            Dim moved = CharactersUntil(CStr(Cset), _start, UntilCount(Count))
            If moved = 0 Then Return 0
            Dim start = _start + If(moved > 0, moved - 1, moved + 1)
            SetSpan(start, Math.Max(start, _end))
            Return moved
        End Function

        Public Sub [Select]()
            _doc.Selection.SetRange(_start, _end)
        End Sub

        ''' <summary>
        ''' Inserts text before the range, which grows over it. The new text takes the formatting of
        ''' the character before it.
        ''' </summary>
        Public Sub InsertBefore(Text As String)
            Dim wasCollapsed = _start = _end
            Text = Document.AsWordText(Text)
            Dim position = _doc.InsertText(_start, Text)
            SetSpan(position, If(wasCollapsed, position + Text.Length, _end))
        End Sub

        ''' <summary>
        ''' Deletes the range's text (marks stay) and collapses it; an insertion point deletes Count
        ''' characters after it (before it if Count is negative). Returns the count deleted.
        ''' </summary>
        Public Function Delete(Optional Unit As Object = Nothing, Optional Count As Object = Nothing) As Integer
            Dim deleted As Integer
            If _start <> _end Then
                deleted = If(_doc.Delete(_start, _end) > 0, 1, 0)
            Else
                Dim n = CountOf(Count)
                deleted = _doc.Delete(Clamp(Math.Min(_start, _start + n)), Clamp(Math.Max(_start, _start + n)))
            End If
            SetSpan(_start, _start)
            Return deleted
        End Function

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Me)
            End Get
        End Property

        Public Property HighlightColorIndex As WdColorIndex
            Get
                Return CType(CInt(GetFormat(FontAttribute.Highlight)), WdColorIndex)
            End Get
            Set(value As WdColorIndex)
                SetFormat(FontAttribute.Highlight, value)
            End Set
        End Property

        ''' <summary>What Word tells about the range's start; Booleans and numbers as Word gives them.</summary>
        Public ReadOnly Property Information(Type As WdInformation) As Object
            Get
                Dim cell = _doc.CellAt(_start)
                Select Case Type
                    Case WdInformation.wdWithInTable
                        Return cell IsNot Nothing
                    Case WdInformation.wdAtEndOfRowMarker
                        Return _start < _doc.Length AndAlso _doc.CharAt(_start).Kind = MarkKind.RowEnd
                    Case WdInformation.wdStartOfRangeRowNumber
                        Return If(cell Is Nothing, -1, cell.Row)
                    Case WdInformation.wdStartOfRangeColumnNumber
                        Return If(cell Is Nothing, -1, cell.Column)
                    Case WdInformation.wdMaximumNumberOfRows
                        Return If(cell Is Nothing, -1, _doc.TableLayouts()(cell.Table - 1).Rows.Count)
                    Case WdInformation.wdMaximumNumberOfColumns
                        Return MaximumNumberOfColumns()
                    Case WdInformation.wdInFootnoteEndnotePane
                        Return _doc.StoryType <> WdStoryType.wdMainTextStory
                    Case Else
                        Throw New ArgumentOutOfRangeException(NameOf(Type))
                End Select
            End Get
        End Property

        ''' <summary>The cells the range touches; an insertion point touches the cell it is in.</summary>
        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(_doc.CellsIn(_start, Math.Max(_end, _start + 1)))
            End Get
        End Property

        Public ReadOnly Property Tables As Tables
            Get
                Return New Tables(_doc, _start, Math.Max(_end, _start + 1))
            End Get
        End Property

        ''' <summary>The same object for the life of the range.</summary>
        Public ReadOnly Property TextRetrievalMode As TextRetrievalMode
            Get
                If _textRetrievalMode Is Nothing Then _textRetrievalMode = New TextRetrievalMode
                Return _textRetrievalMode
            End Get
        End Property

        ''' <summary>The document's language.</summary>
        Public ReadOnly Property LanguageID As WdLanguageID
            Get
                Return WdLanguageID.wdEnglishUS
            End Get
        End Property

        ''' <summary>A text file holds no shapes.</summary>
        Public ReadOnly Property ShapeRange As ShapeRange
            Get
                Return New ShapeRange
            End Get
        End Property

        Public ReadOnly Property StoryType As WdStoryType
            Get
                Return _doc.StoryType
            End Get
        End Property

        Public ReadOnly Property Footnotes As Footnotes
            Get
                Return New Footnotes(_doc, _start, _end)
            End Get
        End Property

        Public ReadOnly Property Endnotes As Endnotes
            Get
                Return New Endnotes(_doc, _start, _end)
            End Get
        End Property

        Public ReadOnly Property Find As Find
            Get
                If _find Is Nothing Then _find = New Find(Me)
                Return _find
            End Get
        End Property

        Friend ReadOnly Property Doc As Document
            Get
                Return _doc
            End Get
        End Property

        ''' <summary>Called by the document when an edit moves the range's text.</summary>
        Friend Sub Shift(newPosition As Func(Of Integer, Integer))
            _start = newPosition(_start)
            _end = newPosition(_end)
        End Sub

        Friend Function GetFormat(attribute As FontAttribute) As Double
            Return _doc.GetFormat(_start, _end, attribute)
        End Function

        Friend Sub SetFormat(attribute As FontAttribute, value As Double)
            _doc.SetFormat(_start, _end, attribute, value)
        End Sub

        ''' <summary>
        ''' Replaces the range's text (marks stay) with text formatted as given, by default as the
        ''' character before it; the range then spans the new text and the marks that stayed.
        ''' </summary>
        Friend Sub ReplaceText(text As String, format As Double())
            text = Document.AsWordText(text)
            If format IsNot Nothing Then format = CType(format.Clone(), Double())
            _doc.Delete(_start, _end)
            Dim kept = _end - _start
            Dim position = _doc.InsertText(_start, text, format)
            SetSpan(position, position + text.Length + kept)
        End Sub

        Private Sub SetSpan(start As Integer, [end] As Integer)
            _start = Clamp(start)
            _end = Math.Max(_start, Clamp([end]))
            ' Word keeps its insertion point before the final paragraph mark.
            If _forSelection AndAlso _start = _end AndAlso _start = _doc.Length Then
                _start = _doc.Length - 1
                _end = _start
            End If
        End Sub

        Private Function Clamp(position As Integer) As Integer
            Return Math.Max(0, Math.Min(position, _doc.Length))
        End Function

        ''' <summary>
        ''' Where a position gets to by count units (words for wdWord, else characters) without
        ''' passing 0 or last; adds the units moved, negative backward, to moved.
        ''' </summary>
        Private Function MovedPosition(position As Integer, unit As Object, count As Integer, last As Integer, ByRef units As Integer) As Integer
            If unit Is Nothing OrElse CInt(unit) <> WdUnits.wdWord Then
                Dim target = Math.Max(0, Math.Min(position + count, last))
                units += target - position
                Return target
            End If
            For i = 1 To Math.Abs(count)
                Dim target = Math.Min(If(count > 0, _doc.WordEnd(position), _doc.WordStart(position)), last)
                If target = position Then Exit For
                position = target
                units += Math.Sign(count)
            Next
            Return position
        End Function

        Private Shared Function CountOf(count As Object) As Integer
            Return If(count Is Nothing, 1, CInt(count))
        End Function

        ''' <summary>Count of a ...Until method: wdForward (1073741823) when missing.</summary>
        Private Shared Function UntilCount(count As Object) As Integer
            Return If(count Is Nothing, 1073741823, CInt(count))
        End Function

        ''' <summary>
        ''' Looks from a position for a character of cset, forward (count &gt; 0) or backward, at most
        ''' |count| characters. Returns the characters passed plus 1 (forward) or minus 1
        ''' (backward), or 0 when none is found.
        ''' </summary>
        Private Function CharactersUntil(cset As String, position As Integer, count As Integer) As Integer
            For passed = 0 To Math.Abs(count) - 1
                Dim index = If(count > 0, position + passed, position - passed - 1)
                If index < 0 OrElse index >= _doc.Length Then Return 0
                If cset.Contains(_doc.CharAt(index).Ch) Then Return If(count > 0, passed + 1, -passed - 1)
            Next
            Return 0
        End Function

        Private Function MaximumNumberOfColumns() As Integer
            Dim most = -1
            Dim [end] = Math.Max(_end, _start + 1)
            For Each table In _doc.TableLayouts()
                For Each row In table.Rows
                    If row.Start < [end] AndAlso row.End > _start Then most = Math.Max(most, row.CellStarts.Count)
                Next
            Next
            Return most
        End Function
    End Class

    Public Class TextRetrievalMode
        Friend Sub New()
        End Sub

        Public Property IncludeHiddenText As Boolean
    End Class

End Namespace
