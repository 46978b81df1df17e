Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class DisplayGallery
    Inherits DisplayWin.DisplayWin

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents UBNext As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBPrev As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBPlay As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UBStop As Infragistics.Win.Misc.UltraButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim UltraToolTipInfo1 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Determines how many pictures will be displayed in windows below. Selected picture in gallery will occupy left most  slot.", Infragistics.Win.ToolTipImage.[Default], "# of Pictures", Infragistics.Win.DefaultableBoolean.[True])
        Dim UltraToolTipInfo2 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Scroll through the image gallery", Infragistics.Win.ToolTipImage.[Default], "Gallery", Infragistics.Win.DefaultableBoolean.[True])
        Dim UltraToolTipInfo3 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Clicking on an image will place it into the leftmost enlarged window below.", Infragistics.Win.ToolTipImage.[Default], "Enlarge Image", Infragistics.Win.DefaultableBoolean.[Default])
        Dim UltraToolTipInfo4 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Allows more space for images", Infragistics.Win.ToolTipImage.[Default], "Hide Captions", Infragistics.Win.DefaultableBoolean.[Default])
        Dim UltraToolTipInfo5 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Clicking on an image will place it into the leftmost enlarged window below.", Infragistics.Win.ToolTipImage.[Default], "Enlarge Image", Infragistics.Win.DefaultableBoolean.[Default])
        Dim UltraToolTipInfo6 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Clicking on an image will place it into the leftmost enlarged window below.", Infragistics.Win.ToolTipImage.[Default], "Enlarge Image", Infragistics.Win.DefaultableBoolean.[Default])
        Dim UltraToolTipInfo7 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Clicking on an image will place it into the leftmost enlarged window below.", Infragistics.Win.ToolTipImage.[Default], "Enlarge Image", Infragistics.Win.DefaultableBoolean.[Default])
        Dim UltraToolTipInfo8 As Infragistics.Win.UltraWinToolTip.UltraToolTipInfo = New Infragistics.Win.UltraWinToolTip.UltraToolTipInfo("Clicking on an image will place it into the leftmost enlarged window below.", Infragistics.Win.ToolTipImage.[Default], "Enlarge Image", Infragistics.Win.DefaultableBoolean.[Default])
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraToolTipManager1 = New Infragistics.Win.UltraWinToolTip.UltraToolTipManager(Me.components)
        Me.OptNumPics = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.USBGallery = New Infragistics.Win.UltraWinScrollBar.UltraScrollBar
        Me.UPBG1 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.CBHideCap = New System.Windows.Forms.CheckBox
        Me.UPBG5 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.UPBG4 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.UPBG3 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.UPBG2 = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UBPlay = New Infragistics.Win.Misc.UltraButton
        Me.UBStop = New Infragistics.Win.Misc.UltraButton
        Me.UBNext = New Infragistics.Win.Misc.UltraButton
        Me.UBPrev = New Infragistics.Win.Misc.UltraButton
        Me.ULSharedCap = New Infragistics.Win.Misc.UltraLabel
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.GBGalLeft = New Infragistics.Win.Misc.UltraGroupBox
        Me.ULGalLeft = New Infragistics.Win.Misc.UltraLabel
        Me.UPBGalLeft = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.GBGalMid = New Infragistics.Win.Misc.UltraGroupBox
        Me.ULGalMid = New Infragistics.Win.Misc.UltraLabel
        Me.UPBGalMid = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.GBGalRight = New Infragistics.Win.Misc.UltraGroupBox
        Me.ULGalRight = New Infragistics.Win.Misc.UltraLabel
        Me.UPBGalRight = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.OptNumPics, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.USBGallery, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.GBGalLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBGalLeft.SuspendLayout()
        CType(Me.GBGalMid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBGalMid.SuspendLayout()
        CType(Me.GBGalRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBGalRight.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraToolTipManager1
        '
        Me.UltraToolTipManager1.ContainingControl = Me
        '
        'OptNumPics
        '
        Me.OptNumPics.BackColor = System.Drawing.Color.Transparent
        Me.OptNumPics.BackColorInternal = System.Drawing.Color.Transparent
        Me.OptNumPics.BorderStyle = CType(1, Infragistics.Win.UIElementBorderStyle)
        Me.OptNumPics.CheckedIndex = 1
        ValueListItem1.DataValue = "1"
        ValueListItem1.DisplayText = "1 Picture"
        ValueListItem2.DataValue = "2"
        ValueListItem2.DisplayText = "2 Pictures"
        ValueListItem3.DataValue = "3"
        ValueListItem3.DisplayText = "3 Pictures"
        Me.OptNumPics.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3})
        Me.OptNumPics.ItemSpacingVertical = 5
        Me.OptNumPics.Location = New System.Drawing.Point(432, 8)
        Me.OptNumPics.Name = "OptNumPics"
        Me.OptNumPics.Size = New System.Drawing.Size(80, 56)
        Me.OptNumPics.TabIndex = 37
        Me.OptNumPics.Text = "2 Pictures"
        Me.OptNumPics.TextIndentation = 5
        UltraToolTipInfo1.Enabled = Infragistics.Win.DefaultableBoolean.[True]
        UltraToolTipInfo1.ToolTipText = "Determines how many pictures will be displayed in windows below. Selected picture in gallery will occupy left most  slot."
        UltraToolTipInfo1.ToolTipTitle = "# of Pictures"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.OptNumPics, UltraToolTipInfo1)
        '
        'USBGallery
        '
        Me.USBGallery.Location = New System.Drawing.Point(16, 96)
        Me.USBGallery.Name = "USBGallery"
        Me.USBGallery.NonAutoSize = New System.Drawing.Size(584, 16)
        Me.USBGallery.ScrollBarInfo.Enabled = True
        Me.USBGallery.ScrollBarInfo.Maximum = 25
        Me.USBGallery.ScrollBarInfo.Minimum = 1
        Me.USBGallery.ScrollBarInfo.SetFocusOnClick = True
        Me.USBGallery.ScrollBarInfo.Value = 1
        Me.USBGallery.ShowMinMaxButtons = Infragistics.Win.DefaultableBoolean.[True]
        Me.USBGallery.Size = New System.Drawing.Size(400, 16)
        Me.USBGallery.TabIndex = 36
        UltraToolTipInfo2.Enabled = Infragistics.Win.DefaultableBoolean.[True]
        UltraToolTipInfo2.ToolTipText = "Scroll through the image gallery"
        UltraToolTipInfo2.ToolTipTitle = "Gallery"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.USBGallery, UltraToolTipInfo2)
        '
        'UPBG1
        '
        Me.UPBG1.BackColor = System.Drawing.SystemColors.Window
        Me.UPBG1.BorderShadowColor = System.Drawing.SystemColors.ActiveCaption
        Me.UPBG1.BorderStyle = CType(7, Infragistics.Win.UIElementBorderStyle)
        Me.UPBG1.Dock = System.Windows.Forms.DockStyle.Left
        Me.UPBG1.Location = New System.Drawing.Point(1, 0)
        Me.UPBG1.Name = "UPBG1"
        Me.UPBG1.Size = New System.Drawing.Size(80, 79)
        Me.UPBG1.TabIndex = 27
        UltraToolTipInfo3.ToolTipText = "Clicking on an image will place it into the leftmost enlarged window below."
        UltraToolTipInfo3.ToolTipTitle = "Enlarge Image"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UPBG1, UltraToolTipInfo3)
        '
        'CBHideCap
        '
        Me.CBHideCap.BackColor = System.Drawing.Color.Transparent
        Me.CBHideCap.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CBHideCap.Location = New System.Drawing.Point(432, 64)
        Me.CBHideCap.Name = "CBHideCap"
        Me.CBHideCap.Size = New System.Drawing.Size(104, 16)
        Me.CBHideCap.TabIndex = 38
        Me.CBHideCap.Text = "Hide Captions"
        UltraToolTipInfo4.ToolTipText = "Allows more space for images"
        UltraToolTipInfo4.ToolTipTitle = "Hide Captions"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.CBHideCap, UltraToolTipInfo4)
        Me.CBHideCap.UseVisualStyleBackColor = False
        '
        'UPBG5
        '
        Me.UPBG5.BackColor = System.Drawing.SystemColors.Window
        Me.UPBG5.BorderShadowColor = System.Drawing.SystemColors.ActiveCaption
        Me.UPBG5.BorderStyle = CType(7, Infragistics.Win.UIElementBorderStyle)
        Me.UPBG5.Dock = System.Windows.Forms.DockStyle.Left
        Me.UPBG5.Location = New System.Drawing.Point(321, 0)
        Me.UPBG5.Name = "UPBG5"
        Me.UPBG5.Size = New System.Drawing.Size(80, 79)
        Me.UPBG5.TabIndex = 31
        UltraToolTipInfo5.ToolTipText = "Clicking on an image will place it into the leftmost enlarged window below."
        UltraToolTipInfo5.ToolTipTitle = "Enlarge Image"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UPBG5, UltraToolTipInfo5)
        '
        'UPBG4
        '
        Me.UPBG4.BackColor = System.Drawing.SystemColors.Window
        Me.UPBG4.BorderShadowColor = System.Drawing.SystemColors.ActiveCaption
        Me.UPBG4.BorderStyle = CType(7, Infragistics.Win.UIElementBorderStyle)
        Me.UPBG4.Dock = System.Windows.Forms.DockStyle.Left
        Me.UPBG4.Location = New System.Drawing.Point(241, 0)
        Me.UPBG4.Name = "UPBG4"
        Me.UPBG4.Size = New System.Drawing.Size(80, 79)
        Me.UPBG4.TabIndex = 30
        UltraToolTipInfo6.ToolTipText = "Clicking on an image will place it into the leftmost enlarged window below."
        UltraToolTipInfo6.ToolTipTitle = "Enlarge Image"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UPBG4, UltraToolTipInfo6)
        '
        'UPBG3
        '
        Me.UPBG3.BackColor = System.Drawing.SystemColors.Window
        Me.UPBG3.BorderShadowColor = System.Drawing.SystemColors.ActiveCaption
        Me.UPBG3.BorderStyle = CType(7, Infragistics.Win.UIElementBorderStyle)
        Me.UPBG3.Dock = System.Windows.Forms.DockStyle.Left
        Me.UPBG3.Location = New System.Drawing.Point(161, 0)
        Me.UPBG3.Name = "UPBG3"
        Me.UPBG3.Size = New System.Drawing.Size(80, 79)
        Me.UPBG3.TabIndex = 29
        UltraToolTipInfo7.ToolTipText = "Clicking on an image will place it into the leftmost enlarged window below."
        UltraToolTipInfo7.ToolTipTitle = "Enlarge Image"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UPBG3, UltraToolTipInfo7)
        '
        'UPBG2
        '
        Me.UPBG2.BackColor = System.Drawing.SystemColors.Window
        Me.UPBG2.BorderShadowColor = System.Drawing.SystemColors.ActiveCaption
        Me.UPBG2.BorderStyle = CType(7, Infragistics.Win.UIElementBorderStyle)
        Me.UPBG2.Dock = System.Windows.Forms.DockStyle.Left
        Me.UPBG2.Location = New System.Drawing.Point(81, 0)
        Me.UPBG2.Name = "UPBG2"
        Me.UPBG2.Size = New System.Drawing.Size(80, 79)
        Me.UPBG2.TabIndex = 28
        UltraToolTipInfo8.ToolTipText = "Clicking on an image will place it into the leftmost enlarged window below."
        UltraToolTipInfo8.ToolTipTitle = "Enlarge Image"
        Me.UltraToolTipManager1.SetUltraToolTip(Me.UPBG2, UltraToolTipInfo8)
        '
        'UltraGroupBox1
        '
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance1.BackGradientStyle = CType(2, Infragistics.Win.GradientStyle)
        Me.UltraGroupBox1.Appearance = Appearance1
        Me.UltraGroupBox1.Controls.Add(Me.UBPlay)
        Me.UltraGroupBox1.Controls.Add(Me.UBStop)
        Me.UltraGroupBox1.Controls.Add(Me.UBNext)
        Me.UltraGroupBox1.Controls.Add(Me.UBPrev)
        Me.UltraGroupBox1.Controls.Add(Me.ULSharedCap)
        Me.UltraGroupBox1.Controls.Add(Me.UltraGroupBox2)
        Me.UltraGroupBox1.Controls.Add(Me.CBHideCap)
        Me.UltraGroupBox1.Controls.Add(Me.OptNumPics)
        Me.UltraGroupBox1.Controls.Add(Me.USBGallery)
        Me.UltraGroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(536, 240)
        Me.UltraGroupBox1.TabIndex = 38
        '
        'UBPlay
        '
        Me.UBPlay.Location = New System.Drawing.Point(488, 96)
        Me.UBPlay.Name = "UBPlay"
        Me.UBPlay.Size = New System.Drawing.Size(22, 23)
        Me.UBPlay.TabIndex = 44
        Me.UBPlay.Text = "P"
        '
        'UBStop
        '
        Me.UBStop.Location = New System.Drawing.Point(467, 96)
        Me.UBStop.Name = "UBStop"
        Me.UBStop.Size = New System.Drawing.Size(22, 23)
        Me.UBStop.TabIndex = 43
        Me.UBStop.Text = "|"
        '
        'UBNext
        '
        Me.UBNext.Location = New System.Drawing.Point(446, 96)
        Me.UBNext.Name = "UBNext"
        Me.UBNext.Size = New System.Drawing.Size(22, 23)
        Me.UBNext.TabIndex = 42
        Me.UBNext.Text = ">"
        '
        'UBPrev
        '
        Me.UBPrev.Location = New System.Drawing.Point(425, 96)
        Me.UBPrev.Name = "UBPrev"
        Me.UBPrev.Size = New System.Drawing.Size(22, 23)
        Me.UBPrev.TabIndex = 41
        Me.UBPrev.Text = "<"
        '
        'ULSharedCap
        '
        Me.ULSharedCap.BackColorInternal = System.Drawing.Color.Transparent
        Me.ULSharedCap.Location = New System.Drawing.Point(16, 128)
        Me.ULSharedCap.Name = "ULSharedCap"
        Me.ULSharedCap.Size = New System.Drawing.Size(504, 200)
        Me.ULSharedCap.TabIndex = 40
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.BorderStyle = CType(4, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.UltraGroupBox2.Controls.Add(Me.UPBG5)
        Me.UltraGroupBox2.Controls.Add(Me.UPBG4)
        Me.UltraGroupBox2.Controls.Add(Me.UPBG3)
        Me.UltraGroupBox2.Controls.Add(Me.UPBG2)
        Me.UltraGroupBox2.Controls.Add(Me.UPBG1)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(16, 16)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(400, 80)
        Me.UltraGroupBox2.TabIndex = 39
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.Aqua
        Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 240)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(536, 6)
        Me.Splitter1.TabIndex = 39
        Me.Splitter1.TabStop = False
        '
        'GBGalLeft
        '
        Me.GBGalLeft.BorderStyle = CType(4, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.GBGalLeft.Controls.Add(Me.ULGalLeft)
        Me.GBGalLeft.Controls.Add(Me.UPBGalLeft)
        Me.GBGalLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.GBGalLeft.Location = New System.Drawing.Point(0, 246)
        Me.GBGalLeft.Name = "GBGalLeft"
        Me.GBGalLeft.Size = New System.Drawing.Size(248, 256)
        Me.GBGalLeft.TabIndex = 40
        '
        'ULGalLeft
        '
        Me.ULGalLeft.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ULGalLeft.Location = New System.Drawing.Point(1, 199)
        Me.ULGalLeft.Name = "ULGalLeft"
        Me.ULGalLeft.Size = New System.Drawing.Size(246, 56)
        Me.ULGalLeft.TabIndex = 26
        '
        'UPBGalLeft
        '
        Me.UPBGalLeft.BorderShadowColor = System.Drawing.Color.Empty
        Me.UPBGalLeft.BorderStyle = CType(3, Infragistics.Win.UIElementBorderStyle)
        Me.UPBGalLeft.Dock = System.Windows.Forms.DockStyle.Top
        Me.UPBGalLeft.DrawBorderShadow = True
        Me.UPBGalLeft.Location = New System.Drawing.Point(1, 0)
        Me.UPBGalLeft.Name = "UPBGalLeft"
        Me.UPBGalLeft.ScaleImage = CType(1, Infragistics.Win.ScaleImage)
        Me.UPBGalLeft.Size = New System.Drawing.Size(246, 213)
        Me.UPBGalLeft.TabIndex = 25
        '
        'GBGalMid
        '
        Me.GBGalMid.BorderStyle = CType(4, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.GBGalMid.Controls.Add(Me.ULGalMid)
        Me.GBGalMid.Controls.Add(Me.UPBGalMid)
        Me.GBGalMid.Dock = System.Windows.Forms.DockStyle.Left
        Me.GBGalMid.Location = New System.Drawing.Point(248, 246)
        Me.GBGalMid.Name = "GBGalMid"
        Me.GBGalMid.Size = New System.Drawing.Size(248, 256)
        Me.GBGalMid.TabIndex = 41
        '
        'ULGalMid
        '
        Me.ULGalMid.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ULGalMid.Location = New System.Drawing.Point(1, 199)
        Me.ULGalMid.Name = "ULGalMid"
        Me.ULGalMid.Size = New System.Drawing.Size(246, 56)
        Me.ULGalMid.TabIndex = 27
        '
        'UPBGalMid
        '
        Me.UPBGalMid.BorderShadowColor = System.Drawing.Color.Empty
        Me.UPBGalMid.BorderStyle = CType(3, Infragistics.Win.UIElementBorderStyle)
        Me.UPBGalMid.Dock = System.Windows.Forms.DockStyle.Top
        Me.UPBGalMid.DrawBorderShadow = True
        Me.UPBGalMid.Location = New System.Drawing.Point(1, 0)
        Me.UPBGalMid.Name = "UPBGalMid"
        Me.UPBGalMid.ScaleImage = CType(1, Infragistics.Win.ScaleImage)
        Me.UPBGalMid.Size = New System.Drawing.Size(246, 213)
        Me.UPBGalMid.TabIndex = 26
        '
        'GBGalRight
        '
        Me.GBGalRight.BorderStyle = CType(4, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.GBGalRight.Controls.Add(Me.ULGalRight)
        Me.GBGalRight.Controls.Add(Me.UPBGalRight)
        Me.GBGalRight.Dock = System.Windows.Forms.DockStyle.Left
        Me.GBGalRight.Location = New System.Drawing.Point(496, 246)
        Me.GBGalRight.Name = "GBGalRight"
        Me.GBGalRight.Size = New System.Drawing.Size(248, 256)
        Me.GBGalRight.TabIndex = 42
        '
        'ULGalRight
        '
        Me.ULGalRight.BackColorInternal = System.Drawing.Color.Transparent
        Me.ULGalRight.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ULGalRight.Location = New System.Drawing.Point(1, 199)
        Me.ULGalRight.Name = "ULGalRight"
        Me.ULGalRight.Size = New System.Drawing.Size(246, 56)
        Me.ULGalRight.TabIndex = 28
        '
        'UPBGalRight
        '
        Me.UPBGalRight.BorderShadowColor = System.Drawing.Color.Empty
        Me.UPBGalRight.BorderStyle = CType(3, Infragistics.Win.UIElementBorderStyle)
        Me.UPBGalRight.Dock = System.Windows.Forms.DockStyle.Top
        Me.UPBGalRight.DrawBorderShadow = True
        Me.UPBGalRight.Location = New System.Drawing.Point(1, 0)
        Me.UPBGalRight.Name = "UPBGalRight"
        Me.UPBGalRight.ScaleImage = CType(1, Infragistics.Win.ScaleImage)
        Me.UPBGalRight.Size = New System.Drawing.Size(246, 213)
        Me.UPBGalRight.TabIndex = 27
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'DisplayGallery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(536, 502)
        Me.Controls.Add(Me.GBGalRight)
        Me.Controls.Add(Me.GBGalMid)
        Me.Controls.Add(Me.GBGalLeft)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Name = "DisplayGallery"
        Me.Text = "Coin Collector's Survival Manual Fifth Edition - Image Gallery"
        CType(Me.OptNumPics, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.USBGallery, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        CType(Me.GBGalLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBGalLeft.ResumeLayout(False)
        CType(Me.GBGalMid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBGalMid.ResumeLayout(False)
        CType(Me.GBGalRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBGalRight.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UltraToolTipManager1 As Infragistics.Win.UltraWinToolTip.UltraToolTipManager
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents CBHideCap As System.Windows.Forms.CheckBox
    Friend WithEvents OptNumPics As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents USBGallery As Infragistics.Win.UltraWinScrollBar.UltraScrollBar
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents GBGalLeft As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ULGalLeft As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UPBGalLeft As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents GBGalMid As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ULGalMid As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UPBGalMid As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents GBGalRight As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ULGalRight As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UPBGalRight As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UPBG5 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents UPBG4 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents UPBG3 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents UPBG2 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents UPBG1 As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents ULSharedCap As Infragistics.Win.Misc.UltraLabel
End Class
