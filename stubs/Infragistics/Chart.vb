' Stand-in for the commercial control library's chart (Infragistics.Win.UltraWinChart and the
' Infragistics.UltraChart look types); written from the parts' calls only. It draws with GDI+
' (Mono's DataVisualization chart is not implemented); the look settings are plain holders.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Infragistics.UltraChart.Resources.Appearance
Imports Infragistics.UltraChart.Shared.Styles
Imports Infragistics.Win.UltraWinDataSource

Namespace Infragistics.UltraChart.Shared.Styles
    ''' <summary>
    ''' Only three chart kinds exist in this stub, and the drawing treats every kind other than
    ''' PieChart and LineChart as columns, whereas the library's ChartType offers many more kinds,
    ''' such as bar, area and scatter charts.
    ''' </summary>
    Public Enum ChartType
        ColumnChart
        LineChart
        PieChart
    End Enum
    Public Enum PaintElementType
        None
        SolidFill
        Gradient
    End Enum
    Public Enum AxisLabelLayoutBehaviors
        None
        Auto
    End Enum
    Public Enum TextOrientation
        Horizontal
        VerticalLeftFacing
        VerticalRightFacing
    End Enum
    Public Enum LineDrawStyle
        Solid
        Dash
        Dot
    End Enum
    Public Enum AxisTickStyle
        Percentage
        DataInterval
        Smart
    End Enum
    Public Enum NullHandling
        Zero
        DontPlot
    End Enum
    Public Enum ColorModels
        LinearRange
        CustomLinear
    End Enum
    Public Enum ChartTypeData
        DefaultData
        SplitData
    End Enum
End Namespace

Namespace Infragistics.UltraChart.Shared.Events
    Public Class ChartDataEventArgs
        Inherits EventArgs
        Public Property RowIndex As Integer
        Public Property ColumnIndex As Integer
        Public Property DataValue As Object
    End Class
End Namespace

Namespace Infragistics.UltraChart.Resources.Appearance
    ' Look-only holders: the parts set these in InitializeComponent; only the titles, the legend's
    ' Visible and the data settings change the drawing.
    Public Class PaintElement
        Public Property ElementType As PaintElementType
        Public Property Fill As Color
    End Class
    Public Class GradientEffect
    End Class
    Public Class EffectsAppearance
        Public ReadOnly Property Effects As New List(Of Object)
    End Class
    Public Class MarginsAppearance
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
    End Class
    Public Class LabelLayout
        Public Property Behavior As AxisLabelLayoutBehaviors
    End Class
    Public Class TextLook
        Public Property Font As Font
        Public Property FontColor As Color
        Public Property HorizontalAlign As StringAlignment
        Public Property VerticalAlign As StringAlignment
        Public Property Orientation As TextOrientation
        Public Property FormatString As String
        Public Property ItemFormatString As String
        Public Property Visible As Boolean = True
        Public ReadOnly Property Layout As New LabelLayout
    End Class
    Public Class AxisLabelsAppearance
        Inherits TextLook
        Public ReadOnly Property SeriesLabels As New TextLook
    End Class
    Public Class GridLinesAppearance
        Public Property AlphaLevel As Byte
        Public Property Color As Color
        Public Property DrawStyle As LineDrawStyle
        Public Property Visible As Boolean
    End Class
    Public Class MarginValue
        Public Property Value As Double
    End Class
    Public Class AxisMarginAppearance
        Public ReadOnly Property Near As New MarginValue
        Public ReadOnly Property Far As New MarginValue
    End Class
    Public Class AxisItem
        Public Property Visible As Boolean
        Public Property TickmarkStyle As AxisTickStyle
        Public Property TickmarkInterval As Double
        Public Property LineThickness As Integer
        Public ReadOnly Property Labels As New AxisLabelsAppearance
        Public ReadOnly Property MajorGridLines As New GridLinesAppearance
        Public ReadOnly Property MinorGridLines As New GridLinesAppearance
        Public ReadOnly Property Margin As New AxisMarginAppearance
    End Class
    Public Class AxisAppearance
        Public Property BackColor As Color
        Public Property PE As PaintElement
        Public ReadOnly Property X As New AxisItem
        Public ReadOnly Property X2 As New AxisItem
        Public ReadOnly Property Y As New AxisItem
        Public ReadOnly Property Y2 As New AxisItem
        Public ReadOnly Property Z As New AxisItem
        Public ReadOnly Property Z2 As New AxisItem
    End Class
    Public Class ColorAppearance
        Public Property AlphaLevel As Byte
        Public Property ColorBegin As Color
        Public Property ColorEnd As Color
        Public Property ModelStyle As ColorModels
    End Class
    Public Class TitleAppearance
        Public Property Text As String = ""
        Public Property Font As Font
        Public Property HorizontalAlign As StringAlignment
        Public Property VerticalAlign As StringAlignment
        Public Property ClipText As Boolean
        Public Property Visible As Boolean = True
        Public ReadOnly Property Margins As New MarginsAppearance
    End Class
    Public Class LegendAppearance
        Public Property Visible As Boolean
        Public Property Font As Font
        Public Property BorderThickness As Integer
        Public Property SpanPercentage As Integer
        Public Property DataAssociation As ChartTypeData
        Public Property BorderColor As Color
        Public Property BackgroundColor As Color
        Public ReadOnly Property Margins As New MarginsAppearance
    End Class
    Public Class TooltipsAppearance
        Public Property HighlightFillColor As Color
        Public Property HighlightOutlineColor As Color
        Public Property Font As Font
        Public Property FormatString As String
    End Class
    Public Class BorderAppearance
        Public Property Color As Color
        Public Property CornerRadius As Integer
        Public Property Raised As Boolean
        Public Property Thickness As Integer
    End Class
    Public Class DataAppearance
        Public Property DataMember As String
        Public Property SwapRowsAndColumns As Boolean
        Public Property UseRowLabelsColumn As Boolean
    End Class
    Public Class ChartTextAppearance
        Public Property ChartTextFont As Font
        Public Property Column As Integer
        Public Property Row As Integer
        Public Property ItemFormatString As String
        Public Property Visible As Boolean
    End Class
    Public Class LineChartAppearance
        Public Property MidPointAnchors As Boolean
        Public Property NullHandling As NullHandling
        Public Property Thickness As Integer
    End Class
    Public Class PieChartAppearance
        Public ReadOnly Property ChartText As New List(Of ChartTextAppearance)
        Public ReadOnly Property Labels As New TextLook
    End Class
End Namespace

Namespace Infragistics.Win.UltraWinChart

    ''' <summary>One plotted series: its name and, per point, a label and a value (NaN: not plotted).</summary>
    Public Class ChartSeries
        Public Property Name As String
        Public ReadOnly Property Labels As New List(Of String)
        Public ReadOnly Property Values As New List(Of Double)
    End Class

    ''' <summary>A chart of an UltraDataSource's rows (pie, line or column), drawn with GDI+.</summary>
    Public Class UltraChart
        Inherits Control
        Implements ISupportInitialize

        Public Event ChartDataClicked(sender As Object, e As Infragistics.UltraChart.Shared.Events.ChartDataEventArgs)

        ''' <summary>
        ''' Series and slice colors always come from this fixed palette by index, so ColorModel's
        ''' model style and its begin and end colors are never read here, unlike the library's
        ''' chart, which colors its data from ColorModel.
        ''' </summary>
        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.Goldenrod, Color.MediumPurple, Color.Chocolate, Color.CadetBlue, Color.HotPink, Color.OliveDrab, Color.SlateGray}
        ''' <summary>The plotted series, filled by DataBind.</summary>
        Public ReadOnly Property Series As New List(Of ChartSeries)
        Public Property ChartType As ChartType
        Public ReadOnly Property Axis As New AxisAppearance
        Public ReadOnly Property ColorModel As New ColorAppearance
        Public ReadOnly Property Effects As New EffectsAppearance
        Public ReadOnly Property Legend As New LegendAppearance
        Public ReadOnly Property TitleTop As New TitleAppearance
        Public ReadOnly Property TitleLeft As New TitleAppearance
        Public ReadOnly Property TitleBottom As New TitleAppearance
        ''' <summary>
        ''' In this stub Tooltips is only held and no tooltip is ever shown over a point, whereas
        ''' the library's chart shows data tooltips as the mouse moves over the chart.
        ''' </summary>
        Public ReadOnly Property Tooltips As New TooltipsAppearance
        Public ReadOnly Property Border As New BorderAppearance
        Public ReadOnly Property Data As New DataAppearance
        Public Property LineChart As New LineChartAppearance
        Public Property PieChart As New PieChartAppearance
        Public Property DataMember As String
        Private MySource As Object, Pending As Boolean, MyPrint As PrintDocument
        ' Where each point was drawn, for ChartDataClicked: the shape, series index and point index.
        Private ReadOnly Hits As New List(Of Tuple(Of Drawing2D.GraphicsPath, Integer, Integer))

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Public Property DataSource As Object
            Get
                Return MySource
            End Get
            Set(value As Object)
                If TypeOf MySource Is UltraDataSource Then RemoveHandler DirectCast(MySource, UltraDataSource).DataChanged, AddressOf SourceChanged
                MySource = value
                If TypeOf value Is UltraDataSource Then AddHandler DirectCast(value, UltraDataSource).DataChanged, AddressOf SourceChanged
                DataBind()
            End Set
        End Property

        ''' <summary>A print document that prints the chart on one page.</summary>
        Public ReadOnly Property PrintDocument As PrintDocument
            Get
                If MyPrint Is Nothing Then
                    MyPrint = New Infragistics.Win.Printing.UltraPrintDocument
                    AddHandler MyPrint.PrintPage, Sub(s, e) Draw(e.Graphics, e.MarginBounds)
                End If
                Return MyPrint
            End Get
        End Property

        ' Changes of the bound data redraw the chart once the current batch of changes is done.
        Private Sub SourceChanged(sender As Object, e As EventArgs)
            If Pending OrElse Not IsHandleCreated Then Return
            Pending = True
            BeginInvoke(New MethodInvoker(AddressOf DataBind))
        End Sub

        ''' <summary>Reads the bound rows into Series. The first text column gives the row labels. Swapped,
        ''' each other column is a series over the rows; otherwise each row is a series over those columns.
        ''' A pie shows the first value column over the rows.</summary>
        Public Sub DataBind()
            Pending = False
            Series.Clear()
            Invalidate()
            Dim ds = TryCast(MySource, UltraDataSource)
            Dim member = If(DataMember, Data.DataMember)
            Dim band = ds?.GetBand(member)
            If band Is Nothing Then Return
            Dim rows = ds.GetRows(member)
            Dim labelCol = band.Columns.Items.FirstOrDefault(Function(x) x.DataType Is GetType(String))
            Dim cols = band.Columns.Items.Where(Function(x) x IsNot labelCol).Take(If(ChartType = ChartType.PieChart, 1, Integer.MaxValue)).ToList()
            Dim labelOf = Function(r As UltraDataRow) If(labelCol Is Nothing, "Row " & r.Index, Convert.ToString(r.GetCellValue(labelCol.Key)))
            Dim swap = Data.SwapRowsAndColumns OrElse ChartType = ChartType.PieChart
            For Each outer In If(swap, cols.Cast(Of Object), rows.Cast(Of Object))
                Dim s As New ChartSeries With {.Name = If(swap, DirectCast(outer, UltraDataColumn).Key, labelOf(DirectCast(outer, UltraDataRow)))}
                For Each inner In If(swap, rows.Cast(Of Object), cols.Cast(Of Object))
                    Dim r = DirectCast(If(swap, inner, outer), UltraDataRow), col = DirectCast(If(swap, outer, inner), UltraDataColumn)
                    Dim v = r.GetCellValue(col.Key)
                    s.Labels.Add(If(swap, labelOf(r), col.Key))
                    s.Values.Add(If(IsNumeric(v), CDbl(v), Double.NaN))
                Next
                Series.Add(s)
            Next
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Draw(e.Graphics, ClientRectangle)
        End Sub

        ''' <summary>Draws titles, legend and the plot (pie slices, or value axis with lines or columns) into r.</summary>
        Private Sub Draw(g As Graphics, r As Rectangle)
            Hits.Clear()
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim area As RectangleF = Rectangle.Inflate(r, -8, -8)
            Using center As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                For Each t In {TitleTop, TitleBottom, TitleLeft}
                    If t.Text = "" OrElse Not t.Visible Then Continue For
                    Dim f = If(t.Font, Font), h = f.GetHeight(g) + 6
                    If t Is TitleLeft Then
                        Dim st = g.Save()
                        g.TranslateTransform(area.Left + h / 2, area.Top + area.Height / 2)
                        g.RotateTransform(-90)
                        g.DrawString(t.Text, f, Brushes.Black, 0, 0, center)
                        g.Restore(st)
                        area = RectangleF.FromLTRB(area.Left + h, area.Top, area.Right, area.Bottom)
                    Else
                        ' Titles are always centered in their band here, so HorizontalAlign and
                        ' VerticalAlign set on a title are ignored, unlike the library's chart,
                        ' which places title text by them.
                        g.DrawString(t.Text, f, Brushes.Black, New RectangleF(area.Left, If(t Is TitleTop, area.Top, area.Bottom - h), area.Width, h), center)
                        area = If(t Is TitleTop, RectangleF.FromLTRB(area.Left, area.Top + h, area.Right, area.Bottom), RectangleF.FromLTRB(area.Left, area.Top, area.Right, area.Bottom - h))
                    End If
                Next
            End Using
            If Series.Count = 0 OrElse area.Width < 40 OrElse area.Height < 40 Then Return
            Dim pie = ChartType = ChartType.PieChart
            Dim names = If(pie, Series(0).Labels, Series.Select(Function(s) s.Name).ToList())
            If Legend.Visible Then
                ' The legend always sits at the right edge and is as wide as the widest name plus
                ' 24 pixels, at most a third of the area; Legend.SpanPercentage and its margins,
                ' border and colors are not read, whereas the library sizes the legend by
                ' SpanPercentage.
                Dim lf = If(Legend.Font, Font), lh = lf.GetHeight(g) + 4, lw = Math.Min(area.Width / 3, names.Select(Function(x) g.MeasureString(x, lf).Width).DefaultIfEmpty(0).Max() + 24)
                For i = 0 To names.Count - 1
                    Dim y = area.Top + i * lh
                    If y + lh > area.Bottom Then Exit For
                    Using b As New SolidBrush(Palette(i Mod Palette.Length))
                        g.FillRectangle(b, area.Right - lw, y + 3, 10, lh - 6)
                    End Using
                    g.DrawString(names(i), lf, Brushes.Black, New RectangleF(area.Right - lw + 14, y, lw - 14, lh))
                Next
                area = RectangleF.FromLTRB(area.Left, area.Top, area.Right - lw - 8, area.Bottom)
            End If
            If pie Then
                Dim vals = Series(0).Values.Select(Function(v) If(Double.IsNaN(v) OrElse v < 0, 0, v)).ToList(), total = vals.Sum()
                Dim d = Math.Min(area.Width, area.Height), start = -90.0F
                Dim box As New RectangleF(area.Left + (area.Width - d) / 2, area.Top + (area.Height - d) / 2, d, d)
                For i = 0 To vals.Count - 1
                    If total <= 0 Then Exit For
                    Dim sweep = CSng(360 * vals(i) / total), p As New Drawing2D.GraphicsPath
                    p.AddPie(box.X, box.Y, box.Width, box.Height, start, sweep)
                    Using b As New SolidBrush(Palette(i Mod Palette.Length))
                        g.FillPath(b, p)
                    End Using
                    g.DrawPath(Pens.White, p)
                    Hits.Add(Tuple.Create(p, 0, i))
                    start += sweep
                Next
                Return
            End If
            ' Value axis from the smallest to the largest value (0 included), category labels below.
            Dim all = Series.SelectMany(Function(s) s.Values).Where(Function(v) Not Double.IsNaN(v)).DefaultIfEmpty(0).ToList()
            Dim lo = Math.Min(0, all.Min()), hi = Math.Max(0, all.Max())
            If hi = lo Then hi = lo + 1
            Dim af = Axis.X.Labels.Font, fh = If(af, Font).GetHeight(g)
            Dim plot = RectangleF.FromLTRB(area.Left + g.MeasureString(hi.ToString("#,##0.##"), If(af, Font)).Width + 8, area.Top + fh / 2, area.Right, area.Bottom - fh - 6)
            Dim yOf = Function(v As Double) CSng(plot.Bottom - (v - lo) / (hi - lo) * plot.Height)
            ' Five value lines at quarters of lo to hi are always drawn, whatever the axis
            ' tickmark style, interval and grid line settings hold; the library's chart places and
            ' shows grid lines by those settings.
            For k = 0 To 4
                Dim v = lo + (hi - lo) * k / 4, y = yOf(v)
                g.DrawLine(Pens.Gainsboro, plot.Left, y, plot.Right, y)
                g.DrawString(v.ToString("#,##0.##"), If(af, Font), Brushes.DimGray, area.Left, y - fh / 2)
            Next
            g.DrawRectangle(Pens.Gray, plot.X, plot.Y, plot.Width, plot.Height)
            Dim n = Series.Max(Function(s) s.Values.Count), slot = plot.Width / Math.Max(1, n)
            Dim stepLabel = Math.Max(1, CInt(Math.Ceiling(n * 60 / Math.Max(1, plot.Width))))
            For i = 0 To n - 1 Step stepLabel
                g.DrawString(Series(0).Labels.ElementAtOrDefault(i), If(af, Font), Brushes.DimGray, plot.Left + i * slot, plot.Bottom + 3)
            Next
            For si = 0 To Series.Count - 1
                Dim s = Series(si), c = Palette(si Mod Palette.Length), pts As New List(Of PointF)
                For i = 0 To s.Values.Count - 1
                    If Double.IsNaN(s.Values(i)) Then Continue For
                    Dim p As New Drawing2D.GraphicsPath
                    If ChartType = ChartType.LineChart Then
                        pts.Add(New PointF(plot.Left + (i + 0.5F) * slot, yOf(s.Values(i))))
                        p.AddRectangle(New RectangleF(pts.Last().X - 4, pts.Last().Y - 4, 8, 8))
                    Else
                        Dim w = slot * 0.8F / Series.Count, x = plot.Left + i * slot + slot * 0.1F + si * w
                        Dim y0 = yOf(0), y1 = yOf(s.Values(i))
                        p.AddRectangle(RectangleF.FromLTRB(x, Math.Min(y0, y1), x + w, Math.Max(y0, y1)))
                        Using b As New SolidBrush(c)
                            g.FillPath(b, p)
                        End Using
                    End If
                    Hits.Add(Tuple.Create(p, si, i))
                Next
                If pts.Count > 1 Then
                    ' The pen is half of LineChart.Thickness and at least 2 pixels (Thickness 5
                    ' draws 2 wide, 8 draws 4), whereas the library draws lines at the Thickness
                    ' given.
                    Using pen As New Pen(c, Math.Max(2, LineChart.Thickness \ 2))
                        g.DrawLines(pen, pts.ToArray())
                    End Using
                End If
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim hit = Hits.LastOrDefault(Function(h) h.Item1.IsVisible(e.Location))
            If hit Is Nothing Then Return
            RaiseEvent ChartDataClicked(Me, New Infragistics.UltraChart.Shared.Events.ChartDataEventArgs With {
                .RowIndex = hit.Item3, .ColumnIndex = hit.Item2, .DataValue = Series(hit.Item2).Values(hit.Item3)})
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            DataBind()
        End Sub
    End Class

End Namespace
