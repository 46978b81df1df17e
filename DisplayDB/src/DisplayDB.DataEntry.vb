' Loads the record picked in the grid from the collectible database, shows chosen fields in admin
' editors and two pictures, and lists the latest quarter's graded values from the value database.
' LoadCombos turns each .cb8 file in the generic and type-specific combo folders into a child band
' of UDSCombos. GetUserEnteredData sends each data-entry control's text through SetFieldValue,
' which uses the type code at the start of the control's Tag to pick the array in V8CB0Record or
' V8CB1Record; UBClearFields blanks the same controls. V8CB0Record, V8CB1Record and the value
' records are class-level state shared by these methods, so a save path must call
' GetUserEnteredData after a record is loaded.
Imports DBSupportV8
Partial Public Class DisplayDB
    Inherits DisplayWin.DisplayWin

#Region "Item Specific Fields"
    ''' <summary>
    ''' Despite its name this handles AfterSelectChange, so it runs on every selection change. The
    ''' record load and the value lookup sit in separate Try blocks, so a failed load is reported
    ''' and the value section still runs with whatever V8CB0Record then holds.
    ''' </summary>
    Private Sub UltraGrid1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraGrid1.AfterSelectChange
        'members selected
        Dim FieldValue As String
        Dim i, ValIndex As Integer
        Dim RecNum As Long

        Try
            ' load data fields ###################################################################################################
            ReDim V8CB0Record.DBIL(15)
            ReDim V8CB0Record.DBIC(15)
            ReDim V8CB0Record.DBICCalc(15)
            ReDim V8CB0Record.DB0Date(15)
            ReDim V8CB0Record.DB0Bool(15)
            ReDim V8CB0Record.DBIS8(11)
            ReDim V8CB0Record.DBIS12(11)
            ReDim V8CB0Record.DBIS16(19)
            ReDim V8CB0Record.DBIS32(35)
            ReDim V8CB0Record.DBIS64(11)
            ReDim V8CB0Record.DBIS128(11)
            ReDim V8CB0Record.DBIS256(7)
            ReDim V8CB0Record.DBIS512(5)
            ReDim V8CB0Record.DBICValHistory(15)
            ReDim V8CB0Record.DBICValDelta(15)
            ReDim V8CB0Record.DBICValFlag(15)
            ReDim V8CB0Record.DBIBullionPars(1)
            '
            ReDim V8CB1Record.DBIEstate32(31)
            ReDim V8CB1Record.DBIS64Pic(19)
            ReDim V8CB1Record.DBISAL(23)
            ReDim V8CB1Record.DBIS1024(2)
            ReDim V8CB1Record.ISAS(23)
            ReDim V8CB1Record.IArrowX(19)
            ReDim V8CB1Record.IArrowY(19)
            ReDim V8CB1Record.IArrowP(19)
            ReDim V8CB1Record.IArrowA(19)
            ReDim V8CB1Record.IEstateBool(31)
            ReDim V8CB1Record.IChildren(31)
            ReDim V8CB1Record.IChildVals(31)
            With V8CollectDB
                ' The folder is the main directory joined directly to DBMode with no separator
                ' added here, and the file is DBFileName plus ".ty8".
                .MainDir = GblMainDirectory & DBMode
                .FileExt = ".ty8"
                .FileName = DBFileName
                Call .DB_V5CB0DBInit()
                ' Val takes the leading number of the first cell's text and gives 0 when there is
                ' none, so a blank cell requests record 0.
                RecNum = Val(UltraGrid1.ActiveRow.Cells(0).Text)
                Call .DBFileGet(RecNum)
                V8CB0Record = .V5CB0DBRec
                V8CB1Record = .V5CB1DBRec
                ' Only in admin mode is the record number kept in AdminItem and the editors
                ' filled. The mapping is fixed: for example UltraTextEditor1 shows DBIL(15),
                ' editors 6 to 11 show IChildVals(0) to IChildVals(5), and UTEMintage shows
                ' DBIC(7).
                If MyAdminMode Then
                    AdminItem = RecNum
                    UltraTextEditor1.Text = Format(V8CB0Record.DBIL(15), "General Number")
                    UltraTextEditor2.Text = Trim(V8CB0Record.DBIS32(14))
                    UltraTextEditor3.Text = Trim(V8CB0Record.DBIS128(1))
                    UltraTextEditor4.Text = Trim(V8CB1Record.DBIS64Pic(0))
                    UltraTextEditor5.Text = Trim(V8CB1Record.DBIS64Pic(1))
                    ' ship to parents
                    UltraTextEditor6.Text = Format(V8CB1Record.IChildVals(0), "General Number")
                    UltraTextEditor7.Text = Format(V8CB1Record.IChildVals(1), "General Number")
                    UltraTextEditor8.Text = Format(V8CB1Record.IChildVals(2), "General Number")
                    UltraTextEditor9.Text = Format(V8CB1Record.IChildVals(3), "General Number")
                    UltraTextEditor10.Text = Format(V8CB1Record.IChildVals(4), "General Number")
                    UltraTextEditor11.Text = Format(V8CB1Record.IChildVals(5), "General Number")
                    UltraTextEditor12.Text = Trim(V8CB0Record.DBIS32(8))
                    UTEADMINDATE.Text = Trim(V8CB0Record.DBIS8(1))
                    UTECoinMetal.Text = Trim(V8CB0Record.DBIS32(5))
                    UTEWeight.Text = Trim(V8CB0Record.DBIS16(3))
                    UTESize.Text = Trim(V8CB0Record.DBIS16(4))
                    UTEEdge.Text = Trim(V8CB0Record.DBIS16(5))
                    UTECountry.Text = Trim(V8CB0Record.DBIS32(28))
                    UltraComboEditor1.Text = Trim(V8CB0Record.DBIS32(29))
                    UTEMintage.Text = Format(V8CB0Record.DBIC(7), "General Number")
                    UTEProofMintage.Text = Format(V8CB0Record.DBIC(8), "General Number")
                End If

                'pic loading
                FieldValue = ""
                ' The old images are detached before they are disposed, so neither box is left
                ' pointing at a disposed image. Disposing also releases the files that
                ' Image.FromFile keeps open.
                Dim OldPic1 As Object = UPB1.Image : Dim OldPic2 As Object = UPB2.Image
                UPB1.Image = "" : UPB2.Image = ""
                If TypeOf OldPic1 Is Image Then CType(OldPic1, Image).Dispose()
                If TypeOf OldPic2 Is Image Then CType(OldPic2, Image).Dispose()
                Try
                    FieldValue = Trim(V8CB1Record.DBIS64Pic(0))
                    ' A name of two characters or fewer is passed to FromFile unchanged. Any
                    ' exception is swallowed, which leaves the box empty.
                    If Len(FieldValue) > 2 Then
                        ' Example: main directory "D\", grid cell 1 "T\" and picture "P12" give
                        ' "D\T\Images\P12.a01", which becomes "D/T/Images/P12.a01". The cell text
                        ' must end with a separator for the path to join correctly.
                        FieldValue = MyGblMainDirectory & Trim(UltraGrid1.ActiveRow.Cells(1).Text) & "Images\" & FieldValue
                        FieldValue = FieldValue & ".a01"
                    End If
                    UPB1.Image = Image.FromFile(FieldValue.Replace("\", "/"))
                Catch ex As Exception
                End Try
                Try
                    FieldValue = Trim(V8CB1Record.DBIS64Pic(1))
                    ' fix to deal with casino chips
                    If MyCollectibleType = "Casino Chip" Then
                        If Len(FieldValue) >= 3 Then
                            If Mid(FieldValue, Len(FieldValue), 1) = "a" Then FieldValue = Mid(FieldValue, 1, Len(FieldValue) - 1)
                        End If
                    End If
                    If Len(FieldValue) > 2 Then
                        FieldValue = MyGblMainDirectory & Trim(UltraGrid1.ActiveRow.Cells(1).Text) & "Images\" & FieldValue
                        FieldValue = FieldValue & ".b01"
                    End If
                    UPB2.Image = Image.FromFile(FieldValue.Replace("\", "/"))
                Catch ex As Exception
                End Try
            End With
        Catch ex As Exception
            ' Errors are reported through errSM's silent message instead of being rethrown, so the
            ' handler goes on to the value section.
            errSM.ErrorCaller = "DisplayDB:Selected Item " & ex.Message
            errSM.DisplaySilentMsg(1, 0)
        End Try

        ' Fill combo associated fields
        Try
            ' Second phase, which fills UDSValues. The value arrays are sized as 5 quarters (0 to
            ' 4) by 33 grade slots (0 to 32) before each lookup.
            Dim RecVal As Long
            Dim sets As DBSupportV8.ValueDB.ValueSetsRecord
            ReDim sets.ChildVals(31)
            ReDim DBValueRecord.ValuesAuthorized(4)
            ReDim DBValueRecord.ValueGrades(4, 32)
            ReDim DBValueRecord.ValueVals(4, 32)
            ReDim DBValueRecord.ValueSpec(4, 32)
            ' The collectible type and main directory are set before any lookup. This MainDir is
            ' GblMainDirectory without DBMode, unlike the item file above.
            DBValue.CurrentCollectible = MyCollectibleType
            With DBValue
                .MainDir = GblMainDirectory
                Dim SwitchMode As String = MyCollectibleType
                Select Case SwitchMode
                    Case Is = "Coin" 'coin
                        'load the quarter array (changed for set values)
                        RecVal = V8CB0Record.DBIL(15)

                        '''''''''''' new code to load sets of coin values
                        If RecVal >= 400000000 And RecVal <= 410000000 Then
                            Dim InI As Long
                            Try
                                For InI = 0 To 31
                                    sets.ChildVals(InI) = V8CB1Record.IChildVals(InI)
                                Next
                            Catch exception As System.Exception

                            End Try
                            DBValue.ValueSetsRecords = sets
                            Call DBValue.DBGetTotalSetsValue(V8CB0Record.DBIL(15), V8CB0Record.DBIS8(1), "all", "Dollar", "", "", "VT", False)
                        Else
                            Call DBValue.DBGetValue(V8CB0Record.DBIL(15), V8CB0Record.DBIS8(1), "all", "Dollar", "", "", "VT", False)
                        End If
                        DBValueRecord = DBValue.ValueDBRec
                        UDSValues.Rows.Clear()
                        If DBValue.GradeWasFound Then
                            ' The latest quarter picks the row of the value arrays. Values outside
                            ' 0 to 4 fall back to 1 so the indexing stays in bounds; for example 7
                            ' becomes 1.
                            ValIndex = DBValueRecord.ValueLatestQuarter
                            If ValIndex < 0 Or ValIndex > 4 Then ValIndex = 1
                            For i = 0 To 32
                                ' A grade slot that is nonzero adds one row: the grade text built
                                ' from grade and spec, the value, and a period label of "Q", the
                                ' quarter, "-" and the year padded to four digits.
                                If DBValueRecord.ValueGrades(ValIndex, i) Then
                                    UDSValues.Rows.Add()
                                    UDSValues.Rows(UDSValues.Rows.Count - 1).SetCellValue(0, DBValue.GradeString(DBValueRecord.ValueGrades(ValIndex, i), DBValueRecord.ValueSpec(ValIndex, i)))
                                    UDSValues.Rows(UDSValues.Rows.Count - 1).SetCellValue(1, DBValueRecord.ValueVals(ValIndex, i))
                                    UDSValues.Rows(UDSValues.Rows.Count - 1).SetCellValue(2, "Q" & Format(DBValueRecord.ValueLatestQuarter, "0") & "-" & Format(DBValueRecord.ValueYear, "0000"))
                                End If
                            Next
                        End If

                    Case Is = "Currency", "Paper Money" 'Currency and Paper Money
                        ' Keeps only the digit characters of DBIS8(1), so "VF-30a" gives "30" and
                        ' RecVal becomes 30. With no digits IsNumeric fails and RecVal is 0.
                        Dim sel As String = "" 'hack to get V6 working.  Used for grade cover
                        For i = 1 To Len(V8CB0Record.DBIS8(1))
                            If IsNumeric(Mid(V8CB0Record.DBIS8(1), i, 1)) Then sel += Mid(V8CB0Record.DBIS8(1), i, 1)
                        Next
                        If IsNumeric(sel) Then RecVal = CLng(Trim(sel)) Else RecVal = 0

                        'load the quarter array
                        Call DBValue.DBGetValue(V8CB0Record.DBIL(15), V8CB0Record.DBIS8(1), "all", "Dollar", "", "", "VT", False)
                        ' Currency values come from the separate ValueDBCRec. Only grade slots 0
                        ' to 16 are scanned, and no spec text is passed to GradeString.
                        DBValueCRecord = DBValue.ValueDBCRec
                        UDSValues.Rows.Clear()
                        If DBValue.GradeWasFound Then
                            ValIndex = DBValueCRecord.ValueLatestQuarter
                            If ValIndex < 0 Or ValIndex > 4 Then ValIndex = 1
                            For i = 0 To 16
                                If DBValueCRecord.ValueGrades(ValIndex, i) Then
                                    UDSValues.Rows.Add()
                                    UDSValues.Rows(UDSValues.Rows.Count - 1).SetCellValue(0, DBValue.GradeString(DBValueCRecord.ValueGrades(ValIndex, i), ""))
                                    UDSValues.Rows(UDSValues.Rows.Count - 1).SetCellValue(1, DBValueCRecord.ValueVals(ValIndex, i))
                                    UDSValues.Rows(UDSValues.Rows.Count - 1).SetCellValue(2, "Q" & Format(DBValueCRecord.ValueLatestQuarter, "0") & "-" & Format(DBValueCRecord.ValueYear, "0000"))
                                End If
                            Next
                        End If
                End Select
            End With
        Catch ex As Exception
            errSM.ErrorCaller = "DisplayDB:Selecting an Item " & ex.Message
            errSM.DisplaySilentMsg(1, 0)
        End Try
    End Sub

    Private Sub UltraGrid1_InitializeLayout1(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout
        ' Clicking any cell selects its whole row, and extended selection allows more than one
        ' row; the selection handler reads the active row.
        e.Layout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended
        e.Layout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
    End Sub

    ''' <summary>
    ''' This runs before the state flips, so Expanded still holds the old state. A collapsed box is
    ''' about to open, so its caption offers Hide and the grid docks left to share the space;
    ''' otherwise the grid fills the form again.
    ''' </summary>
    Private Sub UltraExpandableGroupBox1_ExpandedStateChanging(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles UEGPicValues.ExpandedStateChanging
        If UEGPicValues.Expanded = False Then
            UEGPicValues.Text = "Item Detail (Click to Hide)"
            UltraGrid1.Dock = DockStyle.Left
        Else
            UEGPicValues.Text = "Item Detail (Click to Expand)"
            UltraGrid1.Dock = DockStyle.Fill
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Two passes run, generic combos first and then those for the given collectible type. Each
    ''' file becomes a child band named after the file without its last four characters
    ''' ("Grades.cb8" gives "Grades"), with Desc and Value columns. The band's rows hang under
    ''' UDSCombos.Rows(0), so that row must already exist.
    ''' </summary>
    Private Sub LoadCombos(ByVal CollectibleType As String) ' ################## Load Combos #############################################################################
        Dim ComboFiles As New ArrayList
        Dim i As Integer
        Dim TString As String
        Dim InI As Long
        Dim ComboID As Long

        ' load all of the files (generic type)
        Try
            MyGblComboDirectory = MyGblMainDirectory & "Combos\"
            ' ArrayList.Adapter wraps the collection of full file paths that GetFiles returns, so
            ' it can be indexed by position.
            ComboFiles = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyGblComboDirectory))
            For i = 0 To ComboFiles.Count - 1
                TString = My.Computer.FileSystem.GetName(ComboFiles.Item(i))
                TString = Mid(TString, 1, Len(TString) - 4)
                Try
                    ' Any exception while adding the band or reading its file skips only that
                    ' file. The outer loop goes on with the next one.
                    Dim nchild As Infragistics.Win.UltraWinDataSource.UltraDataBand = UDSCombos.Band.ChildBands.Add(TString)
                    nchild.Columns.Add("Desc")
                    nchild.Columns.Add("Value")
                    'Bind the child rows to the relation of the child band
                    Dim dr As Infragistics.Win.UltraWinDataSource.UltraDataRow = UDSCombos.Rows(0)
                    Dim rows As Infragistics.Win.UltraWinDataSource.UltraDataRowsCollection = dr.GetChildRows(TString)
                    ' Resetting the child rows to zero makes the entries below append to an empty
                    ' list.
                    rows.SetCount(0)
                    Try
                        With DBCombo
                            .MainDir = MyGblComboDirectory
                            .FileName = TString
                            .FileExt = ".cb8"
                            Call .DB_ComboDBInit()
                            ' Reading starts at record 3 and runs to the last record. The inner
                            ' loop's bound is inclusive, so ComboNumFilled of 4 adds five rows
                            ' from that record.
                            For ComboID = 3 To .DBInfo.DBNumRecords - 1
                                Call .DBFileGet(ComboID)
                                DBComboRecord = .ComboDBRec
                                For InI = 0 To DBComboRecord.ComboNumFilled
                                    rows.SetCount(rows.Count + 1)
                                    rows(rows.Count - 1)("Desc") = Trim(DBComboRecord.ComboDesc(InI))
                                    rows(rows.Count - 1)("Value") = Format(DBComboRecord.ComboValue(InI), "General Number")
                                Next
                            Next
                        End With
                    Catch ex As Exception
                    End Try
                Catch ex As Exception
                End Try
            Next i

            ' load all of the files (specific type)
            MyGblComboDirectory = MyGblMainDirectory & "Combos\" & Trim(CollectibleType) & "\"
            ' If the type-specific folder is missing, GetFiles throws, the outer Catch ends the
            ' method, and only the generic bands remain. MyGblComboDirectory is left pointing at
            ' this folder.
            ComboFiles = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyGblComboDirectory))
            For i = 0 To ComboFiles.Count - 1
                TString = My.Computer.FileSystem.GetName(ComboFiles.Item(i))
                TString = Mid(TString, 1, Len(TString) - 4)
                Try
                    ' Files whose names start with "Link" are skipped in this pass only; the
                    ' generic pass has no such filter.
                    If Mid(TString, 1, 4) <> "Link" Then
                        Dim nchild As Infragistics.Win.UltraWinDataSource.UltraDataBand = UDSCombos.Band.ChildBands.Add(TString)
                        nchild.Columns.Add("Desc")
                        nchild.Columns.Add("Value")
                        'Bind the child rows to the relation of the child band
                        Dim dr As Infragistics.Win.UltraWinDataSource.UltraDataRow = UDSCombos.Rows(0)
                        Dim rows As Infragistics.Win.UltraWinDataSource.UltraDataRowsCollection = dr.GetChildRows(TString)
                        rows.SetCount(0)
                        Try
                            With DBCombo
                                .MainDir = MyGblComboDirectory
                                .FileName = TString
                                .FileExt = ".cb8"
                                Call .DB_ComboDBInit()
                                For ComboID = 3 To .DBInfo.DBNumRecords - 1
                                    Call .DBFileGet(ComboID)
                                    DBComboRecord = .ComboDBRec
                                    For InI = 0 To DBComboRecord.ComboNumFilled
                                        rows.SetCount(rows.Count + 1)
                                        rows(rows.Count - 1)("Desc") = Trim(DBComboRecord.ComboDesc(InI))
                                        rows(rows.Count - 1)("Value") = Format(DBComboRecord.ComboValue(InI), "General Number")
                                    Next
                                Next
                            End With
                        Catch ex As Exception
                        End Try
                    End If
                Catch ex As Exception
                End Try
            Next i
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Walks the entry controls from 1 to Count. For each one, the Tag's first four characters are
    ''' read with Val as the type code, so a Tag of "0005..." gives 5, and MyDataIndex is the array
    ''' slot. Record number 0 is passed each time.
    ''' </summary>
    Private Sub GetUserEnteredData() ' Get the data input by the user and put it into the fields
        Dim InI As Integer
        Dim FieldValue As String
        Dim DataSet As DataEntryBase
        Dim Data1 As DataCombo
        Dim Data2 As DataEnter
        Dim Data2a As DataEnterBig
        Dim Data3 As DataDate

        For InI = 1 To deDataEnterFields.Count
            DataSet = New DataEntryBase
            DataSet = deDataEnterFields(InI)
            Select Case DataSet.MyType
                Case Is = "ComboBox"
                    Data1 = New DataCombo
                    Data1 = deDataEnterFields(InI)
                    FieldValue = Data1.DataEntry.Text
                    Call SetFieldValue(0, Val(Mid(Data1.DataEntry.Tag, 1, 4)), Data1.MyDataIndex, FieldValue)
                Case Is = "TextBox"
                    Data2 = New DataEnter
                    Data2 = deDataEnterFields(InI)
                    FieldValue = Data2.DataEntry.Text
                    Call SetFieldValue(0, Val(Mid(Data2.DataEntry.Tag, 1, 4)), Data2.MyDataIndex, FieldValue)
                Case Is = "TextBoxBig"
                    Data2a = New DataEnterBig
                    Data2a = deDataEnterFields(InI)
                    FieldValue = Data2a.DataEntry.Text
                    Call SetFieldValue(0, Val(Mid(Data2a.DataEntry.Tag, 1, 4)), Data2a.MyDataIndex, FieldValue)
                Case Is = "DateBox"
                    Data3 = New DataDate
                    Data3 = deDataEnterFields(InI)
                    FieldValue = Data3.DataEntry.Text
                    ' A blank date box is skipped, which keeps the loaded date. A blank text or
                    ' combo box writes an empty string over its field.
                    If FieldValue <> "" Then Call SetFieldValue(0, Val(Mid(Data3.DataEntry.Tag, 1, 4)), Data3.MyDataIndex, FieldValue)
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Routes text to the array chosen by DataType at slot DataIndex. Codes not listed, such as 10,
    ''' do nothing. An index past the array's bound throws and is caught below, leaving the field
    ''' unchanged.
    ''' </summary>
    Public Sub SetFieldValue(ByVal RecNum As Long, ByVal DataType As Long, ByVal DataIndex As Long, ByVal DataText As String, Optional ByVal DataText2 As String = "") ' set field values based upon the type of data (controls have a tag with their data type) and the index into the array
        Dim CurDate As Date
        Try
            Select Case DataType
                Case 1, 13  ' long
                    ' Val reads the leading number of the formatted text and gives 0 when there is
                    ' none. For example "12abc" stores 12 and "" stores 0.
                    V8CB0Record.DBIL(DataIndex) = Val(Format(DataText, "General Number"))
                Case 2      ' cur
                    V8CB0Record.DBIC(DataIndex) = Val(Format(DataText, "General Number"))
                Case 3      ' str8
                    V8CB0Record.DBIS8(DataIndex) = DataText
                Case 4      ' str12
                    V8CB0Record.DBIS12(DataIndex) = DataText
                Case 5      ' str32
                    V8CB0Record.DBIS32(DataIndex) = DataText
                Case 6      ' str64
                    V8CB0Record.DBIS64(DataIndex) = DataText
                Case 7      ' str128
                    V8CB0Record.DBIS128(DataIndex) = DataText
                Case 8      ' str256
                    V8CB0Record.DBIS256(DataIndex) = DataText
                Case 9      ' str512
                    V8CB0Record.DBIS512(DataIndex) = DataText
                Case 20     ' str1024
                    V8CB1Record.DBIS1024(DataIndex) = DataText
                Case 11     ' string16
                    V8CB0Record.DBIS16(DataIndex) = DataText
                Case 12     ' date - falls back to a default date
                    ' Assigning the text to a Date converts it, so text that will not parse throws
                    ' here. The outer handler then stores the fallback date.
                    CurDate = DataText
                    Try
                        V8CB0Record.DB0Date(DataIndex) = DataText
                    Catch
                        V8CB0Record.DB0Date(DataIndex) = "12/30/1899"
                    End Try
                Case 30     ' estate string
                    V8CB1Record.DBIEstate32(DataIndex) = DataText
                Case 32     ' child value
                    V8CB1Record.IChildren(DataIndex) = Val(Format(DataText, "General Number"))
                Case 33     ' Main SLV Note
                    V8CB1Record.DBISNote = DataText
                Case 34     ' Extended SLV Note
                    V8CB1Record.DBISNotePlus = DataText
            End Select
        Catch ex As Exception
            ' Only date fields get a fallback on failure. Any other type keeps its previous value
            ' when an exception occurs.
            If DataType = 12 Then V8CB0Record.DB0Date(DataIndex) = "12/30/1899"
        End Try
    End Sub

    ''' <summary>
    ''' Only the controls' text is cleared; V8CB0Record and V8CB1Record keep their values until
    ''' GetUserEnteredData runs. Even then, blank date boxes are skipped, so dates are not cleared.
    ''' </summary>
    Private Sub UBClearFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBClearFields.Click
        Dim InI As Integer
        Dim DataSet As DataEntryBase
        Dim Data1 As DataCombo
        Dim Data2 As DataEnter
        Dim Data2a As DataEnterBig
        Dim Data3 As DataDate

        For InI = 1 To deDataEnterFields.Count
            DataSet = New DataEntryBase
            DataSet = deDataEnterFields(InI)
            Select Case DataSet.MyType
                Case Is = "ComboBox"
                    Data1 = New DataCombo
                    Data1 = deDataEnterFields(InI)
                    Data1.DataEntry.Text = ""
                Case Is = "TextBox"
                    Data2 = New DataEnter
                    Data2 = deDataEnterFields(InI)
                    Data2.DataEntry.Text = ""
                Case Is = "TextBoxBig"
                    Data2a = New DataEnterBig
                    Data2a = deDataEnterFields(InI)
                    Data2a.DataEntry.Text = ""
                Case Is = "DateBox"
                    Data3 = New DataDate
                    Data3 = deDataEnterFields(InI)
                    Data3.DataEntry.Text = ""
            End Select
        Next
    End Sub

End Class
