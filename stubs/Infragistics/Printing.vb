' Stand-in for the commercial control library's print documents and print preview dialog
' (Infragistics.Win.Printing and the grid's print document); written from the parts' calls only.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace Infragistics.Win.Printing

    Public Class HeaderFooterPrintingEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>Text printed in a page's header or footer band.</summary>
    Public Class HeaderFooterText
        Public Property TextLeft As String = ""
        Public Property TextCenter As String = ""
        Public Property TextRight As String = ""
        Friend ReadOnly Font As New Font("Arial", 9)

        ' Draws the three texts at the top (or bottom) of r, "[Page #]" as the page number, and
        ' returns the height used.
        Friend Function Draw(g As Graphics, r As Rectangle, atTop As Boolean, page As Integer) As Integer
            If (TextLeft & TextCenter & TextRight) = "" Then Return 0
            Dim h = CInt(Font.GetHeight(g)) + 4
            Dim band As New Rectangle(r.Left, If(atTop, r.Top, r.Bottom - h), r.Width, h)
            Dim texts = {TextLeft, TextCenter, TextRight}
            For i = 0 To 2
                Using f As New StringFormat With {.Alignment = CType(i, StringAlignment), .LineAlignment = StringAlignment.Center}
                    g.DrawString(texts(i).Replace("[Page #]", page.ToString()), Font, Brushes.Black, band, f)
                End Using
            Next
            Return h
        End Function
    End Class

    ''' <summary>Look-only page area settings (borders, margins and padding).</summary>
    Public Class PageArea
        Public Property BorderSides As Border3DSide
        Public Property Margins As New Margins(0, 0, 0, 0)
        Public Property Padding As New Margins(0, 0, 0, 0)
    End Class

    ''' <summary>The page settings the parts set (margins in hundredths of an inch, orientation); kept
    ''' apart from the printer's, which Mono refuses to read with no printer installed.</summary>
    Public Class PageSetup
        Public Property Margins As New Margins(100, 100, 100, 100)
        Public Property Landscape As Boolean
    End Class

    ''' <summary>A PrintDocument with a header and footer around each page; PrintPage draws the body.</summary>
    Public Class UltraPrintDocument
        Inherits PrintDocument

        Public Event PageFooterPrinting(sender As Object, e As HeaderFooterPrintingEventArgs)

        Public ReadOnly Property Header As New HeaderFooterText
        Public ReadOnly Property Footer As New HeaderFooterText
        Public ReadOnly Property Page As New PageArea
        Public ReadOnly Property PageBody As New PageArea
        Public Shadows ReadOnly Property DefaultPageSettings As New PageSetup
        ''' <summary>The number of the page being printed (1 on the first page; the page count after printing).</summary>
        Public Property PageNumber As Integer

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>Prints on the printer; with no printer installed the pages are shown in the print preview.</summary>
        Public Shadows Sub Print()
            MyBase.DefaultPageSettings.Margins = DefaultPageSettings.Margins
            MyBase.DefaultPageSettings.Landscape = DefaultPageSettings.Landscape
            If PrinterSettings.InstalledPrinters.Count = 0 Then
                Using dlg As New UltraPrintPreviewDialog With {.Document = Me}
                    dlg.ShowDialog()
                End Using
                Return
            End If
            MyBase.Print()
        End Sub

        ''' <summary>Prints every page onto a letter-size bitmap without a printer; at scale 1 a pixel is 1/100 inch.</summary>
        Public Function PrintToImages(Optional scale As Single = 1) As List(Of Bitmap)
            Dim pages As New List(Of Bitmap), m = DefaultPageSettings.Margins, ls = DefaultPageSettings.Landscape
            Dim w = If(ls, 1100, 850), h = If(ls, 850, 1100)
            OnBeginPrint(New PrintEventArgs)
            Do
                Dim b As New Bitmap(CInt(w * scale), CInt(h * scale))
                b.SetResolution(100, 100)
                pages.Add(b)
                Using g = Graphics.FromImage(b)
                    g.Clear(Color.White)
                    g.ScaleTransform(scale, scale)
                    Dim e As New PrintPageEventArgs(g, Rectangle.FromLTRB(m.Left, m.Top, w - m.Right, h - m.Bottom), New Rectangle(0, 0, w, h), MyBase.DefaultPageSettings)
                    OnPrintPage(e)
                    If Not e.HasMorePages OrElse e.Cancel OrElse pages.Count >= 500 Then Exit Do
                End Using
            Loop
            OnEndPrint(New PrintEventArgs)
            Return pages
        End Function

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            PageNumber = 0
            MyBase.OnBeginPrint(e)
        End Sub

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            PageNumber += 1
            Dim r = e.MarginBounds
            Dim top = Header.Draw(e.Graphics, r, True, PageNumber)
            RaiseEvent PageFooterPrinting(Me, New HeaderFooterPrintingEventArgs)
            Dim bottom = Footer.Draw(e.Graphics, r, False, PageNumber)
            PrintBody(e, Rectangle.FromLTRB(r.Left, r.Top + top, r.Right, r.Bottom - bottom))
        End Sub

        ''' <summary>Prints the page body; here the PrintPage handlers draw it.</summary>
        Protected Overridable Sub PrintBody(e As PrintPageEventArgs, body As Rectangle)
            MyBase.OnPrintPage(e)
        End Sub
    End Class

    ''' <summary>A preview window showing the pages of its Document, rendered when it is shown.</summary>
    Public Class UltraPrintPreviewDialog
        Inherits Form

        Public Property Document As PrintDocument
        Private KeepOnClose As Boolean
        Private ReadOnly Pages As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .BackColor = Color.Gray}

        Public Sub New()
            Text = "Print Preview"
            Size = New Size(880, 900)
            Controls.Add(Pages)
            Dim bar As New ToolStrip
            bar.Items.Add("Print", Nothing, Sub() PrintDocumentShown())
            Controls.Add(bar)
        End Sub

        ''' <summary>The dialog's Print button: the document goes to its printer.</summary>
        Private Sub PrintDocumentShown()
            Try
                Document.Print()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
            KeepOnClose = True
        End Sub

        ''' <summary>The number of pages shown.</summary>
        Public ReadOnly Property PageCount As Integer
            Get
                Return Pages.Controls.Count
            End Get
        End Property

        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Not Visible Then Return
            Pages.Controls.Clear()
            Dim doc = TryCast(Document, UltraPrintDocument)
            If doc Is Nothing Then Return
            For Each p In doc.PrintToImages(0.75)
                Pages.Controls.Add(New PictureBox With {.Image = p, .Size = p.Size})
            Next
        End Sub

        ' Closing only hides a modeless designer dialog, so the form's field can be shown again.
        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            If KeepOnClose AndAlso e.CloseReason = CloseReason.UserClosing AndAlso Not Modal Then e.Cancel = True : Hide()
            MyBase.OnFormClosing(e)
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinGrid

    ''' <summary>Prints the visible rows of Grid, with column captions, page by page.</summary>
    Public Class UltraGridPrintDocument
        Inherits Infragistics.Win.Printing.UltraPrintDocument

        Public Property Grid As UltraGrid
        Private Table As GridTable
        Private NextRow As Integer

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            Table = GridTable.FromGrid(Grid)
            NextRow = 0
            MyBase.OnBeginPrint(e)
        End Sub

        Protected Overrides Sub PrintBody(e As PrintPageEventArgs, body As Rectangle)
            Dim g = e.Graphics
            Using f As New Font("Arial", 8), bold As New Font("Arial", 8, FontStyle.Bold)
                Dim h = CInt(f.GetHeight(g)) + 4, y = body.Top
                Dim x = Table.ColumnLefts(body.Left, body.Width)
                y += Table.DrawRow(g, Table.Captions, x, y, h, bold, Brushes.LightGray)
                Do While NextRow < Table.Rows.Count AndAlso (y + h <= body.Bottom OrElse NextRow = 0)
                    Dim cells = Table.Rows(NextRow)
                    y += Table.DrawRow(g, cells, If(cells.Length = 1, {x(0), x(x.Length - 1)}, x), y, h, If(cells.Length = 1, bold, f), Nothing)
                    NextRow += 1
                Loop
            End Using
            e.HasMorePages = NextRow < Table.Rows.Count
        End Sub
    End Class

    ''' <summary>A snapshot of a grid's visible columns and rows as text, shared by printing and export.</summary>
    Friend Class GridTable
        Public Captions As String() = {}
        Public Widths As Integer() = {}
        ''' <summary>Cell texts per row; a group-by row is one text spanning the row.</summary>
        Public Rows As New List(Of String())

        Public Shared Function FromGrid(grid As UltraGrid) As GridTable
            Dim t As New GridTable
            If grid Is Nothing OrElse grid.DisplayLayout.Bands.Count = 0 Then Return t
            Dim cols = grid.DisplayLayout.Bands(0).Columns.Cast(Of UltraGridColumn).Where(Function(c) Not c.Hidden).OrderBy(Function(c) c.Header.VisiblePosition).ToList()
            t.Captions = cols.Select(Function(c) c.Header.Caption).ToArray()
            t.Widths = cols.Select(Function(c) Math.Max(c.Width, 20)).ToArray()
            t.AddRows(grid.Rows, cols)
            Return t
        End Function

        Private Sub AddRows(list As RowsCollection, cols As List(Of UltraGridColumn))
            For Each r As UltraGridRow In list
                If r.Hidden Then Continue For
                If r.IsGroupByRow Then
                    Rows.Add({r.Description})
                    AddRows(r.ChildBands(0).Rows, cols)
                Else
                    Rows.Add(cols.Select(Function(c) r.Cells(c.Key).Text).ToArray())
                End If
            Next
        End Sub

        ''' <summary>Column edges across a width, in proportion to the grid's column widths.</summary>
        Public Function ColumnLefts(left As Single, width As Single) As Single()
            Dim total = Math.Max(1, Widths.Sum()), x(Widths.Length) As Single
            x(0) = left
            For i = 0 To Widths.Length - 1
                x(i + 1) = x(i) + width * Widths(i) / total
            Next
            Return x
        End Function

        ''' <summary>Draws one row of cells between the edges x, clipped to each cell, and returns its height.</summary>
        Public Function DrawRow(g As Graphics, cells As String(), x As Single(), y As Single, h As Single, f As Font, back As Brush) As Single
            Using sf As New StringFormat With {.Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap, .LineAlignment = StringAlignment.Center}
                For i = 0 To Math.Min(cells.Length, x.Length - 1) - 1
                    Dim cell As New RectangleF(x(i), y, x(i + 1) - x(i), h)
                    If back IsNot Nothing Then g.FillRectangle(back, cell)
                    g.DrawRectangle(Pens.Gray, cell.X, cell.Y, cell.Width, cell.Height)
                    g.DrawString(cells(i), f, Brushes.Black, RectangleF.Inflate(cell, -2, 0), sf)
                Next
            End Using
            Return h
        End Function
    End Class

End Namespace
