' Runs once when the collection display window opens and prepares it for either one stored
' collection or a combined view. The first Try block resets the window's flags, reads the user's
' preference record, and applies its colors and tab layout; any failure there ends the load. The
' second block reads the quick-search store into menus and lists, lists collectible types and
' collections, and prepares the undo stores. It then either hands off to UBFindCollect_Click for
' searches and combined views, or sets up the value tables, grid and move menus for a single
' collection, and finally raises UpdateStatus. Option Strict Off allows the implicit conversions
' used below, such as comparing grid cell objects to strings and assigning Double heights to
' Integer properties.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Drawing.Printing
Imports System.Data.Odbc
Imports DBSupportV8
Imports Microsoft.Win32
Imports RegistryHandler
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Shared
Imports DisplayWin.DisplayWin
Imports System.ComponentModel.ByteConverter
Imports System.Collections.ObjectModel

Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' e is passed on to UBFindCollect_Click in the search branch; sender is never read.
    ''' </summary>
    Private Sub DisplayCollect_LoadA(ByVal sender As Object, ByVal e As System.EventArgs) ' run by Timer1_Tick (DisplayCollect.Properties.vb), once
        ' DirList is reused: first for the files in the Video folder, later for the subfolders of
        ' the data directory.
        Dim DirList As New ArrayList
        Dim DirX As Integer
        Dim DirName As String
        Dim SearchListName As String
        Dim CollectionFound As Boolean
        Dim FileName As String

        ' The first block reports an error silently and ends the load. The second block below
        ' runs only when this one finished.
        Try
            ' RealCollectionName keeps the window title as it was on entry, because the title is
            ' rewritten near the end with the listing format. Every later name test reads this
            ' copy.
            MySearchModes = ""
            RealCollectionName = Me.Text
            MyCalledSearch = False
            ' A missing help file is skipped, so the flag resets, the preference load and the
            ' colors below still run for this form.
            Try
                RTBHelp.LoadFile(MainDir & "ReportHelp.rtf")
            Catch ex As Exception

            End Try
            ' ErrorMessage gets its folder first, so the silent error reports in both Catch blocks
            ' have it.
            ErrorMessage.MainDir = MainDir
            PendingChange = False
            DisableFieldChange = False
            SummaryOnly = False
            gblValueHistory = False
            MySearchActive = False
            DelayLoad = False
            MultiSelectActive = False
            ReDim DBPrefRec.DefAltVal(3)
            ShowSubItems = 1
            AddingSubItem = -1
            LoadingGrid = False
            VirtualCollection = False
            gblUnits = 1
            DBPrefs.MainDir = MainDir
            DBPrefs.FileName = "UserPrefs"
            DBPrefs.FileExt = ".ms9"
            ' The preference store must be initialised before DBFileGet reads this user's record.
            ' DBPrefRec then drives the colors, tab mode, grid mode, currency format and value
            ' multipliers used through the rest of the load, so this has to come before any of
            ' them.
            DBPrefs.DB_DefaultDBInit()
            DBPrefs.DBFileGet(MyUserIndex)
            DBPrefRec = DBPrefs.DefaultDBRec
            If MyVersion < 13 Then
                MenuValChangeHistory.Visible = False

            End If
            ' A monitor reported at 120 DPI or more gets a scale of 1.25. Anything lower, for
            ' example 96, keeps 1.0.
            DPIScale = 1.0#
            If MyMonitorDPI >= 120 Then
                DPIScale = 1.25
            End If
            ' When this file is in MainDir, the values panel is made twice as wide. The same flag
            ' is later handed to the value database for coin collections.
            If File.Exists(MainDir & "CDNGS.cpy") Then
                CDNGSExists = True
                UEGValues.Width = UEGValues.Width * 2
            Else
                CDNGSExists = False
            End If
            ' Color.FromArgb turns each stored integer preference into an ARGB color. The tab
            ' group boxes take the tab color. The preference panels take the preference color,
            ' with a blend color as BackColor2.
            UGB0.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorTabs)
            UGB1.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorTabs)
            UGB2.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorTabs)
            UGB3.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorTabs)
            UGB4.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorTabs)
            UGB5.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorTabs)
            UGBReports.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
            UGBGetName.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
            UGBListFormat.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
            UGBListFormat.HeaderAppearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
            UGBMerge.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
            UGBPopCollect.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
            UGBReportOptions.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
            UGBSearch.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
            UGBSearchC.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
            UGBUpdate.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
            UEGImport.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)
            UEGValues.Appearance.BackColor = Color.FromArgb(DBPrefRec.ColorPreferences)

            UGBReports.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)
            UGBGetName.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)
            UGBListFormat.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)
            UGBMerge.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)
            UGBPopCollect.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)
            UGBReportOptions.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)
            UGBSearch.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)
            UGBSearchC.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)
            UGBUpdate.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)
            UEGImport.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)
            UEGValues.Appearance.BackColor2 = Color.FromArgb(DBPrefRec.ColorPreferencesBlend)

            DEExtension = ".vsd"
            ' With DefTabMgmt off, tabs 1, 2, 3 and 5 show and tab 4 stays hidden. With it on,
            ' tabs 1 to 5 are all hidden and the extension switches to ".vss". Tab 0 is never
            ' changed here.
            If DBPrefRec.DefTabMgmt = False Then
                UltraTabControl1.Tabs(1).Visible = True
                UltraTabControl1.Tabs(2).Visible = True
                UltraTabControl1.Tabs(3).Visible = True
                UltraTabControl1.Tabs(4).Visible = False
                UltraTabControl1.Tabs(5).Visible = True
            Else
                DEExtension = ".vss"
                UltraTabControl1.Tabs(1).Visible = False
                UltraTabControl1.Tabs(2).Visible = False
                UltraTabControl1.Tabs(3).Visible = False
                UltraTabControl1.Tabs(4).Visible = False
                UltraTabControl1.Tabs(5).Visible = False
            End If

            ' The find button starts disabled. The search branch below calls its click handler
            ' directly, which runs whether or not the button is enabled.
            UBFindCollect.Enabled = False

        Catch ex As Exception
            ' The exception text is appended to the caller label so that the silent report shows
            ' where the failure happened and why.
            ErrorMessage.ErrorCaller = "Display Collect:Load" & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
            Exit Sub
        End Try
        Try
            MoveActive = False
            MyXFactor = 0.06666667
            MyYFactor = 0.06666667
            ' ReDim without Preserve sizes and clears each array. ReDim x(16) gives 17 slots, 0 to
            ' 16, and QLSPic(7, 3) gives 8 by 4.
            ReDim QRSRecord0.QSSelValue(16)
            ReDim QRSRecord0.QSFieldName(16)
            ReDim QRSRecord0.QSOperName(16)
            ReDim QRSRecord0.QLSPic(7, 3)
            ReDim QRSRecord0.QLSPSel(7)
            ReDim QRSRecord1.RepCollectP1(64)
            ReDim QRSRecord1.RepCollectP2(64)
            ReDim QRSRecord1.RepCollectP3(64)
            ReDim QRSRecord1.RepCollectLots(64)
            ReDim QRSRecord1.RepCollectItems(64)
            ReDim QRSRecord1.RepCollectValue(64)
            ReDim QRSRecord1.RepCollectCost(64)
            ReDim QRSRecord1.RepCollectProfit(64)
            ReDim QRSRecord1.RepCollectSold(64)
            ReDim QRSRecord1.RepCollectP4(64)
            ReDim QRSRecord1.RepCollName(64)
            ReDim QRSRecord1.RepCollExt(64)
            ReDim QRSRecord1.RepCollectP5(64)
            ReDim QRSRecord1.RepCollectInclude(64)
            ReDim QRSRecord1.RepCollectB2(64)
            ReDim QRSRecord1.RepCollectP6(64)
            ReDim QRSRecord1.RepCollectP7(64)
            ReDim QRSRecord1.RepCollectB1(64)

            QRSDB.MainDir = MainDir & "Video\"
            QRSDB.FileExt = ".qs8"
            QRSDB.FileName = "AllCollectibles"
            ' The quick-search store is opened once here. Both this loop and the list loop further
            ' down read from it.
            QRSDB.DB_QuickSearchDBInit()
            ' Only odd record numbers are read, from 3 up to two below the record count. For
            ' example, with 9 records the loop reads 3, 5 and 7. With 4 or fewer records the loop
            ' body never runs.
            For X = 3 To QRSDB.DBInfo.DBNumRecords - 2 Step 2
                QRSDB.DBFileGet(X)
                QRSRecord0 = QRSDB.QuickRSRec0
                If Trim(QRSRecord0.QType) = "Report" Then
                    SavedQuickReportsToolStripMenuItem.DropDownItems.Add(Trim(QRSRecord0.QRName))
                End If
            Next X
            ' A window titled "Saved QuickReports" closes right after its report menu is filled.
            ' Nothing further in this method runs for it, including the UpdateStatus event.
            If Trim(RealCollectionName) = "Saved QuickReports" Then
                Me.Close()
                Exit Sub
            End If
            CombosLoaded = False
            OKToLoadCombos = False
            UnDoDB.FileExt = ".ms8"
            UnDoDB.FileName = "CAV8Undo"
            UnDoDB.MainDir = GblDataDirectory
            UnDoDB.DB_EditLogDBInit()
            ' Scans the undo log from record 3 and deletes the first record whose EditOpClass is
            ' 0, then stops. At most one such record is removed per load.
            For X = 3 To UnDoDB.DBInfo.DBNumRecords - 1
                UnDoDB.DBFileGet(X)
                UnDoRecord = UnDoDB.EditLogDBRec
                If UnDoRecord.EditOpClass = 0 Then
                    UnDoDB.Delete_Rec(X)
                    Exit For
                End If
            Next X
            ' The edit-log store is opened only when undo is enabled. The header write and record
            ' count below depend on the same flag, so with undo disabled that store is not touched
            ' here.
            If MyDisableUndo = False Then
                V8UnDoDB.FileExt = ".cl8"
                V8UnDoDB.FileName = "EditLog"
                V8UnDoDB.MainDir = GblDataDirectory
                V8UnDoDB.DB_V5CB0DBInit()
            End If
            ' The header arrays are sized here, before the header is written to the edit-log
            ' store. Their element counts are 5, 5, 5, 16, 32 and 32.
            ReDim V8CollectHeader.CollectSortNames(4)
            ReDim V8CollectHeader.CollectGroupNames(4)
            ReDim V8CollectHeader.CollectSortNums(4)
            ReDim V8CollectHeader.CollectPars(15)
            ReDim V8CollectHeader.CollectParameters(31)
            ReDim V8CollectHeader.CollectTotals(31)
            If MyDisableUndo = False Then
                V8UnDoDB.DBFilePutHdr(V8CollectHeader)
            End If
            If MyDisableUndo = False Then
                V8UnDoDB.SetNumRecords(4)
            End If
            ' On the combined and search views, grid mode "S" gives fixed-height rows with
            ' multi-line cells. Any other mode gives auto-fixed rows with single-line cells. The
            ' single-collection branch applies the same rule later.
            Select Case RealCollectionName
                Case "All Collections (Summary)", "All Collections (Detailed)", "Search", "Selected Collections (Summary)", "Selected Collections (Detailed)"
                    If Trim(DBPrefRec.DefGridCapability) = "S" Then
                        UltraGrid1.DisplayLayout.Bands(0).Override.RowSizing = RowSizing.Fixed
                        UltraGrid1.DisplayLayout.Bands(0).Override.CellMultiLine = DefaultableBoolean.True
                    Else
                        UltraGrid1.DisplayLayout.Bands(0).Override.RowSizing = RowSizing.AutoFixed
                        UltraGrid1.DisplayLayout.Bands(0).Override.CellMultiLine = DefaultableBoolean.False
                    End If
            End Select
            ' True for the search and combined views only: a collection's own window is a real one.
            VirtualCollection = (RealCollectionName = "Search" Or RealCollectionName Like "* Collections (*)")
            ' The detailed and summary combined views preset the quick report choice. Every other
            ' title leaves UCQuickReport unchanged.
            Select Case RealCollectionName
                Case Is = "Selected Collections (Detailed)", "All Collections (Detailed)"
                    UCQuickReport.Text = "Standard-Detailed"
                Case Is = "Selected Collections (Summary)", "All Collections (Summary)"
                    UCQuickReport.Text = "Standard-Summary"
            End Select
            MySearchActive = True
            MyListingType = "Collection"
            UGBSearchC.Expanded = True
            ' Only the search window shows the search panel. The find-text box appears in it only
            ' when SelectedSearch is exactly "Find Text =".
            If RealCollectionName = "Search" Then
                UGBSearchC.Visible = True
                If SelectedSearch = "Find Text =" Then
                    UGBFIndTextInAll.Visible = True
                Else
                    UGBFIndTextInAll.Visible = False
                End If
                UGBReports.Visible = False
            Else
                UGBSearchC.Visible = False
                UGBReports.Visible = VirtualCollection ' the report manager opens on the print windows; a collection shows its item detail
                ' SummaryOnly compares the trimmed title, so the two summary views set it even
                ' with trailing spaces.
                If Trim(RealCollectionName) = "All Collections (Summary)" Or Trim(RealCollectionName) = "Selected Collections (Summary)" Then
                    SummaryOnly = True
                Else
                    SummaryOnly = False
                End If
            End If
            DirList = New ArrayList
            DirList = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MainDir & "Video\"))
            UDSCollTypes.Rows.Clear()
            For X = 0 To DirList.Count - 1
                DirName = My.Computer.FileSystem.GetName(DirList(X))
                ' The Len check keeps Mid's start position at 1 or more. For "Coin.vsd" (8
                ' characters), Mid(8 - 3, 4) gives ".vsd", and the stored type name becomes
                ' "Coin". Files with other extensions are skipped.
                If Len(DirName) > 3 AndAlso Mid(DirName, Len(DirName) - 3, 4) = ".vsd" Then
                    DirName = Mid(DirName, 1, Len(DirName) - 4)
                    Try
                        UDSCollTypes.Rows.Add()
                        UDSCollTypes.Rows(UDSCollTypes.Rows.Count - 1).SetCellValue(0, DirName)
                    Catch ex As Exception

                    End Try

                End If
            Next X
            UDSQuickReports.Rows.Clear()
            UDSQuickSearches.Rows.Clear()
            UDSCollections.Rows.Clear()
            ' CollNames and the total arrays are read from index 1 up to CollCount, so a count of
            ' 0 adds no rows. Column 4 is worked out as value minus cost: for example, a value of
            ' 150 and a cost of 100 give 50.
            For Y = 1 To MyCollectionInfo.CollCount
                UDSCollections.Rows.Add()
                UDSCollections.Rows(UDSCollections.Rows.Count - 1).SetCellValue(0, Trim(MyCollectionInfo.CollNames(Y)))
                UDSCollections.Rows(UDSCollections.Rows.Count - 1).SetCellValue(1, True)
                UDSCollections.Rows(UDSCollections.Rows.Count - 1).SetCellValue(2, MyCollectionInfo.CollTotalValues(Y))
                UDSCollections.Rows(UDSCollections.Rows.Count - 1).SetCellValue(3, MyCollectionInfo.CollTotalCost(Y))
                UDSCollections.Rows(UDSCollections.Rows.Count - 1).SetCellValue(5, MyCollectionInfo.CollTotalItems(Y))
                UDSCollections.Rows(UDSCollections.Rows.Count - 1).SetCellValue(4, MyCollectionInfo.CollTotalValues(Y) - MyCollectionInfo.CollTotalCost(Y))
                ' The money format wraps the user's prefix and suffix around "#,##0.00". With a
                ' prefix of "$" and no suffix, 1234.5 shows as $1,234.50. These formats are
                ' reapplied on every pass, with the same result each time.
                UGCollections.DisplayLayout.Bands(0).Columns(2).Format = Trim(DBPrefRec.DefPrefix) & "#,##0.00" & Trim(DBPrefRec.DefSuffix)
                UGCollections.DisplayLayout.Bands(0).Columns(3).Format = Trim(DBPrefRec.DefPrefix) & "#,##0.00" & Trim(DBPrefRec.DefSuffix)
                UGCollections.DisplayLayout.Bands(0).Columns(4).Format = Trim(DBPrefRec.DefPrefix) & "#,##0.00" & Trim(DBPrefRec.DefSuffix)
                UGCollections.DisplayLayout.Bands(0).Columns(5).Format = "#,##0"
            Next Y
            ' Each Add appends one sum row, and Summaries.Count - 1 then points at that new entry
            ' to set its format. This gives totals for value, cost, profit and item count.
            UGCollections.DisplayLayout.Bands(0).Summaries.Add(SummaryType.Sum, UGCollections.DisplayLayout.Bands(0).Columns(2), SummaryPosition.UseSummaryPositionColumn)
            UGCollections.DisplayLayout.Bands(0).Summaries(UGCollections.DisplayLayout.Bands(0).Summaries.Count - 1).DisplayFormat = "{0:" & Trim(DBPrefRec.DefPrefix) & "#,##0.00" & Trim(DBPrefRec.DefSuffix) & "}"
            UGCollections.DisplayLayout.Bands(0).Summaries.Add(SummaryType.Sum, UGCollections.DisplayLayout.Bands(0).Columns(3), SummaryPosition.UseSummaryPositionColumn)
            UGCollections.DisplayLayout.Bands(0).Summaries(UGCollections.DisplayLayout.Bands(0).Summaries.Count - 1).DisplayFormat = "{0:" & Trim(DBPrefRec.DefPrefix) & "#,##0.00" & Trim(DBPrefRec.DefSuffix) & "}"
            UGCollections.DisplayLayout.Bands(0).Summaries.Add(SummaryType.Sum, UGCollections.DisplayLayout.Bands(0).Columns(4), SummaryPosition.UseSummaryPositionColumn)
            UGCollections.DisplayLayout.Bands(0).Summaries(UGCollections.DisplayLayout.Bands(0).Summaries.Count - 1).DisplayFormat = "{0:" & Trim(DBPrefRec.DefPrefix) & "#,##0.00" & Trim(DBPrefRec.DefSuffix) & "}"
            UGCollections.DisplayLayout.Bands(0).Summaries.Add(SummaryType.Sum, UGCollections.DisplayLayout.Bands(0).Columns(5), SummaryPosition.UseSummaryPositionColumn)
            UGCollections.DisplayLayout.Bands(0).Summaries(UGCollections.DisplayLayout.Bands(0).Summaries.Count - 1).DisplayFormat = "{0:#,##0}"
            ' Second pass over the same odd records. Named report records go to the quick report
            ' list, and any other record with a name goes to the quick search list. Records with
            ' blank names are skipped here, though the menu loop above added report names without
            ' that check.
            For X = 3 To QRSDB.DBInfo.DBNumRecords - 2 Step 2
                QRSDB.DBFileGet(X)
                QRSRecord0 = QRSDB.QuickRSRec0
                If Trim(QRSRecord0.QType) = "Report" And Trim(QRSRecord0.QRName) <> "" Then
                    UDSQuickReports.Rows.Add()
                    UDSQuickReports.Rows(UDSQuickReports.Rows.Count - 1).SetCellValue(0, Trim(QRSRecord0.QRName))
                ElseIf Trim(QRSRecord0.QRName) <> "" Then
                    UDSQuickSearches.Rows.Add()
                    UDSQuickSearches.Rows(UDSQuickSearches.Rows.Count - 1).SetCellValue(0, Trim(QRSRecord0.QRName))
                End If
            Next X
            ' Searches, detailed and summary views go through the find routine. A collection loads
            ' its header and value tables directly.
            If MySelectedSearch = "Search" Or VirtualCollection Then
                ' An empty collectible type defaults to "Coin" before the type combo is matched.
                If MyCollectibleType = "" Then
                    MyCollectibleType = "Coin"
                End If
                ' The combo is set only if the type appears among the ".vsd" names found above.
                ' Otherwise it keeps its current text.
                For X = 0 To UDSCollTypes.Rows.Count - 1
                    If UDSCollTypes.Rows(X).GetCellValue(0) = MyCollectibleType Then
                        UCCollSelect.Text = MyCollectibleType
                        Exit For
                    End If
                Next X
                ' The selected search is placed in the search combo only when a quick search of
                ' that exact trimmed name exists.
                For X = 0 To UDSQuickSearches.Rows.Count - 1
                    SearchListName = UDSQuickSearches.Rows(X).GetCellValue(0)
                    If UDSQuickSearches.Rows(X).GetCellValue(0) = Trim(MySelectedSearch) Then
                        UCSearchSelect.Text = MySelectedSearch
                        Exit For
                    End If
                Next X
                UBFindCollect_Click(Me, e)
            Else
                UGBSearchC.Visible = False
                GetCollectionHeaderInfo(False)
                ' From here the collectible type follows CurrentCollectible, which also picks the
                ' value table set in the Select below.
                MyCollectibleType = CurrentCollectible
                DBValue.MainDir = GblMainDirectory
                DBValue.FileExt = ".vl8"
                ' Coin values use 5 by 33 grade tables. Currency and paper money use 5 by 17
                ' tables. Any other type gets no value database setup before LoadCollectible.
                Select Case CurrentCollectible
                    Case "Coin"
                        DBValue.DB_ValueDBInit()
                        DBValue.CurrentCollectible = MyCollectibleType
                        ReDim DBValueRecord.ValuesAuthorized(4)
                        ReDim DBValueRecord.ValueGrades(4, 32)
                        ReDim DBValueRecord.ValueVals(4, 32)
                        ReDim DBValueRecord.ValueSpec(4, 32)
                        DBValue.SpotGold = DBPrefRec.DefSpotGold
                        DBValue.SpotSilver = DBPrefRec.DefSpotSilver
                        DBValue.SpotPlatinum = DBPrefRec.DefSpotPlatinum
                        DBValue.SpotPalladium = DBPrefRec.DefSpotPalladium
                        ' DefAltVal slots 0 to 3 feed the lower, bullion, face and bullion-first
                        ' value options, in that order.
                        DBValue.AltValLower = DBPrefRec.DefAltVal(0)
                        DBValue.AltValBullion = DBPrefRec.DefAltVal(1)
                        DBValue.AltValFace = DBPrefRec.DefAltVal(2)
                        DBValue.AltBullionFirst = DBPrefRec.DefAltVal(3)
                        DBValue.GreysheetActive = CDNGSExists
                        DBValue.ValueMode = DBPrefRec.DefUpdateValuesMode
                        DBValue.MultScarce = DBPrefRec.ValueMultScarce
                        DBValue.Mult100 = DBPrefRec.ValueMult100
                        DBValue.CACMult = 1.0
                        DBValue.Mult100To500 = DBPrefRec.ValueMult100To500
                        DBValue.Mult500To5000 = DBPrefRec.ValueMult500To5000
                        DBValue.Mult5000 = DBPrefRec.ValueMult5000
                        DBValue.MultLowValue = DBPrefRec.ValueLow
                        DBValue.LowValueStatus = DBPrefRec.ValueLowActive
                        DBValue.ScarceStatus = False
                        ReDim DBValueRecordGS.ValuesAuthorized(1)
                        ReDim DBValueRecordGS.ValueGrades(1, 32)
                        ReDim DBValueRecordGS.ValueVals(1, 32)
                        ReDim DBValueRecordGS.ValueVals(0, 32)
                        ReDim DBValueRecordGS.ValueSpec(1, 32)
                    Case "Currency", "Paper Money"
                        DBValue.DB_ValueDBCInit()
                        DBValue.CurrentCollectible = MyCollectibleType
                        ReDim DBValueCRecord.ValuesAuthorized(4)
                        ReDim DBValueCRecord.ValueVals(4, 16)
                        ReDim DBValueCRecord.ValueValsA(4, 16)
                        ReDim DBValueCRecord.ValueGrades(4, 16)
                End Select

                ' LoadCollectible runs for every collectible type, after the value store for that
                ' type has been prepared.
                LoadCollectible(CurrentCollectible)
                UltraGrid1.DisplayLayout.Bands(0).Override.SelectTypeRow = SelectType.ExtendedAutoDrag
                If Trim(DBPrefRec.DefGridCapability) = "S" Then
                    UltraGrid1.DisplayLayout.Bands(0).Override.RowSizing = RowSizing.Fixed
                    UltraGrid1.DisplayLayout.Bands(0).Override.CellMultiLine = DefaultableBoolean.True
                Else
                    UltraGrid1.DisplayLayout.Bands(0).Override.RowSizing = RowSizing.AutoFixed
                    UltraGrid1.DisplayLayout.Bands(0).Override.CellMultiLine = DefaultableBoolean.False
                End If
                CollectionFound = False
                ' If the saved listing format is not among the rows of UDSReports at this point,
                ' it falls back to "Standard" before being shown in the title and the format
                ' combo.
                For X = 0 To UDSReports.Rows.Count - 1
                    If Trim(UDSReports.Rows(X).GetCellValue(0)) = Trim(MyCurrentListingFormat) Then
                        CollectionFound = True
                        Exit For
                    End If
                Next X
                If CollectionFound = False Then
                    MyCurrentListingFormat = "Standard"
                End If
                ' The title gets two spaces before the format, for example "Coins  (Listing Format
                ' - Standard)".
                Me.Text = RealCollectionName & "  (Listing Format - " & MyCurrentListingFormat & ")"
                UCListFormatSelect.Text = Trim(MyCurrentListingFormat)
                MoveActive = False

                Me.Left = MyUpperLeftX
                Me.Top = MyUpperLeftY
                UEGValues.Visible = DBPrefRec.ValueTableState
                ' A stored splitter strictly between 50 and 600 is used as is. Otherwise a window
                ' taller than 110 gets half its height minus 100. For example, 801 gives 300.5,
                ' which the implicit conversion rounds to even, giving 300. A shorter window keeps
                ' the grid height it had.
                If DBPrefRec.WindowSplitter > 50 And DBPrefRec.WindowSplitter < 600 Then
                    UltraGrid1.Height = DBPrefRec.WindowSplitter
                Else
                    If Me.Height > 110 Then
                        UltraGrid1.Height = (Me.Height / 2) - 100
                    End If

                End If
                ' The move-collection menu lists every subfolder of the data directory except
                ' History, My Images and My Pictures.
                MoveCollectionMenuItem1.DropDownItems.Clear()
                DirList = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(MyGblDataDirectory))
                For DirX = 0 To DirList.Count - 1
                    DirName = My.Computer.FileSystem.GetName(DirList.Item(DirX))
                    Select Case DirName
                        Case "History"
                        Case "My Images"
                        Case "My Pictures"
                        Case Else
                            MoveCollectionMenuItem1.DropDownItems.Add(Trim(DirName))
                    End Select

                Next DirX
                ' The move-item menu lists each ".cl8" file in those same folders as
                ' "Folder:Name". For example, Folder1\Main.cl8 appears as "Folder1:Main". The Len
                ' check skips a file named only ".cl8".
                Dim FileList As New ArrayList
                MoveToolStripMenuItem1.DropDownItems.Clear()
                For DirX = 0 To DirList.Count - 1
                    DirName = My.Computer.FileSystem.GetName(DirList.Item(DirX))
                    Select Case DirName
                        Case "History"
                        Case "My Images"
                        Case "My Pictures"
                        Case Else
                            FileList = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(DirList.Item(DirX)))
                            For Y = 0 To FileList.Count - 1
                                FileName = My.Computer.FileSystem.GetName(FileList.Item(Y))
                                If Len(FileName) > 4 Then
                                    If Mid(FileName, Len(FileName) - 3, 4) = ".cl8" Then
                                        MoveToolStripMenuItem1.DropDownItems.Add(Trim(DirName) & ":" & Mid(FileName, 1, Len(FileName) - 4))
                                    End If
                                End If
                            Next Y
                    End Select

                Next DirX


            End If
            ' The status event is raised for both branches, but only when the load gets this far.
            ' An exception, or the early close above, skips it.
            RaiseEvent UpdateStatus(Me, RealCollectionName, CurrentCollectible)
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "Display Collect:Load" & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub
End Class
