Partial Public Class DisplaySpec
    Inherits DisplayWin.DisplayWin

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim GradientEffect1 As Infragistics.UltraChart.Resources.Appearance.GradientEffect = New Infragistics.UltraChart.Resources.Appearance.GradientEffect
        Dim PieChartAppearance1 As Infragistics.UltraChart.Resources.Appearance.PieChartAppearance = New Infragistics.UltraChart.Resources.Appearance.PieChartAppearance
        Dim ChartTextAppearance1 As Infragistics.UltraChart.Resources.Appearance.ChartTextAppearance = New Infragistics.UltraChart.Resources.Appearance.ChartTextAppearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem

        '
        'ULChartPie
        '
        Me.ULChartPie.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChartPie.Axis.Y.MinorGridLines.Visible = False
        Me.ULChartPie.Axis.Y.TickmarkInterval = 10
        Me.ULChartPie.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.ULChartPie.Axis.Y.Visible = True
        Me.ULChartPie.Axis.Y2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChartPie.Axis.Y2.Labels.FontColor = System.Drawing.Color.Gray
        Me.ULChartPie.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ULChartPie.Axis.Y2.Labels.ItemFormatString = ""
        Me.ULChartPie.Axis.Y2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChartPie.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ULChartPie.Axis.Y2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChartPie.Axis.Y2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.ULChartPie.Axis.Y2.Labels.SeriesLabels.FormatString = ""
        Me.ULChartPie.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ULChartPie.Axis.Y2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChartPie.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ULChartPie.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChartPie.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChartPie.Axis.Y2.Labels.Visible = False
        Me.ULChartPie.Axis.Y2.LineThickness = 1
        Me.ULChartPie.Axis.Y2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChartPie.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.ULChartPie.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChartPie.Axis.Y2.MajorGridLines.Visible = True
        Me.ULChartPie.Axis.Y2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChartPie.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.ULChartPie.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChartPie.Axis.Y2.MinorGridLines.Visible = False
        Me.ULChartPie.Axis.Y2.TickmarkInterval = 10
        Me.ULChartPie.Axis.Y2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.ULChartPie.Axis.Y2.Visible = False
        Me.ULChartPie.Axis.Z.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChartPie.Axis.Z.Labels.FontColor = System.Drawing.Color.DimGray
        Me.ULChartPie.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ULChartPie.Axis.Z.Labels.ItemFormatString = ""
        Me.ULChartPie.Axis.Z.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChartPie.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ULChartPie.Axis.Z.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChartPie.Axis.Z.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.ULChartPie.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ULChartPie.Axis.Z.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChartPie.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ULChartPie.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChartPie.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChartPie.Axis.Z.Labels.Visible = False
        Me.ULChartPie.Axis.Z.LineThickness = 1
        Me.ULChartPie.Axis.Z.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChartPie.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.ULChartPie.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChartPie.Axis.Z.MajorGridLines.Visible = True
        Me.ULChartPie.Axis.Z.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChartPie.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.ULChartPie.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChartPie.Axis.Z.MinorGridLines.Visible = False
        Me.ULChartPie.Axis.Z.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.ULChartPie.Axis.Z.Visible = False
        Me.ULChartPie.Axis.Z2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChartPie.Axis.Z2.Labels.FontColor = System.Drawing.Color.Gray
        Me.ULChartPie.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ULChartPie.Axis.Z2.Labels.ItemFormatString = ""
        Me.ULChartPie.Axis.Z2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChartPie.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ULChartPie.Axis.Z2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChartPie.Axis.Z2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.ULChartPie.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ULChartPie.Axis.Z2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChartPie.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ULChartPie.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChartPie.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChartPie.Axis.Z2.Labels.Visible = False
        Me.ULChartPie.Axis.Z2.LineThickness = 1
        Me.ULChartPie.Axis.Z2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChartPie.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.ULChartPie.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChartPie.Axis.Z2.MajorGridLines.Visible = True
        Me.ULChartPie.Axis.Z2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChartPie.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.ULChartPie.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChartPie.Axis.Z2.MinorGridLines.Visible = False
        Me.ULChartPie.Axis.Z2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.ULChartPie.Axis.Z2.Visible = False
        Me.ULChartPie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ULChartPie.Border.Thickness = 2
        Me.ULChartPie.ColorModel.AlphaLevel = CType(150, Byte)
        Me.ULChartPie.ColorModel.ColorBegin = System.Drawing.Color.Empty
        Me.ULChartPie.ColorModel.ColorEnd = System.Drawing.Color.Empty
        Me.ULChartPie.Effects.Effects.Add(GradientEffect1)
        Me.ULChartPie.Legend.BorderThickness = 2
        Me.ULChartPie.Legend.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ULChartPie.Legend.SpanPercentage = 30
        Me.ULChartPie.Legend.Visible = True
        Me.ULChartPie.Location = New System.Drawing.Point(212, 24)
        Me.ULChartPie.Name = "ULChartPie"
        ChartTextAppearance1.ChartTextFont = New System.Drawing.Font("Arial", 7.0!)
        ChartTextAppearance1.Column = -2
        ChartTextAppearance1.ItemFormatString = "<DATA_VALUE:00.00>"
        ChartTextAppearance1.Row = -2
        ChartTextAppearance1.Visible = True
        PieChartAppearance1.ChartText.Add(ChartTextAppearance1)
        PieChartAppearance1.Labels.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ULChartPie.PieChart = PieChartAppearance1
        Me.ULChartPie.Size = New System.Drawing.Size(585, 335)
        Me.ULChartPie.TabIndex = 33
        Me.ULChartPie.TitleTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.ULChartPie.TitleTop.HorizontalAlign = System.Drawing.StringAlignment.Center
        Me.ULChartPie.TitleTop.Text = "Composition of Bullion in Coin Collector's Assistant"
        Me.ULChartPie.Tooltips.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.ULChartPie.Tooltips.FormatString = "<DATA_VALUE:$#,##0>"
        Me.ULChartPie.Tooltips.HighlightFillColor = System.Drawing.Color.DimGray
        Me.ULChartPie.Tooltips.HighlightOutlineColor = System.Drawing.Color.DarkGray
        '
        'UBPieGraph
        '
        Me.UBPieGraph.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UBPieGraph.Location = New System.Drawing.Point(20, 241)
        Me.UBPieGraph.Name = "UBPieGraph"
        Me.UBPieGraph.Size = New System.Drawing.Size(163, 24)
        Me.UBPieGraph.TabIndex = 32
        Me.UBPieGraph.Text = "Graph"
        '
        'UOptMetal
        '
        Me.UOptMetal.BackColor = System.Drawing.Color.MediumAquamarine
        Me.UOptMetal.BackColorInternal = System.Drawing.Color.MediumAquamarine
        Me.UOptMetal.ItemOrigin = New System.Drawing.Point(6, 0)
        ValueListItem1.DataValue = "Default Item"
        ValueListItem1.DisplayText = "Gold"
        ValueListItem2.DataValue = "ValueListItem1"
        ValueListItem2.DisplayText = "Silver"
        ValueListItem3.DataValue = "ValueListItem2"
        ValueListItem3.DisplayText = "Platinum"
        ValueListItem4.DataValue = "ValueListItem3"
        ValueListItem4.DisplayText = "Palladium"
        Me.UOptMetal.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3, ValueListItem4})
        Me.UOptMetal.ItemSpacingVertical = 5
        Me.UOptMetal.Location = New System.Drawing.Point(20, 120)
        Me.UOptMetal.Name = "UOptMetal"
        Me.UOptMetal.Size = New System.Drawing.Size(163, 106)
        Me.UOptMetal.TabIndex = 1
        '
        'UOptBreakdown
        '
        Me.UOptBreakdown.BackColor = System.Drawing.Color.MediumAquamarine
        Me.UOptBreakdown.BackColorInternal = System.Drawing.Color.MediumAquamarine
        Me.UOptBreakdown.ItemOrigin = New System.Drawing.Point(6, 0)
        ValueListItem5.DataValue = "Default Item"
        ValueListItem5.DisplayText = "By Metal - Weight"
        ValueListItem6.DataValue = "ValueListItem2"
        ValueListItem6.DisplayText = "By Metal - Value"
        ValueListItem7.DataValue = "By Collection"
        Me.UOptBreakdown.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem5, ValueListItem6, ValueListItem7})
        Me.UOptBreakdown.ItemSpacingVertical = 5
        Me.UOptBreakdown.Location = New System.Drawing.Point(20, 36)
        Me.UOptBreakdown.Name = "UOptBreakdown"
        Me.UOptBreakdown.Size = New System.Drawing.Size(163, 78)
        Me.UOptBreakdown.TabIndex = 0
        '
        'UPPChart
        '
        Me.UPPChart.Name = "UPPChart"
        '
        'DisplaySpec
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(880, 591)
        Me.Controls.Add(Me.UGBPieCharts)
        Me.Controls.Add(Me.UGBGraphHistory)
        Me.Controls.Add(Me.ULChart)
        Me.Controls.Add(Me.UGCaution)
        Me.Controls.Add(Me.grdCrack)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "DisplaySpec"
        Me.Opacity = 0.25
        Me.Text = "DisplaySpec"
        CType(Me.UDSSilver, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.UGBCalcCrackout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBCalcCrackout.ResumeLayout(False)
        Me.UGBCalcCrackout.PerformLayout()
        CType(Me.uneProbLow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uneProbCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uneProbHigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uneLowerGrade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uneCurrentGrade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uneHighGrade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBCalcGrade, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBCalcGrade.ResumeLayout(False)
        Me.UGBCalcGrade.PerformLayout()
        CType(Me.uneRSP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uneOSP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uneREye, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uneRLuster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uneRStrike, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uneOEye, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uneOLuster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uneOStrike, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBBullion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBBullion.ResumeLayout(False)
        Me.UGBBullion.PerformLayout()
        CType(Me.optBullion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uneSpotPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBAnalyzeBA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBAnalyzeBA.ResumeLayout(False)
        Me.UGBAnalyzeBA.PerformLayout()
        CType(Me.UGBGraphBA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBGraphBA.ResumeLayout(False)
        Me.UGBGraphBA.PerformLayout()
        CType(Me.UNEEndYearBA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEStartYearBA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBCalcVals, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBCalcVals.ResumeLayout(False)
        Me.UGBCalcVals.PerformLayout()
        CType(Me.UNESpotGrowth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEYears, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEEndAssetValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNETransactBuy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEAnnualCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNETransactSell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEInitialValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSGold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraNumericEditor10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCrack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGCaution, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGCaution.ResumeLayout(False)
        CType(Me.UDSHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ULChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSGraph, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBGraphHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBGraphHistory.ResumeLayout(False)
        Me.UGBGraphHistory.PerformLayout()
        CType(Me.UNEGraphHistoryStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEGraphHistoryStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSContent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBPieCharts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBPieCharts.ResumeLayout(False)
        CType(Me.ULChartPie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UOptMetal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UOptBreakdown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
