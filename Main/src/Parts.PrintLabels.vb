''' <summary>The label printer (PrintLabels), opened on the collection window's PrintLabels.</summary>
Partial Class MainWindow
    ''' <summary>
    ''' The collection window's PrintLabels: it has written the selected items to Label99.cl8 in
    ''' the main folder; the label window prints them in a style of the collectible type's .lbl file.
    ''' </summary>
    Public Function ShowPrintLabels(ByVal collectibleType As String) As PrintLabels.PrintLabels
        Dim w As New PrintLabels.PrintLabels
        w.Text = "Print Labels"
        w.MainDir = MainDir
        w.GblDataDirectory = DataDir
        w.CurrentCollectible = Trim(collectibleType)
        ShowPart(w)
        Return w
    End Function
End Class
