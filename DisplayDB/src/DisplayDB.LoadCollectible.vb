' Builds the data-entry screen for one collectible type and fills the form's data sources. The
' type's .vsd definition file is read record by record from index 4. Each field not marked
' DELETEDFIELD becomes a row in UDSCollectible. Each field flagged for data entry gets an input
' control and a caption label inside UGBEnterData, both stored under the same three-digit slot key
' in deDataEnterFields and deDataEnterLabels. The "All" definition file's rows are then appended,
' and report names from the type's .rpt file go into UDSReports. Option Strict Off allows the
' implicit conversions used below, such as assigning a Tag object to a string.
Option Strict Off
Option Explicit On

Imports Infragistics.Win.UltraWinDataSource
Partial Public Class DisplayDB
	Inherits DisplayWin.DisplayWin

    'Definte Variables for Global Users Variables from a Display Class

	Public Sub LoadCollectible(ByVal CollectibleType As String)
		' ReDim without Preserve discards any earlier contents; each upper bound is inclusive, so
		' fieldRef gets slots 0 to 33.
		ReDim fieldRef(33)
		ReDim V8CollDefRecord.CSRLinkFields(4)
		ReDim V8CollDefRecord.CSRLinkOps(3)
		ReDim V8CollDefRecord.CSRLinkConstant(4)
		ReDim V8CollHeaderRecord.CSRThumbs(5,4)
		ReDim V8CollHeaderRecord.CSRQSID(5)
		ReDim V8CollHeaderRecord.CSRQSOper(5)
		ReDim V8CollHeaderRecord.CSRQSValue(5)

		Dim CurRec As Long

		Try 'Get VSD Entries
			' The definition file is opened from MainDir, FileName and FileExt; for example, a
			' type "Coins" opens Coins.vsd under the Video folder.
			V8CollDef.MainDir = MyGblMainDirectory & "Video\"
			V8CollDef.FileName = CollectibleType
			V8CollDef.FileExt = ".vsd"
			V8CollDef.DB_CollScreenDBInit()

			' Rows are cleared only here, so this type's rows come first and the "All" rows added
			' later follow them.
			UDSCollectible.Rows.Clear()

		Catch ex As Exception
			errSM.ErrorCaller = "DisplayDB:Load Collectible - Get VSD " & ex.Message
			errSM.DisplaySilentMsg(1, 0)
			' If the definition file cannot be opened, no controls, table rows or report names are
			' loaded.
			Exit Sub
		End Try

		' Any exception in this block stops the remaining fields and reports it; controls already
		' created stay in the group box and in both collections.
		Try
			Dim FieldDefColor As Long
			Dim DLabel As DataLabel
			Dim DWDataDate As DataDate
			Dim DWDataEnterBig As DataEnterBig
			Dim DWDataEnter As DataEnter
			Dim DWDataCombo As DataCombo
			Dim DWLabelLeft As DataLabel

			FieldDefColor = 18

			' Cleared so that a type with no Grade combo leaves this empty rather than holding the
			' previous type's value.
			MyGradeFieldID = ""

			' Records 0 to 3 are never read as field definitions; with fewer than five records the
			' loop body does not run.
			For CurRec = 4 To V8CollDef.DBInfo.DBNumRecords - 1
				V8CollDef.DBFileGet(CurRec)
				V8CollDefRecord = V8CollDef.CollScreenDBRec

				' And binds tighter than Or, so the sort-mode test applies only to "Date". For
				' example, Date with mode 2 becomes 6 and Date with mode 4 stays 4, but Grade with
				' mode 5 becomes 9. Only the in-memory copy changes.
				If V8CollDefRecord.CSRSortMode < 4 And Trim(V8CollDefRecord.CSRScreenCap) = "Date" Or Trim(V8CollDefRecord.CSRScreenCap) = "Coinage Metal" Or Trim(V8CollDefRecord.CSRScreenCap) = "Coin Type" Or Trim(V8CollDefRecord.CSRScreenCap) = "Grade" Or Trim(V8CollDefRecord.CSRScreenCap) = "Lot Value" Then
					V8CollDefRecord.CSRSortMode = V8CollDefRecord.CSRSortMode + 4
				End If
				' Deleted fields get no row, control or label, so row positions and record numbers
				' drift apart after the first one.
				If Trim(V8CollDefRecord.CSRScreenCap) = "DELETEDFIELD" Then Continue For
				UDSCollectible.Rows.Add()
				' The row Tag keeps the file record number, because the row index no longer
				' matches it once records are skipped.
				UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).Tag = CurRec
				UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(0, V8CollDefRecord.CSRFieldID)
				UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(1, V8CollDefRecord.CSRScreenCap)
				UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(2, V8CollDefRecord.CSRScreenCap2)
				UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(3, V8CollDefRecord.CSRPrintCap1)
				UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(4, V8CollDefRecord.CSRTab)
				UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(5, V8CollDefRecord.CSRSMDN)
				UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(6, V8CollDefRecord.CSRSMDI)
				UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(7, V8CollDefRecord.CSRSMDL)
				'Data Entry Fields
				If V8CollDefRecord.CSRDataEntry = True Then

					Dim MyInt As Long
					' Every control built below adds exactly one label, so the label count gives
					' the next slot number. The third placed field gets key "003". Fields of
					' unhandled types add nothing, so the next field reuses their slot.
					MyInt = deDataEnterLabels.Count + 1


					Select Case V8CollDefRecord.CSRFieldType
						Case 0, 6
							' CSRSMDN picks the control: 12 a date box, the listed values a large
							' text box, and anything else a masked edit.
							Select Case V8CollDefRecord.CSRSMDN
								Case 12

									'Instantiate a Date
									DWDataDate = New DataDate
									DWDataDate.DataEntry.Left = 6
									' Fields are spaced one twelfth of the group box height apart,
									' below the clear button. With height 600, clear button top 10
									' and height 30, slot 3 gives 100 + 19.35 + 30 + 10 + 2, which
									' CInt rounds to 161. Its height, 600/32 = 18.75, rounds to
									' 19.
									DWDataDate.DataEntry.Top = CInt(((MyInt - 1) * (UGBEnterData.Height / 12)) + UGBEnterData.Height / 31 + UBClearFields.Height + UBClearFields.Top + 2)
									DWDataDate.DataEntry.Width = UGBEnterData.Width - 12
									DWDataDate.DataEntry.Height = CInt(UGBEnterData.Height / 32)
									DWDataDate.MyDataType = V8CollDefRecord.CSRSMDN
									DWDataDate.MyDataIndex = V8CollDefRecord.CSRSMDI

									' The four-digit padding makes tags sortable and fixed width,
									' so values 12 and 3 give "00120003". Unlike the other
									' controls, the date box tag has no caption appended.
									DWDataDate.DataEntry.Tag = Format(DWDataDate.MyDataType, "0000") & Format(DWDataDate.MyDataIndex, "0000")

									DWDataDate.MyType = "DateBox"
									DWDataDate.DataEntry.Value = Nothing
									DWDataDate.MyID = CInt(MyInt)
									DWDataDate.DataEntry.Enabled = True
									DWDataDate.DataEntry.Parent = Me.UGBEnterData
									deDataEnterFields.Add(DWDataDate, Format(MyInt, "000"))

								Case 3, 4, 5, 6, 7, 8, 9, 10, 11, 20, 34, 35

									DWDataEnterBig = New DataEnterBig
									DWDataEnterBig.DataEntry.Visible = True
									' Within this branch, values 6 to 10, 20 and 34 become
									' multiline, and 3, 4, 5, 11 and 35 stay single line.
									If V8CollDefRecord.CSRSMDN = 7 Or V8CollDefRecord.CSRSMDN = 33 Or V8CollDefRecord.CSRSMDN = 34 Or V8CollDefRecord.CSRSMDN = 8 Or V8CollDefRecord.CSRSMDN = 9 Or V8CollDefRecord.CSRSMDN = 10 Or V8CollDefRecord.CSRSMDN = 6 Or V8CollDefRecord.CSRSMDN = 12 Or V8CollDefRecord.CSRSMDN = 20 Then
										DWDataEnterBig.DataEntry.Multiline = True
									Else
										DWDataEnterBig.DataEntry.Multiline = False
									End If
									DWDataEnterBig.DataEntry.Text = ""
									DWDataEnterBig.DataEntry.Left = 6
									DWDataEnterBig.DataEntry.Top = CInt(((MyInt - 1) * (UGBEnterData.Height / 12)) + UGBEnterData.Height / 31 + UBClearFields.Height + UBClearFields.Top + 2)
									DWDataEnterBig.DataEntry.Height = CInt(UGBEnterData.Height / 32)
									DWDataEnterBig.MyDataType = V8CollDefRecord.CSRSMDN
									DWDataEnterBig.MyDataIndex = V8CollDefRecord.CSRSMDI
									DWDataEnterBig.DataEntry.Tag = Format(DWDataEnterBig.MyDataType, "0000") & Format(DWDataEnterBig.MyDataIndex, "0000") & Trim(V8CollDefRecord.CSRScreenCap)
									DWDataEnterBig.MyType = "TextBoxBig"
									DWDataEnterBig.MyID = CInt(MyInt)
									' MyRecord is the index of the UDSCollectible row just added,
									' not the file record number held in that row's Tag.
									DWDataEnterBig.MyRecord = UDSCollectible.Rows.Count - 1
									DWDataEnterBig.DataEntry.MaxLength = V8CollDefRecord.CSRFieldLength 'MaxLength
									DWDataEnterBig.DataEntry.Enabled = True
									DWDataEnterBig.DataEntry.Parent = Me.UGBEnterData
									deDataEnterFields.Add(DWDataEnterBig, Format(MyInt, "000"))
								Case Else
									'Instantiate the DE on the Form
									DWDataEnter = New DataEnter
									DWDataEnter.DataEntry.Visible = True
									DWDataEnter.MyDataType = V8CollDefRecord.CSRSMDN
									DWDataEnter.MyDataIndex = V8CollDefRecord.CSRSMDI
									DWDataEnter.DataEntry.Tag = Format(DWDataEnter.MyDataType, "0000") & Format(DWDataEnter.MyDataIndex, "0000") & Trim(V8CollDefRecord.CSRScreenCap)
									DWDataEnter.MyID = CInt(MyInt)
									DWDataEnter.MyRecord = UDSCollectible.Rows.Count - 1
									DWDataEnter.DataEntry.Enabled = True
									DWDataEnter.DataEntry.Text = ""

									DWDataEnter.DataEntry.Left = 6
									DWDataEnter.DataEntry.Top = CInt(((MyInt - 1) * (UGBEnterData.Height / 12)) + UGBEnterData.Height / 31 + UBClearFields.Height + UBClearFields.Top + 2)
									DWDataEnter.DataEntry.Height = CInt(UGBEnterData.Height / 32)
									DWDataEnter.DataEntry.Enabled = True
									DWDataEnter.MyType = "TextBox"
									DWDataEnter.DataEntry.PromptChar = CChar("")
									DWDataEnter.DataEntry.Tag = Format(DWDataEnter.MyDataType, "0000") & Format(DWDataEnter.MyDataIndex, "0000") & Trim(V8CollDefRecord.CSRScreenCap)

									' Types 1 and 13 edit as integers with a spin button. Type 2
									' uses CSRPF: 2 gives a dollar currency mask, 1 a percent
									' format, and anything else a plain decimal. All other types
									' edit as strings.
									If DWDataEnter.MyDataType = 1 Or DWDataEnter.MyDataType = 13 Then
										DWDataEnter.DataEntry.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Integer
										DWDataEnter.DataEntry.FormatString = "#,###"
										DWDataEnter.DataEntry.SpinButtonDisplayStyle = Infragistics.Win.SpinButtonDisplayStyle.OnRight
										DWDataEnter.DataEntry.PromptChar = CChar("")
									ElseIf DWDataEnter.MyDataType = 2 Then
										If V8CollDefRecord.CSRPF = 2 Then
											DWDataEnter.DataEntry.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Currency
											' The mask allows a sign, nine integer digits and two
											' decimals; the percent mask below allows four integer
											' digits.
											DWDataEnter.DataEntry.InputMask = "{double:-9.2}"
											DWDataEnter.DataEntry.FormatString = "$#,###.00"
											DWDataEnter.DataEntry.PromptChar = CChar("")
										ElseIf V8CollDefRecord.CSRPF = 1 Then
											DWDataEnter.DataEntry.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Currency
											DWDataEnter.DataEntry.InputMask = "{double:-4.2}"
											DWDataEnter.DataEntry.FormatString = "#.##%"
											DWDataEnter.DataEntry.PromptChar = CChar("")
										Else
											DWDataEnter.DataEntry.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Decimal
											DWDataEnter.DataEntry.FormatString = "#,###"
											DWDataEnter.DataEntry.PromptChar = CChar("")
										End If

										DWDataEnter.DataEntry.SpinButtonDisplayStyle = Infragistics.Win.SpinButtonDisplayStyle.OnRight
									Else
										DWDataEnter.DataEntry.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.String
									End If
									DWDataEnter.DataEntry.Parent = Me.UGBEnterData
									deDataEnterFields.Add(DWDataEnter, Format(MyInt, "000"))
							End Select
							' The caption label shares the field's slot key, so a field and its
							' label can be matched across the two collections.
							DWLabelLeft = New DataLabel
							DWLabelLeft.DataCap.Visible = True
							DWLabelLeft.DataCap.Text = Trim(V8CollDefRecord.CSRScreenCap)
							DWLabelLeft.DataCap.Left = 2
							' The label omits the height/31 offset that fields use. In the
							' 600-high example it lands at 142, above its field at 161.
							DWLabelLeft.DataCap.Top = CInt(((MyInt - 1) * (UGBEnterData.Height / 12)) + UBClearFields.Height + UBClearFields.Top + 2)
							DWLabelLeft.DataCap.Height = CInt(UGBEnterData.Height / 32)
							DWLabelLeft.DataCap.Enabled = True
							DWLabelLeft.DataCap.Appearance.BackColor = System.Drawing.Color.Transparent
							DWLabelLeft.MyType = "Label"
							' Label tags hold only the CSRSMDN value, not the padded type, index
							' and caption form that field tags use.
							DWLabelLeft.DataCap.Tag = V8CollDefRecord.CSRSMDN
							DWLabelLeft.DataCap.Parent = Me.UGBEnterData
							deDataEnterLabels.Add(DWLabelLeft, Format(MyInt, "000"))
						Case 1
							DWDataCombo = New DataCombo
							DWDataCombo.DataEntry.Visible = True
							DWDataCombo.DataEntry.Left = 6
							DWDataCombo.DataEntry.Top = CInt(((MyInt - 1) * (UGBEnterData.Height / 12)) + UGBEnterData.Height / 31 + UBClearFields.Height + UBClearFields.Top + 2)
							DWDataCombo.DataEntry.Width = UGBEnterData.Width - 12
							DWDataCombo.DataEntry.Height = CInt(UGBEnterData.Height / 32)
							DWDataCombo.DataEntry.SortStyle = Infragistics.Win.ValueListSortStyle.Ascending
							DWDataCombo.DataEntry.MaxLength = V8CollDefRecord.CSRFieldLength
							DWDataCombo.DataEntry.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
							DWDataCombo.DataEntry.Parent = Me.UGBEnterData

							' Each combo list is a child band of UDSCombos named after
							' CSRComboName, reached through the "CollectCombos." member path.
							DWDataCombo.DataEntry.DataSource = Me.UDSCombos
							' A band already created for an earlier field is reused, so a combo
							' file shared by several fields is opened once per load.
							If UDSCombos.Band.ChildBands.Exists(Trim(V8CollDefRecord.CSRComboName)) Then
								DWDataCombo.DataEntry.DataMember = "CollectCombos." & Trim(V8CollDefRecord.CSRComboName)
							Else
								DBCombo.MainDir = MyGblComboDirectory
								DBCombo.FileName = Trim(V8CollDefRecord.CSRComboName)
								DBCombo.FileExt = ".cb8"
								DBCombo.DB_ComboDBInit()
								UDSCombos.Band.ChildBands.Add(Trim(V8CollDefRecord.CSRComboName))
								' A failure to bind the new band is swallowed here, which leaves
								' the combo without a list instead of stopping the field loop.
								Try
									DWDataCombo.DataEntry.DataMember = "CollectCombos." & Trim(V8CollDefRecord.CSRComboName)
								Catch ex As Exception

								End Try
							End If
							DWDataCombo.MyDataType = V8CollDefRecord.CSRSMDN
							DWDataCombo.MyDataIndex = V8CollDefRecord.CSRSMDI

							DWDataCombo.DataEntry.Tag = Format(DWDataCombo.MyDataType, "0000") & Format(DWDataCombo.MyDataIndex, "0000") & Trim(V8CollDefRecord.CSRScreenCap)
							DWDataCombo.MyType = "ComboBox"
							DWDataCombo.MyID = CInt(MyInt)
							DWDataCombo.MyRecord = UDSCollectible.Rows.Count - 1

							deDataEnterFields.Add(DWDataCombo, Format(MyInt, "000"))

							DWLabelLeft = New DataLabel
							DWLabelLeft.DataCap.Visible = True
							DWLabelLeft.DataCap.Text = Trim(V8CollDefRecord.CSRScreenCap)
							' Only a combo captioned exactly "Grade" sets MyGradeFieldID. If
							' several exist, the last one's tag wins, for example "00150002Grade".
							If DWLabelLeft.DataCap.Text = "Grade" Then
								MyGradeFieldID = DWDataCombo.DataEntry.Tag

							End If
							DWLabelLeft.DataCap.Left = 2
							DWLabelLeft.DataCap.Top = CInt(((MyInt - 1) * (UGBEnterData.Height / 12)) + UBClearFields.Height + UBClearFields.Top + 2)
							DWLabelLeft.DataCap.Height = CInt(UGBEnterData.Height / 32)
							DWLabelLeft.DataCap.Enabled = True
							DWLabelLeft.DataCap.Appearance.BackColor = System.Drawing.Color.Transparent
							DWLabelLeft.MyType = "Label"
							DWLabelLeft.DataCap.Tag = V8CollDefRecord.CSRSMDN
							DWLabelLeft.DataCap.Parent = Me.UGBEnterData
							deDataEnterLabels.Add(DWLabelLeft, Format(MyInt, "000"))

						' Other field types still get their table row but no control and no label,
						' and they take no slot.
						Case Else

					End Select

				End If

			Next

		Catch ex As Exception
			' The error caller text names the stage that failed, so Fields, Table and the report
			' stage can be told apart.
			errSM.ErrorCaller = "DisplayDB:Load Collectible - Fields " & ex.Message
			errSM.DisplaySilentMsg(1, 0)
        End Try

		' The same V8CollDef object is reopened on the "All" file, which replaces the type file
		' state it held.
		Try 'Get VSD Entries
			V8CollDef.MainDir = MyGblMainDirectory & "Video\"
			V8CollDef.FileName = "All"
			V8CollDef.FileExt = ".vsd"
			V8CollDef.DB_CollScreenDBInit()

			' Unlike the first pass, this loop keeps DELETEDFIELD records, leaves sort modes
			' unchanged and builds no controls. The same Tag number can therefore appear twice,
			' once for each file.
			For CurRec = 4 To V8CollDef.DBInfo.DBNumRecords - 1
				V8CollDef.DBFileGet(CurRec)
				V8CollDefRecord = V8CollDef.CollScreenDBRec
				UDSCollectible.Rows.Add()
				UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).Tag = CurRec
				UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(0, V8CollDefRecord.CSRFieldID)
				UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(1, V8CollDefRecord.CSRScreenCap)
				UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(2, V8CollDefRecord.CSRScreenCap2)
				UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(3, V8CollDefRecord.CSRPrintCap1)
				UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(4, V8CollDefRecord.CSRTab)
				UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(5, V8CollDefRecord.CSRSMDN)
				UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(6, V8CollDefRecord.CSRSMDI)
				UDSCollectible.Rows(UDSCollectible.Rows.Count - 1).SetCellValue(7, V8CollDefRecord.CSRSMDL)
			Next

		Catch ex As Exception
			errSM.ErrorCaller = "DisplayDB:Load Collectible - Table " & ex.Message
			errSM.DisplaySilentMsg(1, 0)
		End Try
		Try

			' These arrays are sized before the first listing record is read; for example, an
			' upper bound of 32 gives 33 entries.
			ReDim V8ListingRecord.RepHeader(4)
			ReDim V8ListingRecord.RepFooter(2)
			ReDim V8ListingRecord.RepColors(8)
			ReDim V8ListingRecord.RepPLLength(32)
			ReDim V8ListingRecord.RepPLRec(32)
			ReDim V8ListingRecord.RepPLIndex(32)
			ReDim V8ListingRecord.RepPLFormat(32)
			ReDim V8ListingRecord.RepPLCap(32)
			ReDim V8ListingRecord.RepPLFType(32)
			ReDim V8ListingRecord.RepPLComboIndex(32)
			ReDim V8ListingRecord.RepPLColor(32)
			ReDim V8ListingRecord.RepPLAlignment(32)

			V8ListingFormat.MainDir = MyGblMainDirectory & "Video\"
			V8ListingFormat.FileName = CollectibleType
			V8ListingFormat.FileExt = ".rpt"
			V8ListingFormat.DB_ListFmtDBInit()

			' Report records also start at index 4; each adds one UDSReports row before its record
			' is read.
			For CurRec = 4 To V8ListingFormat.DBInfo.DBNumRecords - 1
				UDSReports.Rows.Add()
				V8ListingFormat.DBFileGet(CurRec)
				V8ListingRecord = V8ListingFormat.ListFmtDBRec
				' Record 4 fills row 0, record 5 row 1 and so on, with only the trimmed report
				' name stored in column 0.
				UDSReports.Rows(CInt(CurRec - 4)).SetCellValue(0, Trim(V8ListingRecord.RepName))


			Next

		Catch ex As Exception
			' A failure here stops the remaining report names, but the field controls and table
			' rows already built stay in place.
			errSM.ErrorCaller = "Display DB:Load Collectible " & ex.Message
			errSM.DisplaySilentMsg(1, 0)
		End Try


	End Sub

End Class
