Imports System.Drawing
Imports System.Windows.Forms
Imports DBSupportV8
Imports Infragistics.Win.UltraWinGrid
Imports Xunit

''' <summary>
''' The label window driven as the start program opens it: the collection window writes the
''' selected items to Label99.cl8 and raises PrintLabels, the host's ShowPrintLabels opens the
''' window on the collectible type; its buttons' handlers are called and the .lbl file and the
''' printed pages are read back.
''' </summary>
Public Class PrintLabelsTests
    ''' <summary>
    ''' Reads a non-public property of the window by name through reflection and casts it to T; used
    ''' for the preview, print document and data sources the window does not expose.
    ''' </summary>
    Private Shared Function Field(Of T)(ByVal w As Object, ByVal name As String) As T
        Return CType(w.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(w), T)
    End Function

    ''' <summary>Clicks a button as the user does: its Click handler with the button as sender.</summary>
    Private Shared Sub Click(ByVal w As Form, ByVal handler As String, ByVal button As String)
        ' The sender lets one handler serve several buttons: UBPrint_Click handles Print, Preview
        ' and Next, and cmdModStyle_Click handles the style buttons.
        w.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w, New Object() {Part(Of Control)(w, button), EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ''' <summary>The styles of the Coin label file.</summary>
    Private Shared Function Styles(ByVal t As TestFolder) As List(Of String)
        ' Coin.lbl is reread from disk on every call, so the list shows what the window saved.
        Dim db As New ListFormatDB
        db.MainDir = t.Dir & "Program\Video\"
        db.FileName = "Coin"
        db.FileExt = ".lbl"
        db.DB_LabelFmtDBInit()
        Dim list As New List(Of String)
        ' Style records are read from index 3 to the end, and each LSDesc gives a style name in
        ' file order.
        For i As Integer = 3 To CInt(db.DBInfo.DBNumRecords) - 1
            db.DBFileGetLabel(i)
            list.Add(Trim(db.LabelFormatRec.LSDesc))
        Next
        Return list
    End Function

    ''' <summary>Prints from each start cell (row, column pairs) as the Print button does; the page count of each print's preview.</summary>
    Private Shared Function PrintedPages(ByVal w As Form, ByVal ParamArray startCells() As Integer) As Integer()
        Dim preview = Field(Of Infragistics.Win.Printing.UltraPrintPreviewDialog)(w, "UPPLabel")
        Dim pages As New List(Of Integer)
        ' Each time the print preview becomes visible, the timer records its PageCount and closes
        ' it, so the print call returns and the next start cell can be tried.
        Using closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        If preview.Visible Then pages.Add(preview.PageCount) : preview.Close()
                                    End Sub
            closer.Start()
            ' startCells holds (row, column) pairs, so PrintedPages(w, 1, 1, 10, 3) prints twice,
            ' from row 1 column 1 and then from row 10 column 3.
            For i As Integer = 0 To startCells.Length - 1 Step 2
                Part(Of Infragistics.Win.UltraWinEditors.UltraNumericEditor)(w, "UNEStartRow").Value = startCells(i)
                Part(Of Infragistics.Win.UltraWinEditors.UltraNumericEditor)(w, "UNEStartColumn").Value = startCells(i + 1)
                Click(w, "UBPrint_Click", "UBPrint")
            Next
        End Using
        ' One entry per preview seen; a print that shows no preview adds nothing.
        Return pages.ToArray()
    End Function

    ''' <summary>Selects a style in the list as a click does.</summary>
    Private Shared Sub SelectStyle(ByVal w As Form, ByVal name As String)
        Dim box = Part(Of Infragistics.Win.UltraWinEditors.UltraComboEditor)(w, "UCStyleName")
        Dim rows = Field(Of Infragistics.Win.UltraWinDataSource.UltraDataSource)(w, "UDSStyleNames").Rows
        For i As Integer = 0 To rows.Count - 1
            ' SelectedIndex goes to the row whose first cell equals the name; if the name is
            ' absent the selection stays as it was, and if it appears twice the later row wins.
            If CStr(rows(i).GetCellValue(0)) = name Then box.SelectedIndex = i
        Next
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub AddRenameDeleteStyle()
        Using t As New TestFolder
            Dim host = StartHost(t)
            Dim w = host.ShowPrintLabels("Coin")
            ' Waits until the style list is filled; a fresh folder's Coin.lbl holds one style,
            ' Plain.
            Pump(Function() Field(Of Infragistics.Win.UltraWinDataSource.UltraDataSource)(w, "UDSStyleNames").Rows.Count = 1, 3000)
            SelectStyle(w, "Plain")
            Part(Of Control)(w, "UTEStyleName").Text = "Wide"
            ' Add creates a style named by the text in UTEStyleName; Modify then renames the
            ' selected style in place, so Narrow keeps Wide's position after Plain.
            Click(w, "cmdModStyle_Click", "UBAddStyle")
            Assert.Equal(New String() {"Plain", "Wide"}, Styles(t).ToArray())
            SelectStyle(w, "Wide")
            Part(Of Control)(w, "UTEStyleName").Text = "Narrow"
            Click(w, "cmdModStyle_Click", "UBModifyStyle")
            Assert.Equal(New String() {"Plain", "Narrow"}, Styles(t).ToArray())
            SelectStyle(w, "Narrow")
            Click(w, "cmdModStyle_Click", "UBDeleteStyle")
            Assert.Equal(New String() {"Plain"}, Styles(t).ToArray())
            host.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Two items selected in the collection window; the Plain style (3 x 10 labels, fields Coin
    ''' Type, Date, Grade) prints one page from row 1, column 1, and two from row 10, column 3.
    ''' </summary>
    <Fact>
    Public Sub PrintTwoSelectedItems()
        Using t As New TestFolder
            Dim host = StartHost(t)
            Dim db As New V5DB0
            db.MainDir = t.Dir & "MyData\My Collections\"
            db.FileName = "My Coins"
            db.FileExt = ".cl8"
            db.DB_V5CB0DBInit()
            ' Three coins with quantity 1; only 1881 and 1922 get selected, so Dollar-Trade must
            ' stay off the labels.
            For Each coin As String() In {New String() {"Dollar-Morgan", "1881"}, New String() {"Dollar-Peace", "1922"}, New String() {"Dollar-Trade", "1875"}}
                db.ClearRecord()
                Dim r0 As V5DB0.V5CB0DBRecord = db.V5CB0DBRec
                r0.DBIS32(3) = coin(0)
                r0.DBIS8(1) = coin(1)
                r0.DBIL(1) = 1
                db.AddRec(r0, db.V5CB1DBRec)
            Next
            host.OpenCollection("My Collections", "My Coins")
            Dim c = host.ActiveCollect()
            Dim grid = Part(Of UltraGrid)(c, "UltraGrid1")
            ' Waits for all three rows and for UGBWait to hide before any row is selected.
            Pump(Function() grid.Rows.Count = 3 AndAlso Not Part(Of Control)(c, "UGBWait").Visible)
            For Each r As UltraGridRow In grid.Rows
                r.Selected = r.Cells.Cast(Of UltraGridCell).Any(Function(x) Trim(x.Text) = "1881" Or Trim(x.Text) = "1922")
            Next
            Dim raised As String = Nothing
            ' Captures the collectible type the collection window raises with PrintLabels, then
            ' passes it to ShowPrintLabels as the start program would.
            AddHandler c.PrintLabels, Sub(sender As Object, name As String, type As String) raised = type
            c.GetType().GetMethod("Print2DReportsLabelsToolStripMenuItem_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {c, EventArgs.Empty})
            Assert.Equal("Coin", Trim(raised))
            Dim w = host.ShowPrintLabels(raised)
            Pump(Function() Field(Of Infragistics.Win.UltraWinDataSource.UltraDataSource)(w, "UDSStyleNames").Rows.Count = 1, 3000)
            SelectStyle(w, "Plain")
            ' The design shows an item's field text; Next steps to the following item.
            Click(w, "UBPrint_Click", "UBPreview")
            Assert.Equal("Dollar-Morgan", w.deLabels(1).DataCap.Text)
            Assert.Equal("1881", w.deLabels(2).DataCap.Text)
            Click(w, "UBPrint_Click", "UBNext")
            Assert.Equal("Dollar-Peace", w.deLabels(1).DataCap.Text)
            ' On the 3 x 10 Plain sheet, row 1 column 1 leaves all 30 cells, so both items fit on
            ' one page; row 10 column 3 is the last cell, so the first item fills it and the
            ' second starts page two.
            Assert.Equal(New Integer() {1, 2}, PrintedPages(w, 1, 1, 10, 3))

            ' The first page as printed against the two items' texts drawn where the style puts them.
            Part(Of Infragistics.Win.UltraWinEditors.UltraNumericEditor)(w, "UNEStartRow").Value = 1
            Part(Of Infragistics.Win.UltraWinEditors.UltraNumericEditor)(w, "UNEStartColumn").Value = 1
            Dim doc = Field(Of Infragistics.Win.Printing.UltraPrintDocument)(w, "UPDLabel")
            ' The first call's images are not used; the page compared is the first image of the
            ' second call.
            doc.PrintToImages()
            Dim printed As Bitmap = doc.PrintToImages()(0)
            Dim expected As New Bitmap(printed.Width, printed.Height)
            ' Font, size and trimming must match the printed labels exactly, because Same compares
            ' every pixel.
            Using g = Graphics.FromImage(expected), f As New Font("Times New Roman", 10, FontStyle.Regular), sf As New StringFormat With {.FormatFlags = StringFormatFlags.LineLimit, .Trimming = StringTrimming.Word}
                g.Clear(Color.White)
                Dim items()() As String = {New String() {"Dollar-Morgan", "1881", ""}, New String() {"Dollar-Peace", "1922", ""}}
                For i As Integer = 0 To 1
                    For j As Integer = 0 To 2
                        ' Item i, field j is drawn at x = (0.1 + 0.19 + 2.75 i) x 100 and y = (0.1
                        ' + 0.3 j + 0.5) x 100: Dollar-Morgan at (29, 60), 1881 at (29, 90),
                        ' Dollar-Peace at (304, 60), 1922 at (304, 90); the blank third field
                        ' draws nothing.
                        Dim p As New Point(CInt((0.1 + 0.19 + i * 2.75) * 100), CInt((0.1 + j * 0.3 + 0.5) * 100))
                        g.DrawString(items(i)(j), f, Brushes.Black, New RectangleF(p, New SizeF(240, 25)), sf)
                    Next
                Next
            End Using
            Assert.True(Same(expected, printed), "the page holds the two items' field text")
            ' Once cleared to white, the expected image must differ from the page, showing that
            ' the match above came from the drawn text and not from a blank page.
            Using g = Graphics.FromImage(expected)
                g.Clear(Color.White)
            End Using
            Assert.False(Same(expected, printed))
            host.Close()
        End Using
    End Sub

    ''' <summary>The Plain style's record in the .lbl file.</summary>
    Private Shared Function Plain(ByVal t As TestFolder) As ListFormatDB.LabelFormatRecord
        ' Record 3 is the first style record, which in a fresh folder is Plain.
        Dim db As New ListFormatDB
        db.MainDir = t.Dir & "Program\Video\"
        db.FileName = "Coin"
        db.FileExt = ".lbl"
        db.DB_LabelFmtDBInit()
        db.DBFileGetLabel(3)
        Return db.LabelFormatRec
    End Function

    ''' <summary>A field added, dragged into place and deleted; the sheet layout and paper changed.</summary>
    <Fact>
    Public Sub DesignFieldsAndSheet()
        Using t As New TestFolder
            Dim host = StartHost(t)
            Dim w = host.ShowPrintLabels("Coin")
            Pump(Function() Field(Of Infragistics.Win.UltraWinDataSource.UltraDataSource)(w, "UDSStyleNames").Rows.Count = 1, 3000)
            SelectStyle(w, "Plain")
            Assert.Equal(3, w.deLabels.Count)
            Part(Of Control)(w, "UCEFieldNames").Text = "Mint"
            Click(w, "cmdAddObject_Click", "UBAddObject")
            ' Adding a field saves the style at once: RepNumFields goes from 3 to 4 and the
            ' caption Mint lands in slot 4.
            Assert.Equal(4, CInt(Plain(t).RepNumFields))
            Assert.Equal("Mint", Trim(Plain(t).RepPLCap(4)))
            Assert.Equal(4, w.deLabels.Count)
            Dim box As Control = w.deLabels(4).DataCap
            Dim x As Double = Plain(t).RepFieldULX(4)
            ' A drag through the designer's mouse handlers: down at (5, 5), move to (55, 25),
            ' release there, a shift of 50 right and 20 down that must be in the file by the time
            ' the button is released.
            w.OnDataClickDown(box, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            w.OnDataClickMove(box, New MouseEventArgs(MouseButtons.Left, 0, 55, 25, 0))
            w.OnDataClickUp(box, New MouseEventArgs(MouseButtons.Left, 1, 55, 25, 0))
            Assert.True(Plain(t).RepFieldULX(4) > x, "the dragged field moved right")
            ' Delete brings the field count in both the file and the design back to 3.
            Click(w, "cmdAddObject_Click", "UBDeleteObject")
            Assert.Equal(3, CInt(Plain(t).RepNumFields))
            Assert.Equal(3, w.deLabels.Count)
            Part(Of Infragistics.Win.UltraWinEditors.UltraNumericEditor)(w, "UNEColumns").Value = 2
            Part(Of Infragistics.Win.UltraWinEditors.UltraNumericEditor)(w, "UNERows").Value = 7
            ' UBModifySt stores the entered columns and rows, 2 and 7, in the Plain record.
            Click(w, "cmdModStyle_Click", "UBModifySt")
            Assert.Equal(2, CInt(Plain(t).LSCols))
            Assert.Equal(7, CInt(Plain(t).LSRows))
            ' Option index 1 of UOptPage is stored as RepOrientation 1 when UBPaperSize saves the
            ' 11 x 8.5 page.
            Part(Of Infragistics.Win.UltraWinEditors.UltraOptionSet)(w, "UOptPage").CheckedIndex = 1
            Part(Of Infragistics.Win.UltraWinEditors.UltraNumericEditor)(w, "UNEPageWidth").Value = 11
            Part(Of Infragistics.Win.UltraWinEditors.UltraNumericEditor)(w, "UNEPageHeight").Value = 8.5
            Click(w, "cmdModStyle_Click", "UBPaperSize")
            Assert.Equal(1, CInt(Plain(t).RepOrientation))
            Assert.Equal(11.0, CDbl(Plain(t).LSPageWidth))
            host.Close()
        End Using
    End Sub

    ''' <summary>A field added with its caption included keeps that setting in the style.</summary>
    <Fact>
    Public Sub AddedFieldKeepsItsCaption()
        Using t As New TestFolder, closer = DisplayDBTests.CloseMessageBoxes()
            Dim host = StartHost(t)
            Dim w = host.ShowPrintLabels("Coin")
            Pump(Function() Field(Of Infragistics.Win.UltraWinDataSource.UltraDataSource)(w, "UDSStyleNames").Rows.Count = 1, 3000)
            SelectStyle(w, "Plain")
            ' With UCEIncludeLabel checked before adding, the field stores RepFieldIncludeLabel
            ' and the design shows the caption ahead of the placeholder, Mint: (Mint).
            Part(Of Infragistics.Win.UltraWinEditors.UltraCheckEditor)(w, "UCEIncludeLabel").Checked = True
            Part(Of Control)(w, "UCEFieldNames").Text = "Mint"
            Click(w, "cmdAddObject_Click", "UBAddObject")
            Assert.True(Plain(t).RepFieldIncludeLabel(4))
            Assert.Equal("Mint: (Mint)", w.deLabels(4).DataCap.Text)
            host.Close()
        End Using
    End Sub

    ''' <summary>
    ''' 27 items from row 2, column 2 of the 3 x 10 Plain sheet: 26 fit the first page (4 cells
    ''' skipped), so the last item needs a second page.
    ''' </summary>
    <Fact>
    Public Sub PrintFromLaterCellCountsSkippedCells()
        Using t As New TestFolder
            Dim host = StartHost(t)
            Dim db As New V5DB0
            ' Label99.cl8 in the Program folder is the file the collection window writes selected
            ' items to; here it is filled directly with 27 items dated 1878 to 1904.
            db.MainDir = t.Dir & "Program\"
            db.FileName = "Label99"
            db.FileExt = ".cl8"
            db.DB_V5CB0DBInit()
            db.DBInfo.DBNumRecords = 4
            For i As Integer = 1 To 27
                db.ClearRecord()
                Dim r0 As V5DB0.V5CB0DBRecord = db.V5CB0DBRec
                r0.DBIS32(3) = "Dollar-Morgan"
                r0.DBIS8(1) = CStr(1877 + i)
                db.AddRec(r0, db.V5CB1DBRec)
            Next
            Dim w = host.ShowPrintLabels("Coin")
            Pump(Function() Field(Of Infragistics.Win.UltraWinDataSource.UltraDataSource)(w, "UDSStyleNames").Rows.Count = 1, 3000)
            SelectStyle(w, "Plain")
            ' Starting at row 2, column 2 skips the 3 cells of row 1 and 1 cell of row 2, 4 in
            ' all, leaving 26 of 30 cells on page one; the 27th item goes to page two, so the
            ' single print previews 2 pages.
            Assert.Equal(New Integer() {2}, PrintedPages(w, 2, 2))
            host.Close()
        End Using
    End Sub

    Private Shared Function Same(ByVal a As Bitmap, ByVal b As Bitmap) As Boolean
        ' Compares pixel by pixel over a's size and stops at the first difference; b must be at
        ' least as large as a.
        For x As Integer = 0 To a.Width - 1 Step 1
            For y As Integer = 0 To a.Height - 1
                If a.GetPixel(x, y).ToArgb() <> b.GetPixel(x, y).ToArgb() Then Return False
            Next
        Next
        Return True
    End Function
End Class
