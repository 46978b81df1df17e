Partial Class DisplayDB
    Inherits DisplayWin.DisplayWin

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DisplayDB))
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Sub")
        Dim UltraDataColumn35 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Database")
        Dim UltraDataColumn36 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SubCategory")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn37 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ID")
        Dim UltraDataColumn38 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FieldCap")
        Dim UltraDataColumn39 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ShortCap")
        Dim UltraDataColumn40 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("PrintCap")
        Dim UltraDataColumn41 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Tab")
        Dim UltraDataColumn42 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FieldType")
        Dim UltraDataColumn43 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FieldIndex")
        Dim UltraDataColumn44 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FieldLength")
        Dim UltraDataColumn45 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ObjectType")
        Dim UltraDataColumn46 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ObjectLength")
        Dim UltraDataColumn47 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ObjectWidth")
        Dim UltraDataColumn48 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ObjectHeight")
        Dim UltraDataColumn49 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ReportName")
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem11 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem12 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem13 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem14 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem15 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem16 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem17 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem18 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem19 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem20 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem21 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem22 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem23 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem24 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem25 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem26 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTreeNode1 As Infragistics.Win.UltraWinTree.UltraTreeNode = New Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim UltraTreeNode22 As Infragistics.Win.UltraWinTree.UltraTreeNode = New Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim UltraTreeNode23 As Infragistics.Win.UltraWinTree.UltraTreeNode = New Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim UltraTreeNode24 As Infragistics.Win.UltraWinTree.UltraTreeNode = New Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim UltraTreeNode25 As Infragistics.Win.UltraWinTree.UltraTreeNode = New Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim UltraTreeNode26 As Infragistics.Win.UltraWinTree.UltraTreeNode = New Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim UltraTreeNode27 As Infragistics.Win.UltraWinTree.UltraTreeNode = New Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim UltraTreeNode28 As Infragistics.Win.UltraWinTree.UltraTreeNode = New Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim UltraTreeNode29 As Infragistics.Win.UltraWinTree.UltraTreeNode = New Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim UltraTreeNode30 As Infragistics.Win.UltraWinTree.UltraTreeNode = New Infragistics.Win.UltraWinTree.UltraTreeNode
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Collectible", -1)
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Database")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SubCategory", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem27 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem28 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem29 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem30 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem31 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem32 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem33 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem34 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem35 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem36 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem37 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem38 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Grade", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Value")
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Date")
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn11 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Grade")
        Dim UltraDataColumn12 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Value")
        Dim UltraDataColumn13 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Date")
        Dim UltraDataBand1 As Infragistics.Win.UltraWinDataSource.UltraDataBand = New Infragistics.Win.UltraWinDataSource.UltraDataBand("Default")
        Dim UltraDataColumn17 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Desc")
        Dim UltraDataColumn18 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Combos")
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn19 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TypeName")
        Dim UltraDataColumn20 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("DateStart")
        Dim UltraDataColumn21 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("DateStop")
        Dim UltraDataColumn22 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("DenomUnique")
        Dim UltraDataColumn23 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("DenomMin")
        Dim UltraDataColumn24 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("DenomMax")
        Me.UDSSelect = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UDSDatabase = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UBCopy = New Infragistics.Win.Misc.UltraButton
        Me.UltraButton2 = New Infragistics.Win.Misc.UltraButton
        Me.UDSCollectible = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UDSReports = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.UGBFindDB = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraButton4 = New Infragistics.Win.Misc.UltraButton
        Me.UBFindDB = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.UCEDenomFind = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UTEDateFind = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraButton3 = New Infragistics.Win.Misc.UltraButton
        Me.UBShowPics = New Infragistics.Win.Misc.UltraButton
        Me.UltraButton1 = New Infragistics.Win.Misc.UltraButton
        Me.UBSaveWindow = New Infragistics.Win.Misc.UltraButton
        Me.UBPrintDB = New Infragistics.Win.Misc.UltraButton
        Me.UCEWanted = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UTreeDB = New Infragistics.Win.UltraWinTree.UltraTree
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UEGPicValues = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel1 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UGBDataAdmin = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel
        Me.UTECountry = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UTEEdge = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UTEEdgeLabel = New Infragistics.Win.Misc.UltraLabel
        Me.UTESize = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel
        Me.UTEWeight = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel
        Me.UTECoinMetal = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel
        Me.UTEProofMintage = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UTEMintage = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel
        Me.UBNewYear = New Infragistics.Win.Misc.UltraButton
        Me.UltraButton5 = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTextEditor12 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraTextEditor11 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraTextEditor10 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraTextEditor9 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraTextEditor8 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraTextEditor7 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTextEditor6 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTextEditor5 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTextEditor4 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTextEditor3 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTextEditor2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTextEditor1 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UGAdminClose = New Infragistics.Win.Misc.UltraButton
        Me.UBModify = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraComboEditor1 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UTEADMINDATE = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UGBEnterData = New Infragistics.Win.Misc.UltraGroupBox
        Me.UBClearFields = New Infragistics.Win.Misc.UltraButton
        Me.UltraGrid2 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UDSValues = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UPB2 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.UPB1 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.UGPrintDoc = New Infragistics.Win.UltraWinGrid.UltraGridPrintDocument(Me.components)
        Me.UDSCombos = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UBShowAll = New Infragistics.Win.Misc.UltraButton
        Me.UDSTypeRanges = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        CType(Me.UDSSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSCollectible, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSReports, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.UGBFindDB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBFindDB.SuspendLayout()
        CType(Me.UCEDenomFind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTEDateFind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEWanted, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTreeDB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UEGPicValues, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UEGPicValues.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel1.SuspendLayout()
        CType(Me.UGBDataAdmin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBDataAdmin.SuspendLayout()
        CType(Me.UTECountry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTEEdge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTESize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTEWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTECoinMetal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTEProofMintage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTEMintage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraComboEditor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTEADMINDATE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBEnterData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBEnterData.SuspendLayout()
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSValues, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSCombos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSTypeRanges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UDSSelect
        '
        Me.UDSSelect.Band.Columns.AddRange(New Object() {UltraDataColumn1})
        Me.UDSSelect.Band.Key = "Collectible"
        '
        'UDSDatabase
        '
        Me.UDSDatabase.Band.Columns.AddRange(New Object() {UltraDataColumn35, UltraDataColumn36})
        Me.UDSDatabase.Band.Key = "Collectible"
        '
        'UBCopy
        '
        Appearance2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.UBCopy.Appearance = Appearance2
        Me.UBCopy.Location = New System.Drawing.Point(367, 5)
        Me.UBCopy.Name = "UBCopy"
        Me.UBCopy.Size = New System.Drawing.Size(159, 28)
        Me.UBCopy.TabIndex = 2
        Me.UBCopy.Text = "Copy to Current Collection"
        '
        'UltraButton2
        '
        Appearance11.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.UltraButton2.Appearance = Appearance11
        Me.UltraButton2.Location = New System.Drawing.Point(367, 67)
        Me.UltraButton2.Name = "UltraButton2"
        Me.UltraButton2.Size = New System.Drawing.Size(159, 27)
        Me.UltraButton2.TabIndex = 3
        Me.UltraButton2.Text = "Select All Items"
        '
        'UDSCollectible
        '
        UltraDataColumn37.DataType = GetType(Integer)
        UltraDataColumn41.DataType = GetType(Integer)
        UltraDataColumn42.DataType = GetType(Integer)
        UltraDataColumn43.DataType = GetType(Integer)
        UltraDataColumn44.DataType = GetType(Integer)
        UltraDataColumn45.DataType = GetType(Integer)
        UltraDataColumn46.DataType = GetType(Long)
        UltraDataColumn47.DataType = GetType(Integer)
        UltraDataColumn48.DataType = GetType(Integer)
        Me.UDSCollectible.Band.Columns.AddRange(New Object() {UltraDataColumn37, UltraDataColumn38, UltraDataColumn39, UltraDataColumn40, UltraDataColumn41, UltraDataColumn42, UltraDataColumn43, UltraDataColumn44, UltraDataColumn45, UltraDataColumn46, UltraDataColumn47, UltraDataColumn48})
        Me.UDSCollectible.Band.Key = "Fields"
        '
        'UDSReports
        '
        Me.UDSReports.Band.Columns.AddRange(New Object() {UltraDataColumn49})
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.UGBFindDB)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraButton3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UBShowPics)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraButton1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UBSaveWindow)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UBPrintDB)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UCEWanted)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UBCopy)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraButton2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UTreeDB)
        Me.SplitContainer1.Panel1MinSize = 78
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.UltraGrid1)
        Me.SplitContainer1.Size = New System.Drawing.Size(992, 648)
        Me.SplitContainer1.SplitterDistance = 324
        Me.SplitContainer1.TabIndex = 4
        '
        'UGBFindDB
        '
        Me.UGBFindDB.Controls.Add(Me.UltraButton4)
        Me.UGBFindDB.Controls.Add(Me.UBFindDB)
        Me.UGBFindDB.Controls.Add(Me.UltraLabel1)
        Me.UGBFindDB.Controls.Add(Me.UCEDenomFind)
        Me.UGBFindDB.Controls.Add(Me.UTEDateFind)
        Me.UGBFindDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UGBFindDB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UGBFindDB.Location = New System.Drawing.Point(109, 72)
        Me.UGBFindDB.Name = "UGBFindDB"
        Me.UGBFindDB.Size = New System.Drawing.Size(254, 146)
        Me.UGBFindDB.TabIndex = 2
        Me.UGBFindDB.Text = "Enter Date and Denomination "
        Me.UGBFindDB.Visible = False
        '
        'UltraButton4
        '
        Me.UltraButton4.Location = New System.Drawing.Point(165, 96)
        Me.UltraButton4.Name = "UltraButton4"
        Me.UltraButton4.Size = New System.Drawing.Size(72, 30)
        Me.UltraButton4.TabIndex = 4
        Me.UltraButton4.Text = "Next"
        '
        'UBFindDB
        '
        Me.UBFindDB.Location = New System.Drawing.Point(13, 96)
        Me.UBFindDB.Name = "UBFindDB"
        Me.UBFindDB.Size = New System.Drawing.Size(146, 30)
        Me.UBFindDB.TabIndex = 3
        Me.UBFindDB.Text = "Highlight Types"
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Location = New System.Drawing.Point(40, 32)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(49, 23)
        Me.UltraLabel1.TabIndex = 2
        Me.UltraLabel1.Text = "Date"
        '
        'UCEDenomFind
        '
        ValueListItem1.DataValue = "ValueListItem0"
        ValueListItem1.DisplayText = ".005 Dollar"
        ValueListItem11.DataValue = "ValueListItem1"
        ValueListItem11.DisplayText = ".01 Dollar"
        ValueListItem12.DataValue = "ValueListItem2"
        ValueListItem12.DisplayText = ".02 Dollar"
        ValueListItem13.DataValue = "ValueListItem3"
        ValueListItem13.DisplayText = ".03 Dollar"
        ValueListItem14.DataValue = "ValueListItem4"
        ValueListItem14.DisplayText = ".05 Dollar"
        ValueListItem15.DataValue = "ValueListItem5"
        ValueListItem15.DisplayText = ".10 Dollar"
        ValueListItem16.DataValue = "ValueListItem6"
        ValueListItem16.DisplayText = ".20 Dollar"
        ValueListItem17.DataValue = "ValueListItem7"
        ValueListItem17.DisplayText = ".25 Dollar"
        ValueListItem18.DataValue = "ValueListItem8"
        ValueListItem18.DisplayText = ".50 Dollar"
        ValueListItem19.DataValue = "ValueListItem9"
        ValueListItem19.DisplayText = "1 Dollar"
        ValueListItem20.DataValue = "ValueListItem10"
        ValueListItem20.DisplayText = "2.5 Dollar"
        ValueListItem21.DataValue = "ValueListItem11"
        ValueListItem21.DisplayText = "3 Dollar"
        ValueListItem22.DataValue = "ValueListItem12"
        ValueListItem22.DisplayText = "4 Dollar"
        ValueListItem23.DataValue = "ValueListItem13"
        ValueListItem23.DisplayText = "5 Dollar"
        ValueListItem24.DataValue = "ValueListItem14"
        ValueListItem24.DisplayText = "10 Dollar"
        ValueListItem25.DataValue = "ValueListItem15"
        ValueListItem25.DisplayText = "20 Dollar"
        ValueListItem26.DataValue = "ValueListItem16"
        ValueListItem26.DisplayText = "25 Dollar"
        ValueListItem2.DataValue = "ValueListItem17"
        ValueListItem2.DisplayText = "50 Dollar"
        ValueListItem3.DataValue = "ValueListItem18"
        ValueListItem3.DisplayText = "100 Dollar"
        Me.UCEDenomFind.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem11, ValueListItem12, ValueListItem13, ValueListItem14, ValueListItem15, ValueListItem16, ValueListItem17, ValueListItem18, ValueListItem19, ValueListItem20, ValueListItem21, ValueListItem22, ValueListItem23, ValueListItem24, ValueListItem25, ValueListItem26, ValueListItem2, ValueListItem3})
        Me.UCEDenomFind.Location = New System.Drawing.Point(40, 62)
        Me.UCEDenomFind.Name = "UCEDenomFind"
        Me.UCEDenomFind.Size = New System.Drawing.Size(168, 28)
        Me.UCEDenomFind.TabIndex = 1
        '
        'UTEDateFind
        '
        Me.UTEDateFind.Location = New System.Drawing.Point(95, 28)
        Me.UTEDateFind.Name = "UTEDateFind"
        Me.UTEDateFind.Size = New System.Drawing.Size(86, 28)
        Me.UTEDateFind.TabIndex = 0
        '
        'UltraButton3
        '
        Appearance27.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.UltraButton3.Appearance = Appearance27
        Me.UltraButton3.Location = New System.Drawing.Point(367, 221)
        Me.UltraButton3.Name = "UltraButton3"
        Me.UltraButton3.Size = New System.Drawing.Size(159, 27)
        Me.UltraButton3.TabIndex = 9
        Me.UltraButton3.Text = "Find"
        '
        'UBShowPics
        '
        Appearance28.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.UBShowPics.Appearance = Appearance28
        Me.UBShowPics.Location = New System.Drawing.Point(367, 191)
        Me.UBShowPics.Name = "UBShowPics"
        Me.UBShowPics.Size = New System.Drawing.Size(159, 27)
        Me.UBShowPics.TabIndex = 8
        Me.UBShowPics.Text = "Show Pictures && Values"
        '
        'UltraButton1
        '
        Appearance29.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.UltraButton1.Appearance = Appearance29
        Me.UltraButton1.Location = New System.Drawing.Point(367, 36)
        Me.UltraButton1.Name = "UltraButton1"
        Me.UltraButton1.Size = New System.Drawing.Size(159, 27)
        Me.UltraButton1.TabIndex = 7
        Me.UltraButton1.Text = "Close Database"
        '
        'UBSaveWindow
        '
        Appearance30.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.UBSaveWindow.Appearance = Appearance30
        Me.UBSaveWindow.Location = New System.Drawing.Point(367, 160)
        Me.UBSaveWindow.Name = "UBSaveWindow"
        Me.UBSaveWindow.Size = New System.Drawing.Size(159, 27)
        Me.UBSaveWindow.TabIndex = 6
        Me.UBSaveWindow.Text = "Save Window Settings"
        '
        'UBPrintDB
        '
        Appearance31.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.UBPrintDB.Appearance = Appearance31
        Me.UBPrintDB.Location = New System.Drawing.Point(367, 129)
        Me.UBPrintDB.Name = "UBPrintDB"
        Me.UBPrintDB.Size = New System.Drawing.Size(159, 27)
        Me.UBPrintDB.TabIndex = 5
        Me.UBPrintDB.Text = "Print Current Database"
        '
        'UCEWanted
        '
        Appearance32.FontData.SizeInPoints = 10.0!
        Me.UCEWanted.Appearance = Appearance32
        Me.UCEWanted.BackColor = System.Drawing.Color.White
        Me.UCEWanted.BackColorInternal = System.Drawing.Color.White
        Me.UCEWanted.Location = New System.Drawing.Point(369, 98)
        Me.UCEWanted.Name = "UCEWanted"
        Me.UCEWanted.Size = New System.Drawing.Size(157, 29)
        Me.UCEWanted.TabIndex = 4
        Me.UCEWanted.Text = "Only show items not in current collection"
        '
        'UTreeDB
        '
        Me.UTreeDB.Dock = System.Windows.Forms.DockStyle.Left
        Me.UTreeDB.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.UTreeDB.Location = New System.Drawing.Point(0, 0)
        Me.UTreeDB.Name = "UTreeDB"
        Me.UTreeDB.NodeConnectorColor = System.Drawing.SystemColors.ControlDark
        UltraTreeNode1.Key = "Coin"
        UltraTreeNode22.Key = "United States Coin"
        UltraTreeNode22.Text = "United States Coin"
        UltraTreeNode22.Visible = False
        UltraTreeNode23.Key = "World Coin"
        UltraTreeNode23.Text = "World Coin"
        UltraTreeNode23.Visible = False
        UltraTreeNode24.Key = "Euro Coin"
        UltraTreeNode24.Text = "Euro Coin"
        UltraTreeNode24.Visible = False
        UltraTreeNode25.Key = "World Bullion"
        UltraTreeNode25.Text = "World Bullion"
        UltraTreeNode25.Visible = False
        UltraTreeNode1.Nodes.AddRange(New Infragistics.Win.UltraWinTree.UltraTreeNode() {UltraTreeNode22, UltraTreeNode23, UltraTreeNode24, UltraTreeNode25})
        UltraTreeNode1.Text = "Coin"
        UltraTreeNode1.Visible = False
        UltraTreeNode26.Key = "Paper Money"
        UltraTreeNode27.Key = "United States Currency"
        UltraTreeNode27.Text = "United States Currency"
        UltraTreeNode27.Visible = False
        UltraTreeNode28.Key = "World Banknote"
        UltraTreeNode28.Text = "World Banknote"
        UltraTreeNode28.Visible = False
        UltraTreeNode26.Nodes.AddRange(New Infragistics.Win.UltraWinTree.UltraTreeNode() {UltraTreeNode27, UltraTreeNode28})
        UltraTreeNode26.Text = "Paper Money"
        UltraTreeNode26.Visible = False
        UltraTreeNode29.Key = "Ancient Coin"
        UltraTreeNode29.Text = "Ancient Coin"
        UltraTreeNode29.Visible = False
        UltraTreeNode30.Key = "Casino Chip"
        UltraTreeNode30.Text = "Casino Chip"
        UltraTreeNode30.Visible = False
        Me.UTreeDB.Nodes.AddRange(New Infragistics.Win.UltraWinTree.UltraTreeNode() {UltraTreeNode1, UltraTreeNode26, UltraTreeNode29, UltraTreeNode30})
        Me.UTreeDB.Size = New System.Drawing.Size(542, 324)
        Me.UTreeDB.TabIndex = 2
        '
        'UltraGrid1
        '
        Me.UltraGrid1.DataSource = Me.UDSDatabase
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid1.DisplayLayout.Appearance = Appearance1
        UltraGridColumn9.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn9.Header.VisiblePosition = 0
        UltraGridColumn7.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn7.Header.VisiblePosition = 1
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn9, UltraGridColumn7})
        Me.UltraGrid1.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.UltraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance22.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance22.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance22.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.GroupByBox.Appearance = Appearance22
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
        Me.UltraGrid1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid1.DisplayLayout.Override.ActiveCellAppearance = Appearance5
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance6.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance6
        Appearance7.BorderColor = System.Drawing.Color.Silver
        Appearance7.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid1.DisplayLayout.Override.CellAppearance = Appearance7
        Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UltraGrid1.DisplayLayout.Override.CellPadding = 0
        Appearance8.BackColor = System.Drawing.SystemColors.Control
        Appearance8.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance8.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance8.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.GroupByRowAppearance = Appearance8
        Appearance9.TextHAlignAsString = "Left"
        Me.UltraGrid1.DisplayLayout.Override.HeaderAppearance = Appearance9
        Me.UltraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance12.BackColor = System.Drawing.SystemColors.Window
        Appearance12.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid1.DisplayLayout.Override.RowAppearance = Appearance12
        Me.UltraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance10.BackColor = System.Drawing.SystemColors.Highlight
        Appearance10.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UltraGrid1.DisplayLayout.Override.SelectedRowAppearance = Appearance10
        Appearance15.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance15
        Me.UltraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid1.Dock = System.Windows.Forms.DockStyle.Left
        Me.UltraGrid1.ExitEditModeOnLeave = False
        Me.UltraGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraGrid1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(544, 320)
        Me.UltraGrid1.TabIndex = 1
        Me.UltraGrid1.Text = "UltraGrid1"
        '
        'UEGPicValues
        '
        Me.UEGPicValues.Controls.Add(Me.UltraExpandableGroupBoxPanel1)
        Me.UEGPicValues.Dock = System.Windows.Forms.DockStyle.Right
        Me.UEGPicValues.ExpandedSize = New System.Drawing.Size(450, 648)
        Me.UEGPicValues.ForeColor = System.Drawing.Color.White
        Appearance13.FontData.SizeInPoints = 10.0!
        Appearance13.ForeColor = System.Drawing.Color.White
        Me.UEGPicValues.HeaderAppearance = Appearance13
        Me.UEGPicValues.Location = New System.Drawing.Point(542, 0)
        Me.UEGPicValues.Name = "UEGPicValues"
        Me.UEGPicValues.Size = New System.Drawing.Size(450, 648)
        Me.UEGPicValues.TabIndex = 5
        Me.UEGPicValues.Text = "Item-Detail (click to expand)"
        '
        'UltraExpandableGroupBoxPanel1
        '
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UGBDataAdmin)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UGBEnterData)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UltraGrid2)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UPB2)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UPB1)
        Me.UltraExpandableGroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel1.Location = New System.Drawing.Point(3, 19)
        Me.UltraExpandableGroupBoxPanel1.Name = "UltraExpandableGroupBoxPanel1"
        Me.UltraExpandableGroupBoxPanel1.Size = New System.Drawing.Size(444, 626)
        Me.UltraExpandableGroupBoxPanel1.TabIndex = 0
        '
        'UGBDataAdmin
        '
        Me.UGBDataAdmin.Controls.Add(Me.UltraLabel14)
        Me.UGBDataAdmin.Controls.Add(Me.UTECountry)
        Me.UGBDataAdmin.Controls.Add(Me.UTEEdge)
        Me.UGBDataAdmin.Controls.Add(Me.UTEEdgeLabel)
        Me.UGBDataAdmin.Controls.Add(Me.UTESize)
        Me.UGBDataAdmin.Controls.Add(Me.UltraLabel13)
        Me.UGBDataAdmin.Controls.Add(Me.UTEWeight)
        Me.UGBDataAdmin.Controls.Add(Me.UltraLabel12)
        Me.UGBDataAdmin.Controls.Add(Me.UTECoinMetal)
        Me.UGBDataAdmin.Controls.Add(Me.UltraLabel11)
        Me.UGBDataAdmin.Controls.Add(Me.UTEProofMintage)
        Me.UGBDataAdmin.Controls.Add(Me.UTEMintage)
        Me.UGBDataAdmin.Controls.Add(Me.UltraLabel10)
        Me.UGBDataAdmin.Controls.Add(Me.UBNewYear)
        Me.UGBDataAdmin.Controls.Add(Me.UltraButton5)
        Me.UGBDataAdmin.Controls.Add(Me.UltraLabel9)
        Me.UGBDataAdmin.Controls.Add(Me.UltraTextEditor12)
        Me.UGBDataAdmin.Controls.Add(Me.UltraTextEditor11)
        Me.UGBDataAdmin.Controls.Add(Me.UltraTextEditor10)
        Me.UGBDataAdmin.Controls.Add(Me.UltraTextEditor9)
        Me.UGBDataAdmin.Controls.Add(Me.UltraTextEditor8)
        Me.UGBDataAdmin.Controls.Add(Me.UltraTextEditor7)
        Me.UGBDataAdmin.Controls.Add(Me.UltraLabel8)
        Me.UGBDataAdmin.Controls.Add(Me.UltraTextEditor6)
        Me.UGBDataAdmin.Controls.Add(Me.UltraLabel7)
        Me.UGBDataAdmin.Controls.Add(Me.UltraTextEditor5)
        Me.UGBDataAdmin.Controls.Add(Me.UltraLabel6)
        Me.UGBDataAdmin.Controls.Add(Me.UltraTextEditor4)
        Me.UGBDataAdmin.Controls.Add(Me.UltraLabel5)
        Me.UGBDataAdmin.Controls.Add(Me.UltraTextEditor3)
        Me.UGBDataAdmin.Controls.Add(Me.UltraLabel4)
        Me.UGBDataAdmin.Controls.Add(Me.UltraTextEditor2)
        Me.UGBDataAdmin.Controls.Add(Me.UltraLabel3)
        Me.UGBDataAdmin.Controls.Add(Me.UltraTextEditor1)
        Me.UGBDataAdmin.Controls.Add(Me.UGAdminClose)
        Me.UGBDataAdmin.Controls.Add(Me.UBModify)
        Me.UGBDataAdmin.Controls.Add(Me.UltraLabel2)
        Me.UGBDataAdmin.Controls.Add(Me.UltraComboEditor1)
        Me.UGBDataAdmin.Controls.Add(Me.UTEADMINDATE)
        Me.UGBDataAdmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UGBDataAdmin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UGBDataAdmin.Location = New System.Drawing.Point(113, 17)
        Me.UGBDataAdmin.Name = "UGBDataAdmin"
        Me.UGBDataAdmin.Size = New System.Drawing.Size(578, 587)
        Me.UGBDataAdmin.TabIndex = 6
        Me.UGBDataAdmin.Text = "Database Administration"
        Me.UGBDataAdmin.Visible = False
        '
        'UltraLabel14
        '
        Me.UltraLabel14.Location = New System.Drawing.Point(21, 424)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Size = New System.Drawing.Size(61, 23)
        Me.UltraLabel14.TabIndex = 38
        Me.UltraLabel14.Text = "Country"
        '
        'UTECountry
        '
        Me.UTECountry.Location = New System.Drawing.Point(109, 425)
        Me.UTECountry.Name = "UTECountry"
        Me.UTECountry.Size = New System.Drawing.Size(262, 28)
        Me.UTECountry.TabIndex = 37
        '
        'UTEEdge
        '
        Me.UTEEdge.Location = New System.Drawing.Point(246, 288)
        Me.UTEEdge.Name = "UTEEdge"
        Me.UTEEdge.Size = New System.Drawing.Size(89, 28)
        Me.UTEEdge.TabIndex = 36
        '
        'UTEEdgeLabel
        '
        Me.UTEEdgeLabel.Location = New System.Drawing.Point(206, 288)
        Me.UTEEdgeLabel.Name = "UTEEdgeLabel"
        Me.UTEEdgeLabel.Size = New System.Drawing.Size(36, 23)
        Me.UTEEdgeLabel.TabIndex = 35
        Me.UTEEdgeLabel.Text = "Edge"
        '
        'UTESize
        '
        Me.UTESize.Location = New System.Drawing.Point(248, 257)
        Me.UTESize.Name = "UTESize"
        Me.UTESize.Size = New System.Drawing.Size(89, 28)
        Me.UTESize.TabIndex = 34
        '
        'UltraLabel13
        '
        Me.UltraLabel13.Location = New System.Drawing.Point(206, 257)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(36, 23)
        Me.UltraLabel13.TabIndex = 33
        Me.UltraLabel13.Text = "Size"
        '
        'UTEWeight
        '
        Me.UTEWeight.Location = New System.Drawing.Point(48, 288)
        Me.UTEWeight.Name = "UTEWeight"
        Me.UTEWeight.Size = New System.Drawing.Size(89, 28)
        Me.UTEWeight.TabIndex = 32
        '
        'UltraLabel12
        '
        Me.UltraLabel12.Location = New System.Drawing.Point(17, 288)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(34, 23)
        Me.UltraLabel12.TabIndex = 31
        Me.UltraLabel12.Text = "Wt"
        '
        'UTECoinMetal
        '
        Me.UTECoinMetal.Location = New System.Drawing.Point(72, 257)
        Me.UTECoinMetal.Name = "UTECoinMetal"
        Me.UTECoinMetal.Size = New System.Drawing.Size(114, 28)
        Me.UTECoinMetal.TabIndex = 30
        '
        'UltraLabel11
        '
        Me.UltraLabel11.Location = New System.Drawing.Point(17, 257)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(49, 23)
        Me.UltraLabel11.TabIndex = 29
        Me.UltraLabel11.Text = "Metal"
        '
        'UTEProofMintage
        '
        Me.UTEProofMintage.Location = New System.Drawing.Point(218, 228)
        Me.UTEProofMintage.Name = "UTEProofMintage"
        Me.UTEProofMintage.Size = New System.Drawing.Size(91, 28)
        Me.UTEProofMintage.TabIndex = 28
        '
        'UTEMintage
        '
        Me.UTEMintage.Location = New System.Drawing.Point(98, 228)
        Me.UTEMintage.Name = "UTEMintage"
        Me.UTEMintage.Size = New System.Drawing.Size(114, 28)
        Me.UTEMintage.TabIndex = 27
        '
        'UltraLabel10
        '
        Me.UltraLabel10.Location = New System.Drawing.Point(17, 228)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(75, 23)
        Me.UltraLabel10.TabIndex = 26
        Me.UltraLabel10.Text = "Mintage"
        '
        'UBNewYear
        '
        Me.UBNewYear.Location = New System.Drawing.Point(17, 495)
        Me.UBNewYear.Name = "UBNewYear"
        Me.UBNewYear.Size = New System.Drawing.Size(116, 30)
        Me.UBNewYear.TabIndex = 25
        Me.UBNewYear.Text = "New Year"
        '
        'UltraButton5
        '
        Me.UltraButton5.Location = New System.Drawing.Point(139, 459)
        Me.UltraButton5.Name = "UltraButton5"
        Me.UltraButton5.Size = New System.Drawing.Size(116, 30)
        Me.UltraButton5.TabIndex = 24
        Me.UltraButton5.Text = "Add Coin"
        '
        'UltraLabel9
        '
        Me.UltraLabel9.Location = New System.Drawing.Point(17, 193)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(98, 23)
        Me.UltraLabel9.TabIndex = 23
        Me.UltraLabel9.Text = "Designer"
        '
        'UltraTextEditor12
        '
        Me.UltraTextEditor12.Location = New System.Drawing.Point(119, 196)
        Me.UltraTextEditor12.Name = "UltraTextEditor12"
        Me.UltraTextEditor12.Size = New System.Drawing.Size(207, 28)
        Me.UltraTextEditor12.TabIndex = 22
        '
        'UltraTextEditor11
        '
        Me.UltraTextEditor11.Location = New System.Drawing.Point(191, 390)
        Me.UltraTextEditor11.Name = "UltraTextEditor11"
        Me.UltraTextEditor11.Size = New System.Drawing.Size(141, 28)
        Me.UltraTextEditor11.TabIndex = 21
        '
        'UltraTextEditor10
        '
        Me.UltraTextEditor10.Location = New System.Drawing.Point(21, 390)
        Me.UltraTextEditor10.Name = "UltraTextEditor10"
        Me.UltraTextEditor10.Size = New System.Drawing.Size(141, 28)
        Me.UltraTextEditor10.TabIndex = 20
        '
        'UltraTextEditor9
        '
        Me.UltraTextEditor9.Location = New System.Drawing.Point(191, 356)
        Me.UltraTextEditor9.Name = "UltraTextEditor9"
        Me.UltraTextEditor9.Size = New System.Drawing.Size(141, 28)
        Me.UltraTextEditor9.TabIndex = 19
        '
        'UltraTextEditor8
        '
        Me.UltraTextEditor8.Location = New System.Drawing.Point(21, 356)
        Me.UltraTextEditor8.Name = "UltraTextEditor8"
        Me.UltraTextEditor8.Size = New System.Drawing.Size(141, 28)
        Me.UltraTextEditor8.TabIndex = 18
        '
        'UltraTextEditor7
        '
        Me.UltraTextEditor7.Location = New System.Drawing.Point(191, 322)
        Me.UltraTextEditor7.Name = "UltraTextEditor7"
        Me.UltraTextEditor7.Size = New System.Drawing.Size(141, 28)
        Me.UltraTextEditor7.TabIndex = 17
        '
        'UltraLabel8
        '
        Me.UltraLabel8.Location = New System.Drawing.Point(141, 304)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(98, 23)
        Me.UltraLabel8.TabIndex = 16
        Me.UltraLabel8.Text = "Children"
        '
        'UltraTextEditor6
        '
        Me.UltraTextEditor6.Location = New System.Drawing.Point(21, 322)
        Me.UltraTextEditor6.Name = "UltraTextEditor6"
        Me.UltraTextEditor6.Size = New System.Drawing.Size(141, 28)
        Me.UltraTextEditor6.TabIndex = 15
        '
        'UltraLabel7
        '
        Me.UltraLabel7.Location = New System.Drawing.Point(15, 164)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(98, 23)
        Me.UltraLabel7.TabIndex = 14
        Me.UltraLabel7.Text = "Picture Rev"
        '
        'UltraTextEditor5
        '
        Me.UltraTextEditor5.Location = New System.Drawing.Point(119, 164)
        Me.UltraTextEditor5.Name = "UltraTextEditor5"
        Me.UltraTextEditor5.Size = New System.Drawing.Size(207, 28)
        Me.UltraTextEditor5.TabIndex = 13
        '
        'UltraLabel6
        '
        Me.UltraLabel6.Location = New System.Drawing.Point(15, 135)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(98, 23)
        Me.UltraLabel6.TabIndex = 12
        Me.UltraLabel6.Text = "Picture Obv:"
        '
        'UltraTextEditor4
        '
        Me.UltraTextEditor4.Location = New System.Drawing.Point(119, 135)
        Me.UltraTextEditor4.Name = "UltraTextEditor4"
        Me.UltraTextEditor4.Size = New System.Drawing.Size(207, 28)
        Me.UltraTextEditor4.TabIndex = 11
        '
        'UltraLabel5
        '
        Me.UltraLabel5.Location = New System.Drawing.Point(17, 106)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(61, 23)
        Me.UltraLabel5.TabIndex = 10
        Me.UltraLabel5.Text = "Variety"
        '
        'UltraTextEditor3
        '
        Me.UltraTextEditor3.Location = New System.Drawing.Point(75, 105)
        Me.UltraTextEditor3.Name = "UltraTextEditor3"
        Me.UltraTextEditor3.Size = New System.Drawing.Size(262, 28)
        Me.UltraTextEditor3.TabIndex = 9
        '
        'UltraLabel4
        '
        Me.UltraLabel4.Location = New System.Drawing.Point(152, 76)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(49, 23)
        Me.UltraLabel4.TabIndex = 8
        Me.UltraLabel4.Text = "Mint"
        '
        'UltraTextEditor2
        '
        Me.UltraTextEditor2.Location = New System.Drawing.Point(207, 72)
        Me.UltraTextEditor2.Name = "UltraTextEditor2"
        Me.UltraTextEditor2.Size = New System.Drawing.Size(86, 28)
        Me.UltraTextEditor2.TabIndex = 7
        '
        'UltraLabel3
        '
        Me.UltraLabel3.Location = New System.Drawing.Point(17, 46)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(49, 23)
        Me.UltraLabel3.TabIndex = 6
        Me.UltraLabel3.Text = "ID"
        '
        'UltraTextEditor1
        '
        Me.UltraTextEditor1.Location = New System.Drawing.Point(60, 42)
        Me.UltraTextEditor1.Name = "UltraTextEditor1"
        Me.UltraTextEditor1.Size = New System.Drawing.Size(173, 28)
        Me.UltraTextEditor1.TabIndex = 5
        '
        'UGAdminClose
        '
        Me.UGAdminClose.Location = New System.Drawing.Point(265, 495)
        Me.UGAdminClose.Name = "UGAdminClose"
        Me.UGAdminClose.Size = New System.Drawing.Size(72, 30)
        Me.UGAdminClose.TabIndex = 4
        Me.UGAdminClose.Text = "Close"
        '
        'UBModify
        '
        Me.UBModify.Location = New System.Drawing.Point(17, 459)
        Me.UBModify.Name = "UBModify"
        Me.UBModify.Size = New System.Drawing.Size(116, 30)
        Me.UBModify.TabIndex = 3
        Me.UBModify.Text = "Modify Coin"
        '
        'UltraLabel2
        '
        Me.UltraLabel2.Location = New System.Drawing.Point(17, 77)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(49, 23)
        Me.UltraLabel2.TabIndex = 2
        Me.UltraLabel2.Text = "Date"
        '
        'UltraComboEditor1
        '
        ValueListItem4.DataValue = "ValueListItem0"
        ValueListItem4.DisplayText = ".005 Dollar"
        ValueListItem5.DataValue = "ValueListItem1"
        ValueListItem5.DisplayText = ".01 Dollar"
        ValueListItem6.DataValue = "ValueListItem2"
        ValueListItem6.DisplayText = ".02 Dollar"
        ValueListItem7.DataValue = "ValueListItem3"
        ValueListItem7.DisplayText = ".03 Dollar"
        ValueListItem8.DataValue = "ValueListItem4"
        ValueListItem8.DisplayText = ".05 Dollar"
        ValueListItem9.DataValue = "ValueListItem5"
        ValueListItem9.DisplayText = ".10 Dollar"
        ValueListItem10.DataValue = "ValueListItem6"
        ValueListItem10.DisplayText = ".20 Dollar"
        ValueListItem27.DataValue = "ValueListItem7"
        ValueListItem27.DisplayText = ".25 Dollar"
        ValueListItem28.DataValue = "ValueListItem8"
        ValueListItem28.DisplayText = ".50 Dollar"
        ValueListItem29.DataValue = "ValueListItem9"
        ValueListItem29.DisplayText = "1 Dollar"
        ValueListItem30.DataValue = "ValueListItem10"
        ValueListItem30.DisplayText = "2.5 Dollar"
        ValueListItem31.DataValue = "ValueListItem11"
        ValueListItem31.DisplayText = "3 Dollar"
        ValueListItem32.DataValue = "ValueListItem12"
        ValueListItem32.DisplayText = "4 Dollar"
        ValueListItem33.DataValue = "ValueListItem13"
        ValueListItem33.DisplayText = "5 Dollar"
        ValueListItem34.DataValue = "ValueListItem14"
        ValueListItem34.DisplayText = "10 Dollar"
        ValueListItem35.DataValue = "ValueListItem15"
        ValueListItem35.DisplayText = "20 Dollar"
        ValueListItem36.DataValue = "ValueListItem16"
        ValueListItem36.DisplayText = "25 Dollar"
        ValueListItem37.DataValue = "ValueListItem17"
        ValueListItem37.DisplayText = "50 Dollar"
        ValueListItem38.DataValue = "ValueListItem18"
        ValueListItem38.DisplayText = "100 Dollar"
        Me.UltraComboEditor1.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem4, ValueListItem5, ValueListItem6, ValueListItem7, ValueListItem8, ValueListItem9, ValueListItem10, ValueListItem27, ValueListItem28, ValueListItem29, ValueListItem30, ValueListItem31, ValueListItem32, ValueListItem33, ValueListItem34, ValueListItem35, ValueListItem36, ValueListItem37, ValueListItem38})
        Me.UltraComboEditor1.Location = New System.Drawing.Point(178, 15)
        Me.UltraComboEditor1.Name = "UltraComboEditor1"
        Me.UltraComboEditor1.Size = New System.Drawing.Size(168, 28)
        Me.UltraComboEditor1.TabIndex = 1
        '
        'UTEADMINDATE
        '
        Me.UTEADMINDATE.Location = New System.Drawing.Point(60, 72)
        Me.UTEADMINDATE.Name = "UTEADMINDATE"
        Me.UTEADMINDATE.Size = New System.Drawing.Size(86, 28)
        Me.UTEADMINDATE.TabIndex = 0
        '
        'UGBEnterData
        '
        Me.UGBEnterData.Controls.Add(Me.UBClearFields)
        Me.UGBEnterData.Location = New System.Drawing.Point(3, 235)
        Me.UGBEnterData.Name = "UGBEnterData"
        Me.UGBEnterData.Size = New System.Drawing.Size(159, 388)
        Me.UGBEnterData.TabIndex = 3
        Me.UGBEnterData.Text = "User Entered Data"
        '
        'UBClearFields
        '
        Appearance33.BackColor = System.Drawing.SystemColors.ButtonFace
        Appearance33.ForeColor = System.Drawing.Color.Black
        Me.UBClearFields.Appearance = Appearance33
        Me.UBClearFields.Location = New System.Drawing.Point(18, 28)
        Me.UBClearFields.Name = "UBClearFields"
        Me.UBClearFields.Size = New System.Drawing.Size(116, 28)
        Me.UBClearFields.TabIndex = 3
        Me.UBClearFields.Text = "Clear User Data"
        '
        'UltraGrid2
        '
        Me.UltraGrid2.DataSource = Me.UDSValues
        Appearance34.BackColor = System.Drawing.SystemColors.Window
        Appearance34.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid2.DisplayLayout.Appearance = Appearance34
        UltraGridColumn10.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn10.Header.VisiblePosition = 0
        UltraGridColumn10.Width = 75
        UltraGridColumn11.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn11.Header.VisiblePosition = 1
        UltraGridColumn11.Width = 71
        UltraGridColumn12.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn12.Header.VisiblePosition = 2
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn10, UltraGridColumn11, UltraGridColumn12})
        Me.UltraGrid2.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.UltraGrid2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance35.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance35.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance35.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance35.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid2.DisplayLayout.GroupByBox.Appearance = Appearance35
        Appearance36.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid2.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance36
        Me.UltraGrid2.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid2.DisplayLayout.GroupByBox.Hidden = True
        Appearance37.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance37.BackColor2 = System.Drawing.SystemColors.Control
        Appearance37.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance37.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid2.DisplayLayout.GroupByBox.PromptAppearance = Appearance37
        Me.UltraGrid2.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance14.BackColor = System.Drawing.SystemColors.Window
        Appearance14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid2.DisplayLayout.Override.ActiveCellAppearance = Appearance14
        Me.UltraGrid2.DisplayLayout.Override.AllowRowSummaries = Infragistics.Win.UltraWinGrid.AllowRowSummaries.[False]
        Me.UltraGrid2.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance16.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid2.DisplayLayout.Override.CardAreaAppearance = Appearance16
        Appearance17.BorderColor = System.Drawing.Color.Silver
        Appearance17.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid2.DisplayLayout.Override.CellAppearance = Appearance17
        Me.UltraGrid2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid2.DisplayLayout.Override.CellPadding = 0
        Appearance18.BackColor = System.Drawing.SystemColors.Control
        Appearance18.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance18.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance18.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid2.DisplayLayout.Override.GroupByRowAppearance = Appearance18
        Appearance19.TextHAlignAsString = "Left"
        Me.UltraGrid2.DisplayLayout.Override.HeaderAppearance = Appearance19
        Me.UltraGrid2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance20.BackColor = System.Drawing.SystemColors.Window
        Appearance20.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid2.DisplayLayout.Override.RowAppearance = Appearance20
        Me.UltraGrid2.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraGrid2.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid2.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UltraGrid2.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Me.UltraGrid2.DisplayLayout.Override.SummaryDisplayArea = Infragistics.Win.UltraWinGrid.SummaryDisplayAreas.None
        Appearance21.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid2.DisplayLayout.Override.TemplateAddRowAppearance = Appearance21
        Me.UltraGrid2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid2.Dock = System.Windows.Forms.DockStyle.Right
        Me.UltraGrid2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraGrid2.Location = New System.Drawing.Point(195, 0)
        Me.UltraGrid2.Name = "UltraGrid2"
        Me.UltraGrid2.Size = New System.Drawing.Size(249, 626)
        Me.UltraGrid2.TabIndex = 2
        Me.UltraGrid2.Text = "UltraGrid2"
        '
        'UDSValues
        '
        UltraDataColumn12.DataType = GetType(Decimal)
        Me.UDSValues.Band.Columns.AddRange(New Object() {UltraDataColumn11, UltraDataColumn12, UltraDataColumn13})
        '
        'UPB2
        '
        Me.UPB2.BorderShadowColor = System.Drawing.Color.Empty
        Me.UPB2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UPB2.Location = New System.Drawing.Point(3, 119)
        Me.UPB2.Name = "UPB2"
        Me.UPB2.Size = New System.Drawing.Size(110, 110)
        Me.UPB2.TabIndex = 1
        '
        'UPB1
        '
        Me.UPB1.BorderShadowColor = System.Drawing.Color.Empty
        Me.UPB1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UPB1.Location = New System.Drawing.Point(3, 3)
        Me.UPB1.Name = "UPB1"
        Me.UPB1.Size = New System.Drawing.Size(110, 110)
        Me.UPB1.TabIndex = 0
        '
        'UGPrintDoc
        '
        Me.UGPrintDoc.Grid = Me.UltraGrid1
        '
        'UDSCombos
        '
        UltraDataBand1.Columns.AddRange(New Object() {UltraDataColumn17})
        Me.UDSCombos.Band.ChildBands.AddRange(New Object() {UltraDataBand1})
        Me.UDSCombos.Band.Columns.AddRange(New Object() {UltraDataColumn18})
        Me.UDSCombos.Band.Key = "CollectCombos"
        Me.UDSCombos.Rows.AddRange(New Object() {New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Combos", "Combos"}, New Object() {"Default", New Infragistics.Win.UltraWinDataSource.UltraDataRowsCollection(New Infragistics.Win.UltraWinDataSource.UltraDataRow() {
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Desc", "Red"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Desc", "White"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Desc", "Black"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Desc", "Blue"})}, Nothing)})})
        '
        'UBShowAll
        '
        Appearance38.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.UBShowAll.Appearance = Appearance38
        Me.UBShowAll.Location = New System.Drawing.Point(367, 191)
        Me.UBShowAll.Name = "UBShowAll"
        Me.UBShowAll.Size = New System.Drawing.Size(159, 27)
        Me.UBShowAll.TabIndex = 8
        Me.UBShowAll.Text = "Show Pictures && Values"
        '
        'UDSTypeRanges
        '
        Me.UDSTypeRanges.Band.Columns.AddRange(New Object() {UltraDataColumn19, UltraDataColumn20, UltraDataColumn21, UltraDataColumn22, UltraDataColumn23, UltraDataColumn24})
        Me.UDSTypeRanges.Rows.AddRange(New Object() {
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Bullion-Gold Buffalo", "DateStart", "2006", "DateStop", "9999", "DenomUnique", "0", "DenomMin", "5 Dollar", "DenomMax", "50 Dollar"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Bullopn-Gold Eagle", "DateStart", "1986", "DateStop", "9999", "DenomUnique", "0", "DenomMin", "5 Dollar", "DenomMax", "50 Dollar"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Bullion-Platinum Eagle", "DateStart", "1990", "DateStop", "9999", "DenomUnique", "0", "DenomMin", "10 Dollar", "DenomMax", "100 Dollar"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Bullion-Silver ATB5oz", "DateStart", "2010", "DateStop", "9999", "DenomUnique", "0", "DenomMin", ".25 Dollar", "DenomMax", ".25 Dollar"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Bullion-Silver Eagle", "DateStart", "1986", "DateStop", "9999", "DenomUnique", "0", "DenomMin", "1 Dollar", "DenomMax", "1 Dollar"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Cent-Flying Eagle", "DateStart", "1856", "DateStop", "1858", "DenomUnique", ".01 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Cent-Indian Head", "DateStart", "1859", "DateStop", "1909", "DenomUnique", ".01 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Cent-Lincoln Bicentennial", "DateStart", "2009", "DateStop", "2009", "DenomUnique", ".01 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Cent-Lincoln Memorial", "DateStart", "1959", "DateStop", "2008", "DenomUnique", ".01 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Cent-Lincoln Shield", "DateStart", "2010", "DateStop", "9999", "DenomUnique", ".01 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Cent-Lincoln Wheat", "DateStart", "1909", "DateStop", "1958", "DenomUnique", ".01 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Commemorative", "DateStart", "1892", "DateStop", "1954", "DenomUnique", "0", "DenomMin", ".25 Dollar", "DenomMax", "1 Dollar"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Commemorative-Gold", "DateStart", "1892", "DateStop", "1954", "DenomUnique", "0", "DenomMin", "1 Dollar", "DenomMax", "50 Dollar"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Commemorative-Modern", "DateStart", "1982", "DateStop", "9999", "DenomUnique", "0", "DenomMin", ".5 Dollar", "DenomMax", "50 Dollar"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Dime-Barber", "DateStart", "1892", "DateStop", "1916", "DenomUnique", ".10 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Dime-Early", "DateStart", "1796", "DateStop", "1837", "DenomUnique", ".10 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Dime-Mercury", "DateStart", "1916", "DateStop", "1945", "DenomUnique", ".10 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Dime-Roosevelt", "DateStart", "1946", "DateStop", "9999", "DenomUnique", ".10 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Dime-Seated Liberty", "DateStart", "1840", "DateStop", "1873", "DenomUnique", ".10 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Dollar-Draped Bust", "DateStart", "1795", "DateStop", "1803", "DenomUnique", "1 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Dollar-Eisenhower", "DateStart", "1971", "DateStop", "1978", "DenomUnique", "1 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Dollar-Flowing Hair", "DateStart", "1794", "DateStop", "1795", "DenomUnique", "1 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Dollar-Gobrecht", "DateStart", "1836", "DateStop", "1839", "DenomUnique", "1 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Dollar-Morgan", "DateStart", "1878", "DateStop", "1921", "DenomUnique", "1 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Dollar-Peace", "DateStart", "1921", "DateStop", "1935", "DenomUnique", "1 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Dollar-Presidents", "DateStart", "2007", "DateStop", "9999", "DenomUnique", "1 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Dollar-Sacagawea", "DateStart", "2000", "DateStop", "9999", "DenomUnique", "1 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Dollar-Susan B Anthony", "DateStart", "1981", "DateStop", "1999", "DenomUnique", "1 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Dollar-Trade", "DateStart", "1873", "DateStop", "1885", "DenomUnique", "1 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Dollar-Seated Liberty", "DateStart", "1837", "DateStop", "1891", "DenomUnique", "1 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Gold Dollar", "DateStart", "1849", "DateStop", "1899", "DenomUnique", "1 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Gold Double Eagle", "DateStart", "1850", "DateStop", "1932", "DenomUnique", "20 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Gold Eagle", "DateStart", "1795", "DateStop", "1933", "DenomUnique", "10 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Gold Four Dollar", "DateStart", "1800", "DateStop", "1933", "DenomUnique", "4 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Gold Half Eagle", "DateStart", "1795", "DateStop", "1929", "DenomUnique", "5 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Gold Quarter Eagle", "DateStart", "1796", "DateStop", "1929", "DenomUnique", "2.50 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Gold Three Dollar", "DateStart", "1854", "DateStop", "1889", "DenomUnique", "3 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Gold-Spouse", "DateStart", "2007", "DateStop", "9999", "DenomUnique", "10 Dolllar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Half Cent", "DateStart", "1793", "DateStop", "1857", "DenomUnique", ".005 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Half Dime", "DateStart", "1794", "DateStop", "1873", "DenomUnique", ".05 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Half Dollar-Barber", "DateStart", "1892", "DateStop", "1915", "DenomUnique", ".5 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Half Dollar-Early", "DateStart", "1794", "DateStop", "1839", "DenomUnique", ".5 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Half Dollar-Franklin", "DateStart", "1948", "DateStop", "1963", "DenomUnique", ".5 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Half Dollar-Kennedy", "DateStart", "1964", "DateStop", "9999", "DenomUnique", ".5 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Half Dollar-Seated Liberty", "DateStart", "1839", "DateStop", "1891", "DenomUnique", ".5 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Half Dollar-Walking Liberty", "DateStart", "1916", "DateStop", "1947", "DenomUnique", ".5 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Large Cent", "DateStart", "1793", "DateStop", "1857", "DenomUnique", ".01 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Nickel-Buffalo", "DateStart", "1913", "DateStop", "1938", "DenomUnique", ".05 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Nickel-Jefferson", "DateStart", "1938", "DateStop", "9999", "DenomUnique", ".05 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Nickel-Liberty", "DateStart", "1883", "DateStop", "1912", "DenomUnique", ".05 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Nickel-Shield", "DateStart", "1866", "DateStop", "1883", "DenomUnique", ".05 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Quarter-Barber", "DateStart", "1892", "DateStop", "1916", "DenomUnique", ".25 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Quarter-Draped Bust", "DateStart", "1796", "DateStop", "1838", "DenomUnique", ".25 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Quarter-National Parks", "DateStart", "2010", "DateStop", "9999", "DenomUnique", ".25 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Quarter-Seated Liberty", "DateStart", "1838", "DateStop", "1891", "DenomUnique", ".25 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Quarter-Standing Liberty", "DateStart", "1916", "DateStop", "1930", "DenomUnique", ".25 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Quarter-Statehood", "DateStart", "1999", "DateStop", "2008", "DenomUnique", ".25 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Quarter-Territorial", "DateStart", "2009", "DateStop", "2009", "DenomUnique", ".25 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Quarter-Washington", "DateStart", "1932", "DateStop", "1998", "DenomUnique", ".25 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Three Cent Nickel", "DateStart", "1865", "DateStop", "1889", "DenomUnique", ".03 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Three Cent Silver", "DateStart", "1851", "DateStop", "1873", "DenomUnique", ".03 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Twenty Cent", "DateStart", "1875", "DateStop", "1878", "DenomUnique", ".20 Dollar", "DenomMin", "0", "DenomMax", "0"}),
            New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"TypeName", "Two Cent", "DateStart", "1864", "DateStop", "1873", "DenomUnique", ".02 Dollar", "DenomMin", "0", "DenomMax", "0"})})
        '
        'DisplayDB
        '
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(992, 648)
        Me.Controls.Add(Me.UEGPicValues)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DisplayDB"
        Me.Text = "Standard Database"
        CType(Me.UDSSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSCollectible, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSReports, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.UGBFindDB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBFindDB.ResumeLayout(False)
        Me.UGBFindDB.PerformLayout()
        CType(Me.UCEDenomFind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTEDateFind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEWanted, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTreeDB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UEGPicValues, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UEGPicValues.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.ResumeLayout(False)
        CType(Me.UGBDataAdmin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBDataAdmin.ResumeLayout(False)
        Me.UGBDataAdmin.PerformLayout()
        CType(Me.UTECountry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTEEdge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTESize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTEWeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTECoinMetal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTEProofMintage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTEMintage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraComboEditor1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTEADMINDATE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBEnterData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBEnterData.ResumeLayout(False)
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSValues, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSCombos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSTypeRanges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
