' Runs the edit commands of the collection grid: Modify All, adding an item from the entry tabs,
' Delete and Copy. Modify All loads each selected row's record into the shared
' V8CB0Record/V8CB1Record buffers, runs every non-blank entry control through SetFieldValue, and
' writes the buffers back. AddItemsFromTabs fills the same buffers from every control, gives them
' a unique item number, and appends or inserts them. Delete saves selected records to the undo
' store, marks them, and removes them in one pass. Copy writes selected records into the Edit99
' file. Add, Delete and Modify All finish by reloading the grid through LoadCollection.
Option Strict Off
Option Explicit On

Imports System.Math
Imports DBSupportV8.V5DB0
Imports DBSupportV8.Defaults

Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

    'Make a user specifiable change for modify all
    Private Sub ModifyAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifyAllToolStripMenuItem.Click
        Dim de As DataEntryBase
        Dim MyType As String
        Dim ENBig As DataEnterBig
        Dim EN As DataEnter
        Dim EDAT As DataDate
        Dim ECHK As DataCheck
        Dim ECMB As DataCombo
        Dim ECMBC As DataCombo
        Dim X As Long
        Dim MyRecNum As Long

        ' Errors while setting the path are swallowed, so the virtual-collection check below still
        ' runs.
        Try
            ' Points the shared collection database at the current group folder with the .cl8
            ' extension.
            V8CollectDB.MainDir = GblDataDirectory & MyGroupFolder & "\"
            V8CollectDB.FileExt = ".cl8"
        Catch ex As Exception

        End Try
        Try
            ' Search and print listings are virtual, so their rows do not belong to one real
            ' collection file.
            If VirtualCollection = True Then
                MsgBox("Modify All is only for real collections, not search or print reports!")
                Return
            End If
            If DBPrefRec.DefDiagMode > 1 Then
                ErrorMessage.ErrorCaller = "Diagnostic-Modify All"
                ErrorMessage.DisplaySilentMsg(1, 0)
            End If
            ' Only top-level grid rows are checked here; child rows under group-by rows are not
            ' visited by this loop.
            For X = 0 To UltraGrid1.Rows.Count - 1
                If UltraGrid1.Rows(X).Selected = True And UltraGrid1.Rows(X).Hidden = False Then
                    ' Cell 1 holds the row's file name, and the database is re-initialised for
                    ' each row before its record is read.
                    V8CollectDB.FileName = Trim(UltraGrid1.Rows(X).Cells(1).Text)
                    V8CollectDB.DB_V5CB0DBInit()
                    ' Cell 0 holds the record number; Val yields 0 for text that does not start
                    ' with a number.
                    MyRecNum = Val(UltraGrid1.Rows(X).Cells(0).Text)
                    MyItemRecNum = MyRecNum
                    V8CollectDB.DBFileGet(MyRecNum)
                    ' Loads the record into the working buffers that the field loop edits and
                    ' DBFilePut writes back for this row.
                    V8CB0Record = V8CollectDB.V5CB0DBRec
                    V8CB1Record = V8CollectDB.V5CB1DBRec
                    Try
                        For Each de In deFields
                            MyType = de.MyType
                            Select Case MyType
                                Case "TextBoxBig"
                                    ENBig = de
                                    ' Blank text or a lone "$" means leave the field unchanged.
                                    ' Tag characters 1-4 give the data type and characters 5-12
                                    ' give the index; for example, Tag "00030012" gives type 3 and
                                    ' index 12.
                                    If Trim(ENBig.DataEntry.Text) <> "" And Trim(ENBig.DataEntry.Text) <> "$" Then
                                        SetFieldValue(MyRecNum, Val(Mid(ENBig.DataEntry.Tag, 1, 4)), Val(Mid(ENBig.DataEntry.Tag, 5, 8)), ENBig.DataEntry.Text, "")
                                    End If
                                Case "TextBox"
                                    EN = de
                                    If Trim(EN.DataEntry.Text) <> "" And Trim(EN.DataEntry.Text) <> "$" Then
                                        SetFieldValue(MyRecNum, Val(Mid(EN.DataEntry.Tag, 1, 4)), Val(Mid(EN.DataEntry.Tag, 5, 8)), EN.DataEntry.Text, "")
                                    End If
                                Case "DateBox"
                                    EDAT = de
                                    ' Only a date control that holds a value is applied, and its
                                    ' displayed text is passed on.
                                    If EDAT.DataEntry.Value <> Nothing Then
                                        SetFieldValue(MyRecNum, Val(Mid(EDAT.DataEntry.Tag, 1, 4)), Val(Mid(EDAT.DataEntry.Tag, 5, 8)), EDAT.DataEntry.Text, "")
                                    End If
                                Case "CheckBox"
                                    ECHK = de
                                    ' Only ticked boxes are applied, so Modify All can set a check
                                    ' field but never clear one.
                                    If ECHK.DataEntry.Checked = True Then
                                        SetFieldValue(MyRecNum, Val(Mid(ECHK.DataEntry.Tag, 1, 4)), Val(Mid(ECHK.DataEntry.Tag, 5, 8)), "Checked", "")
                                    End If
                                Case "Combo", "ComboBox", "ComboPlus"
                                    ECMB = de
                                    If Trim(ECMB.DataEntry.Text) <> "" And Trim(ECMB.DataEntry.Text) <> "$" Then
                                        SetFieldValue(MyRecNum, Val(Mid(ECMB.DataEntry.Tag, 1, 4)), Val(Mid(ECMB.DataEntry.Tag, 5, 8)), ECMB.DataEntry.Text, "")
                                    End If
                                Case "ComboChild"
                                    ECMBC = de
                                    If Trim(ECMBC.DataEntry.Text) <> "" And Trim(ECMBC.DataEntry.Text) <> "$" Then
                                        SetFieldValue(MyRecNum, Val(Mid(ECMBC.DataEntry.Tag, 1, 4)), Val(Mid(ECMBC.DataEntry.Tag, 5, 8)), ECMBC.DataEntry.Text, "")
                                    End If
                            End Select
                        Next de
                    Catch ex As Exception
                        ErrorMessage.ErrorCaller = "DisplayCollect:ModifyAll " & ex.Message
                        ErrorMessage.DisplaySilentMsg(1, 0)
                    End Try
                    V8CollectDB.DBFilePut(MyRecNum, V8CB0Record, V8CB1Record)
                End If
            Next X
            ' Reloads the grid so it shows the changed records.
            LoadCollection("Header", "N")
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "Display Collect-Modify All " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub

    ''' <summary>
    ''' A MyPlace below 4 appends the new item, and -2 also calls UpdateTheData("C"). Any larger
    ''' value inserts the item as a sub-item at that place.
    ''' </summary>
    Public Sub AddItemsFromTabs(ByVal MyPlace As Long)
        Dim de As DataEntryBase
        Dim MyType As String
        Dim ENBig As DataEnterBig
        Dim EN As DataEnter
        Dim EDAT As DataDate
        Dim ECHK As DataCheck
        Dim ECMB As DataCombo
        Dim ECMBC As DataCombo
        Dim MYrec As Long
        Dim MyText As String
        Dim MyValue As String
        Dim MyCounter As Integer
        Dim Prefix As String

        Try
            If VirtualCollection = True Then
                MsgBox("You may not add items to a search or report listing!")
                Return
            End If

            If DBPrefRec.DefDiagMode > 1 Then
                ErrorMessage.ErrorCaller = "Diagnostic-Add Items from Tabs"
                ErrorMessage.DisplaySilentMsg(1, 0)
            End If
            ' Uses the last record read as a template, then clears DBIL(15), picture slots 0-5,
            ' the three long strings and both notes so they are not carried into the new item.
            V8CB0Record = V8CollectDB.V5CB0DBRec
            V8CB1Record = V8CollectDB.V5CB1DBRec

            V8CB0Record.DBIL(15) = 0
            For MyCounter = 0 To 5
                V8CB1Record.DBIS64Pic(MyCounter) = ""
            Next
            V8CB1Record.DBIS1024(0) = ""
            V8CB1Record.DBIS1024(1) = ""
            V8CB1Record.DBIS1024(2) = ""
            V8CB1Record.DBISNote = ""
            V8CB1Record.DBISNotePlus = ""
            MyText = ""
            MyValue = ""
            For Each de In deFields
                MYrec = de.MyRecord
                MyType = de.MyType
                Select Case MyType
                    Case "DateBox"
                        EDAT = de
                        MyText = EDAT.DataEntry.Text
                        ' A zero date shows as 12/30/1899 and is treated as empty, so the control
                        ' is cleared.
                        If MyText = "12/30/1899" Then
                            EDAT.DataEntry.Value = Nothing
                        End If
                    Case "TextBoxBig"
                        ENBig = de
                        MyText = ENBig.DataEntry.Text
                    Case "TextBox"
                        EN = de
                        MyText = EN.DataEntry.Text
                    Case "CheckBox"
                        ECHK = de
                        ' An unticked box sends an empty string, so the field is blanked rather
                        ' than left alone.
                        If ECHK.DataEntry.Checked = True Then
                            MyText = "Checked"
                        Else
                            MyText = ""
                        End If
                    Case "Combo", "ComboBox", "ComboPlus"
                        ECMB = de
                        MyText = ECMB.DataEntry.Text
                    Case "ComboChild"
                        ECMBC = de
                        MyText = ECMBC.DataEntry.Text
                End Select
                ' Unlike Modify All, every control is passed here, including empty ones. It uses
                ' record 0 and the control's own data type and index rather than its Tag.
                SetFieldValue(0, de.MyDataType, de.MyDataIndex, MyText, MyValue)
            Next

            ' The item gets the current counter value, and the counter is then bumped. For
            ' example, with DefUniqueItemMax at 100 the item gets 100 and the event receives 101.
            V8CB0Record.DBIL(0) = DBPrefRec.DefUniqueItemMax
            DBPrefRec.DefUniqueItemMax += 1
            RaiseEvent UpdateInventoryCode(DBPrefRec.DefUniqueItemMax)
            ' Re-reads the preference record for MyUserIndex before DefAutoPrefix is checked.
            DBPrefs.DBFileGet(MyUserIndex)
            Prefix = ""
            If DBPrefRec.DefAutoPrefix = 1 Then
                ' The prefix is the first four characters of the collection name, or the whole
                ' name if it is shorter. For example, "Morgan Dollars" gives "Morg".
                If Len(RealCollectionName) > 4 Then
                    Prefix = (Mid(RealCollectionName, 1, 4))
                Else
                    Prefix = RealCollectionName
                End If
            End If
            ' A negative MyInventoryCode means there is no inventory-code field to fill.
            If MyInventoryCode >= 0 Then V8CB0Record.DBIS16(MyInventoryCode) = Prefix
            If MyPlace < 4 Then
                V8CollectDB.AddRec(V8CB0Record, V8CB1Record)
                If MyPlace = -2 Then UpdateTheData("C")
            Else
                V8CollectDB.InsertSubItem(MyPlace, V8CB0Record, V8CB1Record)
            End If
            ' Totals are rebuilt from the Cost, Quantity and Lot Value columns. IndexFieldType is
            ' read straight after the Cost lookup and before the other two lookups.
            V8CollectDB.CostTotalIndex = V8CollDef.GetIndexes("Cost")
            V8CollectDB.CostTotalType = V8CollDef.IndexFieldType
            MyCostType = V8CollDef.IndexFieldType
            V8CollectDB.QtyTotalIndex = V8CollDef.GetIndexes("Quantity")
            V8CollectDB.ValueTotalIndex = V8CollDef.GetIndexes("Lot Value")
            V8CollectDB.UpdateTotals()

            ' The grand-totals event is skipped for a collection named "Search".
            If RealCollectionName <> "Search" Then RaiseEvent UpdateGrandTotals(Me, RealCollectionName, CurrentCollectible)
            LoadCollection("Header", "N")
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "Display Collect-Adding Items from Tabs " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Dim X As Long
        ' Uses its own database instance, pointed at the standard United States Coin type database
        ' (.ty8) for database listings, or at the group's collection file otherwise.
        Dim V10SearchDB As DBSupportV8.V5DB0 = New DBSupportV8.V5DB0
        Dim ret As Integer
        Dim TmpCount As Integer
        Dim XC As Integer

        Try
            If VirtualCollection = True Then
                MsgBox("Deleting coins from  the search or print windows is not currently supported, please open the collection containing the coins to be deleted and delete them there!")
                Return
            End If
            ' MsgBox returns 1 for OK, and every other answer cancels the delete.
            ret = MsgBox("Are you sure you want to delete the selected items? Click on Cancel if you do NOT wish to delete the items.", MsgBoxStyle.OkCancel)
            If ret <> 1 Then Return

            Select Case MyListingType
                Case "Database"
                    V10SearchDB.MainDir = GblMainDirectory & "StdDB\" & "United States Coin" & "\"
                    V10SearchDB.FileExt = ".ty8"
                Case Else
                    V10SearchDB.MainDir = GblDataDirectory & MyGroupFolder & "\"
                    V10SearchDB.FileExt = ".cl8"
            End Select
            ' When undo is enabled, the undo store is set to 4 records before the deleted records
            ' are added to it.
            If MyDisableUndo = False Then V8UnDoDB.SetNumRecords(4)
            V10SearchDB.FileName = RealCollectionName
            V10SearchDB.DB_V5CB0DBInit()
            Me.Cursor = Cursors.WaitCursor
            TmpCount = 0
            ' Records are only marked inside this loop and removed together by DeleteMarkedRecords
            ' afterwards. This way each record number read from cell 0 refers to the file as it
            ' stood before any deletion.
            For X = UltraGrid1.Rows.Count - 1 To 0 Step -1
                If UltraGrid1.Rows(X).Selected = True And UltraGrid1.Rows(X).Hidden = False Then
                    TmpCount += 1
                    ' Cell 0 text is passed straight as the record number and relies on implicit
                    ' conversion under Option Strict Off.
                    V10SearchDB.DBFileGet(UltraGrid1.Rows(X).Cells(0).Text)
                    V8CB0Record = V10SearchDB.V5CB0DBRec
                    V8CB1Record = V10SearchDB.V5CB1DBRec
                    ' The record is copied to the undo store before it is marked, so Undo can
                    ' restore it.
                    If MyDisableUndo = False Then V8UnDoDB.AddRec(V8CB0Record, V8CB1Record)
                    V10SearchDB.MarkRecordForDelete(UltraGrid1.Rows(X).Cells(0).Text)
                Else
                    ' Selected, visible child rows under a group-by row are deleted too, but
                    ' TmpCount counts only top-level rows.
                    If UltraGrid1.Rows(X).IsGroupByRow = True Then
                        For XC = UltraGrid1.Rows(X).ChildBands(0).Rows.Count - 1 To 0 Step -1
                            If UltraGrid1.Rows(X).ChildBands(0).Rows(XC).Selected = True And UltraGrid1.Rows(X).ChildBands(0).Rows(XC).Hidden = False Then
                                V10SearchDB.DBFileGet(UltraGrid1.Rows(X).ChildBands(0).Rows(XC).Cells(0).Text)
                                V8CB0Record = V10SearchDB.V5CB0DBRec
                                V8CB1Record = V10SearchDB.V5CB1DBRec
                                If MyDisableUndo = False Then V8UnDoDB.AddRec(V8CB0Record, V8CB1Record)
                                V10SearchDB.MarkRecordForDelete(UltraGrid1.Rows(X).ChildBands(0).Rows(XC).Cells(0).Text)
                            End If
                        Next
                    End If
                End If
            Next X
            If DBPrefRec.DefDiagMode > 1 Then
                ' The diagnostic count covers top-level selected rows only.
                ErrorMessage.ErrorCaller = "Diagnostic-Deleting Items: " & Format(TmpCount, "#0")
                ErrorMessage.DisplaySilentMsg(1, 0)
            End If
            V10SearchDB.DeleteMarkedRecords()
            ' Turns on the Undo Deletions menu once the marked records are gone.
            mnuUndoDels.Enabled = True
            V10SearchDB.CostTotalIndex = V8CollDef.GetIndexes("Cost")
            V10SearchDB.CostTotalType = V8CollDef.IndexFieldType
            MyCostType = V8CollDef.IndexFieldType
            V10SearchDB.QtyTotalIndex = V8CollDef.GetIndexes("Quantity")
            V10SearchDB.ValueTotalIndex = V8CollDef.GetIndexes("Lot Value")
            ' Recomputes the collection totals the same way as when an item is added.
            V10SearchDB.UpdateTotals()
            If RealCollectionName <> "Search" Then RaiseEvent UpdateGrandTotals(Me, RealCollectionName, CurrentCollectible)
            LoadCollection("Header", "N")
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:Delete " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
            ' Restores the cursor on failure, because the success path never reaches its own
            ' reset.
            Me.Cursor = Cursors.Arrow
        End Try
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Dim X As Long
        Dim TmpCB0Rec As DBSupportV8.V5DB0.V5CB0DBRecord
        Dim TmpCB1Rec As DBSupportV8.V5DB0.V5CB1DBRecord
        Dim V10SearchDB As DBSupportV8.V5DB0 = New DBSupportV8.V5DB0
        Dim TempDB As DBSupportV8.V5DB0 = New DBSupportV8.V5DB0
        Dim HdrRec As DBSupportV8.V5DB0.CollectHeaderDBRecord
        ' Arrays are declared by upper bound, so New String(4) holds five items. These buffers
        ' must exist before the header and records are assigned.
        HdrRec.CollectSortNames = New String(4) {}
        HdrRec.CollectGroupNames = New String(4) {}
        HdrRec.CollectSortNums = New Integer(4) {}
        HdrRec.CollectPars = New Double(15) {}
        HdrRec.CollectParameters = New String(31) {}
        HdrRec.CollectTotals = New Double(31) {}

        ' Record arrays are sized the same way; for example, DBIS16 gets 20 slots (0-19).
        TmpCB0Rec.DBIL = New Integer(15) {}
        TmpCB0Rec.DBIC = New Decimal(15) {}
        TmpCB0Rec.DBICCalc = New Decimal(15) {}
        TmpCB0Rec.DB0Date = New Date(15) {}
        TmpCB0Rec.DB0Bool = New Boolean(15) {}
        TmpCB0Rec.DBIS8 = New String(11) {}
        TmpCB0Rec.DBIS12 = New String(11) {}
        TmpCB0Rec.DBIS16 = New String(19) {}
        TmpCB0Rec.DBIS32 = New String(35) {}
        TmpCB0Rec.DBIS64 = New String(11) {}
        TmpCB0Rec.DBIS128 = New String(11) {}
        TmpCB0Rec.DBIS256 = New String(7) {}
        TmpCB0Rec.DBIS512 = New String(5) {}
        TmpCB0Rec.DBICValHistory = New Decimal(15) {}
        TmpCB0Rec.DBICValDelta = New Decimal(15) {}
        TmpCB0Rec.DBICValFlag = New Boolean(15) {}
        TmpCB0Rec.DBIBullionPars = New String(1) {}
        TmpCB1Rec.DBIEstate32 = New String(31) {}
        TmpCB1Rec.DBIS64Pic = New String(19) {}
        TmpCB1Rec.DBISAL = New String(23) {}
        TmpCB1Rec.DBIS1024 = New String(2) {}
        TmpCB1Rec.ISAS = New Integer(23) {}
        TmpCB1Rec.IArrowX = New Single(23) {}
        TmpCB1Rec.IArrowY = New Single(23) {}
        TmpCB1Rec.IArrowP = New Integer(23) {}
        TmpCB1Rec.IArrowA = New Boolean(23) {}
        TmpCB1Rec.IEstateBool = New Boolean(31) {}
        TmpCB1Rec.IChildren = New Integer(31) {}

        Try
            If VirtualCollection = True Then
                MsgBox("Copying coins from  the search or print windows is not currently supported, please open the collection containing the coins to be copied and copy them there!")
                Return
            End If
            If DBPrefRec.DefDiagMode > 1 Then
                ErrorMessage.ErrorCaller = "Diagnostic-Copy Items"
                ErrorMessage.DisplaySilentMsg(1, 0)
            End If
            Select Case MyListingType
                Case "Database"
                    V10SearchDB.MainDir = GblMainDirectory & "StdDB\" & "United States Coin" & "\"
                    V10SearchDB.FileExt = ".ty8"
                Case Else
                    V10SearchDB.MainDir = GblDataDirectory & MyGroupFolder & "\"
                    V10SearchDB.FileExt = ".cl8"
            End Select

            ' Edit99 in the main directory receives the copied items.
            TempDB.FileName = "Edit99"
            TempDB.MainDir = GblMainDirectory
            TempDB.FileExt = ".cl8"
            TempDB.DB_V5CB0DBInit()

            V10SearchDB.FileName = RealCollectionName
            V10SearchDB.DB_V5CB0DBInit()
            ' Copies the source collection's header into Edit99, giving it the same header before
            ' any records are added.
            V10SearchDB.DBFileGetHdr()
            HdrRec = V10SearchDB.CollectHeaderDBRec
            TempDB.DBFilePutHdr(HdrRec)
            ' The record count is set to 4 after the header is written and before any records are
            ' added.
            TempDB.DBInfo.DBNumRecords = 4
            Dim GotCurrent As Boolean
            Dim XC As Integer
            GotCurrent = False
            ' Top-level rows are copied in grid order, while the children of a group-by row are
            ' visited from last to first.
            For X = 0 To UltraGrid1.Rows.Count - 1
                If UltraGrid1.Rows(X).Selected = True And UltraGrid1.Rows(X).Hidden = False Then
                    V10SearchDB.DBFileGet(UltraGrid1.Rows(X).Cells(0).Text)
                    TmpCB0Rec = V10SearchDB.V5CB0DBRec
                    TmpCB1Rec = V10SearchDB.V5CB1DBRec
                    ' Each selected record is read from the source file and then added to Edit99.
                    TempDB.AddRec(TmpCB0Rec, TmpCB1Rec)
                Else
                    If UltraGrid1.Rows(X).IsGroupByRow = True Then
                        For XC = UltraGrid1.Rows(X).ChildBands(0).Rows.Count - 1 To 0 Step -1
                            If UltraGrid1.Rows(X).ChildBands(0).Rows(XC).Selected = True And UltraGrid1.Rows(X).ChildBands(0).Rows(XC).Hidden = False Then
                                V10SearchDB.DBFileGet(UltraGrid1.Rows(X).ChildBands(0).Rows(XC).Cells(0).Text)
                                TmpCB0Rec = V10SearchDB.V5CB0DBRec
                                TmpCB1Rec = V10SearchDB.V5CB1DBRec
                                TempDB.AddRec(TmpCB0Rec, TmpCB1Rec)
                            End If
                        Next
                    End If
                End If
            Next X
        Catch ex As Exception
            ' On failure the message is shown silently, and records already added to Edit99 stay
            ' there.
            ErrorMessage.ErrorCaller = "DisplayCollect:Copy " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub
End Class
