' Creates, at run time, the on-screen control for the single field definition held in
' V8CollDefRecord and places it on one of six tab group boxes. CSRFieldType picks the control
' family: text entry, large text, rich text, checkbox, combo or linked combo. For text entry,
' CSRSMDN refines the edit format. Each field control and its caption share a sequence number x,
' which is used as the collection key in deFields and deLabels and inside each control's Tag, so
' the two collections stay paired by key. Callers must fill V8CollDefRecord first, and should add
' the matching UDSCollectible row first, because every control records the index of that table's
' last row.
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging
Imports System.Drawing.Color
Imports ErrorMsg.ErrorMsgInit
Imports DBSupportV8.DBSupportV8Init
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinMaskedEdit
Imports DisplayWin.DisplayWinInit
Imports Infragistics.Win

Partial Public Class ScreenCustomize
	Inherits DisplayWin.DisplayWin
#Region "Intra DBase Functions"

#Region "Field Add Functions"
	''' <summary>
	''' Builds one field control and its caption from V8CollDefRecord, places it on the tab
	''' group box chosen by CSRTab, and registers both under the same key. Any exception is
	''' written to the error log. Steps already done stay done, so a control parented before
	''' the failure shows on the tab but may be missing from deFields or deLabels and have no
	''' mouse handlers.
	''' </summary>
	Private Sub AddFieldToTab()
		Try
			' The sequence number is one past the current field count. With four fields already
			' built, x is 5, the keys become "005" and the tags start with "TB0005", "LA0005" and
			' so on. Types 4 and 5 add nothing, so the next call reuses the same x.
			Dim x As Long = deFields.Count + 1
			' Sizes outside 4 to 20 are reset to 10, for example 25 becomes 10, while 4 and 20 are
			' kept. The reset is written back to MyTextSize, so later calls also use 10.
			If MyTextSize < 4 Or MyTextSize > 20 Then MyTextSize = 10

			' Field types 0 and 6 build a text-style entry plus a caption, 1 a combo, 2 a
			' checkbox, and 3 a linked combo. Types 4 and 5 build nothing, and any other value
			' also falls through without creating a control.
			Select Case V8CollDefRecord.CSRFieldType
				Case 0, 6 'label and dictd and userID
					' Within the text family, the data types listed here get the large
					' DataEnterBig control, 36 gets a rich text box, and every other number gets
					' the masked DataEnter editor.
					Select Case V8CollDefRecord.CSRSMDN
						Case 3, 4, 5, 6, 7, 8, 9, 10, 11, 20, 30, 33, 34
							Dim DEControl As New DataEnterBig
							DEControl.DataEntry.Appearance.FontData.SizeInPoints = MyTextSize
							DEControl.DataEntry.Visible = True
							' Only this subset of data types wraps text. For example, type 7
							' becomes multiline and type 3 stays on one line.
							If V8CollDefRecord.CSRSMDN = 7 Or V8CollDefRecord.CSRSMDN = 33 Or V8CollDefRecord.CSRSMDN = 34 Or V8CollDefRecord.CSRSMDN = 8 Or V8CollDefRecord.CSRSMDN = 9 Or V8CollDefRecord.CSRSMDN = 10 Or V8CollDefRecord.CSRSMDN = 6 Or V8CollDefRecord.CSRSMDN = 12 Or V8CollDefRecord.CSRSMDN = 20 Then
								DEControl.DataEntry.Multiline = True
							Else
								DEControl.DataEntry.Multiline = False
							End If
							DEControl.DataEntry.Width = V8CollDefRecord.CSRTW
							DEControl.DataEntry.Height = V8CollDefRecord.CSRTH
							DEControl.DataEntry.Left = V8CollDefRecord.CSRTL
							DEControl.DataEntry.Top = V8CollDefRecord.CSRTT
							DEControl.MyDataType = V8CollDefRecord.CSRSMDN
							DEControl.MyDataIndex = V8CollDefRecord.CSRSMDI
							' The Tag is a two-letter kind, then x, the data type and the data
							' index, each padded to four digits. For example, x=5, type 7 and
							' index 2 give "TB000500070002".
							DEControl.DataEntry.Tag = "TB" & Format(x, "0000") & Format(DEControl.MyDataType, "0000") & Format(DEControl.MyDataIndex, "0000")
							DEControl.MyType = "TextBoxBig"
							DEControl.MyID = x
							' MyRecord is the index of the last UDSCollectible row, so an empty
							' table gives -1.
							DEControl.MyRecord = UDSCollectible.Rows.Count - 1
							If V8CollDefRecord.CSRSMDN = 17 Then
								DEControl.DataEntry.Enabled = False
							Else
								DEControl.DataEntry.Enabled = True
							End If
							' CSRTab values 0 to 5 select UGB0 to UGB5. Any other value leaves the
							' control without a parent, so it is not shown, but it is still added
							' to deFields and wired to the handlers.
							Select Case V8CollDefRecord.CSRTab
								Case 0
									DEControl.DataEntry.Parent = UGB0
								Case 1
									DEControl.DataEntry.Parent = UGB1
								Case 2
									DEControl.DataEntry.Parent = UGB2
								Case 3
									DEControl.DataEntry.Parent = UGB3
								Case 4
									DEControl.DataEntry.Parent = UGB4
								Case 5
									DEControl.DataEntry.Parent = UGB5
							End Select
							' The key is x padded to three digits, for example 5 gives "005",
							' while the Tag pads the same number to four digits.
							deFields.Add(DEControl, Format(x, "000"))
							' Every control and caption built here shares the same three mouse
							' routines.
							AddHandler DEControl.DataEntry.MouseDown, AddressOf OnDataClickDown
							AddHandler DEControl.DataEntry.MouseUp, AddressOf OnDataClickUp
							AddHandler DEControl.DataEntry.MouseMove, AddressOf OnDataClickMove
						' The rich text box is always multiline and enabled, and its font size is
						' not taken from MyTextSize.
						Case 36
							Dim RTBControl As New RTFClass
							RTBControl.DataRTF.Visible = True
							RTBControl.DataRTF.Multiline = True
							RTBControl.DataRTF.Width = V8CollDefRecord.CSRTW
							RTBControl.DataRTF.Height = V8CollDefRecord.CSRTH
							RTBControl.DataRTF.Left = V8CollDefRecord.CSRTL
							RTBControl.DataRTF.Top = V8CollDefRecord.CSRTT
							RTBControl.MyDataType = V8CollDefRecord.CSRSMDN
							RTBControl.MyDataIndex = V8CollDefRecord.CSRSMDI
							RTBControl.DataRTF.Tag = "RT" & Format(x, "0000") & Format(RTBControl.MyDataType, "0000") & Format(RTBControl.MyDataIndex, "0000")
							RTBControl.MyType = "RTFBox"
							RTBControl.MyID = x
							RTBControl.MyRecord = UDSCollectible.Rows.Count - 1
							RTBControl.DataRTF.Enabled = True
							Select Case V8CollDefRecord.CSRTab
								Case 0
									RTBControl.DataRTF.Parent = UGB0
								Case 1
									RTBControl.DataRTF.Parent = UGB1
								Case 2
									RTBControl.DataRTF.Parent = UGB2
								Case 3
									RTBControl.DataRTF.Parent = UGB3
								Case 4
									RTBControl.DataRTF.Parent = UGB4
								Case 5
									RTBControl.DataRTF.Parent = UGB5
							End Select
							UGBCustomize.Text = "Adding RTF C"
							' The rich text box goes into the same deFields collection and key
							' scheme as the other entry controls, so it still gets a caption label
							' under the same key below.
							deFields.Add(RTBControl, Format(x, "000"))
							AddHandler RTBControl.DataRTF.MouseDown, AddressOf OnDataClickDown
							AddHandler RTBControl.DataRTF.MouseUp, AddressOf OnDataClickUp
							AddHandler RTBControl.DataRTF.MouseMove, AddressOf OnDataClickMove
						Case Else
							Dim DEControl As New DataEnter
							DEControl.DataEntry.Appearance.FontData.SizeInPoints = MyTextSize
							' textbox, date stuff
							DEControl.DataEntry.Visible = True
							DEControl.DataEntry.Width = V8CollDefRecord.CSRTW
							DEControl.DataEntry.Height = V8CollDefRecord.CSRTH
							DEControl.DataEntry.Left = V8CollDefRecord.CSRTL
							DEControl.DataEntry.Top = V8CollDefRecord.CSRTT
							DEControl.MyDataType = V8CollDefRecord.CSRSMDN
							DEControl.MyDataIndex = V8CollDefRecord.CSRSMDI
							' The masked editor type follows the data type. Type 12 is a date, 1
							' and 13 are positive whole numbers with thousands separators, 2 and
							' 17 depend on CSRPF, and everything else is plain text.
							Select Case DEControl.MyDataType
								Case 12
									DEControl.DataEntry.EditAs = EditAsType.Date
									' "d" is the .NET short-date pattern, so the shown date
									' follows the machine's culture rather than a fixed
									' month/day/year order.
									DEControl.DataEntry.FormatString = "d" ' 'MM/dd/yyyy'
									' With AutoFillDate set to None, a partly typed date is not
									' completed from the current date.
									DEControl.DataEntry.AutoFillDate = Infragistics.Win.UltraWinMaskedEdit.AutoFillDate.None
								Case 1, 13 ' quantity, balance
									DEControl.DataEntry.EditAs = EditAsType.PositiveInteger
									DEControl.DataEntry.FormatString = "#,###"
								Case 2, 17 ' money, currency
									' A CSRPF of 2 gives currency, 1 gives a percentage, and any
									' other value falls back to a positive whole number with
									' separators.
									If V8CollDefRecord.CSRPF = 2 Then
										DEControl.DataEntry.EditAs = EditAsType.PositiveCurrency
										DEControl.DataEntry.FormatString = "$#,###.##"
									ElseIf V8CollDefRecord.CSRPF = 1 Then
										DEControl.DataEntry.EditAs = EditAsType.PositivePercent
										DEControl.DataEntry.FormatString = "#.##%"
									Else
										DEControl.DataEntry.EditAs = EditAsType.PositiveInteger
										DEControl.DataEntry.FormatString = "#,###"
									End If
								Case Else ' all others text
									DEControl.DataEntry.EditAs = EditAsType.String
							End Select
							' image mode
							DEControl.DataEntry.DataMode = MaskMode.IncludeLiterals
							DEControl.DataEntry.DisplayMode = MaskMode.IncludeLiterals
							DEControl.DataEntry.Tag = "TB" & Format(x, "0000") & Format(DEControl.MyDataType, "0000") & Format(DEControl.MyDataIndex, "0000")
							DEControl.MyType = "TextBox"
							DEControl.MyID = x
							DEControl.MyRecord = UDSCollectible.Rows.Count - 1
							' Data type 17 is shown but cannot be edited.
							If V8CollDefRecord.CSRSMDN = 17 Then
								DEControl.DataEntry.Enabled = False
							Else
								DEControl.DataEntry.Enabled = True
							End If
							Select Case V8CollDefRecord.CSRTab
								Case 0
									DEControl.DataEntry.Parent = UGB0
								Case 1
									DEControl.DataEntry.Parent = UGB1
								Case 2
									DEControl.DataEntry.Parent = UGB2
								Case 3
									DEControl.DataEntry.Parent = UGB3
								Case 4
									DEControl.DataEntry.Parent = UGB4
								Case 5
									DEControl.DataEntry.Parent = UGB5
							End Select
							deFields.Add(DEControl, Format(x, "000"))
							AddHandler DEControl.DataEntry.MouseDown, AddressOf OnDataClickDown
							AddHandler DEControl.DataEntry.MouseUp, AddressOf OnDataClickUp
							AddHandler DEControl.DataEntry.MouseMove, AddressOf OnDataClickMove
					End Select

					' Field types 0 and 6 always get a visible caption, whichever entry control
					' was built above.
					Dim DLControl As New DataLabel
					DLControl.DataCap.Visible = True
					DLControl.DataCap.Text = Trim(V8CollDefRecord.CSRScreenCap)
					DLControl.DataCap.Left = V8CollDefRecord.CSRLL
					' The caption sits 5 pixels below the field's top so it lines up with the
					' entry text. AutoSize makes its width follow the text, so no width is taken
					' from the record.
					DLControl.DataCap.Top = V8CollDefRecord.CSRTT + 5
					DLControl.DataCap.Height = V8CollDefRecord.CSRLH
					DLControl.DataCap.Appearance.ForeColor = Color.White
					DLControl.DataCap.Appearance.FontData.SizeInPoints = MyTextSize
					DLControl.DataCap.AutoSize = True
					DLControl.DataCap.Enabled = True
					' Caption tags carry x and eight zeros in place of type and index. For
					' example, x=5 gives "LA000500000000", the same 14-character length as the
					' field tags.
					DLControl.DataCap.Tag = "LA" & Format(x, "0000") & "00000000"
					DLControl.MyDataType = V8CollDefRecord.CSRSMDN
					DLControl.MyDataIndex = V8CollDefRecord.CSRSMDI
					DLControl.MyID = x
					DLControl.MyType = "Label"
					DLControl.MyRecord = UDSCollectible.Rows.Count - 1
					Select Case V8CollDefRecord.CSRTab
						Case 0
							DLControl.DataCap.Parent = UGB0
						Case 1
							DLControl.DataCap.Parent = UGB1
						Case 2
							DLControl.DataCap.Parent = UGB2
						Case 3
							DLControl.DataCap.Parent = UGB3
						Case 4
							DLControl.DataCap.Parent = UGB4
						Case 5
							DLControl.DataCap.Parent = UGB5
					End Select
					deLabels.Add(DLControl, Format(x, "000"))
					AddHandler DLControl.DataCap.MouseDown, AddressOf OnDataClickDown
					AddHandler DLControl.DataCap.MouseUp, AddressOf OnDataClickUp
					AddHandler DLControl.DataCap.MouseMove, AddressOf OnDataClickMove
				' The checkbox shows its own caption as its text. It is positioned with the label
				' coordinates CSRLL and CSRLT and sized with CSRLH, although its width still comes
				' from CSRTW.
				Case 2 'checkboxes 
					Dim CKControl As New DataCheck
					CKControl.DataEntry.Visible = True
					CKControl.DataEntry.Width = V8CollDefRecord.CSRTW
					CKControl.DataEntry.Height = V8CollDefRecord.CSRLH
					CKControl.DataEntry.Text = Trim(V8CollDefRecord.CSRScreenCap)
					CKControl.DataEntry.Left = V8CollDefRecord.CSRLL
					CKControl.DataEntry.Top = V8CollDefRecord.CSRLT
					CKControl.DataEntry.Appearance.ForeColor = Color.White
					CKControl.DataEntry.Appearance.FontData.SizeInPoints = MyTextSize
					Select Case V8CollDefRecord.CSRTab
						Case 0
							CKControl.DataEntry.Parent = UGB0
						Case 1
							CKControl.DataEntry.Parent = UGB1
						Case 2
							CKControl.DataEntry.Parent = UGB2
						Case 3
							CKControl.DataEntry.Parent = UGB3
						Case 4
							CKControl.DataEntry.Parent = UGB4
						Case 5
							CKControl.DataEntry.Parent = UGB5
					End Select
					CKControl.MyDataType = V8CollDefRecord.CSRSMDN
					CKControl.MyDataIndex = V8CollDefRecord.CSRSMDI
					CKControl.MyID = x
					CKControl.DataEntry.Tag = "CK" & Format(x, "0000") & Format(CKControl.MyDataType, "0000") & Format(CKControl.MyDataIndex, "0000")
					CKControl.MyType = "CheckBox"
					CKControl.MyRecord = UDSCollectible.Rows.Count - 1
					deFields.Add(CKControl, Format(x, "000"))
					AddHandler CKControl.DataEntry.MouseDown, AddressOf OnDataClickDown
					AddHandler CKControl.DataEntry.MouseUp, AddressOf OnDataClickUp
					AddHandler CKControl.DataEntry.MouseMove, AddressOf OnDataClickMove
					' need to add a quick label here too.
					Dim DLControl As New DataLabel
					' This label is hidden, empty, zero-sized and disabled. It exists only so
					' deLabels still gets an entry under key x for every checkbox, keeping the
					' one-caption-per-field pairing.
					DLControl.DataCap.Visible = False
					DLControl.DataCap.Text = ""
					DLControl.DataCap.Left = 0
					DLControl.DataCap.Top = 0
					DLControl.DataCap.Height = 0
					DLControl.DataCap.Appearance.ForeColor = Color.White
					DLControl.DataCap.Enabled = False
					DLControl.DataCap.Tag = "LA" & Format(x, "0000") & "00000000"
					DLControl.MyDataType = V8CollDefRecord.CSRSMDN
					DLControl.MyDataIndex = V8CollDefRecord.CSRSMDI
					DLControl.MyID = x
					DLControl.MyType = "Label"
					DLControl.MyRecord = UDSCollectible.Rows.Count - 1
					Select Case V8CollDefRecord.CSRTab
						Case 0
							DLControl.DataCap.Parent = UGB0
						Case 1
							DLControl.DataCap.Parent = UGB1
						Case 2
							DLControl.DataCap.Parent = UGB2
						Case 3
							DLControl.DataCap.Parent = UGB3
						Case 4
							DLControl.DataCap.Parent = UGB4
						Case 5
							DLControl.DataCap.Parent = UGB5
					End Select
					deLabels.Add(DLControl, Format(x, "000"))
					AddHandler DLControl.DataCap.MouseDown, AddressOf OnDataClickDown
					AddHandler DLControl.DataCap.MouseUp, AddressOf OnDataClickUp
					AddHandler DLControl.DataCap.MouseMove, AddressOf OnDataClickMove
				' A plain combo limits typed input to CSRFieldLength characters.
				Case 1 'combo box regular 
					Dim DEControl As New DataCombo
					DEControl.DataEntry.Appearance.FontData.SizeInPoints = MyTextSize
					' textbox, date stuff
					DEControl.DataEntry.Visible = True
					DEControl.DataEntry.Width = V8CollDefRecord.CSRTW
					DEControl.DataEntry.Height = V8CollDefRecord.CSRTH
					DEControl.DataEntry.Left = V8CollDefRecord.CSRTL
					DEControl.DataEntry.Top = V8CollDefRecord.CSRTT
					Select Case V8CollDefRecord.CSRTab
						Case 0
							DEControl.DataEntry.Parent = UGB0
						Case 1
							DEControl.DataEntry.Parent = UGB1
						Case 2
							DEControl.DataEntry.Parent = UGB2
						Case 3
							DEControl.DataEntry.Parent = UGB3
						Case 4
							DEControl.DataEntry.Parent = UGB4
						Case 5
							DEControl.DataEntry.Parent = UGB5
					End Select
					DEControl.DataEntry.MaxLength = V8CollDefRecord.CSRFieldLength
					DEControl.MyDataType = V8CollDefRecord.CSRSMDN
					DEControl.MyDataIndex = V8CollDefRecord.CSRSMDI
					DEControl.DataEntry.Tag = "CB" & Format(x, "0000") & Format(DEControl.MyDataType, "0000") & Format(DEControl.MyDataIndex, "0000")
					DEControl.MyType = "ComboBox"
					DEControl.MyID = x
					DEControl.MyRecord = UDSCollectible.Rows.Count - 1
					deFields.Add(DEControl, Format(x, "000"))
					AddHandler DEControl.DataEntry.MouseDown, AddressOf OnDataClickDown
					AddHandler DEControl.DataEntry.MouseUp, AddressOf OnDataClickUp
					AddHandler DEControl.DataEntry.MouseMove, AddressOf OnDataClickMove
					' One UDSComboRefs row is appended for each plain combo, in creation order,
					' holding the trimmed caption in its first column.
					UDSComboRefs.Rows.Add()
					UDSComboRefs.Rows(UDSComboRefs.Rows.Count - 1).SetCellValue(0, Trim(V8CollDefRecord.CSRScreenCap))
					Dim DLControl As New DataLabel
					DLControl.DataCap.Visible = True
					DLControl.DataCap.Text = Trim(V8CollDefRecord.CSRScreenCap)
					DLControl.DataCap.Left = V8CollDefRecord.CSRLL
					DLControl.DataCap.Top = V8CollDefRecord.CSRTT + 5
					DLControl.DataCap.Height = V8CollDefRecord.CSRLH
					DLControl.DataCap.Appearance.ForeColor = Color.White
					DLControl.DataCap.Appearance.FontData.SizeInPoints = MyTextSize
					DLControl.DataCap.AutoSize = True
					DLControl.DataCap.Enabled = True
					DLControl.MyDataType = V8CollDefRecord.CSRSMDN
					DLControl.MyDataIndex = V8CollDefRecord.CSRSMDI
					DLControl.DataCap.Tag = "LA" & Format(x, "0000") & "00000000"
					DLControl.MyID = x
					DLControl.MyType = "Label"
					DLControl.MyRecord = UDSCollectible.Rows.Count - 1
					Select Case V8CollDefRecord.CSRTab
						Case 0
							DLControl.DataCap.Parent = UGB0
						Case 1
							DLControl.DataCap.Parent = UGB1
						Case 2
							DLControl.DataCap.Parent = UGB2
						Case 3
							DLControl.DataCap.Parent = UGB3
						Case 4
							DLControl.DataCap.Parent = UGB4
						Case 5
							DLControl.DataCap.Parent = UGB5
					End Select
					AddHandler DLControl.DataCap.MouseDown, AddressOf OnDataClickDown
					AddHandler DLControl.DataCap.MouseUp, AddressOf OnDataClickUp
					AddHandler DLControl.DataCap.MouseMove, AddressOf OnDataClickMove
					deLabels.Add(DLControl, Format(x, "000"))
				' x is taken again from deFields.Count + 1, which gives the same value as at the
				' start because nothing has been added yet in this call.
				Case 3 ' add a combo child here!
					x = deFields.Count + 1
					Dim DEControl As New DataCombo
					DEControl.DataEntry.Appearance.FontData.SizeInPoints = MyTextSize
					' textbox, date stuff
					DEControl.DataEntry.Visible = True
					DEControl.DataEntry.Width = V8CollDefRecord.CSRTW
					DEControl.DataEntry.Height = V8CollDefRecord.CSRTH
					DEControl.DataEntry.Left = V8CollDefRecord.CSRTL
					DEControl.DataEntry.Top = V8CollDefRecord.CSRTT
					'below are special
					DEControl.MyComboChild = V8CollDefRecord.CSRScreenCap2
					DEControl.MyComboName = "Link" & Trim(V8CollDefRecord.CSRScreenCap)
					Select Case V8CollDefRecord.CSRTab
						Case 0
							DEControl.DataEntry.Parent = UGB0
						Case 1
							DEControl.DataEntry.Parent = UGB1
						Case 2
							DEControl.DataEntry.Parent = UGB2
						Case 3
							DEControl.DataEntry.Parent = UGB3
						Case 4
							DEControl.DataEntry.Parent = UGB4
						Case 5
							DEControl.DataEntry.Parent = UGB5
					End Select
					DEControl.DataEntry.MaxLength = V8CollDefRecord.CSRFieldLength
					DEControl.MyDataType = V8CollDefRecord.CSRSMDN
					DEControl.MyDataIndex = V8CollDefRecord.CSRSMDI
					DEControl.MyID = x
					DEControl.DataEntry.Tag = "CC" & Format(x, "0000") & Format(DEControl.MyDataType, "0000") & Format(DEControl.MyDataIndex, "0000")
					DEControl.MyType = "ComboChild"
					DEControl.MyRecord = UDSCollectible.Rows.Count - 1
					deFields.Add(DEControl, Format(x, "000"))
					' Linked combos are also listed in deChildCombos under their own running
					' count. For example, field 7 as the first linked combo is "007" in deFields
					' but "001" in deChildCombos.
					deChildCombos.Add(DEControl, Format(deChildCombos.Count + 1, "000"))
					AddHandler DEControl.DataEntry.MouseDown, AddressOf OnDataClickDown
					AddHandler DEControl.DataEntry.MouseUp, AddressOf OnDataClickUp
					AddHandler DEControl.DataEntry.MouseMove, AddressOf OnDataClickMove

					Dim DLControl As New DataLabel
					DLControl.DataCap.Visible = True
					DLControl.DataCap.Text = Trim(V8CollDefRecord.CSRScreenCap)
					DLControl.DataCap.Left = V8CollDefRecord.CSRLL
					DLControl.DataCap.Top = V8CollDefRecord.CSRTT + 5
					DLControl.DataCap.Height = V8CollDefRecord.CSRLH
					DLControl.DataCap.Appearance.ForeColor = Color.White
					DLControl.DataCap.Appearance.FontData.SizeInPoints = MyTextSize
					DLControl.DataCap.AutoSize = True
					DLControl.DataCap.Enabled = True
					DLControl.MyDataType = V8CollDefRecord.CSRSMDN
					DLControl.MyDataIndex = V8CollDefRecord.CSRSMDI
					DLControl.MyID = x
					DLControl.DataCap.Tag = "LA" & Format(x, "0000") & "00000000"
					DLControl.MyType = "Label"
					DLControl.MyRecord = UDSCollectible.Rows.Count - 1
					Select Case V8CollDefRecord.CSRTab
						Case 0
							DLControl.DataCap.Parent = UGB0
						Case 1
							DLControl.DataCap.Parent = UGB1
						Case 2
							DLControl.DataCap.Parent = UGB2
						Case 3
							DLControl.DataCap.Parent = UGB3
						Case 4
							DLControl.DataCap.Parent = UGB4
						Case 5
							DLControl.DataCap.Parent = UGB5
					End Select
					AddHandler DLControl.DataCap.MouseDown, AddressOf OnDataClickDown
					AddHandler DLControl.DataCap.MouseUp, AddressOf OnDataClickUp
					AddHandler DLControl.DataCap.MouseMove, AddressOf OnDataClickMove
					deLabels.Add(DLControl, Format(x, "000"))
				' List box types create no control and no caption.
				Case 4 'list box regular

				Case 5 ' list box child

			End Select
		Catch ex As Exception
			' The failure is reduced to a message prefixed with this method's location and passed
			' to the error log. Control then returns normally, so the caller is not told the field
			' was not fully built.
			ErrorMessage.ErrorCaller = "ScreenCustomize:AddFieldToTab " & ex.Message
			ErrorMessage.DisplaySilentMsg(1, 0)
		End Try
	End Sub
#End Region



#End Region
End Class
