''' <summary>The parts' menu entries and event handlers, one file a part (Parts.*.vb).</summary>
Partial Class MainWindow
    Private Sub AddParts()
        AddConversions()
        AddGalleries()
        AddDisplayCollect()
        AddCollectionProcessing()
        AddDisplayDB()
        AddScreenCustomize()
        AddInsureEstate()
        AddDisplaySpec()
        AddUpdates()
        AddDataProtect()
    End Sub
End Class
