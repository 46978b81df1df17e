' Lets the user edit the saved listing formats that control how the collection grid is shown and
' printed, and sets the keyboard tab order of the data-entry controls. The current format is held
' in V8ListingRecord as parallel slot arrays (caption, color, alignment, format, type, index,
' combo index, record, length). A grid column at index c maps to slot c-1, and slot 0 is used as
' scratch space during column moves. Most handlers follow the same order: change V8ListingRecord,
' write it with V8ListingFormat.DBFilePut at MyListingRecNum, then call LoadListingFormat and
' LoadCollection to rebuild the grid. Exceptions are caught and ignored throughout, so a failing
' step ends its handler without a message.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.Printing
Imports Infragistics.Documents.Excel
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports DBSupportV8


Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' Gives each data-entry control a TabIndex of (group + 1) * 100 + position. Column 4 of a
    ''' UDSCollectible row picks the group (0 to 2). Within a group, rows are ordered by a primary
    ''' key, values within 10 of each other are merged into one band, and each band is then ordered
    ''' by a secondary key. For example, the second control of group 1 gets 201.
    ''' </summary>
    Private Sub SetTabOrder()
        Dim Pos1 As Integer
        Dim Pos2 As Integer
        Dim Pos3 As Integer
        ' The arrays hold indexes 0 to 100, so each group can record at most 101 controls.
        Dim DoChange() As Integer = New Integer(100) {}
        Dim ChangeRow() As Integer = New Integer(100) {}
        Dim RowNumber() As Integer = New Integer(100) {}
        Dim CtrlNumber As Integer
        Dim Highest As Integer
        Dim Count As Integer
        Dim LowIndex As Integer
        Dim LowValue As Integer
        Try
            For CtrlNumber = 0 To 2
                Count = 0
                For Pos1 = 0 To UDSCollections.Rows.Count - 1
                    If UDSCollectible.Rows(Pos1).GetCellValue(4) = CtrlNumber Then
                        RowNumber(Count) = Pos1
                        ' Column 8 decides which pair of cells supplies the keys. When it is 2,
                        ' cells 12 and 13 are used; otherwise cells 19 and 18 are used, in that
                        ' role order.
                        If UDSCollectible.Rows(Pos1).GetCellValue(8) = 2 Then
                            DoChange(Count) = UDSCollectible.Rows(Pos1).GetCellValue(12)
                            ChangeRow(Count) = UDSCollectible.Rows(Pos1).GetCellValue(13)
                        Else
                            ChangeRow(Count) = UDSCollectible.Rows(Pos1).GetCellValue(18)
                            DoChange(Count) = UDSCollectible.Rows(Pos1).GetCellValue(19)
                        End If
                        Count += 1
                        ' After 100 is reached, each further matching row overwrites slot 100, so
                        ' only the last of those rows is kept.
                        If Count > 100 Then Count = 100
                    End If
                Next Pos1
                ' Bubble sort on DoChange. RowNumber and ChangeRow are swapped in step so the
                ' three arrays stay aligned by entry.
                For Pos1 = 0 To Count - 2
                    For Pos2 = 0 To Count - 2 - Pos1
                        If DoChange(Pos2 + 1) < DoChange(Pos2) Then
                            Highest = DoChange(Pos2 + 1)
                            DoChange(Pos2 + 1) = DoChange(Pos2)
                            DoChange(Pos2) = Highest
                            Highest = RowNumber(Pos2 + 1)
                            RowNumber(Pos2 + 1) = RowNumber(Pos2)
                            RowNumber(Pos2) = Highest
                            Highest = ChangeRow(Pos2 + 1)
                            ChangeRow(Pos2 + 1) = ChangeRow(Pos2)
                            ChangeRow(Pos2) = Highest
                        End If
                    Next Pos2
                Next Pos1
                ' Snaps each value to the current band start when it lies within ±10 of it;
                ' otherwise the value starts a new band. Sorted 100, 105, 112, 130 becomes 100,
                ' 100, 112, 130, because 112 is more than 10 above the start 100.
                Highest = DoChange(0)
                For Pos1 = 1 To Count - 1
                    If DoChange(Pos1) <= Highest + 10 AndAlso DoChange(Pos1) >= Highest - 10 Then
                        DoChange(Pos1) = Highest
                    Else
                        Highest = DoChange(Pos1)
                    End If
                Next Pos1
                LowIndex = 0
                LowValue = 0
                Highest = DoChange(0)
                ' Pos1 runs one past the last entry so that the final band is also closed and
                ' sorted. OrElse stops DoChange(Count) from being compared on that last pass.
                For Pos1 = 1 To Count
                    If Pos1 = Count OrElse DoChange(Pos1) <> Highest Then
                        ' Bubble-sorts the band LowIndex..Pos1-1 by ChangeRow. Swapping DoChange
                        ' inside the band has no effect because every value in a band is equal.
                        For Pos2 = LowIndex To Pos1 - 2
                            For Pos3 = LowIndex To Pos1 - 2
                                If ChangeRow(Pos3 + 1) < ChangeRow(Pos3) Then
                                    Highest = DoChange(Pos3 + 1)
                                    DoChange(Pos3 + 1) = DoChange(Pos3)
                                    DoChange(Pos3) = Highest
                                    Highest = RowNumber(Pos3 + 1)
                                    RowNumber(Pos3 + 1) = RowNumber(Pos3)
                                    RowNumber(Pos3) = Highest
                                    Highest = ChangeRow(Pos3 + 1)
                                    ChangeRow(Pos3 + 1) = ChangeRow(Pos3)
                                    ChangeRow(Pos3) = Highest
                                End If
                            Next Pos3
                        Next Pos2
                        LowIndex = Pos1
                        Highest = DoChange(Pos1)
                    End If
                Next Pos1
                ' Stores the computed tab index in cell 21 of each row, in sorted order.
                For Pos1 = 0 To Count - 1
                    UDSCollectible.Rows(RowNumber(Pos1)).SetCellValue(21, (CtrlNumber + 1) * 100 + Pos1)
                Next Pos1
            Next CtrlNumber
            Dim TempCtrl As New DataEntryBase
            Dim FldNum As Integer
            ' MyRecord is the UDSCollectible row of each control. The control is cast to its
            ' concrete class so its inner DataEntry control gets the stored TabIndex. ImageBox and
            ' RTFBox controls are left unchanged.
            For Each TempCtrl In deFields
                FldNum = TempCtrl.MyRecord
                Select Case TempCtrl.MyType
                    Case "TextBox"
                        Dim TempText As New DataEnter
                        TempText = TempCtrl
                        TempText.DataEntry.TabIndex = UDSCollectible.Rows(FldNum).GetCellValue(21)
                    Case "TextBoxBig"
                        Dim TempText As New DataEnterBig
                        TempText = TempCtrl
                        TempText.DataEntry.TabIndex = UDSCollectible.Rows(FldNum).GetCellValue(21)
                    Case "CheckBox"
                        Dim TempCheck As New DataCheck
                        TempCheck = TempCtrl
                        TempCheck.DataEntry.TabIndex = UDSCollectible.Rows(FldNum).GetCellValue(21)
                    Case "ComboBox", "ComboPlus"
                        Dim TempCombo As New DataCombo
                        TempCombo = TempCtrl
                        TempCombo.DataEntry.TabIndex = UDSCollectible.Rows(FldNum).GetCellValue(21)
                    Case "ImageBox"
                        Continue For
                    Case "RTFBox"
                End Select
            Next TempCtrl
            ' Every child combo is treated as a DataCombo and gets its tab index from its own
            ' record row.
            For Each TempCtrl In deChildCombos
                FldNum = TempCtrl.MyRecord
                Dim TempCombo As New DataCombo
                TempCombo = TempCtrl
                TempCombo.DataEntry.TabIndex = UDSCollectible.Rows(FldNum).GetCellValue(21)
            Next TempCtrl
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UltraGrid1_AfterColPosChanged1(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterColPosChangedEventArgs) Handles UltraGrid1.AfterColPosChanged
        ' LoadingGrid blocks re-entry, because the LoadCollection reload at the end can raise this
        ' event again.
        If LoadingGrid Then Exit Sub
        LoadingGrid = True
        Dim ColNum3 As Integer
        Dim Move As Integer
        Dim ColChanges As Integer
        Dim ColName As String
        Dim NextCount As Integer
        Dim Found As Boolean
        Try
            ' Column index c maps to slot c-1. The new VisiblePosition p means the moved entry
            ' should end up in slot p-1.
            ColName = DirectCast(e.ColumnHeaders(0), Infragistics.Win.UltraWinGrid.HeaderBase).Caption
            ColNum3 = DirectCast(e.ColumnHeaders(0), Infragistics.Win.UltraWinGrid.HeaderBase).Column.Index
            If e.PosChanged = PosChanged.Moved Then
                Move = e.ColumnHeaders(0).VisiblePosition
                ' Moving right, for example from column 3 to position 5: slot 2 is saved in slot
                ' 0, slots 3 and 4 shift down to 2 and 3, and the saved entry goes to slot 4.
                If Move > ColNum3 Then
                    FieldMove(ColNum3 - 1, 0)
                    For ColChanges = ColNum3 To Move - 1
                        FieldMove(ColChanges, ColChanges - 1)
                    Next ColChanges
                    FieldMove(0, Move - 1)
                Else
                    ' Moving left, for example from column 5 to position 2: slot 1 is saved in
                    ' slot 0, slot 4 goes to slot 1, slots 3 and 2 shift up to 4 and 3, and the
                    ' saved slot 1 ends in slot 2.
                    FieldMove(Move - 1, 0)
                    FieldMove(ColNum3 - 1, Move - 1)
                    For ColChanges = ColNum3 - 2 To Move Step -1
                        FieldMove(ColChanges, ColChanges + 1)
                    Next ColChanges
                    FieldMove(0, Move)
                End If
                Found = False
                ' If any two non-empty captions of slots 1 to 7 match after the move, the method leaves
                ' without writing the record or reloading the grid.
                For ColChanges = 1 To 6
                    For NextCount = ColChanges + 1 To 7
                        If Trim(V8ListingRecord.RepPLCap(ColChanges)) <> "" AndAlso Trim(V8ListingRecord.RepPLCap(ColChanges)) = Trim(V8ListingRecord.RepPLCap(NextCount)) Then
                            Found = True
                            LoadingGrid = False
                            Exit Sub
                        End If
                    Next NextCount
                Next ColChanges
                ' The record is written and then the grid is rebuilt from it. The columns then
                ' show the new slot order instead of the grid's own rearrangement.
                If Not Found Then V8ListingFormat.DBFilePut(MyListingRecNum, V8ListingRecord)
                LoadCollection(RealCollectionName, "N")
            Else
                ' Any other position change is treated as a width change. Only columns 2 to
                ' RepNumFields+1 are saved, which keeps the write inside slots 1 to RepNumFields
                ' and leaves scratch slot 0 untouched.
                ColNum3 = DirectCast(e.ColumnHeaders(0), Infragistics.Win.UltraWinGrid.HeaderBase).Column.Index
                If ColNum3 >= 2 And ColNum3 <= (V8ListingRecord.RepNumFields + 1) Then
                    ' The width is stored in record units by dividing the pixel width by gFactor.
                    V8ListingRecord.RepPLLength(ColNum3 - 1) = UltraGrid1.DisplayLayout.Bands(0).Columns(ColNum3).Width / gFactor
                    V8ListingFormat.DBFilePut(MyListingRecNum, V8ListingRecord)
                End If
            End If
            LoadingGrid = False
        Catch ex As Exception
            ' Clears the guard on failure so later column events are not ignored forever.
            LoadingGrid = False
        End Try
    End Sub

    ''' <summary>
    ''' Copies all nine slot arrays from slot Pos2 into slot Pos1. The first argument is the source
    ''' and the second is the target. An out-of-range slot stops the copy partway through, and no
    ''' error is raised.
    ''' </summary>
    Private Sub FieldMove(ByVal Pos2 As Integer, ByVal Pos1 As Integer)
        Try
            V8ListingRecord.RepPLCap(Pos1) = V8ListingRecord.RepPLCap(Pos2)
            V8ListingRecord.RepPLColor(Pos1) = V8ListingRecord.RepPLColor(Pos2)
            V8ListingRecord.RepPLAlignment(Pos1) = V8ListingRecord.RepPLAlignment(Pos2)
            V8ListingRecord.RepPLFormat(Pos1) = V8ListingRecord.RepPLFormat(Pos2)
            V8ListingRecord.RepPLFType(Pos1) = V8ListingRecord.RepPLFType(Pos2)
            V8ListingRecord.RepPLIndex(Pos1) = V8ListingRecord.RepPLIndex(Pos2)
            V8ListingRecord.RepPLComboIndex(Pos1) = V8ListingRecord.RepPLComboIndex(Pos2)
            V8ListingRecord.RepPLRec(Pos1) = V8ListingRecord.RepPLRec(Pos2)
            V8ListingRecord.RepPLLength(Pos1) = V8ListingRecord.RepPLLength(Pos2)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub UBCloseCustomize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBCloseCustomize.Click
        UGBListFormat.Visible = False
    End Sub

    Private Sub UGBListFormat_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UGBListFormat.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then UGBListFormat.Visible = False
    End Sub

    Private Sub UGBListFormat_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UGBListFormat.MouseDown
        ' Stores the press point in group-box coordinates as the drag origin for MouseMove.
        MouseStartX = e.X
        MouseStartY = e.Y
    End Sub

    Private Sub UGBListFormat_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UGBListFormat.MouseMove
        Try
            If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
            ' Uses a 10-pixel dead zone, so small jitters during a click do not move the box.
            ' Because e.X is relative to the moved box, the start point stays valid while
            ' dragging.
            If (e.X - MouseStartX > 10) Or (MouseStartX - e.X > 10) Or (e.Y - MouseStartY > 10) Or (MouseStartY - e.Y > 10) Then
                UGBListFormat.Left = UGBListFormat.Left + e.X - MouseStartX
                UGBListFormat.Top = UGBListFormat.Top + e.Y - MouseStartY
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UCListFormatSelect_RowSelected(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles UCListFormatSelect.RowSelected
        ' DelayLoad is set while the format list is being rebuilt after a delete. This stops each
        ' row change from reloading the grid.
        If DelayLoad Then Exit Sub
        Try
            MyCurrentListingFormat = Trim(UCListFormatSelect.Text)
            LoadListingFormat(UCListFormatSelect.Text)
            ' For a normal collection the header is saved and the grid is reloaded, and the title
            ' shows the format. A virtual collection reruns its search instead.
            If Not VirtualCollection Then
                SaveCollectionHeader()
                LoadCollection("Header", "N")
                Me.Text = RealCollectionName & "  (Listing Format - " & MyCurrentListingFormat & ")"
            Else
                UBFindCollect_Click(Me, e)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UBSaveChanges_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UBSaveChanges.Click
        Try
            ' Saves the print options, then rebuilds the format and grid so the saved state is
            ' what is shown.
            SaveListingFormat()
            LoadListingFormat(UCListFormatSelect.Text)
            LoadCollection("Header", "N")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UDLFColumn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UDLFColumn.Click
        Try
            ' Writes only when the selected format name matches the record in memory. This keeps
            ' one format's settings out of another format's record.
            If UDSCollect.Band.Columns.Exists(Trim(UCListFormat.Text)) And Trim(UCListFormatSelect.Text) = Trim(V8ListingRecord.RepName) Then
                V8ListingRecord.RepPLAlignment(UDSCollect.Band.Columns(Trim(UCListFormat.Text)).Index - 1) = UOFormat.CheckedIndex
                V8ListingRecord.RepPLFormat(UDSCollect.Band.Columns(Trim(UCListFormat.Text)).Index - 1) = UODisplay.CheckedIndex
                V8ListingFormat.DBFilePut(MyListingRecNum, V8ListingRecord)
                LoadListingFormat(UCListFormatSelect.Text)
                LoadCollection("Header", "N")
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UBTotalColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBTotalColor.Click
        Try
            ColorDialog1.ShowDialog()
            ' Only V8ListingRecord is changed here. The value reaches the file the next time the
            ' whole record is written, for example by SaveListingFormat.
            V8ListingRecord.RepColors(2) = ColorDialog1.Color.ToArgb
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UBSTColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBSTColor.Click
        Try
            ColorDialog1.ShowDialog()
            V8ListingRecord.RepColors(3) = ColorDialog1.Color.ToArgb
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UBChangeFont_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UBChangeFont.Click
        Try
            FontDialog1.ShowDialog()
            V8ListingRecord.RepFontName = FontDialog1.Font.Name
            ' CInt rounds the point size to a whole number, so 9.75 is stored as 10.
            V8ListingRecord.RepFontSize = CInt(FontDialog1.Font.Size)
            V8ListingRecord.RepFontBold = FontDialog1.Font.Bold
            V8ListingRecord.RepFontItalic = FontDialog1.Font.Italic
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UBChangeColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UBChangeColor.Click
        Dim Pos As Integer
        Try
            ColorDialog1.ShowDialog()
            ' The color is applied to the slot of the column named in UCListFormat.
            ' SaveListingFormat writes it only when the selected format matches the loaded record.
            If UDSCollect.Band.Columns.Exists(Trim(UCListFormat.Text)) Then
                Pos = UDSCollect.Band.Columns(Trim(UCListFormat.Text)).Index
                V8ListingRecord.RepPLColor(UDSCollect.Band.Columns(Trim(UCListFormat.Text)).Index - 1) = ColorDialog1.Color.ToArgb
                SaveListingFormat()
            End If
            LoadListingFormat(UCListFormatSelect.Text)
            LoadCollection("Header", "N")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UCListFormat_RowSelected(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles UCListFormat.RowSelected
        Try
            ' Shows the alignment and format of the chosen column. A name that is not a grid
            ' column resets both options to the first choice.
            If UDSCollect.Band.Columns.Exists(Trim(UCListFormat.Text)) Then
                UOFormat.CheckedIndex = V8ListingRecord.RepPLAlignment(UDSCollect.Band.Columns(Trim(UCListFormat.Text)).Index - 1)
                UODisplay.CheckedIndex = V8ListingRecord.RepPLFormat(UDSCollect.Band.Columns(Trim(UCListFormat.Text)).Index - 1)
            Else
                UOFormat.CheckedIndex = 0
                UODisplay.CheckedIndex = 0
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UBAddColumn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UBAddColumn.Click
        Try
            Dim NumColumns As Integer
            ' An existing column only has its settings shown. A new name adds a data-source column
            ' and appends a slot after the last one.
            If UDSCollect.Band.Columns.Exists(Trim(UCListFormat.Text)) Then
                UOFormat.CheckedIndex = V8ListingRecord.RepPLAlignment(UDSCollect.Band.Columns(Trim(UCListFormat.Text)).Index - 1)
                UODisplay.CheckedIndex = V8ListingRecord.RepPLFormat(UDSCollect.Band.Columns(Trim(UCListFormat.Text)).Index - 1)
            Else
                UDSCollect.Band.Columns.Add(Trim(UCListFormat.Text))
                NumColumns = UDSCollect.Band.Columns(Trim((UCListFormat.Text))).Index
                ' The count is raised first, so the new entry fills the next slot. With 5 fields,
                ' slot 6 gets the caption, options, zero color and default length 1200.
                V8ListingRecord.RepNumFields += 1
                V8ListingRecord.RepPLCap(V8ListingRecord.RepNumFields) = UCListFormat.Text
                V8ListingRecord.RepPLAlignment(V8ListingRecord.RepNumFields) = UOFormat.CheckedIndex
                V8ListingRecord.RepPLFormat(V8ListingRecord.RepNumFields) = UODisplay.CheckedIndex
                V8ListingRecord.RepPLColor(V8ListingRecord.RepNumFields) = 0
                V8ListingRecord.RepPLColor(V8ListingRecord.RepNumFields) = 0
                V8ListingRecord.RepPLLength(V8ListingRecord.RepNumFields) = 1200
                V8ListingFormat.DBFilePut(MyListingRecNum, V8ListingRecord)
            End If
            LoadListingFormat(UCListFormatSelect.Text)
            LoadCollection("Header", "N")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UBLFRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UBLFRemove.Click
        Dim OldPos As Integer
        Dim NumColumns As Integer
        Dim Index As Integer
        Try
            If UDSCollect.Band.Columns.Exists(Trim(UCListFormat.Text)) Then
                OldPos = UDSCollect.Band.Columns(Trim(UCListFormat.Text)).Index
                NumColumns = UDSCollect.Band.Columns(Trim((UCListFormat.Text))).Index
                ' Shifts every later slot down by one over the removed column's slot. With 5
                ' fields, removing column 3 copies slots 3, 4 and 5 into 2, 3 and 4. Slot 5 keeps
                ' its old data but falls outside the new count of 4.
                For Index = NumColumns To V8ListingRecord.RepNumFields
                    V8ListingRecord.RepPLCap(Index - 1) = V8ListingRecord.RepPLCap(Index)
                    V8ListingRecord.RepPLColor(Index - 1) = V8ListingRecord.RepPLColor(Index)
                    V8ListingRecord.RepPLAlignment(Index - 1) = V8ListingRecord.RepPLAlignment(Index)
                    V8ListingRecord.RepPLFormat(Index - 1) = V8ListingRecord.RepPLFormat(Index)
                    V8ListingRecord.RepPLLength(Index - 1) = V8ListingRecord.RepPLLength(Index)
                    V8ListingRecord.RepPLFType(Index - 1) = V8ListingRecord.RepPLFType(Index)
                    V8ListingRecord.RepPLIndex(Index - 1) = V8ListingRecord.RepPLIndex(Index)
                    V8ListingRecord.RepPLComboIndex(Index - 1) = V8ListingRecord.RepPLComboIndex(Index)
                    V8ListingRecord.RepPLRec(Index - 1) = V8ListingRecord.RepPLRec(Index)
                Next Index
                V8ListingRecord.RepNumFields -= 1
                V8ListingFormat.DBFilePut(MyListingRecNum, V8ListingRecord)
            End If
            LoadListingFormat(UCListFormatSelect.Text)
            LoadCollection("Header", "N")
        Catch ex As Exception

        End Try
    End Sub

    Sub SaveListingFormat()
        Try
            ' Saves only when the selected format is the one loaded in V8ListingRecord. Otherwise
            ' the print options would go into the wrong record.
            If Trim(UCListFormatSelect.Text) = Trim(V8ListingRecord.RepName) Then
                V8ListingRecord.RepOrientation = UOptOrient.CheckedIndex
                V8ListingRecord.RepIncludeGrid = UChkGrid.Checked
                V8ListingRecord.RepTotalsOnly = UChkTotal.Checked
                V8ListingRecord.RepPrtHeader = Trim(UTEHeaderText.Text)
                V8ListingRecord.RepIncludePageNo = UCEPageNumber.Checked
                V8ListingFormat.DBFilePut(MyListingRecNum, V8ListingRecord)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UBAddFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBAddFormat.Click
        ' Shows the name prompt; UBOKName_Click creates the format.
        UGBGetName.Visible = True
    End Sub

    Private Sub UBOKName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBOKName.Click
        Dim Index As Integer
        Try
            ' An empty or blank name is ignored and the prompt stays open.
            If Trim(txtNewName.Text) <> "" Then
                ' The scan reads each record without replacing V8ListingRecord. The new format is
                ' a copy of the current record with the new name.
                For Index = 3 To V8ListingFormat.DBInfo.DBNumRecords - 1
                    V8ListingFormat.DBFileGet(Index)
                    If Trim(V8ListingFormat.ListFmtDBRec.RepName) = Trim(txtNewName.Text) Then
                        MsgBox("This report name is already used, please enter another!")
                        Exit Sub
                    End If
                Next Index
                Dim CurrentName As String = V8ListingRecord.RepName
                V8ListingRecord.RepName = txtNewName.Text
                V8ListingFormat.AddRec(V8ListingRecord)
                ' Adds the new name to the format selector list.
                UDSReports.Rows.Add()
                UDSReports.Rows(UDSReports.Rows.Count - 1).SetCellValue(0, Trim(V8ListingRecord.RepName))
                ' Restoring the name keeps V8ListingRecord matching the selected format, which the
                ' name checks in the save handlers rely on.
                V8ListingRecord.RepName = CurrentName
                UGBGetName.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UBDeleteFormat_Click(sender As System.Object, e As System.EventArgs) Handles UBDeleteFormat.Click
        Dim RowIndex As Long

        Try
            ' The Standard and Database formats cannot be deleted. The rest of the method also
            ' relies on Standard existing, since it reselects it.
            If Trim(UCListFormatSelect.Text) = "Standard" Or Trim(UCListFormatSelect.Text) = "Database" Then
                MsgBox("You may not delete the formats Standard or Database")
                Exit Sub
            End If
            V8ListingFormat.DeleteRec(MyListingRecNum)
            ' Blocks RowSelected reloads while the selector rows are cleared and rebuilt.
            DelayLoad = True
        Catch ex As Exception
            ' If the delete fails, the list is not rebuilt and DelayLoad stays as it was.
            Exit Sub
        End Try
        Try
            ' Removes rows from last to first so the remaining indexes stay valid.
            For RowIndex = UDSReports.Rows.Count - 1 To 0 Step -1
                UDSReports.Rows.Remove(UDSReports.Rows(RowIndex))
            Next
            ' Record n fills selector row n-3. V8ListingRecord is overwritten on each pass and is
            ' reloaded from Standard afterwards.
            For RowIndex = 3 To V8ListingFormat.DBInfo.DBNumRecords - 1
                UDSReports.Rows.Add()
                V8ListingFormat.DBFileGet(RowIndex)
                V8ListingRecord = V8ListingFormat.ListFmtDBRec
                UDSReports.Rows(RowIndex - 3).SetCellValue(0, Trim(V8ListingRecord.RepName))
            Next RowIndex
            DelayLoad = False
            UCListFormatSelect.Text = "Standard"
            LoadListingFormat(UCListFormatSelect.Text)
            LoadCollection("Header", "N")
        Catch ex As Exception
            ' Clears the flag on failure so the selector keeps responding.
            DelayLoad = False
        End Try
    End Sub


    ''' <summary>
    ''' Menu version of the selector. Unlike UCListFormatSelect_RowSelected, it saves the collection
    ''' header before checking for a virtual collection, so the header is also saved for virtual
    ''' collections.
    ''' </summary>
    Public Sub FormatSelect(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles SelectListingFormatMenuItem.DropDownItemClicked
        Try
            MyCurrentListingFormat = Trim(e.ClickedItem.Text)
            LoadListingFormat(e.ClickedItem.Text)
            SaveCollectionHeader()
            If Not VirtualCollection Then
                LoadCollection("Header", "N")
                Me.Text = RealCollectionName & "  (Listing Format - " & MyCurrentListingFormat & ")"
            Else
                UBFindCollect_Click(Me, e)
            End If
        Catch ex As Exception

        End Try
    End Sub


End Class
