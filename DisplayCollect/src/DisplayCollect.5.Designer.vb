Partial Class DisplayCollect
    Inherits DisplayWin.DisplayWin

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance111 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance127 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DisplayCollect))
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UGB0 = New Infragistics.Win.Misc.UltraGroupBox
        Me.CMSTab = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RTFNote = New System.Windows.Forms.RichTextBox
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UGB1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UGB2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UGB3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UGB4 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UGB5 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UGBListFormat = New Infragistics.Win.Misc.UltraGroupBox
        Me.UGBInstruct = New Infragistics.Win.Misc.UltraGroupBox
        Me.UFInst6 = New Infragistics.Win.Misc.UltraLabel
        Me.UFinst5 = New Infragistics.Win.Misc.UltraLabel
        Me.UFInst4 = New Infragistics.Win.Misc.UltraLabel
        Me.UfInst3 = New Infragistics.Win.Misc.UltraLabel
        Me.UFInst1 = New Infragistics.Win.Misc.UltraLabel
        Me.UBCloseCustomize = New Infragistics.Win.Misc.UltraButton
        Me.UOptOrient = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel
        Me.UTEHeaderText = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UCEPageNumber = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel
        Me.UGBGetName = New Infragistics.Win.Misc.UltraGroupBox
        Me.UBOKName = New Infragistics.Win.Misc.UltraButton
        Me.txtNewName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UBAddColumn = New Infragistics.Win.Misc.UltraButton
        Me.UBSaveChanges = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.UBDeleteFormat = New Infragistics.Win.Misc.UltraButton
        Me.UBAddFormat = New Infragistics.Win.Misc.UltraButton
        Me.UCListFormatSelect = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UDSReports = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.UBTotalColor = New Infragistics.Win.Misc.UltraButton
        Me.UBSTColor = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.UBChangeColor = New Infragistics.Win.Misc.UltraButton
        Me.UBChangeFont = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.UODisplay = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.UChkTotal = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UChkGrid = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UOFormat = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.UCListFormat = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UDSFields = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UBLFRemove = New Infragistics.Win.Misc.UltraButton
        Me.UDLFColumn = New Infragistics.Win.Misc.UltraButton
        Me.UDSCollect = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UDSCollectible = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.UGPrintDoc = New Infragistics.Win.UltraWinGrid.UltraGridPrintDocument(Me.components)
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.CMSGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddColumn = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuFormat = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuChangeGrid = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUnGroup = New System.Windows.Forms.ToolStripMenuItem
        Me.CMSField = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMSPicture = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AttachPicture = New System.Windows.Forms.ToolStripMenuItem
        Me.ResizePicture = New System.Windows.Forms.ToolStripMenuItem
        Me.RS75 = New System.Windows.Forms.ToolStripMenuItem
        Me.RS100 = New System.Windows.Forms.ToolStripMenuItem
        Me.RS125 = New System.Windows.Forms.ToolStripMenuItem
        Me.RS150 = New System.Windows.Forms.ToolStripMenuItem
        Me.RS200 = New System.Windows.Forms.ToolStripMenuItem
        Me.RS300 = New System.Windows.Forms.ToolStripMenuItem
        Me.RS400 = New System.Windows.Forms.ToolStripMenuItem
        Me.DeletePicture = New System.Windows.Forms.ToolStripMenuItem
        Me.PictureCredit = New System.Windows.Forms.ToolStripMenuItem
        Me.AttachGradingPictureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ScanImageMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UDSCombos = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UDSCombosLink = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.CollectionsSubMenu = New System.Windows.Forms.MenuStrip
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox
        Me.CollectionMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveSortOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectListingFormatMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TotalsMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ExcludeFromTotalsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IncludeInTotalsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.RedisplayMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Preview = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.MoveCollectionMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.newCollName = New System.Windows.Forms.ToolStripMenuItem
        Me.newCName = New System.Windows.Forms.ToolStripTextBox
        Me.DeleteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ValidateUpdateCoinsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportDataFromOtherApplicationsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MergeCoinsWithDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ItemsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AttachDocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ModifyAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LinksMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ValuesMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DisplayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HideValuesTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItemValuesChanged = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemByMoreThanPercent = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemP5 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemP10 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemP20 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemP30 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemP50 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemP75 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemP100 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemByMoreThanAmount = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemD5 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemD10 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemD25 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemD50 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemD100 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemD250 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemD500 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemD1000 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemD5000 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemD10000 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItemClearHighlights = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuValChangeHistory = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.DisplayHistoricalValuesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HideHistoricalValuesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListingGridMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddRemoveColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GridSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CustomizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.CurrentCollectionMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CurrentSelectionMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.TwoDReportsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.SavedQuickReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FindMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuUndoEdits = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUndoAdds = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUndoDels = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUndoCols = New System.Windows.Forms.ToolStripMenuItem
        Me.UDSSplitter = New System.Windows.Forms.Splitter
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.UGBPopCollect = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraButton1 = New Infragistics.Win.Misc.UltraButton
        Me.PopName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UDSSearches = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UGBSearchC = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel1 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UGBFIndTextInAll = New Infragistics.Win.Misc.UltraGroupBox
        Me.UCEMatchCase = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCEExcludeStandardFields = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraLabel33 = New Infragistics.Win.Misc.UltraLabel
        Me.UCEExcludePaths = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraLabel34 = New Infragistics.Win.Misc.UltraLabel
        Me.UBFindTextInAll = New Infragistics.Win.Misc.UltraButton
        Me.UGBSearch = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.ULQuickSearch = New Infragistics.Win.Misc.UltraLabel
        Me.UCSearchSelect = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UDSQuickSearches = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.ULState = New Infragistics.Win.Misc.UltraLabel
        Me.UBDeleteSearch = New Infragistics.Win.Misc.UltraButton
        Me.UBSaveSearches = New Infragistics.Win.Misc.UltraButton
        Me.UCCollSelect = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UDSCollTypes = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UBFindCollect = New Infragistics.Win.Misc.UltraButton
        Me.UGSort = New Infragistics.Win.Misc.UltraGroupBox
        Me.UCESortDir4 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCESortDir3 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCESortDir2 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCESortDir1 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraLabel30 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel29 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel28 = New Infragistics.Win.Misc.UltraLabel
        Me.UCESortDirection = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraLabel27 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel18 = New Infragistics.Win.Misc.UltraLabel
        Me.UCSecSort4 = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UDSColumnHeads = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UCSecSort3 = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UCSecSort2 = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UCSecSort1 = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UCMainSort = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UBUpdateSorts = New Infragistics.Win.Misc.UltraButton
        Me.UEGValues = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel2 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UGValues = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UDSValues = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraDateTimeEditor1 = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.UDSImport = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UGBReports = New Infragistics.Win.Misc.UltraGroupBox
        Me.RTBText = New System.Windows.Forms.RichTextBox
        Me.UGBReportOptions = New Infragistics.Win.Misc.UltraGroupBox
        Me.UCELandscape = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UNEOwner = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel23 = New Infragistics.Win.Misc.UltraLabel
        Me.UNEPageHeight = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UNEPageWidth = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel22 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.UCETValue = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCETAnalysis = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCETEstate = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCETWant = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCETrailerSummary = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCETOC = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UBAddContentHeader = New Infragistics.Win.Misc.UltraButton
        Me.UBAddContTitle = New Infragistics.Win.Misc.UltraButton
        Me.UltraOptionSet1 = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UBHideComposer = New Infragistics.Win.Misc.UltraButton
        Me.UCEDetail = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCESummary = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCEOnePer = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UBFilter = New Infragistics.Win.Misc.UltraButton
        Me.UCETrailer = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UBDeleteReport = New Infragistics.Win.Misc.UltraButton
        Me.UCETitle = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCEFooter = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UBSaveQuickReport = New Infragistics.Win.Misc.UltraButton
        Me.UCEHeader = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.RTBHelp = New System.Windows.Forms.RichTextBox
        Me.UBUpdateGrid = New Infragistics.Win.Misc.UltraButton
        Me.UBSaveEdits = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel21 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel20 = New Infragistics.Win.Misc.UltraLabel
        Me.UBCreate = New Infragistics.Win.Misc.UltraButton
        Me.UGCollections = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UDSCollections = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UCQuickReport = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UDSQuickReports = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UBCreatePDF = New Infragistics.Win.Misc.UltraButton
        Me.UTEPDFFileName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UBComposer = New Infragistics.Win.Misc.UltraButton
        Me.UDSCombosToLink = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UDSDataTypes = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UGBExport = New Infragistics.Win.Misc.UltraGroupBox
        Me.UCEAppend = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraLabel15 = New Infragistics.Win.Misc.UltraLabel
        Me.UTEDelimiter = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UOptDelimiter = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraButton2 = New Infragistics.Win.Misc.UltraButton
        Me.UEGImport = New Infragistics.Win.Misc.UltraGroupBox
        Me.UGBUpdate = New Infragistics.Win.Misc.UltraGroupBox
        Me.UBValidate = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel25 = New Infragistics.Win.Misc.UltraLabel
        Me.UCENumismatic = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCESpecs = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCECoinType = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraLabel26 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel24 = New Infragistics.Win.Misc.UltraLabel
        Me.UBComplete = New Infragistics.Win.Misc.UltraButton
        Me.ULStatusUpdate = New Infragistics.Win.Misc.UltraLabel
        Me.UGBMerge = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel17 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel16 = New Infragistics.Win.Misc.UltraLabel
        Me.UBMerge = New Infragistics.Win.Misc.UltraButton
        Me.UGBImportBase = New Infragistics.Win.Misc.UltraGroupBox
        Me.UBAssignColumns = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.UBImport = New Infragistics.Win.Misc.UltraButton
        Me.UBGetFile = New Infragistics.Win.Misc.UltraButton
        Me.UGImport = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.FileDialog = New System.Windows.Forms.OpenFileDialog
        Me.SavedQuickSearchesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UltraToolTipManager1 = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.UGBWait = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel19 = New Infragistics.Win.Misc.UltraLabel
        Me.UGDEReports = New Infragistics.Win.UltraWinGrid.DocumentExport.UltraGridDocumentExporter(Me.components)
        Me.UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog(Me.components)
        Me.UGBValChange = New Infragistics.Win.Misc.UltraGroupBox
        Me.UBCloseValChange = New Infragistics.Win.Misc.UltraButton
        Me.UGValChange = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UDSValChange = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.UGB0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGB0.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.UGB1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl3.SuspendLayout()
        CType(Me.UGB2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl4.SuspendLayout()
        CType(Me.UGB3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl5.SuspendLayout()
        CType(Me.UGB4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl6.SuspendLayout()
        CType(Me.UGB5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBListFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBListFormat.SuspendLayout()
        CType(Me.UGBInstruct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBInstruct.SuspendLayout()
        CType(Me.UOptOrient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTEHeaderText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEPageNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBGetName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBGetName.SuspendLayout()
        CType(Me.txtNewName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCListFormatSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSReports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UODisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UChkTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UChkGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UOFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCListFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSFields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSCollect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSCollectible, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMSGrid.SuspendLayout()
        Me.CMSPicture.SuspendLayout()
        CType(Me.UDSCombos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSCombosLink, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CollectionsSubMenu.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        CType(Me.UGBPopCollect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBPopCollect.SuspendLayout()
        CType(Me.PopName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSSearches, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBSearchC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBSearchC.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel1.SuspendLayout()
        CType(Me.UGBFIndTextInAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBFIndTextInAll.SuspendLayout()
        CType(Me.UCEMatchCase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEExcludeStandardFields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEExcludePaths, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBSearch.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.UCSearchSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSQuickSearches, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCCollSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSCollTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGSort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGSort.SuspendLayout()
        CType(Me.UCESortDir4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCESortDir3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCESortDir2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCESortDir1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCESortDirection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCSecSort4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSColumnHeads, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCSecSort3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCSecSort2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCSecSort1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCMainSort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UEGValues, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UEGValues.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel2.SuspendLayout()
        CType(Me.UGValues, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSValues, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDateTimeEditor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBReports, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBReports.SuspendLayout()
        CType(Me.UGBReportOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBReportOptions.SuspendLayout()
        CType(Me.UCELandscape, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEOwner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEPageHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEPageWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCETValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCETAnalysis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCETEstate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCETWant, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCETrailerSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCETOC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraOptionSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCESummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEOnePer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCETrailer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCETitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEFooter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGCollections, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSCollections, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCQuickReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSQuickReports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTEPDFFileName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSCombosToLink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSDataTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBExport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBExport.SuspendLayout()
        CType(Me.UCEAppend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTEDelimiter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UOptDelimiter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UEGImport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UEGImport.SuspendLayout()
        CType(Me.UGBUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBUpdate.SuspendLayout()
        CType(Me.UCENumismatic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCESpecs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCECoinType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBMerge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBMerge.SuspendLayout()
        CType(Me.UGBImportBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBImportBase.SuspendLayout()
        CType(Me.UGImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBWait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBWait.SuspendLayout()
        CType(Me.UGBValChange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBValChange.SuspendLayout()
        CType(Me.UGValChange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSValChange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.UGB0)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(942, 360)
        '
        'UGB0
        '
        Appearance39.BackColor = System.Drawing.Color.RoyalBlue
        Appearance39.BackColor2 = System.Drawing.Color.White
        Appearance39.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.UGB0.Appearance = Appearance39
        Me.UGB0.ContextMenuStrip = Me.CMSTab
        Me.UGB0.Controls.Add(Me.RTFNote)
        Me.UGB0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGB0.Location = New System.Drawing.Point(0, 0)
        Me.UGB0.Name = "UGB0"
        Me.UGB0.Size = New System.Drawing.Size(942, 360)
        Me.UGB0.TabIndex = 0
        '
        'CMSTab
        '
        Me.CMSTab.Name = "CMSTab"
        Me.CMSTab.Size = New System.Drawing.Size(61, 4)
        '
        'RTFNote
        '
        Me.RTFNote.Location = New System.Drawing.Point(14, 177)
        Me.RTFNote.Name = "RTFNote"
        Me.RTFNote.Size = New System.Drawing.Size(26, 37)
        Me.RTFNote.TabIndex = 0
        Me.RTFNote.Text = ""
        Me.RTFNote.Visible = False
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.UGB1)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(942, 336)
        '
        'UGB1
        '
        Appearance37.BackColor = System.Drawing.Color.RoyalBlue
        Appearance37.BackColor2 = System.Drawing.Color.Teal
        Appearance37.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Me.UGB1.Appearance = Appearance37
        Me.UGB1.ContextMenuStrip = Me.CMSTab
        Me.UGB1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGB1.Location = New System.Drawing.Point(0, 0)
        Me.UGB1.Name = "UGB1"
        Me.UGB1.Size = New System.Drawing.Size(942, 336)
        Me.UGB1.TabIndex = 1
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.UGB2)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(942, 336)
        '
        'UGB2
        '
        Appearance33.BackColor = System.Drawing.Color.RoyalBlue
        Me.UGB2.Appearance = Appearance33
        Me.UGB2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGB2.Location = New System.Drawing.Point(0, 0)
        Me.UGB2.Name = "UGB2"
        Me.UGB2.Size = New System.Drawing.Size(942, 336)
        Me.UGB2.TabIndex = 1
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.UGB3)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(942, 336)
        '
        'UGB3
        '
        Appearance111.BackColor = System.Drawing.Color.RoyalBlue
        Me.UGB3.Appearance = Appearance111
        Me.UGB3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGB3.Location = New System.Drawing.Point(0, 0)
        Me.UGB3.Name = "UGB3"
        Me.UGB3.Size = New System.Drawing.Size(942, 336)
        Me.UGB3.TabIndex = 1
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.UGB4)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(942, 336)
        '
        'UGB4
        '
        Appearance17.BackColor = System.Drawing.Color.RoyalBlue
        Me.UGB4.Appearance = Appearance17
        Me.UGB4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGB4.Location = New System.Drawing.Point(0, 0)
        Me.UGB4.Name = "UGB4"
        Me.UGB4.Size = New System.Drawing.Size(942, 336)
        Me.UGB4.TabIndex = 1
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.UGB5)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(942, 336)
        '
        'UGB5
        '
        Appearance26.BackColor = System.Drawing.Color.RoyalBlue
        Me.UGB5.Appearance = Appearance26
        Me.UGB5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGB5.Location = New System.Drawing.Point(0, 0)
        Me.UGB5.Name = "UGB5"
        Me.UGB5.Size = New System.Drawing.Size(942, 336)
        Me.UGB5.TabIndex = 1
        '
        'UGBListFormat
        '
        Appearance32.BackColor = System.Drawing.Color.Teal
        Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance32.ForeColor = System.Drawing.Color.White
        Me.UGBListFormat.Appearance = Appearance32
        Me.UGBListFormat.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedFull
        Me.UGBListFormat.Controls.Add(Me.UGBInstruct)
        Me.UGBListFormat.Controls.Add(Me.UBCloseCustomize)
        Me.UGBListFormat.Controls.Add(Me.UOptOrient)
        Me.UGBListFormat.Controls.Add(Me.UltraLabel14)
        Me.UGBListFormat.Controls.Add(Me.UTEHeaderText)
        Me.UGBListFormat.Controls.Add(Me.UCEPageNumber)
        Me.UGBListFormat.Controls.Add(Me.UltraLabel13)
        Me.UGBListFormat.Controls.Add(Me.UGBGetName)
        Me.UGBListFormat.Controls.Add(Me.UBAddColumn)
        Me.UGBListFormat.Controls.Add(Me.UBSaveChanges)
        Me.UGBListFormat.Controls.Add(Me.UltraLabel7)
        Me.UGBListFormat.Controls.Add(Me.UBDeleteFormat)
        Me.UGBListFormat.Controls.Add(Me.UBAddFormat)
        Me.UGBListFormat.Controls.Add(Me.UCListFormatSelect)
        Me.UGBListFormat.Controls.Add(Me.UltraLabel6)
        Me.UGBListFormat.Controls.Add(Me.UBTotalColor)
        Me.UGBListFormat.Controls.Add(Me.UBSTColor)
        Me.UGBListFormat.Controls.Add(Me.UltraLabel5)
        Me.UGBListFormat.Controls.Add(Me.UltraLabel4)
        Me.UGBListFormat.Controls.Add(Me.UBChangeColor)
        Me.UGBListFormat.Controls.Add(Me.UBChangeFont)
        Me.UGBListFormat.Controls.Add(Me.UltraLabel3)
        Me.UGBListFormat.Controls.Add(Me.UODisplay)
        Me.UGBListFormat.Controls.Add(Me.UltraLabel2)
        Me.UGBListFormat.Controls.Add(Me.UChkTotal)
        Me.UGBListFormat.Controls.Add(Me.UChkGrid)
        Me.UGBListFormat.Controls.Add(Me.UOFormat)
        Me.UGBListFormat.Controls.Add(Me.UltraLabel1)
        Me.UGBListFormat.Controls.Add(Me.UCListFormat)
        Me.UGBListFormat.Controls.Add(Me.UBLFRemove)
        Me.UGBListFormat.Controls.Add(Me.UDLFColumn)
        Me.UGBListFormat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UGBListFormat.ForeColor = System.Drawing.Color.White
        Appearance127.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance127.FontData.BoldAsString = "True"
        Appearance127.FontData.SizeInPoints = 10.0!
        Appearance127.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.UGBListFormat.HeaderAppearance = Appearance127
        Me.UGBListFormat.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.UGBListFormat.Location = New System.Drawing.Point(111, 111)
        Me.UGBListFormat.Name = "UGBListFormat"
        Me.UGBListFormat.Size = New System.Drawing.Size(591, 482)
        Me.UGBListFormat.TabIndex = 5
        Me.UGBListFormat.Text = "Customize Listing Format (right click to close)"
        Me.UGBListFormat.Visible = False
        '
        'UGBInstruct
        '
        Appearance52.BackColor = System.Drawing.Color.Transparent
        Appearance52.BorderColor = System.Drawing.Color.White
        Appearance52.FontData.BoldAsString = "True"
        Appearance52.FontData.SizeInPoints = 11.0!
        Appearance52.ForeColor = System.Drawing.Color.White
        Me.UGBInstruct.Appearance = Appearance52
        Me.UGBInstruct.Controls.Add(Me.UFInst6)
        Me.UGBInstruct.Controls.Add(Me.UFinst5)
        Me.UGBInstruct.Controls.Add(Me.UFInst4)
        Me.UGBInstruct.Controls.Add(Me.UfInst3)
        Me.UGBInstruct.Controls.Add(Me.UFInst1)
        Me.UGBInstruct.Location = New System.Drawing.Point(9, 294)
        Me.UGBInstruct.Name = "UGBInstruct"
        Me.UGBInstruct.Size = New System.Drawing.Size(399, 177)
        Me.UGBInstruct.TabIndex = 36
        Me.UGBInstruct.Text = "Add/Remove Columns"
        '
        'UFInst6
        '
        Me.UFInst6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UFInst6.Location = New System.Drawing.Point(12, 25)
        Me.UFInst6.Name = "UFInst6"
        Me.UFInst6.Size = New System.Drawing.Size(378, 136)
        Me.UFInst6.TabIndex = 40
        Me.UFInst6.Text = "Check the desired options (grid lines and subtotals). You may also change the font" & _
            " used for the entire grid by clicking on Change Font. Click on Save Changes when " & _
            "you are done,"
        '
        'UFinst5
        '
        Me.UFinst5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UFinst5.Location = New System.Drawing.Point(15, 102)
        Me.UFinst5.Name = "UFinst5"
        Me.UFinst5.Size = New System.Drawing.Size(393, 76)
        Me.UFinst5.TabIndex = 39
        Me.UFinst5.Text = resources.GetString("UFinst5.Text")
        '
        'UFInst4
        '
        Me.UFInst4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UFInst4.Location = New System.Drawing.Point(15, 71)
        Me.UFInst4.Name = "UFInst4"
        Me.UFInst4.Size = New System.Drawing.Size(393, 21)
        Me.UFInst4.TabIndex = 38
        Me.UFInst4.Text = "3) Click on Add Selected Column or Remove Selected Column"
        '
        'UfInst3
        '
        Me.UfInst3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UfInst3.Location = New System.Drawing.Point(15, 49)
        Me.UfInst3.Name = "UfInst3"
        Me.UfInst3.Size = New System.Drawing.Size(393, 21)
        Me.UfInst3.TabIndex = 37
        Me.UfInst3.Text = "2) Select the desired alignment/display format (adding only)"
        '
        'UFInst1
        '
        Me.UFInst1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UFInst1.Location = New System.Drawing.Point(15, 27)
        Me.UFInst1.Name = "UFInst1"
        Me.UFInst1.Size = New System.Drawing.Size(393, 21)
        Me.UFInst1.TabIndex = 36
        Me.UFInst1.Text = "1) Select the information field in the dropdown list"
        '
        'UBCloseCustomize
        '
        Appearance53.ForeColor = System.Drawing.Color.Black
        Me.UBCloseCustomize.Appearance = Appearance53
        Me.UBCloseCustomize.Location = New System.Drawing.Point(411, 392)
        Me.UBCloseCustomize.Name = "UBCloseCustomize"
        Me.UBCloseCustomize.Size = New System.Drawing.Size(155, 30)
        Me.UBCloseCustomize.TabIndex = 35
        Me.UBCloseCustomize.Text = "Close Customize Window"
        Me.UBCloseCustomize.UseOsThemes = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UOptOrient
        '
        Appearance7.BackColor = System.Drawing.Color.Transparent
        Appearance7.ForeColor = System.Drawing.Color.White
        Me.UOptOrient.Appearance = Appearance7
        Me.UOptOrient.BackColor = System.Drawing.Color.Transparent
        Me.UOptOrient.BackColorInternal = System.Drawing.Color.Transparent
        Me.UOptOrient.BorderStyle = Infragistics.Win.UIElementBorderStyle.Dashed
        Me.UOptOrient.CheckedIndex = 0
        Me.UOptOrient.ItemOrigin = New System.Drawing.Point(5, 5)
        ValueListItem5.DataValue = "Default Item"
        ValueListItem5.DisplayText = "Portrait"
        ValueListItem6.DataValue = "ValueListItem1"
        ValueListItem6.DisplayText = "Landscape"
        Me.UOptOrient.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem5, ValueListItem6})
        Me.UOptOrient.ItemSpacingHorizontal = 20
        Me.UOptOrient.Location = New System.Drawing.Point(390, 324)
        Me.UOptOrient.Name = "UOptOrient"
        Me.UOptOrient.Size = New System.Drawing.Size(176, 25)
        Me.UOptOrient.TabIndex = 29
        Me.UOptOrient.Text = "Portrait"
        '
        'UltraLabel14
        '
        Appearance15.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel14.Appearance = Appearance15
        Me.UltraLabel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel14.Location = New System.Drawing.Point(18, 425)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Size = New System.Drawing.Size(378, 20)
        Me.UltraLabel14.TabIndex = 28
        Me.UltraLabel14.Text = "Header Text (include $D for date and $C for collection name)"
        '
        'UTEHeaderText
        '
        Me.UTEHeaderText.Location = New System.Drawing.Point(18, 447)
        Me.UTEHeaderText.Name = "UTEHeaderText"
        Me.UTEHeaderText.Size = New System.Drawing.Size(562, 22)
        Me.UTEHeaderText.TabIndex = 27
        '
        'UCEPageNumber
        '
        Appearance1.BackColor = System.Drawing.Color.Transparent
        Appearance1.FontData.SizeInPoints = 10.0!
        Me.UCEPageNumber.Appearance = Appearance1
        Me.UCEPageNumber.BackColor = System.Drawing.Color.Transparent
        Me.UCEPageNumber.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCEPageNumber.Location = New System.Drawing.Point(402, 422)
        Me.UCEPageNumber.Name = "UCEPageNumber"
        Me.UCEPageNumber.Size = New System.Drawing.Size(177, 23)
        Me.UCEPageNumber.TabIndex = 26
        Me.UCEPageNumber.Text = "Include Page # on Footer"
        '
        'UltraLabel13
        '
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Appearance2.TextHAlignAsString = "Center"
        Me.UltraLabel13.Appearance = Appearance2
        Me.UltraLabel13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub

End Class
