' Stand-in for the commercial control library's Infragistics.Win.UltraWinGrid namespace: the layout,
' band, column, row and cell model shared by UltraGrid and UltraCombo, and the grid enums; written
' from the parts' calls only.
Imports System.Drawing
Imports Infragistics.Win.UltraWinDataSource

Namespace Infragistics.Win.UltraWinGrid

    Public Enum SelectType
        [Default] = 0
        None = 1
        [Single] = 2
        Extended = 3
        ExtendedAutoDrag = 4
        SingleAutoDrag = 5
    End Enum

    Public Enum CellClickAction
        [Default] = 0
        Edit = 1
        EditAndSelectText = 2
        RowSelect = 3
        CellSelect = 4
        ActivateOnly = 5
    End Enum

    Public Enum HeaderClickAction
        [Default] = 0
        [Select] = 1
        SortSingle = 2
        SortMulti = 3
    End Enum

    Public Enum SortIndicator
        None = 0
        Ascending = 1
        Descending = 2
        Disabled = 3
    End Enum

    Public Enum SummaryType
        Average = 0
        Formula = 1
        Minimum = 2
        Maximum = 3
        Count = 4
        Sum = 5
        Custom = 6
    End Enum

    Public Enum SummaryPosition
        Left = 0
        Center = 1
        Right = 2
        UseSummaryPositionColumn = 3
    End Enum

    <Flags()> Public Enum SummaryDisplayAreas
        [Default] = 0
        None = 1
        Top = 2
        TopFixed = 4
        Bottom = 8
        BottomFixed = 16
    End Enum

    Public Enum AllowRowSummaries
        [Default] = 0
        [True] = 1
        [False] = 2
        BasedOnDataType = 3
    End Enum

    Public Enum RowSizing
        [Default] = 0
        Fixed = 1
        Free = 2
        AutoFixed = 3
        AutoFree = 4
    End Enum

    Public Enum ColumnAutoSizeMode
        [Default] = 0
        None = 1
        VisibleRows = 2
        AllRowsInBand = 3
    End Enum

    Public Enum PosChanged
        Moved = 0
        Sized = 1
        Swapped = 2
    End Enum

    Public Enum Activation
        AllowEdit = 0
        ActivateOnly = 1
        NoEdit = 2
        Disabled = 3
    End Enum

    Public Enum AllowColSizing
        [Default] = 0
        None = 1
        Free = 2
        Synchronized = 3
    End Enum

    Public Enum ViewStyleBand
        Vertical = 0
        Horizontal = 1
        OutlookGroupBy = 2
    End Enum

    Public Enum ScrollStyle
        [Default] = 0
        Immediate = 1
        Deferred = 2
    End Enum

    Public Enum ScrollBounds
        ScrollToLastItem = 0
        ScrollToFill = 1
    End Enum

    Public Enum Nullable
        Automatic = 0
        Null = 1
        EmptyString = 2
        [Nothing] = 3
        Disallow = 4
    End Enum

    Public Enum RowLayoutStyle
        None = 0
        ColumnLayout = 1
        GroupLayout = 2
    End Enum

    Public Enum RowLayoutSizing
        None = 0
        Horizontal = 1
        Vertical = 2
        Both = 3
    End Enum

    Public Enum GroupByRowExpansionStyle
        [Default] = 0
        ExpansionIndicator = 1
        DoubleClick = 2
    End Enum

    Public Enum GroupByRowInitialExpansionState
        [Default] = 0
        Collapsed = 1
        Expanded = 2
    End Enum

    Public Enum HeaderPlacement
        [Default] = 0
        RepeatOnBreak = 1
        FixedOnTop = 2
        OncePerGroupedRowIsland = 3
        OncePerRowIsland = 4
    End Enum

    Public Enum FixedHeaderIndicator
        [Default] = 0
        Button = 1
        None = 2
    End Enum

    ''' <summary>Settings of a layout or band; looked at, but for selection and header clicks.</summary>
    Public Class UltraGridOverride
        Public Property SelectTypeRow As SelectType
        Public Property SelectTypeCell As SelectType
        Public Property SelectTypeCol As SelectType
        Public Property CellClickAction As CellClickAction
        Public Property HeaderClickAction As HeaderClickAction
        Public Property RowSizing As RowSizing
        Public Property CellMultiLine As DefaultableBoolean
        Public Property SummaryFooterCaptionVisible As DefaultableBoolean
        Public Property SummaryDisplayArea As SummaryDisplayAreas
        Public Property AllowRowSummaries As AllowRowSummaries
        Public Property AllowColSizing As AllowColSizing
        Public Property AllowRowLayoutCellSizing As RowLayoutSizing
        Public Property ColumnAutoSizeMode As ColumnAutoSizeMode
        Public Property RowSelectors As DefaultableBoolean
        Public Property HeaderStyle As HeaderStyle
        Public Property BorderStyleCell As UIElementBorderStyle
        Public Property BorderStyleRow As UIElementBorderStyle
        Public Property CellPadding As Integer
        Public Property HeaderPlacement As HeaderPlacement
        Public Property GroupByRowDescriptionMask As String
        Public Property GroupByRowExpansionStyle As GroupByRowExpansionStyle
        Public Property GroupByRowInitialExpansionState As GroupByRowInitialExpansionState
        Public Property ActiveCellAppearance As New Appearance
        Public Property ActiveRowAppearance As New Appearance
        Public Property CardAreaAppearance As New Appearance
        Public Property CellAppearance As New Appearance
        Public Property FixedCellAppearance As New Appearance
        Public Property FixedHeaderAppearance As New Appearance
        Public Property GroupByColumnAppearance As New Appearance
        Public Property GroupByRowAppearance As New Appearance
        Public Property HeaderAppearance As New Appearance
        Public Property RowAlternateAppearance As New Appearance
        Public Property RowAppearance As New Appearance
        Public Property SelectedRowAppearance As New Appearance
        Public Property SummaryFooterAppearance As New Appearance
        Public Property TemplateAddRowAppearance As New Appearance
    End Class

    Public Class GroupByBox
        Public Property Hidden As Boolean
        Public Property BorderStyle As UIElementBorderStyle
        Public Property Appearance As New Appearance
        Public Property BandLabelAppearance As New Appearance
        Public Property PromptAppearance As New Appearance
    End Class

    ''' <summary>The layout of a grid or combo; it also binds the control to its data source.</summary>
    Public Class UltraGridLayout
        Friend ReadOnly Owner As Control
        Friend ReadOnly Band0 As UltraGridBand
        Friend Source As UltraDataSource
        Friend Member As String = ""
        Friend Dirty As Boolean = True
        Friend RowMap As New Dictionary(Of UltraDataRow, UltraGridRow)
        Friend TopRows As New List(Of UltraGridRow)
        Friend ActiveRow As UltraGridRow
        ''' <summary>Called after any change of data, sort or row state, for the owner to redraw.</summary>
        Friend Changed As Action
        ''' <summary>Set when code changes a row's selection, for the owner to raise its selection event.</summary>
        Friend SelectionChanged As Boolean

        Friend Sub New(ByVal owner As Control)
            Me.Owner = owner
            Band0 = New UltraGridBand("Band 0", -1) With {.Layout = Me}
            Bands = New BandsCollection(Me)
            BandsSerializer = New BandsSerializerCollection(Me)
        End Sub

        Public ReadOnly Property Bands As BandsCollection
        Public ReadOnly Property BandsSerializer As BandsSerializerCollection
        Public Property Override As New UltraGridOverride
        Public Property GroupByBox As New GroupByBox
        Public Property Appearance As New Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property CaptionVisible As DefaultableBoolean
        Public Property MaxColScrollRegions As Integer
        Public Property MaxRowScrollRegions As Integer
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Public Property ViewStyleBand As ViewStyleBand

        ''' <summary>Binds to an UltraDataSource (anything else unbinds).</summary>
        Friend Sub Bind(ByVal dataSource As Object, ByVal dataMember As String)
            If Source IsNot Nothing Then RemoveHandler Source.DataChanged, AddressOf OnDataChanged
            Source = TryCast(dataSource, UltraDataSource)
            Member = If(dataMember, "")
            If Source IsNot Nothing Then AddHandler Source.DataChanged, AddressOf OnDataChanged
            RowMap.Clear()
            ActiveRow = Nothing
            OnDataChanged(Me, EventArgs.Empty)
        End Sub

        Friend Sub OnDataChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dirty = True
            If Changed IsNot Nothing Then Changed()
        End Sub

        Friend ReadOnly Property DataBand As UltraDataBand
            Get
                Return If(Source Is Nothing, Nothing, Source.GetBand(Member))
            End Get
        End Property

        ''' <summary>The top rows, rebuilt (sorted and grouped) after any change.</summary>
        Friend Function GetRows() As List(Of UltraGridRow)
            If Not Dirty Then Return TopRows
            Band0.SyncColumns()
            Dirty = False
            Dim newMap As New Dictionary(Of UltraDataRow, UltraGridRow)
            Dim rows As New List(Of UltraGridRow)
            For Each d As UltraDataRow In If(Source Is Nothing, New List(Of UltraDataRow), Source.GetRows(Member))
                Dim r As UltraGridRow = Nothing
                If Not RowMap.TryGetValue(d, r) Then r = New UltraGridRow(Me, d)
                newMap(d) = r
                rows.Add(r)
            Next
            RowMap = newMap
            Dim sorted As List(Of UltraGridColumn) = Band0.SortedColumns.Ordered()
            If sorted.Count > 0 Then rows = rows.OrderBy(Function(r) r, New RowComparer(sorted)).ToList()
            TopRows = Group(rows, sorted.Where(Function(c) c.IsGroupByColumn).ToList(), 0)
            If ActiveRow IsNot Nothing AndAlso (ActiveRow.DataRow Is Nothing OrElse Not RowMap.ContainsKey(ActiveRow.DataRow)) Then ActiveRow = Nothing
            Return TopRows
        End Function

        Private Function Group(ByVal rows As List(Of UltraGridRow), ByVal groupCols As List(Of UltraGridColumn), ByVal level As Integer) As List(Of UltraGridRow)
            If level < groupCols.Count Then
                Dim col As UltraGridColumn = groupCols(level)
                Dim cmp As New RowComparer(New List(Of UltraGridColumn) From {col})
                Dim groups As New List(Of UltraGridRow)
                Dim i As Integer = 0
                While i < rows.Count
                    Dim j As Integer = i + 1
                    While j < rows.Count AndAlso cmp.Compare(rows(i), rows(j)) = 0
                        j += 1
                    End While
                    Dim g As New UltraGridGroupByRow(Me, col, rows(i).Cells(col).Value, Group(rows.GetRange(i, j - i), groupCols, level + 1))
                    g.Expanded = Band0.Override.GroupByRowInitialExpansionState <> GroupByRowInitialExpansionState.Collapsed
                    groups.Add(g)
                    i = j
                End While
                rows = groups
            End If
            For i As Integer = 0 To rows.Count - 1
                rows(i).MyIndex = i
            Next
            Return rows
        End Function

        ''' <summary>Every row, group rows and their children included.</summary>
        Friend Function AllRows() As List(Of UltraGridRow)
            Dim list As New List(Of UltraGridRow)
            Dim add As Action(Of List(Of UltraGridRow)) = Nothing
            add = Sub(rows)
                      For Each r As UltraGridRow In rows
                          list.Add(r)
                          If r.IsGroupByRow Then add(CType(r, UltraGridGroupByRow).Children)
                      Next
                  End Sub
            add(GetRows())
            Return list
        End Function

        ''' <summary>The rows as shown, in order: hidden rows and collapsed groups' children left out.</summary>
        Public Function VisibleRows() As List(Of UltraGridRow)
            Dim list As New List(Of UltraGridRow)
            Dim add As Action(Of List(Of UltraGridRow)) = Nothing
            add = Sub(rows)
                      For Each r As UltraGridRow In rows
                          If r.Hidden Then Continue For
                          list.Add(r)
                          Dim g As UltraGridGroupByRow = TryCast(r, UltraGridGroupByRow)
                          If g IsNot Nothing AndAlso g.Expanded Then add(g.Children)
                      Next
                  End Sub
            add(GetRows())
            Return list
        End Function

        Friend Sub RaiseChanged()
            If Changed IsNot Nothing Then Changed()
        End Sub
    End Class

    ''' <summary>Orders rows by a list of sorted columns, using each column's SortComparer when set.</summary>
    Friend Class RowComparer
        Implements IComparer(Of UltraGridRow)
        Private ReadOnly Cols As List(Of UltraGridColumn)

        Friend Sub New(ByVal cols As List(Of UltraGridColumn))
            Me.Cols = cols
        End Sub

        Public Function Compare(ByVal x As UltraGridRow, ByVal y As UltraGridRow) As Integer Implements IComparer(Of UltraGridRow).Compare
            For Each c As UltraGridColumn In Cols
                Dim r As Integer
                If c.SortComparer IsNot Nothing Then
                    r = c.SortComparer.Compare(x.Cells(c), y.Cells(c))
                Else
                    r = CompareValues(x.Cells(c).Value, y.Cells(c).Value)
                End If
                If c.SortIndicator = SortIndicator.Descending Then r = -r
                If r <> 0 Then Return r
            Next
            Return 0
        End Function

        Friend Shared Function CompareValues(ByVal a As Object, ByVal b As Object) As Integer
            Dim na As Boolean = a Is Nothing OrElse TypeOf a Is DBNull, nb As Boolean = b Is Nothing OrElse TypeOf b Is DBNull
            If na OrElse nb Then Return If(na, 0, 1) - If(nb, 0, 1)
            If a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable Then Return CType(a, IComparable).CompareTo(b)
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCultureIgnoreCase)
        End Function
    End Class

    Public Class BandsCollection
        Implements IEnumerable
        Private ReadOnly Layout As UltraGridLayout

        Friend Sub New(ByVal layout As UltraGridLayout)
            Me.Layout = layout
        End Sub

        ''' <summary>
        ''' Any index or key gives the layout's one band here, and Count is always 1. In
        ''' UltraWinGrid, by contrast, a layout bound to hierarchical data holds one band per level,
        ''' and the indexer picks among them.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Object) As UltraGridBand
            Get
                Return Layout.Band0
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return 1
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return New UltraGridBand() {Layout.Band0}.GetEnumerator()
        End Function
    End Class

    ''' <summary>Designer band settings: their columns give the defaults of the bound columns of the same key.</summary>
    Public Class BandsSerializerCollection
        Private ReadOnly Layout As UltraGridLayout

        Friend Sub New(ByVal layout As UltraGridLayout)
            Me.Layout = layout
        End Sub

        Public Sub Add(ByVal band As UltraGridBand)
            ' Only the first band added is used here, and only as a source of column defaults.
            ' SyncColumns copies width, hidden, format, caption and visible position from it to a
            ' bound column of the same key, and every other designer setting of the band is
            ' dropped. UltraWinGrid, by contrast, keeps each serialized band with all its
            ' settings.
            If Layout.Band0.Templates.Count > 0 Then Return
            For Each c As UltraGridColumn In band.Columns.Items
                Layout.Band0.Templates(c.Key) = c
            Next
        End Sub
    End Class

    ''' <summary>A band: its columns (those of the bound data band), sorting, summaries and settings.</summary>
    Public Class UltraGridBand
        Friend Layout As UltraGridLayout
        Friend ReadOnly Templates As New Dictionary(Of String, UltraGridColumn)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly Map As New Dictionary(Of UltraDataColumn, UltraGridColumn)

        ''' <summary>
        ''' The parentIndex argument is ignored here and Index stays 0, so every band acts as the
        ''' top band. In UltraWinGrid, the designer constructor ties the band to its parent band.
        ''' </summary>
        Public Sub New(ByVal key As String, ByVal parentIndex As Integer)
            Me.Key = key
            Columns = New ColumnsCollection(Me)
            SortedColumns = New SortedColumnsCollection(Me)
            Summaries = New SummarySettingsCollection(Me)
        End Sub

        Public Property Key As String
        Public ReadOnly Property Index As Integer = 0
        Public ReadOnly Property Columns As ColumnsCollection
        Public ReadOnly Property SortedColumns As SortedColumnsCollection
        Public ReadOnly Property Summaries As SummarySettingsCollection
        Public Property Override As New UltraGridOverride
        Public Property RowLayoutStyle As RowLayoutStyle
        Public Property GroupHeadersVisible As Boolean
        Public Property ColHeadersVisible As Boolean = True
        Public Property CardView As Boolean
        Public Property GroupHeaderLines As Integer
        Public Property CardSettings As New CardSettings

        Public Sub ClearGroupByColumns()
            For Each c As UltraGridColumn In SortedColumns.Items.Where(Function(x) x.IsGroupByColumn).ToList()
                SortedColumns.Remove(c)
            Next
        End Sub

        ''' <summary>Makes Columns follow the columns of the bound data band (kept by data column).</summary>
        Friend Sub SyncColumns()
            If Layout Is Nothing Then Return
            Dim db As UltraDataBand = Layout.DataBand
            If db Is Nothing Then Return
            Dim list As New List(Of UltraGridColumn)
            For Each dc As UltraDataColumn In db.Columns.Items
                Dim gc As UltraGridColumn = Nothing
                If Not Map.TryGetValue(dc, gc) Then
                    gc = New UltraGridColumn(dc.Key)
                    Dim t As UltraGridColumn = Nothing
                    If Templates.TryGetValue(dc.Key, t) Then
                        gc.Width = t.Width : gc.Hidden = t.Hidden : gc.Format = t.Format
                        gc.Header.Caption = t.Header.Caption : gc.Header.VisiblePosition = t.Header.VisiblePosition
                    Else
                        gc.Header.VisiblePosition = list.Count
                    End If
                    Map(dc) = gc
                End If
                gc.Band = Me
                gc.DataColumn = dc
                list.Add(gc)
            Next
            If list.Count = Columns.Items.Count AndAlso list.SequenceEqual(Columns.Items) Then Return
            For Each dc As UltraDataColumn In Map.Keys.Where(Function(k) Not db.Columns.Items.Contains(k)).ToList()
                SortedColumns.Items.Remove(Map(dc))
                Summaries.Items.RemoveAll(Function(s) s.SourceColumn Is Map(dc))
                Map.Remove(dc)
            Next
            Columns.Items.Clear()
            Columns.Items.AddRange(list)
            Layout.Dirty = True
        End Sub

        ''' <summary>The shown columns in order of VisiblePosition.</summary>
        Public Function VisibleColumns() As List(Of UltraGridColumn)
            Return Columns.Items.Where(Function(c) Not c.Hidden).OrderBy(Function(c) c.Header.VisiblePosition).ThenBy(Function(c) c.Index).ToList()
        End Function

        Friend Sub Resort()
            If Layout IsNot Nothing Then
                Layout.Dirty = True
                Layout.RaiseChanged()
            End If
        End Sub
    End Class

    Public Class CardSettings
        Public Property ShowCaption As Boolean
    End Class

    Public Class ColumnsCollection
        Implements IEnumerable
        Friend ReadOnly Items As New List(Of UltraGridColumn)
        Private ReadOnly Band As UltraGridBand

        Friend Sub New(ByVal band As UltraGridBand)
            Me.Band = band
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Object) As UltraGridColumn
            Get
                Band.SyncColumns()
                If TypeOf index Is String Then
                    Dim c As UltraGridColumn = Items.FirstOrDefault(Function(x) String.Equals(x.Key, CStr(index), StringComparison.OrdinalIgnoreCase))
                    If c Is Nothing Then Throw New ArgumentException("Key not found: " & CStr(index))
                    Return c
                End If
                Return Items(CInt(index))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Band.SyncColumns()
                Return Items.Count
            End Get
        End Property

        Public Function Exists(ByVal key As String) As Boolean
            Band.SyncColumns()
            Return Items.Any(Function(x) String.Equals(x.Key, key, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>Designer columns of a serialized band.</summary>
        Public Sub AddRange(ByVal columns() As Object)
            For Each c As UltraGridColumn In columns
                c.Band = Band
                Items.Add(c)
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Band.SyncColumns()
            Return Items.GetEnumerator()
        End Function
    End Class

    Public Class SortedColumnsCollection
        Implements IEnumerable
        Friend ReadOnly Items As New List(Of UltraGridColumn)
        Private ReadOnly Band As UltraGridBand

        Friend Sub New(ByVal band As UltraGridBand)
            Me.Band = band
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Object) As UltraGridColumn
            Get
                If TypeOf index Is String Then Return Items.First(Function(x) String.Equals(x.Key, CStr(index), StringComparison.OrdinalIgnoreCase))
                Return Ordered()(CInt(index))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        ''' <summary>Group-by columns first, each part in the order added.</summary>
        Friend Function Ordered() As List(Of UltraGridColumn)
            Return Items.Where(Function(c) c.IsGroupByColumn).Concat(Items.Where(Function(c) Not c.IsGroupByColumn)).ToList()
        End Function

        Public Function Add(ByVal column As Object, ByVal descending As Boolean, Optional ByVal groupBy As Boolean = False) As UltraGridColumn
            Dim c As UltraGridColumn = If(TypeOf column Is UltraGridColumn, CType(column, UltraGridColumn), Band.Columns(column))
            If Not Items.Contains(c) Then Items.Add(c)
            c.MySort = If(descending, SortIndicator.Descending, SortIndicator.Ascending)
            c.MyGroupBy = groupBy
            Band.Resort()
            Return c
        End Function

        Public Sub Remove(ByVal column As UltraGridColumn)
            Items.Remove(column)
            column.MySort = SortIndicator.None
            column.MyGroupBy = False
            Band.Resort()
        End Sub

        Public Sub Clear()
            For Each c As UltraGridColumn In Items
                c.MySort = SortIndicator.None
                c.MyGroupBy = False
            Next
            Items.Clear()
            Band.Resort()
        End Sub

        Public Sub RefreshSort(Optional ByVal regroup As Boolean = True)
            ' The regroup argument is ignored here: rows are always rebuilt, re-sorted and
            ' regrouped on the next read. In UltraWinGrid, passing False re-sorts the rows without
            ' regrouping them.
            Band.Resort()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Ordered().GetEnumerator()
        End Function
    End Class

    ''' <summary>A summary (only Sum is used) shown in the grid's footer.</summary>
    Public Class SummarySettings
        Friend SourceColumn As UltraGridColumn
        Friend Band As UltraGridBand
        Public Property SummaryType As SummaryType
        Public Property SummaryPosition As SummaryPosition
        Public Property DisplayFormat As String = "{0}"
        Public Property Appearance As New Appearance
        Public Property Key As String

        ''' <summary>The total over the rows that are not hidden (group rows count through their children).</summary>
        Public ReadOnly Property Value As Object
            Get
                Dim sum As Decimal = 0, n As Integer = 0
                For Each r As UltraGridRow In Band.Layout.AllRows()
                    If r.IsGroupByRow OrElse r.Hidden Then Continue For
                    Dim v As Object = r.Cells(SourceColumn).Value
                    If v Is Nothing OrElse TypeOf v Is DBNull OrElse Not IsNumeric(v) Then Continue For
                    ' Only Minimum, Maximum, Count and Average get their own handling here; Sum,
                    ' Formula and Custom all fall to the plain running total. In UltraWinGrid,
                    ' Formula evaluates the summary's formula and Custom calls a custom summary
                    ' calculator.
                    Select Case SummaryType
                        Case SummaryType.Minimum : sum = If(n = 0, CDec(v), Math.Min(sum, CDec(v)))
                        Case SummaryType.Maximum : sum = If(n = 0, CDec(v), Math.Max(sum, CDec(v)))
                        Case Else : sum += CDec(v)
                    End Select
                    n += 1
                Next
                If SummaryType = SummaryType.Count Then Return n
                If SummaryType = SummaryType.Average Then Return If(n = 0, 0D, sum / n)
                Return sum
            End Get
        End Property

        ''' <summary>The value as shown in the footer.</summary>
        Public ReadOnly Property SummaryText As String
            Get
                Return String.Format(DisplayFormat, Value)
            End Get
        End Property
    End Class

    Public Class SummarySettingsCollection
        Implements IEnumerable
        Friend ReadOnly Items As New List(Of SummarySettings)
        Private ReadOnly Band As UltraGridBand

        Friend Sub New(ByVal band As UltraGridBand)
            Me.Band = band
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As SummarySettings
            Get
                Return Items(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function Add(ByVal summaryType As SummaryType, ByVal column As UltraGridColumn, Optional ByVal position As SummaryPosition = SummaryPosition.UseSummaryPositionColumn) As SummarySettings
            Dim s As New SummarySettings With {.SummaryType = summaryType, .SourceColumn = column, .SummaryPosition = position, .Band = Band}
            Items.Add(s)
            Band.Resort()
            Return s
        End Function

        Public Sub Clear()
            Items.Clear()
            Band.Resort()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    Public Class RowLayoutColumnInfo
        Public Property OriginX As Integer
        Public Property OriginY As Integer
        Public Property SpanX As Integer
        Public Property SpanY As Integer
        Public Property PreferredCellSize As Size
    End Class

    ''' <summary>A column: the bound data column plus how it is shown, formatted and sorted.</summary>
    Public Class UltraGridColumn
        Friend Band As UltraGridBand
        Friend DataColumn As UltraDataColumn
        Friend MySort As SortIndicator
        Friend MyGroupBy As Boolean
        Private MyHidden As Boolean
        Private MyWidth As Integer = 100

        Public Sub New(ByVal key As String)
            Me.Key = key
            Header = New ColumnHeader With {.Column = Me}
        End Sub

        Public Sub New(ByVal key As String, ByVal index As Integer, ByVal valueList As Object, ByVal sortIndex As Integer, ByVal sortIndicator As SortIndicator, ByVal groupBy As Boolean)
            ' Only the key is kept here. The index, value list, sort index, sort indicator and
            ' group-by arguments are dropped, so a sort or grouping set in the designer does not
            ' take effect, unlike in UltraWinGrid.
            Me.New(key)
        End Sub

        Public Property Key As String
        Public ReadOnly Property Header As ColumnHeader
        Public Property Format As String
        Public Property NullText As String = ""
        Public Property Nullable As Nullable
        Public Property CellAppearance As New Appearance
        Public Property AutoCompleteMode As AutoCompleteMode
        Public Property HiddenWhenGroupBy As DefaultableBoolean
        Public Property CellActivation As Activation
        Public Property RowLayoutColumnInfo As New RowLayoutColumnInfo
        Public Property SortComparer As IComparer

        Public Property Hidden As Boolean
            Get
                Return MyHidden
            End Get
            Set(ByVal value As Boolean)
                MyHidden = value
                Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return MyWidth
            End Get
            Set(ByVal value As Integer)
                MyWidth = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return If(DataColumn Is Nothing, -1, DataColumn.Index)
            End Get
        End Property

        Public ReadOnly Property DataType As Type
            Get
                Return If(DataColumn Is Nothing, GetType(String), DataColumn.DataType)
            End Get
        End Property

        Public ReadOnly Property IsGroupByColumn As Boolean
            Get
                Return MyGroupBy
            End Get
        End Property

        ''' <summary>Setting Ascending or Descending sorts by this column (added to SortedColumns); None removes it.</summary>
        Public Property SortIndicator As SortIndicator
            Get
                Return MySort
            End Get
            Set(ByVal value As SortIndicator)
                If value = SortIndicator.None OrElse value = SortIndicator.Disabled Then
                    If Band IsNot Nothing Then Band.SortedColumns.Items.Remove(Me)
                    MyGroupBy = False
                ElseIf Band IsNot Nothing AndAlso Not Band.SortedColumns.Items.Contains(Me) Then
                    Band.SortedColumns.Items.Add(Me)
                End If
                MySort = value
                If Band IsNot Nothing Then Band.Resort()
            End Set
        End Property

        Public Sub ResetSortComparisonType()
        End Sub

        Private Sub Changed()
            If Band IsNot Nothing AndAlso Band.Layout IsNot Nothing Then Band.Layout.RaiseChanged()
        End Sub

        ''' <summary>A value as shown: NullText for an empty value, else formatted by Format.</summary>
        Friend Function FormatValue(ByVal v As Object) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return NullText
            If Not String.IsNullOrEmpty(Format) AndAlso TypeOf v Is IFormattable Then Return CType(v, IFormattable).ToString(Format, Nothing)
            If TypeOf v Is Date Then Return CDate(v).ToShortDateString()
            Return v.ToString()
        End Function

        Public Overrides Function ToString() As String
            Return Key
        End Function
    End Class

    Public Class HeaderBase
        Private MyCaption As String
        Public Property Column As UltraGridColumn
        Public Property VisiblePosition As Integer
        Public Property FixedHeaderIndicator As FixedHeaderIndicator

        Public Property Caption As String
            Get
                Return If(MyCaption, Column.Key)
            End Get
            Set(ByVal value As String)
                MyCaption = value
            End Set
        End Property
    End Class

    Public Class ColumnHeader
        Inherits HeaderBase
    End Class

    Public Class RowsCollection
        Implements IEnumerable
        Friend ReadOnly Items As List(Of UltraGridRow)
        Private ReadOnly MyBand As UltraGridBand

        Friend Sub New(ByVal items As List(Of UltraGridRow), ByVal band As UltraGridBand)
            Me.Items = items
            MyBand = band
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridRow
            Get
                Return Items(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public ReadOnly Property Band As UltraGridBand
            Get
                Return MyBand
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    ''' <summary>The child rows under a row (under a group-by row: the rows of the group).</summary>
    Public Class UltraGridChildBand
        Public Property Rows As RowsCollection
    End Class

    Public Class ChildBandsCollection
        Implements IEnumerable
        Friend ReadOnly Items As New List(Of UltraGridChildBand)

        Default Public ReadOnly Property Item(ByVal index As Object) As UltraGridChildBand
            Get
                ' A string key always gives the first child band here, whatever the key.
                ' UltraWinGrid looks the child band up by its band key.
                Return Items(If(TypeOf index Is String, 0, CInt(index)))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    ''' <summary>A row of a grid or combo, standing for one data row.</summary>
    Public Class UltraGridRow
        Friend ReadOnly Layout As UltraGridLayout
        Friend ReadOnly DataRow As UltraDataRow
        Friend MyIndex As Integer
        Private MyHidden As Boolean
        Private MySelected As Boolean
        Private ReadOnly MyCells As New Dictionary(Of UltraGridColumn, UltraGridCell)

        Friend Sub New(ByVal layout As UltraGridLayout, ByVal dataRow As UltraDataRow)
            Me.Layout = layout
            Me.DataRow = dataRow
        End Sub

        Public Property Appearance As New Appearance
        Public Property Tag As Object

        Public ReadOnly Property Index As Integer
            Get
                Return MyIndex
            End Get
        End Property

        Public ReadOnly Property Band As UltraGridBand
            Get
                Return Layout.Band0
            End Get
        End Property

        Public ReadOnly Property ListObject As Object
            Get
                Return DataRow
            End Get
        End Property

        Public Overridable ReadOnly Property IsGroupByRow As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overridable ReadOnly Property Description As String
            Get
                Return ""
            End Get
        End Property

        Public Overridable ReadOnly Property ChildBands As ChildBandsCollection
            Get
                Return New ChildBandsCollection()
            End Get
        End Property

        Public Property Hidden As Boolean
            Get
                Return MyHidden
            End Get
            Set(ByVal value As Boolean)
                MyHidden = value
                Layout.RaiseChanged()
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return MySelected
            End Get
            Set(ByVal value As Boolean)
                If value <> MySelected Then Layout.SelectionChanged = True
                MySelected = value
                Layout.RaiseChanged()
            End Set
        End Property

        Friend Sub SetSelected(ByVal value As Boolean)
            MySelected = value
        End Sub

        Public ReadOnly Property Cells As CellsCollection
            Get
                Return New CellsCollection(Me)
            End Get
        End Property

        Friend Function CellOf(ByVal column As UltraGridColumn) As UltraGridCell
            Dim c As UltraGridCell = Nothing
            If Not MyCells.TryGetValue(column, c) Then
                c = New UltraGridCell(Me, column)
                MyCells(column) = c
            End If
            Return c
        End Function

        Public Function GetCellValue(ByVal column As Object) As Object
            Return Cells(column).Value
        End Function

        Public Sub Activate()
            Layout.ActiveRow = Me
            Layout.RaiseChanged()
        End Sub
    End Class

    ''' <summary>A group-by row: the value of its column shared by the rows under it.</summary>
    Public Class UltraGridGroupByRow
        Inherits UltraGridRow
        Friend ReadOnly Children As List(Of UltraGridRow)

        Friend Sub New(ByVal layout As UltraGridLayout, ByVal column As UltraGridColumn, ByVal value As Object, ByVal children As List(Of UltraGridRow))
            MyBase.New(layout, Nothing)
            Me.Column = column
            Me.Value = value
            Me.Children = children
        End Sub

        Public ReadOnly Property Column As UltraGridColumn
        Public ReadOnly Property Value As Object
        Public Property Expanded As Boolean

        Public Overrides ReadOnly Property Description As String
            Get
                ' Override.GroupByRowDescriptionMask is ignored here: the text is always caption,
                ' formatted value and item count. UltraWinGrid builds the description from the
                ' mask when one is set.
                Return Column.Header.Caption & ": " & Column.FormatValue(Value) & " (" & Children.Count & If(Children.Count = 1, " item)", " items)")
            End Get
        End Property

        Public Overrides ReadOnly Property IsGroupByRow As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property ChildBands As ChildBandsCollection
            Get
                Dim c As New ChildBandsCollection()
                c.Items.Add(New UltraGridChildBand With {.Rows = New RowsCollection(Children, Band)})
                Return c
            End Get
        End Property
    End Class

    Public Class CellsCollection
        Implements IEnumerable
        Private ReadOnly Row As UltraGridRow

        Friend Sub New(ByVal row As UltraGridRow)
            Me.Row = row
        End Sub

        Default Public ReadOnly Property Item(ByVal column As Object) As UltraGridCell
            Get
                Return Row.CellOf(If(TypeOf column Is UltraGridColumn, CType(column, UltraGridColumn), Row.Band.Columns(column)))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Row.Band.Columns.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Row.Band.Columns.Items.Select(Function(c) Row.CellOf(c)).GetEnumerator()
        End Function
    End Class

    ''' <summary>A cell: its value in the data row and its text as the column formats it.</summary>
    Public Class UltraGridCell
        Friend Sub New(ByVal row As UltraGridRow, ByVal column As UltraGridColumn)
            Me.Row = row
            Me.Column = column
        End Sub

        Public ReadOnly Property Row As UltraGridRow
        Public ReadOnly Property Column As UltraGridColumn
        Public Property Appearance As New Appearance

        Public Property Value As Object
            Get
                If Row.DataRow Is Nothing Then Return DBNull.Value
                Return Row.DataRow.GetCellValue(Column.Key)
            End Get
            Set(ByVal value As Object)
                Row.DataRow.SetCellValue(Column.Key, value)
            End Set
        End Property

        Public ReadOnly Property Text As String
            Get
                Return Column.FormatValue(Value)
            End Get
        End Property
    End Class

    Public Class InitializeLayoutEventArgs
        Inherits EventArgs
        Public Sub New(ByVal layout As UltraGridLayout)
            Me.Layout = layout
        End Sub
        Public ReadOnly Property Layout As UltraGridLayout
    End Class

    Public Class AfterSelectChangeEventArgs
        Inherits EventArgs
        Public Sub New(ByVal type As Type)
            Me.Type = type
        End Sub
        Public ReadOnly Property Type As Type
    End Class

    Public Class AfterColPosChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal posChanged As PosChanged, ByVal columnHeaders() As ColumnHeader)
            Me.PosChanged = posChanged
            Me.ColumnHeaders = columnHeaders
        End Sub
        Public ReadOnly Property PosChanged As PosChanged
        Public ReadOnly Property ColumnHeaders As ColumnHeader()
    End Class

    Public Class BandEventArgs
        Inherits EventArgs
        Public Sub New(ByVal band As UltraGridBand)
            Me.Band = band
        End Sub
        Public ReadOnly Property Band As UltraGridBand
    End Class

    Public Class RowEventArgs
        Inherits EventArgs
        Public Sub New(ByVal row As UltraGridRow)
            Me.Row = row
        End Sub
        Public ReadOnly Property Row As UltraGridRow
    End Class

    Public Class RowSelectedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal row As UltraGridRow)
            Me.Row = row
        End Sub
        Public ReadOnly Property Row As UltraGridRow
    End Class

End Namespace
