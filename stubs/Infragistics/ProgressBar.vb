' Stand-in for the commercial control library's Infragistics.Win.UltraWinProgressBar namespace;
' written from the parts' calls only.
Imports System.Windows.Forms

Namespace Infragistics.Win.UltraWinProgressBar

    Public Enum ProgressBarStyle
        Segmented = 0
        Continuous = 1
    End Enum

    Public Class UltraProgressBar
        Inherits System.Windows.Forms.ProgressBar
        Public Property Appearance As New Appearance
        Public Shadows Property BorderStyle As UIElementBorderStyle
        Public Shadows Property Style As ProgressBarStyle
        Public Property UseOsThemes As DefaultableBoolean
        Public Shadows Property Value As Integer
            Get
                Return MyBase.Value
            End Get
            Set(ByVal value As Integer)
                ' Out-of-range values are clamped here, where the base ProgressBar would throw
                ' ArgumentOutOfRangeException.
                MyBase.Value = Math.Min(Maximum, Math.Max(Minimum, value))
            End Set
        End Property
    End Class

End Namespace
