' Refreshes and moves records of the collection shown in UltraGrid1. UpdateOneRow rereads the
' record behind the active grid row through V8CollectDB and rewrites the matching UDSCollect row
' column by column. It uses UDSCollectible, reached through fieldRef, as a map giving each
' column's field type (cell 5) and storage slot (cell 6). The group-move handler moves the whole
' .cl8 file into another group folder and closes the form. MoveToSelect copies the selected
' records into another collection of the same type, deletes them here, recomputes totals on both
' sides and reloads the grid. Both move handlers catch their failures and report them through
' ErrorMessage.
Option Strict Off
Option Explicit On
Imports DisplayWin
Imports DBSupportV8
Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' Rebuilds one data-source row from the stored record, so the grid shows current values after
    ''' that record is edited. Any exception is swallowed with no message, and columns already
    ''' written keep their new values.
    ''' </summary>
    Public Sub UpdateOneRow()
        Dim MyFieldType As Integer
        Dim DateCandidate As Date
        Dim CurrencyCandidate As Decimal
        Dim LongCandidate As Long
        Dim StringCandidate As String
        Dim i, j As Integer
        Dim LookingIn As String, GetIt As Integer
        Try
            ' The active row's cell 0 holds the record number and cell 1 a second key. Both must
            ' match for a UDSCollect row to be chosen. If no row matches, j keeps its starting
            ' value of 0.
            GetIt = Val(UltraGrid1.ActiveRow.Cells(0).Text)
            LookingIn = UltraGrid1.ActiveRow.Cells(1).Text
            For i = 0 To UDSCollect.Rows.Count - 1
                If GetIt = UDSCollect.Rows(i).GetCellValue(0) And LookingIn = UDSCollect.Rows(i).GetCellValue(1) Then
                    j = i
                    Exit For
                End If
            Next i
            ' The record is fetched by number, and its two parts (CB0 fixed fields, CB1 extra
            ' fields) are copied out before any column is read.
            V8CollectDB.DBFileGet(Val(UltraGrid1.ActiveRow.Cells(0).Text))
            V8CB0Record = V8CollectDB.V5CB0DBRec
            V8CB1Record = V8CollectDB.V5CB1DBRec
            StringCandidate = ""
            ' Columns 0 and 1 are the key columns set above, so the rewrite starts at column 2.
            ' For each column, cell 5 of the mapped UDSCollectible row gives the field type and
            ' cell 6 gives the index into the matching record array.
            For i = 2 To UDSCollect.Band.Columns.Count - 1
                MyFieldType = UDSCollectible.Rows(fieldRef(i)).GetCellValue(5)
                Select Case MyFieldType
                    Case 1, 13
                        LongCandidate = V8CB0Record.DBIL(UDSCollectible.Rows(fieldRef(i)).GetCellValue(6))
                    Case 2
                        CurrencyCandidate = V8CB0Record.DBIC(UDSCollectible.Rows(fieldRef(i)).GetCellValue(6))
                    Case 3
                        StringCandidate = V8CB0Record.DBIS8(UDSCollectible.Rows(fieldRef(i)).GetCellValue(6))
                    Case 4
                        StringCandidate = V8CB0Record.DBIS12(UDSCollectible.Rows(fieldRef(i)).GetCellValue(6))
                    Case 5
                        StringCandidate = V8CB0Record.DBIS32(UDSCollectible.Rows(fieldRef(i)).GetCellValue(6))
                    Case 6
                        StringCandidate = V8CB0Record.DBIS64(UDSCollectible.Rows(fieldRef(i)).GetCellValue(6))
                    Case 7
                        StringCandidate = V8CB0Record.DBIS128(UDSCollectible.Rows(fieldRef(i)).GetCellValue(6))
                    Case 8
                        StringCandidate = V8CB0Record.DBIS256(UDSCollectible.Rows(fieldRef(i)).GetCellValue(6))
                    Case 9
                        StringCandidate = V8CB0Record.DBIS512(UDSCollectible.Rows(fieldRef(i)).GetCellValue(6))
                    Case 11
                        StringCandidate = V8CB0Record.DBIS16(UDSCollectible.Rows(fieldRef(i)).GetCellValue(6))
                        ' Only for the inventory-code slot with auto ID on, the record's DBIL(0)
                        ' number is attached. For example, a stored "ABC" with DBIL(0) = 42
                        ' becomes "ABC-42", or just "42" when DefAutoPrefix is 2.
                        If MyInventoryCode = UDSCollectible.Rows(fieldRef(i)).GetCellValue(6) And DBPrefRec.DefAutoID = True Then
                            If DBPrefRec.DefAutoPrefix <> 2 Then
                                StringCandidate = Trim(StringCandidate) & "-" & Format(V8CB0Record.DBIL(0), "#0")
                            Else
                                StringCandidate = Format(V8CB0Record.DBIL(0), "#0")
                            End If
                        End If
                    Case 12
                        DateCandidate = V8CB0Record.DB0Date(UDSCollectible.Rows(fieldRef(i)).GetCellValue(6))
                    Case 14
                        If V8CB0Record.DB0Bool(UDSCollectible.Rows(fieldRef(i)).GetCellValue(6)) = True Then
                            StringCandidate = "True"
                        Else
                            StringCandidate = "False"
                        End If
                    Case 16
                        ' Types 16 and 2016 read DBIS32 at a shifted slot. For stored index 3,
                        ' type 16 reads DBIS32(23) and type 2016 reads DBIS32(27).
                        StringCandidate = Trim(V8CB0Record.DBIS32(UDSCollectible.Rows(fieldRef(i)).GetCellValue(6) + 20))
                    Case 2016
                        StringCandidate = Trim(V8CB0Record.DBIS32(UDSCollectible.Rows(fieldRef(i)).GetCellValue(6) + 24))
                    Case 17
                        CurrencyCandidate = V8CB0Record.DBICCalc(UDSCollectible.Rows(fieldRef(i)).GetCellValue(6))
                    Case 19 'Video Pathname
                        StringCandidate = V8CB1Record.DBIS64Pic(UDSCollectible.Rows(fieldRef(i)).GetCellValue(6))
                    Case 33 'Note
                        StringCandidate = V8CB1Record.DBISNote
                    Case 20 'Notes placed in the variable length file
                        StringCandidate = V8CB1Record.DBIS1024(UDSCollectible.Rows(fieldRef(i)).GetCellValue(6))
                    Case 30 'Estate 32 field
                        StringCandidate = V8CB1Record.DBIEstate32(UDSCollectible.Rows(fieldRef(i)).GetCellValue(6))
                    Case 31 'Estate Boolean
                        If V8CB1Record.IEstateBool(UDSCollectible.Rows(fieldRef(i)).GetCellValue(6)) Then
                            StringCandidate = "True"
                        Else
                            StringCandidate = "False"
                        End If
                    Case 32 'Children Collections
                        StringCandidate = V8CB1Record.IChildren(UDSCollectible.Rows(fieldRef(i)).GetCellValue(6))
                    Case 34
                        StringCandidate = V8CB1Record.DBISNotePlus
                    Case Else
                        StringCandidate = ""
                End Select
                ' The second pass decides what goes into the cell. Numeric and date types store
                ' their typed value rather than text, so the grid can sort and total them. The
                ' remaining types store the string built above.
                Select Case MyFieldType
                    Case 1, 13
                        StringCandidate = Format(LongCandidate, "#,##0")
                        UDSCollect.Rows(j).SetCellValue(i, LongCandidate)
                    Case 12 'date
                        ' 30 Dec 1899, the OLE Automation zero date, is treated as no date, and
                        ' the cell is cleared rather than showing that date.
                        If DateCandidate = New Date(1899, 12, 30) Then
                            UDSCollect.Rows(j).SetCellValue(i, Nothing)
                        Else
                            UDSCollect.Rows(j).SetCellValue(i, DateCandidate)
                        End If
                    ' Currency and calculated fields go into the cell as the raw Decimal, whatever
                    ' RepPLFormat holds for this column.
                    Case 2, 17 'currency
                        Select Case V8ListingRecord.RepPLFormat(i)
                            Case 0
                                StringCandidate = Format(CurrencyCandidate, "#,##0")
                            Case 1
                                StringCandidate = Format(CurrencyCandidate, "#0.00%")
                            Case 2
                                StringCandidate = Format(CurrencyCandidate, "$#,##0.00")
                            Case 3
                                StringCandidate = Format(CurrencyCandidate, "#,##0")  'instead of # of Sig.Digits
                            Case Else
                                StringCandidate = Format(CurrencyCandidate, "$#,##0.00")
                        End Select
                        UDSCollect.Rows(j).SetCellValue(i, CurrencyCandidate)
                    Case Else
                        UDSCollect.Rows(j).SetCellValue(i, StringCandidate)
                End Select
            Next i
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Moves the whole collection file into the group named by the clicked menu item, after a guard
    ''' and a confirmation.
    ''' </summary>
    Private Sub MoveCollectionMenuItem1_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MoveCollectionMenuItem1.DropDownItemClicked
        Dim GroupName As String = ""
        Dim Answer As Integer
        Try
            GroupName = e.ClickedItem.Text
            Me.MoveCollectionMenuItem1.HideDropDown()
            ' Both names are trimmed before comparing, so padding differences cannot let a
            ' collection be moved onto its own folder.
            If Trim(GroupName) = Trim(MyGroupFolder) Then
                MsgBox("You cannot move a collection to the same Group!")
                Exit Sub
            End If
            Answer = MsgBox("Are you sure you want to move this collection to group: " & GroupName & "?", vbYesNo)
            If Answer <> vbYes Then
                Exit Sub
            End If
            ' File.Move throws if the target file already exists. The Catch then reports the error
            ' and leaves the form open.
            System.IO.File.Move(GblDataDirectory & MyGroupFolder & "\" & RealCollectionName & ".cl8", GblDataDirectory & GroupName & "\" & RealCollectionName & ".cl8")
            ' Listeners get the old group, the new group and the collection name, so they can
            ' update their view before this form closes.
            RaiseEvent UpdateUBar(MyGroupFolder, GroupName, RealCollectionName)
            Me.Close()  'Moving the collection means closing the display of it if it's on display, since this procedure can be accessed from the explorer
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "Display Collect-Move Collection to Group " & GroupName & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Moves the selected grid items into another collection. The records are copied to the target
    ''' first, and the originals are deleted only after every copy succeeded. An exception during
    ''' copying therefore leaves this collection intact.
    ''' </summary>
    Private Sub MoveToSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MoveToolStripMenuItem1.DropDownItemClicked
        Dim Moving As Boolean
        Dim ItemMenu, DestGroupName, DestCollection As String
        Dim i As Integer
        Dim CollectionItemNumber As Long
        Dim GroupNameFound As Boolean
        Dim MyCB0Record As V5DB0.V5CB0DBRecord
        Dim MyCB1Record As V5DB0.V5CB1DBRecord
        Dim MyDestination, MySource As V5DB0
        Dim MyCHData, MyCHData1 As V5DB0.CollectHeaderDBRecord
        Dim j, n As Integer
        Try
            ItemMenu = e.ClickedItem.Text
            Me.ItemsMenuItem.HideDropDown()
            GroupNameFound = False
            DestGroupName = ""
            DestCollection = ""
            ' The menu text has the form "Group:Collection". Characters before the first colon
            ' form the group and the rest forms the collection, with any further colons dropped.
            ' For example, "Coins:US Mint" gives group "Coins" and collection "US Mint".
            For i = 1 To Len(ItemMenu)
                If Mid(ItemMenu, i, 1) = ":" Then
                    GroupNameFound = True
                ElseIf GroupNameFound = False Then
                    DestGroupName = DestGroupName & Mid(ItemMenu, i, 1)
                Else
                    DestCollection = DestCollection & Mid(ItemMenu, i, 1)
                End If
            Next i
            ' The collection names are compared trimmed but the group names untrimmed, so both
            ' must match for the move to be refused.
            If Trim(DestCollection) = Trim(RealCollectionName) And DestGroupName = MyGroupFolder Then
                MsgBox("You cannot move items to the same collection!", vbOKOnly)
                Exit Sub
            End If
            n = MsgBox("Are you sure you want to move the selected items to collection: " & DestCollection & "?", vbYesNo)
            If n <> vbYes Then Exit Sub  'will exit if the answer is 'No'
            MyDestination = New V5DB0
            MySource = New V5DB0
            ' The record structures hold arrays that must be sized before use. The bounds are
            ' inclusive, so DBIL(15) gives 16 slots and CollectParameters(31) gives 32.
            ReDim MyCHData.CollectSortNames(4), MyCHData.CollectGroupNames(4)
            ReDim MyCHData.CollectParameters(31), MyCHData.CollectSortNums(4), MyCHData.CollectTotals(31), MyCHData.CollectPars(15)
            ReDim MyCHData1.CollectSortNames(4), MyCHData1.CollectGroupNames(4)
            ReDim MyCHData1.CollectParameters(31), MyCHData1.CollectSortNums(4), MyCHData1.CollectTotals(31), MyCHData1.CollectPars(15)
            ReDim MyCB0Record.DBIL(15), MyCB0Record.DBIC(15), MyCB0Record.DBICCalc(15), MyCB0Record.DB0Date(15), MyCB0Record.DB0Bool(15)
            ReDim MyCB0Record.DBIS8(11), MyCB0Record.DBIS12(11), MyCB0Record.DBIS16(19), MyCB0Record.DBIS32(35), MyCB0Record.DBIS64(11), MyCB0Record.DBIS128(11), MyCB0Record.DBIS256(7), MyCB0Record.DBIS512(5), MyCB0Record.DBICValHistory(15), MyCB0Record.DBICValDelta(15), MyCB0Record.DBICValFlag(15)
            ReDim MyCB0Record.DBIBullionPars(1)
            ReDim MyCB1Record.DBIEstate32(31)
            ReDim MyCB1Record.DBIS64Pic(19)
            ReDim MyCB1Record.DBISAL(23)
            ReDim MyCB1Record.DBIS1024(2)
            ReDim MyCB1Record.ISAS(23)
            ReDim MyCB1Record.IArrowX(23)
            ReDim MyCB1Record.IArrowY(23)
            ReDim MyCB1Record.IArrowP(23)
            ReDim MyCB1Record.IArrowA(23)
            ReDim MyCB1Record.IEstateBool(31)
            ReDim MyCB1Record.IChildren(31)
            ' Going by what each object opens, MyDestination is this collection (the items'
            ' origin) and MySource is the chosen target.
            MyDestination.MainDir = GblDataDirectory & MyGroupFolder & "\"
            MySource.MainDir = GblDataDirectory & DestGroupName & "\"
            MyDestination.FileExt = ".cl8"
            MySource.FileName = DestCollection
            MySource.FileExt = ".cl8"
            MySource.DB_V5CB0DBInit() 'Initializing the record sizes
            MyDestination.FileName = RealCollectionName
            MyDestination.DB_V5CB0DBInit() 'Initializing the record sizes
            MyDestination.DBFileGetHdr() 'gets the header
            MyCHData = MyDestination.CollectHeaderDBRec
            MySource.DBFileGetHdr() 'this is the destination, gets it's header into MyCHData1
            MyCHData1 = MySource.CollectHeaderDBRec
            ' Moving between collection types is refused. Their field layouts come from the type,
            ' so records would land in the wrong slots.
            If Trim(MyCHData.CollectType) <> Trim(MyCHData1.CollectType) Then
                MsgBox("You cannot move items to a collection of a different type!, move is canceled.")
                Exit Sub
            End If
            Moving = False
            Me.Cursor = Cursors.WaitCursor
            j = 0
            ' Top-level rows are copied when selected and visible. For group-by rows, only their
            ' first child band is scanned for selected, visible rows. j counts the copied records.
            For CollectionItemNumber = 0 To UltraGrid1.Rows.Count - 1
                If UltraGrid1.Rows(CollectionItemNumber).Selected = True And UltraGrid1.Rows(CollectionItemNumber).Hidden = False Then
                    j = j + 1
                    MyDestination.DBFileGet(UltraGrid1.Rows(CollectionItemNumber).Cells(0).Text)
                    MyCB0Record = MyDestination.V5CB0DBRec
                    MyCB1Record = MyDestination.V5CB1DBRec
                    MySource.AddRec(MyCB0Record, MyCB1Record)
                ElseIf UltraGrid1.Rows(CollectionItemNumber).IsGroupByRow Then
                    For n = 0 To UltraGrid1.Rows(CollectionItemNumber).ChildBands(0).Rows.Count - 1
                        If UltraGrid1.Rows(CollectionItemNumber).ChildBands(0).Rows(n).Selected = True And UltraGrid1.Rows(CollectionItemNumber).ChildBands(0).Rows(n).Hidden = False Then
                            j = j + 1
                            MyDestination.DBFileGet(UltraGrid1.Rows(CollectionItemNumber).ChildBands(0).Rows(n).Cells(0).Text)
                            MyCB0Record = MyDestination.V5CB0DBRec
                            MyCB1Record = MyDestination.V5CB1DBRec
                            MySource.AddRec(MyCB0Record, MyCB1Record)
                        End If
                    Next n
                End If
            Next CollectionItemNumber
            ' Diagnostic mode above 1 logs the copied-record count silently.
            If DBPrefRec.DefDiagMode > 1 Then
                ErrorMessage.ErrorCaller = "Diagnostic-Moving Items: " & Format(j, "#0")
                ErrorMessage.DisplaySilentMsg(1, 0)
            End If
            ' IndexFieldType is read straight after the Cost lookup, before the Quantity and Lot
            ' Value lookups, and is kept in MyCostType as well.
            MySource.CostTotalIndex = V8CollDef.GetIndexes("Cost")
            MySource.CostTotalType = V8CollDef.IndexFieldType
            MyCostType = V8CollDef.IndexFieldType
            MySource.QtyTotalIndex = V8CollDef.GetIndexes("Quantity")
            MySource.ValueTotalIndex = V8CollDef.GetIndexes("Lot Value")
            MySource.UpdateTotals()
            ' The target's totals are brought up to date before listeners are told it changed.
            RaiseEvent UpdateDestination(Me, ItemMenu)
            ' Deletion uses the same selection test as the copy loop, so the same records are
            ' marked. Marking comes first, and DeleteMarkedRecords then removes them in one pass.
            For CollectionItemNumber = UltraGrid1.Rows.Count - 1 To 0 Step -1
                If UltraGrid1.Rows(CollectionItemNumber).Selected = True And UltraGrid1.Rows(CollectionItemNumber).Hidden = False Then
                    MyDestination.MarkRecordForDelete(UltraGrid1.Rows(CollectionItemNumber).Cells(0).Text)
                ElseIf UltraGrid1.Rows(CollectionItemNumber).IsGroupByRow Then
                    For n = UltraGrid1.Rows(CollectionItemNumber).ChildBands(0).Rows.Count - 1 To 0 Step -1
                        If UltraGrid1.Rows(CollectionItemNumber).ChildBands(0).Rows(n).Selected = True And UltraGrid1.Rows(CollectionItemNumber).ChildBands(0).Rows(n).Hidden = False Then
                            MyDestination.MarkRecordForDelete(UltraGrid1.Rows(CollectionItemNumber).ChildBands(0).Rows(n).Cells(0).Text)
                        End If
                    Next n
                End If
            Next CollectionItemNumber
            If DBPrefRec.DefDiagMode > 1 Then
                ErrorMessage.ErrorCaller = "Diagnostic-After Move preparing to delete originals"
                ErrorMessage.DisplaySilentMsg(1, 0)
            End If
            MyDestination.DeleteMarkedRecords()
            If DBPrefRec.DefDiagMode > 1 Then
                ErrorMessage.ErrorCaller = "Diagnostic-Deletion of originals completed"
                ErrorMessage.DisplaySilentMsg(1, 0)
            End If
            ' This collection's totals are recomputed after the deletion, using the same index
            ' lookups as for the target.
            MyDestination.CostTotalIndex = V8CollDef.GetIndexes("Cost")
            MyDestination.CostTotalType = V8CollDef.IndexFieldType
            MyCostType = V8CollDef.IndexFieldType
            MyDestination.QtyTotalIndex = V8CollDef.GetIndexes("Quantity")
            MyDestination.ValueTotalIndex = V8CollDef.GetIndexes("Lot Value")
            MyDestination.UpdateTotals()  'need to update totals to check them for accuracy
            ' The "Search" collection is excluded from the grand-totals update.
            If RealCollectionName <> "Search" Then RaiseEvent UpdateGrandTotals(Me, RealCollectionName, CurrentCollectible)
            ' The collection is reloaded so the grid no longer shows the moved rows.
            LoadCollection("Header", "N")
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            ' The wait cursor is reset here as well, because an exception skips the reset at the
            ' end of the Try block.
            Me.Cursor = Cursors.Arrow
            ErrorMessage.ErrorCaller = "Display Collect-Move to Collection " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Clears only the grid's row selection; the data is unchanged.
    ''' </summary>
    Public Sub ClearSelectedItems()
        Me.UltraGrid1.Selected.Rows.Clear()
    End Sub
End Class
