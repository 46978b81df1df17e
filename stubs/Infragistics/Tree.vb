' Stand-in for the commercial control library's Infragistics.Win.UltraWinTree namespace (a tree
' whose nodes have keys and can be hidden); written from the parts' calls only.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Infragistics.Win.UltraWinTree

    ''' <summary>A node: key, text, child nodes, and whether it shows. Shown through its own TreeNode.</summary>
    Public Class UltraTreeNode
        Friend ReadOnly TN As New TreeNode
        Friend Container As UltraTreeNodesCollection
        Private MyVisible As Boolean = True
        Public Property Key As String
        Public Property Tag As Object
        Public ReadOnly Property Nodes As UltraTreeNodesCollection

        Public Sub New()
            TN.Tag = Me
            Nodes = New UltraTreeNodesCollection(TN.Nodes, Me)
        End Sub
        Public Sub New(ByVal key As String, ByVal text As String)
            Me.New()
            Me.Key = key
            Me.Text = text
        End Sub

        Public Property Text As String
            Get
                Return TN.Text
            End Get
            Set(ByVal value As String)
                TN.Text = value
            End Set
        End Property
        Public ReadOnly Property Parent As UltraTreeNode
            Get
                Return If(Container Is Nothing, Nothing, Container.OwnerNode)
            End Get
        End Property
        Public ReadOnly Property Index As Integer
            Get
                Return If(Container Is Nothing, -1, Container.IndexOf(Me))
            End Get
        End Property
        Public Property Visible As Boolean
            Get
                Return MyVisible
            End Get
            Set(ByVal value As Boolean)
                MyVisible = value
                If Container IsNot Nothing Then Container.Show(Me)
            End Set
        End Property
        Public Property Expanded As Boolean
            Get
                Return TN.IsExpanded
            End Get
            Set(ByVal value As Boolean)
                If value Then TN.Expand() Else TN.Collapse()
            End Set
        End Property
        Public Sub ExpandAll()
            TN.ExpandAll()
        End Sub
        Public Sub CollapseAll()
            TN.Collapse(False)
        End Sub
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>Child nodes, found by index or key; keeps the shown TreeNodes in step.</summary>
    Public Class UltraTreeNodesCollection
        Inherits System.Collections.ObjectModel.Collection(Of UltraTreeNode)
        Private ReadOnly Shown As TreeNodeCollection
        Friend ReadOnly OwnerNode As UltraTreeNode

        Friend Sub New(ByVal shown As TreeNodeCollection, ByVal ownerNode As UltraTreeNode)
            Me.Shown = shown
            Me.OwnerNode = ownerNode
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal key As String) As UltraTreeNode
            Get
                Return Me.FirstOrDefault(Function(n) n.Key = key)
            End Get
        End Property
        Public Overloads Function Add(ByVal text As String) As UltraTreeNode
            Dim n As New UltraTreeNode(text, text)
            Add(n)
            Return n
        End Function
        Public Overloads Function Add(ByVal key As String, ByVal text As String) As UltraTreeNode
            Dim n As New UltraTreeNode(key, text)
            Add(n)
            Return n
        End Function
        Public Sub AddRange(ByVal nodes() As UltraTreeNode)
            For Each n As UltraTreeNode In nodes
                Add(n)
            Next
        End Sub
        Public Function Exists(ByVal key As String) As Boolean
            Return Item(key) IsNot Nothing
        End Function

        ''' <summary>Puts the node's TreeNode among the shown ones in order, or takes it out.</summary>
        Friend Sub Show(ByVal node As UltraTreeNode)
            Dim isShown As Boolean = Shown.Contains(node.TN)
            If node.Visible And Not isShown Then
                Dim pos As Integer = 0
                For i As Integer = 0 To IndexOf(node) - 1
                    If Shown.Contains(Me(i).TN) Then pos += 1
                Next
                Shown.Insert(pos, node.TN)
            ElseIf Not node.Visible And isShown Then
                node.TN.Remove()
            End If
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As UltraTreeNode)
            MyBase.InsertItem(index, item)
            item.Container = Me
            Show(item)
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Me(index).TN.Remove()
            Me(index).Container = Nothing
            MyBase.RemoveItem(index)
        End Sub
        Protected Overrides Sub ClearItems()
            Shown.Clear()
            For Each n As UltraTreeNode In Me
                n.Container = Nothing
            Next
            MyBase.ClearItems()
        End Sub
    End Class

    Public Class SelectEventArgs
        Inherits EventArgs
        Public Sub New(ByVal newSelections As IList)
            Me.NewSelections = newSelections
        End Sub
        Public ReadOnly Property NewSelections As IList
    End Class

    Public Delegate Sub AfterNodeSelectEventHandler(ByVal sender As Object, ByVal e As SelectEventArgs)

    ''' <summary>A TreeView over UltraTreeNodes; ActiveNode is the selected node.</summary>
    Public Class UltraTree
        Inherits TreeView
        Implements ISupportInitialize
        Public Shadows ReadOnly Property Nodes As UltraTreeNodesCollection
        ''' <summary>
        ''' These colours are stored only and never drawn, whereas the library uses them as the
        ''' transparent colour of node images and for the connector lines.
        ''' </summary>
        Public Property ImageTransparentColor As Color
        Public Property NodeConnectorColor As Color
        Public Shadows Event AfterSelect As AfterNodeSelectEventHandler

        Public Sub New()
            HideSelection = False
            Nodes = New UltraTreeNodesCollection(MyBase.Nodes, Nothing)
        End Sub

        Private Focusing As Boolean

        ''' <summary>The tree does not pick its first node when it gets the focus: no node is active until one is chosen.</summary>
        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            Focusing = True
            MyBase.OnGotFocus(e)
            Focusing = False
        End Sub

        Protected Overrides Sub OnBeforeSelect(ByVal e As TreeViewCancelEventArgs)
            e.Cancel = Focusing
            MyBase.OnBeforeSelect(e)
        End Sub

        Public Property ActiveNode As UltraTreeNode
            Get
                Return If(SelectedNode Is Nothing, Nothing, CType(SelectedNode.Tag, UltraTreeNode))
            End Get
            Set(ByVal value As UltraTreeNode)
                SelectedNode = If(value Is Nothing, Nothing, value.TN)
            End Set
        End Property

        Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            RaiseEvent AfterSelect(Me, New SelectEventArgs(New Object() {ActiveNode}))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
