' Stand-in for the commercial control library's UltraCombo (Infragistics.Win.UltraWinGrid): a
' ComboBox listing the rows of its bound data band; written from the parts' calls only.
Imports System.ComponentModel
Imports System.Drawing

Namespace Infragistics.Win.UltraWinGrid

    Public Class CheckedListSettings
        Public Property CheckStateMember As String
    End Class

    ''' <summary>A drop-down listing the rows of a band; setting Text or SelectedRow selects a row and raises RowSelected.</summary>
    Public Class UltraCombo
        Inherits ComboBox
        Implements ISupportInitialize

        Private ReadOnly Layout As UltraGridLayout
        Private MyDataSource As Object
        Private MyDataMember As String = ""
        Private MySelectedRow As UltraGridRow
        Private Filling As Boolean

        Public Event RowSelected As EventHandler(Of RowSelectedEventArgs)
        Public Event ValueChanged As EventHandler

        Public Sub New()
            Layout = New UltraGridLayout(Me)
        End Sub

        Public ReadOnly Property DisplayLayout As UltraGridLayout
            Get
                Return Layout
            End Get
        End Property

        ''' <summary>
        ''' CheckedListSettings, PreferredDropDownSize and AlwaysInEditMode are only held and never
        ''' read: the drop-down is a plain one-column text list, whereas the library's combo drops
        ''' down a multi-column grid and can show a check box per row bound to CheckStateMember.
        ''' </summary>
        Public Property CheckedListSettings As New CheckedListSettings
        Public Property PreferredDropDownSize As Size
        Public Property AlwaysInEditMode As Boolean
        ''' <summary>
        ''' This shadows the ComboBox property and is never passed on, so setting it turns on no
        ''' completion here, unlike the library's combo.
        ''' </summary>
        Public Shadows Property AutoCompleteMode As AutoCompleteMode
        Public Shadows Property DisplayMember As String = ""
        Public Shadows Property ValueMember As String = ""

        Public Shadows Property DataSource As Object
            Get
                Return MyDataSource
            End Get
            Set(ByVal value As Object)
                MyDataSource = value
                Layout.Bind(MyDataSource, MyDataMember)
            End Set
        End Property

        Public Shadows Property DataMember As String
            Get
                Return MyDataMember
            End Get
            Set(ByVal value As String)
                MyDataMember = value
                Layout.Bind(MyDataSource, MyDataMember)
            End Set
        End Property

        Public ReadOnly Property Rows As RowsCollection
            Get
                Return New RowsCollection(Layout.GetRows(), Layout.Band0)
            End Get
        End Property

        ''' <summary>The text of a row: its DisplayMember cell (the first column when none is set).</summary>
        Private Function RowText(ByVal r As UltraGridRow) As String
            If r.Band.Columns.Count = 0 Then Return ""
            Return r.Cells(If(DisplayMember = "", CObj(0), DisplayMember)).Text
        End Function

        Public Property SelectedRow As UltraGridRow
            Get
                Return MySelectedRow
            End Get
            Set(ByVal value As UltraGridRow)
                SelectRow(value, If(value Is Nothing, "", RowText(value)))
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                Dim r As UltraGridRow = Layout.GetRows().FirstOrDefault(Function(x) String.Equals(RowText(x), value, StringComparison.OrdinalIgnoreCase))
                SelectRow(r, value)
            End Set
        End Property

        ''' <summary>The ValueMember cell of the selected row (the text when no row is selected).</summary>
        Public Property Value As Object
            Get
                If MySelectedRow Is Nothing Then Return Text
                Return MySelectedRow.Cells(If(ValueMember = "", If(DisplayMember = "", CObj(0), DisplayMember), ValueMember)).Value
            End Get
            Set(ByVal value As Object)
                Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property

        Private Sub SelectRow(ByVal r As UltraGridRow, ByVal newText As String)
            Dim changed As Boolean = r IsNot MySelectedRow
            MySelectedRow = r
            Filling = True
            MyBase.Text = newText
            Filling = False
            If changed AndAlso r IsNot Nothing Then RaiseEvent RowSelected(Me, New RowSelectedEventArgs(r))
            If changed Then RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Lists the rows when the list drops down.</summary>
        Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
            Filling = True
            Items.Clear()
            For Each r As UltraGridRow In Layout.GetRows()
                Items.Add(RowText(r))
            Next
            Filling = False
            MyBase.OnDropDown(e)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Filling OrElse SelectedIndex < 0 Then Return
            Dim rows As List(Of UltraGridRow) = Layout.GetRows()
            If SelectedIndex < rows.Count Then SelectRow(rows(SelectedIndex), RowText(rows(SelectedIndex)))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
