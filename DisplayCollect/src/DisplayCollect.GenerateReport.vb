' Builds a multi-section report from the form's grids and check boxes and publishes it as a PDF
' when the create button is clicked. GenerateReport appends sections in a fixed order (title,
' table of contents, collection summary, detail listings, trailer summary, want list, most
' valuable items), each only when its check box is set. The grid exporter writes UltraGrid1 and
' UGCollections into those sections after their rows are hidden, sorted or regrouped for that
' section. AddHeader, AddFooter and AddPageNumbers decorate each section. Template text comes from
' Header.txt and Title.txt under the Reports folder.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Documents.Report
Imports Infragistics.Documents.Report.Section
Imports Infragistics.Documents.Report.Text
Imports Infragistics.Documents.Report.TOC
Imports Infragistics.Documents.Graphics
Imports Infragistics.Win.UltraWinGrid.DocumentExport

Partial Public Class DisplayCollect
    Inherits DisplayWin.DisplayWin

    'Report Variables

    Private Function GenerateReport() As Report
        ' Sections appear in the document in the order AddSection is called below, so moving a
        ' block changes the page order of the report.
        Dim Report As New Report
        Try

            Dim FontName As String
            Dim FontSize As Integer
            Dim FontW As Single
            Dim FontH As Single

            ' Page size is the stored width and height times 100, so 8.5 by 11 gives 850 by 1100.
            ' If either stored value is 1 or less, the code falls back to those same 850 by 1100
            ' figures.
            If QRSRecord0.QLSPageWidth > 1 And QRSRecord0.QLSPageHeight > 1 Then
                FontW = QRSRecord0.QLSPageWidth * 100
                FontH = QRSRecord0.QLSPageHeight * 100
            Else
                FontW = 850
                FontH = 1100
            End If

            FontName = Trim(DBPrefRec.DefQRHName)
            FontSize = DBPrefRec.DefQRHSize

            ' The exporter's paper size is the full page minus both margins. With width 850 and
            ' DefFontMarginX of 0.5, the width is 850 - 100 = 750. Sections themselves use
            ' EndPageSize, which is the full page.
            Dim PageSize As New PageSize(FontW - (DBPrefRec.DefFontMarginX * 200), FontH - (DBPrefRec.DefFontMarginY * 200))
            Dim EndPageSize As New PageSize(FontW, FontH)
            ' The margin is the setting times 100, which matches the factor applied to the page
            ' size. Each side gets one margin, so the 200 subtracted above covers both sides.
            Dim Margins As New PageMargins(DBPrefRec.DefFontMarginX * 100, DBPrefRec.DefFontMarginY * 100, DBPrefRec.DefFontMarginX * 100, DBPrefRec.DefFontMarginY * 100) 'Left, top, right, bottom

            ' Only the heading font comes from the preferences. Body, table-of-contents and
            ' title-page fonts are fixed Verdana sizes.
            Dim TitleFont As New Font(FontName, FontSize)
            Dim TextFont As New Font("Verdana", 10)
            Dim Text2Font As New Font("Verdana", 12)
            Dim NormalFont As New Font("Verdana", 18)

            Dim TitleStyle As New Style(TitleFont, Brushes.Black)
            Dim Heading0Alignment As New TextAlignment(Alignment.Center, Alignment.Middle)
            Dim TextStyle As New Style(TextFont, Brushes.Black)
            Dim Text2Style As New Style(Text2Font, Brushes.SteelBlue)
            Dim NormalStyle As New Style(NormalFont, Brushes.Black)

            Dim i As Integer
            Dim SigDate As Boolean = False
            Dim HeaderText As String = ""
            ' Header.txt must exist under Reports. If it can't be loaded, the outer Catch ends the
            ' build and the error is passed on to the caller.
            RTBText.LoadFile(MyGblMainDirectory & "Reports\Header.txt", RichTextBoxStreamType.PlainText) 'Open the file in RichTextBox and get the records
            ' Copies the header template one character at a time and expands tokens. "$O" becomes
            ' the owner text with a space on each side, and "$D" becomes today's date with a space
            ' on each side. Any other "$", including one at the very end of the text, is kept
            ' literally. For example, "Owner $O" becomes "Owner  " followed by the owner text and
            ' a space.
            For i = 1 To Len(RTBText.Text)
                If Mid(RTBText.Text, i, 1) = "$" Then
                    If Len(RTBText.Text) >= i Then
                        If Mid(RTBText.Text, i + 1, 1) = "O" Then
                            HeaderText = HeaderText & " " & UNEOwner.Text & " "
                            ' Advancing the loop counter here skips the token letter, so the "O"
                            ' or "D" is not copied as well.
                            i = i + 1
                        ElseIf Mid(RTBText.Text, i + 1, 1) = "D" Then
                            HeaderText = HeaderText & " " & Date.Today & " "
                            SigDate = True
                            i = i + 1
                        Else
                            HeaderText = HeaderText & Mid(RTBText.Text, i, 1)
                        End If
                    Else
                        HeaderText = HeaderText & Mid(RTBText.Text, i, 1)
                    End If
                Else
                    HeaderText = HeaderText & Mid(RTBText.Text, i, 1)
                End If
            Next i

            ' The table of contents and the summary are nested inside this block, so neither is
            ' produced unless the title page is also selected.
            If UCETitle.Checked = True Then
                Dim TSec0 As ISection = Report.AddSection()
                TSec0.PageSize = EndPageSize
                TSec0.PageMargins.Left = DBPrefRec.DefFontMarginX * 100
                TSec0.PageMargins.Right = DBPrefRec.DefFontMarginX * 100
                TSec0.PageMargins.Top = DBPrefRec.DefFontMarginY * 100
                TSec0.PageMargins.Bottom = DBPrefRec.DefFontMarginY * 100

                Dim TText0 As IText = TSec0.AddText

                TText0.Style = NormalStyle
                TText0.Alignment = TextAlignment.Center

                'Set up the title as book name
                RTBText.LoadFile(MyGblMainDirectory & "Reports\Title.txt", RichTextBoxStreamType.PlainText) 'Open the file in RichTextBox and get the records

                Dim HeaderText2 As String = ""
                ' Uses the same "$O"/"$D" expansion as the header loop, but builds a separate
                ' string and sets no date flag.
                For i = 1 To Len(RTBText.Text)
                    If Mid(RTBText.Text, i, 1) = "$" Then
                        If Len(RTBText.Text) >= i Then
                            If Mid(RTBText.Text, i + 1, 1) = "O" Then
                                HeaderText2 = HeaderText2 & " " & UNEOwner.Text & " "
                                i = i + 1
                            ElseIf Mid(RTBText.Text, i + 1, 1) = "D" Then
                                HeaderText2 = HeaderText2 & " " & Date.Today & " "
                                i = i + 1
                            Else
                                HeaderText2 = HeaderText2 & Mid(RTBText.Text, i, 1)
                            End If
                        Else
                            HeaderText2 = HeaderText2 & Mid(RTBText.Text, i, 1)
                        End If
                    Else
                        HeaderText2 = HeaderText2 & Mid(RTBText.Text, i, 1)
                    End If
                Next i
                TText0.AddContent(HeaderText2)

                If UCETOC.Checked = True Then
                    Dim TSecTOC As ISection = Report.AddSection()
                    TSecTOC.PageSize = EndPageSize
                    TSecTOC.PageMargins.Left = DBPrefRec.DefFontMarginX * 100
                    TSecTOC.PageMargins.Right = DBPrefRec.DefFontMarginX * 100
                    TSecTOC.PageMargins.Top = DBPrefRec.DefFontMarginY * 100
                    TSecTOC.PageMargins.Bottom = DBPrefRec.DefFontMarginY * 100

                    Dim TTextTOC As IText = TSecTOC.AddText
                    TTextTOC.Style = Text2Style
                    TTextTOC.Margins.Top = 10
                    TTextTOC.Margins.Bottom = 15
                    TTextTOC.AddContent("Table of Contents")

                    ' Level0 and Level1 format the first and second entry levels. The Heading1 and
                    ' Heading2 texts set on later sections supply the entries.
                    Dim TOC As ITOC = TSecTOC.AddTOC
                    Dim Level0 As ILevel = TOC.AddLevel()
                    Level0.Indents.Right = 20
                    Level0.Indents.Bottom = 5
                    Level0.Style = TextStyle
                    Level0.Leader = LeaderFormat.None

                    Dim Level1 As ILevel = TOC.AddLevel()
                    Level1.Indents.Left = 20
                    Level1.Indents.Right = 40
                    Level1.Indents.Bottom = 5
                    Level1.Style = TextStyle
                    Level1.Leader = LeaderFormat.None

                    Dim Gap As IGap = TSecTOC.AddGap()
                    ' The footer text is empty, so the footer only reserves a 20-high band. The
                    ' page numbers are drawn by AddPageNumbers.
                    AddFooter(TSecTOC, "")
                    AddPageNumbers(TSecTOC)
                End If

                If UCESummary.Checked = True Then
                    Dim SecP As ISection = Report.AddSection()
                    SecP.PageMargins.Left = DBPrefRec.DefFontMarginX * 100
                    SecP.PageMargins.Right = DBPrefRec.DefFontMarginX * 100
                    SecP.PageMargins.Top = DBPrefRec.DefFontMarginY * 100
                    SecP.PageMargins.Bottom = DBPrefRec.DefFontMarginY * 100
                    SecP.PageSize = EndPageSize

                    'Adding Text
                    AddHeader(SecP, HeaderText)
                    Dim Text As IText

                    Text = SecP.AddText()
                    Text.Heading = TextHeading.Heading1
                    Text.Style = TitleStyle
                    Text.AddContent("Summary of All Collections")

                    UGDEReports.TargetPaperSize = PageSize
                    UGDEReports.AutoSize = Infragistics.Win.UltraWinGrid.DocumentExport.AutoSize.None
                    ' Shows each summary row only when column 1 of the matching UDSCollections row
                    ' is True, pairing the two by index. Column 1 is then hidden so that flag does
                    ' not print.
                    For i = 0 To UGCollections.Rows.Count - 1
                        If UDSCollections.Rows(i).GetCellValue(1) = True Then
                            UGCollections.Rows(i).Hidden = False
                        Else
                            UGCollections.Rows(i).Hidden = True
                        End If
                    Next i
                    UGCollections.DisplayLayout.Bands(0).Columns(1).Hidden = True
                    UGPrintDoc.Grid = UGCollections
                    UGDEReports.Margins = Margins
                    UGDEReports.TargetPaperOrientation = PageOrientation.Portrait
                    ' The export writes only the rows that are visible at this moment, so the
                    ' hiding above must come first.
                    UGDEReports.Export(UGCollections, SecP)

                    'Adding Footer
                    AddFooter(SecP, "")
                    AddPageNumbers(SecP)

                End If
            End If 'Title Ending

            If UCEDetail.Checked Then
                'Find if there is only one group by
                Dim CountGroups As Integer = 0
                ' Counts how many sorted columns are also group-by columns. The
                ' one-collection-per-section layout below is used only when that count is exactly
                ' 1.
                For i = 0 To UltraGrid1.Rows.Band.SortedColumns.Count - 1
                    If UltraGrid1.Rows.Band.SortedColumns(i).IsGroupByColumn = True Then CountGroups += 1
                Next i

                ' In this mode each top-level row is a group row. All of them are hidden first,
                ' then each one is shown on its own, exported into its own section, and hidden
                ' again.
                If UCEOnePer.Checked = True And CountGroups = 1 Then
                    For Each Row As UltraGridRow In UltraGrid1.Rows
                        Row.Hidden = True
                    Next
                    ' Only the first per-collection section gets the Heading1 title, so the table
                    ' of contents lists it once, with each collection below it at Heading2.
                    Dim TitleFirst As Boolean = True
                    For Each Row As UltraGridRow In UltraGrid1.Rows
                        Row.Hidden = False
                        Dim CollName As String = "collection name"
                        ' The section heading is the "Collection" value of the group's first child
                        ' row. The literal assigned just above is always replaced by this value.
                        CollName = Row.ChildBands(0).Rows(0).GetCellValue("Collection")

                        Dim SecP As ISection = Report.AddSection()

                        SecP.PageSize = EndPageSize
                        SecP.PageMargins.Left = DBPrefRec.DefFontMarginX * 100
                        SecP.PageMargins.Right = DBPrefRec.DefFontMarginX * 100
                        SecP.PageMargins.Top = DBPrefRec.DefFontMarginY * 100
                        SecP.PageMargins.Bottom = DBPrefRec.DefFontMarginY * 100
                        If TitleFirst = True Then
                            TitleFirst = False

                            Dim Text As IText

                            Text = SecP.AddText()
                            Text.Heading = TextHeading.Heading1
                            Text.Style = TitleStyle
                            Text.AddContent("Collection Listings - Detailed")
                        End If

                        AddHeader(SecP, HeaderText)
                        Dim Text2 As IText

                        Text2 = SecP.AddText()
                        Text2.Heading = TextHeading.Heading2
                        Text2.Style = TitleStyle
                        Text2.AddContent(CollName)

                        UGDEReports.TargetPaperSize = PageSize
                        UGDEReports.Margins = Margins
                        UGDEReports.AutoSize = Infragistics.Win.UltraWinGrid.DocumentExport.AutoSize.None
                        UGDEReports.TargetPaperOrientation = QRSRecord0.RepOrientation
                        UGDEReports.Export(UltraGrid1, SecP)

                        'Adding Footer
                        AddFooter(SecP, "")
                        AddPageNumbers(SecP)

                        ' The row is re-hidden before the next pass so that each section exports
                        ' exactly one group.
                        Row.Hidden = True
                    Next
                    ' Unhides every group row after the loop so the on-screen grid shows all
                    ' collections again.
                    For Each Row As UltraGridRow In UltraGrid1.Rows
                        Row.Hidden = False
                    Next

                Else
                    ' Any other case, including no grouping or more than one group-by column,
                    ' exports the whole grid as it stands into one section.
                    Dim SecP As ISection = Report.AddSection()

                    SecP.PageSize = EndPageSize
                    SecP.PageMargins.Left = DBPrefRec.DefFontMarginX * 100
                    SecP.PageMargins.Right = DBPrefRec.DefFontMarginX * 100
                    SecP.PageMargins.Top = DBPrefRec.DefFontMarginY * 100
                    SecP.PageMargins.Bottom = DBPrefRec.DefFontMarginY * 100

                    Dim Text As IText

                    Text = SecP.AddText()
                    Text.Heading = TextHeading.Heading1
                    Text.Style = TitleStyle
                    Text.AddContent("Detailed Collection-Listings")

                    UGDEReports.TargetPaperSize = PageSize
                    UGDEReports.Margins = Margins
                    UGDEReports.AutoSize = Infragistics.Win.UltraWinGrid.DocumentExport.AutoSize.None
                    UGDEReports.TargetPaperOrientation = QRSRecord0.RepOrientation
                    UGDEReports.Export(UltraGrid1, SecP)

                    'Adding Footer
                    AddFooter(SecP, "")
                    AddPageNumbers(SecP)
                End If
            End If

            ' The trailer summary repeats the earlier summary section, using the same row filter
            ' on UGCollections.
            If UCETrailer.Checked Then
                If UCETrailerSummary.Checked = True Then

                    Dim SecP As ISection = Report.AddSection()

                    SecP.PageMargins.Left = DBPrefRec.DefFontMarginX * 100
                    SecP.PageMargins.Right = DBPrefRec.DefFontMarginX * 100
                    SecP.PageMargins.Top = DBPrefRec.DefFontMarginY * 100
                    SecP.PageMargins.Bottom = DBPrefRec.DefFontMarginY * 100
                    SecP.PageSize = EndPageSize

                    AddHeader(SecP, HeaderText)
                    Dim Text As IText
                    Text = SecP.AddText()
                    Text.Heading = TextHeading.Heading1
                    Text.Style = TitleStyle
                    Text.AddContent("Summary of All Collections")
                    'Setup Summary List header
                    UGDEReports.AutoSize = Infragistics.Win.UltraWinGrid.DocumentExport.AutoSize.None
                    For i = 0 To UGCollections.Rows.Count - 1
                        If UDSCollections.Rows(i).GetCellValue(1) = True Then
                            UGCollections.Rows(i).Hidden = False
                        Else
                            UGCollections.Rows(i).Hidden = True
                        End If
                    Next i
                    UGCollections.DisplayLayout.Bands(0).Columns(1).Hidden = True

                    UGDEReports.TargetPaperSize = PageSize
                    UGDEReports.Margins = Margins
                    UGDEReports.TargetPaperOrientation = PageOrientation.Portrait
                    UGDEReports.Export(UGCollections, SecP)

                    'Adding Footer
                    AddFooter(SecP, "")
                    AddPageNumbers(SecP)
                End If

                'Bring up tools for sorting and displaying information for many sections

                Dim GradeExist As Boolean = False
                Dim LotValueExist As Boolean = False

                ' Records whether the "Grade" and "Lot Value" columns exist. An error here is only
                ' reported, leaving both flags False so the two sections that need them are
                ' skipped.
                Try
                    For Icol = 0 To UltraGrid1.Rows.Band.Columns.Count - 1
                        If UltraGrid1.Rows.Band.Columns(Icol).Key = "Grade" Then GradeExist = True
                        If UltraGrid1.Rows.Band.Columns(Icol).Key = "Lot Value" Then LotValueExist = True
                    Next Icol
                Catch ex As Exception
                    ErrorMessage.ErrorCaller = "Generate Report-checking columns " & ex.Message
                    ErrorMessage.DisplaySilentMsg(1, 0)
                End Try

                If UCETWant.Checked And GradeExist = True Then
                    Dim SecP As ISection = Report.AddSection()
                    SecP.PageMargins.Left = DBPrefRec.DefFontMarginX * 100
                    SecP.PageMargins.Right = DBPrefRec.DefFontMarginX * 100
                    SecP.PageMargins.Top = DBPrefRec.DefFontMarginY * 100
                    SecP.PageMargins.Bottom = DBPrefRec.DefFontMarginY * 100
                    SecP.PageSize = EndPageSize

                    AddHeader(SecP, HeaderText)
                    Dim Text As IText

                    Text = SecP.AddText()
                    Text.Heading = TextHeading.Heading1
                    Text.Style = TitleStyle
                    Text.AddContent("Want List")

                    ' Clearing the sort and group-by columns flattens the grid before the Grade
                    ' sort. These changes stay on UltraGrid1 after the report is built.
                    UltraGrid1.Rows.Band.SortedColumns.Clear()
                    UltraGrid1.Rows.Band.ClearGroupByColumns()

                    UltraGrid1.Rows.Band.SortedColumns.Add("Grade", False, False)
                    UltraGrid1.Rows.Band.SortedColumns(0).SortIndicator = SortIndicator.Ascending

                    For j = 0 To UltraGrid1.Rows.Count - 1
                        UltraGrid1.Rows(j).Hidden = False
                    Next j
                    ' After the ascending Grade sort, blank grades sort ahead of filled ones. The
                    ' first row with a non-blank Grade and every row after it are hidden. For
                    ' example, grades "", "", "F", "VF" leave rows 0 and 1 visible, so the section
                    ' lists ungraded items.
                    For j = 0 To UltraGrid1.Rows.Count - 1
                        If Trim(UltraGrid1.Rows(j).GetCellValue("Grade")) <> "" Then
                            For k = j To UltraGrid1.Rows.Count - 1
                                UltraGrid1.Rows(k).Hidden = True
                            Next k
                            Exit For
                        End If
                    Next j

                    UGDEReports.TargetPaperSize = PageSize
                    UGDEReports.Margins = Margins
                    UGDEReports.AutoSize = Infragistics.Win.UltraWinGrid.DocumentExport.AutoSize.None
                    UGDEReports.TargetPaperOrientation = QRSRecord0.RepOrientation
                    UGDEReports.Export(UltraGrid1, SecP)

                    'Adding Footer
                    AddFooter(SecP, "")
                    AddPageNumbers(SecP)
                End If

                ' Runs after the want list, so it starts by replacing that Grade sort with a
                ' descending Lot Value sort.
                If UCETValue.Checked And LotValueExist = True Then
                    Dim SecP As ISection = Report.AddSection()
                    SecP.PageMargins.Left = DBPrefRec.DefFontMarginX * 100
                    SecP.PageMargins.Right = DBPrefRec.DefFontMarginX * 100
                    SecP.PageMargins.Top = DBPrefRec.DefFontMarginY * 100
                    SecP.PageMargins.Bottom = DBPrefRec.DefFontMarginY * 100
                    SecP.PageSize = EndPageSize

                    AddHeader(SecP, HeaderText)
                    Dim Text As IText

                    Text = SecP.AddText()
                    Text.Heading = TextHeading.Heading1
                    Text.Style = TitleStyle
                    Text.AddContent("Most Valuable Items")

                    UltraGrid1.Rows.Band.SortedColumns.Clear()
                    UltraGrid1.Rows.Band.ClearGroupByColumns()

                    UltraGrid1.Rows.Band.SortedColumns.Add("Lot Value", False, False)
                    UltraGrid1.Rows.Band.SortedColumns(0).SortIndicator = SortIndicator.Descending

                    For j = 0 To UltraGrid1.Rows.Count - 1
                        UltraGrid1.Rows(j).Hidden = False
                    Next j
                    ' Starting at index 51 hides everything after the first 51 rows. With 80 rows,
                    ' rows 51 to 79 are hidden and 51 are exported. With 51 rows or fewer, the
                    ' loop does not run and all rows print.
                    For j = 51 To UltraGrid1.Rows.Count - 1
                        UltraGrid1.Rows(j).Hidden = True
                    Next j

                    UGDEReports.TargetPaperSize = PageSize
                    UGDEReports.Margins = Margins
                    UGDEReports.TargetPaperOrientation = QRSRecord0.RepOrientation
                    UGDEReports.AutoSize = Infragistics.Win.UltraWinGrid.DocumentExport.AutoSize.None
                    UGDEReports.Export(UltraGrid1, SecP)

                    'Adding Footer
                    AddFooter(SecP, "")
                    AddPageNumbers(SecP)
                End If

            End If 'Trailer Good

        Catch ex As Exception
            ' The silent message is recorded first, and then the same exception is rethrown to the
            ' click handler.
            ErrorMessage.ErrorCaller = "Generate Report " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
            Throw
        End Try

        ' Failures above are shown silently and then passed on to the caller, so no partial
        ' report is returned and Publish does not run on it.
        Return Report
    End Function

    'Report Section 
    Private Sub AddHeader(ByVal section As ISection, ByVal HeaderText As String)

        ' Errors are only reported, so a failed header leaves the section without one while the
        ' rest of the report continues.
        Try
            Dim SectionHeader As ISectionHeader = section.AddHeader()

            ' Repeat places the header on every page of the section. The 20 height is taken from
            ' the section's content area.
            SectionHeader.Repeat = True
            SectionHeader.Height = 20

            ' The text starts 2 units in from the left and top of the header band.
            Dim Text As IText = SectionHeader.AddText(2, 2)
            Text.Style = New Style(New Font("Ariel", 10), Brushes.Black)
            Text.Alignment = New TextAlignment(Alignment.Left, Alignment.Middle)

            ' Add some text.
            Text.AddContent(HeaderText)
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "Generate Report-Adding Header " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Works like AddHeader but for the bottom band. Every caller passes an empty string, so the
    ''' band is reserved but left blank.
    ''' </summary>
    Private Sub AddFooter(ByVal section As ISection, ByVal FooterText As String)
        Try
            Dim SectionFooter As ISectionFooter = section.AddFooter()

            SectionFooter.Repeat = True
            SectionFooter.Height = 20

            Dim Text As IText = SectionFooter.AddText(2, 2)
            Text.Style = New Style(New Font("Ariel", 10), Brushes.Black)
            Text.Alignment = New TextAlignment(Alignment.Left, Alignment.Middle)

            ' Add some text.
            Text.AddContent(FooterText)
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "Generate Report-Adding Footer " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Must run after the section's margins are set, because it overwrites the bottom margin.
    ''' </summary>
    Private Sub AddPageNumbers(ByVal section As ISection)
        Try
            ' Setup the template for page numbers.
            section.PageNumbering.Template = "Page [Page #] of [TotalPages]"

            ' Show a page number on the first page of the section too.
            section.PageNumbering.SkipFirst = False

            ' Center the page number at the bottom of the pages.
            Dim numberAlignment As New PageNumberAlignment(Alignment.Center, Alignment.Bottom)
            section.PageNumbering.Alignment = numberAlignment

            ' Setup the style.
            Dim font As New Font("Tahoma", 8.25F)
            Dim brush As Brush = Brushes.DarkGray
            Dim style As Style = New Style(font, brush)
            section.PageNumbering.Style = style

            ' Specify the format for the page numbers (shows '1', '2', '3'...)
            section.PageNumbering.Format = PageNumberFormat.Decimal

            ' Set the bottom margin to make room for the page numbers.
            section.PageMargins.Bottom = font.Size + 5
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "Generate Report-Adding Page Numbers " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
        End Try
    End Sub

    Private Sub UBCreatePDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBCreatePDF.Click
        Try
            ' Rejects a blank filename. It also rejects any name whose first five characters are
            ' "enter", which catches the placeholder prompt left in the box. Names of four
            ' characters or fewer skip that check.
            If Trim(UTEPDFFileName.Text) = "" Then
                'Send a message that a filename needs to be entered
                MsgBox("Please enter a filename for the report!")
                Exit Sub
            ElseIf Len(Trim(UTEPDFFileName.Text)) > 4 Then
                If Mid(UTEPDFFileName.Text, 1, 5) = "enter" Then
                    MsgBox("Please enter a filename for the report!")
                    Exit Sub
                End If
            End If

            ' The file is written to the Reports folder as the trimmed name plus ".pdf". Any error
            ' from building or publishing is reported silently and also shown to the user.
            Dim newReport As Report = GenerateReport()
            newReport.Publish(MyGblMainDirectory & "Reports\" & Trim(UTEPDFFileName.Text) & ".pdf", FileFormat.PDF)
        Catch ex As Exception
            ErrorMessage.ErrorCaller = "Generate Report-Publish PDF " & ex.Message
            ErrorMessage.DisplaySilentMsg(1, 0)
            MsgBox("The report could not be created: " & ex.Message)
        End Try

    End Sub

End Class
