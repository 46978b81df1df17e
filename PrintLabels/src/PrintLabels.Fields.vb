' Lets the user lay out the fields of a print label and keeps the screen in step with the stored
' record. The form buttons add, resize, delete, restyle or recolor a field in the per-field arrays
' of V8LabelRecord. After each change the whole record is saved through DBFilePutLabel, keyed by
' column 1 of the selected style row. LoadObject then rebuilds every on-screen caption from that
' record. Positions and sizes are stored in inches and turned into pixels with gblDesignScaleX/Y,
' so ComputeDesignScale must run before any caption is placed. gblCurrentField picks the field's
' slot in the record, and gblCFieldIndex picks its caption in deLabels.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports System.Drawing
Imports Db = DBSupportV8.DBModuleV8
Imports DBSupportV8.DBModuleV8
Partial Public Class PrintLabels
    Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' The branch is chosen by the clicked button's Text, not by which control raised the event. A
    ''' caption that matches none of the strings only reloads the captions.
    ''' </summary>
    Private Sub cmdAddObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBDeleteObject.Click, UBModifyObject.Click, UBAddObject.Click, UBFont.Click, UBColor.Click
        'UPGRADE_WARNING: Couldn't resolve default property of object sender. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Dim ans As Object
        Try
            'UPGRADE_WARNING: Couldn't resolve default property of object sender.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ans = sender.Text
            If ans = "Add Object" Then
                AddPrintField()
            ElseIf ans = "Modify Object" Then
                ' A negative gblCurrentField means no field is selected, so the branch stops
                ' before LoadObject runs.
                If gblCurrentField < 0 Then
                    MsgBox("You must select a field to modify!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ' Zero sizes are replaced with 2 inches wide and 1 inch high, and the defaults are
                ' written back to the controls so the form shows them.
                If UNEFieldWidth.Value = 0 Then UNEFieldWidth.Value = 2
                If UNEFieldHeight.Value = 0 Then UNEFieldHeight.Value = 1
                ' Inches are converted to pixels by the design scale. For example, 2 inches at 80
                ' pixels per inch gives 160 pixels.
                deLabels(gblCFieldIndex).DataCap.Width = UNEFieldWidth.Value * gblDesignScaleX
                deLabels(gblCFieldIndex).DataCap.Height = UNEFieldHeight.Value * gblDesignScaleY
                If UCEIncludeLabel.Checked = True Then
                    V8LabelRecord.RepFieldIncludeLabel(gblCurrentField) = True
                    ' With the label included, a caption "City" is shown as "City: (City)".
                    ' Without it, it is shown as "(City)".
                    deLabels(gblCFieldIndex).DataCap.Text = Trim(V8LabelRecord.RepPLCap(gblCurrentField)) & ": (" & Trim(V8LabelRecord.RepPLCap(gblCurrentField)) & ")"
                Else
                    V8LabelRecord.RepFieldIncludeLabel(gblCurrentField) = False
                    deLabels(gblCFieldIndex).DataCap.Text = "(" & Trim(V8LabelRecord.RepPLCap(gblCurrentField)) & ")"
                End If
                V8LabelRecord.RepFieldWidth(gblCurrentField) = UNEFieldWidth.Value
                V8LabelRecord.RepFieldHeight(gblCurrentField) = UNEFieldHeight.Value
                ' The whole record is saved, not just this field, under the key taken from the
                ' selected style row.
                V8LabelDB.DBFilePutLabel(UDSStyleNames.Rows(UCStyleName.SelectedIndex).GetCellValue(1), V8LabelRecord)
            ElseIf ans = "Delete Object" Then
                If gblCurrentField < 0 Then
                    MsgBox("You must select a field to modify!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                DeletePrintField()
            ElseIf ans = "Change Font" Then
                If gblCurrentField < 0 Then
                    MsgBox("You must select a field to modify!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ' Cancelling the dialog leaves both the record and the screen unchanged.
                If FontDialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
                V8LabelRecord.RepFieldFont(gblCurrentField) = FontDialog.Font.Name
                ' CInt rounds the point size to a whole number, so 10.5 is stored as 10. Because
                ' LoadObject rebuilds from the record at the end, the stored, rounded size is what
                ' finally appears.
                V8LabelRecord.RepFieldFontSize(gblCurrentField) = CInt(FontDialog.Font.Size)
                V8LabelRecord.RepFieldFontBold(gblCurrentField) = FontDialog.Font.Bold
                V8LabelRecord.RepFieldFontItalic(gblCurrentField) = FontDialog.Font.Italic
                V8LabelDB.DBFilePutLabel(UDSStyleNames.Rows(UCStyleName.SelectedIndex).GetCellValue(1), V8LabelRecord)
                ' Only the name, size, bold and italic are kept in the record. Any other style
                ' flag chosen here disappears when LoadObject rebuilds the captions.
                Dim newFont As New Font(FontDialog.Font.Name, FontDialog.Font.Size, FontDialog.Font.Style)
                deLabels(gblCFieldIndex).DataCap.Font = newFont
            ElseIf ans = "Change Color" Then
                If gblCurrentField < 0 Then
                    MsgBox("You must select a field to modify!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                If ColorDialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
                ' The color is stored as a packed ARGB integer. LoadObject turns it back into a
                ' color with Color.FromArgb.
                V8LabelRecord.RepFieldFontColor(gblCurrentField) = ColorDialog.Color.ToArgb
                V8LabelDB.DBFilePutLabel(UDSStyleNames.Rows(UCStyleName.SelectedIndex).GetCellValue(1), V8LabelRecord)
                deLabels(gblCFieldIndex).DataCap.ForeColor = ColorDialog.Color
            Else
                'DO NOTHING!
            End If
            ' Every branch that finishes normally ends here, so the screen is redrawn from the
            ' saved record rather than from the direct caption edits above.
            LoadObject()
        Catch excep As Exception
            ' Any failure, including one from the database save, is shown as a message and not
            ' rethrown.
            MsgBox(excep.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ' Load all the Objects on label form....
    Public Sub LoadObject()
        ' Exceptions are swallowed silently, so a failure partway through leaves only some
        ' captions or pictures rebuilt.
        Try
            Dim i As Integer
            Dim label As DataLabel
            ' Old captions are disposed before the collection is cleared, which also removes them
            ' from the design area.
            For Each label In deLabels
                label.DataCap.Dispose()
            Next label
            deLabels.Clear()
            ' The scale is recomputed first because every position below is multiplied by it.
            ComputeDesignScale()
            'Display Page Size (Height, Width):
            UGBTop.Text = "   <  -------  " & Format(UNEWidth.Value, "") & " inches  ------   >"
            UGBLeft.Text = "^      " & Format(UNEHt.Value, "") & "    inches"
            ' Record fields are numbered from 1 to RepNumFields. A count of zero draws no
            ' captions.
            For i = 1 To V8LabelRecord.RepNumFields
                Dim myTempLabel As New DataLabel()
                Dim newFont As Font
                Dim newStyle As FontStyle
                Dim iFldNum As Integer
                Dim iLocalStyle As Short
                ' The collection is empty at the start, so the key matches the record index. Field
                ' 1 is keyed "001".
                iFldNum = deLabels.Count + 1
                ' The sum follows FontStyle values: bold adds 1 and italic adds 2, so bold italic
                ' gives 3.
                iLocalStyle = 0
                If (V8LabelRecord.RepFieldFontBold(i)) Then
                    iLocalStyle = iLocalStyle + 1
                End If
                If (V8LabelRecord.RepFieldFontItalic(i)) Then
                    iLocalStyle = iLocalStyle + 2
                End If
                ' A size of zero is treated as a field with no font set. Defaults are written into
                ' the in-memory record, and the style is reset because the bold and italic flags
                ' read above no longer apply.
                If V8LabelRecord.RepFieldFontSize(i) = 0 Then
                    V8LabelRecord.RepFieldFont(i) = "Times New Roman"
                    V8LabelRecord.RepFieldFontSize(i) = 10
                    V8LabelRecord.RepFieldFontBold(i) = False
                    V8LabelRecord.RepFieldFontItalic(i) = False
                    V8LabelRecord.RepFieldFontSize(i) = 10
                    V8LabelRecord.RepFieldFontColor(i) = Color.Black.ToArgb
                    iLocalStyle = 0
                End If
                ' Assigning the Short to the FontStyle enum relies on Option Strict being Off.
                newStyle = iLocalStyle
                newFont = New Font(Trim(V8LabelRecord.RepFieldFont(i)), V8LabelRecord.RepFieldFontSize(i), newStyle)
                myTempLabel.MyType = "Label"
                With myTempLabel.DataCap
                    .BackColor = System.Drawing.Color.BlanchedAlmond
                    .ForeColor = System.Drawing.Color.FromArgb(V8LabelRecord.RepFieldFontColor(i))
                    .Visible = True
                    If V8LabelRecord.RepFieldIncludeLabel(i) = True Then
                        .Text = Trim(V8LabelRecord.RepPLCap(i)) & ": (" & Trim(V8LabelRecord.RepPLCap(i)) & ")"
                    Else
                        .Text = "(" & Trim(V8LabelRecord.RepPLCap(i)) & ")"
                    End If
                    .Font = newFont
                    ' The stored upper-left corner and size are in inches and are scaled to pixels
                    ' inside pbDesignArea.
                    .Left = V8LabelRecord.RepFieldULX(i) * gblDesignScaleX
                    .Top = V8LabelRecord.RepFieldULY(i) * gblDesignScaleY
                    .Width = V8LabelRecord.RepFieldWidth(i) * gblDesignScaleX
                    .Height = V8LabelRecord.RepFieldHeight(i) * gblDesignScaleY
                    .Parent = pbDesignArea
                    ' The tag is "LA" plus the trimmed caption, so two fields with the same
                    ' caption get the same tag.
                    .Tag = "LA" & Trim(V8LabelRecord.RepPLCap(i))
                End With
                ' Each caption reports mouse down, move and up to the form's shared handlers.
                AddHandler myTempLabel.DataCap.MouseDown, New MouseEventHandler(AddressOf OnDataClickDown)
                AddHandler myTempLabel.DataCap.MouseUp, New MouseEventHandler(AddressOf OnDataClickUp)
                AddHandler myTempLabel.DataCap.MouseMove, New MouseEventHandler(AddressOf OnDataClickMove)
                deLabels.Add(myTempLabel, Format(iFldNum, "000"))
            Next i
            ' Each LSPic row holds left, top, width and height in inches in columns 0 to 3. A
            ' width of zero hides that picture.
            If V8LabelRecord.LSPic(0, 2) <> 0 Then
                pbPicture0.Tag = "IM0"
                pbPicture0.Visible = True
                pbPicture0.Left = V8LabelRecord.LSPic(0, 0) * gblDesignScaleX
                pbPicture0.Visible = True
                pbPicture0.Top = V8LabelRecord.LSPic(0, 1) * gblDesignScaleY
                pbPicture0.Visible = True
                pbPicture0.Width = V8LabelRecord.LSPic(0, 2) * gblDesignScaleX
                pbPicture0.Visible = True
                pbPicture0.Height = V8LabelRecord.LSPic(0, 3) * gblDesignScaleY
            Else
                pbPicture0.Visible = False
            End If
            ' The second picture follows the same rule, using row 1 of LSPic.
            If V8LabelRecord.LSPic(1, 2) <> 0 Then
                pbPicture1.Tag = "IM1"
                pbPicture1.Visible = True
                pbPicture1.Left = V8LabelRecord.LSPic(1, 0) * gblDesignScaleX
                pbPicture1.Visible = True
                pbPicture1.Top = V8LabelRecord.LSPic(1, 1) * gblDesignScaleY
                pbPicture1.Visible = True
                pbPicture1.Width = V8LabelRecord.LSPic(1, 2) * gblDesignScaleX
                pbPicture1.Visible = True
                pbPicture1.Height = V8LabelRecord.LSPic(1, 3) * gblDesignScaleY
            Else
                pbPicture1.Visible = False
            End If
            ' The third picture follows the same rule, using row 2 of LSPic.
            If V8LabelRecord.LSPic(2, 2) <> 0 Then
                pbPicture2.Tag = "IM2"
                pbPicture2.Visible = True
                pbPicture2.Left = V8LabelRecord.LSPic(2, 0) * gblDesignScaleX
                pbPicture2.Visible = True
                pbPicture2.Top = V8LabelRecord.LSPic(2, 1) * gblDesignScaleY
                pbPicture2.Visible = True
                pbPicture2.Width = V8LabelRecord.LSPic(2, 2) * gblDesignScaleX
                pbPicture2.Visible = True
                pbPicture2.Height = V8LabelRecord.LSPic(2, 3) * gblDesignScaleY
            Else
                pbPicture2.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds an unscaled caption from the V8CollDefRecord CSRT values and adds it to deLabels. Its
    ''' number comes from deFields.Count, so with three entries it is tagged "DF0004" and keyed
    ''' "004". Errors are swallowed.
    ''' </summary>
    Private Sub AddFieldToTab()
        ' ADD FIELD TO TAB OR TAB STRIP.....
        Try
            Dim iFLaNum As Long
            Dim myTempLabel As DataLabel
            iFLaNum = deFields.Count + 1
            myTempLabel = New DataLabel()
            With myTempLabel.DataCap
                .Visible = True
                .Width = V8CollDefRecord.CSRTW
                .Height = V8CollDefRecord.CSRTH
                .Left = V8CollDefRecord.CSRTL
                .Top = V8CollDefRecord.CSRTT
                .Tag = "DF" & Format(iFLaNum, "0000")
                myTempLabel.MyType = "DATAFIELD"
                myTempLabel.MyID = iFLaNum
                .Enabled = True
                ' This caption is parented to pbDesignBack, not pbDesignArea, so its coordinates
                ' are relative to the outer panel.
                .Parent = pbDesignBack
            End With
            deLabels.Add(myTempLabel, Format(iFLaNum, "000"))
            AddHandler myTempLabel.DataCap.MouseDown, New MouseEventHandler(AddressOf OnDataClickDown)
            AddHandler myTempLabel.DataCap.MouseUp, New MouseEventHandler(AddressOf OnDataClickUp)
            AddHandler myTempLabel.DataCap.MouseMove, New MouseEventHandler(AddressOf OnDataClickMove)
        Catch ex As Exception
        End Try
    End Sub

    ' DETERMINES DESIGN SCALE BASED ON SIZE OF LABEL....
    Public Sub ComputeDesignScale()
        ' The scale is pixels per inch, taken as one eighth of pbDesignBack's width. Both axes use
        ' it, so an inch is the same length across and down.
        Try
            ' ONE EIGHT OF THE DESIGN AREA REPRESENTS ONE INCH IN THE REAL WORLD....
            pbDesignArea.Width = V8LabelRecord.LSWidth * (pbDesignBack.Width / 8)
            ' Example: with a back panel 640 pixels wide the scale is 80, so a 4 by 2 inch label
            ' gives a 320 by 160 pixel design area.
            pbDesignArea.Height = V8LabelRecord.LSHeight * (pbDesignBack.Width / 8)
            ' The vertical scroll bar appears only when the design area is at least as tall as the
            ' back panel.
            If pbDesignBack.Height > pbDesignArea.Height Then
                UScrollV.Visible = False
            Else
                UScrollV.Visible = True
            End If
            gblDesignScaleX = (pbDesignBack.Width / 8)
            gblDesignScaleY = gblDesignScaleX
        Catch ex As Exception
        End Try
    End Sub

    ' ADDS A FIELD TO THE LABEL FORMAT.....
    Public Sub AddPrintField()
        'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC0962FB6D"'
        Dim newFont As New Font("Times New Roman", 10, FontStyle.Regular)
        ' Errors are reported in a message box rather than swallowed.
        Try
            ' The count is raised first and rolled back if it passes 64, so fields occupy slots 1
            ' to 64 at most.
            V8LabelRecord.RepNumFields = V8LabelRecord.RepNumFields + 1
            If V8LabelRecord.RepNumFields > 64 Then
                V8LabelRecord.RepNumFields = V8LabelRecord.RepNumFields - 1
                MsgBox("You may only add 64 objects to each report!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If UNEFieldWidth.Value = 0 Then UNEFieldWidth.Value = 2
            If UNEFieldHeight.Value = 0 Then UNEFieldHeight.Value = 1
            V8LabelRecord.RepPLCap(V8LabelRecord.RepNumFields) = UCEFieldNames.Text
            ' A negative index from GetIndexes marks the field as unassigned (RepAsgField 0),
            ' otherwise it is marked assigned (1).
            V8LabelRecord.RepPLIndex(V8LabelRecord.RepNumFields) = V8CollDef.GetIndexes(Trim(UCEFieldNames.Text))
            If V8LabelRecord.RepPLIndex(V8LabelRecord.RepNumFields) < 0 Then
                V8LabelRecord.RepAsgField(V8LabelRecord.RepNumFields) = 0
            Else
                V8LabelRecord.RepAsgField(V8LabelRecord.RepNumFields) = 1
            End If
            ' IndexFieldType is read right after GetIndexes is called for the same caption.
            V8LabelRecord.RepPLFType(V8LabelRecord.RepNumFields) = V8CollDef.IndexFieldType
            ' A new field starts at 40 percent of the label's width and height. On a 4 by 2 inch
            ' label it starts at 1.6 by 0.8 inches.
            V8LabelRecord.RepFieldULX(V8LabelRecord.RepNumFields) = 0.4 * UNEWidth.Value
            V8LabelRecord.RepFieldULY(V8LabelRecord.RepNumFields) = 0.4 * UNEHt.Value
            V8LabelRecord.RepFieldHeight(V8LabelRecord.RepNumFields) = UNEFieldHeight.Value
            V8LabelRecord.RepFieldWidth(V8LabelRecord.RepNumFields) = UNEFieldWidth.Value
            Dim myTempLabel As New DataLabel()
            V8LabelRecord.RepFieldFont(V8LabelRecord.RepNumFields) = "Times New Roman"
            V8LabelRecord.RepFieldFontSize(V8LabelRecord.RepNumFields) = 10
            V8LabelRecord.RepFieldFontBold(V8LabelRecord.RepNumFields) = False
            V8LabelRecord.RepFieldFontItalic(V8LabelRecord.RepNumFields) = False
            V8LabelRecord.RepFieldFontColor(V8LabelRecord.RepNumFields) = Color.Black.ToArgb
            ' The record is saved before the caption is built and again after it is added. A
            ' failure in between still leaves the new field stored.
            V8LabelDB.DBFilePutLabel(UDSStyleNames.Rows(UCStyleName.SelectedIndex).GetCellValue(1), V8LabelRecord)
            myTempLabel.DataCap.Font = newFont
            myTempLabel.MyType = "Label"
            With myTempLabel.DataCap
                .Font = newFont
                .BackColor = System.Drawing.Color.BlanchedAlmond
                .ForeColor = System.Drawing.Color.Black
                .Visible = True
                If UCEIncludeLabel.Checked = True Then
                    V8LabelRecord.RepFieldIncludeLabel(V8LabelRecord.RepNumFields) = True
                    .Text = Trim(V8LabelRecord.RepPLCap(V8LabelRecord.RepNumFields)) & ": (" & Trim(V8LabelRecord.RepPLCap(V8LabelRecord.RepNumFields)) & ")"
                Else
                    V8LabelRecord.RepFieldIncludeLabel(V8LabelRecord.RepNumFields) = False
                    .Text = "(" & Trim(V8LabelRecord.RepPLCap(V8LabelRecord.RepNumFields)) & ")"
                End If
                .Left = V8LabelRecord.RepFieldULX(V8LabelRecord.RepNumFields) * gblDesignScaleX
                .Top = V8LabelRecord.RepFieldULY(V8LabelRecord.RepNumFields) * gblDesignScaleY
                .Width = V8LabelRecord.RepFieldWidth(V8LabelRecord.RepNumFields) * gblDesignScaleX
                .Height = V8LabelRecord.RepFieldHeight(V8LabelRecord.RepNumFields) * gblDesignScaleY
                .Parent = pbDesignArea
                .Tag = "LA" & Trim(V8LabelRecord.RepPLCap(V8LabelRecord.RepNumFields))
            End With
            AddHandler myTempLabel.DataCap.MouseDown, New MouseEventHandler(AddressOf OnDataClickDown)
            AddHandler myTempLabel.DataCap.MouseUp, New MouseEventHandler(AddressOf OnDataClickUp)
            AddHandler myTempLabel.DataCap.MouseMove, New MouseEventHandler(AddressOf OnDataClickMove)
            Dim iFldNum As Integer
            iFldNum = deLabels.Count + 1
            ' The key is the next position in deLabels, formatted with three digits.
            deLabels.Add(myTempLabel, Format(iFldNum, "000"))
            V8LabelDB.DBFilePutLabel(UDSStyleNames.Rows(UCStyleName.SelectedIndex).GetCellValue(1), V8LabelRecord)
        Catch ex As Exception
            MsgBox("Unable to add the field: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ' Deletes A Print Field from the database...
    Public Sub DeletePrintField()
        Try
            Dim i As Integer
            ' Every field after the selected one moves down one slot. With 5 fields and field 2
            ' deleted, 3 moves to 2, 4 to 3 and 5 to 4. Deleting the last field runs no
            ' iterations.
            For i = gblCurrentField + 1 To V8LabelRecord.RepNumFields
                V8LabelRecord.RepPLCap(i - 1) = V8LabelRecord.RepPLCap(i)
                V8LabelRecord.RepAsgField(i - 1) = V8LabelRecord.RepAsgField(i)
                V8LabelRecord.RepPLFType(i - 1) = V8LabelRecord.RepPLFType(i)
                V8LabelRecord.RepPLIndex(i - 1) = V8LabelRecord.RepPLIndex(i)
                V8LabelRecord.RepPLLength(i - 1) = V8LabelRecord.RepPLLength(i)
                V8LabelRecord.RepFieldULX(i - 1) = V8LabelRecord.RepFieldULX(i)
                V8LabelRecord.RepFieldULY(i - 1) = V8LabelRecord.RepFieldULY(i)
                V8LabelRecord.RepFieldFont(i - 1) = V8LabelRecord.RepFieldFont(i)
                V8LabelRecord.RepFieldFontSize(i - 1) = V8LabelRecord.RepFieldFontSize(i)
                V8LabelRecord.RepFieldFontBold(i - 1) = V8LabelRecord.RepFieldFontBold(i)
                V8LabelRecord.RepFieldFontItalic(i - 1) = V8LabelRecord.RepFieldFontItalic(i)
                V8LabelRecord.RepFieldHeight(i - 1) = V8LabelRecord.RepFieldHeight(i)
                V8LabelRecord.RepFieldWidth(i - 1) = V8LabelRecord.RepFieldWidth(i)
                V8LabelRecord.RepFieldIncludeLabel(i - 1) = V8LabelRecord.RepFieldIncludeLabel(i)
                V8LabelRecord.RepFieldFontColor(i - 1) = V8LabelRecord.RepFieldFontColor(i)
                V8LabelRecord.RepFieldChars(i - 1) = V8LabelRecord.RepFieldChars(i)
            Next i
            ' Lowering the count drops the old last slot, which still holds a copy of the field
            ' that moved down.
            V8LabelRecord.RepNumFields = V8LabelRecord.RepNumFields - 1
            V8LabelDB.DBFilePutLabel(UDSStyleNames.Rows(UCStyleName.SelectedIndex).GetCellValue(1), V8LabelRecord)
            ' Only the deleted caption is disposed here. The click handler's LoadObject rebuilds
            ' the rest from the shifted record.
            deLabels(gblCFieldIndex).DataCap.Dispose()
        Catch ex As Exception
            MsgBox("Unable to delete the field: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
