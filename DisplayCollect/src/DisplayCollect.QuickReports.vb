' Quick-report settings and collection revaluation for the collection display form. Saved quick
' reports are record pairs in the AllCollectibles .qs8 file under the Video folder. LoadReportRec
' copies the form's check boxes, page size, owner and collection choices into the shared
' QRSRecord0/QRSRecord1 pair, and the row-selected handler copies a saved pair back onto the form.
' The delete and menu handlers rebuild the UDSQuickReports list from the records whose type is
' "Report". RedisplayCurrentCollection walks the item records of the open collection file, values
' each one through DBValue, writes the results back, raises the totals event and reloads the
' display.
Option Strict Off
Option Explicit On
Imports DBSupportV8
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.VisualBasic
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinLayout
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Documents.Excel
Imports System.Drawing.Color
Imports CurrencyConverter
Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin
    'enhance quick report capability
    Private Sub LoadReportRec()
        ' Fills the shared QRSRecord0/QRSRecord1 pair from the form's controls; nothing is written
        ' to QRSDB here, so storing the pair is left to the caller. If an exception occurs it goes
        ' silently to ErrorMessage, and the record is left partly filled.
        Dim kdx As Integer
        Try
            If UCEHeader.Checked = True Then
                QRSRecord0.QRHeader = True
            Else
                QRSRecord0.QRHeader = False
            End If
            If UCEFooter.Checked = True Then
                QRSRecord0.QRFooter = True
            Else
                QRSRecord0.QRFooter = False
            End If
            If UCETitle.Checked = True Then
                QRSRecord0.QRTitle = True
            Else
                QRSRecord0.QRTitle = False
            End If
            If UCETrailer.Checked = True Then
                QRSRecord0.QRTrailer = True
            Else
                QRSRecord0.QRTrailer = False
            End If
            If UCEOnePer.Checked = True Then
                QRSRecord0.QROnePerPage = True
            Else
                QRSRecord0.QROnePerPage = False
            End If
            If UCESummary.Checked = True Then
                QRSRecord0.QRSummary = True
            Else
                QRSRecord0.QRSummary = False
            End If
            If UCEDetail.Checked = True Then
                QRSRecord0.QRDetail = True
            Else
                QRSRecord0.QRDetail = False
            End If
            ' RepOrientation is stored as 1 for landscape and 0 otherwise;
            ' UCQuickReport_RowSelected shows any nonzero value as landscape.
            If UCELandscape.Checked Then
                QRSRecord0.RepOrientation = 1
            Else
                QRSRecord0.RepOrientation = 0
            End If
            If UCETAnalysis.Checked Then
                QRSRecord0.QRCTrailerAnalysis = True
            Else
                QRSRecord0.QRCTrailerAnalysis = False
            End If
            If UCETEstate.Checked Then
                QRSRecord0.QRCTrailerEstate = True
            Else
                QRSRecord0.QRCTrailerEstate = False
            End If

            If UCETOC.Checked Then
                QRSRecord0.QRCHeaderTOC = True
            Else
                QRSRecord0.QRCHeaderTOC = False
            End If
            If UCETrailerSummary.Checked Then
                QRSRecord0.QRCTrailerSummary = True
            Else
                QRSRecord0.QRCTrailerSummary = False
            End If
            If UCETValue.Checked Then
                QRSRecord0.QRCTrailerValue = True
            Else
                QRSRecord0.QRCTrailerValue = False
            End If
            If UCETWant.Checked Then
                QRSRecord0.QRCTrailerWant = True
            Else
                QRSRecord0.QRCTrailerWant = False
            End If

            QRSRecord0.QLSPageHeight = UNEPageHeight.Value
            QRSRecord0.QLSPageWidth = UNEPageWidth.Value

            QRSRecord0.QOwner = UNEOwner.Text
            QRSRecord0.QRName = UCQuickReport.Text
            ' QType "Report" is the marker that the list-building loops filter on, so only records
            ' saved with this type appear in UDSQuickReports.
            QRSRecord0.QType = "Report"


            ' All 65 name slots, 0 to 64, are blanked first, so names from a previously loaded
            ' report don't survive past the current row count; the include flags are not cleared.
            For kdx = 0 To 64
                QRSRecord1.RepCollName(kdx) = ""
            Next kdx


            ' Row kdx of UDSCollections fills slot kdx, but the loop bound comes from the
            ' UGCollections grid, so the two are expected to hold the same rows in the same order;
            ' at most 65 rows fit the 0 to 64 slots.
            For kdx = 0 To UGCollections.Rows.Count - 1
                QRSRecord1.RepCollName(kdx) = UDSCollections.Rows(kdx).GetCellValue(0)

                ' Any cell value that doesn't compare equal to True is stored as False.
                If UDSCollections.Rows(kdx).GetCellValue(1) = True Then
                    QRSRecord1.RepCollectInclude(kdx) = True
                Else
                    QRSRecord1.RepCollectInclude(kdx) = False
                End If

            Next kdx



        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:LoadReportRec " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub
    Private Sub UBDeleteReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBDeleteReport.Click
        ' Deletes the first saved quick report whose trimmed name equals the combo text, then
        ' clears the text and rebuilds the report list from the records that remain.
        Dim RecIX As Integer
        Try
            ' The record arrays are resized before the file is read. QRSRecord0 is then replaced
            ' by each record read, so after this handler it holds the last record scanned, not the
            ' form's settings.
            ReDim QRSRecord0.QSSelValueB(16)
            ReDim QRSRecord0.QSSelValue(16)
            ReDim QRSRecord0.QSFieldName(16)
            ReDim QRSRecord0.QSOperName(16)
            ReDim QRSRecord0.QLSPic(7, 3)
            ReDim QRSRecord0.QLSPSel(7)

            'quick reports
            QRSDB.MainDir = MainDir & "Video\"
            ' The directory, extension and name select the shared quick-search file;
            ' DB_QuickSearchDBInit is called after all three so it opens that file.
            QRSDB.FileExt = ".qs8"
            QRSDB.FileName = "AllCollectibles"
            QRSDB.DB_QuickSearchDBInit()
            ' Saved entries sit at every second record from 3 up to DBNumRecords - 2; with
            ' DBNumRecords = 9 the scan visits 3, 5 and 7. Only the first name match is deleted,
            ' so a duplicated name needs a second delete.
            For RecIX = 3 To QRSDB.DBInfo.DBNumRecords - 2 Step 2
                QRSDB.DBFileGet(RecIX)
                QRSRecord0 = QRSDB.QuickRSRec0
                If Trim(QRSRecord0.QRName) = Trim(UCQuickReport.Text) Then
                    QRSDB.DeleteRec(RecIX)
                    Exit For
                End If
            Next RecIX
            ' The list is rebuilt by rescanning the file after DeleteRec rather than by removing
            ' one row, so it matches the file's new record count.
            UCQuickReport.Text = ""
            UDSQuickReports.Rows.Clear()
            For RecIX = 3 To QRSDB.DBInfo.DBNumRecords - 2 Step 2
                QRSDB.DBFileGet(RecIX)
                QRSRecord0 = QRSDB.QuickRSRec0
                If Trim(QRSRecord0.QType) = "Report" Then
                    UDSQuickReports.Rows.Add()
                    UDSQuickReports.Rows(UDSQuickReports.Rows.Count - 1).SetCellValue(0, Trim(QRSRecord0.QRName))
                End If
            Next RecIX


        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:Delete Report " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub

    Private Sub UCQuickReport_RowSelected(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles UCQuickReport.RowSelected
        ' Loads the saved quick report whose trimmed name matches the combo text onto the form:
        ' flags, orientation, page size, owner and each collection's include flag. If no name
        ' matches, the form is left as it was.
        Dim RecIX As Integer
        Dim DocIX As Integer
        Dim GDIX As Integer
        Try
            ' As in the delete handler, the arrays are sized first; afterwards QRSRecord0 and
            ' QRSRecord1 hold the matched pair, or the last pair scanned when nothing matched.
            ReDim QRSRecord0.QSSelValue(16)
            ReDim QRSRecord0.QSSelValueB(16)
            ReDim QRSRecord0.QSFieldName(16)
            ReDim QRSRecord0.QSOperName(16)
            ReDim QRSRecord0.QLSPic(7, 3)
            ReDim QRSRecord0.QLSPSel(7)

            'quick reports
            QRSDB.MainDir = MainDir & "Video\"
            QRSDB.FileExt = ".qs8"
            QRSDB.FileName = "AllCollectibles"
            QRSDB.DB_QuickSearchDBInit()
            ' Same odd-record scan as the delete handler, 3, 5, 7 and so on up to DBNumRecords -
            ' 2.
            For RecIX = 3 To (QRSDB.DBInfo.DBNumRecords - 2) Step 2
                QRSDB.DBFileGet(RecIX)
                QRSRecord0 = QRSDB.QuickRSRec0
                QRSRecord1 = QRSDB.QuickRSRec1
                If Trim(QRSRecord0.QRName) = Trim(UCQuickReport.Text) Then
                    UCEHeader.Checked = QRSRecord0.QRHeader
                    UCEFooter.Checked = QRSRecord0.QRFooter
                    UCETitle.Checked = QRSRecord0.QRTitle
                    UCETrailer.Checked = QRSRecord0.QRTrailer
                    UCEOnePer.Checked = QRSRecord0.QROnePerPage
                    UCESummary.Checked = QRSRecord0.QRSummary
                    UCEDetail.Checked = QRSRecord0.QRDetail
                    ' Only 0 shows portrait; 1 or any other value ticks the landscape box.
                    If QRSRecord0.RepOrientation = 0 Then
                        UCELandscape.Checked = False
                    Else
                        UCELandscape.Checked = True
                    End If

                    UCETAnalysis.Checked = QRSRecord0.QRCTrailerAnalysis
                    UCETWant.Checked = QRSRecord0.QRCTrailerWant
                    UCETValue.Checked = QRSRecord0.QRCTrailerValue

                    UCETrailerSummary.Checked = QRSRecord0.QRCTrailerSummary
                    UCETEstate.Checked = QRSRecord0.QRCTrailerEstate
                    UCETOC.Checked = QRSRecord0.QRCHeaderTOC
                    UNEPageWidth.Value = QRSRecord0.QLSPageWidth
                    UNEPageHeight.Value = QRSRecord0.QLSPageHeight
                    UNEOwner.Text = Trim(QRSRecord0.QOwner)

                    ' Each collection row is matched by trimmed name against the 65 saved slots.
                    ' The first matching slot sets the row's include cell and ends the inner
                    ' search, and a row whose name is in no slot keeps its current include value.
                    For DocIX = 0 To UDSCollections.Rows.Count - 1

                        For GDIX = 0 To 64
                            If Trim(QRSRecord1.RepCollName(GDIX)) = Trim(UDSCollections.Rows(DocIX).GetCellValue(0)) Then
                                If QRSRecord1.RepCollectInclude(GDIX) Then
                                    UDSCollections.Rows(DocIX).SetCellValue(1, True)
                                Else
                                    UDSCollections.Rows(DocIX).SetCellValue(1, False)
                                End If
                                Exit For
                            End If
                        Next GDIX

                    Next DocIX

                    ' Only the first report with the matching name is applied.
                    Exit For
                End If
            Next RecIX


        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:Quick Report-Row Selected " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub
    Public Sub ReportSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles SavedQuickReportsToolStripMenuItem.DropDownItemClicked
        ' Handles a pick from the saved quick reports menu: it remembers the picked name, rebuilds
        ' UDSQuickReports, selects the matching row in UCQuickReport and shows the reports group
        ' box. Unlike the other two handlers it does not set or initialise QRSDB, so it reads the
        ' file as QRSDB was last set up.
        Dim RecIX As Integer
        Dim Ndx As Integer
        Try
            MyCurrentReportFormat = Trim(e.ClickedItem.Text)
            'load the quick reports list
            UDSQuickReports.Rows.Clear()
            For RecIX = 3 To (QRSDB.DBInfo.DBNumRecords - 2) Step 2
                QRSDB.DBFileGet(RecIX)
                QRSRecord0 = QRSDB.QuickRSRec0
                If Trim(QRSRecord0.QType) = "Report" Then
                    UDSQuickReports.Rows.Add()
                    UDSQuickReports.Rows(UDSQuickReports.Rows.Count - 1).SetCellValue(0, Trim(QRSRecord0.QRName))
                End If
            Next RecIX
            ' The row index found in UDSQuickReports is used directly on UCQuickReport.Rows, which
            ' relies on the combo listing that data source's rows in the same order. UCQuickReport
            ' is the control whose RowSelected handler loads a saved report onto the form.
            For Ndx = 0 To UDSQuickReports.Rows.Count - 1
                ' Names were stored trimmed at 252, so the cell compares directly with the trimmed
                ' pick.
                If UDSQuickReports.Rows(Ndx).GetCellValue(0) = Trim(MyCurrentReportFormat) Then
                    UCQuickReport.Text = MyCurrentReportFormat
                    UCQuickReport.SelectedRow = UCQuickReport.Rows(Ndx)
                    Exit For
                End If
            Next Ndx
            ' The group box is shown even when no saved report matched the picked name.
            UGBReports.Visible = True
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "Display Collect-QuickReport-Select " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub

    Private Sub UBFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBFilter.Click
        ' Only reveals the search group box; no search runs here.
        UGBSearchC.Visible = True
    End Sub


    Public Sub RedisplayCurrentCollection()
        ' Revalues the items of the open collection. For each item record it reads grade and
        ' scarcity from the configured field indexes and asks DBValue for a set total or a single
        ' value. It then stores the value, date and source fields, runs ComputeLinkField and saves
        ' the pair with DBFilePut. At the end it sets the total indexes, raises UpdateGrandTotals
        ' and reloads the display.
        Dim RecIX As Long
        Dim dsValSets As DBSupportV8.ValueDB.ValueSetsRecord
        Dim CV8ICX As Long
        Dim CostPer As Decimal
        Dim PreviousGrade As String
        Dim PreviousGradeCustom As String

        ' ChildVals gets 32 slots, 0 to 31, which is the range both copy loops below use.
        ReDim dsValSets.ChildVals(31)
        Try
            If DBPrefRec.DefDiagMode > 1 Then
                ErrorMessage.ErrorCaller = "Diagnostic-Redisplay Current Collection"
                ErrorMessage.DisplaySilentMsg(1, 0)
            End If


            '    '---------------------------------update the current collection-----------------
            V8CollectDB.FileName = RealCollectionName
            ' A "Database" listing reads the standard type file under StdDB; any other listing
            ' reads the collection file in the group folder. The file name is set before this
            ' choice and DB_V5CB0DBInit runs after it.
            Select Case MyListingType
                Case "Database"
                    V8CollectDB.MainDir = GblMainDirectory & "StdDB\United States Coin\"
                    V8CollectDB.FileExt = ".ty8"
                Case Else
                    V8CollectDB.MainDir = GblDataDirectory & MyGroupFolder & "\"
                    V8CollectDB.FileExt = ".cl8"
            End Select

            V8CollectDB.DB_V5CB0DBInit()
            ' Item pairs start at record 4 and step by 2 up to DBNumRecords - 2; with DBNumRecords
            ' = 10 that is 4, 6 and 8. Each pair is written back at the same index it was read
            ' from.
            For RecIX = 4 To V8CollectDB.DBInfo.DBNumRecords - 2 Step 2

                V8CollectDB.DBFileGet(RecIX)
                V8CB0Record = V8CollectDB.V5CB0DBRec
                V8CB1Record = V8CollectDB.V5CB1DBRec

                ' Reset for each record, so a failed read below leaves the grades blank instead of
                ' carrying over the previous item's values.
                PreviousGrade = ""
                PreviousGradeCustom = ""

                'use grade index reference - still doesn't protect from different lists
                Try
                    ' If reading either indexed field throws, both strings are set back to blank
                    ' and the item is still valued.
                    PreviousGrade = V8CB0Record.DBIS32(MyCoinageMetalIndex)
                    PreviousGradeCustom = V8CB0Record.DBIS16(MyWeightIndex)
                Catch ex As Exception
                    PreviousGrade = ""
                    PreviousGradeCustom = ""
                End Try

                ' When MVIndex is set, records whose flag at that index is True get no new value,
                ' but they still pass through ComputeLinkField and DBFilePut; when it is negative,
                ' every record is revalued.
                If MVIndex >= 0 Then
                    If V8CB0Record.DB0Bool(MVIndex) = False Then
                        ' ReDim without Preserve gives fresh, cleared arrays of 5 and 5 by 33
                        ' entries before each lookup.
                        ReDim DBValueRecord.ValuesAuthorized(4)
                        ReDim DBValueRecord.ValueGrades(4, 32)
                        ReDim DBValueRecord.ValueVals(4, 32)
                        ReDim DBValueRecord.ValueSpec(4, 32)

                        DBValue.CurrentCollectible = MyCollectibleType
                        DBValue.MainDir = GblMainDirectory
                        DBValue.GreysheetActive = CDNGSExists
                        ' This cost read is replaced at 410 by DBValue.GradeResult.
                        CostPer = V8CB0Record.DBIC(MyUnitValueIndex)
                        ' MyGrade is only refreshed when MyIndexGrade is set; otherwise it keeps
                        ' whatever value it already had.
                        If MyIndexGrade >= 0 Then
                            MyGrade = V8CB0Record.DBIS12(MyIndexGrade)
                        End If
                        If MyScarceIndex >= 0 Then
                            sScarce = V8CB0Record.DB0Bool(MyScarceIndex)
                        Else
                            sScarce = False
                        End If

                        Select Case MyCollectibleType
                            Case "Coin"

                                ' The range test is inclusive at both ends: a DBIL(15) of
                                ' 405000000 is valued with DBGetTotalSetsValue and the child
                                ' values, while 410000001 goes to DBGetValue.
                                If V8CB0Record.DBIL(15) >= 400000000 And V8CB0Record.DBIL(15) <= 410000000 Then
                                    'kennedy sets (six) - display as one
                                    Try
                                        'make sure all childvals are initialized
                                        For CV8ICX = 0 To 31
                                            ' The zeroing pass means that if the copy below throws
                                            ' partway, the slots it didn't reach hold 0 rather
                                            ' than values from an earlier item.
                                            dsValSets.ChildVals(CV8ICX) = 0
                                        Next CV8ICX
                                        For CV8ICX = 0 To 31
                                            dsValSets.ChildVals(CV8ICX) = V8CB1Record.IChildVals(CV8ICX)
                                        Next CV8ICX

                                    Catch ex As Exception

                                    End Try
                                    ' The set record is handed to DBValue before the total call
                                    ' that uses it.
                                    DBValue.ValueSetsRecords = dsValSets

                                    DBValue.DBGetTotalSetsValue(V8CB0Record.DBIL(15), V8CB0Record.DBIS8(1), MyGrade, "Dollar", PreviousGradeCustom, PreviousGrade, "CW", sScarce)
                                Else
                                    DBValue.DBGetValue(V8CB0Record.DBIL(15), V8CB0Record.DBIS8(1), MyGrade, "Dollar", PreviousGradeCustom, PreviousGrade, "CW", sScarce)

                                End If

                            Case "Paper Money", "Currency"
                                ' Paper money passes DBIS16(1) as the grade and False for
                                ' scarcity, ignoring MyGrade and sScarce.
                                DBValue.DBGetValue(V8CB0Record.DBIL(15), V8CB0Record.DBIS8(1), V8CB0Record.DBIS16(1), "Dollar", PreviousGradeCustom, PreviousGrade, "CW", False)
                        End Select


                        Try
                            ' If storing SourceDate fails, the field gets 12/30/1899, the zero
                            ' date of the OLE Automation date scheme, instead of the error
                            ' reaching the outer handler and stopping the remaining items.
                            V8CB0Record.DB0Date(MyValueDateIndex) = DBValue.SourceDate
                        Catch
                            V8CB0Record.DB0Date(MyValueDateIndex) = "12/30/1899"
                        End Try

                        ' Each optional result field is written only when its index is zero or
                        ' more.
                        If MyBullionWeightIndex >= 0 Then
                            V8CB0Record.DBIC(MyBullionWeightIndex) = DBValue.BullionWeight 'bullion weight
                        End If

                        If MyRealValueIndex >= 0 Then
                            V8CB0Record.DBIC(MyRealValueIndex) = DBValue.RealValue
                        End If

                        If MyValueInfoIndex >= 0 Then
                            V8CB0Record.DBIS64(MyValueInfoIndex) = DBValue.ValueSourceInfo
                        End If

                        If MyValueSourceIndex >= 0 Then
                            V8CB0Record.DBIS32(MyValueSourceIndex) = DBValue.ValueSourceFound

                        End If

                        If MyBullionValueIndex >= 0 Then
                            V8CB0Record.DBIC(MyBullionValueIndex) = DBValue.BullionValue 'bullion value
                        End If
                        'D346 coinworld
                        If MyCoinWorldAskIndex >= 0 Then
                            V8CB0Record.DBIC(MyCoinWorldAskIndex) = DBValue.CoinWorld
                        End If

                        If MyCDNAskIndex >= 0 Then
                            V8CB0Record.DBIC(MyCDNAskIndex) = DBValue.GreysheetAsk
                        End If

                        If MyCDNBidINdex >= 0 Then
                            V8CB0Record.DBIC(MyCDNBidINdex) = DBValue.GreysheetBid
                        End If


                        ' The unit value field always receives GradeResult, whichever lookup ran.
                        CostPer = DBValue.GradeResult
                        V8CB0Record.DBIC(MyUnitValueIndex) = CostPer

                    End If

                Else
                    ' This branch runs the same lookup for every record but writes fewer result
                    ' fields: no bullion weight, real value, CoinWorld or Greysheet values.
                    ReDim DBValueRecord.ValuesAuthorized(4)
                    ReDim DBValueRecord.ValueGrades(4, 32)
                    ReDim DBValueRecord.ValueVals(4, 32)
                    ReDim DBValueRecord.ValueSpec(4, 32)
                    DBValue.CurrentCollectible = MyCollectibleType
                    DBValue.MainDir = GblMainDirectory
                    DBValue.GreysheetActive = CDNGSExists

                    CostPer = V8CB0Record.DBIC(MyUnitValueIndex)
                    If MyIndexGrade >= 0 Then
                        MyGrade = V8CB0Record.DBIS12(MyIndexGrade)
                    End If

                    If MyScarceIndex >= 0 Then
                        sScarce = V8CB0Record.DB0Bool(MyScarceIndex)
                    Else
                        sScarce = False
                    End If

                    Select Case MyCollectibleType
                        Case "Coin"
                            If V8CB0Record.DBIL(15) >= 400000000 And V8CB0Record.DBIL(15) <= 410000000 Then
                                'kennedy sets (six) - display as one
                                Try
                                    For CV8ICX = 0 To 31
                                        dsValSets.ChildVals(CV8ICX) = V8CB1Record.IChildVals(CV8ICX)
                                    Next CV8ICX

                                Catch ex As Exception

                                End Try
                                DBValue.ValueSetsRecords = dsValSets

                                DBValue.DBGetTotalSetsValue(V8CB0Record.DBIL(15), V8CB0Record.DBIS8(1), MyGrade, "Dollar", PreviousGradeCustom, PreviousGrade, "CW", sScarce)


                            Else

                                DBValue.DBGetValue(V8CB0Record.DBIL(15), V8CB0Record.DBIS8(1), MyGrade, "Dollar", PreviousGradeCustom, PreviousGrade, "CW", sScarce)
                            End If

                        Case "Paper Money", "Currency"
                            DBValue.DBGetValue(V8CB0Record.DBIL(15), V8CB0Record.DBIS8(1), V8CB0Record.DBIS16(1), "Dollar", PreviousGradeCustom, PreviousGrade, "CW", False)
                    End Select


                    ' As in the branch above, value info, source and bullion value are written
                    ' only when their indexes are set.
                    If MyValueInfoIndex >= 0 Then
                        V8CB0Record.DBIS64(MyValueInfoIndex) = DBValue.ValueSourceInfo
                    End If
                    If MyValueSourceIndex >= 0 Then
                        V8CB0Record.DBIS32(MyValueSourceIndex) = DBValue.ValueSourceFound
                    End If

                    If MyBullionValueIndex >= 0 Then
                        V8CB0Record.DBIC(MyBullionValueIndex) = DBValue.BullionValue 'bullion value
                    End If

                    Try
                        V8CB0Record.DB0Date(MyValueDateIndex) = DBValue.SourceDate
                    Catch
                        V8CB0Record.DB0Date(MyValueDateIndex) = "12/30/1899"
                    End Try

                    CostPer = DBValue.GradeResult
                    If MyBullionValueIndex >= 0 Then
                        V8CB0Record.DBIC(MyBullionValueIndex) = DBValue.BullionValue
                    End If
                    V8CB0Record.DBIC(MyUnitValueIndex) = CostPer
                End If

                ' ComputeLinkField runs for every record, revalued or not, before the record is
                ' saved.
                Call ComputeLinkField()

                ' Both halves of the pair are written back at RecIX.
                V8CollectDB.DBFilePut(RecIX, V8CB0Record, V8CB1Record)

            Next RecIX
            ' IndexFieldType is read straight after the Cost lookup and before the Quantity and
            ' Lot Value lookups; CostTotalType and MyCostType both take it there.
            V8CollectDB.CostTotalIndex = V8CollDef.GetIndexes("Cost")
            V8CollectDB.CostTotalType = V8CollDef.IndexFieldType
            MyCostType = V8CollDef.IndexFieldType
            V8CollectDB.QtyTotalIndex = V8CollDef.GetIndexes("Quantity")
            V8CollectDB.ValueTotalIndex = V8CollDef.GetIndexes("Lot Value")

            ' A collection named "Search" never raises UpdateGrandTotals.
            If RealCollectionName <> "Search" Then
                RaiseEvent UpdateGrandTotals(Me, RealCollectionName, CurrentCollectible)
            End If

        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:Redisplay current collection " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

        ' This call is outside the Try, so the display reloads even after a failed revaluation,
        ' and an exception from LoadCollection is not caught here.
        Call LoadCollection("Header", "N")
    End Sub


    Public Sub UpdateCollection()

        ' Reloads the display with the same arguments RedisplayCurrentCollection ends with,
        ' without revaluing anything; any exception is discarded.
        Try
            Call LoadCollection("Header", "N")
        Catch

        End Try
    End Sub

End Class
