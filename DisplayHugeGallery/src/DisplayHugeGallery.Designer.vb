Partial Class DisplayHugeGallery
    Inherits DisplayWin.DisplayWin

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("CtryPic")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Country")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Record")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Gallery")
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Denomination")
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Type")
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CtryPic")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Country")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Record")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Gallery")
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Denomination")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Type")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim Column2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Types")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Types")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand3 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim Column1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Denoms")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Denoms")
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("PicID")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Caption")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DisplayHugeGallery))
        Me.UltraDataSource1 = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UPBWCPic = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.ULCaption = New Infragistics.Win.Misc.UltraLabel
        Me.UCEGraphics = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UCType = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UDSType = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UCDenom = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UDSDenom = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        Me.UltraButton4 = New Infragistics.Win.Misc.UltraButton
        Me.optGallery = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.UDSCaptions = New Infragistics.Win.UltraWinDataSource.UltraDataSource(Me.components)
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UCDenom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSDenom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optGallery, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSCaptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraDataSource1
        '
        UltraDataColumn1.DataType = GetType(System.Drawing.Bitmap)
        UltraDataColumn5.AllowDBNull = Infragistics.Win.DefaultableBoolean.True
        UltraDataColumn5.DataType = GetType(Integer)
        UltraDataColumn5.DefaultValue = 0
        Me.UltraDataSource1.Band.Columns.AddRange(New Object() {UltraDataColumn1, UltraDataColumn2, UltraDataColumn5, UltraDataColumn6, UltraDataColumn7, UltraDataColumn8})
        Me.UltraDataSource1.Rows.AddRange(New Object() {New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Country", "Afghanistan"})})
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraGrid1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.LightSeaGreen
        Me.SplitContainer1.Panel2.Controls.Add(Me.UPBWCPic)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ULCaption)
        Me.SplitContainer1.Panel2.Controls.Add(Me.UCEGraphics)
        Me.SplitContainer1.Panel2.Controls.Add(Me.UCType)
        Me.SplitContainer1.Panel2.Controls.Add(Me.UCDenom)
        Me.SplitContainer1.Panel2.Controls.Add(Me.UltraButton4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.optGallery)
        Me.SplitContainer1.Panel2.Controls.Add(Me.UltraLabel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(864, 651)
        Me.SplitContainer1.SplitterDistance = 342
        Me.SplitContainer1.TabIndex = 2
        '
        'UltraGrid1
        '
        Me.UltraGrid1.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.UltraGrid1.DataSource = Me.UltraDataSource1
        UltraGridBand2.CardSettings.ShowCaption = False
        UltraGridBand2.CardView = True
        UltraGridBand2.ColHeadersVisible = False
        UltraGridColumn5.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn5.Header.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.Button
        UltraGridColumn5.Header.VisiblePosition = 0
        UltraGridColumn5.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn5.RowLayoutColumnInfo.OriginY = 0
        UltraGridColumn5.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(145, 128)
        UltraGridColumn5.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn5.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn6.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn6.Header.VisiblePosition = 1
        UltraGridColumn6.RowLayoutColumnInfo.OriginX = 0
        UltraGridColumn6.RowLayoutColumnInfo.OriginY = 2
        UltraGridColumn6.RowLayoutColumnInfo.PreferredCellSize = New System.Drawing.Size(145, 22)
        UltraGridColumn6.RowLayoutColumnInfo.SpanX = 2
        UltraGridColumn6.RowLayoutColumnInfo.SpanY = 2
        UltraGridColumn7.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn7.Header.VisiblePosition = 2
        UltraGridColumn7.Hidden = True
        UltraGridColumn7.Width = 8
        UltraGridColumn8.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn8.Header.VisiblePosition = 3
        UltraGridColumn8.Hidden = True
        UltraGridColumn9.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn9.Header.VisiblePosition = 4
        UltraGridColumn9.Hidden = True
        UltraGridColumn10.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn10.Header.VisiblePosition = 5
        UltraGridColumn10.Hidden = True
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10})
        UltraGridBand2.RowLayoutStyle = Infragistics.Win.UltraWinGrid.RowLayoutStyle.ColumnLayout
        Me.UltraGrid1.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.UltraGrid1.DisplayLayout.Override.AllowColSizing = Infragistics.Win.UltraWinGrid.AllowColSizing.Free
        Me.UltraGrid1.DisplayLayout.Override.AllowRowLayoutCellSizing = Infragistics.Win.UltraWinGrid.RowLayoutSizing.Both
        Me.UltraGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraGrid1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(864, 342)
        Me.UltraGrid1.TabIndex = 1
        '
        'UPBWCPic
        '
        Me.UPBWCPic.BackColor = System.Drawing.Color.White
        Me.UPBWCPic.BorderShadowColor = System.Drawing.Color.Empty
        Me.UPBWCPic.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UPBWCPic.Dock = System.Windows.Forms.DockStyle.Right
        Me.UPBWCPic.Location = New System.Drawing.Point(391, 0)
        Me.UPBWCPic.Name = "UPBWCPic"
        Me.UPBWCPic.ScaleImage = Infragistics.Win.ScaleImage.OnlyWhenNeeded
        Me.UPBWCPic.Size = New System.Drawing.Size(473, 305)
        Me.UPBWCPic.TabIndex = 49
        '
        'ULCaption
        '
        Appearance17.BackColor = System.Drawing.Color.Transparent
        Appearance17.FontData.SizeInPoints = 10.0!
        Appearance17.ForeColor = System.Drawing.Color.White
        Me.ULCaption.Appearance = Appearance17
        Me.ULCaption.Location = New System.Drawing.Point(22, 222)
        Me.ULCaption.Name = "ULCaption"
        Me.ULCaption.Size = New System.Drawing.Size(349, 62)
        Me.ULCaption.TabIndex = 59
        '
        'UCEGraphics
        '
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.SizeInPoints = 10.0!
        Appearance5.ForeColor = System.Drawing.Color.White
        Me.UCEGraphics.Appearance = Appearance5
        Me.UCEGraphics.Location = New System.Drawing.Point(22, 145)
        Me.UCEGraphics.Name = "UCEGraphics"
        Me.UCEGraphics.Size = New System.Drawing.Size(239, 33)
        Me.UCEGraphics.TabIndex = 58
        Me.UCEGraphics.Text = "Display Graphic overlays"
        '
        'UCType
        '
        Me.UCType.AutoSize = False
        Me.UCType.CheckedListSettings.CheckStateMember = ""
        Me.UCType.DataMember = "Band 0"
        Me.UCType.DataSource = Me.UDSType
        Appearance18.BackColor = System.Drawing.SystemColors.Window
        Appearance18.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UCType.DisplayLayout.Appearance = Appearance18
        Column2.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Column2.Header.VisiblePosition = 0
        UltraGridBand1.Columns.AddRange(New Object() {Column2})
        Me.UCType.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.UCType.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UCType.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False
        Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.UCType.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance19.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCType.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance19
        Me.UCType.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance8.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance8.BackColor2 = System.Drawing.SystemColors.Control
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance8.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCType.DisplayLayout.GroupByBox.PromptAppearance = Appearance8
        Me.UCType.DisplayLayout.MaxColScrollRegions = 1
        Me.UCType.DisplayLayout.MaxRowScrollRegions = 1
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Appearance7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UCType.DisplayLayout.Override.ActiveCellAppearance = Appearance7
        Appearance3.BackColor = System.Drawing.SystemColors.Highlight
        Appearance3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UCType.DisplayLayout.Override.ActiveRowAppearance = Appearance3
        Me.UCType.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UCType.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Me.UCType.DisplayLayout.Override.CardAreaAppearance = Appearance1
        Appearance10.BorderColor = System.Drawing.Color.Silver
        Appearance10.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UCType.DisplayLayout.Override.CellAppearance = Appearance10
        Me.UCType.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UCType.DisplayLayout.Override.CellPadding = 0
        Appearance9.BackColor = System.Drawing.SystemColors.Control
        Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.BorderColor = System.Drawing.SystemColors.Window
        Me.UCType.DisplayLayout.Override.GroupByRowAppearance = Appearance9
        Appearance4.TextHAlignAsString = "Left"
        Me.UCType.DisplayLayout.Override.HeaderAppearance = Appearance4
        Me.UCType.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UCType.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance6.BackColor = System.Drawing.SystemColors.Window
        Appearance6.BorderColor = System.Drawing.Color.Silver
        Me.UCType.DisplayLayout.Override.RowAppearance = Appearance6
        Me.UCType.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False
        Appearance20.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UCType.DisplayLayout.Override.TemplateAddRowAppearance = Appearance20
        Me.UCType.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UCType.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UCType.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UCType.Location = New System.Drawing.Point(22, 103)
        Me.UCType.Name = "UCType"
        Me.UCType.Size = New System.Drawing.Size(248, 25)
        Me.UCType.TabIndex = 57
        Me.UCType.Visible = False
        '
        'UDSType
        '
        Me.UDSType.Band.Columns.AddRange(New Object() {DataColumn9})
        Me.UDSType.Rows.AddRange(New Object() {New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Half Cent"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Cent-Large"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Cent-Flying Eagle"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Cent-Indian Head"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Cent-Lincoln Whear"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Cent-Lincoln Memorial"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Two Cent"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Three Cent Silver"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Three Cent Nickel"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Nickel-Shield"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Nickel-Liberty"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Nickel-Buffalo"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Nickel-Jefferson"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Half Dime"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Dime-Draped Bust"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Dime-Capped Bust"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Dime-Seated Liberty"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Dime-Barber"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Dime-Mercury"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Dime-Roosevelt"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Twenty Cent"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Quarter-Draped Bust"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Quarter-Capped Bust"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Quarter-Seated Liberty"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Quarter-Barber"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Quarter-Standing Liberty"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Quarter-Washington"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Quarter-Statehood"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Quarter-Territorial"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Half Dollar-Draped Bust"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Half Dollar-Capped Bust"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Half Dollar-Seated Liberty"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Half Dollar-Barber"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Half Dollar-Walking Liberty"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Half Dollar-Franklin"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Half Dollar-Kennedy"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Dollar-Flowing Hair"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Dollar-Draped Bust"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Dollar-Seated Liberty"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Dollar-Gobrecht"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Dollar-Trade"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Dollar-Morgan"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Dollar-Peace"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Dollar-Eisenhower"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Dollar-Susan B Anthony"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Dollar-Sacagawea"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Dollar-Presidents"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Gold $1-Indian Head"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Gold $2.50-Coronet"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Gold $2.50-Indian Head"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Gold $3-Princess"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Gold $4-Stella"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Gold $5-Coronet"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Gold $5-Indian Head"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Gold $10-Coronet"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Gold $10-Indian Head"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Gold $20-Coronet"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Gold $20-Saint Gaudens"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Gold-American Eagle"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Gold-American Buffalo"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Types", "Gold-Spouse"})})
        '
        'UCDenom
        '
        Me.UCDenom.AutoSize = False
        Me.UCDenom.CheckedListSettings.CheckStateMember = ""
        Me.UCDenom.DataMember = "Band 0"
        Me.UCDenom.DataSource = Me.UDSDenom
        Appearance12.BackColor = System.Drawing.SystemColors.Window
        Appearance12.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UCDenom.DisplayLayout.Appearance = Appearance12
        Column1.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        Column1.Header.VisiblePosition = 0
        UltraGridBand3.Columns.AddRange(New Object() {Column1})
        Me.UCDenom.DisplayLayout.BandsSerializer.Add(UltraGridBand3)
        Me.UCDenom.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UCDenom.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.False
        Appearance23.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance23.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance23.BorderColor = System.Drawing.SystemColors.Window
        Me.UCDenom.DisplayLayout.GroupByBox.Appearance = Appearance23
        Appearance13.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCDenom.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance13
        Me.UCDenom.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance14.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance14.BackColor2 = System.Drawing.SystemColors.Control
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance14.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCDenom.DisplayLayout.GroupByBox.PromptAppearance = Appearance14
        Me.UCDenom.DisplayLayout.MaxColScrollRegions = 1
        Me.UCDenom.DisplayLayout.MaxRowScrollRegions = 1
        Appearance16.BackColor = System.Drawing.SystemColors.Window
        Appearance16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UCDenom.DisplayLayout.Override.ActiveCellAppearance = Appearance16
        Appearance21.BackColor = System.Drawing.SystemColors.Highlight
        Appearance21.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UCDenom.DisplayLayout.Override.ActiveRowAppearance = Appearance21
        Me.UCDenom.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UCDenom.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance22.BackColor = System.Drawing.SystemColors.Window
        Me.UCDenom.DisplayLayout.Override.CardAreaAppearance = Appearance22
        Appearance15.BorderColor = System.Drawing.Color.Silver
        Appearance15.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UCDenom.DisplayLayout.Override.CellAppearance = Appearance15
        Me.UCDenom.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UCDenom.DisplayLayout.Override.CellPadding = 0
        Appearance31.BackColor = System.Drawing.SystemColors.Control
        Appearance31.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance31.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance31.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance31.BorderColor = System.Drawing.SystemColors.Window
        Me.UCDenom.DisplayLayout.Override.GroupByRowAppearance = Appearance31
        Appearance38.TextHAlignAsString = "Left"
        Me.UCDenom.DisplayLayout.Override.HeaderAppearance = Appearance38
        Me.UCDenom.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UCDenom.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance26.BackColor = System.Drawing.SystemColors.Window
        Appearance26.BorderColor = System.Drawing.Color.Silver
        Me.UCDenom.DisplayLayout.Override.RowAppearance = Appearance26
        Me.UCDenom.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False
        Appearance36.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UCDenom.DisplayLayout.Override.TemplateAddRowAppearance = Appearance36
        Me.UCDenom.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UCDenom.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UCDenom.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UCDenom.Location = New System.Drawing.Point(22, 72)
        Me.UCDenom.Name = "UCDenom"
        Me.UCDenom.Size = New System.Drawing.Size(248, 25)
        Me.UCDenom.TabIndex = 56
        '
        'UDSDenom
        '
        Me.UDSDenom.Band.Columns.AddRange(New Object() {DataColumn8})
        Me.UDSDenom.Rows.AddRange(New Object() {New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Half Cent"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Cent"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Two Cent"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Thee Cent"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Nickel"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Half Dime"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Dime"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Twenty Cent"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Quarter"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Half Dollar"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Dollar"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Gold Dollar"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Gold Quarter Eagle"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Gold 3 Dollar"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Gold 4 Dollar"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Gold Half Eagle"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Gold Eagle"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Gold Double Eagle"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Gold $25"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Gold $50"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Denoms", "Gold $100"})})
        '
        'UltraButton4
        '
        Appearance62.FontData.SizeInPoints = 10.0!
        Appearance62.ForeColor = System.Drawing.Color.Black
        Me.UltraButton4.Appearance = Appearance62
        Me.UltraButton4.Location = New System.Drawing.Point(22, 184)
        Me.UltraButton4.Name = "UltraButton4"
        Me.UltraButton4.Size = New System.Drawing.Size(280, 21)
        Me.UltraButton4.TabIndex = 55
        Me.UltraButton4.Text = "Display Selected Pictures"
        '
        'optGallery
        '
        Appearance63.BorderColor = System.Drawing.Color.White
        Appearance63.FontData.SizeInPoints = 10.0!
        Appearance63.ForeColor = System.Drawing.Color.White
        Me.optGallery.Appearance = Appearance63
        Me.optGallery.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.optGallery.CheckedIndex = 0
        Appearance64.FontData.BoldAsString = "True"
        Appearance64.ForeColor = System.Drawing.Color.Black
        Me.optGallery.ItemAppearance = Appearance64
        ValueListItem1.DataValue = "Default Item"
        ValueListItem1.DisplayText = "Coin Type ID"
        ValueListItem2.DataValue = "ValueListItem1"
        ValueListItem2.DisplayText = "Coin Variety ID"
        ValueListItem3.DataValue = "ValueListItem2"
        ValueListItem3.DisplayText = "Toned Gallery"
        Me.optGallery.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3})
        Me.optGallery.ItemSpacingHorizontal = 5
        Me.optGallery.ItemSpacingVertical = 10
        Me.optGallery.Location = New System.Drawing.Point(22, 37)
        Me.optGallery.Name = "optGallery"
        Me.optGallery.Size = New System.Drawing.Size(349, 23)
        Me.optGallery.TabIndex = 45
        Me.optGallery.Text = "Coin Type ID"
        '
        'UltraLabel1
        '
        Appearance34.FontData.SizeInPoints = 10.0!
        Appearance34.ForeColor = System.Drawing.Color.White
        Me.UltraLabel1.Appearance = Appearance34
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(12, 7)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(139, 24)
        Me.UltraLabel1.TabIndex = 43
        Me.UltraLabel1.Text = "Select Tool"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'UDSCaptions
        '
        Me.UDSCaptions.Band.Columns.AddRange(New Object() {UltraDataColumn3, UltraDataColumn4})
        '
        'DisplayHugeGallery
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(864, 651)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DisplayHugeGallery"
        Me.Text = "Visual Identification Tool"
        Me.TopMost = True
        CType(Me.UltraDataSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UCDenom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSDenom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optGallery, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSCaptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UPBWCPic As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents optGallery As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraButton4 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UCType As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UCDenom As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UDSDenom As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UDSType As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UCEGraphics As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ULCaption As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UDSCaptions As Infragistics.Win.UltraWinDataSource.UltraDataSource
    Friend WithEvents UltraDataSource1 As Infragistics.Win.UltraWinDataSource.UltraDataSource

End Class
