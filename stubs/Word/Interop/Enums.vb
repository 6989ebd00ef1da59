' Stand-in for Word's object model (Microsoft.Office.Interop.Word): the enumerations the code uses,
' under Word's names and values.
Namespace Microsoft.Office.Interop.Word
    Public Enum WdCollapseDirection
        wdCollapseEnd = 0
        wdCollapseStart = 1
    End Enum
    Public Enum WdParagraphAlignment
        wdAlignParagraphLeft = 0
        wdAlignParagraphCenter = 1
        wdAlignParagraphRight = 2
        wdAlignParagraphJustify = 3
    End Enum
    Public Enum WdLineSpacing
        wdLineSpaceSingle = 0
        wdLineSpace1pt5 = 1
        wdLineSpaceDouble = 2
    End Enum
    Public Enum WdStyleType
        wdStyleTypeParagraph = 1
        wdStyleTypeCharacter = 2
    End Enum
    Public Enum WdBorderType
        wdBorderTop = -1
        wdBorderLeft = -2
        wdBorderBottom = -3
        wdBorderRight = -4
        wdBorderHorizontal = -5
        wdBorderVertical = -6
    End Enum
    Public Enum WdLineStyle
        wdLineStyleNone = 0
        wdLineStyleSingle = 1
    End Enum
    Public Enum WdLineWidth
        wdLineWidth025pt = 2
        wdLineWidth050pt = 4
        wdLineWidth075pt = 6
        wdLineWidth100pt = 8
        wdLineWidth150pt = 12
        wdLineWidth225pt = 18
        wdLineWidth300pt = 24
        wdLineWidth450pt = 36
        wdLineWidth600pt = 48
    End Enum
    Public Enum WdFieldType
        wdFieldEmpty = -1
        wdFieldRef = 3
        wdFieldSequence = 12
        wdFieldTOC = 13
        wdFieldNumPages = 26
        wdFieldPage = 33
        wdFieldStyleRef = 63
    End Enum
    Public Enum WdOrientation
        wdOrientPortrait = 0
        wdOrientLandscape = 1
    End Enum
    ''' <summary>
    ''' Only the next-page section break is declared; Word's WdBreakType also holds page, column,
    ''' line and other section breaks.
    ''' </summary>
    Public Enum WdBreakType
        wdSectionBreakNextPage = 2
    End Enum
    Public Enum WdHeaderFooterIndex
        wdHeaderFooterPrimary = 1
    End Enum
    Public Enum WdStoryType
        wdMainTextStory = 1
        wdFootnotesStory = 2
        wdEndnotesStory = 3
        wdPrimaryHeaderStory = 7
        wdPrimaryFooterStory = 9
        wdFootnoteSeparatorStory = 12
        wdEndnoteSeparatorStory = 15
    End Enum
    Public Enum WdListNumberStyle
        wdListNumberStyleArabic = 0
        wdListNumberStyleSimpChinNum3 = 39
    End Enum
    Public Enum WdFindWrap
        wdFindStop = 0
        wdFindContinue = 1
    End Enum
End Namespace
