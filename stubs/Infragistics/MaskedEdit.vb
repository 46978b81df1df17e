' Stand-in for the commercial control library's Infragistics.Win.UltraWinMaskedEdit namespace (a
' text box that keeps its edit settings); written from the parts' calls only.
Imports System.Windows.Forms

Namespace Infragistics.Win.UltraWinMaskedEdit

    Public Enum EditAsType
        UseSpecifiedMask = 0
        [String] = 1
        [Integer] = 2
        PositiveInteger = 3
        [Double] = 4
        [Decimal] = 5
        Currency = 6
        PositiveCurrency = 7
        [Date] = 8
        DoubleWithSeparators = 9
        Percent = 10
        PositivePercent = 11
    End Enum

    Public Enum MaskMode
        Raw = 0
        IncludeLiterals = 1
        IncludePromptChars = 2
        IncludeBoth = 3
        IncludeLiteralsWithPadding = 4
    End Enum

    Public Enum AutoFillDate
        None = 0
        Month = 1
        MonthAndYear = 2
    End Enum

    ''' <summary>The entry box of a field. Text is what the user typed; the mask settings are kept only.</summary>
    Public Class UltraMaskedEdit
        Inherits Infragistics.Win.UltraWinEditors.UltraTextEditor
        Public Property EditAs As EditAsType
        Public Property InputMask As String
        Public Property PromptChar As Char = "_"c
        Public Property FormatString As String
        Public Property DataMode As MaskMode
        Public Property DisplayMode As MaskMode
        Public Property AutoFillDate As AutoFillDate
        Public Property SpinButtonDisplayStyle As SpinButtonDisplayStyle
    End Class

End Namespace
