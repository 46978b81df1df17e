''' <summary>A rich-text field of a data-entry screen.</summary>
Public Class RTFBoxDocument
    Inherits DisplayWin.DataEntryBase
    Public DataRTF As New System.Windows.Forms.RichTextBox
End Class

''' <summary>The rich-text field the screen designer places (MyType "RTFBox").</summary>
Public Class RTFClass
    Inherits RTFBoxDocument
End Class
