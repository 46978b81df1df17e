''' <summary>
''' The base window of every part: a Form with the main folder and the view to show, set by the
''' caller before Show.
''' </summary>
Public Class DisplayWin
    Inherits System.Windows.Forms.Form

    ''' <summary>The program's main folder, ending in a backslash.</summary>
    Public MainDir As String = ""
    ''' <summary>The view the window shows.</summary>
    Public Contents As String = ""

    Public Sub New()
        MyBase.New()
    End Sub
End Class
