' Stand-in for the commercial control library: what the galleries need beyond the shared stub files;
' written from the parts' calls only.
Imports System.Windows.Forms

Namespace Infragistics.Win.UltraWinEditors

    Partial Public Class UltraOptionSet
        ''' <summary>The designer sets the size after the items: when only one item fits in height, lay them out
        ''' again in a row, spaced by their size in the set's font.</summary>
        Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
            MyBase.OnSizeChanged(e)
            LayOutRow()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            LayOutRow()
        End Sub

        Private Sub LayOutRow()
            If Items.Count = 0 OrElse Height >= 2 * FontHeight + ItemOrigin.Y Then Return
            Build()
            Dim x As Integer = ItemOrigin.X
            For Each rb As RadioButton In Controls.OfType(Of RadioButton)()
                rb.Left = x
                x += rb.PreferredSize.Width + Math.Max(ItemSpacingHorizontal, 4)
            Next
        End Sub
    End Class

End Namespace
