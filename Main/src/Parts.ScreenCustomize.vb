''' <summary>
''' The screen designer (ScreenCustomize): lays out the fields of a screen definition
''' (Video\*.vsd) for the collectible type of the active collection window, or Coin.
''' </summary>
Partial Class MainWindow
    Private Sub AddScreenCustomize()
        AddEntry("Customize|Data Entry Screens", Sub() OpenScreenCustomize())
    End Sub

    Public Function OpenScreenCustomize() As ScreenCustomize.ScreenCustomize
        Dim coll As DisplayCollect.DisplayCollect = ActiveCollect()
        Dim sc As New ScreenCustomize.ScreenCustomize
        sc.MainDir = MainDir
        sc.GblMainDirectory = MainDir
        sc.CollectibleType = If(coll Is Nothing, "Coin", coll.CollectibleType)
        ShowPart(sc)
        Return sc
    End Function
End Class
