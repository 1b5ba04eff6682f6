' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word), used because Word
' can't run here. A Font either belongs to a Range, whose characters it reads and sets, or is the
' formatting that a Find looks for or that its Replacement applies, where only what was set counts.

Namespace Microsoft.Office.Interop.Word

    ''' <summary>The character formatting the stand-in keeps; the indexes of a character's Format.</summary>
    Friend Enum FontAttribute
        Hidden
        Color
        Size
        Scaling
        Spacing
        Superscript
        Underline
        Highlight
    End Enum

    Public Class Font
        ''' <summary>Word's wdUndefined: what a property reads when the characters differ.</summary>
        Friend Const Undefined As Integer = 9999999

        Private ReadOnly _range As Range
        Private ReadOnly _settings As New Dictionary(Of FontAttribute, Double)

        ''' <summary>The formatting of a Find or of its Replacement.</summary>
        Friend Sub New()
        End Sub

        ''' <summary>The formatting of a range's characters.</summary>
        Friend Sub New(range As Range)
            _range = range
        End Sub

        ''' <summary>True (-1), False (0) or wdUndefined, as in Word.</summary>
        Public Property Hidden As Integer
            Get
                Return CInt(GetValue(FontAttribute.Hidden))
            End Get
            Set(value As Integer)
                SetValue(FontAttribute.Hidden, AsFlag(value))
            End Set
        End Property

        Public Property Color As WdColor
            Get
                Return CType(CInt(GetValue(FontAttribute.Color)), WdColor)
            End Get
            Set(value As WdColor)
                SetValue(FontAttribute.Color, value)
            End Set
        End Property

        Public Property Size As Single
            Get
                Return CSng(GetValue(FontAttribute.Size))
            End Get
            Set(value As Single)
                SetValue(FontAttribute.Size, value)
            End Set
        End Property

        Public Property Scaling As Integer
            Get
                Return CInt(GetValue(FontAttribute.Scaling))
            End Get
            Set(value As Integer)
                SetValue(FontAttribute.Scaling, value)
            End Set
        End Property

        Public Property Spacing As Single
            Get
                Return CSng(GetValue(FontAttribute.Spacing))
            End Get
            Set(value As Single)
                SetValue(FontAttribute.Spacing, value)
            End Set
        End Property

        ''' <summary>True (-1), False (0) or wdUndefined, as in Word.</summary>
        Public Property Superscript As Integer
            Get
                Return CInt(GetValue(FontAttribute.Superscript))
            End Get
            Set(value As Integer)
                SetValue(FontAttribute.Superscript, AsFlag(value))
            End Set
        End Property

        Public Property Underline As WdUnderline
            Get
                Return CType(CInt(GetValue(FontAttribute.Underline)), WdUnderline)
            End Get
            Set(value As WdUnderline)
                SetValue(FontAttribute.Underline, value)
            End Set
        End Property

        ''' <summary>The settings made on a Find's or a Replacement's Font.</summary>
        Friend ReadOnly Property Settings As Dictionary(Of FontAttribute, Double)
            Get
                Return _settings
            End Get
        End Property

        Friend Sub Clear()
            _settings.Clear()
        End Sub

        ''' <summary>Gives a range's characters the settings made on this Font.</summary>
        Friend Sub ApplyTo(range As Range)
            For Each setting In _settings
                range.SetFormat(setting.Key, setting.Value)
            Next
        End Sub

        Private Function GetValue(attribute As FontAttribute) As Double
            If _range IsNot Nothing Then Return _range.GetFormat(attribute)
            Dim value As Double
            Return If(_settings.TryGetValue(attribute, value), value, Undefined)
        End Function

        Private Sub SetValue(attribute As FontAttribute, value As Double)
            If _range IsNot Nothing Then
                _range.SetFormat(attribute, value)
            Else
                _settings(attribute) = value
            End If
        End Sub

        ''' <summary>Any true value is stored as True (-1), so that values compare alike.</summary>
        Private Shared Function AsFlag(value As Integer) As Integer
            Return If(value = 0 OrElse value = Undefined, value, -1)
        End Function
    End Class

End Namespace
