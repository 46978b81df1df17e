Imports System.ComponentModel
Imports System
Imports System.Math

Imports DisplayWin.DisplayWin



Partial Public Class DisplaySpec
    Inherits DisplayWin.DisplayWin
    Private notYetLoaded As Boolean = True 'Used to specify initialization
    'Spot price

    ''' <summary>
    ''' Prices are held as Decimal, which avoids binary rounding on money amounts. The setter takes
    ''' any value, including zero or negative, without a check.
    ''' </summary>
    Public Property spotSilver() As Decimal
        Get
            ' Assigning to the property name sets the value the getter returns.
            spotSilver = MySpotSilver
        End Get
        Set(ByVal value As Decimal)
            MySpotSilver = value
        End Set
    End Property

    Public Property spotPlatinum() As Decimal
        Get
            spotPlatinum = MySpotPlatinum
        End Get
        Set(ByVal value As Decimal)
            MySpotPlatinum = value
        End Set
    End Property

    Public Property spotGold() As Decimal
        Get
            spotGold = MySpotGold
        End Get
        Set(ByVal value As Decimal)
            MySpotGold = value
        End Set
    End Property

    Public Property spotPalladium() As Decimal
        Get
            spotPalladium = MySpotPalladium
        End Get
        Set(ByVal value As Decimal)
            MySpotPalladium = value
        End Set
    End Property


#Region " Windows Form Designer generated code "

    Public Sub New()
        ' MyBase.New must come first so the DisplayWin base is built before InitializeComponent
        ' adds this form's controls.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, so the designer components are
        ' released then and not during finalization.
        If disposing Then
            ' components stays Nothing when the designer added no nonvisual components, so it must
            ' be checked before disposing.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is always disposed, whichever way this method is reached, after this
        ' form's own components.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#End Region
End Class
