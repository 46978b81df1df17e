' Sets up the label designer when the form loads and refills it each time a style is picked. Load
' sizes the shared label and screen record arrays, opens the screen definition and label format
' files for the current collectible, and fills two lists: field captions and style names. If the
' first style record found is not marked "V8", every style record is rescaled and rewritten first.
' Choosing a style copies its page, grid and picture settings into the editors and the PicPars
' table, then redraws. SetButtons switches the editing buttons as a group.
Imports DisplayWin
Imports Database
Imports Infragistics
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinScrollBar
Imports Infragistics.Win.Misc
Partial Public Class PrintLabels
    Inherits DisplayWin.DisplayWin

    Public Property GblDataDirectory() As String
        Get
            GblDataDirectory = MyGblDataDirectory
        End Get
        Set(ByVal Value As String)
            MyGblDataDirectory = Value
        End Set
    End Property
    Public Property CurrentCollectible() As String
        Get
            CurrentCollectible = MyCurrentCollectible
        End Get
        Set(ByVal Value As String)
            MyCurrentCollectible = Value
        End Set
    End Property
    Public Property TopMargin() As Double
        Get
            TopMargin = MyTopMargin
        End Get
        Set(ByVal Value As Double)
            MyTopMargin = Value
        End Set
    End Property
    Public Property LeftMargin() As Double
        Get
            LeftMargin = MyLeftMargin
        End Get
        Set(ByVal Value As Double)
            MyLeftMargin = Value
        End Set
    End Property
    ''' <summary>
    ''' Only stores a flag for callers; Load separately fills MyInventoryCode from the "Inventory
    ''' Code" index lookup.
    ''' </summary>
    Public Property InventoryCodeActive() As Boolean
        Get
            InventoryCodeActive = MyInventoryCodeActive
        End Get
        Set(ByVal Value As Boolean)
            MyInventoryCodeActive = Value
        End Set
    End Property
    Private Sub PrintLabels_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Catch ends the load at the first failure, reports it, and turns the style buttons
        ' off; every later step is skipped.
        Try
            Dim K, J As Integer

            ' Each ReDim(64) gives indices 0 to 64, and the field loops below run from 1, so a
            ' style can hold up to 64 fields.
            ReDim V8LabelRecord.RepPLLength(64), V8LabelRecord.RepPLRec(64), V8LabelRecord.RepPLIndex(64), V8LabelRecord.RepPLFormat(64), V8LabelRecord.RepPLCap(64), V8LabelRecord.RepPLFType(64), V8LabelRecord.RepPLComboIndex(64)
            ReDim V8LabelRecord.RepFieldULX(64), V8LabelRecord.RepFieldULY(64), V8LabelRecord.RepFieldWidth(64), V8LabelRecord.RepFieldHeight(64), V8LabelRecord.RepAsgField(64), V8LabelRecord.RepFieldFontSize(64), V8LabelRecord.RepFieldFontBold(64), V8LabelRecord.RepFieldFontItalic(64)
            ReDim V8LabelRecord.RepFieldFontColor(64), V8LabelRecord.RepFieldChars(64), V8LabelRecord.RepPLCap2(64), V8LabelRecord.RepFieldFont(64)
            ReDim V8LabelRecord.RepFieldIncludeLabel(64), V8LabelRecord.LSPic(7, 3), V8LabelRecord.LSPSel(7), V8LabelRecord.RepHeader(4), V8LabelRecord.RepFooter(2), V8LabelRecord.RepColors(8)
            ReDim V8CollDefRecord.CSRLinkFields(4), V8CollDefRecord.CSRLinkOps(3), V8CollDefRecord.CSRLinkConstant(4), V8CollDefRecord.CSRLinkFNames(3)
            V8CollDef.MainDir = MainDir & "Video\"
            V8CollDef.FileName = MyCurrentCollectible
            V8CollDef.FileExt = ".vsd"
            V8CollDef.DB_CollScreenDBInit()
            MoveActive = False
            gblCurrentField = -1
            gblPrtLabelSelect = -1
            gblMaxPageWidth = pbPageUse.Width
            gblMaxPageHeight = pbPageUse.Height
            V8LabelRecord.LSCols = 1
            V8LabelRecord.LSRows = 1
            ' The default spacing is the page size less the offset and a 0.2 margin; a page 8.5
            ' wide with a 0.25 left offset gives a column delta of 8.05. It uses whatever page
            ' values the record holds at this point.
            V8LabelRecord.LSColDelta = V8LabelRecord.LSPageWidth - V8LabelRecord.LSLeftOff - 0.2#
            V8LabelRecord.LSRowDelta = V8LabelRecord.LSPageHeight - V8LabelRecord.LSTopOff - 0.2#
            MyInventoryCode = V8CollDef.GetIndexes("Inventory Code")
            gblNumDesignObjects = 0
            gblNumLoadedObjects = 0
            Call ComputeDesignScale()
            UNEStartRow.Text = "1"
            UNEStartColumn.Text = "1"
            ' With no collectible the form stays empty: neither list is filled, SetButtons is not
            ' called and the scroll range is not set.
            If MyCurrentCollectible = "" Then Exit Sub
            UDSFields.Rows.Clear()
            ' Screen records 0 to 3 are skipped; captions start at record 4.
            For J = 4 To V8CollDef.DBInfo.DBNumRecords - 1
                V8CollDef.DBFileGet(J)
                V8CollDefRecord = V8CollDef.CollScreenDBRec
                UDSFields.Rows.Add()
                UDSFields.Rows(UDSFields.Rows.Count - 1).SetCellValue(0, Trim(V8CollDefRecord.CSRScreenCap))
            Next J
            V8LabelDB.FileName = MyCurrentCollectible
            V8LabelDB.FileExt = ".lbl"
            V8LabelDB.MainDir = MainDir & "Video\"
            V8LabelDB.DB_LabelFmtDBInit()
            ' Test the Current Format to see if its V8
            V8LabelDB.DBFileGetLabel(3)
            V8LabelRecord = V8LabelDB.LabelFormatRec
            If V8LabelRecord.LSVersion <> "V8" Then
                For J = 3 To V8LabelDB.DBInfo.DBNumRecords - 1
                    V8LabelDB.DBFileGetLabel(J)
                    V8LabelRecord = V8LabelDB.LabelFormatRec
                    For K = 1 To V8LabelRecord.RepNumFields
                        ' Each stored width and height is divided by 1500 and written back, so a
                        ' width of 3000 becomes 2. This runs once per file, because the version
                        ' stamp stops a second pass on the next load.
                        V8LabelRecord.RepFieldWidth(K) = V8LabelRecord.RepFieldWidth(K) / 1500
                        V8LabelRecord.RepFieldHeight(K) = V8LabelRecord.RepFieldHeight(K) / 1500
                        ' Converted fields all start out black, whatever color they had before.
                        V8LabelRecord.RepFieldFontColor(K) = System.Drawing.Color.Black.ToArgb
                    Next K
                    V8LabelRecord.LSVersion = "V8"
                    V8LabelDB.DBFilePutLabel(J, V8LabelRecord)
                Next J
            End If
            UDSStyleNames.Rows.Clear()
            For J = 3 To V8LabelDB.DBInfo.DBNumRecords - 1
                V8LabelDB.DBFileGetLabel(J)
                V8LabelRecord = V8LabelDB.LabelFormatRec
                UDSStyleNames.Rows.Add()
                UDSStyleNames.Rows(UDSStyleNames.Rows.Count - 1).SetCellValue(0, Trim(V8LabelRecord.LSDesc))
                ' Column 1 keeps the record number, so a selection maps back to its file record
                ' even though the rows start at record 3.
                UDSStyleNames.Rows(UDSStyleNames.Rows.Count - 1).SetCellValue(1, J)
            Next J
            SetButtons(False)
            UScrollV.Minimum = 0
            ' The scroll range follows the design picture box height in pixels.
            UScrollV.Maximum = pbDesignBack.Height
        Catch ex As Exception
            SetButtons(False)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' True enables the full set. False disables all of them except UBAddStyle, so a new style can
    ''' still be added with none selected.
    ''' </summary>
    Private Sub SetButtons(ByVal nMode As Boolean)
        ' A failure on one control skips only that line, so the rest of the buttons are still set.
        On Error Resume Next
        If nMode = True Then
            UBAddStyle.Enabled = True
            UBModifyStyle.Enabled = True
            UBDeleteStyle.Enabled = True
            UBPic.Enabled = True
            UBPrint.Enabled = True
            UBAddObject.Enabled = True
            UBDeleteObject.Enabled = True
            UBModifyObject.Enabled = True
            UBFont.Enabled = True
            UBColor.Enabled = True
            UBPaperSize.Enabled = True
            UBModifySt.Enabled = True
        Else
            UBModifyStyle.Enabled = False
            UBDeleteStyle.Enabled = False
            UBPic.Enabled = False
            UBPrint.Enabled = False
            UBAddObject.Enabled = False
            UBDeleteObject.Enabled = False
            UBModifyObject.Enabled = False
            UBFont.Enabled = False
            UBColor.Enabled = False
            UBPaperSize.Enabled = False
            UBModifySt.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' PicPars columns 0 to 3 hold left, top, width and height for the checked picture slot. If no
    ''' slot is checked, the index is -1, the lookup fails and the empty Catch leaves the editors as
    ''' they were.
    ''' </summary>
    Private Sub UOptPicture_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UOptPicture.ValueChanged
        Try
            UNEPicLeft.Value = PicPars(UOptPicture.CheckedIndex, 0)
            UNEPicTop.Value = PicPars(UOptPicture.CheckedIndex, 1)
            UNEPicWidth.Value = PicPars(UOptPicture.CheckedIndex, 2)
            UNEPicHeight.Value = PicPars(UOptPicture.CheckedIndex, 3)
        Catch exep As Exception
        End Try
    End Sub
    Private Sub UCStyleName_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UCStyleName.SelectionChanged
        Try
            Dim I, J As Long
            ' Clears the 60 object-in-use flags (0 to 59) before a style is loaded or cleared.
            For I = 0 To 59
                gblUsedObjects(I) = False
            Next
            MoveActive = False
            ' The buttons are enabled only when a style is selected.
            SetButtons(UCStyleName.SelectedIndex >= 0)
            gblNumDesignObjects = 0
            gblDesignScrollY = 0
            If UCStyleName.SelectedIndex >= 0 Then
                ' Reads the record number kept in column 1 of the style list row at the selected
                ' index, not the index itself.
                V8LabelDB.DBFileGetLabel(CLng(UDSStyleNames.Rows(UCStyleName.SelectedIndex).GetCellValue(1)))
                V8LabelRecord = V8LabelDB.LabelFormatRec
                UNEPageWidth.Value = V8LabelRecord.LSPageWidth
                UNEPageHeight.Value = V8LabelRecord.LSPageHeight
                UTEStyleName.Text = Trim(V8LabelRecord.LSDesc)
                UNEColumns.Value = V8LabelRecord.LSCols
                UNERows.Value = V8LabelRecord.LSRows
                ' The record's 8 by 4 picture table is copied into PicPars, which
                ' UOptPicture_ValueChanged reads when the slot changes.
                For J = 0 To 7
                    For I = 0 To 3
                        PicPars(J, I) = V8LabelRecord.LSPic(J, I)
                    Next I
                Next J
                ' If slot 0 was already checked, ValueChanged may not fire, so the next four lines
                ' fill the editors for slot 0 directly.
                UOptPicture.CheckedIndex = 0
                UOptPage.CheckedIndex = 0
                UNEPicLeft.Value = PicPars(0, 0)
                UNEPicTop.Value = PicPars(0, 1)
                UNEPicWidth.Value = PicPars(0, 2)
                UNEPicHeight.Value = PicPars(0, 3)
                UNEWidth.Value = V8LabelRecord.LSWidth
                UNEHt.Value = V8LabelRecord.LSHeight
                UNEOffsetLeft.Value = V8LabelRecord.LSLeftOff
                UNESpaceColumn.Value = V8LabelRecord.LSColDelta
                UNESpaceRow.Value = V8LabelRecord.LSRowDelta
                UNEOffsetTop.Value = V8LabelRecord.LSTopOff
                ' The page view is drawn before the style's objects are loaded onto it.
                DrawPageView()
                Call LoadObject()
                ' Cleared again after LoadObject, so the style opens with no move in progress.
                MoveActive = False
            Else
                ' Only the picture, offset and spacing editors are zeroed; page size, name,
                ' columns and rows keep their last values.
                UNEPicTop.Value = 0
                UNEPicLeft.Value = 0
                UNEPicHeight.Value = 0
                UNEPicWidth.Value = 0
                UNEOffsetLeft.Value = 0
                UNESpaceRow.Value = 0
                UNEOffsetTop.Value = 0
                UNESpaceColumn.Value = 0
            End If
        Catch exep As Exception
            ' A failure part way through leaves the editors partly filled, and the buttons are
            ' disabled.
            SetButtons(False)
            MsgBox(exep.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
