' Stand-in for the commercial control library's Infragistics.Win.Misc namespace (labels, buttons and
' group boxes on the plain Windows Forms controls); written from the parts' calls only.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Infragistics.Win.Misc

    Public Enum GroupBoxBorderStyle
        [Default] = 0
        None = 1
        Etched = 2
        RectangularSolid = 3
        RectangularDouble = 4
        RoundedFull = 5
        HeaderLine = 6
    End Enum

    Public Enum GroupBoxViewStyle
        [Default] = 0
        Office = 1
        Office2007 = 2
    End Enum

    Public Enum GroupBoxVerticalTextOrientation
        [Default] = 0
        Up = 1
        Down = 2
    End Enum

    Public Enum GroupBoxHeaderClickAction
        [Default] = 0
        None = 1
        ToggleExpansion = 2
    End Enum

    Public Class UltraLabel
        Inherits Label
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
        Public Property BackColorInternal As Color
            Get
                Return BackColor
            End Get
            Set(ByVal value As Color)
                BackColor = value
            End Set
        End Property
        ''' <summary>
        ''' Shadows the label's Padding with a Size that is only stored, so setting it leaves the
        ''' label's own spacing unchanged.
        ''' </summary>
        Public Shadows Property Padding As Size
        Public Property UseOsThemes As DefaultableBoolean
    End Class

    Public Class UltraButton
        Inherits Button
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
        Public Property UseOsThemes As DefaultableBoolean

        ' Mono drops a button's text that is taller than the face less its borders: the face is drawn
        ' without it and the text is centred on the whole button here.
        Private Painting As Boolean
        Public Overrides Property Text As String
            Get
                Return If(Painting, "", MyBase.Text)
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
            End Set
        End Property
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Painting = True
            MyBase.OnPaint(e)
            ' Painting is cleared before the text is drawn, so Text gives TextRenderer the real
            ' caption rather than the empty one the base face saw.
            Painting = False
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, If(Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
        End Sub
    End Class

    Public Class UltraGroupBox
        Inherits GroupBox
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
        Public Property BackColorInternal As Color
            Get
                Return BackColor
            End Get
            Set(ByVal value As Color)
                BackColor = value
            End Set
        End Property
        Public Property ContentAreaAppearance As New Appearance
        Public Property HeaderAppearance As New Appearance
        Public Property BorderStyle As GroupBoxBorderStyle
        Public Property HeaderBorderStyle As UIElementBorderStyle
        Public Property ViewStyle As GroupBoxViewStyle
        Public Property VerticalTextOrientation As GroupBoxVerticalTextOrientation
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A group box that folds to its header when its header is clicked.</summary>
    Public Class UltraExpandableGroupBox
        Inherits UltraGroupBox
        Private Const HeaderHeight As Integer = 20
        Private MyExpanded As Boolean = True
        Public Property ExpandedSize As Size
        Public Property HeaderClickAction As GroupBoxHeaderClickAction
        Public Event ExpandedStateChanging As CancelEventHandler
        Public Event ExpandedStateChanged As EventHandler

        Public Property Expanded As Boolean
            Get
                Return MyExpanded
            End Get
            Set(ByVal value As Boolean)
                If value = MyExpanded Then Return
                Dim e As New CancelEventArgs
                RaiseEvent ExpandedStateChanging(Me, e)
                If e.Cancel Then Return
                ' If no size has been recorded yet, expanding keeps the current size; collapsing
                ' records the full size first, so a later expand restores that height.
                If value Then
                    If ExpandedSize.IsEmpty Then ExpandedSize = Size
                    Height = ExpandedSize.Height
                Else
                    ExpandedSize = Size
                    Height = HeaderHeight
                End If
                MyExpanded = value
                RaiseEvent ExpandedStateChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            ' HeaderClickAction is only stored: a click in the top 20 pixels toggles Expanded
            ' whatever its value.
            If e.Y < HeaderHeight Then Expanded = Not Expanded
        End Sub
    End Class

    Public Class UltraExpandableGroupBoxPanel
        Inherits Panel
        Public Sub New()
            Dock = DockStyle.Fill
        End Sub
    End Class

End Namespace
