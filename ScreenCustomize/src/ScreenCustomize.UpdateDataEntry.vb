' Applies one edit from the screen-customization form to a screen-definition file and keeps the
' grid data source UDSCollectible in step with it. UpdateDataEntry points the shared V8CollDef
' object at the data-entry file (MainDir & "Video\", CollectibleType, DEExtension). It then reads,
' changes and writes back either one field record or the header's thumbnail table. Afterwards it
' re-points V8CollDef at the ".vsd" file. The delete-button handler hides the selected caption and
' entry controls, calls UpdateDataEntry in mode "D", and clears the selection index.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinDataSource
Imports DBSupportV8

Partial Public Class ScreenCustomize
    Inherits DisplayWin.DisplayWin
    'Diplays and allows user to edit data entry specs
    ' deLabels: declared in ScreenCustomize.Constructor.vb
    'current record and row
    ' CollectibleType: declared in ScreenCustomize.Events.vb (backed by MyCollectibleType)
    ''' <summary>
    ''' Applies one edit, picked by Mode, to the screen-definition file and mirrors it into the
    ''' grid row MyCurrentRow. MyRec is the record number, or a thumbnail index for "I", "J" and
    ''' "N". Any failure is shown in a message box, and the file may or may not have been
    ''' written.
    ''' </summary>
    Sub UpdateDataEntry(ByVal Mode As String, ByVal MyRow As Integer, ByVal MyRec As Integer, ByVal LabTop As Long, ByVal LabLeft As Long, ByVal FieldTop As Long, ByVal FieldLeft As Long)
        Dim I2 As Integer
        ' ReDim without Preserve replaces these arrays on every call. CSRLinkFields and
        ' CSRLinkConstant get indexes 0 to 4, CSRLinkOps 0 to 3, CSRLinkFNames 0 to 3, the QS
        ' arrays 0 to 5, and CSRThumbs a 6 by 5 table with rows 0 to 5 and columns 0 to 4.
        ReDim V8CollDefRecord.CSRLinkFields(4)
        ReDim V8CollDefRecord.CSRLinkOps(3)
        ReDim V8CollDefRecord.CSRLinkConstant(4)
        ReDim V8CollDefRecord.CSRLinkFNames(3)
        ReDim V8CollHeaderRecord.CSRThumbs(5, 4)
        ReDim V8CollHeaderRecord.CSRQSID(5)
        ReDim V8CollHeaderRecord.CSRQSOper(5)
        ReDim V8CollHeaderRecord.CSRQSValue(5)
        ReDim V8CollDefRecordTemp.CSRLinkFields(4)
        ReDim V8CollDefRecordTemp.CSRLinkOps(3)
        ReDim V8CollDefRecordTemp.CSRLinkConstant(4)
        ReDim V8CollDefRecordTemp.CSRLinkFNames(3)
        Try
            ' The location and extension must be set before DB_CollScreenDBInit, because the init
            ' call opens whatever these properties name. Later in this method they are reset to
            ' the ".vsd" file.
            V8CollDef.MainDir = MainDir & "Video\"
            V8CollDef.FileName = CollectibleType
            V8CollDef.FileExt = DEExtension
            V8CollDef.DB_CollScreenDBInit()
            ' Each branch reads the current record (or header), changes only its own fields, and
            ' writes it back. Grid cells are updated only after the file write succeeds.
            Select Case Mode
               Case "L"
                   V8CollDef.DBFileGet(MyRec)
                   V8CollDefRecordTemp = V8CollDef.CollScreenDBRec
                   ' Each position is snapped down to a multiple of 4, so LabLeft 103 becomes 103
                   ' - 3 = 100. Because VB Mod keeps the sign of the dividend, -5 becomes -5 -
                   ' (-1) = -4, which rounds negatives toward zero.
                   V8CollDefRecordTemp.CSRLL = CInt(LabLeft - (LabLeft Mod 4))
                   V8CollDefRecordTemp.CSRLT = CInt(LabTop - (LabTop Mod 4))
                   V8CollDefRecordTemp.CSRTT = CInt(FieldTop - (FieldTop Mod 4))
                   V8CollDefRecordTemp.CSRTL = CInt(FieldLeft - (FieldLeft Mod 4))
                   V8CollDef.DBFilePut(MyRec, V8CollDefRecordTemp)
                   ' In UDSCollectible, column 12 holds CSRTT, 13 CSRTL, 18 CSRLL and 19 CSRLT.
                   ' Mode "P" uses the same mapping.
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(12, V8CollDefRecordTemp.CSRTT)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(13, V8CollDefRecordTemp.CSRTL)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(18, V8CollDefRecordTemp.CSRLL)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(19, V8CollDefRecordTemp.CSRLT)
               Case "I"
                   V8CollDef.DBFileGetHeader()
                   V8CollHeaderRecord = V8CollDef.CBSDBRec
                   ' Here MyRec is treated as 1-based (row MyRec - 1), while "J" and "N" use MyRec
                   ' directly. Only column 2 (top) and column 0 (left) are changed, and no grid
                   ' row is touched.
                   V8CollHeaderRecord.CSRThumbs(MyRec - 1, 2) = CInt(LabTop - (LabTop Mod 4))
                   V8CollHeaderRecord.CSRThumbs(MyRec - 1, 0) = CInt(LabLeft - (LabLeft Mod 4))
                   V8CollDef.DBFilePutHeader(V8CollHeaderRecord)
               Case "J"
                   V8CollDef.DBFileGetHeader()
                   V8CollHeaderRecord = V8CollDef.CBSDBRec
                   V8CollHeaderRecord.CSRThumbs(MyRec, 2) = CInt(LabTop - (LabTop Mod 4))
                   V8CollHeaderRecord.CSRThumbs(MyRec, 0) = CInt(LabLeft - (LabLeft Mod 4))
                   ' "J" also stores FieldLeft in column 1 and FieldTop in column 3. The snapping
                   ' is the same as for the label position.
                   V8CollHeaderRecord.CSRThumbs(MyRec, 1) = CInt(FieldLeft - (FieldLeft Mod 4))
                   V8CollHeaderRecord.CSRThumbs(MyRec, 3) = CInt(FieldTop - (FieldTop Mod 4))
                   V8CollDef.DBFilePutHeader(V8CollHeaderRecord)
               Case "N"
                   'Add the Next Picture
                   UGBCustomize.Text = "Adding Picture " & Format(MyRec, "General Number")

                   V8CollDef.DBFileGetHeader()
                   V8CollHeaderRecord = V8CollDef.CBSDBRec
                   V8CollHeaderRecord.CSRThumbs(MyRec, 2) = CInt(LabTop - (LabTop Mod 4))
                   V8CollHeaderRecord.CSRThumbs(MyRec, 0) = CInt(LabLeft - (LabLeft Mod 4))
                   V8CollHeaderRecord.CSRThumbs(MyRec, 1) = CInt(FieldLeft - (FieldLeft Mod 4))
                   V8CollHeaderRecord.CSRThumbs(MyRec, 3) = CInt(FieldTop - (FieldTop Mod 4))
                   ' Column 4 stores the active tab times 20. For example, tab 2 gives 40.
                   V8CollHeaderRecord.CSRThumbs(MyRec, 4) = MyActiveTab * 20
                   UGBCustomize.Text = "Adding PictureA " & Format(MyRec, "General Number")
                   ' The picture control is deFields(MyRec + 1), one index past the thumbnail row.
                   ' It is moved onto the group box for tabs 0 to 2, and any other tab leaves its
                   ' parent unchanged.
                   Select Case MyActiveTab
                       Case 0
                           deFields(MyRec + 1).DataImageBox.Parent = UGB0
                           UGBCustomize.Text = "Adding PictureC " & Format(MyRec, "General Number")
                       Case 1
                           deFields(MyRec + 1).DataImageBox.Parent = UGB1
                           UGBCustomize.Text = "Adding PictureD " & Format(MyRec, "General Number")
                       Case 2
                           deFields(MyRec + 1).DataImageBox.Parent = UGB2
                   End Select
                   UGBCustomize.Text = "Adding PictureE " & Format(MyRec, "General Number")
                   ' The header is written after the control is moved. If re-parenting throws, the
                   ' new thumbnail position is not saved.
                   V8CollDef.DBFilePutHeader(V8CollHeaderRecord)
               Case "C"
                   V8CollDef.DBFileGet(MyRec)
                   V8CollDefRecordTemp = V8CollDef.CollScreenDBRec
                   ' "C" moves the entry left by 8 and "A" moves it right by 8, with no snapping
                   ' and no bound. For example, CSRTL 120 becomes 112.
                   V8CollDefRecordTemp.CSRTL = V8CollDefRecordTemp.CSRTL - 8
                   V8CollDef.DBFilePut(MyRec, V8CollDefRecordTemp)
                   ' The control is picked by MyCurrentLabelIndex and the file record by MyRec, so
                   ' the caller must keep the two pointing at the same field.
                   deFields(MyCurrentLabelIndex).DataEntry.Left = V8CollDefRecordTemp.CSRTL
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(13, V8CollDefRecordTemp.CSRTL)
               Case "A"
                   V8CollDef.DBFileGet(MyRec)
                   V8CollDefRecordTemp = V8CollDef.CollScreenDBRec
                   V8CollDefRecordTemp.CSRTL = V8CollDefRecordTemp.CSRTL + 8
                   V8CollDef.DBFilePut(MyRec, V8CollDefRecordTemp)
                   deFields(MyCurrentLabelIndex).DataEntry.Left = V8CollDefRecordTemp.CSRTL
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(13, V8CollDefRecordTemp.CSRTL)
               Case "P" 'Present
                   V8CollDef.DBFileGet(MyRec)
                   ' Reads column 3 of the data-type combo's selected row. If nothing is selected,
                   ' SelectedRow.Index throws and the outer Catch shows the message.
                   I2 = UDSDataTypes.Rows(UCDataType.SelectedRow.Index).GetCellValue(3)
                   V8CollDefRecordTemp = V8CollDef.CollScreenDBRec
                   ' When the chosen data type differs from the stored CSRSMDN, the field is
                   ' marked deleted and a new field is added through the add-field handler,
                   ' instead of changing the type in place.
                   If I2 <> V8CollDefRecordTemp.CSRSMDN Then
                       ' Errors in the delete-and-re-add path are swallowed here, so no message is
                       ' shown. Exit Select then skips the normal property update.
                       Try
                           deLabels(MyCurrentLabelIndex).DataCap.Visible = False
                           deFields(MyCurrentLabelIndex).DataEntry.Visible = False
                           V8CollDef.DBFileGet(MyRec)
                           V8CollDefRecordTemp = V8CollDef.CollScreenDBRec
                           V8CollDefRecordTemp.CSRScreenCap = "DELETEDFIELD"
                           V8CollDef.DBFilePut(MyRec, V8CollDefRecordTemp)
                           UDSCollectible.Rows(MyCurrentRow).SetCellValue(1, "DELETEDFIELD")
                           ' The selection is cleared before the add handler runs, so the handler
                           ' does not act on the field just deleted.
                           MyCurrentLabelIndex = -1
                           UBAddField_Click_1(UBAddField, Nothing)
                       Catch ex As Exception

                       End Try
                       Exit Select
                   End If
                   V8CollDef.DBFileGet(MyRec) 'In case another screen edited it
                   V8CollDefRecordTemp = V8CollDef.CollScreenDBRec
                   ' Only the properties shown on this form are replaced. All other record fields
                   ' keep the values just read from the file.
                   V8CollDefRecordTemp.CSRPF = UOptDisplayFormat.CheckedIndex
                   V8CollDefRecordTemp.CSRSortMode = UOptSort.CheckedIndex
                   V8CollDefRecordTemp.CSRPrintCap1 = UTELabel.Text
                   V8CollDefRecordTemp.CSRTab = MyActiveTab
                   V8CollDefRecordTemp.CSRDefMode = 0
                   V8CollDefRecordTemp.CSRScreenCap = UTELabel.Text
                   V8CollDefRecordTemp.CSRLinkOps(0) = UCEOp1.Text
                   V8CollDefRecordTemp.CSRLinkOps(1) = UCEOp2.Text
                   V8CollDefRecordTemp.CSRLinkOps(2) = UCEOp3.Text
                   V8CollDefRecordTemp.CSRLinkFNames(0) = UCECalc1.Text
                   V8CollDefRecordTemp.CSRLinkFNames(1) = UCECalc2.Text
                   V8CollDefRecordTemp.CSRLinkFNames(2) = UCECalc3.Text
                   V8CollDefRecordTemp.CSRLinkFNames(3) = UCECalc4.Text
                   ' Object index 1 stores the chosen combo name. Index 3 builds the name from the
                   ' label, so " Year " gives "LinkYear", and keeps the combos to link in
                   ' CSRScreenCap2. Any other index clears both. CSRCombo is set to 0 in every
                   ' case.
                   If UOptDEObject.CheckedIndex = 1 Then 'combo
                       V8CollDefRecordTemp.CSRComboName = UCComboNames.Text
                       V8CollDefRecordTemp.CSRCombo = 0
                       V8CollDefRecordTemp.CSRScreenCap2 = ""
                   ElseIf UOptDEObject.CheckedIndex = 3 Then
                       V8CollDefRecordTemp.CSRCombo = 0
                       V8CollDefRecordTemp.CSRComboName = "Link" & Trim(UTELabel.Text)
                       V8CollDefRecordTemp.CSRScreenCap2 = Trim(UCCombosToLink.Text)
                   Else
                       V8CollDefRecordTemp.CSRComboName = ""
                       V8CollDefRecordTemp.CSRCombo = 0
                       V8CollDefRecordTemp.CSRScreenCap2 = ""
                   End If
                   If UCESearch.Checked = True Then V8CollDefRecordTemp.CSRSearchField = 1 Else V8CollDefRecordTemp.CSRSearchField = 0
                   V8CollDefRecordTemp.CSRDataEntry = UCEDataEntry.Checked
                   ' A blank height or width box keeps the stored size. Otherwise the text is
                   ' passed through Val.
                   If Trim(UTEPicHeight.Text) <> "" Then
                       V8CollDefRecordTemp.CSRTH = Val(Format(UTEPicHeight.Text, "General Number"))
                   End If
                   If Trim(UTEPicWidth.Text) <> "" Then
                       V8CollDefRecordTemp.CSRTW = Val(Format(UTEPicWidth.Text, "General Number"))
                   End If
                   ' The entry control is sized from the record, so it also takes the stored size
                   ' when the boxes are blank.
                   deFields(MyCurrentLabelIndex).DataEntry.Height = V8CollDefRecordTemp.CSRTH
                   deFields(MyCurrentLabelIndex).DataEntry.Width = V8CollDefRecordTemp.CSRTW
                   V8CollDef.DBFilePut(MyRec, V8CollDefRecordTemp)
                   ' The whole grid row is rewritten from the record, including values this mode
                   ' does not edit, so the grid matches the file after the write.
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(16, V8CollDefRecordTemp.CSRPF)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(24, V8CollDefRecordTemp.CSRSortMode)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(1, Trim(V8CollDefRecordTemp.CSRScreenCap)) 'label
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(2, Trim(V8CollDefRecordTemp.CSRScreenCap2)) 'combo name
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(3, Trim(V8CollDefRecordTemp.CSRPrintCap1)) 'label
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(4, V8CollDefRecordTemp.CSRTab)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(8, V8CollDefRecordTemp.CSRFieldType)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(9, V8CollDefRecordTemp.CSRFieldLength)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(10, V8CollDefRecordTemp.CSRFieldWidth)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(11, V8CollDefRecordTemp.CSRFieldHeight)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(12, V8CollDefRecordTemp.CSRTT)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(13, V8CollDefRecordTemp.CSRTL)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(14, V8CollDefRecordTemp.CSRTH)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(15, V8CollDefRecordTemp.CSRTW)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(17, V8CollDefRecordTemp.CSRDefMode)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(18, V8CollDefRecordTemp.CSRLL)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(19, V8CollDefRecordTemp.CSRLT)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(20, V8CollDefRecordTemp.CSRLH)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(21, V8CollDefRecordTemp.CSRTabOrder)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(22, V8CollDefRecordTemp.CSRCombo)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(23, Trim(V8CollDefRecordTemp.CSRComboName))
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(25, Trim(V8CollDefRecordTemp.CSRSortName))
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(26, V8CollDefRecordTemp.CSRSearchField)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(27, Trim(V8CollDefRecordTemp.CSRTotalLbl))
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(28, V8CollDefRecordTemp.CSRLinkFields(0))
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(29, V8CollDefRecordTemp.CSRLinkFields(1))
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(30, V8CollDefRecordTemp.CSRLinkFields(2))
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(31, V8CollDefRecordTemp.CSRLinkFields(3))
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(32, V8CollDefRecordTemp.CSRLinkOps(0))
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(33, V8CollDefRecordTemp.CSRLinkOps(1))
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(34, V8CollDefRecordTemp.CSRLinkOps(2))
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(35, V8CollDefRecordTemp.CSRLinkConstant(0))
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(36, V8CollDefRecordTemp.CSRLinkConstant(1))
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(37, V8CollDefRecordTemp.CSRLinkConstant(2))
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(38, V8CollDefRecordTemp.CSRLinkConstant(3))
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(39, Trim(V8CollDefRecordTemp.CSRLinkFNames(0)))
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(40, Trim(V8CollDefRecordTemp.CSRLinkFNames(1)))
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(41, Trim(V8CollDefRecordTemp.CSRLinkFNames(2)))
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(42, Trim(V8CollDefRecordTemp.CSRLinkFNames(3)))
               Case "T" 'Tab Order
                   V8CollDef.DBFileGet(MyRec)
                   V8CollDefRecordTemp = V8CollDef.CollScreenDBRec
                   ' Stores the tab page chosen in UOptTab into CSRTab, which goes to grid column
                   ' 4. CSRTabOrder (column 21) is not changed.
                   V8CollDefRecordTemp.CSRTab = UOptTab.CheckedIndex
                   V8CollDef.DBFilePut(MyRec, V8CollDefRecordTemp)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(4, V8CollDefRecordTemp.CSRTab)
               Case "D"
                   V8CollDef.DBFileGet(MyRec)
                   V8CollDefRecordTemp = V8CollDef.CollScreenDBRec
                   ' Deleting only overwrites the caption with the "DELETEDFIELD" marker. The
                   ' record stays in the file at the same number.
                   V8CollDefRecordTemp.CSRScreenCap = "DELETEDFIELD"
                   V8CollDef.DBFilePut(MyRec, V8CollDefRecordTemp)
                   UDSCollectible.Rows(MyCurrentRow).SetCellValue(1, "DELETEDFIELD")
           End Select
       Catch ex As Exception
           ' Earlier writes in the failing branch are not undone, so the file or grid may be left
           ' partly updated.
           MsgBox(ex.Message)
       End Try
        ' This runs after the Try, so it also runs after an error. It leaves V8CollDef open on the
        ' ".vsd" file for later callers.
        V8CollDef.MainDir = MainDir & "Video\"
        V8CollDef.FileName = CollectibleType
        V8CollDef.FileExt = ".vsd"
        V8CollDef.DB_CollScreenDBInit()
    End Sub
   Private Sub UBDeleteField_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBDeleteField.Click
       Try
           ' An index of -1 means no field is selected, and then the click does nothing.
           If MyCurrentLabelIndex >= 0 Then
               deLabels(MyCurrentLabelIndex).DataCap.Visible = False
               deFields(MyCurrentLabelIndex).DataEntry.Visible = False
               ' The controls are hidden first, so they stay hidden even if the file update
               ' fails; UpdateDataEntry reports its own errors.
               UpdateDataEntry("D", MyCurrentRow, MyCurrentRec, 0, 0, 0, 0)
               ' Clearing the index stops a second click from deleting the same field again.
               MyCurrentLabelIndex = -1
           End If
       Catch ex As Exception
           ' The selection is cleared even when an error escapes, so a failed delete cannot be
           ' retried on stale controls.
           MyCurrentLabelIndex = -1
       End Try
   End Sub 'UBDeleteField
End Class
