' Drives the collection form's report and sort panels and a one-pass roll-up of set records.
' Report text is edited in RTBText: a load handler sets ActiveEditPart, and the save handler uses
' that value to pick which file under Reports\ gets written back. Preview and grid refresh either
' re-run the find and sort UltraGrid1, or filter UGCollections by a flag column, before handing a
' grid to UGPrintDoc. UpdateSetValues walks the collection database in groups, each a start record
' followed by child records, and folds each group's totals into its parent. LookupRecordInDatabase
' fills the shared tmpV8CB0Record/tmpV8CB1Record for that walk, and CopyToNewSubCollection writes
' the shared V8CB0Record/V8CB1Record that the walk has just loaded.
Option Strict Off
Option Explicit On
Imports Infragistics.Win.Printing
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win
Imports System
Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin


    ''' <summary>
    ''' Sets ActiveEditPart to "Header" so that UBSaveEdits_Click writes back to Header.txt. The
    ''' panels are switched before the load, so if loading fails the editor stays open with an empty
    ''' box and a silent error is reported.
    ''' </summary>
    Private Sub UBAddContentHeader_Click(sender As Object, e As System.EventArgs) Handles UBAddContentHeader.Click
        Try
            UBSaveEdits.Visible = True
            UGBReportOptions.Visible = False
            RTBText.Visible = True
            ActiveEditPart = "Header"
            RTBText.LoadFile(MyGblMainDirectory & "Reports\" & "Header.txt", RichTextBoxStreamType.PlainText)
        Catch ex As Exception
            RTBText.Text = ""
            ErrorMessage.ErrorCaller = "Generate Report-Add Content Header " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the header handler but for Title.txt. On failure it only clears the box and
    ''' reports no error.
    ''' </summary>
    Private Sub UBAddContTitle_Click(sender As Object, e As System.EventArgs) Handles UBAddContTitle.Click
        Try
            UBSaveEdits.Visible = True
            UGBReportOptions.Visible = False
            RTBText.Visible = True
            ActiveEditPart = "Title"
            RTBText.LoadFile(MyGblMainDirectory & "Reports\" & "Title.txt", RichTextBoxStreamType.PlainText)
        Catch ex As Exception
            RTBText.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Restores the options panel and saves the editor as plain text to the file matching
    ''' ActiveEditPart. A value outside the four cases hides the editor without saving anything.
    ''' </summary>
    Private Sub UBSaveEdits_Click(sender As Object, e As System.EventArgs) Handles UBSaveEdits.Click
        Try
            UBSaveEdits.Visible = False
            UGBReportOptions.Visible = True
            RTBText.Visible = False

            Select Case ActiveEditPart
                Case = "Footer"
                    RTBText.SaveFile(MyGblMainDirectory & "Reports\" & "Footer.txt", RichTextBoxStreamType.PlainText)
                Case = "Header"
                    RTBText.SaveFile(MyGblMainDirectory & "Reports\" & "Header.txt", RichTextBoxStreamType.PlainText)
                Case = "Trailer"
                    RTBText.SaveFile(MyGblMainDirectory & "Reports\" & "Trailer.txt", RichTextBoxStreamType.PlainText)
                Case = "Title"
                    RTBText.SaveFile(MyGblMainDirectory & "Reports\" & "Title.txt", RichTextBoxStreamType.PlainText)
            End Select
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "Generate Report-Saving Edits " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a print preview from one of two grids, depending on SummaryOnly, then fills the
    ''' header and footer text and the margins before showing it.
    ''' </summary>
    Private Sub UBCreate_Click(sender As Object, e As System.EventArgs) Handles UBCreate.Click
        Dim x, z As Integer
        Dim Prev As UltraPrintPreviewDialog
        Dim thisString As String

        Try
            Prev = New UltraPrintPreviewDialog
            If SummaryOnly = False Then
                ' Re-runs the find so that UltraGrid1 holds fresh rows. It then adds column 1 as
                ' an ascending sort with group-by set, and RefreshSort(True) regroups the rows
                ' before printing.
                UBFindCollect_Click(Me, e)
                UltraGrid1.DisplayLayout.Bands(0).SortedColumns.Add(UltraGrid1.DisplayLayout.Bands(0).Columns(1), False, True)
                UltraGrid1.DisplayLayout.Bands(0).SortedColumns.RefreshSort(True)
                UGPrintDoc.Grid = UltraGrid1
            Else
                ' UGCollections rows are shown or hidden by index from UDSCollections cell 1, so
                ' the grid rows and the data source rows must stay in the same order. The flag
                ' column itself is then hidden from the printout.
                For x = 0 To UGCollections.Rows.Count - 1
                    If UDSCollections.Rows(x).GetCellValue(1) = True Then
                        UGCollections.Rows(x).Hidden = False
                    Else
                        UGCollections.Rows(x).Hidden = True
                    End If
                Next
                UGCollections.DisplayLayout.Bands(0).Columns(1).Hidden = True
                UGPrintDoc.Grid = UGCollections
            End If

            Prev.Document = UGPrintDoc
            'decode header
            ' this is how you will replace the variable names
            thisString = ""
            ' Expands the header template character by character, replacing "$D" with the date
            ' padded by spaces. Assigning z + 1 skips the "D". For example, "Coins $D" becomes
            ' "Coins " followed by a space, today's date and a space. A "$" followed by any other
            ' character is kept, but a "$" in the last position is dropped because the z < Len
            ' test fails.
            For z = 1 To Len(HeaderText)
                If Mid(HeaderText, z, 1) <> "$" Then
                    thisString = thisString & Mid(HeaderText, z, 1)
                Else
                    If z < Len(HeaderText) Then
                        If Mid(HeaderText, z + 1, 1) = "D" Then
                            thisString = thisString & " " & Date.Today & " "
                            z = z + 1
                        Else
                            thisString = thisString & Mid(HeaderText, z, 1)
                        End If
                    End If
                End If
            Next
            UGPrintDoc.Header.TextCenter = thisString

            ' "[Page #]" is the print document's page-number token.
            UGPrintDoc.Footer.TextCenter = "Page [Page #]"
            ' Page margins are in hundredths of an inch, so the preference values are treated as
            ' inches. For example, 0.75 becomes 75, and CInt rounds any fraction.
            UGPrintDoc.DefaultPageSettings.Margins.Left = CInt(DBPrefRec.DefFontMarginX * 100)
            UGPrintDoc.DefaultPageSettings.Margins.Right = CInt(DBPrefRec.DefFontMarginX * 100)
            UGPrintDoc.DefaultPageSettings.Margins.Top = CInt(DBPrefRec.DefFontMarginY * 100)
            UGPrintDoc.DefaultPageSettings.Margins.Bottom = CInt(DBPrefRec.DefFontMarginY * 100)

            ' The preview is modal and owned by this form, so the handler returns only after the
            ' dialog closes.
            Prev.ShowDialog(Me)

        Catch ex As Exception
            ErrorMessage.ErrorCaller = "Generate Report-Preview Report " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Repeats the grid preparation of the preview handler without printing, so the two branches
    ''' must be changed together.
    ''' </summary>
    Private Sub UBUpdateGrid_Click(sender As Object, e As System.EventArgs) Handles UBUpdateGrid.Click
        Try
            Dim x As Integer
            If SummaryOnly = False Then
                UBFindCollect_Click(Me, e)
                UltraGrid1.DisplayLayout.Bands(0).SortedColumns.Add(UltraGrid1.DisplayLayout.Bands(0).Columns(1), False, True)
                UltraGrid1.DisplayLayout.Bands(0).SortedColumns.RefreshSort(True)
            Else
                For x = 0 To UGCollections.Rows.Count - 1
                    If UDSCollections.Rows(x).GetCellValue(1) = True Then
                        UGCollections.Rows(x).Hidden = False
                    Else
                        UGCollections.Rows(x).Hidden = True
                    End If
                Next
                UGCollections.DisplayLayout.Bands(0).Columns(1).Hidden = True
            End If
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "Generate Report-Preview Report " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Virtual collections are left unchanged. Otherwise the exclude flag is set and the collection
    ''' header is saved at once. Any error is ignored.
    ''' </summary>
    Private Sub ExcludeFromTotalsToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ExcludeFromTotalsToolStripMenuItem.Click
        Try
            If VirtualCollection = True Then
                Exit Sub
            End If
            MyCollectExclude = True
            SaveCollectionHeader()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the exclude handler: clears the flag and saves the header, with the same
    ''' virtual-collection guard.
    ''' </summary>
    Private Sub IncludeInTotalsToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles IncludeInTotalsToolStripMenuItem.Click
        Try
            If VirtualCollection = True Then
                Exit Sub
            End If
            MyCollectExclude = False
            SaveCollectionHeader()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' For "Sort", disableSortUpdate is raised while the combos and checkboxes are filled and
    ''' lowered at the end. Setting their Text and Checked values here can raise the RowSelected and
    ''' CheckedChanged handlers that call UpdateSortsOnGrid. Any other caller value changes nothing.
    ''' </summary>
    Public Sub DisplaySortFind(ByVal caller As String)
        Dim x As Integer
        Try
            Select Case caller
                Case "Sort"
                    disableSortUpdate = True
                    UGBSearchC.Visible = True
                    UGBSearch.Visible = False
                    UGBFIndTextInAll.Visible = False
                    UGSort.Visible = True

                    UDSColumnHeads.Rows.Clear()
                    ' Lists the visible columns, except the one headed "Set", as sort choices.
                    ' ColumnHeads and UltraGrid1's band columns are indexed by the same x as
                    ' UDSCollect's columns, so all three must stay aligned.
                    For x = 0 To UDSCollect.Band.Columns.Count - 1
                        If Trim(ColumnHeads(x)) <> "Set" And UltraGrid1.DisplayLayout.Bands(0).Columns(x).Hidden = False Then
                            UDSColumnHeads.Rows.Add()
                            UDSColumnHeads.Rows(UDSColumnHeads.Rows.Count - 1).SetCellValue(0, ColumnHeads(x))
                        End If
                    Next x
                    ' CurrentSortNames must hold at least five entries, one for the main sort and
                    ' one for each of the four secondary sorts.
                    UCMainSort.Text = CurrentSortNames(0)
                    UCSecSort1.Text = CurrentSortNames(1)
                    UCSecSort2.Text = CurrentSortNames(2)
                    UCSecSort3.Text = CurrentSortNames(3)
                    UCSecSort4.Text = CurrentSortNames(4)
                    ' Each box starts unchecked and is checked only when its stored direction
                    ' equals 2.
                    UCESortDirection.Checked = False
                    If MyCollectDirection = 2 Then UCESortDirection.Checked = True
                    UCESortDir1.Checked = False
                    If MyCollectDir1 = 2 Then UCESortDir1.Checked = True
                    UCESortDir2.Checked = False
                    If MyCollectDir2 = 2 Then UCESortDir2.Checked = True
                    UCESortDir3.Checked = False
                    If MyCollectDir3 = 2 Then UCESortDir3.Checked = True
                    UCESortDir4.Checked = False
                    If MyCollectDir4 = 2 Then UCESortDir4.Checked = True
                    disableSortUpdate = False
                ' Find mode shows the search group and hides the sort grid. The sort combos are
                ' left untouched.
                Case "Find"
                    UGBSearchC.Visible = True
                    UGBSearch.Visible = True
                    UGSort.Visible = False
                    UGBFIndTextInAll.Visible = False
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Persists the chosen sorts, then closes the sort and find panel.
    ''' </summary>
    Private Sub UBUpdateSorts_Click(sender As Object, e As System.EventArgs) Handles UBUpdateSorts.Click
        SaveSortOrder()
        UGBSearchC.Visible = False
    End Sub

    ''' <summary>
    ''' One handler serves all five sort combos, so any change reapplies the whole sort set.
    ''' </summary>
    Private Sub UCMainSort_RowSelected(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles UCMainSort.RowSelected, UCSecSort1.RowSelected, UCSecSort2.RowSelected, UCSecSort3.RowSelected, UCSecSort4.RowSelected
        UpdateSortsOnGrid()
    End Sub

    ''' <summary>
    ''' The five direction checkboxes share this handler and trigger the same full sort update.
    ''' </summary>
    Private Sub UCESortDirection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UCESortDirection.CheckedChanged, UCESortDir1.CheckedChanged, UCESortDir2.CheckedChanged, UCESortDir3.CheckedChanged, UCESortDir4.CheckedChanged
        UpdateSortsOnGrid()
    End Sub

    ''' <summary>
    ''' The menu item "Add" opens the browser with an empty string. Any other item passes its own
    ''' text, which is also kept in linkString.
    ''' </summary>
    Private Sub LinksMenuItem1_DropDownItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles LinksMenuItem1.DropDownItemClicked
        Try
            linkString = e.ClickedItem.Text
            If linkString = "Add" Then
                RaiseEvent DisplayBrowser("")
            Else
                RaiseEvent DisplayBrowser(linkString)
            End If
            Exit Sub
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SynchronizeMobileInput()
    End Sub

    Private Sub OutputCollectionToMobile()
    End Sub

    ''' <summary>
    ''' An empty name is ignored; a name of only spaces is still passed on. After the rename event
    ''' is raised with the old and new names, the form closes.
    ''' </summary>
    Private Sub newCollName_Click(sender As Object, e As System.EventArgs) Handles newCollName.Click
        Try
            If newCName.Text = "" Then
                Exit Sub
            End If
            RaiseEvent RenameCollection(Me, RealCollectionName, newCName.Text)
            Me.Close()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rolls each set's child records up into the set's start record. At the end of a group, the
    ''' start record's Unit Value is set to the sum of the children's Lot Value, and Cost is set to
    ''' their summed cost when that sum is positive. Lot Value becomes quantity × sum, with a
    ''' quantity of zero or less forced to 1. For example, children worth 10 and 15 under a set with
    ''' quantity 2 give a Unit Value of 25 and a Lot Value of 50.
    ''' </summary>
    Private Sub UpdateSetValues(ByVal Mode As String)
        Dim x, xmax, y As Integer
        Dim addPaidF, addPriceF, addWeightF, addMintMark, addDescriptionF, addCatNumberF, addGradeF As Integer
        Dim addSDescription As Integer
        Dim addNoteF, addStorageF, addQtyF As Integer
        Dim TotalCost, TotalPaid, TotalWeight As Decimal
        Dim GradeStr, StorageStr, noteStr, DescStr, MMStr, DenomStr As String
        Dim SerialStr, SDescStr As String
        Dim firstLineX As Integer
        Dim lookupType, lookupYear, lookupDenom As String
        Dim DeleteSetCollection As Boolean
        Dim lookupSCollectionName As String
        Dim I As Long


        ' Logs entry silently only when the diagnostic level is above 1.
        If DBPrefRec.DefDiagMode > 1 Then
            ErrorMessage.ErrorCaller = "Diagnostic-Update Set Values"
            ErrorMessage.DisplaySilentMsg(1, 0)
        End If


        x = 0
        xmax = 0
        Dim z, q As Decimal
        y = 0
        GradeStr = ""
        z = 0
        q = 0
        StorageStr = ""
        DenomStr = ""
        noteStr = ""
        DescStr = ""
        lookupSCollectionName = ""
        DeleteSetCollection = False
        ' Field positions come from the screen definition of MyCollectibleType by label;
        ' "Quantity" falls back to "Qty". A MyCostType of 17 sends cost reads and writes to
        ' DBICCalc instead of DBIC.
        V8CollDef.FileName = MyCollectibleType
        V8CollDef.DB_CollScreenDBInit()
        addWeightF = V8CollDef.GetIndexes("Unit Value")
        addPriceF = V8CollDef.GetIndexes("Lot Value")
        addPaidF = V8CollDef.GetIndexes("Cost")
        addGradeF = V8CollDef.GetIndexes("Grade")
        MyCostType = V8CollDef.IndexFieldType
        addQtyF = V8CollDef.GetIndexes("Quantity")
        If addQtyF < 0 Then addQtyF = V8CollDef.GetIndexes("Qty")
        addMintMark = V8CollDef.GetIndexes("Denomination")
        ' A screen without a Description field gives -1, and its roll-up is then skipped.
        addDescriptionF = V8CollDef.GetIndexes("Description")
        firstLineX = False

        ' Visits indexes 4, 6, 8 and so on, the same stride the lookup and copy code uses. x holds
        ' the index of the current group's start record.
        For I = 4 To V8CollectDB.DBInfo.DBNumRecords - 1 Step 2

            V8CollectDB.DBFileGet(I)
            V8CB0Record = V8CollectDB.V5CB0DBRec
            V8CB1Record = V8CollectDB.V5CB1DBRec
            Select Case V8CB0Record.DB0Type
                Case 0, 1  'start
                    If firstLineX = True Then
                        V8CollectDB.DBFileGet(x)
                        V8CB0Record = V8CollectDB.V5CB0DBRec
                        V8CB1Record = V8CollectDB.V5CB1DBRec

                        V8CB0Record.DBIC(addWeightF) = TotalWeight
                        If q > 0 Then
                            If MyCostType = 17 Then
                                V8CB0Record.DBICCalc(addPaidF) = q
                            Else
                                V8CB0Record.DBIC(addPaidF) = q
                            End If
                        End If
                        If V8CB0Record.DBIL(addQtyF) > 0 Then
                            V8CB0Record.DBICCalc(addPriceF) = (V8CB0Record.DBIL(addQtyF) * TotalWeight)
                        Else
                            V8CB0Record.DBIL(addQtyF) = 1
                            V8CB0Record.DBICCalc(addPriceF) = (V8CB0Record.DBIL(addQtyF) * TotalWeight)
                        End If
                        V8CB0Record.DBIS32(addMintMark) = DenomStr
                        If addDescriptionF >= 0 Then V8CB0Record.DBIS256(addDescriptionF) = DescStr
                        V8CB1Record.DBISNote = noteStr
                        V8CB0Record.DBIS12(addGradeF) = GradeStr

                        V8CollectDB.DBFilePut(x, V8CB0Record, V8CB1Record)

                        V8CollectDB.DBFileGet(I)
                        V8CB0Record = V8CollectDB.V5CB0DBRec
                        V8CB1Record = V8CollectDB.V5CB1DBRec
                    End If

                    DeleteSetCollection = False
                    ' A type 1 record opens a set. Its grade, denomination, description and note
                    ' become the defaults that children fill only where they are blank.
                    If V8CB0Record.DB0Type = 1 Then
                        firstLineX = True
                        GradeStr = V8CB0Record.DBIS12(addGradeF)
                        DenomStr = V8CB0Record.DBIS32(addMintMark)
                        DescStr = If(addDescriptionF < 0, "", V8CB0Record.DBIS256(addDescriptionF))
                        noteStr = V8CB1Record.DBISNote
                        x = I
                        ' If a standard-database record matches on the three trimmed fields, the
                        ' parent takes that record's DBIL(15) and its 32 child values, is retyped
                        ' to 0 and is saved immediately. With no match, the parent is written as
                        ' the header of a sub-collection named after DBIS32(3), and the following
                        ' children are copied there, while the parent is marked for deletion.
                        If LookupRecordInDatabase(Trim(V8CB0Record.DBIS32(3)), Trim(V8CB0Record.DBIS8(1)), Trim(V8CB0Record.DBIS128(1))) Then
                            V8CB0Record.DBIL(15) = tmpV8CB0Record.DBIL(15)              'Species
                            V8CB0Record.DB0Type = 0
                            For y = 0 To 31
                                V8CB1Record.IChildVals(y) = tmpV8CB1Record.IChildVals(y) 'Child Key
                            Next y
                            V8CollectDB.DBFilePut(x, V8CB0Record, V8CB1Record)
                        Else
                            lookupSCollectionName = V8CB0Record.DBIS32(3)
                            CopyToNewSubCollection(0, lookupSCollectionName)
                            DeleteSetCollection = True
                            V8CollectDB.MarkRecordForDelete(x)
                        End If

                    Else
                        ' A type 0 record starts a group that gets no roll-up at its end. Only its
                        ' grade is remembered and x is moved to it.
                        firstLineX = False
                        GradeStr = V8CB0Record.DBIS12(addGradeF)
                        x = I
                    End If
                    ' The running totals restart for every group, so sums never carry from one set
                    ' into the next.
                    TotalWeight = 0
                    q = 0


                ' Child records add their cost and Lot Value to the running totals, and each text
                ' field is taken from the first child where it is non-blank. Every child is marked
                ' for deletion, and when its parent was unmatched it is first appended to the
                ' sub-collection.
                Case 999, -1
                    If MyCostType = 17 Then
                        q += V8CB0Record.DBICCalc(addPaidF)
                    Else
                        q += V8CB0Record.DBIC(addPaidF)
                    End If
                    TotalWeight += V8CB0Record.DBICCalc(addPriceF)
                    If Trim(GradeStr) = "" And Trim(V8CB0Record.DBIS12(addGradeF)) <> "" Then GradeStr = V8CB0Record.DBIS12(addGradeF)
                    If Trim(DenomStr) = "" And Trim(V8CB0Record.DBIS32(addMintMark)) <> "" Then DenomStr = V8CB0Record.DBIS32(addMintMark)
                    If addDescriptionF >= 0 AndAlso Trim(DescStr) = "" AndAlso Trim(V8CB0Record.DBIS256(addDescriptionF)) <> "" Then DescStr = V8CB0Record.DBIS256(addDescriptionF)
                    If Trim(noteStr) = "" And Trim(V8CB1Record.DBISNote) <> "" Then noteStr = V8CB1Record.DBISNote

                    If DeleteSetCollection = True Then
                        CopyToNewSubCollection(1, lookupSCollectionName)
                    End If

                    V8CollectDB.MarkRecordForDelete(I)

            End Select
        Next I
        ' Closes the last group, which no following start record triggers. This block repeats the
        ' one inside the loop, so the two must be changed together.
        If firstLineX = True Then
            V8CollectDB.DBFileGet(x)
            V8CB0Record = V8CollectDB.V5CB0DBRec
            V8CB1Record = V8CollectDB.V5CB1DBRec

            V8CB0Record.DBIC(addWeightF) = TotalWeight
            If q > 0 Then
                If MyCostType = 17 Then
                    V8CB0Record.DBICCalc(addPaidF) = q
                Else
                    V8CB0Record.DBIC(addPaidF) = q
                End If
            End If
            If V8CB0Record.DBIL(addQtyF) > 0 Then
                V8CB0Record.DBICCalc(addPriceF) = (V8CB0Record.DBIL(addQtyF) * TotalWeight)
            Else
                V8CB0Record.DBIL(addQtyF) = 1
                V8CB0Record.DBICCalc(addPriceF) = (V8CB0Record.DBIL(addQtyF) * TotalWeight)
            End If
            V8CB0Record.DBIS32(addMintMark) = DenomStr
            If addDescriptionF >= 0 Then V8CB0Record.DBIS256(addDescriptionF) = DescStr
            V8CB1Record.DBISNote = noteStr
            V8CB0Record.DBIS12(addGradeF) = GradeStr

            V8CollectDB.DBFilePut(x, V8CB0Record, V8CB1Record)
        End If

        V8CollectDB.DeleteMarkedRecords()
        LoadCollection("Header", "N")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Searches five fixed .ty8 files in turn for a record whose trimmed DBIS32(3), DBIS8(1) and
    ''' DBIS128(1) equal the arguments. On the first match it returns True and leaves that record in
    ''' tmpV8CB0Record/tmpV8CB1Record for the caller. With no match it returns False, and the temp
    ''' records hold the last record read. V8DBDB is left open on the last file searched.
    ''' </summary>
    Private Function LookupRecordInDatabase(ByVal thisType As String, ByVal thisDate As String, ByVal thisVar As String) As Boolean
        Dim I As Integer

        LookupRecordInDatabase = False

        V8DBDB.MainDir = GblMainDirectory & "StdDB\United States Coin\"
        V8DBDB.FileExt = ".ty8"
        V8DBDB.FileName = "Commemorative-Sets"
        V8DBDB.DB_V5CB0DBInit()
        For I = 4 To V8DBDB.DBInfo.DBNumRecords - 1 Step 2

            V8DBDB.DBFileGet(I)
            tmpV8CB0Record = V8DBDB.V5CB0DBRec
            tmpV8CB1Record = V8DBDB.V5CB1DBRec
            If Trim(tmpV8CB0Record.DBIS32(3)) = thisType And Trim(tmpV8CB0Record.DBIS8(1)) = thisDate And Trim(tmpV8CB0Record.DBIS128(1)) = thisVar Then
                LookupRecordInDatabase = True
                Exit Function
            End If
        Next I

        ' Each further file repeats the same scan. The order of the files decides which record
        ' wins when several match.
        V8DBDB.FileName = "Bullion-Gold Eagle"
        V8DBDB.DB_V5CB0DBInit()
        For I = 4 To V8DBDB.DBInfo.DBNumRecords - 1 Step 2

            V8DBDB.DBFileGet(I)
            tmpV8CB0Record = V8DBDB.V5CB0DBRec
            tmpV8CB1Record = V8DBDB.V5CB1DBRec
            If Trim(tmpV8CB0Record.DBIS32(3)) = thisType And Trim(tmpV8CB0Record.DBIS8(1)) = thisDate And Trim(tmpV8CB0Record.DBIS128(1)) = thisVar Then
                LookupRecordInDatabase = True
                Exit Function
            End If
        Next I

        V8DBDB.FileName = "Bullion-Gold Buffalo"
        V8DBDB.DB_V5CB0DBInit()
        For I = 4 To V8DBDB.DBInfo.DBNumRecords - 1 Step 2

            V8DBDB.DBFileGet(I)
            tmpV8CB0Record = V8DBDB.V5CB0DBRec
            tmpV8CB1Record = V8DBDB.V5CB1DBRec
            If Trim(tmpV8CB0Record.DBIS32(3)) = thisType And Trim(tmpV8CB0Record.DBIS8(1)) = thisDate And Trim(tmpV8CB0Record.DBIS128(1)) = thisVar Then
                LookupRecordInDatabase = True
                Exit Function
            End If
        Next I

        V8DBDB.FileName = "Bullion-Platinum Eagle"
        V8DBDB.DB_V5CB0DBInit()
        For I = 4 To V8DBDB.DBInfo.DBNumRecords - 1 Step 2

            V8DBDB.DBFileGet(I)
            tmpV8CB0Record = V8DBDB.V5CB0DBRec
            tmpV8CB1Record = V8DBDB.V5CB1DBRec
            If Trim(tmpV8CB0Record.DBIS32(3)) = thisType And Trim(tmpV8CB0Record.DBIS8(1)) = thisDate And Trim(tmpV8CB0Record.DBIS128(1)) = thisVar Then
                LookupRecordInDatabase = True
                Exit Function
            End If
        Next I

        V8DBDB.FileName = "Bullion-Silver Eagle"
        V8DBDB.DB_V5CB0DBInit()
        For I = 4 To V8DBDB.DBInfo.DBNumRecords - 1 Step 2

            V8DBDB.DBFileGet(I)
            tmpV8CB0Record = V8DBDB.V5CB0DBRec
            tmpV8CB1Record = V8DBDB.V5CB1DBRec
            If Trim(tmpV8CB0Record.DBIS32(3)) = thisType And Trim(tmpV8CB0Record.DBIS8(1)) = thisDate And Trim(tmpV8CB0Record.DBIS128(1)) = thisVar Then
                LookupRecordInDatabase = True
                Exit Function
            End If
        Next I

    End Function

    ''' <summary>
    ''' Creates the sub-collection folder if needed, opens the .cl8 file named by the trimmed set
    ''' name, and writes V8CollectHeader to it on every call. Mode 0 writes only the header. Any
    ''' other mode also appends the shared V8CB0Record/V8CB1Record with its type forced to 0, so the
    ''' caller must load the child record into those variables first.
    ''' </summary>
    Private Sub CopyToNewSubCollection(ByVal Mode As Integer, ByVal SetCollectionName As String)

        If Not System.IO.Directory.Exists(GblMainDirectory & "MyData\My SubCollections\") Then System.IO.Directory.CreateDirectory(GblMainDirectory & "MyData\My SubCollections\")
        V8DBDB.MainDir = GblMainDirectory & "MyData\My SubCollections\"
        V8DBDB.FileExt = ".cl8"
        V8DBDB.FileName = Trim(SetCollectionName)

        V8DBDB.DB_V5CB0DBInit()
        V8DBDB.DBFilePutHdr(V8CollectHeader)
        If Mode <> 0 Then
            V8CB0Record.DB0Type = 0
            V8DBDB.AddRec(V8CB0Record, V8CB1Record)
        End If

    End Sub

End Class
