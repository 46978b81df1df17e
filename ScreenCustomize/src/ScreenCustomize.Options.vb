' Provides event handlers for the customize screen's options: toggling safe mode, setting the
' alignment grid step, numbering user-added fields, and placing a picture box on one of the first
' two tabs. The field-numbering handler walks the screen-definition records through V8CollDef,
' loading each one into V8CollDefRecord and writing changed records back. The two picture handlers
' share their logic. Each picks the first qualifying picture slot from
' V8CollHeaderRecord.CSRThumbs, sizes the matching deFields entry from the four position boxes,
' and passes the result on to UpdateDataEntry.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.IO

Partial Public Class ScreenCustomize
    Inherits DisplayWin.DisplayWin

    ''' <summary>
    ''' Safe mode is the checked state. While it is checked the field Delete and Modify buttons stay
    ''' disabled, so unchecking is the only way to turn them on.
    ''' </summary>
    Private Sub UCESafe_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UCESafe.CheckedChanged

        If UCESafe.CheckState = CheckState.Unchecked Then
            UBDeleteField.Enabled = True
            UBModifyField.Enabled = True
            ' The warning appears on every uncheck, not only the first one, because nothing
            ' records that it has already been shown.
            MsgBox("You are leaving safe mode, and the Delete and Modify Field buttons are now active. It is strongly recommended that you do not delete or modify any fields provided by Fenmeno Development and limit use of these commands to fields you add. Consult Fenmeno Development Technical Support before you modify or delete any standard fields!!")
        Else
            UBDeleteField.Enabled = False
            UBModifyField.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' The spinner value is scaled by 100 and then clamped to 1..100. For example, 0.25 gives a
    ''' grid of 25, 1.5 gives 150 and is cut to 100, and 0 gives 0 and is raised to 1.
    ''' </summary>
    Private Sub UNEAlignNumber_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UNEAlignNumber.ValueChanged

        AlignGrid = 100 * UNEAlignNumber.Value
        If AlignGrid < 1 Then AlignGrid = 1
        If AlignGrid > 100 Then AlignGrid = 100

    End Sub

    ''' <summary>
    ''' Gives each user-added field a sequential UserFieldNumber. A field counts as user-added when
    ''' its caption is neither deleted nor in either built-in caption list.
    ''' </summary>
    Private Sub UBNumberUserFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBNumberUserFields.Click

        ' These are the captions of the built-in fields. A record whose trimmed, upper-cased
        ' caption equals any entry here is treated as standard and left unnumbered.
        Dim TempScreenFieldsStandard() As String = {"CDN-ASK", "CDN-BID", "COIN WORLD ASK", "BULLION VALUE", "BUYER", "CERTIFIED BY", "COIN ID", "CONTAINER", "LOT VALUE", "COST", "DETAILED CONDITION", "DOC PATH", "GRADE", "HEIR", "CERT ID", "ID #", "INSURED FOR", "INVENTORY CODE", "LOCATION", "PICTURE 0", "PICTURE 1", "PICTURE 2", "PICTURE 3", "PICTURE 4", "PICTURE 5", "PURCHASE DATE", "SELLER", "QUANTITY", "UNIT VALUE", "MANUAL VALUE", "VALUE INFO", "UNIT (QTY)", "SOLD", "SOLD AMOUNT", "SALE DATE", "VALUE DATE", "NOTE", "PROFIT", "REALIZED PROFIT", "SCARCE", "REALVALUE", "BUY", "SELL", "UPGRADE", "PRICE GOAL", "TARGET COST", "GRADE SOUGHT", "VALUE CHANGE", "USER ASSIGN #", "CATALOG", "#", "FAMILY HEIRLOOM", "PART OF THEMED COLLECTION", "THEME", "SALE METHOD", "LIQUIDATION METHOD", "VALUE SOURCE"}
        Dim TempScreenFieldsNumis() As String = {"COIN TYPE", "DATE", "MINT", "VARIETY", "COINAGE METAL", "COUNTRY", "DENOMINATION", "SIZE", "EDGE", "WEIGHT", "DESIGNER/ENGRAVER", "DATE RANGE", "TO", "NUMISNMATIC CODES", "(2)", "KEY", "PART OF GOVERNMENT SET", "MINTAGE", "PROOF MINTAGE", "EMPIRE", "STATE", "RULER", "FRIEDBERG #", "SIGNATURES", "SERIAL #", "LAST SERIAL #", "BLOCK #", "CHARTER", "SEAL", "COLOR", "ISSUING BANK", "CHARTER", "DESCRIPTION", "SIGNER", "# PRINTED", "SERIES", "STATE/TOWN", "EMPIRE/PERIOD", "NUMISMATIC CODES", "GOVERNMENT SET", "DATE RANGE (FOR TYPE)", "CURRENCY TYPE", "GRADED BY"}
        Dim NewUserFields(16) As String
        Dim FoundField As Boolean
        Dim TempString As String
        Dim UserFieldCount As Integer
        UserFieldCount = 0
        ' Scanning starts at record 4, so records 0 to 3 are never examined or renumbered.
        For j = 4 To V8CollDef.DBInfo.DBNumRecords - 1
            V8CollDef.DBFileGet(j)
            V8CollDefRecord = V8CollDef.CollScreenDBRec
            'first, eliminate all deleted fields
            If Trim(V8CollDefRecord.CSRScreenCap) = "DELETEDFIELD" Then
                GoTo NextUserField
            End If
            ' The caption is upper-cased before the list lookups, so "Buyer" matches "BUYER" and
            ' is treated as standard.
            TempString = UCase(Trim(V8CollDefRecord.CSRScreenCap))
            FoundField = False
            For i = 0 To TempScreenFieldsStandard.Length - 1
                If TempScreenFieldsStandard(i) = TempString Then
                    FoundField = True
                    GoTo FieldFound1
                End If
            Next i
            For i = 0 To TempScreenFieldsNumis.Length - 1
                If TempScreenFieldsNumis(i) = TempString Then
                    FoundField = True
                    GoTo FieldFound1
                End If
            Next i
            ' Only the first 16 user fields, in record order, are numbered 1..16. Later ones are
            ' skipped and keep whatever number they already had. For example, with captions
            ' "BUYER", "My Notes" and "Extra", "My Notes" gets 1 and "Extra" gets 2.
            If UserFieldCount < 16 Then
                UserFieldCount += 1
                V8CollDefRecord.UserFieldNumber = UserFieldCount
                NewUserFields(UserFieldCount) = Trim(V8CollDefRecord.CSRScreenCap)
                ' Only records that receive a number are written back; standard and deleted
                ' records are not rewritten.
                V8CollDef.DBFilePut(j, V8CollDefRecord)
            End If
' Both labels mark the end of the loop body, so deleted and standard fields jump straight to the
' next record.
NextUserField:
FieldFound1:
        Next

    End Sub


    ''' <summary>
    ''' Switches to the first tab and places the first qualifying picture slot on it, using the
    ''' position and size boxes.
    ''' </summary>
    Private Sub AddToItemDetailTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToItemDetailTabToolStripMenuItem.Click

        Dim MyIndex As Integer
        Dim HasValue As Boolean
        Try
            HasValue = False
            UltraTabControl1.SelectedTab = UltraTabControl1.Tabs(0)
            MyActiveTab = 0
            ' A slot qualifies when its column 4 value is anything other than 0, 20 or 40, or when
            ' its column 3 value is 0. The first slot that qualifies is chosen.
            For MyIndex = 0 To 5
                If (V8CollHeaderRecord.CSRThumbs(MyIndex, 4) <> 0 And V8CollHeaderRecord.CSRThumbs(MyIndex, 4) <> 20 And V8CollHeaderRecord.CSRThumbs(MyIndex, 4) <> 40) Or V8CollHeaderRecord.CSRThumbs(MyIndex, 3) = 0 Then
                    HasValue = True
                    Exit For
                End If
            Next
            ' When no slot qualifies, the tab is still switched but no picture is placed or saved.
            If HasValue Then
                ' Picture slots are numbered from 0 while deFields entries start at 1, so slot 2
                ' is shown as "Picture 2" and drives deFields(3).
                UTELabel.Text = "Picture " & VB.Format(MyIndex, "General Number")
                MyCurrentLabelIndex = MyIndex
                ' Left and Top fall back to 10 unless the entry is above 10. Non-numeric text
                ' parses as 0 and so also gives 10.
                If VB.Val(VB.Format(UTEPicLeft.Text, "General Number")) > 10 Then
                    deFields(MyIndex + 1).DataImageBox.Left = VB.Val(VB.Format(UTEPicLeft.Text, "General Number"))
                Else
                    deFields(MyIndex + 1).DataImageBox.Left = 10
                End If
                If VB.Val(VB.Format(UTEPicTop.Text, "General Number")) > 10 Then
                    deFields(MyIndex + 1).DataImageBox.Top = VB.Val(VB.Format(UTEPicTop.Text, "General Number"))
                Else
                    deFields(MyIndex + 1).DataImageBox.Top = 10
                End If
                ' Width below the threshold does not clamp to 50. For example, an entry of 40
                ' becomes 100, and the height below follows the same rule.
                If VB.Val(VB.Format(UTEPicWidth.Text, "General Number")) > 50 Then
                    deFields(MyIndex + 1).DataImageBox.Width = VB.Val(VB.Format(UTEPicWidth.Text, "General Number"))
                Else
                    deFields(MyIndex + 1).DataImageBox.Width = 100
                End If
                ' Height is read from the height entry.
                If VB.Val(VB.Format(UTEPicHeight.Text, "General Number")) > 50 Then
                    deFields(MyIndex + 1).DataImageBox.Height = VB.Val(VB.Format(UTEPicHeight.Text, "General Number"))
                Else
                    deFields(MyIndex + 1).DataImageBox.Height = 100
                End If
                ' The box is placed on screen first and then reported. The arguments go in the
                ' order top, left, height, width, which differs from the order the properties are
                ' set above.
                Call UpdateDataEntry("N", MyCurrentRow, MyIndex, deFields(MyIndex + 1).DataImageBox.Top, deFields(MyIndex + 1).DataImageBox.Left, deFields(MyIndex + 1).DataImageBox.Height, deFields(MyIndex + 1).DataImageBox.Width)
            End If
        Catch exp As Exception
            ' A failure at any step is reported here. Any properties already assigned before the
            ' failure keep their new values.
            MsgBox("Unable to place the picture: " & exp.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Works the same way as the Item Detail handler, but targets the second tab, index 1.
    ''' </summary>
    Private Sub AddToMoreDetailTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToMoreDetailTabToolStripMenuItem.Click

        Dim MyIndex As Integer
        Dim HasValue As Boolean
        Try
            HasValue = False
            ' MyActiveTab is kept in step with the selected tab, set to 1 here to match Tabs(1).
            UltraTabControl1.SelectedTab = UltraTabControl1.Tabs(1)
            MyActiveTab = 1
            For MyIndex = 0 To 5
                If (V8CollHeaderRecord.CSRThumbs(MyIndex, 4) <> 0 And V8CollHeaderRecord.CSRThumbs(MyIndex, 4) <> 20 And V8CollHeaderRecord.CSRThumbs(MyIndex, 4) <> 40) Or V8CollHeaderRecord.CSRThumbs(MyIndex, 3) = 0 Then
                    HasValue = True
                    Exit For
                End If
            Next
            If HasValue Then
                UTELabel.Text = "Picture " & VB.Format(MyIndex, "General Number")
                MyCurrentLabelIndex = MyIndex
                If VB.Val(VB.Format(UTEPicLeft.Text, "General Number")) > 10 Then
                    deFields(MyIndex + 1).DataImageBox.Left = VB.Val(VB.Format(UTEPicLeft.Text, "General Number"))
                Else
                    deFields(MyIndex + 1).DataImageBox.Left = 10
                End If
                If VB.Val(VB.Format(UTEPicTop.Text, "General Number")) > 10 Then
                    deFields(MyIndex + 1).DataImageBox.Top = VB.Val(VB.Format(UTEPicTop.Text, "General Number"))
                Else
                    deFields(MyIndex + 1).DataImageBox.Top = 10
                End If
                If VB.Val(VB.Format(UTEPicWidth.Text, "General Number")) > 50 Then
                    deFields(MyIndex + 1).DataImageBox.Width = VB.Val(VB.Format(UTEPicWidth.Text, "General Number"))
                Else
                    deFields(MyIndex + 1).DataImageBox.Width = 100
                End If
                If VB.Val(VB.Format(UTEPicHeight.Text, "General Number")) > 50 Then
                    deFields(MyIndex + 1).DataImageBox.Height = VB.Val(VB.Format(UTEPicHeight.Text, "General Number"))
                Else
                    deFields(MyIndex + 1).DataImageBox.Height = 100
                End If
                ' The stored position comes from the box values after the fallbacks above, not
                ' from the raw entry text.
                Call UpdateDataEntry("N", MyCurrentRow, MyIndex, deFields(MyIndex + 1).DataImageBox.Top, deFields(MyIndex + 1).DataImageBox.Left, deFields(MyIndex + 1).DataImageBox.Height, deFields(MyIndex + 1).DataImageBox.Width)
            End If
        Catch exp As Exception
            MsgBox("Unable to place the picture: " & exp.Message)
        End Try

    End Sub

End Class
