' Handles the collection window's format menu, splitter moves and note and link commands, and adds
' one fixed-type coin record to the open collection. The format menu handler resizes the current
' record's arrays, then calls SetupFormat to switch the format panel between three layouts. The
' note and link routines edit V8CB1Record in place and write it back through
' V8CollectDB.DBFilePut. They use the ID read from the first cell of the grid's active row, so a
' row must be active. AddTop100 builds a new record pair, stores it, refreshes totals and reloads
' the listing, and every routine reports failures through ErrorMessage.DisplaySilentMsg instead of
' throwing.
Imports DisplayWin
Imports Database
Imports DBSupportV8
Imports System.IO
Imports Infragistics.Documents.Excel
Imports Infragistics.Win.UltraWinGrid
Imports System.Drawing.Printing

Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' The handler is empty, so activating a child form does nothing here.
    ''' </summary>
    Private Sub DisplayCollect_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate

    End Sub

    Private Sub UDSSplitter_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles UDSSplitter.SplitterMoved
        ' Passes the grid height, whether the values panel is visible, and the form's height and
        ' width to whoever handles UpdateSplitterLocation.
        RaiseEvent UpdateSplitterLocation(Me, UltraGrid1.Height, UEGValues.Visible, Me.Height, Me.Width)
    End Sub


    Private Sub RedisplayMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedisplayMenuItem.Click
        Call RedisplayCurrentCollection()
    End Sub

    ''' <summary>
    ''' One handler serves seven menu items and branches on the clicked item's caption, so captions
    ''' must match the Case strings exactly. An item whose caption matches no Case only gets the
    ''' array resizing below.
    ''' </summary>
    Private Sub MnuFormat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuFormat.Click, mnuUnGroup.Click, mnuAddColumn.Click, mnuChangeGrid.Click, AddRemoveColumnsToolStripMenuItem.Click, GridSettingsToolStripMenuItem.Click, CustomizeToolStripMenuItem.Click
        ' ReDim Preserve gives each field the given upper bound while keeping its current contents.
        ' DBIS64Pic(19) gives slots 0 to 19, which the link routines index into.
        ReDim Preserve V8CB1Record.DBIEstate32(31)
        ReDim Preserve V8CB1Record.DBIS64Pic(19)
        ReDim Preserve V8CB1Record.DBISAL(23)
        ReDim Preserve V8CB1Record.DBIS1024(2)
        ReDim Preserve V8CB1Record.ISAS(23)
        ReDim Preserve V8CB1Record.IArrowX(19)
        ReDim Preserve V8CB1Record.IArrowY(19)
        ReDim Preserve V8CB1Record.IArrowP(19)
        ReDim Preserve V8CB1Record.IArrowA(19)
        ReDim Preserve V8CB1Record.IEstateBool(31)
        ReDim Preserve V8CB1Record.IChildren(31)
        Try

            ' sender is typed Object, so Text is resolved at run time, and a sender without a Text
            ' member raises an exception that the Catch reports.
            Select Case sender.Text
                Case "Clear Groups and Sorts"
                    ' In UltraGrid, group-by columns are kept in SortedColumns, so clearing that
                    ' collection removes both the groupings and the sorts.
                    UltraGrid1.Rows.Band.SortedColumns.Clear()

                Case "Customize Listing Grid"
                    ' A blank mode falls through to SetupFormat's Case Else, the full customize
                    ' layout.
                    FormatCustomizeMode = "" '"Z" Or blank is completion of format
                    SetupFormat("")
                    UGBListFormat.Visible = True

                Case "Add/Remove Column on Grid"
                    FormatCustomizeMode = "A"
                    SetupFormat("A")
                    UGBListFormat.Visible = True
                Case "Change Grid Settings"
                    FormatCustomizeMode = "G"
                    SetupFormat("G")
                    UGBListFormat.Visible = True
            End Select
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "Display Collect-Context Menu " + sender.Text + ex.Message
            Call ErrorMessage.DisplaySilentMsg(1, 0)

        End Try
    End Sub
    ''' <summary>
    ''' Only changes which format-panel controls show and where the instruction box sits. "A" gives
    ''' the add/remove-column layout, "G" the grid-settings layout, and any other value, blank
    ''' included, the full layout.
    ''' </summary>
    Public Sub SetupFormat(ByVal mode As String)
        Select Case mode
            Case "A"
                UBAddFormat.Visible = False
                UBDeleteFormat.Visible = False
                UBChangeColor.Visible = False
                UBChangeFont.Visible = False
                UBSTColor.Visible = False
                UBTotalColor.Visible = False
                UOptOrient.Visible = False
                UChkTotal.Visible = False
                UChkGrid.Visible = False
                UltraLabel13.Visible = False
                UltraLabel3.Visible = False
                UltraLabel14.Visible = False
                UTEHeaderText.Visible = False
                UCEPageNumber.Visible = False
                UDLFColumn.Visible = False
                UCListFormatSelect.Visible = False
                UltraLabel6.Visible = False
                UOFormat.Visible = True
                UODisplay.Visible = True
                UltraLabel4.Visible = True
                UltraLabel5.Visible = True
                UGBInstruct.Visible = True
                UltraLabel7.Visible = True
                UltraLabel2.Visible = True
                ' UBAddFormat and UBDeleteFormat were hidden a few lines up, and the later
                ' assignment wins, so both end up visible in this layout.
                UBAddFormat.Visible = True
                UBDeleteFormat.Visible = True
                UCListFormat.Visible = True
                ' The instruction box sits at Top 296 here but at 114 in the "G" layout, where the
                ' column-list controls are hidden.
                UGBInstruct.Top = 296
                UGBInstruct.Text = "Add/Remove Columns"
                UFInst1.Visible = True
                UfInst3.Visible = True
                UFInst4.Visible = True
                UFinst5.Visible = True
                UFInst6.Visible = False
                UBLFRemove.Visible = True

            Case "G"

                UFInst1.Visible = False
                UfInst3.Visible = False
                UFInst4.Visible = False
                UFinst5.Visible = False
                UFInst6.Visible = True
                UltraLabel2.Visible = False
                UBLFRemove.Visible = False
                UBAddFormat.Visible = False
                UBDeleteFormat.Visible = False
                UOptOrient.Visible = False
                UltraLabel13.Visible = False
                UltraLabel3.Visible = False
                UltraLabel14.Visible = False
                UTEHeaderText.Visible = False
                UCEPageNumber.Visible = False
                UDLFColumn.Visible = False
                UCListFormatSelect.Visible = False
                UltraLabel6.Visible = False
                UOFormat.Visible = False
                UODisplay.Visible = False
                UltraLabel4.Visible = False
                UltraLabel5.Visible = False
                UGBInstruct.Visible = True
                UltraLabel7.Visible = False
                UBAddFormat.Visible = False
                UBDeleteFormat.Visible = False
                UCListFormat.Visible = False
                UGBInstruct.Top = 114
                UGBInstruct.Text = "Customize Grid Settings"
            ' Reached by the blank mode from "Customize Listing Grid" and by any unrecognised
            ' mode.
            Case Else
                UBAddFormat.Visible = True
                UBLFRemove.Visible = True
                UBDeleteFormat.Visible = True
                UBChangeColor.Visible = True
                UBChangeFont.Visible = True
                UBSTColor.Visible = True
                UBTotalColor.Visible = True
                UOptOrient.Visible = True
                UChkTotal.Visible = True
                UChkGrid.Visible = True
                UltraLabel13.Visible = True
                UltraLabel3.Visible = True
                UltraLabel14.Visible = True
                UTEHeaderText.Visible = True
                UCEPageNumber.Visible = True
                UDLFColumn.Visible = True
                UCListFormatSelect.Visible = True
                UltraLabel6.Visible = True
                UOFormat.Visible = True
                UODisplay.Visible = True
                UltraLabel4.Visible = True
                UltraLabel5.Visible = True
                UGBInstruct.Visible = True
                UltraLabel7.Visible = True
                UBAddFormat.Visible = True
                UBDeleteFormat.Visible = True
                UCListFormat.Visible = True
                ' This overrides the True set on UGBInstruct a few lines up, so the instruction
                ' box ends up hidden in the full layout.
                UGBInstruct.Visible = False
                UltraLabel2.Visible = True

        End Select
    End Sub

    Private Sub AttachDocumentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AttachDocumentToolStripMenuItem.Click
        Try
            'Do we currently have a note attached
            FileDialog.FileName = Trim(V8CB1Record.DBISNotePlus).Trim(vbNullChar)
            FileDialog.ShowDialog()
            'If the user clicks cancel the file name will come back blank
            If Len(Trim(FileDialog.FileName)) > 3 Then
                'Also if the user clicks no file was actually selected
                If UCase(Mid(Trim(FileDialog.FileName), Len(Trim(FileDialog.FileName)) - 2, 3)) = "RTF" Then
                    'The user selected a file but is it an RTF
                    V8CB1Record.DBISNotePlus = Trim(FileDialog.FileName)
                    'RTF Note.Conversion= always loads rtf
                    RTFNote.LoadFile(Trim(V8CB1Record.DBISNotePlus), RichTextBoxStreamType.RichText)
                    RTFNote.Visible = True
                Else
                    ' A rejected file also drops any note that was attached before.
                    V8CB1Record.DBISNotePlus = ""
                    MsgBox("You may only attach .rtf files to the note!", vbOKOnly + vbExclamation)
                End If

            Else
                V8CB1Record.DBISNotePlus = ""

            End If
            ' The record is written in every branch, cancel included, so a cleared path is saved
            ' too.
            Dim theRecordID As Long
            theRecordID = Val(UltraGrid1.ActiveRow.Cells(0).Text)
            Call V8CollectDB.DBFilePut(theRecordID, V8CB0Record, V8CB1Record)

        Catch ex As Exception
            ErrorMessage.ErrorCaller = "Display Collect-RTF Note attach " & ex.Message
            Call ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the link in the first empty slot of DBIS64Pic 10 to 19, so at most ten links are
    ''' kept. When every slot is full, or the link is three characters or fewer, nothing is stored
    ''' or added to the menu, but the record is still written.
    ''' </summary>
    Public Sub AttachLink(ByVal theLink As String)
        Try
            Dim enoughroom As Boolean

            Dim locindex As Integer

            enoughroom = False
            If Len(Trim(theLink)) > 3 Then
                ' Example: if slots 10 and 11 hold links and 12 is blank, the new link goes into
                ' slot 12.
                For locindex = 10 To 19
                    If Trim(V8CB1Record.DBIS64Pic(locindex)) = "" Then
                        V8CB1Record.DBIS64Pic(locindex) = Trim(theLink)
                        enoughroom = True
                        Exit For
                    End If

                Next
            End If
            Dim theRecordID As Long
            theRecordID = Val(UltraGrid1.ActiveRow.Cells(0).Text)
            If enoughroom Then
                ' The menu item is appended to the end of the drop-down, which matches slot order
                ' only while the slots stay packed from 10 up.
                LinksMenuItem1.DropDownItems.Add(theLink)
            End If
            Call V8CollectDB.DBFilePut(theRecordID, V8CB0Record, V8CB1Record)
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "Attach Link Failure" & ex.Message
            Call ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

    End Sub
    ''' <summary>
    ''' Matches theLink exactly against each trimmed slot, with theLink itself not trimmed. An
    ''' unmatched link changes nothing and writes nothing.
    ''' </summary>
    Public Sub DeleteLink(ByVal theLink As String)

        Try
            Dim recordloc As Integer
            Dim loc, loc2 As Integer
            Dim theRecordID As Long
            recordloc = -1

            For loc = 10 To 19
                If theLink = Trim(V8CB1Record.DBIS64Pic(loc)) Then
                    recordloc = loc
                    Exit For
                End If
            Next
            If recordloc > 9 And recordloc < 20 Then
                ' Shifting later links down one slot keeps them packed from slot 10, so
                ' AttachLink's first-empty search and the menu positions stay in step.
                For loc2 = recordloc To 18
                    V8CB1Record.DBIS64Pic(loc2) = V8CB1Record.DBIS64Pic(loc2 + 1)
                Next
                V8CB1Record.DBIS64Pic(19) = ""
                ' Slot 10 maps to drop-down index 1. For example, slot 12 becomes index 3.
                recordloc = recordloc - 9
                theRecordID = Val(UltraGrid1.ActiveRow.Cells(0).Text)
                Call V8CollectDB.DBFilePut(theRecordID, V8CB0Record, V8CB1Record)
                ' The menu item is removed only after DBFilePut returns. If the write throws, the
                ' slot array has already shifted but the menu is left unchanged.
                LinksMenuItem1.DropDownItems.RemoveAt(recordloc)
            End If
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "Attach Link Failure" & ex.Message
            Call ErrorMessage.DisplaySilentMsg(1, 0)
        End Try


    End Sub
    ''' <summary>
    ''' Finds the slot whose trimmed text equals linkString, the form-level value, and overwrites it
    ''' with theLink, untrimmed. theLink is only the replacement text and plays no part in the
    ''' search.
    ''' </summary>
    Public Sub ModifyLink(ByVal theLink As String)

        Try
            Dim recordloc As Integer
            Dim loc As Integer
            Dim theRecordID As Long
            recordloc = -1


            For loc = 10 To 19
                If linkString = Trim(V8CB1Record.DBIS64Pic(loc)) Then
                    recordloc = loc
                    V8CB1Record.DBIS64Pic(loc) = theLink
                    Exit For
                End If
            Next
            If recordloc > 9 And recordloc < 20 Then
                recordloc = recordloc - 9

                theRecordID = Val(UltraGrid1.ActiveRow.Cells(0).Text)
                Call V8CollectDB.DBFilePut(theRecordID, V8CB0Record, V8CB1Record)
                ' Uses the same slot-to-index mapping as DeleteLink, so slot 10 updates drop-down
                ' item 1.
                LinksMenuItem1.DropDownItems(recordloc).Text = theLink
            End If
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "Attach Link Failure" & ex.Message
            Call ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a Morgan dollar record from the given date, mint, variety, value, grade, note text
    ''' and four picture names. It appends the record to the current collection file, refreshes the
    ''' stored totals and reloads the listing.
    ''' </summary>
    Public Sub AddTop100(ByVal TDate As String, ByVal TMint As String, ByVal TVariety As String, ByVal TVal As Decimal, ByVal TGrade As String, _
                         ByVal TCensus As String, ByVal TPic1 As String, ByVal TPic2 As String, ByVal TPic3 As String, ByVal TPic4 As String)

        '    'We have it declared that we won't use the broker derived fields so we have to build our own total

        Dim DBV5_CB0Rec As V5DB0.V5CB0DBRecord  'Popup record from dataview (TopTYpe index is 0)
        Dim DBV5_CB1Rec As V5DB0.V5CB1DBRecord
        Dim V8CollectionDB As New V5DB0
        Dim V8CollHead As V5DB0.CollectHeaderDBRecord
        ' The arrays in these freshly declared structures start unallocated, so each one is sized
        ' before any field is assigned. The CB1 sizes match those used in MnuFormat_Click.
        ReDim V8CollHead.CollectSortNames(4)
        ReDim V8CollHead.CollectGroupNames(4)
        ReDim V8CollHead.CollectSortNums(4)
        ReDim V8CollHead.CollectPars(15)
        ReDim V8CollHead.CollectParameters(31)
        ReDim V8CollHead.CollectTotals(31)
        ReDim DBV5_CB0Rec.DBIL(15)
        ReDim DBV5_CB0Rec.DBIC(15)
        ReDim DBV5_CB0Rec.DBICCalc(15)
        ReDim DBV5_CB0Rec.DB0Date(15)
        ReDim DBV5_CB0Rec.DB0Bool(15)
        ReDim DBV5_CB0Rec.DBIS8(11)
        ReDim DBV5_CB0Rec.DBIS12(11)
        ReDim DBV5_CB0Rec.DBIS16(19)
        ReDim DBV5_CB0Rec.DBIS32(35)
        ReDim DBV5_CB0Rec.DBIS64(11)
        ReDim DBV5_CB0Rec.DBIS128(11)
        ReDim DBV5_CB0Rec.DBIS256(7)
        ReDim DBV5_CB0Rec.DBIS512(5)
        ReDim DBV5_CB0Rec.DBICValHistory(15)
        ReDim DBV5_CB0Rec.DBICValDelta(15)
        ReDim DBV5_CB0Rec.DBICValFlag(15)
        ReDim DBV5_CB0Rec.DBIBullionPars(1)
        ReDim DBV5_CB1Rec.DBIEstate32(31)
        ReDim DBV5_CB1Rec.DBIS64Pic(19)
        ReDim DBV5_CB1Rec.DBISAL(23)
        ReDim DBV5_CB1Rec.DBIS1024(2)
        ReDim DBV5_CB1Rec.ISAS(23)
        ReDim DBV5_CB1Rec.IArrowX(19)
        ReDim DBV5_CB1Rec.IArrowY(19)
        ReDim DBV5_CB1Rec.IArrowP(19)
        ReDim DBV5_CB1Rec.IArrowA(19)
        ReDim DBV5_CB1Rec.IEstateBool(31)
        ReDim DBV5_CB1Rec.IChildren(31)
        Dim FileID As String
        Try
            'Set up the collection file
            Select Case MyListingType
                ' Collections listed as "Database" are stored under the standard database folder
                ' with the .ty8 extension. All other collections use the user's group folder and
                ' .cl8.
                Case "Database"
                    V8CollectionDB.MainDir = GblMainDirectory & "StdDB\United States Coin\"
                    V8CollectionDB.FileExt = ".ty8"


                Case Else
                    V8CollectionDB.MainDir = GblDataDirectory & MyGroupFolder & "\"
                    V8CollectionDB.FileExt = ".cl8"
            End Select
            V8CollectionDB.FileName = RealCollectionName
            ' Runs only after MainDir, FileExt and FileName are set, because those three values
            ' locate the file.
            V8CollectionDB.DB_V5CB0DBInit()

            ' Picture names fill DBIS64Pic slots 0 to 3, separate from the link slots 10 to 19
            ' that the link routines use.
            DBV5_CB1Rec.DBIS64Pic(0) = TPic1
            DBV5_CB1Rec.DBIS64Pic(1) = TPic2
            DBV5_CB1Rec.DBIS64Pic(2) = TPic3
            DBV5_CB1Rec.DBIS64Pic(3) = TPic4
            DBV5_CB1Rec.DBISNote = TCensus
            ' Each field's position inside its typed array is looked up by display name through
            ' GetIndexes and converted with CInt. The constant values describe the coin type, and
            ' the parameters fill only the per-coin fields.
            DBV5_CB0Rec.DBIS32(CInt(V8CollDef.GetIndexes("Coin Type"))) = "Dollar-Morgan"
            DBV5_CB0Rec.DBIS32(CInt(V8CollDef.GetIndexes("Coinage Metal"))) = "Silver"
            DBV5_CB0Rec.DBIS16(CInt(V8CollDef.GetIndexes("Edge"))) = "Reeded"
            DBV5_CB0Rec.DBIS16(CInt(V8CollDef.GetIndexes("Weight"))) = "26.73g"
            DBV5_CB0Rec.DBIS16(CInt(V8CollDef.GetIndexes("Size"))) = "38.1 mm"
            DBV5_CB0Rec.DBIS32(CInt(V8CollDef.GetIndexes("Designer/Engraver"))) = "Morgan"
            DBV5_CB0Rec.DBIS8(CInt(V8CollDef.GetIndexes("Date Range (for type)"))) = "1878"
            DBV5_CB0Rec.DBIS8(CInt(V8CollDef.GetIndexes("to"))) = "1921"
            DBV5_CB0Rec.DBIS128(CInt(V8CollDef.GetIndexes("Variety"))) = TVariety
            DBV5_CB0Rec.DBIS8(CInt(V8CollDef.GetIndexes("Date"))) = TDate
            DBV5_CB0Rec.DBIS32(CInt(V8CollDef.GetIndexes("Mint"))) = TMint
            DBV5_CB0Rec.DBIS12(CInt(V8CollDef.GetIndexes("Grade"))) = TGrade
            DBV5_CB0Rec.DBIC(CInt(V8CollDef.GetIndexes("Unit Value"))) = TVal
            DBV5_CB0Rec.DBIL(CInt(V8CollDef.GetIndexes("Quantity"))) = 1
            DBV5_CB0Rec.DBIS32(CInt(V8CollDef.GetIndexes("Country"))) = "United States"
            DBV5_CB0Rec.DBIS32(CInt(V8CollDef.GetIndexes("Denomination"))) = "1 Dollar"

            ' The record's first long field takes the current unique item number, and the counter
            ' is then advanced and announced through UpdateInventoryCode.
            DBV5_CB0Rec.DBIL(0) = CInt(DBPrefRec.DefUniqueItemMax)
            DBPrefRec.DefUniqueItemMax = DBPrefRec.DefUniqueItemMax + 1
            RaiseEvent UpdateInventoryCode(DBPrefRec.DefUniqueItemMax)
            DBPrefs.DBFileGet(MyUserIndex)
            FileID = ""
            ' When the auto prefix is on, the prefix is the collection name's first four
            ' characters. For example, "Morgans" gives "Morg", while "Coin" has exactly four
            ' characters and is used whole.
            If DBPrefRec.DefAutoPrefix = 1 Then
                If Len(RealCollectionName) > 4 Then
                    FileID = Mid$(RealCollectionName, 1, 4)
                Else
                    FileID = RealCollectionName
                End If
            End If
            ' The prefix is stored only when an inventory-code field exists (index 0 or more) and
            ' auto ID is on. Otherwise that field stays empty.
            If MyInventoryCode >= 0 And DBPrefRec.DefAutoID Then DBV5_CB0Rec.DBIS16(MyInventoryCode) = FileID

            V8CollectionDB.AddRec(DBV5_CB0Rec, DBV5_CB1Rec)

            ' CostTotalType is read straight after the "Cost" lookup, before any other GetIndexes
            ' call, and the same type is kept in MyCostType.
            V8CollectionDB.CostTotalIndex = V8CollDef.GetIndexes("Cost")
            V8CollectionDB.CostTotalType = V8CollDef.IndexFieldType
            MyCostType = V8CollDef.IndexFieldType
            V8CollectionDB.QtyTotalIndex = V8CollDef.GetIndexes("Quantity")
            V8CollectionDB.ValueTotalIndex = V8CollDef.GetIndexes("Lot Value")
            Call V8CollectionDB.UpdateTotals()
            RaiseEvent UpdateGrandTotals(Me, RealCollectionName, CurrentCollectible)
            ' The reload runs after the totals are updated and announced, so the listing shows the
            ' new record.
            Call LoadCollection("Header", "N")
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "DisplayCollect:AddTop100 " & ex.Message
            Call ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

    End Sub

End Class
