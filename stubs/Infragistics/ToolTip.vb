' Stand-in for the commercial control library's Infragistics.Win.UltraWinToolTip namespace (titled
' tool tips, shown through the plain Windows Forms ToolTip); written from the parts' calls only.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Infragistics.Win.UltraWinToolTip

    Public Class UltraToolTipInfo
        Public Sub New()
        End Sub
        Public Sub New(ByVal toolTipText As String, ByVal toolTipImage As ToolTipImage, ByVal toolTipTitle As String, ByVal enabled As DefaultableBoolean)
            Me.ToolTipText = toolTipText
            Me.ToolTipImage = toolTipImage
            Me.ToolTipTitle = toolTipTitle
            Me.Enabled = enabled
        End Sub
        Public Property ToolTipText As String
        Public Property ToolTipTitle As String
        Public Property ToolTipImage As ToolTipImage
        Public Property Enabled As DefaultableBoolean
    End Class

    ''' <summary>Gives controls a tool tip of title and text.</summary>
    Public Class UltraToolTipManager
        Inherits Component
        Private ReadOnly Tip As New ToolTip With {.ShowAlways = True} ' Mono shows a tip only in a window with focus unless ShowAlways
        Private ReadOnly Infos As New Dictionary(Of Control, UltraToolTipInfo)
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
        Public Property ContainingControl As ContainerControl
        Public Property ToolTipTitleAppearance As New Appearance
        Public Property AutoPopDelay As Integer
            Get
                Return Tip.AutoPopDelay
            End Get
            Set(ByVal value As Integer)
                If value > 0 Then Tip.AutoPopDelay = value
            End Set
        End Property
        Public Sub SetUltraToolTip(ByVal ctrl As Control, ByVal info As UltraToolTipInfo)
            Infos(ctrl) = info
            ' The title becomes the first line of one plain tip and the image is ignored, whereas
            ' the library draws the title apart from the text and shows the chosen image.
            Dim text As String = If(info Is Nothing OrElse info.Enabled = DefaultableBoolean.False, Nothing, If(String.IsNullOrEmpty(info.ToolTipTitle), "", info.ToolTipTitle & vbCrLf) & info.ToolTipText)
            Tip.SetToolTip(ctrl, text)
        End Sub
        Public Function GetUltraToolTip(ByVal ctrl As Control) As UltraToolTipInfo
            If Not Infos.ContainsKey(ctrl) Then Infos(ctrl) = New UltraToolTipInfo
            Return Infos(ctrl)
        End Function
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
