' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word), used because Word
' can't run here. A document is a UTF-8 text file: each line is a paragraph, and a line holding
' Chr(7) characters is a table row whose cells are the pieces ending in Chr(7). In memory the text
' is as Word gives it: paragraphs end in Chr(13), each cell's text ends in an end-of-cell mark
' Chr(13) & Chr(7), each row in a further end-of-row mark Chr(13) & Chr(7), and the story ends in
' a paragraph mark. Every character carries its own formatting, which is not kept on disk.

Imports System.IO
Imports System.Text

Namespace Microsoft.Office.Interop.Word

    ''' <summary>
    ''' Which mark a character belongs to: both characters of an end-of-cell or end-of-row mark
    ''' carry the mark's kind, so the two kinds, which look alike, can be told apart.
    ''' </summary>
    Friend Enum MarkKind
        None
        CellEnd
        RowEnd
    End Enum

    Friend NotInheritable Class DocChar
        Public ReadOnly Ch As Char
        Public ReadOnly Kind As MarkKind
        Public ReadOnly InTable As Boolean
        ''' <summary>The character's formatting, indexed by FontAttribute.</summary>
        Public ReadOnly Format As Double()

        Public Sub New(ch As Char, kind As MarkKind, inTable As Boolean, format As Double())
            Me.Ch = ch
            Me.Kind = kind
            Me.InTable = inTable
            Me.Format = CType(format.Clone(), Double())
        End Sub
    End Class

    Public Class Document
        Private ReadOnly _app As Application
        Private ReadOnly _chars As New List(Of DocChar)
        Private ReadOnly _liveRanges As New List(Of WeakReference(Of Range))
        Private ReadOnly _storyType As WdStoryType
        Private ReadOnly _window As New Window
        Private ReadOnly _selection As Selection

        Private _path As String
        Private _newLine As String = Environment.NewLine
        Private _endsWithNewLine As Boolean = True

        ' Every change counts a new version; what was built from the text is kept for one version.
        Private _version As Integer
        Private _savedVersion As Integer
        Private _tables As List(Of TableLayout)
        Private _tablesVersion As Integer = -1
        Private _sentenceEnds As List(Of Integer)
        Private _sentencesVersion As Integer = -1

        Friend ReadOnly FootnoteList As New List(Of Note)
        Friend ReadOnly EndnoteList As New List(Of Note)

        ''' <summary>An empty story: one empty paragraph.</summary>
        Friend Sub New(app As Application, storyType As WdStoryType)
            _app = app
            _storyType = storyType
            _chars.Add(New DocChar(ControlChars.Cr, MarkKind.None, False, DefaultFormat()))
            _selection = New Selection(Me)
        End Sub

        Friend ReadOnly Property App As Application
            Get
                Return _app
            End Get
        End Property

        Public Property TrackRevisions As Boolean

        Public ReadOnly Property ActiveWindow As Window
            Get
                Return _window
            End Get
        End Property

        ''' <summary>A new Range each call, over the whole story unless Start or End is given.</summary>
        Public Function Range(Optional Start As Object = Nothing, Optional [End] As Object = Nothing) As Range
            Return New Range(Me, If(Start Is Nothing, 0, CInt(Start)), If([End] Is Nothing, Length, CInt([End])))
        End Function

        Public ReadOnly Property Sentences As Sentences
            Get
                Return New Sentences(Me)
            End Get
        End Property

        Public ReadOnly Property Tables As Tables
            Get
                Return New Tables(Me, 0, Length)
            End Get
        End Property

        ''' <summary>A text file carries no revisions.</summary>
        Public ReadOnly Property Revisions As Revisions
            Get
                Return New Revisions
            End Get
        End Property

        Public ReadOnly Property StoryRanges As StoryRanges
            Get
                Return New StoryRanges(Me)
            End Get
        End Property

        Public ReadOnly Property Footnotes As Footnotes
            Get
                Return New Footnotes(Me, 0, Integer.MaxValue)
            End Get
        End Property

        Public ReadOnly Property Endnotes As Endnotes
            Get
                Return New Endnotes(Me, 0, Integer.MaxValue)
            End Get
        End Property

        ''' <summary>The file's full path; "" for a new document never saved.</summary>
        Public ReadOnly Property FullName As String
            Get
                Return If(_path, "")
            End Get
        End Property

        Public Sub SaveAs(FileName As Object)
            _path = Path.GetFullPath(CStr(FileName))
            Write()
        End Sub

        ''' <summary>Saves the document unless SaveChanges is wdDoNotSaveChanges, then closes it.</summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing)
            If SaveChanges Is Nothing OrElse CInt(SaveChanges) <> WdSaveOptions.wdDoNotSaveChanges Then SaveIfChanged()
            _app.Documents.Remove(Me)
        End Sub

        Friend ReadOnly Property Selection As Selection
            Get
                Return _selection
            End Get
        End Property

        Friend ReadOnly Property StoryType As WdStoryType
            Get
                Return _storyType
            End Get
        End Property

        Friend ReadOnly Property Length As Integer
            Get
                Return _chars.Count
            End Get
        End Property

        Friend Function CharAt(position As Integer) As DocChar
            Return _chars(position)
        End Function

        Friend ReadOnly Property ShowsHiddenText As Boolean
            Get
                Return _window.View.ShowHiddenText OrElse _window.View.ShowAll
            End Get
        End Property

#Region "File"

        Friend Sub Load(fileName As String)
            Dim content = File.ReadAllText(fileName, Encoding.UTF8)
            _path = Path.GetFullPath(fileName)
            _newLine = If(content.Contains(vbCrLf), vbCrLf, vbLf)
            _endsWithNewLine = content.EndsWith(vbLf) OrElse content.EndsWith(vbCr)

            Dim lines = content.Split({vbCrLf, vbLf, vbCr}, StringSplitOptions.None)
            ' A final line break ends the last line rather than starting an empty one.
            Dim lineCount = If(_endsWithNewLine, lines.Length - 1, lines.Length)
            _chars.Clear()
            For i = 0 To lineCount - 1
                AppendLine(lines(i))
            Next
            ' The story ends with a paragraph mark, also after a table.
            If _chars.Count = 0 OrElse _chars(_chars.Count - 1).Kind <> MarkKind.None Then
                _chars.Add(New DocChar(ControlChars.Cr, MarkKind.None, False, DefaultFormat()))
            End If
            Changed()
            _savedVersion = _version
        End Sub

        Private Sub AppendLine(line As String)
            If Not line.Contains(ChrW(7)) Then
                For Each ch In line & vbCr
                    _chars.Add(New DocChar(ch, MarkKind.None, False, DefaultFormat()))
                Next
                Return
            End If

            Dim cells = line.Split(ChrW(7))
            For i = 0 To cells.Length - 1
                ' The piece after the last Chr(7) is empty unless text follows the last cell.
                If i = cells.Length - 1 AndAlso cells(i) = "" Then Exit For
                For Each ch In cells(i)
                    _chars.Add(New DocChar(ch, MarkKind.None, True, DefaultFormat()))
                Next
                _chars.AddRange(Mark(MarkKind.CellEnd))
            Next
            _chars.AddRange(Mark(MarkKind.RowEnd))
        End Sub

        Friend Sub SaveIfChanged()
            If _path IsNot Nothing AndAlso _version <> _savedVersion Then Write()
        End Sub

        ''' <summary>
        ''' Writes the text back in the file's form, hidden text included. A paragraph break inside
        ''' a cell can't be a line of its own, so it is written as a line break, Chr(11).
        ''' </summary>
        Private Sub Write()
            Dim lines As New List(Of String)
            Dim isRow As New List(Of Boolean)
            Dim line As New StringBuilder
            Dim i = 0
            While i < _chars.Count
                Dim c = _chars(i)
                If c.Kind = MarkKind.CellEnd Then
                    line.Append(ChrW(7))
                    i += 2
                ElseIf c.Kind = MarkKind.RowEnd Then
                    lines.Add(line.ToString()) : isRow.Add(True) : line.Clear()
                    i += 2
                Else
                    If c.Ch <> vbCr Then
                        line.Append(c.Ch)
                    ElseIf c.InTable Then
                        line.Append(ChrW(11))
                    Else
                        lines.Add(line.ToString()) : isRow.Add(False) : line.Clear()
                    End If
                    i += 1
                End If
            End While
            ' The empty paragraph that ends the story after a table needs no line: reading adds it.
            Dim last = lines.Count - 1
            If last > 0 AndAlso lines(last) = "" AndAlso Not isRow(last) AndAlso isRow(last - 1) Then lines.RemoveAt(last)

            Dim content = String.Join(_newLine, lines) & If(_endsWithNewLine, _newLine, "")
            File.WriteAllText(_path, content, New UTF8Encoding(False))
            _savedVersion = _version
        End Sub

#End Region

#Region "Editing"

        Friend Shared Function DefaultFormat() As Double()
            Dim format(FontAttribute.Highlight) As Double
            format(FontAttribute.Color) = WdColor.wdColorAutomatic
            format(FontAttribute.Size) = 12
            format(FontAttribute.Scaling) = 100
            Return format
        End Function

        Private Shared Function Mark(kind As MarkKind) As DocChar()
            Return {New DocChar(ChrW(13), kind, True, DefaultFormat()), New DocChar(ChrW(7), kind, True, DefaultFormat())}
        End Function

        ''' <summary>Text as Word stores it: a line break CR LF is one paragraph mark.</summary>
        Friend Shared Function AsWordText(text As String) As String
            Return If(text, "").Replace(vbCrLf, vbCr)
        End Function

        Friend Sub Track(range As Range)
            _liveRanges.Add(New WeakReference(Of Range)(range))
            If _liveRanges.Count Mod 1000 = 0 Then ShiftRanges(Function(position) position)
        End Sub

        ''' <summary>Moves every live Range and the Selection as an edit moves their text.</summary>
        Private Sub ShiftRanges(newPosition As Func(Of Integer, Integer))
            _liveRanges.RemoveAll(Function(reference) Not Shifted(reference, newPosition))
        End Sub

        Private Shared Function Shifted(reference As WeakReference(Of Range), newPosition As Func(Of Integer, Integer)) As Boolean
            Dim range As Range = Nothing
            If Not reference.TryGetTarget(range) Then Return False
            range.Shift(newPosition)
            Return True
        End Function

        Private Sub Changed()
            _version += 1
        End Sub

        ''' <summary>The formatting that text inserted at a position takes: that of the character before it.</summary>
        Friend Function FormatBefore(position As Integer) As Double()
            Return _chars(Math.Max(0, Math.Min(position, _chars.Count) - 1)).Format
        End Function

        ''' <summary>
        ''' Where text asked for at a position really goes: never after the final paragraph mark,
        ''' nor between the two characters of a mark.
        ''' </summary>
        Private Function InsertionPoint(position As Integer) As Integer
            position = Math.Max(0, Math.Min(position, _chars.Count - 1))
            If _chars(position).Kind <> MarkKind.None AndAlso _chars(position).Ch = ChrW(7) Then position -= 1
            Return position
        End Function

        ''' <summary>
        ''' Inserts text with the given formatting, by default that of the character before it.
        ''' Ranges starting or ending after the position move with the text. Returns where the text went.
        ''' </summary>
        Friend Function InsertText(position As Integer, text As String, Optional format As Double() = Nothing) As Integer
            position = InsertionPoint(position)
            If format Is Nothing Then format = FormatBefore(position)
            Dim inTable = _chars(position).InTable
            InsertChars(position, text.Select(Function(ch) New DocChar(ch, MarkKind.None, inTable, format)).ToList())
            Return position
        End Function

        Private Sub InsertChars(position As Integer, newChars As List(Of DocChar))
            If newChars.Count = 0 Then Return
            _chars.InsertRange(position, newChars)
            ShiftRanges(Function(p) If(p > position, p + newChars.Count, p))
            Changed()
        End Sub

        ''' <summary>
        ''' Deletes the characters of [start, end) that Word lets go: end-of-cell and end-of-row
        ''' marks stay, and so does the final paragraph mark. Returns how many were deleted.
        ''' </summary>
        Friend Function Delete(start As Integer, [end] As Integer) As Integer
            Dim deleted = 0
            Dim i = Math.Min([end], _chars.Count - 1)
            While i > start
                If _chars(i - 1).Kind <> MarkKind.None Then
                    i -= 1
                    Continue While
                End If
                Dim runEnd = i
                While i > start AndAlso _chars(i - 1).Kind = MarkKind.None
                    i -= 1
                End While
                RemoveChars(i, runEnd)
                deleted += runEnd - i
            End While
            Return deleted
        End Function

        Private Sub RemoveChars(start As Integer, [end] As Integer)
            Dim count = [end] - start
            _chars.RemoveRange(start, count)
            ShiftRanges(Function(p) If(p >= [end], p - count, Math.Min(p, start)))
            Changed()
        End Sub

        Friend Function GetText(start As Integer, [end] As Integer, includeHidden As Boolean) As String
            Dim text As New StringBuilder
            For i = start To [end] - 1
                If includeHidden OrElse _chars(i).Format(FontAttribute.Hidden) = 0 Then text.Append(_chars(i).Ch)
            Next
            Return text.ToString()
        End Function

        ''' <summary>
        ''' The characters' value of a formatting attribute, or wdUndefined when they differ. An
        ''' empty span reports the formatting text inserted there would take.
        ''' </summary>
        Friend Function GetFormat(start As Integer, [end] As Integer, attribute As FontAttribute) As Double
            If start >= [end] Then Return FormatBefore(start)(attribute)
            Dim value = _chars(start).Format(attribute)
            For i = start + 1 To [end] - 1
                If _chars(i).Format(attribute) <> value Then Return Font.Undefined
            Next
            Return value
        End Function

        Friend Sub SetFormat(start As Integer, [end] As Integer, attribute As FontAttribute, value As Double)
            If value = Font.Undefined Then Return
            For i = start To [end] - 1
                _chars(i).Format(attribute) = value
            Next
            Changed()
        End Sub

#End Region

#Region "Structure"

        ''' <summary>The document's tables, as found from the marks.</summary>
        Friend Function TableLayouts() As List(Of TableLayout)
            If _tablesVersion = _version Then Return _tables

            _tables = New List(Of TableLayout)
            Dim i = 0
            While i < _chars.Count
                If Not _chars(i).InTable Then
                    i += 1
                    Continue While
                End If
                ' Consecutive rows form one table.
                Dim table As New TableLayout
                While i < _chars.Count AndAlso _chars(i).InTable
                    Dim row As New RowLayout
                    Dim cellStart = i
                    While _chars(i).Kind <> MarkKind.RowEnd
                        If _chars(i).Kind = MarkKind.CellEnd Then
                            i += 2
                            row.AddCell(cellStart, i)
                            cellStart = i
                        Else
                            i += 1
                        End If
                    End While
                    row.MarkStart = i
                    i += 2
                    table.Rows.Add(row)
                End While
                _tables.Add(table)
            End While
            _tablesVersion = _version
            Return _tables
        End Function

        ''' <summary>The table, row and column at a position, or Nothing outside tables.</summary>
        Friend Function CellAt(position As Integer) As CellAddress
            Dim tables = TableLayouts()
            For t = 0 To tables.Count - 1
                If position < tables(t).Start OrElse position >= tables(t).End Then Continue For
                For r = 0 To tables(t).Rows.Count - 1
                    Dim row = tables(t).Rows(r)
                    If position >= row.End Then Continue For
                    ' On the end-of-row mark, past the last column.
                    Dim column = row.CellStarts.Count + 1
                    For c = 0 To row.CellStarts.Count - 1
                        If position < row.CellEnds(c) Then
                            column = c + 1
                            Exit For
                        End If
                    Next
                    Return New CellAddress(t + 1, r + 1, column)
                Next
            Next
            Return Nothing
        End Function

        Friend Function CellsIn(start As Integer, [end] As Integer) As List(Of Cell)
            Dim cells As New List(Of Cell)
            Dim tables = TableLayouts()
            For t = 0 To tables.Count - 1
                For r = 0 To tables(t).Rows.Count - 1
                    Dim row = tables(t).Rows(r)
                    For c = 0 To row.CellStarts.Count - 1
                        If row.CellStarts(c) < [end] AndAlso row.CellEnds(c) > start Then
                            cells.Add(New Cell(New Table(Me, t + 1), r + 1, c + 1))
                        End If
                    Next
                Next
            Next
            Return cells
        End Function

        ''' <summary>Turns a position into a table of empty cells, in a paragraph of its own.</summary>
        Friend Function InsertTable(position As Integer, rows As Integer, columns As Integer) As Table
            position = InsertionPoint(position)
            If position > 0 AndAlso _chars(position - 1).Ch <> vbCr AndAlso _chars(position - 1).Kind = MarkKind.None Then
                position = InsertText(position, vbCr) + 1
            End If
            Dim marks As New List(Of DocChar)
            For r = 1 To rows
                For c = 1 To columns
                    marks.AddRange(Mark(MarkKind.CellEnd))
                Next
                marks.AddRange(Mark(MarkKind.RowEnd))
            Next
            InsertChars(position, marks)
            Return New Table(Me, TableLayouts().FindIndex(Function(t) t.Start = position) + 1)
        End Function

        ''' <summary>
        ''' Where each sentence ends. A sentence ends after ".", "?" or "!" and the spaces that
        ''' follow (without a space, as in "3.5", the sign ends none), or at a paragraph, cell or
        ''' row mark, which belongs to it, as does a mark right after the sign and its spaces.
        ''' </summary>
        Friend Function SentenceEnds() As List(Of Integer)
            If _sentencesVersion = _version Then Return _sentenceEnds

            _sentenceEnds = New List(Of Integer)
            Dim i = 0
            While i < _chars.Count
                If IsMarkAt(i) Then
                    i += MarkLength(i)
                    _sentenceEnds.Add(i)
                ElseIf IsEndOfSentence(i) Then
                    Do
                        i += 1
                    Loop While IsEndOfSentence(i)
                    Dim spaced = False
                    While i < _chars.Count AndAlso _chars(i).Ch = " "c
                        i += 1
                        spaced = True
                    End While
                    If IsMarkAt(i) Then
                        i += MarkLength(i)
                        _sentenceEnds.Add(i)
                    ElseIf spaced Then
                        _sentenceEnds.Add(i)
                    End If
                Else
                    i += 1
                End If
            End While
            _sentencesVersion = _version
            Return _sentenceEnds
        End Function

        ''' <summary>Whether a paragraph mark or an end-of-cell or end-of-row mark starts here.</summary>
        Private Function IsMarkAt(i As Integer) As Boolean
            Return i < _chars.Count AndAlso (_chars(i).Ch = vbCr OrElse _chars(i).Kind <> MarkKind.None)
        End Function

        ''' <summary>How much of a mark is left from i: a paragraph mark is one character, the others two.</summary>
        Private Function MarkLength(i As Integer) As Integer
            Return If(_chars(i).Kind = MarkKind.None OrElse _chars(i).Ch = ChrW(7), 1, 2)
        End Function

        Private Function IsEndOfSentence(i As Integer) As Boolean
            Return i < _chars.Count AndAlso ".?!".Contains(_chars(i).Ch)
        End Function

        ''' <summary>
        ''' Where the word at a position ends, after its trailing spaces. A word is a run of letters
        ''' and digits, a run of other signs, a run of spaces, or a paragraph, cell or row mark.
        ''' </summary>
        Friend Function WordEnd(position As Integer) As Integer
            If position >= _chars.Count Then Return position
            If IsMarkAt(position) Then Return position + MarkLength(position)
            Dim wordClass = ClassOf(position)
            Do
                position += 1
            Loop While position < _chars.Count AndAlso Not IsMarkAt(position) AndAlso ClassOf(position) = wordClass
            While position < _chars.Count AndAlso Not IsMarkAt(position) AndAlso ClassOf(position) = 0
                position += 1
            End While
            Return position
        End Function

        ''' <summary>Where the word before a position starts (its trailing spaces are part of it).</summary>
        Friend Function WordStart(position As Integer) As Integer
            If position <= 0 Then Return 0
            If IsMarkAt(position - 1) Then Return If(_chars(position - 1).Ch = ChrW(7), position - 2, position - 1)
            While position > 0 AndAlso Not IsMarkAt(position - 1) AndAlso ClassOf(position - 1) = 0
                position -= 1
            End While
            If position = 0 OrElse IsMarkAt(position - 1) Then Return position
            Dim wordClass = ClassOf(position - 1)
            While position > 0 AndAlso Not IsMarkAt(position - 1) AndAlso ClassOf(position - 1) = wordClass
                position -= 1
            End While
            Return position
        End Function

        ''' <summary>0 for a space, 1 for a letter or digit, 2 for any other sign.</summary>
        Private Function ClassOf(i As Integer) As Integer
            Dim ch = _chars(i).Ch
            If Char.IsWhiteSpace(ch) Then Return 0
            Return If(Char.IsLetterOrDigit(ch) OrElse ch = "_"c, 1, 2)
        End Function

        ''' <summary>Where the paragraph holding a position starts (a cell's text is a paragraph too).</summary>
        Friend Function ParagraphStart(position As Integer) As Integer
            While position > 0 AndAlso _chars(position - 1).Ch <> vbCr AndAlso _chars(position - 1).Kind = MarkKind.None
                position -= 1
            End While
            Return position
        End Function

#End Region

    End Class

End Namespace
