''' <summary>
''' Reuses all behaviour of DisplayWin.DisplayWin, adding a Load handler that performs nothing.
''' </summary>
Public Class DisplayTimeline
    Inherits DisplayWin.DisplayWin

    Private Sub DisplayTimeline_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub
End Class
