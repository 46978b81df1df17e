' Builds a scaled on-screen preview of a label sheet, and lets the user drag field and picture
' boxes on a design surface, writing their positions back into the shared V8LabelRecord and the
' style database. DrawPageView rebuilds the dePages collection of bordered boxes from the record's
' page size, offsets and spacing, fitted into gblMaxPageWidth by gblMaxPageHeight with one uniform
' scale. The three mouse handlers share MouseStartX, MouseStartY and MoveActive: a press records
' the grab point and sets the flag, a move shifts the control on a 5-pixel grid, and a release
' converts the position back to record units, fills the editors and saves the record. The button
' handler applies paper, layout, picture and name edits, adds or deletes styles, and then reloads
' the style list. Option Strict Off is required because the handlers read Left, Top and Tag from
' sender, which is typed as Object.
Option Strict Off
Imports DisplayWin.DataImage
Imports DBSupportV8
Imports DisplayWin
Partial Public Class PrintLabels
    Inherits DisplayWin.DisplayWin
    '
    '**********************************************************
    '
    '
    '****************************************************
    '****************************************************

    '
    '**********************************************************

    '****************************************************


#Region " Code to Draw Page "
    '*************************************************************************************************
    Public Sub DrawPageView()
        '----------------------------------------------------------------
        Dim lbl3Col As Integer
        Dim lbl3Row As Integer
        Dim lblCount As Integer
        '----------------------------------------------------------------
        Dim hldRowDelta As Double
        Dim hldColDelta As Double
        Dim hldPLX As Double
        Dim hldPLY As Double
        Dim hldBaseX As Double
        Dim hldBaseY As Double
        Dim hldScaleX As Double
        Dim hldScaleY As Double
        Dim hldFormat As DataImage
        '----------------------------------------------------------------
        Try
            ' Each old box is disposed before the collection is cleared, so the controls parented
            ' to pbPageUse are removed from it rather than left on screen.
            For Each hldFormat In dePages
                hldFormat.DataImageBox.Dispose()
            Next
            dePages.Clear()

            '----------------------------------------------------------------
            hldBaseX = V8LabelRecord.LSPageWidth        ' get actal page width
            hldBaseY = V8LabelRecord.LSPageHeight       ' get actual page height
            ' The smaller of the two factors is used on both axes to keep the page's aspect ratio.
            ' For example, an 8.5 by 11 page with a 425 by 440 maximum gives 50 and 40, so 40 is
            ' used and pbPageUse becomes 340 by 440. A zero page size makes CInt overflow below,
            ' and the exception ends drawing.
            hldScaleX = gblMaxPageWidth / hldBaseX      ' get page x view scaling factor
            hldScaleY = gblMaxPageHeight / hldBaseY  ' get page y view scaling factor
            If hldScaleX > hldScaleY Then               ' use lesser scaling factor
                hldScaleX = hldScaleY
            Else
                hldScaleY = hldScaleX
            End If
            pbPageUse.Width = CInt(hldBaseX * hldScaleX)      ' assign width of page gui
            pbPageUse.Height = CInt(hldBaseY * hldScaleY)      ' assign height of page gui
            '----------------------------------------------------------------
            If V8LabelRecord.LSRowDelta = 0 Then        ' if v8 style then assign height
                hldRowDelta = V8LabelRecord.LSHeight
            Else                                        ' otherwise assign true row space
                hldRowDelta = V8LabelRecord.LSRowDelta
            End If
            If V8LabelRecord.LSColDelta = 0 Then        ' if v8 style then assign width
                hldColDelta = V8LabelRecord.LSWidth
            Else                                        ' otherwise assign true column space
                hldColDelta = V8LabelRecord.LSColDelta
            End If                                      ' now draw labels
            ' The row and column counts come from the UNERows and UNEColumns editors, not from
            ' LSRows and LSCols. The preview therefore reflects counts that have not been saved
            ' yet, while offsets and sizes come from the record.
            For lbl3Row = 1 To UNERows.Value
                hldPLY = (V8LabelRecord.LSTopOff + (lbl3Row - 1) * hldRowDelta) * hldScaleY
                For lbl3Col = 1 To UNEColumns.Value
                    hldPLX = (V8LabelRecord.LSLeftOff + (lbl3Col - 1) * hldColDelta) * hldScaleX
                    ' The collection was emptied above, so keys run "001", "002" and so on in
                    ' row-major order. Row 2, column 1 of a three-column sheet is "004".
                    lblCount = dePages.Count + 1
                    Dim p1 As New DataImage
                    With p1
                        .MyType = "ImageBox"
                        With .DataImageBox
                            .BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
                            .BorderShadowColor = Color.DeepSkyBlue
                            .Parent = pbPageUse
                            .BackColor = Color.White
                            .Visible = True
                            .Top = CInt(hldPLY)
                            .Left = CInt(hldPLX)
                            ' Box size uses the label width and height rather than the pitch, so a
                            ' pitch larger than the label shows as a gap between boxes.
                            .Height = CInt(V8LabelRecord.LSHeight * hldScaleY)
                            .Width = CInt(V8LabelRecord.LSWidth * hldScaleX)
                        End With
                    End With
                    dePages.Add(p1, Format(lblCount, "000"))
                Next
            Next
            '----------------------------------------------------------------
        Catch ep As Exception
        End Try
        ' Any exception ends drawing, and the boxes added up to that point stay in place.
        Exit Sub
        '-----------------------------------------------------------------------
    End Sub

    Public Sub OnDataClickMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pbPicture2.MouseMove, pbPicture1.MouseMove, pbPicture0.MouseMove
        If Not MoveActive Then Exit Sub
        Try
            If e.Button = MouseButtons.Left Then
                ' e.X and e.Y are relative to the dragged control, so their distance from the grab
                ' point is how far the control must shift. Moves of up to 4 pixels on both axes
                ' are ignored, so a plain click does not nudge the box.
                If (e.X - MouseStartX > 4) Or (MouseStartX - e.X > 4) Or (e.Y - MouseStartY > 4) Or (MouseStartY - e.Y > 4) Then
                    ' The new position is snapped down to a multiple of 5: Left 52 with a 9-pixel
                    ' move gives 61 - 1 = 60. VB's Mod keeps the sign, so a raw -3 snaps to 0 and
                    ' is allowed, while -7 snaps to -5 and the move is dropped. Both axes are
                    ' checked before either is assigned, so the box never moves on only one axis.
                    If sender.Left + e.X - MouseStartX - (sender.Left + e.X - MouseStartX) Mod 5 < 0 Then
                        Exit Sub
                    End If
                    If sender.Top + e.Y - MouseStartY - (sender.Top + e.Y - MouseStartY) Mod 5 < 0 Then
                        Exit Sub
                    End If
                    sender.Left = sender.Left + e.X - MouseStartX - (sender.Left + e.X - MouseStartX) Mod 5
                    sender.Top = sender.Top + e.Y - MouseStartY - (sender.Top + e.Y - MouseStartY) Mod 5
                End If
            End If
        Catch ep As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A second press during an active drag is ignored, so the grab point stays the one from the
    ''' first press.
    ''' </summary>
    Public Sub OnDataClickDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pbPicture2.MouseDown, pbPicture1.MouseDown, pbPicture0.MouseDown
        If MoveActive Then Exit Sub
        Try
            MouseStartX = e.X
            MouseStartY = e.Y
            MoveActive = True
        Catch ep As Exception
        End Try
    End Sub

    Public Sub OnDataClickUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pbPicture2.MouseUp, pbPicture1.MouseUp, pbPicture0.MouseUp
        Dim lbl3Idx As Integer
        Dim lbl3Name As String
        Dim IsValue As Boolean
        lbl3Name = sender.Tag
        ' The first two Tag characters select the kind of box. "LA" boxes carry the field caption
        ' from character 3 onward, and "IM" boxes are the picture boxes.
        Select Case Mid(lbl3Name, 1, 2)
            Case "LA"
                '-------------------------------------------------------
                Try
                    IsValue = False
                    For lbl3Idx = 1 To V8LabelRecord.RepNumFields
                        ' The first field whose trimmed caption equals the tag's caption wins, and
                        ' Exit For stops the search there.
                        If Trim(V8LabelRecord.RepPLCap(lbl3Idx)) = Mid(lbl3Name, 3, 99) Then
                            IsValue = True
                            UCEFieldNames.Text = Trim(V8LabelRecord.RepPLCap(lbl3Idx))
                            UNEFieldWidth.Value = V8LabelRecord.RepFieldWidth(lbl3Idx)
                            UNEFieldHeight.Value = V8LabelRecord.RepFieldHeight(lbl3Idx)
                            ' Pixel positions are divided by the design scale to get record units;
                            ' Top 120 with gblDesignScaleY 40 stores 3. The record is updated on
                            ' every release, but it is written to the file only while MoveActive
                            ' is set.
                            V8LabelRecord.RepFieldULY(lbl3Idx) = sender.Top / gblDesignScaleY
                            V8LabelRecord.RepFieldULX(lbl3Idx) = sender.Left / gblDesignScaleX
                            If V8LabelRecord.RepFieldIncludeLabel(lbl3Idx) Then
                                UCEIncludeLabel.Checked = True
                            Else
                                UCEIncludeLabel.Checked = False
                            End If
                            gblCurrentField = lbl3Idx
                            gblCFieldIndex = lbl3Idx
                            If MoveActive Then
                                If UCStyleName.SelectedIndex >= 0 Then
                                    ' Column 1 of the selected style row holds the record number
                                    ' put there by the list reload in cmdModStyle_Click.
                                    V8LabelDB.DBFilePutLabel(UDSStyleNames.Rows(UCStyleName.SelectedIndex).GetCellValue(1), V8LabelRecord)
                                End If
                            End If
                            Exit For
                        End If
                    Next
                    ' No matching caption leaves -1 in both current-field indexes, meaning no
                    ' field is selected.
                    If Not IsValue Then
                        gblCurrentField = -1
                        gblCFieldIndex = -1
                    End If
                Catch ep As Exception
                End Try
                '-------------------------------------------------------
            Case "IM"
                UNEPicTop.Value = sender.Top / gblDesignScaleY
                UNEPicLeft.Value = sender.Left / gblDesignScaleX
                UNEPicHeight.Value = sender.Height / gblDesignScaleY
                UNEPicWidth.Value = sender.Width / gblDesignScaleX
                ' Tag "IM1" maps to slot 1 and "IM2" to slot 2. Any other tag, including "IM0",
                ' falls to slot 0.
                Select Case sender.Tag
                    Case "IM1"
                        UOptPicture.CheckedIndex = 1
                    Case "IM2"
                        UOptPicture.CheckedIndex = 2
                    Case Else
                        UOptPicture.CheckedIndex = 0
                End Select
                If MoveActive Then
                    If UCStyleName.SelectedIndex >= 0 Then
                        ' Columns 0 to 3 of a picture slot are left, top, width and height. They
                        ' are kept the same in both LSPic and PicPars.
                        V8LabelRecord.LSPic(UOptPicture.CheckedIndex, 0) = UNEPicLeft.Value
                        V8LabelRecord.LSPic(UOptPicture.CheckedIndex, 1) = UNEPicTop.Value
                        V8LabelRecord.LSPic(UOptPicture.CheckedIndex, 2) = UNEPicWidth.Value
                        V8LabelRecord.LSPic(UOptPicture.CheckedIndex, 3) = UNEPicHeight.Value
                        PicPars(UOptPicture.CheckedIndex, 0) = UNEPicLeft.Value
                        PicPars(UOptPicture.CheckedIndex, 1) = UNEPicTop.Value
                        PicPars(UOptPicture.CheckedIndex, 2) = UNEPicWidth.Value
                        PicPars(UOptPicture.CheckedIndex, 3) = UNEPicHeight.Value
                        V8LabelDB.DBFilePutLabel(UDSStyleNames.Rows(UCStyleName.SelectedIndex).GetCellValue(1), V8LabelRecord)
                    End If
                End If
        End Select
        ' The flag is cleared after every release, whatever the tag, so the next press starts a
        ' new drag.
        MoveActive = False
        Exit Sub
    End Sub

    ''' <summary>
    ''' The action is chosen by the clicked button's caption text, so changing a caption changes
    ''' which branch runs.
    ''' </summary>
    Private Sub cmdModStyle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBDeleteStyle.Click, UBModifyStyle.Click, UBAddStyle.Click, UBModifySt.Click, UBPic.Click, UBPaperSize.Click
        Dim ReadRec As Integer
        Try
            Select Case sender.Text
                Case "Modify Paper Size"
                    ' Orientation is stored as 0 when the first page option is checked and as 1
                    ' otherwise. This branch exits without reloading the style list.
                    If UCStyleName.SelectedIndex >= 0 Then
                        If UOptPage.CheckedIndex = 0 Then
                            V8LabelRecord.RepOrientation = 0
                        Else
                            V8LabelRecord.RepOrientation = 1
                        End If
                        V8LabelRecord.LSPageWidth = UNEPageWidth.Value
                        V8LabelRecord.LSPageHeight = UNEPageHeight.Value
                        V8LabelDB.DBFilePutLabel(UDSStyleNames.Rows(UCStyleName.SelectedIndex).GetCellValue(1), V8LabelRecord)
                    End If
                    Exit Sub
                ' After saving, the preview is redrawn from the updated record before LoadObject
                ' runs. With no style selected, nothing is saved and control falls through to the
                ' list reload.
                Case "Modify Style"
                    If UCStyleName.SelectedIndex >= 0 Then
                        V8LabelRecord.LSCols = UNEColumns.Value
                        V8LabelRecord.LSRows = UNERows.Value
                        V8LabelRecord.LSLeftOff = UNEOffsetLeft.Value
                        V8LabelRecord.LSColDelta = UNESpaceColumn.Value
                        V8LabelRecord.LSRowDelta = UNESpaceRow.Value
                        V8LabelRecord.LSTopOff = UNEOffsetTop.Value
                        V8LabelRecord.LSWidth = UNEWidth.Value
                        V8LabelRecord.LSHeight = UNEHt.Value
                        V8LabelDB.DBFilePutLabel(UDSStyleNames.Rows(UCStyleName.SelectedIndex).GetCellValue(1), V8LabelRecord)
                        DrawPageView()
                        LoadObject()
                        Exit Sub
                    End If
                Case "Modify Picture"
                    If UCStyleName.SelectedIndex >= 0 Then
                        V8LabelRecord.LSPic(UOptPicture.CheckedIndex, 0) = UNEPicLeft.Value
                        V8LabelRecord.LSPic(UOptPicture.CheckedIndex, 1) = UNEPicTop.Value
                        V8LabelRecord.LSPic(UOptPicture.CheckedIndex, 2) = UNEPicWidth.Value
                        V8LabelRecord.LSPic(UOptPicture.CheckedIndex, 3) = UNEPicHeight.Value
                        PicPars(UOptPicture.CheckedIndex, 0) = UNEPicLeft.Value
                        PicPars(UOptPicture.CheckedIndex, 1) = UNEPicTop.Value
                        PicPars(UOptPicture.CheckedIndex, 2) = UNEPicWidth.Value
                        PicPars(UOptPicture.CheckedIndex, 3) = UNEPicHeight.Value
                        V8LabelDB.DBFilePutLabel(UDSStyleNames.Rows(UCStyleName.SelectedIndex).GetCellValue(1), V8LabelRecord)
                        Select Case UOptPicture.CheckedIndex
                            Case 0
                                ' A zero width in column 2 hides the picture box. Otherwise the
                                ' tag is reset to "IM" plus the slot number so that OnDataClickUp
                                ' maps the box back to the same slot.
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
                            Case 1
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
                            Case 2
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
                        End Select
                        Exit Sub
                    End If
                Case "Add Style"
                    SetButtons(False)
                    ' The new record is added with the layout currently held in V8LabelRecord and
                    ' the typed description.
                    V8LabelRecord.LSDesc = UTEStyleName.Text
                    V8LabelDB.AddRecLabel(V8LabelRecord)
                Case "Modify Style Name"
                    SetButtons(False)
                    V8LabelRecord.LSDesc = UTEStyleName.Text
                    If UCStyleName.SelectedIndex >= 0 Then
                        V8LabelDB.DBFilePutLabel(UDSStyleNames.Rows(UCStyleName.SelectedIndex).GetCellValue(1), V8LabelRecord)
                    End If
                Case "Delete Style"
                    SetButtons(False)
                    If UCStyleName.SelectedIndex >= 0 Then
                        V8LabelDB.DeleteRecLabel(UDSStyleNames.Rows(UCStyleName.SelectedIndex).GetCellValue(1))
                    End If
            End Select
            ' Records 0 to 2 are skipped, so only records from index 3 onward are listed as
            ' styles. Column 0 gets the trimmed description and column 1 the record number that
            ' the save and delete calls use.
            UDSStyleNames.Rows.Clear()
            For ReadRec = 3 To V8LabelDB.DBInfo.DBNumRecords - 1
                V8LabelDB.DBFileGetLabel(ReadRec)
                ' Each read is assigned to V8LabelRecord, so after the reload the working record
                ' is the last style in the file. It stays unchanged when the file has no records
                ' past index 2.
                V8LabelRecord = V8LabelDB.LabelFormatRec
                UDSStyleNames.Rows.Add()
                UDSStyleNames.Rows(UDSStyleNames.Rows.Count - 1).SetCellValue(0, Trim(V8LabelRecord.LSDesc))
                UDSStyleNames.Rows(UDSStyleNames.Rows.Count - 1).SetCellValue(1, ReadRec)
            Next
        Catch ep As Exception
        End Try
    End Sub
#End Region

End Class
