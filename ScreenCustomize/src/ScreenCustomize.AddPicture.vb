' Lets the user place the six picture boxes of a collectible's data-entry screen, and loads that
' screen's layout from its definition file. LoadCollectible first disposes every control built for
' the previous screen. It then rebuilds the six image boxes from the header's thumbnail table,
' copies each live field record into the UDSCollectible grid and passes it to AddFieldToTab.
' deFields and deLabels are shared collections filled under the same three-digit keys, so the
' image boxes take the first six positions of deFields, which UBAddPic_Click indexes directly.
' LoadComboNames fills the combo-name list from the shared Combos folder, then from the
' collectible type's own subfolder.
Imports DisplayWin
Imports DBSupportV8
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Partial Public Class ScreenCustomize
    Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' Moves and resizes the picture box chosen in UOptPicNum using the four text boxes, then
    ''' records the new bounds through UpdateDataEntry. Left and top never go below 10, and width
    ''' and height never go below 50.
    ''' </summary>
    Private Sub UBAddPic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UBAddPic.Click
        Dim MyValue As Integer
        Try
            ' CheckedIndex is zero-based while the Collection item index is one-based, so picture
            ' 0 is deFields item 1, the first image box LoadCollectible adds.
            MyValue = UOptPicNum.CheckedIndex
            UTELabel.Text = "Picture " & Format(MyValue, "General Number")
            MyCurrentLabelIndex = MyValue
            ' Only values strictly above 10 are kept: a left of "120" places the box at 120, while
            ' "10" or "5" both give 10. Text that Val reads as zero also lands on the minimum.
            If Val(Format(UTEPicLeft.Text, "General Number")) > 10 Then
                deFields.Item(MyValue + 1).DataImageBox.Left = Val(Format(UTEPicLeft.Text, "General Number"))
            Else
                deFields.Item(MyValue + 1).DataImageBox.Left = 10
            End If
            If Val(Format(UTEPicTop.Text, "General Number")) > 10 Then
                deFields.Item(MyValue + 1).DataImageBox.Top = Val(Format(UTEPicTop.Text, "General Number"))
            Else
                deFields.Item(MyValue + 1).DataImageBox.Top = 10
            End If

            ' Size is clamped the same way with a floor of 50, so a width of "30" becomes 50 and
            ' "200" stays 200.
            If Val(Format(UTEPicWidth.Text, "General Number")) > 50 Then
                deFields.Item(MyValue + 1).DataImageBox.Width = Val(Format(UTEPicWidth.Text, "General Number"))
            Else
                deFields.Item(MyValue + 1).DataImageBox.Width = 50
            End If
            If Val(Format(UTEPicHeight.Text, "General Number")) > 50 Then
                deFields.Item(MyValue + 1).DataImageBox.Height = Val(Format(UTEPicHeight.Text, "General Number"))
            Else
                deFields.Item(MyValue + 1).DataImageBox.Height = 50
            End If
            'save to array
            UpdateDataEntry("N", MyCurrentRow, MyValue, deFields.Item(MyValue + 1).DataImageBox.Top, deFields.Item(MyValue + 1).DataImageBox.Left, deFields.Item(MyValue + 1).DataImageBox.Height, deFields.Item(MyValue + 1).DataImageBox.Width)
        Catch ex As Exception
            ' With no option checked the index is -1 and item 0 of the Collection throws, so the
            ' method ends here without saving. The label text and MyCurrentLabelIndex set above
            ' stay changed.
            MsgBox("Unable to place the picture: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the combo-name list: names from the shared Combos folder come first, then those
    ''' from the subfolder for MyCollectibleType, with no check for duplicates between the two.
    ''' </summary>
    Private Sub LoadComboNames()
        Dim MyGblAL As New ArrayList
        Dim I As Integer
        Dim S As String

        Try
            'get current combo names
            MyGblMainDirectory = MainDir
            ' MyGblMainDirectory and MyGblComboDirectory are shared state; once the second step is
            ' reached, MyGblComboDirectory is left pointing at the type subfolder.
            MyGblComboDirectory = MyGblMainDirectory & "Combos\"

            ' ArrayList.Adapter wraps the returned file list so it can be indexed by position.
            MyGblAL = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyGblComboDirectory))
            UDSComboNames.Rows.Clear()
            For I = 0 To MyGblAL.Count - 1
                S = My.Computer.FileSystem.GetName(MyGblAL.Item(I))
                ' Drops the last four characters, such as a dot and a three-letter extension, so
                ' "Stamps.abc" becomes "Stamps".
                S = Mid(S, 1, Len(S) - 4)
                UDSComboNames.Rows.Add()
                UDSComboNames.Rows(UDSComboNames.Rows.Count - 1).SetCellValue(0, S)
            Next I

            ' If this subfolder cannot be listed, GetFiles throws and the empty Catch ends the
            ' method quietly. The shared names already added are kept.
            MyGblComboDirectory = MyGblMainDirectory & "Combos\" & Trim(MyCollectibleType) & "\"
            MyGblAL = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(MyGblComboDirectory))
            For I = 0 To MyGblAL.Count - 1
                S = My.Computer.FileSystem.GetName(MyGblAL.Item(I))
                S = Mid(S, 1, Len(S) - 4)
                UDSComboNames.Rows.Add()
                UDSComboNames.Rows(UDSComboNames.Rows.Count - 1).SetCellValue(0, S)
            Next I
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Clears the previous screen's controls, then rebuilds the picture boxes and the field grid
    ''' for CollectibleType. Each exception is swallowed by its own empty Catch, so a failure in one
    ''' stage does not stop the later stages.
    ''' </summary>
    Public Sub LoadCollectible(ByVal CollectibleType As String)
        Dim I As Long
        Dim MyDataEntry As DataLabel
        Dim [MyBase] As DataEntryBase
        Dim DET As DataEnter
        Dim DETB As DataEnterBig
        Dim MyDC As DataCheck
        Dim MyCombo As DataCombo
        Dim MyDI As DataImage
        Dim MyRTF As RTFBoxBocument.RTFBoxDocument
        Dim MyChildCombo As DataCombo
        Dim MyGblRow As Integer
        Dim ex As Exception
        Dim K As Integer
        Dim X As Integer
        Dim NewField As DataImage
        Dim NewLabel As DataLabel
        Dim exL As Exception
        Dim MyCount As Integer
        Dim MyTabRest As Integer
        'First need to clear existing textboxes, labels, comboboxes, etc...
        ReDim V8CollDefRecord.CSRLinkFields(4)
        ' ReDim bounds are inclusive upper indices, so CSRLinkFields(4) holds five entries. The
        ' code below reads link fields 0 to 3, ops 0 to 2, constants 0 to 3 and names 0 to 3.
        ReDim V8CollDefRecord.CSRLinkOps(3)
        ReDim V8CollDefRecord.CSRLinkConstant(4)
        ReDim V8CollDefRecord.CSRLinkFNames(3)

        ' CSRThumbs(6, 4) is a 7 by 5 table; rows 0 to 5 and columns 0 to 4 are read below.
        ReDim V8CollHeaderRecord.CSRThumbs(6, 4)
        ReDim V8CollHeaderRecord.CSRQSID(5)
        ReDim V8CollHeaderRecord.CSRQSOper(5)
        ReDim V8CollDefRecordTemp.CSRLinkFields(4)
        ReDim V8CollDefRecordTemp.CSRLinkOps(3)
        ReDim V8CollDefRecordTemp.CSRLinkConstant(4)
        ReDim V8CollDefRecordTemp.CSRLinkFNames(3)

        Try
            ' The definition file is opened from the Video subfolder, named after CollectibleType
            ' with DEExtension. DB_CollScreenDBInit must run before the header and record reads
            ' below.
            V8CollDef.MainDir = MainDir & "Video\"
            V8CollDef.FileName = CollectibleType
            V8CollDef.FileExt = DEExtension
            V8CollDef.DB_CollScreenDBInit()
            UDSCollectible.Rows.Clear()
            UDSComboRefs.Rows.Clear()

            MyDataEntry = New DataLabel
            ' Disposing each caption control takes it off its group box before the collection is
            ' emptied.
            For Each MyDataEntry In deLabels
                MyDataEntry.DataCap.Dispose()
            Next
            deLabels.Clear()

            [MyBase] = New DataEntryBase
            For Each [MyBase] In deFields
                ' Each field keeps its control in a differently named member depending on MyType,
                ' so the type string picks which one to dispose.
                Select Case [MyBase].MyType
                    Case "TextBox"
                        DET = New DataEnter
                        DET = [MyBase]
                        DET.DataEntry.Dispose()
                    Case "TextBoxBig"
                        DETB = New DataEnterBig
                        DETB = [MyBase]
                        DETB.DataEntry.Dispose()
                    Case "CheckBox"
                        MyDC = New DataCheck
                        MyDC = [MyBase]
                        MyDC.DataEntry.Dispose()
                    Case "ComboBox", "ComboPlus"
                        MyCombo = New DataCombo
                        MyCombo = [MyBase]
                        MyCombo.DataEntry.Dispose()
                    Case "ImageBox"
                        MyDI = New DataImage
                        MyDI = [MyBase]
                        MyDI.DataImageBox.Dispose()
                    Case "RTFBox"
                        MyRTF = New RTFBoxBocument.RTFBoxDocument
                        MyRTF = [MyBase]
                        MyRTF.DataRTF.Dispose()
                End Select
            Next
            ' Child combos are held in a separate collection and are disposed the same way.
            For Each [MyBase] In deChildCombos
                MyChildCombo = New DataCombo
                MyChildCombo = [MyBase]
                MyChildCombo.DataEntry.Dispose()
            Next
            ' The collections are cleared only after every dispose succeeds. An exception earlier
            ' leaves the old entries in place, since the Catch is empty.
            deChildCombos.Clear()
            deFields.Clear()
        Catch ex

        End Try
        ' For "All", no picture boxes are built and IDOffset is 1000 instead of 0.
        If CollectibleType <> "All" Then
            Try
                IDOffset = 0
                ' The header supplies CSRThumbs: one row per picture, with columns left, width,
                ' top, height and a tab code.
                V8CollDef.DBFileGetHeader()
                V8CollHeaderRecord = V8CollDef.CBSDBRec
                gFactor = 0.06944444444444445
                For K = 0 To 5

                    ' X continues from the count, so with deFields just cleared the six boxes get
                    ' IDs 1 to 6 and keys "001" to "006", in the positions UBAddPic_Click uses.
                    X = deFields.Count + 1
                    NewField = New DataImage
                    NewField.DataImageBox.Visible = True
                    NewField.DataImageBox.Left = V8CollHeaderRecord.CSRThumbs(K, 0)
                    NewField.DataImageBox.Width = V8CollHeaderRecord.CSRThumbs(K, 1)
                    NewField.DataImageBox.Top = V8CollHeaderRecord.CSRThumbs(K, 2)
                    NewField.DataImageBox.Height = V8CollHeaderRecord.CSRThumbs(K, 3)
                    'figure out tab
                    If V8CollHeaderRecord.CSRThumbs(K, 4) >= 40 Then
                        ' The tab code is split in steps of 20: codes of 40 and up select UGB2, 20
                        ' to 39 select UGB1, and below 20 select UGB0. The excess goes to
                        ' MyTabRest, so a code of 27 gives MyCount 1 and a rest of 7.
                        MyCount = 2
                        MyTabRest = V8CollHeaderRecord.CSRThumbs(K, 4) - 40
                    ElseIf V8CollHeaderRecord.CSRThumbs(K, 4) >= 20 Then
                        MyCount = 1
                        MyTabRest = V8CollHeaderRecord.CSRThumbs(K, 4) - 20
                    Else
                        MyCount = 0
                        MyTabRest = V8CollHeaderRecord.CSRThumbs(K, 4)
                    End If

                    NewField.MyType = "ImageBox"

                    ' The tag packs "IM", the four-digit ID and the stored left minus 40 as eight
                    ' digits. For ID 2 and a left of 100 it is "IM0002" followed by "00000060".
                    NewField.DataImageBox.Tag = "IM" & Format(X, "0000") & Format(V8CollHeaderRecord.CSRThumbs(K, 0) - 40, "00000000")
                    ' All three tabs get the same transparent, dotted-border styling; only the
                    ' parent group box differs.
                    Select Case MyCount
                        Case 0
                            NewField.DataImageBox.Parent = Me.UGB0
                            NewField.DataImageBox.BackColor = System.Drawing.Color.Transparent
                            NewField.DataImageBox.BorderStyle = UIElementBorderStyle.Dotted
                        Case 1
                            NewField.DataImageBox.Parent = Me.UGB1
                            NewField.DataImageBox.BackColor = System.Drawing.Color.Transparent
                            NewField.DataImageBox.BorderStyle = UIElementBorderStyle.Dotted
                        Case 2
                            NewField.DataImageBox.Parent = Me.UGB2
                            NewField.DataImageBox.BackColor = System.Drawing.Color.Transparent
                            NewField.DataImageBox.BorderStyle = UIElementBorderStyle.Dotted
                    End Select
                    AddHandler NewField.DataImageBox.MouseDown, AddressOf OnDataClickDown
                    AddHandler NewField.DataImageBox.MouseUp, AddressOf OnDataClickUp
                    AddHandler NewField.DataImageBox.MouseMove, AddressOf OnDataClickMove
                    deFields.Add(NewField, Format(X, "000"))

                    ' A hidden, disabled, zero-size label with the same ID and key is added for
                    ' each picture, so deLabels stays aligned with deFields position for position.
                    NewLabel = New DataLabel

                    NewLabel.DataCap.Visible = False
                    NewLabel.DataCap.Text = ""
                    NewLabel.DataCap.Left = 0
                    NewLabel.DataCap.Top = 0
                    NewLabel.DataCap.Height = 0
                    NewLabel.DataCap.Enabled = False
                    NewLabel.DataCap.Tag = "LA" & Format(X, "0000") & "00000000"
                    ' Data type, index and tab come from whatever V8CollDefRecord holds at this
                    ' point, since no field record has been read yet in this call.
                    NewLabel.MyDataType = V8CollDefRecord.CSRSMDN
                    NewLabel.MyDataIndex = V8CollDefRecord.CSRSMDI
                    NewLabel.MyID = X
                    NewLabel.MyType = "Label"
                    ' This is Rows.Count - 1 of the grid cleared above, so it is -1 when that
                    ' clear succeeded.
                    NewLabel.MyRecord = UDSCollectible.Rows.Count - 1
                    Select Case V8CollDefRecord.CSRTab
                        Case 0
                            NewLabel.DataCap.Parent = Me.UGB0
                        Case 1
                            NewLabel.DataCap.Parent = Me.UGB1
                        Case 2
                            NewLabel.DataCap.Parent = Me.UGB2
                        Case 3
                            NewLabel.DataCap.Parent = Me.UGB3
                        Case 4
                            NewLabel.DataCap.Parent = Me.UGB4
                        Case 5
                            NewLabel.DataCap.Parent = Me.UGB5
                    End Select
                    deLabels.Add(NewLabel, Format(X, "000"))

                Next K
            Catch exL
            End Try
        Else
            IDOffset = 1000

        End If
        ' An exception in any record stops the loop, and the rows built so far are kept because
        ' the Catch below is empty.
        Try
            MyGblRow = 0


            ' Records 0 to 3 are not read as fields. Field records run from 4 to DBNumRecords - 1,
            ' and each DBFileGet loads CollScreenDBRec for the copy below.
            For I = 4 To V8CollDef.DBInfo.DBNumRecords - 1
                V8CollDef.DBFileGet(I)

                V8CollDefRecord = V8CollDef.CollScreenDBRec

                ' Records marked DELETEDFIELD keep their slot in the file but get no grid row or
                ' control.
                If Trim(V8CollDefRecord.CSRScreenCap) <> "DELETEDFIELD" Then
                    ' Date and Grade fields with a sort mode under 4 are raised by 4, so 1 becomes
                    ' 5. Modes of 4 or more are left as they are, so the shift is applied at most
                    ' once per load.
                    If V8CollDefRecord.CSRSortMode < 4 And (Trim(V8CollDefRecord.CSRScreenCap) = "Date" Or Trim(V8CollDefRecord.CSRScreenCap) = "Grade") Then
                        V8CollDefRecord.CSRSortMode += 4
                    End If
                    UDSCollectible.Rows.Add()
                    ' The row Tag keeps the file record number because skipped records make the
                    ' row index and record number differ. With record 5 deleted, record 4 is row 0
                    ' and record 6 is row 1.
                    UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).Tag = I

                    ' Columns 0 to 43 mirror the record in fixed order, and text fields are
                    ' trimmed of surrounding spaces.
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
                    ' Link fields fill columns 28 to 31, ops 32 to 34, constants 35 to 38 and
                    ' field names 39 to 42.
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
                    UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(43, V8CollDefRecord.CSRDataEntry)
                    ' AddFieldToTab runs once the row is complete, while V8CollDefRecord still
                    ' holds this record.
                    AddFieldToTab()
                End If
            Next
        Catch ex
        End Try
    End Sub

End Class
