' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word), used because Word
' can't run here. Tables are found from the end-of-cell and end-of-row marks each time they are
' used; a Table, Row, Column or Cell object only names a place in them. As in Word, a cell's Range
' is its text with its end-of-cell mark, Chr(13) & Chr(7).

Namespace Microsoft.Office.Interop.Word

    ''' <summary>Where a table's rows and cells are in the text.</summary>
    Friend NotInheritable Class TableLayout
        Public ReadOnly Rows As New List(Of RowLayout)

        Public ReadOnly Property Start As Integer
            Get
                Return Rows(0).Start
            End Get
        End Property

        Public ReadOnly Property [End] As Integer
            Get
                Return Rows(Rows.Count - 1).End
            End Get
        End Property
    End Class

    Friend NotInheritable Class RowLayout
        Public ReadOnly CellStarts As New List(Of Integer)
        ''' <summary>Each just after the cell's end-of-cell mark.</summary>
        Public ReadOnly CellEnds As New List(Of Integer)
        ''' <summary>Where the end-of-row mark starts.</summary>
        Public MarkStart As Integer

        Public Sub AddCell(start As Integer, [end] As Integer)
            CellStarts.Add(start)
            CellEnds.Add([end])
        End Sub

        Public ReadOnly Property Start As Integer
            Get
                Return If(CellStarts.Count > 0, CellStarts(0), MarkStart)
            End Get
        End Property

        Public ReadOnly Property [End] As Integer
            Get
                Return MarkStart + 2
            End Get
        End Property
    End Class

    ''' <summary>A cell's table, row and column, counted from 1.</summary>
    Friend NotInheritable Class CellAddress
        Public ReadOnly Table As Integer
        Public ReadOnly Row As Integer
        Public ReadOnly Column As Integer

        Public Sub New(table As Integer, row As Integer, column As Integer)
            Me.Table = table
            Me.Row = row
            Me.Column = column
        End Sub
    End Class

    Public Class Tables
        Private ReadOnly _doc As Document
        Private ReadOnly _numbers As New List(Of Integer)

        ''' <summary>The document's tables that overlap [start, end).</summary>
        Friend Sub New(doc As Document, start As Integer, [end] As Integer)
            _doc = doc
            Dim layouts = doc.TableLayouts()
            For i = 0 To layouts.Count - 1
                ' An insertion point at a table's first character (start = end = the table's
                ' Start) finds no table here, because the test needs Start < end; in Word, a
                ' collapsed range at the start of the first cell is in that table.
                If layouts(i).Start < [end] AndAlso layouts(i).End > start Then _numbers.Add(i + 1)
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _numbers.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Table
            Get
                Return New Table(_doc, _numbers(Index - 1))
            End Get
        End Property

        ''' <summary>Replaces the range's text by a table of empty cells.</summary>
        Public Function Add(Range As Range, NumRows As Integer, NumColumns As Integer) As Table
            _doc.Delete(Range.Start, Range.End)
            Return _doc.InsertTable(Range.Start, NumRows, NumColumns)
        End Function
    End Class

    Public Class Table
        Private ReadOnly _doc As Document
        Private ReadOnly _number As Integer
        Private ReadOnly _borders As New Borders

        Friend Sub New(doc As Document, number As Integer)
            _doc = doc
            _number = number
        End Sub

        Public Function Cell(Row As Integer, Column As Integer) As Cell
            Dim cells = Layout().Rows(Row - 1).CellStarts
            If Column < 1 OrElse Column > cells.Count Then Throw New ArgumentOutOfRangeException(NameOf(Column))
            Return New Cell(Me, Row, Column)
        End Function

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(Me)
            End Get
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(Me)
            End Get
        End Property

        ''' <summary>Borders don't show in a text file.</summary>
        Public ReadOnly Property Borders As Borders
            Get
                Return _borders
            End Get
        End Property

        Public ReadOnly Property Range As Range
            Get
                Dim table = Layout()
                Return New Range(_doc, table.Start, table.End)
            End Get
        End Property

        Friend ReadOnly Property Doc As Document
            Get
                Return _doc
            End Get
        End Property

        Friend Function Layout() As TableLayout
            Return _doc.TableLayouts()(_number - 1)
        End Function
    End Class

    Public Class Rows
        Private ReadOnly _table As Table

        Friend Sub New(table As Table)
            _table = table
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _table.Layout().Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Row
            Get
                If Index < 1 OrElse Index > Count Then Throw New ArgumentOutOfRangeException(NameOf(Index))
                Return New Row(_table, Index)
            End Get
        End Property
    End Class

    Public Class Row
        Private ReadOnly _table As Table
        Private ReadOnly _index As Integer

        Friend Sub New(table As Table, index As Integer)
            _table = table
            _index = index
        End Sub

        Public ReadOnly Property Cells As Cells
            Get
                Dim columns = _table.Layout().Rows(_index - 1).CellStarts.Count
                Return New Cells(Enumerable.Range(1, columns).Select(Function(c) New Cell(_table, _index, c)).ToList())
            End Get
        End Property
    End Class

    Public Class Columns
        Private ReadOnly _table As Table

        Friend Sub New(table As Table)
            _table = table
        End Sub

        Default Public ReadOnly Property Item(Index As Integer) As Column
            Get
                ' There is no index check here, unlike Word, which raises an error for a column
                ' that does not exist. A number past every row's width gives a Column whose Cells
                ' is empty.
                Return New Column(_table, Index)
            End Get
        End Property
    End Class

    Public Class Column
        Private ReadOnly _table As Table
        Private ReadOnly _index As Integer

        Friend Sub New(table As Table, index As Integer)
            _table = table
            _index = index
        End Sub

        ''' <summary>The column's cell in each row that has one.</summary>
        Public ReadOnly Property Cells As Cells
            Get
                Dim rows = _table.Layout().Rows
                Dim found As New List(Of Cell)
                For r = 1 To rows.Count
                    If rows(r - 1).CellStarts.Count >= _index Then found.Add(New Cell(_table, r, _index))
                Next
                Return New Cells(found)
            End Get
        End Property
    End Class

    Public Class Cells
        Private ReadOnly _cells As List(Of Cell)

        Friend Sub New(cells As List(Of Cell))
            _cells = cells
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _cells.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Cell
            Get
                Return _cells(Index - 1)
            End Get
        End Property
    End Class

    Public Class Cell
        Private ReadOnly _table As Table
        Private ReadOnly _row As Integer
        Private ReadOnly _column As Integer

        Friend Sub New(table As Table, row As Integer, column As Integer)
            _table = table
            _row = row
            _column = column
        End Sub

        ''' <summary>The cell's text with its end-of-cell mark; setting its Text keeps the mark.</summary>
        Public ReadOnly Property Range As Range
            Get
                Dim row = _table.Layout().Rows(_row - 1)
                Return New Range(_table.Doc, row.CellStarts(_column - 1), row.CellEnds(_column - 1))
            End Get
        End Property
    End Class

    Public Class Borders
        Friend Sub New()
        End Sub

        ''' <summary>True (-1) or False (0), as in Word.</summary>
        Public Property Enable As Integer
    End Class

End Namespace
