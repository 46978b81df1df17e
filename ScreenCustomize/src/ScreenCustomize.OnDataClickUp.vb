' Handles a mouse-up on a designer control and loads that control's settings into the editing
' panel. The handler reads the two-letter prefix and numeric index from the control's Tag, finds
' the matching deFields entry and its row in UDSCollectible, and copies position, size, caption,
' option selections and data type into the panel widgets. The handler updates the shared fields
' MyCurrentLabelIndex, MyCurrentRow and MyCurrentRec, which other handlers can read afterwards.
' When MoveActive is set, the new position is passed to UpdateDataEntry. MoveActive is then
' cleared on every exit path.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabControl

Partial Public Class ScreenCustomize
	Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' The sender's Tag must follow the pattern "XXnnnn": two letters pick the control kind and up
    ''' to four characters after them give the deFields index. For example, a Tag of "LA0012"
    ''' selects the label branch with index 12.
    ''' </summary>
    Public Sub OnDataClickUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim Key As String
        Dim CurrentDataEntry As Integer
        Dim a As Integer
        Dim j As Integer
        Dim tmpStr As String
        Dim CELink As Integer
        Dim CEObject As Integer
        Dim MyName As String

        Key = CStr(sender.Tag)

        ' The panel is reset before branching so that fields from the previous selection do not
        ' carry over. Only the "IM" branch reverses the two button states set here.
        UCComboNames.Text = ""
        UBChangePic.Enabled = False
        UBModifyField.Enabled = True

        Select Case Mid(Key, 1, 2)
            Case "LA"
                ' For a label, the height box is cleared but left enabled. The width is taken from
                ' the paired data-entry control rather than from the label.
                UTEPicTop.Text = Format(sender.Top, "General Number")
                UTEPicLeft.Text = Format(sender.Left, "General Number")
                UTEPicHeight.Text = ""
                UTEPicHeight.Enabled = True
                UTEPicWidth.Enabled = True
                UTEPicTop.Enabled = True
                UTEPicLeft.Enabled = True
                UTELabel.Text = Trim(sender.Text)
                ' Mid takes at most four characters after the prefix, so indices above 9999 cannot
                ' be encoded in a Tag.
                CurrentDataEntry = Val(Format(Mid(Key, 3, 4), "General Number"))
                UTEPicWidth.Text = deFields(CurrentDataEntry).DataEntry.Width
                MyCurrentLabelIndex = CurrentDataEntry
                MyCurrentRow = deFields(CurrentDataEntry).MyRecord
                ' The row index from deFields is range-checked before its Tag is read. Without a
                ' match, MyCurrentRec keeps the value from an earlier click.
                If MyCurrentRow >= 0 And MyCurrentRow < UDSCollectible.Rows.Count Then
                    MyCurrentRec = UDSCollectible.Rows(MyCurrentRow).Tag
                End If
                If MoveActive Then
                    ' A label reports its own new Top/Left together with the Top/Left of its
                    ' data-entry control, so UpdateDataEntry receives both positions.
                    UpdateDataEntry("L", MyCurrentRow, MyCurrentRec, sender.Top, sender.Left, deFields(CurrentDataEntry).DataEntry.Top, deFields(CurrentDataEntry).DataEntry.Left)
                End If

                ' If any lookup in this block fails, for example an out-of-range row or a cell
                ' value that is not a valid item index, the rest of the block is skipped silently.
                ' The widgets after the failing line then keep their previous values.
                Try
                    ' The cell values in columns 24 and 16 are used directly as item indices into
                    ' the option sets.
                    UOptSort.CheckedItem = UOptSort.Items(UDSCollectible.Rows(MyCurrentRow).GetCellValue(24))
                    UOptDisplayFormat.CheckedItem = UOptDisplayFormat.Items(UDSCollectible.Rows(MyCurrentRow).GetCellValue(16))
                    UCEOp1.Text = UDSCollectible.Rows(MyCurrentRow).GetCellValue(32)
                    UCEOp2.Text = UDSCollectible.Rows(MyCurrentRow).GetCellValue(33)
                    UCEOp3.Text = UDSCollectible.Rows(MyCurrentRow).GetCellValue(34)

                    ' The calculation combos are only filled when column 5 holds 17. Columns 39 to
                    ' 42 feed UCECalc1 to UCECalc4 in order.
                    If UDSCollectible.Rows(MyCurrentRow).GetCellValue(5) = 17 Then
                        For j = 39 To 42
                            tmpStr = Trim(UDSCollectible.Rows(MyCurrentRow).GetCellValue(j))
                            ' The scan stops at the first blank column, so the combos after it
                            ' keep whatever selection they had before. For example, if column 40
                            ' is blank, UCECalc2 through UCECalc4 are not touched.
                            If tmpStr = "" Then
                                Exit For
                            Else
                                Select Case j
                                    Case 39
                                        ' Each combo is first cleared to -1 so that a name with no
                                        ' match leaves nothing selected. On a match, the combo
                                        ' takes the position of the first row whose trimmed column
                                        ' 1 equals the name, which assumes the combo lists items
                                        ' in the same order as the rows of UDSCollectible.
                                        UCECalc1.SelectedIndex = -1
                                        For a = 0 To UDSCollectible.Rows.Count - 1
                                            If Trim(UDSCollectible.Rows(a).GetCellValue(1)) = tmpStr Then
                                                UCECalc1.SelectedIndex = a
                                                Exit For
                                            End If
                                        Next a
                                    Case 40
                                        UCECalc2.SelectedIndex = -1
                                        For a = 0 To UDSCollectible.Rows.Count - 1
                                            If Trim(UDSCollectible.Rows(a).GetCellValue(1)) = tmpStr Then
                                                UCECalc2.SelectedIndex = a
                                                Exit For
                                            End If
                                        Next a
                                    Case 41
                                        UCECalc3.SelectedIndex = -1
                                        For a = 0 To UDSCollectible.Rows.Count - 1
                                            If Trim(UDSCollectible.Rows(a).GetCellValue(1)) = tmpStr Then
                                                UCECalc3.SelectedIndex = a
                                                Exit For
                                            End If
                                        Next a
                                    Case 42
                                        UCECalc4.SelectedIndex = -1
                                        For a = 0 To UDSCollectible.Rows.Count - 1
                                            If Trim(UDSCollectible.Rows(a).GetCellValue(1)) = tmpStr Then
                                                UCECalc4.SelectedIndex = a
                                                Exit For
                                            End If
                                        Next a
                                End Select
                            End If
                        Next j
                    End If
                    UCComboNames.Text = Trim(UDSCollectible.Rows(MyCurrentRow).GetCellValue(23))

                    ' A value of zero or less in column 26 turns the search box off; any positive
                    ' value turns it on.
                    If UDSCollectible.Rows(MyCurrentRow).GetCellValue(26) <= 0 Then
                        UCESearch.Checked = False
                    Else
                        UCESearch.Checked = True
                    End If
                    Try
                        ' Column 43 is converted implicitly to Boolean. The inner Try makes a cell
                        ' that cannot be converted default to unchecked without abandoning the
                        ' outer block.
                        UCEDataEntry.Checked = UDSCollectible.Rows(MyCurrentRow).GetCellValue(43)
                    Catch ex As Exception
                        UCEDataEntry.Checked = False
                    End Try

                    ' The record's type code in column 5 is matched against column 3 of
                    ' UDSDataTypes. The same index is then used in UCDataType.Rows, so both lists
                    ' must share one order.
                    CEObject = UDSCollectible.Rows(MyCurrentRow).GetCellValue(5)
                    For j = 0 To UDSDataTypes.Rows.Count - 1
                        If UDSDataTypes.Rows(j).GetCellValue(3) = CEObject Then
                            UCDataType.SelectedRow = UCDataType.Rows(j)
                            UCDataType.Text = UDSDataTypes.Rows(j).GetCellValue(0)
                            Exit For
                        End If
                    Next j
                Catch ex As Exception
                    ' this is a bad index so just catch exception so it doesn't crash.
                End Try

                ' This selection runs whether or not the Try block above succeeded. It overrides
                ' UCComboNames, which was filled from column 23: text, option-set, image and RTF
                ' types blank it again, while combo types reload it.
                Select Case (deFields(CurrentDataEntry).MyType)
                    Case "TextBox", "TextBoxBig"
                        UCELinks.Checked = False
                        UCComboNames.Text = ""
                        UCCombosToLink.SelectedIndex = -1
                        UOptDEObject.CheckedItem = UOptDEObject.Items(0)
                    Case "ComboBox", "ComboPlus"
                        UCELinks.Checked = False
                        If MyCurrentRow >= 0 And MyCurrentRow < UDSCollectible.Rows.Count Then
                            UCComboNames.Text = Trim(UDSCollectible.Rows(MyCurrentRow).GetCellValue(23))
                        End If
                        UCCombosToLink.SelectedIndex = -1
                        UOptDEObject.CheckedItem = UOptDEObject.Items(1)
                    Case "ComboChild"
                        UCELinks.Checked = True
                        If MyCurrentRow >= 0 And MyCurrentRow < UDSCollectible.Rows.Count Then
                            MyName = Trim(UDSCollectible.Rows(MyCurrentRow).GetCellValue(2))
                        End If
                        UCCombosToLink.SelectedIndex = -1
                        ' MyName is only assigned when the row is in range. An unassigned string
                        ' compares equal to "" in Visual Basic, so in that case the search is
                        ' skipped and no link is selected.
                        If MyName <> "" Then
                            For CELink = 0 To UDSComboRefs.Rows.Count - 1
                                ' The link combo selects the first UDSComboRefs row whose trimmed
                                ' column 0 equals the record's column 2 name.
                                If Trim(UDSComboRefs.Rows(CELink).GetCellValue(0)) = MyName Then
                                    UCCombosToLink.SelectedIndex = CELink
                                    Exit For
                                End If
                            Next CELink
                        End If
                        If MyCurrentRow >= 0 And MyCurrentRow < UDSCollectible.Rows.Count Then
                            ' A child combo's name is shown as "Link" followed by the record's
                            ' column 1 value. For example, a column 1 value of "Grade" is shown as
                            ' "LinkGrade".
                            UCComboNames.Text = "Link" & Trim(UDSCollectible.Rows(MyCurrentRow).GetCellValue(1))
                        End If
                        UOptDEObject.CheckedItem = UOptDEObject.Items(3)
                    Case "OptionSet"
                        UCELinks.Checked = False
                        UCCombosToLink.SelectedIndex = -1
                        UCComboNames.Text = ""
                        UOptDEObject.CheckedItem = UOptDEObject.Items(4)
                    Case "ImageStrip"
                        UCELinks.Checked = False
                        UCCombosToLink.SelectedIndex = -1
                        UCComboNames.Text = ""
                        UOptDEObject.CheckedItem = UOptDEObject.Items(5)
                    Case "RTFTextBox"
                        UCELinks.Checked = False
                        UCCombosToLink.SelectedIndex = -1
                        UOptDEObject.CheckedItem = UOptDEObject.Items(6)
                        UCComboNames.Text = ""
                End Select

            ' For option sets and image strips, only the object option is changed. The position
            ' fields and current row are left as they were.
            Case "OS"
                UOptDEObject.CheckedItem = UOptDEObject.Items(4)
            Case "IS"
                UOptDEObject.CheckedItem = UOptDEObject.Items(5)
            Case "RT"
                ' A rich-text control shows all four dimensions, but its height box is disabled so
                ' that only the width, top and left can be edited.
                UTEPicTop.Text = Format(sender.Top, "General Number")
                UTEPicLeft.Text = Format(sender.Left, "General Number")
                UTEPicWidth.Text = Format(sender.Width, "General Number")
                UTEPicHeight.Text = Format(sender.Height, "General Number")
                UTEPicHeight.Enabled = False
                UTEPicWidth.Enabled = True
                UTEPicTop.Enabled = True
                UTEPicLeft.Enabled = True
                UOptDEObject.CheckedItem = UOptDEObject.Items(6)
                UTELabel.Text = sender.Text
                CurrentDataEntry = Val(Format(Mid(Key, 3, 4), "General Number"))
                MyCurrentLabelIndex = CurrentDataEntry
                MyCurrentRow = deFields(CurrentDataEntry).MyRecord

                If MyCurrentRow >= 0 And MyCurrentRow < UDSCollectible.Rows.Count Then
                    CEObject = UDSCollectible.Rows(MyCurrentRow).GetCellValue(5)
                    For j = 0 To UDSDataTypes.Rows.Count - 1
                        If UDSDataTypes.Rows(j).GetCellValue(3) = CEObject Then
                            UCDataType.SelectedRow = UCDataType.Rows(j)
                            UCDataType.Text = UDSDataTypes.Rows(j).GetCellValue(0)
                            Exit For
                        End If
                    Next j
                End If

                If MyCurrentRow >= 0 And MyCurrentRow < UDSCollectible.Rows.Count Then
                    MyCurrentRec = UDSCollectible.Rows(MyCurrentRow).Tag
                End If
                If MoveActive Then
                    ' The last two arguments repeat the sender's own Top/Left, because this kind
                    ' has no separate paired control to report.
                    UpdateDataEntry("L", MyCurrentRow, MyCurrentRec, sender.Top, sender.Left, sender.Top, sender.Left)
                End If

            Case "CK"
                ' A check box shows no height and has it disabled, and it selects item 2 of the
                ' object option set.
                UTEPicTop.Text = Format(sender.Top, "General Number")
                UTEPicLeft.Text = Format(sender.Left, "General Number")
                UTEPicWidth.Text = Format(sender.Width, "General Number")
                UTEPicHeight.Text = ""
                UTEPicHeight.Enabled = False
                UTEPicWidth.Enabled = True
                UTEPicTop.Enabled = True
                UTEPicLeft.Enabled = True
                UOptDEObject.CheckedItem = UOptDEObject.Items(2)
                UTELabel.Text = sender.Text
                CurrentDataEntry = Val(Format(Mid(Key, 3, 4), "General Number"))
                MyCurrentLabelIndex = CurrentDataEntry
                MyCurrentRow = deFields(CurrentDataEntry).MyRecord
                ' The search flag, data-entry flag and data type are only refreshed when the row
                ' is in range. Without error handling here, the range check is what prevents an
                ' indexing exception.
                If MyCurrentRow >= 0 And MyCurrentRow < UDSCollectible.Rows.Count Then
                    MyCurrentRec = UDSCollectible.Rows(MyCurrentRow).Tag
                    If UDSCollectible.Rows(MyCurrentRow).GetCellValue(26) <= 0 Then
                        UCESearch.Checked = False
                    Else
                        UCESearch.Checked = True
                    End If
                    Try
                        UCEDataEntry.Checked = UDSCollectible.Rows(MyCurrentRow).GetCellValue(43)
                    Catch ex As Exception
                        UCEDataEntry.Checked = False
                    End Try

                    CEObject = UDSCollectible.Rows(MyCurrentRow).GetCellValue(5)
                    For j = 0 To UDSDataTypes.Rows.Count - 1
                        If UDSDataTypes.Rows(j).GetCellValue(3) = CEObject Then
                            UCDataType.SelectedRow = UCDataType.Rows(j)
                            UCDataType.Text = UDSDataTypes.Rows(j).GetCellValue(0)
                            Exit For
                        End If
                    Next j
                End If
                If MoveActive Then
                    UpdateDataEntry("L", MyCurrentRow, MyCurrentRec, sender.Top, sender.Left, sender.Top, sender.Left)
                End If

            Case "IM"
                ' Image indices in Tags are one-based, but the caption, MyCurrentLabelIndex and
                ' the picture option use zero-based values. For example, "IM0003" shows "Picture
                ' 2" and checks option item 2.
                CurrentDataEntry = Val(Format(Mid(Key, 3, 4), "General Number"))
                UTELabel.Text = "Picture " & Format(CurrentDataEntry - 1, "General Number")
                MyCurrentLabelIndex = CurrentDataEntry - 1
                UTEPicTop.Text = Format(sender.Top, "General Number")
                UTEPicLeft.Text = Format(sender.Left, "General Number")
                UTEPicHeight.Text = Format(sender.Height, "General Number")
                UTEPicWidth.Text = Format(sender.Width, "General Number")
                UTEPicHeight.Enabled = True
                UTEPicWidth.Enabled = True
                UTEPicTop.Enabled = True
                UTEPicLeft.Enabled = True
                If MoveActive Then
                    ' For an image, the call passes kind "I", the picture's own index in place of
                    ' a record, and height/width instead of a second position. MyCurrentRow is not
                    ' recomputed in this branch and keeps its previous value.
                    UpdateDataEntry("I", MyCurrentRow, CurrentDataEntry, sender.Top, sender.Left, sender.Height, sender.Width)
                End If
                UOptPicNum.CheckedItem = UOptPicNum.Items(CurrentDataEntry - 1)
                ' Selecting a picture enables only the picture-change button and disables field
                ' modification, the reverse of the reset at the top.
                UBChangePic.Enabled = True
                UBModifyField.Enabled = False
        End Select
        ' The flag is cleared after every click-up, including Tags that match no branch, so a
        ' pending move is applied at most once.
        MoveActive = False
    End Sub

End Class
