' Stand-in for the commercial control library's Infragistics.Win.UltraWinDataSource namespace (an
' in-memory table of bands, columns and rows that grids, combos and charts bind to); written from
' the parts' calls only.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinDataSource

    ''' <summary>An in-memory typed table: a root band with columns, rows and child bands.</summary>
    Public Class UltraDataSource
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly MyBand As UltraDataBand
        Private ReadOnly MyRows As UltraDataRowsCollection

        ''' <summary>Raised after any change of the schema or the rows; bound controls refresh on it.</summary>
        Public Event DataChanged As EventHandler

        Public Sub New()
            MyBand = New UltraDataBand("Band 0") With {.Source = Me}
            MyRows = New UltraDataRowsCollection(MyBand, Nothing)
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public ReadOnly Property Band As UltraDataBand
            Get
                Return MyBand
            End Get
        End Property

        Public ReadOnly Property Rows As UltraDataRowsCollection
            Get
                Return MyRows
            End Get
        End Property

        ''' <summary>Drops the rows, the columns and the child bands.</summary>
        Public Sub Reset()
            MyRows.Items.Clear()
            MyBand.Reset()
        End Sub

        Friend Sub Notify()
            RaiseEvent DataChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The band a DataMember names: "" or the root key is the root band, "Root.Child" a child band.</summary>
        Public Function GetBand(ByVal dataMember As String) As UltraDataBand
            Dim b As UltraDataBand = MyBand
            Dim parts() As String = If(dataMember, "").Split("."c)
            For i As Integer = 1 To parts.Length - 1
                If Not b.ChildBands.Exists(parts(i)) Then Return Nothing
                b = b.ChildBands(parts(i))
            Next
            Return b
        End Function

        ''' <summary>The rows a DataMember lists: the root rows, or the child rows of every parent row.</summary>
        Public Function GetRows(ByVal dataMember As String) As List(Of UltraDataRow)
            Dim list As New List(Of UltraDataRow)(MyRows.Items)
            Dim parts() As String = If(dataMember, "").Split("."c)
            For i As Integer = 1 To parts.Length - 1
                Dim nextList As New List(Of UltraDataRow)
                For Each r As UltraDataRow In list
                    If r.Band.ChildBands.Exists(parts(i)) Then nextList.AddRange(r.GetChildRows(parts(i)).Items)
                Next
                list = nextList
            Next
            Return list
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Notify()
        End Sub
    End Class

    ''' <summary>A band: its key, columns and child bands.</summary>
    Public Class UltraDataBand
        Friend Source As UltraDataSource
        Friend ParentBand As UltraDataBand
        Private MyKey As String

        Public Sub New(ByVal key As String)
            MyKey = key
            Columns = New UltraDataColumnsCollection(Me)
            ChildBands = New UltraDataBandsCollection(Me)
        End Sub

        Public Property Key As String
            Get
                Return MyKey
            End Get
            Set(ByVal value As String)
                MyKey = value
                Notify()
            End Set
        End Property

        Public ReadOnly Property Columns As UltraDataColumnsCollection
        Public ReadOnly Property ChildBands As UltraDataBandsCollection

        ''' <summary>Drops the columns and child bands.</summary>
        Public Sub Reset()
            Columns.Items.Clear()
            ChildBands.Items.Clear()
            Notify()
        End Sub

        Friend ReadOnly Property Root As UltraDataSource
            Get
                Dim b As UltraDataBand = Me
                While b.ParentBand IsNot Nothing
                    b = b.ParentBand
                End While
                Return b.Source
            End Get
        End Property

        Friend Sub Notify()
            Dim s As UltraDataSource = Root
            If s IsNot Nothing Then s.Notify()
        End Sub

        Public Overrides Function ToString() As String
            Return MyKey
        End Function
    End Class

    Public Class UltraDataBandsCollection
        Implements IEnumerable
        Friend ReadOnly Items As New List(Of UltraDataBand)
        Private ReadOnly Owner As UltraDataBand

        Friend Sub New(ByVal owner As UltraDataBand)
            Me.Owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Object) As UltraDataBand
            Get
                If TypeOf index Is String Then Return Items.First(Function(b) String.Equals(b.Key, CStr(index), StringComparison.OrdinalIgnoreCase))
                Return Items(CInt(index))
            End Get
        End Property

        Public Function Exists(ByVal key As String) As Boolean
            Return Items.Any(Function(b) String.Equals(b.Key, key, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>Adds a child band; a key already there throws.</summary>
        Public Function Add(ByVal key As String) As UltraDataBand
            If Exists(key) Then Throw New ArgumentException("Key already exists: " & key)
            Dim b As New UltraDataBand(key) With {.ParentBand = Owner}
            Items.Add(b)
            Owner.Notify()
            Return b
        End Function

        Public Sub AddRange(ByVal bands() As Object)
            For Each b As UltraDataBand In bands
                b.ParentBand = Owner
                Items.Add(b)
            Next
            Owner.Notify()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    ''' <summary>A column of a band.</summary>
    Public Class UltraDataColumn
        Friend Band As UltraDataBand

        Public Sub New(ByVal key As String)
            Me.Key = key
        End Sub

        Public Property Key As String
        Public Property DataType As Type = GetType(String)
        Public Property [ReadOnly] As DefaultableBoolean
        Public Property AllowDBNull As DefaultableBoolean
        Public Property DefaultValue As Object
        Public Property Tag As Object

        Public ReadOnly Property Index As Integer
            Get
                Return If(Band Is Nothing, -1, Band.Columns.Items.IndexOf(Me))
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Key
        End Function
    End Class

    Public Class UltraDataColumnsCollection
        Implements IEnumerable
        Friend ReadOnly Items As New List(Of UltraDataColumn)
        Private ReadOnly Owner As UltraDataBand

        Friend Sub New(ByVal owner As UltraDataBand)
            Me.Owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Object) As UltraDataColumn
            Get
                If TypeOf index Is String Then
                    Dim c As UltraDataColumn = Find(CStr(index))
                    If c Is Nothing Then Throw New ArgumentException("Key not found: " & CStr(index))
                    Return c
                End If
                Return Items(CInt(index))
            End Get
        End Property

        Friend Function Find(ByVal key As String) As UltraDataColumn
            Return Items.FirstOrDefault(Function(c) String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function Exists(ByVal key As String) As Boolean
            Return Find(key) IsNot Nothing
        End Function

        ''' <summary>Adds a column (String unless a type is given); a key already there throws.</summary>
        Public Function Add(ByVal key As String, Optional ByVal dataType As Type = Nothing) As UltraDataColumn
            If Exists(key) Then Throw New ArgumentException("Key already exists: " & key)
            Dim c As New UltraDataColumn(key) With {.Band = Owner}
            If dataType IsNot Nothing Then c.DataType = dataType
            Items.Add(c)
            Owner.Notify()
            Return c
        End Function

        Public Sub AddRange(ByVal columns() As Object)
            For Each c As UltraDataColumn In columns
                c.Band = Owner
                Items.Add(c)
            Next
            Owner.Notify()
        End Sub

        Public Sub Clear()
            Items.Clear()
            Owner.Notify()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    ''' <summary>A row: cell values by column key, and child row lists by child band key.</summary>
    Public Class UltraDataRow
        Friend Collection As UltraDataRowsCollection
        Private ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly Children As New Dictionary(Of String, UltraDataRowsCollection)(StringComparer.OrdinalIgnoreCase)

        Public Sub New()
        End Sub

        ''' <summary>cellValues holds pairs of column key and value.</summary>
        Public Sub New(ByVal cellValues() As Object)
            Me.New(cellValues, Nothing)
        End Sub

        ''' <summary>childRows holds pairs of child band key and UltraDataRowsCollection.</summary>
        Public Sub New(ByVal cellValues() As Object, ByVal childRows() As Object)
            For i As Integer = 0 To If(cellValues, {}).Length - 2 Step 2
                Values(CStr(cellValues(i))) = cellValues(i + 1)
            Next
            For i As Integer = 0 To If(childRows, {}).Length - 2 Step 2
                Dim rows As UltraDataRowsCollection = CType(childRows(i + 1), UltraDataRowsCollection)
                rows.ParentRow = Me
                Children(CStr(childRows(i))) = rows
            Next
        End Sub

        Public Property Tag As Object

        Public ReadOnly Property Band As UltraDataBand
            Get
                Return If(Collection Is Nothing, Nothing, Collection.Band)
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return If(Collection Is Nothing, -1, Collection.Items.IndexOf(Me))
            End Get
        End Property

        Private Function KeyOf(ByVal column As Object) As String
            If TypeOf column Is String Then Return CStr(column)
            If TypeOf column Is UltraDataColumn Then Return CType(column, UltraDataColumn).Key
            Return Band.Columns(CInt(column)).Key
        End Function

        ''' <summary>The value of a cell; DBNull (or the column's DefaultValue) when never set.</summary>
        Public Function GetCellValue(ByVal column As Object) As Object
            Dim v As Object = Nothing
            Dim key As String = KeyOf(column)
            If Values.TryGetValue(key, v) Then Return v
            Dim c As UltraDataColumn = If(Band Is Nothing, Nothing, Band.Columns.Find(key))
            If c IsNot Nothing AndAlso c.DefaultValue IsNot Nothing Then Return c.DefaultValue
            Return DBNull.Value
        End Function

        ''' <summary>Sets a cell, converted to the column's DataType where it converts; Nothing is stored as DBNull.</summary>
        Public Sub SetCellValue(ByVal column As Object, ByVal value As Object)
            Dim key As String = KeyOf(column)
            Dim c As UltraDataColumn = If(Band Is Nothing, Nothing, Band.Columns.Find(key))
            If value Is Nothing Then value = DBNull.Value
            If c IsNot Nothing AndAlso Not TypeOf value Is DBNull AndAlso Not c.DataType.IsInstanceOfType(value) AndAlso TypeOf value Is IConvertible AndAlso GetType(IConvertible).IsAssignableFrom(c.DataType) Then
                Try
                    value = Convert.ChangeType(value, c.DataType)
                Catch ex As Exception
                End Try
            End If
            Values(key) = value
            If Band IsNot Nothing Then Band.Notify()
        End Sub

        Default Public Property Item(ByVal column As Object) As Object
            Get
                Return GetCellValue(column)
            End Get
            Set(ByVal value As Object)
                SetCellValue(column, value)
            End Set
        End Property

        ''' <summary>The rows of child band bandKey under this row (made on first use).</summary>
        Public Function GetChildRows(ByVal bandKey As String) As UltraDataRowsCollection
            Dim rows As UltraDataRowsCollection = Nothing
            If Not Children.TryGetValue(bandKey, rows) Then
                rows = New UltraDataRowsCollection(Nothing, Me)
                Children(bandKey) = rows
            End If
            If rows.Band Is Nothing AndAlso Band IsNot Nothing Then rows.Band = Band.ChildBands(bandKey)
            Return rows
        End Function
    End Class

    ''' <summary>The rows of a band (root rows, or child rows of one parent row).</summary>
    Public Class UltraDataRowsCollection
        Implements IEnumerable
        Friend ReadOnly Items As New List(Of UltraDataRow)
        Friend Band As UltraDataBand
        Friend ParentRow As UltraDataRow

        Friend Sub New(ByVal band As UltraDataBand, ByVal parentRow As UltraDataRow)
            Me.Band = band
            Me.ParentRow = parentRow
        End Sub

        ''' <summary>Designer form: the rows and an unused second argument.</summary>
        Public Sub New(ByVal rows() As UltraDataRow, ByVal unused As Object)
            For Each r As UltraDataRow In rows
                r.Collection = Me
                Items.Add(r)
            Next
        End Sub

        Private Sub Notify()
            If Band IsNot Nothing Then Band.Notify()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraDataRow
            Get
                Return Items(index)
            End Get
        End Property

        Public Function Add() As UltraDataRow
            Dim r As New UltraDataRow With {.Collection = Me}
            Items.Add(r)
            Notify()
            Return r
        End Function

        Public Sub AddRange(ByVal rows() As Object)
            For Each r As UltraDataRow In rows
                r.Collection = Me
                Items.Add(r)
            Next
            Notify()
        End Sub

        Public Sub Clear()
            Items.Clear()
            Notify()
        End Sub

        Public Sub RemoveAt(ByVal index As Integer)
            Items.RemoveAt(index)
            Notify()
        End Sub

        Public Sub Remove(ByVal row As UltraDataRow)
            Items.Remove(row)
            Notify()
        End Sub

        ''' <summary>Adds empty rows or drops rows from the end until there are count rows.</summary>
        Public Sub SetCount(ByVal count As Integer)
            While Items.Count > count
                Items.RemoveAt(Items.Count - 1)
            End While
            While Items.Count < count
                Items.Add(New UltraDataRow With {.Collection = Me})
            End While
            Notify()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

End Namespace
