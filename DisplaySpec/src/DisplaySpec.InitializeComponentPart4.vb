Option Strict Off

Partial Public Class DisplaySpec
    Inherits DisplayWin.DisplayWin

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim Band As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Crack-Out Calculator", -1)
        Dim RadioValue As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Coin")
        Dim CellAppCoin As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim TextBDetail1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("V1")
        Dim TextBDetail2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("V2")
        Dim TextBDetail3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("V3")
        Dim TextBDetail4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("V4")
        Dim TextBDetail5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("V5")
        Dim TextBDetail6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("V6")
        Dim TextBDetail7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("V7")
        Dim TextBDetail8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("V8")
        Dim ActiveV As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Active")
        Dim FixedCellApp As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim FixedHeaderApp As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim GroupHeaderApp As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim HeaderApp As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim RowAltApp As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DisplaySpec))
        Dim UltraDataColumn26 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Year")
        Dim UltraDataColumn27 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Gold")
        Dim UltraDataColumn28 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Silver")
        Dim UltraDataColumn29 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Platinum")
        Dim UltraDataColumn30 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Palladium")
        Dim UltraDataColumn31 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("USDollar")
        Dim PE19 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim GE2 As Infragistics.UltraChart.Resources.Appearance.GradientEffect = New Infragistics.UltraChart.Resources.Appearance.GradientEffect
        Dim LineChartAppearance2 As Infragistics.UltraChart.Resources.Appearance.LineChartAppearance = New Infragistics.UltraChart.Resources.Appearance.LineChartAppearance
        Dim UltraDataColumn32 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Labels")
        Dim UltraDataColumn33 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Values")
        Dim UltraDataColumn34 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 2")
        Dim UltraDataColumn35 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 3")
        Dim UltraDataColumn36 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 4")
        Dim UltraDataColumn37 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 5")
        Dim Ultradatacolumn38 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Labels")
        Dim UltraDataColumn39 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Values")
        Dim UltraDataColumn40 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 2")
        Dim UltraDataColumn41 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 3")
        Dim UltraDataColumn42 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 4")
        Dim UltraDataColumn43 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 5")
        Dim AppearanceT3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim APSHistoryEndT As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim APSHistoryEndB As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim APSHistoryStartT As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim APSHistoryStartB As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn44 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Collection")
        Dim UltraDataColumn46 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MetalGold")
        Dim UltraDataColumn47 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("GoldItems")
        Dim UltraDataColumn48 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("GoldWeight")
        Dim UltraDataColumn49 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MetalSilver")
        Dim UltraDataColumn50 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SilverItems")
        Dim UltraDataColumn51 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SilverWeight")
        Dim UltraDataColumn52 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MetalPlat")
        Dim UltraDataColumn53 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("PlatinumItems")
        Dim UltraDataColumn54 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("PlatinumWeight")
        Dim UltraDataColumn55 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MetalPall")
        Dim UltraDataColumn56 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("PalladiumItems")
        Dim UltraDataColumn57 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("PalladiumWeight")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PE20 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        '
        'grdCrack
        '
        Me.grdCrack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.grdCrack.DataMember = "Crack-Out Calculator"
        Me.grdCrack.DataSource = Me.UDSGold
        RadioValue.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        RadioValue.CellActivation = Infragistics.Win.UltraWinGrid.Activation.ActivateOnly
        CellAppCoin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        CellAppCoin.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        CellAppCoin.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        CellAppCoin.ForeColor = System.Drawing.Color.Navy
        RadioValue.CellAppearance = CellAppCoin
        RadioValue.Header.VisiblePosition = 0
        RadioValue.Width = 200
        TextBDetail1.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        TextBDetail1.Header.VisiblePosition = 1
        TextBDetail1.Hidden = True
        TextBDetail1.Width = 70
        TextBDetail2.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        TextBDetail2.Header.Caption = ""
        TextBDetail2.Header.VisiblePosition = 2
        TextBDetail2.Width = 70
        TextBDetail3.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        TextBDetail3.Header.Caption = ""
        TextBDetail3.Header.VisiblePosition = 3
        TextBDetail3.Width = 70
        TextBDetail4.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        TextBDetail4.Header.Caption = ""
        TextBDetail4.Header.VisiblePosition = 4
        TextBDetail4.Width = 70
        TextBDetail5.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        TextBDetail5.Header.Caption = ""
        TextBDetail5.Header.VisiblePosition = 5
        TextBDetail5.Width = 70
        TextBDetail6.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        TextBDetail6.Header.Caption = ""
        TextBDetail6.Header.VisiblePosition = 6
        TextBDetail6.Width = 70
        TextBDetail7.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        TextBDetail7.Header.Caption = ""
        TextBDetail7.Header.VisiblePosition = 7
        TextBDetail7.Width = 70
        TextBDetail8.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        TextBDetail8.Header.Caption = ""
        TextBDetail8.Header.VisiblePosition = 8
        TextBDetail8.Width = 70
        ActiveV.Header.VisiblePosition = 9
        ActiveV.Hidden = True
        Band.Columns.AddRange(New Object() {RadioValue, TextBDetail1, TextBDetail2, TextBDetail3, TextBDetail4, TextBDetail5, TextBDetail6, TextBDetail7, TextBDetail8, ActiveV})
        Band.GroupHeaderLines = 2
        Me.grdCrack.DisplayLayout.BandsSerializer.Add(Band)
        FixedCellApp.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.grdCrack.DisplayLayout.Override.FixedCellAppearance = FixedCellApp
        FixedHeaderApp.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grdCrack.DisplayLayout.Override.FixedHeaderAppearance = FixedHeaderApp
        GroupHeaderApp.BackColor = System.Drawing.Color.Red
        Me.grdCrack.DisplayLayout.Override.GroupByColumnAppearance = GroupHeaderApp
        HeaderApp.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grdCrack.DisplayLayout.Override.HeaderAppearance = HeaderApp
        RowAltApp.BackColor = System.Drawing.Color.Khaki
        RowAltApp.BackColor2 = System.Drawing.Color.White
        Me.grdCrack.DisplayLayout.Override.RowAlternateAppearance = RowAltApp
        Me.grdCrack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdCrack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdCrack.Location = New System.Drawing.Point(0, 216)
        Me.grdCrack.Name = "grdCrack"
        Me.grdCrack.Size = New System.Drawing.Size(880, 375)
        Me.grdCrack.TabIndex = 9
        '
        'UGCaution
        '
        Me.UGCaution.BackColorInternal = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.UGCaution.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RectangularSolid
        Me.UGCaution.Controls.Add(Me.UltraLabel17)
        Me.UGCaution.Controls.Add(Me.UltraLabel16)
        Me.UGCaution.Controls.Add(Me.UltraLabel15)
        Me.UGCaution.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UGCaution.Location = New System.Drawing.Point(8, 224)
        Me.UGCaution.Name = "UGCaution"
        Me.UGCaution.Size = New System.Drawing.Size(464, 192)
        Me.UGCaution.TabIndex = 10
        Me.UGCaution.Text = "Crackout Cautions"
        '
        'UltraLabel17
        '
        Me.UltraLabel17.BackColorInternal = System.Drawing.Color.Transparent
        Me.UltraLabel17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel17.Location = New System.Drawing.Point(8, 80)
        Me.UltraLabel17.Name = "UltraLabel17"
        Me.UltraLabel17.Size = New System.Drawing.Size(420, 104)
        Me.UltraLabel17.TabIndex = 5
        Me.UltraLabel17.Text = resources.GetString("UltraLabel17.Text")
        '
        'UltraLabel16
        '
        Me.UltraLabel16.BackColorInternal = System.Drawing.Color.Transparent
        Me.UltraLabel16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel16.Location = New System.Drawing.Point(8, 56)
        Me.UltraLabel16.Name = "UltraLabel16"
        Me.UltraLabel16.Size = New System.Drawing.Size(412, 40)
        Me.UltraLabel16.TabIndex = 4
        Me.UltraLabel16.Text = "Make sure to use realistic probabilities for higher and lower grades."
        '
        'UltraLabel15
        '
        Me.UltraLabel15.BackColorInternal = System.Drawing.Color.Transparent
        Me.UltraLabel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel15.Location = New System.Drawing.Point(12, 16)
        Me.UltraLabel15.Name = "UltraLabel15"
        Me.UltraLabel15.Size = New System.Drawing.Size(420, 32)
        Me.UltraLabel15.TabIndex = 3
        Me.UltraLabel15.Text = "Do not crack out coins if you are unwilling to accept the potential loss if the c" & _
            "oin is downgraded."
        '
        'UltraDataColumn26
        '
        UltraDataColumn26.DataType = GetType(Integer)
        '
        'UltraDataColumn27
        '
        UltraDataColumn27.DataType = GetType(Decimal)
        '
        'UltraDataColumn28
        '
        UltraDataColumn28.DataType = GetType(Decimal)
        '
        'UltraDataColumn29
        '
        UltraDataColumn29.DataType = GetType(Decimal)
        '
        'UltraDataColumn30
        '
        UltraDataColumn30.DataType = GetType(Decimal)
        '
        'UltraDataColumn31
        '
        UltraDataColumn31.DataType = GetType(Decimal)
        '
        'UDSHistory.Band
        '
        Me.UDSHistory.Band.Columns.AddRange(New Object() {UltraDataColumn26, UltraDataColumn27, UltraDataColumn28, UltraDataColumn29, UltraDataColumn30, UltraDataColumn31})
        '
        'ULChart
        '
        Me.ULChart.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.LineChart
        Me.ULChart.Axis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        PE19.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None
        PE19.Fill = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.ULChart.Axis.PE = PE19
        Me.ULChart.Axis.X.Labels.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.ULChart.Axis.X.Labels.FontColor = System.Drawing.Color.DimGray
        Me.ULChart.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ULChart.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.ULChart.Axis.X.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChart.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ULChart.Axis.X.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChart.Axis.X.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.ULChart.Axis.X.Labels.SeriesLabels.FormatString = ""
        Me.ULChart.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ULChart.Axis.X.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChart.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ULChart.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChart.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChart.Axis.X.LineThickness = 1
        Me.ULChart.Axis.X.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChart.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.ULChart.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChart.Axis.X.MajorGridLines.Visible = True
        Me.ULChart.Axis.X.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChart.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.ULChart.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChart.Axis.X.MinorGridLines.Visible = False
        Me.ULChart.Axis.X.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.ULChart.Axis.X.Visible = True
        Me.ULChart.Axis.X2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChart.Axis.X2.Labels.FontColor = System.Drawing.Color.Gray
        Me.ULChart.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.ULChart.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.ULChart.Axis.X2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChart.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ULChart.Axis.X2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChart.Axis.X2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.ULChart.Axis.X2.Labels.SeriesLabels.FormatString = ""
        Me.ULChart.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.ULChart.Axis.X2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChart.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.ULChart.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChart.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChart.Axis.X2.Labels.Visible = False
        Me.ULChart.Axis.X2.LineThickness = 1
        Me.ULChart.Axis.X2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChart.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.ULChart.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChart.Axis.X2.MajorGridLines.Visible = True
        Me.ULChart.Axis.X2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChart.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.ULChart.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChart.Axis.X2.MinorGridLines.Visible = False
        Me.ULChart.Axis.X2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.ULChart.Axis.X2.Visible = False
        Me.ULChart.Axis.Y.Labels.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.ULChart.Axis.Y.Labels.FontColor = System.Drawing.Color.DimGray
        Me.ULChart.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.ULChart.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>"
        Me.ULChart.Axis.Y.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChart.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.ULChart.Axis.Y.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChart.Axis.Y.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.ULChart.Axis.Y.Labels.SeriesLabels.FormatString = ""
        Me.ULChart.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.ULChart.Axis.Y.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChart.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.ULChart.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChart.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChart.Axis.Y.LineThickness = 1
        Me.ULChart.Axis.Y.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChart.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.ULChart.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChart.Axis.Y.MajorGridLines.Visible = True
        Me.ULChart.Axis.Y.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChart.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.ULChart.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChart.Axis.Y.MinorGridLines.Visible = False
        Me.ULChart.Axis.Y.TickmarkInterval = 10.0
        Me.ULChart.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.ULChart.Axis.Y.Visible = True
        Me.ULChart.Axis.Y2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChart.Axis.Y2.Labels.FontColor = System.Drawing.Color.Gray
        Me.ULChart.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ULChart.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>"
        Me.ULChart.Axis.Y2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChart.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.ULChart.Axis.Y2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChart.Axis.Y2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.ULChart.Axis.Y2.Labels.SeriesLabels.FormatString = ""
        Me.ULChart.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ULChart.Axis.Y2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChart.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.ULChart.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChart.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChart.Axis.Y2.Labels.Visible = False
        Me.ULChart.Axis.Y2.LineThickness = 1
        Me.ULChart.Axis.Y2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChart.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.ULChart.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChart.Axis.Y2.MajorGridLines.Visible = True
        Me.ULChart.Axis.Y2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChart.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.ULChart.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChart.Axis.Y2.MinorGridLines.Visible = False
        Me.ULChart.Axis.Y2.TickmarkInterval = 10.0
        Me.ULChart.Axis.Y2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.ULChart.Axis.Y2.Visible = False
        Me.ULChart.Axis.Z.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChart.Axis.Z.Labels.FontColor = System.Drawing.Color.DimGray
        Me.ULChart.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ULChart.Axis.Z.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.ULChart.Axis.Z.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChart.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.ULChart.Axis.Z.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChart.Axis.Z.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.ULChart.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ULChart.Axis.Z.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChart.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.ULChart.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChart.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChart.Axis.Z.Labels.Visible = False
        Me.ULChart.Axis.Z.LineThickness = 1
        Me.ULChart.Axis.Z.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChart.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.ULChart.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChart.Axis.Z.MajorGridLines.Visible = True
        Me.ULChart.Axis.Z.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChart.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.ULChart.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChart.Axis.Z.MinorGridLines.Visible = False
        Me.ULChart.Axis.Z.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.ULChart.Axis.Z.Visible = False
        Me.ULChart.Axis.Z2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChart.Axis.Z2.Labels.FontColor = System.Drawing.Color.Gray
        Me.ULChart.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ULChart.Axis.Z2.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.ULChart.Axis.Z2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChart.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.ULChart.Axis.Z2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChart.Axis.Z2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.ULChart.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ULChart.Axis.Z2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChart.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.ULChart.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChart.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChart.Axis.Z2.Labels.Visible = False
        Me.ULChart.Axis.Z2.LineThickness = 1
        Me.ULChart.Axis.Z2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChart.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.ULChart.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChart.Axis.Z2.MajorGridLines.Visible = True
        Me.ULChart.Axis.Z2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChart.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.ULChart.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChart.Axis.Z2.MinorGridLines.Visible = False
        Me.ULChart.Axis.Z2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.ULChart.Axis.Z2.Visible = False
        Me.ULChart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ULChart.Border.Color = System.Drawing.Color.DodgerBlue
        Me.ULChart.Border.CornerRadius = 10
        Me.ULChart.Border.Raised = True
        Me.ULChart.Border.Thickness = 5
        Me.ULChart.ColorModel.AlphaLevel = CType(255, Byte)
        Me.ULChart.ColorModel.ColorBegin = System.Drawing.Color.Empty
        Me.ULChart.ColorModel.ColorEnd = System.Drawing.Color.Empty
        Me.ULChart.Data.DataMember = "Band 0"
        Me.ULChart.Data.SwapRowsAndColumns = True
        Me.ULChart.DataMember = "Band 0"
        Me.ULChart.DataSource = Me.UDSGraph
        Me.ULChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ULChart.Effects.Effects.Add(GE2)
        Me.ULChart.Legend.BackgroundColor = System.Drawing.Color.AntiqueWhite
        Me.ULChart.Legend.BorderColor = System.Drawing.Color.LightSkyBlue
        Me.ULChart.Legend.BorderThickness = 3
        Me.ULChart.Legend.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ULChart.Legend.Margins.Bottom = 90
        Me.ULChart.Legend.Margins.Left = 20
        Me.ULChart.Legend.Margins.Right = 20
        Me.ULChart.Legend.Visible = True
        LineChartAppearance2.MidPointAnchors = False
        LineChartAppearance2.NullHandling = Infragistics.UltraChart.Shared.Styles.NullHandling.DontPlot
        LineChartAppearance2.Thickness = 6
        Me.ULChart.LineChart = LineChartAppearance2
        Me.ULChart.Location = New System.Drawing.Point(0, 216)
        Me.ULChart.Name = "ULChart"
        Me.ULChart.Size = New System.Drawing.Size(880, 375)
        Me.ULChart.TabIndex = 11
        Me.ULChart.TitleBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold)
        Me.ULChart.TitleBottom.HorizontalAlign = System.Drawing.StringAlignment.Center
        Me.ULChart.TitleBottom.Text = "Year"
        Me.ULChart.TitleLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold)
        Me.ULChart.TitleLeft.HorizontalAlign = System.Drawing.StringAlignment.Center
        Me.ULChart.TitleLeft.Margins.Right = 0
        Me.ULChart.TitleLeft.Text = "Dollar Value"
        Me.ULChart.TitleLeft.VerticalAlign = System.Drawing.StringAlignment.Near
        Me.ULChart.TitleLeft.Visible = True
        Me.ULChart.TitleTop.ClipText = False
        Me.ULChart.TitleTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.ULChart.TitleTop.HorizontalAlign = System.Drawing.StringAlignment.Center
        Me.ULChart.TitleTop.Text = "Spot Price vs Time"
        Me.ULChart.Tooltips.HighlightFillColor = System.Drawing.Color.DimGray
        Me.ULChart.Tooltips.HighlightOutlineColor = System.Drawing.Color.DarkGray
        Me.ULChart.Visible = False
        '
        'UltraDataColumn33
        '
        UltraDataColumn33.DataType = GetType(Double)
        '
        'UltraDataColumn34
        '
        UltraDataColumn34.DataType = GetType(Double)
        '
        'UltraDataColumn35
        '
        UltraDataColumn35.DataType = GetType(Double)
        '
        'UltraDataColumn36
        '
        UltraDataColumn36.DataType = GetType(Double)
        '
        'UltraDataColumn37
        '
        UltraDataColumn37.DataType = GetType(Double)
        '
        'UDSGraph.Band
        '
        Me.UDSGraph.Band.Columns.AddRange(New Object() {UltraDataColumn32, UltraDataColumn33, UltraDataColumn34, UltraDataColumn35, UltraDataColumn36, UltraDataColumn37})
        '
        'UltraDataColumn39
        '
        UltraDataColumn39.DataType = GetType(Double)
        '
        'UltraDataColumn40
        '
        UltraDataColumn40.DataType = GetType(Double)
        '
        'UltraDataColumn41
        '
        UltraDataColumn41.DataType = GetType(Double)
        '
        'UltraDataColumn42
        '
        UltraDataColumn42.DataType = GetType(Double)
        '
        'UltraDataColumn43
        '
        UltraDataColumn43.DataType = GetType(Double)
        '
        'UDSResults.Band
        '
        Me.UDSResults.Band.Columns.AddRange(New Object() {Ultradatacolumn38, UltraDataColumn39, UltraDataColumn40, UltraDataColumn41, UltraDataColumn42, UltraDataColumn43})
        '
        'UGBGraphHistory
        '
        AppearanceT3.BackColor = System.Drawing.Color.OldLace
        Me.UGBGraphHistory.Appearance = AppearanceT3
        Me.UGBGraphHistory.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RectangularDouble
        Me.UGBGraphHistory.Controls.Add(Me.UBPrintGraphHistory)
        Me.UGBGraphHistory.Controls.Add(Me.UBGraphHistory)
        Me.UGBGraphHistory.Controls.Add(Me.UNEGraphHistoryStop)
        Me.UGBGraphHistory.Controls.Add(Me.UltraLabel32)
        Me.UGBGraphHistory.Controls.Add(Me.UNEGraphHistoryStart)
        Me.UGBGraphHistory.Controls.Add(Me.UltraLabel29)
        Me.UGBGraphHistory.Location = New System.Drawing.Point(0, 0)
        Me.UGBGraphHistory.Name = "UGBGraphHistory"
        Me.UGBGraphHistory.Size = New System.Drawing.Size(857, 200)
        Me.UGBGraphHistory.TabIndex = 17
        Me.UGBGraphHistory.Text = "Select Period to be Graphed"
        '
        'UBPrintGraphHistory
        '
        Me.UBPrintGraphHistory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UBPrintGraphHistory.Location = New System.Drawing.Point(80, 157)
        Me.UBPrintGraphHistory.Name = "UBPrintGraphHistory"
        Me.UBPrintGraphHistory.Size = New System.Drawing.Size(144, 24)
        Me.UBPrintGraphHistory.TabIndex = 33
        Me.UBPrintGraphHistory.Text = "Print Graph"
        '
        'UBGraphHistory
        '
        Me.UBGraphHistory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UBGraphHistory.Location = New System.Drawing.Point(80, 127)
        Me.UBGraphHistory.Name = "UBGraphHistory"
        Me.UBGraphHistory.Size = New System.Drawing.Size(144, 24)
        Me.UBGraphHistory.TabIndex = 31
        Me.UBGraphHistory.Text = "Graph"
        '
        'APSHistoryEndT
        '
        APSHistoryEndT.TextHAlignAsString = "Center"
        Me.UNEGraphHistoryStop.Appearance = APSHistoryEndT
        '
        'APSHistoryEndB
        '
        APSHistoryEndB.TextHAlignAsString = "Center"
        Me.UNEGraphHistoryStop.ButtonAppearance = APSHistoryEndB
        Me.UNEGraphHistoryStop.FormatString = "#0"
        Me.UNEGraphHistoryStop.Location = New System.Drawing.Point(148, 87)
        Me.UNEGraphHistoryStop.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiteralsWithPadding
        Me.UNEGraphHistoryStop.MaxValue = 3000
        Me.UNEGraphHistoryStop.MinValue = 0
        Me.UNEGraphHistoryStop.Name = "UNEGraphHistoryStop"
        Me.UNEGraphHistoryStop.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.UNEGraphHistoryStop.Size = New System.Drawing.Size(100, 24)
        Me.UNEGraphHistoryStop.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNEGraphHistoryStop.SpinWrap = True
        Me.UNEGraphHistoryStop.TabIndex = 32
        '
        'UltraLabel32
        '
        Me.UltraLabel32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel32.Location = New System.Drawing.Point(56, 55)
        Me.UltraLabel32.Name = "UltraLabel32"
        Me.UltraLabel32.Size = New System.Drawing.Size(90, 23)
        Me.UltraLabel32.TabIndex = 29
        Me.UltraLabel32.Text = "Start Year"
        '
        'APSHistoryStartT
        '
        APSHistoryStartT.TextHAlignAsString = "Center"
        Me.UNEGraphHistoryStart.Appearance = APSHistoryStartT
        '
        'APSHistoryStartB
        '
        APSHistoryStartB.TextHAlignAsString = "Center"
        Me.UNEGraphHistoryStart.ButtonAppearance = APSHistoryStartB
        Me.UNEGraphHistoryStart.FormatString = "#0"
        Me.UNEGraphHistoryStart.Location = New System.Drawing.Point(148, 50)
        Me.UNEGraphHistoryStart.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiteralsWithPadding
        Me.UNEGraphHistoryStart.MaxValue = 3000
        Me.UNEGraphHistoryStart.MinValue = 0
        Me.UNEGraphHistoryStart.Name = "UNEGraphHistoryStart"
        Me.UNEGraphHistoryStart.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.UNEGraphHistoryStart.Size = New System.Drawing.Size(100, 24)
        Me.UNEGraphHistoryStart.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNEGraphHistoryStart.SpinWrap = True
        Me.UNEGraphHistoryStart.TabIndex = 30
        '
        'UltraLabel29
        '
        Me.UltraLabel29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel29.Location = New System.Drawing.Point(58, 92)
        Me.UltraLabel29.Name = "UltraLabel29"
        Me.UltraLabel29.Size = New System.Drawing.Size(90, 23)
        Me.UltraLabel29.TabIndex = 31
        Me.UltraLabel29.Text = "End Year"
        '
        'UDSContent.Band
        '
        Me.UDSContent.Band.Columns.AddRange(New Object() {UltraDataColumn44, UltraDataColumn46, UltraDataColumn47, UltraDataColumn48, UltraDataColumn49, UltraDataColumn50, UltraDataColumn51, UltraDataColumn52, UltraDataColumn53, UltraDataColumn54, UltraDataColumn55, UltraDataColumn56, UltraDataColumn57})
        '
        'UGBPieCharts
        '
        Appearance4.BackColor = System.Drawing.Color.OldLace
        Me.UGBPieCharts.Appearance = Appearance4
        Me.UGBPieCharts.Controls.Add(Me.UBPrintTable)
        Me.UGBPieCharts.Controls.Add(Me.UBPrintGraph)
        Me.UGBPieCharts.Controls.Add(Me.ULChartPie)
        Me.UGBPieCharts.Controls.Add(Me.UBPieGraph)
        Me.UGBPieCharts.Controls.Add(Me.UOptMetal)
        Me.UGBPieCharts.Controls.Add(Me.UOptBreakdown)
        Me.UGBPieCharts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGBPieCharts.Location = New System.Drawing.Point(0, 216)
        Me.UGBPieCharts.Name = "UGBPieCharts"
        Me.UGBPieCharts.Size = New System.Drawing.Size(880, 375)
        Me.UGBPieCharts.TabIndex = 18
        Me.UGBPieCharts.Text = "Composition of Bullion in Coin Collector's Assistant Inventory"
        '
        'UBPrintTable
        '
        Me.UBPrintTable.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UBPrintTable.Location = New System.Drawing.Point(20, 315)
        Me.UBPrintTable.Name = "UBPrintTable"
        Me.UBPrintTable.Size = New System.Drawing.Size(163, 24)
        Me.UBPrintTable.TabIndex = 35
        Me.UBPrintTable.Text = "Print Table"
        '
        'UBPrintGraph
        '
        Me.UBPrintGraph.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UBPrintGraph.Location = New System.Drawing.Point(20, 285)
        Me.UBPrintGraph.Name = "UBPrintGraph"
        Me.UBPrintGraph.Size = New System.Drawing.Size(163, 24)
        Me.UBPrintGraph.TabIndex = 34
        Me.UBPrintGraph.Text = "Print Graph"
        '
        'ULChartPie
        '
        Me.ULChartPie.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.PieChart
        Me.ULChartPie.Axis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        PE20.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.None
        PE20.Fill = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.ULChartPie.Axis.PE = PE20
        Me.ULChartPie.Axis.X.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChartPie.Axis.X.Labels.FontColor = System.Drawing.Color.DimGray
        Me.ULChartPie.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ULChartPie.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.ULChartPie.Axis.X.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChartPie.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.ULChartPie.Axis.X.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChartPie.Axis.X.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.ULChartPie.Axis.X.Labels.SeriesLabels.FormatString = ""
        Me.ULChartPie.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ULChartPie.Axis.X.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChartPie.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.ULChartPie.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChartPie.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChartPie.Axis.X.LineThickness = 1
        Me.ULChartPie.Axis.X.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChartPie.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.ULChartPie.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChartPie.Axis.X.MajorGridLines.Visible = True
        Me.ULChartPie.Axis.X.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChartPie.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.ULChartPie.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChartPie.Axis.X.MinorGridLines.Visible = False
        Me.ULChartPie.Axis.X.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.ULChartPie.Axis.X.Visible = True
        Me.ULChartPie.Axis.X2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChartPie.Axis.X2.Labels.FontColor = System.Drawing.Color.Gray
        Me.ULChartPie.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ULChartPie.Axis.X2.Labels.ItemFormatString = ""
        Me.ULChartPie.Axis.X2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChartPie.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.ULChartPie.Axis.X2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChartPie.Axis.X2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.ULChartPie.Axis.X2.Labels.SeriesLabels.FormatString = ""
        Me.ULChartPie.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ULChartPie.Axis.X2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChartPie.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.ULChartPie.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChartPie.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChartPie.Axis.X2.Labels.Visible = False
        Me.ULChartPie.Axis.X2.LineThickness = 1
        Me.ULChartPie.Axis.X2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChartPie.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.ULChartPie.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChartPie.Axis.X2.MajorGridLines.Visible = True
        Me.ULChartPie.Axis.X2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChartPie.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.ULChartPie.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChartPie.Axis.X2.MinorGridLines.Visible = False
        Me.ULChartPie.Axis.X2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.ULChartPie.Axis.X2.Visible = False
        Me.ULChartPie.Axis.Y.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChartPie.Axis.Y.Labels.FontColor = System.Drawing.Color.DimGray
        Me.ULChartPie.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ULChartPie.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>"
        Me.ULChartPie.Axis.Y.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChartPie.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.ULChartPie.Axis.Y.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.ULChartPie.Axis.Y.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.ULChartPie.Axis.Y.Labels.SeriesLabels.FormatString = ""
        Me.ULChartPie.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.ULChartPie.Axis.Y.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.ULChartPie.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.ULChartPie.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChartPie.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.ULChartPie.Axis.Y.LineThickness = 1
        Me.ULChartPie.Axis.Y.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChartPie.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.ULChartPie.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.ULChartPie.Axis.Y.MajorGridLines.Visible = True
        Me.ULChartPie.Axis.Y.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.ULChartPie.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray
    End Sub

End Class
