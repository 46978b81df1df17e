Partial Class Updates
    Inherits DisplayWin.DisplayWin

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.ULRenewal = New Infragistics.Win.Misc.UltraLabel
        Me.UGBBrowse = New Infragistics.Win.Misc.UltraGroupBox
        Me.WebBrowser = New System.Windows.Forms.WebBrowser
        Me.txtActivateCode = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UBNow5 = New Infragistics.Win.Misc.UltraButton
        Me.UBNow4 = New Infragistics.Win.Misc.UltraButton
        Me.UBNow3 = New Infragistics.Win.Misc.UltraButton
        Me.UBNow2 = New Infragistics.Win.Misc.UltraButton
        Me.UBNow1 = New Infragistics.Win.Misc.UltraButton
        Me.UPNow0 = New Infragistics.Win.Misc.UltraButton
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.UBPurchase = New Infragistics.Win.Misc.UltraButton
        Me.UCECanadaValues = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.UCECasino = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCEWorldPaper = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCEUSPaper = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCEWorldCoin = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCEUSCoin = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UBNow8 = New Infragistics.Win.Misc.UltraButton
        Me.UBNow7 = New Infragistics.Win.Misc.UltraButton
        Me.UBNow6 = New Infragistics.Win.Misc.UltraButton
        Me.UBActivate = New Infragistics.Win.Misc.UltraButton
        Me.UCEPMQ4 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCEPMQ3 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCEPMQ2 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCEPMQ1 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCECoinQ4 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCECoinQ3 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCECoinQ2 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCECoinQ1 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UPDone = New Infragistics.Win.Misc.UltraButton
        Me.UCEAncientCoin = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        CType(Me.UGBBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UGBBrowse.SuspendLayout()
        CType(Me.txtActivateCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraLabel1
        '
        Appearance1.TextHAlignAsString = "Center"
        Me.UltraLabel1.Appearance = Appearance1
        Me.UltraLabel1.Location = New System.Drawing.Point(124, 10)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(339, 23)
        Me.UltraLabel1.TabIndex = 0
        Me.UltraLabel1.Text = "Checked Items are Included in your subsciption"
        '
        'UltraLabel2
        '
        Appearance2.TextHAlignAsString = "Center"
        Me.UltraLabel2.Appearance = Appearance2
        Me.UltraLabel2.Location = New System.Drawing.Point(95, 68)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(484, 45)
        Me.UltraLabel2.TabIndex = 1
        Me.UltraLabel2.Text = "An Update Now button indicates availaiabiliy of a new update - click on the butto" & _
            "n and follow instructions to download and install."
        '
        'ULRenewal
        '
        Appearance3.TextHAlignAsString = "Center"
        Me.ULRenewal.Appearance = Appearance3
        Me.ULRenewal.Location = New System.Drawing.Point(29, 39)
        Me.ULRenewal.Name = "ULRenewal"
        Me.ULRenewal.Size = New System.Drawing.Size(575, 23)
        Me.ULRenewal.TabIndex = 33
        Me.ULRenewal.Text = "Your Subscription expires on: "
        '
        'UGBBrowse
        '
        Appearance8.BackColor = System.Drawing.Color.Red
        Me.UGBBrowse.Appearance = Appearance8
        Me.UGBBrowse.Controls.Add(Me.WebBrowser)
        Me.UGBBrowse.Location = New System.Drawing.Point(554, 68)
        Me.UGBBrowse.Name = "UGBBrowse"
        Me.UGBBrowse.Size = New System.Drawing.Size(780, 560)
        Me.UGBBrowse.TabIndex = 36
        Me.UGBBrowse.Visible = False
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Location = New System.Drawing.Point(3, 0)
        Me.WebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.Size = New System.Drawing.Size(774, 557)
        Me.WebBrowser.TabIndex = 36
        Me.WebBrowser.Visible = False
        '
        'txtActivateCode
        '
        Me.txtActivateCode.Location = New System.Drawing.Point(29, 455)
        Me.txtActivateCode.Name = "txtActivateCode"
        Me.txtActivateCode.Size = New System.Drawing.Size(317, 26)
        Me.txtActivateCode.TabIndex = 62
        '
        'UBNow5
        '
        Appearance4.BackColor = System.Drawing.SystemColors.ButtonFace
        Appearance4.ForeColor = System.Drawing.Color.Black
        Me.UBNow5.Appearance = Appearance4
        Me.UBNow5.Location = New System.Drawing.Point(327, 244)
        Me.UBNow5.Name = "UBNow5"
        Me.UBNow5.Size = New System.Drawing.Size(181, 22)
        Me.UBNow5.TabIndex = 58
        Me.UBNow5.Tag = "5"
        Me.UBNow5.Text = "Update Now"
        '
        'UBNow4
        '
        Appearance5.BackColor = System.Drawing.SystemColors.ButtonFace
        Appearance5.ForeColor = System.Drawing.Color.Black
        Me.UBNow4.Appearance = Appearance5
        Me.UBNow4.Location = New System.Drawing.Point(327, 224)
        Me.UBNow4.Name = "UBNow4"
        Me.UBNow4.Size = New System.Drawing.Size(181, 22)
        Me.UBNow4.TabIndex = 57
        Me.UBNow4.Tag = "4"
        Me.UBNow4.Text = "Update Now"
        '
        'UBNow3
        '
        Appearance6.BackColor = System.Drawing.SystemColors.ButtonFace
        Appearance6.ForeColor = System.Drawing.Color.Black
        Me.UBNow3.Appearance = Appearance6
        Me.UBNow3.Location = New System.Drawing.Point(327, 204)
        Me.UBNow3.Name = "UBNow3"
        Me.UBNow3.Size = New System.Drawing.Size(181, 22)
        Me.UBNow3.TabIndex = 56
        Me.UBNow3.Tag = "3"
        Me.UBNow3.Text = "Update Now"
        '
        'UBNow2
        '
        Appearance7.BackColor = System.Drawing.SystemColors.ButtonFace
        Appearance7.ForeColor = System.Drawing.Color.Black
        Me.UBNow2.Appearance = Appearance7
        Me.UBNow2.Location = New System.Drawing.Point(327, 184)
        Me.UBNow2.Name = "UBNow2"
        Me.UBNow2.Size = New System.Drawing.Size(181, 22)
        Me.UBNow2.TabIndex = 55
        Me.UBNow2.Tag = "2"
        Me.UBNow2.Text = "Update Now"
        '
        'UBNow1
        '
        Appearance9.BackColor = System.Drawing.SystemColors.ButtonFace
        Appearance9.ForeColor = System.Drawing.Color.Black
        Me.UBNow1.Appearance = Appearance9
        Me.UBNow1.Location = New System.Drawing.Point(327, 164)
        Me.UBNow1.Name = "UBNow1"
        Me.UBNow1.Size = New System.Drawing.Size(181, 22)
        Me.UBNow1.TabIndex = 54
        Me.UBNow1.Tag = "1"
        Me.UBNow1.Text = "Update Now"
        '
        'UPNow0
        '
        Appearance16.BackColor = System.Drawing.SystemColors.ButtonFace
        Appearance16.ForeColor = System.Drawing.Color.Black
        Me.UPNow0.Appearance = Appearance16
        Me.UPNow0.Location = New System.Drawing.Point(327, 144)
        Me.UPNow0.Name = "UPNow0"
        Me.UPNow0.Size = New System.Drawing.Size(181, 22)
        Me.UPNow0.TabIndex = 53
        Me.UPNow0.Tag = "0"
        Me.UPNow0.Text = "Update Now"
        '
        'UltraLabel4
        '
        Appearance10.TextHAlignAsString = "Left"
        Me.UltraLabel4.Appearance = Appearance10
        Me.UltraLabel4.Location = New System.Drawing.Point(29, 408)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(338, 41)
        Me.UltraLabel4.TabIndex = 50
        Me.UltraLabel4.Text = "Enter activation code (provided by e-mail) at time of subscription purchase or ren" & _
            "ewal)"
        '
        'UBPurchase
        '
        Appearance15.BackColor = System.Drawing.SystemColors.ButtonFace
        Appearance15.ForeColor = System.Drawing.Color.Black
        Me.UBPurchase.Appearance = Appearance15
        Me.UBPurchase.Location = New System.Drawing.Point(29, 373)
        Me.UBPurchase.Name = "UBPurchase"
        Me.UBPurchase.Size = New System.Drawing.Size(317, 29)
        Me.UBPurchase.TabIndex = 49
        Me.UBPurchase.Text = "Purchase Subscriptions"
        '
        'UCECanadaValues
        '
        Me.UCECanadaValues.Enabled = False
        Me.UCECanadaValues.Location = New System.Drawing.Point(29, 334)
        Me.UCECanadaValues.Name = "UCECanadaValues"
        Me.UCECanadaValues.Size = New System.Drawing.Size(308, 20)
        Me.UCECanadaValues.TabIndex = 48
        Me.UCECanadaValues.Text = "Canadian Coin Market Values"
        '
        'UltraLabel5
        '
        Appearance11.TextHAlignAsString = "Left"
        Me.UltraLabel5.Appearance = Appearance11
        Me.UltraLabel5.Enabled = False
        Me.UltraLabel5.Location = New System.Drawing.Point(29, 309)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(241, 23)
        Me.UltraLabel5.TabIndex = 43
        Me.UltraLabel5.Text = "US Paper Money Market Values"
        '
        'UltraLabel3
        '
        Appearance12.TextHAlignAsString = "Left"
        Me.UltraLabel3.Appearance = Appearance12
        Me.UltraLabel3.Enabled = False
        Me.UltraLabel3.Location = New System.Drawing.Point(29, 284)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(241, 23)
        Me.UltraLabel3.TabIndex = 42
        Me.UltraLabel3.Text = "US Coin Market Values"
        '
        'UCECasino
        '
        Me.UCECasino.Enabled = False
        Me.UCECasino.Location = New System.Drawing.Point(29, 244)
        Me.UCECasino.Name = "UCECasino"
        Me.UCECasino.Size = New System.Drawing.Size(367, 20)
        Me.UCECasino.TabIndex = 41
        Me.UCECasino.Text = "Casino Chip Listings"
        '
        'UCEWorldPaper
        '
        Me.UCEWorldPaper.Enabled = False
        Me.UCEWorldPaper.Location = New System.Drawing.Point(29, 204)
        Me.UCEWorldPaper.Name = "UCEWorldPaper"
        Me.UCEWorldPaper.Size = New System.Drawing.Size(367, 20)
        Me.UCEWorldPaper.TabIndex = 40
        Me.UCEWorldPaper.Text = "World Banknote Listings"
        '
        'UCEUSPaper
        '
        Me.UCEUSPaper.Enabled = False
        Me.UCEUSPaper.Location = New System.Drawing.Point(29, 184)
        Me.UCEUSPaper.Name = "UCEUSPaper"
        Me.UCEUSPaper.Size = New System.Drawing.Size(367, 20)
        Me.UCEUSPaper.TabIndex = 39
        Me.UCEUSPaper.Text = "United States Paper Money Listings"
        '
        'UCEWorldCoin
        '
        Me.UCEWorldCoin.Enabled = False
        Me.UCEWorldCoin.Location = New System.Drawing.Point(29, 164)
        Me.UCEWorldCoin.Name = "UCEWorldCoin"
        Me.UCEWorldCoin.Size = New System.Drawing.Size(367, 20)
        Me.UCEWorldCoin.TabIndex = 38
        Me.UCEWorldCoin.Text = "World Coin Database Listings"
        '
        'UCEUSCoin
        '
        Me.UCEUSCoin.Enabled = False
        Me.UCEUSCoin.Location = New System.Drawing.Point(29, 144)
        Me.UCEUSCoin.Name = "UCEUSCoin"
        Me.UCEUSCoin.Size = New System.Drawing.Size(367, 20)
        Me.UCEUSCoin.TabIndex = 37
        Me.UCEUSCoin.Text = "United States Coin Database Listings"
        '
        'UBNow8
        '
        Appearance13.BackColor = System.Drawing.SystemColors.ButtonFace
        Appearance13.ForeColor = System.Drawing.Color.Black
        Me.UBNow8.Appearance = Appearance13
        Me.UBNow8.Location = New System.Drawing.Point(497, 335)
        Me.UBNow8.Name = "UBNow8"
        Me.UBNow8.Size = New System.Drawing.Size(141, 22)
        Me.UBNow8.TabIndex = 61
        Me.UBNow8.Tag = "8"
        Me.UBNow8.Text = "Update Now"
        '
        'UBNow7
        '
        Appearance19.BackColor = System.Drawing.SystemColors.ButtonFace
        Appearance19.ForeColor = System.Drawing.Color.Black
        Me.UBNow7.Appearance = Appearance19
        Me.UBNow7.Location = New System.Drawing.Point(497, 313)
        Me.UBNow7.Name = "UBNow7"
        Me.UBNow7.Size = New System.Drawing.Size(141, 22)
        Me.UBNow7.TabIndex = 60
        Me.UBNow7.Tag = "7"
        Me.UBNow7.Text = "Update Now"
        '
        'UBNow6
        '
        Appearance14.BackColor = System.Drawing.SystemColors.ButtonFace
        Appearance14.ForeColor = System.Drawing.Color.Black
        Me.UBNow6.Appearance = Appearance14
        Me.UBNow6.Location = New System.Drawing.Point(497, 291)
        Me.UBNow6.Name = "UBNow6"
        Me.UBNow6.Size = New System.Drawing.Size(141, 22)
        Me.UBNow6.TabIndex = 59
        Me.UBNow6.Tag = "6"
        Me.UBNow6.Text = "Update Now"
        '
        'UBActivate
        '
        Appearance17.BackColor = System.Drawing.SystemColors.ButtonFace
        Appearance17.ForeColor = System.Drawing.Color.Black
        Me.UBActivate.Appearance = Appearance17
        Me.UBActivate.Location = New System.Drawing.Point(29, 487)
        Me.UBActivate.Name = "UBActivate"
        Me.UBActivate.Size = New System.Drawing.Size(317, 29)
        Me.UBActivate.TabIndex = 51
        Me.UBActivate.Text = "Activate Subscriptions"
        '
        'UCEPMQ4
        '
        Me.UCEPMQ4.Enabled = False
        Me.UCEPMQ4.Location = New System.Drawing.Point(435, 312)
        Me.UCEPMQ4.Name = "UCEPMQ4"
        Me.UCEPMQ4.Size = New System.Drawing.Size(56, 20)
        Me.UCEPMQ4.TabIndex = 47
        Me.UCEPMQ4.Text = "Q4"
        '
        'UCEPMQ3
        '
        Me.UCEPMQ3.Enabled = False
        Me.UCEPMQ3.Location = New System.Drawing.Point(385, 313)
        Me.UCEPMQ3.Name = "UCEPMQ3"
        Me.UCEPMQ3.Size = New System.Drawing.Size(47, 20)
        Me.UCEPMQ3.TabIndex = 46
        Me.UCEPMQ3.Text = "Q3"
        '
        'UCEPMQ2
        '
        Me.UCEPMQ2.Enabled = False
        Me.UCEPMQ2.Location = New System.Drawing.Point(336, 313)
        Me.UCEPMQ2.Name = "UCEPMQ2"
        Me.UCEPMQ2.Size = New System.Drawing.Size(43, 20)
        Me.UCEPMQ2.TabIndex = 45
        Me.UCEPMQ2.Text = "Q2"
        '
        'UCEPMQ1
        '
        Me.UCEPMQ1.Enabled = False
        Me.UCEPMQ1.Location = New System.Drawing.Point(283, 312)
        Me.UCEPMQ1.Name = "UCEPMQ1"
        Me.UCEPMQ1.Size = New System.Drawing.Size(56, 20)
        Me.UCEPMQ1.TabIndex = 44
        Me.UCEPMQ1.Text = "Q1"
        '
        'UCECoinQ4
        '
        Me.UCECoinQ4.Enabled = False
        Me.UCECoinQ4.Location = New System.Drawing.Point(435, 287)
        Me.UCECoinQ4.Name = "UCECoinQ4"
        Me.UCECoinQ4.Size = New System.Drawing.Size(44, 20)
        Me.UCECoinQ4.TabIndex = 67
        Me.UCECoinQ4.Text = "Q4"
        '
        'UCECoinQ3
        '
        Me.UCECoinQ3.Enabled = False
        Me.UCECoinQ3.Location = New System.Drawing.Point(385, 287)
        Me.UCECoinQ3.Name = "UCECoinQ3"
        Me.UCECoinQ3.Size = New System.Drawing.Size(44, 20)
        Me.UCECoinQ3.TabIndex = 66
        Me.UCECoinQ3.Text = "Q3"
        '
        'UCECoinQ2
        '
        Me.UCECoinQ2.Enabled = False
        Me.UCECoinQ2.Location = New System.Drawing.Point(335, 287)
        Me.UCECoinQ2.Name = "UCECoinQ2"
        Me.UCECoinQ2.Size = New System.Drawing.Size(44, 20)
        Me.UCECoinQ2.TabIndex = 65
        Me.UCECoinQ2.Text = "Q2"
        '
        'UCECoinQ1
        '
        Me.UCECoinQ1.Enabled = False
        Me.UCECoinQ1.Location = New System.Drawing.Point(285, 287)
        Me.UCECoinQ1.Name = "UCECoinQ1"
        Me.UCECoinQ1.Size = New System.Drawing.Size(54, 20)
        Me.UCECoinQ1.TabIndex = 64
        Me.UCECoinQ1.Text = "Q1"
        '
        'UPDone
        '
        Appearance18.BackColor = System.Drawing.SystemColors.ButtonFace
        Appearance18.ForeColor = System.Drawing.Color.Black
        Me.UPDone.Appearance = Appearance18
        Me.UPDone.Location = New System.Drawing.Point(435, 393)
        Me.UPDone.Name = "UPDone"
        Me.UPDone.Size = New System.Drawing.Size(199, 56)
        Me.UPDone.TabIndex = 68
        Me.UPDone.Text = "Done with Update Manager"
        '
        'UCEAncientCoin
        '
        Me.UCEAncientCoin.Enabled = False
        Me.UCEAncientCoin.Location = New System.Drawing.Point(29, 224)
        Me.UCEAncientCoin.Name = "UCEAncientCoin"
        Me.UCEAncientCoin.Size = New System.Drawing.Size(292, 20)
        Me.UCEAncientCoin.TabIndex = 63
        Me.UCEAncientCoin.Text = "Ancient Coin Database Listings"
        '
        'Updates
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(815, 546)
        Me.Controls.Add(Me.UGBBrowse)
        Me.Controls.Add(Me.UPDone)
        Me.Controls.Add(Me.ULRenewal)
        Me.Controls.Add(Me.UltraLabel1)
        Me.Controls.Add(Me.UCECoinQ4)
        Me.Controls.Add(Me.UltraLabel2)
        Me.Controls.Add(Me.UCECoinQ3)
        Me.Controls.Add(Me.UCECoinQ2)
        Me.Controls.Add(Me.UCECoinQ1)
        Me.Controls.Add(Me.UCEAncientCoin)
        Me.Controls.Add(Me.txtActivateCode)
        Me.Controls.Add(Me.UBNow5)
        Me.Controls.Add(Me.UBNow4)
        Me.Controls.Add(Me.UBNow3)
        Me.Controls.Add(Me.UBNow2)
        Me.Controls.Add(Me.UBNow1)
        Me.Controls.Add(Me.UPNow0)
        Me.Controls.Add(Me.UltraLabel4)
        Me.Controls.Add(Me.UBPurchase)
        Me.Controls.Add(Me.UCECanadaValues)
        Me.Controls.Add(Me.UltraLabel5)
        Me.Controls.Add(Me.UltraLabel3)
        Me.Controls.Add(Me.UCECasino)
        Me.Controls.Add(Me.UCEWorldPaper)
        Me.Controls.Add(Me.UCEUSPaper)
        Me.Controls.Add(Me.UCEWorldCoin)
        Me.Controls.Add(Me.UCEUSCoin)
        Me.Controls.Add(Me.UBNow8)
        Me.Controls.Add(Me.UBNow7)
        Me.Controls.Add(Me.UBNow6)
        Me.Controls.Add(Me.UBActivate)
        Me.Controls.Add(Me.UCEPMQ4)
        Me.Controls.Add(Me.UCEPMQ3)
        Me.Controls.Add(Me.UCEPMQ2)
        Me.Controls.Add(Me.UCEPMQ1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Name = "Updates"
        CType(Me.UGBBrowse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UGBBrowse.ResumeLayout(False)
        CType(Me.txtActivateCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ULRenewal As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UGBBrowse As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents WebBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents txtActivateCode As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UBNow5 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBNow4 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBNow3 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBNow2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBNow1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UPNow0 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UBPurchase As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UCECanadaValues As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UCECasino As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCEWorldPaper As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCEUSPaper As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCEWorldCoin As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCEUSCoin As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UBNow8 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBNow7 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBNow6 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBActivate As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UCEPMQ4 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCEPMQ3 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCEPMQ2 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCEPMQ1 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCECoinQ4 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCECoinQ3 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCECoinQ2 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UCECoinQ1 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UPDone As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UCEAncientCoin As Infragistics.Win.UltraWinEditors.UltraCheckEditor
End Class
