' Handlers on the screen customization form that add user-defined fields to the collectible screen
' definition database and move or resize data entry pictures. UpdateTypes and the Add Field
' handler both point V8CollDef at the Video folder under MainDir with CollectibleType and
' DEExtension, then call DB_CollScreenDBInit before querying it. That setup must come first each
' time, because free-field lookups and record appends run against whatever file V8CollDef was last
' opened on. UDSDataTypes holds one row per storage type with its free count. Adding a field fills
' V8CollDefRecord from the form, appends it, mirrors it into UDSCollectible and lowers that type's
' free count. The picture handler instead writes box positions straight into deFields and reports
' them through UpdateDataEntry.
Partial Public Class ScreenCustomize
    Inherits DisplayWin.DisplayWin

    ' these are used to keep track of various data fields

    ' TABS ********************************************************************************************************

    ' CUSTOMIZE *********************************************************************************************

    Private Sub UpdateTypes()

        ' Opening the definition file and counting free slots can both throw, so the whole refresh
        ' sits inside one handler.
        Try

            V8CollDef.MainDir = MainDir & "Video\"
            V8CollDef.FileName = CollectibleType
            V8CollDef.FileExt = DEExtension
            V8CollDef.DB_CollScreenDBInit()

            Dim FieldCnt As Integer
            ' For each storage type row, ask the definition database how many unused slots it has,
            ' so the counts reflect the file on disk rather than earlier local edits.
            For ds As Integer = 0 To UDSDataTypes.Rows.Count - 1
                ' Note: UDS data cell #3=(CSR TYPE, SMDN), Cell #1= # of Field UserSizes
                FieldCnt = UDSDataTypes.Rows(ds).GetCellValue(3)
                UDSDataTypes.Rows(ds).SetCellValue(1, V8CollDef.GetNumFreeFields(FieldCnt))

            Next
        Catch ex As Exception
            ' Any failure is reported, and rows after the failing one keep their old counts.
            MsgBox("The free field counts could not be refreshed: " & ex.Message)
            Exit Sub
        End Try

    End Sub


    ''' <summary>
    ''' Builds a new field definition from the label, type, sort, search, data entry and link
    ''' controls, appends it to the definition file and shows it in the collectible grid and the
    ''' active tab.
    ''' </summary>
    Private Sub UBAddField_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles UBAddField.Click

        Dim CurRecNum As Integer
        Dim typeRow As Integer
        Dim typeCode As Integer

        ' A label made only of spaces counts as empty, because the caption is stored trimmed.
        If Trim(UTELabel.Text) = "" Then
            MsgBox("You must enter a label for the field to be added!")
            Exit Sub
        End If

        ' A storage type row must be selected, since its code and length decide the slot, the
        ' field size and the on-screen box size.
        If UCDataType.SelectedRow Is Nothing OrElse UCDataType.SelectedRow.Index < 0 Then
            MsgBox("You must select the type of database field to use to store the information!")
            Exit Sub
        End If

        ' for new panel additions.
        V8CollDef.MainDir = MainDir & "Video\"
        V8CollDef.FileName = CollectibleType
        V8CollDef.FileExt = DEExtension
        V8CollDef.DB_CollScreenDBInit()

        ' Column 3 of the type row holds the storage type code used to find a free slot and later
        ' to lower the matching free count.
        typeCode = UDSDataTypes.Rows(UCDataType.SelectedRow.Index).GetCellValue(3)

        CurRecNum = V8CollDef.GetFreeField(UDSDataTypes.Rows(UCDataType.SelectedRow.Index).GetCellValue(3))

        ' The group caption is set before the slot check, so it shows the type code and returned
        ' slot number even when that type is full.
        UGBCustomize.Text = Format(typeCode, "0000") & "-" & Format(CurRecNum, "0000")
        ' A negative slot number from GetFreeField means every slot of this type is in use, and
        ' nothing is written.
        If CurRecNum < 0 Then
            MsgBox("There are no more database fields of this type available. Please select another!")
            Exit Sub
        End If

        ' The screen caption is trimmed here while the print caption keeps any spaces until the
        ' grid copy trims it.
        V8CollDefRecord.CSRScreenCap = Trim(UTELabel.Text)
        V8CollDefRecord.CSRPrintCap1 = UTELabel.Text
        V8CollDefRecord.CSRFieldLength = UDSDataTypes.Rows(UCDataType.SelectedRow.Index).GetCellValue(4)

        ' SMDN, SMDL and SMDI tie the field to its storage slot as type code, length and slot
        ' index.
        V8CollDefRecord.CSRSMDN = UDSDataTypes.Rows(UCDataType.SelectedRow.Index).GetCellValue(3)
        V8CollDefRecord.CSRSMDL = UDSDataTypes.Rows(UCDataType.SelectedRow.Index).GetCellValue(4)
        V8CollDefRecord.CSRSMDI = CurRecNum
        V8CollDefRecord.CSRSortMode = UOptSort.CheckedIndex
        V8CollDefRecord.CSRTab = MyActiveTab
        V8CollDefRecord.CSRDefMode = 0

        If UCESearch.Checked = True Then
            V8CollDefRecord.CSRTotalPanel = 9
            V8CollDefRecord.CSRTotalLbl = V8CollDefRecordTemp.CSRScreenCap
        Else
            V8CollDefRecord.CSRTotalPanel = -1
            V8CollDefRecord.CSRTotalLbl = ""
        End If

        V8CollDefRecord.CSRDataEntry = UCEDataEntry.Checked

        ' Only sort options 3, 4 and 5 carry a named sort; every other option stores an empty
        ' name.
        If UOptSort.CheckedIndex = 3 Then
            V8CollDefRecord.CSRSortName = "Mixed AD/BC Dates"
        ElseIf UOptSort.CheckedIndex = 4 Then
            V8CollDefRecord.CSRSortName = "US Coin Mint Marks"
        ElseIf UOptSort.CheckedIndex = 5 Then
            V8CollDefRecord.CSRSortName = "Mixed Alpha-Numeric"
        Else
            V8CollDefRecord.CSRSortName = ""
        End If

        V8CollDefRecord.CSRPF = UOptDisplayFormat.CheckedIndex
        V8CollDefRecord.CSRFieldType = UOptDEObject.CheckedIndex
        V8CollDefRecord.CSRScreenCap2 = ""
        ' Option 1 uses the combo list chosen by name, and option 3 builds a linked combo named
        ' after the label (label "Mint" gives "LinkMint") with the combos to link kept in
        ' ScreenCap2.
        If UOptDEObject.CheckedIndex = 1 Then
            V8CollDefRecord.CSRComboName = UCComboNames.Text
            V8CollDefRecord.CSRCombo = 0
        ElseIf UOptDEObject.CheckedIndex = 3 Then
            V8CollDefRecord.CSRComboName = "Link" & Trim(UTELabel.Text)
            V8CollDefRecord.CSRScreenCap2 = Trim(UCCombosToLink.Text)
            V8CollDefRecord.CSRCombo = 0
        Else
            V8CollDefRecord.CSRComboName = ""
            V8CollDefRecord.CSRCombo = 0
        End If

        ' Box size follows the field length: under 64 characters gives 8 units per character on
        ' one row (length 20 gives width 160), the listed sizes 64 to 1024 get fixed widths and
        ' heights, and any other length falls back to 100 by 1.
        If UDSDataTypes.Rows(UCDataType.SelectedRow.Index).GetCellValue(4) < 64 Then
            V8CollDefRecord.CSRFieldWidth = UDSDataTypes.Rows(UCDataType.SelectedRow.Index).GetCellValue(4) * 8
            V8CollDefRecord.CSRFieldHeight = 1
        ElseIf UDSDataTypes.Rows(UCDataType.SelectedRow.Index).GetCellValue(4) = 64 Then
            V8CollDefRecord.CSRFieldWidth = 300
            V8CollDefRecord.CSRFieldHeight = 2
        ElseIf UDSDataTypes.Rows(UCDataType.SelectedRow.Index).GetCellValue(4) = 128 Then
            V8CollDefRecord.CSRFieldWidth = 350
            V8CollDefRecord.CSRFieldHeight = 2
        ElseIf UDSDataTypes.Rows(UCDataType.SelectedRow.Index).GetCellValue(4) = 256 Then
            V8CollDefRecord.CSRFieldWidth = 450
            V8CollDefRecord.CSRFieldHeight = 3
        ElseIf UDSDataTypes.Rows(UCDataType.SelectedRow.Index).GetCellValue(4) = 512 Then
            V8CollDefRecord.CSRFieldWidth = 500
            V8CollDefRecord.CSRFieldHeight = 4
        ElseIf UDSDataTypes.Rows(UCDataType.SelectedRow.Index).GetCellValue(4) = 1024 Then
            V8CollDefRecord.CSRFieldWidth = 500
            V8CollDefRecord.CSRFieldHeight = 7
        Else
            V8CollDefRecord.CSRFieldWidth = 100
            V8CollDefRecord.CSRFieldHeight = 1
        End If

        If UCESearch.Checked = True Then
            V8CollDefRecord.CSRSearchField = 1
        Else
            V8CollDefRecord.CSRSearchField = 0
        End If

        V8CollDefRecord.CSRDataEntry = UCEDataEntry.Checked
        ' A tab order of 255 is stored for every new field here.
        V8CollDefRecord.CSRTabOrder = 255

        ' The field ID is read from the record count before AddRec runs, so a file holding 10
        ' records gives ID 6.
        V8CollDefRecord.CSRFieldID = V8CollDef.DBInfo.DBNumRecords - 4
        V8CollDefRecord.CSRTT = 200
        ' The text box starts after the label at 300 plus 8 units per caption character and one
        ' spare, so "Year" puts it at 300 + 5 * 8 = 340; its height is 25 per row.
        V8CollDefRecord.CSRTL = 300 + (Len(V8CollDefRecord.CSRScreenCap) + 1) * 8
        V8CollDefRecord.CSRTH = 25 * V8CollDefRecord.CSRFieldHeight

        V8CollDefRecord.CSRTW = V8CollDefRecord.CSRFieldWidth
        V8CollDefRecord.CSRLL = 300
        V8CollDefRecord.CSRLT = 205
        V8CollDefRecord.CSRLH = 15

        ' Link operators and the four calculation field names are copied as typed, and every
        ' constant flag starts False.
        V8CollDefRecord.CSRLinkOps(0) = UCEOp1.Text
        V8CollDefRecord.CSRLinkOps(1) = UCEOp2.Text
        V8CollDefRecord.CSRLinkOps(2) = UCEOp3.Text
        V8CollDefRecord.CSRLinkFNames(0) = UCECalc1.Text
        V8CollDefRecord.CSRLinkFNames(1) = UCECalc2.Text
        V8CollDefRecord.CSRLinkFNames(2) = UCECalc3.Text
        V8CollDefRecord.CSRLinkFNames(3) = UCECalc4.Text
        V8CollDefRecord.CSRLinkConstant(0) = False
        V8CollDefRecord.CSRLinkConstant(1) = False
        V8CollDefRecord.CSRLinkConstant(2) = False
        V8CollDefRecord.CSRLinkConstant(3) = False

        V8CollDef.AddRec(V8CollDefRecord)

        ' The new grid row mirrors the record column by column from 0 to 42, so any record field
        ' added later needs its own column here in the same order.
        UDSCollectible.Rows.Add()

        ' The row tag is read after AddRec, so it uses the record count that includes the new
        ' record.
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).Tag = V8CollDef.DBInfo.DBNumRecords - 1
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(0, V8CollDefRecord.CSRFieldID)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(1, Trim(V8CollDefRecord.CSRScreenCap))
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(2, Trim(V8CollDefRecord.CSRScreenCap2))
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(3, Trim(V8CollDefRecord.CSRPrintCap1))
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(4, V8CollDefRecord.CSRTab)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(5, V8CollDefRecord.CSRSMDN)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(6, V8CollDefRecord.CSRSMDI)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(7, V8CollDefRecord.CSRSMDL)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(8, V8CollDefRecord.CSRFieldType)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(9, V8CollDefRecord.CSRFieldLength)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(10, V8CollDefRecord.CSRFieldWidth)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(11, V8CollDefRecord.CSRFieldHeight)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(12, V8CollDefRecord.CSRTT)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(13, V8CollDefRecord.CSRTL)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(14, V8CollDefRecord.CSRTH)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(15, V8CollDefRecord.CSRTW)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(16, V8CollDefRecord.CSRPF)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(17, V8CollDefRecord.CSRDefMode)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(18, V8CollDefRecord.CSRLL)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(19, V8CollDefRecord.CSRLT)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(20, V8CollDefRecord.CSRLH)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(21, V8CollDefRecord.CSRTabOrder)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(22, V8CollDefRecord.CSRCombo)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(23, Trim(V8CollDefRecord.CSRComboName))
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(24, V8CollDefRecord.CSRSortMode)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(25, Trim(V8CollDefRecord.CSRSortName))
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(26, V8CollDefRecord.CSRSearchField)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(27, Trim(V8CollDefRecord.CSRTotalLbl))
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(28, V8CollDefRecord.CSRLinkFields(0))
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(29, V8CollDefRecord.CSRLinkFields(1))
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(30, V8CollDefRecord.CSRLinkFields(2))
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(31, V8CollDefRecord.CSRLinkFields(3))
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(32, V8CollDefRecord.CSRLinkOps(0))
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(33, V8CollDefRecord.CSRLinkOps(1))
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(34, V8CollDefRecord.CSRLinkOps(2))
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(35, V8CollDefRecord.CSRLinkConstant(0))
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(36, V8CollDefRecord.CSRLinkConstant(1))
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(37, V8CollDefRecord.CSRLinkConstant(2))
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(38, V8CollDefRecord.CSRLinkConstant(3))
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(39, Trim(V8CollDefRecord.CSRLinkFNames(0)))
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(40, Trim(V8CollDefRecord.CSRLinkFNames(1)))
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(41, Trim(V8CollDefRecord.CSRLinkFNames(2)))
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(42, Trim(V8CollDefRecord.CSRLinkFNames(3)))

        ' Runs only after the record is stored and its grid row is filled in.
        AddFieldToTab()

        ' The local free count of the first matching type row drops by one, keeping the type list
        ' in step without reopening the file.
        For typeRow = 0 To UDSDataTypes.Rows.Count - 1
            If typeCode = UDSDataTypes.Rows(typeRow).GetCellValue(3) Then
                UDSDataTypes.Rows(typeRow).SetCellValue(1, UDSDataTypes.Rows(typeRow).GetCellValue(1) - 1)
                Exit For
            End If
        Next

        ' Sort, search and data entry options are reset for the next field, while the label and
        ' the selected type stay as they were.
        UOptSort.CheckedIndex = 0
        UCESearch.Checked = False
        UCEDataEntry.Checked = False

    End Sub


    ''' <summary>
    ''' Moves and resizes the chosen data entry picture from the four position boxes and passes the
    ''' new bounds to UpdateDataEntry.
    ''' </summary>
    Private Sub UBChangePic_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles UBChangePic.Click
        Dim arrSelected As Integer

        Try

            ' The checked picture option is zero-based, while deFields is read one place higher,
            ' so option 0 changes deFields(1).
            arrSelected = UOptPicNum.CheckedIndex
            UTELabel.Text = "Picture " & Format(arrSelected, "General Number")
            MyCurrentLabelIndex = arrSelected

            ' Each edit box value passes through Format and then Val before it is applied to one
            ' edge of the image box.
            deFields(arrSelected + 1).DataImageBox.Left = Val(Format(UTEPicLeft.Text, "General Number"))
            deFields(arrSelected + 1).DataImageBox.Top = Val(Format(UTEPicTop.Text, "General Number"))
            deFields(arrSelected + 1).DataImageBox.Width = Val(Format(UTEPicWidth.Text, "General Number"))
            deFields(arrSelected + 1).DataImageBox.Height = Val(Format(UTEPicHeight.Text, "General Number"))

            ' The "J" update receives the current row, the picture index and the box bounds in
            ' top, left, height, width order, which differs from the order the edit boxes are
            ' read.
            UpdateDataEntry("J", MyCurrentRow, arrSelected, deFields(arrSelected + 1).DataImageBox.Top, deFields(arrSelected + 1).DataImageBox.Left, deFields(arrSelected + 1).DataImageBox.Height, deFields(arrSelected + 1).DataImageBox.Width)

        Catch ex As Exception
            MsgBox("The picture could not be changed. Select a picture and enter valid sizes: " & ex.Message)
            Exit Sub
        End Try

    End Sub

End Class
