''' <summary>
''' The update manager (Updates) and the web pane (WebHolder): an update's address
''' (DisplayWebSub) and a collection's link (ShowWeb) open in a WebHolder.
''' </summary>
Partial Class MainWindow
    Private Sub AddUpdates()
        AddEntry("Updates", Sub() ShowUpdates())
    End Sub

    Public Function ShowUpdates() As Updates.Updates
        Dim w As New Updates.Updates
        w.Text = "Updates"
        w.MainDir = MainDir
        AddHandler w.DisplayWebSub, Sub(sender As Object, url As String) ShowWeb(url)
        ShowPart(w)
        Return w
    End Function

    ''' <summary>A web pane, shown as a child, that navigates to the address.</summary>
    Friend Sub ShowWeb(ByVal url As String)
        Dim w As New WebHolder.WebHolder
        w.Text = url
        w.WebURL = url
        w.DisplayWebPane = True
        ShowPart(w)
    End Sub
End Class
