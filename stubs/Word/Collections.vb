' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word), used because Word
' can't run here. The document's smaller collections: its sentences, its stories, its revisions
' and shapes (a text file has none), and the types the program declares without making.

Namespace Microsoft.Office.Interop.Word

    ''' <summary>
    ''' The document's sentences, as Document.SentenceEnds finds them: a sentence ends after ".",
    ''' "?" or "!" and the spaces that follow, or at a paragraph or cell mark, which belongs to it.
    ''' </summary>
    Public Class Sentences
        Private ReadOnly _doc As Document

        Friend Sub New(doc As Document)
            _doc = doc
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _doc.SentenceEnds().Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Range
            Get
                Dim ends = _doc.SentenceEnds()
                Return New Range(_doc, If(Index = 1, 0, ends(Index - 2)), ends(Index - 1))
            End Get
        End Property
    End Class

    ''' <summary>A text file has only the main story.</summary>
    Public Class StoryRanges
        Implements IEnumerable

        Private ReadOnly _doc As Document

        Friend Sub New(doc As Document)
            _doc = doc
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return {_doc.Range()}.GetEnumerator()
        End Function
    End Class

    ''' <summary>A text file carries no revisions.</summary>
    Public Class Revisions
        Friend Sub New()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return 0
            End Get
        End Property

        Public Sub AcceptAll()
        End Sub
    End Class

    ''' <summary>A text file holds no shapes.</summary>
    Public Class ShapeRange
        Implements IEnumerable

        Friend Sub New()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return 0
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return New Shape() {}.GetEnumerator()
        End Function
    End Class

    Public Class Shape
        Private ReadOnly _textFrame As TextFrame

        Friend Sub New(textFrame As TextFrame)
            _textFrame = textFrame
        End Sub

        Public ReadOnly Property TextFrame As TextFrame
            Get
                Return _textFrame
            End Get
        End Property
    End Class

    Public Class TextFrame
        Private ReadOnly _textRange As Range

        Friend Sub New(textRange As Range)
            _textRange = textRange
        End Sub

        Public ReadOnly Property TextRange As Range
            Get
                Return _textRange
            End Get
        End Property

        Public ReadOnly Property HasText As Boolean
            Get
                Return _textRange IsNot Nothing AndAlso _textRange.Text <> ""
            End Get
        End Property
    End Class

    ''' <summary>Only declared by the program.</summary>
    Public Class ParagraphFormat
    End Class

    ''' <summary>Only declared by the program.</summary>
    Public Class ListTemplate
        Friend Sub New()
        End Sub
    End Class

End Namespace
