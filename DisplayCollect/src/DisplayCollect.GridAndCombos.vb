' Handles the collection window's grid setup, its delete, label-export and undo menu commands, and
' the loading of drop-down value lists from combo files. Deleting a collection writes an undo-log
' record in UnDoDB and moves the collection file into the History folder, and the "Colls" undo
' later reads those records to copy the file back. Label export copies the collection header and
' each selected grid row's record into a separate label file, then raises PrintLabels. LoadCombos
' fills UDSCombos with one child band per combo file, and LoadLinkCombos fills UDSCombosLink with
' one child band per combo record. Both read MyGblMainDirectory, which LoadCombos sets, so
' LoadCombos has to run first.
Imports System.IO
Imports ErrorMsg.ErrorMsg
Imports DBSupportV8
Imports Database

Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win


Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

    'Error Handler

    Private Sub UltraGrid1_AfterSortChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BandEventArgs) Handles UltraGrid1.AfterSortChange
        ' Runs after every sort change, including grouping by a column, and reapplies the group-by
        ' row look to band 0: group rows start collapsed and show an expansion indicator, headers
        ' stay fixed on top, and group rows are black on white.
        Try
            'Group By garbage
            UltraGrid1.DisplayLayout.Bands(0).Override.GroupByRowInitialExpansionState = GroupByRowInitialExpansionState.Collapsed
            UltraGrid1.DisplayLayout.Bands(0).Override.GroupByRowExpansionStyle = GroupByRowExpansionStyle.ExpansionIndicator
            UltraGrid1.DisplayLayout.Bands(0).Override.HeaderPlacement = Infragistics.Win.UltraWinGrid.HeaderPlacement.FixedOnTop
            UltraGrid1.DisplayLayout.Bands(0).Override.GroupByRowDescriptionMask = ""
            UltraGrid1.DisplayLayout.Bands(0).Override.GroupByRowAppearance.BackColor = Color.White
            UltraGrid1.DisplayLayout.Bands(0).Override.GroupByRowAppearance.ForeColor = Color.Black
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets grid behaviour once when the layout is built: one row can be selected at a time, a
    ''' click on any cell selects the whole row, rows can be resized freely, and cell text can wrap
    ''' over several lines.
    ''' </summary>
    Private Sub UltraGrid1_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout
        Try
            With e.Layout.Override
                .SelectTypeRow = SelectType.Single
                .CellClickAction = CellClickAction.RowSelect
                .RowSizing = Infragistics.Win.UltraWinGrid.RowSizing.AutoFree
                .CellMultiLine = Infragistics.Win.DefaultableBoolean.True
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deletes the whole collection file, not selected items, after the user confirms. It first
    ''' logs the collection name in the undo database so the "Colls" branch of the undo handler can
    ''' restore it from History.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem1.Click
        Try
            Dim AreYouSure As Integer
            ' MsgBox returns a MsgBoxResult, and OK is 1, so any other answer, such as Cancel or
            ' closing the box, leaves without changes.
            AreYouSure = MsgBox("DELETING ENTIRE COLLECTION - Are you sure you want to delete the entire collection named: " & RealCollectionName & _
                                "? You are not deleting selected items you are deleting the entire collection!, To delete selected coins use Item->Delete on the menu. Click on Cancel if you do not wish to delete the collection.", MsgBoxStyle.OkCancel)
            If AreYouSure <> 1 Then Exit Sub
            'Find Collection File Name
            Dim CollectionFileName As String
            CollectionFileName = ""
            ' Home Inventory collections live in a fixed folder under the data directory, and all
            ' other listing types live under their group folder.
            Select Case MyListingType
                Case "Home Inventory"
                    CollectionFileName = MyGblDataDirectory & "My Home Inventory\" & RealCollectionName & ".cl8"
                Case Else
                    CollectionFileName = MyGblDataDirectory & MyGroupFolder & "\" & RealCollectionName & ".cl8"
            End Select

            If CollectionFileName <> "" Then
                'Put in Undo File
                Dim Found As Boolean
                Dim J As Integer
                Found = False

                ' Scans the undo log from record 3 for the first record with EditOpClass 1. If one
                ' exists, it is reused by overwriting its collection name, so at most one such
                ' record is updated per delete.
                For J = 3 To UnDoDB.DBInfo.DBNumRecords - 1
                    UnDoDB.DBFileGet(J)
                    UnDoRecord = UnDoDB.EditLogDBRec

                    If UnDoRecord.EditOpClass = 1 Then
                        Found = True


                        'Add Delete information to FoundUnDoRecord
                        UnDoRecord.CurrentCollectionName = RealCollectionName
                        UnDoDB.DBFilePut(J, UnDoRecord)
                        Exit For
                    End If
                Next J

                'Not found create new record
                If Not Found Then
                    'Add Clear Line Information to UnDoRecord
                    UnDoRecord.EditOpClass = 1
                    ' When no class-1 record was found, UnDoRecord still holds whatever the scan
                    ' last read, and only the class and collection name are changed before it is
                    ' appended as a new log record.
                    UnDoRecord.CurrentCollectionName = RealCollectionName
                    UnDoDB.AddRec(UnDoRecord)
                End If
                ' The copy to History, with overwrite, happens before the delete, so the file the
                ' "Colls" undo restores exists before the original is removed. The History path
                ' always uses MyGroupFolder, even for Home Inventory.
                mnuUndoCols.Enabled = True

                'Update History
                'Copy File Over
                FileIO.FileSystem.CopyFile(CollectionFileName, MyGblDataDirectory & MyGroupFolder & "\History\" & RealCollectionName & ".cl8", True)
                'Kill the original
                FileIO.FileSystem.DeleteFile(CollectionFileName)
                'Update Users
                RaiseEvent UpdateUsers(Me)

                'Kill this form
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the "Label99" label file from the rows selected in the grid, then asks listeners to
    ''' print it. The file holds the current collection's header followed by one appended record per
    ''' selected row.
    ''' </summary>
    Private Sub Print2DReportsLabelsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TwoDReportsMenuItem.Click
        'Create Record to Save Line and Put into DB
        Dim I As Long
        Dim LabelRecord As V5DB0.V5CB0DBRecord
        Dim LabelRecord1 As V5DB0.V5CB1DBRecord
        Dim DBLabelDB As New V5DB0
        Dim CollectHeaderRecord As V5DB0.CollectHeaderDBRecord

        ' Sizes the header arrays before the header is read: 5 sort names, group names and sort
        ' numbers, 16 parameters and 32 parameter strings and totals. The group-name array is
        ' sized on the shared V8CollectHeader, not on the local record.
        CollectHeaderRecord.CollectSortNames = New String(4) {}
        V8CollectHeader.CollectGroupNames = New String(4) {}

        CollectHeaderRecord.CollectSortNums = New Integer(4) {}

        CollectHeaderRecord.CollectPars = New Double(15) {}

        CollectHeaderRecord.CollectParameters = New String(31) {}

        CollectHeaderRecord.CollectTotals = New Double(31) {}

        'Initialize These Arrays
        LabelRecord.DBIL = New Integer(15) {}
        LabelRecord.DBIC = New Decimal(15) {}
        LabelRecord.DBICCalc = New Decimal(15) {}
        LabelRecord.DB0Date = New Date(15) {}
        LabelRecord.DB0Bool = New Boolean(15) {}
        LabelRecord.DBIS8 = New String(11) {}
        LabelRecord.DBIS12 = New String(11) {}
        LabelRecord.DBIS16 = New String(19) {}
        LabelRecord.DBIS32 = New String(35) {}
        LabelRecord.DBIS64 = New String(11) {}
        LabelRecord.DBIS128 = New String(11) {}
        LabelRecord.DBIS256 = New String(7) {}
        LabelRecord.DBIS512 = New String(5) {}
        LabelRecord.DBICValHistory = New Decimal(15) {}
        LabelRecord.DBICValDelta = New Decimal(15) {}
        LabelRecord.DBICValFlag = New Boolean(15) {}
        LabelRecord.DBIBullionPars = New String(1) {}

        LabelRecord1.DBIEstate32 = New String(31) {}
        LabelRecord1.DBIS64Pic = New String(19) {}
        LabelRecord1.DBISAL = New String(23) {}
        LabelRecord1.DBIS1024 = New String(2) {}
        LabelRecord1.ISAS = New Integer(23) {}
        LabelRecord1.IArrowX = New Single(23) {}
        LabelRecord1.IArrowY = New Single(23) {}
        LabelRecord1.IArrowP = New Integer(23) {}
        LabelRecord1.IArrowA = New Boolean(23) {}
        LabelRecord1.IEstateBool = New Boolean(31) {}
        LabelRecord1.IChildren = New Integer(31) {}

        Try
            'Open Collection DB
            'Open Correct DB for  Information use Data Directory ".cl8"
            Select Case MyListingType
                Case "Home Inventory"
                    ' Points the shared V8CollectDB at the folder of the current listing type. The
                    ' file name is set later, once per collection.
                    V8CollectDB.MainDir = GblDataDirectory & "My Home Inventory\"
                    V8CollectDB.FileExt = ".cl8"
                Case Else  'DataBase And List Selected
                    'Create the path name
                    'Open DB
                    V8CollectDB.MainDir = GblDataDirectory & MyGroupFolder & "\"
                    V8CollectDB.FileExt = ".cl8"
            End Select

            ' The label file lives in the main program directory and uses the same ".cl8"
            ' extension as a collection.
            DBLabelDB.FileName = "Label99"
            DBLabelDB.MainDir = GblMainDirectory
            DBLabelDB.FileExt = ".cl8"

            DBLabelDB.DB_V5CB0DBInit()

            'Set up Collection File
            V8CollectDB.FileName = RealCollectionName
            ' The header must be read from the collection named by RealCollectionName before the
            ' row loop switches V8CollectDB to each row's own file.
            V8CollectDB.DB_V5CB0DBInit()

            'Get Collection Header To Save Header for Future Work Ability
            V8CollectDB.DBFileGetHdr()
            ' The collection header is copied into the label file's header, so the label file
            ' carries the same sort, parameter and total settings.
            CollectHeaderRecord = V8CollectDB.CollectHeaderDBRec
            DBLabelDB.DBFilePutHdr(CollectHeaderRecord)
            'Make sure that we skip all default single file records of a "Label" file.
            'Keeps them from getting added to the end of the file with each open of form.
            DBLabelDB.DBInfo.DBNumRecords = 4

            ' For each selected row, cell 1 holds the collection file name and cell 0 the record
            ' number. Each record is read in both of its parts and appended to the label file.
            For I = 0 To UltraGrid1.Rows.Count - 1
                If UltraGrid1.Rows(I).Selected = True Then
                    ' V8CollectDB is re-initialised per row, so rows from different collection
                    ' files can be mixed. Afterwards it stays pointed at the last selected row's
                    ' file.
                    V8CollectDB.FileName = Trim(UltraGrid1.Rows(I).Cells(1).Text)
                    V8CollectDB.DB_V5CB0DBInit()
                    V8CollectDB.DBFileGet(UltraGrid1.Rows(I).Cells(0).Text)
                    LabelRecord = V8CollectDB.V5CB0DBRec
                    LabelRecord1 = V8CollectDB.V5CB1DBRec
                    DBLabelDB.AddRec(LabelRecord, LabelRecord1)
                End If
            Next I

        Catch ex As Exception
            ' Errors are reported silently with the handler name prefixed. The loop stops at the
            ' first failing row, so later rows are not copied.
            ErrorMessage.ErrorCaller = "DisplayCollect:2D Reports " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

        ' PrintLabels is raised outside the Try, so it fires even when building the label file
        ' failed partway through.
        RaiseEvent PrintLabels(Me, RealCollectionName, CurrentCollectible)

    End Sub

    ''' <summary>
    ''' Dispatches on the Tag of the clicked Undo sub-item: "Edits", "Adds", "Dels" or "Colls". Each
    ''' branch reverses one kind of change using the undo databases and then disables its own menu
    ''' entry.
    ''' </summary>
    Private Sub EditsToCurrentItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles UndoToolStripMenuItem.DropDownItemClicked
        ' When undo is disabled for this window, every Undo sub-menu click is ignored.
        If MyDisableUndo Then Exit Sub
        'This routine is roughly the opposite of routine "PrepUnDoEdits in FormCtl1"
        Try
            Select Case e.ClickedItem.Tag
                Case "Edits"  'Undo Coin Record Edits
                    Dim I As Integer
                    MnuUndoEdits.Enabled = False
                    ' Record 4 of V8UnDoDB holds the saved copy of the item before editing, in
                    ' both record parts. It is written back over the item shown in the active row.
                    V8UnDoDB.DBFileGet(4)
                    V8CB0Record = V8UnDoDB.V5CB0DBRec
                    V8CB1Record = V8UnDoDB.V5CB1DBRec

                    ' Cell 0 of the active row is the item's record number in the collection file.
                    ' Val turns non-numeric text into 0, which then fails the range check below.
                    I = CInt(Val(UltraGrid1.ActiveRow.Cells(0).Text))

                    'Put Original Record back in file
                    If I >= 4 And I < V8CollectDB.DBInfo.DBNumRecords Then
                        ' The write only happens for a record number from 4 up to the last
                        ' existing record, so an out-of-range number changes nothing.
                        V8CollectDB.DBFilePut(I, V8CB0Record, V8CB1Record)

                        ' Only the active row is refreshed, because an edit undo changes a single
                        ' record and does not need a full reload.
                        UpdateOneRow()
                    End If

                Case "Adds"  'Undo Coin Record Adds Is Setnumrecords Function
                    Dim I, J As Integer
                    ' Finds the first undo-log record with EditOpClass 0. Its OldEditDataRecs
                    ' value is the record count before the adds.
                    For J = 3 To UnDoDB.DBInfo.DBNumRecords - 1
                        UnDoDB.DBFileGet(J)
                        UnDoRecord = UnDoDB.EditLogDBRec

                        If UnDoRecord.EditOpClass = 0 Then
                            I = UnDoRecord.OldEditDataRecs
                            If I < V8CollectDB.DBInfo.DBNumRecords Then
                                ' Cutting the collection back to the earlier count drops the
                                ' records appended since then. For example, a stored count of 10
                                ' with 13 current records leaves 10. A stored count that is not
                                ' smaller changes nothing.
                                V8CollectDB.SetNumRecords(I)
                            End If
                            Exit For
                        End If
                    Next J
                    mnuUndoAdds.Enabled = False
                    ' The whole collection is reloaded, because records may have been removed from
                    ' the end.
                    LoadCollection("Header", "N")
                Case "Dels"  'Undo Coin Record Deletions
                    Dim I As Integer
                    'UnDelete From File
                    For I = 4 To V8UnDoDB.DBInfo.DBNumRecords - 1 Step 2
                        ' Reads the deleted items from record 4 onward, stepping by 2. Each read
                        ' yields both record parts, which are appended back to the end of the
                        ' collection, not returned to their old positions.
                        V8UnDoDB.DBFileGet(I)
                        V8CB0Record = V8UnDoDB.V5CB0DBRec
                        V8CB1Record = V8UnDoDB.V5CB1DBRec
                        ' Appending is why a full reload follows, since the restored items get new
                        ' record numbers.
                        V8CollectDB.AddRec(V8CB0Record, V8CB1Record)
                    Next I
                    mnuUndoDels.Enabled = False
                    LoadCollection("Header", "N")
                Case "Colls"
                    'Collection Deletions Or Adds
                    Dim J As Integer
                    Dim CollectionName As String

                    'Process Collection Name Operations
                    For J = 3 To UnDoDB.DBInfo.DBNumRecords - 1
                        ' Every undo-log record with EditOpClass 1, the kind written by the
                        ' collection delete, is processed. Its collection is restored and the log
                        ' record is removed.
                        UnDoDB.DBFileGet(J)
                        UnDoRecord = UnDoDB.EditLogDBRec

                        If UnDoRecord.EditOpClass = 1 Then
                            'Restore collection data base to current collection data base
                            CollectionName = Trim(UnDoRecord.CurrentCollectionName)
                            'Copy File From History To Collection Directory
                            If File.Exists(GblDataDirectory & MyGroupFolder & "\History\" & CollectionName & ".cl8") = True Then
                                ' The restore copies from History into the group folder and
                                ' overwrites any file already there. If no History copy exists,
                                ' only the log record is removed.
                                FileSystem.FileCopy(GblDataDirectory & MyGroupFolder & "\History\" & CollectionName & ".cl8", GblDataDirectory & MyGroupFolder & "\" & CollectionName & ".cl8")
                            End If

                            ' Removing the log record after the copy stops the same collection
                            ' from being restored twice.
                            UnDoDB.Delete_Rec(J)
                            mnuUndoCols.Enabled = False
                        End If
                    Next J
                    ' Listeners are told the collection list may have changed. This happens even
                    ' when no class-1 record was found.
                    RaiseEvent UpdateUsers(Me)
            End Select
        Catch ex As Exception
            'lots of errors expected here won't track em all 
        End Try
    End Sub

    ''' <summary>
    ''' Builds the drop-down lists for UDSCombos from ".cb8" files, first from the general Combos
    ''' folder and then from the folder for the given collectible type. Each file becomes a child
    ''' band of the root row, with "Desc" and "Value" columns. Type-folder files whose names start
    ''' with "Link" are left to LoadLinkCombos.
    ''' </summary>
    Private Sub LoadCombos(CollectibleType As String)
        'This is a little bit of a mess the combobox 
        Dim DropList As New ArrayList
        Dim I As Integer
        Dim ComboName As String
        Dim K As Long
        Dim J As Long
        Dim band As Infragistics.Win.UltraWinDataSource.UltraDataBand
        Dim rows As Infragistics.Win.UltraWinDataSource.UltraDataRowsCollection
        Dim row As Infragistics.Win.UltraWinDataSource.UltraDataRow
        Try
            ' Sets the shared main and combo directories. LoadLinkCombos builds its paths from
            ' MyGblMainDirectory without setting it.
            MyGblMainDirectory = MainDir
            MyGblComboDirectory = MyGblMainDirectory & "Combos\"
            ' Every file in the folder is taken, whatever its extension.
            DropList = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyGblComboDirectory))


            'For now quick and dirty only loads combo boxes that have not been updated
            For I = 0 To DropList.Count - 1
                ComboName = My.Computer.FileSystem.GetName(DropList(I))
                ' Removes the last four characters to get the band and file name, so "Grades.cb8"
                ' becomes "Grades".
                ComboName = Mid(ComboName, 1, Len(ComboName) - 4)
                Try
                    ' If adding the band throws, for example because a band with that name already
                    ' exists, the outer Try skips this file and moves to the next one.
                    band = UDSCombos.Band.ChildBands.Add(ComboName)
                    band.Columns.Add("Desc")
                    band.Columns.Add("Value")
                    row = UDSCombos.Rows(0)
                    rows = row.GetChildRows(ComboName)
                    ' The child rows for this band start empty before the file's entries are
                    ' appended.
                    rows.SetCount(0)

                    Try
                        With DBCombo
                            .MainDir = MyGblComboDirectory
                            .FileName = ComboName
                            .FileExt = ".cb8"
                            ' A missing or unreadable combo file only stops filling this band. The
                            ' band stays with whatever rows were added so far.
                            .DB_ComboDBInit()
                        End With

                        'Load up this Combo
                        For K = 3 To DBCombo.DBInfo.DBNumRecords - 1
                            ' Entries are read from record 3 to the last record, and each record
                            ' adds its own group of entries.
                            DBCombo.DBFileGet(K)
                            DBComboRecord = DBCombo.ComboDBRec

                            ' The loop includes ComboNumFilled, so a record with ComboNumFilled 2
                            ' adds three entries, at indexes 0, 1 and 2.
                            For J = 0 To CLng(DBComboRecord.ComboNumFilled)
                                ' The row collection is grown by one, and the new last row is
                                ' filled with the trimmed description and the value formatted as
                                ' "General Number".
                                rows.SetCount(rows.Count + 1)
                                rows(rows.Count - 1).Item("Desc") = Trim(DBComboRecord.ComboDesc(J))
                                rows(rows.Count - 1).Item("Value") = Format(DBComboRecord.ComboValue(J), "General Number")
                            Next J
                        Next K

                    Catch ex As Exception
                        'nothing to do here it said the file doesn't exist
                    End Try
                Catch Exception As Exception

                End Try
            Next I

            'Now Do The Collectible type combos
            MyGblComboDirectory = MyGblMainDirectory & "Combos\" & Trim(CollectibleType) & "\"
            ' The second pass reads the collectible type's own folder. It reuses the same
            ' band-per-file steps and leaves MyGblComboDirectory pointing at this folder.
            DropList = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyGblComboDirectory))

            'For now quick and dirty only loads combo boxes that have not been updated
            For I = 0 To DropList.Count - 1
                ComboName = My.Computer.FileSystem.GetName(DropList(I))
                ComboName = Mid(ComboName, 1, Len(ComboName) - 4)
                Try
                    ' Only names that do not begin with "Link" are loaded here, because those
                    ' files are read record by record in LoadLinkCombos.
                    If Mid(ComboName, 1, 4) <> "Link" Then
                        band = UDSCombos.Band.ChildBands.Add(ComboName)
                        band.Columns.Add("Desc")
                        band.Columns.Add("Value")
                        row = UDSCombos.Rows(0)
                        rows = row.GetChildRows(ComboName)
                        rows.SetCount(0)

                        Try
                            With DBCombo
                                .MainDir = MyGblComboDirectory
                                .FileName = ComboName
                                .FileExt = ".cb8"
                                .DB_ComboDBInit()
                            End With

                            'Load up this Combo
                            For K = 3 To DBCombo.DBInfo.DBNumRecords - 1
                                DBCombo.DBFileGet(K)
                                DBComboRecord = DBCombo.ComboDBRec

                                For J = 0 To CLng(DBComboRecord.ComboNumFilled)
                                    rows.SetCount(rows.Count + 1)
                                    rows(rows.Count - 1).Item("Desc") = Trim(DBComboRecord.ComboDesc(J))
                                    rows(rows.Count - 1).Item("Value") = Format(DBComboRecord.ComboValue(J), "General Number")
                                Next J
                            Next K
                        Catch Exception As Exception

                        End Try
                    End If
                Catch Exception As Exception

                End Try
            Next I
        Catch Exception As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Builds UDSCombosLink from linked combo files: "LinkContainers.cb8" in the general Combos
    ''' folder, then every type-folder file whose name starts with "Link". Unlike LoadCombos, each
    ''' record becomes its own child band, named after its trimmed ComboParentDesc, with "Desc" and
    ''' "Value" rows.
    ''' </summary>
    Private Sub LoadLinkCombos(CollectibleType As String)
        'This is a little bit of a mess the combobox 
        Dim DropList As New ArrayList
        Dim I As Integer
        Dim ComboName As String
        Dim K As Long
        Dim J As Long
        Dim band As Infragistics.Win.UltraWinDataSource.UltraDataBand
        Dim rows As Infragistics.Win.UltraWinDataSource.UltraDataRowsCollection
        Dim row As Infragistics.Win.UltraWinDataSource.UltraDataRow
        Try
            'Now load up the groupings for data entry and editing 
            'first do general combo list
            MyGblComboDirectory = MyGblMainDirectory & "Combos\"
            ' A missing "LinkContainers" file is caught by the inner Trys, so the type-folder pass
            ' still runs.
            ComboName = "LinkContainers"

            Try
                Try
                    With DBCombo
                        .MainDir = MyGblComboDirectory
                        .FileName = ComboName
                        .FileExt = ".cb8"
                        .DB_ComboDBInit()
                    End With

                    'Load up this Combo
                    For K = 3 To DBCombo.DBInfo.DBNumRecords - 1
                        DBCombo.DBFileGet(K)
                        DBComboRecord = DBCombo.ComboDBRec

                        Try
                            ' The band name comes from the record, not the file name. A record
                            ' whose parent description matches an existing band throws here and is
                            ' skipped by this per-record Try, while later records still load.
                            band = UDSCombosLink.Band.ChildBands.Add(Trim(DBComboRecord.ComboParentDesc))
                            band.Columns.Add("Desc")
                            band.Columns.Add("Value")
                            row = UDSCombosLink.Rows(0)
                            rows = row.GetChildRows(Trim(DBComboRecord.ComboParentDesc))
                            rows.SetCount(0)


                            ' As in LoadCombos, entries run from 0 through ComboNumFilled
                            ' inclusive, so each record adds ComboNumFilled plus one rows.
                            For J = 0 To CLng(DBComboRecord.ComboNumFilled)
                                rows.SetCount(rows.Count + 1)
                                rows(rows.Count - 1).Item("Desc") = Trim(DBComboRecord.ComboDesc(J))
                                rows(rows.Count - 1).Item("Value") = Format(DBComboRecord.ComboValue(J), "General Number")
                            Next J
                        Catch Exception As Exception

                        End Try
                    Next K
                Catch Exception As Exception

                End Try
            Catch ex As Exception
                'error trapping no file no problem
            End Try

            'Now Do The Collectible type combos
            MyGblComboDirectory = MyGblMainDirectory & "Combos\" & Trim(CollectibleType) & "\"
            ' The type folder is searched again with the same path rule as LoadCombos, because
            ' link files can sit beside ordinary combo files.
            DropList = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyGblComboDirectory))

            'For now quick and dirty only loads combo boxes that have not been updated
            For I = 0 To DropList.Count - 1
                ComboName = My.Computer.FileSystem.GetName(DropList(I))
                ComboName = Mid(ComboName, 1, Len(ComboName) - 4)
                Try
                    ' Only files whose name starts with "Link" are loaded here, which is the
                    ' opposite filter to LoadCombos.
                    If Mid(ComboName, 1, 4) = "Link" Then
                        Try
                            With DBCombo
                                .MainDir = MyGblComboDirectory
                                .FileName = ComboName
                                .FileExt = ".cb8"
                                .DB_ComboDBInit()
                            End With

                            'Load up this Combo
                            For K = 3 To DBCombo.DBInfo.DBNumRecords - 1
                                DBCombo.DBFileGet(K)
                                DBComboRecord = DBCombo.ComboDBRec

                                Try
                                    ' Each record in a type-level Link file adds its own band,
                                    ' keyed by ComboParentDesc. A name that repeats one from
                                    ' LinkContainers or from an earlier file is skipped by the
                                    ' per-record Try.
                                    band = UDSCombosLink.Band.ChildBands.Add(Trim(DBComboRecord.ComboParentDesc))
                                    band.Columns.Add("Desc")
                                    band.Columns.Add("Value")
                                    row = UDSCombosLink.Rows(0)
                                    rows = row.GetChildRows(Trim(DBComboRecord.ComboParentDesc))
                                    rows.SetCount(0)


                                    For J = 0 To CLng(DBComboRecord.ComboNumFilled)
                                        rows.SetCount(rows.Count + 1)
                                        rows(rows.Count - 1).Item("Desc") = Trim(DBComboRecord.ComboDesc(J))
                                        rows(rows.Count - 1).Item("Value") = Format(DBComboRecord.ComboValue(J), "General Number")
                                    Next J
                                Catch Exception As Exception

                                End Try
                            Next K
                        Catch Exception As Exception

                        End Try
                    End If
                Catch Exception As Exception

                End Try
            Next I
        Catch Exception As Exception

        End Try

    End Sub

End Class
