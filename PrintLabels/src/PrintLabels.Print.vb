' Prints pages of labels from a collection file, placing each record's fields and up to four
' pictures into a grid of label cells described by V8LabelRecord. The button handler checks the
' margins and the chosen style. CollPrintLabels then opens the file, sizes the record arrays and
' works out how many pages the records need before showing UPPLabel. UPDLabel_PrintPage fills one
' page per call, reading records two at a time through numCurrentLabelItem, and resets LRow and
' LCol so that only the first page starts at the user's chosen cell. Form state (LRow, LCol,
' numCurrentPage, numLastPage, numCurrentLabelItem, gblLabelPageNumber) carries the position
' between page events, and UPDLabel_EndPrint restores it so the same document can be printed again
' from the same start.
Imports DBSupportV8.V5DB0
Imports System.Drawing.Printing
Imports DBSupportV8.ListFormatDB
Imports System.IO
Imports Database
Imports System.Data.OleDb
Imports DBSupportV8
Partial Public Class PrintLabels
    Inherits DisplayWin.DisplayWin
#Region " Windows Form Designer generated code "
#End Region

#Region " Preview for labels code "
#End Region


#Region " Printing for labels code, begin "
    ''' <summary>
    ''' Four buttons share this handler, and the branch is chosen by the caption text of the clicked
    ''' button, so renaming a caption in the designer leaves that button doing nothing. The %P page
    ''' counter is reset to 1 whatever page number the run starts at.
    ''' </summary>
    Private Sub UBPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UBDone.Click, UBPrint.Click, UBNext.Click, UBPreview.Click
        Try
            gblLabelPageNumber = 1
            UPDLabel.Header.TextCenter = ""
            UPDLabel.Footer.TextCenter = ""
            ' Margins outside 0.1 to 1.5 are replaced before use; for example, a left margin of 2
            ' becomes 0.25 and a top margin of 0.05 becomes 0.5.
            If Me.LeftMargin < 0.1 Or Me.LeftMargin > 1.5 Then
                Me.LeftMargin = 0.25
            End If
            If Me.TopMargin < 0.1 Or Me.TopMargin > 1.5 Then
                Me.TopMargin = 0.5
            End If
            ' Page margins are in hundredths of an inch, so 0.25 becomes 25. The right margin
            ' mirrors the left and the bottom mirrors the top.
            UPDLabel.DefaultPageSettings.Margins.Left = Me.LeftMargin * 100
            UPDLabel.DefaultPageSettings.Margins.Right = Me.LeftMargin * 100
            UPDLabel.DefaultPageSettings.Margins.Top = Me.TopMargin * 100
            UPDLabel.DefaultPageSettings.Margins.Bottom = Me.TopMargin * 100
            Dim StartColumn As Integer
            Dim StartRow As Integer
            Select Case sender.Text
                Case Is = "Print Labels"
                    If UCStyleName.SelectedIndex < 0 Then
                        MsgBox("You must select a report style before printing!", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    ' The start cell is clamped to the label grid; with 3 columns, a start column
                    ' of 5 becomes 3.
                    StartRow = UNEStartRow.Value
                    StartColumn = UNEStartColumn.Value
                    If StartRow > V8LabelRecord.LSRows Then StartRow = V8LabelRecord.LSRows
                    If StartColumn > V8LabelRecord.LSCols Then StartColumn = V8LabelRecord.LSCols
                    ' numCurrentPage starts at the user's page number, and CollPrintLabels later
                    ' extends numLastPage from it.
                    numCurrentPage = UNEPage.Value
                    If numCurrentPage < 1 Then numCurrentPage = 1
                    ' Record 4 is the first label record, because the file holds four leading
                    ' records and then two records per label.
                    numCurrentLabelItem = 4
                    numLastPage = numCurrentPage
                    CollPrintLabels(StartRow, StartColumn)
                Case Is = "Done"
                    Me.Close()
                Case Is = "Preview"
                    UBNext.Visible = True
                    If UCStyleName.SelectedIndex < 0 Then
                        MsgBox("You must select a report style before printing!", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    ' Preview also starts at record 4. Next passes gblLastItemPreview on unchanged
                    ' here, so any move to the next screen happens outside this handler.
                    gblLastItemPreview = 4
                    'User clicked preview - fill record and start preview
                    CollPreviewLabels(gblLastItemPreview)
                Case Is = "Next"
                    'User clicked preview next - fill next screen of items
                    CollPreviewLabels(gblLastItemPreview)
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Stores the start cell, resets the record arrays to fixed sizes, opens the label collection
    ''' file and computes numLastPage before showing UPPLabel. The page events read the state left
    ''' here.
    ''' </summary>
    Private Sub CollPrintLabels(ByVal StRow As Single, ByVal StCol As Single)
        LRow = StRow
        LCol = StCol
        ' ReDim without Preserve makes fresh arrays, so values from an earlier run are cleared.
        ' These upper bounds limit the slots for each field type (for example, DBIS32 runs from 0
        ' to 35), and a field index beyond them fails when printing.
        ReDim V8CollectHeader.CollectSortNames(4)
        ReDim V8CollectHeader.CollectSortNums(4)
        ReDim V8CollectHeader.CollectPars(15)
        ReDim V8CollectHeader.CollectParameters(31)
        ReDim V8CollectHeader.CollectTotals(31)
        ReDim V8CB0Record.DBIL(15)
        ReDim V8CB0Record.DBIC(15)
        ReDim V8CB0Record.DBICCalc(15)
        ReDim V8CB0Record.DB0Date(15)
        ReDim V8CB0Record.DB0Bool(15)
        ReDim V8CB0Record.DBIS8(11)
        ReDim V8CB0Record.DBIS12(11)
        ReDim V8CB0Record.DBIS16(19)
        ReDim V8CB0Record.DBIS32(35)
        ReDim V8CB0Record.DBIS64(11)
        ReDim V8CB0Record.DBIS128(11)
        ReDim V8CB0Record.DBIS256(7)
        ReDim V8CB0Record.DBIS512(5)
        ReDim V8CB1Record.DBIEstate32(31)
        ReDim V8CB1Record.DBIS64Pic(19)
        ReDim V8CB1Record.DBISAL(23)
        ReDim V8CB1Record.DBIS1024(2)
        ReDim V8CB1Record.ISAS(23)
        ReDim V8CB1Record.IArrowX(23)
        ReDim V8CB1Record.IArrowY(23)
        ReDim V8CB1Record.IArrowP(23)
        ReDim V8CB1Record.IArrowA(23)
        ReDim V8CB1Record.IEstateBool(31)
        ReDim V8CB1Record.IChildren(31)

        Try
            'Open the disk database file
            V8CollectDB.MainDir = Me.GblDataDirectory
            ' The file is Label99 with extension .cl8. DB_V5CB0DBInit must run before
            ' DBFileGetHdr, which fills DBInfo, including the record count used for the page count
            ' below.
            V8CollectDB.FileName = "Label99"
            V8CollectDB.MainDir = MainDir
            V8CollectDB.FileExt = ".cl8"
            V8CollectDB.DB_V5CB0DBInit()
            V8CollectDB.DBFileGetHdr()
            Dim numItemsPerPage As Integer
            Dim numTotItems As Integer
            Dim BadItems As Integer
            Dim LastPage As Integer

            ' For example, 3 columns by 10 rows gives 30 labels per page.
            numItemsPerPage = V8LabelRecord.LSCols * V8LabelRecord.LSRows
            'this gives us the number of visible labels remaining on 1st page - to be used to calc. the 
            'the number of pages given a number of labels
            BadItems = numItemsPerPage - (StRow - 1) * V8LabelRecord.LSCols - (StCol - 1)
            ' This check comes before the Mod and division by numItemsPerPage below, which would
            ' fail on zero.
            If numItemsPerPage <= 0 Then
                MsgBox("Number of rows and columns per page must be greater than 0!")
                Exit Sub
            End If
            ' Four leading records precede the labels and each label takes two, so 104 records
            ' give (104 - 4) / 2 = 50 labels. The / result is rounded into the Integer.
            numTotItems = (V8CollectDB.DBInfo.DBNumRecords - 4) / 2
            LastPage = 1
            Dim looptempnum As Integer
            ' The labels left after the first page set the count. In the example, 50 - 25 = 25
            ' remain; 25 Mod 30 is 25, so looptempnum is cut to 0 and LastPage = 0 / 30 + 2 = 2.
            ' With 85 labels, 60 remain, an exact multiple, so LastPage = 60 / 30 + 1 = 3. If
            ' everything fits on the first page, LastPage stays 1.
            looptempnum = numTotItems - BadItems
            If looptempnum > 0 Then
                If looptempnum Mod numItemsPerPage = 0 Then
                    LastPage = (looptempnum / numItemsPerPage) + 1
                Else
                    looptempnum = looptempnum - (looptempnum Mod numItemsPerPage)
                    LastPage = (looptempnum / numItemsPerPage) + 2
                End If
            End If

            ' Page numbers run on from the user's starting page. Starting at page 5 with 2 pages
            ' gives numLastPage 6, which PrintPage compares against to decide HasMorePages.
            numLastPage = numCurrentPage + LastPage - 1
            UPPLabel.ShowDialog()
        Catch ex As Exception
            ' A failure to open or read the file shows its message, and UPPLabel is not shown.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Restores the start cell, page and record 4 after a print run ends, so a second run of the
    ''' same document (for instance a preview followed by a print) starts where the first did rather
    ''' than where it stopped. It repeats the page count from CollPrintLabels.
    ''' </summary>
    Private Sub UPDLabel_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles UPDLabel.EndPrint
        LRow = UNEStartRow.Value
        LCol = UNEStartColumn.Value
        If LRow > V8LabelRecord.LSRows Then LRow = V8LabelRecord.LSRows
        If LCol > V8LabelRecord.LSCols Then LCol = V8LabelRecord.LSCols
        numCurrentPage = UNEPage.Value
        If numCurrentPage < 1 Then numCurrentPage = 1
        numCurrentLabelItem = 4
        numLastPage = numCurrentPage
        gblLabelPageNumber = 1

        Try
            Dim numItemsPerPage As Integer
            Dim numTotItems As Integer
            Dim BadItems As Integer

            Dim LastPage As Integer
            numItemsPerPage = V8LabelRecord.LSCols * V8LabelRecord.LSRows
            'this gives us the number of visible labels remaining on 1st page - to be used to calc. the 
            'the number of pages given a number of labels
            BadItems = numItemsPerPage - (LRow - 1) * V8LabelRecord.LSCols - (LCol - 1)
            ' This uses the DBInfo from the file CollPrintLabels opened; the file is not reopened
            ' here. There is no zero check on numItemsPerPage here: if rows or columns are zero
            ' and labels remain, the Mod raises and the catch leaves numLastPage equal to
            ' numCurrentPage.
            numTotItems = (V8CollectDB.DBInfo.DBNumRecords - 4) / 2
            LastPage = 1
            Dim looptempnum As Integer
            looptempnum = numTotItems - BadItems
            If looptempnum > 0 Then
                If looptempnum Mod numItemsPerPage = 0 Then
                    LastPage = (looptempnum / numItemsPerPage) + 1
                Else
                    looptempnum = looptempnum - (looptempnum Mod numItemsPerPage)
                    LastPage = (looptempnum / numItemsPerPage) + 2
                End If
            End If
            numLastPage = numCurrentPage + LastPage - 1
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Draws one sheet per call. It walks the grid row by row, left to right, reads the next record
    ''' pair for each cell at or after the start cell, and draws that label's pictures and fields
    ''' offset into the cell.
    ''' </summary>
    Private Sub UPDLabel_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles UPDLabel.PrintPage

        '''''''''''''''''''''''''''''''''''''''''''''''''
        ' Declaration Section
        '''''''''''''''''''''''''''''''''''''''''''''''''

        Dim myStringFormat As StringFormat = New StringFormat()
        Dim LrecordData As String
        Dim LrecordData1 As String
        Dim j As Integer
        Dim LineLen As Integer
        Dim TopOffset As Double
        Dim LeftOffset As Double
        Dim fldtype As Integer
        Dim fldformat As Integer
        Dim fldval As String
        Dim fontname As String
        Dim fontsize As Integer
        Dim bldfont As FontStyle

        'CollPrintLabels has set up page ref. and begin ref. for this label page 
        Try

            ' LineLimit shows only whole lines that fit the field rectangle, and word trimming
            ' cuts overflow at a word. Long values are therefore clipped to the field's box and do
            ' not spill into the next label.
            With myStringFormat
                .Alignment = StringAlignment.Near
                .FormatFlags = StringFormatFlags.LineLimit
                .Trimming = StringTrimming.Word
            End With
            Dim CurRow As Integer
            Dim CurCol As Integer
            'do rows down, wrapping by columns
            For CurRow = 1 To V8LabelRecord.LSRows
                'printing for each row - start at the left and go across the page

                'top offset is top margin plus the total number of rows down this label is
                TopOffset = (V8LabelRecord.LSTopOff + ((CurRow - 1) * V8LabelRecord.LSRowDelta))

                For CurCol = 1 To V8LabelRecord.LSCols
                    ' A cell origin is the sheet offset plus whole steps. With LSLeftOff 0.2 and
                    ' LSColDelta 2.75, column 3 starts at 5.7; with LSTopOff 0.5 and LSRowDelta 1,
                    ' row 3 starts at 2.5. Both are multiplied by 100 when drawn, the same scale
                    ' used for the margins.
                    LeftOffset = (V8LabelRecord.LSLeftOff + ((CurCol - 1) * V8LabelRecord.LSColDelta))
                    'find out if this label should be read and printed
                    If CurRow > LRow Or CurRow = LRow And CurCol >= LCol Then
                        ' A label needs records n and n+1, so it prints only while n+1 still
                        ' exists. With 104 records the last label starts at 102 (102 < 103); at
                        ' 104 the rest of the grid stays blank.
                        If numCurrentLabelItem < V8CollectDB.DBInfo.DBNumRecords - 1 Then
                            'there is data to print
                            'Going to print a label, so read 2 records and save them (the data and the option info)

                            V8CollectDB.DBFileGet(numCurrentLabelItem)
                            ' The two record buffers are copied into the working records that the
                            ' field code reads, and then the index moves past the pair.
                            V8CB0Record = V8CollectDB.V5CB0DBRec
                            V8CB1Record = V8CollectDB.V5CB1DBRec
                            numCurrentLabelItem = numCurrentLabelItem + 2
                            'now, process pictures on this label
                            Try
                                Dim picctr As Integer
                                ' Pictures print only when UCEPictures is checked. The inner Try
                                ' lets a picture that fails to load be skipped while the label's
                                ' text still prints.
                                If UCEPictures.Checked Then
                                    picctr = 0
                                    Do
                                        ' Each LSPic slot (0 to 3) holds x, y, width and height,
                                        ' as used below. A zero width marks an empty slot.
                                        If V8LabelRecord.LSPic(picctr, 2) <> 0 Then
                                            'make sure there is a picture here
                                            'set up picture for display on pictctr
                                            DispPicture("P", picctr)
                                            'now transfer to print area (100 pixels per dot in dup)
                                            'top offset is top margin plus the total number of rows down this label is
                                            'left offset is left margin plus total number of cols this label is from the left hand side
                                            Dim NewPoint As Point = New Point((V8LabelRecord.LSPic(picctr, 0) + LeftOffset) * 100, (V8LabelRecord.LSPic(picctr, 1) + TopOffset) * 100)
                                            'newsize
                                            Dim NewSize As SizeF = New SizeF(V8LabelRecord.LSPic(picctr, 2) * 100, V8LabelRecord.LSPic(picctr, 3) * 100)
                                            'rectangle to draw picture into
                                            Dim MyPictureRectangle As New RectangleF(NewPoint, NewSize)
                                            'go ahead and draw the rectangle
                                            Using picImage As Image = Image.FromFile(fullPath)
                                                ' Each draw loads the image from fullPath and
                                                ' disposes it straight after, so no image file stays
                                                ' open between labels.
                                                e.Graphics.DrawImage(picImage, MyPictureRectangle)
                                            End Using
                                        End If
                                        picctr = picctr + 1
                                    Loop Until picctr > 3
                                End If
                            Catch ex As Exception
                            End Try
                            'now we have a database record that needs to be parsed and printed on correct row/col
                            LrecordData = ""
                            LrecordData1 = ""
                            ' Each report field builds a caption in LrecordData1 and, when bound
                            ' to a data field, the full line in LrecordData. RepPLCap is both the
                            ' printed caption and the field's lookup name, so a bound field named
                            ' Amount prints as "Amount: 12.50".
                            For j = 1 To V8LabelRecord.RepNumFields
                                If V8LabelRecord.RepFieldIncludeLabel(j) Then
                                    If V8LabelRecord.RepAsgField(j) > 0 Then
                                        LrecordData1 = Trim$(V8LabelRecord.RepPLCap(j)) & ":"
                                    Else
                                        LrecordData1 = Trim$(V8LabelRecord.RepPLCap(j))
                                    End If
                                Else
                                    'no default labels for fields that cannot be printed (description fields are no label)
                                    If V8LabelRecord.RepAsgField(j) <= 0 Then
                                        'print date or page number if up
                                        LrecordData1 = ""
                                        ' For unbound fields with the caption flag off, RepPLCap
                                        ' acts as a code. %P prints the page number within this
                                        ' run, such as "Page 2" on the second sheet, counted from
                                        ' 1 whatever UNEPage holds. %D, %C and any other text
                                        ' print nothing.
                                        Select Case Trim$(V8LabelRecord.RepPLCap(j))
                                            Case "%D"
                                            Case "%C"
                                            Case "%P"
                                                LrecordData1 = "Page " & Format$(gblLabelPageNumber, "#0")
                                            Case Else
                                        End Select
                                    Else
                                        ' Bound fields with the caption flag off print the value
                                        ' alone; the leading space added below is removed by the
                                        ' Trim at drawing.
                                        LrecordData1 = ""
                                    End If
                                End If
                                If V8LabelRecord.RepAsgField(j) > 0 Then
                                    LineLen = V8LabelRecord.RepFieldWidth(j)
                                    Dim fldindex As Integer
                                    ' GetIndexes resolves the field name and sets IndexFieldType
                                    ' and IndexFieldFormat, which are read straight after.
                                    ' fldindex selects the slot within the array for that type,
                                    ' and the type selects which array is read.
                                    fldindex = V8CollDef.GetIndexes(Trim$(V8LabelRecord.RepPLCap(j)))

                                    fldtype = V8CollDef.IndexFieldType
                                    fldformat = V8CollDef.IndexFieldFormat
                                    Select Case fldtype
                                        Case 1, 13 'regular numeric
                                            LrecordData = LrecordData1 & " " & Format$(V8CB0Record.DBIL(fldindex), "General Number")
                                        Case 2  'currency
                                            If fldformat = 2 Then
                                                ' Always two decimals: 12.5 prints as $12.50 and
                                                ' 0.5 as $0.50.
                                                fldval = Format$(V8CB0Record.DBIC(fldindex), "$#0.00")
                                            ElseIf fldformat = 1 Then
                                                ' The percent format multiplies by 100, so 0.125
                                                ' prints as 12.50%. Format 3 rounds to whole units
                                                ' with thousands separators, so 1234.4 prints as
                                                ' 1,234.
                                                fldval = Format$(V8CB0Record.DBIC(fldindex), "###.00%")
                                            ElseIf fldformat = 3 Then
                                                fldval = Format$(V8CB0Record.DBIC(fldindex), "#,##0")
                                            Else
                                                fldval = Format$(V8CB0Record.DBIC(fldindex), "General Number")
                                            End If
                                            LrecordData = LrecordData1 & " " & fldval
                                        Case 3  'string 8
                                            LrecordData = LrecordData1 & " " & Trim$(V8CB0Record.DBIS8(fldindex))
                                        Case 4  'string 12
                                            LrecordData = LrecordData1 & " " & Trim$(V8CB0Record.DBIS12(fldindex))
                                        Case 5  'string 32
                                            LrecordData = LrecordData1 & " " & Trim$(V8CB0Record.DBIS32(fldindex))
                                        Case 6  'string 64
                                            LrecordData = LrecordData1 & " " & Trim$(V8CB0Record.DBIS64(fldindex))
                                        Case 7  'string 128
                                            LrecordData = LrecordData1 & " " & Trim$(V8CB0Record.DBIS128(fldindex))
                                        Case 8  'string 256
                                            LrecordData = LrecordData1 & " " & Trim$(V8CB0Record.DBIS256(fldindex))
                                        Case 9  'string 512
                                            LrecordData = LrecordData1 & " " & Trim$(V8CB0Record.DBIS512(fldindex))
                                        Case 33  'string notes field
                                            LrecordData = LrecordData1 & " " & Trim$(V8CB1Record.DBISNote)
                                        Case 11  'string 16  - inventory code - make log.
                                            LrecordData = LrecordData1 & " " & Trim$(V8CB0Record.DBIS16(fldindex))
                                            ' When this field is the active inventory code, the
                                            ' record number in DBIL(0) is appended. For example,
                                            ' code AB12 with DBIL(0) = 17 prints "Caption:
                                            ' AB12-17".
                                            If MyInventoryCode = fldindex And MyInventoryCodeActive = True Then
                                                'we need special behavior here
                                                LrecordData = Trim(LrecordData) & "-" & Format(V8CB0Record.DBIL(0), "#0")
                                            End If
                                        Case 12  'date field
                                            Dim Datetext As String
                                            Datetext = V8CB0Record.DB0Date(fldindex).ToString
                                            If Len(Datetext) > 9 Then
                                                ' 12/30/1899 is the OLE Automation zero date,
                                                ' treated as no date so only the caption prints. The
                                                ' test compares the date value, so it does not
                                                ' depend on the culture's date format.
                                                If V8CB0Record.DB0Date(fldindex).Date = New Date(1899, 12, 30) Then
                                                    LrecordData = LrecordData1
                                                Else
                                                    LrecordData = LrecordData1 & " " & V8CB0Record.DB0Date(fldindex).ToShortDateString
                                                End If
                                            Else
                                                LrecordData = LrecordData1 & " " & V8CB0Record.DB0Date(fldindex).ToShortDateString
                                            End If
                                        Case 14  'boolean field
                                            ' Booleans print as words: Yes or No here, and Checked
                                            ' or Not Checked for equipment flags.
                                            If V8CB0Record.DB0Bool(fldindex) Then
                                                LrecordData = LrecordData1 & " Yes"
                                            Else
                                                LrecordData = LrecordData1 & " No"
                                            End If
                                        Case 20  'string 1024
                                            LrecordData = LrecordData1 & " " & Trim$(V8CB1Record.DBIS1024(fldindex))
                                        Case 30  'string equipment box - allow string wrap for 4 lines
                                            ' Equipment text is not split here; the layout
                                            ' rectangle wraps it within the field height.
                                            LrecordData = LrecordData1 & " " & Trim(V8CB1Record.DBIEstate32(fldindex))
                                        Case 31  'boolean field equipment
                                            If V8CB1Record.IEstateBool(fldindex) Then
                                                LrecordData = LrecordData1 & " Checked"
                                            Else
                                                LrecordData = LrecordData1 & " Not Checked"
                                            End If
                                        Case 32  'long integer (number of children)
                                            LrecordData = LrecordData1 & " " & Format$(V8CB1Record.IChildren(fldindex), "General Number")
                                        Case 34  'notes plus field
                                            LrecordData = LrecordData1 & " " & Trim$(V8CB1Record.DBISNotePlus)
                                        Case 17  'calculated currency
                                            If fldformat = 2 Then
                                                ' Calculated currency uses the same four formats as
                                                ' case 2, read from DBICCalc.
                                                fldval = Format$(V8CB0Record.DBICCalc(fldindex), "$#0.00")
                                            ElseIf fldformat = 1 Then
                                                fldval = Format$(V8CB0Record.DBICCalc(fldindex), "###.00%")
                                            ElseIf fldformat = 3 Then
                                                fldval = Format$(V8CB0Record.DBICCalc(fldindex), "#,##0")
                                            Else
                                                fldval = Format$(V8CB0Record.DBICCalc(fldindex), "General Number")
                                            End If
                                            LrecordData = LrecordData1 & " " & fldval
                                        Case Else
                                    End Select
                                    'now print the line just constructed
                                    bldfont = Nothing
                                    'Set default format for font name for report style 
                                    If Trim$(V8LabelRecord.RepFieldFont(j)) <> "" Then
                                        ' A font size of 0 or less falls back to 10. Bold and
                                        ' italic are added as flags, so both set gives Bold Or
                                        ' Italic and italic alone gives Italic. With no font name,
                                        ' Tahoma 10 regular is used and the bold and italic
                                        ' settings are ignored.
                                        fontname = Trim$(V8LabelRecord.RepFieldFont(j))
                                        If V8LabelRecord.RepFieldFontSize(j) <= 0 Then
                                            fontsize = 10
                                        Else
                                            fontsize = V8LabelRecord.RepFieldFontSize(j)
                                        End If
                                        bldfont = FontStyle.Regular
                                        If V8LabelRecord.RepFieldFontBold(j) Then
                                            bldfont = FontStyle.Bold
                                        End If
                                        If V8LabelRecord.RepFieldFontItalic(j) Then
                                            bldfont = bldfont + FontStyle.Italic
                                        End If
                                    Else
                                        fontname = "Tahoma"
                                        fontsize = 10
                                        bldfont = FontStyle.Regular
                                    End If
                                    Dim BBrush As SolidBrush = New SolidBrush(Color.ForestGreen)
                                    ' The stored colour is a packed ARGB integer, so its alpha
                                    ' byte counts. The ForestGreen used to create the brush is
                                    ' always replaced.
                                    BBrush.Color = Color.FromArgb(V8LabelRecord.RepFieldFontColor(j))

                                    Dim myFont As New Font(fontname, fontsize, bldfont)
                                    Dim NewSize As SizeF = New SizeF(V8LabelRecord.RepFieldWidth(j) * 100, V8LabelRecord.RepFieldHeight(j) * 100)
                                    ' The field rectangle is the field's upper-left plus the cell
                                    ' origin, scaled by 100. Point takes integers, so x and y are
                                    ' rounded while the size keeps its fractions.
                                    Dim NewPoint As Point = New Point((V8LabelRecord.RepFieldULX(j) + LeftOffset) * 100, (V8LabelRecord.RepFieldULY(j) + TopOffset) * 100)
                                    Dim myLayoutRectangle As New RectangleF(NewPoint, NewSize)
                                    e.Graphics.DrawString(Trim(LrecordData), myFont, BBrush, myLayoutRectangle, myStringFormat)
                                    ' A font and brush are made for every field on every label, so
                                    ' both are released at once.
                                    myFont.Dispose()
                                    BBrush.Dispose()
                                Else
                                    ' Unbound fields draw only LrecordData1 (literal caption text
                                    ' or the page number), with the same font and placement rules
                                    ' as bound fields.
                                    bldfont = Nothing
                                    'Set default format for font name for report style 
                                    If Trim$(V8LabelRecord.RepFieldFont(j)) <> "" Then
                                        fontname = Trim$(V8LabelRecord.RepFieldFont(j))
                                        If V8LabelRecord.RepFieldFontSize(j) <= 0 Then
                                            fontsize = 10
                                        Else
                                            fontsize = V8LabelRecord.RepFieldFontSize(j)
                                        End If
                                        bldfont = FontStyle.Regular
                                        If V8LabelRecord.RepFieldFontBold(j) Then
                                            bldfont = FontStyle.Bold
                                        End If
                                        If V8LabelRecord.RepFieldFontItalic(j) Then
                                            bldfont = bldfont + FontStyle.Italic
                                        End If
                                    Else
                                        fontname = "Tahoma"
                                        fontsize = 10
                                        bldfont = FontStyle.Regular
                                    End If
                                    Dim BBrush As SolidBrush = New SolidBrush(Color.ForestGreen)
                                    BBrush.Color = Color.FromArgb(V8LabelRecord.RepFieldFontColor(j))
                                    Dim myFont As New Font(fontname, fontsize, bldfont)
                                    Dim NewSize As SizeF = New SizeF(V8LabelRecord.RepFieldWidth(j) * 100, V8LabelRecord.RepFieldHeight(j) * 100)
                                    Dim NewPoint As Point = New Point((V8LabelRecord.RepFieldULX(j) + LeftOffset) * 100, (V8LabelRecord.RepFieldULY(j) + TopOffset) * 100)
                                    Dim myLayoutRectangle As New RectangleF(NewPoint, NewSize)
                                    e.Graphics.DrawString(Trim(LrecordData1), myFont, BBrush, myLayoutRectangle, myStringFormat)
                                    myFont.Dispose()
                                    BBrush.Dispose()
                                End If
                            Next j

                        End If
                    End If
                Next CurCol
            Next CurRow
            ' After the first sheet, later sheets start at the top-left cell.
            LRow = 1
            LCol = 1
            'increase the page number up by 1 to reflect a new page is printing
            numCurrentPage = numCurrentPage + 1
            ' numCurrentPage tracks the numbering against numLastPage, and gblLabelPageNumber
            ' feeds the %P caption.
            gblLabelPageNumber = gblLabelPageNumber + 1

            ' More pages are requested while numCurrentPage is at most numLastPage. Starting at
            ' page 1 with numLastPage 2, the first sheet leaves 2 (continue) and the second leaves
            ' 3 (stop).
            If numCurrentPage <= numLastPage Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
            End If

        Catch ex As Exception
            ' On an error, printing stops after this page and the start cell returns to 1,1;
            ' EndPrint then restores the user's start values.
            e.HasMorePages = False
            LRow = 1
            LCol = 1
        End Try
    End Sub
#End Region

End Class
