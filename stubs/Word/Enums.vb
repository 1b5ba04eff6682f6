' Stand-in for Microsoft Word's object model (Microsoft.Office.Interop.Word), used because Word
' can't run here. These are the enumerations the program uses, with the members it needs and
' Word's own values.

Namespace Microsoft.Office.Interop.Word

    Public Enum WdCollapseDirection
        wdCollapseEnd = 0
        wdCollapseStart = 1
    End Enum

    Public Enum WdColor
        wdColorAutomatic = -16777216
        wdColorBlack = 0
        wdColorRed = 255
        wdColorBlue = 16711680
    End Enum

    Public Enum WdColorIndex
        wdNoHighlight = 0
        wdYellow = 7
    End Enum

    Public Enum WdInformation
        wdWithInTable = 12
        wdStartOfRangeRowNumber = 13
        wdMaximumNumberOfRows = 15
        wdStartOfRangeColumnNumber = 16
        wdMaximumNumberOfColumns = 18
        wdInFootnoteEndnotePane = 25
        wdAtEndOfRowMarker = 31
    End Enum

    Public Enum WdLanguageID
        wdArabic = 1025
        wdEnglishUS = 1033
        wdFrench = 1036
        wdHebrew = 1037
        wdFrenchCanadian = 3084
    End Enum

    Public Enum WdReplace
        wdReplaceNone = 0
        wdReplaceOne = 1
        wdReplaceAll = 2
    End Enum

    Public Enum WdSaveOptions
        wdDoNotSaveChanges = 0
        wdSaveChanges = -1
        wdPromptToSaveChanges = -2
    End Enum

    Public Enum WdStoryType
        wdMainTextStory = 1
        wdFootnotesStory = 2
        wdEndnotesStory = 3
    End Enum

    Public Enum WdUnderline
        wdUnderlineNone = 0
        wdUnderlineSingle = 1
    End Enum

    Public Enum WdUnits
        wdCharacter = 1
        wdWord = 2
        wdSentence = 3
        wdParagraph = 4
        wdLine = 5
        wdStory = 6
    End Enum

    Public Enum WdWindowState
        wdWindowStateNormal = 0
        wdWindowStateMaximize = 1
        wdWindowStateMinimize = 2
    End Enum

End Namespace
