Imports DisplayWin
Imports Infragistics.Win.UltraWinDataSource
Partial Public Class DisplaySpec
    Inherits DisplayWin.DisplayWin


#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Coin")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("V1")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("V2")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("V3")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("V4")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("V5")
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("V6")
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("V7")
        Dim UltraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("V8")
        Dim UltraDataColumn10 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Active")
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
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UDSSilver = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UGBCalcCrackout = New Infragistics.Win.Misc.UltraGroupBox
        Me.btnCalculate = New System.Windows.Forms.Button
        Me.txtBoxExpectedValue = New System.Windows.Forms.TextBox
        Me.lblResult = New Infragistics.Win.Misc.UltraLabel
        Me.uneProbLow = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.uneProbCurrent = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.uneProbHigh = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.uneLowerGrade = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.uneCurrentGrade = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.uneHighGrade = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.UGBCalcGrade = New Infragistics.Win.Misc.UltraGroupBox
        Me.ulRGrade = New Infragistics.Win.Misc.UltraLabel
        Me.ulOGrade = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel
        Me.uneRSP = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.uneOSP = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel
        Me.uneREye = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.uneRLuster = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.uneRStrike = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.uneOEye = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.uneOLuster = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.uneOStrike = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel
        Me.UGBBullion = New Infragistics.Win.Misc.UltraGroupBox
        Me.optBullion = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraLabel19 = New Infragistics.Win.Misc.UltraLabel
        Me.uneSpotPrice = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UGBAnalyzeBA = New Infragistics.Win.Misc.UltraGroupBox
        Me.UGBGraphBA = New Infragistics.Win.Misc.UltraGroupBox
        Me.UBPrintGraphAnalyze = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.UNEEndYearBA = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel31 = New Infragistics.Win.Misc.UltraLabel
        Me.UNEStartYearBA = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel30 = New Infragistics.Win.Misc.UltraLabel
        Me.UGBCalcVals = New Infragistics.Win.Misc.UltraGroupBox
        Me.UNESpotGrowth = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UNEYears = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UNEEndAssetValue = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel27 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel28 = New Infragistics.Win.Misc.UltraLabel
        Me.ULAssetROI = New Infragistics.Win.Misc.UltraLabel
        Me.btnCalculateROI = New System.Windows.Forms.Button
        Me.UltraLabel18 = New Infragistics.Win.Misc.UltraLabel
        Me.UNETransactBuy = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UNEAnnualCost = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UNETransactSell = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UNEInitialValue = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel20 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel21 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel26 = New Infragistics.Win.Misc.UltraLabel
        Me.UDSGold = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraNumericEditor10 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.grdCrack = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UGCaution = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel17 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel16 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel15 = New Infragistics.Win.Misc.UltraLabel
        Me.UDSHistory = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.ULChart = New Infragistics.Win.UltraWinChart.UltraChart
        Me.UDSGraph = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UDSResults = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UGBGraphHistory = New Infragistics.Win.Misc.UltraGroupBox
        Me.UBPrintGraphHistory = New System.Windows.Forms.Button
        Me.UBGraphHistory = New System.Windows.Forms.Button
        Me.UNEGraphHistoryStop = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel32 = New Infragistics.Win.Misc.UltraLabel
        Me.UNEGraphHistoryStart = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel29 = New Infragistics.Win.Misc.UltraLabel
        Me.UDSContent = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UGBPieCharts = New Infragistics.Win.Misc.UltraGroupBox
        Me.UBPrintTable = New System.Windows.Forms.Button
        Me.UBPrintGraph = New System.Windows.Forms.Button
        Me.ULChartPie = New Infragistics.Win.UltraWinChart.UltraChart
        Me.UBPieGraph = New System.Windows.Forms.Button
        Me.UOptMetal = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UOptBreakdown = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UPPChart = New Infragistics.Win.Printing.UltraPrintPreviewDialog(Me.components)
        Me.UPPDocument = New Infragistics.Win.Printing.UltraPrintDocument(Me.components)
        CType(Me.UDSSilver, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.UGBCalcCrackout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBCalcCrackout.SuspendLayout()
        CType(Me.uneProbLow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uneProbCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uneProbHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uneLowerGrade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uneCurrentGrade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uneHighGrade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBCalcGrade, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBCalcGrade.SuspendLayout()
        CType(Me.uneRSP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uneOSP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uneREye, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uneRLuster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uneRStrike, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uneOEye, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uneOLuster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uneOStrike, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBBullion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBBullion.SuspendLayout()
        CType(Me.optBullion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uneSpotPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBAnalyzeBA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBAnalyzeBA.SuspendLayout()
        CType(Me.UGBGraphBA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBGraphBA.SuspendLayout()
        CType(Me.UNEEndYearBA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEStartYearBA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBCalcVals, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBCalcVals.SuspendLayout()
        CType(Me.UNESpotGrowth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEYears, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEEndAssetValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNETransactBuy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEAnnualCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNETransactSell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEInitialValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSGold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraNumericEditor10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCrack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGCaution, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGCaution.SuspendLayout()
        CType(Me.UDSHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ULChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBGraphHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBGraphHistory.SuspendLayout()
        CType(Me.UNEGraphHistoryStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEGraphHistoryStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSContent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBPieCharts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBPieCharts.SuspendLayout()
        CType(Me.ULChartPie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UOptMetal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UOptBreakdown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraDataColumn1
        '
        UltraDataColumn1.ReadOnly = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraDataColumn2
        '
        UltraDataColumn2.DataType = GetType(Decimal)
        '
        'UltraDataColumn3
        '
        UltraDataColumn3.DataType = GetType(Decimal)
        '
        'UDSSilver
        '
        Me.UDSSilver.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn3, UltraDataColumn4, UltraDataColumn5, UltraDataColumn6, UltraDataColumn7, UltraDataColumn8, UltraDataColumn9, UltraDataColumn10})
        Me.UDSSilver.Band.Key = "Crack-Out Calculator"
        Me.UDSSilver.Rows.AddRange(New Object() {New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "     Spot Price -->"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "US Silver Eagle 1 oz .999 Fine", "V1", New Decimal(New Integer() {1, 0, 0, 0}), "Active", "B"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "US 50c .400 Fine", "V1", New Decimal(New Integer() {148, 0, 0, 196608}), "Active", "A"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "US $1 .400 Fine", "V1", New Decimal(New Integer() {316, 0, 0, 196608}), "Active", "A"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "US 10c .900 Fine (Pre-1965)", "V1", New Decimal(New Integer() {72, 0, 0, 196608}), "Active", "A"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "US 25c .900 Fine (Pre-1965)", "V1", New Decimal(New Integer() {181, 0, 0, 196608}), "Active", "A"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "US 50c .900 Fine (Pre-1965)", "V1", New Decimal(New Integer() {361, 0, 0, 196608}), "Active", "A"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "US $1 .900 Fine (Pre-1965)", "V1", New Decimal(New Integer() {773, 0, 0, 196608}), "Active", "A"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Austrian Philharmonic 1oz  .999 Fine", "V1", New Decimal(New Integer() {1, 0, 0, 0}), "Active", "B"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Australia Lunar 1 oz .999", "V1", New Decimal(New Integer() {1, 0, 0, 0}), "Active", "B"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Australia Lunar 1/2 oz .999", "V1", New Decimal(New Integer() {5, 0, 0, 65536}), "Active", "B"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Australia Lunar 1/4 oz .999", "V1", New Decimal(New Integer() {25, 0, 0, 131072}), "Active", "B"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Canada Maple Leaf 1 oz .9999 Fine", "V1", New Decimal(New Integer() {1, 0, 0, 0}), "Active", "A"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "China Panda 1oz .999 Fine", "V1", New Decimal(New Integer() {1, 0, 0, 0}), "Active", "B"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Great Britain Britannia 16.22g .958 Fine", "V1", New Decimal(New Integer() {5, 0, 0, 65536}), "Active", "B"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Great Britain Britannia 8.11g .958 Fine", "V1", New Decimal(New Integer() {25, 0, 0, 131072}), "Active", "B"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Great Britain Britannia 32.54g .958 Fine", "V1", New Decimal(New Integer() {1, 0, 0, 0}), "Active", "B"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Mexico Libertad 1 oz .999 Fine", "V1", New Decimal(New Integer() {1, 0, 0, 0}), "Active", "B"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Mexico Libertad 1/2 oz .999 Fine", "V1", New Decimal(New Integer() {5, 0, 0, 65536}), "Active", "B"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Mexico Libertad 1/4 oz .999 Fine", "V1", New Decimal(New Integer() {25, 0, 0, 131072}), "Active", "B"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Mexico Libertad 1/10 oz .999 Fine", "V1", New Decimal(New Integer() {1, 0, 0, 65536}), "Active", "B"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Mexico Libertad 1/20 oz .999 Fine", "V1", New Decimal(New Integer() {5, 0, 0, 131072}), "Active", "B"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Canada 10c .800 Fine (1920-1967)", "V1", New Decimal(New Integer() {64, 0, 0, 196608}), "Active", "S"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Canada 25c .800 Fine  (1920-1967)", "V1", New Decimal(New Integer() {161, 0, 0, 196608}), "Active", "S"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Canada 50c .800 Fine  (1920-1967)", "V1", New Decimal(New Integer() {321, 0, 0, 196608}), "Active", "S"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Canada $1 .800 Fine  (1935-1967)", "V1", New Decimal(New Integer() {687, 0, 0, 196608}), "Active", "S"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Canada 10c .400 Fine (1967 & 1968)", "V1", New Decimal(New Integer() {32, 0, 0, 196608}), "Active", "S"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Coin", "Canada 25c .400 Fine (1967 & 1968)", "V1", New Decimal(New Integer() {805, 0, 0, 262144}), "Active", "S"})})
        '
        'UltraGroupBox1
        '
        Appearance13.BorderColor = System.Drawing.SystemColors.Control
        Appearance13.BorderColor3DBase = System.Drawing.SystemColors.Control
        Me.UltraGroupBox1.Appearance = Appearance13
        Me.UltraGroupBox1.BackColorInternal = System.Drawing.Color.Transparent
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.HeaderLine
        Me.UltraGroupBox1.Controls.Add(Me.UGBCalcCrackout)
        Me.UltraGroupBox1.Controls.Add(Me.UGBCalcGrade)
        Me.UltraGroupBox1.Controls.Add(Me.UGBBullion)
        Me.UltraGroupBox1.Controls.Add(Me.UGBAnalyzeBA)
        Me.UltraGroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(880, 216)
        Me.UltraGroupBox1.TabIndex = 4
        '
        'UGBCalcCrackout
        '
        Appearance14.BackColor = System.Drawing.Color.OldLace
        Me.UGBCalcCrackout.Appearance = Appearance14
        Me.UGBCalcCrackout.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Etched
        Me.UGBCalcCrackout.Controls.Add(Me.btnCalculate)
        Me.UGBCalcCrackout.Controls.Add(Me.txtBoxExpectedValue)
        Me.UGBCalcCrackout.Controls.Add(Me.lblResult)
        Me.UGBCalcCrackout.Controls.Add(Me.uneProbLow)
        Me.UGBCalcCrackout.Controls.Add(Me.uneProbCurrent)
        Me.UGBCalcCrackout.Controls.Add(Me.uneProbHigh)
        Me.UGBCalcCrackout.Controls.Add(Me.UltraLabel5)
        Me.UGBCalcCrackout.Controls.Add(Me.UltraLabel4)
        Me.UGBCalcCrackout.Controls.Add(Me.uneLowerGrade)
        Me.UGBCalcCrackout.Controls.Add(Me.uneCurrentGrade)
        Me.UGBCalcCrackout.Controls.Add(Me.uneHighGrade)
        Me.UGBCalcCrackout.Controls.Add(Me.UltraLabel3)
        Me.UGBCalcCrackout.Controls.Add(Me.UltraLabel2)
        Me.UGBCalcCrackout.Controls.Add(Me.UltraLabel1)
        Me.UGBCalcCrackout.Location = New System.Drawing.Point(0, 0)
        Me.UGBCalcCrackout.Name = "UGBCalcCrackout"
        Me.UGBCalcCrackout.Size = New System.Drawing.Size(616, 200)
        Me.UGBCalcCrackout.TabIndex = 14
        '
        'btnCalculate
        '
        Me.btnCalculate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCalculate.Location = New System.Drawing.Point(264, 168)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(96, 24)
        Me.btnCalculate.TabIndex = 24
        Me.btnCalculate.Text = "Calculate"
        '
        'txtBoxExpectedValue
        '
        Me.txtBoxExpectedValue.Enabled = False
        Me.txtBoxExpectedValue.Location = New System.Drawing.Point(152, 168)
        Me.txtBoxExpectedValue.Name = "txtBoxExpectedValue"
        Me.txtBoxExpectedValue.Size = New System.Drawing.Size(96, 22)
        Me.txtBoxExpectedValue.TabIndex = 23
        Me.txtBoxExpectedValue.Text = "0"
        Me.txtBoxExpectedValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblResult
        '
        Me.lblResult.Location = New System.Drawing.Point(32, 168)
        Me.lblResult.Name = "lblResult"
        Me.lblResult.Size = New System.Drawing.Size(120, 24)
        Me.lblResult.TabIndex = 22
        Me.lblResult.Text = "Expected Value"
        '
        'uneProbLow
        '
        Appearance1.TextHAlignAsString = "Center"
        Me.uneProbLow.Appearance = Appearance1
        Appearance2.TextHAlignAsString = "Center"
        Me.uneProbLow.ButtonAppearance = Appearance2
        Me.uneProbLow.FormatString = "#0"
        Me.uneProbLow.Location = New System.Drawing.Point(264, 112)
        Me.uneProbLow.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiteralsWithPadding
        Me.uneProbLow.MaxValue = 100
        Me.uneProbLow.MinValue = 0
        Me.uneProbLow.Name = "uneProbLow"
        Me.uneProbLow.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.uneProbLow.Size = New System.Drawing.Size(104, 24)
        Me.uneProbLow.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.uneProbLow.SpinWrap = True
        Me.uneProbLow.TabIndex = 21
        '
        'uneProbCurrent
        '
        Appearance3.TextHAlignAsString = "Center"
        Me.uneProbCurrent.Appearance = Appearance3
        Appearance4.TextHAlignAsString = "Center"
        Me.uneProbCurrent.ButtonAppearance = Appearance4
        Me.uneProbCurrent.FormatString = "#0"
        Me.uneProbCurrent.Location = New System.Drawing.Point(264, 80)
        Me.uneProbCurrent.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiteralsWithPadding
        Me.uneProbCurrent.MaxValue = 100
        Me.uneProbCurrent.MinValue = 0
        Me.uneProbCurrent.Name = "uneProbCurrent"
        Me.uneProbCurrent.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.uneProbCurrent.Size = New System.Drawing.Size(104, 24)
        Me.uneProbCurrent.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.uneProbCurrent.SpinWrap = True
        Me.uneProbCurrent.TabIndex = 20
        '
        'uneProbHigh
        '
        Appearance5.TextHAlignAsString = "Center"
        Me.uneProbHigh.Appearance = Appearance5
        Appearance6.TextHAlignAsString = "Center"
        Me.uneProbHigh.ButtonAppearance = Appearance6
        Me.uneProbHigh.FormatString = "#0"
        Me.uneProbHigh.Location = New System.Drawing.Point(264, 48)
        Me.uneProbHigh.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiteralsWithPadding
        Me.uneProbHigh.MaxValue = 100
        Me.uneProbHigh.MinValue = 0
        Me.uneProbHigh.Name = "uneProbHigh"
        Me.uneProbHigh.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.uneProbHigh.Size = New System.Drawing.Size(104, 24)
        Me.uneProbHigh.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.uneProbHigh.SpinWrap = True
        Me.uneProbHigh.TabIndex = 19
        '
        'UltraLabel5
        '
        Me.UltraLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel5.Location = New System.Drawing.Point(272, 24)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(104, 23)
        Me.UltraLabel5.TabIndex = 18
        Me.UltraLabel5.Text = "Probability (%)"
        '
        'UltraLabel4
        '
        Me.UltraLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(176, 24)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(64, 23)
        Me.UltraLabel4.TabIndex = 17
        Me.UltraLabel4.Text = "Value"
        '
        'uneLowerGrade
        '
        Appearance7.TextHAlignAsString = "Center"
        Me.uneLowerGrade.Appearance = Appearance7
        Appearance8.TextHAlignAsString = "Center"
        Me.uneLowerGrade.ButtonAppearance = Appearance8
        Me.uneLowerGrade.FormatString = "$#,##0"
        Me.uneLowerGrade.Location = New System.Drawing.Point(144, 112)
        Me.uneLowerGrade.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiteralsWithPadding
        Me.uneLowerGrade.MaxValue = 100000000
        Me.uneLowerGrade.MinValue = 0
        Me.uneLowerGrade.Name = "uneLowerGrade"
        Me.uneLowerGrade.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.uneLowerGrade.Size = New System.Drawing.Size(100, 24)
        Me.uneLowerGrade.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.uneLowerGrade.SpinWrap = True
        Me.uneLowerGrade.TabIndex = 16
        '
        'uneCurrentGrade
        '
        Appearance9.TextHAlignAsString = "Center"
        Me.uneCurrentGrade.Appearance = Appearance9
        Appearance10.TextHAlignAsString = "Center"
        Me.uneCurrentGrade.ButtonAppearance = Appearance10
        Me.uneCurrentGrade.FormatString = "$#,##0"
        Me.uneCurrentGrade.Location = New System.Drawing.Point(144, 80)
        Me.uneCurrentGrade.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiteralsWithPadding
        Me.uneCurrentGrade.MaxValue = 100000000
        Me.uneCurrentGrade.MinValue = 0
        Me.uneCurrentGrade.Name = "uneCurrentGrade"
        Me.uneCurrentGrade.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.uneCurrentGrade.Size = New System.Drawing.Size(100, 24)
        Me.uneCurrentGrade.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.uneCurrentGrade.SpinWrap = True
        Me.uneCurrentGrade.TabIndex = 15
        '
        'uneHighGrade
        '
        Appearance11.TextHAlignAsString = "Center"
        Me.uneHighGrade.Appearance = Appearance11
        Appearance12.TextHAlignAsString = "Center"
        Me.uneHighGrade.ButtonAppearance = Appearance12
        Me.uneHighGrade.FormatString = "$#,##0"
        Me.uneHighGrade.Location = New System.Drawing.Point(144, 48)
        Me.uneHighGrade.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiteralsWithPadding
        Me.uneHighGrade.MaxValue = 100000000
        Me.uneHighGrade.MinValue = 0
        Me.uneHighGrade.Name = "uneHighGrade"
        Me.uneHighGrade.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.uneHighGrade.Size = New System.Drawing.Size(100, 24)
        Me.uneHighGrade.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.uneHighGrade.SpinWrap = True
        Me.uneHighGrade.TabIndex = 14
        '
        'UltraLabel3
        '
        Me.UltraLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(48, 112)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(100, 23)
        Me.UltraLabel3.TabIndex = 13
        Me.UltraLabel3.Text = "Lower Grade"
        '
        'UltraLabel2
        '
        Me.UltraLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(48, 80)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(100, 23)
        Me.UltraLabel2.TabIndex = 12
        Me.UltraLabel2.Text = "Current Grade"
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(48, 48)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(100, 23)
        Me.UltraLabel1.TabIndex = 11
        Me.UltraLabel1.Text = "Higher Grade"
        '
        'UGBCalcGrade
        '
        Appearance15.BackColor = System.Drawing.Color.OldLace
        Me.UGBCalcGrade.Appearance = Appearance15
        Me.UGBCalcGrade.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Etched
        Me.UGBCalcGrade.Controls.Add(Me.ulRGrade)
        Me.UGBCalcGrade.Controls.Add(Me.ulOGrade)
        Me.UGBCalcGrade.Controls.Add(Me.UltraLabel14)
        Me.UGBCalcGrade.Controls.Add(Me.UltraLabel13)
        Me.UGBCalcGrade.Controls.Add(Me.UltraLabel12)
        Me.UGBCalcGrade.Controls.Add(Me.uneRSP)
        Me.UGBCalcGrade.Controls.Add(Me.uneOSP)
        Me.UGBCalcGrade.Controls.Add(Me.UltraLabel11)
        Me.UGBCalcGrade.Controls.Add(Me.uneREye)
        Me.UGBCalcGrade.Controls.Add(Me.uneRLuster)
        Me.UGBCalcGrade.Controls.Add(Me.uneRStrike)
        Me.UGBCalcGrade.Controls.Add(Me.UltraLabel6)
        Me.UGBCalcGrade.Controls.Add(Me.UltraLabel7)
        Me.UGBCalcGrade.Controls.Add(Me.uneOEye)
        Me.UGBCalcGrade.Controls.Add(Me.uneOLuster)
        Me.UGBCalcGrade.Controls.Add(Me.uneOStrike)
        Me.UGBCalcGrade.Controls.Add(Me.UltraLabel8)
        Me.UGBCalcGrade.Controls.Add(Me.UltraLabel9)
        Me.UGBCalcGrade.Controls.Add(Me.UltraLabel10)
        Me.UGBCalcGrade.Location = New System.Drawing.Point(0, 0)
        Me.UGBCalcGrade.Name = "UGBCalcGrade"
        Me.UGBCalcGrade.Size = New System.Drawing.Size(440, 208)
        Me.UGBCalcGrade.TabIndex = 10
        '
        'ulRGrade
        '
        Me.ulRGrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ulRGrade.Location = New System.Drawing.Point(280, 184)
        Me.ulRGrade.Name = "ulRGrade"
        Me.ulRGrade.Size = New System.Drawing.Size(72, 23)
        Me.ulRGrade.TabIndex = 29
        Me.ulRGrade.Text = "62 (13.91)"
        '
        'ulOGrade
        '
        Me.ulOGrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ulOGrade.Location = New System.Drawing.Point(168, 184)
        Me.ulOGrade.Name = "ulOGrade"
        Me.ulOGrade.Size = New System.Drawing.Size(72, 23)
        Me.ulOGrade.TabIndex = 28
        Me.ulOGrade.Text = "62 (13.91)"
        '
        'UltraLabel14
        '
        Me.UltraLabel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel14.Location = New System.Drawing.Point(64, 184)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Size = New System.Drawing.Size(88, 23)
        Me.UltraLabel14.TabIndex = 27
        Me.UltraLabel14.Text = "Grade (Total)"
        '
        'UltraLabel13
        '
        Me.UltraLabel13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel13.Location = New System.Drawing.Point(344, 48)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(24, 23)
        Me.UltraLabel13.TabIndex = 26
        Me.UltraLabel13.Text = "x2"
        '
        'UltraLabel12
        '
        Me.UltraLabel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel12.Location = New System.Drawing.Point(232, 48)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(24, 23)
        Me.UltraLabel12.TabIndex = 25
        Me.UltraLabel12.Text = "x2"
        '
        'uneRSP
        '
        Appearance23.TextHAlignAsString = "Center"
        Me.uneRSP.Appearance = Appearance23
        Appearance16.TextHAlignAsString = "Center"
        Me.uneRSP.ButtonAppearance = Appearance16
        Me.uneRSP.FormatString = "0"
        Me.uneRSP.Location = New System.Drawing.Point(288, 48)
        Me.uneRSP.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiteralsWithPadding
        Me.uneRSP.MaxValue = 5
        Me.uneRSP.MinValue = 1
        Me.uneRSP.Name = "uneRSP"
        Me.uneRSP.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.uneRSP.Size = New System.Drawing.Size(48, 24)
        Me.uneRSP.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()

    End Sub

#End Region

End Class
