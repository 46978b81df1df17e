' Per-record handlers for a collection form, plus the want-list buttons that start an analysis
' run. Each Proc method works on one item record at a time, held in the shared V8CB0Record and
' V8CB1Record, and most save it back with V8CollectDB.DBFilePut. Several take a Mode argument:
' "InProcess" handles one record, and "Present" or "Initialize" runs before or after the pass.
' Running totals are kept in the shared tempQtys, tempValsC and tempCosts arrays. Want-list
' results are built in UDSResults and then trimmed to the budget.
Imports System.IO
Imports DBSupportV8

Partial Public Class CollectionProcessing
    Inherits DisplayWin.DisplayWin
    'Fields for fixed parms
    Public Event UpdateUniqueMax As UpdateUniqueMaxEventHandler

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Recomputes every row of UDSCollectible whose column 0 is 17 and writes the result into
    ''' V8CB0Record.DBICCalc at the slot in column 17. Each row has four operands. Column 9+Z set to
    ''' True means operand Z is the constant in column 2+Z. Otherwise column 13+Z names another row,
    ''' and its value is read from DBIL, DBIC or DBICCalc according to that row's column 0. Rows are
    ''' done top to bottom, so a row that refers to a later type-17 row reads that row's value from
    ''' before this pass. An exception ends the whole loop, and values already written stay.
    ''' </summary>
    Private Sub ComputeLinkField(ByVal gblUnits As Integer)
        Dim tempVals(4) As Double
        Dim X, Z As Integer
        Dim Y As Double
        Dim Z9 As Double
        Dim z1 As Integer
        Dim LinkWorkField As String
        Try
            For X = 0 To UDSCollectible.Rows.Count - 1
                If UDSCollectible.Rows(X).GetCellValue(0) = 17 Then
                    Y = 0
                    Z9 = 0
                    ' A linked name with no matching row, or a match whose type is not 1, 2 or 17,
                    ' gives the operand 0.
                    For Z = 0 To 3
                        If UDSCollectible.Rows(X).GetCellValue(9 + Z) = True Then
                            tempVals(Z) = UDSCollectible.Rows(X).GetCellValue(2 + Z)
                        Else
                            LinkWorkField = Trim(UDSCollectible.Rows(X).GetCellValue(13 + Z))
                            tempVals(Z) = 0
                            For z1 = 0 To UDSCollectible.Rows.Count - 1
                                If Trim(UDSCollectible.Rows(z1).GetCellValue(1)) = LinkWorkField Then
                                    Select Case UDSCollectible.Rows(z1).GetCellValue(0)
                                        Case 1
                                            tempVals(Z) = V8CB0Record.DBIL(UDSCollectible.Rows(z1).GetCellValue(17))
                                        Case 2
                                            tempVals(Z) = V8CB0Record.DBIC(UDSCollectible.Rows(z1).GetCellValue(17))
                                        Case 17
                                            tempVals(Z) = V8CB0Record.DBICCalc(UDSCollectible.Rows(z1).GetCellValue(17))
                                        Case Else
                                            tempVals(Z) = 0
                                    End Select
                                    ' Only the first row whose name matches is used.
                                    Exit For
                                End If
                            Next z1
                        End If
                    Next Z
                    ' Y starts at 0, so a "/" by zero leaves this half at 0. Any operator that is
                    ' not recognised adds.
                    Select Case UDSCollectible.Rows(X).GetCellValue(6)
                        Case "+"
                            Y = tempVals(0) + tempVals(1)
                        Case "-"
                            Y = tempVals(0) - tempVals(1)
                        Case "/"
                            If tempVals(1) <> 0 Then
                                Y = tempVals(0) / tempVals(1)
                            End If
                        Case "*"
                            Y = tempVals(0) * tempVals(1)
                        Case Else
                            Y = tempVals(0) + tempVals(1)
                    End Select
                    ' Example: operands 10, 4, 3 and 0 with column 6 "*", column 8 "/" and column
                    ' 7 "+". Y = 40, Z9 stays 0 because the divisor is 0, and the result is 40.
                    Select Case UDSCollectible.Rows(X).GetCellValue(8)
                        Case "+"
                            Z9 = tempVals(2) + tempVals(3)
                        Case "-"
                            Z9 = tempVals(2) - tempVals(3)
                        Case "/"
                            If tempVals(3) <> 0 Then
                                Z9 = tempVals(2) / tempVals(3)
                            End If
                        Case "*"
                            Z9 = tempVals(2) * tempVals(3)
                        Case Else
                            Z9 = tempVals(2) + tempVals(3)
                    End Select
                    ' Unlike the two halves, an unknown operator here, or a division by zero,
                    ' leaves Y as it is.
                    Select Case UDSCollectible.Rows(X).GetCellValue(7)
                        Case "+"
                            Y = Y + Z9
                        Case "-"
                            Y = Y - Z9
                        Case "/"
                            If Z9 <> 0 Then
                                Y = Y / Z9
                            End If
                        Case "*"
                            Y = Y * Z9
                        Case Else
                    End Select
                    ' The row captioned "Lot Value" is scaled by the unit count, so 40 with
                    ' gblUnits 3 is stored as 120.
                    If Trim(UDSCollectible.Rows(X).GetCellValue(1)) = "Lot Value" Then
                        Y = Y * gblUnits
                    End If
                    V8CB0Record.DBICCalc(UDSCollectible.Rows(X).GetCellValue(17)) = Y
                End If
            Next X
        Catch MyErr As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Replaces the leading MyOldPath in each of the 20 picture paths and in DBISNotePlus with
    ''' MyNewPath, then saves the record. The match ignores case, and paths of four characters or
    ''' fewer are never replaced. Example: old "C:\Pics" and new "D:\Img" turn "c:\pics\a.jpg" into
    ''' "D:\Img\a.jpg".
    ''' </summary>
    Private Sub ProcPicturePath(ByVal nRec As Long)
        Dim X As Integer
        Try
            For X = 0 To 19
                If UCase(MyOldPath) = UCase(Mid$(V8CB1Record.DBIS64Pic(X), 1, Len(MyOldPath))) And Len(MyOldPath) > 4 Then
                    V8CB1Record.DBIS64Pic(X) = MyNewPath & Mid$(V8CB1Record.DBIS64Pic(X), Len(MyOldPath) + 1)
                End If
            Next X
            If UCase(MyOldPath) = UCase(Mid$(V8CB1Record.DBISNotePlus, 1, Len(MyOldPath))) And Len(MyOldPath) > 4 Then
                V8CB1Record.DBISNotePlus = MyNewPath & Mid$(V8CB1Record.DBISNotePlus, Len(MyOldPath) + 1)
            End If
            V8CollectDB.DBFilePut(nRec, V8CB0Record, V8CB1Record)
        Catch MyErr As Exception
        End Try
    End Sub
    ''' <summary>The text Find Text looks for in the items' text fields (case ignored).</summary>
    Public Property FindString As String

    ''' <summary>
    ''' nRec 0 starts the result list; an item adds one row for each of its text fields that holds
    ''' FindString: collection, item number, field caption and the field's text.
    ''' </summary>
    Private Sub ProcFindText(ByVal nRec As Long)
        Dim X As Integer
        Dim N As Integer
        Dim FieldText As String
        Try
            ' Record 0 is the call that starts a run. It only rebuilds the four result columns and
            ' searches nothing.
            If nRec = 0 Then
                UDSResults.Reset()
                UDSResults.Band.Columns.Add("Collection")
                UDSResults.Band.Columns.Add("Item")
                UDSResults.Band.Columns.Add("Field")
                UDSResults.Band.Columns.Add("Text")
                Exit Sub
            End If
            For X = 0 To UDSCollectible.Rows.Count - 1
                ' Column 17 of each definition row is the slot index inside the array chosen by
                ' the type code in column 0.
                N = UDSCollectible.Rows(X).GetCellValue(17)
                Select Case UDSCollectible.Rows(X).GetCellValue(0)
                    Case 3 : FieldText = V8CB0Record.DBIS8(N)
                    Case 4 : FieldText = V8CB0Record.DBIS12(N)
                    Case 5 : FieldText = V8CB0Record.DBIS32(N)
                    Case 6 : FieldText = V8CB0Record.DBIS64(N)
                    Case 7 : FieldText = V8CB0Record.DBIS128(N)
                    Case 8 : FieldText = V8CB0Record.DBIS256(N)
                    Case 9 : FieldText = V8CB0Record.DBIS512(N)
                    Case 11 : FieldText = V8CB0Record.DBIS16(N)
                    Case 30 : FieldText = V8CB1Record.DBIEstate32(N)
                    Case 33 : FieldText = V8CB1Record.DBISNote
                    Case 34 : FieldText = V8CB1Record.DBISNotePlus
                    ' Other type codes give empty text, so they can never match.
                    Case Else : FieldText = ""
                End Select
                ' An empty FindString adds no rows.
                If Len(FindString) > 0 AndAlso InStr(1, FieldText, FindString, CompareMethod.Text) > 0 Then
                    UDSResults.Rows.Add()
                    UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(0, V8CollectDB.FileName)
                    ' Items sit at record numbers 4, 6, 8 and so on, so record 4 shows as item 1
                    ' and record 8 as item 3.
                    UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(1, Format((nRec - 2) / 2, "#0"))
                    UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(2, Trim(UDSCollectible.Rows(X).GetCellValue(1)))
                    UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(3, Trim(FieldText))
                End If
            Next X
        Catch MyErr As Exception
        End Try
    End Sub
    ''' <summary>
    ''' "InProcess" rewrites DB0Type: -1 becomes 999, while 1 becomes 0 and the item's catalogue
    ''' number in DBIL(15) is looked up again. Each record is saved whatever its type. "Present"
    ''' calls DeleteMarkedRecords once after the pass.
    ''' </summary>
    Private Sub ProcConvertSets(ByVal nRec As Long, ByVal Mode As String)
        Dim V6Code As Long
        Try
            Select Case Mode
                Case "InProcess"
                    If V8CB0Record.DB0Type = -1 Then
                        V8CB0Record.DB0Type = 999
                    ElseIf V8CB0Record.DB0Type = 1 Then
                        V8CB0Record.DB0Type = 0
                        V6Code = GetSetID(Trim$(V8CB0Record.DBIS32(IndexCoinType)), Trim$(V8CB0Record.DBIS8(IndexDate)), Trim$(V8CB0Record.DBIS8(IndexVariety)))
                        V8CB0Record.DBIL(15) = V6Code
                    End If
                    V8CollectDB.DBFilePut(nRec, V8CB0Record, V8CB1Record)
                Case "Present"
                    V8CollectDB.DeleteMarkedRecords()
                Case Else
            End Select
        Catch MyErr As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The four set types fall through the Select to the lookup below. Any other type returns the
    ''' current DBIL(15) straight away.
    ''' </summary>
    Function GetSetID(ByVal thisSetType As String, ByVal thisSetYear As String, ByVal thisSetVariety As String) As Long
        Select Case thisSetType
            Case "Set - Commemorative"
            Case "Set-Gold Bullion"
            Case "Set-Silver Bullion"
            Case "Set-Platinum Bullion"
            Case Else
                Return V8CB0Record.DBIL(15)
        End Select
        ' A set's number is that of the catalogue entry of its type with the same date and
        ' variety; without one the item keeps the number it has.
        GetSetID = V8CB0Record.DBIL(15)
        ' A missing standard file, no matching entry, or an exception all leave the item's current
        ' number as the result.
        Try
            If Not File.Exists(MainDir & "StdDB\United States Coin\" & thisSetType & ".ty8") Then Exit Function
            ' V8DatabaseDB is shared with ProcMergeStdDB, so its directory, extension and file
            ' name are set and initialised again on every call.
            V8DatabaseDB.MainDir = MainDir & "StdDB\United States Coin\"
            V8DatabaseDB.FileExt = ".ty8"
            V8DatabaseDB.FileName = thisSetType
            V8DatabaseDB.DB_V5CB0DBInit()
            ' Entries are read from record 4 in steps of 2, the same layout the item numbering
            ' assumes.
            For i As Long = 4 To V8DatabaseDB.DBInfo.DBNumRecords - 1 Step 2
                V8DatabaseDB.DBFileGet(i)
                tmpV8CB0Record = V8DatabaseDB.V5CB0DBRec
                ' The first entry whose date and variety both match, after trimming, wins.
                If Trim(tmpV8CB0Record.DBIS8(IndexDate)) = thisSetYear And Trim(tmpV8CB0Record.DBIS8(IndexVariety)) = thisSetVariety Then
                    Return tmpV8CB0Record.DBIL(15)
                End If
            Next i
        Catch MyErr As Exception
        End Try
    End Function

    ''' <summary>
    ''' Fills the item's blank text fields from its entry (same catalogue number) in the standard
    ''' database file of its series, and saves the item.
    ''' </summary>
    Private Sub ProcMergeStdDB(ByVal nRec As Long)
        Dim i As Long
        Dim k As Integer
        Try
            ' The catalogue number in DBIL(15) picks the standard file. An empty name or a missing
            ' file leaves the record unsaved.
            CoinFileName = ValueDB.GetValueFileName(V8CB0Record.DBIL(15), "Coin")
            If CoinFileName = "" OrElse Not File.Exists(MainDir & "StdDB\United States Coin\" & Trim(CoinFileName) & ".ty8") Then Exit Sub
            V8DatabaseDB.MainDir = MainDir & "StdDB\United States Coin\"
            V8DatabaseDB.FileExt = ".ty8"
            V8DatabaseDB.FileName = Trim(CoinFileName)
            V8DatabaseDB.DB_V5CB0DBInit()
            ' Only the first entry with the same catalogue number is merged. With no such entry
            ' the item is not saved.
            For i = 4 To V8DatabaseDB.DBInfo.DBNumRecords - 1 Step 2
                V8DatabaseDB.DBFileGet(i)
                tmpV8CB0Record = V8DatabaseDB.V5CB0DBRec
                If tmpV8CB0Record.DBIL(15) = V8CB0Record.DBIL(15) Then
                    ' k runs to the end of DBIS32. Each other array is bound-checked before use,
                    ' so arrays of different lengths are filled only up to their own ends.
                    For k = 0 To UBound(V8CB0Record.DBIS32)
                        ' Only fields that are blank after trimming are filled, so text the user
                        ' entered is never overwritten.
                        If k <= UBound(V8CB0Record.DBIS8) AndAlso Trim(V8CB0Record.DBIS8(k)) = "" Then V8CB0Record.DBIS8(k) = tmpV8CB0Record.DBIS8(k)
                        If k <= UBound(V8CB0Record.DBIS12) AndAlso Trim(V8CB0Record.DBIS12(k)) = "" Then V8CB0Record.DBIS12(k) = tmpV8CB0Record.DBIS12(k)
                        If k <= UBound(V8CB0Record.DBIS16) AndAlso Trim(V8CB0Record.DBIS16(k)) = "" Then V8CB0Record.DBIS16(k) = tmpV8CB0Record.DBIS16(k)
                        If Trim(V8CB0Record.DBIS32(k)) = "" Then V8CB0Record.DBIS32(k) = tmpV8CB0Record.DBIS32(k)
                        If k <= UBound(V8CB0Record.DBIS64) AndAlso Trim(V8CB0Record.DBIS64(k)) = "" Then V8CB0Record.DBIS64(k) = tmpV8CB0Record.DBIS64(k)
                        If k <= UBound(V8CB0Record.DBIS128) AndAlso Trim(V8CB0Record.DBIS128(k)) = "" Then V8CB0Record.DBIS128(k) = tmpV8CB0Record.DBIS128(k)
                    Next k
                    V8CollectDB.DBFilePut(nRec, V8CB0Record, V8CB1Record)
                    Exit Sub
                End If
            Next i
        Catch MyErr As Exception
        End Try
    End Sub

    ''' <summary>
    ''' "InProcess" counts an item whose Insured for value is above zero, with its lot value and
    ''' insured sum; "Present" stores the totals as the user's scheduled insurance and closes.
    ''' </summary>
    Private Sub ProcInsurance(ByVal nRec As Long, ByVal Mode As String)
        Dim IndexInsured As Integer
        Try
            Select Case Mode
                Case "InProcess"
                    ' The index is looked up again for every record. A collection with no "Insured
                    ' for" field (index below 0) adds nothing.
                    IndexInsured = V8CollDef.GetIndexes("Insured for")
                    If IndexInsured >= 0 AndAlso V8CB0Record.DBIC(IndexInsured) > 0 Then
                        ' Slot 0 of the shared totals holds the count, the lot values and the
                        ' insured amounts across every collection processed in the run.
                        tempQtys(0) = tempQtys(0) + 1
                        tempValsC(0) = tempValsC(0) + V8CB0Record.DBICCalc(IndexLotValue)
                        tempCosts(0) = tempCosts(0) + V8CB0Record.DBIC(IndexInsured)
                    End If
                Case "Present"
                    ' The lot-value total goes to IScheduledAmount and the insured total to
                    ' IScheduledValue.
                    DBPrefRec.IScheduledPieces = tempQtys(0)
                    DBPrefRec.IScheduledAmount = tempValsC(0)
                    DBPrefRec.IScheduledValue = tempCosts(0)
                    DBPrefs.DBFilePut(MyUserIndex, DBPrefRec)
                    Me.Close()
            End Select
        Catch MyErr As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Hands out inventory numbers in DBIL(0) from the running counter MyStartNum, in record order,
    ''' and saves every record. "Present" reports the next free number through UpdateUniqueMax and
    ''' closes the form.
    ''' </summary>
    Private Sub ProcInventoryCode(ByVal nRec As Long, ByVal Mode As String, ByVal CollName As String)
        Try
            Select Case Mode
                Case "InProcess"
                    Select Case MyInventoryAssignMode
                        ' Example: MyStartNum 100 and three items give 100, 101 and 102, and the
                        ' counter ends at 103.
                        Case "C"    'Change to new number
                            V8CB0Record.DBIL(0) = MyStartNum
                            MyStartNum = MyStartNum + 1
                            V8CB0Record.DBIS16(IndexInventoryCode) = CollName
                        Case "D"    'Change if old number exists
                            If V8CB0Record.DBIL(0) = 0 Then
                                V8CB0Record.DBIL(0) = MyStartNum
                                MyStartNum = MyStartNum + 1
                                V8CB0Record.DBIS16(IndexInventoryCode) = CollName
                            End If
                        ' Takes the number back from the DBIL slot at IndexHSRec when it holds
                        ' one. The counter is then lifted past every number seen. Items numbered
                        ' 5, 12 and 7 with a counter of 1 leave it at 13.
                        Case "H", "h"    'Repair from history
                            'Need for repair over time?
                            If IndexHSRec > 0 Then
                                If V8CB0Record.DBIL(IndexHSRec) > 0 Then
                                    V8CB0Record.DBIL(0) = V8CB0Record.DBIL(IndexHSRec)
                                End If
                                If IndexInventoryCode >= 0 Then
                                    V8CB0Record.DBIS16(IndexInventoryCode) = CollName
                                End If
                            End If
                            'Need for repair at end?
                            If MyStartNum <= V8CB0Record.DBIL(0) Then
                                MyStartNum = V8CB0Record.DBIL(0) + 1
                            End If
                        ' "U" and "V" number items like "C" and "D" but leave the inventory code
                        ' text unchanged.
                        Case "U"    'Change for all
                            V8CB0Record.DBIL(0) = MyStartNum
                            MyStartNum = MyStartNum + 1
                        Case "V"    'Change if zero (No value)
                            If V8CB0Record.DBIL(0) = 0 Then
                                V8CB0Record.DBIL(0) = MyStartNum
                                MyStartNum = MyStartNum + 1
                            End If
                        Case Else
                            'No change at this point
                    End Select
                    ' The record is saved even when the mode made no change.
                    V8CollectDB.DBFilePut(nRec, V8CB0Record, V8CB1Record)
                Case "Present"
                    RaiseEvent UpdateUniqueMax(MyStartNum)
                    Me.Close()
                Case Else
                    'No Change.
            End Select
        Catch MyErr As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Adds the ten collection header totals into gblGrandTotals. The sums carry over between
    ''' calls, so each collection in a run adds to the same totals.
    ''' </summary>
    Private Sub ProcGrandTotals(ByVal nRec As Long)
        Dim X As Integer
        'Accumulate Totals

        Try
            For X = 0 To 9
                gblGrandTotals(X) = gblGrandTotals(X) + V8CollectHeader.CollectTotals(X)
            Next X
        Catch MyErr As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lets several collections be selected at once, and a click on any cell selects its whole row.
    ''' </summary>
    Private Sub UGCollections_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs)
        e.Layout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended
        e.Layout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
    End Sub


    ''' <summary>
    ''' Runs the path-replacement pass after checking both path boxes. A path longer than five
    ''' characters that starts with "enter" (case matters) is taken as the unchanged prompt and
    ''' stops the run.
    ''' </summary>
    Private Sub UltraButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton1.Click
        MyOldPath = Trim(UTEOldPath.Text)
        MyNewPath = Trim(UTENewPath.Text)
        ULStatus3.Visible = True
        ULStatus3.Refresh()
        If Len(MyNewPath) > 5 Then
            If Mid(MyNewPath, 1, 5) = "enter" Then
                MsgBox("Please enter a new path!")
                Exit Sub
            End If
        End If
        If Len(MyOldPath) > 5 Then
            If Mid(MyOldPath, 1, 5) = "enter" Then
                MsgBox("Please enter an old path!")
                Exit Sub
            End If
        End If
        ' The form's caption is passed to the analyzer.
        UniversalDataAnalyzer(Me.Text)
        ULStatus3.Visible = False
        ULStatus3.Refresh()

    End Sub

    ''' <summary>
    ''' Runs the analysis, then records this month and year as the time history was taken. It saves
    ''' the preferences and closes.
    ''' </summary>
    Private Sub UBAutoHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UniversalDataAnalyzer(Me.Text)
        DBPrefRec.HistoryTakenMonth = Today.Month
        DBPrefRec.HistoryTakenYear = Today.Year
        DBPrefs.DBFilePut(MyUserIndex, DBPrefRec)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each of the three want-list buttons sets the caller and function before UBAnalyze runs. Each
    ''' clears the first 256 slots of the shared totals, so no figures from a previous run are
    ''' carried in.
    ''' </summary>
    Private Sub UBGraphWantList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBGraphWantList.Click
        MyAnalyzeCaller = "Want"
        ULUpdateWant.Visible = True
        ULUpdateWant.Refresh()
        MyAnalyzerFunction = "Graph"
        For X As Integer = 0 To 255
            tempContainers(0) = ""
            tempValsC(X) = 0
            tempCosts(X) = 0
            tempQtys(X) = 0
            tempQtysD(X) = 0
        Next X
        UBAnalyze()
        ULUpdateWant.Visible = False
        ULUpdateWant.Refresh()
    End Sub

    ''' <summary>
    ''' Same steps as the graph button, with the "Display" function.
    ''' </summary>
    Private Sub UBWantListDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBWantListDisplay.Click
        MyAnalyzeCaller = "Want"
        MyAnalyzerFunction = "Display"
        ULUpdateWant.Visible = True
        ULUpdateWant.Refresh()
        For X As Integer = 0 To 255
            tempContainers(0) = ""
            tempValsC(X) = 0
            tempCosts(X) = 0
            tempQtys(X) = 0
            tempQtysD(X) = 0
        Next X
        UBAnalyze()
        ULUpdateWant.Visible = False
        ULUpdateWant.Refresh()
    End Sub

    ''' <summary>
    ''' Same steps as the graph button, with the "Print" function.
    ''' </summary>
    Private Sub UBPrintWantList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBPrintWantList.Click
        MyAnalyzeCaller = "Want"
        ULUpdateWant.Visible = True
        ULUpdateWant.Refresh()
        MyAnalyzerFunction = "Print"
        For X As Integer = 0 To 255
            tempContainers(0) = ""
            tempValsC(X) = 0
            tempCosts(X) = 0
            tempQtys(X) = 0
            tempQtysD(X) = 0
        Next X
        UBAnalyze()
        ULUpdateWant.Visible = False
        ULUpdateWant.Refresh()
    End Sub

    ''' <summary>
    ''' A value that cannot be read keeps the previous MyBudget.
    ''' </summary>
    Private Sub UTEBudget_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles UTEBudget.LostFocus
        Try
            MyBudget = Me.UTEBudget.Value
        Catch MyErr As Exception
        End Try
    End Sub

    ''' <summary>
    ''' "Initialize" builds the four result columns. "InProcess" adds one row per wanted item with
    ''' its target grade, target cost and current market value. "Present" trims the list when its
    ''' total cost reaches the budget.
    ''' </summary>
    Private Sub ProcAnalyzeWant(ByVal nRec As Long, ByVal Mode As String)
        Dim X, Y, Z As Integer
        Dim GradeSought As String
        Dim SeriesYear As String
        Dim ThisCost As Double
        Dim ThisBudget As Double = Me.UTEBudget.Value
        Dim ThisSum As Double = 0
        Dim ThisCurrentMarketValue As Decimal
        Dim ThisCollNumber As Long
        Try
            Select Case Mode
                Case "Present"
                    'Check for budget and size
                    For X = 0 To UDSResults.Rows.Count - 1
                        ' Sums the Target Cost column, which holds the text written in the
                        ' "$#,##0.00" format.
                        ThisSum = ThisSum + Val(Format(UDSResults.Rows(X).GetCellValue(2), "General Number"))
                    Next X
                    ' A total below the budget keeps the list as it is. Equal to the budget counts
                    ' as over.
                    If ThisSum < ThisBudget Then
                        Exit Sub
                    End If

                    'Over budget clean the list
                    Select Case UOptWantList.CheckedIndex
                        Case 0
                        ' Drops each single item whose cost is above the budget, wherever it sits.
                        ' The remaining total may still be over the budget.
                        Case 1  'Items over the budget
                            For X = UDSResults.Rows.Count - 1 To 0 Step -1
                                If Val(Format(UDSResults.Rows(X).GetCellValue(2), "General Number")) > (UTEBudget.Value) Then
                                    UDSResults.Rows.RemoveAt(X)
                                End If
                            Next X
                        ' Removes the dearest item one at a time until the total falls below the
                        ' budget. Example: costs 50, 30 and 20 with budget 60 give a sum of 100,
                        ' and removing 50 leaves 50, so the loop stops.
                        Case 2  'Most Expensive Items
                            Z = UDSResults.Rows.Count
                            For Y = 1 To Z
                                ThisSum = ThisSum - DeleteWant("M")
                                If ThisSum < ThisBudget Then
                                    Exit Sub
                                End If
                            Next Y
                        ' Removes the cheapest item first. With the same figures, removing 20
                        ' leaves 80 and removing 30 leaves 50, where it stops.
                        Case 3  'Least Everything
                            Z = UDSResults.Rows.Count
                            For Y = 1 To Z
                                ThisSum = ThisSum - DeleteWant("L")
                                If ThisSum < ThisBudget Then
                                    Exit Sub
                                End If
                            Next Y
                    End Select

                Case "Initialize"

                    UDSResults.Reset()
                    UDSResults.Band.Columns.Add("Item")
                    ' The grid's column widths and alignment are set as each column is added to
                    ' the data source.
                    UltraGrid1.DisplayLayout.Bands(0).Columns(0).Width = 300
                    UDSResults.Band.Columns.Add("Target Grade")
                    UDSResults.Band.Columns.Add("Target Cost")
                    UDSResults.Band.Columns.Add("Current Market Value")
                    UltraGrid1.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                    UltraGrid1.DisplayLayout.Bands(0).Columns(2).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                    UltraGrid1.DisplayLayout.Bands(0).Columns(3).CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
                    UDSResults.Rows.Clear()

                Case "InProcess"
                    ' An item is wanted when any ticked option holds for it. Ticked options are
                    ' joined with OR.
                    MyAnalyzerInclude = False
                    If UCEWantOption0.Checked And (Trim(V8CB0Record.DBIS12(IndexGrade)) = "") Then
                        MyAnalyzerInclude = True
                    End If

                    If UCEWantOption1.Checked And (Trim(V8CB0Record.DBIL(IndexQty)) = 0) Then
                        MyAnalyzerInclude = True
                    End If

                    If UCEWantOption2.Checked And (IndexWant >= 0) Then
                        If Trim(V8CB0Record.DB0Bool(IndexWant)) Then
                            MyAnalyzerInclude = True
                        End If
                    End If

                    If UCEWantOption3.Checked And (Trim(V8CollectDB.FileName) = "Want List") Then
                        MyAnalyzerInclude = True
                    End If

                    'Check for want list inclusion
                    If MyAnalyzerInclude Then
                        GradeSought = Trim(V8CB0Record.DBIS12(IndexGradeSought))
                        ' No space is placed between the date and the mint mark, so the label
                        ' reads as type, space, then date and mint mark joined.
                        SeriesYear = Trim(V8CB0Record.DBIS32(IndexCoinType)) & " " & Trim(V8CB0Record.DBIS8(IndexDate)) & Trim(V8CB0Record.DBIS32(IndexMM))
                        ThisCost = V8CB0Record.DBIC(IndexTargetCost)
                        UDSResults.Rows.Add()
                        UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(0, SeriesYear)
                        UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(2, Format(ThisCost, "$#,##0.00"))
                        UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(1, GradeSought)
                        ThisCurrentMarketValue = 0
                        ThisCollNumber = V8CB0Record.DBIL(15)
                        Me.DBValue.CurrentCollectible = "Coin"
                        DBValue.MainDir = MainDir
                        ' Looks up the value of the item's catalogue number at the grade sought.
                        ' GradeResult is written into the Current Market Value column.
                        DBValue.DBGetValue(ThisCollNumber, "", GradeSought, "", "", "", "", False)
                        ThisCurrentMarketValue = Me.DBValue.GradeResult
                        UDSResults.Rows(UDSResults.Rows.Count - 1).SetCellValue(3, Format(ThisCurrentMarketValue, "$#,##0.00"))
                    End If
            End Select
        Catch MyErr As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Scans the Target Cost column for the lowest ("L") or highest ("M") value, removes that row
    ''' and returns its cost. The comparison is strict, so among equal costs the earliest row is
    ''' removed. The table must hold at least one row.
    ''' </summary>
    Private Function DeleteWant(ByVal Mode As String) As Double
        Dim Y As Integer
        Dim ThisSum, LastSum As Double
        Dim PickedRow As Integer = 0
        LastSum = Val(Format(UDSResults.Rows(0).GetCellValue(2), "General Number"))
        For Y = 1 To UDSResults.Rows.Count - 1
            ThisSum = Val(Format(UDSResults.Rows(Y).GetCellValue(2), "General Number"))
            If Mode = "L" And ThisSum < LastSum Then
                PickedRow = Y
                LastSum = ThisSum
            ElseIf Mode = "M" And ThisSum > LastSum Then
                PickedRow = Y
                LastSum = ThisSum
            End If
        Next Y
        UDSResults.Rows.RemoveAt(PickedRow)
        DeleteWant = LastSum
    End Function
End Class
