' Stand-in for the commercial control library's Infragistics.Win.UltraWinEditors namespace (text,
' number, check, option, combo, picture and date editors on the plain Windows Forms controls);
' written from the parts' calls only.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinMaskedEdit

Namespace Infragistics.Win.UltraWinEditors

    Public Enum NumericType
        [Integer] = 0
        [Double] = 1
        [Decimal] = 2
    End Enum

    Public Class UltraTextEditor
        Inherits TextBox
        Implements ISupportInitialize
        Private MyAppearance As New Appearance
        Public Property Appearance As Appearance
            Get
                Return MyAppearance
            End Get
            Set(ByVal value As Appearance)
                MyAppearance = value
                Apply(Me, value)
            End Set
        End Property
        Public Property AlwaysInEditMode As Boolean
        Public Event ValueChanged As EventHandler
        Public Property Value As Object
            Get
                Return Text
            End Get
            Set(ByVal value As Object)
                Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property
        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent ValueChanged(Me, e)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A number box; Value is an Integer or a Double after NumericType.</summary>
    Public Class UltraNumericEditor
        Inherits NumericUpDown
        Private MyNumericType As NumericType
        Public Sub New()
            Minimum = -999999999
            Maximum = 999999999
        End Sub
        Public Property Appearance As New Appearance
        Public Property ButtonAppearance As New Appearance
        ''' <summary>
        ''' FormatString, MaskInput, MaskDisplayMode, PromptChar, SpinWrap and the spin button
        ''' settings are only stored here, so no mask, format or wrap takes effect, unlike the
        ''' library's editor.
        ''' </summary>
        Public Property FormatString As String
        Public Property MaskInput As String
        Public Property MaskDisplayMode As MaskMode
        Public Property PromptChar As Char
        Public Property SpinButtonDisplayStyle As SpinButtonDisplayStyle
        Public Property SpinButtonAlignment As ButtonAlignment
        Public Property SpinWrap As Boolean
        Public Property SpinIncrement As Object
            Get
                Return Increment
            End Get
            Set(ByVal value As Object)
                Increment = CDec(value)
            End Set
        End Property
        Public Property NumericType As NumericType
            Get
                Return MyNumericType
            End Get
            Set(ByVal value As NumericType)
                MyNumericType = value
                DecimalPlaces = If(value = NumericType.Integer, 0, 2)
            End Set
        End Property
        Public Property MinValue As Object
            Get
                Return Minimum
            End Get
            Set(ByVal value As Object)
                Minimum = CDec(value)
            End Set
        End Property
        Public Property MaxValue As Object
            Get
                Return Maximum
            End Get
            Set(ByVal value As Object)
                Maximum = CDec(value)
            End Set
        End Property
        Public Shadows Property Value As Object
            Get
                If UserEdit Then ValidateEditText()
                If MyNumericType = NumericType.Integer Then Return CInt(MyBase.Value)
                ' NumericType.Decimal also comes back as a Double here, whereas the library's
                ' editor returns a Decimal for it.
                Return CDbl(MyBase.Value)
            End Get
            Set(ByVal value As Object)
                Dim d As Decimal = 0
                If value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso CStr(value) <> "" Then d = CDec(value)
                MyBase.Value = Math.Min(Maximum, Math.Max(Minimum, d))
            End Set
        End Property
    End Class

    Public Class UltraCheckEditor
        Inherits CheckBox
        Implements ISupportInitialize
        Private MyAppearance As New Appearance
        Public Shadows Property Appearance As Appearance
            Get
                Return MyAppearance
            End Get
            Set(ByVal value As Appearance)
                MyAppearance = value
                Apply(Me, value)
            End Set
        End Property
        ''' <summary>
        ''' CheckedAppearance is stored but never applied, whereas the library uses it while the box
        ''' is checked.
        ''' </summary>
        Public Property CheckedAppearance As New Appearance
        Public Property BackColorInternal As Color
            Get
                Return BackColor
            End Get
            Set(ByVal value As Color)
                BackColor = value
            End Set
        End Property
        Public Event CheckedValueChanged As EventHandler
        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            MyBase.OnCheckedChanged(e)
            RaiseEvent CheckedValueChanged(Me, e)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A row of radio buttons made from Items; CheckedIndex, CheckedItem and Value pick one.</summary>
    Public Class UltraOptionSet
        Inherits Panel
        Implements ISupportInitialize
        Private MyIndex As Integer = -1
        Private Building As Boolean
        Public ReadOnly Property Items As New ValueListItemsCollection
        Public Event ValueChanged As EventHandler
        Public Property Appearance As New Appearance
        ''' <summary>
        ''' ItemAppearance, BorderStyle and TextIndentation are only stored and change nothing in
        ''' how the items are drawn or placed, unlike the library.
        ''' </summary>
        Public Property ItemAppearance As New Appearance
        Public Shadows Property BorderStyle As UIElementBorderStyle
        Public Property BackColorInternal As Color
            Get
                Return BackColor
            End Get
            Set(ByVal value As Color)
                BackColor = value
            End Set
        End Property
        Public Property ItemOrigin As Point
        Public Property ItemSpacingHorizontal As Integer
        Public Property ItemSpacingVertical As Integer
        Public Property TextIndentation As Integer

        Public Sub New()
            Items.Changed = AddressOf Build
        End Sub

        ''' <summary>Size and font come after the items, and the form's scaling moves the items: every
        ''' layout places them again.</summary>
        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Arrange()
        End Sub

        ''' <summary>Makes one radio button an item.</summary>
        Private Sub Build()
            Building = True
            Controls.Clear()
            For i As Integer = 0 To Items.Count - 1
                Dim rb As New RadioButton With {.Text = Items(i).DisplayText, .Tag = i, .Checked = (i = MyIndex)}
                Controls.Add(rb)
                AddHandler rb.CheckedChanged, AddressOf RadioChanged
            Next
            Building = False
            Arrange()
        End Sub

        ''' <summary>Places the items inside the set's bounds: in a row when only one line fits in height,
        ''' else in columns; the font shrinks when the texts are wider than their room.</summary>
        Private Sub Arrange()
            Dim n As Integer = Controls.Count, f As Font = Font
            Dim h As Integer = Math.Max(f.Height, 13) + 2, gapY As Integer = ItemSpacingVertical
            Dim room As Integer = Height - ItemOrigin.Y, perCol As Integer = Math.Max(n, 1)
            If room >= 2 * h Then
                If n * h + (n - 1) * gapY > room Then gapY = Math.Max(0, (room - n * h) \ Math.Max(1, n - 1))
                If n * h > room Then perCol = Math.Max(1, room \ h)
            Else
                perCol = 1 ' one line: the items stand in a row
            End If
            Dim cols As Integer = If(perCol = 1, 1, (n + perCol - 1) \ perCol)
            Dim widths As Func(Of Font, Integer()) = Function(ft) Controls.Cast(Of Control).Select(Function(c) TextRenderer.MeasureText(c.Text, ft).Width + 22).ToArray()
            Dim gapX As Integer = Math.Max(ItemSpacingHorizontal, 4), w As Integer() = widths(f)
            ' A row needs the sum of its widths; columns share the width evenly.
            Dim fits As Func(Of Integer(), Boolean) = Function(ws) If(perCol = 1, ws.Sum() + (n - 1) * gapX, ws.Max() * cols) <= Width - ItemOrigin.X
            Do While n > 0 AndAlso Not fits(w) AndAlso f.Size > 6
                f = New Font(f.FontFamily, f.Size - 0.5F, f.Style)
                w = widths(f)
            Loop
            Dim x As Integer = ItemOrigin.X
            For i As Integer = 0 To n - 1
                Dim rb As Control = Controls(i)
                rb.Font = f
                If perCol = 1 Then
                    rb.Bounds = New Rectangle(x, ItemOrigin.Y, Math.Max(0, Math.Min(w(i), Width - x)), h)
                    x += w(i) + gapX
                Else
                    Dim colW As Integer = (Width - ItemOrigin.X) \ cols
                    rb.Bounds = New Rectangle(ItemOrigin.X + (i \ perCol) * colW, ItemOrigin.Y + (i Mod perCol) * (h + gapY), colW, h)
                End If
            Next
        End Sub

        Private Sub RadioChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim rb As RadioButton = CType(sender, RadioButton)
            If Not Building AndAlso rb.Checked Then CheckedIndex = CInt(rb.Tag)
        End Sub

        Public Property CheckedIndex As Integer
            Get
                Return MyIndex
            End Get
            Set(ByVal value As Integer)
                If value = MyIndex Then Return
                MyIndex = value
                Building = True
                For Each rb As RadioButton In Controls.OfType(Of RadioButton)()
                    rb.Checked = (CInt(rb.Tag) = value)
                Next
                Building = False
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property CheckedItem As ValueListItem
            Get
                If MyIndex < 0 OrElse MyIndex >= Items.Count Then Return Nothing
                Return Items(MyIndex)
            End Get
            Set(ByVal value As ValueListItem)
                CheckedIndex = Items.IndexOf(value)
            End Set
        End Property

        Public Property Value As Object
            Get
                Return If(CheckedItem Is Nothing, Nothing, CheckedItem.DataValue)
            End Get
            Set(ByVal value As Object)
                CheckedIndex = Items.ToList().FindIndex(Function(it) Object.Equals(it.DataValue, value) OrElse String.Equals(CStr(it.DataValue), CStr(value)))
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return If(CheckedItem Is Nothing, "", CheckedItem.DisplayText)
            End Get
            Set(ByVal value As String)
                Dim i As Integer = Items.ToList().FindIndex(Function(it) it.DisplayText = value)
                If i >= 0 Then CheckedIndex = i
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A drop-down list: its own Items, or the rows of an UltraDataSource band (DataSource,
    ''' DataMember, DisplayMember; first column when no DisplayMember).</summary>
    Public Class UltraComboEditor
        Inherits ComboBox
        Implements ISupportInitialize
        Private MySource As Object
        Private MyMember As String = ""
        Private MyDisplay As String = ""
        Private Dirty As Boolean
        Private MyAppearance As New Appearance
        Public Event SelectionChanged As EventHandler
        Public Event ValueChanged As EventHandler
        Public Property AlwaysInEditMode As Boolean
        Public Property SortStyle As ValueListSortStyle
        ''' <summary>
        ''' This shadows ComboBox.AutoCompleteMode and only stores the value, so no completion
        ''' happens while typing, unlike the library's editor.
        ''' </summary>
        Public Shadows Property AutoCompleteMode As AutoCompleteMode
        Public Property Appearance As Appearance
            Get
                Return MyAppearance
            End Get
            Set(ByVal value As Appearance)
                MyAppearance = value
                Apply(Me, value)
            End Set
        End Property

        Public Shadows Property DataSource As Object
            Get
                Return MySource
            End Get
            Set(ByVal value As Object)
                Dim uds As UltraDataSource = TryCast(MySource, UltraDataSource)
                If uds IsNot Nothing Then RemoveHandler uds.DataChanged, AddressOf SourceChanged
                MySource = value
                uds = TryCast(value, UltraDataSource)
                If uds IsNot Nothing Then AddHandler uds.DataChanged, AddressOf SourceChanged
                Rebind()
            End Set
        End Property
        Public Property DataMember As String
            Get
                Return MyMember
            End Get
            Set(ByVal value As String)
                MyMember = value
                Rebind()
            End Set
        End Property
        Public Shadows Property DisplayMember As String
            Get
                Return MyDisplay
            End Get
            Set(ByVal value As String)
                MyDisplay = value
                Rebind()
            End Set
        End Property

        ''' <summary>Rows change one cell at a time: refill once, later, or when the list is used.</summary>
        Private Sub SourceChanged(ByVal sender As Object, ByVal e As EventArgs)
            If Dirty Then Return
            Dirty = True
            If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf Sync))
        End Sub
        Private Sub Sync()
            If Dirty Then Rebind()
        End Sub
        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            Sync()
        End Sub
        Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
            Sync()
            MyBase.OnDropDown(e)
        End Sub
        Public Overrides Property SelectedIndex As Integer
            Get
                Sync()
                Return MyBase.SelectedIndex
            End Get
            Set(ByVal value As Integer)
                Sync()
                MyBase.SelectedIndex = value
            End Set
        End Property
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                Sync()
                MyBase.Text = value
            End Set
        End Property

        ''' <summary>Refills Items from the bound rows, one item a row in row order.</summary>
        Private Sub Rebind()
            Dirty = False
            If MySource Is Nothing Then Return
            Dim keep As String = Text
            Dim list As New List(Of ValueListItem)
            Dim uds As UltraDataSource = TryCast(MySource, UltraDataSource)
            If uds IsNot Nothing Then
                Dim band As UltraDataBand = uds.GetBand(MyMember)
                If band IsNot Nothing AndAlso band.Columns.Count > 0 Then
                    Dim col As Object = If(band.Columns.Exists(MyDisplay), CObj(MyDisplay), CObj(band.Columns(0).Key))
                    For Each r As UltraDataRow In uds.GetRows(MyMember)
                        Dim v As Object = r.GetCellValue(col)
                        list.Add(New ValueListItem(v, If(v Is Nothing OrElse IsDBNull(v), "", v.ToString())))
                    Next
                End If
            ElseIf TypeOf MySource Is IEnumerable Then
                For Each o As Object In CType(MySource, IEnumerable)
                    list.Add(New ValueListItem(o))
                Next
            End If
            ' Only Ascending sorts; any other SortStyle, descending included, keeps the row order,
            ' whereas the library also sorts in descending order.
            If SortStyle = ValueListSortStyle.Ascending Then list.Sort(Function(a, b) String.Compare(a.DisplayText, b.DisplayText, StringComparison.CurrentCultureIgnoreCase))
            BeginUpdate()
            Items.Clear()
            Items.AddRange(list.ToArray())
            EndUpdate()
            If keep <> "" Then Text = keep
        End Sub

        Public Property Value As Object
            Get
                Dim item As ValueListItem = TryCast(SelectedItem, ValueListItem)
                Return If(item Is Nothing, CObj(Text), item.DataValue)
            End Get
            Set(ByVal value As Object)
                ' Setting Value only sets Text, so an item is picked by its display text and not
                ' by its DataValue as in the library.
                Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectionChanged(Me, e)
        End Sub
        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent ValueChanged(Me, e)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A picture box whose Image takes any object ("" or Nothing clears it).</summary>
    Public Class UltraPictureBox
        Inherits PictureBox
        Public Sub New()
            SizeMode = PictureBoxSizeMode.Zoom
        End Sub
        Public Shadows Property Image As Object
            Get
                Return MyBase.Image
            End Get
            Set(ByVal value As Object)
                MyBase.Image = TryCast(value, Image)
            End Set
        End Property
        Public Shadows Property BorderStyle As UIElementBorderStyle
        ''' <summary>
        ''' BorderStyle, BorderShadowColor and DrawBorderShadow are only stored; no border or shadow
        ''' is drawn, unlike the library.
        ''' </summary>
        Public Property BorderShadowColor As Color
        Public Property DrawBorderShadow As Boolean
        Private MyScale As ScaleImage
        Public Property ScaleImage As ScaleImage
            Get
                Return MyScale
            End Get
            Set(ByVal value As ScaleImage)
                MyScale = value
                SizeMode = If(value = ScaleImage.Never, PictureBoxSizeMode.Normal, PictureBoxSizeMode.Zoom)
            End Set
        End Property
    End Class

    ''' <summary>A date box that may be empty: Value is a Date, or Nothing when the text holds none.</summary>
    Public Class UltraDateTimeEditor
        Inherits TextBox
        Implements ISupportInitialize
        Public Event ValueChanged As EventHandler
        Public Property Appearance As New Appearance
        Public Property Value As Object
            Get
                If IsDate(Text) Then Return CDate(Text)
                Return Nothing
            End Get
            Set(ByVal value As Object)
                ' Dates are typed into a plain text box and written back in a fixed MM/dd/yyyy
                ' form, whereas the library's editor offers a drop-down calendar and its own mask.
                Text = If(value Is Nothing OrElse IsDBNull(value), "", Format(CDate(value), "MM/dd/yyyy"))
            End Set
        End Property
        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent ValueChanged(Me, e)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
