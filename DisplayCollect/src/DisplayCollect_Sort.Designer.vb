Partial Class DisplayCollect
    Inherits DisplayWin.DisplayWin

    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DisplayCollect))
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand19 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Name")
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Name")
        Dim UltraGridBand20 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CollectibleName")
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn10 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("CollectibleName")
        Dim UltraGridBand21 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn21 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Heading")
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn11 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Heading")
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand23 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn23 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Heading")
        Dim Appearance92 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance102 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance104 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance105 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance106 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance107 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance108 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance109 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance111 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance112 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand25 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn25 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Heading")
        Dim Appearance113 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.UBDeleteSearch)
        Me.UltraGroupBox1.Controls.Add(Me.UBSaveSearches)
        Me.UltraGroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.UltraGroupBox1.Location = New System.Drawing.Point(3, 368)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(560, 107)
        Me.UltraGroupBox1.TabIndex = 7
        '
        'ULQuickSearch
        '
        Appearance50.BackColor = System.Drawing.Color.Transparent
        Appearance50.FontData.SizeInPoints = 10.0!
        Appearance50.ForeColor = System.Drawing.Color.White
        Me.ULQuickSearch.Appearance = Appearance50
        Me.ULQuickSearch.Location = New System.Drawing.Point(19, 18)
        Me.ULQuickSearch.Name = "ULQuickSearch"
        Me.ULQuickSearch.Size = New System.Drawing.Size(306, 23)
        Me.ULQuickSearch.TabIndex = 4
        Me.ULQuickSearch.Text = "Select Existing QuickSearch or Save a new one"
        '
        'UCSearchSelect
        '
        Me.UCSearchSelect.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.None
        Me.UCSearchSelect.CheckedListSettings.CheckStateMember = ""
        Me.UCSearchSelect.DataSource = Me.UDSQuickSearches
        Appearance37.BackColor = System.Drawing.SystemColors.Window
        Appearance37.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UCSearchSelect.DisplayLayout.Appearance = Appearance37
        UltraGridColumn19.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn19.Header.VisiblePosition = 0
        UltraGridBand19.Columns.AddRange(New Object() {UltraGridColumn19})
        Me.UCSearchSelect.DisplayLayout.BandsSerializer.Add(UltraGridBand19)
        Me.UCSearchSelect.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UCSearchSelect.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance70.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance70.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance70.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance70.BorderColor = System.Drawing.SystemColors.Window
        Me.UCSearchSelect.DisplayLayout.GroupByBox.Appearance = Appearance70
        Appearance63.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCSearchSelect.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance63
        Me.UCSearchSelect.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance38.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance38.BackColor2 = System.Drawing.SystemColors.Control
        Appearance38.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance38.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCSearchSelect.DisplayLayout.GroupByBox.PromptAppearance = Appearance38
        Me.UCSearchSelect.DisplayLayout.MaxColScrollRegions = 1
        Me.UCSearchSelect.DisplayLayout.MaxRowScrollRegions = 1
        Appearance39.BackColor = System.Drawing.SystemColors.Window
        Appearance39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UCSearchSelect.DisplayLayout.Override.ActiveCellAppearance = Appearance39
        Appearance40.BackColor = System.Drawing.SystemColors.Highlight
        Appearance40.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UCSearchSelect.DisplayLayout.Override.ActiveRowAppearance = Appearance40
        Me.UCSearchSelect.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UCSearchSelect.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance41.BackColor = System.Drawing.SystemColors.Window
        Me.UCSearchSelect.DisplayLayout.Override.CardAreaAppearance = Appearance41
        Appearance42.BorderColor = System.Drawing.Color.Silver
        Appearance42.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UCSearchSelect.DisplayLayout.Override.CellAppearance = Appearance42
        Me.UCSearchSelect.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UCSearchSelect.DisplayLayout.Override.CellPadding = 0
        Appearance43.BackColor = System.Drawing.SystemColors.Control
        Appearance43.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance43.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance43.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance43.BorderColor = System.Drawing.SystemColors.Window
        Me.UCSearchSelect.DisplayLayout.Override.GroupByRowAppearance = Appearance43
        Appearance44.TextHAlignAsString = "Left"
        Me.UCSearchSelect.DisplayLayout.Override.HeaderAppearance = Appearance44
        Me.UCSearchSelect.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UCSearchSelect.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance45.BackColor = System.Drawing.SystemColors.Window
        Appearance45.BorderColor = System.Drawing.Color.Silver
        Me.UCSearchSelect.DisplayLayout.Override.RowAppearance = Appearance45
        Me.UCSearchSelect.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance46.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UCSearchSelect.DisplayLayout.Override.TemplateAddRowAppearance = Appearance46
        Me.UCSearchSelect.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UCSearchSelect.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UCSearchSelect.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UCSearchSelect.Location = New System.Drawing.Point(19, 43)
        Me.UCSearchSelect.Name = "UCSearchSelect"
        Me.UCSearchSelect.PreferredDropDownSize = New System.Drawing.Size(0, 0)
        Me.UCSearchSelect.Size = New System.Drawing.Size(289, 22)
        Me.UCSearchSelect.TabIndex = 3
        '
        'UDSQuickSearches
        '
        Me.UDSQuickSearches.Band.Columns.AddRange(New Object() {UltraDataColumn9})
        '
        'ULState
        '
        Appearance71.BackColor = System.Drawing.Color.Transparent
        Appearance71.FontData.SizeInPoints = 10.0!
        Appearance71.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ULState.Appearance = Appearance71
        Me.ULState.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ULState.Location = New System.Drawing.Point(6, 71)
        Me.ULState.Name = "ULState"
        Me.ULState.Size = New System.Drawing.Size(516, 33)
        Me.ULState.TabIndex = 6
        '
        'UBDeleteSearch
        '
        Me.UBDeleteSearch.Location = New System.Drawing.Point(364, 43)
        Me.UBDeleteSearch.Name = "UBDeleteSearch"
        Me.UBDeleteSearch.Size = New System.Drawing.Size(145, 26)
        Me.UBDeleteSearch.TabIndex = 5
        Me.UBDeleteSearch.Text = "Delete QuickSearch"
        '
        'UBSaveSearches
        '
        Me.UBSaveSearches.Location = New System.Drawing.Point(364, 12)
        Me.UBSaveSearches.Name = "UBSaveSearches"
        Me.UBSaveSearches.Size = New System.Drawing.Size(145, 26)
        Me.UBSaveSearches.TabIndex = 2
        Me.UBSaveSearches.Text = "Save QuickSearch"
        '
        'UCCollSelect
        '
        Me.UCCollSelect.CheckedListSettings.CheckStateMember = ""
        Me.UCCollSelect.DataMember = "Band 0"
        Me.UCCollSelect.DataSource = Me.UDSCollTypes
        Appearance22.BackColor = System.Drawing.SystemColors.Window
        Appearance22.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UCCollSelect.DisplayLayout.Appearance = Appearance22
        UltraGridColumn20.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.Append
        UltraGridColumn20.Header.VisiblePosition = 0
        UltraGridBand20.Columns.AddRange(New Object() {UltraGridColumn20})
        Me.UCCollSelect.DisplayLayout.BandsSerializer.Add(UltraGridBand20)
        Me.UCCollSelect.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UCCollSelect.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance52.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance52.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance52.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance52.BorderColor = System.Drawing.SystemColors.Window
        Me.UCCollSelect.DisplayLayout.GroupByBox.Appearance = Appearance52
        Appearance60.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCCollSelect.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance60
        Me.UCCollSelect.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance53.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance53.BackColor2 = System.Drawing.SystemColors.Control
        Appearance53.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance53.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCCollSelect.DisplayLayout.GroupByBox.PromptAppearance = Appearance53
        Me.UCCollSelect.DisplayLayout.MaxColScrollRegions = 1
        Me.UCCollSelect.DisplayLayout.MaxRowScrollRegions = 1
        Appearance54.BackColor = System.Drawing.SystemColors.Window
        Appearance54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UCCollSelect.DisplayLayout.Override.ActiveCellAppearance = Appearance54
        Appearance55.BackColor = System.Drawing.SystemColors.Highlight
        Appearance55.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UCCollSelect.DisplayLayout.Override.ActiveRowAppearance = Appearance55
        Me.UCCollSelect.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UCCollSelect.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance56.BackColor = System.Drawing.SystemColors.Window
        Me.UCCollSelect.DisplayLayout.Override.CardAreaAppearance = Appearance56
        Appearance57.BorderColor = System.Drawing.Color.Silver
        Appearance57.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UCCollSelect.DisplayLayout.Override.CellAppearance = Appearance57
        Me.UCCollSelect.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UCCollSelect.DisplayLayout.Override.CellPadding = 0
        Appearance58.BackColor = System.Drawing.SystemColors.Control
        Appearance58.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance58.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance58.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance58.BorderColor = System.Drawing.SystemColors.Window
        Me.UCCollSelect.DisplayLayout.Override.GroupByRowAppearance = Appearance58
        Appearance59.TextHAlignAsString = "Left"
        Me.UCCollSelect.DisplayLayout.Override.HeaderAppearance = Appearance59
        Me.UCCollSelect.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UCCollSelect.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance61.BackColor = System.Drawing.SystemColors.Window
        Appearance61.BorderColor = System.Drawing.Color.Silver
        Me.UCCollSelect.DisplayLayout.Override.RowAppearance = Appearance61
        Me.UCCollSelect.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance73.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UCCollSelect.DisplayLayout.Override.TemplateAddRowAppearance = Appearance73
        Me.UCCollSelect.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UCCollSelect.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UCCollSelect.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UCCollSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UCCollSelect.Location = New System.Drawing.Point(22, 26)
        Me.UCCollSelect.Name = "UCCollSelect"
        Me.UCCollSelect.PreferredDropDownSize = New System.Drawing.Size(0, 0)
        Me.UCCollSelect.Size = New System.Drawing.Size(243, 22)
        Me.UCCollSelect.TabIndex = 1
        '
        'UDSCollTypes
        '
        Me.UDSCollTypes.Band.Columns.AddRange(New Object() {UltraDataColumn10})
        '
        'UBFindCollect
        '
        Me.UBFindCollect.Location = New System.Drawing.Point(271, 24)
        Me.UBFindCollect.Name = "UBFindCollect"
        Me.UBFindCollect.Size = New System.Drawing.Size(195, 25)
        Me.UBFindCollect.TabIndex = 0
        Me.UBFindCollect.Text = "Find Items Meeting Criteria"
        '
        'UGSort
        '
        Appearance26.BackColor = System.Drawing.Color.Teal
        Appearance26.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance26.FontData.SizeInPoints = 12.0!
        Appearance26.ForeColor = System.Drawing.Color.White
        Me.UGSort.Appearance = Appearance26
        Me.UGSort.Controls.Add(Me.UCESortDir4)
        Me.UGSort.Controls.Add(Me.UCESortDir3)
        Me.UGSort.Controls.Add(Me.UCESortDir2)
        Me.UGSort.Controls.Add(Me.UCESortDir1)
        Me.UGSort.Controls.Add(Me.UltraLabel30)
        Me.UGSort.Controls.Add(Me.UltraLabel29)
        Me.UGSort.Controls.Add(Me.UltraLabel28)
        Me.UGSort.Controls.Add(Me.UCESortDirection)
        Me.UGSort.Controls.Add(Me.UltraLabel27)
        Me.UGSort.Controls.Add(Me.UltraLabel18)
        Me.UGSort.Controls.Add(Me.UCSecSort4)
        Me.UGSort.Controls.Add(Me.UCSecSort3)
        Me.UGSort.Controls.Add(Me.UCSecSort2)
        Me.UGSort.Controls.Add(Me.UCSecSort1)
        Me.UGSort.Controls.Add(Me.UCMainSort)
        Me.UGSort.Controls.Add(Me.UBUpdateSorts)
        Me.UGSort.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGSort.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance27.ForeColor = System.Drawing.Color.White
        Me.UGSort.HeaderAppearance = Appearance27
        Me.UGSort.Location = New System.Drawing.Point(0, 0)
        Me.UGSort.Name = "UGSort"
        Me.UGSort.Size = New System.Drawing.Size(566, 478)
        Me.UGSort.TabIndex = 1
        Me.UGSort.Text = "Sort"
        '
        'UCESortDir4
        '
        Appearance28.FontData.SizeInPoints = 12.0!
        Appearance28.ForeColor = System.Drawing.Color.White
        Me.UCESortDir4.Appearance = Appearance28
        Me.UCESortDir4.BackColor = System.Drawing.Color.Transparent
        Me.UCESortDir4.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCESortDir4.Location = New System.Drawing.Point(389, 402)
        Me.UCESortDir4.Name = "UCESortDir4"
        Me.UCESortDir4.Size = New System.Drawing.Size(129, 20)
        Me.UCESortDir4.TabIndex = 23
        Me.UCESortDir4.Text = "Descending"
        '
        'UCESortDir3
        '
        Appearance29.FontData.SizeInPoints = 12.0!
        Appearance29.ForeColor = System.Drawing.Color.White
        Me.UCESortDir3.Appearance = Appearance29
        Me.UCESortDir3.BackColor = System.Drawing.Color.Transparent
        Me.UCESortDir3.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCESortDir3.Location = New System.Drawing.Point(388, 378)
        Me.UCESortDir3.Name = "UCESortDir3"
        Me.UCESortDir3.Size = New System.Drawing.Size(129, 20)
        Me.UCESortDir3.TabIndex = 22
        Me.UCESortDir3.Text = "Descending"
        '
        'UCESortDir2
        '
        Appearance30.FontData.SizeInPoints = 12.0!
        Appearance30.ForeColor = System.Drawing.Color.White
        Me.UCESortDir2.Appearance = Appearance30
        Me.UCESortDir2.BackColor = System.Drawing.Color.Transparent
        Me.UCESortDir2.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCESortDir2.Location = New System.Drawing.Point(389, 352)
        Me.UCESortDir2.Name = "UCESortDir2"
        Me.UCESortDir2.Size = New System.Drawing.Size(129, 20)
        Me.UCESortDir2.TabIndex = 21
        Me.UCESortDir2.Text = "Descending"
        '
        'UCESortDir1
        '
        Appearance31.FontData.SizeInPoints = 12.0!
        Appearance31.ForeColor = System.Drawing.Color.White
        Me.UCESortDir1.Appearance = Appearance31
        Me.UCESortDir1.BackColor = System.Drawing.Color.Transparent
        Me.UCESortDir1.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCESortDir1.Location = New System.Drawing.Point(388, 325)
        Me.UCESortDir1.Name = "UCESortDir1"
        Me.UCESortDir1.Size = New System.Drawing.Size(129, 20)
        Me.UCESortDir1.TabIndex = 20
        Me.UCESortDir1.Text = "Descending"
        '
        'UltraLabel30
        '
        Appearance32.BackColor = System.Drawing.Color.Transparent
        Appearance32.ForeColor = System.Drawing.Color.White
        Me.UltraLabel30.Appearance = Appearance32
        Me.UltraLabel30.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel30.Location = New System.Drawing.Point(16, 250)
        Me.UltraLabel30.Name = "UltraLabel30"
        Me.UltraLabel30.Size = New System.Drawing.Size(517, 35)
        Me.UltraLabel30.TabIndex = 19
        Me.UltraLabel30.Text = "2) You may also specify your sort instructions using the controls below."
        '
        'UltraLabel29
        '
        Appearance33.BackColor = System.Drawing.Color.Transparent
        Appearance33.ForeColor = System.Drawing.Color.White
        Me.UltraLabel29.Appearance = Appearance33
        Me.UltraLabel29.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel29.Location = New System.Drawing.Point(16, 109)
        Me.UltraLabel29.Name = "UltraLabel29"
        Me.UltraLabel29.Size = New System.Drawing.Size(517, 135)
        Me.UltraLabel29.TabIndex = 18
        Me.UltraLabel29.Text = resources.GetString("UltraLabel29.Text")
        '
        'UltraLabel28
        '
        Appearance34.BackColor = System.Drawing.Color.Transparent
        Appearance34.ForeColor = System.Drawing.Color.White
        Me.UltraLabel28.Appearance = Appearance34
        Me.UltraLabel28.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel28.Location = New System.Drawing.Point(16, 36)
        Me.UltraLabel28.Name = "UltraLabel28"
        Me.UltraLabel28.Size = New System.Drawing.Size(517, 67)
        Me.UltraLabel28.TabIndex = 17
        Me.UltraLabel28.Text = "The order of items in a collection may be changed at any time. Each collection ma" & _
            "intains its own sorting instructions.  There are two ways you can specify how it" & _
            "ems are to be ordered."
        '
        'UCESortDirection
        '
        Appearance35.FontData.SizeInPoints = 12.0!
        Appearance35.ForeColor = System.Drawing.Color.White
        Me.UCESortDirection.Appearance = Appearance35
        Me.UCESortDirection.BackColor = System.Drawing.Color.Transparent
        Me.UCESortDirection.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCESortDirection.Location = New System.Drawing.Point(388, 300)
        Me.UCESortDirection.Name = "UCESortDirection"
        Me.UCESortDirection.Size = New System.Drawing.Size(129, 20)
        Me.UCESortDirection.TabIndex = 16
        Me.UCESortDirection.Text = "Descending"
        '
        'UltraLabel27
        '
        Appearance36.BackColor = System.Drawing.Color.Transparent
        Appearance36.ForeColor = System.Drawing.Color.White
        Me.UltraLabel27.Appearance = Appearance36
        Me.UltraLabel27.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel27.Location = New System.Drawing.Point(36, 325)
        Me.UltraLabel27.Name = "UltraLabel27"
        Me.UltraLabel27.Size = New System.Drawing.Size(151, 27)
        Me.UltraLabel27.TabIndex = 15
        Me.UltraLabel27.Text = "Secondary Sorts:"
        '
        'UltraLabel18
        '
        Appearance67.BackColor = System.Drawing.Color.Transparent
        Appearance67.ForeColor = System.Drawing.Color.White
        Me.UltraLabel18.Appearance = Appearance67
        Me.UltraLabel18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel18.Location = New System.Drawing.Point(36, 297)
        Me.UltraLabel18.Name = "UltraLabel18"
        Me.UltraLabel18.Size = New System.Drawing.Size(97, 27)
        Me.UltraLabel18.TabIndex = 14
        Me.UltraLabel18.Text = "Main Sort:"
        '
        'UCSecSort4
        '
        Me.UCSecSort4.CheckedListSettings.CheckStateMember = ""
        Me.UCSecSort4.DataMember = "Band 0"
        Me.UCSecSort4.DataSource = Me.UDSColumnHeads
        Appearance72.BackColor = System.Drawing.SystemColors.Window
        Appearance72.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UCSecSort4.DisplayLayout.Appearance = Appearance72
        UltraGridColumn21.Header.VisiblePosition = 0
        UltraGridBand21.Columns.AddRange(New Object() {UltraGridColumn21})
        Me.UCSecSort4.DisplayLayout.BandsSerializer.Add(UltraGridBand21)
        Me.UCSecSort4.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UCSecSort4.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance81.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance81.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance81.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance81.BorderColor = System.Drawing.SystemColors.Window
        Me.UCSecSort4.DisplayLayout.GroupByBox.Appearance = Appearance81
        Appearance82.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCSecSort4.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance82
        Me.UCSecSort4.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance85.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance85.BackColor2 = System.Drawing.SystemColors.Control
        Appearance85.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance85.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCSecSort4.DisplayLayout.GroupByBox.PromptAppearance = Appearance85
        Me.UCSecSort4.DisplayLayout.MaxColScrollRegions = 1
        Me.UCSecSort4.DisplayLayout.MaxRowScrollRegions = 1
        Appearance86.BackColor = System.Drawing.SystemColors.Window
        Appearance86.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UCSecSort4.DisplayLayout.Override.ActiveCellAppearance = Appearance86
        Appearance83.BackColor = System.Drawing.SystemColors.Highlight
        Appearance83.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UCSecSort4.DisplayLayout.Override.ActiveRowAppearance = Appearance83
        Me.UCSecSort4.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UCSecSort4.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance84.BackColor = System.Drawing.SystemColors.Window
        Me.UCSecSort4.DisplayLayout.Override.CardAreaAppearance = Appearance84
        Appearance87.BorderColor = System.Drawing.Color.Silver
        Appearance87.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UCSecSort4.DisplayLayout.Override.CellAppearance = Appearance87
        Me.UCSecSort4.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UCSecSort4.DisplayLayout.Override.CellPadding = 0
        Appearance88.BackColor = System.Drawing.SystemColors.Control
        Appearance88.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance88.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance88.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance88.BorderColor = System.Drawing.SystemColors.Window
        Me.UCSecSort4.DisplayLayout.Override.GroupByRowAppearance = Appearance88
        Appearance89.TextHAlignAsString = "Left"
        Me.UCSecSort4.DisplayLayout.Override.HeaderAppearance = Appearance89
        Me.UCSecSort4.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UCSecSort4.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance90.BackColor = System.Drawing.SystemColors.Window
        Appearance90.BorderColor = System.Drawing.Color.Silver
        Me.UCSecSort4.DisplayLayout.Override.RowAppearance = Appearance90
        Me.UCSecSort4.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance91.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UCSecSort4.DisplayLayout.Override.TemplateAddRowAppearance = Appearance91
        Me.UCSecSort4.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UCSecSort4.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UCSecSort4.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UCSecSort4.DisplayMember = "Heading"
        Me.UCSecSort4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UCSecSort4.Location = New System.Drawing.Point(188, 400)
        Me.UCSecSort4.Name = "UCSecSort4"
        Me.UCSecSort4.PreferredDropDownSize = New System.Drawing.Size(0, 0)
        Me.UCSecSort4.Size = New System.Drawing.Size(194, 22)
        Me.UCSecSort4.TabIndex = 5
        '
        'UDSColumnHeads
        '
        Me.UDSColumnHeads.Band.Columns.AddRange(New Object() {UltraDataColumn11})
        '
        'UCSecSort3
        '
        Me.UCSecSort3.CheckedListSettings.CheckStateMember = ""
        Me.UCSecSort3.DataMember = "Band 0"
        Me.UCSecSort3.DataSource = Me.UDSColumnHeads
        Appearance92.BackColor = System.Drawing.SystemColors.Window
        Appearance92.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UCSecSort3.DisplayLayout.Appearance = Appearance92
        UltraGridColumn23.Header.VisiblePosition = 0
        UltraGridBand23.Columns.AddRange(New Object() {UltraGridColumn23})
        Me.UCSecSort3.DisplayLayout.BandsSerializer.Add(UltraGridBand23)
        Me.UCSecSort3.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UCSecSort3.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance93.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance93.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance93.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance93.BorderColor = System.Drawing.SystemColors.Window
        Me.UCSecSort3.DisplayLayout.GroupByBox.Appearance = Appearance93
        Appearance94.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCSecSort3.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance94
        Me.UCSecSort3.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance95.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance95.BackColor2 = System.Drawing.SystemColors.Control
        Appearance95.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance95.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCSecSort3.DisplayLayout.GroupByBox.PromptAppearance = Appearance95
        Me.UCSecSort3.DisplayLayout.MaxColScrollRegions = 1
        Me.UCSecSort3.DisplayLayout.MaxRowScrollRegions = 1
        Appearance96.BackColor = System.Drawing.SystemColors.Window
        Appearance96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UCSecSort3.DisplayLayout.Override.ActiveCellAppearance = Appearance96
        Appearance97.BackColor = System.Drawing.SystemColors.Highlight
        Appearance97.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UCSecSort3.DisplayLayout.Override.ActiveRowAppearance = Appearance97
        Me.UCSecSort3.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UCSecSort3.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance98.BackColor = System.Drawing.SystemColors.Window
        Me.UCSecSort3.DisplayLayout.Override.CardAreaAppearance = Appearance98
        Appearance99.BorderColor = System.Drawing.Color.Silver
        Appearance99.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UCSecSort3.DisplayLayout.Override.CellAppearance = Appearance99
        Me.UCSecSort3.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UCSecSort3.DisplayLayout.Override.CellPadding = 0
        Appearance100.BackColor = System.Drawing.SystemColors.Control
        Appearance100.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance100.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance100.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance100.BorderColor = System.Drawing.SystemColors.Window
        Me.UCSecSort3.DisplayLayout.Override.GroupByRowAppearance = Appearance100
        Appearance101.TextHAlignAsString = "Left"
        Me.UCSecSort3.DisplayLayout.Override.HeaderAppearance = Appearance101
        Me.UCSecSort3.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UCSecSort3.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance102.BackColor = System.Drawing.SystemColors.Window
        Appearance102.BorderColor = System.Drawing.Color.Silver
        Me.UCSecSort3.DisplayLayout.Override.RowAppearance = Appearance102
        Me.UCSecSort3.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance103.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UCSecSort3.DisplayLayout.Override.TemplateAddRowAppearance = Appearance103
        Me.UCSecSort3.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UCSecSort3.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UCSecSort3.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UCSecSort3.DisplayMember = "Heading"
        Me.UCSecSort3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UCSecSort3.Location = New System.Drawing.Point(188, 375)
        Me.UCSecSort3.Name = "UCSecSort3"
        Me.UCSecSort3.PreferredDropDownSize = New System.Drawing.Size(0, 0)
        Me.UCSecSort3.Size = New System.Drawing.Size(194, 22)
        Me.UCSecSort3.TabIndex = 4
        '
        'UCSecSort2
        '
        Me.UCSecSort2.CheckedListSettings.CheckStateMember = ""
        Me.UCSecSort2.DataMember = "Band 0"
        Me.UCSecSort2.DataSource = Me.UDSColumnHeads
        Appearance104.BackColor = System.Drawing.SystemColors.Window
        Appearance104.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UCSecSort2.DisplayLayout.Appearance = Appearance104
        UltraGridColumn25.Header.VisiblePosition = 0
        UltraGridBand25.Columns.AddRange(New Object() {UltraGridColumn25})
        Me.UCSecSort2.DisplayLayout.BandsSerializer.Add(UltraGridBand25)
        Me.UCSecSort2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UCSecSort2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance105.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance105.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance105.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance105.BorderColor = System.Drawing.SystemColors.Window
        Me.UCSecSort2.DisplayLayout.GroupByBox.Appearance = Appearance105
        Appearance106.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCSecSort2.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance106
        Me.UCSecSort2.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance107.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance107.BackColor2 = System.Drawing.SystemColors.Control
        Appearance107.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance107.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCSecSort2.DisplayLayout.GroupByBox.PromptAppearance = Appearance107
        Me.UCSecSort2.DisplayLayout.MaxColScrollRegions = 1
        Me.UCSecSort2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance108.BackColor = System.Drawing.SystemColors.Window
        Appearance108.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UCSecSort2.DisplayLayout.Override.ActiveCellAppearance = Appearance108
        Appearance109.BackColor = System.Drawing.SystemColors.Highlight
        Appearance109.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UCSecSort2.DisplayLayout.Override.ActiveRowAppearance = Appearance109
        Me.UCSecSort2.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UCSecSort2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance110.BackColor = System.Drawing.SystemColors.Window
        Me.UCSecSort2.DisplayLayout.Override.CardAreaAppearance = Appearance110
        Appearance111.BorderColor = System.Drawing.Color.Silver
        Appearance111.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UCSecSort2.DisplayLayout.Override.CellAppearance = Appearance111
        Me.UCSecSort2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.UCSecSort2.DisplayLayout.Override.CellPadding = 0
        Appearance112.BackColor = System.Drawing.SystemColors.Control
        Appearance112.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance112.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance112.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance112.BorderColor = System.Drawing.SystemColors.Window
        Me.UCSecSort2.DisplayLayout.Override.GroupByRowAppearance = Appearance112
        Appearance113.TextHAlignAsString = "Left"
        Me.UCSecSort2.DisplayLayout.Override.HeaderAppearance = Appearance113
        Me.UCSecSort2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UCSecSort2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
    End Sub

End Class
