' Builds the on-screen editing controls for a collection from the records of its field-definition
' database. The records are read in order from index 4 onward, and deleted placeholders are
' skipped. Each remaining record appends one row to UDSCollectible (a full copy of the definition)
' and one to UDSFields (its caption). It may add a row of search controls on UGBSearch. It then
' creates an entry control and a caption label chosen by the field type, placing them on one of
' six tab group boxes. The controls go into keyed collections shared with the rest of the class
' and are wired to the change handlers. Some special field indexes are also recorded, and
' SetTabOrder is called once every control exists.
#Region " Option & Imports "

Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports PrintAddRep
Imports DBSupport
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32
Imports Infragistics.Win
Imports Infragistics.Win.DataVisualization
Imports Infragistics.UltraChart
Imports Infragistics.UltraChart.Core
Imports Infragistics.UltraChart.Resources
Imports Infragistics.UltraChart.Resources.Appearance
Imports Infragistics.UltraChart.Core.Primitives
Imports Infragistics.UltraChart.Shared.Styles
Imports Infragistics.UltraChart.Shared
Imports System.Runtime.InteropServices

#End Region

Partial Public Class DisplayCollect
   Inherits DisplayWin.DisplayWin
   ''' <summary>
   ''' Field IDs and search keys come from the current counts of deFields and deSearchLabels, so
   ''' numbering continues from whatever those collections already hold. A key that already exists
   ''' makes Add throw, which is caught for that record only.
   ''' </summary>
   Sub AddToTabs()
      'This should be called from the UltraGridBox initialize code and when the display button is used.
      'The tabs are added as a result of the database being re-written.

      Try
         ' Any size outside 4 to 20 points is reset to 10 before it is used for every font below.
         ' For example, 0 becomes 10 and 24 becomes 10, while 4 and 20 are kept.
         If MyTextSize < 4 Or MyTextSize > 20 Then
            MyTextSize = 10
         End If

         ' Tab indexes start at 100, and only the date branch advances the counter. Every other
         ' control gets whatever value the counter holds at that moment. SetTabOrder runs only
         ' after the loop ends, once every control exists.
         MyTabIndexSetting = 100

         ' Records 0 to 3 are never read here. With 5 records the loop runs for index 4 only, and
         ' with 4 or fewer it does not run at all. Each pass loads one record into CollScreenDBRec
         ' and copies it into V8CollDefRecord, which every later step reads.
         For MyIndex1 As Integer = 4 To CInt((V8CollDef.DBInfo.DBNumRecords - 1))
            V8CollDef.DBFileGet(MyIndex1)
            V8CollDefRecord = V8CollDef.CollScreenDBRec
            ' A deleted placeholder produces no grid row and no control. Because of that,
            ' UDSCollectible row numbers drift away from database record numbers once any record
            ' is deleted.
            If Trim(V8CollDefRecord.CSRScreenCap) = "DELETEDFIELD" Then
               Continue For
            End If
            ' The Or group is bracketed, so all three And conditions apply to every listed view.
            ' Search controls are only built for search or multi-collection displays, for fields
            ' whose search flag is above zero, and while fewer than 24 rows exist. That caps the
            ' search panel at 24 rows.
            If (RealCollectionName = "Search" Or MyCalledSearch = True Or RealCollectionName = "All Collections (Summary)" Or RealCollectionName = "All Collections (Detailed)" Or RealCollectionName = "Selected Collections (Summary)" Or RealCollectionName = "Selected Collections (Detailed)") And V8CollDefRecord.CSRSearchField > 0 And deSearchLabels.Count < 24 Then
               Dim Label As New DataLabel
               Dim TextBox As New DataEnter
               Dim TextBoxHide As New DataEnter
               Dim Combo As New DataCombo
               ' ComboIndex is the 1-based search row number and becomes the shared key "001",
               ' "002" and so on. Each row's top is (ComboIndex + 2) * Height / 20, so the first
               ' row sits at 3/20 of the box height. With a height of 400, rows 1 and 2 land at
               ' tops 60 and 80.
               Dim ComboIndex As Long = deSearchLabels.Count + 1 'Allow space for revert and purge and where clause

               Label.DataCap.Visible = True
               Label.DataCap.Text = Trim(V8CollDefRecord.CSRScreenCap)
               ' The label starts 1/25 of the box width from the left. Each following control
               ' starts at the previous one's right edge plus another 1/25 gap, which is 20 pixels
               ' when the box is 500 wide.
               Label.DataCap.Left = UGBSearch.Width / 25
               Label.DataCap.Top = (ComboIndex + 2) * (UGBSearch.Height / 20) 'allows space for the back and clear buttons 
               Label.DataCap.Height = UGBSearch.Height / 25
               Label.DataCap.Enabled = True
               Label.DataCap.Appearance.BackColor = System.Drawing.Color.Transparent
               Label.MyType = "Label"
               ' The four search controls carry different tags. The label holds the field's data
               ' type number, the visible text box holds its data index, and the combo and hidden
               ' box hold the row number.
               Label.DataCap.Tag = V8CollDefRecord.CSRSMDN
               Label.DataCap.Parent = UGBSearch
               ' All four search collections use the same zero-padded key, so one search row can
               ' be found in each of them by ComboIndex.
               deSearchLabels.Add(Label, Format(ComboIndex, "000"))

               Combo.DataEntry.Visible = True
               Combo.DataEntry.Text = ""
               Combo.DataEntry.Left = Label.DataCap.Left + Label.DataCap.Width + UGBSearch.Width / 25
               Combo.DataEntry.Top = (ComboIndex + 2) * (UGBSearch.Height / 20)
               Combo.DataEntry.Height = UGBSearch.Height / 30
               Combo.DataEntry.Enabled = True
               Combo.MyType = "Combo"
               Combo.DataEntry.Tag = ComboIndex
               Combo.DataEntry.Parent = UGBSearch
               ' Every search combo lists from UDSSearches. If binding to "Band 0" throws, the
               ' error is swallowed and the combo stays in place, unbound.
               Combo.DataEntry.DataSource = UDSSearches
               Try
                  Combo.DataEntry.DataMember = "Band 0"
               Catch ex As Exception
               End Try
               ' The combo is the only search control given a handler here; the text boxes get no
               ' event wiring in this method.
               AddHandler Combo.DataEntry.TextChanged, AddressOf OnSearchFieldChanged
               deSearchCombos.Add(Combo, Format(ComboIndex, "000"))

               TextBox.DataEntry.Visible = True
               TextBox.DataEntry.Text = ""
               TextBox.DataEntry.Left = Combo.DataEntry.Left + Combo.DataEntry.Width + UGBSearch.Width / 25
               TextBox.DataEntry.Top = (ComboIndex + 2) * (UGBSearch.Height / 20)
               TextBox.DataEntry.Height = UGBSearch.Height / 30
               TextBox.DataEntry.Enabled = True
               TextBox.MyType = "TextBox"
               TextBox.DataEntry.PromptChar = ""
               TextBox.DataEntry.Tag = V8CollDefRecord.CSRSMDI
               TextBox.DataEntry.Parent = UGBSearch
               deSearchFields.Add(TextBox, Format(ComboIndex, "000"))


               ' The fourth control is invisible but enabled, sits to the right of the visible
               ' text box, and shares the row's key and tag.
               TextBoxHide.DataEntry.Visible = False
               TextBoxHide.DataEntry.Text = ""
               TextBoxHide.DataEntry.Left = TextBox.DataEntry.Left + TextBox.DataEntry.Width + UGBSearch.Width / 25
               TextBoxHide.DataEntry.Top = (ComboIndex + 2) * (UGBSearch.Height / 20)
               TextBoxHide.DataEntry.Height = UGBSearch.Height / 30
               TextBoxHide.DataEntry.Enabled = True
               TextBoxHide.MyType = "TextBox"
               TextBoxHide.DataEntry.PromptChar = ""
               TextBoxHide.DataEntry.Tag = ComboIndex
               TextBoxHide.DataEntry.Parent = UGBSearch
               deSearchFieldsB.Add(TextBoxHide, Format(ComboIndex, "000"))
            End If

            ' Both grid rows are added outside the inner Try, so they exist even when building the
            ' field's controls later fails. Rows.Count - 1 is the current record's row throughout
            ' the rest of the pass, and it is stored as MyRecord on each control.
            UDSCollectible.Rows.Add()
            UDSFields.Rows.Add()
            ' UDSFields keeps only the caption, in column 0.
            UDSFields.Rows(UDSFields.Rows.Count - 1).SetCellValue(0, V8CollDefRecord.CSRScreenCap)
            ' The row tag keeps the real database record number, because skipped deleted records
            ' leave gaps between row and record numbers.
            UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).Tag = MyIndex1
            ' Columns 0 to 42 copy the record's fields in this fixed order. The tail holds 4 link
            ' fields, 3 link operators, 4 link constants and 4 link names, so 3 operators sit
            ' between columns 32 and 34. Anything that reads UDSCollectible by column number
            ' depends on this layout.
            UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(0, V8CollDefRecord.CSRFieldID)
            UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(1, V8CollDefRecord.CSRScreenCap)
            UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(2, V8CollDefRecord.CSRScreenCap2)
            UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(3, V8CollDefRecord.CSRPrintCap1)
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
            UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(23, V8CollDefRecord.CSRComboName)
            UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(24, V8CollDefRecord.CSRSortMode)
            UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(25, V8CollDefRecord.CSRSortName)
            UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(26, V8CollDefRecord.CSRSearchField)
            UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(27, V8CollDefRecord.CSRTotalLbl)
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
            UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(39, V8CollDefRecord.CSRLinkFNames(0))
            UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(40, V8CollDefRecord.CSRLinkFNames(1))
            UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(41, V8CollDefRecord.CSRLinkFNames(2))
            UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(42, V8CollDefRecord.CSRLinkFNames(3))

            ' A failure while building one field's controls is reported silently, and the loop
            ' moves on to the next record.
            Try
               ' One ID is shared by the entry control and its caption label, so both use the same
               ' key in deFields and deLabels. With 7 fields already present, the next ID is 8
               ' with key "008". A field type with no matching case adds nothing, so the ID does
               ' not advance for it.
               Dim MyFieldID As Long = deFields.Count + 1

               ' The field type picks the control kind: 0 and 6 are text entry, 1 is a combo, 2 is
               ' a checkbox and 3 is a child combo. Any other value gets only its grid rows.
               Select Case V8CollDefRecord.CSRFieldType
                  Case 0, 6 'TextBox

                     ' Data type 33 always gets a multiline box placed on UGB3, whatever its tab
                     ' setting. The hidden RTFNote is given exactly the same rectangle on UGB3,
                     ' and the caption label still follows CSRTab.
                     If V8CollDefRecord.CSRSMDN = 33 Then
                        Dim Field1 As New DataEnterBig
                        Field1.DataEntry.Appearance.FontData.SizeInPoints = MyTextSize
                        Field1.DataEntry.Visible = True
                        Field1.DataEntry.Multiline = True 'User must choose maxlength based on size of box on the screen
                        ' Stored positions and sizes are multiplied by DPIScale. For example, a
                        ' width of 200 with a scale of 1.5 becomes 300 pixels.
                        Field1.DataEntry.Width = V8CollDefRecord.CSRTW * DPIScale
                        Field1.DataEntry.Height = V8CollDefRecord.CSRTH * DPIScale
                        Field1.DataEntry.Left = V8CollDefRecord.CSRTL * DPIScale
                        Field1.DataEntry.Top = V8CollDefRecord.CSRTT * DPIScale
                        RTFNote.Width = V8CollDefRecord.CSRTW * DPIScale
                        RTFNote.Height = V8CollDefRecord.CSRTH * DPIScale
                        RTFNote.Left = V8CollDefRecord.CSRTL * DPIScale
                        RTFNote.Top = V8CollDefRecord.CSRTT * DPIScale
                        RTFNote.Text = ""
                        RTFNote.Visible = False
                        RTFNote.Parent = UGB3
                        Field1.MyDataType = V8CollDefRecord.CSRSMDN
                        Field1.MyDataIndex = V8CollDefRecord.CSRSMDI
                        ' The tag is the 4-digit data type followed by the 4-digit data index, so
                        ' type 33 with index 2 gives "00330002".
                        Field1.DataEntry.Tag = Format(Field1.MyDataType, "0000") & Format(Field1.MyDataIndex, "0000")
                        Field1.MyType = "TextBoxBig"
                        Field1.MyID = MyFieldID
                        Field1.MyRecord = UDSCollectible.Rows.Count - 1
                        Field1.DataEntry.TabIndex = MyTabIndexSetting
                        Field1.DataEntry.MaxLength = V8CollDefRecord.CSRFieldLength
                        Field1.DataEntry.Enabled = True
                        Field1.DataEntry.Parent = UGB3
                        Field1.DataEntry.ContextMenuStrip = CMSField
                        deFields.Add(Field1, Format(MyFieldID, "000"))
                        ' TextChanged fires on every edit to the text, unlike the LostFocus hooks
                        ' used by the date and masked boxes.
                        AddHandler Field1.DataEntry.TextChanged, AddressOf OnFieldChanged
                     Else

                        Select Case V8CollDefRecord.CSRSMDN
                           ' These data types use the big text box. Among them, types 6, 7, 8, 9,
                           ' 10, 20 and 34 are multiline, while 3, 4, 5, 11 and 35 stay
                           ' single-line.
                           Case 3, 4, 5, 6, 7, 8, 9, 10, 11, 20, 34, 35
                              Dim Field1 As New DataEnterBig
                              Field1.DataEntry.Appearance.FontData.SizeInPoints = MyTextSize
                              Field1.DataEntry.Visible = True
                              If V8CollDefRecord.CSRSMDN = 7 Or V8CollDefRecord.CSRSMDN = 33 Or V8CollDefRecord.CSRSMDN = 34 Or V8CollDefRecord.CSRSMDN = 8 Or V8CollDefRecord.CSRSMDN = 9 Or V8CollDefRecord.CSRSMDN = 10 Or V8CollDefRecord.CSRSMDN = 6 Or V8CollDefRecord.CSRSMDN = 12 Or V8CollDefRecord.CSRSMDN = 20 Then
                                 Field1.DataEntry.Multiline = True 'User must choose maxlength based on size of box on the screen
                              Else
                                 Field1.DataEntry.Multiline = False 'User must choose maxlength based on size of box on the screen
                              End If
                              Field1.DataEntry.Width = V8CollDefRecord.CSRTW * DPIScale
                              Field1.DataEntry.Height = V8CollDefRecord.CSRTH * DPIScale
                              Field1.DataEntry.Left = V8CollDefRecord.CSRTL * DPIScale
                              Field1.DataEntry.Top = V8CollDefRecord.CSRTT * DPIScale
                              Field1.MyDataType = V8CollDefRecord.CSRSMDN
                              Field1.MyDataIndex = V8CollDefRecord.CSRSMDI
                              ' This tag appends the trimmed caption to the type and index digits.
                              ' Type 5, index 3 with caption "Notes" gives "00050003Notes".
                              Field1.DataEntry.Tag = Format(Field1.MyDataType, "0000") & Format(Field1.MyDataIndex, "0000") & Trim(V8CollDefRecord.CSRScreenCap)
                              Field1.MyType = "TextBoxBig"
                              Field1.MyID = MyFieldID
                              Field1.MyRecord = UDSCollectible.Rows.Count - 1
                              Field1.DataEntry.TabIndex = MyTabIndexSetting
                              Field1.DataEntry.MaxLength = V8CollDefRecord.CSRFieldLength
                              If V8CollDefRecord.CSRSMDN = 17 Then
                                 Field1.DataEntry.Enabled = False
                              Else
                                 Field1.DataEntry.Enabled = True
                              End If
                              ' Tab values 0 to 5 choose the group box. Any other value leaves the
                              ' control without a parent, so it is stored and wired but not shown
                              ' on any tab.
                              Select Case V8CollDefRecord.CSRTab
                                 Case 0
                                    Field1.DataEntry.Parent = UGB0
                                 Case 1
                                    Field1.DataEntry.Parent = UGB1
                                 Case 2
                                    Field1.DataEntry.Parent = UGB2
                                 Case 3
                                    Field1.DataEntry.Parent = UGB3
                                 Case 4
                                    Field1.DataEntry.Parent = UGB4
                                 Case 5
                                    Field1.DataEntry.Parent = UGB5
                              End Select
                              Field1.DataEntry.ContextMenuStrip = CMSField
                              deFields.Add(Field1, Format(MyFieldID, "000"))
                              AddHandler Field1.DataEntry.TextChanged, AddressOf OnFieldChanged
                           ' Date fields start with no value, so they display empty until a date
                           ' is entered.
                           Case 12
                              'DATE FIELD
                              Dim Field1 As New DataDate
                              Field1.DataEntry.Appearance.FontData.SizeInPoints = MyTextSize
                              Field1.DataEntry.Visible = True
                              Field1.DataEntry.Width = V8CollDefRecord.CSRTW * DPIScale
                              Field1.DataEntry.Height = V8CollDefRecord.CSRTH * DPIScale
                              Field1.DataEntry.Left = V8CollDefRecord.CSRTL * DPIScale
                              Field1.DataEntry.Top = V8CollDefRecord.CSRTT * DPIScale
                              Field1.MyDataType = V8CollDefRecord.CSRSMDN
                              Field1.MyDataIndex = V8CollDefRecord.CSRSMDI
                              Field1.DataEntry.Tag = Format(Field1.MyDataType, "0000") & Format(Field1.MyDataIndex, "0000")
                              Field1.MyType = "DateBox"
                              Field1.DataEntry.Value = Nothing
                              Field1.MyID = MyFieldID
                              Field1.MyRecord = UDSCollectible.Rows.Count - 1
                              Field1.DataEntry.Enabled = True
                              Field1.DataEntry.TabIndex = MyTabIndexSetting
                              ' This is the only place the tab index counter moves. Each date
                              ' field therefore gets its own index, and later controls take the
                              ' higher value.
                              MyTabIndexSetting += 1
                              Select Case V8CollDefRecord.CSRTab
                                 Case 0
                                    Field1.DataEntry.Parent = UGB0
                                 Case 1
                                    Field1.DataEntry.Parent = UGB1
                                 Case 2
                                    Field1.DataEntry.Parent = UGB2
                                 Case 3
                                    Field1.DataEntry.Parent = UGB3
                                 Case 4
                                    Field1.DataEntry.Parent = UGB4
                                 Case 5
                                    Field1.DataEntry.Parent = UGB5
                              End Select
                              Field1.DataEntry.ContextMenuStrip = CMSField
                              deFields.Add(Field1, Format(MyFieldID, "000"))
                              ' A date change is reported when the control loses focus, not on
                              ' each keystroke.
                              AddHandler Field1.DataEntry.LostFocus, AddressOf OnFieldChanged
                           Case Else
                              ' Every data type not matched above is shown in a masked editor, and
                              ' its editing mode depends on the data type.
                              Dim Field1 As New DataEnter
                              Field1.DataEntry.Appearance.FontData.SizeInPoints = MyTextSize
                              Field1.DataEntry.Visible = True
                              Field1.DataEntry.Width = V8CollDefRecord.CSRTW * DPIScale
                              Field1.DataEntry.Height = V8CollDefRecord.CSRTH * DPIScale
                              Field1.DataEntry.Left = V8CollDefRecord.CSRTL * DPIScale
                              Field1.DataEntry.Top = V8CollDefRecord.CSRTT * DPIScale
                              Field1.MyDataType = V8CollDefRecord.CSRSMDN
                              Field1.MyDataIndex = V8CollDefRecord.CSRSMDI
                              ' Data types 1 and 13 are edited as integers with a right-hand spin
                              ' button. "#,###" displays 12345 as "12,345". Inside this masked
                              ' branch, only these types set a tab index.
                              If Field1.MyDataType = 1 Or Field1.MyDataType = 13 Then
                                 Field1.DataEntry.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Integer
                                 Field1.DataEntry.FormatString = "#,###"
                                 Field1.DataEntry.SpinButtonDisplayStyle = SpinButtonDisplayStyle.OnRight
                                 Field1.DataEntry.TabIndex = MyTabIndexSetting
                                 Field1.DataEntry.PromptChar = ""
                              ElseIf Field1.MyDataType = 2 Or Field1.MyDataType = 17 Then
                                 If V8CollDefRecord.CSRPF = 2 Then 'Dollar
                                    Field1.DataEntry.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Double
                                    Field1.DataEntry.InputMask = "{double:-9.2}"
                                    Field1.DataEntry.FormatString = "$#,###.00"
                                    Field1.DataEntry.PromptChar = ""
                                 ElseIf V8CollDefRecord.CSRPF = 1 Then 'Percent
                                    Field1.DataEntry.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Double
                                    Field1.DataEntry.InputMask = "{double:-4.2}"
                                    Field1.DataEntry.FormatString = "#.##%"
                                    Field1.DataEntry.PromptChar = ""
                                 Else 'General
                                    Field1.DataEntry.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.DoubleWithSeparators
                                    Field1.DataEntry.FormatString = "#,###"
                                    Field1.DataEntry.PromptChar = ""
                                 End If
                                 Field1.DataEntry.SpinButtonDisplayStyle = SpinButtonDisplayStyle.OnRight
                              Else
                                 ' All remaining data types are edited as free text.
                                 Field1.DataEntry.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.String 'This one blocks ALL constants
                              End If
                              ' Literal characters from the mask are kept in both the stored value
                              ' and the displayed text.
                              Field1.DataEntry.DataMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
                              Field1.DataEntry.DisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeLiterals
                              Field1.DataEntry.Tag = Format(Field1.MyDataType, "0000") & Format(Field1.MyDataIndex, "0000")
                              Field1.MyType = "TextBox"
                              Field1.MyID = MyFieldID
                              Field1.MyRecord = UDSCollectible.Rows.Count - 1
                              ' Type 17 is built like an editable number but disabled, so it
                              ' displays a value the user cannot change.
                              If V8CollDefRecord.CSRSMDN = 17 Then
                                 Field1.DataEntry.Enabled = False
                              Else
                                 Field1.DataEntry.Enabled = True
                              End If
                              Select Case V8CollDefRecord.CSRTab
                                 Case 0
                                    Field1.DataEntry.Parent = UGB0
                                 Case 1
                                    Field1.DataEntry.Parent = UGB1
                                 Case 2
                                    Field1.DataEntry.Parent = UGB2
                                 Case 3
                                    Field1.DataEntry.Parent = UGB3
                                 Case 4
                                    Field1.DataEntry.Parent = UGB4
                                 Case 5
                                    Field1.DataEntry.Parent = UGB5
                              End Select
                              Field1.DataEntry.ContextMenuStrip = CMSField
                              deFields.Add(Field1, Format(MyFieldID, "000"))
                              AddHandler Field1.DataEntry.LostFocus, AddressOf OnFieldChanged
                        End Select
                     End If

                     ' The caption label starts at the label left position. Its top is the entry
                     ' box's top plus 5 units, so with CSRTT 40 and scale 1 the label top is 45.
                     ' AutoSize lets its width follow the text, and CSRLT is not used for these
                     ' labels.
                     Dim Label As New DataLabel
                     Label.DataCap.Visible = True
                     Label.DataCap.Text = Trim(V8CollDefRecord.CSRScreenCap)
                     Label.DataCap.Left = V8CollDefRecord.CSRLL * DPIScale
                     Label.DataCap.Top = (V8CollDefRecord.CSRTT + 5) * DPIScale
                     Label.DataCap.Height = V8CollDefRecord.CSRLH * DPIScale
                     Label.DataCap.Enabled = True
                     ' "General Number" writes the ID unpadded, as "Label: 8", unlike the "008"
                     ' collection key.
                     Label.DataCap.Tag = "Label: " & Format(MyFieldID, "General Number")
                     Label.DataCap.Appearance.ForeColor = System.Drawing.Color.White 'COLORED LABELS
                     Label.DataCap.Appearance.FontData.SizeInPoints = MyTextSize
                     Label.DataCap.AutoSize = True
                     Label.MyDataType = V8CollDefRecord.CSRSMDN
                     Label.MyDataIndex = V8CollDefRecord.CSRSMDI
                     Label.MyID = MyFieldID
                     Label.MyType = "Label"
                     Label.MyRecord = UDSCollectible.Rows.Count - 1
                     ' An exact match on the trimmed caption "Unit Value" stores this field's data
                     ' index for use elsewhere in the class.
                     If Label.DataCap.Text = "Unit Value" Then
                        MyUnitValueIndex = Label.MyDataIndex
                     End If
                     Select Case V8CollDefRecord.CSRTab
                        Case 0
                           Label.DataCap.Parent = UGB0
                        Case 1
                           Label.DataCap.Parent = UGB1
                        Case 2
                           Label.DataCap.Parent = UGB2
                        Case 3
                           Label.DataCap.Parent = UGB3
                        Case 4
                           Label.DataCap.Parent = UGB4
                        Case 5
                           Label.DataCap.Parent = UGB5
                     End Select
                     deLabels.Add(Label, Format(MyFieldID, "000"))

                  ' A checkbox carries its caption as its own text, so no label is added to
                  ' deLabels under this ID. Its position and height come from the label fields
                  ' CSRLL, CSRLT and CSRLH, while its width comes from CSRTW.
                  Case 2 'CheckBox
                     Dim Field1 As New DataCheck
                     Field1.DataEntry.Visible = True
                     Field1.DataEntry.Width = V8CollDefRecord.CSRTW * DPIScale
                     Field1.DataEntry.Height = V8CollDefRecord.CSRLH * DPIScale
                     Field1.DataEntry.Text = Trim(V8CollDefRecord.CSRScreenCap)
                     Field1.DataEntry.Left = V8CollDefRecord.CSRLL * DPIScale
                     Field1.DataEntry.Top = V8CollDefRecord.CSRLT * DPIScale
                     Field1.DataEntry.Appearance.ForeColor = System.Drawing.Color.White 'COLORED LABELS
                     Field1.DataEntry.Appearance.FontData.SizeInPoints = MyTextSize
                     Field1.DataEntry.TabIndex = MyTabIndexSetting
                     Select Case V8CollDefRecord.CSRTab
                        Case 0
                           Field1.DataEntry.Parent = UGB0
                        Case 1
                           Field1.DataEntry.Parent = UGB1
                        Case 2
                           Field1.DataEntry.Parent = UGB2
                        Case 3
                           Field1.DataEntry.Parent = UGB3
                        Case 4
                           Field1.DataEntry.Parent = UGB4
                        Case 5
                           Field1.DataEntry.Parent = UGB5
                     End Select
                     Field1.DataEntry.ContextMenuStrip = CMSField
                     Field1.MyDataType = V8CollDefRecord.CSRSMDN
                     Field1.MyDataIndex = V8CollDefRecord.CSRSMDI
                     Field1.MyID = MyFieldID
                     Field1.DataEntry.Tag = Format(Field1.MyDataType, "0000") & Format(Field1.MyDataIndex, "0000") & Trim(V8CollDefRecord.CSRScreenCap)
                     Field1.MyType = "CheckBox"
                     Field1.MyRecord = UDSCollectible.Rows.Count - 1
                     deFields.Add(Field1, Format(MyFieldID, "000"))
                     ' The change handler fires whenever the checked state toggles.
                     AddHandler Field1.DataEntry.CheckedValueChanged, AddressOf OnFieldChanged

                  ' A combo lists its choices from the UDSCombos child band named by the field's
                  ' combo name.
                  Case 1 'ComboBox
                     Dim Field1 As New DataCombo
                     Field1.DataEntry.Visible = True
                     Field1.DataEntry.Appearance.FontData.SizeInPoints = MyTextSize
                     Field1.DataEntry.Width = V8CollDefRecord.CSRTW * DPIScale
                     Field1.DataEntry.Height = V8CollDefRecord.CSRTH * DPIScale
                     Field1.DataEntry.Left = V8CollDefRecord.CSRTL * DPIScale
                     Field1.DataEntry.Top = V8CollDefRecord.CSRTT * DPIScale
                     Select Case V8CollDefRecord.CSRTab
                        Case 0
                           Field1.DataEntry.Parent = UGB0
                        Case 1
                           Field1.DataEntry.Parent = UGB1
                        Case 2
                           Field1.DataEntry.Parent = UGB2
                        Case 3
                           Field1.DataEntry.Parent = UGB3
                        Case 4
                           Field1.DataEntry.Parent = UGB4
                        Case 5
                           Field1.DataEntry.Parent = UGB5
                     End Select
                     Field1.DataEntry.TabIndex = MyTabIndexSetting
                     Field1.DataEntry.SortStyle = ValueListSortStyle.Ascending
                     Field1.DataEntry.MaxLength = V8CollDefRecord.CSRFieldLength
                     Field1.DataEntry.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend

                     Field1.DataEntry.DataSource = UDSCombos
                     Field1.DataEntry.ContextMenuStrip = CMSField
                     ' If the band already exists, the combo binds to it directly. Otherwise the
                     ' combo file (extension ".cb8") is loaded from the global combo directory,
                     ' and a band of that name is added before binding. Later fields with the same
                     ' combo name then find the band and skip the file load.
                     If UDSCombos.Band.ChildBands.Exists(Trim(V8CollDefRecord.CSRComboName)) = True Then
                        Field1.DataEntry.DataMember = "CollectCombos." & Trim(V8CollDefRecord.CSRComboName)
                     Else
                        'These 4 lines needed when deselecting collection then selecting collection then changing tabs
                        DBCombo.MainDir = MyGblComboDirectory 'Find the folder the combo file really is in
                        DBCombo.FileName = Trim(V8CollDefRecord.CSRComboName)
                        DBCombo.FileExt = ".cb8"
                        DBCombo.DB_ComboDBInit()
                        UDSCombos.Band.ChildBands.Add(Trim(V8CollDefRecord.CSRComboName)) 'This is the initial pass thru, add this combo file to the band child index
                        Try
                           ' Binding can still throw after the band is added; the error is
                           ' swallowed and the combo stays unbound.
                           Field1.DataEntry.DataMember = "CollectCombos." & Trim(V8CollDefRecord.CSRComboName)
                        Catch ex As Exception
                        End Try
                     End If
                     Field1.MyDataType = V8CollDefRecord.CSRSMDN
                     Field1.MyDataIndex = V8CollDefRecord.CSRSMDI

                     ' A field captioned "Grade" has its data index remembered here. The label
                     ' step below also stores the combo's full tag, meaning type, index and
                     ' caption, in MyGradeFieldID.
                     If Trim(V8CollDefRecord.CSRScreenCap) = "Grade" Then
                        MyIndexGrade = V8CollDefRecord.CSRSMDI
                     End If

                     Field1.DataEntry.Tag = Format(Field1.MyDataType, "0000") & Format(Field1.MyDataIndex, "0000") & Trim(V8CollDefRecord.CSRScreenCap)
                     Field1.MyType = "ComboBox"
                     Field1.MyID = MyFieldID
                     Field1.MyRecord = UDSCollectible.Rows.Count - 1
                     deFields.Add(Field1, Format(MyFieldID, "000"))
                     ' Both a value change and leaving the combo are handled, by separate methods.
                     AddHandler Field1.DataEntry.ValueChanged, AddressOf OnFieldChanged
                     AddHandler Field1.DataEntry.Leave, AddressOf OnComboLeft

                     Dim Label As New DataLabel
                     Label.DataCap.Visible = True
                     Label.DataCap.Text = Trim(V8CollDefRecord.CSRScreenCap)
                     Label.DataCap.Left = V8CollDefRecord.CSRLL * DPIScale
                     Label.DataCap.Top = (V8CollDefRecord.CSRTT + 5) * DPIScale
                     Label.DataCap.Height = V8CollDefRecord.CSRLH * DPIScale
                     Label.DataCap.Appearance.ForeColor = System.Drawing.Color.White 'COLORED LABELS
                     Label.DataCap.Appearance.FontData.SizeInPoints = MyTextSize 'Onscreen Labels sizeable
                     Label.DataCap.AutoSize = True
                     Label.DataCap.Enabled = True
                     Label.MyDataType = V8CollDefRecord.CSRSMDN
                     Label.MyDataIndex = V8CollDefRecord.CSRSMDI
                     Label.MyID = MyFieldID
                     Label.MyType = "Label"
                     If Label.DataCap.Text = "Grade" Then
                        MyGradeFieldID = Field1.DataEntry.Tag
                     End If
                     ' The "Unit (qty)" index is recorded only when that caption belongs to a
                     ' combo field.
                     If Label.DataCap.Text = "Unit (qty)" Then
                        MyUnitsFieldIndex = V8CollDefRecord.CSRSMDI
                     End If
                     Label.MyRecord = UDSCollectible.Rows.Count - 1
                     Select Case V8CollDefRecord.CSRTab
                        Case 0
                           Label.DataCap.Parent = UGB0
                        Case 1
                           Label.DataCap.Parent = UGB1
                        Case 2
                           Label.DataCap.Parent = UGB2
                        Case 3
                           Label.DataCap.Parent = UGB3
                        Case 4
                           Label.DataCap.Parent = UGB4
                        Case 5
                           Label.DataCap.Parent = UGB5
                     End Select
                     deLabels.Add(Label, Format(MyFieldID, "000"))

                  ' A child combo keeps both captions: CSRScreenCap2 as its child name and
                  ' CSRScreenCap as its combo name. It lists from UDSCombosLink rather than
                  ' UDSCombos.
                  Case 3 'CHILD COMBO BOX 
                     Dim Field1 As New DataCombo
                     Field1.DataEntry.Appearance.FontData.SizeInPoints = MyTextSize
                     Field1.DataEntry.Visible = True
                     Field1.DataEntry.Width = V8CollDefRecord.CSRTW * DPIScale
                     Field1.DataEntry.Height = V8CollDefRecord.CSRTH * DPIScale
                     Field1.DataEntry.Left = V8CollDefRecord.CSRTL * DPIScale
                     Field1.DataEntry.Top = V8CollDefRecord.CSRTT * DPIScale
                     Field1.MyComboChild = V8CollDefRecord.CSRScreenCap2
                     Field1.MyComboName = V8CollDefRecord.CSRScreenCap
                     Field1.DataEntry.TabIndex = MyTabIndexSetting
                     Select Case V8CollDefRecord.CSRTab
                        Case 0
                           Field1.DataEntry.Parent = UGB0
                        Case 1
                           Field1.DataEntry.Parent = UGB1
                        Case 2
                           Field1.DataEntry.Parent = UGB2
                        Case 3
                           Field1.DataEntry.Parent = UGB3
                        Case 4
                           Field1.DataEntry.Parent = UGB4
                        Case 5
                           Field1.DataEntry.Parent = UGB5
                     End Select
                     Field1.DataEntry.MaxLength = V8CollDefRecord.CSRFieldLength
                     Field1.DataEntry.DataSource = UDSCombosLink
                     Field1.DataEntry.ContextMenuStrip = CMSField
                     Try
                        ' Binding to "Band 0.Default" can throw; the error is swallowed and the
                        ' combo stays unbound.
                        Field1.DataEntry.DataMember = "Band 0.Default"
                     Catch ex As Exception
                     End Try
                     Field1.MyDataType = V8CollDefRecord.CSRSMDN
                     Field1.MyDataIndex = V8CollDefRecord.CSRSMDI
                     Field1.MyID = MyFieldID
                     Field1.DataEntry.Tag = Format(Field1.MyDataType, "0000") & Format(Field1.MyDataIndex, "0000")
                     Field1.MyType = "ComboChild"
                     Field1.MyRecord = UDSCollectible.Rows.Count - 1
                     deFields.Add(Field1, Format(MyFieldID, "000"))
                     ' Child combos are also numbered separately in deChildCombos. The third child
                     ' combo gets key "003" even when its field key is "012".
                     deChildCombos.Add(Field1, Format(deChildCombos.Count + 1, "000"))
                     AddHandler Field1.DataEntry.ValueChanged, AddressOf OnFieldChanged

                     Dim Label As New DataLabel
                     Label.DataCap.Visible = True
                     Label.DataCap.Text = Trim(V8CollDefRecord.CSRScreenCap)
                     Label.DataCap.Left = V8CollDefRecord.CSRLL * DPIScale
                     Label.DataCap.Top = (V8CollDefRecord.CSRTT + 5) * DPIScale
                     Label.DataCap.Height = V8CollDefRecord.CSRLH * DPIScale
                     Label.DataCap.Appearance.ForeColor = System.Drawing.Color.White 'COLORED LABELS
                     Label.DataCap.Appearance.FontData.SizeInPoints = MyTextSize
                     Label.DataCap.AutoSize = True
                     Label.DataCap.Enabled = True
                     Label.MyDataType = V8CollDefRecord.CSRSMDN
                     Label.MyDataIndex = V8CollDefRecord.CSRSMDI
                     Label.MyID = MyFieldID
                     Label.MyType = "Label"
                     Label.MyRecord = UDSCollectible.Rows.Count - 1
                     Select Case V8CollDefRecord.CSRTab
                        Case 0
                           Label.DataCap.Parent = UGB0
                        Case 1
                           Label.DataCap.Parent = UGB1
                        Case 2
                           Label.DataCap.Parent = UGB2
                        Case 3
                           Label.DataCap.Parent = UGB3
                        Case 4
                           Label.DataCap.Parent = UGB4
                        Case 5
                           Label.DataCap.Parent = UGB5
                     End Select
                     deLabels.Add(Label, Format(MyFieldID, "000"))

               End Select

            Catch ex As Exception
               ' The error is reported silently with the exception message, and the grid rows and
               ' any controls already made for this record stay in place.
               ErrorMessage.ErrorCaller = "DisplayCollect:AddToTabs " & ex.Message
               ErrorMessage.DisplaySilentMsg(1, 0)
            End Try
         Next

         ' Tab order is set once, after every field control exists.
         SetTabOrder()

      Catch ex As Exception
         ' An error outside the per-record Try, such as in DBFileGet or while adding grid rows,
         ' ends the loop early. Controls built before it remain, and SetTabOrder is not called.
         ErrorMessage.ErrorCaller = "DisplayCollect:AddToTabs " & ex.Message
         ErrorMessage.DisplaySilentMsg(1, 0)
      End Try

   End Sub

End Class
