Partial Class DisplayCollect
    Inherits DisplayWin.DisplayWin

    Private Sub InitializeComponentPart3()
        Dim UltraDataBand1 As Infragistics.Win.UltraWinDataSource.UltraDataBand = New Infragistics.Win.UltraWinDataSource.UltraDataBand("Default")
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Desc")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Combos")
        Dim UltraDataBand2 As Infragistics.Win.UltraWinDataSource.UltraDataBand = New Infragistics.Win.UltraWinDataSource.UltraDataBand("Default")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Desc")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Tab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Tab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Tab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Tab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Tab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Tab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SearchName")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        '
        'RS75
        '
        Me.RS75.Size = New System.Drawing.Size(102, 22)
        Me.RS75.Text = "75%"
        '
        'RS100
        '
        Me.RS100.Name = "RS100"
        Me.RS100.Size = New System.Drawing.Size(102, 22)
        Me.RS100.Text = "100%"
        '
        'RS125
        '
        Me.RS125.Name = "RS125"
        Me.RS125.Size = New System.Drawing.Size(102, 22)
        Me.RS125.Text = "125%"
        '
        'RS150
        '
        Me.RS150.Name = "RS150"
        Me.RS150.Size = New System.Drawing.Size(102, 22)
        Me.RS150.Text = "150%"
        '
        'RS200
        '
        Me.RS200.Name = "RS200"
        Me.RS200.Size = New System.Drawing.Size(102, 22)
        Me.RS200.Text = "200%"
        '
        'RS300
        '
        Me.RS300.Name = "RS300"
        Me.RS300.Size = New System.Drawing.Size(102, 22)
        Me.RS300.Text = "300%"
        '
        'RS400
        '
        Me.RS400.Name = "RS400"
        Me.RS400.Size = New System.Drawing.Size(102, 22)
        Me.RS400.Text = "400%"
        '
        'DeletePicture
        '
        Me.DeletePicture.Name = "DeletePicture"
        Me.DeletePicture.Size = New System.Drawing.Size(194, 22)
        Me.DeletePicture.Text = "Delete Picture"
        '
        'PictureCredit
        '
        Me.PictureCredit.Name = "PictureCredit"
        Me.PictureCredit.Size = New System.Drawing.Size(194, 22)
        Me.PictureCredit.Text = "Picture Source"
        '
        'AttachGradingPictureToolStripMenuItem
        '
        Me.AttachGradingPictureToolStripMenuItem.Name = "AttachGradingPictureToolStripMenuItem"
        Me.AttachGradingPictureToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.AttachGradingPictureToolStripMenuItem.Text = "Attach Grading Picture"
        '
        'ScanImageMenuItem
        '
        Me.ScanImageMenuItem.Name = "ScanImageMenuItem"
        Me.ScanImageMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ScanImageMenuItem.Text = "Scan Image"
        '
        'UDSCombos
        '
        UltraDataBand1.Columns.AddRange(New Object() {UltraDataColumn1})
        Me.UDSCombos.Band.ChildBands.AddRange(New Object() {UltraDataBand1})
        Me.UDSCombos.Band.Columns.AddRange(New Object() {UltraDataColumn2})
        Me.UDSCombos.Band.Key = "CollectCombos"
        Me.UDSCombos.Rows.AddRange(New Object() {New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Combos", "Combos"}, New Object() {"Default", New Infragistics.Win.UltraWinDataSource.UltraDataRowsCollection(New Infragistics.Win.UltraWinDataSource.UltraDataRow() {New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Desc", "Red"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Desc", "White"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Desc", "Black"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Desc", "Blue"})}, Nothing)})})
        '
        'UDSCombosLink
        '
        UltraDataBand2.Columns.AddRange(New Object() {UltraDataColumn3})
        Me.UDSCombosLink.Band.ChildBands.AddRange(New Object() {UltraDataBand2})
        Me.UDSCombosLink.Rows.AddRange(New Object() {New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {}, New Object() {"Default", New Infragistics.Win.UltraWinDataSource.UltraDataRowsCollection(New Infragistics.Win.UltraWinDataSource.UltraDataRow() {New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"Desc", "-"})}, Nothing)})})
        '
        'CollectionsSubMenu
        '
        Me.CollectionsSubMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripTextBox1, Me.CollectionMenuItem, Me.ItemsMenuItem, Me.ValuesMenuItem, Me.ListingGridMenuItem, Me.PrintMenuItem, Me.FindMenuItem, Me.UndoToolStripMenuItem})
        Me.CollectionsSubMenu.Location = New System.Drawing.Point(0, 0)
        Me.CollectionsSubMenu.Name = "CollectionsSubMenu"
        Me.CollectionsSubMenu.Size = New System.Drawing.Size(946, 24)
        Me.CollectionsSubMenu.TabIndex = 8
        Me.CollectionsSubMenu.Text = "CollectionSubMenu"
        Me.CollectionsSubMenu.Visible = False
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ToolStripTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ToolStripTextBox1.Enabled = False
        Me.ToolStripTextBox1.ForeColor = System.Drawing.SystemColors.Info
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(4, 20)
        Me.ToolStripTextBox1.Text = "|"
        '
        'CollectionMenuItem
        '
        Me.CollectionMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveSortOrderToolStripMenuItem, Me.SelectListingFormatMenuItem, Me.TotalsMenuItem1, Me.ToolStripSeparator6, Me.RedisplayMenuItem, Me.Preview, Me.ToolStripSeparator13, Me.MoveCollectionMenuItem1, Me.newCollName, Me.DeleteToolStripMenuItem1, Me.ToolStripSeparator7, Me.ValidateUpdateCoinsToolStripMenuItem, Me.ToolStripSeparator12, Me.ExportToolStripMenuItem, Me.ToolStripSeparator11, Me.ImportDataFromOtherApplicationsMenuItem, Me.MergeCoinsWithDatabaseToolStripMenuItem})
        Me.CollectionMenuItem.Name = "CollectionMenuItem"
        Me.CollectionMenuItem.Size = New System.Drawing.Size(73, 20)
        Me.CollectionMenuItem.Text = "Collection"
        '
        'SaveSortOrderToolStripMenuItem
        '
        Me.SaveSortOrderToolStripMenuItem.Name = "SaveSortOrderToolStripMenuItem"
        Me.SaveSortOrderToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.SaveSortOrderToolStripMenuItem.Text = "Save Sort Order"
        '
        'SelectListingFormatMenuItem
        '
        Me.SelectListingFormatMenuItem.Name = "SelectListingFormatMenuItem"
        Me.SelectListingFormatMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.SelectListingFormatMenuItem.Text = "Select Listing Format"
        '
        'TotalsMenuItem1
        '
        Me.TotalsMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExcludeFromTotalsToolStripMenuItem, Me.IncludeInTotalsToolStripMenuItem})
        Me.TotalsMenuItem1.Name = "TotalsMenuItem1"
        Me.TotalsMenuItem1.Size = New System.Drawing.Size(326, 22)
        Me.TotalsMenuItem1.Text = "Totals"
        '
        'ExcludeFromTotalsToolStripMenuItem
        '
        Me.ExcludeFromTotalsToolStripMenuItem.Name = "ExcludeFromTotalsToolStripMenuItem"
        Me.ExcludeFromTotalsToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ExcludeFromTotalsToolStripMenuItem.Text = "Exclude from Totals"
        '
        'IncludeInTotalsToolStripMenuItem
        '
        Me.IncludeInTotalsToolStripMenuItem.Name = "IncludeInTotalsToolStripMenuItem"
        Me.IncludeInTotalsToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.IncludeInTotalsToolStripMenuItem.Text = "Include in Totals"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(323, 6)
        '
        'RedisplayMenuItem
        '
        Me.RedisplayMenuItem.Name = "RedisplayMenuItem"
        Me.RedisplayMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.RedisplayMenuItem.Text = "ReDisplay Collection (updates values and totals)"
        '
        'Preview
        '
        Me.Preview.Name = "Preview"
        Me.Preview.Size = New System.Drawing.Size(326, 22)
        Me.Preview.Text = "Print Preview"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(323, 6)
        '
        'MoveCollectionMenuItem1
        '
        Me.MoveCollectionMenuItem1.Name = "MoveCollectionMenuItem1"
        Me.MoveCollectionMenuItem1.Size = New System.Drawing.Size(326, 22)
        Me.MoveCollectionMenuItem1.Text = "Move Collection to Group"
        '
        'newCollName
        '
        Me.newCollName.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.newCName})
        Me.newCollName.Name = "newCollName"
        Me.newCollName.Size = New System.Drawing.Size(326, 22)
        Me.newCollName.Text = "Rename Collection (collection will be closed)"
        '
        'newCName
        '
        Me.newCName.Name = "newCName"
        Me.newCName.Size = New System.Drawing.Size(100, 23)
        '
        'DeleteToolStripMenuItem1
        '
        Me.DeleteToolStripMenuItem1.Name = "DeleteToolStripMenuItem1"
        Me.DeleteToolStripMenuItem1.Size = New System.Drawing.Size(326, 22)
        Me.DeleteToolStripMenuItem1.Text = "Delete Collection"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(323, 6)
        '
        'ValidateUpdateCoinsToolStripMenuItem
        '
        Me.ValidateUpdateCoinsToolStripMenuItem.Name = "ValidateUpdateCoinsToolStripMenuItem"
        Me.ValidateUpdateCoinsToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.ValidateUpdateCoinsToolStripMenuItem.Text = "Update Numismatic Data"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(323, 6)
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.ExportToolStripMenuItem.Text = "Export Data to Delimited Text File"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(323, 6)
        '
        'ImportDataFromOtherApplicationsMenuItem
        '
        Me.ImportDataFromOtherApplicationsMenuItem.Name = "ImportDataFromOtherApplicationsMenuItem"
        Me.ImportDataFromOtherApplicationsMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.ImportDataFromOtherApplicationsMenuItem.Text = "Import Data from Other Applications"
        '
        'MergeCoinsWithDatabaseToolStripMenuItem
        '
        Me.MergeCoinsWithDatabaseToolStripMenuItem.Name = "MergeCoinsWithDatabaseToolStripMenuItem"
        Me.MergeCoinsWithDatabaseToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.MergeCoinsWithDatabaseToolStripMenuItem.Text = "Merge Coins with Database (after import)"
        '
        'ItemsMenuItem
        '
        Me.ItemsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.MoveToolStripMenuItem1, Me.AttachDocumentToolStripMenuItem, Me.ModifyAllToolStripMenuItem, Me.SelectAllToolStripMenuItem, Me.LinksMenuItem1})
        Me.ItemsMenuItem.Name = "ItemsMenuItem"
        Me.ItemsMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.ItemsMenuItem.Text = "Item"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'MoveToolStripMenuItem1
        '
        Me.MoveToolStripMenuItem1.Name = "MoveToolStripMenuItem1"
        Me.MoveToolStripMenuItem1.Size = New System.Drawing.Size(208, 22)
        Me.MoveToolStripMenuItem1.Text = "Move Selected Items to"
        '
        'AttachDocumentToolStripMenuItem
        '
        Me.AttachDocumentToolStripMenuItem.Name = "AttachDocumentToolStripMenuItem"
        Me.AttachDocumentToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.AttachDocumentToolStripMenuItem.Text = "Attach Document"
        '
        'ModifyAllToolStripMenuItem
        '
        Me.ModifyAllToolStripMenuItem.Enabled = False
        Me.ModifyAllToolStripMenuItem.Name = "ModifyAllToolStripMenuItem"
        Me.ModifyAllToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.ModifyAllToolStripMenuItem.Text = "Modify All Selected Items"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select All"
        '
        'LinksMenuItem1
        '
        Me.LinksMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToolStripMenuItem})
        Me.LinksMenuItem1.Name = "LinksMenuItem1"
        Me.LinksMenuItem1.Size = New System.Drawing.Size(208, 22)
        Me.LinksMenuItem1.Text = "Internet Links"
        '
        'AddToolStripMenuItem
        '
        Me.AddToolStripMenuItem.Name = "AddToolStripMenuItem"
        Me.AddToolStripMenuItem.Size = New System.Drawing.Size(96, 22)
        Me.AddToolStripMenuItem.Text = "Add"
        '
        'ValuesMenuItem
        '
        Me.ValuesMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DisplayToolStripMenuItem, Me.HideValuesTableToolStripMenuItem, Me.ToolStripSeparator8, Me.MenuItemValuesChanged, Me.ToolStripSeparator9, Me.DisplayHistoricalValuesToolStripMenuItem, Me.HideHistoricalValuesToolStripMenuItem})
        Me.ValuesMenuItem.Name = "ValuesMenuItem"
        Me.ValuesMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.ValuesMenuItem.Text = "Values"
        '
        'DisplayToolStripMenuItem
        '
        Me.DisplayToolStripMenuItem.Name = "DisplayToolStripMenuItem"
        Me.DisplayToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.DisplayToolStripMenuItem.Text = "Display Values Table"
        '
        'HideValuesTableToolStripMenuItem
        '
        Me.HideValuesTableToolStripMenuItem.Name = "HideValuesTableToolStripMenuItem"
        Me.HideValuesTableToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.HideValuesTableToolStripMenuItem.Text = "Hide Values Table"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(198, 6)
        '
        'MenuItemValuesChanged
        '
        Me.MenuItemValuesChanged.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemByMoreThanPercent, Me.MenuItemByMoreThanAmount, Me.ToolStripSeparator10, Me.MenuItemClearHighlights, Me.ToolStripSeparator2, Me.MenuValChangeHistory})
        Me.MenuItemValuesChanged.Name = "MenuItemValuesChanged"
        Me.MenuItemValuesChanged.Size = New System.Drawing.Size(201, 22)
        Me.MenuItemValuesChanged.Text = "Values Changed"
        '
        'MenuItemByMoreThanPercent
        '
        Me.MenuItemByMoreThanPercent.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemP5, Me.MenuItemP10, Me.MenuItemP20, Me.MenuItemP30, Me.MenuItemP50, Me.MenuItemP75, Me.MenuItemP100})
        Me.MenuItemByMoreThanPercent.Name = "MenuItemByMoreThanPercent"
        Me.MenuItemByMoreThanPercent.Size = New System.Drawing.Size(199, 22)
        Me.MenuItemByMoreThanPercent.Text = "ByMoreThanPercent"
        '
        'MenuItemP5
        '
        Me.MenuItemP5.Name = "MenuItemP5"
        Me.MenuItemP5.Size = New System.Drawing.Size(102, 22)
        Me.MenuItemP5.Text = "5%"
        '
        'MenuItemP10
        '
        Me.MenuItemP10.Name = "MenuItemP10"
        Me.MenuItemP10.Size = New System.Drawing.Size(102, 22)
        Me.MenuItemP10.Text = "10%"
        '
        'MenuItemP20
        '
        Me.MenuItemP20.Name = "MenuItemP20"
        Me.MenuItemP20.Size = New System.Drawing.Size(102, 22)
        Me.MenuItemP20.Text = "20%"
        '
        'MenuItemP30
        '
        Me.MenuItemP30.Name = "MenuItemP30"
        Me.MenuItemP30.Size = New System.Drawing.Size(102, 22)
        Me.MenuItemP30.Text = "30%"
        '
        'MenuItemP50
        '
        Me.MenuItemP50.Name = "MenuItemP50"
        Me.MenuItemP50.Size = New System.Drawing.Size(102, 22)
        Me.MenuItemP50.Text = "50%"
        '
        'MenuItemP75
        '
        Me.MenuItemP75.Name = "MenuItemP75"
        Me.MenuItemP75.Size = New System.Drawing.Size(102, 22)
        Me.MenuItemP75.Text = "75%"
        '
        'MenuItemP100
        '
        Me.MenuItemP100.Name = "MenuItemP100"
        Me.MenuItemP100.Size = New System.Drawing.Size(102, 22)
        Me.MenuItemP100.Text = "100%"
        '
        'MenuItemByMoreThanAmount
        '
        Me.MenuItemByMoreThanAmount.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemD5, Me.MenuItemD10, Me.MenuItemD25, Me.MenuItemD50, Me.MenuItemD100, Me.MenuItemD250, Me.MenuItemD500, Me.MenuItemD1000, Me.MenuItemD5000, Me.MenuItemD10000})
        Me.MenuItemByMoreThanAmount.Name = "MenuItemByMoreThanAmount"
        Me.MenuItemByMoreThanAmount.Size = New System.Drawing.Size(199, 22)
        Me.MenuItemByMoreThanAmount.Text = "ByMoreThanAmount"
        '
        'MenuItemD5
        '
        Me.MenuItemD5.Name = "MenuItemD5"
        Me.MenuItemD5.Size = New System.Drawing.Size(110, 22)
        Me.MenuItemD5.Text = "$5"
        '
        'MenuItemD10
        '
        Me.MenuItemD10.Name = "MenuItemD10"
        Me.MenuItemD10.Size = New System.Drawing.Size(110, 22)
        Me.MenuItemD10.Text = "$10"
        '
        'MenuItemD25
        '
        Me.MenuItemD25.Name = "MenuItemD25"
        Me.MenuItemD25.Size = New System.Drawing.Size(110, 22)
        Me.MenuItemD25.Text = "$25"
        '
        'MenuItemD50
        '
        Me.MenuItemD50.Name = "MenuItemD50"
        Me.MenuItemD50.Size = New System.Drawing.Size(110, 22)
        Me.MenuItemD50.Text = "$50"
        '
        'MenuItemD100
        '
        Me.MenuItemD100.Name = "MenuItemD100"
        Me.MenuItemD100.Size = New System.Drawing.Size(110, 22)
        Me.MenuItemD100.Text = "$100"
        '
        'MenuItemD250
        '
        Me.MenuItemD250.Name = "MenuItemD250"
        Me.MenuItemD250.Size = New System.Drawing.Size(110, 22)
        Me.MenuItemD250.Text = "$250"
        '
        'MenuItemD500
        '
        Me.MenuItemD500.Name = "MenuItemD500"
        Me.MenuItemD500.Size = New System.Drawing.Size(110, 22)
        Me.MenuItemD500.Text = "$500"
        '
        'MenuItemD1000
        '
        Me.MenuItemD1000.Name = "MenuItemD1000"
        Me.MenuItemD1000.Size = New System.Drawing.Size(110, 22)
        Me.MenuItemD1000.Text = "$1000"
        '
        'MenuItemD5000
        '
        Me.MenuItemD5000.Name = "MenuItemD5000"
        Me.MenuItemD5000.Size = New System.Drawing.Size(110, 22)
        Me.MenuItemD5000.Text = "$5000"
        '
        'MenuItemD10000
        '
        Me.MenuItemD10000.Name = "MenuItemD10000"
        Me.MenuItemD10000.Size = New System.Drawing.Size(110, 22)
        Me.MenuItemD10000.Text = "$10000"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(196, 6)
        '
        'MenuItemClearHighlights
        '
        Me.MenuItemClearHighlights.Name = "MenuItemClearHighlights"
        Me.MenuItemClearHighlights.Size = New System.Drawing.Size(199, 22)
        Me.MenuItemClearHighlights.Text = "Clear Highlights"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(196, 6)
        '
        'MenuValChangeHistory
        '
        Me.MenuValChangeHistory.Name = "MenuValChangeHistory"
        Me.MenuValChangeHistory.Size = New System.Drawing.Size(199, 22)
        Me.MenuValChangeHistory.Text = "Historical Value Change"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(198, 6)
        '
        'DisplayHistoricalValuesToolStripMenuItem
        '
        Me.DisplayHistoricalValuesToolStripMenuItem.Name = "DisplayHistoricalValuesToolStripMenuItem"
        Me.DisplayHistoricalValuesToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.DisplayHistoricalValuesToolStripMenuItem.Text = "Display Historical Values"
        '
        'HideHistoricalValuesToolStripMenuItem
        '
        Me.HideHistoricalValuesToolStripMenuItem.Name = "HideHistoricalValuesToolStripMenuItem"
        Me.HideHistoricalValuesToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.HideHistoricalValuesToolStripMenuItem.Text = "Hide Historical Values"
        '
        'ListingGridMenuItem
        '
        Me.ListingGridMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddRemoveColumnsToolStripMenuItem, Me.GridSettingsToolStripMenuItem, Me.CustomizeToolStripMenuItem})
        Me.ListingGridMenuItem.Name = "ListingGridMenuItem"
        Me.ListingGridMenuItem.Size = New System.Drawing.Size(95, 20)
        Me.ListingGridMenuItem.Text = "Format Listing"
        '
        'AddRemoveColumnsToolStripMenuItem
        '
        Me.AddRemoveColumnsToolStripMenuItem.Name = "AddRemoveColumnsToolStripMenuItem"
        Me.AddRemoveColumnsToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.AddRemoveColumnsToolStripMenuItem.Text = "Add/Remove Column on Grid"
        '
        'GridSettingsToolStripMenuItem
        '
        Me.GridSettingsToolStripMenuItem.Name = "GridSettingsToolStripMenuItem"
        Me.GridSettingsToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.GridSettingsToolStripMenuItem.Text = "Change Grid Settings"
        '
        'CustomizeToolStripMenuItem
        '
        Me.CustomizeToolStripMenuItem.Name = "CustomizeToolStripMenuItem"
        Me.CustomizeToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.CustomizeToolStripMenuItem.Text = "Customize Listing Grid"
        '
        'PrintMenuItem
        '
        Me.PrintMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.CurrentCollectionMenuItem, Me.CurrentSelectionMenuItem, Me.ToolStripSeparator4, Me.TwoDReportsMenuItem, Me.ToolStripSeparator5, Me.SavedQuickReportsToolStripMenuItem})
        Me.PrintMenuItem.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.PrintMenuItem.Name = "PrintMenuItem"
        Me.PrintMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.PrintMenuItem.Text = "Print"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(255, 6)
        '
        'CurrentCollectionMenuItem
        '
        Me.CurrentCollectionMenuItem.Name = "CurrentCollectionMenuItem"
        Me.CurrentCollectionMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.CurrentCollectionMenuItem.Text = "Current Collection"
        '
        'CurrentSelectionMenuItem
        '
        Me.CurrentSelectionMenuItem.Name = "CurrentSelectionMenuItem"
        Me.CurrentSelectionMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.CurrentSelectionMenuItem.Text = "Current Collection - Selected Items"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(255, 6)
        '
        'TwoDReportsMenuItem
        '
        Me.TwoDReportsMenuItem.Name = "TwoDReportsMenuItem"
        Me.TwoDReportsMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.TwoDReportsMenuItem.Text = "2D Reports - Labels and Pictures"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(255, 6)
        '
        'SavedQuickReportsToolStripMenuItem
        '
        Me.SavedQuickReportsToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.SavedQuickReportsToolStripMenuItem.MergeIndex = 13
        Me.SavedQuickReportsToolStripMenuItem.Name = "SavedQuickReportsToolStripMenuItem"
        Me.SavedQuickReportsToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.SavedQuickReportsToolStripMenuItem.Text = "Saved QuickReports"
        '
        'FindMenuItem
        '
        Me.FindMenuItem.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.FindMenuItem.Name = "FindMenuItem"
        Me.FindMenuItem.Size = New System.Drawing.Size(42, 20)
        Me.FindMenuItem.Text = "Find"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuUndoEdits, Me.mnuUndoAdds, Me.mnuUndoDels, Me.mnuUndoCols})
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.UndoToolStripMenuItem.Text = "Undo"
        '
        'MnuUndoEdits
        '
        Me.MnuUndoEdits.Name = "MnuUndoEdits"
        Me.MnuUndoEdits.Size = New System.Drawing.Size(281, 22)
        Me.MnuUndoEdits.Tag = "Edits"
        Me.MnuUndoEdits.Text = "Edits to currently selected item"
        '
        'mnuUndoAdds
        '
        Me.mnuUndoAdds.Name = "mnuUndoAdds"
        Me.mnuUndoAdds.Size = New System.Drawing.Size(281, 22)
        Me.mnuUndoAdds.Tag = "Adds"
        Me.mnuUndoAdds.Text = "Remove most recently added items"
        '
        'mnuUndoDels
        '
        Me.mnuUndoDels.Name = "mnuUndoDels"
        Me.mnuUndoDels.Size = New System.Drawing.Size(281, 22)
        Me.mnuUndoDels.Tag = "Dels"
        Me.mnuUndoDels.Text = "Restore most recently deleted items"
        '
        'mnuUndoCols
        '
        Me.mnuUndoCols.Name = "mnuUndoCols"
        Me.mnuUndoCols.Size = New System.Drawing.Size(281, 22)
        Me.mnuUndoCols.Tag = "Colls"
        Me.mnuUndoCols.Text = "Restore most recenly deleted collection"
        '
        'UDSSplitter
        '
        Me.UDSSplitter.BackColor = System.Drawing.Color.MediumOrchid
        Me.UDSSplitter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.UDSSplitter.Dock = System.Windows.Forms.DockStyle.Top
        Me.UDSSplitter.Location = New System.Drawing.Point(0, 250)
        Me.UDSSplitter.MinSize = 15
        Me.UDSSplitter.Name = "UDSSplitter"
        Me.UDSSplitter.Size = New System.Drawing.Size(946, 10)
        Me.UDSSplitter.TabIndex = 10
        Me.UDSSplitter.TabStop = False
        '
        'UltraTabControl1
        '
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.Teal
        Appearance3.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraTabControl1.Appearance = Appearance3
        Appearance4.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.UltraTabControl1.ClientAreaAppearance = Appearance4
        Me.UltraTabControl1.ContextMenuStrip = Me.CMSTab
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl3)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl4)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl5)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl6)
        Me.UltraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabControl1.Location = New System.Drawing.Point(0, 260)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Appearance5.BackColor = System.Drawing.SystemColors.ActiveCaption
        Appearance5.BackColor2 = System.Drawing.SystemColors.GradientActiveCaption
        Appearance5.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraTabControl1.SelectedTabAppearance = Appearance5
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(946, 386)
        Me.UltraTabControl1.TabIndex = 11
        Tab1.TabPage = Me.UltraTabPageControl1
        Tab1.Text = "Item Detail"
        Tab2.TabPage = Me.UltraTabPageControl2
        Tab2.Text = "More Detail"
        Tab3.TabPage = Me.UltraTabPageControl3
        Tab3.Text = "Buy && Sell"
        Tab4.TabPage = Me.UltraTabPageControl4
        Tab4.Text = "Note"
        Tab5.TabPage = Me.UltraTabPageControl5
        Tab5.Text = "Pictures"
        Tab6.TabPage = Me.UltraTabPageControl6
        Tab6.Text = "Estate Planning"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {Tab1, Tab2, Tab3, Tab4, Tab5, Tab6})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(942, 360)
        '
        'UGBPopCollect
        '
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.UGBPopCollect.Appearance = Appearance6
        Me.UGBPopCollect.Controls.Add(Me.UltraButton1)
        Me.UGBPopCollect.Controls.Add(Me.PopName)
        Me.UGBPopCollect.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UGBPopCollect.Location = New System.Drawing.Point(213, 154)
        Me.UGBPopCollect.Name = "UGBPopCollect"
        Me.UGBPopCollect.Size = New System.Drawing.Size(265, 105)
        Me.UGBPopCollect.TabIndex = 12
        Me.UGBPopCollect.Text = "Enter a name for the new collection"
        Me.UGBPopCollect.Visible = False
        '
        'UltraButton1
        '
        Me.UltraButton1.Location = New System.Drawing.Point(97, 67)
        Me.UltraButton1.Name = "UltraButton1"
        Me.UltraButton1.Size = New System.Drawing.Size(54, 24)
        Me.UltraButton1.TabIndex = 1
        Me.UltraButton1.Text = "OK"
        '
        'PopName
        '
        Me.PopName.Location = New System.Drawing.Point(32, 29)
        Me.PopName.Name = "PopName"
        Me.PopName.Size = New System.Drawing.Size(191, 24)
        Me.PopName.TabIndex = 0
        Me.PopName.Text = "UltraTextEditor1"
        '
        'UDSSearches
        '
        Me.UDSSearches.Band.Columns.AddRange(New Object() {UltraDataColumn4})
        Me.UDSSearches.Rows.AddRange(New Object() {New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"SearchName", "="}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"SearchName", ">"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"SearchName", "<"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"SearchName", "Contains"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"SearchName", "Between"}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"SearchName", ">="}), New Infragistics.Win.UltraWinDataSource.UltraDataRow(New Object() {"SearchName", "<="})})
        '
        'UGBSearchC
        '
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UGBSearchC.Appearance = Appearance7
        Me.UGBSearchC.Controls.Add(Me.UltraExpandableGroupBoxPanel1)
        Me.UGBSearchC.ExpandedSize = New System.Drawing.Size(570, 500)
        Me.UGBSearchC.HeaderBorderStyle = CType(15, Infragistics.Win.UIElementBorderStyle)
        Me.UGBSearchC.HeaderClickAction = Infragistics.Win.Misc.GroupBoxHeaderClickAction.ToggleExpansion
        Me.UGBSearchC.Location = New System.Drawing.Point(30, 80)
        Me.UGBSearchC.Name = "UGBSearchC"
        Me.UGBSearchC.Size = New System.Drawing.Size(570, 500)
        Me.UGBSearchC.TabIndex = 0
        Me.UGBSearchC.Text = "Sort and Find Selection (right-click this window to close)"
        Me.UGBSearchC.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        Me.UGBSearchC.Visible = False
        '
        'UltraExpandableGroupBoxPanel1
        '
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UGBFIndTextInAll)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UGBSearch)
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.UGSort)
        Me.UltraExpandableGroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel1.Location = New System.Drawing.Point(2, 20)
        Me.UltraExpandableGroupBoxPanel1.Name = "UltraExpandableGroupBoxPanel1"
        Me.UltraExpandableGroupBoxPanel1.Size = New System.Drawing.Size(566, 478)
        Me.UltraExpandableGroupBoxPanel1.TabIndex = 0
        '
        'UGBFIndTextInAll
        '
        Appearance8.BackColor = System.Drawing.Color.Teal
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance8.FontData.SizeInPoints = 12.0!
        Appearance8.ForeColor = System.Drawing.Color.White
        Me.UGBFIndTextInAll.Appearance = Appearance8
        Me.UGBFIndTextInAll.Controls.Add(Me.UCEMatchCase)
        Me.UGBFIndTextInAll.Controls.Add(Me.UCEExcludeStandardFields)
        Me.UGBFIndTextInAll.Controls.Add(Me.UltraLabel33)
        Me.UGBFIndTextInAll.Controls.Add(Me.UCEExcludePaths)
        Me.UGBFIndTextInAll.Controls.Add(Me.UltraLabel34)
        Me.UGBFIndTextInAll.Controls.Add(Me.UBFindTextInAll)
        Me.UGBFIndTextInAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UGBFIndTextInAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance9.ForeColor = System.Drawing.Color.White
        Me.UGBFIndTextInAll.HeaderAppearance = Appearance9
        Me.UGBFIndTextInAll.Location = New System.Drawing.Point(0, 0)
        Me.UGBFIndTextInAll.Name = "UGBFIndTextInAll"
        Me.UGBFIndTextInAll.Size = New System.Drawing.Size(566, 478)
        Me.UGBFIndTextInAll.TabIndex = 2
        Me.UGBFIndTextInAll.Text = "Find Text in All Fields"
        '
        'UCEMatchCase
        '
        Appearance10.FontData.SizeInPoints = 12.0!
        Appearance10.ForeColor = System.Drawing.Color.White
        Me.UCEMatchCase.Appearance = Appearance10
        Me.UCEMatchCase.BackColor = System.Drawing.Color.Transparent
        Me.UCEMatchCase.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCEMatchCase.Location = New System.Drawing.Point(71, 213)
        Me.UCEMatchCase.Name = "UCEMatchCase"
        Me.UCEMatchCase.Size = New System.Drawing.Size(382, 20)
        Me.UCEMatchCase.TabIndex = 21
        Me.UCEMatchCase.Text = "Match case"
        '
        'UCEExcludeStandardFields
        '
        Appearance11.FontData.SizeInPoints = 12.0!
        Appearance11.ForeColor = System.Drawing.Color.White
        Me.UCEExcludeStandardFields.Appearance = Appearance11
        Me.UCEExcludeStandardFields.BackColor = System.Drawing.Color.Transparent
        Me.UCEExcludeStandardFields.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCEExcludeStandardFields.Location = New System.Drawing.Point(70, 186)
        Me.UCEExcludeStandardFields.Name = "UCEExcludeStandardFields"
        Me.UCEExcludeStandardFields.Size = New System.Drawing.Size(421, 20)
        Me.UCEExcludeStandardFields.TabIndex = 20
        Me.UCEExcludeStandardFields.Text = "Exclude fields populated by standard database"
        '
        'UltraLabel33
        '
        Appearance12.BackColor = System.Drawing.Color.Transparent
        Appearance12.ForeColor = System.Drawing.Color.White
        Me.UltraLabel33.Appearance = Appearance12
        Me.UltraLabel33.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel33.Location = New System.Drawing.Point(16, 36)
        Me.UltraLabel33.Name = "UltraLabel33"
        Me.UltraLabel33.Size = New System.Drawing.Size(517, 67)
        Me.UltraLabel33.TabIndex = 17
        Me.UltraLabel33.Text = "This function searches all items in all collections for the text specified. You m" & _
            "ay apply the preferences below to determine what fields are included in the sear" & _
            "ch."
        '
        'UCEExcludePaths
        '
        Appearance13.FontData.SizeInPoints = 12.0!
        Appearance13.ForeColor = System.Drawing.Color.White
        Me.UCEExcludePaths.Appearance = Appearance13
        Me.UCEExcludePaths.BackColor = System.Drawing.Color.Transparent
        Me.UCEExcludePaths.BackColorInternal = System.Drawing.Color.Transparent
        Me.UCEExcludePaths.Location = New System.Drawing.Point(70, 161)
        Me.UCEExcludePaths.Name = "UCEExcludePaths"
        Me.UCEExcludePaths.Size = New System.Drawing.Size(321, 20)
        Me.UCEExcludePaths.TabIndex = 16
        Me.UCEExcludePaths.Text = "Exclude picture and document paths"
        '
        'UltraLabel34
        '
        Appearance14.BackColor = System.Drawing.Color.Transparent
        Appearance14.ForeColor = System.Drawing.Color.White
        Me.UltraLabel34.Appearance = Appearance14
        Me.UltraLabel34.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel34.Location = New System.Drawing.Point(21, 120)
        Me.UltraLabel34.Name = "UltraLabel34"
        Me.UltraLabel34.Size = New System.Drawing.Size(151, 27)
        Me.UltraLabel34.TabIndex = 15
        Me.UltraLabel34.Text = "Search Settings:"
        '
        'UBFindTextInAll
        '
        Me.UBFindTextInAll.Location = New System.Drawing.Point(130, 278)
        Me.UBFindTextInAll.Name = "UBFindTextInAll"
        Me.UBFindTextInAll.Size = New System.Drawing.Size(277, 25)
        Me.UBFindTextInAll.TabIndex = 0
        Me.UBFindTextInAll.Text = "Begin Search"
        '
        'UGBSearch
        '
        Appearance15.BackColor = System.Drawing.Color.Teal
        Appearance15.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance15.ForeColor = System.Drawing.Color.White
        Me.UGBSearch.Appearance = Appearance15
        Me.UGBSearch.Controls.Add(Me.UltraLabel12)
        Me.UGBSearch.Controls.Add(Me.UltraGroupBox1)
        Me.UGBSearch.Controls.Add(Me.UCCollSelect)
        Me.UGBSearch.Controls.Add(Me.UBFindCollect)
        Me.UGBSearch.Dock = System.Windows.Forms.DockStyle.Fill
        appearance24.ForeColor = System.Drawing.Color.White
        Me.UGBSearch.HeaderAppearance = appearance24
        Me.UGBSearch.Location = New System.Drawing.Point(0, 0)
        Me.UGBSearch.Name = "UGBSearch"
        Me.UGBSearch.Size = New System.Drawing.Size(566, 478)
        Me.UGBSearch.TabIndex = 0
        Me.UGBSearch.Text = "Select Collectible"
        '
        'UltraLabel12
        '
        Appearance25.BackColor = System.Drawing.Color.Transparent
        Appearance25.FontData.SizeInPoints = 10.0!
        Appearance25.ForeColor = System.Drawing.Color.White
        Me.UltraLabel12.Appearance = Appearance25
        Me.UltraLabel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel12.Location = New System.Drawing.Point(469, 30)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(72, 23)
        Me.UltraLabel12.TabIndex = 8
        Me.UltraLabel12.Text = "More ..."
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.ULQuickSearch)
        Me.UltraGroupBox1.Controls.Add(Me.UCSearchSelect)
        Me.UltraGroupBox1.Controls.Add(Me.ULState)
    End Sub

End Class
