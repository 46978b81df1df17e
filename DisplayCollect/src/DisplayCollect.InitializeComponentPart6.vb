Imports System.Text
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.Misc
Imports Infragistics.Documents.Report
Imports Infragistics.Documents.Report.Document
Imports Infragistics.Documents.Report.Section
Imports Infragistics.Documents.Report.Text
Imports Infragistics.Documents.Report.Table
Imports System.IO
Imports Infragistics.Win.UltraWinGrid.DocumentExport

Partial Public Class DisplayCollect : Inherits DisplayWin.DisplayWin

    Private Sub InitializeComponentPart6()
        
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DisplayCollect))
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand4 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Name")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Selected")
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Value")
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Cost")
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Profit")
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Items")
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Name")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Selected")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Value")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Cost")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Profit")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Items")
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand5 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Name")
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Name")
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ComboName")
        Dim UltraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Data Type")
        Dim UltraDataColumn10 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Available")
        Dim UltraDataColumn11 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Total")
        Dim UltraDataColumn12 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TypeNumber")
        Dim UltraDataColumn13 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Length")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        UCEFooter.Size = New System.Drawing.Size(144, 19)
        UCEFooter.TabIndex = 2
        UCEFooter.Text = "Footer"
        Appearance23.ForeColor = System.Drawing.Color.Black
        UBSaveQuickReport.Appearance = Appearance23
        UBSaveQuickReport.Location = New System.Drawing.Point(17, 374)
        UBSaveQuickReport.Name = "UBSaveQuickReport"
        UBSaveQuickReport.Size = New System.Drawing.Size(168, 26)
        UBSaveQuickReport.TabIndex = 6
        UBSaveQuickReport.Text = "Save QuickReport"
        UCEHeader.Location = New System.Drawing.Point(28, 147)
        UCEHeader.Name = "UCEHeader"
        UCEHeader.Size = New System.Drawing.Size(150, 19)
        UCEHeader.TabIndex = 0
        UCEHeader.Text = "Header"
        RTBHelp.Location = New System.Drawing.Point(295, 295)
        RTBHelp.Name = "RTBHelp"
        RTBHelp.Size = New System.Drawing.Size(400, 200)
        RTBHelp.TabIndex = 29
        RTBHelp.Text = ""
        Appearance24.ForeColor = System.Drawing.Color.Black
        UBUpdateGrid.Appearance = Appearance24
        UBUpdateGrid.Location = New System.Drawing.Point(29, 295)
        UBUpdateGrid.Name = "UBUpdateGrid"
        UBUpdateGrid.Size = New System.Drawing.Size(260, 51)
        UBUpdateGrid.TabIndex = 28
        UBUpdateGrid.Text = "Update Collection Grid"
        Appearance25.ForeColor = System.Drawing.Color.Black
        UBSaveEdits.Appearance = Appearance25
        UBSaveEdits.Location = New System.Drawing.Point(268, 513)
        UBSaveEdits.Name = "UBSaveEdits"
        UBSaveEdits.Size = New System.Drawing.Size(182, 24)
        UBSaveEdits.TabIndex = 22
        UBSaveEdits.Text = "Save Text"
        UBSaveEdits.Visible = False
        UltraLabel21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UltraLabel21.Location = New System.Drawing.Point(28, 83)
        UltraLabel21.Name = "UltraLabel21"
        UltraLabel21.Size = New System.Drawing.Size(214, 26)
        UltraLabel21.TabIndex = 14
        UltraLabel21.Text = "Collections to Include:"
        UltraLabel20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UltraLabel20.Location = New System.Drawing.Point(25, 27)
        UltraLabel20.Name = "UltraLabel20"
        UltraLabel20.Size = New System.Drawing.Size(123, 27)
        UltraLabel20.TabIndex = 13
        UltraLabel20.Text = "Select Report:"
        Appearance26.ForeColor = System.Drawing.Color.Black
        UBCreate.Appearance = Appearance26
        UBCreate.Location = New System.Drawing.Point(28, 352)
        UBCreate.Name = "UBCreate"
        UBCreate.Size = New System.Drawing.Size(260, 48)
        UBCreate.TabIndex = 11
        UBCreate.Text = "Preview && Print Collection Data - (no title/trailer sections)"
        UGCollections.DataSource = Me.UDSCollections
        UltraGridColumn9.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn9.Header.VisiblePosition = 0
        UltraGridColumn10.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn10.Header.VisiblePosition = 1
        UltraGridColumn11.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn11.Header.VisiblePosition = 2
        UltraGridColumn12.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn12.Header.VisiblePosition = 3
        UltraGridColumn13.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn13.Header.VisiblePosition = 4
        UltraGridColumn14.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn14.Header.VisiblePosition = 5
        UltraGridBand4.Columns.AddRange(New Object() {UltraGridColumn9, UltraGridColumn10, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14})
        Me.UGCollections.DisplayLayout.BandsSerializer.Add(UltraGridBand4)
        Me.UGCollections.DisplayLayout.GroupByBox.Hidden = True
        Me.UGCollections.DisplayLayout.MaxColScrollRegions = 1
        Me.UGCollections.DisplayLayout.MaxRowScrollRegions = 1
        Me.UGCollections.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UGCollections.DisplayLayout.Override.CellPadding = 0
        Me.UGCollections.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UGCollections.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UGCollections.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.Extended
        Me.UGCollections.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended
        Me.UGCollections.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.Bottom
        Me.UGCollections.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UGCollections.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UGCollections.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UGCollections.Location = New System.Drawing.Point(25, 110)
        Me.UGCollections.Name = "UGCollections"
        Me.UGCollections.Size = New System.Drawing.Size(670, 179)
        Me.UGCollections.TabIndex = 10
        UltraDataColumn2.DataType = GetType(Boolean)
        UltraDataColumn3.DataType = GetType(Decimal)
        UltraDataColumn4.DataType = GetType(Decimal)
        UltraDataColumn5.DataType = GetType(Decimal)
        UltraDataColumn6.DataType = GetType(Integer)
        Me.UDSCollections.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3, UltraDataColumn4, UltraDataColumn5, UltraDataColumn6})
        Me.UCQuickReport.CheckedListSettings.CheckStateMember = ""
        Me.UCQuickReport.DataSource = Me.UDSQuickReports
        Appearance27.BackColor = System.Drawing.SystemColors.Window
        Appearance27.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UCQuickReport.DisplayLayout.Appearance = Appearance27
        UltraGridColumn15.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn15.Header.VisiblePosition = 0
        UltraGridBand5.Columns.AddRange(New Object() {UltraGridColumn15})
        Me.UCQuickReport.DisplayLayout.BandsSerializer.Add(UltraGridBand5)
        Me.UCQuickReport.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UCQuickReport.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance28.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance28.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance28.BorderColor = System.Drawing.SystemColors.Window
        Me.UCQuickReport.DisplayLayout.GroupByBox.Appearance = Appearance28
        Appearance29.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCQuickReport.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance29
        Me.UCQuickReport.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance30.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance30.BackColor2 = System.Drawing.SystemColors.Control
        Appearance30.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance30.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCQuickReport.DisplayLayout.GroupByBox.PromptAppearance = Appearance30
        Me.UCQuickReport.DisplayLayout.MaxColScrollRegions = 1
        Me.UCQuickReport.DisplayLayout.MaxRowScrollRegions = 1
        Appearance31.BackColor = System.Drawing.SystemColors.Window
        Appearance31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UCQuickReport.DisplayLayout.Override.ActiveCellAppearance = Appearance31
        Appearance32.BackColor = System.Drawing.SystemColors.Highlight
        Appearance32.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UCQuickReport.DisplayLayout.Override.ActiveRowAppearance = Appearance32
        Me.UCQuickReport.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UCQuickReport.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance33.BackColor = System.Drawing.SystemColors.Window
        Me.UCQuickReport.DisplayLayout.Override.CardAreaAppearance = Appearance33
        Appearance34.BorderColor = System.Drawing.Color.Silver
        Appearance34.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UCQuickReport.DisplayLayout.Override.CellAppearance = Appearance34
        Me.UCQuickReport.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UCQuickReport.DisplayLayout.Override.CellPadding = 0
        Appearance35.BackColor = System.Drawing.SystemColors.Control
        Appearance35.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance35.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance35.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance35.BorderColor = System.Drawing.SystemColors.Window
        Me.UCQuickReport.DisplayLayout.Override.GroupByRowAppearance = Appearance35
        Appearance36.TextHAlignAsString = "Left"
        Me.UCQuickReport.DisplayLayout.Override.HeaderAppearance = Appearance36
        Me.UCQuickReport.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UCQuickReport.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance37.BackColor = System.Drawing.SystemColors.Window
        Appearance37.BorderColor = System.Drawing.Color.Silver
        Me.UCQuickReport.DisplayLayout.Override.RowAppearance = Appearance37
        Me.UCQuickReport.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance38.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UCQuickReport.DisplayLayout.Override.TemplateAddRowAppearance = Appearance38
        Me.UCQuickReport.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UCQuickReport.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UCQuickReport.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UCQuickReport.Location = New System.Drawing.Point(153, 26)
        Me.UCQuickReport.Name = "UCQuickReport"
        Me.UCQuickReport.PreferredDropDownSize = New System.Drawing.Size(0, 0)
        Me.UCQuickReport.Size = New System.Drawing.Size(542, 29)
        Me.UCQuickReport.TabIndex = 7
        Me.UDSQuickReports.Band.Columns.AddRange(New Object() {UltraDataColumn7})
        Appearance39.ForeColor = System.Drawing.Color.Black
        UBCreatePDF.Appearance = Appearance39
        UBCreatePDF.Location = New System.Drawing.Point(28, 406)
        UBCreatePDF.Name = "UBCreatePDF"
        UBCreatePDF.Size = New System.Drawing.Size(260, 51)
        UBCreatePDF.TabIndex = 23
        UBCreatePDF.Text = "Save Report As a PDF File - includes title and trailer sections"
        Appearance40.FontData.ItalicAsString = "True"
        UTEPDFFileName.Appearance = Appearance40
        UTEPDFFileName.Location = New System.Drawing.Point(35, 460)
        UTEPDFFileName.Name = "UTEPDFFileName"
        UTEPDFFileName.Size = New System.Drawing.Size(246, 28)
        UTEPDFFileName.TabIndex = 24
        UTEPDFFileName.Text = "enter filename"
        Appearance41.ForeColor = System.Drawing.Color.Black
        UBComposer.Appearance = Appearance41
        UBComposer.Location = New System.Drawing.Point(428, 67)
        UBComposer.Name = "UBComposer"
        UBComposer.Size = New System.Drawing.Size(264, 26)
        UBComposer.TabIndex = 15
        UBComposer.Text = "Report Composer"
        Me.UDSCombosToLink.Band.Columns.AddRange(New Object() {UltraDataColumn8})
        UltraDataColumn10.DataType = GetType(Integer)
        UltraDataColumn11.DataType = GetType(Integer)
        UltraDataColumn12.DataType = GetType(Integer)
        Me.UDSDataTypes.Band.Columns.AddRange(New Object() {UltraDataColumn9, UltraDataColumn10, UltraDataColumn11, UltraDataColumn12, UltraDataColumn13})
        Me.UDSDataTypes.Rows.AddRange(New Object() { _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "Integer", "Available", resources.GetObject("UDSDataTypes.Rows"), "Total", 16, "TypeNumber", 1, "Length", "18"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "Currency", "Total", 16, "TypeNumber", 2, "Length", "18"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "Boolean", "Total", 16, "TypeNumber", 14, "Length", "8"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "Date", "Total", 16, "TypeNumber", 12, "Length", "16"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "String (8 char)", "Total", 12, "TypeNumber", 3, "Length", "8"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "String (12 char)", "Total", 12, "TypeNumber", 4, "Length", "12"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "String (16 char)", "Total", 20, "TypeNumber", 11, "Length", "16"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "String (32 char)", "Total", 20, "TypeNumber", 5, "Length", "32"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "String (64 char)", "Total", 12, "TypeNumber", 6, "Length", "64"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "String (128 char)", "Total", 12, "TypeNumber", 7, "Length", "128"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "String (256 char)", "Total", 8, "TypeNumber", 8, "Length", "256"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "String (512 char)", "Total", 6, "TypeNumber", 9, "Length", "512"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "String (1024 char)", "Total", 3, "TypeNumber", 20, "Length", "1024"}), _
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "Calculated", "Total", 16, "TypeNumber", 17, "Length", "18"})})
        Appearance7.BackColor = System.Drawing.Color.Teal
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance7.ForeColor = System.Drawing.Color.White
        Me.UGBExport.Appearance = Appearance7
        Me.UGBExport.Controls.Add(Me.UCEAppend)
        Me.UGBExport.Controls.Add(Me.UltraLabel15)
        Me.UGBExport.Controls.Add(Me.UTEDelimiter)
        Me.UGBExport.Controls.Add(Me.UOptDelimiter)
        Me.UGBExport.Controls.Add(Me.UltraButton2)
        Appearance9.ForeColor = System.Drawing.Color.White
        Me.UGBExport.HeaderAppearance = Appearance9
        Me.UGBExport.Location = New System.Drawing.Point(204, 0)
        Me.UGBExport.Name = "UGBExport"
        Me.UGBExport.Size = New System.Drawing.Size(268, 233)
        Me.UGBExport.TabIndex = 15
        Me.UGBExport.Text = "Export to File"
        Me.UGBExport.Visible = False
        Appearance10.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance10.BackColor2 = System.Drawing.Color.Teal
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance10.FontData.SizeInPoints = 10.0!
        Appearance10.ForeColor = System.Drawing.Color.White
        Me.UCEAppend.Appearance = Appearance10
        Me.UCEAppend.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UCEAppend.BackColorInternal = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UCEAppend.Location = New System.Drawing.Point(11, 167)
        Me.UCEAppend.Name = "UCEAppend"
        Me.UCEAppend.Size = New System.Drawing.Size(242, 19)
        Me.UCEAppend.TabIndex = 30
        Me.UCEAppend.Text = "Append Data to File"
        Appearance11.BackColor = System.Drawing.Color.Transparent
        Appearance11.ForeColor = System.Drawing.Color.White
        Me.UltraLabel15.Appearance = Appearance11
        Me.UltraLabel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel15.Location = New System.Drawing.Point(9, 97)
        Me.UltraLabel15.Name = "UltraLabel15"
        Me.UltraLabel15.Size = New System.Drawing.Size(244, 71)
        Me.UltraLabel15.TabIndex = 29
        Me.UltraLabel15.Text = "Data will be exported to c:\CollectorAssistant\MyData\CAExport.txt - file will be r" & _
            "eplaced unless append checkbox is checked."
        Me.UTEDelimiter.Location = New System.Drawing.Point(70, 65)
        Me.UTEDelimiter.MaxLength = 1
        Me.UTEDelimiter.Name = "UTEDelimiter"
        Me.UTEDelimiter.Size = New System.Drawing.Size(34, 21)
        Me.UTEDelimiter.TabIndex = 2
        Appearance8.ForeColor = System.Drawing.Color.White
        Me.UOptDelimiter.Appearance = Appearance8
        Me.UOptDelimiter.BackColor = System.Drawing.Color.Transparent
        Me.UOptDelimiter.BackColorInternal = System.Drawing.Color.Transparent
        Me.UOptDelimiter.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.UOptDelimiter.CheckedIndex = 0
        Me.UOptDelimiter.ItemOrigin = New System.Drawing.Point(5, 5)
        ValueListItem1.DataValue = "Default Item"
        ValueListItem1.DisplayText = "Tab Delimited"
        ValueListItem2.DataValue = "ValueListItem1"
        ValueListItem2.DisplayText = "Comma Delimited"
        ValueListItem3.DataValue = "ValueListItem2"
        ValueListItem3.DisplayText = "Other:"
        Me.UOptDelimiter.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3})
        Me.UOptDelimiter.ItemSpacingHorizontal = 10
        Me.UOptDelimiter.ItemSpacingVertical = 6
        Me.UOptDelimiter.Location = New System.Drawing.Point(9, 19)
        Me.UOptDelimiter.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.UOptDelimiter.Name = "UOptDelimiter"
        Me.UOptDelimiter.Size = New System.Drawing.Size(133, 72)
        Me.UOptDelimiter.TabIndex = 1
        Me.UOptDelimiter.Text = "Tab Delimited"
        Me.UltraButton2.Location = New System.Drawing.Point(51, 192)
        Me.UltraButton2.Name = "UltraButton2"
        Me.UltraButton2.Size = New System.Drawing.Size(130, 29)
        Me.UltraButton2.TabIndex = 0
        Me.UltraButton2.Text = "Export and Close"
        Appearance12.BackColor = System.Drawing.Color.Teal
        Appearance12.BackColor2 = System.Drawing.Color.LightSeaGreen
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UEGImport.Appearance = Appearance12
        Me.UEGImport.Controls.Add(Me.UGBUpdate)
        Me.UEGImport.Controls.Add(Me.UBComplete)
        Me.UEGImport.Controls.Add(Me.ULStatusUpdate)
        Me.UEGImport.Controls.Add(Me.UGBMerge)
        Me.UEGImport.Controls.Add(Me.UGBImportBase)
        Me.UEGImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance56.ForeColor = System.Drawing.Color.White
        Me.UEGImport.HeaderAppearance = Appearance56
        Me.UEGImport.Location = New System.Drawing.Point(117, 50)
        Me.UEGImport.Name = "UEGImport"
        Me.UEGImport.Size = New System.Drawing.Size(650, 466)
        Me.UEGImport.TabIndex = 16
        Me.UEGImport.Text = "Import Data from Other Applications"
        Me.UEGImport.Visible = False
        Appearance13.BackColor = System.Drawing.Color.Transparent
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance13.ForeColor = System.Drawing.Color.White
        Me.UGBUpdate.Appearance = Appearance13
        Me.UGBUpdate.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RectangularSolid
        Me.UGBUpdate.Controls.Add(Me.UBValidate)
        Me.UGBUpdate.Controls.Add(Me.UltraLabel25)
        Me.UGBUpdate.Controls.Add(Me.UCENumismatic)
        Me.UGBUpdate.Controls.Add(Me.UCESpecs)
        Me.UGBUpdate.Controls.Add(Me.UCECoinType)
        Me.UGBUpdate.Controls.Add(Me.UltraLabel26)
        Me.UGBUpdate.Controls.Add(Me.UltraLabel24)
        Me.UGBUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UGBUpdate.ForeColor = System.Drawing.Color.White
        Appearance19.FontData.SizeInPoints = 12.0!
        Appearance19.ForeColor = System.Drawing.Color.White
        Me.UGBUpdate.HeaderAppearance = Appearance19
        Me.UGBUpdate.Location = New System.Drawing.Point(25, 25)
        Me.UGBUpdate.Name = "UGBUpdate"
        Me.UGBUpdate.Size = New System.Drawing.Size(577, 387)
        Me.UGBUpdate.TabIndex = 26
        Appearance14.ForeColor = System.Drawing.Color.Black
        Me.UBValidate.Appearance = Appearance14
        Me.UBValidate.Location = New System.Drawing.Point(108, 354)
        Me.UBValidate.Name = "UBValidate"
        Me.UBValidate.Size = New System.Drawing.Size(359, 25)
        Me.UBValidate.TabIndex = 32
        Me.UBValidate.Text = "Update Numismatic Data"
        Appearance15.BackColor = System.Drawing.Color.Transparent
        Appearance15.FontData.BoldAsString = "False"
        Appearance15.FontData.ItalicAsString = "False"
        Appearance15.FontData.SizeInPoints = 12.0!
        Appearance15.ForeColor = System.Drawing.Color.White
        Appearance15.ForeColorDisabled = System.Drawing.Color.White
        Me.UltraLabel25.Appearance = Appearance15
        Me.UltraLabel25.Location = New System.Drawing.Point(12, 220)
        Me.UltraLabel25.Name = "UltraLabel25"
        Me.UltraLabel25.Size = New System.Drawing.Size(482, 27)
        Me.UltraLabel25.TabIndex = 31
        Me.UltraLabel25.Text = "Data that will be updated:"
        Appearance1.BackColor = System.Drawing.Color.Transparent
        Appearance1.ForeColor = System.Drawing.Color.White
        Me.UCENumismatic.Appearance = Appearance1
        Me.UCENumismatic.BackColor = System.Drawing.Color.Transparent
        Me.UCENumismatic.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCENumismatic.Checked = True
        Appearance16.BackColor = System.Drawing.Color.Transparent
        Appearance16.ForeColor = System.Drawing.Color.White
        Me.UCENumismatic.CheckedAppearance = Appearance16
        Me.UCENumismatic.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UCENumismatic.Enabled = False
        Me.UCENumismatic.Location = New System.Drawing.Point(59, 243)
        Me.UCENumismatic.Name = "UCENumismatic"
        Me.UCENumismatic.Size = New System.Drawing.Size(498, 46)
        Me.UCENumismatic.TabIndex = 30
        Me.UCENumismatic.Text = "(Required)   Mintage, Designer, Date Range,  Denomination, Coinage Metal, Pictur" & _
            "es (unless user scans are attached)"
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.UCESpecs.Appearance = Appearance2
        Me.UCESpecs.BackColor = System.Drawing.Color.Transparent
        Me.UCESpecs.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCESpecs.Checked = True
        Appearance17.BackColor = System.Drawing.Color.Transparent
        Me.UCESpecs.CheckedAppearance = Appearance17
        Me.UCESpecs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UCESpecs.Location = New System.Drawing.Point(59, 314)
        Me.UCESpecs.Name = "UCESpecs"
        Me.UCESpecs.Size = New System.Drawing.Size(248, 31)
        Me.UCESpecs.TabIndex = 29
        Me.UCESpecs.Text = "Size, Weight and Edge (optional)"
        Appearance3.BackColor = System.Drawing.Color.Transparent
        Me.UCECoinType.Appearance = Appearance3
        Me.UCECoinType.BackColor = System.Drawing.Color.Transparent
        Me.UCECoinType.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCECoinType.Checked = True
        Appearance18.BackColor = System.Drawing.Color.Transparent
        Me.UCECoinType.CheckedAppearance = Appearance18
        Me.UCECoinType.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UCECoinType.Location = New System.Drawing.Point(59, 284)
        Me.UCECoinType.Name = "UCECoinType"
        Me.UCECoinType.Size = New System.Drawing.Size(271, 31)
        Me.UCECoinType.TabIndex = 28
        Me.UCECoinType.Text = "Coin Type and Variety  (optional)"
        Appearance20.BackColor = System.Drawing.Color.Transparent
        Appearance20.FontData.BoldAsString = "False"
        Appearance20.FontData.ItalicAsString = "False"
        Appearance20.FontData.SizeInPoints = 12.0!
        Appearance20.ForeColor = System.Drawing.Color.White
        Appearance20.ForeColorDisabled = System.Drawing.Color.White
        Me.UltraLabel26.Appearance = Appearance20
        Me.UltraLabel26.Location = New System.Drawing.Point(9, 130)
        Me.UltraLabel26.Name = "UltraLabel26"
        Me.UltraLabel26.Size = New System.Drawing.Size(548, 89)
        Me.UltraLabel26.TabIndex = 27
        Me.UltraLabel26.Text = resources.GetString("UltraLabel26.Text")
        Appearance21.BackColor = System.Drawing.Color.Transparent
        Appearance21.FontData.BoldAsString = "False"
        Appearance21.FontData.ItalicAsString = "True"
        Appearance21.FontData.SizeInPoints = 12.0!
        Appearance21.ForeColor = System.Drawing.Color.Yellow
        Appearance21.ForeColorDisabled = System.Drawing.Color.White
        Me.UltraLabel24.Appearance = Appearance21
        Me.UltraLabel24.Location = New System.Drawing.Point(5, 20)
        Me.UltraLabel24.Name = "UltraLabel24"
        Me.UltraLabel24.Size = New System.Drawing.Size(572, 115)
        Me.UltraLabel24.TabIndex = 26
        Me.UltraLabel24.Text = resources.GetString("UltraLabel24.Text")
        Me.UBComplete.Location = New System.Drawing.Point(493, 432)
        Me.UBComplete.Name = "UBComplete"
        Me.UBComplete.Size = New System.Drawing.Size(109, 24)
        Me.UBComplete.TabIndex = 27
        Me.UBComplete.Text = "Done"
        Appearance22.BackColor = System.Drawing.Color.Transparent
        Appearance22.FontData.SizeInPoints = 10.0!
        Appearance22.ForeColor = System.Drawing.Color.White
        Me.ULStatusUpdate.Appearance = Appearance22
        Me.ULStatusUpdate.Location = New System.Drawing.Point(27, 429)
        Me.ULStatusUpdate.Name = "ULStatusUpdate"
        Me.ULStatusUpdate.Size = New System.Drawing.Size(438, 26)
        Me.ULStatusUpdate.TabIndex = 21
        Me.ULStatusUpdate.Visible = False
        Appearance4.BackColor = System.Drawing.Color.Transparent
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance4.ForeColor = System.Drawing.Color.White
        Me.UGBMerge.Appearance = Appearance4
        Me.UGBMerge.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RectangularSolid
        Me.UGBMerge.Controls.Add(Me.UltraLabel17)
        Me.UGBMerge.Controls.Add(Me.UltraLabel16)
        Me.UGBMerge.Controls.Add(Me.UBMerge)
        Me.UGBMerge.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UGBMerge.ForeColor = System.Drawing.Color.White
        Appearance6.FontData.SizeInPoints = 12.0!
        Appearance6.ForeColor = System.Drawing.Color.White
        Me.UGBMerge.HeaderAppearance = Appearance6
        Me.UGBMerge.Location = New System.Drawing.Point(25, 25)
        Me.UGBMerge.Name = "UGBMerge"
        Me.UGBMerge.Size = New System.Drawing.Size(599, 376)
        Me.UGBMerge.TabIndex = 25
        Appearance5.BackColor = System.Drawing.Color.Transparent
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.ItalicAsString = "True"
        Appearance5.FontData.SizeInPoints = 12.0!
        Appearance5.ForeColor = System.Drawing.Color.Goldenrod
        Appearance5.ForeColorDisabled = System.Drawing.Color.White
        Me.UltraLabel17.Appearance = Appearance5
        Me.UltraLabel17.Location = New System.Drawing.Point(17, 28)
        Me.UltraLabel17.Name = "UltraLabel17"
        Me.UltraLabel17.Size = New System.Drawing.Size(533, 92)
        Me.UltraLabel17.TabIndex = 26
        Me.UltraLabel17.Text = resources.GetString("UltraLabel17.Text")
        Appearance54.BackColor = System.Drawing.Color.Transparent
        Appearance54.FontData.SizeInPoints = 10.0!
        Appearance54.ForeColor = System.Drawing.Color.White
        Me.UltraLabel16.Appearance = Appearance54
        Me.UltraLabel16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.UltraLabel16.Location = New System.Drawing.Point(17, 133)
        Me.UltraLabel16.Name = "UltraLabel16"
        Me.UltraLabel16.Size = New System.Drawing.Size(529, 94)
        Me.UltraLabel16.TabIndex = 25
        Me.UltraLabel16.Text = resources.GetString("UltraLabel16.Text")
        Appearance55.ForeColor = System.Drawing.Color.Black
        Me.UBMerge.Appearance = Appearance55
        Me.UBMerge.Location = New System.Drawing.Point(108, 264)
        Me.UBMerge.Name = "UBMerge"
        Me.UBMerge.Size = New System.Drawing.Size(359, 25)
        Me.UBMerge.TabIndex = 24
        Me.UBMerge.Text = "Merge with Standard Database (US Coins only)"
        Appearance57.BackColor = System.Drawing.Color.Transparent
        Appearance57.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UGBImportBase.Appearance = Appearance57
        Me.UGBImportBase.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RectangularSolid
        Me.UGBImportBase.Controls.Add(Me.UBAssignColumns)
        Me.UGBImportBase.Controls.Add(Me.UltraLabel11)
        Me.UGBImportBase.Controls.Add(Me.UltraLabel10)
        Me.UGBImportBase.Controls.Add(Me.UltraLabel9)
        Me.UGBImportBase.Controls.Add(Me.UBImport)
        Me.UGBImportBase.Controls.Add(Me.UBGetFile)
        Me.UGBImportBase.Controls.Add(Me.UGImport)
        Me.UGBImportBase.Location = New System.Drawing.Point(25, 25)
        Me.UGBImportBase.Name = "UGBImportBase"
        Me.UGBImportBase.Size = New System.Drawing.Size(599, 393)
        Me.UGBImportBase.TabIndex = 17
        Me.UBAssignColumns.Location = New System.Drawing.Point(349, 306)
        Me.UBAssignColumns.Name = "UBAssignColumns"
        Me.UBAssignColumns.Size = New System.Drawing.Size(109, 24)
        Me.UBAssignColumns.TabIndex = 12
        Me.UBAssignColumns.Text = "Assign Columns"
        Appearance58.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel11.Appearance = Appearance58

        End Sub

    End Class
