Option Strict Off
Option Explicit On

Imports ErrorMsg
Imports DBSupportV8
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win

Partial Public Class ScreenCustomize
	Inherits DisplayWin.DisplayWin

	'local properties that are used in all methods, used to store system directory for use in all methods

	'the properties for the .net object

	Public Property Version() As Integer
		Get
			Version = MyVersion
		End Get
		Set(ByVal Value As Integer)
			MyVersion = Value
		End Set
	End Property

	Public Property CollectibleType() As String
		Get
			CollectibleType = MyCollectibleType
		End Get
		Set(ByVal Value As String)
			MyCollectibleType = Value
		End Set
	End Property

	Public Property GblMainDirectory() As String
		Get
			GblMainDirectory = MyGblMainDirectory
		End Get
		Set(ByVal Value As String)
			MyGblMainDirectory = Value
		End Set
	End Property

	Public Property TextSize() As Integer
		Get
			TextSize = MyTextSize
		End Get
		Set(ByVal Value As Integer)
			MyTextSize = Value
		End Set
	End Property

	Private Sub DataCustomize_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		'initialize the filenames and start positions
		UGBCustomize.Visible = True
		'modes used for movement of the various tabs
		MoveActive = False 'if this is false then we can start a new move
		' -1 means no label is selected. The field buttons check for >= 0.
		MyCurrentLabelIndex = -1

		Dim files As ArrayList = New ArrayList 'these are the list of files

		' This is the grid step in pixels, used both for snapping and as the drag dead zone.
		AlignGrid = 10
		UNEAlignNumber.Value = 0.1

		'clear the tree
		UTreeDB.Nodes.Clear()

		'initialize the fileextension where it is defined at the top of file
		DEExtension = ".vsd"

		'load up the tree view with worksheet folder files.
		files = ArrayList.Adapter(My.Computer.FileSystem.GetFiles(Trim(MainDir) & "Video\"))

		Dim i As Integer
		Dim p As String = "" 'first strip off any path information
		For i = 0 To files.Count - 1
			p = My.Computer.FileSystem.GetName(files(i)) 'strips all path from filename
			If Len(p) > 4 Then
				' This tests the last three characters, which is case-sensitive under the default
				' Option Compare Binary. Len > 4 needs at least one name character before ".vsd",
				' so "Coins.vsd" lists as "Coins".
				If Mid(p, Len(p) - 2, 3) = "vsd" Then
					p = Mid(p, 1, Len(p) - 4) 'kill the file type info

					' The Generic template is kept out of the list.
					If p <> "Generic" Then UTreeDB.Nodes.Add(p)
				ElseIf Mid(p, Len(p) - 2, 3) = "vss" Then
					'these are section files so we will append them for display with a reference to their type
					p = Mid(p, 1, Len(p) - 4) 'kill the file type info
					' The prefix marks section files in the tree so they can be told apart from
					' screen templates.
					p = "--" & p 'add the prefix to the phrase to indicate that we are selecing a vss file to modify
					If p <> "Generic" Then UTreeDB.Nodes.Add(p)
				End If
			End If
		Next i

		MsgBox("The data entry screen customizer starts in Safe Mode with the Delete and Modify Field buttons disabled. " & _
			   "Only advanced users who understand the customization process should use the Delete/Modify Field buttons. " & _
			   "Unchecking the Safe Mode checkbox will enable those buttons!")

	End Sub

	Private Sub UltraTabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles UltraTabControl1.SelectedTabChanged
		'find out which tab Im on so that I know which tab to put fields in.
		Try
			' If no tab is active this access fails and the previous tab index is kept.
			MyActiveTab = UltraTabControl1.ActiveTab.Index
		Catch ex As Exception

		End Try
	End Sub

	Private Sub UCDataType_RowSelected(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles UCDataType.RowSelected
		' Only rows whose fourth cell is 17 show the calc group.
		If UDSDataTypes.Rows(UCDataType.SelectedRow.Index).GetCellValue(3) = 17 Then
			UEGCalc.Visible = True
		Else
			UEGCalc.Visible = False
		End If
	End Sub

	Private Sub UGBCustomize_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UGBCustomize.MouseClick
		Try
			If e.Button = Windows.Forms.MouseButtons.Right Then
				' A right-click hides the panel. While it is hidden, the field drag handlers exit
				' at once.
				UGBCustomize.Visible = False
			End If
		Catch ex As Exception

		End Try

	End Sub

	Private Sub UGBCustomize_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UGBCustomize.MouseDown
		'need to store the original mouse position
		Try
			MouseStartX = e.X
			MouseStartY = e.Y
		Catch ex As Exception

		End Try
	End Sub

	Private Sub UGBCustomize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UGBCustomize.MouseMove
		'now if the mouse button is moved while pressed we will move the UGroupbox1 location
		' and produce a dragging effect

		Try
			If e.Button = Windows.Forms.MouseButtons.Left Then
				' A 10 pixel dead zone stops a click from jiggling the panel.
				If e.X - MouseStartX > 10 Or MouseStartX - e.X > 10 _
					  Or e.Y - MouseStartY > 10 Or MouseStartY - e.Y > 10 Then
					' e.X is relative to the panel, which moves with the mouse, so the grab point
					' stays under the cursor.
					UGBCustomize.Left = UGBCustomize.Left + e.X - MouseStartX
					UGBCustomize.Top = UGBCustomize.Top + e.Y - MouseStartY
				End If
			End If
		Catch ex As Exception

		End Try
	End Sub

	Public Sub OnDataClickMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		Dim MoveX As Long
		Dim MoveY As Long
		Dim fieldIndex As Integer
		Dim TagInfo As String

		' A drag only runs after OnDataClickDown has set MoveActive and while the tool panel is
		' shown. Hiding the panel locks the layout.
		If MoveActive = False Or UGBCustomize.Visible = False Then
			Exit Sub
		End If
		Try
			If e.Button = Windows.Forms.MouseButtons.Left Then
				' Moves smaller than one grid step are ignored, so a plain click on a field does
				' not shift it.
				If e.X - MouseStartX > AlignGrid Or MouseStartX - e.X > AlignGrid _
					  Or e.Y - MouseStartY > AlignGrid Or MouseStartY - e.Y > AlignGrid Then
					'move the location of the sender
					sender.Left = sender.Left + e.X - MouseStartX 'here I have an object
					' Keep the remainder dropped by snapping. It is taken off the entry box move
					' so the box stays level with the snapped label. With AlignGrid 10 and Left
					' 137, MoveX is 7 and the label lands on 130.
					MoveX = sender.Left Mod AlignGrid
					'now align it to the grid
					sender.Left = sender.Left - (sender.Left Mod AlignGrid)

					sender.Top = sender.Top + e.Y - MouseStartY 'here I have an object
					MoveY = sender.Top Mod AlignGrid
					'now align it to the grid
					sender.Top = sender.Top - (sender.Top Mod AlignGrid)

					'depending on whether we have a label or an edit box, either update the current editbox tag, or current label tag
					'Then start the move drawing
					'identify which Edit Box has been selected and update the properties window with the current information

					TagInfo = sender.Tag
					Select Case Mid(TagInfo, 1, 2)
						Case "LA"

							'get the index number of the Edit Box
							'identify the element in the defields collection
							fieldIndex = CInt(Val(Format(Mid(TagInfo, 3, 4), "General Number")))

							' Only text and combo fields drag their entry box along with the
							' label. Any other sender moves alone.
							Select Case deFields.Item(fieldIndex).MyType
								Case "TextBox", "TextBoxBig"
									'if this is a text edit box then we move the label - this may
									'move the edit box above the group box.
									deFields.Item(fieldIndex).DataEntry.Left = _
										deFields.Item(fieldIndex).DataEntry.Left + e.X - MouseStartX - MoveX
									' The entry box is placed 2 pixels above the label's snapped
									' top, so the pair stays lined up after every step.
									deFields.Item(fieldIndex).DataEntry.Top = sender.Top - 2

								Case "ComboBox", "ComboPlus", "ComboChild"
									'if this is a text edit box then we move the label - this may
									'move the edit box above the group box.
									deFields.Item(fieldIndex).DataEntry.Left = _
										deFields.Item(fieldIndex).DataEntry.Left + e.X - MouseStartX - MoveX
									deFields.Item(fieldIndex).DataEntry.Top = sender.Top - 2

									'these are the only movable objects

							End Select

					End Select

				End If
			End If

		Catch ex As Exception

		End Try

	End Sub

	Public Sub OnDataClickDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		'dragging modes
		'identify which Edit Box has been selected and update the properties window with the current information
		Dim TagInfo As String
		TagInfo = sender.Tag
		Select Case Mid(TagInfo, 1, 2)
			' Only these tag prefixes can start a drag. Other controls ignore the mouse down.
			Case "LA", "CK", "IM", "RT"

				' No new drag starts while one is already active, so the start point is not
				' overwritten mid-move.
				If MoveActive = True Or UGBCustomize.Visible = False Then
					Exit Sub
				End If
				Try
					MouseStartX = e.X
					MouseStartY = e.Y
				Catch ex As Exception

				End Try

				MoveActive = True

		End Select
	End Sub

	Private Sub UBModifyField_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBModifyField.Click
		'updates the text in the label to show the correct text
		Try
			If MyCurrentLabelIndex >= 0 Then
				' The edited caption is applied before every update, so a pending rename goes
				' through with a move too.
				deLabels.Item(MyCurrentLabelIndex).DataCap.Text = UTELabel.Text

				UpdateDataEntry("P", MyCurrentRow, MyCurrentRec, 0, 0, 0, 0)
			End If

		Catch ex As Exception
			' On failure the selection is cleared. The buttons then do nothing until a label is
			' picked again.
			MyCurrentLabelIndex = -1
		End Try


	End Sub

	Private Sub UBMoveCloser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBMoveCloser.Click
		'updates the text in the label to show the correct text
		Try
			If MyCurrentLabelIndex >= 0 Then
				deLabels.Item(MyCurrentLabelIndex).DataCap.Text = UTELabel.Text

				UpdateDataEntry("C", MyCurrentRow, MyCurrentRec, 0, 0, 0, 0)

			End If

		Catch ex As Exception
			MyCurrentLabelIndex = -1
		End Try

	End Sub

	Private Sub UBMoveAway_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBMoveAway.Click
		Try
			If MyCurrentLabelIndex >= 0 Then
				deLabels.Item(MyCurrentLabelIndex).DataCap.Text = UTELabel.Text

				UpdateDataEntry("A", MyCurrentRow, MyCurrentRec, 0, 0, 0, 0)

			End If

		Catch ex As Exception
			MyCurrentLabelIndex = -1
		End Try

	End Sub

	Private Sub UBMoveTab_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBMoveTab.Click
		'save the changes to the db and then reset anything modified in the screen
		Try
			Select Case UOptTab.CheckedIndex
				Case 0
					' The entry box and its label are reparented together so both always end up on
					' the same tab. Index 0 to 5 maps to UGB0 to UGB5.
					deFields.Item(MyCurrentLabelIndex).DataEntry.Parent = UGB0
					deLabels.Item(MyCurrentLabelIndex).DataCap.Parent = UGB0

				Case 1
					deFields.Item(MyCurrentLabelIndex).DataEntry.Parent = UGB1
					deLabels.Item(MyCurrentLabelIndex).DataCap.Parent = UGB1

				Case 2
					deFields.Item(MyCurrentLabelIndex).DataEntry.Parent = UGB2
					deLabels.Item(MyCurrentLabelIndex).DataCap.Parent = UGB2

				Case 3
					deFields.Item(MyCurrentLabelIndex).DataEntry.Parent = UGB3
					deLabels.Item(MyCurrentLabelIndex).DataCap.Parent = UGB3

				Case 4
					deFields.Item(MyCurrentLabelIndex).DataEntry.Parent = UGB4
					deLabels.Item(MyCurrentLabelIndex).DataCap.Parent = UGB4

				Case 5
					deFields.Item(MyCurrentLabelIndex).DataEntry.Parent = UGB5
					deLabels.Item(MyCurrentLabelIndex).DataCap.Parent = UGB5


			End Select


			' This is in the same Try as the reparenting. If nothing is selected (index -1), the
			' failure also skips the save.
			UpdateDataEntry("T", MyCurrentRow, MyCurrentRec, 0, 0, 0, 0)


		Catch ex As Exception

		End Try


	End Sub
End Class
