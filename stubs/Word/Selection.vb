' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word), used because Word
' can't run here. The Selection of a document, collapsed at its start when the document is
' opened. It works as a Range does, with Word's differences: it is never an insertion point after
' the final paragraph mark, its Text for an insertion point is the character after it, and its
' Range property gives a new Range object each call.

Namespace Microsoft.Office.Interop.Word

    Public Class Selection
        Private ReadOnly _span As Range
        Private _find As Find

        Friend Sub New(doc As Document)
            _span = New Range(doc, 0, 0, forSelection:=True)
        End Sub

        Public Property Start As Integer
            Get
                Return _span.Start
            End Get
            Set(value As Integer)
                _span.Start = value
            End Set
        End Property

        Public Property [End] As Integer
            Get
                Return _span.End
            End Get
            Set(value As Integer)
                _span.End = value
            End Set
        End Property

        ''' <summary>The selected text or, for an insertion point, the character after it.</summary>
        Public Property Text As String
            Get
                If _span.Start = _span.End Then Return New Range(_span.Doc, _span.Start, _span.Start + 1).Text
                Return _span.Text
            End Get
            Set(value As String)
                _span.Text = value
            End Set
        End Property

        ''' <summary>A new Range over the selection each call.</summary>
        Public ReadOnly Property Range As Range
            Get
                Return New Range(_span.Doc, _span.Start, _span.End)
            End Get
        End Property

        Public Sub SetRange(Start As Integer, [End] As Integer)
            _span.SetRange(Start, [End])
        End Sub

        Public Sub Collapse(Optional Direction As Object = Nothing)
            _span.Collapse(Direction)
        End Sub

        Public Function Move(Optional Unit As Object = Nothing, Optional Count As Object = Nothing) As Integer
            Return _span.Move(Unit, Count)
        End Function

        Public Function MoveStart(Optional Unit As Object = Nothing, Optional Count As Object = Nothing) As Integer
            Return _span.MoveStart(Unit, Count)
        End Function

        Public Function MoveEnd(Optional Unit As Object = Nothing, Optional Count As Object = Nothing) As Integer
            Return _span.MoveEnd(Unit, Count)
        End Function

        Public Function MoveEndUntil(Cset As Object, Optional Count As Object = Nothing) As Integer
            Return _span.MoveEndUntil(Cset, Count)
        End Function

        Public Function MoveStartUntil(Cset As Object, Optional Count As Object = Nothing) As Integer
            Return _span.MoveStartUntil(Cset, Count)
        End Function

        ''' <summary>To the start of the story (wdStory) or else of the paragraph. Returns the characters moved.</summary>
        Public Function HomeKey(Optional Unit As Object = Nothing) As Integer
            Dim before = _span.Start
            Dim target = If(Unit IsNot Nothing AndAlso CInt(Unit) = WdUnits.wdStory, 0, _span.Doc.ParagraphStart(before))
            _span.SetRange(target, target)
            Return before - target
        End Function

        Public Sub InsertBefore(Text As String)
            _span.InsertBefore(Text)
        End Sub

        Public Function Delete(Optional Unit As Object = Nothing, Optional Count As Object = Nothing) As Integer
            Return _span.Delete(Unit, Count)
        End Function

        Public ReadOnly Property Font As Font
            Get
                Return _span.Font
            End Get
        End Property

        Public ReadOnly Property Information(Type As WdInformation) As Object
            Get
                Return _span.Information(Type)
            End Get
        End Property

        Public ReadOnly Property Cells As Cells
            Get
                Return _span.Cells
            End Get
        End Property

        Public ReadOnly Property Tables As Tables
            Get
                Return _span.Tables
            End Get
        End Property

        Public ReadOnly Property LanguageID As WdLanguageID
            Get
                Return _span.LanguageID
            End Get
        End Property

        Public ReadOnly Property ShapeRange As ShapeRange
            Get
                Return _span.ShapeRange
            End Get
        End Property

        Public ReadOnly Property StoryType As WdStoryType
            Get
                Return _span.StoryType
            End Get
        End Property

        Public ReadOnly Property Footnotes As Footnotes
            Get
                Return _span.Footnotes
            End Get
        End Property

        Public ReadOnly Property Endnotes As Endnotes
            Get
                Return _span.Endnotes
            End Get
        End Property

        ''' <summary>The same Find for the life of the Selection, so its settings last, as in Word.</summary>
        Public ReadOnly Property Find As Find
            Get
                If _find Is Nothing Then _find = New Find(_span)
                Return _find
            End Get
        End Property
    End Class

End Namespace
