Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinMaskedEdit

''' <summary>
''' A field of a data-entry screen: which record value it shows (MyDataType, MyDataIndex), its kind
''' (MyType: "TextBox", "Combo", "Label", ...), its row (MyRecord) and its number (MyID). The kinds
''' below each hold the control the screen places.
''' </summary>
Public Class DataEntryBase
    Public MyType As String = ""
    Public MyDataType As Integer
    Public MyDataIndex As Integer
    Public MyRecord As Integer
    Public MyID As Integer
End Class

''' <summary>A one-line entry field.</summary>
Public Class DataEnter
    Inherits DataEntryBase
    Public DataEntry As New UltraMaskedEdit
End Class

''' <summary>A multi-line text field.</summary>
Public Class DataEnterBig
    Inherits DataEntryBase
    Public DataEntry As New UltraTextEditor With {.Multiline = True, .ScrollBars = System.Windows.Forms.ScrollBars.Vertical}
End Class

''' <summary>A date field that may be empty.</summary>
Public Class DataDate
    Inherits DataEntryBase
    Public DataEntry As New UltraDateTimeEditor
End Class

''' <summary>A check box field.</summary>
Public Class DataCheck
    Inherits DataEntryBase
    Public DataEntry As New UltraCheckEditor
End Class

''' <summary>A drop-down field bound to a combo list; a child combo follows the field it names.</summary>
Public Class DataCombo
    Inherits DataEntryBase
    Public DataEntry As New UltraComboEditor
    Public MyComboChild As String = ""
    Public MyComboName As String = ""
End Class

''' <summary>A picture field.</summary>
Public Class DataImage
    Inherits DataEntryBase
    Public DataImageBox As New UltraPictureBox
End Class

''' <summary>A field's caption.</summary>
Public Class DataLabel
    Inherits DataEntryBase
    Public DataCap As New UltraLabel
End Class
