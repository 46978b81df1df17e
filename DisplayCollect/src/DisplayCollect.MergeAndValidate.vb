' Matches each coin in the open collection against the standard United States coin databases. It
' either merges numismatic data into coins that are not yet linked, or validates and refreshes
' coins that already are, and it lists coins it cannot match in UpdateReport.txt. The merge and
' validate buttons both call ProcMergeCoins with a one-letter mode, after a menu item has shown
' the matching group box inside the draggable UEGImport panel. ProcMergeCoins reads collection
' records through V8CollectDB, turns field names into positions through V8CollDef, scans
' V8DatabaseDB record by record, and writes changed records back in place. The remaining handlers
' drag and hide the import and search panels, which share the MouseStartX/MouseStartY press point,
' and load a collectible for searching.
Imports System.IO
Imports System.Data.OleDb
Imports DisplayWin.LegacyViews
Imports System.Drawing.Printing
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTabControl
Imports ImportExport
Imports ImportGUI
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Documents.Excel
Imports Base.VidCollect.MTGInterface

Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' nCaller "M" merges: it fills only coins whose DBIL(15) is still zero, from the first exact
    ''' date, mint and variety match, overwriting the copied fields. nCaller "V" revisits every
    ''' coin, copies only non-empty source values and can disconnect unmatched coins. Any other
    ''' value reads every coin but never writes one.
    ''' </summary>
    Private Sub ProcMergeCoins(ByVal nCaller As String)
        ReDim tmpV8CB0Record.DBIL(15)
        ReDim tmpV8CB0Record.DBIC(15)
        ReDim tmpV8CB0Record.DBICCalc(15)
        ReDim tmpV8CB0Record.DB0Date(15)
        ReDim tmpV8CB0Record.DB0Bool(15)
        ReDim tmpV8CB0Record.DBIS8(11)
        ReDim tmpV8CB0Record.DBIS12(11)
        ReDim tmpV8CB0Record.DBIS16(19)
        ReDim tmpV8CB1Record.ISAS(23)
        ReDim tmpV8CB1Record.IArrowX(23)
        ReDim tmpV8CB1Record.IArrowY(23)
        ReDim tmpV8CB1Record.IArrowP(23)
        ReDim tmpV8CB1Record.IArrowA(23)
        ReDim tmpV8CB1Record.IEstateBool(31)
        ReDim tmpV8CB1Record.IChildren(31)
        Dim SRepDev As StreamWriter
        ' The report is opened before the Try and overwritten on each run. If opening it fails,
        ' the exception reaches the button handler. Every exit path below closes it.
        SRepDev = My.Computer.FileSystem.OpenTextFileWriter(GblDataDirectory & "UpdateReport.txt", False)
        Try
            Dim tDBName As String
            Dim X As Integer
            Dim tDateInd As Integer
            Dim tMintInd As Integer
            Dim tVarietyInd As Integer
            Dim tCoinTypeInd As Integer
            Dim tQTYInd As Integer
            Dim tLVInd As Integer
            Dim tGradeInd As Integer
            Dim Y As Long
            Dim tSearchPic As Boolean
            Dim tFoundCovers As Boolean
            Dim tMintDevMark As Boolean
            Dim W As Long
            Dim tDate1, tDate2, tMint1, tMint2, lVar, lVar1, lVar2 As String
            Dim A As Integer


            ' Only coin collections have standard databases, so other types return at once with an
            ' empty report.
            If MyCollectibleType <> "Coin" Then
                SRepDev.Close()
                Exit Sub
            End If
            ULStatusUpdate.Text = "Processing - Please Wait"
            ULStatusUpdate.Visible = True
            DBValue.DB_ValueTotalInit()
            ' Loads the coin screen definition (Video\Coin.vsd) so that GetIndexes can turn field
            ' captions into positions. The same position is then used in whichever typed array
            ' (DBIS8, DBIS32, DBIS128) holds that field.
            V8CollDef.MainDir = GblMainDirectory & "Video" & "\"
            V8CollDef.FileName = MyCollectibleType
            V8CollDef.FileExt = ".vsd"
            V8CollDef.DB_CollScreenDBInit()

            tDateInd = V8CollDef.GetIndexes("Date")
            tMintInd = V8CollDef.GetIndexes("Mint")
            tVarietyInd = V8CollDef.GetIndexes("Variety")
            tCoinTypeInd = V8CollDef.GetIndexes("Coin Type")
            tQTYInd = V8CollDef.GetIndexes("Quantity")
            tLVInd = V8CollDef.GetIndexes("Lot Value")
            tGradeInd = V8CollDef.GetIndexes("Grade")
            ' Records come in pairs and coin data starts at record 4, so Y steps by 2 and every
            ' DBFileGet(Y) fills both the CB0 and CB1 halves.
            For Y = 4 To V8CollectDB.DBInfo.DBNumRecords - 1 Step 2
                ' Progress counts in pairs. With DBNumRecords = 10, Y takes the values 4, 6 and 8
                ' and shows "2 of 5", "3 of 5" and "4 of 5".
                ULStatusUpdate.Text = "Processing Coin " & Format(Y / 2, "General Number") & " of " & Format(V8CollectDB.DBInfo.DBNumRecords / 2, "General Number")
                ULStatusUpdate.Refresh()
                V8CollectDB.DBFileGet(Y)
                V8CB0Record = V8CollectDB.V5CB0DBRec
                V8CB1Record = V8CollectDB.V5CB1DBRec
                ' In merge mode a nonzero DBIL(15) marks a coin that is already linked to a
                ' database entry, so it is skipped untouched.
                If nCaller = "M" And V8CB0Record.DBIL(15) > 0 Then
                    GoTo GetOut
                End If
                If nCaller = "M" Then
                    tDBName = DBValue.GetDatabaseFileName(Trim(V8CB0Record.DBIS32(tCoinTypeInd)), "Coin", False, 0)
                Else
                    ' Validation passes the coin's current DBIL(15) to the file-name lookup. Merge
                    ' passes False and 0.
                    tDBName = DBValue.GetDatabaseFileName(Trim(V8CB0Record.DBIS32(tCoinTypeInd)), "Coin", True, V8CB0Record.DBIL(15))
                End If
                tSearchPic = False
                tFoundCovers = False

                ' The loop runs once for most coin types. A general silver or gold bullion type is
                ' first redirected to its Eagle database with tSearchPic set. After that pass,
                ' tFoundCovers is set and the Select moves the name on to the second database
                ' (ATB5oz or Buffalo). Platinum is redirected once and is not searched twice.
                Do
                    Select Case tDBName
                        Case "Bullion-Silver"
                            tDBName = "Bullion-Silver Eagle"
                            tSearchPic = True
                        Case "Bullion-Silver Eagle"
                            tDBName = "Bullion-Silver ATB5oz"
                        Case "Bullion-Gold"
                            tDBName = "Bullion-Gold Eagle"
                            tSearchPic = True
                        Case "Bullion-Gold Eagle"
                            tDBName = "Bullion-Gold Buffalo"
                        Case "Bullion-Platinum"
                            tDBName = "Bullion-Platinum Eagle"
                    End Select
                    ' An empty database name means the coin type has no standard database, and the
                    ' coin is left as it is.
                    If tDBName = "" Then
                        Exit Do
                    End If
                    ' A missing database file is skipped silently: nothing is reported or written
                    ' for that pass.
                    If File.Exists(MainDir & "StdDB" & "\United States Coin\" & Trim(tDBName) & ".ty8") = True Then
                        V8DatabaseDB.MainDir = MainDir & "StdDB" & "\United States Coin\"
                        V8DatabaseDB.FileExt = ".ty8"
                        V8DatabaseDB.FileName = tDBName
                        V8DatabaseDB.DB_V5CB0DBInit()
                        tDate1 = ""
                        tDate2 = ""
                        tMint1 = ""
                        tMint2 = ""
                        lVar1 = ""
                        lVar = ""
                        W = 0
                        ' Database records are also in pairs from record 4. W keeps the record
                        ' number of the chosen match, and 0 means none, since no record number
                        ' below 4 is read.
                        For X = 4 To V8DatabaseDB.DBInfo.DBNumRecords - 1 Step 2
                            V8DatabaseDB.DBFileGet(X)
                            tmpV8CB0Record = V8DatabaseDB.V5CB0DBRec
                            tmpV8CB1Record = V8DatabaseDB.V5CB1DBRec
                            tDate2 = Trim(tmpV8CB0Record.DBIS8(tDateInd))
                            tMint2 = Trim(tmpV8CB0Record.DBIS32(tMintInd))
                            ' The collection values are read again on every pass. This keeps
                            ' tDate1, tMint1 and lVar1 valid for the report after the scan, unless
                            ' the database had no records.
                            tDate1 = Trim(V8CB0Record.DBIS8(tDateInd))
                            tMint1 = Trim(V8CB0Record.DBIS32(tMintInd))
                            lVar1 = Trim(V8CB0Record.DBIS128(tVarietyInd))
                            lVar2 = ""
                            tMintDevMark = False
                            ' Varieties are normalised before comparing. Bracketed text and spaces
                            ' are dropped and the rest is upper-cased, so "Type 2 [DDO]" becomes
                            ' "TYPE2" and matches "type2".
                            For A = 1 To Len(Trim(lVar1))
                                Select Case Mid(Trim(lVar1), A, 1)
                                    Case "["
                                        tMintDevMark = True
                                    Case " "
                                    Case "]"
                                        tMintDevMark = False
                                    Case Else
                                        If tMintDevMark = False Then
                                            lVar2 = lVar2 & Mid(Trim(lVar1), A, 1)
                                        End If
                                End Select
                            Next A
                            lVar1 = UCase(lVar2)
                            lVar2 = ""
                            ' The database variety goes through the same normalisation, so both
                            ' sides compare in the same form.
                            lVar = Trim(tmpV8CB0Record.DBIS128(tVarietyInd))
                            tMintDevMark = False
                            For A = 1 To Len(Trim(lVar))
                                Select Case Mid(Trim(lVar), A, 1)
                                    Case "["
                                        tMintDevMark = True
                                    Case " "
                                    Case "]"
                                        tMintDevMark = False
                                    Case Else
                                        If tMintDevMark = False Then
                                            lVar2 = lVar2 & Mid(Trim(lVar), A, 1)
                                        End If
                                End Select
                            Next A
                            lVar = UCase(lVar2)
                            Select Case nCaller
                                Case "M"
                                    ' Merge needs date, mint and normalised variety to agree. It
                                    ' copies the link, the DBIC and the DBIS fields even when they
                                    ' are blank, and fills pictures only where the coin has none,
                                    ' then stops at the first match.
                                    If tDate2 = tDate1 And tMint2 = tMint1 And lVar1 = lVar Then
                                        V8CB0Record.DBIL(15) = tmpV8CB0Record.DBIL(15)
                                        V8CB0Record.DBIC(7) = tmpV8CB0Record.DBIC(7)
                                        V8CB0Record.DBIC(8) = tmpV8CB0Record.DBIC(8)
                                        V8CB0Record.DBIS8(4) = tmpV8CB0Record.DBIS8(4)
                                        V8CB0Record.DBIS8(5) = tmpV8CB0Record.DBIS8(5)
                                        V8CB0Record.DBIS32(8) = tmpV8CB0Record.DBIS32(8)
                                        V8CB0Record.DBIS32(3) = tmpV8CB0Record.DBIS32(3)
                                        V8CB0Record.DBIS32(9) = tmpV8CB0Record.DBIS32(9)
                                        V8CB0Record.DBIS32(5) = tmpV8CB0Record.DBIS32(5)
                                        V8CB0Record.DBIS32(28) = tmpV8CB0Record.DBIS32(28)
                                        V8CB0Record.DBIS32(29) = tmpV8CB0Record.DBIS32(29)
                                        V8CB0Record.DBIS16(3) = tmpV8CB0Record.DBIS16(3)
                                        V8CB0Record.DBIS16(4) = tmpV8CB0Record.DBIS16(4)
                                        V8CB0Record.DBIS16(5) = tmpV8CB0Record.DBIS16(5)
                                        If Trim(V8CB1Record.DBIS64Pic(0)) = "" Then
                                            V8CB1Record.DBIS64Pic(0) = tmpV8CB1Record.DBIS64Pic(0)
                                        End If
                                        If Trim(V8CB1Record.DBIS64Pic(1)) = "" Then
                                            V8CB1Record.DBIS64Pic(1) = tmpV8CB1Record.DBIS64Pic(1)
                                        End If
                                        V8CollectDB.DBFilePut(Y, V8CB0Record, V8CB1Record)
                                        Exit For
                                    End If
                                Case "V"
                                    ' When the coin's existing link equals this entry's nonzero
                                    ' link, date and mint are enough and the scan stops. Otherwise
                                    ' a full date, mint and variety match is remembered but the
                                    ' scan goes on, so the last such match wins unless a later
                                    ' link match ends the scan.
                                    If (V8CB0Record.DBIL(15) = tmpV8CB0Record.DBIL(15)) And tmpV8CB0Record.DBIL(15) <> 0 Then
                                        If tDate2 = tDate1 And tMint2 = tMint1 Then
                                            W = X
                                            Exit For
                                        End If
                                    Else
                                        If tDate2 = tDate1 And tMint2 = tMint1 And lVar1 = lVar Then
                                            W = X
                                        End If
                                    End If
                            End Select
                        Next X
                        ' Unlike merge, validation copies values only when the source is non-empty
                        ' or nonzero, so blanks in the database never erase collection data. The
                        ' link DBIL(15) is always taken.
                        If nCaller = "V" Then
                            If W > 0 Then
                                V8DatabaseDB.DBFileGet(W)
                                tmpV8CB0Record = V8DatabaseDB.V5CB0DBRec
                                tmpV8CB1Record = V8DatabaseDB.V5CB1DBRec
                                V8CB0Record.DBIL(15) = tmpV8CB0Record.DBIL(15)
                                If tmpV8CB0Record.DBIC(7) <> 0 Then
                                    V8CB0Record.DBIC(7) = tmpV8CB0Record.DBIC(7)
                                End If
                                If tmpV8CB0Record.DBIC(8) <> 0 Then
                                    V8CB0Record.DBIC(8) = tmpV8CB0Record.DBIC(8)
                                End If
                                If Trim(tmpV8CB0Record.DBIS8(4)) <> "" Then
                                    V8CB0Record.DBIS8(4) = tmpV8CB0Record.DBIS8(4)
                                End If
                                If Trim(tmpV8CB0Record.DBIS8(5)) <> "" Then
                                    V8CB0Record.DBIS8(5) = tmpV8CB0Record.DBIS8(5)
                                End If
                                If Trim(tmpV8CB0Record.DBIS32(8)) <> "" Then
                                    V8CB0Record.DBIS32(8) = tmpV8CB0Record.DBIS32(8)
                                End If
                                If Trim(tmpV8CB0Record.DBIS32(5)) <> "" Then
                                    V8CB0Record.DBIS32(5) = tmpV8CB0Record.DBIS32(5)
                                End If
                                If Trim(tmpV8CB0Record.DBIS32(29)) <> "" Then
                                    V8CB0Record.DBIS32(29) = tmpV8CB0Record.DBIS32(29)
                                End If
                                ' A picture is replaced only if its current name ends in ".a01"
                                ' (front) or ".b01" (back). Other names are kept. The back picture
                                ' is checked only when the front name is longer than four
                                ' characters.
                                If Len(Trim(V8CB1Record.DBIS64Pic(0))) > 4 Then
                                    If Mid(Trim(V8CB1Record.DBIS64Pic(0)), Len(Trim(V8CB1Record.DBIS64Pic(0))) - 3, 4) = ".a01" Then
                                        V8CB1Record.DBIS64Pic(0) = tmpV8CB1Record.DBIS64Pic(0)
                                    End If
                                    If Len(Trim(V8CB1Record.DBIS64Pic(1))) > 3 Then
                                        If Mid(Trim(V8CB1Record.DBIS64Pic(1)), Len(Trim(V8CB1Record.DBIS64Pic(1))) - 3, 4) = ".b01" Then
                                            V8CB1Record.DBIS64Pic(1) = tmpV8CB1Record.DBIS64Pic(1)
                                        End If
                                    End If
                                End If
                                ' Coin type and variety text, then the DBIS16 specification
                                ' fields, are refreshed only when the user ticks the matching
                                ' check box.
                                If UCECoinType.Checked = True Then
                                    If Trim(tmpV8CB0Record.DBIS32(3)) <> "" Then
                                        V8CB0Record.DBIS32(3) = tmpV8CB0Record.DBIS32(3)
                                    End If
                                    If Trim(tmpV8CB0Record.DBIS128(1)) <> "" Then
                                        V8CB0Record.DBIS128(1) = tmpV8CB0Record.DBIS128(1)
                                    End If
                                End If
                                If UCESpecs.Checked = True Then
                                    If Trim(tmpV8CB0Record.DBIS16(3)) <> "" Then
                                        V8CB0Record.DBIS16(3) = tmpV8CB0Record.DBIS16(3)
                                    End If
                                    If Trim(tmpV8CB0Record.DBIS16(4)) <> "" Then
                                        V8CB0Record.DBIS16(4) = tmpV8CB0Record.DBIS16(4)
                                    End If
                                    If Trim(tmpV8CB0Record.DBIS16(5)) <> "" Then
                                        V8CB0Record.DBIS16(5) = tmpV8CB0Record.DBIS16(5)
                                    End If
                                End If
                                V8CollectDB.DBFilePut(Y, V8CB0Record, V8CB1Record)
                                ' Clearing tSearchPic after a validated match stops the second
                                ' bullion database from being searched for this coin.
                                tSearchPic = False
                            Else
                                ' A miss in the first bullion database is not reported or saved;
                                ' only a miss in the last database searched is reported and saved
                                ' with DBIL(15) = 0. If
                                ' the database had no records, tDate1, tMint1 and lVar1 are still
                                ' "", so only the coin type is reported. The parts are joined with
                                ' no separators.
                                If tSearchPic = False Or tFoundCovers = True Then
                                    SRepDev.WriteLine("Coin not identified, disconnected from values tables: " & Trim(V8CB0Record.DBIS32(tCoinTypeInd)) & tDate1 & tMint1 & lVar1)
                                    V8CB0Record.DBIL(15) = 0
                                    V8CollectDB.DBFilePut(Y, V8CB0Record, V8CB1Record)
                                End If
                            End If
                        End If
                    End If
                    ' Only the first pass of a redirected bullion type qualifies for a second
                    ' pass. Every other case leaves the loop here.
                    If tSearchPic = True And tFoundCovers = False Then
                        tSearchPic = False
                        tFoundCovers = True
                    Else
                        Exit Do
                    End If
                Loop
' Already-linked coins in merge mode jump here, so they are neither reported nor written.
GetOut:
            Next Y
            SRepDev.Close()
            ULStatusUpdate.Visible = False
        Catch excep As Exception
            SRepDev.Close()
            ULStatusUpdate.Visible = False
            MsgBox("Processing stopped before all coins were handled: " & excep.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub ImportComplete(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBComplete.Click
        ' Hides the import panel when the user has finished.
        UEGImport.Visible = False
    End Sub

    Private Sub MergeCoinsWithDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MergeCoinsWithDatabaseToolStripMenuItem.Click
        ' Shows only the merge group box, so the panel offers the merge button.
        UGBImportBase.Visible = False
        UGBUpdate.Visible = False
        UGBMerge.Visible = True
        UEGImport.Visible = True
        UEGImport.Text = "Merge Imported Coins with Numismatic Data from Standard Database"
    End Sub

    Private Sub UBMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBMerge.Click
        ' Runs the merge pass, which fills only coins not yet linked to a database entry.
        ProcMergeCoins("M")
    End Sub

    Private Sub UBValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBValidate.Click
        ' Runs the validation pass over every coin, relinking or disconnecting each one.
        ProcMergeCoins("V")
    End Sub

    Private Sub UEGImport_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UEGImport.MouseClick
        Try
            Select Case e.Button
                ' Right-clicking the panel closes it.
                Case Windows.Forms.MouseButtons.Right
                    UEGImport.Visible = False
            End Select
        Catch excep As Exception
        End Try
    End Sub

    Private Sub UEGImport_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UEGImport.MouseDown
        Try
            ' Remembers the press point relative to the panel, for the drag in
            ' UEGImport_MouseMove.
            MouseStartX = e.X
            MouseStartY = e.Y
        Catch excep As Exception
        End Try
    End Sub

    Private Sub UEGImport_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UEGImport.MouseMove
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' Movement within 10 pixels of the press point on both axes is ignored, so a plain
                ' click does not nudge the panel. Pressing at (50,20) and moving to (65,22) shifts
                ' Left by 15 and Top by 2. The pointer then sits near (50,22) relative to the
                ' moved panel, so the press point stays the reference.
                If e.X - MouseStartX > 10 Or MouseStartX - e.X > 10 Or e.Y - MouseStartY > 10 Or MouseStartY - e.Y > 10 Then
                    UEGImport.Left = UEGImport.Left + e.X - MouseStartX
                    UEGImport.Top = UEGImport.Top + e.Y - MouseStartY
                End If
            End If
        Catch excep As Exception
        End Try
    End Sub

    Private Sub ValidateUpdateCoinsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValidateUpdateCoinsToolStripMenuItem.Click
        ' Shows only the update group box, so the panel offers the validate button.
        UGBImportBase.Visible = False
        UGBUpdate.Visible = True
        UGBMerge.Visible = False
        UEGImport.Visible = True
        UEGImport.Text = "Update Numismatic Data for all US Coins in All Collections"
    End Sub

    Private Sub UBFindTextInAll_Click(sender As Object, e As EventArgs) Handles UBFindTextInAll.Click
        Try
            ' Runs the collectible search handler with the form as sender. Any error is ignored.
            UBFindCollect_Click(Me, e)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Both search group boxes share these handlers, but only UGBSearchC is hidden or moved,
    ''' whichever box raised the event.
    ''' </summary>
    Private Sub UGBSearchC_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UGBSearchC.MouseClick, UGBSearch.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            UGBSearchC.Visible = False
        End If
    End Sub

    Private Sub UGBSearchC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UGBSearchC.MouseDown, UGBSearch.MouseDown
        ' Shares MouseStartX/MouseStartY with the import panel handlers. Only one drag can run at
        ' a time, so one press point is enough.
        MouseStartX = e.X
        MouseStartY = e.Y
    End Sub

    Private Sub UGBSearchC_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UGBSearchC.MouseMove, UGBSearch.MouseMove
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' Same 10-pixel drag threshold as the import panel, applied to UGBSearchC.
                If e.X - MouseStartX > 10 Or MouseStartX - e.X > 10 Or e.Y - MouseStartY > 10 Or MouseStartY - e.Y > 10 Then
                    UGBSearchC.Left = UGBSearchC.Left + e.X - MouseStartX
                    UGBSearchC.Top = UGBSearchC.Top + e.Y - MouseStartY
                End If
            End If
        Catch excep As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mode "A" loads the collectible named in the UCCollSelect selector. Any other Mode is itself
    ''' the collectible name and also sets MyCalledSearch. Both paths then hide the selector, apply
    ''' the "Standard" listing, allow extended row selection and enable the find button.
    ''' </summary>
    Public Sub LoadSearchCollectibles(ByVal Mode As String)
        Try
            ' Diagnostic levels above 1 log entry into this method.
            If DBPrefRec.DefDiagMode > 1 Then
                ErrorMessage.ErrorCaller = "Diagnostic-Loading Search Collectibles"
                ErrorMessage.DisplaySilentMsg(1, 0)
            End If
            If Mode = "A" Then
                LoadCollectible(UCCollSelect.Text)
                MyCollectibleType = UCCollSelect.Text
                CurrentCollectible = UCCollSelect.Text
                UCCollSelect.Visible = False
                LoadListingFormat("Standard")
                UltraGrid1.DisplayLayout.Bands(0).Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended
                UBFindCollect.Enabled = True
            Else
                MyCalledSearch = True
                LoadCollectible(Mode)
                MyCollectibleType = Mode
                CurrentCollectible = Mode
                UCCollSelect.Visible = False
                LoadListingFormat("Standard")
                UltraGrid1.DisplayLayout.Bands(0).Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended
                UBFindCollect.Enabled = True
            End If
        Catch excep As Exception
            ' Errors are logged silently rather than shown, so a failed load leaves the form as
            ' far as it got.
            ErrorMessage.ErrorCaller = "DisplayCollect:Row Selected " & excep.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub

    Private Sub UCCollSelect_RowSelected(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles UCCollSelect.RowSelected
        ' Choosing a row in the selector loads that collectible for searching.
        LoadSearchCollectibles("A")
    End Sub

    ''' <summary>
    ''' sender is late-bound. It must expose Tag and Text, and its Tag must equal the Tag of one
    ''' entry in deSearchFieldsB.
    ''' </summary>
    Public Sub OnSearchFieldChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim tDataEnter As DataEnter
        Try
            ' Only the first entry with a matching Tag is changed. It is shown when the sender's
            ' text is "Between" and hidden otherwise. Errors are ignored.
            For Each tDataEnter In deSearchFieldsB
                If tDataEnter.DataEntry.Tag = sender.Tag Then
                    If Trim(sender.Text) = "Between" Then
                        tDataEnter.DataEntry.Visible = True
                    Else
                        tDataEnter.DataEntry.Visible = False
                    End If
                    Exit For
                End If
            Next
        Catch excep As Exception
        End Try

    End Sub

End Class
