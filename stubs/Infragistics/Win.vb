' Stand-in for the commercial control library's Infragistics.Win namespace (the look holders,
' shared enums and value lists that the parts use); written from the parts' calls only.
Imports System.Drawing

Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Enum HAlign
        [Default] = 0
        Left = 1
        Center = 2
        Right = 3
    End Enum

    Public Enum VAlign
        [Default] = 0
        Top = 1
        Middle = 2
        Bottom = 3
    End Enum

    Public Enum GradientStyle
        [Default] = 0
        None = 1
        Vertical = 2
        Horizontal = 3
    End Enum

    Public Enum GradientAlignment
        [Default] = 0
        Element = 1
        Form = 2
    End Enum

    Public Enum UIElementBorderStyle
        [Default] = 0
        None = 1
        Solid = 2
        Dotted = 3
        Dashed = 4
        Raised = 5
        RaisedSoft = 6
        Rounded1Etched = 7
        WindowsVista = 8
        Rounded = 9
    End Enum

    Public Enum AutoCompleteMode
        [Default] = 0
        None = 1
        Append = 2
        Suggest = 3
        SuggestAppend = 4
    End Enum

    Public Enum ButtonAlignment
        Left = 0
        Right = 1
    End Enum

    Public Enum ButtonDisplayStyle
        Always = 0
        OnFocus = 1
        OnMouseEnter = 2
        Never = 3
    End Enum

    Public Enum SpinButtonDisplayStyle
        None = 0
        OnRight = 1
        OnLeft = 2
    End Enum

    Public Enum HeaderStyle
        [Default] = 0
        Standard = 1
        WindowsXPCommand = 2
    End Enum

    Public Enum ScaleImage
        [Default] = 0
        Never = 1
        Always = 2
        OnlyWhenNeeded = 3
    End Enum

    Public Enum TextTrimming
        [Default] = 0
        None = 1
        EllipsisCharacter = 2
    End Enum

    Public Enum ValueListSortStyle
        None = 0
        Ascending = 1
        Descending = 2
    End Enum

    Public Enum ToolTipImage
        [Default] = 0
        None = 1
        Info = 2
        [Error] = 3
        Warning = 4
    End Enum

    ''' <summary>Font settings of an Appearance.</summary>
    Public Class FontData
        Public Property Name As String
        Public Property SizeInPoints As Single
        Public Property BoldAsString As String
        Public Property ItalicAsString As String
        Public Property UnderlineAsString As String
    End Class

    ''' <summary>Colours, alignment and font of an element. Only looked at.</summary>
    Public Class Appearance
        Public Sub New()
        End Sub
        ''' <summary>
        ''' The key is dropped, so the appearance has no name here, whereas the library's appearance
        ''' keeps the key it is made with.
        ''' </summary>
        Public Sub New(ByVal key As String)
        End Sub
        Public Property BackColor As Color = Color.Empty
        Public Property BackColor2 As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property ForeColorDisabled As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property BorderColor3DBase As Color = Color.Empty
        Public Property BackGradientStyle As GradientStyle
        Public Property BackGradientAlignment As GradientAlignment
        Public Property TextHAlign As HAlign
        Public Property TextVAlign As VAlign
        Public Property TextTrimming As TextTrimming
        Public Property Image As Object
        Public Property ImageHAlign As HAlign
        Public Property ImageVAlign As VAlign
        Public Property ImageBackground As Image
        Public ReadOnly Property FontData As New FontData
        Public Property TextHAlignAsString As String
            Get
                Return TextHAlign.ToString()
            End Get
            Set(ByVal value As String)
                TextHAlign = CType([Enum].Parse(GetType(HAlign), value, True), HAlign)
            End Set
        End Property
        Public Property TextVAlignAsString As String
            Get
                Return TextVAlign.ToString()
            End Get
            Set(ByVal value As String)
                TextVAlign = CType([Enum].Parse(GetType(VAlign), value, True), VAlign)
            End Set
        End Property
    End Class

    ''' <summary>An entry of a combo, option set or value list.</summary>
    Public Class ValueListItem
        Public Sub New()
        End Sub
        Public Sub New(ByVal dataValue As Object)
            Me.DataValue = dataValue
        End Sub
        Public Sub New(ByVal dataValue As Object, ByVal displayText As String)
            Me.DataValue = dataValue
            Me.DisplayText = displayText
        End Sub
        Public Property DataValue As Object
        Private MyDisplayText As String
        Public Property DisplayText As String
            Get
                If MyDisplayText Is Nothing AndAlso DataValue IsNot Nothing Then Return DataValue.ToString()
                Return MyDisplayText
            End Get
            Set(ByVal value As String)
                MyDisplayText = value
            End Set
        End Property
        Public Property Tag As Object
        Public Property Appearance As New Appearance
        Public Overrides Function ToString() As String
            Return DisplayText
        End Function
    End Class

    ''' <summary>The entries of an option set or a combo; tells its owner when they change.</summary>
    Public Class ValueListItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of ValueListItem)
        Friend Changed As Action
        Public Overloads Function Add(ByVal dataValue As Object, ByVal displayText As String) As ValueListItem
            Dim item As New ValueListItem(dataValue, displayText)
            Add(item)
            Return item
        End Function
        Public Sub AddRange(ByVal newItems() As ValueListItem)
            For Each item As ValueListItem In newItems
                Items.Add(item)
            Next
            Changed?.Invoke()
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As ValueListItem)
            MyBase.InsertItem(index, item)
            Changed?.Invoke()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            Changed?.Invoke()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Changed?.Invoke()
        End Sub
    End Class

    ''' <summary>Puts an Appearance's colours onto a control (the rest is only looked at).</summary>
    Friend Module AppearanceOnControl
        Friend Sub Apply(ByVal ctrl As System.Windows.Forms.Control, ByVal app As Appearance)
            If app Is Nothing Then Return
            Try
                If Not app.BackColor.IsEmpty Then ctrl.BackColor = app.BackColor
            Catch ex As ArgumentException
            End Try
            If Not app.ForeColor.IsEmpty Then ctrl.ForeColor = app.ForeColor
        End Sub
    End Module

End Namespace
