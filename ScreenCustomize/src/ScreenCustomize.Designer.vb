Partial Class ScreenCustomize
    Inherits DisplayWin.DisplayWin

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScreenCustomize))
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Operator")
        Dim UltraDataColumn13 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ID")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FieldCap")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ShortCap")
        Dim UltraDataColumn20 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("PrintCap")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Tab")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FieldType")
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FieldIndex")
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FieldLength")
        Dim UltraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ObjectType")
        Dim UltraDataColumn10 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ObjectLength")
        Dim UltraDataColumn48 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ObjectWidth")
        Dim UltraDataColumn49 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ObjectHeight")
        Dim UltraDataColumn11 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FieldTop")
        Dim UltraDataColumn12 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FieldLeft")
        Dim UltraDataColumn50 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FieldHeight")
        Dim UltraDataColumn51 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FieldWidth")
        Dim UltraDataColumn16 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("DisplayFormat")
        Dim UltraDataColumn17 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("DisplayMode")
        Dim UltraDataColumn54 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LabelLeft")
        Dim UltraDataColumn65 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LabelTop")
        Dim UltraDataColumn66 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LabelHeight")
        Dim UltraDataColumn28 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TabOrder")
        Dim UltraDataColumn32 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Combo")
        Dim UltraDataColumn33 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ComboName")
        Dim UltraDataColumn63 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Sort")
        Dim UltraDataColumn68 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SortName")
        Dim UltraDataColumn67 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Total")
        Dim UltraDataColumn69 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TotalName")
        Dim UltraDataColumn38 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkField1")
        Dim UltraDataColumn39 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkField2")
        Dim UltraDataColumn40 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkField3")
        Dim UltraDataColumn41 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkField4")
        Dim UltraDataColumn42 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkOp1")
        Dim UltraDataColumn43 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkOp2")
        Dim UltraDataColumn44 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkOp3")
        Dim UltraDataColumn18 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkConstant1")
        Dim UltraDataColumn19 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkConstant2")
        Dim UltraDataColumn21 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkConstant3")
        Dim UltraDataColumn23 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkConstant4")
        Dim UltraDataColumn24 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkFieldName1")
        Dim UltraDataColumn25 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkFieldName2")
        Dim UltraDataColumn26 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkFieldName3")
        Dim UltraDataColumn27 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkFieldName4")
        Dim UltraDataColumn22 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("DataEntry")
        Dim UltraDataColumn29 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ComboName")
        Dim UltraDataColumn30 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Data Type")
        Dim UltraDataColumn31 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Available")
        Dim UltraDataColumn34 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Total")
        Dim UltraDataColumn35 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TypeNumber")
        Dim UltraDataColumn36 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Length")
        Dim UltraDataColumn37 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("ComboRef")
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("ComboName")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Data Type")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Available")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Total")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TypeNumber")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Length")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem11 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem12 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem13 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem14 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem15 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem16 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem17 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem18 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem19 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem20 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem21 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem22 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem23 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem24 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem25 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem26 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem27 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem28 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem29 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem30 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UGB0 = New Infragistics.Win.Misc.UltraGroupBox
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
        Me.UDSOps = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UDSCollectible = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UDSComboNames = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UDSDataTypes = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UDSComboRefs = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UTreeDB = New Infragistics.Win.UltraWinTree.UltraTree
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.UGBCustomize = New Infragistics.Win.Misc.UltraGroupBox
        Me.UBNumberUserFields = New Infragistics.Win.Misc.UltraButton
        Me.UCEDataEntry = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UNEAlignNumber = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.UCESafe = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UBMoveAway = New Infragistics.Win.Misc.UltraButton
        Me.UBMoveCloser = New Infragistics.Win.Misc.UltraButton
        Me.UEGCalc = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel1 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UCEOp3 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UCEOp2 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UCEOp1 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UCECalc4 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UCECalc3 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UCECalc2 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UCECalc1 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UBAddPic = New Infragistics.Win.Misc.UltraButton
        Me.UCComboNames = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UCDataType = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UOptPicNum = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UBChangePic = New Infragistics.Win.Misc.UltraButton
        Me.UTEPicWidth = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UTEPicLeft = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UTEPicHeight = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel18 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel17 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel16 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel15 = New Infragistics.Win.Misc.UltraLabel
        Me.UTEPicTop = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel
        Me.UCESearch = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UOptTab = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UCELinks = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel
        Me.UTELabel = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.UBDeleteField = New Infragistics.Win.Misc.UltraButton
        Me.UBMoveTab = New Infragistics.Win.Misc.UltraButton
        Me.UBModifyField = New Infragistics.Win.Misc.UltraButton
        Me.UBAddField = New Infragistics.Win.Misc.UltraButton
        Me.UOptDisplayFormat = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UOptSort = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UOptDEObject = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UCCombosToLink = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.PicturesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddToItemDetailTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddToMoreDetailTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddToBuyAndSellTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.UGB0, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.UDSOps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSCollectible, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSComboNames, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSDataTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSComboRefs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTreeDB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        CType(Me.UGBCustomize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBCustomize.SuspendLayout()
        CType(Me.UCEDataEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEAlignNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCESafe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UEGCalc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UEGCalc.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel1.SuspendLayout()
        CType(Me.UCEOp3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEOp2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEOp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCECalc4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCECalc3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCECalc2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCECalc1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCComboNames, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCDataType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UOptPicNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTEPicWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTEPicLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTEPicHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTEPicTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCESearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UOptTab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCELinks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTELabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UOptDisplayFormat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UOptSort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UOptDEObject, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCCombosToLink, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.UGB0)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(962, 576)
        '
        'UGB0
        '
        Appearance24.BackColor = System.Drawing.Color.RoyalBlue
        Me.UGB0.Appearance = Appearance24
        Me.UGB0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGB0.Location = New System.Drawing.Point(0, 0)
        Me.UGB0.Name = "UGB0"
        Me.UGB0.Size = New System.Drawing.Size(962, 576)
        Me.UGB0.TabIndex = 0
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.UGB1)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(962, 576)
        '
        'UGB1
        '
        Appearance25.BackColor = System.Drawing.Color.RoyalBlue
        Me.UGB1.Appearance = Appearance25
        Me.UGB1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGB1.Location = New System.Drawing.Point(0, 0)
        Me.UGB1.Name = "UGB1"
        Me.UGB1.Size = New System.Drawing.Size(962, 576)
        Me.UGB1.TabIndex = 1
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.UGB2)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(962, 576)
        '
        'UGB2
        '
        Appearance26.BackColor = System.Drawing.Color.RoyalBlue
        Me.UGB2.Appearance = Appearance26
        Me.UGB2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGB2.Location = New System.Drawing.Point(0, 0)
        Me.UGB2.Name = "UGB2"
        Me.UGB2.Size = New System.Drawing.Size(962, 576)
        Me.UGB2.TabIndex = 1
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.UGB3)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(962, 576)
        '
        'UGB3
        '
        Appearance27.BackColor = System.Drawing.Color.RoyalBlue
        Me.UGB3.Appearance = Appearance27
        Me.UGB3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGB3.Location = New System.Drawing.Point(0, 0)
        Me.UGB3.Name = "UGB3"
        Me.UGB3.Size = New System.Drawing.Size(962, 576)
        Me.UGB3.TabIndex = 1
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.UGB4)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(962, 576)
        '
        'UGB4
        '
        Appearance28.BackColor = System.Drawing.Color.RoyalBlue
        Me.UGB4.Appearance = Appearance28
        Me.UGB4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGB4.Location = New System.Drawing.Point(0, 0)
        Me.UGB4.Name = "UGB4"
        Me.UGB4.Size = New System.Drawing.Size(962, 576)
        Me.UGB4.TabIndex = 1
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.UGB5)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(962, 576)
        '
        'UGB5
        '
        Appearance29.BackColor = System.Drawing.Color.RoyalBlue
        Me.UGB5.Appearance = Appearance29
        Me.UGB5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGB5.Location = New System.Drawing.Point(0, 0)
        Me.UGB5.Name = "UGB5"
        Me.UGB5.Size = New System.Drawing.Size(962, 576)
        Me.UGB5.TabIndex = 1
        '
        'UDSOps
        '
        Me.UDSOps.Band.Columns.AddRange(New Object() {UltraDataColumn1})
        Me.UDSOps.Rows.AddRange(New Object() {New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Operator", "+"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Operator", "-"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Operator", "*"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Operator", "/"})})
        '
        'UDSCollectible
        '
        UltraDataColumn13.DataType = GetType(Integer)
        UltraDataColumn5.DataType = GetType(Integer)
        UltraDataColumn6.DataType = GetType(Integer)
        UltraDataColumn7.DataType = GetType(Integer)
        UltraDataColumn8.DataType = GetType(Integer)
        UltraDataColumn9.DataType = GetType(Integer)
        UltraDataColumn10.DataType = GetType(Long)
        UltraDataColumn48.DataType = GetType(Long)
        UltraDataColumn49.DataType = GetType(Long)
        UltraDataColumn11.DataType = GetType(Long)
        UltraDataColumn12.DataType = GetType(Long)
        UltraDataColumn50.DataType = GetType(Long)
        UltraDataColumn51.DataType = GetType(Long)
        UltraDataColumn16.DataType = GetType(Integer)
        UltraDataColumn17.DataType = GetType(Integer)
        UltraDataColumn54.DataType = GetType(Long)
        UltraDataColumn65.DataType = GetType(Long)
        UltraDataColumn66.DataType = GetType(Long)
        UltraDataColumn28.DataType = GetType(Integer)
        UltraDataColumn32.DataType = GetType(Integer)
        UltraDataColumn63.DataType = GetType(Integer)
        UltraDataColumn67.DataType = GetType(Integer)
        UltraDataColumn38.DataType = GetType(Integer)
        UltraDataColumn39.DataType = GetType(Integer)
        UltraDataColumn40.DataType = GetType(Integer)
        UltraDataColumn41.DataType = GetType(Integer)
        UltraDataColumn18.DataType = GetType(Boolean)
        UltraDataColumn19.DataType = GetType(Boolean)
        UltraDataColumn21.DataType = GetType(Boolean)
        UltraDataColumn23.DataType = GetType(Boolean)
        UltraDataColumn22.DataType = GetType(Boolean)
        Me.UDSCollectible.Band.Columns.AddRange(New Object() {UltraDataColumn13, UltraDataColumn3, UltraDataColumn4, UltraDataColumn20, UltraDataColumn5, UltraDataColumn6, UltraDataColumn7, UltraDataColumn8, UltraDataColumn9, UltraDataColumn10, UltraDataColumn48, UltraDataColumn49, UltraDataColumn11, UltraDataColumn12, UltraDataColumn50, UltraDataColumn51, UltraDataColumn16, UltraDataColumn17, UltraDataColumn54, UltraDataColumn65, UltraDataColumn66, UltraDataColumn28, UltraDataColumn32, UltraDataColumn33, UltraDataColumn63, UltraDataColumn68, UltraDataColumn67, UltraDataColumn69, UltraDataColumn38, UltraDataColumn39, UltraDataColumn40, UltraDataColumn41, UltraDataColumn42, UltraDataColumn43, UltraDataColumn44, UltraDataColumn18, UltraDataColumn19, UltraDataColumn21, UltraDataColumn23, UltraDataColumn24, UltraDataColumn25, UltraDataColumn26, UltraDataColumn27, UltraDataColumn22})
        Me.UDSCollectible.Band.Key = "Fields"
        Me.UDSCollectible.Rows.AddRange(New Object() {New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"FieldCap", "TestStandard"})})
        '
        'UDSComboNames
        '
        Me.UDSComboNames.Band.Columns.AddRange(New Object() {UltraDataColumn29})
        '
        'UDSDataTypes
        '
        UltraDataColumn31.DataType = GetType(Integer)
        UltraDataColumn34.DataType = GetType(Integer)
        UltraDataColumn35.DataType = GetType(Integer)
        Me.UDSDataTypes.Band.Columns.AddRange(New Object() {UltraDataColumn30, UltraDataColumn31, UltraDataColumn34, UltraDataColumn35, UltraDataColumn36})
        Me.UDSDataTypes.Rows.AddRange(New Object() {New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "Integer", "Total", 16, "TypeNumber", 1, "Length", "18"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "Currency", "Total", 16, "TypeNumber", 2, "Length", "18"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "Boolean", "Total", 16, "TypeNumber", 14, "Length", "8"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "Date", "Total", 16, "TypeNumber", 12, "Length", "16"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "String (8 char)", "Total", 12, "TypeNumber", 3, "Length", "8"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "String (12 char)", "Total", 12, "TypeNumber", 4, "Length", "12"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "String (16 char)", "Total", 20, "TypeNumber", 11, "Length", "16"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "String (32 char)", "Total", 20, "TypeNumber", 5, "Length", "32"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "String (64 char)", "Total", 12, "TypeNumber", 6, "Length", "64"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "String (128 char)", "Total", 12, "TypeNumber", 7, "Length", "128"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "String (256 char)", "Total", 8, "TypeNumber", 8, "Length", "256"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "String (512 char)", "Total", 6, "TypeNumber", 9, "Length", "512"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "String (1024 char)", "Total", 3, "TypeNumber", 20, "Length", "1024"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "Calculated", "Total", 16, "TypeNumber", 17, "Length", "18"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "Admin (64 char)", "Total", 32, "TypeNumber", 30, "Length", "64"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "Admin (Boolean)", "Total", 32, "TypeNumber", 31, "Length", "8"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "Admin (Integer)", "Total", 32, "TypeNumber", 32, "Length", "8"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "Admin (Note)", "Total", 1, "TypeNumber", 33, "Length", "1024"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "Admin (Document)", "Total", 1, "TypeNumber", 34, "Length", "128"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Data Type", "Admin (Pictures)", "Total", 20, "TypeNumber", 35, "Length", "128"})})
        '
        'UDSComboRefs
        '
        Me.UDSComboRefs.Band.Columns.AddRange(New Object() {UltraDataColumn37})
        '
        'UTreeDB
        '
        Me.UTreeDB.Dock = System.Windows.Forms.DockStyle.Top
        Me.UTreeDB.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.UTreeDB.Location = New System.Drawing.Point(0, 0)
        Me.UTreeDB.Name = "UTreeDB"
        Me.UTreeDB.NodeConnectorColor = System.Drawing.SystemColors.ControlDark
        Me.UTreeDB.Size = New System.Drawing.Size(966, 93)
        Me.UTreeDB.TabIndex = 2
        '
        'UltraTabControl1
        '
        Appearance30.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Appearance30.BackColor2 = System.Drawing.SystemColors.ActiveCaption
        Appearance30.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance30.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraTabControl1.Appearance = Appearance30
        Appearance48.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.UltraTabControl1.ClientAreaAppearance = Appearance48
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl3)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl4)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl5)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl6)
        Me.UltraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabControl1.Location = New System.Drawing.Point(0, 93)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Appearance79.BackColor = System.Drawing.SystemColors.ActiveCaption
        Appearance79.BackColor2 = System.Drawing.SystemColors.GradientActiveCaption
        Appearance79.BackGradientAlignment = Infragistics.Win.GradientAlignment.Form
        Appearance79.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraTabControl1.SelectedTabAppearance = Appearance79
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(966, 602)
        Me.UltraTabControl1.TabIndex = 12
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Item Detail"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "More Detail"
        UltraTab3.TabPage = Me.UltraTabPageControl3
        UltraTab3.Text = "Buy && Sell"
        UltraTab4.TabPage = Me.UltraTabPageControl4
        UltraTab4.Text = "Note"
        UltraTab5.TabPage = Me.UltraTabPageControl5
        UltraTab5.Text = "Pictures"
        UltraTab6.TabPage = Me.UltraTabPageControl6
        UltraTab6.Text = "Estate Planning"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5, UltraTab6})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(962, 576)
        '
        'UGBCustomize
        '
        Appearance49.BackColor = System.Drawing.Color.Teal
        Appearance49.BorderColor = System.Drawing.SystemColors.ActiveCaptionText
        Appearance49.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.UGBCustomize.Appearance = Appearance49
        Appearance7.FontData.BoldAsString = "True"
        Appearance7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.UGBCustomize.ContentAreaAppearance = Appearance7
        Me.UGBCustomize.Controls.Add(Me.UBNumberUserFields)
        Me.UGBCustomize.Controls.Add(Me.UCEDataEntry)
        Me.UGBCustomize.Controls.Add(Me.UNEAlignNumber)
        Me.UGBCustomize.Controls.Add(Me.UltraLabel1)
        Me.UGBCustomize.Controls.Add(Me.UCESafe)
        Me.UGBCustomize.Controls.Add(Me.UBMoveAway)
        Me.UGBCustomize.Controls.Add(Me.UBMoveCloser)
        Me.UGBCustomize.Controls.Add(Me.UEGCalc)
        Me.UGBCustomize.Controls.Add(Me.UBAddPic)
        Me.UGBCustomize.Controls.Add(Me.UCComboNames)
        Me.UGBCustomize.Controls.Add(Me.UCDataType)
        Me.UGBCustomize.Controls.Add(Me.UOptPicNum)
        Me.UGBCustomize.Controls.Add(Me.UBChangePic)
        Me.UGBCustomize.Controls.Add(Me.UTEPicWidth)
        Me.UGBCustomize.Controls.Add(Me.UTEPicLeft)
        Me.UGBCustomize.Controls.Add(Me.UTEPicHeight)
        Me.UGBCustomize.Controls.Add(Me.UltraLabel18)
        Me.UGBCustomize.Controls.Add(Me.UltraLabel17)
        Me.UGBCustomize.Controls.Add(Me.UltraLabel16)
        Me.UGBCustomize.Controls.Add(Me.UltraLabel15)
        Me.UGBCustomize.Controls.Add(Me.UTEPicTop)
        Me.UGBCustomize.Controls.Add(Me.UltraLabel14)
        Me.UGBCustomize.Controls.Add(Me.UCESearch)
        Me.UGBCustomize.Controls.Add(Me.UOptTab)
        Me.UGBCustomize.Controls.Add(Me.UCELinks)
        Me.UGBCustomize.Controls.Add(Me.UltraLabel13)
        Me.UGBCustomize.Controls.Add(Me.UTELabel)
        Me.UGBCustomize.Controls.Add(Me.UltraLabel12)
        Me.UGBCustomize.Controls.Add(Me.UltraLabel11)
        Me.UGBCustomize.Controls.Add(Me.UltraLabel10)
        Me.UGBCustomize.Controls.Add(Me.UltraLabel9)
        Me.UGBCustomize.Controls.Add(Me.UBDeleteField)
        Me.UGBCustomize.Controls.Add(Me.UBMoveTab)
        Me.UGBCustomize.Controls.Add(Me.UBModifyField)
        Me.UGBCustomize.Controls.Add(Me.UBAddField)
        Me.UGBCustomize.Controls.Add(Me.UOptDisplayFormat)
        Me.UGBCustomize.Controls.Add(Me.UOptSort)
        Me.UGBCustomize.Controls.Add(Me.UOptDEObject)
        Me.UGBCustomize.Controls.Add(Me.UCCombosToLink)
        Me.UGBCustomize.ForeColor = System.Drawing.Color.White
        Appearance9.FontData.BoldAsString = "True"
        Appearance9.FontData.SizeInPoints = 10.0!
        Appearance9.ForeColor = System.Drawing.Color.White
        Me.UGBCustomize.HeaderAppearance = Appearance9
        Me.UGBCustomize.Location = New System.Drawing.Point(61, 145)
        Me.UGBCustomize.Name = "UGBCustomize"
        Me.UGBCustomize.Size = New System.Drawing.Size(695, 370)
        Me.UGBCustomize.TabIndex = 17
        Me.UGBCustomize.Text = "Data Entry Screen Customization"
        Me.UGBCustomize.Visible = False
        '
        'UBNumberUserFields
        '
        Appearance8.FontData.BoldAsString = "True"
        Appearance8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UBNumberUserFields.Appearance = Appearance8
        Me.UBNumberUserFields.Location = New System.Drawing.Point(431, 333)
        Me.UBNumberUserFields.Name = "UBNumberUserFields"
        Me.UBNumberUserFields.Size = New System.Drawing.Size(249, 25)
        Me.UBNumberUserFields.TabIndex = 45
        Me.UBNumberUserFields.Text = "Identify User Added Fields"
        Me.UBNumberUserFields.Visible = False
        '
        'UCEDataEntry
        '
        Appearance10.FontData.BoldAsString = "True"
        Appearance10.FontData.SizeInPoints = 10.0!
        Me.UCEDataEntry.Appearance = Appearance10
        Me.UCEDataEntry.Location = New System.Drawing.Point(448, 119)
        Me.UCEDataEntry.Name = "UCEDataEntry"
        Me.UCEDataEntry.Size = New System.Drawing.Size(215, 24)
        Me.UCEDataEntry.TabIndex = 44
        Me.UCEDataEntry.Text = "Include for user data entry"
        '
        'UNEAlignNumber
        '
        Me.UNEAlignNumber.FormatString = "#.00"
        Me.UNEAlignNumber.Location = New System.Drawing.Point(201, 338)
        Me.UNEAlignNumber.MaxValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UNEAlignNumber.MinValue = New Decimal(New Integer() {2, 0, 0, 131072})
        Me.UNEAlignNumber.Name = "UNEAlignNumber"
        Me.UNEAlignNumber.NumericType = Infragistics.Win.UltraWinEditors.NumericType.Double
        Me.UNEAlignNumber.Size = New System.Drawing.Size(70, 21)
        Me.UNEAlignNumber.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.UNEAlignNumber.SpinIncrement = New Decimal(New Integer() {2, 0, 0, 131072})
        Me.UNEAlignNumber.TabIndex = 43
        Me.UNEAlignNumber.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'UltraLabel1
        '
        Appearance11.FontData.BoldAsString = "True"
        Appearance11.FontData.SizeInPoints = 10.0!
        Me.UltraLabel1.Appearance = Appearance11
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(21, 340)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(187, 18)
        Me.UltraLabel1.TabIndex = 42
        Me.UltraLabel1.Text = "Alignment guide (inches):"
        '
        'UCESafe
        '
        Appearance12.FontData.BoldAsString = "True"
        Appearance12.FontData.SizeInPoints = 10.0!
        Me.UCESafe.Appearance = Appearance12
        Me.UCESafe.Checked = True
        Me.UCESafe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UCESafe.Location = New System.Drawing.Point(193, 310)
        Me.UCESafe.Name = "UCESafe"
        Me.UCESafe.Size = New System.Drawing.Size(98, 24)
        Me.UCESafe.TabIndex = 41
        Me.UCESafe.Text = "Safe Mode"
        '
        'UBMoveAway
        '
        Appearance13.FontData.BoldAsString = "True"
        Appearance13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UBMoveAway.Appearance = Appearance13
        Me.UBMoveAway.Location = New System.Drawing.Point(18, 310)
        Me.UBMoveAway.Name = "UBMoveAway"
        Me.UBMoveAway.Size = New System.Drawing.Size(169, 24)
        Me.UBMoveAway.TabIndex = 40
        Me.UBMoveAway.Text = "Move Field Away from Label"
        '
        'UBMoveCloser
        '
        Appearance14.FontData.BoldAsString = "True"
        Appearance14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UBMoveCloser.Appearance = Appearance14
        Me.UBMoveCloser.Location = New System.Drawing.Point(17, 280)
        Me.UBMoveCloser.Name = "UBMoveCloser"
        Me.UBMoveCloser.Size = New System.Drawing.Size(169, 24)
        Me.UBMoveCloser.TabIndex = 39
        Me.UBMoveCloser.Text = "Move Field Closer to Label"
        '
        'UEGCalc
        '
        Me.UEGCalc.Controls.Add(Me.UltraExpandableGroupBoxPanel1)
        Me.UEGCalc.ExpandedSize = New System.Drawing.Size(651, 49)
        Appearance15.ForeColor = System.Drawing.Color.White
        Me.UEGCalc.HeaderAppearance = Appearance15
        Me.UEGCalc.Location = New System.Drawing.Point(18, 45)
        Me.UEGCalc.Name = "UEGCalc"
        Me.UEGCalc.Size = New System.Drawing.Size(651, 49)
        Me.UEGCalc.TabIndex = 34
        Me.UEGCalc.Text = "Define Calculation"
        Me.UEGCalc.Visible = False
        '
        'UltraExpandableGroupBoxPanel1
        '
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UCEOp3)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UCEOp2)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UCEOp1)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UCECalc4)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UCECalc3)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UCECalc2)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UCECalc1)
        Me.UltraExpandableGroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel1.Location = New System.Drawing.Point(3, 19)
        Me.UltraExpandableGroupBoxPanel1.Name = "UltraExpandableGroupBoxPanel1"
        Me.UltraExpandableGroupBoxPanel1.Size = New System.Drawing.Size(645, 27)
        Me.UltraExpandableGroupBoxPanel1.TabIndex = 0
        '
        'UCEOp3
        '
        Me.UCEOp3.AlwaysInEditMode = True
        Me.UCEOp3.DataMember = "Band 0"
        Me.UCEOp3.DataSource = Me.UDSOps
        Me.UCEOp3.Location = New System.Drawing.Point(473, 0)
        Me.UCEOp3.Name = "UCEOp3"
        Me.UCEOp3.Size = New System.Drawing.Size(63, 21)
        Me.UCEOp3.TabIndex = 6
        '
        'UCEOp2
        '
        Me.UCEOp2.AlwaysInEditMode = True
        Me.UCEOp2.DataMember = "Band 0"
        Me.UCEOp2.DataSource = Me.UDSOps
        Me.UCEOp2.DisplayMember = "Operator"
        Me.UCEOp2.Location = New System.Drawing.Point(296, 0)
        Me.UCEOp2.Name = "UCEOp2"
        Me.UCEOp2.Size = New System.Drawing.Size(63, 21)
        Me.UCEOp2.TabIndex = 5
        '
        'UCEOp1
        '
        Me.UCEOp1.AlwaysInEditMode = True
        Me.UCEOp1.DataMember = "Band 0"
        Me.UCEOp1.DataSource = Me.UDSOps
        Me.UCEOp1.Location = New System.Drawing.Point(124, 0)
        Me.UCEOp1.Name = "UCEOp1"
        Me.UCEOp1.Size = New System.Drawing.Size(63, 21)
        Me.UCEOp1.TabIndex = 4
        '
        'UCECalc4
        '
        Me.UCECalc4.AlwaysInEditMode = True
        Me.UCECalc4.DataMember = "Fields"
        Me.UCECalc4.DataSource = Me.UDSCollectible
        Me.UCECalc4.DisplayMember = "FieldCap"
        Me.UCECalc4.Location = New System.Drawing.Point(542, 0)
        Me.UCECalc4.Name = "UCECalc4"
        Me.UCECalc4.Size = New System.Drawing.Size(100, 21)
        Me.UCECalc4.TabIndex = 3
        '
        'UCECalc3
        '
        Me.UCECalc3.AlwaysInEditMode = True
        Me.UCECalc3.DataMember = "Fields"
        Me.UCECalc3.DataSource = Me.UDSCollectible
        Me.UCECalc3.DisplayMember = "FieldCap"
        Me.UCECalc3.Location = New System.Drawing.Point(365, 0)
        Me.UCECalc3.Name = "UCECalc3"
        Me.UCECalc3.Size = New System.Drawing.Size(102, 21)
        Me.UCECalc3.TabIndex = 2
        '
        'UCECalc2
        '
        Me.UCECalc2.AlwaysInEditMode = True
        Me.UCECalc2.DataMember = "Fields"
        Me.UCECalc2.DataSource = Me.UDSCollectible
        Me.UCECalc2.DisplayMember = "FieldCap"
        Me.UCECalc2.Location = New System.Drawing.Point(193, 0)
        Me.UCECalc2.Name = "UCECalc2"
        Me.UCECalc2.Size = New System.Drawing.Size(97, 21)
        Me.UCECalc2.TabIndex = 1
        '
        'UCECalc1
        '
        Me.UCECalc1.AlwaysInEditMode = True
        Me.UCECalc1.DataMember = "Fields"
        Me.UCECalc1.DataSource = Me.UDSCollectible
        Me.UCECalc1.DisplayMember = "FieldCap"
        Me.UCECalc1.Location = New System.Drawing.Point(17, 0)
        Me.UCECalc1.Name = "UCECalc1"
        Me.UCECalc1.Size = New System.Drawing.Size(101, 21)
        Me.UCECalc1.TabIndex = 0
        '
        'UBAddPic
        '
        Appearance16.FontData.BoldAsString = "True"
        Appearance16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UBAddPic.Appearance = Appearance16
        Me.UBAddPic.Location = New System.Drawing.Point(431, 255)
        Me.UBAddPic.Name = "UBAddPic"
        Me.UBAddPic.Size = New System.Drawing.Size(109, 25)
        Me.UBAddPic.TabIndex = 37
        Me.UBAddPic.Text = "Add Picture->"
        '
        'UCComboNames
        '
        Me.UCComboNames.CheckedListSettings.CheckStateMember = ""
        Me.UCComboNames.DataMember = "Band 0"
        Me.UCComboNames.DataSource = Me.UDSComboNames
        Appearance17.BackColor = System.Drawing.SystemColors.Window
        Appearance17.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UCComboNames.DisplayLayout.Appearance = Appearance17
        UltraGridColumn1.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1})
        Me.UCComboNames.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.UCComboNames.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UCComboNames.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance18.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance18.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance18.BorderColor = System.Drawing.SystemColors.Window
        Me.UCComboNames.DisplayLayout.GroupByBox.Appearance = Appearance18
        Appearance31.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCComboNames.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance31
        Me.UCComboNames.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance38.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance38.BackColor2 = System.Drawing.SystemColors.Control
        Appearance38.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance38.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCComboNames.DisplayLayout.GroupByBox.PromptAppearance = Appearance38
        Me.UCComboNames.DisplayLayout.MaxColScrollRegions = 1
        Me.UCComboNames.DisplayLayout.MaxRowScrollRegions = 1
        Appearance40.BackColor = System.Drawing.SystemColors.Window
        Appearance40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UCComboNames.DisplayLayout.Override.ActiveCellAppearance = Appearance40
        Appearance41.BackColor = System.Drawing.SystemColors.Highlight
        Appearance41.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UCComboNames.DisplayLayout.Override.ActiveRowAppearance = Appearance41
        Me.UCComboNames.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UCComboNames.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance42.BackColor = System.Drawing.SystemColors.Window
        Me.UCComboNames.DisplayLayout.Override.CardAreaAppearance = Appearance42
        Appearance76.BorderColor = System.Drawing.Color.Silver
        Appearance76.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UCComboNames.DisplayLayout.Override.CellAppearance = Appearance76
        Me.UCComboNames.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UCComboNames.DisplayLayout.Override.CellPadding = 0
        Appearance19.BackColor = System.Drawing.SystemColors.Control
        Appearance19.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance19.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance19.BorderColor = System.Drawing.SystemColors.Window
        Me.UCComboNames.DisplayLayout.Override.GroupByRowAppearance = Appearance19
        Appearance20.TextHAlignAsString = "Left"
        Me.UCComboNames.DisplayLayout.Override.HeaderAppearance = Appearance20
        Me.UCComboNames.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UCComboNames.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance21.BackColor = System.Drawing.SystemColors.Window
        Appearance21.BorderColor = System.Drawing.Color.Silver
        Me.UCComboNames.DisplayLayout.Override.RowAppearance = Appearance21
        Me.UCComboNames.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance22.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UCComboNames.DisplayLayout.Override.TemplateAddRowAppearance = Appearance22
        Me.UCComboNames.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UCComboNames.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UCComboNames.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UCComboNames.Location = New System.Drawing.Point(68, 61)
        Me.UCComboNames.Name = "UCComboNames"
        Me.UCComboNames.PreferredDropDownSize = New System.Drawing.Size(0, 0)
        Me.UCComboNames.Size = New System.Drawing.Size(161, 22)
        Me.UCComboNames.TabIndex = 35
        '
        'UCDataType
        '
        Me.UCDataType.AlwaysInEditMode = True
        Me.UCDataType.CheckedListSettings.CheckStateMember = ""
        Me.UCDataType.DataSource = Me.UDSDataTypes
        Appearance23.BackColor = System.Drawing.SystemColors.Window
        Appearance23.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UCDataType.DisplayLayout.Appearance = Appearance23
        UltraGridColumn2.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn2.Header.VisiblePosition = 0
        UltraGridColumn3.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn3.Header.VisiblePosition = 1
        UltraGridColumn4.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn4.Header.VisiblePosition = 2
        UltraGridColumn5.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn5.Header.VisiblePosition = 3
        UltraGridColumn6.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Suggest
        UltraGridColumn6.Header.VisiblePosition = 4
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6})
        Me.UCDataType.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.UCDataType.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UCDataType.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance34.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance34.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance34.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance34.BorderColor = System.Drawing.SystemColors.Window
        Me.UCDataType.DisplayLayout.GroupByBox.Appearance = Appearance34
        Appearance52.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCDataType.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance52
        Me.UCDataType.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance53.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance53.BackColor2 = System.Drawing.SystemColors.Control
        Appearance53.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance53.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCDataType.DisplayLayout.GroupByBox.PromptAppearance = Appearance53
        Me.UCDataType.DisplayLayout.MaxColScrollRegions = 1
        Me.UCDataType.DisplayLayout.MaxRowScrollRegions = 1
        Appearance54.BackColor = System.Drawing.SystemColors.Window
        Appearance54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UCDataType.DisplayLayout.Override.ActiveCellAppearance = Appearance54
        Appearance55.BackColor = System.Drawing.SystemColors.Highlight
        Appearance55.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UCDataType.DisplayLayout.Override.ActiveRowAppearance = Appearance55
        Me.UCDataType.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UCDataType.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance56.BackColor = System.Drawing.SystemColors.Window
        Me.UCDataType.DisplayLayout.Override.CardAreaAppearance = Appearance56
        Appearance58.BorderColor = System.Drawing.Color.Silver
        Appearance58.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UCDataType.DisplayLayout.Override.CellAppearance = Appearance58
        Me.UCDataType.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UCDataType.DisplayLayout.Override.CellPadding = 0
        Appearance35.BackColor = System.Drawing.SystemColors.Control
        Appearance35.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance35.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance35.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance35.BorderColor = System.Drawing.SystemColors.Window
        Me.UCDataType.DisplayLayout.Override.GroupByRowAppearance = Appearance35
        Appearance36.TextHAlignAsString = "Left"
        Me.UCDataType.DisplayLayout.Override.HeaderAppearance = Appearance36
        Me.UCDataType.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UCDataType.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance37.BackColor = System.Drawing.SystemColors.Window
        Appearance37.BorderColor = System.Drawing.Color.Silver
        Me.UCDataType.DisplayLayout.Override.RowAppearance = Appearance37
        Me.UCDataType.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance39.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UCDataType.DisplayLayout.Override.TemplateAddRowAppearance = Appearance39
        Me.UCDataType.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UCDataType.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UCDataType.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UCDataType.Location = New System.Drawing.Point(444, 23)
        Me.UCDataType.Name = "UCDataType"
        Me.UCDataType.PreferredDropDownSize = New System.Drawing.Size(0, 0)
        Me.UCDataType.Size = New System.Drawing.Size(225, 22)
        Me.UCDataType.TabIndex = 32
        '
        'UOptPicNum
        '
        Appearance32.ForeColor = System.Drawing.Color.White
        Me.UOptPicNum.Appearance = Appearance32
        Me.UOptPicNum.CheckedIndex = 0
        Me.UOptPicNum.ItemOrigin = New System.Drawing.Point(2, 2)
        ValueListItem1.DataValue = "Default Item"
        ValueListItem1.DisplayText = "Picture 0"
        ValueListItem2.DataValue = "ValueListItem1"
        ValueListItem2.DisplayText = "Picture 1"
        ValueListItem3.DataValue = "ValueListItem2"
        ValueListItem3.DisplayText = "Picture 2"
        ValueListItem4.DataValue = "Picture 3"
        ValueListItem5.DataValue = "Picture 4"
        ValueListItem6.DataValue = "Picture 5"
        Me.UOptPicNum.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3, ValueListItem4, ValueListItem5, ValueListItem6})
        Me.UOptPicNum.ItemSpacingVertical = 2
        Me.UOptPicNum.Location = New System.Drawing.Point(546, 224)
        Me.UOptPicNum.Name = "UOptPicNum"
        Me.UOptPicNum.Size = New System.Drawing.Size(90, 103)
        Me.UOptPicNum.TabIndex = 30
        Me.UOptPicNum.Text = "Picture 0"
        '
        'UBChangePic
        '
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UBChangePic.Appearance = Appearance1
        Me.UBChangePic.Location = New System.Drawing.Point(431, 224)
        Me.UBChangePic.Name = "UBChangePic"
        Me.UBChangePic.Size = New System.Drawing.Size(109, 25)
        Me.UBChangePic.TabIndex = 29
        Me.UBChangePic.Text = "Change Picture->"
        '
        'UTEPicWidth
        '
        Me.UTEPicWidth.AlwaysInEditMode = True
        Me.UTEPicWidth.Location = New System.Drawing.Point(622, 192)
        Me.UTEPicWidth.Name = "UTEPicWidth"
        Me.UTEPicWidth.Size = New System.Drawing.Size(58, 21)
        Me.UTEPicWidth.TabIndex = 27
        '
        'UTEPicLeft
        '
        Me.UTEPicLeft.AlwaysInEditMode = True
        Me.UTEPicLeft.Location = New System.Drawing.Point(485, 192)
        Me.UTEPicLeft.Name = "UTEPicLeft"
        Me.UTEPicLeft.Size = New System.Drawing.Size(58, 21)
        Me.UTEPicLeft.TabIndex = 26
        '
        'UTEPicHeight
        '
        Me.UTEPicHeight.AlwaysInEditMode = True
        Me.UTEPicHeight.Location = New System.Drawing.Point(622, 165)
        Me.UTEPicHeight.Name = "UTEPicHeight"
        Me.UTEPicHeight.Size = New System.Drawing.Size(58, 21)
        Me.UTEPicHeight.TabIndex = 25
        '
        'UltraLabel18
        '
        Me.UltraLabel18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel18.Location = New System.Drawing.Point(563, 194)
        Me.UltraLabel18.Name = "UltraLabel18"
        Me.UltraLabel18.Size = New System.Drawing.Size(53, 16)
        Me.UltraLabel18.TabIndex = 23
        Me.UltraLabel18.Text = "Width"
        '
        'UltraLabel17
        '
        Me.UltraLabel17.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel17.Location = New System.Drawing.Point(435, 194)
        Me.UltraLabel17.Name = "UltraLabel17"
        Me.UltraLabel17.Size = New System.Drawing.Size(44, 16)
        Me.UltraLabel17.TabIndex = 22
        Me.UltraLabel17.Text = "Left"
        '
        'UltraLabel16
        '
        Me.UltraLabel16.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel16.Location = New System.Drawing.Point(563, 167)
        Me.UltraLabel16.Name = "UltraLabel16"
        Me.UltraLabel16.Size = New System.Drawing.Size(53, 16)
        Me.UltraLabel16.TabIndex = 21
        Me.UltraLabel16.Text = "Height"
        '
        'UltraLabel15
        '
        Me.UltraLabel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel15.Location = New System.Drawing.Point(435, 167)
        Me.UltraLabel15.Name = "UltraLabel15"
        Me.UltraLabel15.Size = New System.Drawing.Size(44, 16)
        Me.UltraLabel15.TabIndex = 20
        Me.UltraLabel15.Text = "Top"
        '
        'UTEPicTop
        '
        Me.UTEPicTop.AlwaysInEditMode = True
        Me.UTEPicTop.Location = New System.Drawing.Point(485, 165)
        Me.UTEPicTop.Name = "UTEPicTop"
        Me.UTEPicTop.Size = New System.Drawing.Size(58, 21)
        Me.UTEPicTop.TabIndex = 19
        '
        'UltraLabel14
        '
        Me.UltraLabel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel14.Location = New System.Drawing.Point(485, 149)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Size = New System.Drawing.Size(159, 21)
        Me.UltraLabel14.TabIndex = 17
        Me.UltraLabel14.Text = "Dimensions (.01 inch)"
        '
        'UCESearch
        '
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.SizeInPoints = 10.0!
        Me.UCESearch.Appearance = Appearance2
        Me.UCESearch.Location = New System.Drawing.Point(448, 99)
        Me.UCESearch.Name = "UCESearch"
        Me.UCESearch.Size = New System.Drawing.Size(215, 24)
        Me.UCESearch.TabIndex = 16
        Me.UCESearch.Text = "Included as search field"
        '
        'UOptTab
        '
        Appearance33.ForeColor = System.Drawing.Color.White
        Me.UOptTab.Appearance = Appearance33
        Me.UOptTab.CheckedIndex = 0
        Me.UOptTab.ItemOrigin = New System.Drawing.Point(2, 2)
        ValueListItem7.DataValue = "Default Item"
        ValueListItem7.DisplayText = "Item Detail"
        ValueListItem8.DataValue = "ValueListItem1"
        ValueListItem8.DisplayText = "More Detail"
        ValueListItem9.DataValue = "ValueListItem2"
        ValueListItem9.DisplayText = "Buy/Sell"
        ValueListItem10.DataValue = "Note"
        ValueListItem11.DataValue = "Pictures"
        ValueListItem12.DataValue = "ValueListItem3"
        ValueListItem12.DisplayText = "Estate"
        Me.UOptTab.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem7, ValueListItem8, ValueListItem9, ValueListItem10, ValueListItem11, ValueListItem12})
        Me.UOptTab.ItemSpacingVertical = 2
        Me.UOptTab.Location = New System.Drawing.Point(307, 219)
        Me.UOptTab.Name = "UOptTab"
        Me.UOptTab.Size = New System.Drawing.Size(118, 108)
        Me.UOptTab.TabIndex = 15
        Me.UOptTab.Text = "Item Detail"
        '
        'UCELinks
        '
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.SizeInPoints = 10.0!
        Me.UCELinks.Appearance = Appearance3
        Me.UCELinks.Location = New System.Drawing.Point(236, 61)
        Me.UCELinks.Name = "UCELinks"
        Me.UCELinks.Size = New System.Drawing.Size(86, 24)
        Me.UCELinks.TabIndex = 14
        Me.UCELinks.Text = "Link to: "
        '
        'UltraLabel13
        '
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.FontData.SizeInPoints = 10.0!
        Me.UltraLabel13.Appearance = Appearance4
        Me.UltraLabel13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel13.Location = New System.Drawing.Point(336, 24)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(102, 18)
        Me.UltraLabel13.TabIndex = 12
        Me.UltraLabel13.Text = "Type of Data"
        '
        'UTELabel
        '
        Me.UTELabel.AlwaysInEditMode = True
        Me.UTELabel.Location = New System.Drawing.Point(120, 24)
        Me.UTELabel.Name = "UTELabel"
        Me.UTELabel.Size = New System.Drawing.Size(202, 21)
        Me.UTELabel.TabIndex = 11
        '
        'UltraLabel12
        '
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.SizeInPoints = 10.0!
        Me.UltraLabel12.Appearance = Appearance5
        Me.UltraLabel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel12.Location = New System.Drawing.Point(18, 24)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(83, 18)
        Me.UltraLabel12.TabIndex = 10
        Me.UltraLabel12.Text = "Field Label"
        '
        'UltraLabel11
        '
        Me.UltraLabel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel11.Location = New System.Drawing.Point(317, 99)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(121, 14)
        Me.UltraLabel11.TabIndex = 9
        Me.UltraLabel11.Text = "Display Format"
        '
        'UltraLabel10
        '
        Me.UltraLabel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel10.Location = New System.Drawing.Point(185, 99)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(113, 16)
        Me.UltraLabel10.TabIndex = 8
        Me.UltraLabel10.Text = "Sort Type"
        '
        'UltraLabel9
        '
        Me.UltraLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel9.Location = New System.Drawing.Point(19, 99)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(142, 21)
        Me.UltraLabel9.TabIndex = 7
        Me.UltraLabel9.Text = "Data Entry Object"
        '
        'UBDeleteField
        '
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UBDeleteField.Appearance = Appearance6
        Me.UBDeleteField.Enabled = False
        Me.UBDeleteField.Location = New System.Drawing.Point(192, 280)
        Me.UBDeleteField.Name = "UBDeleteField"
        Me.UBDeleteField.Size = New System.Drawing.Size(106, 24)
        Me.UBDeleteField.TabIndex = 6
        Me.UBDeleteField.Text = "Delete Field"
        '
        'UBMoveTab
        '
        Appearance43.FontData.BoldAsString = "True"
        Appearance43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UBMoveTab.Appearance = Appearance43
        Me.UBMoveTab.Location = New System.Drawing.Point(192, 250)
        Me.UBMoveTab.Name = "UBMoveTab"
        Me.UBMoveTab.Size = New System.Drawing.Size(109, 24)
        Me.UBMoveTab.TabIndex = 5
        Me.UBMoveTab.Text = "Move to Tab->"
        '
        'UBModifyField
        '
        Appearance44.FontData.BoldAsString = "True"
        Appearance44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UBModifyField.Appearance = Appearance44
        Me.UBModifyField.Enabled = False
        Me.UBModifyField.Location = New System.Drawing.Point(103, 250)
        Me.UBModifyField.Name = "UBModifyField"
        Me.UBModifyField.Size = New System.Drawing.Size(87, 24)
        Me.UBModifyField.TabIndex = 4
        Me.UBModifyField.Text = "Modify Field"
        '
        'UBAddField
        '
        Appearance45.FontData.BoldAsString = "True"
        Appearance45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UBAddField.Appearance = Appearance45
        Me.UBAddField.Location = New System.Drawing.Point(18, 251)
        Me.UBAddField.Name = "UBAddField"
        Me.UBAddField.Size = New System.Drawing.Size(82, 23)
        Me.UBAddField.TabIndex = 3
        Me.UBAddField.Text = "Add Field"
        '
        'UOptDisplayFormat
        '
        Appearance46.ForeColor = System.Drawing.Color.White
        Me.UOptDisplayFormat.Appearance = Appearance46
        Me.UOptDisplayFormat.CheckedIndex = 0
        Me.UOptDisplayFormat.ItemOrigin = New System.Drawing.Point(2, 2)
        ValueListItem13.DataValue = "Default Item"
        ValueListItem13.DisplayText = "Text"
        ValueListItem14.DataValue = "ValueListItem1"
        ValueListItem14.DisplayText = "Percentage"
        ValueListItem15.DataValue = "ValueListItem2"
        ValueListItem15.DisplayText = "Currency"
        ValueListItem16.DataValue = "ValueListItem3"
        ValueListItem16.DisplayText = "Integer"
        Me.UOptDisplayFormat.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem13, ValueListItem14, ValueListItem15, ValueListItem16})
        Me.UOptDisplayFormat.ItemSpacingVertical = 2
        Me.UOptDisplayFormat.Location = New System.Drawing.Point(307, 119)
        Me.UOptDisplayFormat.Name = "UOptDisplayFormat"
        Me.UOptDisplayFormat.Size = New System.Drawing.Size(119, 94)
        Me.UOptDisplayFormat.TabIndex = 2
        Me.UOptDisplayFormat.Text = "Text"
        '
        'UOptSort
        '
        Appearance47.ForeColor = System.Drawing.Color.White
        Me.UOptSort.Appearance = Appearance47
        Me.UOptSort.CheckedIndex = 0
        Me.UOptSort.ItemOrigin = New System.Drawing.Point(2, 2)
        ValueListItem17.DataValue = "Default Item"
        ValueListItem17.DisplayText = "Alphabetic"
        ValueListItem18.DataValue = "ValueListItem1"
        ValueListItem18.DisplayText = "Numeric"
        ValueListItem19.DataValue = "ValueListItem2"
        ValueListItem19.DisplayText = "Assigned Value"
        ValueListItem20.DataValue = "ValueListItem3"
        ValueListItem20.DisplayText = "Special - AD/BC Dates"
        ValueListItem21.DataValue = "ValueListItem5"
        ValueListItem21.DisplayText = "Special - US Coin Mint Marks"
        ValueListItem22.DataValue = "ValueListItem4"
        ValueListItem22.DisplayText = "Special - Mixed Alpha-Numeric"
        ValueListItem23.DataValue = "Special - Grades"
        Me.UOptSort.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem17, ValueListItem18, ValueListItem19, ValueListItem20, ValueListItem21, ValueListItem22, ValueListItem23})
        Me.UOptSort.ItemSpacingVertical = 2
        Me.UOptSort.Location = New System.Drawing.Point(146, 119)
        Me.UOptSort.Name = "UOptSort"
        Me.UOptSort.Size = New System.Drawing.Size(155, 125)
        Me.UOptSort.TabIndex = 1
        Me.UOptSort.Text = "Alphabetic"
        '
        'UOptDEObject
        '
        Appearance50.ForeColor = System.Drawing.Color.White
        Me.UOptDEObject.Appearance = Appearance50
        Me.UOptDEObject.CheckedIndex = 0
        Appearance51.ForeColor = System.Drawing.Color.White
        Me.UOptDEObject.ItemAppearance = Appearance51
        Me.UOptDEObject.ItemOrigin = New System.Drawing.Point(2, 2)
        ValueListItem24.DataValue = ""
        ValueListItem24.DisplayText = "Text Box"
        ValueListItem25.DataValue = "ValueListItem1"
        ValueListItem25.DisplayText = "Choice List"
        ValueListItem26.DataValue = "ValueListItem2"
        ValueListItem26.DisplayText = "Check Box"
        ValueListItem27.DataValue = "ValueListItem3"
        ValueListItem27.DisplayText = "Choice List-Linked"
        ValueListItem28.DataValue = "ValueListItem4"
        ValueListItem28.DisplayText = "Option Set"
        ValueListItem29.DataValue = "ValueListItem5"
        ValueListItem29.DisplayText = "Image Strip"
        ValueListItem30.DataValue = "ValueListItem6"
        ValueListItem30.DisplayText = "RTF TextBox"
        Me.UOptDEObject.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem24, ValueListItem25, ValueListItem26, ValueListItem27, ValueListItem28, ValueListItem29, ValueListItem30})
        Me.UOptDEObject.ItemSpacingVertical = 2
        Me.UOptDEObject.Location = New System.Drawing.Point(20, 119)
        Me.UOptDEObject.Name = "UOptDEObject"
        Me.UOptDEObject.Size = New System.Drawing.Size(120, 125)
        Me.UOptDEObject.TabIndex = 0
        Me.UOptDEObject.Text = "Text Box"
        '
        'UCCombosToLink
        '
        Me.UCCombosToLink.AlwaysInEditMode = True
        Me.UCCombosToLink.DataMember = "Band 0"
        Me.UCCombosToLink.DataSource = Me.UDSComboRefs
        Me.UCCombosToLink.DisplayMember = "ComboRef"
        Me.UCCombosToLink.Location = New System.Drawing.Point(325, 62)
        Me.UCCombosToLink.Name = "UCCombosToLink"
        Me.UCCombosToLink.Size = New System.Drawing.Size(154, 21)
        Me.UCCombosToLink.TabIndex = 38
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PicturesToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(1, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(69, 24)
        Me.MenuStrip1.TabIndex = 20
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'PicturesToolStripMenuItem
        '
        Me.PicturesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToItemDetailTabToolStripMenuItem, Me.AddToMoreDetailTabToolStripMenuItem, Me.AddToBuyAndSellTabToolStripMenuItem})
        Me.PicturesToolStripMenuItem.Name = "PicturesToolStripMenuItem"
        Me.PicturesToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.PicturesToolStripMenuItem.Text = "Pictures"
        '
        'AddToItemDetailTabToolStripMenuItem
        '
        Me.AddToItemDetailTabToolStripMenuItem.Name = "AddToItemDetailTabToolStripMenuItem"
        Me.AddToItemDetailTabToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.AddToItemDetailTabToolStripMenuItem.Text = "Add to Item Detail Tab"
        '
        'AddToMoreDetailTabToolStripMenuItem
        '
        Me.AddToMoreDetailTabToolStripMenuItem.Name = "AddToMoreDetailTabToolStripMenuItem"
        Me.AddToMoreDetailTabToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.AddToMoreDetailTabToolStripMenuItem.Text = "Add to More Detail Tab"
        '
        'AddToBuyAndSellTabToolStripMenuItem
        '
        Me.AddToBuyAndSellTabToolStripMenuItem.Name = "AddToBuyAndSellTabToolStripMenuItem"
        Me.AddToBuyAndSellTabToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.AddToBuyAndSellTabToolStripMenuItem.Text = "Add to Buy and Sell Tab"
        '
        'ScreenCustomize
        '
        Me.ClientSize = New System.Drawing.Size(966, 695)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.UGBCustomize)
        Me.Controls.Add(Me.UltraTabControl1)
        Me.Controls.Add(Me.UTreeDB)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ScreenCustomize"
        Me.Text = "Data Entry Screen Customization"
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.UGB0, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.UDSOps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSCollectible, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSComboNames, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSDataTypes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSComboRefs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTreeDB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        CType(Me.UGBCustomize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBCustomize.ResumeLayout(False)
        Me.UGBCustomize.PerformLayout()
        CType(Me.UCEDataEntry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEAlignNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCESafe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UEGCalc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UEGCalc.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.PerformLayout()
        CType(Me.UCEOp3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEOp2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEOp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCECalc4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCECalc3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCECalc2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCECalc1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCComboNames, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCDataType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UOptPicNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTEPicWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTEPicLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTEPicHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTEPicTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCESearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UOptTab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCELinks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTELabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UOptDisplayFormat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UOptSort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UOptDEObject, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCCombosToLink, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
