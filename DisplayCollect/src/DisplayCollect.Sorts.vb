' Applies the user's chosen sort and group-by columns to the grid and saves those choices in the
' collection file's header. UpdateSortsOnGrid reads five sort selectors and five direction
' checkboxes into the shared fields CurrentSortNames and MyCollectDirection/MyCollectDir1–4, then
' rebuilds the grid's sort list. SaveCollectionHeader reads the stored header, overwrites its
' sort, group, direction and display fields from those same shared fields, and writes it back. It
' therefore saves whatever UpdateSortsOnGrid last stored. Both methods catch all errors and report
' them through ErrorMessage without stopping.
Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

    '******************************************************************************
    '* Name:       UpdateSortsOnGrid
    '* Parameters: None
    '* Returns:    Nothing
    '* Description:
    '******************************************************************************
    Private Sub UpdateSortsOnGrid()

        Try

            ' When this flag is set, the grid's current sorts and the stored names and directions
            ' are left exactly as they were.
            If disableSortUpdate = True Then
                Exit Sub
            End If

            ' Clearing first stops sorts from an earlier call from piling up. It also drops
            ' group-by columns, because they live in the same SortedColumns collection.
            UltraGrid1.Rows.Band.SortedColumns.Clear() 'set no sort
            ' These names are kept in the shared array so SaveCollectionHeader can write them to
            ' the header.
            CurrentSortNames(0) = UCMainSort.Text
            CurrentSortNames(1) = UCSecSort1.Text
            CurrentSortNames(2) = UCSecSort2.Text
            CurrentSortNames(3) = UCSecSort3.Text
            CurrentSortNames(4) = UCSecSort4.Text

            ' Directions use 1 for ascending and 2 for descending, which matches the grid's
            ' SortIndicator values. The header stores the same codes.
            MyCollectDirection = 1 'assume ascending.
            If UCESortDirection.Checked = True Then
                MyCollectDirection = 2 'set descending MyCollectDirection.
            End If

            MyCollectDir1 = 1
            If UCESortDir1.Checked = True Then
                MyCollectDir1 = 2
            End If

            MyCollectDir2 = 1
            If UCESortDir2.Checked = True Then
                MyCollectDir2 = 2
            End If

            MyCollectDir3 = 1
            If UCESortDir3.Checked = True Then
                MyCollectDir3 = 2
            End If

            MyCollectDir4 = 1
            If UCESortDir4.Checked = True Then
                MyCollectDir4 = 2
            End If

            ' Y runs from 0 to 4, one pass per selector slot. Columns are added in slot order, so
            ' the main sort has the highest priority.
            Dim Y As Short = 0
            Do
                ' A name that matches no grid column, such as a blank selector, is skipped. The
                ' remaining sorts keep their relative order, so slots 0, 2 and 3 become priorities
                ' one to three.
                If UltraGrid1.Rows.Band.Columns.Exists(CurrentSortNames(Y)) = True Then 'does column exist in the display
                    'create sort using a name
                    UltraGrid1.Rows.Band.SortedColumns.Add(CurrentSortNames(Y), False, False) ' create column as sorted
                    ' Y chooses which direction field applies. For example, Y = 2 uses
                    ' MyCollectDir2.
                    If Y = 0 Then
                        UltraGrid1.Rows.Band.SortedColumns(CurrentSortNames(Y)).SortIndicator = MyCollectDirection
                    End If
                    If Y = 1 Then
                        UltraGrid1.Rows.Band.SortedColumns(CurrentSortNames(Y)).SortIndicator = MyCollectDir1
                    End If
                    If Y = 2 Then
                        UltraGrid1.Rows.Band.SortedColumns(CurrentSortNames(Y)).SortIndicator = MyCollectDir2
                    End If
                    If Y = 3 Then
                        UltraGrid1.Rows.Band.SortedColumns(CurrentSortNames(Y)).SortIndicator = MyCollectDir3
                    End If
                    If Y = 4 Then
                        UltraGrid1.Rows.Band.SortedColumns(CurrentSortNames(Y)).SortIndicator = MyCollectDir4
                    End If
                End If

                ' Group names are handled in the same pass. They are added with groupBy set to
                ' True and are always ascending, since no direction is applied to them.
                If UltraGrid1.Rows.Band.Columns.Exists(CurrentGroupNames(Y)) = True Then 'does column exist in the display
                    'create sort using a name
                    UltraGrid1.Rows.Band.SortedColumns.Add(CurrentGroupNames(Y), False, True) ' create column as sorted
                End If
                Y = Y + 1
            Loop Until Y > 4
        Catch ex As Exception
            ' The location text is prefixed to the exception message so the silent log shows which
            ' routine failed.
            ErrorMessage.ErrorCaller = "DisplayCollect:Update Sorts On Grid " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

    End Sub

    '******************************************************************************
    '* Name:       SaveCollectionHeader
    '* Parameters: None
    '* Returns:    Nothing
    '* Description:
    '******************************************************************************
    Private Sub SaveCollectionHeader()

        Try
            'check if database or check list
            Select Case MyListingType
                ' Database listings live in a fixed standard folder. FileExt is not set on this
                ' branch, so the extension already held by V8CollectDB is used.
                Case "Database"
                    V8CollectDB.MainDir = GblMainDirectory & "StdDB\United States Coin\"
                Case Else
                    ' Other listings sit in the group's subfolder under the data directory and use
                    ' the .cl8 extension.
                    V8CollectDB.MainDir = GblDataDirectory & MyGroupFolder & "\" 'assign sub group path if needed.
                    V8CollectDB.FileExt = ".cl8" 'all data files use the special coll8 bank.
            End Select
            V8CollectDB.FileName = RealCollectionName
            ' The header is read before it is changed, so any fields not assigned below keep their
            ' stored values.
            V8CollectDB.DB_V5CB0DBInit()
            V8CollectDB.DBFileGetHdr() 'get header info

            V8CollectHeader = V8CollectDB.CollectHeaderDBRec
            V8CollectHeader.ExcludeFromTotals = MyCollectExclude 'save total flag
            V8CollectHeader.CollectibleTypeName = CurrentCollectible ' get name from combo selection
            V8CollectHeader.CollectDisplayFormat = MyCurrentListingFormat ' set format name

            ' If a CurrentSortNums entry cannot be converted, CInt throws. The Catch then reports
            ' the error and the header is not written.
            V8CollectHeader.CollectSortNums(0) = CInt(CurrentSortNums(0))
            V8CollectHeader.CollectSortNums(1) = CInt(CurrentSortNums(1))
            V8CollectHeader.CollectSortNums(2) = CInt(CurrentSortNums(2))
            V8CollectHeader.CollectSortNums(3) = CInt(CurrentSortNums(3))
            V8CollectHeader.CollectSortNums(4) = CInt(CurrentSortNums(4))
            V8CollectHeader.CollectSortNames(0) = CurrentSortNames(0)
            V8CollectHeader.CollectSortNames(1) = CurrentSortNames(1)
            V8CollectHeader.CollectSortNames(2) = CurrentSortNames(2)
            V8CollectHeader.CollectSortNames(3) = CurrentSortNames(3)
            V8CollectHeader.CollectSortNames(4) = CurrentSortNames(4)

            V8CollectHeader.CollectGroupNames(0) = CurrentGroupNames(0)
            V8CollectHeader.CollectGroupNames(1) = CurrentGroupNames(1)
            V8CollectHeader.CollectGroupNames(2) = CurrentGroupNames(2)
            V8CollectHeader.CollectGroupNames(3) = CurrentGroupNames(3)
            V8CollectHeader.CollectGroupNames(4) = CurrentGroupNames(4)
            ' These codes come from UpdateSortsOnGrid. If that method has not run, or exited early
            ' because of disableSortUpdate, earlier values are saved instead.
            V8CollectHeader.CollectDirection = MyCollectDirection ' save sort direction
            V8CollectHeader.CollectDirection1 = MyCollectDir1
            V8CollectHeader.CollectDirection2 = MyCollectDir2
            V8CollectHeader.CollectDirection3 = MyCollectDir3
            V8CollectHeader.CollectDirection4 = MyCollectDir4

            ' This writes the whole modified header record back to the file in one call.
            V8CollectDB.DBFilePutHdr(V8CollectHeader) 'update header info

        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:Save Collection Header " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

    End Sub

End Class
