Imports System.IO
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System
Imports System.Data.OleDb
Imports Infragistics.Documents.Report
Imports Infragistics.Documents.Report.Section
Imports Infragistics.Documents.Report.Table
Imports Infragistics.Documents.Report.Text
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports VB = Microsoft.VisualBasic

Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
Private Sub InitializeComponentPart7()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DisplayCollect))
        Dim Appearance14 = New Infragistics.Win.Appearance
        Dim Appearance9 = New Infragistics.Win.Appearance
        Dim Appearance16 = New Infragistics.Win.Appearance
        Dim Appearance17 = New Infragistics.Win.Appearance
        Dim Appearance18 = New Infragistics.Win.Appearance
        Dim Appearance19 = New Infragistics.Win.Appearance
        Dim Appearance20 = New Infragistics.Win.Appearance
        Dim Appearance21 = New Infragistics.Win.Appearance
        Dim Appearance22 = New Infragistics.Win.Appearance
        Dim Appearance23 = New Infragistics.Win.Appearance
        Dim Appearance163 = New Infragistics.Win.Appearance
        Dim Appearance2 = New Infragistics.Win.Appearance
        Dim Appearance1 = New Infragistics.Win.Appearance
        Dim Appearance185 = New Infragistics.Win.Appearance
        Dim Appearance92 = New Infragistics.Win.Appearance
        Dim Appearance93 = New Infragistics.Win.Appearance
        Dim Appearance94 = New Infragistics.Win.Appearance
        Dim Appearance95 = New Infragistics.Win.Appearance
        Dim Appearance96 = New Infragistics.Win.Appearance
        Dim UltraGridBand5 = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn1 = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Year")
        Dim UltraGridColumn2 = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Change")
        Dim UltraDataColumn1 = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Year")
        Dim UltraDataColumn2 = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Change")
        Me.UltraLabel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel11.Location = New System.Drawing.Point(12, 339)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(58, 21)
        Me.UltraLabel11.TabIndex = 11
        Me.UltraLabel11.Text = "Step 3:"
        Appearance14.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel10.Appearance = Appearance14
        Me.UltraLabel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel10.Location = New System.Drawing.Point(12, 309)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(349, 21)
        Me.UltraLabel10.TabIndex = 10
        Me.UltraLabel10.Text = "Step 2: (Attach columns without correct column labels)"
        Appearance9.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel9.Appearance = Appearance9
        Me.UltraLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel9.Location = New System.Drawing.Point(12, 275)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(58, 21)
        Me.UltraLabel9.TabIndex = 9
        Me.UltraLabel9.Text = "Step 1:"
        Me.UBImport.Location = New System.Drawing.Point(76, 335)
        Me.UBImport.Name = "UBImport"
        Me.UBImport.Size = New System.Drawing.Size(178, 25)
        Me.UBImport.TabIndex = 8
        Me.UBImport.Text = "Add Items To Current Collection"
        Me.UBGetFile.Location = New System.Drawing.Point(76, 275)
        Me.UBGetFile.Name = "UBGetFile"
        Me.UBGetFile.Size = New System.Drawing.Size(178, 25)
        Me.UBGetFile.TabIndex = 7
        Me.UBGetFile.Text = "Get Tab Delimited Text File"
        Me.UGImport.DataMember = "Band 0"
        Me.UGImport.DataSource = Me.UDSImport
        Appearance16.BackColor = System.Drawing.SystemColors.Window
        Appearance16.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UGImport.DisplayLayout.Appearance = Appearance16
        Me.UGImport.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UGImport.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance17.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance17.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance17.BorderColor = System.Drawing.SystemColors.Window
        Me.UGImport.DisplayLayout.GroupByBox.Appearance = Appearance17
        Appearance18.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UGImport.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance18
        Me.UGImport.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance19.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance19.BackColor2 = System.Drawing.SystemColors.Control
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance19.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UGImport.DisplayLayout.GroupByBox.PromptAppearance = Appearance19
        Me.UGImport.DisplayLayout.MaxColScrollRegions = 1
        Me.UGImport.DisplayLayout.MaxRowScrollRegions = 1
        Appearance20.BackColor = System.Drawing.SystemColors.Window
        Appearance20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UGImport.DisplayLayout.Override.ActiveCellAppearance = Appearance20
        Appearance21.BackColor = System.Drawing.SystemColors.Highlight
        Appearance21.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UGImport.DisplayLayout.Override.ActiveRowAppearance = Appearance21
        Me.UGImport.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UGImport.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance22.BackColor = System.Drawing.SystemColors.Window
        Me.UGImport.DisplayLayout.Override.CardAreaAppearance = Appearance22
        Appearance23.BorderColor = System.Drawing.Color.Silver
        Appearance23.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UGImport.DisplayLayout.Override.CellAppearance = Appearance23
        Me.UGImport.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UGImport.DisplayLayout.Override.CellPadding = 0
        Appearance163.BackColor = System.Drawing.SystemColors.Control
        Appearance163.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance163.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance163.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance163.BorderColor = System.Drawing.SystemColors.Window
        Me.UGImport.DisplayLayout.Override.GroupByRowAppearance = Appearance163
        Appearance2.TextHAlignAsString = "Left"
        Me.UGImport.DisplayLayout.Override.HeaderAppearance = Appearance2
        Me.UGImport.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UGImport.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.Color.Silver
        Me.UGImport.DisplayLayout.Override.RowAppearance = Appearance1
        Me.UGImport.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance185.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UGImport.DisplayLayout.Override.TemplateAddRowAppearance = Appearance185
        Me.UGImport.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UGImport.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UGImport.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UGImport.Location = New System.Drawing.Point(12, 20)
        Me.UGImport.Name = "UGImport"
        Me.UGImport.Size = New System.Drawing.Size(576, 242)
        Me.UGImport.TabIndex = 1
        Me.UGImport.Text = "UltraGrid3"
        Me.FileDialog.FileName = "OpenFileDialog1"
        Me.SavedQuickSearchesToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.SavedQuickSearchesToolStripMenuItem.MergeIndex = 1
        Me.SavedQuickSearchesToolStripMenuItem.Name = "SavedQuickSearchesToolStripMenuItem"
        Me.SavedQuickSearchesToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.SavedQuickSearchesToolStripMenuItem.Text = "Saved QuickSearches"
        Me.UltraToolTipManager1.ContainingControl = Me
        Me.Timer1.Interval = 1000
        Appearance92.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance92.BackColor2 = System.Drawing.Color.Aquamarine
        Appearance92.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance92.BorderColor = System.Drawing.Color.Transparent
        Appearance92.TextHAlignAsString = "Center"
        Me.UGBWait.Appearance = Appearance92
        Me.UGBWait.Controls.Add(Me.UltraLabel19)
        Me.UGBWait.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UGBWait.Location = New System.Drawing.Point(200, 150)
        Me.UGBWait.Name = "UGBWait"
        Me.UGBWait.Size = New System.Drawing.Size(350, 75)
        Me.UGBWait.TabIndex = 17
        Appearance93.BackColor = System.Drawing.Color.Transparent
        Appearance93.ForeColor = System.Drawing.Color.DimGray
        Appearance93.TextHAlignAsString = "Center"
        Appearance93.TextVAlignAsString = "Middle"
        Me.UltraLabel19.Appearance = Appearance93
        Me.UltraLabel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraLabel19.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel19.Location = New System.Drawing.Point(3, 0)
        Me.UltraLabel19.Name = "UltraLabel19"
        Me.UltraLabel19.Size = New System.Drawing.Size(344, 72)
        Me.UltraLabel19.TabIndex = 0
        Me.UltraLabel19.Text = "Loading Collection - Please Wait"
        Me.UltraPrintPreviewDialog1.Name = "UltraPrintPreviewDialog1"
        Appearance94.BackColor = System.Drawing.Color.Teal
        Appearance94.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance94.BorderColor = System.Drawing.SystemColors.ActiveCaptionText
        Appearance94.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.UGBValChange.Appearance = Appearance94
        Me.UGBValChange.Controls.Add(Me.UBCloseValChange)
        Me.UGBValChange.Controls.Add(Me.UGValChange)
        Me.UGBValChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UGBValChange.ForeColor = System.Drawing.Color.White
        Appearance95.FontData.BoldAsString = "True"
        Appearance95.ForeColor = System.Drawing.Color.White
        Me.UGBValChange.HeaderAppearance = Appearance95
        Me.UGBValChange.Location = New System.Drawing.Point(10, 10)
        Me.UGBValChange.Name = "UGBValChange"
        Me.UGBValChange.Size = New System.Drawing.Size(262, 312)
        Me.UGBValChange.TabIndex = 18
        Me.UGBValChange.Text = "Historical Value Change"
        Me.UGBValChange.Visible = False
        Appearance96.ForeColor = System.Drawing.Color.Black
        Me.UBCloseValChange.Appearance = Appearance96
        Me.UBCloseValChange.Location = New System.Drawing.Point(58, 260)
        Me.UBCloseValChange.Name = "UBCloseValChange"
        Me.UBCloseValChange.Size = New System.Drawing.Size(126, 24)
        Me.UBCloseValChange.TabIndex = 22
        Me.UBCloseValChange.Text = "Close"
        Me.UGValChange.DataSource = Me.UDSValChange
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.Width = 94
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridBand5.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2})
        Me.UGValChange.DisplayLayout.BandsSerializer.Add(UltraGridBand5)
        Me.UGValChange.DisplayLayout.GroupByBox.Hidden = True
        Me.UGValChange.DisplayLayout.MaxColScrollRegions = 1
        Me.UGValChange.DisplayLayout.MaxRowScrollRegions = 1
        Me.UGValChange.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UGValChange.DisplayLayout.Override.CellPadding = 0
        Me.UGValChange.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UGValChange.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UGValChange.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.Extended
        Me.UGValChange.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended
        Me.UGValChange.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.BottomFixed
        Me.UGValChange.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UGValChange.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UGValChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UGValChange.Location = New System.Drawing.Point(21, 31)
        Me.UGValChange.Name = "UGValChange"
        Me.UGValChange.Size = New System.Drawing.Size(204, 217)
        Me.UGValChange.TabIndex = 10
        UltraDataColumn1.DataType = GetType(Integer)
        UltraDataColumn2.DataType = GetType(Decimal)
        Me.UDSValChange.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2})
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(946, 646)
        Me.Controls.Add(Me.UGBSearchC)
        Me.Controls.Add(Me.UGBValChange)
        Me.Controls.Add(Me.UGBListFormat)
        Me.Controls.Add(Me.UEGImport)
        Me.Controls.Add(Me.UGBReports)
        Me.Controls.Add(Me.UGBWait)
        Me.Controls.Add(Me.UGBExport)
        Me.Controls.Add(Me.UEGValues)
        Me.Controls.Add(Me.UGBPopCollect)
        Me.Controls.Add(Me.UltraTabControl1)
        Me.Controls.Add(Me.UDSSplitter)
        Me.Controls.Add(Me.UltraGrid1)
        Me.Controls.Add(Me.CollectionsSubMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DisplayCollect"
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.UGB0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGB0.ResumeLayout(False)
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.UGB1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl3.ResumeLayout(False)
        CType(Me.UGB2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl4.ResumeLayout(False)
        CType(Me.UGB3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl5.ResumeLayout(False)
        CType(Me.UGB4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl6.ResumeLayout(False)
        CType(Me.UGB5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBListFormat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBListFormat.ResumeLayout(False)
        Me.UGBListFormat.PerformLayout()
        CType(Me.UGBInstruct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBInstruct.ResumeLayout(False)
        CType(Me.UOptOrient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTEHeaderText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEPageNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBGetName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBGetName.ResumeLayout(False)
        Me.UGBGetName.PerformLayout()
        CType(Me.txtNewName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCListFormatSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSReports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UODisplay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UChkTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UChkGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UOFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCListFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSFields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSCollect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSCollectible, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMSGrid.ResumeLayout(False)
        Me.CMSPicture.ResumeLayout(False)
        CType(Me.UDSCombos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSCombosLink, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CollectionsSubMenu.ResumeLayout(False)
        Me.CollectionsSubMenu.PerformLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        CType(Me.UGBPopCollect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBPopCollect.ResumeLayout(False)
        Me.UGBPopCollect.PerformLayout()
        CType(Me.PopName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSSearches, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBSearchC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBSearchC.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.ResumeLayout(False)
        CType(Me.UGBFIndTextInAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBFIndTextInAll.ResumeLayout(False)
        CType(Me.UCEMatchCase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEExcludeStandardFields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEExcludePaths, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBSearch.ResumeLayout(False)
        Me.UGBSearch.PerformLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.UCSearchSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSQuickSearches, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCCollSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSCollTypes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGSort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGSort.ResumeLayout(False)
        Me.UGSort.PerformLayout()
        CType(Me.UCESortDir4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCESortDir3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCESortDir2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCESortDir1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCESortDirection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCSecSort4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSColumnHeads, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCSecSort3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCSecSort2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCSecSort1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCMainSort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UEGValues, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UEGValues.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel2.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel2.PerformLayout()
        CType(Me.UGValues, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSValues, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDateTimeEditor1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBReports, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBReports.ResumeLayout(False)
        Me.UGBReports.PerformLayout()
        CType(Me.UGBReportOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBReportOptions.ResumeLayout(False)
        Me.UGBReportOptions.PerformLayout()
        CType(Me.UCELandscape, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEOwner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEPageHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEPageWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCETValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCETAnalysis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCETEstate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCETWant, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCETrailerSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCETOC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraOptionSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCESummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEOnePer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCETrailer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCETitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEFooter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGCollections, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSCollections, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCQuickReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSQuickReports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTEPDFFileName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSCombosToLink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSDataTypes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBExport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBExport.ResumeLayout(False)
        Me.UGBExport.PerformLayout()
        CType(Me.UCEAppend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTEDelimiter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UOptDelimiter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UEGImport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UEGImport.ResumeLayout(False)
        CType(Me.UGBUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBUpdate.ResumeLayout(False)
        CType(Me.UCENumismatic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCESpecs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCECoinType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBMerge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBMerge.ResumeLayout(False)
        CType(Me.UGBImportBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBImportBase.ResumeLayout(False)
        CType(Me.UGImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBWait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBWait.ResumeLayout(False)
        CType(Me.UGBValChange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBValChange.ResumeLayout(False)
        CType(Me.UGValChange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSValChange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
