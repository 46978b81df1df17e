' Builds the columns, formats, totals and sort order of the collection listing grid from a stored
' report format. LoadListingFormat opens the collection definition file and the .rpt
' listing-format file, then picks the record whose name matches the requested report, falling back
' to the first format record. For each listed field it adds a data-source column, typed by that
' field's options in UDSCollectible, and styles the grid column with the same key. Sorting and
' grouping come from the global preference record in the combined views, and from the per-slot
' sort and group names held on the form otherwise. Last, the print options on the form are filled
' from the same record, with LoadingGrid True for the whole load.
Option Strict Off
Option Explicit On
Imports Database.Database
Imports DBSupportv8.DBTIOV8
Imports DBSupportv8.DBCollection
Imports DBSupportv8.ListingFormathelp
Imports DBSupportv8.SearchDB
Imports DBSupportv8.DefDisp
Imports DBSupportv8.GridPosition
Imports DBSupportv8.ConditionsDef
Imports DBSupportv8.EditTableDB
Imports DBSupportv8.FilterDBV8
Imports DBSupportv8.DBSets
Imports DBSupportv8.DBGblprefSMT
Imports VB = Microsoft.VisualBasic
Imports ErrorMsg.ErrorMessage
Imports DisplayWin.DisplayWin
Imports DBSupportv8.CPDB
Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' reportName selects the listing format by its RepName. Each stage catches its own errors,
    ''' reports them through ErrorCaller and DisplaySilentMsg, and the method carries on with the
    ''' next stage, so a failed open leaves later stages working on whatever the records already
    ''' held.
    ''' </summary>
    Public Sub LoadListingFormat(ByVal reportName As String)
        Dim I As Integer
        Dim MyFieldName As String
        Dim MyCollectNum As Long
        Dim MyColOpts As Integer
        Dim MyDataTypes As Integer
        Dim FoundIt As Boolean
        Dim FoundListing As Boolean
        Dim RecTemp As Long
        Dim CurrentColumn As Integer
        Dim K As Short
        Dim MyRepltype As Integer

        ' ReDim without Preserve resets every slot to 0. fieldRef has 34 slots, 0 to 33. Field n
        ' of the format is stored at n + 1, so the 32 fields the RepPL arrays allow (1 to 32)
        ' reach slot 33, and slots 0 and 1 line up with the Set and Collection columns.
        ReDim fieldRef(33)
        ReDim V8CollDefRecord.CSRLinkFields(4)
        ReDim V8CollDefRecord.CSRLinkOps(3)
        ReDim V8CollDefRecord.CSRLinkConstant(4)
        ReDim V8CollDefRecord.CSRLinkFNames(3)
        'Q&c
        ReDim V8CollHeaderRecord.CSRThumbs(5, 4)
        ReDim V8CollHeaderRecord.CSRQSID(5)
        ReDim V8CollHeaderRecord.CSRQSOper(5)
        ReDim V8CollHeaderRecord.CSRQSValue(5)
        'Q&c
        'MUST BE THERE EVEN IF UNUSED OR SEARCH WONT WORK
        ReDim V8CollDefRecordTemp.CSRLinkFields(4)
        ReDim V8CollDefRecordTemp.CSRLinkOps(3)
        ReDim V8CollDefRecordTemp.CSRLinkConstant(4)
        ReDim V8CollDefRecordTemp.CSRLinkFNames(3)
        Try
            ' The collection definition file sits in the Video folder of the main directory and is
            ' named after CollectibleType. GetSortMode is later called on it for every listed
            ' field, so a failed open here is only reported silently and the loop still runs.
            V8CollDef.MainDir = MyGblMainDirectory & "Video\"
            V8CollDef.FileName = CollectibleType
            V8CollDef.FileExt = DEExtension
            V8CollDef.DB_CollScreenDBInit()
        Catch ex As Exception
            ErrorCaller = "DisplayCollect:Load Listing Format " & ex.Message
            DisplaySilentMsg(1, 0)
        End Try
        ' ReDim gives each array one slot more than its bound, so the 32-bounded field arrays hold
        ' indices 0 to 32 and are read from 1 to RepNumFields.
        ReDim V8ListingRecord.RepHeader(4)
        ReDim V8ListingRecord.RepFooter(2)
        ReDim V8ListingRecord.RepColors(8)
        ReDim V8ListingRecord.RepPLLength(32)
        ReDim V8ListingRecord.RepPLRec(32)
        ReDim V8ListingRecord.RepPLIndex(32)
        ReDim V8ListingRecord.RepPLFormat(32)
        ReDim V8ListingRecord.RepPLCap(32)
        ReDim V8ListingRecord.RepPLFType(32)
        ReDim V8ListingRecord.RepPLComboIndex(32)
        ReDim V8ListingRecord.RepPLColor(32)
        ReDim V8ListingRecord.RepPLAlignment(32)
        ' LoadingGrid stays True until one of the two exits of this method sets it back to False.
        LoadingGrid = True
        Try
            FoundListing = False
            ' Listing formats are read from CurrentCollectible (trimmed) with the .rpt extension
            ' in the same Video folder. UDSCollect is reset and given one empty row before its
            ' columns are rebuilt.
            V8ListingFormat.MainDir = MyGblMainDirectory & "Video\"
            V8ListingFormat.FileName = VB.Trim(CurrentCollectible)
            V8ListingFormat.FileExt = ".rpt"
            V8ListingFormat.DB_ListFmtDBInit()
            UDSCollect.Reset()
            UDSCollect.Rows.Add()
        Catch ex As Exception
            ErrorCaller = "DisplayCollect:Load Listing Format " & ex.Message
            DisplaySilentMsg(1, 0)
        End Try
        Try


            If reportName = "" Then
                reportName = "Standard"
            End If

            ' Set and Collection are added first so they take column positions 0 and 1, which the
            ' Hidden settings below and ColumnHeads(0) and ColumnHeads(1) rely on.
            UDSCollect.Band.Columns.Add("Set")
            UDSCollect.Band.Columns.Add("Collection")
            CurrentColumn = UDSCollect.Band.Columns.Count()
            UltraGrid1.DisplayLayout.Bands(0).Columns(0).Hidden = True 'set
            ' The Collection column is shown only for the search view and the four all-or-selected
            ' summary and detailed views; every other collection hides it.
            If RealCollectionName = "Search" Or RealCollectionName = "All Collections (Summary)" Or RealCollectionName = "Selected Collections (Detailed)" Or RealCollectionName = "Selected Collections (Summary)" Or RealCollectionName = "All Collections (Detailed)" Then
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).Hidden = False 'collection
            Else
                UltraGrid1.DisplayLayout.Bands(0).Columns(1).Hidden = True

            End If


            ' Records 0 to 2 of the format file are never matched. The first record whose trimmed
            ' RepName equals reportName wins, and Exit For leaves RecTemp on it.
            For RecTemp = 3 To V8ListingFormat.DBInfo.DBNumRecords - 1
                V8ListingFormat.DBFileGet(RecTemp)
                V8ListingRecord = V8ListingFormat.ListFmtDBRec
                If VB.Trim(V8ListingRecord.RepName) = reportName Then
                    FoundListing = True
                    Exit For
                End If
            Next

            ' After a full loop without a match, RecTemp equals DBNumRecords, one past the last
            ' record; with 10 records it ends at 10, so it is put back to 3, the first format
            ' record. With 3 records or fewer the loop never runs and RecTemp is already 3.
            If FoundListing = False Then
                RecTemp = 3
            End If

            ' Rereads the record so V8ListingRecord holds the chosen format whether or not the
            ' scan matched.
            V8ListingFormat.DBFileGet(RecTemp)
            V8ListingRecord = V8ListingFormat.ListFmtDBRec

            Try
                ' The default font is built but only applied when the record names a font;
                ' otherwise the grid keeps its current font. Bold is checked first, so a record
                ' flagged both bold and italic gets bold only. A failure building the font is
                ' swallowed and leaves the grid font unchanged.
                Dim myfont As Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, 0)
                If VB.Trim(V8ListingRecord.RepFontName) <> "" Then
                    If V8ListingRecord.RepFontBold = True Then
                        myfont = New Font((VB.Trim(V8ListingRecord.RepFontName)), V8ListingRecord.RepFontSize, FontStyle.Bold, GraphicsUnit.Point, 0)
                    ElseIf V8ListingRecord.RepFontItalic = True Then
                        myfont = New Font((VB.Trim(V8ListingRecord.RepFontName)), V8ListingRecord.RepFontSize, FontStyle.Italic, GraphicsUnit.Point, 0)
                    Else
                        myfont = New Font((VB.Trim(V8ListingRecord.RepFontName)), V8ListingRecord.RepFontSize, FontStyle.Regular, GraphicsUnit.Point, 0)
                    End If
                    UltraGrid1.Font = myfont
                End If
            Catch ex As Exception

            End Try

            ' ColumnHeads holds RepNumFields + 2 keys: Set, Collection, then field n at index n +
            ' 1, each being the actual column key after any duplicate suffix.
            ReDim ColumnHeads(V8ListingRecord.RepNumFields + 1)
            ColumnHeads(0) = "Set"
            ColumnHeads(1) = "Collection"
            ' FoundListing is forced True here, so the missing-file message further down only
            ' appears when an exception stopped this block before this line.
            FoundListing = True
            ' MyListingRecNum keeps the record number actually loaded, which is 3 when the
            ' requested name was not found.
            MyListingRecNum = RecTemp
            ' Summaries from a previously loaded format are removed before totals are added again.
            UltraGrid1.DisplayLayout.Bands(0).Summaries.Clear()
            For MyCollectNum = 1 To V8ListingRecord.RepNumFields
                FoundIt = False
                ' The field's row in UDSCollectible is found by comparing its column 1 text with
                ' the trimmed caption. For example, field 2 matching row 7 stores 7 in
                ' fieldRef(3).
                For I = 0 To UDSCollectible.Rows.Count - 1
                    MyFieldName = UDSCollectible.Rows(I).GetCellValue(1)
                    If VB.Trim(MyFieldName) = VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum)) Then
                        fieldRef(MyCollectNum + 1) = I
                        FoundIt = True
                        Exit For
                    End If
                Next
                'FoundIt should be true unless the format is incorrect
                MyColOpts = UDSCollectible.Rows(fieldRef(MyCollectNum + 1)).GetCellValue(5)
                Select Case MyColOpts
                    Case 1, 13  'numeric,encnum
                        ' If a column with this caption already exists, such as Set, Collection or
                        ' an earlier field of the same name, the key gets a 2 appended, for
                        ' example Price2. ColumnHeads records that key so later lookups hit the
                        ' right column. Codes 1 and 13 become Long columns shown with thousands
                        ' separators.
                        If UDSCollect.Band.Columns.Exists(VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum))) Then
                            UDSCollect.Band.Columns.Add(VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum)) & "2", GetType(Long))
                            ColumnHeads(MyCollectNum + 1) = VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum)) & "2"
                        Else
                            UDSCollect.Band.Columns.Add(VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum)), GetType(Long))
                            ColumnHeads(MyCollectNum + 1) = VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum))
                        End If
                        ' The grid column is looked up by the same key right after adding it to
                        ' UDSCollect, so the grid must already show the data source's new column.
                        UltraGrid1.DisplayLayout.Bands(0).Columns(ColumnHeads(MyCollectNum + 1)).Format = "#,##0"
                        ' With RepTotalsOnly, a Sum summary is added for the column. The new
                        ' summary is the last in the collection, and both it and the footer take
                        ' RepColors(2) for background and border.
                        If V8ListingRecord.RepTotalsOnly = True Then
                            UltraGrid1.DisplayLayout.Bands(0).Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, UltraGrid1.DisplayLayout.Bands(0).Columns(ColumnHeads(MyCollectNum + 1)), Infragistics.Win.UltraWinGrid.SummaryPosition.UseSummaryPositionColumn)
                            UltraGrid1.DisplayLayout.Override.SummaryFooterAppearance.BackColor = Color.FromArgb(V8ListingRecord.RepColors(2))
                            UltraGrid1.DisplayLayout.Override.SummaryFooterAppearance.BorderColor = Color.FromArgb(V8ListingRecord.RepColors(2))
                            UltraGrid1.DisplayLayout.Bands(0).Summaries(UltraGrid1.DisplayLayout.Bands(0).Summaries.Count - 1).Appearance.BorderColor = Color.FromArgb(V8ListingRecord.RepColors(2))
                            UltraGrid1.DisplayLayout.Bands(0).Summaries(UltraGrid1.DisplayLayout.Bands(0).Summaries.Count - 1).Appearance.BackColor = Color.FromArgb(V8ListingRecord.RepColors(2))
                            UltraGrid1.DisplayLayout.Bands(0).Summaries(UltraGrid1.DisplayLayout.Bands(0).Summaries.Count - 1).DisplayFormat = "{0:#,##0}"
                        End If
                    Case 12 'date
                        ' Code 12 becomes a Date column, and a null date shows as empty text.
                        If UDSCollect.Band.Columns.Exists(VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum))) Then
                            UDSCollect.Band.Columns.Add(VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum)) & "2", GetType(Date))
                            ColumnHeads(MyCollectNum + 1) = VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum)) & "2"
                        Else
                            UDSCollect.Band.Columns.Add(VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum)), GetType(Date))
                            ColumnHeads(MyCollectNum + 1) = VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum))
                        End If
                        UltraGrid1.DisplayLayout.Bands(0).Columns(ColumnHeads(MyCollectNum + 1)).Format = "M/dd/yyyy"
                        UltraGrid1.DisplayLayout.Bands(0).Columns(ColumnHeads(MyCollectNum + 1)).Nullable = Infragistics.Win.UltraWinGrid.Nullable.[Nothing]
                        UltraGrid1.DisplayLayout.Bands(0).Columns(ColumnHeads(MyCollectNum + 1)).NullText = ""
                    Case 2, 17  'money/dbl
                        ' Codes 2 and 17 become Decimal columns. RepPLFormat 0 and 3 show whole
                        ' numbers; 1 shows a percent, so 0.125 shows as 12.50%; any other value
                        ' shows two decimals between the preference prefix and suffix, so with
                        ' prefix $ the value 1234.5 shows as $1,234.50 followed by the suffix.
                        If UDSCollect.Band.Columns.Exists(VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum))) Then
                            UDSCollect.Band.Columns.Add(VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum)) & "2", GetType(Decimal))
                            ColumnHeads(MyCollectNum + 1) = VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum)) & "2"
                        Else
                            UDSCollect.Band.Columns.Add(VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum)), GetType(Decimal))
                            ColumnHeads(MyCollectNum + 1) = VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum))
                        End If
                        Select Case V8ListingRecord.RepPLFormat(MyCollectNum)
                            Case 0
                                UltraGrid1.DisplayLayout.Bands(0).Columns(ColumnHeads(MyCollectNum + 1)).Format = "#,##0"
                            Case 1
                                UltraGrid1.DisplayLayout.Bands(0).Columns(ColumnHeads(MyCollectNum + 1)).Format = "#0.00%"
                            Case 3 'false money no decimal 
                                UltraGrid1.DisplayLayout.Bands(0).Columns(ColumnHeads(MyCollectNum + 1)).Format = "#,##0"
                            Case Else  'money w/decimal
                                UltraGrid1.DisplayLayout.Bands(0).Columns(ColumnHeads(MyCollectNum + 1)).Format = VB.Trim(DBPrefRec.DefPrefix) & "#,##0.00" & VB.Trim(DBPrefRec.DefSuffix)
                        End Select
                        If V8ListingRecord.RepTotalsOnly = True Then
                            UltraGrid1.DisplayLayout.Bands(0).Summaries.Add(Infragistics.Win.UltraWinGrid.SummaryType.Sum, UltraGrid1.DisplayLayout.Bands(0).Columns(ColumnHeads(MyCollectNum + 1)), Infragistics.Win.UltraWinGrid.SummaryPosition.UseSummaryPositionColumn)
                            UltraGrid1.DisplayLayout.Override.SummaryFooterAppearance.BackColor = Color.FromArgb(V8ListingRecord.RepColors(2))
                            UltraGrid1.DisplayLayout.Override.SummaryFooterAppearance.BorderColor = Color.FromArgb(V8ListingRecord.RepColors(2))
                            UltraGrid1.DisplayLayout.Bands(0).Summaries(UltraGrid1.DisplayLayout.Bands(0).Summaries.Count - 1).Appearance.BorderColor = Color.FromArgb(V8ListingRecord.RepColors(2))
                            UltraGrid1.DisplayLayout.Bands(0).Summaries(UltraGrid1.DisplayLayout.Bands(0).Summaries.Count - 1).Appearance.BackColor = Color.FromArgb(V8ListingRecord.RepColors(2))
                            ' The summary repeats the column's pattern, wrapped in {0:...} as a
                            ' composite format string.
                            Select Case V8ListingRecord.RepPLFormat(MyCollectNum)
                                Case 0
                                    UltraGrid1.DisplayLayout.Bands(0).Summaries(UltraGrid1.DisplayLayout.Bands(0).Summaries.Count - 1).DisplayFormat = "{0:#,##0}"
                                Case 1
                                    UltraGrid1.DisplayLayout.Bands(0).Summaries(UltraGrid1.DisplayLayout.Bands(0).Summaries.Count - 1).DisplayFormat = "{0:#0.00%}"
                                Case 3
                                    UltraGrid1.DisplayLayout.Bands(0).Summaries(UltraGrid1.DisplayLayout.Bands(0).Summaries.Count - 1).DisplayFormat = "{0:#,##0}"
                                Case Else
                                    UltraGrid1.DisplayLayout.Bands(0).Summaries(UltraGrid1.DisplayLayout.Bands(0).Summaries.Count - 1).DisplayFormat = "{0:" & VB.Trim(DBPrefRec.DefPrefix) & "#,##0.00" & VB.Trim(DBPrefRec.DefSuffix) & "}"
                            End Select
                        End If

                    Case Else
                        ' Any other options code gets an untyped column with no format.
                        If UDSCollect.Band.Columns.Exists(VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum))) Then
                            UDSCollect.Band.Columns.Add(VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum)) & "2")
                            ColumnHeads(MyCollectNum + 1) = VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum)) & "2"
                        Else
                            UDSCollect.Band.Columns.Add(VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum)))
                            ColumnHeads(MyCollectNum + 1) = VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum))
                        End If

                End Select
                ' Keeps the column visible while the grid is grouped by it.
                UltraGrid1.DisplayLayout.Bands(0).Columns(ColumnHeads(MyCollectNum + 1)).HiddenWhenGroupBy = Infragistics.Win.DefaultableBoolean.False
                ' Width scales the stored field length by gFactor.
                UltraGrid1.DisplayLayout.Bands(0).Columns(ColumnHeads(MyCollectNum + 1)).Width = V8ListingRecord.RepPLLength(MyCollectNum) * gFactor
                ' The sort mode is looked up by the trimmed caption, not by a possibly suffixed
                ' key. Codes 0 and 1 restore the grid's default comparison, 2 to 6 attach a custom
                ' comparer, and any other code leaves the column unchanged.
                MyRepltype = V8CollDef.GetSortMode(VB.Trim(V8ListingRecord.RepPLCap(MyCollectNum)))
                Select Case MyRepltype
                    Case 0, 1 'replcode,numeric
                        UltraGrid1.DisplayLayout.Bands(0).Columns(ColumnHeads(MyCollectNum + 1)).ResetSortComparisonType()
                    Case 2 'mixed
                        UltraGrid1.DisplayLayout.Bands(0).Columns(ColumnHeads(MyCollectNum + 1)).SortComparer = New MixedSortComparerC()
                    Case 3 'adbc
                        UltraGrid1.DisplayLayout.Bands(0).Columns(ColumnHeads(MyCollectNum + 1)).SortComparer = New ADBCSortComparer()
                    Case 4 'pds
                        UltraGrid1.DisplayLayout.Bands(0).Columns(ColumnHeads(MyCollectNum + 1)).SortComparer = New PDSSortComparer()
                    Case 5 'mixed2
                        UltraGrid1.DisplayLayout.Bands(0).Columns(ColumnHeads(MyCollectNum + 1)).SortComparer = New MixedSortComparer()
                    Case 6 'grade
                        UltraGrid1.DisplayLayout.Bands(0).Columns(ColumnHeads(MyCollectNum + 1)).SortComparer = New GradeSortComparer()
                    Case Else
                        'do qsort nothing to do
                End Select

            Next

            ' Previous sort and group-by columns are removed first, so repeated loads do not stack
            ' sort keys.
            UltraGrid1.Rows.Band.SortedColumns.Clear()
            UltraGrid1.Rows.Band.ClearGroupByColumns()

            ' In SortedColumns.Add the second argument marks descending and the third a group-by
            ' column, so these sorts all start ascending. Each name from the preference record is
            ' added only when a column with that key exists, so names matching no column are
            ' skipped.
            If RealCollectionName = "Search" Or RealCollectionName = "All Collections (Summary)" Or RealCollectionName = "Selected Collections (Detailed)" Or RealCollectionName = "Selected Collections (Summary)" Or RealCollectionName = "All Collections (Detailed)" Then
                If UltraGrid1.Rows.Band.Columns.Exists(VB.Trim(DBPrefRec.RSort1)) = True Then
                    UltraGrid1.Rows.Band.SortedColumns.Add(VB.Trim(DBPrefRec.RSort1), False, False)
                End If
                If UltraGrid1.Rows.Band.Columns.Exists(VB.Trim(DBPrefRec.RSort2)) = True Then
                    UltraGrid1.Rows.Band.SortedColumns.Add(VB.Trim(DBPrefRec.RSort2), False, False)
                End If
                If UltraGrid1.Rows.Band.Columns.Exists(VB.Trim(DBPrefRec.RSort3)) = True Then
                    UltraGrid1.Rows.Band.SortedColumns.Add(VB.Trim(DBPrefRec.RSort3), False, False)
                End If
                If UltraGrid1.Rows.Band.Columns.Exists(VB.Trim(DBPrefRec.RSort4)) = True Then
                    UltraGrid1.Rows.Band.SortedColumns.Add(VB.Trim(DBPrefRec.RSort4), False, False)
                End If
                If UltraGrid1.Rows.Band.Columns.Exists(VB.Trim(DBPrefRec.RSort5)) = True Then
                    UltraGrid1.Rows.Band.SortedColumns.Add(VB.Trim(DBPrefRec.RSort5), False, False)
                End If
                If UltraGrid1.Rows.Band.Columns.Exists(VB.Trim(DBPrefRec.RGroup)) = True Then
                    UltraGrid1.Rows.Band.SortedColumns.Add(VB.Trim(DBPrefRec.RGroup), False, True)
                End If
            Else
                ' Outside the combined views, the five sort and group slots held on the form are
                ' applied in slot order.
                For K = 0 To 4
                    ' The direction is set on the column named in slot K.
                    If UltraGrid1.Rows.Band.Columns.Exists(CurrentSortNames(K)) = True Then
                        UltraGrid1.Rows.Band.SortedColumns.Add(CurrentSortNames(K), False, False)
                        ' Slot 0 takes MyCollectDirection and slots 1 to 4 take MyCollectDir1 to
                        ' MyCollectDir4. Setting SortIndicator after Add replaces the ascending
                        ' order given to Add.
                        If K = 0 Then
                            UltraGrid1.Rows.Band.Columns(CurrentSortNames(K)).SortIndicator = MyCollectDirection
                        End If
                        If K = 1 Then
                            UltraGrid1.Rows.Band.Columns(CurrentSortNames(K)).SortIndicator = MyCollectDir1
                        End If
                        If K = 2 Then
                            UltraGrid1.Rows.Band.Columns(CurrentSortNames(K)).SortIndicator = MyCollectDir2
                        End If
                        If K = 3 Then
                            UltraGrid1.Rows.Band.Columns(CurrentSortNames(K)).SortIndicator = MyCollectDir3
                        End If
                        If K = 4 Then
                            UltraGrid1.Rows.Band.Columns(CurrentSortNames(K)).SortIndicator = MyCollectDir4
                        End If
                    End If

                    ' The group name in the same slot becomes a group-by column when a column with
                    ' that key exists.
                    If UltraGrid1.Rows.Band.Columns.Exists(CurrentGroupNames(K)) = True Then
                        UltraGrid1.Rows.Band.SortedColumns.Add(CurrentGroupNames(K), False, True)
                    End If
                Next K
            End If
            ' Hides the caption of the summary footer, leaving only the totals.
            UltraGrid1.DisplayLayout.Override.SummaryFooterCaptionVisible = Infragistics.Win.DefaultableBoolean.False

        Catch ex As Exception
            ErrorCaller = "Display Collect:Loading DisplayFormat " & ex.Message
            DisplaySilentMsg(1, 0)
        End Try
        'despitetheabovemessagewecannowcontinuesincedoingtemporary versionwilltrapcollectionsneedingchanges

        Try
            ' This early exit skips filling the print options, so LoadingGrid is cleared here
            ' first.
            If FoundListing = False Then
                MsgBox("Your installation is missing the file which controls the Collection Listing Grid, contact Fenmeno Development")
                LoadingGrid = False
                Exit Sub
            End If
        Catch ex As Exception
            ErrorCaller = "Display Collect:Loading DisplayFormat " & ex.Message
            DisplaySilentMsg(1, 0)
        End Try
        Try
            ' The print options on the form mirror the loaded record. RepOrientation 1 selects
            ' option 1, and any other value selects option 0.
            UChkGrid.Checked = V8ListingRecord.RepIncludeGrid
            UChkTotal.Checked = V8ListingRecord.RepTotalsOnly
            UCEPageNumber.Checked = V8ListingRecord.RepIncludePageNo
            UTEHeaderText.Text = VB.Trim(V8ListingRecord.RepPrtHeader) 'needed for Excel import
            If V8ListingRecord.RepOrientation = 1 Then
                UOptOrient.CheckedIndex = 1
            Else
                UOptOrient.CheckedIndex = 0
            End If
        Catch ex As Exception
            ErrorCaller = "Display Collect:Loading DisplayFormat " & ex.Message
            DisplaySilentMsg(1, 0)
        End Try

        ' Reached even when earlier stages failed, because each stage catches its own errors.
        LoadingGrid = False
    End Sub

End Class
