''' <summary>
''' The bullion and coin calculators (DisplaySpec): one form, whose Contents and caption name
''' the view; the spot prices come from the user's preferences.
''' </summary>
Partial Class MainWindow
    Private Sub AddDisplaySpec()
        For Each view As String In New String() {"Spot Prices - Historical Chart", "Projected ROI", "Projected Asset Value",
                "Asset Value", "Return on Investment", "Spot Price Growth to Achieve ROI", "Bullion Content",
                "Bullion Value vs Spot Price", "Bullion Calculator", "Crackout Calculator", "Grading Service Calculator"}
            Dim contents As String = view
            AddEntry("Calculators|" & view, Sub() ShowDisplaySpec(contents))
        Next
    End Sub

    Friend Function ShowDisplaySpec(ByVal contents As String) As DisplaySpec.DisplaySpec
        Dim prefs As New DBSupportV8.Defaults
        prefs.MainDir = MainDir
        prefs.DB_DefaultDBInit()
        prefs.DBFileGet(UserIndex)
        Dim rec As DBSupportV8.Defaults.DefaultDBRecord = prefs.DefaultDBRec
        Dim w As New DisplaySpec.DisplaySpec With {.Contents = contents, .Text = contents, .MainDir = MainDir,
            .spotGold = rec.DefSpotGold, .spotSilver = rec.DefSpotSilver, .spotPlatinum = rec.DefSpotPlatinum, .spotPalladium = rec.DefSpotPalladium}
        ShowPart(w)
        Return w
    End Function
End Class
