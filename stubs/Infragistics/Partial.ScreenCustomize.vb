' Stand-in for the commercial control library: what the screen designer and the catalogue window
' need beyond the shared stand-in files; written from the parts' calls only.
Imports System.Windows.Forms

Namespace Infragistics.Win.UltraWinTree

    Partial Public Class UltraTree
        Private Focusing As Boolean

        ''' <summary>The tree does not pick its first node when it gets the focus: no node is active until one is chosen.</summary>
        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            Focusing = True
            MyBase.OnGotFocus(e)
            Focusing = False
        End Sub

        Protected Overrides Sub OnBeforeSelect(ByVal e As TreeViewCancelEventArgs)
            e.Cancel = Focusing
            MyBase.OnBeforeSelect(e)
        End Sub
    End Class

End Namespace
