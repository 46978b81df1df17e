Partial Class CollectionProcessing
    Inherits DisplayWin.DisplayWin

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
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
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Collection Name")
        Dim UltraDataColumn11 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Included")
        Dim UltraDataColumn16 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Value")
        Dim UltraDataColumn17 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Cost")
        Dim UltraDataColumn19 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Items")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Function Name")
        Dim UltraDataRow1 As Infragistics.Win.UltraWinDataSource.UltraDataRow
        Dim UltraDataRow2 As Infragistics.Win.UltraWinDataSource.UltraDataRow
        Dim UltraDataRow3 As Infragistics.Win.UltraWinDataSource.UltraDataRow
        Dim PaintElement1 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim GradientEffect12 As Infragistics.UltraChart.Resources.Appearance.GradientEffect = New Infragistics.UltraChart.Resources.Appearance.GradientEffect
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Labels")
        Dim UltraDataColumn44 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Values")
        Dim UltraDataColumn45 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 0")
        Dim UltraDataColumn46 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 1")
        Dim UltraDataColumn47 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 2")
        Dim UltraDataColumn48 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Column 3")
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PaintElement2 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim GradientEffect13 As Infragistics.UltraChart.Resources.Appearance.GradientEffect = New Infragistics.UltraChart.Resources.Appearance.GradientEffect
        Dim PaintElement3 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim GradientEffect14 As Infragistics.UltraChart.Resources.Appearance.GradientEffect = New Infragistics.UltraChart.Resources.Appearance.GradientEffect
        Dim PaintElement4 As Infragistics.UltraChart.Resources.Appearance.PaintElement = New Infragistics.UltraChart.Resources.Appearance.PaintElement
        Dim GradientEffect15 As Infragistics.UltraChart.Resources.Appearance.GradientEffect = New Infragistics.UltraChart.Resources.Appearance.GradientEffect
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FieldType")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FieldCap")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkField1")
        Dim UltraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkField2")
        Dim UltraDataColumn12 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkField3")
        Dim UltraDataColumn13 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkField4")
        Dim UltraDataColumn14 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkOp1")
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkOp2")
        Dim UltraDataColumn15 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkOp3")
        Dim UltraDataColumn30 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkConstant1")
        Dim UltraDataColumn31 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkConstant2")
        Dim UltraDataColumn32 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkConstant3")
        Dim UltraDataColumn33 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkConstant4")
        Dim UltraDataColumn34 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkFieldName1")
        Dim UltraDataColumn35 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkFieldName2")
        Dim UltraDataColumn36 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkFieldName3")
        Dim UltraDataColumn37 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("LinkFieldName4")
        Dim UltraDataColumn38 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FieldIndex")
        Me.UGBFunctions = New Infragistics.Win.Misc.UltraGroupBox
        Me.ULStatus = New Infragistics.Win.Misc.UltraLabel
        Me.UGBBuySell = New Infragistics.Win.Misc.UltraGroupBox
        Me.ULBS = New Infragistics.Win.Misc.UltraLabel
        Me.UNEBSValue = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UCEBSGrade = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCEBSValue = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCEBSRaw = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCEBSCert = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.ULUpdateBuySell = New Infragistics.Win.Misc.UltraLabel
        Me.UBGraphBuySell = New Infragistics.Win.Misc.UltraButton
        Me.UBPrintBuySell = New Infragistics.Win.Misc.UltraButton
        Me.UBDisplayBuySell = New Infragistics.Win.Misc.UltraButton
        Me.UGBStorage = New Infragistics.Win.Misc.UltraGroupBox
        Me.ULStore = New Infragistics.Win.Misc.UltraLabel
        Me.UNEStoreValue = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UCEStoreCountry = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCEStoreValue = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCEStoreRaw = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCEStoreCert = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.ULUpdateStorage = New Infragistics.Win.Misc.UltraLabel
        Me.UOptStorage = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UBGraphStorage = New Infragistics.Win.Misc.UltraButton
        Me.UBPrintStorage = New Infragistics.Win.Misc.UltraButton
        Me.UBDisplayStorage = New Infragistics.Win.Misc.UltraButton
        Me.UGBWantList = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.UCEWantOption3 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCEWantOption2 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCEWantOption1 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCEWantOption0 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.ULUpdateWant = New Infragistics.Win.Misc.UltraLabel
        Me.UOptWantList = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.UBGraphWantList = New Infragistics.Win.Misc.UltraButton
        Me.UBPrintWantList = New Infragistics.Win.Misc.UltraButton
        Me.UBWantListDisplay = New Infragistics.Win.Misc.UltraButton
        Me.UTEBudget = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UBStartProc = New Infragistics.Win.Misc.UltraButton
        Me.UGBProcess = New Infragistics.Win.Misc.UltraGroupBox
        Me.UBGraphValueChange = New Infragistics.Win.Misc.UltraButton
        Me.UBPrintValueCbange = New Infragistics.Win.Misc.UltraButton
        Me.UBDisplayValueChange = New Infragistics.Win.Misc.UltraButton
        Me.UDSCollections = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UDSFunctions = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UDSResults = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UChart = New Infragistics.Win.UltraWinChart.UltraChart
        Me.UDSGraph = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UPPChart = New Infragistics.Win.Printing.UltraPrintPreviewDialog(Me.components)
        Me.UChartBar = New Infragistics.Win.UltraWinChart.UltraChart
        Me.UChartEstate = New Infragistics.Win.UltraWinChart.UltraChart
        Me.UChartLine = New Infragistics.Win.UltraWinChart.UltraChart
        Me.UDSParameters = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UGBChangePath = New Infragistics.Win.Misc.UltraGroupBox
        Me.UTENewPath = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.ULStatus3 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraButton1 = New Infragistics.Win.Misc.UltraButton
        Me.UTEOldPath = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UDSCollectible = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        CType(Me.UGBFunctions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBFunctions.SuspendLayout()
        CType(Me.UGBBuySell, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBBuySell.SuspendLayout()
        CType(Me.UNEBSValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEBSGrade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEBSValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEBSRaw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEBSCert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBStorage.SuspendLayout()
        CType(Me.UNEStoreValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEStoreCountry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEStoreValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEStoreRaw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEStoreCert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UOptStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBWantList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBWantList.SuspendLayout()
        CType(Me.UCEWantOption3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEWantOption2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEWantOption1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEWantOption0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UOptWantList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTEBudget, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBProcess, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBProcess.SuspendLayout()
        CType(Me.UDSCollections, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSFunctions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UChartBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UChartEstate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UChartLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSParameters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBChangePath, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBChangePath.SuspendLayout()
        CType(Me.UTENewPath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTEOldPath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSCollectible, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UGBFunctions
        '
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.Teal
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UGBFunctions.Appearance = Appearance1
        Me.UGBFunctions.Controls.Add(Me.ULStatus)
        Me.UGBFunctions.Controls.Add(Me.UGBBuySell)
        Me.UGBFunctions.Controls.Add(Me.UGBStorage)
        Me.UGBFunctions.Controls.Add(Me.UGBWantList)
        Me.UGBFunctions.Controls.Add(Me.UBStartProc)
        Me.UGBFunctions.Controls.Add(Me.UGBProcess)
        Me.UGBFunctions.Dock = System.Windows.Forms.DockStyle.Top
        Me.UGBFunctions.Location = New System.Drawing.Point(0, 0)
        Me.UGBFunctions.Name = "UGBFunctions"
        Me.UGBFunctions.Size = New System.Drawing.Size(786, 202)
        Me.UGBFunctions.TabIndex = 1
        Me.UGBFunctions.Text = "Collection Processing Functions"
        '
        'ULStatus
        '
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.ULStatus.Appearance = Appearance2
        Me.ULStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ULStatus.Location = New System.Drawing.Point(27, 173)
        Me.ULStatus.Name = "ULStatus"
        Me.ULStatus.Size = New System.Drawing.Size(558, 29)
        Me.ULStatus.TabIndex = 10
        Me.ULStatus.Text = "Updating - Please Wait"
        Me.ULStatus.Visible = False
        '
        'UGBBuySell
        '
        Appearance3.BackColor = System.Drawing.Color.Transparent
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UGBBuySell.Appearance = Appearance3
        Me.UGBBuySell.Controls.Add(Me.ULBS)
        Me.UGBBuySell.Controls.Add(Me.UNEBSValue)
        Me.UGBBuySell.Controls.Add(Me.UCEBSGrade)
        Me.UGBBuySell.Controls.Add(Me.UCEBSValue)
        Me.UGBBuySell.Controls.Add(Me.UCEBSRaw)
        Me.UGBBuySell.Controls.Add(Me.UCEBSCert)
        Me.UGBBuySell.Controls.Add(Me.ULUpdateBuySell)
        Me.UGBBuySell.Controls.Add(Me.UBGraphBuySell)
        Me.UGBBuySell.Controls.Add(Me.UBPrintBuySell)
        Me.UGBBuySell.Controls.Add(Me.UBDisplayBuySell)
        Me.UGBBuySell.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UGBBuySell.ForeColor = System.Drawing.Color.Black
        Appearance4.FontData.SizeInPoints = 10.0!
        Appearance4.ForeColor = System.Drawing.Color.White
        Me.UGBBuySell.HeaderAppearance = Appearance4
        Me.UGBBuySell.Location = New System.Drawing.Point(0, 0)
        Me.UGBBuySell.Name = "UGBBuySell"
        Me.UGBBuySell.Size = New System.Drawing.Size(780, 214)
        Me.UGBBuySell.TabIndex = 12
        Me.UGBBuySell.Text = "Collection Analyzer - Buying and Selling"
        Me.UGBBuySell.Visible = False
        '
        'ULBS
        '
        Appearance5.BackColor = System.Drawing.Color.Transparent
        Me.ULBS.Appearance = Appearance5
        Me.ULBS.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ULBS.Location = New System.Drawing.Point(292, 25)
        Me.ULBS.Name = "ULBS"
        Me.ULBS.Size = New System.Drawing.Size(116, 19)
        Me.ULBS.TabIndex = 27
        Me.ULBS.Text = "Include Items:"
        Me.ULBS.Visible = False
        '
        'UNEBSValue
        '
        Me.UNEBSValue.Location = New System.Drawing.Point(423, 131)
        Me.UNEBSValue.Name = "UNEBSValue"
        Me.UNEBSValue.Size = New System.Drawing.Size(100, 24)
        Me.UNEBSValue.TabIndex = 26
        '
        'UCEBSGrade
        '
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Appearance6.BackColor2 = System.Drawing.Color.Transparent
        Appearance6.FontData.BoldAsString = "False"
        Appearance6.FontData.SizeInPoints = 10.0!
        Me.UCEBSGrade.Appearance = Appearance6
        Me.UCEBSGrade.BackColor = System.Drawing.Color.Transparent
        Me.UCEBSGrade.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCEBSGrade.Location = New System.Drawing.Point(190, 104)
        Me.UCEBSGrade.Name = "UCEBSGrade"
        Me.UCEBSGrade.Size = New System.Drawing.Size(241, 26)
        Me.UCEBSGrade.TabIndex = 25
        Me.UCEBSGrade.Text = "Only United States Coins"
        '
        'UCEBSValue
        '
        Appearance7.BackColor = System.Drawing.Color.Transparent
        Appearance7.BackColor2 = System.Drawing.Color.Transparent
        Appearance7.FontData.BoldAsString = "False"
        Appearance7.FontData.SizeInPoints = 10.0!
        Me.UCEBSValue.Appearance = Appearance7
        Me.UCEBSValue.BackColor = System.Drawing.Color.Transparent
        Me.UCEBSValue.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCEBSValue.Location = New System.Drawing.Point(190, 131)
        Me.UCEBSValue.Name = "UCEBSValue"
        Me.UCEBSValue.Size = New System.Drawing.Size(227, 26)
        Me.UCEBSValue.TabIndex = 24
        Me.UCEBSValue.Text = "Only Coins Worth More Than ->"
        '
        'UCEBSRaw
        '
        Appearance8.BackColor = System.Drawing.Color.Transparent
        Appearance8.BackColor2 = System.Drawing.Color.Transparent
        Appearance8.FontData.BoldAsString = "False"
        Appearance8.FontData.SizeInPoints = 10.0!
        Me.UCEBSRaw.Appearance = Appearance8
        Me.UCEBSRaw.BackColor = System.Drawing.Color.Transparent
        Me.UCEBSRaw.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCEBSRaw.Location = New System.Drawing.Point(190, 76)
        Me.UCEBSRaw.Name = "UCEBSRaw"
        Me.UCEBSRaw.Size = New System.Drawing.Size(154, 26)
        Me.UCEBSRaw.TabIndex = 23
        Me.UCEBSRaw.Text = "Raw Coins"
        '
        'UCEBSCert
        '
        Appearance9.BackColor = System.Drawing.Color.Transparent
        Appearance9.BackColor2 = System.Drawing.Color.Transparent
        Appearance9.FontData.BoldAsString = "False"
        Appearance9.FontData.SizeInPoints = 10.0!
        Me.UCEBSCert.Appearance = Appearance9
        Me.UCEBSCert.BackColor = System.Drawing.Color.Transparent
        Me.UCEBSCert.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCEBSCert.Location = New System.Drawing.Point(190, 50)
        Me.UCEBSCert.Name = "UCEBSCert"
        Me.UCEBSCert.Size = New System.Drawing.Size(154, 26)
        Me.UCEBSCert.TabIndex = 22
        Me.UCEBSCert.Text = "Certified Coins"
        '
        'ULUpdateBuySell
        '
        Appearance10.BackColor = System.Drawing.Color.Transparent
        Me.ULUpdateBuySell.Appearance = Appearance10
        Me.ULUpdateBuySell.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ULUpdateBuySell.Location = New System.Drawing.Point(45, 166)
        Me.ULUpdateBuySell.Name = "ULUpdateBuySell"
        Me.ULUpdateBuySell.Size = New System.Drawing.Size(558, 29)
        Me.ULUpdateBuySell.TabIndex = 19
        Me.ULUpdateBuySell.Text = "Updating - Please Wait"
        Me.ULUpdateBuySell.Visible = False
        '
        'UBGraphBuySell
        '
        Me.UBGraphBuySell.Location = New System.Drawing.Point(13, 124)
        Me.UBGraphBuySell.Name = "UBGraphBuySell"
        Me.UBGraphBuySell.Size = New System.Drawing.Size(113, 29)
        Me.UBGraphBuySell.TabIndex = 13
        Me.UBGraphBuySell.Text = "Graph Results"
        '
        'UBPrintBuySell
        '
        Me.UBPrintBuySell.Location = New System.Drawing.Point(13, 84)
        Me.UBPrintBuySell.Name = "UBPrintBuySell"
        Me.UBPrintBuySell.Size = New System.Drawing.Size(113, 29)
        Me.UBPrintBuySell.TabIndex = 12
        Me.UBPrintBuySell.Text = "Print"
        '
        'UBDisplayBuySell
        '
        Me.UBDisplayBuySell.Location = New System.Drawing.Point(13, 44)
        Me.UBDisplayBuySell.Name = "UBDisplayBuySell"
        Me.UBDisplayBuySell.Size = New System.Drawing.Size(113, 29)
        Me.UBDisplayBuySell.TabIndex = 11
        Me.UBDisplayBuySell.Text = "Display Results"
        '
        'UGBStorage
        '
        Appearance11.BackColor = System.Drawing.Color.Transparent
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UGBStorage.Appearance = Appearance11
        Me.UGBStorage.Controls.Add(Me.ULStore)
        Me.UGBStorage.Controls.Add(Me.UNEStoreValue)
        Me.UGBStorage.Controls.Add(Me.UCEStoreCountry)
        Me.UGBStorage.Controls.Add(Me.UCEStoreValue)
        Me.UGBStorage.Controls.Add(Me.UCEStoreRaw)
        Me.UGBStorage.Controls.Add(Me.UCEStoreCert)
        Me.UGBStorage.Controls.Add(Me.ULUpdateStorage)
        Me.UGBStorage.Controls.Add(Me.UOptStorage)
        Me.UGBStorage.Controls.Add(Me.UBGraphStorage)
        Me.UGBStorage.Controls.Add(Me.UBPrintStorage)
        Me.UGBStorage.Controls.Add(Me.UBDisplayStorage)
        Me.UGBStorage.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UGBStorage.ForeColor = System.Drawing.Color.Black
        Appearance12.FontData.SizeInPoints = 10.0!
        Appearance12.ForeColor = System.Drawing.Color.White
        Me.UGBStorage.HeaderAppearance = Appearance12
        Me.UGBStorage.Location = New System.Drawing.Point(0, 0)
        Me.UGBStorage.Name = "UGBStorage"
        Me.UGBStorage.Size = New System.Drawing.Size(780, 214)
        Me.UGBStorage.TabIndex = 13
        Me.UGBStorage.Text = "Collection Analyzer - Location and Container Management"
        Me.UGBStorage.Visible = False
        '
        'ULStore
        '
        Appearance13.BackColor = System.Drawing.Color.Transparent
        Me.ULStore.Appearance = Appearance13
        Me.ULStore.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ULStore.Location = New System.Drawing.Point(452, 32)
        Me.ULStore.Name = "ULStore"
        Me.ULStore.Size = New System.Drawing.Size(116, 19)
        Me.ULStore.TabIndex = 33
        Me.ULStore.Text = "Include Items:"
        Me.ULStore.Visible = False
        '
        'UNEStoreValue
        '
        Me.UNEStoreValue.Location = New System.Drawing.Point(583, 138)
        Me.UNEStoreValue.Name = "UNEStoreValue"
        Me.UNEStoreValue.Size = New System.Drawing.Size(100, 24)
        Me.UNEStoreValue.TabIndex = 32
        '
        'UCEStoreCountry
        '
        Appearance14.BackColor = System.Drawing.Color.Transparent
        Appearance14.BackColor2 = System.Drawing.Color.Transparent
        Appearance14.FontData.BoldAsString = "False"
        Appearance14.FontData.SizeInPoints = 10.0!
        Me.UCEStoreCountry.Appearance = Appearance14
        Me.UCEStoreCountry.BackColor = System.Drawing.Color.Transparent
        Me.UCEStoreCountry.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCEStoreCountry.Location = New System.Drawing.Point(350, 111)
        Me.UCEStoreCountry.Name = "UCEStoreCountry"
        Me.UCEStoreCountry.Size = New System.Drawing.Size(241, 26)
        Me.UCEStoreCountry.TabIndex = 31
        Me.UCEStoreCountry.Text = "Only United States Coins"
        '
        'UCEStoreValue
        '
        Appearance15.BackColor = System.Drawing.Color.Transparent
        Appearance15.BackColor2 = System.Drawing.Color.Transparent
        Appearance15.FontData.BoldAsString = "False"
        Appearance15.FontData.SizeInPoints = 10.0!
        Me.UCEStoreValue.Appearance = Appearance15
        Me.UCEStoreValue.BackColor = System.Drawing.Color.Transparent
        Me.UCEStoreValue.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCEStoreValue.Location = New System.Drawing.Point(350, 138)
        Me.UCEStoreValue.Name = "UCEStoreValue"
        Me.UCEStoreValue.Size = New System.Drawing.Size(227, 26)
        Me.UCEStoreValue.TabIndex = 30
        Me.UCEStoreValue.Text = "Only Coins Worth More Than ->"
        '
        'UCEStoreRaw
        '
        Appearance16.BackColor = System.Drawing.Color.Transparent
        Appearance16.BackColor2 = System.Drawing.Color.Transparent
        Appearance16.FontData.BoldAsString = "False"
        Appearance16.FontData.SizeInPoints = 10.0!
        Me.UCEStoreRaw.Appearance = Appearance16
        Me.UCEStoreRaw.BackColor = System.Drawing.Color.Transparent
        Me.UCEStoreRaw.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCEStoreRaw.Location = New System.Drawing.Point(350, 83)
        Me.UCEStoreRaw.Name = "UCEStoreRaw"
        Me.UCEStoreRaw.Size = New System.Drawing.Size(154, 26)
        Me.UCEStoreRaw.TabIndex = 29
        Me.UCEStoreRaw.Text = "Raw Coins"
        '
        'UCEStoreCert
        '
        Appearance17.BackColor = System.Drawing.Color.Transparent
        Appearance17.BackColor2 = System.Drawing.Color.Transparent
        Appearance17.FontData.BoldAsString = "False"
        Appearance17.FontData.SizeInPoints = 10.0!
        Me.UCEStoreCert.Appearance = Appearance17
        Me.UCEStoreCert.BackColor = System.Drawing.Color.Transparent
        Me.UCEStoreCert.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCEStoreCert.Location = New System.Drawing.Point(350, 57)
        Me.UCEStoreCert.Name = "UCEStoreCert"
        Me.UCEStoreCert.Size = New System.Drawing.Size(154, 26)
        Me.UCEStoreCert.TabIndex = 28
        Me.UCEStoreCert.Text = "Certified Coins"
        '
        'ULUpdateStorage
        '
        Appearance18.BackColor = System.Drawing.Color.Transparent
        Me.ULUpdateStorage.Appearance = Appearance18
        Me.ULUpdateStorage.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ULUpdateStorage.Location = New System.Drawing.Point(13, 161)
        Me.ULUpdateStorage.Name = "ULUpdateStorage"
        Me.ULUpdateStorage.Size = New System.Drawing.Size(558, 29)
        Me.ULUpdateStorage.TabIndex = 19
        Me.ULUpdateStorage.Text = "Updating - Please Wait"
        Me.ULUpdateStorage.Visible = False
        '
        'UOptStorage
        '
        Appearance19.BackColor = System.Drawing.Color.Transparent
        Appearance19.BackColor2 = System.Drawing.Color.Transparent
        Me.UOptStorage.Appearance = Appearance19
        Me.UOptStorage.BackColor = System.Drawing.Color.Transparent
        Me.UOptStorage.BackColorInternal = System.Drawing.Color.Transparent
        Me.UOptStorage.CheckedIndex = 0
        Me.UOptStorage.ItemOrigin = New System.Drawing.Point(5, 0)
        ValueListItem1.DataValue = "Default Item"
        ValueListItem1.DisplayText = "By Container"
        ValueListItem7.DataValue = "ValueListItem1"
        ValueListItem7.DisplayText = "By Location"
        Me.UOptStorage.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem7})
        Me.UOptStorage.ItemSpacingVertical = 5
        Me.UOptStorage.Location = New System.Drawing.Point(147, 61)
        Me.UOptStorage.Name = "UOptStorage"
        Me.UOptStorage.Size = New System.Drawing.Size(172, 69)
        Me.UOptStorage.TabIndex = 15
        Me.UOptStorage.Text = "By Container"
        '
        'UBGraphStorage
        '
        Me.UBGraphStorage.Location = New System.Drawing.Point(12, 119)
        Me.UBGraphStorage.Name = "UBGraphStorage"
        Me.UBGraphStorage.Size = New System.Drawing.Size(113, 29)
        Me.UBGraphStorage.TabIndex = 13
        Me.UBGraphStorage.Text = "Graph Results"
        '
        'UBPrintStorage
        '
        Me.UBPrintStorage.Location = New System.Drawing.Point(13, 84)
        Me.UBPrintStorage.Name = "UBPrintStorage"
        Me.UBPrintStorage.Size = New System.Drawing.Size(113, 29)
        Me.UBPrintStorage.TabIndex = 12
        Me.UBPrintStorage.Text = "Print"
        '
        'UBDisplayStorage
        '
        Me.UBDisplayStorage.Location = New System.Drawing.Point(13, 50)
        Me.UBDisplayStorage.Name = "UBDisplayStorage"
        Me.UBDisplayStorage.Size = New System.Drawing.Size(113, 29)
        Me.UBDisplayStorage.TabIndex = 11
        Me.UBDisplayStorage.Text = "Display Results"
        '
        'UGBWantList
        '
        Appearance20.BackColor = System.Drawing.Color.Transparent
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UGBWantList.Appearance = Appearance20
        Me.UGBWantList.Controls.Add(Me.UltraLabel3)
        Me.UGBWantList.Controls.Add(Me.UCEWantOption3)
        Me.UGBWantList.Controls.Add(Me.UCEWantOption2)
        Me.UGBWantList.Controls.Add(Me.UCEWantOption1)
        Me.UGBWantList.Controls.Add(Me.UCEWantOption0)
        Me.UGBWantList.Controls.Add(Me.UltraLabel1)
        Me.UGBWantList.Controls.Add(Me.ULUpdateWant)
        Me.UGBWantList.Controls.Add(Me.UOptWantList)
        Me.UGBWantList.Controls.Add(Me.UltraLabel2)
        Me.UGBWantList.Controls.Add(Me.UBGraphWantList)
        Me.UGBWantList.Controls.Add(Me.UBPrintWantList)
        Me.UGBWantList.Controls.Add(Me.UBWantListDisplay)
        Me.UGBWantList.Controls.Add(Me.UTEBudget)
        Me.UGBWantList.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UGBWantList.ForeColor = System.Drawing.Color.Black
        Appearance21.FontData.SizeInPoints = 10.0!
        Appearance21.ForeColor = System.Drawing.Color.White
        Me.UGBWantList.HeaderAppearance = Appearance21
        Me.UGBWantList.Location = New System.Drawing.Point(0, 0)
        Me.UGBWantList.Name = "UGBWantList"
        Me.UGBWantList.Size = New System.Drawing.Size(780, 214)
        Me.UGBWantList.TabIndex = 11
        Me.UGBWantList.Text = "Collection Analyzer - Want List "
        Me.UGBWantList.Visible = False
        '
        'UltraLabel3
        '
        Appearance22.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel3.Appearance = Appearance22
        Me.UltraLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(592, 39)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(116, 19)
        Me.UltraLabel3.TabIndex = 25
        Me.UltraLabel3.Text = "Include Items:"
        Me.UltraLabel3.Visible = False
        '
        'UCEWantOption3
        '
        Appearance23.BackColor = System.Drawing.Color.Transparent
        Appearance23.BackColor2 = System.Drawing.Color.Transparent
        Appearance23.FontData.BoldAsString = "False"
        Appearance23.FontData.SizeInPoints = 10.0!
        Me.UCEWantOption3.Appearance = Appearance23
        Me.UCEWantOption3.BackColor = System.Drawing.Color.Transparent
        Me.UCEWantOption3.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCEWantOption3.Location = New System.Drawing.Point(567, 133)
        Me.UCEWantOption3.Name = "UCEWantOption3"
        Me.UCEWantOption3.Size = New System.Drawing.Size(154, 20)
        Me.UCEWantOption3.TabIndex = 24
        Me.UCEWantOption3.Text = "Collection: Want List"
        '
        'UCEWantOption2
        '
        Appearance24.BackColor = System.Drawing.Color.Transparent
        Appearance24.BackColor2 = System.Drawing.Color.Transparent
        Appearance24.FontData.BoldAsString = "False"
        Appearance24.FontData.SizeInPoints = 10.0!
        Me.UCEWantOption2.Appearance = Appearance24
        Me.UCEWantOption2.BackColor = System.Drawing.Color.Transparent
        Me.UCEWantOption2.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCEWantOption2.Location = New System.Drawing.Point(567, 111)
        Me.UCEWantOption2.Name = "UCEWantOption2"
        Me.UCEWantOption2.Size = New System.Drawing.Size(154, 20)
        Me.UCEWantOption2.TabIndex = 23
        Me.UCEWantOption2.Text = "Want checked"
        '
        'UCEWantOption1
        '
        Appearance25.BackColor = System.Drawing.Color.Transparent
        Appearance25.BackColor2 = System.Drawing.Color.Transparent
        Appearance25.FontData.BoldAsString = "False"
        Appearance25.FontData.SizeInPoints = 10.0!
        Me.UCEWantOption1.Appearance = Appearance25
        Me.UCEWantOption1.BackColor = System.Drawing.Color.Transparent
        Me.UCEWantOption1.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCEWantOption1.Location = New System.Drawing.Point(567, 89)
        Me.UCEWantOption1.Name = "UCEWantOption1"
        Me.UCEWantOption1.Size = New System.Drawing.Size(154, 20)
        Me.UCEWantOption1.TabIndex = 22
        Me.UCEWantOption1.Text = "Quantity = 0"
        '
        'UCEWantOption0
        '
        Appearance26.BackColor = System.Drawing.Color.Transparent
        Appearance26.BackColor2 = System.Drawing.Color.Transparent
        Appearance26.FontData.BoldAsString = "False"
        Appearance26.FontData.SizeInPoints = 10.0!
        Me.UCEWantOption0.Appearance = Appearance26
        Me.UCEWantOption0.BackColor = System.Drawing.Color.Transparent
        Me.UCEWantOption0.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCEWantOption0.Location = New System.Drawing.Point(567, 67)
        Me.UCEWantOption0.Name = "UCEWantOption0"
        Me.UCEWantOption0.Size = New System.Drawing.Size(154, 20)
        Me.UCEWantOption0.TabIndex = 21
        Me.UCEWantOption0.Text = "Grade field blank"
        '
        'UltraLabel1
        '
        Appearance27.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Appearance = Appearance27
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(292, 41)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(142, 19)
        Me.UltraLabel1.TabIndex = 20
        Me.UltraLabel1.Text = "Want List Settings"
        Me.UltraLabel1.Visible = False
        '
        'ULUpdateWant
        '
        Appearance28.BackColor = System.Drawing.Color.Transparent
        Me.ULUpdateWant.Appearance = Appearance28
        Me.ULUpdateWant.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ULUpdateWant.Location = New System.Drawing.Point(97, 169)
        Me.ULUpdateWant.Name = "ULUpdateWant"
        Me.ULUpdateWant.Size = New System.Drawing.Size(521, 29)
        Me.ULUpdateWant.TabIndex = 19
        Me.ULUpdateWant.Text = "Updating - Please Wait"
        '
        'UOptWantList
        '
        Appearance29.BackColor = System.Drawing.Color.Transparent
        Appearance29.BackColor2 = System.Drawing.Color.Transparent
        Me.UOptWantList.Appearance = Appearance29
        Me.UOptWantList.BackColor = System.Drawing.Color.Transparent
        Me.UOptWantList.BackColorInternal = System.Drawing.Color.Transparent
        Me.UOptWantList.CheckedIndex = 0
        Appearance30.FontData.BoldAsString = "False"
        Appearance30.FontData.SizeInPoints = 10.0!
        Me.UOptWantList.ItemAppearance = Appearance30
        Me.UOptWantList.ItemOrigin = New System.Drawing.Point(5, 0)
        ValueListItem2.DataValue = "Default Item"
        ValueListItem2.DisplayText = "All Items"
        ValueListItem3.DataValue = "ValueListItem1"
        ValueListItem3.DisplayText = "List all coins with available budget'"
        ValueListItem4.DataValue = "ValueListItem2"
        ValueListItem4.DisplayText = "List all items consuming entire budget least expensive first"
        ValueListItem5.DataValue = "ValueListItem3"
        ValueListItem5.DisplayText = "List all items consuming entire budget most expensive first"
        Me.UOptWantList.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem2, ValueListItem3, ValueListItem4, ValueListItem5})
        Me.UOptWantList.ItemSpacingVertical = 5
        Me.UOptWantList.Location = New System.Drawing.Point(177, 64)
        Me.UOptWantList.Name = "UOptWantList"
        Me.UOptWantList.Size = New System.Drawing.Size(384, 94)
        Me.UOptWantList.TabIndex = 14
        Me.UOptWantList.Text = "All Items"
        '
        'UltraLabel2
        '
        Appearance31.BackColor = System.Drawing.Color.Transparent
        Appearance31.BackColor2 = System.Drawing.Color.Transparent
        Me.UltraLabel2.Appearance = Appearance31
        Me.UltraLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(11, 42)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(54, 23)
        Me.UltraLabel2.TabIndex = 16
        Me.UltraLabel2.Text = "Budget"
        '
        'UBGraphWantList
        '
        Me.UBGraphWantList.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UBGraphWantList.Location = New System.Drawing.Point(10, 131)
        Me.UBGraphWantList.Name = "UBGraphWantList"
        Me.UBGraphWantList.Size = New System.Drawing.Size(159, 29)
        Me.UBGraphWantList.TabIndex = 13
        Me.UBGraphWantList.Text = "Graph"
        Me.UBGraphWantList.Visible = False
        '
        'UBPrintWantList
        '
        Me.UBPrintWantList.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UBPrintWantList.Location = New System.Drawing.Point(10, 101)
        Me.UBPrintWantList.Name = "UBPrintWantList"
        Me.UBPrintWantList.Size = New System.Drawing.Size(159, 29)
        Me.UBPrintWantList.TabIndex = 12
        Me.UBPrintWantList.Text = "Print"
        '
        'UBWantListDisplay
        '
        Me.UBWantListDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UBWantListDisplay.Location = New System.Drawing.Point(10, 71)
        Me.UBWantListDisplay.Name = "UBWantListDisplay"
        Me.UBWantListDisplay.Size = New System.Drawing.Size(159, 29)
        Me.UBWantListDisplay.TabIndex = 11
        Me.UBWantListDisplay.Text = "Show Want List"
        '
        'UTEBudget
        '
        Me.UTEBudget.Location = New System.Drawing.Point(71, 35)
        Me.UTEBudget.Name = "UTEBudget"
        Me.UTEBudget.Size = New System.Drawing.Size(125, 28)
        Me.UTEBudget.TabIndex = 8
        '
        'UBStartProc
        '
        Appearance32.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance32.BackColor2 = System.Drawing.Color.Teal
        Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UBStartProc.Appearance = Appearance32
        Me.UBStartProc.Location = New System.Drawing.Point(202, 87)
        Me.UBStartProc.Name = "UBStartProc"
        Me.UBStartProc.Size = New System.Drawing.Size(382, 29)
        Me.UBStartProc.TabIndex = 29
        Me.UBStartProc.Text = "Click to start processing - this may take several minutes"
        '
        'UGBProcess
        '
        Appearance33.BackColor = System.Drawing.Color.Transparent
        Appearance33.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UGBProcess.Appearance = Appearance33
        Me.UGBProcess.Controls.Add(Me.UBGraphValueChange)
        Me.UGBProcess.Controls.Add(Me.UBPrintValueCbange)
        Me.UGBProcess.Controls.Add(Me.UBDisplayValueChange)
        Me.UGBProcess.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UGBProcess.ForeColor = System.Drawing.Color.Black
        Appearance34.FontData.SizeInPoints = 10.0!
        Appearance34.ForeColor = System.Drawing.Color.White
        Me.UGBProcess.HeaderAppearance = Appearance34
        Me.UGBProcess.Location = New System.Drawing.Point(10, 38)
        Me.UGBProcess.Name = "UGBProcess"
        Me.UGBProcess.Size = New System.Drawing.Size(141, 127)
        Me.UGBProcess.TabIndex = 15
        Me.UGBProcess.Visible = False
        '
        'UBGraphValueChange
        '
        Me.UBGraphValueChange.Location = New System.Drawing.Point(12, 79)
        Me.UBGraphValueChange.Name = "UBGraphValueChange"
        Me.UBGraphValueChange.Size = New System.Drawing.Size(113, 29)
        Me.UBGraphValueChange.TabIndex = 13
        Me.UBGraphValueChange.Text = "Graph Results"
        '
        'UBPrintValueCbange
        '
        Me.UBPrintValueCbange.Location = New System.Drawing.Point(11, 47)
        Me.UBPrintValueCbange.Name = "UBPrintValueCbange"
        Me.UBPrintValueCbange.Size = New System.Drawing.Size(113, 29)
        Me.UBPrintValueCbange.TabIndex = 12
        Me.UBPrintValueCbange.Text = "Print"
        '
        'UBDisplayValueChange
        '
        Me.UBDisplayValueChange.Location = New System.Drawing.Point(12, 15)
        Me.UBDisplayValueChange.Name = "UBDisplayValueChange"
        Me.UBDisplayValueChange.Size = New System.Drawing.Size(113, 29)
        Me.UBDisplayValueChange.TabIndex = 11
        Me.UBDisplayValueChange.Text = "Display Results"
        '
        'UDSCollections
        '
        UltraDataColumn11.DataType = GetType(Boolean)
        UltraDataColumn16.DataType = GetType(Decimal)
        UltraDataColumn17.DataType = GetType(Decimal)
        UltraDataColumn19.DataType = GetType(Long)
        Me.UDSCollections.Band.Columns.AddRange(New Object() {UltraDataColumn2, UltraDataColumn11, UltraDataColumn16, UltraDataColumn17, UltraDataColumn19})
        '
        'UDSFunctions
        '
        Me.UDSFunctions.Band.Columns.AddRange(New Object() {UltraDataColumn6})
        UltraDataRow1 = New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Function Name", "Buy/Sell Effectiveness"})
        UltraDataRow2 = New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Function Name", "Storage/Insurance"})
        UltraDataRow3 = New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Function Name", "Want List"})
        Me.UDSFunctions.Rows.AddRange(New Object() {UltraDataRow1, UltraDataRow2, UltraDataRow3})
        '
        'UChart
        '
        Me.UChart.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.PieChart
        Me.UChart.Axis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        PaintElement1.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.SolidFill
        PaintElement1.Fill = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.UChart.Axis.PE = PaintElement1
        Me.UChart.Axis.X.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChart.Axis.X.Labels.FontColor = System.Drawing.Color.DimGray
        Me.UChart.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChart.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.UChart.Axis.X.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChart.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChart.Axis.X.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChart.Axis.X.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.UChart.Axis.X.Labels.SeriesLabels.FormatString = ""
        Me.UChart.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChart.Axis.X.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChart.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChart.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChart.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChart.Axis.X.LineThickness = 1
        Me.UChart.Axis.X.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChart.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChart.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChart.Axis.X.MajorGridLines.Visible = True
        Me.UChart.Axis.X.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChart.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChart.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChart.Axis.X.MinorGridLines.Visible = False
        Me.UChart.Axis.X.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChart.Axis.X.Visible = True
        Me.UChart.Axis.X2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChart.Axis.X2.Labels.FontColor = System.Drawing.Color.Gray
        Me.UChart.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChart.Axis.X2.Labels.ItemFormatString = ""
        Me.UChart.Axis.X2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChart.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChart.Axis.X2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChart.Axis.X2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.UChart.Axis.X2.Labels.SeriesLabels.FormatString = ""
        Me.UChart.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChart.Axis.X2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChart.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChart.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChart.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChart.Axis.X2.Labels.Visible = False
        Me.UChart.Axis.X2.LineThickness = 1
        Me.UChart.Axis.X2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChart.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChart.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChart.Axis.X2.MajorGridLines.Visible = True
        Me.UChart.Axis.X2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChart.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChart.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChart.Axis.X2.MinorGridLines.Visible = False
        Me.UChart.Axis.X2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChart.Axis.X2.Visible = False
        Me.UChart.Axis.Y.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChart.Axis.Y.Labels.FontColor = System.Drawing.Color.DimGray
        Me.UChart.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChart.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>"
        Me.UChart.Axis.Y.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChart.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChart.Axis.Y.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChart.Axis.Y.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.UChart.Axis.Y.Labels.SeriesLabels.FormatString = ""
        Me.UChart.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChart.Axis.Y.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChart.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChart.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChart.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChart.Axis.Y.LineThickness = 1
        Me.UChart.Axis.Y.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChart.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChart.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChart.Axis.Y.MajorGridLines.Visible = True
        Me.UChart.Axis.Y.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChart.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChart.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChart.Axis.Y.MinorGridLines.Visible = False
        Me.UChart.Axis.Y.TickmarkInterval = 10
        Me.UChart.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChart.Axis.Y.Visible = True
        Me.UChart.Axis.Y2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChart.Axis.Y2.Labels.FontColor = System.Drawing.Color.Gray
        Me.UChart.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChart.Axis.Y2.Labels.ItemFormatString = ""
        Me.UChart.Axis.Y2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChart.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChart.Axis.Y2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChart.Axis.Y2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.UChart.Axis.Y2.Labels.SeriesLabels.FormatString = ""
        Me.UChart.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChart.Axis.Y2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChart.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChart.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChart.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChart.Axis.Y2.Labels.Visible = False
        Me.UChart.Axis.Y2.LineThickness = 1
        Me.UChart.Axis.Y2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChart.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChart.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChart.Axis.Y2.MajorGridLines.Visible = True
        Me.UChart.Axis.Y2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChart.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChart.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChart.Axis.Y2.MinorGridLines.Visible = False
        Me.UChart.Axis.Y2.TickmarkInterval = 10
        Me.UChart.Axis.Y2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChart.Axis.Y2.Visible = False
        Me.UChart.Axis.Z.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChart.Axis.Z.Labels.FontColor = System.Drawing.Color.DimGray
        Me.UChart.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChart.Axis.Z.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.UChart.Axis.Z.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChart.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChart.Axis.Z.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChart.Axis.Z.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.UChart.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChart.Axis.Z.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChart.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChart.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChart.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChart.Axis.Z.Labels.Visible = False
        Me.UChart.Axis.Z.LineThickness = 1
        Me.UChart.Axis.Z.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChart.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChart.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChart.Axis.Z.MajorGridLines.Visible = True
        Me.UChart.Axis.Z.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChart.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChart.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChart.Axis.Z.MinorGridLines.Visible = False
        Me.UChart.Axis.Z.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChart.Axis.Z.Visible = False
        Me.UChart.Axis.Z2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChart.Axis.Z2.Labels.FontColor = System.Drawing.Color.Gray
        Me.UChart.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChart.Axis.Z2.Labels.ItemFormatString = ""
        Me.UChart.Axis.Z2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChart.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChart.Axis.Z2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChart.Axis.Z2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.UChart.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChart.Axis.Z2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChart.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChart.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChart.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChart.Axis.Z2.Labels.Visible = False
        Me.UChart.Axis.Z2.LineThickness = 1
        Me.UChart.Axis.Z2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChart.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChart.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChart.Axis.Z2.MajorGridLines.Visible = True
        Me.UChart.Axis.Z2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChart.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChart.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChart.Axis.Z2.MinorGridLines.Visible = False
        Me.UChart.Axis.Z2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChart.Axis.Z2.Visible = False
        Me.UChart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.UChart.ColorModel.AlphaLevel = CType(150, Byte)
        Me.UChart.ColorModel.ColorBegin = System.Drawing.Color.Pink
        Me.UChart.ColorModel.ColorEnd = System.Drawing.Color.DarkRed
        Me.UChart.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear
        Me.UChart.Data.UseRowLabelsColumn = True
        Me.UChart.DataSource = Me.UDSGraph
        Me.UChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UChart.Effects.Effects.Add(GradientEffect12)
        Me.UChart.Legend.Visible = True
        Me.UChart.Location = New System.Drawing.Point(0, 202)
        Me.UChart.Name = "UChart"
        Me.UChart.Size = New System.Drawing.Size(786, 428)
        Me.UChart.TabIndex = 2
        Me.UChart.TitleTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.UChart.TitleTop.Text = "Distribution of collection by Storage Location"
        Me.UChart.Tooltips.HighlightFillColor = System.Drawing.Color.DimGray
        Me.UChart.Tooltips.HighlightOutlineColor = System.Drawing.Color.DarkGray
        Me.UChart.Visible = False
        '
        'UDSGraph
        '
        UltraDataColumn44.DataType = GetType(Double)
        UltraDataColumn45.DataType = GetType(Double)
        UltraDataColumn46.DataType = GetType(Double)
        UltraDataColumn47.DataType = GetType(Double)
        UltraDataColumn48.DataType = GetType(Double)
        Me.UDSGraph.Band.Columns.AddRange(New Object() {UltraDataColumn7, UltraDataColumn44, UltraDataColumn45, UltraDataColumn46, UltraDataColumn47, UltraDataColumn48})
        '
        'UltraGrid1
        '
        Me.UltraGrid1.DataSource = Me.UDSResults
        Appearance35.BackColor = System.Drawing.SystemColors.Window
        Appearance35.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid1.DisplayLayout.Appearance = Appearance35
        Me.UltraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance36.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance36.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance36.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance36.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.GroupByBox.Appearance = Appearance36
        Appearance55.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance55
        Me.UltraGrid1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance56.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance56.BackColor2 = System.Drawing.SystemColors.Control
        Appearance56.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance56.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.PromptAppearance = Appearance56
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance48.BackColor = System.Drawing.SystemColors.Window
        Appearance48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid1.DisplayLayout.Override.ActiveCellAppearance = Appearance48
        Appearance40.BackColor = System.Drawing.SystemColors.Highlight
        Appearance40.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UltraGrid1.DisplayLayout.Override.ActiveRowAppearance = Appearance40
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance53.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance53
        Appearance49.BorderColor = System.Drawing.Color.Silver
        Appearance49.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid1.DisplayLayout.Override.CellAppearance = Appearance49
        Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid1.DisplayLayout.Override.CellPadding = 0
        Appearance54.BackColor = System.Drawing.SystemColors.Control
        Appearance54.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance54.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance54.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance54.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.GroupByRowAppearance = Appearance54
        Appearance46.TextHAlignAsString = "Left"
        Me.UltraGrid1.DisplayLayout.Override.HeaderAppearance = Appearance46
        Me.UltraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance47.BackColor = System.Drawing.SystemColors.Window
        Appearance47.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid1.DisplayLayout.Override.RowAppearance = Appearance47
        Me.UltraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance52.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance52
        Me.UltraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid1.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UltraGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGrid1.Location = New System.Drawing.Point(0, 202)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(786, 428)
        Me.UltraGrid1.TabIndex = 4
        Me.UltraGrid1.Text = "UltraGrid1"
        '
        'UPPChart
        '
        Me.UPPChart.AutoSize = True
        Me.UPPChart.Name = "UPPChart"
        '
        'UChartBar
        '
        Me.UChartBar.Axis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        PaintElement2.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.SolidFill
        PaintElement2.Fill = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.UChartBar.Axis.PE = PaintElement2
        Me.UChartBar.Axis.X.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartBar.Axis.X.Labels.FontColor = System.Drawing.Color.DimGray
        Me.UChartBar.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartBar.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.UChartBar.Axis.X.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartBar.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.UChartBar.Axis.X.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartBar.Axis.X.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.UChartBar.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center
        Me.UChartBar.Axis.X.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartBar.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartBar.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartBar.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartBar.Axis.X.LineThickness = 1
        Me.UChartBar.Axis.X.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartBar.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChartBar.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartBar.Axis.X.MajorGridLines.Visible = True
        Me.UChartBar.Axis.X.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartBar.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChartBar.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartBar.Axis.X.MinorGridLines.Visible = False
        Me.UChartBar.Axis.X.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChartBar.Axis.X.Visible = True
        Me.UChartBar.Axis.X2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartBar.Axis.X2.Labels.FontColor = System.Drawing.Color.Gray
        Me.UChartBar.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.UChartBar.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.UChartBar.Axis.X2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartBar.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.UChartBar.Axis.X2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartBar.Axis.X2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.UChartBar.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Center
        Me.UChartBar.Axis.X2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartBar.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartBar.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartBar.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartBar.Axis.X2.Labels.Visible = False
        Me.UChartBar.Axis.X2.LineThickness = 1
        Me.UChartBar.Axis.X2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartBar.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChartBar.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartBar.Axis.X2.MajorGridLines.Visible = True
        Me.UChartBar.Axis.X2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartBar.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChartBar.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartBar.Axis.X2.MinorGridLines.Visible = False
        Me.UChartBar.Axis.X2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChartBar.Axis.X2.Visible = False
        Me.UChartBar.Axis.Y.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartBar.Axis.Y.Labels.FontColor = System.Drawing.Color.DimGray
        Me.UChartBar.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.UChartBar.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:##.#%>"
        Me.UChartBar.Axis.Y.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartBar.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartBar.Axis.Y.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartBar.Axis.Y.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.UChartBar.Axis.Y.Labels.SeriesLabels.FormatString = ""
        Me.UChartBar.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.UChartBar.Axis.Y.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartBar.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.UChartBar.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartBar.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartBar.Axis.Y.LineThickness = 1
        Me.UChartBar.Axis.Y.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartBar.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChartBar.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartBar.Axis.Y.MajorGridLines.Visible = True
        Me.UChartBar.Axis.Y.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartBar.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChartBar.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartBar.Axis.Y.MinorGridLines.Visible = False
        Me.UChartBar.Axis.Y.TickmarkInterval = 20
        Me.UChartBar.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChartBar.Axis.Y.Visible = True
        Me.UChartBar.Axis.Y2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartBar.Axis.Y2.Labels.FontColor = System.Drawing.Color.Gray
        Me.UChartBar.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartBar.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>"
        Me.UChartBar.Axis.Y2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartBar.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartBar.Axis.Y2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartBar.Axis.Y2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.UChartBar.Axis.Y2.Labels.SeriesLabels.FormatString = ""
        Me.UChartBar.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartBar.Axis.Y2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartBar.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.UChartBar.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartBar.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartBar.Axis.Y2.Labels.Visible = False
        Me.UChartBar.Axis.Y2.LineThickness = 1
        Me.UChartBar.Axis.Y2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartBar.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChartBar.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartBar.Axis.Y2.MajorGridLines.Visible = True
        Me.UChartBar.Axis.Y2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartBar.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChartBar.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartBar.Axis.Y2.MinorGridLines.Visible = False
        Me.UChartBar.Axis.Y2.TickmarkInterval = 20
        Me.UChartBar.Axis.Y2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChartBar.Axis.Y2.Visible = False
        Me.UChartBar.Axis.Z.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartBar.Axis.Z.Labels.FontColor = System.Drawing.Color.DimGray
        Me.UChartBar.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartBar.Axis.Z.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.UChartBar.Axis.Z.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartBar.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartBar.Axis.Z.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartBar.Axis.Z.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.UChartBar.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartBar.Axis.Z.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartBar.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartBar.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartBar.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartBar.Axis.Z.Labels.Visible = False
        Me.UChartBar.Axis.Z.LineThickness = 1
        Me.UChartBar.Axis.Z.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartBar.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChartBar.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartBar.Axis.Z.MajorGridLines.Visible = True
        Me.UChartBar.Axis.Z.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartBar.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChartBar.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartBar.Axis.Z.MinorGridLines.Visible = False
        Me.UChartBar.Axis.Z.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChartBar.Axis.Z.Visible = False
        Me.UChartBar.Axis.Z2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartBar.Axis.Z2.Labels.FontColor = System.Drawing.Color.Gray
        Me.UChartBar.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartBar.Axis.Z2.Labels.ItemFormatString = ""
        Me.UChartBar.Axis.Z2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartBar.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartBar.Axis.Z2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartBar.Axis.Z2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.UChartBar.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartBar.Axis.Z2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartBar.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartBar.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartBar.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartBar.Axis.Z2.Labels.Visible = False
        Me.UChartBar.Axis.Z2.LineThickness = 1
        Me.UChartBar.Axis.Z2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartBar.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChartBar.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartBar.Axis.Z2.MajorGridLines.Visible = True
        Me.UChartBar.Axis.Z2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartBar.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChartBar.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartBar.Axis.Z2.MinorGridLines.Visible = False
        Me.UChartBar.Axis.Z2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChartBar.Axis.Z2.Visible = False
        Me.UChartBar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.UChartBar.ColorModel.AlphaLevel = CType(150, Byte)
        Me.UChartBar.ColorModel.ColorBegin = System.Drawing.Color.Pink
        Me.UChartBar.ColorModel.ColorEnd = System.Drawing.Color.DarkRed
        Me.UChartBar.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear
        Me.UChartBar.Data.DataMember = "Band 0"
        Me.UChartBar.Data.SwapRowsAndColumns = True
        Me.UChartBar.Data.UseRowLabelsColumn = True
        Me.UChartBar.DataMember = "Band 0"
        Me.UChartBar.DataSource = Me.UDSGraph
        Me.UChartBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UChartBar.Effects.Effects.Add(GradientEffect13)
        Me.UChartBar.Location = New System.Drawing.Point(0, 202)
        Me.UChartBar.Name = "UChartBar"
        Me.UChartBar.Size = New System.Drawing.Size(786, 428)
        Me.UChartBar.TabIndex = 5
        Me.UChartBar.TitleTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.UChartBar.TitleTop.Text = "Return on transactions by dealer"
        Me.UChartBar.Tooltips.HighlightFillColor = System.Drawing.Color.DimGray
        Me.UChartBar.Tooltips.HighlightOutlineColor = System.Drawing.Color.DarkGray
        Me.UChartBar.Visible = False
        '
        'UChartEstate
        '
        Me.UChartEstate.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.PieChart
        Me.UChartEstate.Axis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        PaintElement3.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.SolidFill
        PaintElement3.Fill = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.UChartEstate.Axis.PE = PaintElement3
        Me.UChartEstate.Axis.X.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartEstate.Axis.X.Labels.FontColor = System.Drawing.Color.DimGray
        Me.UChartEstate.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartEstate.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.UChartEstate.Axis.X.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartEstate.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartEstate.Axis.X.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartEstate.Axis.X.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.UChartEstate.Axis.X.Labels.SeriesLabels.FormatString = ""
        Me.UChartEstate.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartEstate.Axis.X.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartEstate.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartEstate.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartEstate.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartEstate.Axis.X.LineThickness = 1
        Me.UChartEstate.Axis.X.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartEstate.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChartEstate.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartEstate.Axis.X.MajorGridLines.Visible = True
        Me.UChartEstate.Axis.X.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartEstate.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChartEstate.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartEstate.Axis.X.MinorGridLines.Visible = False
        Me.UChartEstate.Axis.X.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChartEstate.Axis.X.Visible = True
        Me.UChartEstate.Axis.X2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartEstate.Axis.X2.Labels.FontColor = System.Drawing.Color.Gray
        Me.UChartEstate.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartEstate.Axis.X2.Labels.ItemFormatString = ""
        Me.UChartEstate.Axis.X2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartEstate.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartEstate.Axis.X2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartEstate.Axis.X2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.UChartEstate.Axis.X2.Labels.SeriesLabels.FormatString = ""
        Me.UChartEstate.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartEstate.Axis.X2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartEstate.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartEstate.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartEstate.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartEstate.Axis.X2.Labels.Visible = False
        Me.UChartEstate.Axis.X2.LineThickness = 1
        Me.UChartEstate.Axis.X2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartEstate.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChartEstate.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartEstate.Axis.X2.MajorGridLines.Visible = True
        Me.UChartEstate.Axis.X2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartEstate.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChartEstate.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartEstate.Axis.X2.MinorGridLines.Visible = False
        Me.UChartEstate.Axis.X2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChartEstate.Axis.X2.Visible = False
        Me.UChartEstate.Axis.Y.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartEstate.Axis.Y.Labels.FontColor = System.Drawing.Color.DimGray
        Me.UChartEstate.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartEstate.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>"
        Me.UChartEstate.Axis.Y.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartEstate.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartEstate.Axis.Y.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartEstate.Axis.Y.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.UChartEstate.Axis.Y.Labels.SeriesLabels.FormatString = ""
        Me.UChartEstate.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartEstate.Axis.Y.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartEstate.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartEstate.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartEstate.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartEstate.Axis.Y.LineThickness = 1
        Me.UChartEstate.Axis.Y.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartEstate.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChartEstate.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartEstate.Axis.Y.MajorGridLines.Visible = True
        Me.UChartEstate.Axis.Y.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartEstate.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChartEstate.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartEstate.Axis.Y.MinorGridLines.Visible = False
        Me.UChartEstate.Axis.Y.TickmarkInterval = 10
        Me.UChartEstate.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChartEstate.Axis.Y.Visible = True
        Me.UChartEstate.Axis.Y2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartEstate.Axis.Y2.Labels.FontColor = System.Drawing.Color.Gray
        Me.UChartEstate.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartEstate.Axis.Y2.Labels.ItemFormatString = ""
        Me.UChartEstate.Axis.Y2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartEstate.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartEstate.Axis.Y2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartEstate.Axis.Y2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.UChartEstate.Axis.Y2.Labels.SeriesLabels.FormatString = ""
        Me.UChartEstate.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartEstate.Axis.Y2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartEstate.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartEstate.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartEstate.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartEstate.Axis.Y2.Labels.Visible = False
        Me.UChartEstate.Axis.Y2.LineThickness = 1
        Me.UChartEstate.Axis.Y2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartEstate.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChartEstate.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartEstate.Axis.Y2.MajorGridLines.Visible = True
        Me.UChartEstate.Axis.Y2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartEstate.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChartEstate.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartEstate.Axis.Y2.MinorGridLines.Visible = False
        Me.UChartEstate.Axis.Y2.TickmarkInterval = 10
        Me.UChartEstate.Axis.Y2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChartEstate.Axis.Y2.Visible = False
        Me.UChartEstate.Axis.Z.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartEstate.Axis.Z.Labels.FontColor = System.Drawing.Color.DimGray
        Me.UChartEstate.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartEstate.Axis.Z.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.UChartEstate.Axis.Z.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartEstate.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartEstate.Axis.Z.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartEstate.Axis.Z.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.UChartEstate.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartEstate.Axis.Z.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartEstate.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartEstate.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartEstate.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartEstate.Axis.Z.Labels.Visible = False
        Me.UChartEstate.Axis.Z.LineThickness = 1
        Me.UChartEstate.Axis.Z.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartEstate.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChartEstate.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartEstate.Axis.Z.MajorGridLines.Visible = True
        Me.UChartEstate.Axis.Z.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartEstate.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChartEstate.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartEstate.Axis.Z.MinorGridLines.Visible = False
        Me.UChartEstate.Axis.Z.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChartEstate.Axis.Z.Visible = False
        Me.UChartEstate.Axis.Z2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartEstate.Axis.Z2.Labels.FontColor = System.Drawing.Color.Gray
        Me.UChartEstate.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartEstate.Axis.Z2.Labels.ItemFormatString = ""
        Me.UChartEstate.Axis.Z2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartEstate.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartEstate.Axis.Z2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartEstate.Axis.Z2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.UChartEstate.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartEstate.Axis.Z2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartEstate.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartEstate.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartEstate.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartEstate.Axis.Z2.Labels.Visible = False
        Me.UChartEstate.Axis.Z2.LineThickness = 1
        Me.UChartEstate.Axis.Z2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartEstate.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChartEstate.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartEstate.Axis.Z2.MajorGridLines.Visible = True
        Me.UChartEstate.Axis.Z2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartEstate.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChartEstate.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartEstate.Axis.Z2.MinorGridLines.Visible = False
        Me.UChartEstate.Axis.Z2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChartEstate.Axis.Z2.Visible = False
        Me.UChartEstate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.UChartEstate.ColorModel.AlphaLevel = CType(150, Byte)
        Me.UChartEstate.ColorModel.ColorBegin = System.Drawing.Color.Pink
        Me.UChartEstate.ColorModel.ColorEnd = System.Drawing.Color.DarkRed
        Me.UChartEstate.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear
        Me.UChartEstate.Data.UseRowLabelsColumn = True
        Me.UChartEstate.DataSource = Me.UDSGraph
        Me.UChartEstate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UChartEstate.Effects.Effects.Add(GradientEffect14)
        Me.UChartEstate.Legend.Visible = True
        Me.UChartEstate.Location = New System.Drawing.Point(0, 202)
        Me.UChartEstate.Name = "UChartEstate"
        Me.UChartEstate.Size = New System.Drawing.Size(786, 428)
        Me.UChartEstate.TabIndex = 6
        Me.UChartEstate.TitleTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.UChartEstate.TitleTop.Text = "Distribution of Value by Heir"
        Me.UChartEstate.Tooltips.HighlightFillColor = System.Drawing.Color.DimGray
        Me.UChartEstate.Tooltips.HighlightOutlineColor = System.Drawing.Color.DarkGray
        Me.UChartEstate.Visible = False
        '
        'UChartLine
        '
        Me.UChartLine.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.LineChart
        Me.UChartLine.Axis.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        PaintElement4.ElementType = Infragistics.UltraChart.Shared.Styles.PaintElementType.SolidFill
        PaintElement4.Fill = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.UChartLine.Axis.PE = PaintElement4
        Me.UChartLine.Axis.X.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartLine.Axis.X.Labels.FontColor = System.Drawing.Color.DimGray
        Me.UChartLine.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartLine.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.UChartLine.Axis.X.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartLine.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.UChartLine.Axis.X.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartLine.Axis.X.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.UChartLine.Axis.X.Labels.SeriesLabels.FormatString = ""
        Me.UChartLine.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartLine.Axis.X.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartLine.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.UChartLine.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartLine.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartLine.Axis.X.LineThickness = 1
        Me.UChartLine.Axis.X.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartLine.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChartLine.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartLine.Axis.X.MajorGridLines.Visible = True
        Me.UChartLine.Axis.X.Margin.Far.Value = 7.317073170731707
        Me.UChartLine.Axis.X.Margin.Near.Value = 4.878048780487805
        Me.UChartLine.Axis.X.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartLine.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChartLine.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartLine.Axis.X.MinorGridLines.Visible = False
        Me.UChartLine.Axis.X.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChartLine.Axis.X.Visible = True
        Me.UChartLine.Axis.X2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartLine.Axis.X2.Labels.FontColor = System.Drawing.Color.Gray
        Me.UChartLine.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.UChartLine.Axis.X2.Labels.ItemFormatString = "<ITEM_LABEL>"
        Me.UChartLine.Axis.X2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartLine.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.UChartLine.Axis.X2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartLine.Axis.X2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.UChartLine.Axis.X2.Labels.SeriesLabels.FormatString = ""
        Me.UChartLine.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.UChartLine.Axis.X2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartLine.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.VerticalLeftFacing
        Me.UChartLine.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartLine.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartLine.Axis.X2.Labels.Visible = False
        Me.UChartLine.Axis.X2.LineThickness = 1
        Me.UChartLine.Axis.X2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartLine.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChartLine.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartLine.Axis.X2.MajorGridLines.Visible = True
        Me.UChartLine.Axis.X2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartLine.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChartLine.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartLine.Axis.X2.MinorGridLines.Visible = False
        Me.UChartLine.Axis.X2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChartLine.Axis.X2.Visible = False
        Me.UChartLine.Axis.Y.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartLine.Axis.Y.Labels.FontColor = System.Drawing.Color.DimGray
        Me.UChartLine.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.UChartLine.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>"
        Me.UChartLine.Axis.Y.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartLine.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartLine.Axis.Y.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartLine.Axis.Y.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.UChartLine.Axis.Y.Labels.SeriesLabels.FormatString = ""
        Me.UChartLine.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far
        Me.UChartLine.Axis.Y.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartLine.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartLine.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartLine.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartLine.Axis.Y.LineThickness = 1
        Me.UChartLine.Axis.Y.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartLine.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChartLine.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartLine.Axis.Y.MajorGridLines.Visible = True
        Me.UChartLine.Axis.Y.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartLine.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChartLine.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartLine.Axis.Y.MinorGridLines.Visible = False
        Me.UChartLine.Axis.Y.TickmarkInterval = 40
        Me.UChartLine.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChartLine.Axis.Y.Visible = True
        Me.UChartLine.Axis.Y2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartLine.Axis.Y2.Labels.FontColor = System.Drawing.Color.Gray
        Me.UChartLine.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartLine.Axis.Y2.Labels.ItemFormatString = "<DATA_VALUE:00.##>"
        Me.UChartLine.Axis.Y2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartLine.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartLine.Axis.Y2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartLine.Axis.Y2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.UChartLine.Axis.Y2.Labels.SeriesLabels.FormatString = ""
        Me.UChartLine.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartLine.Axis.Y2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartLine.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartLine.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartLine.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartLine.Axis.Y2.Labels.Visible = False
        Me.UChartLine.Axis.Y2.LineThickness = 1
        Me.UChartLine.Axis.Y2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartLine.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChartLine.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartLine.Axis.Y2.MajorGridLines.Visible = True
        Me.UChartLine.Axis.Y2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartLine.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChartLine.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartLine.Axis.Y2.MinorGridLines.Visible = False
        Me.UChartLine.Axis.Y2.TickmarkInterval = 40
        Me.UChartLine.Axis.Y2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChartLine.Axis.Y2.Visible = False
        Me.UChartLine.Axis.Z.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartLine.Axis.Z.Labels.FontColor = System.Drawing.Color.DimGray
        Me.UChartLine.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartLine.Axis.Z.Labels.ItemFormatString = "<DATA_VALUE:00.##>"
        Me.UChartLine.Axis.Z.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartLine.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartLine.Axis.Z.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartLine.Axis.Z.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray
        Me.UChartLine.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartLine.Axis.Z.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartLine.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartLine.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartLine.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartLine.Axis.Z.Labels.Visible = False
        Me.UChartLine.Axis.Z.LineThickness = 1
        Me.UChartLine.Axis.Z.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartLine.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChartLine.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartLine.Axis.Z.MajorGridLines.Visible = True
        Me.UChartLine.Axis.Z.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartLine.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChartLine.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartLine.Axis.Z.MinorGridLines.Visible = False
        Me.UChartLine.Axis.Z.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChartLine.Axis.Z.Visible = False
        Me.UChartLine.Axis.Z2.Labels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartLine.Axis.Z2.Labels.FontColor = System.Drawing.Color.Gray
        Me.UChartLine.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartLine.Axis.Z2.Labels.ItemFormatString = "<DATA_VALUE:00.##>"
        Me.UChartLine.Axis.Z2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartLine.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartLine.Axis.Z2.Labels.SeriesLabels.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.UChartLine.Axis.Z2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray
        Me.UChartLine.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near
        Me.UChartLine.Axis.Z2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto
        Me.UChartLine.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal
        Me.UChartLine.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartLine.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center
        Me.UChartLine.Axis.Z2.Labels.Visible = False
        Me.UChartLine.Axis.Z2.LineThickness = 1
        Me.UChartLine.Axis.Z2.MajorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartLine.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro
        Me.UChartLine.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartLine.Axis.Z2.MajorGridLines.Visible = True
        Me.UChartLine.Axis.Z2.MinorGridLines.AlphaLevel = CType(255, Byte)
        Me.UChartLine.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray
        Me.UChartLine.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.Dot
        Me.UChartLine.Axis.Z2.MinorGridLines.Visible = False
        Me.UChartLine.Axis.Z2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart
        Me.UChartLine.Axis.Z2.Visible = False
        Me.UChartLine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.UChartLine.ColorModel.AlphaLevel = CType(150, Byte)
        Me.UChartLine.ColorModel.ColorBegin = System.Drawing.Color.Pink
        Me.UChartLine.ColorModel.ColorEnd = System.Drawing.Color.DarkRed
        Me.UChartLine.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomLinear
        Me.UChartLine.Data.DataMember = "Band 0"
        Me.UChartLine.Data.UseRowLabelsColumn = True
        Me.UChartLine.DataMember = "Band 0"
        Me.UChartLine.DataSource = Me.UDSGraph
        Me.UChartLine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UChartLine.Effects.Effects.Add(GradientEffect15)
        Me.UChartLine.Legend.DataAssociation = Infragistics.UltraChart.Shared.Styles.ChartTypeData.SplitData
        Me.UChartLine.Legend.Visible = True
        Me.UChartLine.Location = New System.Drawing.Point(0, 202)
        Me.UChartLine.Name = "UChartLine"
        Me.UChartLine.Size = New System.Drawing.Size(786, 428)
        Me.UChartLine.TabIndex = 7
        Me.UChartLine.TitleTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.UChartLine.TitleTop.Text = "Market Values vs Time"
        Me.UChartLine.Tooltips.HighlightFillColor = System.Drawing.Color.DimGray
        Me.UChartLine.Tooltips.HighlightOutlineColor = System.Drawing.Color.DarkGray
        Me.UChartLine.Visible = False
        '
        'UGBChangePath
        '
        Appearance57.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance57.BackColor2 = System.Drawing.Color.Teal
        Appearance57.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UGBChangePath.Appearance = Appearance57
        Me.UGBChangePath.Controls.Add(Me.UTENewPath)
        Me.UGBChangePath.Controls.Add(Me.ULStatus3)
        Me.UGBChangePath.Controls.Add(Me.UltraButton1)
        Me.UGBChangePath.Controls.Add(Me.UTEOldPath)
        Appearance58.FontData.SizeInPoints = 10.0!
        Appearance58.ForeColor = System.Drawing.Color.White
        Me.UGBChangePath.HeaderAppearance = Appearance58
        Me.UGBChangePath.Location = New System.Drawing.Point(0, 0)
        Me.UGBChangePath.Name = "UGBChangePath"
        Me.UGBChangePath.Size = New System.Drawing.Size(783, 196)
        Me.UGBChangePath.TabIndex = 9
        Me.UGBChangePath.Text = "Change Path of User Attachments - Pictures and RTF Documents"
        Me.UGBChangePath.Visible = False
        '
        'UTENewPath
        '
        Me.UTENewPath.Location = New System.Drawing.Point(147, 71)
        Me.UTENewPath.Name = "UTENewPath"
        Me.UTENewPath.Size = New System.Drawing.Size(515, 21)
        Me.UTENewPath.TabIndex = 1
        Me.UTENewPath.Text = "enter new path"
        '
        'ULStatus3
        '
        Appearance59.BackColor = System.Drawing.Color.Transparent
        Me.ULStatus3.Appearance = Appearance59
        Me.ULStatus3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ULStatus3.Location = New System.Drawing.Point(45, 145)
        Me.ULStatus3.Name = "ULStatus3"
        Me.ULStatus3.Size = New System.Drawing.Size(558, 29)
        Me.ULStatus3.TabIndex = 20
        Me.ULStatus3.Text = "Updating - Please Wait"
        Me.ULStatus3.Visible = False
        '
        'UltraButton1
        '
        Me.UltraButton1.Location = New System.Drawing.Point(255, 106)
        Me.UltraButton1.Name = "UltraButton1"
        Me.UltraButton1.Size = New System.Drawing.Size(268, 26)
        Me.UltraButton1.TabIndex = 2
        Me.UltraButton1.Text = "Change Path"
        '
        'UTEOldPath
        '
        Me.UTEOldPath.Location = New System.Drawing.Point(147, 42)
        Me.UTEOldPath.Name = "UTEOldPath"
        Me.UTEOldPath.Size = New System.Drawing.Size(515, 21)
        Me.UTEOldPath.TabIndex = 0
        Me.UTEOldPath.Text = "enter old path"
        '
        'UDSCollectible
        '
        UltraDataColumn3.DataType = GetType(Integer)
        UltraDataColumn5.DataType = GetType(Integer)
        UltraDataColumn9.DataType = GetType(Integer)
        UltraDataColumn12.DataType = GetType(Integer)
        UltraDataColumn13.DataType = GetType(Integer)
        UltraDataColumn30.DataType = GetType(Boolean)
        UltraDataColumn31.DataType = GetType(Boolean)
        UltraDataColumn32.DataType = GetType(Boolean)
        UltraDataColumn33.DataType = GetType(Boolean)
        UltraDataColumn38.DataType = GetType(Integer)
        Me.UDSCollectible.Band.Columns.AddRange(New Object() {UltraDataColumn3, UltraDataColumn4, UltraDataColumn5, UltraDataColumn9, UltraDataColumn12, UltraDataColumn13, UltraDataColumn14, UltraDataColumn8, UltraDataColumn15, UltraDataColumn30, UltraDataColumn31, UltraDataColumn32, UltraDataColumn33, UltraDataColumn34, UltraDataColumn35, UltraDataColumn36, UltraDataColumn37, UltraDataColumn38})
        Me.UDSCollectible.Band.Key = "Fields"
        '
        'CollectionProcessing
        '
        Me.ClientSize = New System.Drawing.Size(786, 630)
        Me.Controls.Add(Me.UGBChangePath)
        Me.Controls.Add(Me.UChartLine)
        Me.Controls.Add(Me.UChartEstate)
        Me.Controls.Add(Me.UChartBar)
        Me.Controls.Add(Me.UChart)
        Me.Controls.Add(Me.UltraGrid1)
        Me.Controls.Add(Me.UGBFunctions)
        Me.Name = "CollectionProcessing"
        CType(Me.UGBFunctions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBFunctions.ResumeLayout(False)
        CType(Me.UGBBuySell, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBBuySell.ResumeLayout(False)
        Me.UGBBuySell.PerformLayout()
        CType(Me.UNEBSValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEBSGrade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEBSValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEBSRaw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEBSCert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBStorage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBStorage.ResumeLayout(False)
        Me.UGBStorage.PerformLayout()
        CType(Me.UNEStoreValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEStoreCountry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEStoreValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEStoreRaw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEStoreCert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UOptStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBWantList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBWantList.ResumeLayout(False)
        Me.UGBWantList.PerformLayout()
        CType(Me.UCEWantOption3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEWantOption2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEWantOption1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEWantOption0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UOptWantList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTEBudget, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBProcess, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBProcess.ResumeLayout(False)
        CType(Me.UDSCollections, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSFunctions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSGraph, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UChartBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UChartEstate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UChartLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSParameters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBChangePath, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBChangePath.ResumeLayout(False)
        Me.UGBChangePath.PerformLayout()
        CType(Me.UTENewPath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTEOldPath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSCollectible, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
