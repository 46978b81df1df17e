' Stand-in for the commercial control library's Infragistics.Win.UltraWinScrollBar namespace (a
' scroll bar that can turn either way); written from the parts' calls only.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Infragistics.Win.UltraWinScrollBar

    ''' <summary>The bar's settings, passed on to its owner.</summary>
    Public Class ScrollBarInfo
        Private ReadOnly Owner As UltraScrollBar
        Friend Sub New(ByVal owner As UltraScrollBar)
            Me.Owner = owner
        End Sub
        Public Property Enabled As Boolean
            Get
                Return Owner.Enabled
            End Get
            Set(ByVal value As Boolean)
                Owner.Enabled = value
            End Set
        End Property
        Public Property SetFocusOnClick As Boolean
        Public Property Minimum As Integer
            Get
                Return Owner.Minimum
            End Get
            Set(ByVal value As Integer)
                Owner.Minimum = value
            End Set
        End Property
        Public Property Maximum As Integer
            Get
                Return Owner.Maximum
            End Get
            Set(ByVal value As Integer)
                Owner.Maximum = value
            End Set
        End Property
        Public Property Value As Integer
            Get
                Return Owner.Value
            End Get
            Set(ByVal value As Integer)
                Owner.Value = value
            End Set
        End Property
        Public Property Orientation As Orientation
            Get
                Return Owner.Orientation
            End Get
            Set(ByVal value As Orientation)
                Owner.Orientation = value
            End Set
        End Property
    End Class

    ''' <summary>A control holding a horizontal or vertical ScrollBar whose Value reaches Maximum.</summary>
    Public Class UltraScrollBar
        Inherits Control
        Implements ISupportInitialize
        ''' <summary>
        ''' LargeChange 1 lets the user scroll to Maximum; otherwise a Windows Forms scroll bar
        ''' stops at Maximum minus LargeChange plus 1.
        ''' </summary>
        Private Bar As ScrollBar = New HScrollBar With {.Dock = DockStyle.Fill, .LargeChange = 1}
        Public Event ValueChanged As EventHandler
        Public ReadOnly Property ScrollBarInfo As ScrollBarInfo
        Public Property NonAutoSize As Size
        Public Property ShowMinMaxButtons As DefaultableBoolean

        Public Sub New()
            ScrollBarInfo = New ScrollBarInfo(Me)
            AddHandler Bar.ValueChanged, AddressOf BarChanged
            Controls.Add(Bar)
        End Sub

        Private Sub BarChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent ValueChanged(Me, e)
        End Sub

        Public Property Orientation As Orientation
            Get
                Return If(TypeOf Bar Is VScrollBar, Orientation.Vertical, Orientation.Horizontal)
            End Get
            Set(ByVal value As Orientation)
                If value = Orientation Then Return
                Dim nb As ScrollBar = If(value = Orientation.Vertical, CType(New VScrollBar, ScrollBar), New HScrollBar)
                nb.Dock = DockStyle.Fill
                nb.LargeChange = 1
                nb.Minimum = Bar.Minimum
                nb.Maximum = Bar.Maximum
                nb.Value = Bar.Value
                Controls.Remove(Bar)
                Bar.Dispose()
                Bar = nb
                ' The handler is attached only after Value is copied, so swapping the bar raises
                ' no ValueChanged.
                AddHandler Bar.ValueChanged, AddressOf BarChanged
                Controls.Add(Bar)
            End Set
        End Property
        Public Property Minimum As Integer
            Get
                Return Bar.Minimum
            End Get
            Set(ByVal value As Integer)
                Bar.Minimum = value
            End Set
        End Property
        Public Property Maximum As Integer
            Get
                Return Bar.Maximum
            End Get
            Set(ByVal value As Integer)
                Bar.Maximum = value
            End Set
        End Property
        Public Property Value As Integer
            Get
                Return Bar.Value
            End Get
            Set(ByVal value As Integer)
                ' Clamped into range, where a plain ScrollBar throws ArgumentOutOfRangeException.
                Bar.Value = Math.Min(Bar.Maximum, Math.Max(Bar.Minimum, value))
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
