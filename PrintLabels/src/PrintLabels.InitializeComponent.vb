Partial Public Class PrintLabels
    Inherits DisplayWin.DisplayWin

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FieldName")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("StyleName")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Record")
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintLabels))
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UGB0 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel17 = New Infragistics.Win.Misc.UltraLabel
        Me.UTEStyleName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UBDeleteStyle = New Infragistics.Win.Misc.UltraButton
        Me.UBModifyStyle = New Infragistics.Win.Misc.UltraButton
        Me.UBAddStyle = New Infragistics.Win.Misc.UltraButton
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UGB1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UBModifySt = New Infragistics.Win.Misc.UltraButton
        Me.UNEPage = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.UCEHeader = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.pbPageUse = New Infragistics.Win.Misc.UltraGroupBox
        Me.UNEOffsetLeft = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UNESpaceColumn = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UNEOffsetTop = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UNESpaceRow = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UNEColumns = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UNERows = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.UNEWidth = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UNEHt = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UGB2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UBPic = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel
        Me.UNEPicWidth = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel
        Me.UNEPicLeft = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel
        Me.UNEPicHeight = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel
        Me.UNEPicTop = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UOptPicture = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UGB3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UCEIncludeLabel = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UNEFieldHeight = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UNEFieldWidth = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel16 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel15 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel
        Me.UBFont = New Infragistics.Win.Misc.UltraButton
        Me.UBColor = New Infragistics.Win.Misc.UltraButton
        Me.UBDeleteObject = New Infragistics.Win.Misc.UltraButton
        Me.UBModifyObject = New Infragistics.Win.Misc.UltraButton
        Me.UBAddObject = New Infragistics.Win.Misc.UltraButton
        Me.UCEFieldNames = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UDSFields = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UGB4 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UBPaperSize = New Infragistics.Win.Misc.UltraButton
        Me.UNEPaperHeight = New Infragistics.Win.Misc.UltraLabel
        Me.UNEPageHeight = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UNEPaperWidth = New Infragistics.Win.Misc.UltraLabel
        Me.UNEPageWidth = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UOptPage = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UDSStyleNames = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.ColorDialog = New System.Windows.Forms.ColorDialog
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UBNext = New Infragistics.Win.Misc.UltraButton
        Me.UBPreview = New Infragistics.Win.Misc.UltraButton
        Me.UCEPictures = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UBDone = New Infragistics.Win.Misc.UltraButton
        Me.UBPrint = New Infragistics.Win.Misc.UltraButton
        Me.UNEStartColumn = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UNEStartRow = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel18 = New Infragistics.Win.Misc.UltraLabel
        Me.UCStyleName = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.UGBLeft = New Infragistics.Win.Misc.UltraGroupBox
        Me.UGBTop = New Infragistics.Win.Misc.UltraGroupBox
        Me.pbDesignBack = New Infragistics.Win.Misc.UltraGroupBox
        Me.pbDesignArea = New Infragistics.Win.Misc.UltraGroupBox
        Me.pbPicture3 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.pbPicture2 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.pbPicture1 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.pbPicture0 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.UScrollV = New Infragistics.Win.UltraWinScrollBar.UltraScrollBar
        Me.UPDLabel = New Infragistics.Win.Printing.UltraPrintDocument(Me.components)
        Me.FontDialog = New System.Windows.Forms.FontDialog
        Me.UPPLabel = New Infragistics.Win.Printing.UltraPrintPreviewDialog(Me.components)
        Me.UltraPrintDocument1 = New Infragistics.Win.Printing.UltraPrintDocument(Me.components)
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.UGB0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGB0.SuspendLayout()
        CType(Me.UTEStyleName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.UGB1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGB1.SuspendLayout()
        CType(Me.UNEPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPageUse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEOffsetLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNESpaceColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEOffsetTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNESpaceRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNERows, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEHt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl3.SuspendLayout()
        CType(Me.UGB2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGB2.SuspendLayout()
        CType(Me.UNEPicWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEPicLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEPicHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEPicTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UOptPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl4.SuspendLayout()
        CType(Me.UGB3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGB3.SuspendLayout()
        CType(Me.UNEFieldHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEFieldWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEFieldNames, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSFields, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl5.SuspendLayout()
        CType(Me.UGB4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGB4.SuspendLayout()
        CType(Me.UNEPageHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEPageWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UOptPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSStyleNames, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.UNEStartColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEStartRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCStyleName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        CType(Me.UGBLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDesignBack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pbDesignBack.SuspendLayout()
        CType(Me.pbDesignArea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pbDesignArea.SuspendLayout()
        CType(Me.UScrollV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.UGB0)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(784, 131)
        '
        'UGB0
        '
        Appearance17.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.UGB0.Appearance = Appearance17
        Me.UGB0.Controls.Add(Me.UltraLabel17)
        Me.UGB0.Controls.Add(Me.UTEStyleName)
        Me.UGB0.Controls.Add(Me.UBDeleteStyle)
        Me.UGB0.Controls.Add(Me.UBModifyStyle)
        Me.UGB0.Controls.Add(Me.UBAddStyle)
        Me.UGB0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGB0.Location = New System.Drawing.Point(0, 0)
        Me.UGB0.Name = "UGB0"
        Me.UGB0.Size = New System.Drawing.Size(784, 131)
        Me.UGB0.TabIndex = 0
        '
        'UltraLabel17
        '
        Appearance26.ForeColor = System.Drawing.Color.White
        Me.UltraLabel17.Appearance = Appearance26
        Me.UltraLabel17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel17.Location = New System.Drawing.Point(51, 38)
        Me.UltraLabel17.Name = "UltraLabel17"
        Me.UltraLabel17.Size = New System.Drawing.Size(114, 21)
        Me.UltraLabel17.TabIndex = 5
        Me.UltraLabel17.Text = "New Style Name"
        '
        'UTEStyleName
        '
        Me.UTEStyleName.Location = New System.Drawing.Point(171, 38)
        Me.UTEStyleName.Name = "UTEStyleName"
        Me.UTEStyleName.Size = New System.Drawing.Size(339, 21)
        Me.UTEStyleName.TabIndex = 4
        '
        'UBDeleteStyle
        '
        Me.UBDeleteStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UBDeleteStyle.Location = New System.Drawing.Point(367, 85)
        Me.UBDeleteStyle.Name = "UBDeleteStyle"
        Me.UBDeleteStyle.Size = New System.Drawing.Size(110, 27)
        Me.UBDeleteStyle.TabIndex = 3
        Me.UBDeleteStyle.Text = "Delete Style"
        '
        'UBModifyStyle
        '
        Me.UBModifyStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UBModifyStyle.Location = New System.Drawing.Point(219, 85)
        Me.UBModifyStyle.Name = "UBModifyStyle"
        Me.UBModifyStyle.Size = New System.Drawing.Size(142, 27)
        Me.UBModifyStyle.TabIndex = 2
        Me.UBModifyStyle.Text = "Modify Style Name"
        '
        'UBAddStyle
        '
        Me.UBAddStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UBAddStyle.Location = New System.Drawing.Point(103, 85)
        Me.UBAddStyle.Name = "UBAddStyle"
        Me.UBAddStyle.Size = New System.Drawing.Size(110, 27)
        Me.UBAddStyle.TabIndex = 1
        Me.UBAddStyle.Text = "Add Style"
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.UGB1)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(784, 131)
        '
        'UGB1
        '
        Appearance12.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.UGB1.Appearance = Appearance12
        Me.UGB1.Controls.Add(Me.UBModifySt)
        Me.UGB1.Controls.Add(Me.UNEPage)
        Me.UGB1.Controls.Add(Me.UltraLabel9)
        Me.UGB1.Controls.Add(Me.UCEHeader)
        Me.UGB1.Controls.Add(Me.pbPageUse)
        Me.UGB1.Controls.Add(Me.UNEOffsetLeft)
        Me.UGB1.Controls.Add(Me.UNESpaceColumn)
        Me.UGB1.Controls.Add(Me.UNEOffsetTop)
        Me.UGB1.Controls.Add(Me.UNESpaceRow)
        Me.UGB1.Controls.Add(Me.UNEColumns)
        Me.UGB1.Controls.Add(Me.UNERows)
        Me.UGB1.Controls.Add(Me.UltraLabel8)
        Me.UGB1.Controls.Add(Me.UltraLabel7)
        Me.UGB1.Controls.Add(Me.UltraLabel6)
        Me.UGB1.Controls.Add(Me.UltraLabel5)
        Me.UGB1.Controls.Add(Me.UltraLabel4)
        Me.UGB1.Controls.Add(Me.UltraLabel3)
        Me.UGB1.Controls.Add(Me.UltraLabel2)
        Me.UGB1.Controls.Add(Me.UNEWidth)
        Me.UGB1.Controls.Add(Me.UNEHt)
        Me.UGB1.Controls.Add(Me.UltraLabel1)
        Me.UGB1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGB1.Location = New System.Drawing.Point(0, 0)
        Me.UGB1.Name = "UGB1"
        Me.UGB1.Size = New System.Drawing.Size(784, 131)
        Me.UGB1.TabIndex = 1
        '
        'UBModifySt
        '
        Me.UBModifySt.Location = New System.Drawing.Point(540, 82)
        Me.UBModifySt.Name = "UBModifySt"
        Me.UBModifySt.Size = New System.Drawing.Size(95, 27)
        Me.UBModifySt.TabIndex = 24
        Me.UBModifySt.Text = "Modify Style"
        '
        'UNEPage
        '
        Me.UNEPage.Location = New System.Drawing.Point(598, 44)
        Me.UNEPage.MaskInput = "nn"
        Me.UNEPage.MaxValue = 99
        Me.UNEPage.MinValue = 1
        Me.UNEPage.Name = "UNEPage"
        Me.UNEPage.Size = New System.Drawing.Size(56, 21)
        Me.UNEPage.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNEPage.TabIndex = 23
        '
        'UltraLabel9
        '
        Appearance3.ForeColor = System.Drawing.Color.White
        Me.UltraLabel9.Appearance = Appearance3
        Me.UltraLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel9.Location = New System.Drawing.Point(537, 44)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(54, 21)
        Me.UltraLabel9.TabIndex = 22
        Me.UltraLabel9.Text = "Page #"
        '
        'UCEHeader
        '
        Appearance7.ForeColor = System.Drawing.Color.White
        Me.UCEHeader.Appearance = Appearance7
        Me.UCEHeader.Location = New System.Drawing.Point(537, 17)
        Me.UCEHeader.Name = "UCEHeader"
        Me.UCEHeader.Size = New System.Drawing.Size(117, 21)
        Me.UCEHeader.TabIndex = 21
        Me.UCEHeader.Text = "Include Header"
        '
        'pbPageUse
        '
        Me.pbPageUse.Location = New System.Drawing.Point(424, 13)
        Me.pbPageUse.Name = "pbPageUse"
        Me.pbPageUse.Size = New System.Drawing.Size(85, 110)
        Me.pbPageUse.TabIndex = 20
        '
        'UNEOffsetLeft
        '
        Me.UNEOffsetLeft.Location = New System.Drawing.Point(346, 97)
        Me.UNEOffsetLeft.MaskInput = "nn.nn"
        Me.UNEOffsetLeft.MaxValue = 99
        Me.UNEOffsetLeft.MinValue = 0
        Me.UNEOffsetLeft.Name = "UNEOffsetLeft"
        Me.UNEOffsetLeft.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.UNEOffsetLeft.Size = New System.Drawing.Size(56, 21)
        Me.UNEOffsetLeft.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNEOffsetLeft.TabIndex = 19
        '
        'UNESpaceColumn
        '
        Me.UNESpaceColumn.Location = New System.Drawing.Point(177, 97)
        Me.UNESpaceColumn.MaskInput = "nn.nn"
        Me.UNESpaceColumn.MaxValue = 99
        Me.UNESpaceColumn.MinValue = 0
        Me.UNESpaceColumn.Name = "UNESpaceColumn"
        Me.UNESpaceColumn.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.UNESpaceColumn.Size = New System.Drawing.Size(62, 21)
        Me.UNESpaceColumn.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNESpaceColumn.TabIndex = 18
        '
        'UNEOffsetTop
        '
        Me.UNEOffsetTop.Location = New System.Drawing.Point(346, 68)
        Me.UNEOffsetTop.MaskInput = "nn.nn"
        Me.UNEOffsetTop.MaxValue = 99
        Me.UNEOffsetTop.MinValue = 0
        Me.UNEOffsetTop.Name = "UNEOffsetTop"
        Me.UNEOffsetTop.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.UNEOffsetTop.Size = New System.Drawing.Size(56, 21)
        Me.UNEOffsetTop.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNEOffsetTop.TabIndex = 17
        '
        'UNESpaceRow
        '
        Me.UNESpaceRow.Location = New System.Drawing.Point(177, 68)
        Me.UNESpaceRow.MaskInput = "nn.nn"
        Me.UNESpaceRow.MaxValue = 99
        Me.UNESpaceRow.MinValue = 0
        Me.UNESpaceRow.Name = "UNESpaceRow"
        Me.UNESpaceRow.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.UNESpaceRow.Size = New System.Drawing.Size(62, 21)
        Me.UNESpaceRow.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNESpaceRow.TabIndex = 16
        '
        'UNEColumns
        '
        Me.UNEColumns.Location = New System.Drawing.Point(346, 41)
        Me.UNEColumns.MaskInput = "nn"
        Me.UNEColumns.Name = "UNEColumns"
        Me.UNEColumns.Size = New System.Drawing.Size(56, 21)
        Me.UNEColumns.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNEColumns.TabIndex = 15
        '
        'UNERows
        '
        Me.UNERows.Location = New System.Drawing.Point(131, 39)
        Me.UNERows.MaskInput = "nn"
        Me.UNERows.Name = "UNERows"
        Me.UNERows.Size = New System.Drawing.Size(69, 21)
        Me.UNERows.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNERows.TabIndex = 14
        '
        'UltraLabel8
        '
        Appearance1.ForeColor = System.Drawing.Color.White
        Me.UltraLabel8.Appearance = Appearance1
        Me.UltraLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel8.Location = New System.Drawing.Point(245, 99)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(104, 21)
        Me.UltraLabel8.TabIndex = 13
        Me.UltraLabel8.Text = "Offset from left"
        '
        'UltraLabel7
        '
        Appearance4.ForeColor = System.Drawing.Color.White
        Me.UltraLabel7.Appearance = Appearance4
        Me.UltraLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel7.Location = New System.Drawing.Point(245, 70)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(118, 21)
        Me.UltraLabel7.TabIndex = 12
        Me.UltraLabel7.Text = "Offset from top"
        '
        'UltraLabel6
        '
        Appearance22.ForeColor = System.Drawing.Color.White
        Me.UltraLabel6.Appearance = Appearance22
        Me.UltraLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel6.Location = New System.Drawing.Point(11, 99)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(168, 21)
        Me.UltraLabel6.TabIndex = 9
        Me.UltraLabel6.Text = "Spacing between columns"
        '
        'UltraLabel5
        '
        Appearance5.ForeColor = System.Drawing.Color.White
        Me.UltraLabel5.Appearance = Appearance5
        Me.UltraLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel5.Location = New System.Drawing.Point(11, 70)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(153, 21)
        Me.UltraLabel5.TabIndex = 8
        Me.UltraLabel5.Text = "Spacing between rows"
        '
        'UltraLabel4
        '
        Appearance23.ForeColor = System.Drawing.Color.White
        Me.UltraLabel4.Appearance = Appearance23
        Me.UltraLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(206, 41)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(134, 21)
        Me.UltraLabel4.TabIndex = 5
        Me.UltraLabel4.Text = "# Columns per Page"
        '
        'UltraLabel3
        '
        Appearance14.ForeColor = System.Drawing.Color.White
        Me.UltraLabel3.Appearance = Appearance14
        Me.UltraLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(11, 41)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(114, 21)
        Me.UltraLabel3.TabIndex = 4
        Me.UltraLabel3.Text = "# Rows per Page"
        '
        'UltraLabel2
        '
        Appearance10.ForeColor = System.Drawing.Color.White
        Me.UltraLabel2.Appearance = Appearance10
        Me.UltraLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(206, 15)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(33, 21)
        Me.UltraLabel2.TabIndex = 3
        Me.UltraLabel2.Text = "by"
        '
        'UNEWidth
        '
        Me.UNEWidth.Location = New System.Drawing.Point(131, 12)
        Me.UNEWidth.MaskInput = "nn.nn"
        Me.UNEWidth.MaxValue = 99
        Me.UNEWidth.MinValue = 0
        Me.UNEWidth.Name = "UNEWidth"
        Me.UNEWidth.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.UNEWidth.Size = New System.Drawing.Size(69, 21)
        Me.UNEWidth.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNEWidth.TabIndex = 2
        '
        'UNEHt
        '
        Me.UNEHt.Location = New System.Drawing.Point(236, 13)
        Me.UNEHt.MaskInput = "nn.nn"
        Me.UNEHt.MaxValue = 99
        Me.UNEHt.MinValue = 0
        Me.UNEHt.Name = "UNEHt"
        Me.UNEHt.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.UNEHt.Size = New System.Drawing.Size(69, 21)
        Me.UNEHt.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNEHt.TabIndex = 1
        '
        'UltraLabel1
        '
        Appearance11.ForeColor = System.Drawing.Color.White
        Me.UltraLabel1.Appearance = Appearance11
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(11, 15)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(114, 21)
        Me.UltraLabel1.TabIndex = 0
        Me.UltraLabel1.Text = "Report Area Size"
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.UGB2)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(784, 131)
        '
        'UGB2
        '
        Appearance16.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.UGB2.Appearance = Appearance16
        Me.UGB2.Controls.Add(Me.UBPic)
        Me.UGB2.Controls.Add(Me.UltraLabel13)
        Me.UGB2.Controls.Add(Me.UNEPicWidth)
        Me.UGB2.Controls.Add(Me.UltraLabel12)
        Me.UGB2.Controls.Add(Me.UNEPicLeft)
        Me.UGB2.Controls.Add(Me.UltraLabel11)
        Me.UGB2.Controls.Add(Me.UNEPicHeight)
        Me.UGB2.Controls.Add(Me.UltraLabel10)
        Me.UGB2.Controls.Add(Me.UNEPicTop)
        Me.UGB2.Controls.Add(Me.UOptPicture)
        Me.UGB2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGB2.Location = New System.Drawing.Point(0, 0)
        Me.UGB2.Name = "UGB2"
        Me.UGB2.Size = New System.Drawing.Size(784, 131)
        Me.UGB2.TabIndex = 1
        '
        'UBPic
        '
        Me.UBPic.Location = New System.Drawing.Point(411, 37)
        Me.UBPic.Name = "UBPic"
        Me.UBPic.Size = New System.Drawing.Size(96, 29)
        Me.UBPic.TabIndex = 9
        Me.UBPic.Text = "Modify Picture"
        '
        'UltraLabel13
        '
        Appearance18.ForeColor = System.Drawing.Color.White
        Me.UltraLabel13.Appearance = Appearance18
        Me.UltraLabel13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel13.Location = New System.Drawing.Point(272, 55)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(49, 24)
        Me.UltraLabel13.TabIndex = 8
        Me.UltraLabel13.Text = "Width:"
        '
        'UNEPicWidth
        '
        Me.UNEPicWidth.Location = New System.Drawing.Point(327, 58)
        Me.UNEPicWidth.MaskInput = "nn.nn"
        Me.UNEPicWidth.MaxValue = 99
        Me.UNEPicWidth.MinValue = 0
        Me.UNEPicWidth.Name = "UNEPicWidth"
        Me.UNEPicWidth.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.UNEPicWidth.Size = New System.Drawing.Size(57, 21)
        Me.UNEPicWidth.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNEPicWidth.TabIndex = 7
        '
        'UltraLabel12
        '
        Appearance19.ForeColor = System.Drawing.Color.White
        Me.UltraLabel12.Appearance = Appearance19
        Me.UltraLabel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel12.Location = New System.Drawing.Point(137, 58)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(49, 24)
        Me.UltraLabel12.TabIndex = 6
        Me.UltraLabel12.Text = "Left:"
        '
        'UNEPicLeft
        '
        Me.UNEPicLeft.Location = New System.Drawing.Point(192, 58)
        Me.UNEPicLeft.MaskInput = "nn.nn"
        Me.UNEPicLeft.MaxValue = 99
        Me.UNEPicLeft.MinValue = 0
        Me.UNEPicLeft.Name = "UNEPicLeft"
        Me.UNEPicLeft.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.UNEPicLeft.Size = New System.Drawing.Size(57, 21)
        Me.UNEPicLeft.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNEPicLeft.TabIndex = 5
        '
        'UltraLabel11
        '
        Appearance20.ForeColor = System.Drawing.Color.White
        Me.UltraLabel11.Appearance = Appearance20
        Me.UltraLabel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel11.Location = New System.Drawing.Point(272, 28)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(49, 24)
        Me.UltraLabel11.TabIndex = 4
        Me.UltraLabel11.Text = "Height:"
        '
        'UNEPicHeight
        '
        Me.UNEPicHeight.Location = New System.Drawing.Point(327, 26)
        Me.UNEPicHeight.MaskInput = "nn.nn"
        Me.UNEPicHeight.MaxValue = 99
        Me.UNEPicHeight.MinValue = 0
        Me.UNEPicHeight.Name = "UNEPicHeight"
        Me.UNEPicHeight.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.UNEPicHeight.Size = New System.Drawing.Size(57, 21)
        Me.UNEPicHeight.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNEPicHeight.TabIndex = 3
        '
        'UltraLabel10
        '
        Appearance41.ForeColor = System.Drawing.Color.White
        Me.UltraLabel10.Appearance = Appearance41
        Me.UltraLabel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel10.Location = New System.Drawing.Point(137, 28)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(49, 24)
        Me.UltraLabel10.TabIndex = 2
        Me.UltraLabel10.Text = "Top:"
        '
        'UNEPicTop
        '
        Me.UNEPicTop.Location = New System.Drawing.Point(192, 26)
        Me.UNEPicTop.MaskInput = "nn.nn"
        Me.UNEPicTop.MaxValue = 99
        Me.UNEPicTop.MinValue = 0
        Me.UNEPicTop.Name = "UNEPicTop"
        Me.UNEPicTop.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.UNEPicTop.Size = New System.Drawing.Size(57, 21)
        Me.UNEPicTop.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNEPicTop.TabIndex = 1
        '
        'UOptPicture
        '
        Appearance42.ForeColor = System.Drawing.Color.White
        Me.UOptPicture.Appearance = Appearance42
        Me.UOptPicture.ItemOrigin = New System.Drawing.Point(5, 5)
        ValueListItem1.DataValue = "Default Item"
        ValueListItem1.DisplayText = "Picture 1"
        ValueListItem1.Tag = CType(0, Short)
        ValueListItem2.DataValue = "ValueListItem1"
        ValueListItem2.DisplayText = "Picture 2"
        ValueListItem2.Tag = CType(1, Short)
        ValueListItem3.DataValue = "ValueListItem2"
        ValueListItem3.DisplayText = "Picture 3"
        ValueListItem3.Tag = CType(2, Short)
        ValueListItem4.DataValue = "ValueListItem3"
        ValueListItem4.DisplayText = "Picture 4"
        ValueListItem4.Tag = CType(3, Short)
        Me.UOptPicture.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3, ValueListItem4})
        Me.UOptPicture.ItemSpacingVertical = 2
        Me.UOptPicture.Location = New System.Drawing.Point(23, 20)
        Me.UOptPicture.Name = "UOptPicture"
        Me.UOptPicture.Size = New System.Drawing.Size(96, 81)
        Me.UOptPicture.TabIndex = 0
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.UGB3)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(784, 131)
        '
        'UGB3
        '
        Appearance15.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.UGB3.Appearance = Appearance15
        Me.UGB3.Controls.Add(Me.UCEIncludeLabel)
        Me.UGB3.Controls.Add(Me.UNEFieldHeight)
        Me.UGB3.Controls.Add(Me.UNEFieldWidth)
        Me.UGB3.Controls.Add(Me.UltraLabel16)
        Me.UGB3.Controls.Add(Me.UltraLabel15)
        Me.UGB3.Controls.Add(Me.UltraLabel14)
        Me.UGB3.Controls.Add(Me.UBFont)
        Me.UGB3.Controls.Add(Me.UBColor)
        Me.UGB3.Controls.Add(Me.UBDeleteObject)
        Me.UGB3.Controls.Add(Me.UBModifyObject)
        Me.UGB3.Controls.Add(Me.UBAddObject)
        Me.UGB3.Controls.Add(Me.UCEFieldNames)
        Me.UGB3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGB3.Location = New System.Drawing.Point(0, 0)
        Me.UGB3.Name = "UGB3"
        Me.UGB3.Size = New System.Drawing.Size(784, 131)
        Me.UGB3.TabIndex = 1
        '
        'UCEIncludeLabel
        '
        Appearance13.ForeColor = System.Drawing.Color.White
        Me.UCEIncludeLabel.Appearance = Appearance13
        Me.UCEIncludeLabel.Location = New System.Drawing.Point(477, 34)
        Me.UCEIncludeLabel.Name = "UCEIncludeLabel"
        Me.UCEIncludeLabel.Size = New System.Drawing.Size(163, 23)
        Me.UCEIncludeLabel.TabIndex = 11
        Me.UCEIncludeLabel.Text = "Include Field Label"
        '
        'UNEFieldHeight
        '
        Me.UNEFieldHeight.Location = New System.Drawing.Point(521, 61)
        Me.UNEFieldHeight.MaskInput = "nn.nn"
        Me.UNEFieldHeight.MaxValue = 99
        Me.UNEFieldHeight.MinValue = 0
        Me.UNEFieldHeight.Name = "UNEFieldHeight"
        Me.UNEFieldHeight.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.UNEFieldHeight.Size = New System.Drawing.Size(87, 21)
        Me.UNEFieldHeight.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNEFieldHeight.TabIndex = 10
        '
        'UNEFieldWidth
        '
        Me.UNEFieldWidth.Location = New System.Drawing.Point(229, 61)
        Me.UNEFieldWidth.MaskInput = "nn.nn"
        Me.UNEFieldWidth.MaxValue = 99
        Me.UNEFieldWidth.MinValue = 0
        Me.UNEFieldWidth.Name = "UNEFieldWidth"
        Me.UNEFieldWidth.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.UNEFieldWidth.Size = New System.Drawing.Size(87, 21)
        Me.UNEFieldWidth.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNEFieldWidth.TabIndex = 9
        '
        'UltraLabel16
        '
        Appearance2.ForeColor = System.Drawing.Color.White
        Me.UltraLabel16.Appearance = Appearance2
        Me.UltraLabel16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel16.Location = New System.Drawing.Point(334, 61)
        Me.UltraLabel16.Name = "UltraLabel16"
        Me.UltraLabel16.Size = New System.Drawing.Size(193, 25)
        Me.UltraLabel16.TabIndex = 8
        Me.UltraLabel16.Text = "Maximum Field Height (inches)"
        '
        'UltraLabel15
        '
        Appearance6.ForeColor = System.Drawing.Color.White
        Me.UltraLabel15.Appearance = Appearance6
        Me.UltraLabel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel15.Location = New System.Drawing.Point(30, 61)
        Me.UltraLabel15.Name = "UltraLabel15"
        Me.UltraLabel15.Size = New System.Drawing.Size(193, 25)
        Me.UltraLabel15.TabIndex = 7
        Me.UltraLabel15.Text = "Maximum Field Width (inches)"
        '
        'UltraLabel14
        '
        Appearance9.ForeColor = System.Drawing.Color.White
        Me.UltraLabel14.Appearance = Appearance9
        Me.UltraLabel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel14.Location = New System.Drawing.Point(20, 12)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Size = New System.Drawing.Size(648, 25)
        Me.UltraLabel14.TabIndex = 6
        Me.UltraLabel14.Text = "Select field or enter fixed text - use %D for date, %P for page and %C for collec" & _
            "tion"
        '
        'UBFont
        '
        Me.UBFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UBFont.Location = New System.Drawing.Point(521, 92)
        Me.UBFont.Name = "UBFont"
        Me.UBFont.Size = New System.Drawing.Size(111, 28)
        Me.UBFont.TabIndex = 5
        Me.UBFont.Text = "Change Font"
        '
        'UBColor
        '
        Me.UBColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UBColor.Location = New System.Drawing.Point(404, 92)
        Me.UBColor.Name = "UBColor"
        Me.UBColor.Size = New System.Drawing.Size(111, 28)
        Me.UBColor.TabIndex = 4
        Me.UBColor.Text = "Change Color"
        '
        'UBDeleteObject
        '
        Me.UBDeleteObject.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UBDeleteObject.Location = New System.Drawing.Point(264, 92)
        Me.UBDeleteObject.Name = "UBDeleteObject"
        Me.UBDeleteObject.Size = New System.Drawing.Size(111, 28)
        Me.UBDeleteObject.TabIndex = 3
        Me.UBDeleteObject.Text = "Delete Object"
        '
        'UBModifyObject
        '
        Me.UBModifyObject.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UBModifyObject.Location = New System.Drawing.Point(147, 92)
        Me.UBModifyObject.Name = "UBModifyObject"
        Me.UBModifyObject.Size = New System.Drawing.Size(111, 28)
        Me.UBModifyObject.TabIndex = 2
        Me.UBModifyObject.Text = "Modify Object"
        '
        'UBAddObject
        '
        Me.UBAddObject.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UBAddObject.Location = New System.Drawing.Point(30, 92)
        Me.UBAddObject.Name = "UBAddObject"
        Me.UBAddObject.Size = New System.Drawing.Size(111, 28)
        Me.UBAddObject.TabIndex = 1
        Me.UBAddObject.Text = "Add Object"
        '
        'UCEFieldNames
        '
        Me.UCEFieldNames.DataMember = "Band 0"
        Me.UCEFieldNames.DataSource = Me.UDSFields
        Me.UCEFieldNames.DisplayMember = "FieldName"
        Me.UCEFieldNames.Location = New System.Drawing.Point(30, 34)
        Me.UCEFieldNames.Name = "UCEFieldNames"
        Me.UCEFieldNames.Size = New System.Drawing.Size(426, 21)
        Me.UCEFieldNames.SortStyle = Infragistics.Win.ValueListSortStyle.Ascending
        Me.UCEFieldNames.TabIndex = 0
        '
        'UDSFields
        '
        Me.UDSFields.Band.Columns.AddRange(New Object() {UltraDataColumn4})
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.UGB4)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(784, 131)
        '
        'UGB4
        '
        Appearance8.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.UGB4.Appearance = Appearance8
        Me.UGB4.Controls.Add(Me.UBPaperSize)
        Me.UGB4.Controls.Add(Me.UNEPaperHeight)
        Me.UGB4.Controls.Add(Me.UNEPageHeight)
        Me.UGB4.Controls.Add(Me.UNEPaperWidth)
        Me.UGB4.Controls.Add(Me.UNEPageWidth)
        Me.UGB4.Controls.Add(Me.UOptPage)
        Me.UGB4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGB4.Location = New System.Drawing.Point(0, 0)
        Me.UGB4.Name = "UGB4"
        Me.UGB4.Size = New System.Drawing.Size(784, 131)
        Me.UGB4.TabIndex = 1
        '
        'UBPaperSize
        '
        Me.UBPaperSize.Location = New System.Drawing.Point(121, 93)
        Me.UBPaperSize.Name = "UBPaperSize"
        Me.UBPaperSize.Size = New System.Drawing.Size(127, 29)
        Me.UBPaperSize.TabIndex = 15
        Me.UBPaperSize.Text = "Modify Paper Size"
        '
        'UNEPaperHeight
        '
        Appearance25.ForeColor = System.Drawing.Color.White
        Me.UNEPaperHeight.Appearance = Appearance25
        Me.UNEPaperHeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UNEPaperHeight.Location = New System.Drawing.Point(168, 63)
        Me.UNEPaperHeight.Name = "UNEPaperHeight"
        Me.UNEPaperHeight.Size = New System.Drawing.Size(49, 24)
        Me.UNEPaperHeight.TabIndex = 14
        Me.UNEPaperHeight.Text = "Height:"
        '
        'UNEPageHeight
        '
        Me.UNEPageHeight.Location = New System.Drawing.Point(242, 61)
        Me.UNEPageHeight.MaskInput = "nn.nn"
        Me.UNEPageHeight.MaxValue = 99
        Me.UNEPageHeight.MinValue = 0
        Me.UNEPageHeight.Name = "UNEPageHeight"
        Me.UNEPageHeight.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.UNEPageHeight.Size = New System.Drawing.Size(57, 21)
        Me.UNEPageHeight.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNEPageHeight.TabIndex = 13
        '
        'UNEPaperWidth
        '
        Appearance21.ForeColor = System.Drawing.Color.White
        Me.UNEPaperWidth.Appearance = Appearance21
        Me.UNEPaperWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UNEPaperWidth.Location = New System.Drawing.Point(168, 27)
        Me.UNEPaperWidth.Name = "UNEPaperWidth"
        Me.UNEPaperWidth.Size = New System.Drawing.Size(49, 24)
        Me.UNEPaperWidth.TabIndex = 12
        Me.UNEPaperWidth.Text = "Width:"
        '
        'UNEPageWidth
        '
        Me.UNEPageWidth.Location = New System.Drawing.Point(242, 25)
        Me.UNEPageWidth.MaskInput = "nn.nn"
        Me.UNEPageWidth.MaxValue = 100
        Me.UNEPageWidth.MinValue = 0
        Me.UNEPageWidth.Name = "UNEPageWidth"
        Me.UNEPageWidth.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.UNEPageWidth.Size = New System.Drawing.Size(57, 21)
        Me.UNEPageWidth.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNEPageWidth.TabIndex = 11
        '
        'UOptPage
        '
        Appearance43.ForeColor = System.Drawing.Color.White
        Me.UOptPage.Appearance = Appearance43
        Me.UOptPage.ItemOrigin = New System.Drawing.Point(5, 5)
        ValueListItem5.DataValue = "Default Item"
        ValueListItem5.DisplayText = "Portrait"
        ValueListItem5.Tag = CType(0, Short)
        ValueListItem6.DataValue = "ValueListItem1"
        ValueListItem6.DisplayText = "Landscape"
        ValueListItem6.Tag = "1"
        Me.UOptPage.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem5, ValueListItem6})
        Me.UOptPage.ItemSpacingHorizontal = 100
        Me.UOptPage.ItemSpacingVertical = 2
        Me.UOptPage.Location = New System.Drawing.Point(27, 27)
        Me.UOptPage.Name = "UOptPage"
        Me.UOptPage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UOptPage.Size = New System.Drawing.Size(103, 52)
        Me.UOptPage.TabIndex = 10
        '
        'UDSStyleNames
        '
        UltraDataColumn6.DataType = GetType(Integer)
        Me.UDSStyleNames.Band.Columns.AddRange(New Object() {UltraDataColumn5, UltraDataColumn6})
        '
        'UltraGroupBox2
        '
        Appearance24.BackColor = System.Drawing.SystemColors.ActiveCaption
        Appearance24.ForeColor = System.Drawing.Color.White
        Me.UltraGroupBox2.Appearance = Appearance24
        Me.UltraGroupBox2.Controls.Add(Me.UBNext)
        Me.UltraGroupBox2.Controls.Add(Me.UBPreview)
        Me.UltraGroupBox2.Controls.Add(Me.UCEPictures)
        Me.UltraGroupBox2.Controls.Add(Me.UBDone)
        Me.UltraGroupBox2.Controls.Add(Me.UBPrint)
        Me.UltraGroupBox2.Controls.Add(Me.UNEStartColumn)
        Me.UltraGroupBox2.Controls.Add(Me.UNEStartRow)
        Me.UltraGroupBox2.Controls.Add(Me.UltraLabel18)
        Me.UltraGroupBox2.Controls.Add(Me.UCStyleName)
        Me.UltraGroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.UltraGroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraGroupBox2.ForeColor = System.Drawing.SystemColors.ControlLight
        Appearance27.ForeColor = System.Drawing.Color.White
        Me.UltraGroupBox2.HeaderAppearance = Appearance27
        Me.UltraGroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(794, 95)
        Me.UltraGroupBox2.TabIndex = 1
        Me.UltraGroupBox2.Text = "Select Report Style"
        '
        'UBNext
        '
        Appearance29.ForeColor = System.Drawing.Color.Black
        Me.UBNext.Appearance = Appearance29
        Me.UBNext.Location = New System.Drawing.Point(476, 52)
        Me.UBNext.Name = "UBNext"
        Me.UBNext.Size = New System.Drawing.Size(81, 27)
        Me.UBNext.TabIndex = 29
        Me.UBNext.Text = "Next"
        Me.UBNext.Visible = False
        '
        'UBPreview
        '
        Appearance32.ForeColor = System.Drawing.Color.Black
        Me.UBPreview.Appearance = Appearance32
        Me.UBPreview.Location = New System.Drawing.Point(386, 52)
        Me.UBPreview.Name = "UBPreview"
        Me.UBPreview.Size = New System.Drawing.Size(84, 27)
        Me.UBPreview.TabIndex = 28
        Me.UBPreview.Text = "Preview"
        '
        'UCEPictures
        '
        Appearance28.ForeColor = System.Drawing.Color.White
        Me.UCEPictures.Appearance = Appearance28
        Me.UCEPictures.Location = New System.Drawing.Point(476, 23)
        Me.UCEPictures.Name = "UCEPictures"
        Me.UCEPictures.Size = New System.Drawing.Size(120, 23)
        Me.UCEPictures.TabIndex = 27
        Me.UCEPictures.Text = "Include Pictures"
        '
        'UBDone
        '
        Appearance31.ForeColor = System.Drawing.Color.Black
        Me.UBDone.Appearance = Appearance31
        Me.UBDone.Location = New System.Drawing.Point(602, 56)
        Me.UBDone.Name = "UBDone"
        Me.UBDone.Size = New System.Drawing.Size(95, 27)
        Me.UBDone.TabIndex = 26
        Me.UBDone.Text = "Done"
        '
        'UBPrint
        '
        Appearance33.ForeColor = System.Drawing.Color.Black
        Me.UBPrint.Appearance = Appearance33
        Me.UBPrint.Location = New System.Drawing.Point(602, 23)
        Me.UBPrint.Name = "UBPrint"
        Me.UBPrint.Size = New System.Drawing.Size(95, 27)
        Me.UBPrint.TabIndex = 25
        Me.UBPrint.Text = "Print Labels"
        '
        'UNEStartColumn
        '
        Me.UNEStartColumn.Location = New System.Drawing.Point(286, 52)
        Me.UNEStartColumn.MaskInput = "nn"
        Me.UNEStartColumn.MaxValue = 99
        Me.UNEStartColumn.MinValue = 1
        Me.UNEStartColumn.Name = "UNEStartColumn"
        Me.UNEStartColumn.Size = New System.Drawing.Size(69, 24)
        Me.UNEStartColumn.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNEStartColumn.TabIndex = 8
        '
        'UNEStartRow
        '
        Me.UNEStartRow.Location = New System.Drawing.Point(211, 52)
        Me.UNEStartRow.MaskInput = "nn"
        Me.UNEStartRow.MaxValue = 99
        Me.UNEStartRow.MinValue = 1
        Me.UNEStartRow.Name = "UNEStartRow"
        Me.UNEStartRow.Size = New System.Drawing.Size(69, 24)
        Me.UNEStartRow.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.UNEStartRow.TabIndex = 7
        '
        'UltraLabel18
        '
        Appearance30.ForeColor = System.Drawing.Color.White
        Me.UltraLabel18.Appearance = Appearance30
        Me.UltraLabel18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel18.Location = New System.Drawing.Point(20, 52)
        Me.UltraLabel18.Name = "UltraLabel18"
        Me.UltraLabel18.Size = New System.Drawing.Size(185, 21)
        Me.UltraLabel18.TabIndex = 6
        Me.UltraLabel18.Text = "Starting Position (row/column)"
        '
        'UCStyleName
        '
        Me.UCStyleName.DataMember = "Band 0"
        Me.UCStyleName.DataSource = Me.UDSStyleNames
        Me.UCStyleName.DisplayMember = "StyleName"
        Me.UCStyleName.Location = New System.Drawing.Point(95, 22)
        Me.UCStyleName.Name = "UCStyleName"
        Me.UCStyleName.Size = New System.Drawing.Size(375, 24)
        Me.UCStyleName.TabIndex = 1
        '
        'UltraGroupBox3
        '
        Me.UltraGroupBox3.Controls.Add(Me.UltraTabControl1)
        Me.UltraGroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.UltraGroupBox3.Location = New System.Drawing.Point(0, 95)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(794, 160)
        Me.UltraGroupBox3.TabIndex = 2
        '
        'UltraTabControl1
        '
        Appearance44.BackColor2 = System.Drawing.SystemColors.ActiveCaption
        Me.UltraTabControl1.Appearance = Appearance44
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl3)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl4)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl5)
        Me.UltraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabControl1.Location = New System.Drawing.Point(3, 0)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(788, 157)
        Me.UltraTabControl1.TabIndex = 1
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Style Name"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "Style Dimensions"
        UltraTab3.TabPage = Me.UltraTabPageControl3
        UltraTab3.Text = "Picture Placement"
        UltraTab4.TabPage = Me.UltraTabPageControl4
        UltraTab4.Text = "Text Placement"
        UltraTab5.TabPage = Me.UltraTabPageControl5
        UltraTab5.Text = "Paper Size"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(784, 131)
        '
        'UGBLeft
        '
        Appearance36.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance36.TextVAlignAsString = "Middle"
        Me.UGBLeft.Appearance = Appearance36
        Me.UGBLeft.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.None
        Appearance37.TextVAlignAsString = "Middle"
        Me.UGBLeft.ContentAreaAppearance = Appearance37
        Me.UGBLeft.Dock = System.Windows.Forms.DockStyle.Left
        Appearance38.ForeColor = System.Drawing.Color.White
        Appearance38.TextHAlignAsString = "Center"
        Appearance38.TextVAlignAsString = "Middle"
        Me.UGBLeft.HeaderAppearance = Appearance38
        Me.UGBLeft.Location = New System.Drawing.Point(0, 255)
        Me.UGBLeft.Name = "UGBLeft"
        Me.UGBLeft.Size = New System.Drawing.Size(20, 398)
        Me.UGBLeft.TabIndex = 3
        Me.UGBLeft.Text = "     ^                            5 inches"
        Me.UGBLeft.VerticalTextOrientation = Infragistics.Win.Misc.GroupBoxVerticalTextOrientation.Up
        '
        'UGBTop
        '
        Appearance35.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance35.BorderColor = System.Drawing.Color.White
        Appearance35.ForeColor = System.Drawing.Color.White
        Appearance35.TextHAlignAsString = "Center"
        Me.UGBTop.Appearance = Appearance35
        Me.UGBTop.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.None
        Appearance39.ForeColor = System.Drawing.Color.White
        Appearance39.TextHAlignAsString = "Center"
        Appearance39.TextVAlignAsString = "Middle"
        Me.UGBTop.ContentAreaAppearance = Appearance39
        Me.UGBTop.Dock = System.Windows.Forms.DockStyle.Top
        Appearance40.ForeColor = System.Drawing.Color.White
        Appearance40.TextHAlignAsString = "Center"
        Appearance40.TextVAlignAsString = "Middle"
        Me.UGBTop.HeaderAppearance = Appearance40
        Me.UGBTop.Location = New System.Drawing.Point(20, 255)
        Me.UGBTop.Name = "UGBTop"
        Me.UGBTop.Size = New System.Drawing.Size(774, 20)
        Me.UGBTop.TabIndex = 4
        Me.UGBTop.Text = "<-----  5 inches ------>"
        '
        'pbDesignBack
        '
        Appearance34.BackColor = System.Drawing.Color.IndianRed
        Me.pbDesignBack.Appearance = Appearance34
        Me.pbDesignBack.Controls.Add(Me.pbDesignArea)
        Me.pbDesignBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbDesignBack.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.pbDesignBack.Location = New System.Drawing.Point(20, 275)
        Me.pbDesignBack.Name = "pbDesignBack"
        Me.pbDesignBack.Size = New System.Drawing.Size(774, 378)
        Me.pbDesignBack.TabIndex = 5
        '
        'pbDesignArea
        '
        Appearance45.BackColor = System.Drawing.Color.White
        Me.pbDesignArea.Appearance = Appearance45
        Me.pbDesignArea.Controls.Add(Me.pbPicture3)
        Me.pbDesignArea.Controls.Add(Me.pbPicture2)
        Me.pbDesignArea.Controls.Add(Me.pbPicture1)
        Me.pbDesignArea.Controls.Add(Me.pbPicture0)
        Me.pbDesignArea.Location = New System.Drawing.Point(0, 0)
        Me.pbDesignArea.Name = "pbDesignArea"
        Me.pbDesignArea.Size = New System.Drawing.Size(371, 190)
        Me.pbDesignArea.TabIndex = 7
        '
        'pbPicture3
        '
        Me.pbPicture3.BorderShadowColor = System.Drawing.Color.Empty
        Me.pbPicture3.BorderStyle = Infragistics.Win.UIElementBorderStyle.Raised
        Me.pbPicture3.Location = New System.Drawing.Point(172, 95)
        Me.pbPicture3.Name = "pbPicture3"
        Me.pbPicture3.Size = New System.Drawing.Size(75, 49)
        Me.pbPicture3.TabIndex = 8
        Me.pbPicture3.Visible = False
        '
        'pbPicture2
        '
        Me.pbPicture2.BorderShadowColor = System.Drawing.Color.Empty
        Me.pbPicture2.BorderStyle = Infragistics.Win.UIElementBorderStyle.Raised
        Me.pbPicture2.Location = New System.Drawing.Point(164, 87)
        Me.pbPicture2.Name = "pbPicture2"
        Me.pbPicture2.Size = New System.Drawing.Size(75, 49)
        Me.pbPicture2.TabIndex = 7
        Me.pbPicture2.Visible = False
        '
        'pbPicture1
        '
        Me.pbPicture1.BorderShadowColor = System.Drawing.Color.Empty
        Me.pbPicture1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Raised
        Me.pbPicture1.Location = New System.Drawing.Point(156, 79)
        Me.pbPicture1.Name = "pbPicture1"
        Me.pbPicture1.Size = New System.Drawing.Size(75, 49)
        Me.pbPicture1.TabIndex = 6
        Me.pbPicture1.Visible = False
        '
        'pbPicture0
        '
        Me.pbPicture0.BorderShadowColor = System.Drawing.Color.Empty
        Me.pbPicture0.BorderStyle = Infragistics.Win.UIElementBorderStyle.Raised
        Me.pbPicture0.Location = New System.Drawing.Point(148, 71)
        Me.pbPicture0.Name = "pbPicture0"
        Me.pbPicture0.Size = New System.Drawing.Size(75, 49)
        Me.pbPicture0.TabIndex = 5
        Me.pbPicture0.Visible = False
        '
        'UScrollV
        '
        Me.UScrollV.Dock = System.Windows.Forms.DockStyle.Right
        Me.UScrollV.Location = New System.Drawing.Point(779, 275)
        Me.UScrollV.Name = "UScrollV"
        Me.UScrollV.NonAutoSize = New System.Drawing.Size(80, 17)
        Me.UScrollV.ScrollBarInfo.Enabled = True
        Me.UScrollV.ScrollBarInfo.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.UScrollV.ScrollBarInfo.SetFocusOnClick = True
        Me.UScrollV.Size = New System.Drawing.Size(15, 378)
        Me.UScrollV.TabIndex = 6
        '
        'UPPLabel
        '
        Me.UPPLabel.Document = Me.UPDLabel
        Me.UPPLabel.Name = "UPPLabel"
        '
        'PrintLabels
        '
        Me.ClientSize = New System.Drawing.Size(794, 653)
        Me.Controls.Add(Me.UScrollV)
        Me.Controls.Add(Me.pbDesignBack)
        Me.Controls.Add(Me.UGBTop)
        Me.Controls.Add(Me.UGBLeft)
        Me.Controls.Add(Me.UltraGroupBox3)
        Me.Controls.Add(Me.UltraGroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PrintLabels"
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.UGB0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGB0.ResumeLayout(False)
        Me.UGB0.PerformLayout()
        CType(Me.UTEStyleName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.UGB1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGB1.ResumeLayout(False)
        Me.UGB1.PerformLayout()
        CType(Me.UNEPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPageUse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEOffsetLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNESpaceColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEOffsetTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNESpaceRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNERows, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEHt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl3.ResumeLayout(False)
        CType(Me.UGB2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGB2.ResumeLayout(False)
        Me.UGB2.PerformLayout()
        CType(Me.UNEPicWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEPicLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEPicHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEPicTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UOptPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl4.ResumeLayout(False)
        CType(Me.UGB3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGB3.ResumeLayout(False)
        Me.UGB3.PerformLayout()
        CType(Me.UNEFieldHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEFieldWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEFieldNames, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSFields, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl5.ResumeLayout(False)
        CType(Me.UGB4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGB4.ResumeLayout(False)
        Me.UGB4.PerformLayout()
        CType(Me.UNEPageHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEPageWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UOptPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSStyleNames, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        CType(Me.UNEStartColumn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEStartRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCStyleName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        CType(Me.UGBLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbDesignBack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pbDesignBack.ResumeLayout(False)
        CType(Me.pbDesignArea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pbDesignArea.ResumeLayout(False)
        CType(Me.UScrollV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
