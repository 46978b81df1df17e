<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DisplayTimeline
    Inherits DisplayWin.DisplayWin

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2, Appearance3, Appearance4 As Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim UltraToolTipInfo1 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("ANA establishes numerical grading standard", Infragistics.Win.ToolTipImage.[Default], "1976 ANA Grading Standard", Infragistics.Win.DefaultableBoolean.[Default])
        Dim UltraToolTipInfo10, UltraToolTipInfo11, UltraToolTipInfo12, UltraToolTipInfo13, UltraToolTipInfo14, UltraToolTipInfo15, UltraToolTipInfo16, UltraToolTipInfo17 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo
        Dim UltraToolTipInfo2 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("ANACS starts certification and authentication of coins", Infragistics.Win.ToolTipImage.[Default], "1977 ANACS ", Infragistics.Win.DefaultableBoolean.[Default])
        Dim UltraToolTipInfo3 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Numerical Scale developed by Dr William Sheldon", Infragistics.Win.ToolTipImage.[Default], "1949", Infragistics.Win.DefaultableBoolean.[Default])
        Dim UltraToolTipInfo4 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Official ANA Grading Standards for United States Coins, Sixth Edition is published by Whitman Publishing, LLC", Infragistics.Win.ToolTipImage.[Default], "2005", Infragistics.Win.DefaultableBoolean.[Default])
        Dim UltraToolTipInfo5 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("The Official Guide to Coin Grading and Counterfeit Detection , edited by Scott A. Travers is published", Infragistics.Win.ToolTipImage.[Default], "1997", Infragistics.Win.DefaultableBoolean.[Default])
        Dim UltraToolTipInfo6 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("NCI Grading Guide by James L. Halperin is published", Infragistics.Win.ToolTipImage.[Default], "1986", Infragistics.Win.DefaultableBoolean.[Default])
        Dim UltraToolTipInfo7 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("ANA introduces Official Grading Standards for  Unites States Coins  with all US coins illustrated with line drawings.", Infragistics.Win.ToolTipImage.[Default], "1977", Infragistics.Win.DefaultableBoolean.[Default])
        Dim UltraToolTipInfo8 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("ANA Certification Service (ANACS)  starts grading coins", Infragistics.Win.ToolTipImage.[Default], "1979", Infragistics.Win.DefaultableBoolean.[Default])
        Dim UltraToolTipInfo9 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Anderson Press, the parent of Whitman Publishing buys ANACS from  Amos Press", Infragistics.Win.ToolTipImage.[Default], "2005", Infragistics.Win.DefaultableBoolean.[Default])
        UltraToolTipInfo10 = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Independent Coin Grading Company (ICG) founded", Infragistics.Win.ToolTipImage.[Default], "1998", Infragistics.Win.DefaultableBoolean.[Default])
        UltraToolTipInfo11 = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Numismatic Guaranty Corporation of America (NGC) founded", Infragistics.Win.ToolTipImage.[Default], "1987", Infragistics.Win.DefaultableBoolean.[Default])
        UltraToolTipInfo12 = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Professional Coin Grading Service (PCGS) founded", Infragistics.Win.ToolTipImage.[Default], "1986", Infragistics.Win.DefaultableBoolean.[Default])
        UltraToolTipInfo13 = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Grading Coins: A Collection of Readings edited by Bagg and Jelinski is published", Infragistics.Win.ToolTipImage.[Default], "1977", Infragistics.Win.DefaultableBoolean.[Default])
        UltraToolTipInfo14 = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Photograde by James F. Ruddy is published", Infragistics.Win.ToolTipImage.[Default], "1970", Infragistics.Win.DefaultableBoolean.[Default])
        UltraToolTipInfo15 = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("NGC Grading Guide for Modern U.S. Coins, First Edition is published by  Whitman Publishing", Infragistics.Win.ToolTipImage.[Default], "2004", Infragistics.Win.DefaultableBoolean.[Default])
        UltraToolTipInfo16 = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Making the Grade: A Grading Guide to the Top 25 Most Widely Circulated U.S. Coins is published by Amos Hobby Publishing", Infragistics.Win.ToolTipImage.[Default], "2005", Infragistics.Win.DefaultableBoolean.[Default])
        UltraToolTipInfo17 = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Brown & Dunn Grading Guide published by Western Publishing", Infragistics.Win.ToolTipImage.[Default], "1958", Infragistics.Win.DefaultableBoolean.[Default])
        Appearance2 = New Infragistics.Win.Appearance()
        Appearance3 = New Infragistics.Win.Appearance()
        Appearance4 = New Infragistics.Win.Appearance()
        resources = New System.ComponentModel.ComponentResourceManager(GetType(DisplayTimeline))
        Me.UltraToolTipManager1 = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.UltraLabel15 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel16 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel17 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel18 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel19 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel20 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.SuspendLayout()
        '
        'UltraToolTipManager1
        '
        Me.UltraToolTipManager1.AutoPopDelay = 0
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraToolTipManager1.ToolTipTitleAppearance = Appearance1
        '
        'UltraLabel15
        '
        Me.UltraLabel15.BackColor = System.Drawing.Color.Orange
        Me.UltraLabel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel15.Location = New System.Drawing.Point(240, 368)
        Me.UltraLabel15.Name = "UltraLabel15"
        Me.UltraLabel15.Padding = New System.Drawing.Size(3, 3)
        Me.UltraLabel15.Size = New System.Drawing.Size(200, 24)
        Me.UltraLabel15.TabIndex = 33
        Me.UltraLabel15.Text = "*  Grading Guide Events"
        UltraToolTipInfo1.ToolTipText = "ANA establishes numerical grading standard"
        UltraToolTipInfo1.ToolTipTitle = "1976 ANA Grading Standard"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UltraLabel15, UltraToolTipInfo1)
        '
        'UltraLabel14
        '
        Me.UltraLabel14.BackColor = System.Drawing.Color.LimeGreen
        Me.UltraLabel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel14.Location = New System.Drawing.Point(240, 248)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Padding = New System.Drawing.Size(3, 3)
        Me.UltraLabel14.Size = New System.Drawing.Size(200, 24)
        Me.UltraLabel14.TabIndex = 32
        Me.UltraLabel14.Text = "*  Grading Service Events"
        UltraToolTipInfo2.ToolTipText = "ANACS starts certification and authentication of coins"
        UltraToolTipInfo2.ToolTipTitle = "1977 ANACS "
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UltraLabel14, UltraToolTipInfo2)
        '
        'UltraLabel12
        '
        Me.UltraLabel12.BackColor = System.Drawing.Color.Orange
        Me.UltraLabel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel12.Location = New System.Drawing.Point(184, 344)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Padding = New System.Drawing.Size(1, 1)
        Me.UltraLabel12.Size = New System.Drawing.Size(16, 16)
        Me.UltraLabel12.TabIndex = 30
        Me.UltraLabel12.Text = "*"
        UltraToolTipInfo3.ToolTipText = "Numerical Scale developed by Dr William Sheldon"
        UltraToolTipInfo3.ToolTipTitle = "1949"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UltraLabel12, UltraToolTipInfo3)
        '
        'UltraLabel11
        '
        Me.UltraLabel11.BackColor = System.Drawing.Color.Orange
        Me.UltraLabel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel11.Location = New System.Drawing.Point(824, 344)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Padding = New System.Drawing.Size(1, 1)
        Me.UltraLabel11.Size = New System.Drawing.Size(16, 16)
        Me.UltraLabel11.TabIndex = 29
        Me.UltraLabel11.Text = "*"
        UltraToolTipInfo4.ToolTipText = "Official ANA Grading Standards for United States Coins, Sixth Edition is published by Whitman Publishing, LLC"
        UltraToolTipInfo4.ToolTipTitle = "2005"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UltraLabel11, UltraToolTipInfo4)
        '
        'UltraLabel10
        '
        Me.UltraLabel10.BackColor = System.Drawing.Color.Orange
        Me.UltraLabel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel10.Location = New System.Drawing.Point(736, 344)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Padding = New System.Drawing.Size(1, 1)
        Me.UltraLabel10.Size = New System.Drawing.Size(16, 16)
        Me.UltraLabel10.TabIndex = 28
        Me.UltraLabel10.Text = "*"
        UltraToolTipInfo5.ToolTipText = "The Official Guide to Coin Grading and Counterfeit Detection , edited by Scott A. Travers is published"
        UltraToolTipInfo5.ToolTipTitle = "1997"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UltraLabel10, UltraToolTipInfo5)
        '
        'UltraLabel9
        '
        Me.UltraLabel9.BackColor = System.Drawing.Color.Orange
        Me.UltraLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel9.Location = New System.Drawing.Point(608, 344)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Padding = New System.Drawing.Size(1, 1)
        Me.UltraLabel9.Size = New System.Drawing.Size(16, 16)
        Me.UltraLabel9.TabIndex = 27
        Me.UltraLabel9.Text = "*"
        UltraToolTipInfo6.ToolTipText = "NCI Grading Guide by James L. Halperin is published"
        UltraToolTipInfo6.ToolTipTitle = "1986"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UltraLabel9, UltraToolTipInfo6)
        '
        'UltraLabel8
        '
        Me.UltraLabel8.BackColor = System.Drawing.Color.Orange
        Me.UltraLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel8.Location = New System.Drawing.Point(504, 344)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Padding = New System.Drawing.Size(1, 1)
        Me.UltraLabel8.Size = New System.Drawing.Size(16, 16)
        Me.UltraLabel8.TabIndex = 26
        Me.UltraLabel8.Text = "*"
        UltraToolTipInfo7.ToolTipText = "ANA introduces Official Grading Standards for  Unites States Coins  with all US coins illustrated with line drawings."
        UltraToolTipInfo7.ToolTipTitle = "1977"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UltraLabel8, UltraToolTipInfo7)
        '
        'UltraLabel7
        '
        Me.UltraLabel7.BackColor = System.Drawing.Color.LimeGreen
        Me.UltraLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel7.Location = New System.Drawing.Point(520, 280)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Padding = New System.Drawing.Size(1, 1)
        Me.UltraLabel7.Size = New System.Drawing.Size(16, 16)
        Me.UltraLabel7.TabIndex = 25
        Me.UltraLabel7.Text = "*"
        UltraToolTipInfo8.ToolTipText = "ANA Certification Service (ANACS)  starts grading coins"
        UltraToolTipInfo8.ToolTipTitle = "1979"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UltraLabel7, UltraToolTipInfo8)
        '
        'UltraLabel6
        '
        Me.UltraLabel6.BackColor = System.Drawing.Color.LimeGreen
        Me.UltraLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel6.Location = New System.Drawing.Point(824, 280)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Padding = New System.Drawing.Size(1, 1)
        Me.UltraLabel6.Size = New System.Drawing.Size(16, 16)
        Me.UltraLabel6.TabIndex = 24
        Me.UltraLabel6.Text = "*"
        UltraToolTipInfo9.ToolTipText = "Anderson Press, the parent of Whitman Publishing buys ANACS from  Amos Press"
        UltraToolTipInfo9.ToolTipTitle = "2005"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UltraLabel6, UltraToolTipInfo9)
        '
        'UltraLabel5
        '
        Me.UltraLabel5.BackColor = System.Drawing.Color.LimeGreen
        Me.UltraLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel5.Location = New System.Drawing.Point(744, 280)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Padding = New System.Drawing.Size(1, 1)
        Me.UltraLabel5.Size = New System.Drawing.Size(16, 16)
        Me.UltraLabel5.TabIndex = 23
        Me.UltraLabel5.Text = "*"
        UltraToolTipInfo10.ToolTipText = "Independent Coin Grading Company (ICG) founded"
        UltraToolTipInfo10.ToolTipTitle = "1998"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UltraLabel5, UltraToolTipInfo10)
        '
        'UltraLabel4
        '
        Me.UltraLabel4.BackColor = System.Drawing.Color.LimeGreen
        Me.UltraLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(624, 280)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Padding = New System.Drawing.Size(1, 1)
        Me.UltraLabel4.Size = New System.Drawing.Size(16, 16)
        Me.UltraLabel4.TabIndex = 22
        Me.UltraLabel4.Text = "*"
        UltraToolTipInfo11.ToolTipText = "Numismatic Guaranty Corporation of America (NGC) founded"
        UltraToolTipInfo11.ToolTipTitle = "1987"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UltraLabel4, UltraToolTipInfo11)
        '
        'UltraLabel3
        '
        Me.UltraLabel3.BackColor = System.Drawing.Color.LimeGreen
        Me.UltraLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(608, 280)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Padding = New System.Drawing.Size(1, 1)
        Me.UltraLabel3.Size = New System.Drawing.Size(16, 16)
        Me.UltraLabel3.TabIndex = 19
        Me.UltraLabel3.Text = "*"
        UltraToolTipInfo12.ToolTipText = "Professional Coin Grading Service (PCGS) founded"
        UltraToolTipInfo12.ToolTipTitle = "1986"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UltraLabel3, UltraToolTipInfo12)
        '
        'UltraLabel16
        '
        Me.UltraLabel16.BackColor = System.Drawing.Color.Orange
        Me.UltraLabel16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel16.Location = New System.Drawing.Point(504, 360)
        Me.UltraLabel16.Name = "UltraLabel16"
        Me.UltraLabel16.Padding = New System.Drawing.Size(1, 1)
        Me.UltraLabel16.Size = New System.Drawing.Size(16, 16)
        Me.UltraLabel16.TabIndex = 34
        Me.UltraLabel16.Text = "*"
        UltraToolTipInfo13.ToolTipText = "Grading Coins: A Collection of Readings edited by Bagg and Jelinski is published"
        UltraToolTipInfo13.ToolTipTitle = "1977"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UltraLabel16, UltraToolTipInfo13)
        '
        'UltraLabel17
        '
        Me.UltraLabel17.BackColor = System.Drawing.Color.Orange
        Me.UltraLabel17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel17.Location = New System.Drawing.Point(424, 344)
        Me.UltraLabel17.Name = "UltraLabel17"
        Me.UltraLabel17.Padding = New System.Drawing.Size(1, 1)
        Me.UltraLabel17.Size = New System.Drawing.Size(16, 16)
        Me.UltraLabel17.TabIndex = 35
        Me.UltraLabel17.Text = "*"
        UltraToolTipInfo14.ToolTipText = "Photograde by James F. Ruddy is published"
        UltraToolTipInfo14.ToolTipTitle = "1970"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UltraLabel17, UltraToolTipInfo14)
        '
        'UltraLabel18
        '
        Me.UltraLabel18.BackColor = System.Drawing.Color.Orange
        Me.UltraLabel18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel18.Location = New System.Drawing.Point(808, 344)
        Me.UltraLabel18.Name = "UltraLabel18"
        Me.UltraLabel18.Padding = New System.Drawing.Size(1, 1)
        Me.UltraLabel18.Size = New System.Drawing.Size(16, 16)
        Me.UltraLabel18.TabIndex = 36
        Me.UltraLabel18.Text = "*"
        UltraToolTipInfo15.ToolTipText = "NGC Grading Guide for Modern U.S. Coins, First Edition is published by  Whitman Publishing"
        UltraToolTipInfo15.ToolTipTitle = "2004"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UltraLabel18, UltraToolTipInfo15)
        '
        'UltraLabel19
        '
        Me.UltraLabel19.BackColor = System.Drawing.Color.Orange
        Me.UltraLabel19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel19.Location = New System.Drawing.Point(824, 360)
        Me.UltraLabel19.Name = "UltraLabel19"
        Me.UltraLabel19.Padding = New System.Drawing.Size(1, 1)
        Me.UltraLabel19.Size = New System.Drawing.Size(16, 16)
        Me.UltraLabel19.TabIndex = 37
        Me.UltraLabel19.Text = "*"
        UltraToolTipInfo16.ToolTipText = "Making the Grade: A Grading Guide to the Top 25 Most Widely Circulated U.S. Coins is published by Amos Hobby Publishing"
        UltraToolTipInfo16.ToolTipTitle = "2005"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UltraLabel19, UltraToolTipInfo16)
        '
        'UltraLabel20
        '
        Me.UltraLabel20.BackColor = System.Drawing.Color.Orange
        Me.UltraLabel20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel20.Location = New System.Drawing.Point(288, 344)
        Me.UltraLabel20.Name = "UltraLabel20"
        Me.UltraLabel20.Padding = New System.Drawing.Size(1, 1)
        Me.UltraLabel20.Size = New System.Drawing.Size(16, 16)
        Me.UltraLabel20.TabIndex = 38
        Me.UltraLabel20.Text = "*"
        UltraToolTipInfo17.ToolTipText = "Brown & Dunn Grading Guide published by Western Publishing"
        UltraToolTipInfo17.ToolTipTitle = "1958"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UltraLabel20, UltraToolTipInfo17)
        '
        'UltraLabel13
        '
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraLabel13.Appearance = Appearance2
        Me.UltraLabel13.BackColor = System.Drawing.SystemColors.Control
        Me.UltraLabel13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel13.Location = New System.Drawing.Point(40, 176)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(432, 24)
        Me.UltraLabel13.TabIndex = 31
        Me.UltraLabel13.Text = "Place mouse cursor over an event marker to learn more:"
        '
        'UltraLabel2
        '
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.Yellow
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraLabel2.Appearance = Appearance3
        Me.UltraLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(40, 320)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(824, 24)
        Me.UltraLabel2.TabIndex = 21
        Me.UltraLabel2.Text = "   1940              1950            1960             1970            1980            1990            2000            2010"
        '
        'UltraLabel1
        '
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraLabel1.Appearance = Appearance4
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(40, 296)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(824, 24)
        Me.UltraLabel1.TabIndex = 20
        Me.UltraLabel1.Text = ". . . . | . . . . | . . . . | . . . . | . . . . | . . . . | . . . . | . . . . | . . . . | . . . . | . . . . | . . . . | . . . . | . . . . | . . . . | . . . . "
        '
        'DisplayTimeline
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(904, 454)
        Me.Controls.Add(Me.UltraLabel20)
        Me.Controls.Add(Me.UltraLabel19)
        Me.Controls.Add(Me.UltraLabel18)
        Me.Controls.Add(Me.UltraLabel17)
        Me.Controls.Add(Me.UltraLabel16)
        Me.Controls.Add(Me.UltraLabel15)
        Me.Controls.Add(Me.UltraLabel14)
        Me.Controls.Add(Me.UltraLabel13)
        Me.Controls.Add(Me.UltraLabel12)
        Me.Controls.Add(Me.UltraLabel11)
        Me.Controls.Add(Me.UltraLabel10)
        Me.Controls.Add(Me.UltraLabel9)
        Me.Controls.Add(Me.UltraLabel8)
        Me.Controls.Add(Me.UltraLabel7)
        Me.Controls.Add(Me.UltraLabel6)
        Me.Controls.Add(Me.UltraLabel5)
        Me.Controls.Add(Me.UltraLabel4)
        Me.Controls.Add(Me.UltraLabel2)
        Me.Controls.Add(Me.UltraLabel1)
        Me.Controls.Add(Me.UltraLabel3)
        Me.Name = "DisplayTimeline"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UltraToolTipManager1 As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents UltraLabel15 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel14 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel13 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel16 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel17 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel18 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel19 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel20 As Infragistics.Win.Misc.UltraLabel
End Class
