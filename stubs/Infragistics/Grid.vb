' Stand-in for the commercial control library's UltraGrid (Infragistics.Win.UltraWinGrid): a
' DataGridView in virtual mode drawn from the bound data band; written from the parts' calls only.
Imports System.Drawing

Namespace Infragistics.Win.UltraWinGrid

    ''' <summary>A grid showing the rows of an UltraDataSource band, with sorting, group-by rows and a summary footer.</summary>
    Public Class UltraGrid
        Inherits DataGridView

        Private ReadOnly Layout As UltraGridLayout
        Private Items As New List(Of UltraGridRow)
        Private Building As Boolean
        Private Pending As Boolean
        Private MovedColumn As UltraGridColumn
        Private UserInput As Boolean
        Private MyDataSource As Object
        Private MyDataMember As String = ""
        Private MyOrder As New List(Of UltraGridColumn)

        Public Event InitializeLayout As EventHandler(Of InitializeLayoutEventArgs)
        Public Event AfterSelectChange As EventHandler(Of AfterSelectChangeEventArgs)
        Public Event AfterColPosChanged As EventHandler(Of AfterColPosChangedEventArgs)
        Public Event AfterSortChange As EventHandler(Of BandEventArgs)
        ''' <summary>
        ''' Never raised in this stub, where the constructor also turns off row resizing; the
        ''' library's UltraGrid raises it after the user resizes a row.
        ''' </summary>
        Public Event AfterRowResize As EventHandler(Of RowEventArgs)

        Public Sub New()
            Layout = New UltraGridLayout(Me) With {.Changed = AddressOf ScheduleView}
            VirtualMode = True
            ' Every cell is read-only in this stub, so nothing can be edited; the library's
            ' UltraGrid lets cells be edited unless its settings forbid it.
            [ReadOnly] = True
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToOrderColumns = True
            AllowUserToResizeRows = False
            RowHeadersVisible = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            BackgroundColor = SystemColors.Window
        End Sub

        Public ReadOnly Property DisplayLayout As UltraGridLayout
            Get
                Return Layout
            End Get
        End Property

        Public Shadows Property DataSource As Object
            Get
                Return MyDataSource
            End Get
            Set(ByVal value As Object)
                MyDataSource = value
                Rebind()
            End Set
        End Property

        Public Shadows Property DataMember As String
            Get
                Return MyDataMember
            End Get
            Set(ByVal value As String)
                MyDataMember = value
                Rebind()
            End Set
        End Property

        Private Sub Rebind()
            Layout.Bind(MyDataSource, MyDataMember)
            RaiseEvent InitializeLayout(Me, New InitializeLayoutEventArgs(Layout))
        End Sub

        ''' <summary>The top rows (group-by rows when grouped), in display order.</summary>
        Public Shadows ReadOnly Property Rows As RowsCollection
            Get
                Return New RowsCollection(Layout.GetRows(), Layout.Band0)
            End Get
        End Property

        Public Property ActiveRow As UltraGridRow
            Get
                Layout.GetRows()
                Return Layout.ActiveRow
            End Get
            Set(ByVal value As UltraGridRow)
                Layout.ActiveRow = value
                ScheduleView()
            End Set
        End Property

        Public ReadOnly Property Selected As New SelectedCollection(Me)

        Friend ReadOnly Property GridLayout As UltraGridLayout
            Get
                Return Layout
            End Get
        End Property

        ''' <summary>
        ''' Only stored here, since nothing in this stub reads it; in the library's UltraGrid it
        ''' decides whether a cell in edit mode leaves edit mode when the grid loses focus.
        ''' </summary>
        Public Property ExitEditModeOnLeave As Boolean

        Public Sub PrintPreview()
            Using dlg As New Infragistics.Win.Printing.UltraPrintPreviewDialog With {.Document = New UltraGridPrintDocument With {.Grid = Me}}
                dlg.ShowDialog()
            End Using
        End Sub

        ''' <summary>Redraws once, later, after any change of the data, sort or row state.</summary>
        Private Sub ScheduleView()
            If Pending OrElse Not IsHandleCreated Then Return
            Pending = True
            BeginInvoke(New MethodInvoker(AddressOf RefreshView))
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Building = True
            If disposing Then MyBase.RowCount = 0
            MyBase.Dispose(disposing)
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            RefreshView()
        End Sub

        ''' <summary>Redraws from the model: columns in VisiblePosition order, shown rows, footer, selection.</summary>
        Public Sub RefreshView()
            Pending = False
            Building = True
            Try
                Items = Layout.VisibleRows()
                Dim cols As List(Of UltraGridColumn) = Layout.Band0.VisibleColumns()
                MultiSelect = EffectiveSelectType() <> SelectType.Single
                If Not cols.SequenceEqual(MyOrder) Then
                    MyBase.RowCount = 0
                    MyBase.Columns.Clear()
                    For Each c As UltraGridColumn In cols
                        Dim dc As DataGridViewColumn = If(GetType(Image).IsAssignableFrom(c.DataType), CType(New DataGridViewImageColumn With {.ImageLayout = DataGridViewImageCellLayout.Zoom}, DataGridViewColumn), New DataGridViewTextBoxColumn)
                        If TypeOf dc Is DataGridViewImageColumn Then RowTemplate.Height = 100
                        dc.Tag = c
                        dc.SortMode = DataGridViewColumnSortMode.Programmatic
                        MyBase.Columns.Add(dc)
                    Next
                    MyOrder = cols
                End If
                For Each dc As DataGridViewColumn In MyBase.Columns
                    Dim c As UltraGridColumn = CType(dc.Tag, UltraGridColumn)
                    dc.HeaderText = c.Header.Caption
                    dc.Width = Math.Max(c.Width, 5)
                    dc.HeaderCell.SortGlyphDirection = If(c.SortIndicator = SortIndicator.Ascending, SortOrder.Ascending, If(c.SortIndicator = SortIndicator.Descending, SortOrder.Descending, SortOrder.None))
                Next
                If MyBase.Columns.Count = 0 Then Return
                If Layout.Band0.Summaries.Count > 0 Then Items.Add(Nothing)
                If MyBase.RowCount <> Items.Count Then MyBase.RowCount = Items.Count
                ShowSelection()
                Invalidate()
            Finally
                Building = False
            End Try
            If Layout.SelectionChanged Then RaiseSelectChange()
        End Sub

        Private Function EffectiveSelectType() As SelectType
            Dim t As SelectType = Layout.Band0.Override.SelectTypeRow
            If t = SelectType.Default Then t = Layout.Override.SelectTypeRow
            Return If(t = SelectType.Default, SelectType.Extended, t)
        End Function

        Protected Overrides Sub OnCellValueNeeded(ByVal e As DataGridViewCellValueEventArgs)
            If e.RowIndex >= Items.Count OrElse e.ColumnIndex >= MyBase.Columns.Count Then Return
            Dim c As UltraGridColumn = CType(MyBase.Columns(e.ColumnIndex).Tag, UltraGridColumn)
            Dim r As UltraGridRow = Items(e.RowIndex)
            If r Is Nothing Then
                Dim s As SummarySettings = Layout.Band0.Summaries.Items.FirstOrDefault(Function(x) x.SourceColumn Is c)
                e.Value = If(s Is Nothing, "", s.SummaryText)
            ElseIf r.IsGroupByRow Then
                ' Group-by rows appear as plain text with a "+ " or "- " prefix in the first
                ' column, with the other cells blank, and a double-click toggles them; the
                ' library's UltraGrid draws them as one row spanning the columns, with its own
                ' expansion indicator.
                e.Value = If(e.ColumnIndex = 0, If(CType(r, UltraGridGroupByRow).Expanded, "- ", "+ ") & CType(r, UltraGridGroupByRow).Description, "")
            ElseIf TypeOf MyBase.Columns(e.ColumnIndex) Is DataGridViewImageColumn Then
                e.Value = TryCast(r.Cells(c).Value, Image)
            Else
                e.Value = r.Cells(c).Text
            End If
        End Sub

        Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            If e.RowIndex < 0 OrElse e.RowIndex >= Items.Count OrElse e.ColumnIndex < 0 Then Return
            Dim c As UltraGridColumn = CType(MyBase.Columns(e.ColumnIndex).Tag, UltraGridColumn)
            Dim r As UltraGridRow = Items(e.RowIndex)
            Dim looks As New List(Of Appearance) From {c.CellAppearance}
            If r Is Nothing Then
                looks.Add(Layout.Override.SummaryFooterAppearance)
                e.CellStyle.Font = New Font(Font, FontStyle.Bold)
            Else
                looks.Add(r.Appearance)
                If Not r.IsGroupByRow Then looks.Add(r.Cells(c).Appearance) Else looks.Add(Layout.Band0.Override.GroupByRowAppearance)
            End If
            For Each a As Appearance In looks
                If a.BackColor <> Color.Empty Then e.CellStyle.BackColor = a.BackColor
                If a.ForeColor <> Color.Empty Then e.CellStyle.ForeColor = a.ForeColor
                If a.TextHAlign = HAlign.Left Then e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                If a.TextHAlign = HAlign.Center Then e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                If a.TextHAlign = HAlign.Right Then e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
        End Sub

        Private Sub ShowSelection()
            ClearSelection()
            For i As Integer = 0 To Items.Count - 1
                If Items(i) IsNot Nothing AndAlso Items(i).Selected Then MyBase.Rows(i).Selected = True
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            UserInput = True
            MyBase.OnMouseDown(e)
            UserInput = False
        End Sub

        Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
            UserInput = True
            Try
                Return MyBase.ProcessDataGridViewKey(e)
            Finally
                UserInput = False
            End Try
        End Function

        ''' <summary>A selection by mouse or key goes to the rows (raising AfterSelectChange); any other change of the view's selection is undone.</summary>
        Protected Overrides Sub OnSelectionChanged(ByVal e As EventArgs)
            MyBase.OnSelectionChanged(e)
            If Building Then Return
            If Not UserInput Then
                Building = True
                ShowSelection()
                Building = False
                Return
            End If
            For Each r As UltraGridRow In Layout.AllRows()
                r.SetSelected(False)
            Next
            For Each dr As DataGridViewRow In MyBase.SelectedRows
                If dr.Index < Items.Count AndAlso Items(dr.Index) IsNot Nothing Then Items(dr.Index).SetSelected(True)
            Next
            If CurrentCell IsNot Nothing AndAlso CurrentCell.RowIndex < Items.Count AndAlso Items(CurrentCell.RowIndex) IsNot Nothing Then Layout.ActiveRow = Items(CurrentCell.RowIndex)
            RaiseSelectChange()
        End Sub

        ''' <summary>Raises AfterSelectChange for the active row's kind, after a selection by mouse, key or code.</summary>
        Private Sub RaiseSelectChange()
            Layout.SelectionChanged = False
            Dim t As Type = If(Layout.ActiveRow Is Nothing, GetType(UltraGridRow), Layout.ActiveRow.GetType())
            RaiseEvent AfterSelectChange(Me, New AfterSelectChangeEventArgs(t))
        End Sub

        Protected Overrides Sub OnCellDoubleClick(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellDoubleClick(e)
            If e.RowIndex < 0 OrElse e.RowIndex >= Items.Count Then Return
            Dim g As UltraGridGroupByRow = TryCast(Items(e.RowIndex), UltraGridGroupByRow)
            If g IsNot Nothing Then
                g.Expanded = Not g.Expanded
                ScheduleView()
            End If
        End Sub

        ''' <summary>Header clicks sort (Ctrl or Shift adds to the sort when SortMulti), raising AfterSortChange.</summary>
        Protected Overrides Sub OnColumnHeaderMouseClick(ByVal e As DataGridViewCellMouseEventArgs)
            MyBase.OnColumnHeaderMouseClick(e)
            Dim action As HeaderClickAction = Layout.Band0.Override.HeaderClickAction
            If action = HeaderClickAction.Default Then action = Layout.Override.HeaderClickAction
            If action <> HeaderClickAction.SortMulti AndAlso action <> HeaderClickAction.SortSingle Then Return
            Dim c As UltraGridColumn = CType(MyBase.Columns(e.ColumnIndex).Tag, UltraGridColumn)
            Dim sorted As SortedColumnsCollection = Layout.Band0.SortedColumns
            Dim descending As Boolean = c.SortIndicator = SortIndicator.Ascending
            If action = HeaderClickAction.SortSingle OrElse (ModifierKeys And (Keys.Control Or Keys.Shift)) = 0 Then
                For Each o As UltraGridColumn In sorted.Items.Where(Function(x) x IsNot c AndAlso Not x.IsGroupByColumn).ToList()
                    sorted.Remove(o)
                Next
            End If
            sorted.Add(c, descending, c.IsGroupByColumn)
            RaiseEvent AfterSortChange(Me, New BandEventArgs(Layout.Band0))
        End Sub

        Protected Overrides Sub OnColumnWidthChanged(ByVal e As DataGridViewColumnEventArgs)
            MyBase.OnColumnWidthChanged(e)
            If Building Then Return
            Dim c As UltraGridColumn = CType(e.Column.Tag, UltraGridColumn)
            Building = True
            c.Width = e.Column.Width
            Building = False
            RaiseEvent AfterColPosChanged(Me, New AfterColPosChangedEventArgs(PosChanged.Sized, {c.Header}))
        End Sub

        Protected Overrides Sub OnColumnDisplayIndexChanged(ByVal e As DataGridViewColumnEventArgs)
            MyBase.OnColumnDisplayIndexChanged(e)
            If Building OrElse MovedColumn IsNot Nothing Then Return
            MovedColumn = CType(e.Column.Tag, UltraGridColumn)
            BeginInvoke(New MethodInvoker(AddressOf AfterUserMove))
        End Sub

        ''' <summary>After a header drag: renumbers VisiblePosition from the new order and raises AfterColPosChanged for the moved column.</summary>
        Private Sub AfterUserMove()
            Dim moved As UltraGridColumn = MovedColumn
            MovedColumn = Nothing
            Dim shown As List(Of UltraGridColumn) = MyBase.Columns.Cast(Of DataGridViewColumn).OrderBy(Function(d) d.DisplayIndex).Select(Function(d) CType(d.Tag, UltraGridColumn)).ToList()
            Dim all As List(Of UltraGridColumn) = Layout.Band0.Columns.Items.OrderBy(Function(c) c.Header.VisiblePosition).ThenBy(Function(c) c.Index).ToList()
            Dim k As Integer = 0
            For i As Integer = 0 To all.Count - 1
                If Not all(i).Hidden AndAlso k < shown.Count Then all(i) = shown(k) : k += 1
                all(i).Header.VisiblePosition = i
            Next
            MyOrder = shown
            RaiseEvent AfterColPosChanged(Me, New AfterColPosChangedEventArgs(PosChanged.Moved, {moved.Header}))
        End Sub

        ''' <summary>The selected rows of the grid.</summary>
        Public Class SelectedCollection
            Private ReadOnly Grid As UltraGrid

            Friend Sub New(ByVal grid As UltraGrid)
                Me.Grid = grid
            End Sub

            Public ReadOnly Property Rows As SelectedRowsCollection
                Get
                    Return New SelectedRowsCollection(Grid.Layout)
                End Get
            End Property
        End Class
    End Class

    Public Class SelectedRowsCollection
        Implements IEnumerable
        Private ReadOnly Layout As UltraGridLayout
        Private ReadOnly Items As List(Of UltraGridRow)

        Friend Sub New(ByVal layout As UltraGridLayout)
            Me.Layout = layout
            Items = layout.AllRows().Where(Function(r) r.Selected).ToList()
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

        Public Sub Clear()
            For Each r As UltraGridRow In Items
                r.SetSelected(False)
                Layout.SelectionChanged = True
            Next
            Items.Clear()
            Layout.RaiseChanged()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

End Namespace
