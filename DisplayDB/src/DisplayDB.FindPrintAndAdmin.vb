' Event handlers on the DisplayDB form for finding a coin type by year and denomination, printing
' the listing, filtering it against the open collection, and editing one record as admin. The Find
' handler scans UDSTypeRanges and stores up to four matching type names in foundTypes, starting at
' index 1. It loads the first match by selecting its node under "Coin" > "United States Coin" in
' UTreeDB, then calling LoadListingFormat and LoadCollection. UltraButton4 then walks the
' remaining matches using numFound and nextOne, so it depends on the Find handler having run
' first. V8CollectDB and the shared V8CB0Record/V8CB1Record are reused by the filter, reset and
' admin handlers. Each of those addresses a record by the text of grid column 0 or by AdminItem.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTree
Imports System.IO
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinMaskedEdit
Imports System.Math
Imports System.Drawing.Printing
Imports DBKey = System.String

Partial Public Class DisplayDB
    Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' Copies the trimmed first-cell text of the selected row into the first combo-type entry field
    ''' whose DataEntry.Tag equals MyGradeFieldID, and stops there. Any exception, such as having no
    ''' active row, is swallowed silently.
    ''' </summary>
    Private Sub UltraGrid2_AfterSelectChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterSelectChangeEventArgs) Handles UltraGrid2.AfterSelectChange
        Try
            Dim strTemp As String = Trim(UltraGrid2.ActiveRow.Cells(0).Text)
            For Each DE As DataEntryBase In deDataEnterFields
                Dim sMyType As String = DE.MyType
                Select Case sMyType
                    Case "Combo", "ComboBox", "ComboPlus"
                        Dim deg As DataCombo = CType(DE, DataCombo)
                        If deg.DataEntry.Tag = MyGradeFieldID Then
                            deg.DataEntry.Text = strTemp
                            Exit For
                        End If
                End Select
            Next
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Makes a click anywhere select one whole row, and clears sorted columns so rows keep the
    ''' order of the data source.
    ''' </summary>
    Private Sub UltraGrid2_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid2.InitializeLayout
        Try
            e.Layout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Single
            e.Layout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
            UltraGrid2.Rows.Band.SortedColumns.Clear()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Checking hides each UltraGrid1 row whose database record is already in the recent
    ''' collection; unchecking shows every row again.
    ''' </summary>
    Private Sub UCEWanted_CheckedChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles UCEWanted.CheckedChanged
        Dim row As Long

        Try
            If UCEWanted.Checked = True Then

                Me.Cursor = Cursors.WaitCursor
                ' The collection database is a fresh local object opened on each check, while
                ' V8CollectDB is reopened on the displayed database so that DBFileGet reads the
                ' rows shown in the grid.
                Dim CollectDB As New DBSupportV8.V5DB0
                V8CollectDB.MainDir = GblMainDirectory & DBMode
                V8CollectDB.FileExt = ".ty8"
                V8CollectDB.FileName = DBFileName
                V8CollectDB.DB_V5CB0DBInit()


                ' With no recent collection there is nothing to compare against, so the wait
                ' cursor is reset before the early exit.
                If MyRecentCollectionName <> "" Then
                    CollectDB.FileName = MyRecentCollectionName

                    CollectDB.MainDir = GblDataDirectory & MyGroupFolder & "\"
                    CollectDB.FileExt = ".cl8"

                    CollectDB.DB_V5CB0DBInit()
                Else
                    MsgBox("There is no collection that is open for comparison!")
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                For row = 0 To UltraGrid1.Rows.Count - 1
                    ' Column 0 of each grid row holds the key passed to DBFileGet; the fetched
                    ' record is left in V8CB0Record.
                    V8CollectDB.DBFileGet(UltraGrid1.Rows(row).Cells(0).Text)
                    V8CB0Record = V8CollectDB.V5CB0DBRec

                    ' The value in DBIL(15) is the lookup key for IsCoinInCollection. A true
                    ' result hides the row, and false explicitly unhides it, so rows hidden by an
                    ' earlier check reappear.
                    If CollectDB.IsCoinInCollection(V8CB0Record.DBIL(15)) Then
                        UltraGrid1.Rows(row).Hidden = True
                    Else
                        UltraGrid1.Rows(row).Hidden = False
                    End If
                Next row
                Me.Cursor = Cursors.Default

            Else
                For row = 0 To UltraGrid1.Rows.Count - 1
                    UltraGrid1.Rows(row).Hidden = False
                Next row
            End If

        Catch ex As Exception
            ' The wait cursor set above would otherwise stay on after a failure, because the
            ' normal reset is skipped.
            Me.Cursor = Cursors.Default

            errSM.ErrorCaller = "DisplayDB:Toggling Want " + ex.Message
            errSM.DisplaySilentMsg(1, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a non-modal print preview of UGPrintDoc with a header of the form
    ''' collectible:category:subcategory:file.
    ''' </summary>
    Private Sub UBPrintDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBPrintDB.Click
        Dim UGPrintView As New Infragistics.Win.Printing.UltraPrintPreviewDialog
        Try

            UGPrintDoc.Header.TextCenter = sCollectible & ":" & sCollCategory & ":" & sCollSubCategory & ":" & sFileName
            UGPrintDoc.Footer.TextCenter = ""
            ' Margins of PrintDocument page settings are in hundredths of an inch, so 50 is half
            ' an inch.
            UGPrintDoc.DefaultPageSettings.Margins.Left = 50 '' default value 100
            UGPrintDoc.DefaultPageSettings.Margins.Right = 50 '' default value 100
            UGPrintDoc.DefaultPageSettings.Margins.Top = 50 '' default value 100
            UGPrintDoc.DefaultPageSettings.Margins.Bottom = 50 '' default value 100

            UGPrintDoc.PrinterSettings.PrinterName = MyPrinterName

            UGPrintView.Document = UGPrintDoc

            UGPrintView.Show()
            UGPrintView.Refresh()

        Catch ex As Exception

            errSM.ErrorCaller = "DisplayDB:Preview " + ex.Message
            errSM.DisplaySilentMsg(1, 0)

        End Try
    End Sub

    ''' <summary>
    ''' Records whether the picture/value panel is open, then passes the form bounds and that flag
    ''' to whatever handles SaveWindow.
    ''' </summary>
    Private Sub UBSaveWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBSaveWindow.Click
        MyDBExpanded = UEGPicValues.Visible
        RaiseEvent SaveWindow(Me.Left, Me.Top, Me.Width, Me.Height, UEGPicValues.Visible)
    End Sub

    ''' <summary>
    ''' Overwrites CAAllData.txt in GblDataDirectory with one tab-separated line per record,
    ''' covering every file in the StdDB\United States Coin folder.
    ''' </summary>
    Private Sub UltraButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim MyFile As New Microsoft.VisualBasic.FileIO.FileSystem
        Dim FileIdx As Integer
        Dim StrFile As String
        Dim StdFileNames As New ArrayList
        Dim StdFiles As New ArrayList
        Dim MyDBInfo As DBSupportV8.V5DB0.V5CB0DBRecord
        Dim MyDBInfo1 As DBSupportV8.V5DB0.V5CB1DBRecord
        Dim I As Long
        Dim CollectDB As New DBSupportV8.V5DB0
        Dim CoinRecord As String
        Dim CoinRecordItem As String
        Dim sOutputfile As IO.StreamWriter

        ' Upper bounds are inclusive in VB, so DBIL(15) gives 16 elements, indexes 0 to 15.
        ReDim MyDBInfo.DBIL(15)
        ReDim MyDBInfo.DBIC(15)
        ReDim MyDBInfo.DBICCalc(15)
        ReDim MyDBInfo.DB0Date(15)
        ReDim MyDBInfo.DB0Bool(15)
        ReDim MyDBInfo.DBIS8(11)
        ReDim MyDBInfo.DBIS12(11)
        ReDim MyDBInfo.DBIS16(19)
        ReDim MyDBInfo.DBIS32(35)
        ReDim MyDBInfo.DBIS64(11)
        ReDim MyDBInfo.DBIS128(11)
        ReDim MyDBInfo.DBIS256(7)
        ReDim MyDBInfo.DBIS512(5)
        ReDim MyDBInfo.DBICValHistory(15)
        ReDim MyDBInfo.DBICValDelta(15)
        ReDim MyDBInfo.DBICValFlag(15)
        ReDim MyDBInfo.DBIBullionPars(1)
        ReDim MyDBInfo1.DBIEstate32(31)
        ReDim MyDBInfo1.DBIS64Pic(19)
        ReDim MyDBInfo1.DBISAL(23)
        ReDim MyDBInfo1.DBIS1024(2)
        ReDim MyDBInfo1.ISAS(23)
        ReDim MyDBInfo1.IArrowX(23)
        ReDim MyDBInfo1.IArrowY(23)
        ReDim MyDBInfo1.IArrowP(23)
        ReDim MyDBInfo1.IArrowA(23)
        ReDim MyDBInfo1.IEstateBool(31)
        ReDim MyDBInfo1.IChildren(31)

        Try
            ' Passing False to OpenTextFileWriter truncates any existing export instead of
            ' appending to it.
            sOutputfile = My.Computer.FileSystem.OpenTextFileWriter(GblDataDirectory & "CAAllData.txt", False)

            ' GetFiles returns a read-only collection; ArrayList.Adapter wraps it so it can be
            ' indexed by FileIdx.
            StdFileNames = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyGblMainDirectory + "StdDB\United States Coin\"))

            For FileIdx = 0 To StdFileNames.Count - 1

                StrFile = StdFileNames.Item(FileIdx)
                ' The extra backslash in the prefix makes its length equal the 1-based position of
                ' the name's first character. For example, with a 5-character main directory the
                ' folder path is 30 characters long, the name starts at 31, and the prefix length
                ' is also 31.
                StrFile = Mid(StrFile, Len(MyGblMainDirectory + "\StdDB\United States Coin\"), 100)
                StrFile = Trim(StrFile)
                ' Drops the last four characters, so "name.ty8" becomes "name" as FileName
                ' expects.
                StrFile = Mid(StrFile, 1, Len(StrFile) - 4)
                CollectDB.MainDir = GblMainDirectory + "StdDB\United States Coin\"
                CollectDB.FileExt = ".ty8"
                CollectDB.FileName = StrFile
                CollectDB.DB_V5CB0DBInit()
                ' Reads records 4, 6, 8 and so on up to DBNumRecords - 1.
                For I = 4 To CollectDB.DBInfo.DBNumRecords - 1 Step 2

                    CollectDB.DBFileGet(I)

                    MyDBInfo = CollectDB.V5CB0DBRec
                    MyDBInfo1 = CollectDB.V5CB1DBRec

                    ' Records with a negative DB0Type are skipped and produce no output line.
                    If MyDBInfo.DB0Type < 0 Then Continue For
                    CoinRecord = ""
                    ' Each of the five fields is followed by a tab, including the last one, so
                    ' every line ends with a tab.
                    CoinRecordItem = Format(MyDBInfo.DBIL(15), "General Number") & ControlChars.Tab
                    CoinRecord = CoinRecord + CoinRecordItem

                    CoinRecordItem = MyDBInfo.DBIS32(3) & ControlChars.Tab
                    CoinRecord = CoinRecord + CoinRecordItem

                    CoinRecordItem = MyDBInfo.DBIS8(1) & ControlChars.Tab
                    CoinRecord = CoinRecord + CoinRecordItem

                    CoinRecordItem = MyDBInfo.DBIS12(1) & ControlChars.Tab
                    CoinRecord = CoinRecord + CoinRecordItem

                    CoinRecordItem = MyDBInfo.DBIS128(1) & ControlChars.Tab
                    CoinRecord = CoinRecord + CoinRecordItem

                    sOutputfile.WriteLine(CoinRecord)
                Next
            Next

            sOutputfile.Close()
        Catch ex As Exception
            errSM.ErrorCaller = "DisplayDB:Export " + ex.Message
            errSM.DisplaySilentMsg(1, 0)
        Finally
            ' The Finally clause also closes the writer when an exception stops the export partway
            ' through.
            If sOutputfile IsNot Nothing Then sOutputfile.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The event is raised before Close, so listeners receive RecentCollectionName while the form
    ''' still exists.
    ''' </summary>
    Private Sub UltraButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton1.Click
        RaiseEvent RedisplayCurrentCollection(RecentCollectionName)
        Me.Close()

    End Sub

    ''' <summary>
    ''' Sets DBIL(15) to 0 on the record behind every grid row, hidden rows included, and writes
    ''' both record parts back under the same key. Errors are ignored.
    ''' </summary>
    Private Sub UltraButton3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim row As Long

        Try

            Me.Cursor = Cursors.WaitCursor
            Dim CollectDB As New DBSupportV8.V5DB0

            V8CollectDB.MainDir = GblMainDirectory & DBMode
            V8CollectDB.FileExt = ".ty8"
            V8CollectDB.FileName = DBFileName
            V8CollectDB.DB_V5CB0DBInit()

            For row = 0 To UltraGrid1.Rows.Count - 1
                V8CollectDB.DBFileGet(UltraGrid1.Rows(row).Cells(0).Text)
                V8CB0Record = V8CollectDB.V5CB0DBRec
                V8CB1Record = V8CollectDB.V5CB1DBRec
                V8CB0Record.DBIL(15) = 0

                V8CollectDB.DBFilePut(UltraGrid1.Rows(row).Cells(0).Text, V8CB0Record, V8CB1Record)


            Next row
            Me.Cursor = Cursors.Default

        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' Both buttons share this toggle, but the state is read only from UBShowPics.Text. The form is
    ''' widened by the panel width to show the panel and narrowed back to the tree width plus 20 to
    ''' hide it.
    ''' </summary>
    Private Sub UBShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBShowAll.Click, UBShowPics.Click
        If Mid(UBShowPics.Text, 1, 4) = "Show" Then
            Me.Width = UTreeDB.Width + UEGPicValues.Width + 20
            UEGPicValues.Visible = True
            UBShowPics.Text = "Hide Pictures && Values"
        Else
            Me.Width = UTreeDB.Width + 20
            UEGPicValues.Visible = False
            UBShowPics.Text = "Show Pictures && Values"
        End If
    End Sub

    ''' <summary>
    ''' Matches the entered year and denomination against each row of UDSTypeRanges. Column 0 holds
    ''' the type name, columns 1 and 2 an inclusive year range, column 3 a selector, and columns 4
    ''' and 5 a denomination range.
    ''' </summary>
    Private Sub UBFindDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBFindDB.Click
        Dim sDenomFrom, sDenomTo As String
        Dim denomTo, denomFrom, denomTest As Double
        Dim yearFrom, yearTo, yearTest As Long
        Dim valDate As String
        Dim valFound As String
        Dim idx As Integer
        Dim fileNameStr As String
        Dim MyFileName As String
        Dim sFirstDenom As String
        Dim FileSelect As String

        Try
            valDate = UTEDateFind.Text
            valFound = UCEDenomFind.Text

            numFound = 0
            For idx = 0 To UDSTypeRanges.Rows.Count - 1
                sFirstDenom = UDSTypeRanges.Rows(idx).GetCellValue(1)
                MyFileName = UDSTypeRanges.Rows(idx).GetCellValue(2)
                FileSelect = UDSTypeRanges.Rows(idx).GetCellValue(3)
                sDenomFrom = UDSTypeRanges.Rows(idx).GetCellValue(4)
                sDenomTo = UDSTypeRanges.Rows(idx).GetCellValue(5)

                ' Val returns 0 for non-numeric text, so a blank year only matches rows whose
                ' range includes 0.
                yearTest = Val(valDate)
                yearFrom = Val(sFirstDenom)
                yearTo = Val(MyFileName)
                ' A blank cell leaves the value from an earlier row in place, or 0 if no earlier
                ' row set one.
                If sDenomFrom <> "" Then denomFrom = Val(sDenomFrom)
                If sDenomTo <> "" Then denomTo = Val(sDenomTo)
                denomTest = Val(valFound)
                If yearTest >= yearFrom And yearTest <= yearTo Then
                    ' A selector other than "0" requires the denomination text to equal it
                    ' exactly. With "0", the numeric range is used instead: year 1909 and
                    ' denomination 5 match a row with years 1900–1920 and range 5–5.
                    If FileSelect <> "0" Then
                        If valFound = FileSelect Then
                            numFound = numFound + 1
                            foundTypes(numFound) = UDSTypeRanges.Rows(idx).GetCellValue(0)
                            ' foundTypes is filled from index 1, and the scan stops after four
                            ' matches.
                            If numFound = 4 Then Exit For
                        End If
                    Else
                        If denomTest >= denomFrom And denomTest <= denomTo Then
                            numFound = numFound + 1
                            foundTypes(numFound) = UDSTypeRanges.Rows(idx).GetCellValue(0)
                            If numFound = 4 Then Exit For
                        End If
                    End If

                End If
            Next idx

            If numFound >= 1 Then
                fileNameStr = foundTypes(1) + ".ty8"

                ' Type names map to tree nodes by appending ".ty8". The defaults set next apply if
                ' reading the node's parents fails.
                UTreeDB.ActiveNode = UTreeDB.Nodes("Coin").Nodes("United States Coin").Nodes(foundTypes(1) + ".ty8")
                sFileName = ""
                sCollectible = "Coin"
                sCollCategory = "United States Coin"
                sCollSubCategory = ""
                sMode = "StdDB\United States Coin\"
                ' A node with children is a folder rather than a database, so nothing is loaded.
                If UTreeDB.ActiveNode.Nodes.Count > 0 Then
                    Exit Sub
                Else
                    ' Unchecking runs the Wanted handler, which unhides every row before the new
                    ' listing loads.
                    UCEWanted.Checked = False
                    Try
                        sFileName = UTreeDB.ActiveNode.Text
                        ' Strips the four-character extension from the node text to get the
                        ' database name.
                        If Len(sFileName) > 4 Then
                            sFileName = Mid(sFileName, 1, Len(sFileName) - 4)
                        End If
                        sCollCategory = UTreeDB.ActiveNode.Parent.Text
                        sCollectible = UTreeDB.ActiveNode.Parent.Parent.Text
                        sMode = "StdDB\" & sCollCategory & "\"
                    Catch ex As Exception
                        sCollCategory = "United States Coin"
                        sCollSubCategory = ""
                        sCollectible = "Coin"
                    End Try
                    Try
                        CollectibleType = sCollectible
                        CurrentCollectible = sCollectible
                        DBFileName = sFileName

                        DBMode = sMode
                        ' The listing format is loaded before the collection so that the rows are
                        ' laid out for a database view.
                        LoadListingFormat("Database")
                        LoadCollection(sFileName, sMode)
                    Catch ex As Exception

                        errSM.ErrorCaller = "DisplayDB:AfterSelectTree " + ex.Message
                        errSM.DisplaySilentMsg(1, 0)

                    End Try
                    ' With a single match there is no next one, so the find group is closed.
                    ' nextOne = 2 points UltraButton4 at the second match.
                    If numFound = 1 Then
                        UGBFindDB.Visible = False
                    End If
                    nextOne = 2

                End If
            End If
        Catch ex As Exception
            errSM.ErrorCaller = "DisplayDB:Find " + ex.Message
            errSM.DisplaySilentMsg(1, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Reopens the find group so a new search can be entered.
    ''' </summary>
    Private Sub UltraButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton3.Click
        UGBFindDB.Visible = True

    End Sub

    ''' <summary>
    ''' Loads the next stored match using the same tree-selection and load steps as the Find
    ''' handler.
    ''' </summary>
    Private Sub UltraButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton4.Click
        Dim fileNameStr As String
        Try
            ' When every match has been shown, or no search has run, nothing happens.
            If nextOne > numFound Then
                Exit Sub
            End If
            fileNameStr = foundTypes(nextOne) + ".ty8"
            UTreeDB.ActiveNode = UTreeDB.Nodes("Coin").Nodes("United States Coin").Nodes(foundTypes(nextOne) + ".ty8")
            sFileName = ""
            sCollectible = "Coin"
            sCollCategory = "United States Coin"
            sCollSubCategory = ""
            sMode = "StdDB\United States Coin\"
            If UTreeDB.ActiveNode.Nodes.Count > 0 Then
                Exit Sub
            Else

                UCEWanted.Checked = False
                Try
                    sFileName = UTreeDB.ActiveNode.Text
                    If Len(sFileName) > 4 Then
                        sFileName = Mid(sFileName, 1, Len(sFileName) - 4)
                    End If
                    sCollCategory = UTreeDB.ActiveNode.Parent.Text

                    sCollectible = UTreeDB.ActiveNode.Parent.Parent.Text
                    sMode = "StdDB\" & sCollCategory & "\"
                Catch ex As Exception
                    sCollCategory = "United States Coin"
                    sCollSubCategory = ""
                    sCollectible = "Coin"
                End Try

                Try
                    CollectibleType = sCollectible
                    CurrentCollectible = sCollectible
                    DBFileName = sFileName

                    DBMode = sMode
                    LoadListingFormat("Database")
                    LoadCollection(sFileName, sMode)
                Catch ex As Exception

                    errSM.ErrorCaller = "DisplayDB:AfterSelectTree " + ex.Message
                    errSM.DisplaySilentMsg(1, 0)

                End Try
                ' The group closes after the last match is shown, or once nextOne passes the
                ' four-entry limit of foundTypes.
                If nextOne = numFound Then
                    UGBFindDB.Visible = False
                End If
                nextOne = nextOne + 1
                If nextOne > 4 Then UGBFindDB.Visible = False
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Hides the admin group together with its close button.
    ''' </summary>
    Private Sub UGAdminClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UGAdminClose.Click
        UGAdminClose.Visible = False
        UGBDataAdmin.Visible = False

    End Sub

    ''' <summary>
    ''' Copies the admin editors into the current V8CB0Record and V8CB1Record and writes both under
    ''' the AdminItem key. Fields without an editor keep whatever the records already held.
    ''' </summary>
    Private Sub UBModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBModify.Click

        ' Numeric fields go through Val, so non-numeric text is stored as 0.
        V8CB0Record.DBIL(15) = Val(UltraTextEditor1.Text)
        V8CB0Record.DBIS32(14) = UltraTextEditor2.Text
        V8CB0Record.DBIS128(1) = UltraTextEditor3.Text

        V8CB1Record.DBIS64Pic(0) = UltraTextEditor4.Text
        V8CB1Record.DBIS64Pic(1) = UltraTextEditor5.Text

        V8CB1Record.IChildVals(0) = Val(UltraTextEditor6.Text)
        V8CB1Record.IChildVals(1) = Val(UltraTextEditor7.Text)
        V8CB1Record.IChildVals(2) = Val(UltraTextEditor8.Text)
        V8CB1Record.IChildVals(3) = Val(UltraTextEditor9.Text)
        V8CB1Record.IChildVals(4) = Val(UltraTextEditor10.Text)
        V8CB1Record.IChildVals(5) = Val(UltraTextEditor11.Text)

        V8CB0Record.DBIS32(8) = UltraTextEditor12.Text
        V8CB0Record.DBIS8(1) = UTEADMINDATE.Text
        V8CB0Record.DBIC(7) = Val(Format(UTEMintage.Text, "General Number"))
        V8CB0Record.DBIC(8) = Val(Format(UTEProofMintage.Text, "General Number"))
        V8CB0Record.DBIS32(5) = UTECoinMetal.Text
        V8CB0Record.DBIS16(3) = UTEWeight.Text
        V8CB0Record.DBIS16(4) = UTESize.Text
        V8CB0Record.DBIS16(5) = UTEEdge.Text

        V8CB0Record.DBIS32(28) = UTECountry.Text
        V8CB0Record.DBIS32(29) = UltraComboEditor1.Text

        ' Both record parts are written in one call, so edits to either part are saved together.
        V8CollectDB.DBFilePut(AdminItem, V8CB0Record, V8CB1Record)

    End Sub

End Class
