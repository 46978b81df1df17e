Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponentPart5()

        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand11 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn23 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Heading")
        Dim Appearance121 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance127 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance132 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance125 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance126 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance122 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance124 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance123 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance131 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance128 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance130 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance129 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand12 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn24 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Heading")
        Dim Appearance140 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance138 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance139 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance148 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance152 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance144 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance137 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance136 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance150 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance147 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance149 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance145 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand14 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim GradeColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Grade")
        Dim CoinWorldColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Coin World", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DateColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Date")
        Dim CDN_AskColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CDN-Ask")
        Dim CDN_BidColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CDN-Bid")
        Dim CDN_YearColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CDN-Year")
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance117 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance102 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance118 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraDataColumn121 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Grade")
        Dim UltraDataColumn122 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Coin World")
        Dim UltraDataColumn123 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Date")
        Dim UltraDataColumn124 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("CDN-Ask")
        Dim UltraDataColumn125 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("CDN-Bid")
        Dim UltraDataColumn126 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("CDN-Year")
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        '
        'UCSecSort2
        '
        Appearance12.BackColor = System.Drawing.SystemColors.Window
        Appearance12.BorderColor = System.Drawing.Color.Silver
        Me.UCSecSort2.DisplayLayout.Override.RowAppearance = Appearance12
        Me.UCSecSort2.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance78.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UCSecSort2.DisplayLayout.Override.TemplateAddRowAppearance = Appearance78
        Me.UCSecSort2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UCSecSort2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UCSecSort2.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UCSecSort2.DisplayMember = "Heading"
        Me.UCSecSort2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UCSecSort2.Location = New System.Drawing.Point(188, 350)
        Me.UCSecSort2.Name = "UCSecSort2"
        Me.UCSecSort2.PreferredDropDownSize = New System.Drawing.Size(0, 0)
        Me.UCSecSort2.Size = New System.Drawing.Size(194, 22)
        Me.UCSecSort2.TabIndex = 3
        '
        'UCSecSort1
        '
        Me.UCSecSort1.CheckedListSettings.CheckStateMember = ""
        Me.UCSecSort1.DataMember = "Band 0"
        Me.UCSecSort1.DataSource = Me.UDSColumnHeads
        Appearance76.BackColor = System.Drawing.SystemColors.Window
        Appearance76.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UCSecSort1.DisplayLayout.Appearance = Appearance76
        UltraGridColumn23.Header.VisiblePosition = 0
        UltraGridBand11.Columns.AddRange(New Object() {UltraGridColumn23})
        Me.UCSecSort1.DisplayLayout.BandsSerializer.Add(UltraGridBand11)
        Me.UCSecSort1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UCSecSort1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance121.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance121.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance121.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance121.BorderColor = System.Drawing.SystemColors.Window
        Me.UCSecSort1.DisplayLayout.GroupByBox.Appearance = Appearance121
        Appearance127.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCSecSort1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance127
        Me.UCSecSort1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance132.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance132.BackColor2 = System.Drawing.SystemColors.Control
        Appearance132.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance132.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCSecSort1.DisplayLayout.GroupByBox.PromptAppearance = Appearance132
        Me.UCSecSort1.DisplayLayout.MaxColScrollRegions = 1
        Me.UCSecSort1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance125.BackColor = System.Drawing.SystemColors.Window
        Appearance125.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UCSecSort1.DisplayLayout.Override.ActiveCellAppearance = Appearance125
        Appearance126.BackColor = System.Drawing.SystemColors.Highlight
        Appearance126.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UCSecSort1.DisplayLayout.Override.ActiveRowAppearance = Appearance126
        Me.UCSecSort1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UCSecSort1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance122.BackColor = System.Drawing.SystemColors.Window
        Me.UCSecSort1.DisplayLayout.Override.CardAreaAppearance = Appearance122
        Appearance124.BorderColor = System.Drawing.Color.Silver
        Appearance124.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UCSecSort1.DisplayLayout.Override.CellAppearance = Appearance124
        Me.UCSecSort1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UCSecSort1.DisplayLayout.Override.CellPadding = 0
        Appearance123.BackColor = System.Drawing.SystemColors.Control
        Appearance123.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance123.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance123.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance123.BorderColor = System.Drawing.SystemColors.Window
        Me.UCSecSort1.DisplayLayout.Override.GroupByRowAppearance = Appearance123
        Appearance131.TextHAlignAsString = "Left"
        Me.UCSecSort1.DisplayLayout.Override.HeaderAppearance = Appearance131
        Me.UCSecSort1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UCSecSort1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance128.BackColor = System.Drawing.SystemColors.Window
        Appearance128.BorderColor = System.Drawing.Color.Silver
        Me.UCSecSort1.DisplayLayout.Override.RowAppearance = Appearance128
        Me.UCSecSort1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance130.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UCSecSort1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance130
        Me.UCSecSort1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UCSecSort1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UCSecSort1.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UCSecSort1.DisplayMember = "Heading"
        Me.UCSecSort1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UCSecSort1.Location = New System.Drawing.Point(188, 325)
        Me.UCSecSort1.Name = "UCSecSort1"
        Me.UCSecSort1.PreferredDropDownSize = New System.Drawing.Size(0, 0)
        Me.UCSecSort1.Size = New System.Drawing.Size(194, 22)
        Me.UCSecSort1.TabIndex = 2
        '
        'UCMainSort
        '
        Me.UCMainSort.CheckedListSettings.CheckStateMember = ""
        Me.UCMainSort.DataMember = "Band 0"
        Me.UCMainSort.DataSource = Me.UDSColumnHeads
        Appearance129.BackColor = System.Drawing.SystemColors.Window
        Appearance129.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UCMainSort.DisplayLayout.Appearance = Appearance129
        UltraGridColumn24.Header.VisiblePosition = 0
        UltraGridBand12.Columns.AddRange(New Object() {UltraGridColumn24})
        Me.UCMainSort.DisplayLayout.BandsSerializer.Add(UltraGridBand12)
        Me.UCMainSort.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UCMainSort.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance140.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance140.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance140.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance140.BorderColor = System.Drawing.SystemColors.Window
        Me.UCMainSort.DisplayLayout.GroupByBox.Appearance = Appearance140
        Appearance138.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCMainSort.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance138
        Me.UCMainSort.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance139.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance139.BackColor2 = System.Drawing.SystemColors.Control
        Appearance139.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance139.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UCMainSort.DisplayLayout.GroupByBox.PromptAppearance = Appearance139
        Me.UCMainSort.DisplayLayout.MaxColScrollRegions = 1
        Me.UCMainSort.DisplayLayout.MaxRowScrollRegions = 1
        Appearance148.BackColor = System.Drawing.SystemColors.Window
        Appearance148.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UCMainSort.DisplayLayout.Override.ActiveCellAppearance = Appearance148
        Appearance152.BackColor = System.Drawing.SystemColors.Highlight
        Appearance152.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UCMainSort.DisplayLayout.Override.ActiveRowAppearance = Appearance152
        Me.UCMainSort.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UCMainSort.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance144.BackColor = System.Drawing.SystemColors.Window
        Me.UCMainSort.DisplayLayout.Override.CardAreaAppearance = Appearance144
        Appearance137.BorderColor = System.Drawing.Color.Silver
        Appearance137.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UCMainSort.DisplayLayout.Override.CellAppearance = Appearance137
        Me.UCMainSort.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UCMainSort.DisplayLayout.Override.CellPadding = 0
        Appearance136.BackColor = System.Drawing.SystemColors.Control
        Appearance136.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance136.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance136.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance136.BorderColor = System.Drawing.SystemColors.Window
        Me.UCMainSort.DisplayLayout.Override.GroupByRowAppearance = Appearance136
        Appearance150.TextHAlignAsString = "Left"
        Me.UCMainSort.DisplayLayout.Override.HeaderAppearance = Appearance150
        Me.UCMainSort.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UCMainSort.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance147.BackColor = System.Drawing.SystemColors.Window
        Appearance147.BorderColor = System.Drawing.Color.Silver
        Me.UCMainSort.DisplayLayout.Override.RowAppearance = Appearance147
        Me.UCMainSort.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance149.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UCMainSort.DisplayLayout.Override.TemplateAddRowAppearance = Appearance149
        Me.UCMainSort.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UCMainSort.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UCMainSort.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UCMainSort.DisplayMember = "Heading"
        Me.UCMainSort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UCMainSort.Location = New System.Drawing.Point(139, 297)
        Me.UCMainSort.Name = "UCMainSort"
        Me.UCMainSort.PreferredDropDownSize = New System.Drawing.Size(0, 0)
        Me.UCMainSort.Size = New System.Drawing.Size(243, 22)
        Me.UCMainSort.TabIndex = 1
        '
        'UBUpdateSorts
        '
        Me.UBUpdateSorts.Location = New System.Drawing.Point(122, 438)
        Me.UBUpdateSorts.Name = "UBUpdateSorts"
        Me.UBUpdateSorts.Size = New System.Drawing.Size(277, 25)
        Me.UBUpdateSorts.TabIndex = 0
        Me.UBUpdateSorts.Text = "Save Sort Selections"
        '
        'UEGValues
        '
        Me.UEGValues.Controls.Add(Me.UltraExpandableGroupBoxPanel2)
        Me.UEGValues.Dock = System.Windows.Forms.DockStyle.Right
        Me.UEGValues.ExpandedSize = New System.Drawing.Size(235, 386)
        Me.UEGValues.HeaderBorderStyle = CType(15, Infragistics.Win.UIElementBorderStyle)
        Me.UEGValues.Location = New System.Drawing.Point(711, 260)
        Me.UEGValues.Name = "UEGValues"
        Me.UEGValues.Size = New System.Drawing.Size(235, 386)
        Me.UEGValues.TabIndex = 0
        Me.UEGValues.Text = "Market Values"
        Me.UEGValues.ViewStyle = CType(4, Infragistics.Win.Misc.GroupBoxViewStyle)
        Me.UEGValues.Visible = False
        '
        'UltraExpandableGroupBoxPanel2
        '
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.UGValues)
        Me.UltraExpandableGroupBoxPanel2.Controls.Add(Me.UltraDateTimeEditor1)
        Me.UltraExpandableGroupBoxPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel2.Location = New System.Drawing.Point(2, 20)
        Me.UltraExpandableGroupBoxPanel2.Name = "UltraExpandableGroupBoxPanel2"
        Me.UltraExpandableGroupBoxPanel2.Size = New System.Drawing.Size(231, 364)
        Me.UltraExpandableGroupBoxPanel2.TabIndex = 0
        '
        'UGValues
        '
        Me.UGValues.DataMember = "Band 0"
        Me.UGValues.DataSource = Me.UDSValues
        Appearance145.BackColor = System.Drawing.SystemColors.Window
        Appearance145.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UGValues.DisplayLayout.Appearance = Appearance145
        GradeColumn.AutoCompleteMode = CType(2, Infragistics.Win.AutoCompleteMode)
        GradeColumn.Header.VisiblePosition = 0
        GradeColumn.Width = 74
        CoinWorldColumn.AutoCompleteMode = CType(2, Infragistics.Win.AutoCompleteMode)
        Appearance20.TextHAlignAsString = "Right"
        CoinWorldColumn.CellAppearance = Appearance20
        CoinWorldColumn.Format = "$#,##0.00"
        CoinWorldColumn.Header.VisiblePosition = 1
        CoinWorldColumn.Width = 78
        DateColumn.AutoCompleteMode = CType(2, Infragistics.Win.AutoCompleteMode)
        DateColumn.Header.VisiblePosition = 2
        DateColumn.Width = 76
        CDN_AskColumn.Header.VisiblePosition = 3
        CDN_BidColumn.Header.VisiblePosition = 4
        CDN_YearColumn.Header.VisiblePosition = 5
        UltraGridBand14.Columns.AddRange(New Object() {GradeColumn, CoinWorldColumn, DateColumn, CDN_AskColumn, CDN_BidColumn, CDN_YearColumn})
        UltraGridBand14.GroupHeadersVisible = False
        Me.UGValues.DisplayLayout.BandsSerializer.Add(UltraGridBand14)
        Me.UGValues.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UGValues.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance97.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance97.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance97.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance97.BorderColor = System.Drawing.SystemColors.Window
        Me.UGValues.DisplayLayout.GroupByBox.Appearance = Appearance97
        Appearance98.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UGValues.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance98
        Me.UGValues.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance99.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance99.BackColor2 = System.Drawing.SystemColors.Control
        Appearance99.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance99.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UGValues.DisplayLayout.GroupByBox.PromptAppearance = Appearance99
        Me.UGValues.DisplayLayout.MaxColScrollRegions = 1
        Me.UGValues.DisplayLayout.MaxRowScrollRegions = 1
        Appearance100.BackColor = System.Drawing.SystemColors.Window
        Appearance100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UGValues.DisplayLayout.Override.ActiveCellAppearance = Appearance100
        Appearance117.BackColor = System.Drawing.SystemColors.Highlight
        Appearance117.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UGValues.DisplayLayout.Override.ActiveRowAppearance = Appearance117
        Me.UGValues.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UGValues.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance101.BackColor = System.Drawing.SystemColors.Window
        Me.UGValues.DisplayLayout.Override.CardAreaAppearance = Appearance101
        Appearance94.BorderColor = System.Drawing.Color.Silver
        Appearance94.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UGValues.DisplayLayout.Override.CellAppearance = Appearance94
        Me.UGValues.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UGValues.DisplayLayout.Override.CellPadding = 0
        Appearance95.BackColor = System.Drawing.SystemColors.Control
        Appearance95.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance95.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance95.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance95.BorderColor = System.Drawing.SystemColors.Window
        Me.UGValues.DisplayLayout.Override.GroupByRowAppearance = Appearance95
        Appearance102.TextHAlignAsString = "Left"
        Me.UGValues.DisplayLayout.Override.HeaderAppearance = Appearance102
        Me.UGValues.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UGValues.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance96.BackColor = System.Drawing.SystemColors.Window
        Appearance96.BorderColor = System.Drawing.Color.Silver
        Me.UGValues.DisplayLayout.Override.RowAppearance = Appearance96
        Me.UGValues.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.UGValues.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UGValues.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.UGValues.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
        Appearance118.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UGValues.DisplayLayout.Override.TemplateAddRowAppearance = Appearance118
        Me.UGValues.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UGValues.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UGValues.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UGValues.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGValues.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UGValues.Location = New System.Drawing.Point(0, 0)
        Me.UGValues.Name = "UGValues"
        Me.UGValues.Size = New System.Drawing.Size(231, 364)
        Me.UGValues.TabIndex = 0
        Me.UGValues.Text = "UltraGrid2"
        '
        'UDSValues
        '
        UltraDataColumn122.DataType = GetType(Decimal)
        UltraDataColumn124.DataType = GetType(Decimal)
        UltraDataColumn125.DataType = GetType(Decimal)
        Me.UDSValues.Band.Columns.AddRange(New Object() {UltraDataColumn121, UltraDataColumn122, UltraDataColumn123, UltraDataColumn124, UltraDataColumn125, UltraDataColumn126})
        '
        'UltraDateTimeEditor1
        '
        Me.UltraDateTimeEditor1.Location = New System.Drawing.Point(260, 123)
        Me.UltraDateTimeEditor1.Name = "UltraDateTimeEditor1"
        Me.UltraDateTimeEditor1.Size = New System.Drawing.Size(144, 21)
        Me.UltraDateTimeEditor1.TabIndex = 1
        '
        'UGBReports
        '
        Appearance32.BackColor = System.Drawing.Color.Teal
        Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance32.BorderColor = System.Drawing.SystemColors.ActiveCaptionText
        Appearance32.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.UGBReports.Appearance = Appearance32
        Me.UGBReports.Controls.Add(Me.RTBText)
        Me.UGBReports.Controls.Add(Me.UGBReportOptions)
        Me.UGBReports.Controls.Add(Me.RTBHelp)
        Me.UGBReports.Controls.Add(Me.UBUpdateGrid)
        Me.UGBReports.Controls.Add(Me.UBSaveEdits)
        Me.UGBReports.Controls.Add(Me.UltraLabel21)
        Me.UGBReports.Controls.Add(Me.UltraLabel20)
        Me.UGBReports.Controls.Add(Me.UBCreate)
        Me.UGBReports.Controls.Add(Me.UGCollections)
        Me.UGBReports.Controls.Add(Me.UCQuickReport)
        Me.UGBReports.Controls.Add(Me.UBCreatePDF)
        Me.UGBReports.Controls.Add(Me.UTEPDFFileName)
        Me.UGBReports.Controls.Add(Me.UBComposer)
        Me.UGBReports.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UGBReports.ForeColor = System.Drawing.Color.White
        Appearance34.FontData.BoldAsString = "True"
        Appearance34.ForeColor = System.Drawing.Color.White
        Me.UGBReports.HeaderAppearance = Appearance34
        Me.UGBReports.Location = New System.Drawing.Point(75, 100)
        Me.UGBReports.Name = "UGBReports"
        Me.UGBReports.Size = New System.Drawing.Size(710, 549)
        Me.UGBReports.TabIndex = 13
        Me.UGBReports.Text = "Printing && Report Manager (right click to close)"
        Me.UGBReports.Visible = False
        '
        'RTBText
        '
        Me.RTBText.Location = New System.Drawing.Point(11, 65)
        Me.RTBText.Name = "RTBText"
        Me.RTBText.Size = New System.Drawing.Size(684, 442)
        Me.RTBText.TabIndex = 26
        Me.RTBText.Text = ""
        Me.RTBText.Visible = False
        '
        'UGBReportOptions
        '
        Me.UGBReportOptions.Controls.Add(Me.UCELandscape)
        Me.UGBReportOptions.Controls.Add(Me.UNEOwner)
        Me.UGBReportOptions.Controls.Add(Me.UltraLabel23)
        Me.UGBReportOptions.Controls.Add(Me.UNEPageHeight)
        Me.UGBReportOptions.Controls.Add(Me.UNEPageWidth)
        Me.UGBReportOptions.Controls.Add(Me.UltraLabel22)
        Me.UGBReportOptions.Controls.Add(Me.UltraLabel8)
        Me.UGBReportOptions.Controls.Add(Me.UCETValue)
        Me.UGBReportOptions.Controls.Add(Me.UCETAnalysis)
        Me.UGBReportOptions.Controls.Add(Me.UCETEstate)
        Me.UGBReportOptions.Controls.Add(Me.UCETWant)
        Me.UGBReportOptions.Controls.Add(Me.UCETrailerSummary)
        Me.UGBReportOptions.Controls.Add(Me.UCETOC)
        Me.UGBReportOptions.Controls.Add(Me.UBAddContentHeader)
        Me.UGBReportOptions.Controls.Add(Me.UBAddContTitle)
        Me.UGBReportOptions.Controls.Add(Me.UltraOptionSet1)
        Me.UGBReportOptions.Controls.Add(Me.UBHideComposer)
        Me.UGBReportOptions.Controls.Add(Me.UCEDetail)
        Me.UGBReportOptions.Controls.Add(Me.UCESummary)
        Me.UGBReportOptions.Controls.Add(Me.UCEOnePer)
        Me.UGBReportOptions.Controls.Add(Me.UBFilter)
        Me.UGBReportOptions.Controls.Add(Me.UCETrailer)
        Me.UGBReportOptions.Controls.Add(Me.UBDeleteReport)
        Me.UGBReportOptions.Controls.Add(Me.UCETitle)
        Me.UGBReportOptions.Controls.Add(Me.UCEFooter)
        Me.UGBReportOptions.Controls.Add(Me.UBSaveQuickReport)
        Me.UGBReportOptions.Controls.Add(Me.UCEHeader)
        Appearance35.ForeColor = System.Drawing.Color.White
        Me.UGBReportOptions.HeaderAppearance = Appearance35
        Me.UGBReportOptions.Location = New System.Drawing.Point(11, 64)
        Me.UGBReportOptions.Name = "UGBReportOptions"
        Me.UGBReportOptions.Size = New System.Drawing.Size(684, 446)
        Me.UGBReportOptions.TabIndex = 0
        Me.UGBReportOptions.Text = "Report Options"
        Me.UGBReportOptions.Visible = False
        '
        'UCELandscape
        '
        Me.UCELandscape.Location = New System.Drawing.Point(451, 27)
        Me.UCELandscape.Name = "UCELandscape"
        Me.UCELandscape.Size = New System.Drawing.Size(157, 19)
        Me.UCELandscape.TabIndex = 34
        Me.UCELandscape.Text = "Landscape"
        '
        'UNEOwner
        '
        Me.UNEOwner.Location = New System.Drawing.Point(376, 105)
        Me.UNEOwner.Name = "UNEOwner"
        Me.UNEOwner.Size = New System.Drawing.Size(282, 28)
        Me.UNEOwner.TabIndex = 33
        '
        'UltraLabel23
        '
        Me.UltraLabel23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel23.Location = New System.Drawing.Point(26, 109)
        Me.UltraLabel23.Name = "UltraLabel23"
        Me.UltraLabel23.Size = New System.Drawing.Size(341, 27)
        Me.UltraLabel23.TabIndex = 32
        Me.UltraLabel23.Text = "Owner (substituted for $O in report elements):"
        '
        'UNEPageHeight
        '
        Me.UNEPageHeight.FormatString = "#0.00"
        Me.UNEPageHeight.Location = New System.Drawing.Point(215, 53)
        Me.UNEPageHeight.MaskInput = "{double:9.2}"
        Me.UNEPageHeight.MaxValue = 25.0R
        Me.UNEPageHeight.MinValue = 1.0R
        Me.UNEPageHeight.Name = "UNEPageHeight"
        Me.UNEPageHeight.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.UNEPageHeight.Size = New System.Drawing.Size(62, 28)
        Me.UNEPageHeight.TabIndex = 31
        Me.UNEPageHeight.Value = 11.0R
        '
        'UNEPageWidth
        '
        Me.UNEPageWidth.FormatString = "#0.00"
        Me.UNEPageWidth.Location = New System.Drawing.Point(215, 19)
        Me.UNEPageWidth.MaskInput = "{double:9.2}"
        Me.UNEPageWidth.MaxValue = 25.0R
        Me.UNEPageWidth.MinValue = 1.0R
        Me.UNEPageWidth.Name = "UNEPageWidth"
        Me.UNEPageWidth.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.UNEPageWidth.Size = New System.Drawing.Size(62, 28)
        Me.UNEPageWidth.TabIndex = 30
        Me.UNEPageWidth.Value = 8.5R
        '
        'UltraLabel22
        '
        Me.UltraLabel22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel22.Location = New System.Drawing.Point(26, 59)
        Me.UltraLabel22.Name = "UltraLabel22"
        Me.UltraLabel22.Size = New System.Drawing.Size(170, 27)
        Me.UltraLabel22.TabIndex = 29
        Me.UltraLabel22.Text = "Page Height (inches):"
        '
        'UltraLabel8
        '
        Me.UltraLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel8.Location = New System.Drawing.Point(24, 26)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(175, 27)
        Me.UltraLabel8.TabIndex = 28
        Me.UltraLabel8.Text = "Page Width (inches):"
        '
        'UCETValue
        '
        Me.UCETValue.Location = New System.Drawing.Point(187, 320)
        Me.UCETValue.Name = "UCETValue"
        Me.UCETValue.Size = New System.Drawing.Size(158, 19)
        Me.UCETValue.TabIndex = 27
        Me.UCETValue.Text = "Include Value Info"
        '
        'UCETAnalysis
        '
        Me.UCETAnalysis.Location = New System.Drawing.Point(426, 272)
        Me.UCETAnalysis.Name = "UCETAnalysis"
        Me.UCETAnalysis.Size = New System.Drawing.Size(158, 19)
        Me.UCETAnalysis.TabIndex = 26
        Me.UCETAnalysis.Text = "Include Analysis "
        Me.UCETAnalysis.Visible = False
        '
        'UCETEstate
        '
        Me.UCETEstate.Location = New System.Drawing.Point(426, 297)
        Me.UCETEstate.Name = "UCETEstate"
        Me.UCETEstate.Size = New System.Drawing.Size(242, 19)
        Me.UCETEstate.TabIndex = 25
        Me.UCETEstate.Text = "Include Estate Page"
        Me.UCETEstate.Visible = False
        '
        'UCETWant
        '
        Me.UCETWant.Location = New System.Drawing.Point(187, 296)
        Me.UCETWant.Name = "UCETWant"
        Me.UCETWant.Size = New System.Drawing.Size(158, 19)
        Me.UCETWant.TabIndex = 24
        Me.UCETWant.Text = "Include Want List"
        '
        'UCETrailerSummary
        '
        Me.UCETrailerSummary.Location = New System.Drawing.Point(187, 272)
        Me.UCETrailerSummary.Name = "UCETrailerSummary"
        Me.UCETrailerSummary.Size = New System.Drawing.Size(242, 19)
        Me.UCETrailerSummary.TabIndex = 23
        Me.UCETrailerSummary.Text = "Include Summary Page"
        '
        'UCETOC
        '
        Me.UCETOC.Location = New System.Drawing.Point(187, 216)
        Me.UCETOC.Name = "UCETOC"
        Me.UCETOC.Size = New System.Drawing.Size(230, 19)
        Me.UCETOC.TabIndex = 22
        Me.UCETOC.Text = "Include Table of Contents"
        '
        'UBAddContentHeader
        '
        Appearance37.ForeColor = System.Drawing.Color.Black
        Me.UBAddContentHeader.Appearance = Appearance37
        Me.UBAddContentHeader.Location = New System.Drawing.Point(188, 144)
        Me.UBAddContentHeader.Name = "UBAddContentHeader"
        Me.UBAddContentHeader.Size = New System.Drawing.Size(148, 24)
        Me.UBAddContentHeader.TabIndex = 20
        Me.UBAddContentHeader.Text = "Add Content"
        '
        'UBAddContTitle
        '
        Appearance26.ForeColor = System.Drawing.Color.Black
        Me.UBAddContTitle.Appearance = Appearance26
        Me.UBAddContTitle.Location = New System.Drawing.Point(423, 223)
        Me.UBAddContTitle.Name = "UBAddContTitle"
        Me.UBAddContTitle.Size = New System.Drawing.Size(148, 24)
        Me.UBAddContTitle.TabIndex = 18
        Me.UBAddContTitle.Text = "Add Content"
        '
        'UltraOptionSet1
        '
        Appearance25.ForeColor = System.Drawing.Color.White
        Me.UltraOptionSet1.Appearance = Appearance25
        Me.UltraOptionSet1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraOptionSet1.ItemOrigin = New System.Drawing.Point(5, 0)
        ValueListItem9.DataValue = "Default Item"
        ValueListItem9.DisplayText = "Number all pages"
        ValueListItem10.DataValue = "ValueListItem2"
        ValueListItem10.DisplayText = "No Page Numbers"
        Me.UltraOptionSet1.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem9, ValueListItem10})
        Me.UltraOptionSet1.ItemSpacingHorizontal = 8
        Me.UltraOptionSet1.Location = New System.Drawing.Point(187, 174)
        Me.UltraOptionSet1.Name = "UltraOptionSet1"
        Me.UltraOptionSet1.Size = New System.Drawing.Size(363, 31)
        Me.UltraOptionSet1.TabIndex = 17
        Me.UltraOptionSet1.Visible = False
        '
        'UBHideComposer
        '
        Appearance17.ForeColor = System.Drawing.Color.Black
        Me.UBHideComposer.Appearance = Appearance17
        Me.UBHideComposer.Location = New System.Drawing.Point(416, 406)
        Me.UBHideComposer.Name = "UBHideComposer"
        Me.UBHideComposer.Size = New System.Drawing.Size(239, 26)
        Me.UBHideComposer.TabIndex = 16
        Me.UBHideComposer.Text = "Hide Report Composer"
        '
        'UCEDetail
        '
        Me.UCEDetail.Location = New System.Drawing.Point(305, 26)
        Me.UCEDetail.Name = "UCEDetail"
        Me.UCEDetail.Size = New System.Drawing.Size(157, 19)
        Me.UCEDetail.TabIndex = 10
        Me.UCEDetail.Text = "Include Detail"
        '
        'UCESummary
        '
        Me.UCESummary.Location = New System.Drawing.Point(187, 240)
        Me.UCESummary.Name = "UCESummary"
        Me.UCESummary.Size = New System.Drawing.Size(226, 19)
        Me.UCESummary.TabIndex = 9
        Me.UCESummary.Text = "Include Summary Page"
        '
        'UCEOnePer
        '
        Me.UCEOnePer.Location = New System.Drawing.Point(305, 46)
        Me.UCEOnePer.Name = "UCEOnePer"
        Me.UCEOnePer.Size = New System.Drawing.Size(318, 53)
        Me.UCEOnePer.TabIndex = 8
        Me.UCEOnePer.Text = "One per Page (new page each time group by changes)"
        '
        'UBFilter
        '
        Appearance70.ForeColor = System.Drawing.Color.Black
        Me.UBFilter.Appearance = Appearance70
        Me.UBFilter.Location = New System.Drawing.Point(18, 342)
        Me.UBFilter.Name = "UBFilter"
        Me.UBFilter.Size = New System.Drawing.Size(168, 26)
        Me.UBFilter.TabIndex = 12
        Me.UBFilter.Text = "Specify Report Filter"
        Me.UBFilter.Visible = False
        '
        'UCETrailer
        '
        Me.UCETrailer.Location = New System.Drawing.Point(28, 268)
        Me.UCETrailer.Name = "UCETrailer"
        Me.UCETrailer.Size = New System.Drawing.Size(150, 19)
        Me.UCETrailer.TabIndex = 6
        Me.UCETrailer.Text = "Trailer Page (s)"
        '
        'UBDeleteReport
        '
        Appearance16.ForeColor = System.Drawing.Color.Black
        Me.UBDeleteReport.Appearance = Appearance16
        Me.UBDeleteReport.Location = New System.Drawing.Point(17, 406)
        Me.UBDeleteReport.Name = "UBDeleteReport"
        Me.UBDeleteReport.Size = New System.Drawing.Size(169, 26)
        Me.UBDeleteReport.TabIndex = 9
        Me.UBDeleteReport.Text = "Delete QuickReport"
        '
        'UCETitle
        '
        Me.UCETitle.Location = New System.Drawing.Point(28, 215)
        Me.UCETitle.Name = "UCETitle"
        Me.UCETitle.Size = New System.Drawing.Size(144, 19)
        Me.UCETitle.TabIndex = 4
        Me.UCETitle.Text = "Title Page(s)"
        '
        'UCEFooter
        '
        Me.UCEFooter.Location = New System.Drawing.Point(28, 177)
        Me.UCEFooter.Name = "UCEFooter"
    End Sub

#End Region

End Class
