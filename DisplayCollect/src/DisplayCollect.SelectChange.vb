' Fills the collection form from whichever grid row the user selects. A single selected row is
' read from a collection (.cl8) or standard database (.ty8) file into V8CB0Record and V8CB1Record.
' Each control in deFields is then filled from that record, image paths are resolved, and market
' values are built into UDSValues for coins or paper money. Selecting a second row blanks every
' control through ClearAllTabs and enables the modify-all menu item instead. DisableFieldChange
' and OKToLoadCombos are set at the start and restored only after the whole load succeeds.
Imports ErrorMsg

Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' Reacts to every selection change. The record number taken from the active row is kept in I,
    ''' and each later GetFieldValue call uses it, so the controls only match the record when the
    ''' row lookup has succeeded.
    ''' </summary>
    Private Sub UltraGrid1_AfterSelectChange(sender As Object, e As Infragistics.Win.UltraWinGrid.AfterSelectChangeEventArgs) Handles UltraGrid1.AfterSelectChange
        Dim Cnt As Long
        Dim I As Long
        Dim temp As String
        Dim Ctrl As DataEntryBase
        Dim CtrlColtId As Long
        Dim CtrlSub As String
        Dim CtrlImage As DataImage
        Dim s As String
        Dim CtrlEnterBig As DataEnterBig
        Dim CtrlEnter As DataEnter
        Dim CtrlDate As DataDate
        Dim CtrlCheck As DataCheck
        Dim CtrlCombo As DataCombo
        Dim ComboBox1 As DataCombo
        Dim DisplayValue As Boolean
        Dim nlc As Integer
        Dim zTemp As String
        Dim zLen As Integer
        Dim N As Integer
        Dim A1 As Integer
        Dim ValueSetsParent As DBSupportV8.ValueDB.ValueSetsRecord

        ' Gives the local sets record 32 child slots (indices 0 to 31), which the coin loop below
        ' fills one for one from IChildVals.
        ReDim ValueSetsParent.ChildVals(31)

        LastFieldValue = ""

        ' These flags stay set until the end of a successful load. The group-by-row and
        ' multi-select exits return without resetting them.
        DisableFieldChange = True
        OKToLoadCombos = False

        ' Group-by header rows hold no record, so the method returns before anything is loaded.
        If e.Type Is GetType(Infragistics.Win.UltraWinGrid.UltraGridGroupByRow) Then

            Exit Sub
        ElseIf e.Type Is GetType(Infragistics.Win.UltraWinGrid.UltraGridRow) Then
            ModifyAllToolStripMenuItem.Enabled = False
            MultiSelectActive = False
            Cnt = 0
            'check to see if more than one row in grid highlight
            Try

                ' Counts selected rows and stops as soon as a second one is found. In that case
                ' the form is blanked, and the handler never reaches the single-record loading
                ' below. Any exception during the count is ignored, and loading goes on.
                For I = 0 To UltraGrid1.Rows.Count - 1
                    If UltraGrid1.Rows(I).Selected Then
                        Cnt = Cnt + 1
                        If Cnt > 1 Then
                            Call ClearAllTabs()
                            MultiSelectActive = True
                            ModifyAllToolStripMenuItem.Enabled = True
                            Exit Sub
                        End If
                    End If
                Next
            Catch dtemp As Exception
            End Try

            Try
                ' Cell 1 of the active row holds the file name and cell 0 holds the record number.
                ' Both must be read from the same ActiveRow.
                V8CollectDB.FileName = Trim(UltraGrid1.ActiveRow.Cells(1).Text)

                ' A "Database" listing reads the standard coin file (.ty8) under the main
                ' directory. Every other listing reads the user's collection file (.cl8) from the
                ' group folder under the data directory.
                Select Case MyListingType
                    Case "Database"
                        V8CollectDB.MainDir = GblMainDirectory & "StdDB\United States Coin\"
                        V8CollectDB.FileExt = ".ty8"
                    Case Else
                        V8CollectDB.MainDir = GblDataDirectory & MyGroupFolder & "\"
                        V8CollectDB.FileExt = ".cl8"
                End Select

                ' The file must be initialised with the new directory and extension before
                ' DBFileGet reads from it.
                V8CollectDB.DB_V5CB0DBInit()

                temp = UltraGrid1.ActiveRow.Cells(0).Text

                ' Val reads only the leading digits of the cell text, so "12abc" gives 12 and
                ' non-numeric text gives 0.
                I = Val(temp)

                MyItemRecNum = I

                ' Edits pending from the previously shown record are committed to the totals
                ' before the new record replaces it. The grand-totals event is skipped for the
                ' "Search" collection.
                If PendingChange = True Then '14274
                    V8CollectDB.UpdateTotals()
                    If RealCollectionName <> "Search" Then

                        RaiseEvent UpdateGrandTotals(Me, RealCollectionName, CurrentCollectible)

                    End If
                    PendingChange = False
                End If

                ' Reads record I. The form then works from V8CB0Record and V8CB1Record, not from
                ' the database object.
                V8CollectDB.DBFileGet(I)


                V8CB0Record = V8CollectDB.V5CB0DBRec
                V8CB1Record = V8CollectDB.V5CB1DBRec

                'NOTE: nType = DBIL(25) --no longer works as DBIL(25) does not contain nType data

                nType = (V8CB0Record.DBIL(15) - (V8CB0Record.DBIL(15) Mod 4194304)) / 4194304

                ' nType is the whole-number quotient of DBIL(15) by 4194304. For example, 8388609
                ' gives (8388609 - 1) / 4194304 = 2.
                RaiseEvent IDCoinAndGrade(Me, V8CB0Record.DBIS32(3), V8CB0Record.DBIS8(1), V8CB0Record.DBIS12(3), nType) '20680

                ' Unless undo is disabled, the undo buffer is sized to 4 and the record just
                ' loaded is added, so later edits can be undone back to this state.
                If MyDisableUndo = False Then V8UnDoDB.SetNumRecords(4)
                If MyDisableUndo = False Then V8UnDoDB.AddRec(V8CB0Record, V8CB1Record)
                MnuUndoEdits.Enabled = True

            Catch Li As Exception
                ' The failure is reported silently, and the method still goes on to fill the
                ' controls from whatever V8CB0Record and V8CB1Record already hold.
                ErrorMessage.ErrorCaller = "DisplayCollect:AfterSelectChange " & Li.Message
                Call ErrorMessage.DisplaySilentMsg(1, 0)
            End Try

            Try
                ' Removes every link menu entry except the first. It runs backwards so each
                ' RemoveAt index stays valid as the list shrinks.
                For Cnt = LinksMenuItem1.DropDownItems.Count - 1 To 1 Step -1
                    LinksMenuItem1.DropDownItems.RemoveAt(Cnt)
                Next
                ' Picture slots 10 to 19 hold link entries. Listing stops at the first blank slot,
                ' so entries after a gap are not shown.
                For Cnt = 10 To 19
                    If Trim(V8CB1Record.DBIS64Pic(Cnt)) = "" Then
                        Exit For
                    Else
                        LinksMenuItem1.DropDownItems.Add(Trim(V8CB1Record.DBIS64Pic(Cnt)))
                    End If
                Next

                ' Each entry control is filled according to its MyType string. Types not named
                ' here are left untouched.
                For Each Ctrl In deFields
                    CtrlColtId = Ctrl.MyRecord
                    CtrlSub = Ctrl.MyType
                    Select Case CtrlSub
                        Case "ImageBox"
                            Try
                                CtrlImage = Ctrl
                                s = ""


                                ' The image box Tag selects the picture slot in bands of 20. Tags
                                ' below 20 use the tag itself, 20 to 39 subtract 20, and higher
                                ' tags subtract 40, so Tag 41 reads slot 1.
                                If CType(CtrlImage.DataImageBox, System.Windows.Forms.Control).Tag < 20 Then
                                    s = Trim(V8CB1Record.DBIS64Pic(CType(CtrlImage.DataImageBox, System.Windows.Forms.Control).Tag))
                                ElseIf CType(CtrlImage.DataImageBox, System.Windows.Forms.Control).Tag < 40 Then
                                    s = Trim(V8CB1Record.DBIS64Pic(CType(CtrlImage.DataImageBox, System.Windows.Forms.Control).Tag - 20))
                                Else
                                    s = Trim(V8CB1Record.DBIS64Pic(CType(CtrlImage.DataImageBox, System.Windows.Forms.Control).Tag - 40))
                                End If


                                ' A value longer than 4 characters with a dot fourth from the end
                                ' is treated as a full file name. Known install prefixes are moved
                                ' onto MyGblMainDirectory. For example, "C:\CollectAsst\Img\a.jpg"
                                ' keeps "\Img\a.jpg" from character 15.
                                If Len(s) > 4 Then
                                    If Mid(s, Len(s) - 3, 1) = "." Then
                                        'add GblMainDirectory here 
                                        If Mid(s, 1, 5) = "StdDB" Then
                                            s = MyGblMainDirectory & s
                                        ElseIf Len(s) > 14 Then
                                            If Mid(s, 4, 11) = "CollectAsst" Then
                                                s = MyGblMainDirectory & Mid(s, 15, 128)
                                            ElseIf Len(s) > 28 Then
                                                If Mid(s, 1, 28) = "C:\Program Files\CollectAsst" Then
                                                    s = MyGblMainDirectory & Mid(s, 29, 128)
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' Without an extension, the value is a bare image name. It
                                        ' is placed in the standard image folder for the
                                        ' collectible type, with Casino Chip used for any unlisted
                                        ' type.
                                        If MyCollectibleType = "Coin" Then
                                            s = MyGblMainDirectory & "StdDB\United States Coin\Images\" & s
                                        ElseIf MyCollectibleType = "Currency" Or MyCollectibleType = "Paper Money" Then
                                            s = MyGblMainDirectory & "StdDB\United States Currency\Images\" & s
                                        Else
                                            s = MyGblMainDirectory & "StdDB\Casino Chip\Images\" & s
                                        End If
                                        ' The first slot of each Tag band (0, 20 or 40) gets the
                                        ' ".a01" extension, and every other slot gets ".b01".
                                        If CType(CtrlImage.DataImageBox, System.Windows.Forms.Control).Tag = 0 Or CType(CtrlImage.DataImageBox, System.Windows.Forms.Control).Tag = 20 Or CType(CtrlImage.DataImageBox, System.Windows.Forms.Control).Tag = 40 Then
                                            s = s & ".a01"
                                        Else
                                            s = s & ".b01"
                                        End If

                                    End If

                                    ' For casino chips, a trailing "a" before ".b01" is dropped,
                                    ' so "chip12a.b01" becomes "chip12.b01". This check applies
                                    ' only to values longer than 4 characters.
                                    If MyCollectibleType = "Casino Chip" Then
                                        If Mid(s, Len(s) - 4, 3) = "a.b" Then
                                            s = Mid(s, 1, Len(s) - 5)
                                            s = s & ".b01"
                                        End If
                                    End If

                                    ' The image is loaded only if the file exists. Otherwise the
                                    ' box is cleared, so a missing file shows no picture rather
                                    ' than the previous record's picture.
                                    If System.IO.File.Exists(s) Then
                                        CtrlImage.DataImageBox.Image = System.Drawing.Image.FromFile(s.Replace("\", "/"))
                                    Else
                                        CtrlImage.DataImageBox.Image = ""
                                    End If

                                ElseIf Len(s) > 2 Then
                                    If MyCollectibleType = "Coin" Then
                                        s = MyGblMainDirectory & "StdDB\United States Coin\Images\" & s
                                    ElseIf MyCollectibleType = "Currency" Or MyCollectibleType = "Paper Money" Then
                                        s = MyGblMainDirectory & "StdDB\United States Currency\Images\" & s
                                    Else
                                        s = MyGblMainDirectory & "StdDB\Casino Chip\Images\" & s
                                    End If

                                    If CType(CtrlImage.DataImageBox, System.Windows.Forms.Control).Tag = 0 Or CType(CtrlImage.DataImageBox, System.Windows.Forms.Control).Tag = 20 Or CType(CtrlImage.DataImageBox, System.Windows.Forms.Control).Tag = 40 Then
                                        s = s & ".a01"
                                    Else
                                        s = s & ".b01"
                                    End If

                                    If System.IO.File.Exists(s) Then
                                        CtrlImage.DataImageBox.Image = System.Drawing.Image.FromFile(s.Replace("\", "/"))
                                    Else
                                        CtrlImage.DataImageBox.Image = ""
                                    End If
                                Else
                                    CtrlImage.DataImageBox.Image = ""
                                End If
                            Catch LNError As Exception
                            End Try
                        ' Any exception while resolving or loading an image is swallowed, so one
                        ' bad picture does not stop the remaining controls from filling.
                        Case "TextBoxBig"
                            CtrlEnterBig = Ctrl
                            temp = GetFieldValue(I, Ctrl.MyDataType, Ctrl.MyDataIndex, 0)
                            CtrlEnterBig.DataEntry.Text = temp

                            ' For data type 33, field 34 gives a rich-text file name. If it is
                            ' non-blank, that file is shown in RTFNote in place of the plain text
                            ' box. If loading fails, the plain text box is shown again.
                            If Ctrl.MyDataType = 33 Then
                                zTemp = GetFieldValue(I, 34, 0, 0)
                                If Trim(zTemp) = "" Then
                                    RTFNote.Visible = False
                                    CType(CtrlEnterBig.DataEntry, System.Windows.Forms.Control).Visible = True
                                Else
                                    Try
                                        RTFNote.Visible = True
                                        RTFNote.LoadFile(zTemp)
                                        CType(CtrlEnterBig.DataEntry, System.Windows.Forms.Control).Visible = False
                                    Catch LNError As Exception
                                        RTFNote.Visible = False
                                        CType(CtrlEnterBig.DataEntry, System.Windows.Forms.Control).Visible = True
                                    End Try
                                End If

                            End If

                        Case "TextBox"
                            CtrlEnter = Ctrl
                            temp = GetFieldValue(I, Ctrl.MyDataType, Ctrl.MyDataIndex, 0)
                            CtrlEnter.DataEntry.Text = temp

                        Case "DateBox"
                            CtrlDate = Ctrl
                            Try
                                temp = Mid(GetFieldValue(I, Ctrl.MyDataType, Ctrl.MyDataIndex, 0), 1, 10)
                                ' A date whose first 10 characters are "12/30/1899" (the OLE
                                ' automation zero date) is treated as empty, and the control value
                                ' is set to Nothing instead.
                                If temp <> "12/30/1899" Then

                                    CtrlDate.DataEntry.Text = GetFieldValue(I, Ctrl.MyDataType, Ctrl.MyDataIndex, 0)
                                Else

                                    CtrlDate.DataEntry.Value = Nothing

                                End If
                            Catch LNError As Exception
                            End Try
                        Case "CheckBox"
                            CtrlCheck = Ctrl
                            temp = GetFieldValue(I, Ctrl.MyDataType, Ctrl.MyDataIndex, 0)
                            ' Only the exact text "Checked" ticks the box. Any other value,
                            ' including a blank one, leaves it unticked.
                            If temp = "Checked" Then
                                CtrlCheck.DataEntry.Checked = True
                            Else
                                CtrlCheck.DataEntry.Checked = False
                            End If
                        Case "Combo", "ComboBox", "ComboPlus"
                            CtrlCombo = Ctrl
                            CtrlCombo.DataEntry.Text = GetFieldValue(I, Ctrl.MyDataType, Ctrl.MyDataIndex, 0)
                        Case "ComboChild"
                            ComboBox1 = Ctrl
                            ComboBox1.DataEntry.Text = GetFieldValue(I, Ctrl.MyDataType, Ctrl.MyDataIndex, 0)
                    End Select
                Next

                'see if value available
                Select Case MyCollectibleType
                    ' For coins, DBIL(15) becomes the current coin number passed later to the
                    ' value-history event.
                    Case "Coin"
                        '20803
                        gblCurrentCoinNum = V8CB0Record.DBIL(15)
                        ' Coin numbers from 400000000 to 410000000 are valued as a set, using the
                        ' record's 32 child values. All others get an ordinary single-coin lookup.
                        ' Both use the "VT" table.
                        If gblCurrentCoinNum >= 400000000 And gblCurrentCoinNum <= 410000000 Then
                            'could be  GS value
                            Try
                                For nlc = 0 To 31
                                    ValueSetsParent.ChildVals(nlc) = V8CB1Record.IChildVals(nlc)
                                Next
                            Catch FE As Exception
                            End Try
                            DBValue.ValueSetsRecords = ValueSetsParent
                            DBValue.DBGetTotalSetsValue(V8CB0Record.DBIL(15), V8CB0Record.DBIS8(1), "all", "Dollar", "", "", "VT", False)

                        Else
                            DBValue.DBGetValue(V8CB0Record.DBIL(15), V8CB0Record.DBIS8(1), "all", "Dollar", "", "", "VT", False)
                        End If


                        DBValueRecord = DBValue.ValueDBRec
                        DBValueRecordGS = DBValue.ValueDBRecGS
                        ' The value grid is always emptied, so it stays blank when no grade was
                        ' found for this coin.
                        UDSValues.Rows.Clear()
                        If DBValue.GradeWasFound = True Then

                            ' The latest quarter selects the first index of the value arrays.
                            ' Values outside 0 to 4 fall back to 1.
                            N = DBValueRecord.ValueLatestQuarter

                            If N < 0 Or N > 4 Then N = 1
                            ' Scans grade slots 0 to 32 and skips zero grades. Each row gets the
                            ' grade text, the value, and a label built from the quarter and a
                            ' four-digit year; quarter 3 gives "Q3-" followed by that year.
                            For A1 = 0 To 32
                                If DBValueRecord.ValueGrades(N, A1) <> 0 Then
                                    UDSValues.Rows.Add()
                                    UDSValues.Rows(UDSValues.Rows.Count - 1).SetCellValue(0, DBValue.GradeString(DBValueRecord.ValueGrades(N, A1), DBValueRecord.ValueSpec(N, A1)))
                                    UDSValues.Rows(UDSValues.Rows.Count - 1).SetCellValue(1, DBValueRecord.ValueVals(N, A1))

                                    UDSValues.Rows(UDSValues.Rows.Count - 1).SetCellValue(2, "Q" & Format(DBValueRecord.ValueLatestQuarter, "0") & "-" & Format(DBValueRecord.ValueYear, "0000"))
                                End If
                            Next
                            'Value for ID not found on CoinFacts so check GreatSets value if it is there

                            If CDNGSExists Then

                                Try 'temp code until all possible GS data in database
                                    ' For each non-zero set-value grade (slots 1 to 32), a grid
                                    ' row with the same grade text gets columns 3 to 5 filled. If
                                    ' no row matches, a new row is added with value 0 and "-" in
                                    ' the quarter column.
                                    For A1 = 1 To 32
                                        If DBValueRecordGS.ValueGrades(1, A1) <> 0 Then
                                            DisplayValue = False
                                            For N = 0 To UDSValues.Rows.Count - 1
                                                If UDSValues.Rows(N).GetCellValue(0) = DBValue.GradeString(DBValueRecordGS.ValueGrades(1, A1), DBValueRecordGS.ValueSpec(1, A1)) Then
                                                    'replace CF data with GS data for this grade
                                                    DisplayValue = True
                                                    UDSValues.Rows(N).SetCellValue(3, DBValueRecordGS.ValueVals(1, A1))
                                                    UDSValues.Rows(N).SetCellValue(4, DBValueRecordGS.ValueVals(0, A1))
                                                    UDSValues.Rows(N).SetCellValue(5, Format(DBValueRecordGS.ValueYear, "0000"))

                                                    Exit For
                                                End If
                                            Next
                                            If DisplayValue = False Then
                                                'add GS data for this grade
                                                UDSValues.Rows.Add()
                                                UDSValues.Rows(UDSValues.Rows.Count - 1).SetCellValue(0, DBValue.GradeString(DBValueRecordGS.ValueGrades(1, A1), DBValueRecordGS.ValueSpec(1, A1)))
                                                UDSValues.Rows(UDSValues.Rows.Count - 1).SetCellValue(1, 0)
                                                UDSValues.Rows(UDSValues.Rows.Count - 1).SetCellValue(2, "-")
                                                UDSValues.Rows(UDSValues.Rows.Count - 1).SetCellValue(3, DBValueRecordGS.ValueVals(1, A1))
                                                UDSValues.Rows(UDSValues.Rows.Count - 1).SetCellValue(4, DBValueRecordGS.ValueVals(0, A1))
                                                UDSValues.Rows(UDSValues.Rows.Count - 1).SetCellValue(5, Format(DBValueRecordGS.ValueYear, "0000"))
                                            End If
                                        End If
                                    Next
                                Catch ENF As Exception
                                End Try

                            End If
                        End If

                    ' For paper money, only the digits of DBIS8(1) are kept, so "A-123B" gives
                    ' "123". If converting the result fails, the current number is set to 0.
                    Case "Currency", "Paper Money"
                        zTemp = ""
                        For zLen = 1 To Len(V8CB0Record.DBIS8(1))
                            If IsNumeric(Mid(V8CB0Record.DBIS8(1), zLen, 1)) = True Then
                                zTemp = zTemp & Mid(V8CB0Record.DBIS8(1), zLen, 1)
                            End If
                        Next
                        Try
                            gblCurrentCoinNum = Trim(zTemp)
                        Catch ENF As Exception
                            gblCurrentCoinNum = 0
                        End Try

                        ' Paper money is looked up in the "PM" table, and its result arrives in
                        ' ValueDBCRec rather than ValueDBRec.
                        DBValue.DBGetValue(V8CB0Record.DBIL(15), V8CB0Record.DBIS8(1), "all", "Dollar", "", "", "PM", False)

                        DBValueCRecord = DBValue.ValueDBCRec
                        UDSValues.Rows.Clear()
                        If DBValue.GradeWasFound = True Then

                            N = DBValueCRecord.ValueLatestQuarter

                            If N < 0 Or N > 4 Then N = 1
                            ' Currency records have grade slots 0 to 16. The grade text is built
                            ' without a spec string.
                            For A1 = 0 To 16
                                If DBValueCRecord.ValueGrades(N, A1) <> 0 Then
                                    UDSValues.Rows.Add()
                                    UDSValues.Rows(UDSValues.Rows.Count - 1).SetCellValue(0, DBValue.GradeString(DBValueCRecord.ValueGrades(N, A1), ""))
                                    UDSValues.Rows(UDSValues.Rows.Count - 1).SetCellValue(1, DBValueCRecord.ValueVals(N, A1))
                                    UDSValues.Rows(UDSValues.Rows.Count - 1).SetCellValue(2, "Q" & Format(DBValueCRecord.ValueLatestQuarter, "0") & "-" & Format(DBValueCRecord.ValueYear, "0000"))
                                End If
                            Next

                        End If

                End Select

                '20803a
                If gblValueHistory = True Then 'updates everything except historyforms
                    ' gblCurrentCoinNum is assigned here only for coin and paper-money types. For
                    ' any other type, it keeps whatever value it had before.
                    RaiseEvent DisplayValueHistory(Me, gblCurrentCoinNum, MyCollectibleType) 'updates historyforms if they are open
                End If
                '-------
                Try
                    'No code in DisplayValueHistory must be dependent on any DisplayCollection fields
                    If UGBValChange.Visible = True Then
                        ' Only history slots flagged in DBICValFlag are listed. The year column is
                        ' the slot index plus 2010, so slot 3 shows 2013.
                        UDSValChange.Rows.Clear()
                        For nlc = 0 To 15
                            If V8CB0Record.DBICValFlag(nlc) = True Then
                                UDSValChange.Rows.Add()
                                UDSValChange.Rows(UDSValChange.Rows.Count - 1).SetCellValue(0, nlc + 2010)
                                UDSValChange.Rows(UDSValChange.Rows.Count - 1).SetCellValue(1, V8CB0Record.DBICValHistory(nlc))
                            End If
                        Next
                    End If
                Catch HistErr As Exception
                End Try

                ' Both flags are reset only after every step above has run. On the error path
                ' below, only DisableFieldChange is reset.
                OKToLoadCombos = True 'allow combobox to load data from database
                DisableFieldChange = False
            Catch ValHistoryErr As Exception
                ' The failure is reported silently, and the controls keep whatever values were
                ' filled before the error.
                ErrorMessage.ErrorCaller = "DisplayCollect:AfterSelectChange Main" & ValHistoryErr.Message
                Call ErrorMessage.DisplaySilentMsg(1, 0)
                DisableFieldChange = False
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Blanks every control in deFields according to its MyType, so no single record appears during
    ''' a multi-row selection. RTFNote and the value grids are not touched.
    ''' </summary>
    Private Sub ClearAllTabs()
        Dim Ctrl As DataEntryBase
        Dim CtrlSub As String
        Dim CtrlImage As DataImage
        Dim s As String
        Dim CtrlEnterBig As DataEnterBig
        Dim CtrlEnter As DataEnter
        Dim CtrlDate As DataDate
        Dim CtrlCheck As DataCheck
        Dim CtrlCombo As DataCombo
        Dim ComboBox1 As DataCombo

        Try
            For Each Ctrl In deFields
                CtrlSub = Ctrl.MyType
                Select Case CtrlSub
                    Case "ImageBox"
                        Try
                            CtrlImage = Ctrl
                            s = ""
                            ' The image is cleared inside its own Try, so a failure on one image
                            ' box does not stop the loop.
                            CtrlImage.DataImageBox.Image = ""

                        Catch zz As Exception

                        End Try
                    Case "TextBoxBig"

                        CtrlEnterBig = Ctrl
                        CtrlEnterBig.DataEntry.Text = ""


                    Case "TextBox"
                        CtrlEnter = Ctrl

                        CtrlEnter.DataEntry.Text = ""
                    Case "DateBox"
                        CtrlDate = Ctrl
                        ' A date control is emptied by setting its value to Nothing rather than by
                        ' clearing its text.
                        CtrlDate.DataEntry.Value = Nothing

                    Case "CheckBox"
                        CtrlCheck = Ctrl

                        CtrlCheck.DataEntry.Checked = False
                    Case "Combo", "ComboBox", "ComboPlus"
                        CtrlCombo = Ctrl
                        CtrlCombo.DataEntry.Text = ""
                    Case "ComboChild"
                        ComboBox1 = Ctrl
                        ComboBox1.DataEntry.Text = ""
                End Select
            Next
            Exit Sub
        Catch zz As Exception
            ' Any other failure stops the clearing loop and is reported silently, leaving the
            ' remaining controls unchanged.
            ErrorMessage.ErrorCaller = "DisplayCollect:ClearALlTabs " & zz.Message
            Call ErrorMessage.DisplaySilentMsg(1, 0)
        End Try


    End Sub

End Class
