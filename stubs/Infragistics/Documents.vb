' Stand-in for the commercial control library's report writer (Infragistics.Documents.Report) and
' the grid's document exporter; written from the parts' calls only. Publish writes the PDF with
' PDFsharp. Sizes are taken in hundredths of an inch, as the parts' own comments read them.
' The parts only hold sections, texts and TOCs through their interface names (ISection, IText...),
' so plain classes carry those names here.
Imports System.Drawing
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf
Imports Infragistics.Documents.Report.Section
Imports Infragistics.Documents.Report.Text
Imports Infragistics.Documents.Report.TOC

Namespace Infragistics.Documents.Report

    Public Enum FileFormat
        PDF
        XPS
    End Enum

    Public Enum Alignment
        Left
        Center
        Right
        Top
        Middle
        Bottom
    End Enum

    ''' <summary>
    ''' Roman is never read here: Finish writes every page number in decimal, whereas the library
    ''' prints Roman numerals for it.
    ''' </summary>
    Public Enum PageNumberFormat
        [Decimal]
        Roman
    End Enum

    Public Enum PageOrientation
        Portrait
        Landscape
    End Enum

    Public Class TextAlignment
        Public Shared ReadOnly Left As New TextAlignment(Alignment.Left, Alignment.Top)
        Public Shared ReadOnly Center As New TextAlignment(Alignment.Center, Alignment.Top)
        Public Shared ReadOnly Right As New TextAlignment(Alignment.Right, Alignment.Top)
        Public ReadOnly Horizontal As Alignment, Vertical As Alignment
        Public Sub New(horizontal As Alignment, vertical As Alignment)
            Me.Horizontal = horizontal : Me.Vertical = vertical
        End Sub
    End Class

    Public Class PageNumberAlignment
        Inherits TextAlignment
        Public Sub New(horizontal As Alignment, vertical As Alignment)
            MyBase.New(horizontal, vertical)
        End Sub
    End Class

    Public Class Style
        Public Property Font As Font
        Public Property Brush As Brush
        Public Sub New(font As Font, brush As Brush)
            Me.Font = font : Me.Brush = brush
        End Sub
    End Class

    Public Class PageSize
        Public Property Width As Single
        Public Property Height As Single
        Public Sub New(width As Single, height As Single)
            Me.Width = width : Me.Height = height
        End Sub
    End Class

    Public Class PageMargins
        Public Property Left As Single
        Public Property Top As Single
        Public Property Right As Single
        Public Property Bottom As Single
        Public Sub New()
        End Sub
        Public Sub New(left As Single, top As Single, right As Single, bottom As Single)
            Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
        End Sub
    End Class

    Public Class IGap
        Public Property Height As Single = 20
    End Class

    ''' <summary>A report: sections of texts, contents, gaps and exported grids, published as a PDF.</summary>
    Public Class Report
        Public ReadOnly Sections As New List(Of ISection)

        Public Function AddSection() As ISection
            Dim s As New ISection
            Sections.Add(s)
            Return s
        End Function

        ''' <summary>
        ''' The format argument is ignored, so FileFormat.XPS still produces a PDF file, whereas the
        ''' library writes an XPS document for it.
        ''' </summary>
        Public Sub Publish(fileName As String, format As FileFormat)
            Dim w As New PdfWriter
            For Each s In Sections
                w.Write(s, Sections)
            Next
            w.Finish(fileName)
        End Sub
    End Class

    ''' <summary>Lays the sections out onto PDF pages.</summary>
    Friend Class PdfWriter
        Private Const Unit = 0.72 ' hundredths of an inch to points
        Private ReadOnly Doc As New PdfDocument
        Private ReadOnly Pages As New List(Of KeyValuePair(Of PdfPage, ISection))
        Private Sec As ISection, G As XGraphics, Y, Bottom, Left, Width As Double

        Shared Sub New()
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New OneFontResolver
        End Sub

        Public Sub Write(s As ISection, all As List(Of ISection))
            Sec = s
            NewPage()
            For Each item In s.Items
                If TypeOf item Is IText Then
                    Dim t = DirectCast(item, IText)
                    Y += t.Margins.Top * Unit
                    WriteText(t.Content, t.Style, t.Alignment.Horizontal, t.Margins.Left * Unit)
                    Y += t.Margins.Bottom * Unit
                ElseIf TypeOf item Is ITOC Then
                    ' Entries here are the heading texts alone, with no page numbers and no
                    ' leader, so a Dots leader changes nothing, whereas the library's table of
                    ' contents shows the page of each entry.
                    Dim levels = DirectCast(item, ITOC).Levels
                    For Each h In all.SelectMany(Function(x) x.Items.OfType(Of IText)).Where(Function(x) x.Heading <> TextHeading.None)
                        Dim lv = If(levels.Count = 0, New ILevel, levels(Math.Min(h.Heading - 1, levels.Count - 1)))
                        WriteText(h.Content, lv.Style, Alignment.Left, lv.Indents.Left * Unit)
                        Y += lv.Indents.Bottom * Unit
                    Next
                ElseIf TypeOf item Is IGap Then
                    Y += DirectCast(item, IGap).Height * Unit
                Else
                    WriteTable(DirectCast(item, Infragistics.Win.UltraWinGrid.GridTable))
                End If
            Next
            G.Dispose()
        End Sub

        Private Sub NewPage()
            If G IsNot Nothing Then G.Dispose()
            Dim p = Doc.AddPage()
            p.Width = XUnit.FromPoint(Sec.PageSize.Width * Unit)
            p.Height = XUnit.FromPoint(Sec.PageSize.Height * Unit)
            Pages.Add(New KeyValuePair(Of PdfPage, ISection)(p, Sec))
            G = XGraphics.FromPdfPage(p)
            Dim m = Sec.PageMargins
            Left = m.Left * Unit
            Width = p.Width.Point - (m.Left + m.Right) * Unit
            Y = m.Top * Unit + If(Sec.Header Is Nothing, 0, Sec.Header.Height * Unit)
            Bottom = p.Height.Point - m.Bottom * Unit - If(Sec.Footer Is Nothing, 0, Sec.Footer.Height * Unit) - If(Sec.PageNumbering.Template = "", 0, 14)
        End Sub

        Private Shared Function ToXFont(f As Font) As XFont
            Return New XFont(f.Name, f.SizeInPoints, CType(f.Style And FontStyle.Bold Or f.Style And FontStyle.Italic, XFontStyle))
        End Function

        Private Shared Function ToXBrush(b As Brush) As XBrush
            Dim sb = TryCast(b, SolidBrush)
            Return New XSolidBrush(XColor.FromArgb(If(sb Is Nothing, Color.Black, sb.Color).ToArgb()))
        End Function

        ''' <summary>Writes word-wrapped text lines, starting a new page when the page is full.</summary>
        Private Sub WriteText(text As String, st As Style, align As Alignment, indent As Double)
            If st Is Nothing Then st = New Style(New Font("Arial", 10), Brushes.Black)
            Dim f = ToXFont(st.Font), br = ToXBrush(st.Brush), lh = f.GetHeight()
            For Each para In If(text, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ChrW(10))
                For Each line In Wrap(para, f, Width - indent)
                    If Y + lh > Bottom Then NewPage()
                    Dim lw = G.MeasureString(line, f).Width
                    Dim x = Left + indent + If(align = Alignment.Center, (Width - indent - lw) / 2, If(align = Alignment.Right, Width - indent - lw, 0))
                    G.DrawString(line, f, br, x, Y + f.GetHeight() * 0.8)
                    Y += lh
                Next
            Next
        End Sub

        ''' <summary>Splits text into lines at spaces; a word wider than a line breaks after its last hyphen that fits, else where the line is full.</summary>
        Private Function Wrap(text As String, f As XFont, w As Double) As List(Of String)
            Dim lines As New List(Of String), line = ""
            For Each word In text.Split(" "c)
                Dim s = If(line = "", word, line & " " & word)
                If line <> "" AndAlso G.MeasureString(s, f).Width > w Then lines.Add(line) : s = word
                Do While s.Length > 1 AndAlso G.MeasureString(s, f).Width > w
                    Dim n = s.Length - 1
                    Do While n > 1 AndAlso G.MeasureString(s.Substring(0, n), f).Width > w
                        n -= 1
                    Loop
                    Dim hy = s.LastIndexOf("-"c, n - 1)
                    If hy > 0 Then n = hy + 1
                    lines.Add(s.Substring(0, n))
                    s = s.Substring(n)
                Loop
                line = s
            Next
            lines.Add(line)
            Return lines
        End Function

        ''' <summary>Writes an exported grid as a ruled table, repeating the captions on each new page.</summary>
        Private Sub WriteTable(t As Infragistics.Win.UltraWinGrid.GridTable)
            Dim f As New XFont("Arial", 8), b As New XFont("Arial", 8, XFontStyle.Bold)
            Dim x = t.ColumnLefts(CSng(Left), CSng(Width))
            Y += 4
            If Y + RowHeight(t.Captions, x, b) + f.GetHeight() + 4 > Bottom Then NewPage()
            WriteRow(t.Captions, x, b, True)
            For Each cells In t.Rows
                Dim cx = If(cells.Length = 1, {x(0), x(x.Length - 1)}, x), cf = If(cells.Length = 1, b, f)
                If Y + RowHeight(cells, cx, cf) > Bottom Then NewPage() : WriteRow(t.Captions, x, b, True)
                WriteRow(cells, cx, cf, False)
            Next
            Y += 6
        End Sub

        ''' <summary>The height of a row whose cells' texts wrap inside the cells between the edges x.</summary>
        Private Function RowHeight(cells As String(), x As Single(), f As XFont) As Double
            Dim n = 1
            For c = 0 To Math.Min(cells.Length, x.Length - 1) - 1
                n = Math.Max(n, Wrap(If(cells(c), "").TrimEnd(), f, x(c + 1) - x(c) - 4).Count)
            Next
            Return n * f.GetHeight() + 4
        End Function

        Private Sub WriteRow(cells As String(), x As Single(), f As XFont, shade As Boolean)
            Dim h = RowHeight(cells, x, f), lh = f.GetHeight()
            If shade Then G.DrawRectangle(XBrushes.LightGray, x(0), Y, x(x.Length - 1) - x(0), h)
            For c = 0 To Math.Min(cells.Length, x.Length - 1) - 1
                Dim r As New XRect(x(c), Y, x(c + 1) - x(c), h), lines = Wrap(If(cells(c), "").TrimEnd(), f, r.Width - 4)
                G.DrawRectangle(XPens.Gray, r)
                For i = 0 To lines.Count - 1
                    G.DrawString(lines(i), f, XBrushes.Black, r.X + 2, r.Y + lh * (i + 1))
                Next
            Next
            Y += h
        End Sub

        ''' <summary>Draws headers, footers and page numbers once the page count is known, and saves.</summary>
        Public Sub Finish(fileName As String)
            For n = 0 To Pages.Count - 1
                Dim p = Pages(n).Key, s = Pages(n).Value, m = s.PageMargins
                Using gr = XGraphics.FromPdfPage(p, XGraphicsPdfPageOptions.Append)
                    For Each band In {s.Header, s.Footer}
                        If band Is Nothing OrElse (n > 0 AndAlso Pages(n - 1).Value Is s AndAlso Not band.Repeat) Then Continue For
                        Dim top = If(band Is s.Header, m.Top * Unit, p.Height.Point - m.Bottom * Unit - band.Height * Unit)
                        For Each t In band.Texts
                            Dim f = ToXFont(If(t.Style, New Style(New Font("Arial", 10), Brushes.Black)).Font)
                            gr.DrawString(If(t.Content, ""), f, ToXBrush(t.Style?.Brush), m.Left * Unit + t.X * Unit, top + t.Y * Unit + f.GetHeight() * 0.8)
                        Next
                    Next
                    Dim pn = s.PageNumbering
                    If pn.Template <> "" AndAlso Not (pn.SkipFirst AndAlso (n = 0 OrElse Pages(n - 1).Value IsNot s)) Then
                        Dim text = pn.Template.Replace("[Page #]", (n + 1).ToString()).Replace("[TotalPages]", Pages.Count.ToString())
                        Dim f = ToXFont(If(pn.Style, New Style(New Font("Arial", 8), Brushes.Black)).Font)
                        Dim w = gr.MeasureString(text, f).Width, a = If(pn.Alignment Is Nothing, Alignment.Center, pn.Alignment.Horizontal)
                        Dim x = If(a = Alignment.Left, m.Left * Unit, If(a = Alignment.Right, p.Width.Point - m.Right * Unit - w, (p.Width.Point - w) / 2))
                        gr.DrawString(text, f, ToXBrush(pn.Style?.Brush), x, p.Height.Point - m.Bottom * Unit - 4)
                    End If
                End Using
            Next
            Doc.Save(fileName)
        End Sub
    End Class

    ''' <summary>Hands PDFsharp one TrueType face for every family (it can't read fonts from GDI under Mono); bold and italic are simulated.</summary>
    Friend Class OneFontResolver
        Implements IFontResolver
        Private Shared Data As Byte()

        Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Return New FontResolverInfo("Face", isBold, isItalic)
        End Function

        Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
            If Data Is Nothing Then
                Dim files = {Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "/usr/share/fonts", "/usr/local/share/fonts"}.Where(AddressOf Directory.Exists).SelectMany(Function(d) Directory.GetFiles(d, "*.ttf", SearchOption.AllDirectories)).ToList()
                Dim pick = files.FirstOrDefault(Function(x) {"arial.ttf", "dejavusans.ttf", "liberationsans-regular.ttf"}.Contains(Path.GetFileName(x).ToLowerInvariant()))
                Data = File.ReadAllBytes(If(pick, files.First()))
            End If
            Return Data
        End Function
    End Class

End Namespace

Namespace Infragistics.Documents.Report.Projection
    Public Interface IProjectionPageCollection
    End Interface
End Namespace

Namespace Infragistics.Documents.Report.Section

    Public Class ISection
        Friend ReadOnly Items As New List(Of Object)
        Friend Header As ISectionHeader, Footer As ISectionFooter
        Public Property PageSize As New PageSize(850, 1100)
        Public Property PageMargins As New PageMargins(50, 50, 50, 50)
        Public ReadOnly Property PageNumbering As New PageNumbering

        Public Function AddText() As IText
            Return Add(New IText)
        End Function
        Public Function AddTOC() As ITOC
            Return Add(New ITOC)
        End Function
        Public Function AddGap() As IGap
            Return Add(New IGap)
        End Function
        Public Function AddHeader() As ISectionHeader
            Header = New ISectionHeader
            Return Header
        End Function
        Public Function AddFooter() As ISectionFooter
            Footer = New ISectionFooter
            Return Footer
        End Function
        Friend Function Add(Of T)(item As T) As T
            Items.Add(item)
            Return item
        End Function
    End Class

    ''' <summary>A band at the top (or foot) of the section's pages holding texts placed at x, y.</summary>
    Public Class ISectionHeader
        Public Property Repeat As Boolean
        Public Property Height As Single = 20
        Friend ReadOnly Texts As New List(Of IText)
        Public Function AddText(x As Single, y As Single) As IText
            Dim t As New IText With {.X = x, .Y = y}
            Texts.Add(t)
            Return t
        End Function
    End Class

    Public Class ISectionFooter
        Inherits ISectionHeader
    End Class

    Public Class PageNumbering
        Public Property Template As String = ""
        Public Property SkipFirst As Boolean
        Public Property Alignment As PageNumberAlignment
        Public Property Style As Style
        Public Property Format As PageNumberFormat
    End Class

End Namespace

Namespace Infragistics.Documents.Report.Text

    Public Enum TextHeading
        None
        Heading1
        Heading2
        Heading3
    End Enum

    Public Class IText
        Public Property Style As Style
        Public Property Alignment As TextAlignment = TextAlignment.Left
        Public Property Heading As TextHeading
        Public ReadOnly Property Margins As New PageMargins
        Friend Content As String, X, Y As Single
        Public Sub AddContent(text As String)
            Content &= text
        End Sub
    End Class

End Namespace

Namespace Infragistics.Documents.Report.TOC

    Public Enum LeaderFormat
        None
        Dots
    End Enum

    Public Class ITOC
        Friend ReadOnly Levels As New List(Of ILevel)
        Public Function AddLevel() As ILevel
            Dim l As New ILevel
            Levels.Add(l)
            Return l
        End Function
    End Class

    Public Class ILevel
        Public ReadOnly Property Indents As New PageMargins
        Public Property Style As Style
        Public Property Leader As LeaderFormat
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinGrid.DocumentExport

    Public Enum AutoSize
        None
        SizeColumnsToContent
    End Enum

    ''' <summary>Exports the visible rows of a grid into a report section as a table.</summary>
    Public Class UltraGridDocumentExporter
        Inherits System.ComponentModel.Component
        ''' <summary>
        ''' These four settings are only stored, and Export never reads them, so
        ''' AutoSize.SizeColumnsToContent does not fit the columns to their content as the library
        ''' does.
        ''' </summary>
        Public Property TargetPaperSize As Infragistics.Documents.Report.PageSize
        Public Property Margins As Infragistics.Documents.Report.PageMargins
        Public Property AutoSize As AutoSize
        Public Property TargetPaperOrientation As Infragistics.Documents.Report.PageOrientation

        Public Sub New()
        End Sub
        Public Sub New(container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Sub Export(grid As UltraGrid, section As ISection)
            section.Add(GridTable.FromGrid(grid))
        End Sub
    End Class

End Namespace
