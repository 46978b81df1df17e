' Turns the collectible definition currently held in V8CollDefRecord into a grid row and on-screen
' controls. It appends a row to UDSCollectible with eight of the record's values. It then chooses
' a control kind from CSRFieldType and, for text-like fields, CSRSMDN, sizes and places it from
' the record's coordinates scaled by one fifteenth, and parents it to one of six group boxes
' picked by CSRTab. Each control is keyed into deFields, its caption into deLabels under the same
' key, and its change event is wired to OnFieldChanged. Callers must load V8CollDefRecord before
' each call, and the keys depend on how many fields deFields already holds.
Option Strict Off
Option Explicit On
Imports System.Math
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Infragistics.Win
Imports Infragistics.Shared
Imports System.Windows.Forms


Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' Reads every value from the shared V8CollDefRecord rather than from parameters, so the record
    ''' must already describe the wanted field. nItem1 is only stored as the Tag of the new grid
    ''' row, where it can later identify which definition the row came from.
    ''' </summary>
    Public Sub UpdateTabs(ByVal nItem1 As Integer)
        '''<summary>
        '''Update the collectible fields in the Various Tabs to Display the values from V8CollDefRecord
        '''</summary>

        Dim nId As Long
        ' Both scale factors are set to 0.06666667 (one fifteenth) below and multiply every
        ' position and size taken from the record.
        Dim nWidth As Single
        Dim nHeight As Single

        ' The row is added before any control is built, so every later "Rows.Count - 1" refers to
        ' this new row and each control's MyRecord points back to it.
        UDSCollectible.Rows.Add()
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).Tag = nItem1
        ' Cells 0 to 7 hold, in order, the field id, both screen captions, the print caption, the
        ' tab, and the CSRSMDN, CSRSMDI and CSRSMDL values; anything reading the grid by column
        ' index depends on this order.
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(0, V8CollDefRecord.CSRFieldID)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(1, V8CollDefRecord.CSRScreenCap)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(2, V8CollDefRecord.CSRScreenCap2)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(3, V8CollDefRecord.CSRPrintCap1)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(4, V8CollDefRecord.CSRTab)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(5, V8CollDefRecord.CSRSMDN)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(6, V8CollDefRecord.CSRSMDI)
        UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(7, V8CollDefRecord.CSRSMDL)

        ' Only control creation is guarded; the grid row above is already in place if anything
        ' here fails.
        Try
            ' For example, a record width of 1500 becomes 1500 * 0.06666667, about 100, and a top
            ' of 600 becomes about 40.
            nWidth = 0.06666667#
            nHeight = 0.06666667#
            Dim MyDataEntry As DataEnter
            Dim MyDataEntryBig As DataEnterBig
            Dim MyDataEntryCombo As DataCombo
            Dim MyDataCheck As DataCheck
            Dim MyDataEntryDate As DataDate
            ' The key is one past the current field count, formatted to three digits: with 4
            ' fields already present the new control is keyed "005". The caption label reuses the
            ' same key in deLabels, so a field and its label can be matched by key.
            nId = deFields.Count + 1

            ' Field type 0 or 6 gives a text or date entry with a separate label, 1 a combo with a
            ' label, 2 a check box that carries its own caption, and 3 a linked pair of combos
            ' with two labels. Any other type builds no control, though the grid row stays.
            Select Case V8CollDefRecord.CSRFieldType
                Case 0, 6
                    ' These CSRSMDN values get the larger multiline entry, 12 gets a date editor,
                    ' and every other value falls to the masked editor below.
                    Select Case V8CollDefRecord.CSRSMDN
                        Case 3, 4, 5, 6, 7, 8, 9, 10, 11, 20, 33, 34
                            MyDataEntryBig = New DataEnterBig
                            MyDataEntryBig.DataEntry.Visible = True
                            If V8CollDefRecord.CSRSMDN = 7 Or V8CollDefRecord.CSRSMDN = 8 Or V8CollDefRecord.CSRSMDN = 9 Or V8CollDefRecord.CSRSMDN = 10 _
                            Or V8CollDefRecord.CSRSMDN = 6 Or V8CollDefRecord.CSRSMDN = 12 Or V8CollDefRecord.CSRSMDN = 20 Then
                                MyDataEntryBig.DataEntry.Multiline = True
                            Else
                                MyDataEntryBig.DataEntry.Multiline = True
                            End If
                            ' Entry size and position come from the CSRT* values; the label below
                            ' uses the separate CSRL* values, so a field and its caption are
                            ' placed independently.
                            MyDataEntryBig.DataEntry.Width = V8CollDefRecord.CSRTW * nWidth
                            MyDataEntryBig.DataEntry.Height = V8CollDefRecord.CSRTH * nHeight
                            MyDataEntryBig.DataEntry.Left = V8CollDefRecord.CSRTL * nWidth
                            MyDataEntryBig.DataEntry.Top = V8CollDefRecord.CSRTT * nHeight
                            MyDataEntryBig.MyDataType = V8CollDefRecord.CSRSMDN
                            MyDataEntryBig.MyDataIndex = V8CollDefRecord.CSRSMDI
                            ' The tag joins the data type and index, each padded to four digits;
                            ' type 5 with index 12 gives "00050012".
                            MyDataEntryBig.DataEntry.Tag = Format(MyDataEntryBig.MyDataType, "0000") & Format(MyDataEntryBig.MyDataIndex, "0000")
                            MyDataEntryBig.MyType = "TextBoxBig"
                            MyDataEntryBig.MyID = nId
                            ' Links this control to the grid row just added, so changes can be
                            ' traced back to the row for this definition.
                            MyDataEntryBig.MyRecord = UDSCollectible.Rows.Count - 1
                            If V8CollDefRecord.CSRSMDN = 17 Then
                                MyDataEntryBig.DataEntry.Enabled = False
                            Else
                                MyDataEntryBig.DataEntry.Enabled = True
                            End If
                            'view tab
                            Select Case V8CollDefRecord.CSRTab
                                ' Only tabs 0 to 5 have a group box; any other CSRTab leaves the
                                ' control without a parent, so it is still registered in deFields
                                ' but appears on no tab.
                                Case 0
                                    MyDataEntryBig.DataEntry.Parent = UGB0
                                Case 1
                                    MyDataEntryBig.DataEntry.Parent = UGB1
                                Case 2
                                    MyDataEntryBig.DataEntry.Parent = UGB2
                                Case 3
                                    MyDataEntryBig.DataEntry.Parent = UGB3
                                Case 4
                                    MyDataEntryBig.DataEntry.Parent = UGB4
                                Case 5
                                    MyDataEntryBig.DataEntry.Parent = UGB5
                            End Select
                            'set context menu strip
                            MyDataEntryBig.DataEntry.ContextMenuStrip = CMSField
                            ' The key is the three-digit form of nId; the two Nothing arguments
                            ' place the item with no before or after position.
                            deFields.Add(MyDataEntryBig, Format(nId, "000"), Nothing, Nothing)
                            ' Large text fields report on TextChanged, so OnFieldChanged runs on
                            ' every keystroke, while the date and masked entries report only on
                            ' LostFocus.
                            AddHandler MyDataEntryBig.DataEntry.TextChanged, AddressOf OnFieldChanged
                        ' CSRSMDN 12 is the only value sent to the date editor; unlike the text
                        ' entries it is always enabled.
                        Case 12 'DATE
                            MyDataEntryDate = New DataDate
                            MyDataEntryDate.DataEntry.Visible = True
                            MyDataEntryDate.DataEntry.Width = V8CollDefRecord.CSRTW * nWidth
                            MyDataEntryDate.DataEntry.Height = V8CollDefRecord.CSRTH * nHeight
                            MyDataEntryDate.DataEntry.Left = V8CollDefRecord.CSRTL * nWidth
                            MyDataEntryDate.DataEntry.Top = V8CollDefRecord.CSRTT * nHeight
                            MyDataEntryDate.MyDataType = V8CollDefRecord.CSRSMDN
                            MyDataEntryDate.MyDataIndex = V8CollDefRecord.CSRSMDI
                            ' Uses the same four-plus-four digit tag layout as the other entries,
                            ' so code reading tags handles dates alike.
                            MyDataEntryDate.DataEntry.Tag = Format(MyDataEntryDate.MyDataType, "0000") & Format(MyDataEntryDate.MyDataIndex, "0000")
                            MyDataEntryDate.MyType = "DateBox"
                            MyDataEntryDate.MyID = nId
                            MyDataEntryDate.MyRecord = UDSCollectible.Rows.Count - 1
                            MyDataEntryDate.DataEntry.Enabled = True

                            'view tab
                            Select Case V8CollDefRecord.CSRTab
                                Case 0
                                    MyDataEntryDate.DataEntry.Parent = UGB0
                                Case 1
                                    MyDataEntryDate.DataEntry.Parent = UGB1
                                Case 2
                                    MyDataEntryDate.DataEntry.Parent = UGB2
                                Case 3
                                    MyDataEntryDate.DataEntry.Parent = UGB3
                                Case 4
                                    MyDataEntryDate.DataEntry.Parent = UGB4
                                Case 5
                                    MyDataEntryDate.DataEntry.Parent = UGB5
                            End Select
                            'set context menu strip
                            MyDataEntryDate.DataEntry.ContextMenuStrip = CMSField
                            deFields.Add(MyDataEntryDate, Format(nId, "000"), Nothing, Nothing)
                            ' Reporting on LostFocus means a date change is seen only when the
                            ' user leaves the editor, not while typing.
                            AddHandler MyDataEntryDate.DataEntry.LostFocus, AddressOf OnFieldChanged
                        Case Else

                            ' The masked editor takes every CSRSMDN value not listed above, for
                            ' example 1, 2, 13 or 17, and its edit mode and display format depend
                            ' on that value.
                            MyDataEntry = New DataEnter
                            MyDataEntry.DataEntry.Visible = True
                            MyDataEntry.DataEntry.Width = V8CollDefRecord.CSRTW * nWidth
                            MyDataEntry.DataEntry.Height = V8CollDefRecord.CSRTH * nHeight
                            MyDataEntry.DataEntry.Left = V8CollDefRecord.CSRTL * nWidth
                            MyDataEntry.DataEntry.Top = V8CollDefRecord.CSRTT * nHeight
                            MyDataEntry.MyDataType = V8CollDefRecord.CSRSMDN
                            MyDataEntry.MyDataIndex = V8CollDefRecord.CSRSMDI
                            ' Types 1 and 13 always get the whole-number format "#,###".
                            If MyDataEntry.MyDataType = 1 Or MyDataEntry.MyDataType = 13 Then
                                MyDataEntry.DataEntry.EditAs = CType(11, EditAsType)
                                MyDataEntry.DataEntry.FormatString = "#,###"
                            ElseIf MyDataEntry.MyDataType = 2 Or MyDataEntry.MyDataType = 17 Then
                                ' For types 2 and 17 CSRPF picks the format: 2 gives "$#,###.##",
                                ' 1 gives "#.##%", and any other value falls back to "#,###". A
                                ' type 17 field with CSRPF 1, for instance, shows a percentage and
                                ' is also disabled below.
                                If V8CollDefRecord.CSRPF = 2 Then
                                    MyDataEntry.DataEntry.EditAs = CType(2, EditAsType)
                                    MyDataEntry.DataEntry.FormatString = "$#,###.##"
                                ElseIf V8CollDefRecord.CSRPF = 1 Then
                                    MyDataEntry.DataEntry.EditAs = CType(7, EditAsType)
                                    MyDataEntry.DataEntry.FormatString = "#.##%"
                                Else
                                    MyDataEntry.DataEntry.EditAs = CType(11, EditAsType)
                                    MyDataEntry.DataEntry.FormatString = "#,###"
                                End If
                            Else
                                ' All remaining types get edit mode 6 and no format string.
                                MyDataEntry.DataEntry.EditAs = CType(6, EditAsType)
                            End If
                            ' Literal characters from the mask are kept both in the stored value
                            ' and in what is shown, so the value read back includes them.
                            MyDataEntry.DataEntry.DataMode = MaskMode.IncludeLiterals
                            MyDataEntry.DataEntry.DisplayMode = MaskMode.IncludeLiterals
                            MyDataEntry.DataEntry.Tag = Format(MyDataEntry.MyDataType, "0000") & Format(MyDataEntry.MyDataIndex, "0000")
                            MyDataEntry.MyType = "TextBox"
                            MyDataEntry.MyID = nId
                            MyDataEntry.MyRecord = UDSCollectible.Rows.Count - 1
                            ' In this branch a CSRSMDN of 17 gives a disabled, display-only field;
                            ' every other value stays editable.
                            If V8CollDefRecord.CSRSMDN = 17 Then
                                MyDataEntry.DataEntry.Enabled = False
                            Else
                                MyDataEntry.DataEntry.Enabled = True
                            End If
                            'view tab
                            Select Case V8CollDefRecord.CSRTab
                                Case 0
                                    MyDataEntry.DataEntry.Parent = UGB0
                                Case 1
                                    MyDataEntry.DataEntry.Parent = UGB1
                                Case 2
                                    MyDataEntry.DataEntry.Parent = UGB2
                                Case 3
                                    MyDataEntry.DataEntry.Parent = UGB3
                                Case 4
                                    MyDataEntry.DataEntry.Parent = UGB4
                                Case 5
                                    MyDataEntry.DataEntry.Parent = UGB5
                            End Select
                            'set context menu strip
                            MyDataEntry.DataEntry.ContextMenuStrip = CMSField
                            deFields.Add(MyDataEntry, Format(nId, "000"), Nothing, Nothing)
                            AddHandler MyDataEntry.DataEntry.LostFocus, AddressOf OnFieldChanged
                    End Select
                    ' The single label below serves all three entry kinds of field types 0 and 6,
                    ' and is built after the Select so it is created whichever entry was chosen.
                    Dim MyDataLabel As DataLabel
                    MyDataLabel = New DataLabel
                    MyDataLabel.DataCap.Visible = True
                    ' The caption is the trimmed first screen caption; the label's width is never
                    ' set, only its position and height.
                    MyDataLabel.DataCap.Text = Trim(V8CollDefRecord.CSRScreenCap)
                    MyDataLabel.DataCap.Left = V8CollDefRecord.CSRLL * nWidth
                    MyDataLabel.DataCap.Top = V8CollDefRecord.CSRLT * nHeight
                    MyDataLabel.DataCap.Height = V8CollDefRecord.CSRLH * nHeight
                    MyDataLabel.DataCap.Enabled = True
                    MyDataLabel.MyDataType = V8CollDefRecord.CSRSMDN
                    MyDataLabel.MyDataIndex = V8CollDefRecord.CSRSMDI
                    MyDataLabel.MyType = "Label"
                    MyDataLabel.MyRecord = UDSCollectible.Rows.Count - 1
                    Select Case V8CollDefRecord.CSRTab
                        Case 0
                            MyDataLabel.DataCap.Parent = UGB0
                        Case 1
                            MyDataLabel.DataCap.Parent = UGB1
                        Case 2
                            MyDataLabel.DataCap.Parent = UGB2
                        Case 3
                            MyDataLabel.DataCap.Parent = UGB3
                        Case 4
                            MyDataLabel.DataCap.Parent = UGB4
                        Case 5
                            MyDataLabel.DataCap.Parent = UGB5
                    End Select
                    ' Shares nId with the entry just added to deFields, so field and caption have
                    ' the same three-digit key.
                    deLabels.Add(MyDataLabel, Format(nId, "000"), Nothing, Nothing)
                ' A check box shows the screen caption as its own text, so no separate label is
                ' created. It is placed with the label coordinates CSRLL and CSRLT and the label
                ' height CSRLH, but takes its width from CSRTW.
                Case 2
                    ''Changed to Show Check Boxes because we now have a yes/no field type in Collections.
                    MyDataCheck = New DataCheck
                    MyDataCheck.DataEntry.Visible = True
                    MyDataCheck.DataEntry.Width = V8CollDefRecord.CSRTW * nWidth
                    MyDataCheck.DataEntry.Height = V8CollDefRecord.CSRLH * nHeight
                    MyDataCheck.DataEntry.Text = Trim(V8CollDefRecord.CSRScreenCap)
                    MyDataCheck.DataEntry.Left = V8CollDefRecord.CSRLL * nWidth
                    MyDataCheck.DataEntry.Top = V8CollDefRecord.CSRLT * nHeight
                    Select Case V8CollDefRecord.CSRTab
                        Case 0
                            MyDataCheck.DataEntry.Parent = UGB0
                        Case 1
                            MyDataCheck.DataEntry.Parent = UGB1
                        Case 2
                            MyDataCheck.DataEntry.Parent = UGB2
                        Case 3
                            MyDataCheck.DataEntry.Parent = UGB3
                        Case 4
                            MyDataCheck.DataEntry.Parent = UGB4
                        Case 5
                            MyDataCheck.DataEntry.Parent = UGB5
                    End Select
                    MyDataCheck.DataEntry.ContextMenuStrip = CMSField
                    MyDataCheck.MyDataType = V8CollDefRecord.CSRSMDN
                    MyDataCheck.MyDataIndex = V8CollDefRecord.CSRSMDI
                    ' Uses the same type-and-index tag as the text entries, for example "00020003"
                    ' for type 2 and index 3.
                    MyDataCheck.DataEntry.Tag = Format(MyDataCheck.MyDataType, "0000") & Format(MyDataCheck.MyDataIndex, "0000")
                    MyDataCheck.MyType = "CheckBox"
                    MyDataCheck.MyRecord = UDSCollectible.Rows.Count - 1
                    deFields.Add(MyDataCheck, Format(nId, "000"), Nothing, Nothing)
                    ' Check boxes report through CheckedValueChanged, so a toggle reaches
                    ' OnFieldChanged at once.
                    AddHandler MyDataCheck.DataEntry.CheckedValueChanged, AddressOf OnFieldChanged
                Case 1
                    ' A single combo whose list comes from a child band of UDSCombos named by the
                    ' record's combo name.
                    MyDataEntryCombo = New DataCombo

                    MyDataEntryCombo.DataEntry.Visible = True
                    MyDataEntryCombo.DataEntry.Width = V8CollDefRecord.CSRTW * nWidth
                    MyDataEntryCombo.DataEntry.Height = V8CollDefRecord.CSRTH * nHeight
                    MyDataEntryCombo.DataEntry.Left = V8CollDefRecord.CSRTL * nWidth
                    MyDataEntryCombo.DataEntry.Top = V8CollDefRecord.CSRTT * nHeight
                    Select Case V8CollDefRecord.CSRTab
                        Case 0
                            MyDataEntryCombo.DataEntry.Parent = UGB0
                        Case 1
                            MyDataEntryCombo.DataEntry.Parent = UGB1
                        Case 2
                            MyDataEntryCombo.DataEntry.Parent = UGB2
                        Case 3
                            MyDataEntryCombo.DataEntry.Parent = UGB3
                        Case 4
                            MyDataEntryCombo.DataEntry.Parent = UGB4
                        Case 5
                            MyDataEntryCombo.DataEntry.Parent = UGB5
                    End Select
                    ' CSRFieldLength caps how many characters can be typed into the combo.
                    MyDataEntryCombo.DataEntry.MaxLength = V8CollDefRecord.CSRFieldLength
                    MyDataEntryCombo.DataEntry.DataSource = UDSCombos
                    'set context menu strip
                    MyDataEntryCombo.DataEntry.ContextMenuStrip = CMSField

                    ' If a band with the trimmed combo name already exists it is bound straight
                    ' away. Otherwise DBCombo is pointed at MyGblComboDirectory with that name and
                    ' the ".cb8" extension and initialised before binding. In both cases the
                    ' member name is "CollectCombos." followed by the combo name, so fields that
                    ' share a combo name can reuse a band already present instead of reading the
                    ' file again.
                    If UDSCombos.Band.ChildBands.Exists(Trim(V8CollDefRecord.CSRComboName)) Then
                        MyDataEntryCombo.DataEntry.DataMember = "CollectCombos." & Trim(V8CollDefRecord.CSRComboName)
                    Else

                        DBCombo.MainDir = MyGblComboDirectory
                        DBCombo.FileName = Trim(V8CollDefRecord.CSRComboName)
                        DBCombo.FileExt = ".cb8"
                        DBCombo.DB_ComboDBInit()
                        MyDataEntryCombo.DataEntry.DataMember = "CollectCombos." & Trim(V8CollDefRecord.CSRComboName)
                    End If
                    MyDataEntryCombo.MyDataType = V8CollDefRecord.CSRSMDN
                    MyDataEntryCombo.MyDataIndex = V8CollDefRecord.CSRSMDI
                    MyDataEntryCombo.DataEntry.Tag = Format(MyDataEntryCombo.MyDataType, "0000") & Format(MyDataEntryCombo.MyDataIndex, "0000")
                    MyDataEntryCombo.MyType = "ComboBox"
                    MyDataEntryCombo.MyRecord = UDSCollectible.Rows.Count - 1
                    deFields.Add(MyDataEntryCombo, Format(nId, "000"), Nothing, Nothing)
                    ' Combos report on TextChanged, so typing and picking an item both call
                    ' OnFieldChanged.
                    AddHandler MyDataEntryCombo.DataEntry.TextChanged, AddressOf OnFieldChanged

                    ' This caption label is built the same way as the one for field types 0 and 6
                    ' and shares the combo's key.
                    Dim MyDataLabel As DataLabel
                    MyDataLabel = New DataLabel
                    MyDataLabel.DataCap.Visible = True
                    MyDataLabel.DataCap.Text = Trim(V8CollDefRecord.CSRScreenCap)
                    MyDataLabel.DataCap.Left = V8CollDefRecord.CSRLL * nWidth
                    MyDataLabel.DataCap.Top = V8CollDefRecord.CSRLT * nHeight
                    MyDataLabel.DataCap.Height = V8CollDefRecord.CSRLH * nHeight
                    MyDataLabel.DataCap.Enabled = True
                    MyDataLabel.MyDataType = V8CollDefRecord.CSRSMDN
                    MyDataLabel.MyDataIndex = V8CollDefRecord.CSRSMDI
                    MyDataLabel.MyType = "Label"
                    MyDataLabel.MyRecord = UDSCollectible.Rows.Count - 1
                    Select Case V8CollDefRecord.CSRTab
                        Case 0
                            MyDataLabel.DataCap.Parent = UGB0
                        Case 1
                            MyDataLabel.DataCap.Parent = UGB1
                        Case 2
                            MyDataLabel.DataCap.Parent = UGB2
                        Case 3
                            MyDataLabel.DataCap.Parent = UGB3
                        Case 4
                            MyDataLabel.DataCap.Parent = UGB4
                        Case 5
                            MyDataLabel.DataCap.Parent = UGB5
                    End Select
                    deLabels.Add(MyDataLabel, Format(nId, "000"), Nothing, Nothing)

                ' Field type 3 builds two linked combos from one definition. The first is bound to
                ' UDSCombos like a plain combo. The second is bound to UDSCombosLink, placed below
                ' and to the right of the first, and has the two screen captions in swapped roles.
                ' Each combo gets its own label.
                Case 3

                    Dim MyDataEntryComboPlus1 As DataCombo

                    MyDataEntryComboPlus1 = New DataCombo

                    MyDataEntryComboPlus1.DataEntry.Visible = True
                    MyDataEntryComboPlus1.DataEntry.Width = V8CollDefRecord.CSRTW * nWidth
                    MyDataEntryComboPlus1.DataEntry.Height = V8CollDefRecord.CSRTH * nHeight
                    MyDataEntryComboPlus1.DataEntry.Left = V8CollDefRecord.CSRTL * nWidth
                    MyDataEntryComboPlus1.DataEntry.Top = V8CollDefRecord.CSRTT * nHeight
                    ' The second caption is stored as this combo's child and the first as its own
                    ' name; the second combo below swaps these two.
                    MyDataEntryComboPlus1.MyComboChild = V8CollDefRecord.CSRScreenCap2
                    MyDataEntryComboPlus1.MyComboName = V8CollDefRecord.CSRScreenCap
                    Select Case V8CollDefRecord.CSRTab
                        Case 0
                            MyDataEntryComboPlus1.DataEntry.Parent = UGB0
                        Case 1
                            MyDataEntryComboPlus1.DataEntry.Parent = UGB1
                        Case 2
                            MyDataEntryComboPlus1.DataEntry.Parent = UGB2
                        Case 3
                            MyDataEntryComboPlus1.DataEntry.Parent = UGB3
                        Case 4
                            MyDataEntryComboPlus1.DataEntry.Parent = UGB4
                        Case 5
                            MyDataEntryComboPlus1.DataEntry.Parent = UGB5
                    End Select
                    MyDataEntryComboPlus1.DataEntry.MaxLength = V8CollDefRecord.CSRFieldLength

                    MyDataEntryComboPlus1.DataEntry.DataSource = UDSCombos
                    'set context menu strip
                    MyDataEntryComboPlus1.DataEntry.ContextMenuStrip = CMSField

                    ' Same band check and file load as the plain combo, using CSRComboName, so
                    ' both kinds can share an already loaded list.
                    If UDSCombos.Band.ChildBands.Exists(Trim(V8CollDefRecord.CSRComboName)) Then
                        MyDataEntryComboPlus1.DataEntry.DataMember = "CollectCombos." & Trim(V8CollDefRecord.CSRComboName)
                    Else

                        DBCombo.MainDir = MyGblComboDirectory
                        DBCombo.FileName = Trim(V8CollDefRecord.CSRComboName)
                        DBCombo.FileExt = ".cb8"
                        DBCombo.DB_ComboDBInit()
                        MyDataEntryComboPlus1.DataEntry.DataMember = "CollectCombos." & Trim(V8CollDefRecord.CSRComboName)
                    End If
                    MyDataEntryComboPlus1.MyDataType = V8CollDefRecord.CSRSMDN
                    MyDataEntryComboPlus1.MyDataIndex = V8CollDefRecord.CSRSMDI
                    ' This tag adds the trimmed second caption after the eight digits, so type 3,
                    ' index 7 and a caption "ABC" give "00030007ABC".
                    MyDataEntryComboPlus1.DataEntry.Tag = Format(MyDataEntryComboPlus1.MyDataType, "0000") & Format(MyDataEntryComboPlus1.MyDataIndex, "0000") & Trim(V8CollDefRecord.CSRScreenCap2)
                    ' "ComboPlus" marks the first of the linked pair; the second is marked
                    ' "ComboChild" below.
                    MyDataEntryComboPlus1.MyType = "ComboPlus"
                    MyDataEntryComboPlus1.MyRecord = UDSCollectible.Rows.Count - 1

                    deFields.Add(MyDataEntryComboPlus1, Format(nId, "000"), Nothing, Nothing)
                    AddHandler MyDataEntryComboPlus1.DataEntry.TextChanged, AddressOf OnFieldChanged

                    Dim MyDataLabel As DataLabel
                    MyDataLabel = New DataLabel
                    MyDataLabel.DataCap.Visible = True
                    MyDataLabel.DataCap.Text = Trim(V8CollDefRecord.CSRScreenCap)
                    MyDataLabel.DataCap.Left = V8CollDefRecord.CSRLL * nWidth
                    MyDataLabel.DataCap.Top = V8CollDefRecord.CSRLT * nHeight
                    MyDataLabel.DataCap.Height = V8CollDefRecord.CSRLH * nHeight
                    MyDataLabel.DataCap.Enabled = True
                    MyDataLabel.MyDataType = V8CollDefRecord.CSRSMDN
                    MyDataLabel.MyDataIndex = V8CollDefRecord.CSRSMDI
                    MyDataLabel.MyType = "Label"
                    MyDataLabel.MyRecord = UDSCollectible.Rows.Count - 1
                    Select Case V8CollDefRecord.CSRTab
                        Case 0
                            MyDataLabel.DataCap.Parent = UGB0
                        Case 1
                            MyDataLabel.DataCap.Parent = UGB1
                        Case 2
                            MyDataLabel.DataCap.Parent = UGB2
                        Case 3
                            MyDataLabel.DataCap.Parent = UGB3
                        Case 4
                            MyDataLabel.DataCap.Parent = UGB4
                        Case 5
                            MyDataLabel.DataCap.Parent = UGB5
                    End Select
                    deLabels.Add(MyDataLabel, Format(nId, "000"), Nothing, Nothing)

                    ' nId is recomputed after the first combo was added, so the pair gets
                    ' consecutive keys: with 4 fields before the call they become "005" and "006",
                    ' each label taking its combo's key.
                    nId = deFields.Count + 1
                    Dim MyDataEntryComboPlus As DataCombo

                    MyDataEntryComboPlus = New DataCombo

                    MyDataEntryComboPlus.DataEntry.Visible = True
                    MyDataEntryComboPlus.DataEntry.Width = V8CollDefRecord.CSRTW * nWidth
                    MyDataEntryComboPlus.DataEntry.Height = V8CollDefRecord.CSRTH * nHeight
                    ' The second combo is shifted 200 units right and 400 down in record units
                    ' before scaling: a left of 1500 gives about 113.3 instead of 100, and a top
                    ' of 600 gives about 66.7 instead of 40.
                    MyDataEntryComboPlus.DataEntry.Left = (V8CollDefRecord.CSRTL + 200) * nWidth
                    MyDataEntryComboPlus.DataEntry.Top = (V8CollDefRecord.CSRTT + 400) * nHeight
                    MyDataEntryComboPlus.MyComboChild = V8CollDefRecord.CSRScreenCap
                    MyDataEntryComboPlus.MyComboName = V8CollDefRecord.CSRScreenCap2
                    Select Case V8CollDefRecord.CSRTab
                        Case 0
                            MyDataEntryComboPlus.DataEntry.Parent = UGB0
                        Case 1
                            MyDataEntryComboPlus.DataEntry.Parent = UGB1
                        Case 2
                            MyDataEntryComboPlus.DataEntry.Parent = UGB2
                        Case 3
                            MyDataEntryComboPlus.DataEntry.Parent = UGB3
                        Case 4
                            MyDataEntryComboPlus.DataEntry.Parent = UGB4
                        Case 5
                            MyDataEntryComboPlus.DataEntry.Parent = UGB5
                    End Select
                    MyDataEntryComboPlus.DataEntry.MaxLength = V8CollDefRecord.CSRFieldLength

                    ' This combo uses UDSCombosLink as its source and gets no DataMember here,
                    ' unlike the first combo.
                    MyDataEntryComboPlus.DataEntry.DataSource = UDSCombosLink
                    'set context menu strip
                    MyDataEntryComboPlus.DataEntry.ContextMenuStrip = CMSField
                    MyDataEntryComboPlus.MyDataType = V8CollDefRecord.CSRSMDN
                    MyDataEntryComboPlus.MyDataIndex = V8CollDefRecord.CSRSMDI
                    ' The tag starts with the fixed text "2016" rather than the record's type
                    ' code, then the index padded to four digits, so index 7 gives "20160007" and
                    ' no caption is appended.
                    MyDataEntryComboPlus.DataEntry.Tag = Format("2016", "") & Format(MyDataEntryComboPlus.MyDataIndex, "0000")
                    MyDataEntryComboPlus.MyType = "ComboChild"
                    MyDataEntryComboPlus.MyRecord = UDSCollectible.Rows.Count - 1

                    deFields.Add(MyDataEntryComboPlus, Format(nId, "000"), Nothing, Nothing)
                    AddHandler MyDataEntryComboPlus.DataEntry.TextChanged, AddressOf OnFieldChanged

                    ' The label variable is reused; the first label is already held in deLabels,
                    ' so replacing the reference does not lose it.
                    MyDataLabel = New DataLabel
                    MyDataLabel.DataCap.Visible = True
                    ' The second label shows the second screen caption and sits at the same 200
                    ' and 400 unit offset as the second combo, so the two stay aligned.
                    MyDataLabel.DataCap.Text = Trim(V8CollDefRecord.CSRScreenCap2)
                    MyDataLabel.DataCap.Left = (V8CollDefRecord.CSRLL + 200) * nWidth
                    MyDataLabel.DataCap.Top = (V8CollDefRecord.CSRLT + 400) * nHeight
                    MyDataLabel.DataCap.Height = V8CollDefRecord.CSRLH * nHeight
                    MyDataLabel.DataCap.Enabled = True
                    MyDataLabel.MyDataType = V8CollDefRecord.CSRSMDN
                    MyDataLabel.MyDataIndex = V8CollDefRecord.CSRSMDI
                    MyDataLabel.MyType = "Label"
                    MyDataLabel.MyRecord = UDSCollectible.Rows.Count - 1
                    Select Case V8CollDefRecord.CSRTab
                        Case 0
                            MyDataLabel.DataCap.Parent = UGB0
                        Case 1
                            MyDataLabel.DataCap.Parent = UGB1
                        Case 2
                            MyDataLabel.DataCap.Parent = UGB2
                        Case 3
                            MyDataLabel.DataCap.Parent = UGB3
                        Case 4
                            MyDataLabel.DataCap.Parent = UGB4
                        Case 5
                            MyDataLabel.DataCap.Parent = UGB5
                    End Select
                    ' Keyed with the recomputed nId, so it pairs with the second combo rather than
                    ' the first.
                    deLabels.Add(MyDataLabel, Format(nId, "000"), Nothing, Nothing)

            End Select

        Catch ex As Exception
            ' The message names this method and the exception text. The error is shown with
            ' DisplaySilentMsg and not rethrown, so the caller carries on, possibly with a grid
            ' row but no matching control.
            ErrorMessage.ErrorCaller = "DisplayCollect:UpdateTabs " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

    End Sub

End Class
