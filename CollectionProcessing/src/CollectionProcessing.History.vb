' Builds the report tables this form shows in the UDSResults data source: a grade-by-year value
' table for one item, a month-by-month history of each collection's value, cost and item count, an
' estate split by heir, and a check that flags coins whose date or IndexMM field disagrees with
' the reference database. ProcCollectionHistory calls CreateHistoryFile, which reads every
' collection header, may write this month's snapshot and sets minYear and maxYear; it then calls
' PopulateHistoryGrid, which needs that year range to build its columns. ProcEstate and
' ProcCheckForBadNumbers take a mode, and their InProcess branches read the current item from
' V8CB0Record and V8CB1Record, so those records must be loaded before each call. Each method
' catches and discards its exceptions.
Imports DBSupportV8
Imports System.IO
Imports System.Math

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource

Partial Public Class CollectionProcessing
    Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' Builds a table with one row per distinct grade and one column per year folder found under
    ''' the values directory, filling each cell with that year's value for the item. Paper money and
    ''' currency use the .vlu tables with grade slots 0 to 16; every other type uses the .vl8 tables
    ''' with slots 1 to 32.
    ''' </summary>
    Public Sub ProcHistoricalValues(ByVal thisCoinNum As String, ByVal thisCollType As String)
        Dim nextYear As String
        Dim JustSet As Boolean
        Dim irow As Integer
        Dim dirList As ArrayList
        Dim n As Long
        Dim j As Integer
        Dim i As Integer
        Dim ij As Integer
        Dim qtr As Integer
        Dim Coinage As String
        Dim Weight As String
        Dim k As Long
        Dim ValueSets As DBSupportV8.ValueDB.ValueSetsRecord
        Dim maxTmp As Long
        Dim minTmp As Long
        Try
            dirList = New ArrayList
            ' Sized 0 to 31 to hold the 32 child values copied in for set items.
            ReDim ValueSets.ChildVals(31)

            minTmp = 9999
            maxTmp = 0

            j = 0
            ' After Reset and the Grade column is added, Grade is column 0, so the year columns
            ' start at index 1, which is where the later fill loop begins.
            UDSResults.Reset()
            UDSResults.Band.Columns.Add("Grade")
            UDSResults.Rows.Clear()
            If thisCollType = "Paper Money" Or thisCollType = "Currency" Then
                dirList = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(GblMainDirectory & "StdDB\United States Currency\values\"))
            Else
                dirList = ArrayList.Adapter(My.Computer.FileSystem.GetDirectories(GblMainDirectory & "StdDB\United States Coin\values\"))
            End If
            ' The last four characters of each directory path become a column key. For a path 40
            ' characters long this is Mid(path, 37, 4), so the folders must end in a
            ' four-character year for the later Val conversion to give a usable year.
            For n = 0 To dirList.Count - 1
                nextYear = CStr(dirList(n))
                If Len(nextYear) > 4 Then
                    nextYear = Mid(nextYear, Len(nextYear) - 3, 4)
                    j = j + 1
                    UDSResults.Band.Columns.Add(nextYear)
                End If
                If nextYear < minTmp Then minTmp = nextYear
                If nextYear > maxTmp Then maxTmp = nextYear
            Next n

            Coinage = ""
            Weight = ""
            Try
                ' Each field is read only when its index is set (zero or more). If either read
                ' fails, both fall back to empty strings so the lookup still runs without them.
                If IndexCoinageMetal >= 0 Then Coinage = V8CB0Record.DBIS32(IndexCoinageMetal)
                If IndexWeight >= 0 Then Weight = V8CB0Record.DBIS16(IndexWeight)
            Catch ex As Exception
                Coinage = ""
                Weight = ""
            End Try

            ' Walks the year columns by position, and the column key doubles as the year to look
            ' up. Every pass reinitialises DBValue, because ValueYear selects which year's table
            ' is read.
            For i = 1 To UDSResults.Band.Columns.Count - 1
                nextYear = UDSResults.Band.Columns(i).Key

                Select Case thisCollType
                    Case "Paper Money", "Currency"

                        DBValue.MainDir = MyGblMainDirectory
                        DBValue.FileExt = ".vlu"
                        DBValue.DB_ValueDBCInit()
                        DBValue.CurrentCollectible = thisCollType
                        DBValue.ValueYear = CLng(Val(nextYear))
                        ' For paper money the item number goes in the second argument, as text
                        ' formatted as a general number, with 0 in the first; coins below pass the
                        ' number first and an empty string second.
                        DBValue.DBGetValue(0, Format(thisCoinNum, "General Number"), "all", "Dollar", Weight, Coinage, "PM", False)
                        DBValueCRecord = DBValue.ValueDBCRec

                        ' Quarters outside 0 to 4 are treated as quarter 1, so the row index into
                        ' ValueGrades and ValueVals stays within the array.
                        qtr = DBValueCRecord.ValueLatestQuarter
                        If qtr < 0 Or qtr > 4 Then qtr = 1
                        ' A zero grade marks an empty slot and is skipped.
                        For ij = 0 To 16
                            If DBValueCRecord.ValueGrades(qtr, ij) <> 0 Then
                                JustSet = False
                                ' Looks up the grade's display string in column 0. A match writes
                                ' into the existing row, so a grade seen in several years ends up
                                ' as one row with a cell in each year column.
                                For irow = 0 To UDSResults.Rows.Count - 1
                                    If UDSResults.Rows(irow).GetCellValue(0) = DBValue.GradeString(DBValueCRecord.ValueGrades(qtr, ij), "") Then
                                        UDSResults.Rows(irow).SetCellValue(i, DBValueCRecord.ValueVals(qtr, ij))
                                        JustSet = True
                                        Exit For
                                    End If
                                Next irow
                                ' A grade not seen in any earlier year gets a new row. Cells in
                                ' year columns where it was absent stay empty.
                                If Not JustSet Then
                                    UDSResults.Rows.Add()
                                    UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(0, DBValue.GradeString(DBValueCRecord.ValueGrades(qtr, ij), ""))
                                    UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(i, DBValueCRecord.ValueVals(qtr, ij))
                                End If
                            End If
                        Next ij

                    Case Else
                        DBValue.MainDir = MyGblMainDirectory
                        DBValue.FileExt = ".vl8"
                        DBValue.DB_ValueDBInit()
                        DBValue.CurrentCollectible = thisCollType
                        DBValue.ValueYear = CLng(Val(nextYear))
                        ' Item numbers from 400000000 to 410000000 are priced as sets from their
                        ' child values. thisCoinNum is compared numerically here even though it is
                        ' passed as a string.
                        If thisCoinNum >= 400000000.0 And thisCoinNum <= 410000000.0 Then
                            ' If reading a child value fails, the copy stops there and the slots
                            ' already copied are used as they are.
                            Try
                                For k = 0 To 31
                                    ValueSets.ChildVals(k) = V8CB1Record.IChildVals(k)
                                Next k
                            Catch ex As Exception
                            End Try
                            DBValue.ValueSetsRecords = ValueSets
                            DBValue.DBGetTotalSetsValue(thisCoinNum, "", "all", "Dollar", Weight, Coinage, "CW", False)
                        Else
                            DBValue.DBGetValue(thisCoinNum, "", "all", "Dollar", Weight, Coinage, "CW", False)
                        End If
                        ' Both the set branch and the single-item branch leave their result in
                        ' ValueDBRec, so the fill below serves both.
                        DBValueRecord = DBValue.ValueDBRec

                        qtr = DBValueRecord.ValueLatestQuarter
                        If qtr < 0 Or qtr > 4 Then qtr = 1
                        For ij = 1 To 32
                            If DBValueRecord.ValueGrades(qtr, ij) <> 0 Then
                                JustSet = False
                                For irow = 0 To UDSResults.Rows.Count - 1
                                    ' For coins the display string also includes ValueSpec. The
                                    ' same grade with a different spec therefore gets its own row.
                                    If UDSResults.Rows(irow).GetCellValue(0) = DBValue.GradeString(DBValueRecord.ValueGrades(qtr, ij), DBValueRecord.ValueSpec(qtr, ij)) Then
                                        UDSResults.Rows(irow).SetCellValue(i, DBValueRecord.ValueVals(qtr, ij))
                                        JustSet = True
                                        Exit For
                                    End If
                                Next irow
                                If Not JustSet Then
                                    UDSResults.Rows.Add()
                                    UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(0, DBValue.GradeString(DBValueRecord.ValueGrades(qtr, ij), DBValueRecord.ValueSpec(qtr, ij)))
                                    UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(i, DBValueRecord.ValueVals(qtr, ij))
                                End If
                            End If
                        Next ij
                End Select

            Next i
        Catch excpt As Exception
        End Try
    End Sub


    ''' <summary>
    ''' The View History mode only reloads the collection list and year range. Any other mode also
    ''' writes this month's snapshot and records the month and year it was taken in the user's
    ''' preferences before showing the grid.
    ''' </summary>
    Private Sub ProcCollectionHistory(ByVal Mode As String)
        Try
            Select Case Mode
                Case "Collection History and Summary - View History"
                    CreateHistoryFile("V")
                    PopulateHistoryGrid()
                Case Else
                    CreateHistoryFile("C")
                    DBPrefRec.HistoryTakenMonth = Today.Month
                    DBPrefRec.HistoryTakenYear = Today.Year
                    ' The preference record is written back under MyUserIndex, so the stamp
                    ' persists for this user.
                    DBPrefs.DBFilePut(MyUserIndex, DBPrefRec)
                    PopulateHistoryGrid()
            End Select

        Catch excpt As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the group's CAHistory.hs8 file and lists each top-level .cl8 collection in
    ''' UDSCollections with its header totals. It also sets minYear and maxYear from the stored
    ''' history records. With mode "C" it also stores each collection's current value, cost and item
    ''' count in this month's slot of that collection's record for the current year.
    ''' </summary>
    Public Sub CreateHistoryFile(ByVal Mode As String)
        Dim thisMonth As Long
        Dim thisYear As Long
        Dim thisCollect As String
        Dim i As Long
        Dim j As Long
        Dim thisName As String
        Dim k As Integer
        Dim m As Integer

        Try

            ' Fresh arrays: parameter labels 0 to 9, and totals indexed by month 0 to 12 and
            ' parameter 0 to 9, so months 1 to 12 index directly.
            ReDim HistoryRecord.HCPars(9)
            ReDim HistoryRecord.HTotals(12, 9)

            thisMonth = DateAndTime.Month(Date.Now)
            thisYear = DateAndTime.Year(Date.Now)

            HistoryDB.MainDir = GblDataDirectory & MyGroupFolder & "\History\"
            HistoryDB.FileExt = ".hs8"
            HistoryDB.FileName = "CAHistory"
            HistoryDB.DB_HistoryDBInit()

            UDSCollections.Rows.Clear()
            ' Only .cl8 files directly in the group folder count; subfolders such as History are
            ' not searched.
            nextFile = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(GblDataDirectory & MyGroupFolder & "\", Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "*.cl8"))

            For k = 0 To nextFile.Count - 1
                V8CollectDB.MainDir = GblDataDirectory & MyGroupFolder & "\"
                V8CollectDB.FileExt = ".cl8"
                thisName = ""
                ' Strips the folder and the extension while keeping inner dots. Any slash or
                ' backslash restarts the name, and the loop stops at the dot three places from the
                ' end. For "...\My.Coins.cl8" the dot in "My.Coins" is kept and the name becomes
                ' "My.Coins".
                For m = 1 To Len(nextFile(k))
                    If Mid(nextFile(k), m, 1) Like "[\/]" Then
                        thisName = ""
                    ElseIf Mid(nextFile(k), m, 1) = "." Then
                        If m = Len(nextFile(k)) - 3 Then
                            Exit For
                        End If
                        thisName = thisName & Mid(nextFile(k), m, 1)
                    Else
                        thisName = thisName & Mid(nextFile(k), m, 1)
                    End If
                Next m
                V8CollectDB.FileName = thisName
                V8CollectDB.DB_V5CB0DBInit()
                V8CollectDB.DBFileGetHdr()
                V8CollectHeader = V8CollectDB.CollectHeaderDBRec

                thisCollect = V8CollectDB.FileName

                ' Collection row layout: name, a False selection flag, then value, cost and item
                ' count from the header.
                UDSCollections.Rows.Add()
                UDSCollections.Rows(UDSCollections.Rows.Count - 1).SetCellValue(0, thisCollect)
                UDSCollections.Rows(UDSCollections.Rows.Count - 1).SetCellValue(1, False)
                UDSCollections.Rows(UDSCollections.Rows.Count - 1).SetCellValue(2, V8CollectHeader.CollectValue)
                UDSCollections.Rows(UDSCollections.Rows.Count - 1).SetCellValue(3, V8CollectHeader.CollectCost)
                UDSCollections.Rows(UDSCollections.Rows.Count - 1).SetCellValue(4, V8CollectHeader.CollectItems)

                ' The year range starts at the current year and widens to cover every stored
                ' record; a year of 0 never lowers the minimum. With no .cl8 files this never runs
                ' and the previous minYear and maxYear are left unchanged.
                minYear = thisYear
                maxYear = thisYear
                ' Stored history records are read from record 3 onward, here and in every scan of
                ' this file.
                For i = 3 To HistoryDB.DBInfo.DBNumRecords - 1
                    HistoryDB.DBFileGet(i)
                    HistoryRecord = HistoryDB.HistoryDBRec
                    If HistoryRecord.HYear < minYear And HistoryRecord.HYear > 0 Then minYear = HistoryRecord.HYear
                    If HistoryRecord.HYear > maxYear Then maxYear = HistoryRecord.HYear
                Next i
                Select Case Mode
                    Case "C"
                        Try
                            ' At most one record is kept per collection per year, matched on
                            ' trimmed name and the current year. j stays -1 when none exists.
                            j = -1
                            For i = 3 To HistoryDB.DBInfo.DBNumRecords - 1
                                HistoryDB.DBFileGet(i)
                                HistoryRecord = HistoryDB.HistoryDBRec
                                If HistoryRecord.HYear = thisYear And Trim(thisCollect) = Trim(HistoryRecord.HCollectName) Then
                                    j = i
                                    Exit For
                                End If
                            Next i
                            ' A new record starts from zeroed arrays, so only the current month's
                            ' slots hold figures. Slot 1 holds value, 2 cost and 3 items, with
                            ' labels to match.
                            If j < 0 Then
                                ReDim HistoryRecord.HCPars(9)
                                ReDim HistoryRecord.HTotals(12, 9)
                                HistoryRecord.HYear = thisYear
                                HistoryRecord.HCollectName = Trim(thisCollect)
                                HistoryRecord.HExtra = ""
                                HistoryRecord.HTotals(thisMonth, 1) = V8CollectHeader.CollectValue
                                HistoryRecord.HCPars(1) = "Value"

                                HistoryRecord.HTotals(thisMonth, 2) = V8CollectHeader.CollectCost
                                HistoryRecord.HCPars(2) = "Cost"

                                HistoryRecord.HTotals(thisMonth, 3) = V8CollectHeader.CollectItems
                                HistoryRecord.HCPars(3) = "Items"
                                HistoryDB.AddRec(HistoryRecord)
                            Else
                                ' An existing record is re-read and only the current month is
                                ' overwritten. Running again in the same month replaces that
                                ' month's figures rather than adding to them.
                                HistoryDB.DBFileGet(j)
                                HistoryRecord = HistoryDB.HistoryDBRec

                                HistoryRecord.HTotals(thisMonth, 1) = V8CollectHeader.CollectValue
                                HistoryRecord.HCPars(1) = "Value"

                                HistoryRecord.HTotals(thisMonth, 2) = V8CollectHeader.CollectCost
                                HistoryRecord.HCPars(2) = "Cost"

                                HistoryRecord.HTotals(thisMonth, 3) = V8CollectHeader.CollectItems
                                HistoryRecord.HCPars(3) = "Items"

                                HistoryDB.DBFilePut(j, HistoryRecord)
                            End If
                        Catch excpt As Exception
                        End Try
                End Select
            Next k

        Catch excpt As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Lays the history out as a "Parameter" column plus twelve numeric columns per year from
    ''' minYear to maxYear. Each collection gets a five-row block: a name row, the three parameter
    ''' rows, and a dashed separator. It depends on minYear and maxYear from CreateHistoryFile.
    ''' </summary>
    Public Sub PopulateHistoryGrid()
        Dim thisMonth As Long
        Dim thisYear As Long
        Dim mon As Integer
        Dim hrow As Integer
        Dim HistoryYear As Integer
        Dim yr As Integer
        Dim base As Integer
        Dim row As Integer
        Dim i As Long

        Try
            ReDim HistoryRecord.HCPars(9)
            ReDim HistoryRecord.HTotals(12, 9)

            thisMonth = DateAndTime.Month(Date.Now)
            thisYear = DateAndTime.Year(Date.Now)

            HistoryDB.MainDir = GblDataDirectory & MyGroupFolder & "\History\"
            HistoryDB.FileExt = ".hs8"
            HistoryDB.FileName = "CAHistory"
            HistoryDB.DB_HistoryDBInit()

            UDSResults.Reset()

            UDSResults.Rows.Clear()
            UDSResults.Band.Columns.Clear()

            ' Row 0 is left blank, so collection blocks start at row 1 and their name rows fall on
            ' rows 1, 6, 11 and so on.
            UDSResults.Rows.Add()

            UDSResults.Band.Columns.Add("Parameter")

            For yr = minYear To maxYear
                For mon = 1 To 12
                    ' Keys take the form "MM-YYYY". With minYear = Y, column 1 is January of Y and
                    ' column 13 is January of Y+1.
                    UDSResults.Band.Columns.Add(Format(mon, "00") & "-" & Format(yr, "0000"), GetType(Double))
                Next mon
            Next yr

            base = 0
            HistoryYear = 0
            For i = 3 To HistoryDB.DBInfo.DBNumRecords - 1
                HistoryDB.DBFileGet(i)
                HistoryRecord = HistoryDB.HistoryDBRec
                ' Column offset of the record's year: the column for month m is HistoryYear + m. A
                ' record for Y+2 gives HistoryYear 24, so March lands in column 27, the "03-"
                ' column of that year.
                HistoryYear = (HistoryRecord.HYear - minYear) * 12

                ' Only name rows are tested, stepping by the block size of 5. The count comes from
                ' UltraGrid1, so the grid's rows must match UDSResults row for row.
                For row = 1 To UltraGrid1.Rows.Count - 1 Step 5
                    If Trim(UDSResults.Rows(row).GetCellValue(0)) = Trim(HistoryRecord.HCollectName) Then
                        Exit For
                    End If
                Next row
                ' When no name row matches, the For loop ends with row past the last row, so this
                ' test selects the branch that appends a new block.
                If row > UltraGrid1.Rows.Count - 2 Then
                    UDSResults.Rows.Add()
                    UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(0, HistoryRecord.HCollectName)
                    For hrow = 1 To 3
                        UDSResults.Rows.Add()
                        UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(0, Trim(HistoryRecord.HCPars(hrow)))
                        For mon = 1 To 12
                            ' Every parameter row gets all twelve monthly values for the record's
                            ' year, zeros included, and each cell is right-aligned in the grid.
                            UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(HistoryYear + mon, HistoryRecord.HTotals(mon, hrow))
                            Select Case hrow
                                Case 1
                                    UltraGrid1.Rows(UDSResults.Rows.Count - 1).Cells(HistoryYear + mon).Appearance.TextHAlign = Infragistics.Win.HAlign.Right
                                Case 2
                                    UltraGrid1.Rows(UDSResults.Rows.Count - 1).Cells(HistoryYear + mon).Appearance.TextHAlign = Infragistics.Win.HAlign.Right
                                Case Else
                                    UltraGrid1.Rows(UDSResults.Rows.Count - 1).Cells(HistoryYear + mon).Appearance.TextHAlign = Infragistics.Win.HAlign.Right
                            End Select
                        Next mon
                    Next hrow
                    UDSResults.Rows.Add()
                    UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(0, "----------------------------")
                Else
                    ' A later year for a collection already listed fills the same three rows of
                    ' its block, but in that year's columns.
                    For hrow = 1 To 3
                        UDSResults.Rows(row + hrow).SetCellValue(0, Trim(HistoryRecord.HCPars(hrow)))
                        For mon = 1 To 12
                            UDSResults.Rows(row + hrow).SetCellValue(HistoryYear + mon, HistoryRecord.HTotals(mon, hrow))
                            Select Case hrow
                                Case 1
                                    UltraGrid1.Rows(row + hrow).Cells(HistoryYear + mon).Appearance.TextHAlign = Infragistics.Win.HAlign.Right
                                Case 2
                                    UltraGrid1.Rows(row + hrow).Cells(HistoryYear + mon).Appearance.TextHAlign = Infragistics.Win.HAlign.Right
                                Case Else
                                    UltraGrid1.Rows(row + hrow).Cells(HistoryYear + mon).Appearance.TextHAlign = Infragistics.Win.HAlign.Right
                            End Select
                        Next mon
                    Next hrow
                End If
            Next i
        Catch excpt As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Totals the lot value and item count per heir. Initialize creates one row per heir record in
    ''' Estate.ms8 plus a final "Not Assigned" row. Each InProcess call adds the current item to its
    ''' heir's row, and Present does nothing.
    ''' </summary>
    Private Sub ProcEstate(ByVal nRec As Long, ByVal Mode As String)
        Dim i As Integer
        Dim ActiveValue As Double
        Dim JustSet As Boolean

        Try

            Select Case Mode
                Case "Initialize"
                    DBEstate.MainDir = MyGblDataDirectory
                    DBEstate.FileName = "Estate"
                    DBEstate.FileExt = ".ms8"
                    DBEstate.DB_EstateDBInit()
                    UDSResults.Reset()
                    UDSResults.Band.Columns.Add("Heir")
                    UDSResults.Band.Columns.Add("Value")
                    UDSResults.Band.Columns.Add("# Items")

                    ' Right-aligns the Value and # Items columns.
                    UltraGrid1.Rows.Band.Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                    UltraGrid1.Rows.Band.Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right

                    UDSResults.Rows.Clear()
                    For i = 3 To DBEstate.DBInfo.DBNumRecords - 1
                        DBEstate.DBFileGet(i)
                        DBEstateRecord = DBEstate.EstateDBRec
                        ' Only records of type "H" become heir rows, each starting at "$0" and
                        ' "0".
                        If DBEstateRecord.EsType = "H" Then
                            UDSResults.Rows.Add()
                            UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(0, Trim(DBEstateRecord.EsHeirName))
                            UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(1, "$0")
                            UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(2, "0")
                        End If
                    Next i
                    ' Must stay the last row: InProcess adds any item whose heir matches no row
                    ' into the last row.
                    UDSResults.Rows.Add()
                    UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(0, "Not Assigned")
                    UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(1, "$0")
                    UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(2, "0")
                Case "InProcess"
                    JustSet = False
                    For i = 0 To UDSResults.Rows.Count - 1
                        ' The current item's trimmed heir name is compared against every row
                        ' without stopping. If two rows share a name, both are updated.
                        If Trim(V8CB1Record.DBIEstate32(IndexHeir)) = UDSResults.Rows(i).GetCellValue(0) Then
                            ' Reads the shown amount back as a number, adds the item's lot value
                            ' and rewrites it as currency. For example, "$0" plus a lot value of
                            ' 12.5 becomes "$12.50", and the count "0" becomes "1".
                            ActiveValue = Val(Format(UDSResults.Rows(i).GetCellValue(1), "General Number"))
                            ActiveValue = ActiveValue + V8CB0Record.DBICCalc(IndexLotValue)
                            UDSResults.Rows(i).SetCellValue(1, Format(ActiveValue, "$#,##0.00"))
                            ActiveValue = Val(Format(UDSResults.Rows(i).GetCellValue(2), "General Number")) + 1
                            UDSResults.Rows(i).SetCellValue(2, Format(ActiveValue, "#0"))
                            JustSet = True
                        End If
                    Next i
                    ' No heir row matched, so the item is added to the last row, "Not Assigned".
                    If Not JustSet Then
                        ActiveValue = Val(Format(UDSResults.Rows(UDSResults.Rows.Count - 1).GetCellValue(1), "General Number"))
                        ActiveValue = ActiveValue + V8CB0Record.DBICCalc(IndexLotValue)
                        UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(1, Format(ActiveValue, "$#,##0.00"))
                        ActiveValue = Val(Format(UDSResults.Rows(UDSResults.Rows.Count - 1).GetCellValue(2), "General Number")) + 1
                        UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(2, Format(ActiveValue, "#0"))
                    End If
                Case "Present"
            End Select

        Catch excpt As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Applies only to coins. InProcess finds the current item's number in its reference .ty8 file
    ''' and compares the trimmed date and IndexMM fields. On a mismatch it writes a message into the
    ''' item's value info, saves the item back at nRec and counts it in nCC. Present reports the
    ''' count.
    ''' </summary>
    Private Sub ProcCheckForBadNumbers(ByVal nRec As Long, ByVal Mode As String)
        Dim i As Integer
        Dim DBDate As String
        Dim FileDate As String
        Dim FileMM As String
        Dim DBMM As String

        Try
            If MyCollectibleType = "Coin" Then
                Select Case Mode
                    Case "InProcess"
                        ' An empty file name means no reference file for this item number, so the
                        ' item is left unchecked.
                        CoinFileName = ValueDB.GetValueFileName(V8CB0Record.DBIL(15), "Coin")
                        If CoinFileName <> "" Then
                            If File.Exists(MainDir & "StdDB\United States Coin\" & Trim(CoinFileName) & ".ty8") Then
                                V8DatabaseDB.MainDir = MainDir & "StdDB\United States Coin\"
                                V8DatabaseDB.FileExt = ".ty8"
                                V8DatabaseDB.FileName = CoinFileName
                                V8DatabaseDB.DB_V5CB0DBInit()
                                ' Reads records 4, 6, 8 and so on, comparing item numbers stored
                                ' in DBIL(15).
                                For i = 4 To V8DatabaseDB.DBInfo.DBNumRecords - 1 Step 2
                                    V8DatabaseDB.DBFileGet(i)
                                    tmpV8CB0Record = V8DatabaseDB.V5CB0DBRec
                                    ' Only the first record with the same item number is checked;
                                    ' the method returns after it either way. If no record
                                    ' matches, nothing is written.
                                    If tmpV8CB0Record.DBIL(15) = V8CB0Record.DBIL(15) Then
                                        FileDate = Trim(tmpV8CB0Record.DBIS8(IndexDate))
                                        FileMM = Trim(tmpV8CB0Record.DBIS32(IndexMM))
                                        DBDate = Trim(V8CB0Record.DBIS8(IndexDate))
                                        DBMM = Trim(V8CB0Record.DBIS32(IndexMM))
                                        ' Both fields must match after trimming for the item to
                                        ' pass.
                                        If FileDate = DBDate And DBMM = FileMM Then
                                            Exit Sub
                                        Else
                                            V8CB0Record.DBIS64(IndexValueInfo) = "Coin Value Inconistent with Date/Mint"
                                            ' Both parts of the item record are written back at
                                            ' nRec, so the flag persists in the collection file.
                                            V8CollectDB.DBFilePut(nRec, V8CB0Record, V8CB1Record)
                                            nCC = nCC + 1
                                            Exit Sub
                                        End If
                                    End If
                                Next i
                            End If
                        Else
                            Exit Sub
                        End If
                    ' nCC is only incremented in this file, never reset, so the count shown
                    ' includes everything added to it before this call.
                    Case "Present"
                        ' Tells how many items were marked in their value info, then closes.
                        MsgBox(nCC & " item(s) marked: Coin Value Inconistent with Date/Mint")
                        Me.Close()
                End Select
            End If
        Catch excpt As Exception
        End Try
    End Sub

End Class
