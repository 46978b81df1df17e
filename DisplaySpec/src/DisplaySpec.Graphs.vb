' Builds chart data for this form and sends finished charts to print preview. DrawBullionPie and
' DisplayGraphics both clear the shared UDSGraph source, add its Category/Value or Year/value
' columns, fill rows, then bind one chart: the pie ULChartPie from UDSContent totals, or ULChart
' from projection inputs or UDSResults. Because both reset UDSGraph, whichever ran last owns its
' contents. ToNumber gives both the same lenient cell-to-number conversion. The remaining handlers
' pass the charts' print documents to UPPChart, preview the grid, or keep the analysis year range
' in step with UNEYears.
Imports DisplayWin
Imports Infragistics.Win.UltraWinChart
Imports Infragistics.UltraChart.Resources.Appearance
Imports Infragistics.UltraChart.Shared.Styles
Imports Infragistics.UltraChart.Core.Primitives
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors

Partial Public Class DisplaySpec
    Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' The pie is hidden first and made visible only after a successful bind, so an exception,
    ''' which the empty Catch swallows, or an empty result leaves it hidden. UOptBreakdown index 0
    ''' gives weight totals, 1 gives value totals, and any other index gives per-collection amounts
    ''' for the metal chosen in UOptMetal.
    ''' </summary>
    Private Sub DrawBullionPie()
        Dim MyRow As Integer
        Dim BreakdownSelection As Integer
        Dim MetalSelection As Integer
        Dim TotalGold As Double
        Dim TotalSilver As Double
        Dim TotalPlatinum As Double
        Dim TotalPalladium As Double
        Try
            ULChartPie.Visible = False
            ' UDSGraph is shared with DisplayGraphics, so it is fully cleared and its two columns
            ' are rebuilt before any row is added; SetCellValue below writes by column index 0 and
            ' 1.
            UDSGraph.Reset()
            UDSGraph.Band.Columns.Clear()
            UDSGraph.Rows.Clear()
            BreakdownSelection = UOptBreakdown.CheckedIndex
            MetalSelection = UOptMetal.CheckedIndex
            ' Only the binding source is set here; the chart reads the rows at DataBind near the
            ' end.
            ULChartPie.DataSource = UDSGraph
            UDSGraph.Band.Columns.Add("Category", GetType(System.String))
            UDSGraph.Band.Columns.Add("Value", GetType(System.Double))

            TotalGold = 0
            TotalSilver = 0
            TotalPlatinum = 0
            TotalPalladium = 0

            ' Columns 3, 6, 9 and 12 are summed as the gold, silver, platinum and palladium
            ' amounts. Each cell is formatted and then read back as a number, so text that does not
            ' parse as a number counts as 0.
            For MyRow = 0 To UDSContent.Rows.Count - 1
                TotalGold = TotalGold + ToNumber(UDSContent.Rows(MyRow).GetCellValue(3))
                TotalSilver = TotalSilver + ToNumber(UDSContent.Rows(MyRow).GetCellValue(6))
                TotalPlatinum = TotalPlatinum + ToNumber(UDSContent.Rows(MyRow).GetCellValue(9))
                TotalPalladium = TotalPalladium + ToNumber(UDSContent.Rows(MyRow).GetCellValue(12))
            Next MyRow

            If BreakdownSelection = 1 Then
                TotalGold = TotalGold * Convert.ToDouble(MySpotGold)
                TotalSilver = TotalSilver * Convert.ToDouble(MySpotSilver)
                TotalPlatinum = TotalPlatinum * Convert.ToDouble(MySpotPlatinum)
                TotalPalladium = TotalPalladium * Convert.ToDouble(MySpotPalladium)
            End If

            ' Both total breakdowns always add exactly four rows, zeros included, so the
            ' empty-data check below can only trigger in the per-collection branch.
            Select Case BreakdownSelection
                Case 0, 1
                    If BreakdownSelection = 0 Then
                        ULChartPie.TitleTop.Text() = "Contents of Collections by Metal - based on weight"
                    Else
                        ULChartPie.TitleTop.Text() = "Contents of Collections by Metal - based on value"
                    End If
                    UDSGraph.Rows.Add()
                    UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(0, "Gold")
                    UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(1, TotalGold)

                    UDSGraph.Rows.Add()
                    UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(0, "Silver")
                    UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(1, TotalSilver)

                    UDSGraph.Rows.Add()
                    UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(0, "Platinum")
                    UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(1, TotalPlatinum)

                    UDSGraph.Rows.Add()
                    UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(0, "Palladium")
                    UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(1, TotalPalladium)
                Case Else
                    ' Only collections with a positive amount of the chosen metal become slices,
                    ' labelled from column 0. A MetalSelection outside 0 to 3 adds no rows, which
                    ' leads to the message below.
                    Select Case MetalSelection
                        Case 0
                            ULChartPie.TitleTop.Text() = "Gold Content by Collection"
                            For MyRow = 0 To UDSContent.Rows.Count - 1
                                If ToNumber(UDSContent.Rows(MyRow).GetCellValue(3)) > 0 Then
                                    UDSGraph.Rows.Add()
                                    UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(0, UDSContent.Rows(MyRow).GetCellValue(0))
                                    UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(1, ToNumber(UDSContent.Rows(MyRow).GetCellValue(3)))
                                End If
                            Next
                        Case 1
                            ULChartPie.TitleTop.Text() = "Silver Content by Collection"
                            For MyRow = 0 To UDSContent.Rows.Count - 1
                                If ToNumber(UDSContent.Rows(MyRow).GetCellValue(6)) > 0 Then
                                    UDSGraph.Rows.Add()
                                    UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(0, UDSContent.Rows(MyRow).GetCellValue(0))
                                    UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(1, ToNumber(UDSContent.Rows(MyRow).GetCellValue(6)))
                                End If
                            Next MyRow
                        Case 2
                            ULChartPie.TitleTop.Text() = "Platinum Content by Collection"
                            For MyRow = 0 To UDSContent.Rows.Count - 1
                                If ToNumber(UDSContent.Rows(MyRow).GetCellValue(9)) > 0 Then
                                    UDSGraph.Rows.Add()
                                    UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(0, UDSContent.Rows(MyRow).GetCellValue(0))
                                    UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(1, ToNumber(UDSContent.Rows(MyRow).GetCellValue(9)))
                                End If
                            Next
                        Case 3
                            ULChartPie.TitleTop.Text() = "Palladium Content by Collection"
                            For MyRow = 0 To UDSContent.Rows.Count - 1
                                If ToNumber(UDSContent.Rows(MyRow).GetCellValue(12)) > 0 Then
                                    UDSGraph.Rows.Add()
                                    UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(0, UDSContent.Rows(MyRow).GetCellValue(0))
                                    UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(1, ToNumber(UDSContent.Rows(MyRow).GetCellValue(12)))
                                End If
                            Next MyRow
                    End Select
            End Select

            ' Exits before DataBind, so the pie stays hidden from the start of the method.
            If UDSGraph.Rows.Count() < 1 Then
                MsgBox("Insufficent data for a graph!")
                Exit Sub
            End If

            ULChartPie.DataBind()
            ULChartPie.Visible = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Used by both chart builders, so blank or text cells in UDSContent or UDSResults add nothing
    ''' instead of throwing. Formatting with "General Number" gives plain digits with no thousands
    ''' separators before TryParse reads the text back.
    ''' </summary>
    Private Function ToNumber(ByVal Value As Object) As Double
        Dim Result As Double
        If Double.TryParse(Format(Value, "General Number"), Result) Then Return Result
        Return 0
    End Function

    ''' <summary>
    ''' The button only redraws ULChart; the chart kind comes from the form caption inside
    ''' DisplayGraphics.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call DisplayGraphics()
    End Sub

    ''' <summary>
    ''' One row is added before the caption switch so that the start year can write straight into
    ''' row 0, while later years append rows. The chart is keyed on the exact text of Me.Text, and
    ''' any other caption hides it. A failure inside a case hides the chart instead of raising.
    ''' </summary>
    Private Sub DisplayGraphics()
        ULChart.Visible = True
        UDSGraph.Reset()
        UDSGraph.Band.Columns.Clear()
        UDSGraph.Rows.Clear()
        UDSGraph.Rows.Add()
        Dim MyBalance As Double
        Dim MyReturn As Double
        Dim MyYear As Integer
        Dim MySpotGrowth As Double
        Dim StartYear As Integer
        Dim EndYear As Integer

        Dim MyROI As Double

        ULChart.Legend.Visible = False
        Try
            ' If either year editor throws on read, both years fall back to 0.
            StartYear = UNEStartYearBA.Value
            EndYear = UNEEndYearBA.Value
        Catch ex As Exception
            StartYear = 0
            EndYear = 0
        End Try

        If StartYear < 0 Then StartYear = 0

        ' A negative end becomes one past the start, e.g. start 2 and end -1 give end 3. An end
        ' below a valid start runs no loop iteration, leaving only the pre-added row.
        If EndYear < 0 Then EndYear = StartYear + 1

        Select Case Me.Text
            Case "Projected Asset Value"
                Try
                    ULChart.TitleTop.Text() = "Asset Value vs Time"
                    ULChart.TitleLeft.Text() = "Dollar Value"
                    ' The opening balance is the initial value less the buy percentage, e.g. 1000
                    ' with 2 gives 980. Each plotted point also subtracts the sell percentage, but
                    ' the carried balance does not, so the sell cost is applied once and never
                    ' compounds.
                    MyBalance = ((UNEInitialValue.Value * (100 - UNETransactBuy.Value)) / 100)

                    UDSGraph.Band.Columns.Add("Year", GetType(System.String))
                    UDSGraph.Band.Columns.Add("Asset Value", GetType(System.Double))

                    For MyYear = StartYear To EndYear
                        If MyYear = StartYear Then
                            UDSGraph.Rows(MyYear - (StartYear)).SetCellValue(0, Format(MyYear, "General Number"))
                            UDSGraph.Rows(MyYear - (StartYear)).SetCellValue(1, MyBalance * ((100 - UNETransactSell.Value) / 100))
                        Else
                            UDSGraph.Rows.Add()
                            UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(0, Format(MyYear, "General Number"))
                            MySpotGrowth = UNESpotGrowth.Value
                            ' The yearly net rate is spot growth minus annual cost, both in
                            ' percent, compounded on the carried balance. For example, growth 5
                            ' and cost 1 give 0.04; 980 becomes 1019.2, which plots as 998.816
                            ' with a sell percentage of 2.
                            MyReturn = (MySpotGrowth - UNEAnnualCost.Value) / 100
                            MyBalance = MyBalance * (1 + MyReturn)
                            UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(1, MyBalance * ((100 - UNETransactSell.Value) / 100))
                        End If
                    Next MyYear
                    ULChart.DataBind()
                Catch ex As Exception
                    ULChart.Visible = False
                End Try
            Case "Projected ROI"
                Try
                    ULChart.TitleTop.Text() = "Return on Investment vs Time"
                    ULChart.TitleLeft.Text() = "ROI Percentage"
                    MyBalance = ((UNEInitialValue.Value * (100 - UNETransactBuy.Value)) / 100)
                    MyROI = ((100 * (MyBalance - UNEInitialValue.Value)) / UNEInitialValue.Value)

                    UDSGraph.Band.Columns.Add("Year", GetType(System.String))
                    UDSGraph.Band.Columns.Add("ROI", GetType(System.Double))


                    For MyYear = StartYear To EndYear
                        If MyYear = StartYear Then
                            UDSGraph.Rows(MyYear - (StartYear)).SetCellValue(0, Format(MyYear, "General Number"))
                            ' ROI is measured against the full initial value after both buy and
                            ' sell percentages, e.g. 1000 with buy 2 and sell 2 gives 960.4,
                            ' plotted as -3.96 percent for the start year.
                            UDSGraph.Rows(MyYear - (StartYear)).SetCellValue(1, ((100 * (MyBalance * ((100 - UNETransactSell.Value) / 100) - UNEInitialValue.Value)) / UNEInitialValue.Value))
                        Else
                            UDSGraph.Rows.Add()
                            UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(0, Format(MyYear, "General Number"))
                            MySpotGrowth = UNESpotGrowth.Value
                            MyReturn = (MySpotGrowth - UNEAnnualCost.Value) / 100
                            MyBalance = MyBalance * (1 + MyReturn)
                            MyROI = 100 * ((MyBalance - UNEInitialValue.Value) / UNEInitialValue.Value)
                            ' Later years use the same formula on the compounded balance, so the
                            ' curve follows the asset value chart shifted and scaled by the
                            ' initial value.
                            UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(1, ((100 * (MyBalance * ((100 - UNETransactSell.Value) / 100) - UNEInitialValue.Value)) / UNEInitialValue.Value))
                        End If
                    Next MyYear
                    ULChart.DataBind()
                Catch ex As Exception
                    ULChart.Visible = False
                End Try
            Case "Collection Composition"
                Try
                    ULChart.Visible = True

                    ' One row is appended per UDSResults row, with the label from column 0 and the
                    ' amount from column 1 converted by ToNumber.
                    UDSGraph.Band.Columns.Add("Category", GetType(System.String))
                    UDSGraph.Band.Columns.Add("Value", GetType(System.Double))

                    For MyYear = 0 To UDSResults.Rows.Count - 1
                        UDSGraph.Rows.Add()
                        UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(0, UDSResults.Rows(MyYear).GetCellValue(0))
                        UDSGraph.Rows(UDSGraph.Rows.Count - 1).SetCellValue(1, ToNumber(UDSResults.Rows(MyYear).GetCellValue(1)))
                    Next MyYear

                    ULChart.DataBind()

                Catch ex As Exception
                    ULChart.Visible = False
                End Try
            Case Else
                ULChart.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Clicking any data point hides ULChart until DisplayGraphics runs again.
    ''' </summary>
    Private Sub ULChart_ChartDataClicked(ByVal sender As Object, ByVal e As Infragistics.UltraChart.Shared.Events.ChartDataEventArgs) Handles ULChart.ChartDataClicked
        ULChart.Visible = False
    End Sub

    ''' <summary>
    ''' Previews the pie chart's print document; any error is ignored without a message.
    ''' </summary>
    Private Sub UBPrintGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBPrintGraph.Click
        Try
            UPPChart.Document = ULChartPie.PrintDocument
            UPPChart.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Previews the grid grdCrack; any failure is silently ignored.
    ''' </summary>
    Private Sub UBPrintTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBPrintTable.Click
        Try
            grdCrack.PrintPreview()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When the new number of years fits the end-year editor's allowed range, the analysis range
    ''' becomes 0 to that number; otherwise the range is left as it was. If an assignment throws,
    ''' both ends are set to 0.
    ''' </summary>
    Private Sub UNEYears_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UNEYears.ValueChanged
        Try
            If UNEYears.Value >= UNEEndYearBA.MinValue And UNEYears.Value <= UNEEndYearBA.MaxValue Then
                UNEStartYearBA.Value = 0
                UNEEndYearBA.Value = UNEYears.Value
            End If
        Catch ex As Exception
            UNEStartYearBA.Value = 0
            UNEEndYearBA.Value = 0
        End Try
    End Sub

    ''' <summary>
    ''' Both analysis and history print buttons preview ULChart rather than the pie. Unlike the
    ''' other print handlers, this one has no Try, so errors propagate to the caller.
    ''' </summary>
    Private Sub UBPrintGraphHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBPrintGraphAnalyze.Click, UBPrintGraphHistory.Click
        UPPChart.Document = ULChart.PrintDocument
        UPPChart.Show()
    End Sub

End Class
