' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word), used because Word
' can't run here. A text file holds no footnotes or endnotes, but the program can add them while
' it runs. A note keeps its text in a story of its own and its place in the document as a live
' Range; it leaves no reference mark in the text and is not saved.

Namespace Microsoft.Office.Interop.Word

    ''' <summary>What a footnote and an endnote have in common.</summary>
    Friend NotInheritable Class Note
        Public ReadOnly Reference As Range
        Public ReadOnly Story As Document

        Public Sub New(reference As Range, text As String, storyType As WdStoryType)
            Me.Reference = New Range(reference.Doc, reference.Start, reference.Start)
            Story = New Document(Nothing, storyType)
            Story.InsertText(0, Document.AsWordText(text))
        End Sub

        ''' <summary>The note's text, without the story's final paragraph mark.</summary>
        Public Function TextRange() As Range
            Return New Range(Story, 0, Story.Length - 1)
        End Function

        ''' <summary>The notes of a list whose place is in [start, end), in the document's order.</summary>
        Public Shared Function InSpan(notes As List(Of Note), start As Integer, [end] As Integer) As List(Of Note)
            Return notes.Where(Function(n) n.Reference.Start >= start AndAlso n.Reference.Start < [end]).
                         OrderBy(Function(n) n.Reference.Start).ToList()
        End Function
    End Class

    Public Class Footnotes
        Private ReadOnly _doc As Document
        Private ReadOnly _notes As List(Of Note)

        Friend Sub New(doc As Document, start As Integer, [end] As Integer)
            _doc = doc
            _notes = Note.InSpan(doc.FootnoteList, start, [end])
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _notes.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Footnote
            Get
                Return New Footnote(_doc, _notes(Index - 1))
            End Get
        End Property

        Public Function Add(Range As Range, Optional Reference As Object = Nothing, Optional Text As Object = Nothing) As Footnote
            Dim note As New Note(Range, CStr(If(Text, "")), WdStoryType.wdFootnotesStory)
            _doc.FootnoteList.Add(note)
            Return New Footnote(_doc, note)
        End Function
    End Class

    Public Class Footnote
        Private ReadOnly _doc As Document
        Private ReadOnly _note As Note

        Friend Sub New(doc As Document, note As Note)
            _doc = doc
            _note = note
        End Sub

        Public ReadOnly Property Range As Range
            Get
                Return _note.TextRange()
            End Get
        End Property

        Public Sub Delete()
            _doc.FootnoteList.Remove(_note)
        End Sub
    End Class

    Public Class Endnotes
        Private ReadOnly _doc As Document
        Private ReadOnly _notes As List(Of Note)

        Friend Sub New(doc As Document, start As Integer, [end] As Integer)
            _doc = doc
            _notes = Note.InSpan(doc.EndnoteList, start, [end])
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _notes.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Endnote
            Get
                Return New Endnote(_doc, _notes(Index - 1))
            End Get
        End Property

        Public Function Add(Range As Range, Optional Reference As Object = Nothing, Optional Text As Object = Nothing) As Endnote
            Dim note As New Note(Range, CStr(If(Text, "")), WdStoryType.wdEndnotesStory)
            _doc.EndnoteList.Add(note)
            Return New Endnote(_doc, note)
        End Function
    End Class

    Public Class Endnote
        Private ReadOnly _doc As Document
        Private ReadOnly _note As Note

        Friend Sub New(doc As Document, note As Note)
            _doc = doc
            _note = note
        End Sub

        Public ReadOnly Property Range As Range
            Get
                Return _note.TextRange()
            End Get
        End Property

        Public Sub Delete()
            _doc.EndnoteList.Remove(_note)
        End Sub
    End Class

End Namespace
