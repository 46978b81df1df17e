' Stand-in for the commercial control library's Infragistics.Win.UltraWinTabControl namespace (a
' tab control whose tabs can be hidden); written from the parts' calls only.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Infragistics.Win.UltraWinTabControl

    Public Class UltraTabPageControl
        Inherits TabPage
    End Class

    ''' <summary>Holds controls shown on every tab; kept off the tab strip.</summary>
    Public Class UltraTabSharedControlsPage
        Inherits TabPage
    End Class

    ''' <summary>A tab: its page, caption and whether it shows.</summary>
    Public Class UltraTab
        Friend Owner As UltraTabControl
        Private MyPage As UltraTabPageControl
        Private MyText As String = ""
        Private MyVisible As Boolean = True
        Public Property Key As String
        Public Property Tag As Object
        ''' <summary>
        ''' The tab's appearance is only stored and never used to draw it, whereas the library
        ''' paints each tab with its appearance settings.
        ''' </summary>
        Public Property Appearance As New Appearance
        Public Property TabPage As UltraTabPageControl
            Get
                Return MyPage
            End Get
            Set(ByVal value As UltraTabPageControl)
                MyPage = value
                If value IsNot Nothing Then value.Text = MyText
            End Set
        End Property
        Public Property Text As String
            Get
                Return MyText
            End Get
            Set(ByVal value As String)
                MyText = value
                If MyPage IsNot Nothing Then MyPage.Text = value
            End Set
        End Property
        Public ReadOnly Property Index As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.Tabs.IndexOf(Me))
            End Get
        End Property
        Public Property Visible As Boolean
            Get
                Return MyVisible
            End Get
            Set(ByVal value As Boolean)
                MyVisible = value
                If Owner IsNot Nothing Then Owner.ShowTab(Me)
            End Set
        End Property
    End Class

    Public Class UltraTabsCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraTab)
        Private ReadOnly Owner As UltraTabControl
        Friend Sub New(ByVal owner As UltraTabControl)
            Me.Owner = owner
        End Sub
        Public Sub AddRange(ByVal tabs() As UltraTab)
            For Each t As UltraTab In tabs
                Add(t)
            Next
        End Sub
        Public Overloads Function Add(ByVal key As String, ByVal text As String) As UltraTab
            Dim t As New UltraTab With {.Key = key, .Text = text, .TabPage = New UltraTabPageControl}
            Add(t)
            Return t
        End Function
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As UltraTab)
            MyBase.InsertItem(index, item)
            item.Owner = Owner
            Owner.ShowTab(item)
        End Sub
    End Class

    Public Class SelectedTabChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal previousTab As UltraTab, ByVal tab As UltraTab)
            PreviousSelectedTab = previousTab
            Me.Tab = tab
        End Sub
        Public ReadOnly Property PreviousSelectedTab As UltraTab
        Public ReadOnly Property Tab As UltraTab
    End Class

    Public Delegate Sub SelectedTabChangedEventHandler(ByVal sender As Object, ByVal e As SelectedTabChangedEventArgs)

    ''' <summary>A TabControl whose pages come from Tabs; a hidden tab's page leaves the strip.</summary>
    Public Class UltraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Private Adding As Boolean
        Private LastTab As UltraTab
        Public ReadOnly Property Tabs As UltraTabsCollection
        Public Property SharedControlsPage As UltraTabSharedControlsPage
        ''' <summary>
        ''' These three appearances are likewise stored only, whereas the library uses them to draw
        ''' the control, the page area and the selected tab.
        ''' </summary>
        Public Shadows Property Appearance As New Appearance
        Public Property ClientAreaAppearance As New Appearance
        Public Property SelectedTabAppearance As New Appearance
        Public Event SelectedTabChanged As SelectedTabChangedEventHandler

        Public Sub New()
            Tabs = New UltraTabsCollection(Me)
        End Sub

        ''' <summary>Puts the tab's page on the strip in Tabs order, or takes it off.</summary>
        Friend Sub ShowTab(ByVal t As UltraTab)
            If t.TabPage Is Nothing Then Return
            Dim shown As Boolean = TabPages.Contains(t.TabPage)
            If t.Visible And Not shown Then
                Dim pos As Integer = 0
                For i As Integer = 0 To Tabs.IndexOf(t) - 1
                    If Tabs(i).TabPage IsNot Nothing AndAlso TabPages.Contains(Tabs(i).TabPage) Then pos += 1
                Next
                Adding = True
                TabPages.Insert(pos, t.TabPage)
                Adding = False
            ElseIf Not t.Visible And shown Then
                TabPages.Remove(t.TabPage)
            End If
        End Sub

        Private Function TabOf(ByVal page As TabPage) As UltraTab
            Return Tabs.FirstOrDefault(Function(t) t.TabPage Is page)
        End Function

        Public Shadows Property SelectedTab As UltraTab
            Get
                Return TabOf(MyBase.SelectedTab)
            End Get
            Set(ByVal value As UltraTab)
                If value IsNot Nothing AndAlso value.TabPage IsNot Nothing Then MyBase.SelectedTab = value.TabPage
            End Set
        End Property

        Public Property ActiveTab As UltraTab
            Get
                Return SelectedTab
            End Get
            Set(ByVal value As UltraTab)
                SelectedTab = value
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            Dim t As UltraTab = SelectedTab
            RaiseEvent SelectedTabChanged(Me, New SelectedTabChangedEventArgs(LastTab, t))
            LastTab = t
        End Sub

        Protected Overrides Function CreateControlsInstance() As Control.ControlCollection
            Return New PageCollection(Me)
        End Function

        ''' <summary>Takes pages only when Tabs puts them on the strip.</summary>
        Private Class PageCollection
            Inherits TabControl.ControlCollection
            Private ReadOnly Owner As UltraTabControl
            Public Sub New(ByVal owner As UltraTabControl)
                MyBase.New(owner)
                Me.Owner = owner
            End Sub
            Public Overrides Sub Add(ByVal value As Control)
                ' The shared controls page is dropped here, so its controls show on no tab, while
                ' the library shows them on every tab.
                If TypeOf value Is UltraTabSharedControlsPage Then Return
                If TypeOf value Is UltraTabPageControl AndAlso Not Owner.Adding Then Return
                MyBase.Add(value)
            End Sub
        End Class

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
