''' <summary>Insurance and estate planning (InsureEstate): the caption picks the panel.</summary>
Partial Class MainWindow
    Private Sub AddInsureEstate()
        AddEntry("Insurance Planning", Sub() ShowInsureEstate("Insurance Planning"))
        AddEntry("Estate Planning", Sub() ShowInsureEstate("Estate Planning"))
    End Sub

    Public Function ShowInsureEstate(ByVal caption As String) As InsureEstate.InsureEstate
        Dim w As New InsureEstate.InsureEstate
        w.Text = caption
        w.MainDir = MainDir
        w.GblMainDirectory = MainDir
        w.GblDataDirectory = DataDir
        w.UserIndex = UserIndex
        ' The lambda calls GroupOfActive and reads CurrentCollectible when the summary event
        ' fires, so the summary uses whatever is active at that moment; sender is ignored.
        AddHandler w.InsureEstateSummary, Sub(sender As Object) OpenProcessing("Estate Summary", GroupOfActive(), 0, CurrentCollectible)
        ShowPart(w)
        Return w
    End Function
End Class
