Partial Class InsureEstate
    Inherits DisplayWin.DisplayWin

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents UGBInsurance As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UBSavePrintPref As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel13 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel14 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UTETotal As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UTEPolicyNum As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UTECompany As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UTECost As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UTEUnprotected As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ULActual As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ULScheduledAmount As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ULScheduledNum As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UBUpdate As Infragistics.Win.Misc.UltraButton
    Private components As System.ComponentModel.IContainer
    Friend WithEvents UGBEstate As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UEGLiquidation As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel2 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents UEGHeirs As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel1 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents UTENewHeir As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UCEHeir As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UDSHeirs As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UBSummary As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UCEContact As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UCESales As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UBNewHeir As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UDSContacts As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UDSMethods As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UTENewMethod As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UNEPercHigh As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UNEPercLow As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UBDeleteMethod As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBModifyMethod As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBAddMethod As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UTEDetail As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UBDeleteHeir As Infragistics.Win.Misc.UltraButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Contact")
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Method")
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Heir")
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UGBInsurance = New Infragistics.Win.Misc.UltraGroupBox
        Me.UBUpdate = New Infragistics.Win.Misc.UltraButton
        Me.ULActual = New Infragistics.Win.Misc.UltraLabel
        Me.ULScheduledAmount = New Infragistics.Win.Misc.UltraLabel
        Me.ULScheduledNum = New Infragistics.Win.Misc.UltraLabel
        Me.UTEPolicyNum = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UTECompany = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UTECost = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UTEUnprotected = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.UTETotal = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UBSavePrintPref = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel
        Me.UGBEstate = New Infragistics.Win.Misc.UltraGroupBox
        Me.UBSummary = New Infragistics.Win.Misc.UltraButton
        Me.UEGLiquidation = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel2 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UBDeleteMethod = New Infragistics.Win.Misc.UltraButton
        Me.UBModifyMethod = New Infragistics.Win.Misc.UltraButton
        Me.UBAddMethod = New Infragistics.Win.Misc.UltraButton
        Me.UTEDetail = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel
        Me.UTENewMethod = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.UNEPercHigh = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UNEPercLow = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.UCEContact = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UDSContacts = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.UCESales = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UDSMethods = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.UEGHeirs = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel1 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.UBDeleteHeir = New Infragistics.Win.Misc.UltraButton
        Me.UBNewHeir = New Infragistics.Win.Misc.UltraButton
        Me.UTENewHeir = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.UCEHeir = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UDSHeirs = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        CType(Me.UGBInsurance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBInsurance.SuspendLayout()
        CType(Me.UTEPolicyNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTECompany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTECost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTEUnprotected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTETotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UGBEstate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBEstate.SuspendLayout()
        CType(Me.UEGLiquidation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UEGLiquidation.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel2.SuspendLayout()
        CType(Me.UTEDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTENewMethod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEPercHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UNEPercLow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEContact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSContacts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCESales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSMethods, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UEGHeirs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UEGHeirs.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel1.SuspendLayout()
        CType(Me.UTENewHeir, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCEHeir, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSHeirs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UGBInsurance
        '
        Appearance37.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UGBInsurance.Appearance = Appearance37
        Me.UGBInsurance.Controls.Add(Me.UBUpdate)
        Me.UGBInsurance.Controls.Add(Me.ULActual)
        Me.UGBInsurance.Controls.Add(Me.ULScheduledAmount)
        Me.UGBInsurance.Controls.Add(Me.ULScheduledNum)
        Me.UGBInsurance.Controls.Add(Me.UTEPolicyNum)
        Me.UGBInsurance.Controls.Add(Me.UTECompany)
        Me.UGBInsurance.Controls.Add(Me.UTECost)
        Me.UGBInsurance.Controls.Add(Me.UTEUnprotected)
        Me.UGBInsurance.Controls.Add(Me.UltraLabel3)
        Me.UGBInsurance.Controls.Add(Me.UltraLabel2)
        Me.UGBInsurance.Controls.Add(Me.UltraLabel1)
        Me.UGBInsurance.Controls.Add(Me.UTETotal)
        Me.UGBInsurance.Controls.Add(Me.UBSavePrintPref)
        Me.UGBInsurance.Controls.Add(Me.UltraLabel10)
        Me.UGBInsurance.Controls.Add(Me.UltraLabel12)
        Me.UGBInsurance.Controls.Add(Me.UltraLabel13)
        Me.UGBInsurance.Controls.Add(Me.UltraLabel14)
        Me.UGBInsurance.Location = New System.Drawing.Point(0, 0)
        Me.UGBInsurance.Name = "UGBInsurance"
        Me.UGBInsurance.Size = New System.Drawing.Size(440, 485)
        Me.UGBInsurance.TabIndex = 0
        '
        'UBUpdate
        '
        Me.UBUpdate.Location = New System.Drawing.Point(56, 356)
        Me.UBUpdate.Name = "UBUpdate"
        Me.UBUpdate.Size = New System.Drawing.Size(194, 32)
        Me.UBUpdate.TabIndex = 35
        Me.UBUpdate.Text = "Update Scheduled Information"
        '
        'ULActual
        '
        Appearance64.BackColor = System.Drawing.Color.Transparent
        Me.ULActual.Appearance = Appearance64
        Me.ULActual.Location = New System.Drawing.Point(56, 329)
        Me.ULActual.Name = "ULActual"
        Me.ULActual.Size = New System.Drawing.Size(259, 21)
        Me.ULActual.TabIndex = 34
        Me.ULActual.Text = "Actual Value"
        '
        'ULScheduledAmount
        '
        Appearance63.BackColor = System.Drawing.Color.Transparent
        Me.ULScheduledAmount.Appearance = Appearance63
        Me.ULScheduledAmount.Location = New System.Drawing.Point(56, 302)
        Me.ULScheduledAmount.Name = "ULScheduledAmount"
        Me.ULScheduledAmount.Size = New System.Drawing.Size(259, 21)
        Me.ULScheduledAmount.TabIndex = 33
        Me.ULScheduledAmount.Text = "Scheduled Amount - "
        '
        'ULScheduledNum
        '
        Appearance62.BackColor = System.Drawing.Color.Transparent
        Me.ULScheduledNum.Appearance = Appearance62
        Me.ULScheduledNum.Location = New System.Drawing.Point(56, 275)
        Me.ULScheduledNum.Name = "ULScheduledNum"
        Me.ULScheduledNum.Size = New System.Drawing.Size(259, 21)
        Me.ULScheduledNum.TabIndex = 32
        Me.ULScheduledNum.Text = "Number of Scheduled Items - "
        '
        'UTEPolicyNum
        '
        Me.UTEPolicyNum.Location = New System.Drawing.Point(217, 165)
        Me.UTEPolicyNum.Name = "UTEPolicyNum"
        Me.UTEPolicyNum.Size = New System.Drawing.Size(140, 21)
        Me.UTEPolicyNum.TabIndex = 31
        '
        'UTECompany
        '
        Me.UTECompany.Location = New System.Drawing.Point(217, 138)
        Me.UTECompany.Name = "UTECompany"
        Me.UTECompany.Size = New System.Drawing.Size(140, 21)
        Me.UTECompany.TabIndex = 30
        '
        'UTECost
        '
        Me.UTECost.Location = New System.Drawing.Point(217, 110)
        Me.UTECost.Name = "UTECost"
        Me.UTECost.Size = New System.Drawing.Size(140, 21)
        Me.UTECost.TabIndex = 29
        '
        'UTEUnprotected
        '
        Me.UTEUnprotected.Location = New System.Drawing.Point(217, 83)
        Me.UTEUnprotected.Name = "UTEUnprotected"
        Me.UTEUnprotected.Size = New System.Drawing.Size(140, 21)
        Me.UTEUnprotected.TabIndex = 28
        '
        'UltraLabel3
        '
        Appearance70.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel3.Appearance = Appearance70
        Me.UltraLabel3.Location = New System.Drawing.Point(56, 169)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(160, 21)
        Me.UltraLabel3.TabIndex = 27
        Me.UltraLabel3.Text = "Policy Number"
        '
        'UltraLabel2
        '
        Appearance69.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel2.Appearance = Appearance69
        Me.UltraLabel2.Location = New System.Drawing.Point(56, 142)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(160, 21)
        Me.UltraLabel2.TabIndex = 26
        Me.UltraLabel2.Text = "Company Name"
        '
        'UltraLabel1
        '
        Appearance68.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Appearance = Appearance68
        Me.UltraLabel1.Location = New System.Drawing.Point(56, 87)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(160, 21)
        Me.UltraLabel1.TabIndex = 25
        Me.UltraLabel1.Text = "Coverage (unprotected)"
        '
        'UTETotal
        '
        Me.UTETotal.Location = New System.Drawing.Point(217, 56)
        Me.UTETotal.Name = "UTETotal"
        Me.UTETotal.Size = New System.Drawing.Size(140, 21)
        Me.UTETotal.TabIndex = 24
        '
        'UBSavePrintPref
        '
        Me.UBSavePrintPref.Location = New System.Drawing.Point(144, 196)
        Me.UBSavePrintPref.Name = "UBSavePrintPref"
        Me.UBSavePrintPref.Size = New System.Drawing.Size(120, 32)
        Me.UBSavePrintPref.TabIndex = 23
        Me.UBSavePrintPref.Text = "Save Changes"
        '
        'UltraLabel10
        '
        Appearance67.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel10.Appearance = Appearance67
        Me.UltraLabel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel10.Location = New System.Drawing.Point(22, 244)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(177, 38)
        Me.UltraLabel10.TabIndex = 22
        Me.UltraLabel10.Text = "Scheduled Items"
        '
        'UltraLabel12
        '
        Appearance36.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel12.Appearance = Appearance36
        Me.UltraLabel12.Location = New System.Drawing.Point(56, 114)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(143, 22)
        Me.UltraLabel12.TabIndex = 21
        Me.UltraLabel12.Text = "Inurance Cost"
        '
        'UltraLabel13
        '
        Appearance35.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel13.Appearance = Appearance35
        Me.UltraLabel13.Location = New System.Drawing.Point(56, 60)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(108, 21)
        Me.UltraLabel13.TabIndex = 20
        Me.UltraLabel13.Text = "Total Coverage"
        '
        'UltraLabel14
        '
        Appearance34.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel14.Appearance = Appearance34
        Me.UltraLabel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel14.Location = New System.Drawing.Point(22, 29)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Size = New System.Drawing.Size(259, 38)
        Me.UltraLabel14.TabIndex = 19
        Me.UltraLabel14.Text = "Blanket Insurance Information"
        '
        'UGBEstate
        '
        Appearance33.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UGBEstate.Appearance = Appearance33
        Me.UGBEstate.BorderStyle = CType(4, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.UGBEstate.Controls.Add(Me.UBSummary)
        Me.UGBEstate.Controls.Add(Me.UEGLiquidation)
        Me.UGBEstate.Controls.Add(Me.UEGHeirs)
        Me.UGBEstate.Location = New System.Drawing.Point(0, 0)
        Me.UGBEstate.Name = "UGBEstate"
        Me.UGBEstate.Size = New System.Drawing.Size(444, 505)
        Me.UGBEstate.TabIndex = 1
        '
        'UBSummary
        '
        Me.UBSummary.Location = New System.Drawing.Point(35, 26)
        Me.UBSummary.Name = "UBSummary"
        Me.UBSummary.Size = New System.Drawing.Size(401, 22)
        Me.UBSummary.TabIndex = 5
        Me.UBSummary.Text = "Display Estate Summary"
        '
        'UEGLiquidation
        '
        Appearance65.BackColor = System.Drawing.Color.Transparent
        Me.UEGLiquidation.Appearance = Appearance65
        Me.UEGLiquidation.Controls.Add(Me.UltraExpandableGroupBoxPanel2)
        Me.UEGLiquidation.ExpandedSize = New System.Drawing.Size(426, 308)
        Appearance66.FontData.BoldAsString = "True"
        Appearance66.FontData.SizeInPoints = 10.0!
        Appearance66.ForeColor = System.Drawing.Color.Black
        Me.UEGLiquidation.HeaderAppearance = Appearance66
        Me.UEGLiquidation.Location = New System.Drawing.Point(10, 177)
        Me.UEGLiquidation.Name = "UEGLiquidation"
        Me.UEGLiquidation.Size = New System.Drawing.Size(426, 308)
        Me.UEGLiquidation.TabIndex = 1
        Me.UEGLiquidation.Text = "Manage Liquidation Instructions"
        '
        'UltraExpandableGroupBoxPanel2
        '
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.UBDeleteMethod)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.UBModifyMethod)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.UBAddMethod)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.UTEDetail)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.UltraLabel11)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.UTENewMethod)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.UltraLabel9)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.UNEPercHigh)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.UNEPercLow)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.UltraLabel8)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.UCEContact)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.UltraLabel7)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.UCESales)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.UltraLabel6)
        Me.UltraExpandableGroupBoxPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel2.Location = New System.Drawing.Point(3, 19)
        Me.UltraExpandableGroupBoxPanel2.Name = "UltraExpandableGroupBoxPanel2"
        Me.UltraExpandableGroupBoxPanel2.Size = New System.Drawing.Size(420, 286)
        Me.UltraExpandableGroupBoxPanel2.TabIndex = 0
        '
        'UBDeleteMethod
        '
        Me.UBDeleteMethod.Location = New System.Drawing.Point(277, 248)
        Me.UBDeleteMethod.Name = "UBDeleteMethod"
        Me.UBDeleteMethod.Size = New System.Drawing.Size(125, 22)
        Me.UBDeleteMethod.TabIndex = 15
        Me.UBDeleteMethod.Text = "Delete Method"
        '
        'UBModifyMethod
        '
        Me.UBModifyMethod.Location = New System.Drawing.Point(146, 248)
        Me.UBModifyMethod.Name = "UBModifyMethod"
        Me.UBModifyMethod.Size = New System.Drawing.Size(125, 22)
        Me.UBModifyMethod.TabIndex = 14
        Me.UBModifyMethod.Text = "Modify Method"
        '
        'UBAddMethod
        '
        Me.UBAddMethod.Location = New System.Drawing.Point(15, 248)
        Me.UBAddMethod.Name = "UBAddMethod"
        Me.UBAddMethod.Size = New System.Drawing.Size(125, 22)
        Me.UBAddMethod.TabIndex = 13
        Me.UBAddMethod.Text = "Add Method"
        '
        'UTEDetail
        '
        Me.UTEDetail.Location = New System.Drawing.Point(15, 122)
        Me.UTEDetail.Multiline = True
        Me.UTEDetail.Name = "UTEDetail"
        Me.UTEDetail.Size = New System.Drawing.Size(373, 120)
        Me.UTEDetail.TabIndex = 12
        '
        'UltraLabel11
        '
        Appearance72.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel11.Appearance = Appearance72
        Me.UltraLabel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel11.Location = New System.Drawing.Point(46, 87)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(146, 21)
        Me.UltraLabel11.TabIndex = 11
        Me.UltraLabel11.Text = "Expected Market Value"
        '
        'UTENewMethod
        '
        Me.UTENewMethod.Location = New System.Drawing.Point(198, 33)
        Me.UTENewMethod.Name = "UTENewMethod"
        Me.UTENewMethod.Size = New System.Drawing.Size(186, 21)
        Me.UTENewMethod.TabIndex = 10
        '
        'UltraLabel9
        '
        Appearance42.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel9.Appearance = Appearance42
        Me.UltraLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel9.Location = New System.Drawing.Point(289, 89)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(22, 21)
        Me.UltraLabel9.TabIndex = 9
        Me.UltraLabel9.Text = "to"
        '
        'UNEPercHigh
        '
        Me.UNEPercHigh.Location = New System.Drawing.Point(317, 89)
        Me.UNEPercHigh.MaskInput = "nnn"
        Me.UNEPercHigh.MaxValue = 1000
        Me.UNEPercHigh.MinValue = 0
        Me.UNEPercHigh.Name = "UNEPercHigh"
        Me.UNEPercHigh.Size = New System.Drawing.Size(85, 21)
        Me.UNEPercHigh.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.UNEPercHigh.TabIndex = 8
        '
        'UNEPercLow
        '
        Me.UNEPercLow.Location = New System.Drawing.Point(198, 87)
        Me.UNEPercLow.MaskInput = "nnn"
        Me.UNEPercLow.MaxValue = 1000
        Me.UNEPercLow.MinValue = 0
        Me.UNEPercLow.Name = "UNEPercLow"
        Me.UNEPercLow.Size = New System.Drawing.Size(85, 21)
        Me.UNEPercLow.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.UNEPercLow.TabIndex = 7
        '
        'UltraLabel8
        '
        Appearance73.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel8.Appearance = Appearance73
        Me.UltraLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel8.Location = New System.Drawing.Point(46, 33)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(121, 21)
        Me.UltraLabel8.TabIndex = 6
        Me.UltraLabel8.Text = "New Method Name"
        '
        'UCEContact
        '
        Me.UCEContact.DataMember = "Band 0"
        Me.UCEContact.DataSource = Me.UDSContacts
        Me.UCEContact.DisplayMember = "Contact"
        Me.UCEContact.Location = New System.Drawing.Point(196, 60)
        Me.UCEContact.Name = "UCEContact"
        Me.UCEContact.Size = New System.Drawing.Size(188, 21)
        Me.UCEContact.TabIndex = 5
        '
        'UDSContacts
        '
        Me.UDSContacts.Band.Columns.AddRange(New Object() {UltraDataColumn1})
        '
        'UltraLabel7
        '
        Appearance71.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel7.Appearance = Appearance71
        Me.UltraLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel7.Location = New System.Drawing.Point(46, 60)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(100, 21)
        Me.UltraLabel7.TabIndex = 4
        Me.UltraLabel7.Text = "Contact Name"
        '
        'UCESales
        '
        Me.UCESales.DataMember = "Band 0"
        Me.UCESales.DataSource = Me.UDSMethods
        Me.UCESales.DisplayMember = "Method"
        Me.UCESales.Location = New System.Drawing.Point(134, 6)
        Me.UCESales.Name = "UCESales"
        Me.UCESales.Size = New System.Drawing.Size(188, 21)
        Me.UCESales.TabIndex = 3
        '
        'UDSMethods
        '
        Me.UDSMethods.Band.Columns.AddRange(New Object() {UltraDataColumn2})
        '
        'UltraLabel6
        '
        Appearance61.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel6.Appearance = Appearance61
        Me.UltraLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel6.Location = New System.Drawing.Point(15, 6)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(100, 21)
        Me.UltraLabel6.TabIndex = 2
        Me.UltraLabel6.Text = "Sales Method"
        '
        'UEGHeirs
        '
        Appearance41.BackColor = System.Drawing.Color.Transparent
        Me.UEGHeirs.Appearance = Appearance41
        Me.UEGHeirs.Controls.Add(Me.UltraExpandableGroupBoxPanel1)
        Me.UEGHeirs.ExpandedSize = New System.Drawing.Size(423, 117)
        Appearance32.FontData.BoldAsString = "True"
        Appearance32.FontData.SizeInPoints = 10.0!
        Appearance32.ForeColor = System.Drawing.Color.Black
        Me.UEGHeirs.HeaderAppearance = Appearance32
        Me.UEGHeirs.Location = New System.Drawing.Point(10, 54)
        Me.UEGHeirs.Name = "UEGHeirs"
        Me.UEGHeirs.Size = New System.Drawing.Size(423, 117)
        Me.UEGHeirs.TabIndex = 0
        Me.UEGHeirs.Text = "Manage Heir Information"
        '
        'UltraExpandableGroupBoxPanel1
        '
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UBDeleteHeir)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UBNewHeir)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UTENewHeir)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UltraLabel5)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UCEHeir)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UltraLabel4)
        Me.UltraExpandableGroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel1.Location = New System.Drawing.Point(3, 19)
        Me.UltraExpandableGroupBoxPanel1.Name = "UltraExpandableGroupBoxPanel1"
        Me.UltraExpandableGroupBoxPanel1.Size = New System.Drawing.Size(417, 95)
        Me.UltraExpandableGroupBoxPanel1.TabIndex = 0
        '
        'UBDeleteHeir
        '
        Me.UBDeleteHeir.Location = New System.Drawing.Point(209, 62)
        Me.UBDeleteHeir.Name = "UBDeleteHeir"
        Me.UBDeleteHeir.Size = New System.Drawing.Size(140, 22)
        Me.UBDeleteHeir.TabIndex = 5
        Me.UBDeleteHeir.Text = "Delete Heir"
        '
        'UBNewHeir
        '
        Me.UBNewHeir.Location = New System.Drawing.Point(52, 62)
        Me.UBNewHeir.Name = "UBNewHeir"
        Me.UBNewHeir.Size = New System.Drawing.Size(140, 22)
        Me.UBNewHeir.TabIndex = 4
        Me.UBNewHeir.Text = "Add New Heir"
        '
        'UTENewHeir
        '
        Me.UTENewHeir.Location = New System.Drawing.Point(204, 35)
        Me.UTENewHeir.Name = "UTENewHeir"
        Me.UTENewHeir.Size = New System.Drawing.Size(142, 21)
        Me.UTENewHeir.TabIndex = 3
        '
        'UltraLabel5
        '
        Appearance40.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel5.Appearance = Appearance40
        Me.UltraLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel5.Location = New System.Drawing.Point(60, 35)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(151, 21)
        Me.UltraLabel5.TabIndex = 2
        Me.UltraLabel5.Text = "Enter name of new heir:"
        '
        'UCEHeir
        '
        Me.UCEHeir.DataMember = "Band 0"
        Me.UCEHeir.DataSource = Me.UDSHeirs
        Me.UCEHeir.DisplayMember = "Heir"
        Me.UCEHeir.Location = New System.Drawing.Point(158, 8)
        Me.UCEHeir.Name = "UCEHeir"
        Me.UCEHeir.Size = New System.Drawing.Size(188, 21)
        Me.UCEHeir.TabIndex = 1
        '
        'UDSHeirs
        '
        Me.UDSHeirs.Band.Columns.AddRange(New Object() {UltraDataColumn3})
        '
        'UltraLabel4
        '
        Appearance39.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel4.Appearance = Appearance39
        Me.UltraLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(39, 8)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(100, 21)
        Me.UltraLabel4.TabIndex = 0
        Me.UltraLabel4.Text = "Select Heir"
        '
        'InsureEstate
        '
        Me.BackColor = System.Drawing.Color.LightSeaGreen
        Me.ClientSize = New System.Drawing.Size(441, 487)
        Me.Controls.Add(Me.UGBEstate)
        Me.Controls.Add(Me.UGBInsurance)
        Me.Name = "InsureEstate"
        CType(Me.UGBInsurance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBInsurance.ResumeLayout(False)
        Me.UGBInsurance.PerformLayout()
        CType(Me.UTEPolicyNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTECompany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTECost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTEUnprotected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTETotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UGBEstate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBEstate.ResumeLayout(False)
        CType(Me.UEGLiquidation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UEGLiquidation.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel2.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel2.PerformLayout()
        CType(Me.UTEDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTENewMethod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEPercHigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UNEPercLow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEContact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSContacts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCESales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSMethods, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UEGHeirs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UEGHeirs.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.PerformLayout()
        CType(Me.UTENewHeir, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCEHeir, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSHeirs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
