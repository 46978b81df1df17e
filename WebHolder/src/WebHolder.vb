' Shows either the embedded web browser or the ULCover control, chosen once when the control loads
' from the DisplayWebPane flag, then navigates the browser to WebURL. Both properties must be set
' before Load, because later changes are not applied.
Imports Infragistics.Win.Misc
Public Class WebHolder

    Public Sub New()
        InitializeComponent()
    End Sub

    Private MyWebURL As String

    ''' <summary>
    ''' With the default False, ULCover shows at load.
    ''' </summary>
    Private MyDisplayWebPane As Boolean = False

#Region "Properties"

    Public Property DisplayWebPane() As Boolean
        Get
            Return MyDisplayWebPane
        End Get
        Set(ByVal Value As Boolean)
            MyDisplayWebPane = Value
        End Set
    End Property
    Public Property WebURL() As String
        Get
            Return MyWebURL
        End Get
        Set(ByVal Value As String)
            MyWebURL = Value
        End Set
    End Property

#End Region

    Private Sub WebHolder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If MyDisplayWebPane Then
            Me.WebBrowser.Visible = True
            Me.ULCover.Visible = False
        Else
            Me.WebBrowser.Visible = False
            Me.ULCover.Visible = True
        End If
        Me.WebBrowser.Show()
        ' Navigation runs whichever control is visible, so the page loads even while covered.
        Me.WebBrowser.Navigate(MyWebURL)
    End Sub
End Class
