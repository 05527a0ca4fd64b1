' Stand-in for Infragistics.Win.UltraWinTree: a tree of keyed nodes on TreeView.
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinTree
    ''' <summary>Keyed child nodes of a tree or node.</summary>
    Public Class TreeNodesCollection
        Implements IEnumerable
        Private ReadOnly nodes As TreeNodeCollection
        Friend Sub New(nodes As TreeNodeCollection)
            Me.nodes = nodes
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return nodes.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As UltraTreeNode
            Get
                Return CType(nodes(index), UltraTreeNode)
            End Get
        End Property
        Default Public ReadOnly Property Item(key As String) As UltraTreeNode
            Get
                Dim n = nodes(key)
                If n Is Nothing Then Throw New ArgumentException("No node with key " & key)
                Return CType(n, UltraTreeNode)
            End Get
        End Property
        Public Function Add(key As String, text As String) As UltraTreeNode
            Return Add(New UltraTreeNode(key, text))
        End Function
        Public Function Add(key As String) As UltraTreeNode
            Return Add(key, key)
        End Function
        Public Function Add() As UltraTreeNode
            Return Add(New UltraTreeNode)
        End Function
        Public Function Add(node As UltraTreeNode) As UltraTreeNode
            nodes.Add(node)
            Return node
        End Function
        Public Sub AddRange(items As UltraTreeNode())
            nodes.AddRange(items)
        End Sub
        Public Sub Insert(index As Integer, node As UltraTreeNode)
            nodes.Insert(index, node)
        End Sub
        Public Function Exists(key As String) As Boolean
            Return nodes.ContainsKey(key)
        End Function
        Public Function Contains(key As String) As Boolean
            Return nodes.ContainsKey(key)
        End Function
        Public Function Contains(node As UltraTreeNode) As Boolean
            Return nodes.Contains(node)
        End Function
        Public Function IndexOf(key As String) As Integer
            Return nodes.IndexOfKey(key)
        End Function
        Public Function IndexOf(node As UltraTreeNode) As Integer
            Return nodes.IndexOf(node)
        End Function
        Public Sub Remove(node As UltraTreeNode)
            nodes.Remove(node)
        End Sub
        Public Sub Remove(key As String)
            nodes.RemoveByKey(key)
        End Sub
        Public Sub RemoveAt(index As Integer)
            nodes.RemoveAt(index)
        End Sub
        Public Sub Clear()
            nodes.Clear()
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return nodes.Cast(Of TreeNode).ToArray().GetEnumerator()
        End Function
    End Class

    ''' <summary>Node with a key (its Name), children and a settable Selected.</summary>
    Public Class UltraTreeNode
        Inherits TreeNode
        Public Sub New()
            Nodes = New TreeNodesCollection(MyBase.Nodes)
        End Sub
        Public Sub New(key As String, text As String)
            Me.New()
            Name = key : Me.Text = text
        End Sub
        Public Sub New(key As String)
            Me.New(key, key)
        End Sub
        Public Property Key As String
            Get
                Return Name
            End Get
            Set(value As String)
                Name = value
            End Set
        End Property
        Public Shadows ReadOnly Property Nodes As TreeNodesCollection
        Public Shadows ReadOnly Property Parent As UltraTreeNode
            Get
                Return TryCast(MyBase.Parent, UltraTreeNode)
            End Get
        End Property
        Public ReadOnly Property HasNodes As Boolean
            Get
                Return MyBase.Nodes.Count > 0
            End Get
        End Property
        Public Property Selected As Boolean
            Get
                Return IsSelected
            End Get
            Set(value As Boolean)
                If TreeView Is Nothing Then Return
                If value Then
                    TreeView.SelectedNode = Me
                ElseIf IsSelected Then
                    TreeView.SelectedNode = Nothing
                End If
            End Set
        End Property
        Public Property Expanded As Boolean
            Get
                Return IsExpanded
            End Get
            Set(value As Boolean)
                If value Then Expand() Else Collapse()
            End Set
        End Property
        ''' <summary>
        ''' Visible and Enabled are plain flags that nothing in this stub reads, so setting them to
        ''' False neither hides nor disables the node as it would in Infragistics.
        ''' </summary>
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property Override As New NodeOverride
        Public ReadOnly Property Control As UltraTree
            Get
                Return TryCast(TreeView, UltraTree)
            End Get
        End Property
        Public Sub BringIntoView()
            EnsureVisible()
        End Sub
    End Class

    Public Class NodeOverride
        Public Property NodeAppearance As New Appearance
        Public Property SelectedNodeAppearance As New Appearance
        Public Property ShowExpansionIndicator As Integer
    End Class

    ''' <summary>Selected nodes (a TreeView selects one node).</summary>
    Public Class SelectedNodesCollection
        Implements IEnumerable
        Private ReadOnly list As New List(Of UltraTreeNode)
        Private ReadOnly tree As UltraTree
        Friend Sub New(tree As UltraTree, nodes As IEnumerable(Of UltraTreeNode))
            Me.tree = tree
            list.AddRange(nodes.Where(Function(n) n IsNot Nothing))
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As UltraTreeNode
            Get
                Return list(index)
            End Get
        End Property
        ''' <summary>
        ''' Add makes the node the tree's only selected node, replacing any earlier one, where
        ''' Infragistics adds it to a selection that can hold several nodes. The list inside this
        ''' object is not updated either.
        ''' </summary>
        Public Sub Add(node As UltraTreeNode)
            If tree IsNot Nothing Then tree.SelectedNode = node
        End Sub
        Public Sub AddRange(nodes As IEnumerable(Of UltraTreeNode))
            AddRange(nodes, False)
        End Sub
        ''' <summary>Selects the first of the nodes (a TreeView selects one node).</summary>
        Public Sub AddRange(nodes As IEnumerable(Of UltraTreeNode), clearExisting As Boolean)
            Dim first = nodes?.FirstOrDefault()
            If tree IsNot Nothing AndAlso first IsNot Nothing Then tree.SelectedNode = first
        End Sub
        Public Sub Clear()
            If tree IsNot Nothing Then tree.SelectedNode = Nothing
        End Sub
        Public Function Contains(node As UltraTreeNode) As Boolean
            Return list.Contains(node)
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.GetEnumerator()
        End Function
    End Class

    Public Class NodeEventArgs
        Inherits EventArgs
        Public Sub New(node As UltraTreeNode)
            TreeNode = node
        End Sub
        Public ReadOnly Property TreeNode As UltraTreeNode
    End Class
    Public Class CancelableNodeEventArgs
        Inherits CancelEventArgs
        Public Sub New(node As UltraTreeNode)
            TreeNode = node
        End Sub
        Public ReadOnly Property TreeNode As UltraTreeNode
    End Class
    Public Class SelectEventArgs
        Inherits EventArgs
        Public Sub New(newSelections As SelectedNodesCollection)
            Me.NewSelections = newSelections
        End Sub
        Public ReadOnly Property NewSelections As SelectedNodesCollection
    End Class
    Public Class BeforeSelectEventArgs
        Inherits CancelEventArgs
        Public Sub New(newSelections As SelectedNodesCollection)
            Me.NewSelections = newSelections
        End Sub
        Public ReadOnly Property NewSelections As SelectedNodesCollection
    End Class

    ''' <summary>Tree on TreeView with keyed UltraTreeNodes.</summary>
    Public Class UltraTree
        Inherits TreeView
        Implements ISupportInitialize
        Public Sub New()
            Nodes = New TreeNodesCollection(MyBase.Nodes)
            HideSelection = False
        End Sub
        Public Shadows ReadOnly Property Nodes As TreeNodesCollection
        ''' <summary>
        ''' Each read builds a new collection holding at most the one node the TreeView has
        ''' selected. It is a copy that does not follow later selection changes, unlike the live
        ''' collection in Infragistics.
        ''' </summary>
        Public ReadOnly Property SelectedNodes As SelectedNodesCollection
            Get
                Return New SelectedNodesCollection(Me, {TryCast(SelectedNode, UltraTreeNode)})
            End Get
        End Property
        Public ReadOnly Property ActiveNode As UltraTreeNode
            Get
                Return TryCast(SelectedNode, UltraTreeNode)
            End Get
        End Property
        Public Property Appearance As New Appearance
        Public Property Override As New NodeOverride
        Public Property DisplayStyle As EmbeddableElementDisplayStyle
        Public Property ViewStyle As Integer
        Public Shadows Property BorderStyle As UIElementBorderStyle
        Public Function GetNodeFromPoint(x As Integer, y As Integer) As UltraTreeNode
            Return TryCast(GetNodeAt(x, y), UltraTreeNode)
        End Function
        Public Function GetNodeFromPoint(pt As Point) As UltraTreeNode
            Return TryCast(GetNodeAt(pt), UltraTreeNode)
        End Function
        Public Shadows Event AfterSelect As EventHandler(Of SelectEventArgs)
        Public Shadows Event BeforeSelect As EventHandler(Of BeforeSelectEventArgs)
        Public Shadows Event AfterCollapse As EventHandler(Of NodeEventArgs)
        Public Shadows Event AfterExpand As EventHandler(Of NodeEventArgs)
        Public Shadows Event BeforeCollapse As EventHandler(Of CancelableNodeEventArgs)
        Public Shadows Event BeforeExpand As EventHandler(Of CancelableNodeEventArgs)
        Protected Overrides Sub OnBeforeSelect(e As TreeViewCancelEventArgs)
            MyBase.OnBeforeSelect(e)
            Dim a As New BeforeSelectEventArgs(New SelectedNodesCollection(Me, {TryCast(e.Node, UltraTreeNode)}))
            RaiseEvent BeforeSelect(Me, a)
            e.Cancel = e.Cancel OrElse a.Cancel
        End Sub
        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            RaiseEvent AfterSelect(Me, New SelectEventArgs(SelectedNodes))
        End Sub
        Protected Overrides Sub OnAfterCollapse(e As TreeViewEventArgs)
            MyBase.OnAfterCollapse(e)
            RaiseEvent AfterCollapse(Me, New NodeEventArgs(TryCast(e.Node, UltraTreeNode)))
        End Sub
        Protected Overrides Sub OnAfterExpand(e As TreeViewEventArgs)
            MyBase.OnAfterExpand(e)
            RaiseEvent AfterExpand(Me, New NodeEventArgs(TryCast(e.Node, UltraTreeNode)))
        End Sub
        Protected Overrides Sub OnBeforeCollapse(e As TreeViewCancelEventArgs)
            MyBase.OnBeforeCollapse(e)
            Dim a As New CancelableNodeEventArgs(TryCast(e.Node, UltraTreeNode))
            RaiseEvent BeforeCollapse(Me, a)
            e.Cancel = e.Cancel OrElse a.Cancel
        End Sub
        Protected Overrides Sub OnBeforeExpand(e As TreeViewCancelEventArgs)
            MyBase.OnBeforeExpand(e)
            Dim a As New CancelableNodeEventArgs(TryCast(e.Node, UltraTreeNode))
            RaiseEvent BeforeExpand(Me, a)
            e.Cancel = e.Cancel OrElse a.Cancel
        End Sub
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            ' A right click selects the node under the mouse, so context menus act on it.
            If e.Button = MouseButtons.Right Then
                Dim n = GetNodeAt(e.X, e.Y)
                If n IsNot Nothing Then SelectedNode = n
            End If
            MyBase.OnMouseDown(e)
        End Sub
        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
