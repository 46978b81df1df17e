' Loads the records of a collection file into the UDSCollect data source, reads the collection
' header into the form's sort, group and direction state, and saves the grid's current sort and
' group order back. LoadCollection picks the folder and extension from MyListingType, opens the
' file and walks its records. For each grid column it uses fieldRef to find a row of
' UDSCollectible, whose cell 5 gives a field type code and cell 6 an index into the matching array
' of the record. GetCollectionHeaderInfo and SaveSortOrder share CurrentSortNames,
' CurrentGroupNames and the MyCollectDir fields. GetCollectionHeaderInfo fills these fields from
' the header, and SaveSortOrder refills them from the grid before storing them.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource
Imports DisplayWin
Imports ErrorMsg
Imports DBSupportV8
Imports Infragistics.VB6
Imports Infragistics.Shared
Imports Infragistics.Documents.Excel
Imports Infragistics.Win
Imports Infragistics.Win.Printing
Imports Infragistics.Win.UltraWinGrid.DocumentExport
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTree
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Windows.Forms
Imports System.Drawing
Imports Infragistics.Win.UltraWinTabControl


Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin
#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Mode sets three things. With "S", "R" or "FTA", CollName is the file read and rows are
    ''' appended to the existing ones; any other mode reads RealCollectionName and first clears the
    ''' rows and the four running totals. With "S", "SC" or "FTA", each record must pass IncludeMe.
    ''' In every mode except "S", "SC" and "FTA", V8CollectDB.UpdateTotals runs after the records
    ''' are loaded.
    ''' </summary>
    Public Sub LoadCollection(ByVal CollName As String, ByVal Mode As String)
        Dim I As Integer 'index var for Listing records
        Dim PriceValue As Decimal
        Dim RecordType As Integer
        Dim LongValue As Long
        Dim TempHeader As V5DB0.CollectHeaderDBRecord
        Dim TempResult As String
        Dim TempDate As Date
        Dim MySetFound As Boolean 'Checks for whether a set is contained in the listing
        Dim AddSet As Boolean
        Dim HasSet As Boolean
        Dim K As Long 'for filetransaction function
        Dim response As Integer

        ' ReDim n gives n+1 elements, so DBIL(15) has indexes 0 to 15 and DBIS32(35) has 0 to 35.
        ReDim TempHeader.CollectSortNames(4)
        ReDim TempHeader.CollectGroupNames(4)
        ReDim TempHeader.CollectSortNums(4)
        ReDim TempHeader.CollectPars(15)
        ReDim TempHeader.CollectParameters(31)
        ReDim TempHeader.CollectTotals(31)
        ReDim V8CB0Record.DBIL(15)
        ReDim V8CB0Record.DBIC(15)
        ReDim V8CB0Record.DBICCalc(15)
        ReDim V8CB0Record.DB0Date(15)
        ReDim V8CB0Record.DB0Bool(15)
        ReDim V8CB0Record.DBIS8(11)
        ReDim V8CB0Record.DBIS12(11)
        ReDim V8CB0Record.DBIS16(19)
        ReDim V8CB0Record.DBIS32(35)
        ReDim V8CB0Record.DBIS64(11)
        ReDim V8CB0Record.DBIS128(11)
        ReDim V8CB0Record.DBIS256(7)
        ReDim V8CB0Record.DBIS512(5)
        ReDim V8CB0Record.DBICValHistory(15)
        ReDim V8CB0Record.DBICValDelta(15)
        ReDim V8CB0Record.DBICValFlag(15)
        ReDim V8CB0Record.DBIBullionPars(1)
        ReDim V8CB1Record.DBIEstate32(31)
        ReDim V8CB1Record.DBIS64Pic(19)
        ReDim V8CB1Record.DBISAL(23)
        ReDim V8CB1Record.DBIS1024(2)
        ReDim V8CB1Record.ISAS(23)
        ReDim V8CB1Record.IArrowX(23)
        ReDim V8CB1Record.IArrowY(23)
        ReDim V8CB1Record.IArrowP(23)
        ReDim V8CB1Record.IArrowA(23)
        ReDim V8CB1Record.IEstateBool(31)
        ReDim V8CB1Record.IChildren(31)
        Try
            MySearchModes = Mode
            TempResult = "" 'initialize to string
            ' "Database" listings read .ty8 files under the main directory's standard database
            ' folder. Every other listing type reads .cl8 files from the user's group folder. Any
            ' exception here is swallowed, and loading goes on with whatever folder and extension
            ' were set before.
            Select Case MyListingType
                Case "Database"
                    V8CollectDB.MainDir = GblMainDirectory & "StdDB\United States Coin\"
                    V8CollectDB.FileExt = ".ty8"
                Case Else
                    V8CollectDB.MainDir = GblDataDirectory & MyGroupFolder & "\"
                    V8CollectDB.FileExt = ".cl8"
            End Select
        Catch ex As Exception


        End Try
        Try
            If Mode = "S" Or Mode = "R" Or Mode = "FTA" Then
                V8CollectDB.FileName = CollName
            Else
                V8CollectDB.FileName = RealCollectionName
            End If

            ' If initialisation fails, the error is logged silently and the next block still tries
            ' to open the file.
            V8CollectDB.DB_V5CB0DBInit()

        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:Load Collection " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

        Try
            ' Only modes outside "S", "R" and "FTA" start from an empty grid with zeroed totals.
            ' In those three modes, new rows go after the rows already present.
            If Mode <> "S" And Mode <> "R" And Mode <> "FTA" Then
                UDSCollect.Rows.Clear()
                MyTotalCost = 0
                MyTotalItems = 0
                MyTotalValue = 0
                MyTotalLots = 0
            End If
            V8CollectDB.DBFileOpenOnly()
            '           The Calculated price is already calculated from Cat transactions
            HasSet = False
            ' Columns 0 and 1 hold the record number and file name, so the scan starts at 2. Type
            ' codes of 19 and up cover every type read from V8CB1Record below (19, 20 and 30 to
            ' 35). The second record part is fetched only when such a column is present; otherwise
            ' the first-only read is used.
            For I = 2 To UDSCollect.Band.Columns.Count - 1
                If UDSCollectible.Rows(fieldRef(I)).GetCellValue(5) >= 19 Then
                    HasSet = True 'optimize performance
                    Exit For
                End If
            Next I
            MySetFound = False
            ' K takes the values 4, 6, 8 and so on while it is below DBNumRecords. Each K is also
            ' written into column 0 of its row.
            For K = 4 To V8CollectDB.DBInfo.DBNumRecords - 1 Step 2

                If HasSet = False Then
                    V8CollectDB.DBFileGetFirstOnly(K)
                    V8CB0Record = V8CollectDB.V5CB0DBRec
                Else
                    V8CollectDB.DBFileGetOnly(K)
                    V8CB0Record = V8CollectDB.V5CB0DBRec
                    V8CB1Record = V8CollectDB.V5CB1DBRec
                End If
                ' Any record with a nonzero DB0Type sets MySetFound, which brings up the set
                ' conversion prompt after the loop.
                If V8CB0Record.DB0Type <> 0 Then
                    MySetFound = True
                End If

                ' A record that IncludeMe rejects jumps to NextStep, so no row is added for it.
                If Mode = "S" Or Mode = "SC" Or Mode = "FTA" Then
                    AddSet = IncludeMe()
                    If AddSet = False Then
                        GoTo NextStep
                    End If
                End If
                'Add Row
                UDSCollect.Rows.Add()
                ' Each row keeps the record number and the trimmed file name it came from. This
                ' matters in the append modes, where rows from several files can share the grid.
                UDSCollect.Rows(UDSCollect.Rows.Count - 1).SetCellValue(0, Format(K, "General Number"))
                UDSCollect.Rows(UDSCollect.Rows.Count - 1).SetCellValue(1, Trim(V8CollectDB.FileName))
                TempResult = ""
                For I = 2 To UDSCollect.Band.Columns.Count - 1
                    AddSet = False
                    ' Cell 5 of the referenced UDSCollectible row is the field type code. Cell 6
                    ' is the index into the record array that this type uses.
                    RecordType = UDSCollectible.Rows(fieldRef(I)).GetCellValue(5)
                    Select Case RecordType
                        Case 1, 13
                            ' The first Select only fetches the value. Integer types go to
                            ' LongValue, price types to PriceValue, dates to TempDate and
                            ' everything else to TempResult. The second Select writes the value
                            ' into the row.
                            LongValue = V8CB0Record.DBIL(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6))
                        Case 2
                            PriceValue = V8CB0Record.DBIC(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6))
                        Case 3
                            TempResult = V8CB0Record.DBIS8(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6))
                        Case 4
                            TempResult = V8CB0Record.DBIS12(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6))
                        Case 5
                            TempResult = V8CB0Record.DBIS32(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6))
                        Case 6
                            TempResult = V8CB0Record.DBIS64(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6))
                        Case 7
                            TempResult = V8CB0Record.DBIS128(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6))
                        Case 8
                            TempResult = V8CB0Record.DBIS256(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6))
                        Case 9
                            TempResult = V8CB0Record.DBIS512(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6))
                        Case 33
                            TempResult = V8CB1Record.DBISNote
                        Case 20
                            TempResult = V8CB1Record.DBIS1024(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6))
                        Case 11
                            TempResult = V8CB0Record.DBIS16(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6))
                            ' When this column is the inventory code field and DefAutoID is set,
                            ' the record number DBIL(0) is added to the text. For example, "ABC"
                            ' with DBIL(0) = 57 becomes "ABC-57", or just "57" when DefAutoPrefix
                            ' is 2.
                            If MyInventoryCode = UDSCollectible.Rows(fieldRef(I)).GetCellValue(6) And _
                                    DBPrefRec.DefAutoID Then
                                If DBPrefRec.DefAutoPrefix <> 2 Then
                                    TempResult = Trim(TempResult) & "-" & Format(V8CB0Record.DBIL(0), "#0")
                                Else
                                    TempResult = Format(V8CB0Record.DBIL(0), "#0")

                                End If

                            End If
                        Case 12
                            TempDate = V8CB0Record.DB0Date(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6))
                        Case 14
                            If V8CB0Record.DB0Bool(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6)) Then
                                TempResult = "True"
                            Else
                                TempResult = "False"
                            End If
                        Case 16
                            ' Types 16 and 2016 read DBIS32 at the stored index plus 20 or plus
                            ' 24. For example, index 3 reads DBIS32(23) for type 16 and DBIS32(27)
                            ' for type 2016.
                            TempResult = Trim(V8CB0Record.DBIS32(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6) + 20))
                        Case 2016
                            TempResult = Trim(V8CB0Record.DBIS32(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6) + 24))
                        Case 17
                            PriceValue = V8CB0Record.DBICCalc(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6))
                        Case 19
                            TempResult = V8CB1Record.DBIS64Pic(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6))
                        Case 30
                            TempResult = V8CB1Record.DBIEstate32(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6))
                        Case 31
                            If V8CB1Record.IEstateBool(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6)) Then
                                TempResult = "True"
                            Else
                                TempResult = "False"
                            End If
                        Case 32
                            TempResult = V8CB1Record.IChildren(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6))
                        Case 34
                            TempResult = V8CB1Record.DBISNotePlus
                        Case 35
                            TempResult = V8CB1Record.DBIS64Pic(UDSCollectible.Rows(fieldRef(I)).GetCellValue(6))
                        Case Else
                            ' Any type code not listed above is shown as the text "Not Copied".
                            TempResult = "Not Copied"
                    End Select
                    Select Case RecordType
                        Case 1, 13

                            ' The cell gets the raw Long, so the grid can sort it as a number. The
                            ' formatted text is kept only in TempResult.
                            TempResult = Format(LongValue, "#,##0")
                            UDSCollect.Rows(UDSCollect.Rows.Count - 1).SetCellValue(I, LongValue)
                        Case 12
                            ' A date equal to 12/30/1899, the OLE Automation day zero, is treated
                            ' as unset and leaves the cell empty.
                            If TempDate = #12/30/1899# Then
                                UDSCollect.Rows(UDSCollect.Rows.Count - 1).SetCellValue(I, Nothing)
                            Else
                                UDSCollect.Rows(UDSCollect.Rows.Count - 1).SetCellValue(I, TempDate)
                            End If
                        Case 2, 17
                            ' RepPLFormat is indexed by I, while color and alignment below use I -
                            ' 1. Only TempResult receives the formatted string; the cell itself
                            ' gets the Decimal.
                            Select Case V8ListingRecord.RepPLFormat(I)
                                Case 0
                                    TempResult = Format(PriceValue, "#,##0")
                                Case 1
                                    TempResult = Format(PriceValue, "#0.00%")
                                Case 2
                                    TempResult = Format(PriceValue, "$#,##0.00")
                                Case 3
                                    TempResult = Format(PriceValue, "#,##0")
                                Case Else
                                    TempResult = Format(PriceValue, "$#,##0.00")
                            End Select
                            UDSCollect.Rows(UDSCollect.Rows.Count - 1).SetCellValue(I, PriceValue)
                        Case Else
                            UDSCollect.Rows(UDSCollect.Rows.Count - 1).SetCellValue(I, TempResult)
                    End Select
                    Try
                        ' A nonzero RepPLColor entry is used as an ARGB value, and zero gives
                        ' black. Alignment codes other than 0 to 2 leave the column's alignment as
                        ' it was. The style is applied again for every row, and any exception is
                        ' ignored so that a styling fault cannot stop the load.
                        If V8ListingRecord.RepPLColor(I - 1) Then
                            Me.UltraGrid1.Rows.Band.Columns(I).CellAppearance.ForeColor = Color.FromArgb(V8ListingRecord.RepPLColor(I - 1))
                        Else
                            Me.UltraGrid1.Rows.Band.Columns(I).CellAppearance.ForeColor = Color.Black
                        End If
                        Select Case V8ListingRecord.RepPLAlignment(I - 1)
                            Case 0
                                Me.UltraGrid1.Rows.Band.Columns(I).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
                            Case 1
                                Me.UltraGrid1.Rows.Band.Columns(I).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                            Case 2
                                Me.UltraGrid1.Rows.Band.Columns(I).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                        End Select
                    Catch ex As Exception

                    End Try

                Next I
NextStep:
            Next

            ' The file is closed here after the loop, and the Catch below closes it too if loading
            ' fails partway.
            V8CollectDB.DBFileCloseOnly()

            ' The field type is read through IndexFieldType straight after the "Cost" lookup and
            ' before the "Quantity" and "Lot Value" lookups. It is stored both on V8CollectDB and
            ' in MyCostType.
            If Mode <> "S" And Mode <> "SC" And Mode <> "FTA" Then
                V8CollectDB.CostTotalIndex = V8CollDef.GetIndexes("Cost")
                V8CollectDB.CostTotalType = V8CollDef.IndexFieldType
                MyCostType = V8CollDef.IndexFieldType
                V8CollectDB.QtyTotalIndex = V8CollDef.GetIndexes("Quantity")
                V8CollectDB.ValueTotalIndex = V8CollDef.GetIndexes("Lot Value")
                V8CollectDB.UpdateTotals()

            End If
            If MySetFound = True Then
                ' With OkCancel, a return value of 1 means OK, and only then are the set values
                ' converted.
                response = MsgBox("This collection contains sets with subitems which is no longer supported by V11. These must be converted. Click on Yes to convert now or No to convert later. Until conversion occurs you will not obtain correct valuations of your sets!", MsgBoxStyle.OkCancel)
                If response = 1 Then
                    'Call Remove Subitem routine
                    UpdateSetValues(" ") 'code value not used
                End If
            End If
        Catch ex As Exception
            ' A failure after the open is logged silently, and the file is closed so it does not
            ' stay open.
            ErrorMessage.ErrorCaller = "Display Collect:Loading Collection B " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
            V8CollectDB.DBFileCloseOnly()
        End Try
    End Sub

    ''' <summary>
    ''' This uses the same folder and extension rules as LoadCollection, but always reads
    ''' RealCollectionName. It raises IdentifyCollectible with the trimmed collectible type, then
    ''' copies the display format, the exclude-from-totals flag, five sort numbers, sort names and
    ''' group names, and five sort directions into form state.
    ''' </summary>
    Private Sub GetCollectionHeaderInfo(ByVal Mode As Boolean)
        Try
            Select Case MyListingType
                Case "Database"
                    V8CollectDB.MainDir = GblMainDirectory & "StdDB\United States Coin\"
                    V8CollectDB.FileExt = ".ty8"
                Case Else
                    V8CollectDB.MainDir = GblDataDirectory & MyGroupFolder & "\"
                    V8CollectDB.FileExt = ".cl8"
            End Select
            V8CollectDB.FileName = RealCollectionName
            V8CollectDB.DB_V5CB0DBInit()
            V8CollectDB.DBFileGetHdr()
            V8CollectHeader = V8CollectDB.CollectHeaderDBRec
            CurrentCollectible = Trim(V8CollectHeader.CollectType)
            RaiseEvent IdentifyCollectible(Me, CurrentCollectible)

            ' Diagnostic levels above 1 log which collectible is being opened.
            If DBPrefRec.DefDiagMode > 1 Then
                ErrorMessage.ErrorCaller = "Diagnostic-Opening Collection: " & CurrentCollectible
                ErrorMessage.DisplaySilentMsg(1, 0)
            End If
            MyCurrentListingFormat = Trim(V8CollectHeader.CollectDisplayFormat)
            MyCollectExclude = V8CollectHeader.ExcludeFromTotals

            CurrentSortNums(0) = V8CollectHeader.CollectSortNums(0)
            CurrentSortNums(1) = V8CollectHeader.CollectSortNums(1)
            CurrentSortNums(2) = V8CollectHeader.CollectSortNums(2)
            CurrentSortNums(3) = V8CollectHeader.CollectSortNums(3)
            CurrentSortNums(4) = V8CollectHeader.CollectSortNums(4)
            CurrentSortNames(0) = Trim(V8CollectHeader.CollectSortNames(0))
            CurrentSortNames(1) = Trim(V8CollectHeader.CollectSortNames(1))
            CurrentSortNames(2) = Trim(V8CollectHeader.CollectSortNames(2))
            CurrentSortNames(3) = Trim(V8CollectHeader.CollectSortNames(3))
            CurrentSortNames(4) = Trim(V8CollectHeader.CollectSortNames(4))
            CurrentGroupNames(0) = Trim(V8CollectHeader.CollectGroupNames(0))
            CurrentGroupNames(1) = Trim(V8CollectHeader.CollectGroupNames(1))
            CurrentGroupNames(2) = Trim(V8CollectHeader.CollectGroupNames(2))
            CurrentGroupNames(3) = Trim(V8CollectHeader.CollectGroupNames(3))
            CurrentGroupNames(4) = Trim(V8CollectHeader.CollectGroupNames(4))

            MyCollectDirection = V8CollectHeader.CollectDirection
            ' Each direction keeps only the value 2, and any other value becomes 1. For example, 0
            ' from a blank header becomes 1, 2 stays 2, and 3 becomes 1.
            If MyCollectDirection <> 2 Then
                MyCollectDirection = 1
            End If
            MyCollectDir1 = V8CollectHeader.CollectDirection1
            If MyCollectDir1 <> 2 Then
                MyCollectDir1 = 1
            End If
            MyCollectDir2 = V8CollectHeader.CollectDirection2
            If MyCollectDir2 <> 2 Then
                MyCollectDir2 = 1
            End If
            MyCollectDir3 = V8CollectHeader.CollectDirection3
            If MyCollectDir3 <> 2 Then
                MyCollectDir3 = 1
            End If
            MyCollectDir4 = V8CollectHeader.CollectDirection4
            If MyCollectDir4 <> 2 Then
                MyCollectDir4 = 1
            End If
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:Get Collection Header " & ex.Message


            ErrorMessage.DisplaySilentMsg(1, 0)

        End Try

    End Sub

    Private Sub SaveSortOrderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSortOrderToolStripMenuItem.Click
        SaveSortOrder()
    End Sub
    ''' <summary>
    ''' This rebuilds the five sort names from the keys of the band's sorted columns, with unused
    ''' slots left as "". It rebuilds the group names the same way, then stores everything either in
    ''' the user preferences or through SaveCollectionHeader.
    ''' </summary>
    Private Sub SaveSortOrder()
        Dim J As Integer
        Dim K As Integer
        Try
            'Sort names are simply field names and stored using display name
            For J = 0 To 4
                CurrentSortNames(J) = ""
            Next J
            For J = 0 To UltraGrid1.Rows.Band.SortedColumns.Count - 1

                CurrentSortNames(J) = UltraGrid1.Rows.Band.SortedColumns(J).Key

            Next J
            MyCollectDirection = 1
            If UltraGrid1.Rows.Band.SortedColumns.Count > 0 Then

                ' The first sorted column's SortIndicator is stored as the direction. With no
                ' sorted columns the direction stays 1, matching the 1 or 2 values that
                ' GetCollectionHeaderInfo restores.
                MyCollectDirection = UltraGrid1.Rows.Band.SortedColumns(0).SortIndicator
            End If
            MyCollectDir1 = 1
            If UltraGrid1.Rows.Band.SortedColumns.Count > 1 Then
                MyCollectDir1 = UltraGrid1.Rows.Band.SortedColumns(1).SortIndicator

            End If
            MyCollectDir2 = 1
            If UltraGrid1.Rows.Band.SortedColumns.Count > 2 Then
                MyCollectDir2 = UltraGrid1.Rows.Band.SortedColumns(2).SortIndicator

            End If

            MyCollectDir3 = 1
            If UltraGrid1.Rows.Band.SortedColumns.Count > 3 Then
                MyCollectDir3 = UltraGrid1.Rows.Band.SortedColumns(3).SortIndicator

            End If
            MyCollectDir4 = 1
            If UltraGrid1.Rows.Band.SortedColumns.Count > 4 Then
                MyCollectDir4 = UltraGrid1.Rows.Band.SortedColumns(4).SortIndicator

            End If

            'Only list fields in sorts used
            For J = 0 To 4
                CurrentGroupNames(J) = ""
            Next J
            ' Group-by columns also appear in SortedColumns. K counts only the group-by columns,
            ' so group names fill the slots from index 0 with no gaps.
            K = 0
            For J = 0 To UltraGrid1.DisplayLayout.Bands(0).SortedColumns.Count - 1
                If UltraGrid1.DisplayLayout.Bands(0).SortedColumns(J).IsGroupByColumn Then
                    CurrentGroupNames(K) = UltraGrid1.DisplayLayout.Bands(0).SortedColumns(J).Key 'contains display or full name
                    K = K + 1
                End If
            Next J
            ' Virtual collections keep their sort in the preferences record at MyUserIndex, and
            ' only the first group name is stored there, as RGroup. Other collections save it
            ' through SaveCollectionHeader.
            If VirtualCollection Then
                DBPrefRec.RSort1 = CurrentSortNames(0)
                DBPrefRec.RSort2 = CurrentSortNames(1)
                DBPrefRec.RSort3 = CurrentSortNames(2)
                DBPrefRec.RSort4 = CurrentSortNames(3)
                DBPrefRec.RSort5 = CurrentSortNames(4)
                DBPrefRec.RGroup = CurrentGroupNames(0)
                'Write record
                DBPrefs.DBFilePut(MyUserIndex, DBPrefRec)
            Else
                SaveCollectionHeader()
            End If

        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:Save Sort Order " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
            ' Unlike the load methods, a failure here is both logged silently and shown to the
            ' user.
            MsgBox("The sort order could not be saved. " & ex.Message, MsgBoxStyle.OkOnly)
        End Try

    End Sub

End Class
