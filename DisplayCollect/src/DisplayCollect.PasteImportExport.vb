' Handles the collection window's paste, select-all, values-table, value-history, import and
' export commands. Paste copies the coin records held in the Edit99 buffer into the current real
' collection. It notes the collection's prior record count in the undo log, gives each pasted coin
' a new unique number and refreshes the totals. Import runs in three clicks that must come in
' order: UBGetFile loads Import.txt into UDSImport with its first row as headings, UBAssignColumns
' colours those headings by whether the collection definition knows them, and UBImport turns each
' later row into a new record. Export writes every UDSCollect row to CAExport.txt with a chosen
' delimiter.
Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.VisualBasic.MsgBoxStyle
Imports System.IO
Imports System.IO.Directory
Imports Microsoft.VisualBasic.FileIO
Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

#Region " Class Variable Declarations "
    'New Prefs

#End Region

#Region "Toolstrip Events Forms tab"
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click

        Dim EdNextRecord As Long
        Dim NewCoins As DBSupportV8.V5DB0
        NewCoins = New DBSupportV8.V5DB0
        Dim Coins As DBSupportV8.V5DB0
        Coins = New DBSupportV8.V5DB0
        Dim TmpHeaderRec As DBSupportV8.V5DB0.CollectHeaderDBRecord
        ReDim TmpHeaderRec.CollectSortNames(4)
        ReDim TmpHeaderRec.CollectGroupNames(4)
        ReDim TmpHeaderRec.CollectSortNums(4)
        ReDim TmpHeaderRec.CollectPars(15)
        ReDim TmpHeaderRec.CollectParameters(31)
        ReDim TmpHeaderRec.CollectTotals(31)
        Dim V8Rec As DBSupportV8.V5DB0.V5CB0DBRecord
        ReDim V8Rec.DBIL(15)
        ReDim V8Rec.DBIC(15)
        ReDim V8Rec.DBICCalc(15)
        ReDim V8Rec.DB0Date(15)
        ReDim V8Rec.DB0Bool(15)
        ReDim V8Rec.DBIS8(11)
        ReDim V8Rec.DBIS12(11)
        ReDim V8Rec.DBIS16(19)
        ReDim V8Rec.DBIS32(35)
        ReDim V8Rec.DBIS64(11)
        ReDim V8Rec.DBIS128(11)
        ReDim V8Rec.DBIS256(7)
        ReDim V8Rec.DBIS512(5)
        ReDim V8Rec.DBICValHistory(15)
        ReDim V8Rec.DBICValDelta(15)
        ReDim V8Rec.DBICValFlag(15)
        ReDim V8Rec.DBIBullionPars(1)
        Dim V8Rec2 As DBSupportV8.V5DB0.V5CB1DBRecord
        ReDim V8Rec2.DBIEstate32(31)
        ReDim V8Rec2.DBIS64Pic(19)
        ReDim V8Rec2.DBISAL(23)
        ReDim V8Rec2.DBIS1024(2)
        ReDim V8Rec2.ISAS(23)
        ReDim V8Rec2.IArrowX(23)
        ReDim V8Rec2.IArrowY(23)
        ReDim V8Rec2.IArrowP(23)
        ReDim V8Rec2.IArrowA(23)
        ReDim V8Rec2.IEstateBool(31)
        ReDim V8Rec2.IChildren(31)
        Dim RecCount As Integer
        Try
            ' Search and print results are virtual, so a paste into one is refused before any file
            ' is opened.
            If VirtualCollection Then
                MsgBox("You may not paste coins into a search or print result!")
                Exit Sub
            End If
            'New in V5 real collections are stored in Data directory and Groups
            'This allows search results and historic reports to work better on external disks
            Select Case MyListingType
                ' A Database listing writes into the standard database folder with the .ty8
                ' extension; every other listing writes a .cl8 file inside its group folder under
                ' the data directory.
                Case "Database"
                    NewCoins.MainDir = GblMainDirectory + "StdDB\United States Coin\"
                    NewCoins.FileExt = ".ty8"
                Case Else
                    NewCoins.MainDir = GblDataDirectory + MyGroupFolder + "\"
                    NewCoins.FileExt = ".cl8"
            End Select
            ' Edit99 in the main directory is the paste source, read below; NewCoins is the
            ' destination, named after the real collection.
            Coins.FileName = "Edit99"
            Coins.MainDir = GblMainDirectory
            Coins.FileExt = ".cl8"
            Coins.DB_V5CB0DBInit()
            NewCoins.FileName = RealCollectionName
            NewCoins.DB_V5CB0DBInit() 'need a header
            'see if you need to create a new undo record
            Dim NewEdit As Boolean = False
            ' Undo log records from 3 upward are scanned for the first one with EditOpClass 0,
            ' which is reused in place; only if none exists is a new one appended. Either way it
            ' stores the destination's record count from before the paste.
            For RecCount = 3 To UnDoDB.DBInfo.DBNumRecords - 1
                UnDoDB.DBFileGet(RecCount)
                UnDoRecord = UnDoDB.EditLogDBRec
                If UnDoRecord.EditOpClass = 0 Then
                    NewEdit = True
                    UnDoRecord.CurrentCollectionName = RealCollectionName
                    UnDoRecord.OldEditDataRecs = NewCoins.DBInfo.DBNumRecords
                    UnDoDB.DBFilePut(RecCount, UnDoRecord)
                    Exit For
                End If
            Next
            If Not NewEdit Then
                UnDoRecord.EditOpClass = 0
                UnDoRecord.CurrentCollectionName = RealCollectionName
                UnDoRecord.OldEditDataRecs = NewCoins.DBInfo.DBNumRecords
                UnDoDB.AddRec(UnDoRecord)
            End If
            mnuUndoAdds.Enabled = True
            'Edit99 has even number of records, the odd number records can be ignored.
            For EdNextRecord = 4 To Coins.DBInfo.DBNumRecords - 1 Step 2
                Coins.DBFileGet(EdNextRecord)
                V8Rec = Coins.V5CB0DBRec
                V8Rec2 = Coins.V5CB1DBRec
                ' The coin takes the current DefUniqueItemMax and the counter then goes up by one,
                ' so with a maximum of 120 this coin gets 120 and the next one 121.
                V8Rec.DBIL(0) = DBPrefRec.DefUniqueItemMax
                DBPrefRec.DefUniqueItemMax = DBPrefRec.DefUniqueItemMax + 1
                'new for vb.net
                RaiseEvent UpdateInventoryCode(DBPrefRec.DefUniqueItemMax)
                DBPrefs.DBFileGet(MyUserIndex)

                ' The prefix is empty unless DefAutoPrefix is 1; then it is the first four
                ' characters of the collection name, so "Morgan Dollars" gives "Morg" and "Lot"
                ' stays "Lot".
                Dim Prefix As String = ""
                If DBPrefRec.DefAutoPrefix = 1 Then
                    If Len(RealCollectionName) > 4 Then
                        Prefix = Mid(RealCollectionName, 1, 4)
                    Else
                        Prefix = RealCollectionName
                    End If
                End If
                ' With DefAutoID set and a valid inventory code column, the prefix, which may be
                ' empty, replaces that column's value in the pasted coin.
                If MyInventoryCode >= 0 And DBPrefRec.DefAutoID Then
                    V8Rec.DBIS16(MyInventoryCode) = Prefix
                End If
                NewCoins.AddRec(V8Rec, V8Rec2)
            Next
            ' IndexFieldType is read straight after the Cost lookup and before the Quantity and
            ' Lot Value lookups, so the cost type stored on NewCoins and in MyCostType belongs to
            ' the Cost field.
            NewCoins.CostTotalIndex = V8CollDef.GetIndexes("Cost")
            NewCoins.CostTotalType = V8CollDef.IndexFieldType
            MyCostType = V8CollDef.IndexFieldType
            NewCoins.QtyTotalIndex = V8CollDef.GetIndexes("Quantity")
            NewCoins.ValueTotalIndex = V8CollDef.GetIndexes("Lot Value")
            NewCoins.UpdateTotals()
            ' The Search collection is left out of the grand totals.
            If RealCollectionName <> "Search" Then
                RaiseEvent UpdateGrandTotals(Me, RealCollectionName, CurrentCollectible)
            End If
            ' Reloading redraws the grid so the pasted coins and new totals appear.
            LoadCollection("Header", "N")
        Catch ex As Exception
            ' Any failure in the paste is reported through the silent error message with the
            ' exception text added.
            ErrorMessage.ErrorCaller = "DisplayCollect:Paste " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

    End Sub
    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        Dim Rnum As Long
        Try
            If VirtualCollection Then
                MsgBox("Select All is only for real collections, not search or print reports!")
                Exit Sub
            End If
            ' In diagnostic mode above 1 a silent trace entry is logged before selecting.
            If DBPrefRec.DefDiagMode > 1 Then
                ErrorMessage.ErrorCaller = "Diagnostic-Select All"
                ErrorMessage.DisplaySilentMsg(1, 0)
            End If
            ' Every row in the grid is selected one by one, indices 0 to Count - 1, and an empty
            ' grid does nothing.
            For Rnum = 0 To UltraGrid1.Rows.Count - 1
                UltraGrid1.Rows(Rnum).Selected = True
            Next
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "Display Collect-Select All " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub
    Private Sub DisplayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisplayToolStripMenuItem.Click
        Try
            UEGValues.Visible = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub HideValuesTableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideValuesTableToolStripMenuItem.Click
        UEGValues.Visible = False
    End Sub
    Private Sub UGValues_AfterSelectChange(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterSelectChangeEventArgs) Handles UGValues.AfterSelectChange
        Dim Cell0Text As String
        Try
            ' The first cell of the chosen values-table row is copied into the combo box whose Tag
            ' equals MyGradeFieldID. The loop stops at the first match, and any error, such as no
            ' active row, is ignored.
            Cell0Text = Trim(UGValues.ActiveRow.Cells(0).Text)
            Dim Ctrl As DataEntryBase
            Dim DataCbo1 As DataCombo
            For Each Ctrl In deFields
                Select Case Ctrl.MyType
                    Case "Combo", "ComboBox", "ComboPlus"
                        DataCbo1 = CType(Ctrl, DataCombo)
                        If DataCbo1.DataEntry.Tag = MyGradeFieldID Then
                            DataCbo1.DataEntry.Text = Cell0Text
                            Exit For
                        End If
                End Select
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub UGValues_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UGValues.InitializeLayout
        Try
            ' Single-row selection with whole-row clicks means AfterSelectChange always has one
            ' active row whose first cell can be read.
            e.Layout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
            e.Layout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DisplayHistoricalValuesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisplayHistoricalValuesToolStripMenuItem.Click
        ' The flag is set before the event is raised, so handlers of DisplayValueHistory see
        ' history display as on. The current coin number and collectible type pick what is shown.
        gblValueHistory = True
        RaiseEvent DisplayValueHistory(Me, gblCurrentCoinNum, MyCollectibleType)
    End Sub

    Private Sub HideHistoricalValuesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideHistoricalValuesToolStripMenuItem.Click
        ' Only the flag is cleared; no event is raised here.
        gblValueHistory = False
    End Sub

#End Region
#Region "Import Button Events Forms Tab"
    Private Sub UBAssignColumns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBAssignColumns.Click
        Dim col As Integer
        Dim ErrCnt As Integer
        Dim HeadingPrefix As String
        Try
            ErrCnt = 0
            ' The screen definition is reloaded for the current collectible so GetIndexes checks
            ' headings against its fields.
            V8CollDef.FileName = CurrentCollectible

            V8CollDef.DB_CollScreenDBInit()
            For col = 0 To UDSImport.Band.Columns.Count - 1
                ' Row 0 of the loaded import holds the headings. A heading is accepted when
                ' GetIndexes finds it (index 0 or more) or when its first seven characters read
                ' "Picture", so "Picture1" turns green even though it is not a defined field.
                HeadingPrefix = Mid(UDSImport.Rows(0).GetCellValue(col), 1, 7)
                If V8CollDef.GetIndexes(UDSImport.Rows(0).GetCellValue(col)) >= 0 Or HeadingPrefix = "Picture" Then
                    UGImport.Rows(0).Cells(col).Appearance.BackColor = Color.LawnGreen
                Else
                    UGImport.Rows(0).Cells(col).Appearance.BackColor = Color.OrangeRed
                    ErrCnt = ErrCnt + 1
                End If
            Next
            ' The third row is made active only when the grid has at least three rows.
            If UGImport.Rows.Count > 2 Then UGImport.ActiveRow = UGImport.Rows(2)
            ' Red headings are only a warning; UBImport skips columns whose heading is not found.
            If ErrCnt > 0 Then
                MsgBox("Columns with red headings are not recognized, please modify the column heading to be consistent with the desired information field and then import again. If you proceed without correcting these headings, data in these columns will be ignored!")
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ImportDataFromOtherApplicationsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportDataFromOtherApplicationsMenuItem.Click
        ' The import base panel is shown while the update and merge panels are hidden, so the
        ' shared import group serves only this plain import.
        UGBImportBase.Visible = True
        UGBUpdate.Visible = False 'update
        UGBMerge.Visible = False 'Merge
        UEGImport.Visible = True
        UEGImport.Text = "Import Data from Other Applications"
    End Sub
    Private Sub ExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        UGBExport.Visible = True
    End Sub
#End Region

#Region "Export Button Click Events Forms tab"
    Private Sub UltraButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton2.Click
        Dim col As Integer
        Dim Rnum As Long
        Dim curstring As String
        Dim cell As String
        Dim FSO As New FileIO.FileSystem
        Dim OutStream As System.IO.StreamWriter = Nothing
        Try
            If UCEAppend.Checked Then
                ' A checked Append box adds to the end of CAExport.txt; otherwise the file is
                ' overwritten.
                OutStream = My.Computer.FileSystem.OpenTextFileWriter(GblDataDirectory + "CAExport.txt", True)
            Else
                OutStream = My.Computer.FileSystem.OpenTextFileWriter(GblDataDirectory + "CAExport.txt", False)
            End If
            For Rnum = 0 To UDSCollect.Rows.Count - 1
                curstring = ""
                For col = 0 To UDSCollect.Band.Columns.Count - 1
                    ' Every cell, including the last one in a row, is followed by its delimiter:
                    ' index 0 is tab, 1 is comma, 2 is the user's text and anything else falls
                    ' back to tab. With a comma, cells "1" and "Penny" give the line "1,Penny,".
                    Select Case UOptDelimiter.CheckedIndex
                        Case 0
                            cell = (UDSCollect.Rows(Rnum).GetCellValue(col)).ToString() & Tab
                        Case 1
                            cell = (UDSCollect.Rows(Rnum).GetCellValue(col)).ToString() & ","
                        Case 2
                            cell = (UDSCollect.Rows(Rnum).GetCellValue(col)).ToString() & UTEDelimiter.Text
                        Case Else
                            cell = (UDSCollect.Rows(Rnum).GetCellValue(col)).ToString() & Tab
                    End Select
                    curstring = curstring + cell
                Next
                OutStream.WriteLine(curstring)
            Next
            OutStream.Close()
        Catch ex As Exception
            MsgBox("Export did not complete: " & ex.Message)
            ' Leaving here still runs the Finally block, and the export panel stays open so the
            ' user can retry.
            Exit Sub
        Finally
            If OutStream IsNot Nothing Then OutStream.Close()
        End Try
        ' Runs only when the export completed.
        UGBExport.Visible = False
    End Sub
#End Region

#Region "Import Data Events Forms tab"
    Private Sub UBGetFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBGetFile.Click
        Dim oneline As String
        Dim currentRow() As String
        Dim col As Integer
        Dim rownum As Integer
        Dim splitter As TextFieldParser = Nothing
        Dim malform As MalformedLineException
        Try
            ' Import.txt is read from MainDir as tab-separated fields.
            splitter = My.Computer.FileSystem.OpenTextFieldParser(MainDir + "Import.txt")
            splitter.TextFieldType = FieldType.Delimited
            splitter.Delimiters = New String() {Tab}
            rownum = 0
            col = 0
            ' Resetting the band clears columns from any earlier load before new ones are added.
            UDSImport.Band.Reset()
            While Not splitter.EndOfData
                Try
                    currentRow = splitter.ReadFields()
                    ' Columns are created only from the first line, named "column 0", "column 1"
                    ' and so on, one per field in that line.
                    If rownum = 0 Then
                        For Each oneline In currentRow
                            UDSImport.Band.Columns.Add("column " & Strings.Format(col, "General Number"))
                            col = col + 1
                        Next
                    End If
                    rownum = rownum + 1
                    ' Every line, the first one too, becomes a row, so row 0 keeps the headings
                    ' that UBAssignColumns and UBImport read.
                    UDSImport.Rows.Add()
                    col = 0
                    For Each oneline In currentRow
                        UDSImport.Rows(UDSImport.Rows.Count - 1).SetCellValue(col, oneline)
                        col = col + 1
                    Next
                Catch ex As MalformedLineException
                    ErrorMessage.DisplayMsg(12, 0)
                End Try
            End While
        Catch ex As Exception
            MsgBox("Import requires a tab delimited text file named import.txt located in the folder c:\CollectorAssistant\")
        Finally
            ' The parser is closed whether or not the read succeeded.
            If splitter IsNot Nothing Then splitter.Close()
        End Try
    End Sub
    Private Sub UBImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBImport.Click
        Dim EditBool As Boolean
        Dim TmpString As String
        Dim TmpFieldName As String
        Dim TmpFieldIndex As Integer
        Dim TmpFieldType As Integer
        Dim Rnum As Long
        Dim col As Integer
        Try
            ' Row 0 holds headings, so data rows start at 1. Each row begins from a cleared record
            ' whose two parts are filled field by field and then added as one new record.
            For Rnum = 1 To UDSImport.Rows.Count - 1
                V8CollectDB.ClearRecord()
                V8CB0Record = V8CollectDB.V5CB0DBRec
                V8CB1Record = V8CollectDB.V5CB1DBRec
                For col = 0 To UDSImport.Band.Columns.Count - 1
                    ' Columns with a blank heading are skipped, and so are headings that
                    ' GetIndexes does not find and that are not Picture0 or Picture1.
                    If Trim(UDSImport.Rows(0).GetCellValue(col)) <> "" Then
                        TmpFieldName = Trim(UDSImport.Rows(0).GetCellValue(col))
                        TmpFieldIndex = V8CollDef.GetIndexes(TmpFieldName)
                        ' Picture0 and Picture1 are not looked up as fields. They map to picture
                        ' slots 0 and 1 and are given type 35, which stores them in DBIS64Pic.
                        If TmpFieldName = "Picture0" Then
                            TmpFieldIndex = 0
                        ElseIf TmpFieldName = "Picture1" Then
                            TmpFieldIndex = 1
                        End If
                        If TmpFieldIndex >= 0 Then
                            If TmpFieldName = "Picture0" Or TmpFieldName = "Picture1" Then
                                TmpFieldType = 35
                            Else
                                TmpFieldType = V8CollDef.IndexFieldType
                            End If
                            TmpString = Trim(UDSImport.Rows(Rnum).GetCellValue(col))
                            EditBool = False
                            ' "true" and "yes" in any letter case, and "1", count as True for the
                            ' boolean field types; anything else, including empty text, is False.
                            If UCase(TmpString) = "TRUE" Or UCase(TmpString) = "YES" Or TmpString = "1" Then EditBool = True
                            ' The field type picks which record array takes the value at the
                            ' field's index. The note types fill single fields and ignore the
                            ' index, and types not listed leave the record unchanged.
                            Select Case TmpFieldType
                                Case 1, 13
                                    ' Numeric text goes through Val, so text it cannot read as a
                                    ' number gives 0.
                                    V8CB0Record.DBIL(TmpFieldIndex) = Val(Strings.Format(TmpString, "General Number"))
                                Case 2
                                    V8CB0Record.DBIC(TmpFieldIndex) = CDec(Val(Strings.Format(TmpString, "General Number")))
                                Case 3
                                    V8CB0Record.DBIS8(TmpFieldIndex) = TmpString
                                Case 4
                                    V8CB0Record.DBIS12(TmpFieldIndex) = TmpString
                                Case 5
                                    V8CB0Record.DBIS32(TmpFieldIndex) = TmpString
                                Case 6
                                    V8CB0Record.DBIS64(TmpFieldIndex) = TmpString
                                Case 7
                                    V8CB0Record.DBIS128(TmpFieldIndex) = TmpString
                                Case 8
                                    V8CB0Record.DBIS256(TmpFieldIndex) = TmpString
                                Case 11
                                    V8CB0Record.DBIS16(TmpFieldIndex) = TmpString
                                Case 33
                                    V8CB1Record.DBISNote = TmpString
                                Case 12
                                    ' Text that is not a date stores the fixed date 12/30/1899 in
                                    ' place of a value.
                                    If IsDate(TmpString) Then
                                        V8CB0Record.DB0Date(TmpFieldIndex) = CDate(TmpString)
                                    Else
                                        V8CB0Record.DB0Date(TmpFieldIndex) = "12/30/1899"
                                    End If
                                Case 14
                                    V8CB0Record.DB0Bool(TmpFieldIndex) = EditBool
                                Case 20
                                    V8CB1Record.DBIS1024(TmpFieldIndex) = TmpString
                                Case 30
                                    V8CB1Record.DBIEstate32(TmpFieldIndex) = TmpString
                                Case 31
                                    V8CB1Record.IEstateBool(TmpFieldIndex) = EditBool
                                Case 32
                                    V8CB1Record.IChildren(TmpFieldIndex) = Val(Strings.Format(TmpString, "General Number"))
                                Case 34
                                    V8CB1Record.DBISNotePlus = TmpString
                                Case 35
                                    V8CB1Record.DBIS64Pic(TmpFieldIndex) = TmpString
                            End Select
                        End If
                    End If
                Next
                ' Each data row adds exactly one record, even when none of its columns matched a
                ' field.
                V8CollectDB.AddRec(V8CB0Record, V8CB1Record)
            Next
            ' The grid is reloaded once, after all rows are added, so the imported records show
            ' up.
            LoadCollection("Header", "N")
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:Import " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub
#End Region
End Class
