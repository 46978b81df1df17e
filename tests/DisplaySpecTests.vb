Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinChart
Imports Infragistics.Win.UltraWinDataSource
Imports Xunit

''' <summary>The calculators, opened with Contents and caption set to the view as the start program's menu does.</summary>
Public Class DisplaySpecTests
    ''' <summary>
    ''' Public is included, so handlers are found whatever their access, unlike Click in
    ''' DisplayDBTests.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ' A control or component of the form, by its designer name.
    Private Shared Function Part(form As Form, name As String) As Object
        ' If no property has that name, the call fails with a NullReferenceException. Callers use
        ' the result late-bound.
        Return form.GetType().GetProperty(name, Flags).GetValue(form)
    End Function

    ' Calls a form's event handler as the control would.
    Private Shared Sub Raise(form As Form, handler As String)
        ' The form is passed as sender and EventArgs.Empty as the arguments.
        form.GetType().GetMethod(handler, Flags).Invoke(form, New Object() {form, EventArgs.Empty})
    End Sub

    ' The view, with the blank backgrounds its Load reads.
    Private Shared Function Open(dir As TestFolder, view As String) As DisplaySpec.DisplaySpec
        ' Four 4-by-4 JPEGs, collageBullion.jpg and collageBullion2.jpg to collageBullion4.jpg,
        ' are written into the folder before the form exists.
        For Each n As String In {"", "2", "3", "4"}
            Using b As New Bitmap(4, 4)
                b.Save(Path.Combine(dir.Path, "collageBullion" & n & ".jpg"), ImageFormat.Jpeg)
            End Using
        Next
        ' Contents picks the view and Text mirrors it as the caption. The fixed spot prices make
        ' the expected values below exact; for example, gold at 2000 gives 3000 for 1.5 oz in the
        ' pie test.
        Dim w As New DisplaySpec.DisplaySpec With {.Contents = view, .Text = view, .MainDir = dir.Dir,
            .spotGold = 2000, .spotSilver = 25, .spotPlatinum = 1000, .spotPalladium = 1000}
        w.Show()
        Return w
    End Function

    <Fact>
    Public Sub ReturnOnInvestmentCompoundsGrowthLessCosts()
        Using dir As New TestFolder, w = Open(dir, "Return on Investment")
            ' 1000 less 5% at purchase, 5 years at 10% growth less 2% cost, less 5% at sale.
            Part(w, "UNEInitialValue").Value = 1000
            Part(w, "UNESpotGrowth").Value = 10.0
            Part(w, "UNEYears").Value = 5
            Raise(w, "btnCalculateROI_Click")
            ' Traced: 950 × 1.08^5 ≈ 1395.86, and less 5% ≈ 1326.07, which is 32.61% above the
            ' 1000 invested. The end value is therefore read as a percentage gain.
            Assert.Equal(32.61, Math.Round(CDbl(Part(w, "UNEEndAssetValue").Value), 2))
        End Using
    End Sub

    <Fact>
    Public Sub ProjectedRoiGraphPlotsEachYear()
        Using dir As New TestFolder, w = Open(dir, "Projected ROI")
            Part(w, "UNESpotGrowth").Value = 10.0
            ' Two years give three points, labelled 0 to 2.
            Part(w, "UNEYears").Value = 2
            Raise(w, "Button2_Click")
            Dim chart As UltraChart = CType(w.Controls("ULChart"), UltraChart)
            Assert.Equal("ROI", chart.Series(0).Name)
            ' Each point compares the sale value with 1000: 902.5, 974.7 and about 1052.66 for
            ' years 0 to 2.
            Assert.Equal({"0", "1", "2"}, chart.Series(0).Labels.ToArray())
            ' 950 after purchase, 8% a year, less 5% at sale: -9.75%, -2.53%, 5.27%.
            Assert.Equal({-9.75, -2.53, 5.27}, chart.Series(0).Values.Select(Function(v) Math.Round(v, 2)).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub CrackoutExpectedValueWeighsTheGrades()
        Using dir As New TestFolder, w = Open(dir, "Crackout Calculator")
            Part(w, "uneHighGrade").Value = 1000
            Part(w, "uneCurrentGrade").Value = 500
            Part(w, "uneLowerGrade").Value = 300
            Part(w, "uneProbHigh").Value = 20
            Part(w, "uneProbLow").Value = 20
            ' The current-grade probability is filled with the rest of 100 without any button: 100
            ' - 20 - 20 = 60.
            Assert.Equal(60, CInt(Part(w, "uneProbCurrent").Value))
            Raise(w, "btnCalculate_Click")
            Dim result As TextBox = Part(w, "txtBoxExpectedValue")
            ' 0.2 × 1000 + 0.6 × 500 + 0.2 × 300 = 200 + 300 + 60 = 560, shown with a dollar sign
            ' and no decimals.
            Assert.Equal("$560", result.Text)
            Assert.Equal(Color.Green, result.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub GradingCalculatorGradesBothSides()
        Using dir As New TestFolder, w = Open(dir, "Grading Service Calculator")
            For Each n As String In {"uneOSP", "uneOStrike", "uneOLuster", "uneOEye"}
                Part(w, n).Value = 3
            Next
            Part(w, "uneRSP").Value = 5
            For Each n As String In {"uneRStrike", "uneRLuster", "uneREye"}
                Part(w, n).Value = 4
            Next
            ' Both grade labels update as the values change, with no handler raised.
            Assert.Equal("63 (15.00)", Part(w, "ulOGrade").Text)
            Assert.Equal("66 (22.00)", Part(w, "ulRGrade").Text)
        End Using
    End Sub

    <Fact>
    Public Sub BullionTableValuesFollowTheSpotPrice()
        Using dir As New TestFolder, w = Open(dir, "Bullion Value vs Spot Price")
            ' Setting the spot price refills the tables, and column V3 is 0.25 above V2.
            Part(w, "uneSpotPrice").Value = 30.0
            Dim silver As UltraDataSource = Part(w, "UDSSilver")
            Assert.Equal("30", CStr(silver.Rows(0).GetCellValue("V2")))
            Assert.Equal("30.25", CStr(silver.Rows(0).GetCellValue("V3")))
            ' US 50c .900 holds 0.361 oz: 10.83 at 30, 10.92 at 30.25.
            Assert.Equal("10.83", CStr(silver.Rows(6).GetCellValue("V2")))
            Assert.Equal("10.92", CStr(silver.Rows(6).GetCellValue("V3")))
            Dim grid As Infragistics.Win.UltraWinGrid.UltraGrid = Part(w, "grdCrack")
            ' Row 22 of the silver table is hidden.
            Assert.True(grid.Rows(22).Hidden)
            ' Choosing Gold swaps the grid's data source to the gold table.
            Part(w, "optBullion").Value = "Gold"
            Dim gold As UltraDataSource = Part(w, "UDSGold")
            Assert.Same(gold, grid.DataSource)
            ' US $20 .900 holds 0.9675 oz: 1451.25 at the gold default of 1500.
            Assert.Equal("1451.25", CStr(gold.Rows(10).GetCellValue("V2")))
        End Using
    End Sub

    <Fact>
    Public Sub HistoryChartPlotsTheYearsOfCAHistory()
        Using dir As New TestFolder, w = Open(dir, "Spot Prices - Historical Chart")
            ' The history file is written after the form is shown and is read when the graph is
            ' clicked. Its columns are tab separated under a header row.
            File.WriteAllLines(Path.Combine(dir.Path, "CAHistory.txt"), {"Year" & vbTab & "Gold" & vbTab & "Silver" & vbTab & "Platinum" & vbTab & "Palladium" & vbTab & "USDollar",
                "1999" & vbTab & "279" & vbTab & "5.2" & vbTab & "377" & vbTab & "358" & vbTab & "1", "2000" & vbTab & "280" & vbTab & "5" & vbTab & "544" & vbTab & "681" & vbTab & "1",
                "2001" & vbTab & "271" & vbTab & "4.4" & vbTab & "529" & vbTab & "604" & vbTab & "1"})
            ' Only years 2000 to 2001 inclusive are plotted, so 1999 is absent.
            Part(w, "UNEGraphHistoryStart").Value = 2000
            Part(w, "UNEGraphHistoryStop").Value = 2001
            Raise(w, "UBGraphHistory_Click")
            Dim chart As UltraChart = CType(w.Controls("ULChart"), UltraChart)
            Assert.True(chart.Visible)
            Assert.Equal({"Gold", "Silver", "Platinum", "Palladium"}, chart.Series.Select(Function(s) s.Name).ToArray())
            Dim gold = chart.Series(0), silver = chart.Series(1)
            ' Values are looked up by their year label, not by position.
            Dim at2001 As Integer = gold.Labels.IndexOf("2001")
            Assert.Equal(271, gold.Values(at2001))
            ' Silver is drawn at 50 times its price.
            Assert.Equal(220, silver.Values(at2001))
            Assert.Equal(280, gold.Values(gold.Labels.IndexOf("2000")))
            Assert.DoesNotContain("1999", gold.Labels)
        End Using
    End Sub

    <Fact>
    Public Sub BullionContentPieAndItsPrints()
        Using dir As New TestFolder
            Directory.CreateDirectory(Path.Combine(dir.Path, "Bullion Analyzer"))
            ' Each line holds a collection name and then, for each metal, its name and two
            ' numbers. The totals below use the second number of each pair; for example, Eagles'
            ' gold counts as 1.5, not 2.
            File.WriteAllLines(Path.Combine(dir.Path, "Bullion Analyzer", "CABullion.txt"), {
                "Morgans" & vbTab & "Gold" & vbTab & "0" & vbTab & "0" & vbTab & "Silver" & vbTab & "10" & vbTab & "7.7" & vbTab & "Platinum" & vbTab & "0" & vbTab & "0" & vbTab & "Palladium" & vbTab & "0" & vbTab & "0" & vbTab,
                "Eagles" & vbTab & "Gold" & vbTab & "2" & vbTab & "1.5" & vbTab & "Silver" & vbTab & "3" & vbTab & "3" & vbTab & "Platinum" & vbTab & "1" & vbTab & "1" & vbTab & "Palladium" & vbTab & "0" & vbTab & "0" & vbTab})
            ' The file is written before Open, because the weight pie is checked right after it
            ' with no button raised.
            Using w = Open(dir, "Bullion Content")
                Dim pie As UltraChart = CType(Part(w, "UGBPieCharts"), Control).Controls("ULChartPie")
                ' By weight: gold 1.5, silver 10.7, platinum 1, palladium 0.
                Assert.Equal({"Gold", "Silver", "Platinum", "Palladium"}, pie.Series(0).Labels.ToArray())
                ' Silver's 10.7 is Morgans' 7.7 plus Eagles' 3.
                Assert.Equal({1.5, 10.7, 1, 0}, pie.Series(0).Values.Select(Function(v) Math.Round(v, 2)).ToArray())
                ' By value at the spot prices given: 3000, 267.5, 1000, 0.
                Part(w, "UOptBreakdown").CheckedIndex = 1
                Raise(w, "UBPieGraph_Click")
                ' Each value is weight × spot price: 1.5 × 2000, 10.7 × 25, 1 × 1000 and 0 × 1000.
                Assert.Equal({3000, 267.5, 1000, 0}, pie.Series(0).Values.Select(Function(v) Math.Round(v, 2)).ToArray())
                ' By collection, silver: one slice a collection.
                Part(w, "UOptBreakdown").CheckedIndex = 2
                Part(w, "UOptMetal").CheckedIndex = 1
                Raise(w, "UBPieGraph_Click")
                Assert.Equal({"Morgans", "Eagles"}, pie.Series(0).Labels.ToArray())
                ' There is one slice per collection, in file order.
                Assert.Equal({7.7, 3}, pie.Series(0).Values.ToArray())
                ' Print Graph previews the pie; Print Table previews the table (closed as it opens).
                Raise(w, "UBPrintGraph_Click")
                Dim preview As Object = Part(w, "UPPChart")
                Assert.Same(pie.PrintDocument, preview.Document)
                Assert.True(preview.PageCount > 0)
                ' The graph preview is hidden again after the check so the test can go on.
                preview.Hide()
                Dim seen As Object = Nothing
                ' Print Table opens a modal preview. This timer is started first, so it can find
                ' that second preview, keep its document, close it and stop, which lets the raise
                ' return.
                Dim closer As New Timer With {.Interval = 200}
                AddHandler closer.Tick, Sub()
                                            For Each f As Form In Application.OpenForms
                                                If TypeOf f Is Infragistics.Win.Printing.UltraPrintPreviewDialog AndAlso f IsNot preview Then seen = CType(f, Infragistics.Win.Printing.UltraPrintPreviewDialog).Document : f.Close() : closer.Stop() : Exit For
                                            Next
                                        End Sub
                closer.Start()
                Raise(w, "UBPrintTable_Click")
                ' The table preview's document prints grdCrack.
                Assert.Same(Part(w, "grdCrack"), seen.Grid)
            End Using
        End Using
    End Sub
End Class
