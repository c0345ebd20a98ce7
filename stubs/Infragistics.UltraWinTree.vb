' Stand-in for the Infragistics tree control (Infragistics.Win.UltraWinTree): UltraTree on the
' WinForms TreeView, with keyed UltraTreeNode nodes that can be hidden, sorted and given per-level
' label editing, and the select, expand and label-edit events the program handles.
Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinTree

    Public Enum ExpandAllType
        Always = 0
        OnlyNodesWithChildren = 1
    End Enum

    Public Enum SortType
        [Default] = 0
        None = 1
        Ascending = 2
        Descending = 3
    End Enum

    Public Enum NodePosition
        First = 0
        Last = 1
        Previous = 2
        [Next] = 3
    End Enum

    ''' <summary>Settings for a node, a level or the whole tree.</summary>
    Public Class Override
        Private _sort As SortType
        Private ReadOnly _nodeAppearance As New Appearance()
        Private _labelEdit As DefaultableBoolean

        Public Property Sort As SortType
            Get
                Return _sort
            End Get
            Set(ByVal value As SortType)
                _sort = value
            End Set
        End Property

        Public ReadOnly Property NodeAppearance As Appearance
            Get
                Return _nodeAppearance
            End Get
        End Property

        Public Property LabelEdit As DefaultableBoolean
            Get
                Return _labelEdit
            End Get
            Set(ByVal value As DefaultableBoolean)
                _labelEdit = value
            End Set
        End Property
    End Class

    ''' <summary>The overrides for each level of a tree, made on first use.</summary>
    Public Class NodeLevelOverridesCollection
        Private ReadOnly _levels As New Dictionary(Of Integer, Override)

        Default Public ReadOnly Property Item(ByVal level As Integer) As Override
            Get
                If Not _levels.ContainsKey(level) Then _levels(level) = New Override()
                Return _levels(level)
            End Get
        End Property

        Friend Function Find(ByVal level As Integer) As Override
            Dim o As Override = Nothing
            _levels.TryGetValue(level, o)
            Return o
        End Function
    End Class

    ''' <summary>The child nodes of a tree or a node, hidden ones included; the visible ones are
    ''' kept in the TreeView's own collection.</summary>
    Public Class TreeNodesCollection
        Inherits KeyedItemsCollection(Of UltraTreeNode)
        Private ReadOnly _owner As UltraTreeNode
        Private ReadOnly _inner As TreeNodeCollection

        Friend Sub New(ByVal owner As UltraTreeNode, ByVal inner As TreeNodeCollection)
            MyBase.New(Function(n) n.Key)
            _owner = owner
            _inner = inner
        End Sub

        Public Function Add(ByVal key As String, ByVal text As String) As UltraTreeNode
            Dim node As UltraTreeNode = Append(New UltraTreeNode(key, text))
            node.ParentCollection = Me
            _inner.Add(node)
            Return node
        End Function

        Public Sub Clear()
            Entries.Clear()
            _inner.Clear()
        End Sub

        Public Function Exists(ByVal key As String) As Boolean
            Return Me.Item(key) IsNot Nothing
        End Function

        Friend Tree As UltraTree

        Friend ReadOnly Property Owner As UltraTreeNode
            Get
                Return _owner
            End Get
        End Property

        Friend Sub Remove(ByVal node As UltraTreeNode)
            Entries.Remove(node)
            If node.TreeView IsNot Nothing OrElse _inner.Contains(node) Then _inner.Remove(node)
        End Sub

        ''' <summary>Puts the visible nodes into the TreeView's collection in list order.</summary>
        Friend Sub Sync()
            Dim visible As List(Of UltraTreeNode) = Entries.FindAll(Function(n) n.Visible)
            For Each node As TreeNode In _inner.Cast(Of TreeNode)().ToList()
                If Not visible.Contains(TryCast(node, UltraTreeNode)) Then _inner.Remove(node)
            Next
            For i As Integer = 0 To visible.Count - 1
                If i >= _inner.Count OrElse _inner(i) IsNot visible(i) Then
                    If _inner.Contains(visible(i)) Then _inner.Remove(visible(i))
                    _inner.Insert(i, visible(i))
                End If
            Next
        End Sub

        Friend Sub Sort(ByVal type As SortType)
            If type <> SortType.Ascending AndAlso type <> SortType.Descending Then Exit Sub
            Dim sorted As List(Of UltraTreeNode) = Entries.OrderBy(Function(n) n.Text, StringComparer.CurrentCultureIgnoreCase).ToList()
            If type = SortType.Descending Then sorted.Reverse()
            Entries.Clear()
            Entries.AddRange(sorted)
            Sync()
        End Sub
    End Class

    ''' <summary>A tree node with a key, a data key and its own settings.</summary>
    Public Class UltraTreeNode
        Inherits TreeNode
        Private _nodes As TreeNodesCollection
        Private _dataKey As Object
        Private _visible As Boolean = True
        Private _override As Override
        Friend ParentCollection As TreeNodesCollection

        Public Sub New(ByVal key As String, ByVal text As String)
            MyBase.New(text)
            Me.Name = key
        End Sub

        Public Property Key As String
            Get
                Return Me.Name
            End Get
            Set(ByVal value As String)
                Me.Name = value
            End Set
        End Property

        Public Property DataKey As Object
            Get
                Return _dataKey
            End Get
            Set(ByVal value As Object)
                _dataKey = value
            End Set
        End Property

        Public Shadows ReadOnly Property Nodes As TreeNodesCollection
            Get
                If _nodes Is Nothing Then _nodes = New TreeNodesCollection(Me, MyBase.Nodes)
                Return _nodes
            End Get
        End Property

        Public Shadows ReadOnly Property Parent As UltraTreeNode
            Get
                If ParentCollection Is Nothing Then Return Nothing
                Return ParentCollection.Owner
            End Get
        End Property

        ''' <summary>The tree this node belongs to, also while it is hidden.</summary>
        Public ReadOnly Property Control As UltraTree
            Get
                Dim n As UltraTreeNode = Me
                While n.Parent IsNot Nothing
                    n = n.Parent
                End While
                If n.ParentCollection Is Nothing Then Return Nothing
                Return n.ParentCollection.Tree
            End Get
        End Property

        Public Shadows ReadOnly Property Level As Integer
            Get
                If Parent Is Nothing Then Return 0
                Return Parent.Level + 1
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                Return Me.IsSelected
            End Get
            Set(ByVal value As Boolean)
                If value AndAlso Me.TreeView IsNot Nothing Then Me.TreeView.SelectedNode = Me
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return Me.IsExpanded
            End Get
            Set(ByVal value As Boolean)
                If value Then Me.Expand() Else Me.Collapse()
            End Set
        End Property

        ''' <summary>A hidden node stays in its collection but leaves the TreeView.</summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                If _visible = value Then Exit Property
                _visible = value
                If ParentCollection IsNot Nothing Then ParentCollection.Sync()
            End Set
        End Property

        Public Shadows ReadOnly Property PrevVisibleNode As UltraTreeNode
            Get
                Return TryCast(MyBase.PrevVisibleNode, UltraTreeNode)
            End Get
        End Property

        Public Shadows ReadOnly Property NextVisibleNode As UltraTreeNode
            Get
                Return TryCast(MyBase.NextVisibleNode, UltraTreeNode)
            End Get
        End Property

        Public ReadOnly Property Override As Override
            Get
                If _override Is Nothing Then
                    _override = New Override()
                    _override.NodeAppearance.Changed = AddressOf ApplyAppearance
                End If
                Return _override
            End Get
        End Property

        Friend ReadOnly Property OverrideIfSet As Override
            Get
                Return _override
            End Get
        End Property

        Public Shadows Sub Remove()
            If ParentCollection IsNot Nothing Then ParentCollection.Remove(Me) Else MyBase.Remove()
            ParentCollection = Nothing
        End Sub

        ''' <summary>Moves this node next to target: First/Last of target's siblings, or just before/after it.</summary>
        Public Sub Reposition(ByVal target As UltraTreeNode, ByVal position As NodePosition)
            Dim dest As TreeNodesCollection = target.ParentCollection
            If dest Is Nothing Then Exit Sub
            If ParentCollection IsNot Nothing Then ParentCollection.Remove(Me)
            Dim i As Integer
            Select Case position
                Case NodePosition.First : i = 0
                Case NodePosition.Last : i = dest.Entries.Count
                Case NodePosition.Previous : i = dest.Entries.IndexOf(target)
                Case Else : i = dest.Entries.IndexOf(target) + 1
            End Select
            dest.Entries.Insert(i, Me)
            ParentCollection = dest
            dest.Sync()
        End Sub

        Public Overrides Function ToString() As String
            Return Me.Text
        End Function

        ''' <summary>Shows the node appearance: an image-list index, an Image or Icon, and bold text.</summary>
        Friend Sub ApplyAppearance()
            Dim app As Appearance = _override.NodeAppearance
            Dim tree As UltraTree = Me.Control
            If TypeOf app.Image Is Integer Then
                Me.ImageIndex = CInt(app.Image)
                Me.SelectedImageIndex = CInt(app.Image)
            ElseIf tree IsNot Nothing AndAlso (TypeOf app.Image Is Image OrElse TypeOf app.Image Is Icon) Then
                Dim img As Image = If(TypeOf app.Image Is Icon, CType(app.Image, Icon).ToBitmap(), CType(app.Image, Image))
                If tree.ImageList Is Nothing Then tree.ImageList = New ImageList()
                Dim key As String = "img" & img.GetHashCode().ToString()
                If Not tree.ImageList.Images.ContainsKey(key) Then tree.ImageList.Images.Add(key, img)
                Me.ImageKey = key
                Me.SelectedImageKey = key
            End If
            If tree IsNot Nothing AndAlso app.FontData.Bold <> DefaultableBoolean.Default Then
                Dim style As FontStyle = If(app.FontData.Bold = DefaultableBoolean.True, FontStyle.Bold, FontStyle.Regular)
                Me.NodeFont = New Font(tree.Font, style)
            End If
        End Sub
    End Class

    Public Class SelectEventArgs
        Inherits EventArgs
    End Class

    Public Class NodeEventArgs
        Inherits EventArgs
        Private ReadOnly _node As UltraTreeNode

        Public Sub New(ByVal node As UltraTreeNode)
            _node = node
        End Sub

        Public ReadOnly Property TreeNode As UltraTreeNode
            Get
                Return _node
            End Get
        End Property
    End Class

    Public Class CancelableNodeEventArgs
        Inherits CancelEventArgs
        Private ReadOnly _node As UltraTreeNode

        Public Sub New(ByVal node As UltraTreeNode)
            _node = node
        End Sub

        Public ReadOnly Property TreeNode As UltraTreeNode
            Get
                Return _node
            End Get
        End Property
    End Class

    ''' <summary>A TreeView whose nodes are UltraTreeNodes, with keyed lookup, sorting and level overrides.</summary>
    Public Class UltraTree
        Inherits TreeView
        Private ReadOnly _nodes As TreeNodesCollection
        Private ReadOnly _override As New Override()
        Private ReadOnly _levelOverrides As New NodeLevelOverridesCollection()
        Private ReadOnly _element As UIElement

        Public Shadows Event AfterSelect As EventHandler(Of SelectEventArgs)
        Public Shadows Event BeforeExpand As EventHandler(Of CancelableNodeEventArgs)
        Public Shadows Event BeforeLabelEdit As EventHandler(Of CancelableNodeEventArgs)
        Public Shadows Event AfterLabelEdit As EventHandler(Of NodeEventArgs)
        Public Event MouseEnterElement As EventHandler(Of UIElementEventArgs)

        Public Sub New()
            _nodes = New TreeNodesCollection(Nothing, MyBase.Nodes)
            _nodes.Tree = Me
            _element = New UIElement(Me)
            MyBase.LabelEdit = True
            Me.HideSelection = False
        End Sub

        Public Shadows ReadOnly Property Nodes As TreeNodesCollection
            Get
                Return _nodes
            End Get
        End Property

        Public ReadOnly Property Override As Override
            Get
                Return _override
            End Get
        End Property

        Public ReadOnly Property NodeLevelOverrides As NodeLevelOverridesCollection
            Get
                Return _levelOverrides
            End Get
        End Property

        Private _drawFilter As IUIElementDrawFilter

        ''' <summary>Draws nodes through this filter when set.</summary>
        Public Property DrawFilter As IUIElementDrawFilter
            Get
                Return _drawFilter
            End Get
            Set(ByVal value As IUIElementDrawFilter)
                _drawFilter = value
                Me.DrawMode = If(value Is Nothing, TreeViewDrawMode.Normal, TreeViewDrawMode.OwnerDrawText)
            End Set
        End Property

        Public Property ActiveNode As UltraTreeNode
            Get
                Return TryCast(Me.SelectedNode, UltraTreeNode)
            End Get
            Set(ByVal value As UltraTreeNode)
                Me.SelectedNode = value
            End Set
        End Property

        Public Shadows Property TopNode As UltraTreeNode
            Get
                Return TryCast(MyBase.TopNode, UltraTreeNode)
            End Get
            Set(ByVal value As UltraTreeNode)
                MyBase.TopNode = value
            End Set
        End Property

        ''' <summary>The node with this key anywhere in the tree (hidden ones too), or Nothing.</summary>
        Public Function GetNodeByKey(ByVal key As String) As UltraTreeNode
            Return FindByKey(_nodes, key)
        End Function

        Private Shared Function FindByKey(ByVal nodes As TreeNodesCollection, ByVal key As String) As UltraTreeNode
            For Each n As UltraTreeNode In nodes.Entries
                If n.Key = key Then Return n
                Dim found As UltraTreeNode = FindByKey(n.Nodes, key)
                If found IsNot Nothing Then Return found
            Next
            Return Nothing
        End Function

        ''' <summary>Always also expands nodes without children: each gets BeforeExpand (which may fill it).</summary>
        Public Overloads Sub ExpandAll(ByVal type As ExpandAllType)
            If type = ExpandAllType.Always Then ExpandEmpty(_nodes)
            MyBase.ExpandAll()
        End Sub

        Private Sub ExpandEmpty(ByVal nodes As TreeNodesCollection)
            For Each n As UltraTreeNode In nodes.Entries.ToList()
                If n.Nodes.Count = 0 Then RaiseEvent BeforeExpand(Me, New CancelableNodeEventArgs(n))
                ExpandEmpty(n.Nodes)
            Next
        End Sub

        ''' <summary>Sorts every collection whose owner (or the tree) asks for a sort.</summary>
        Public Sub RefreshSort()
            Me.BeginUpdate()
            SortNodes(_nodes, _override.Sort)
            Me.EndUpdate()
        End Sub

        Private Shared Sub SortNodes(ByVal nodes As TreeNodesCollection, ByVal inherited As SortType)
            Dim own As Override = If(nodes.Owner Is Nothing, Nothing, nodes.Owner.OverrideIfSet)
            Dim sort As SortType = If(own IsNot Nothing AndAlso own.Sort <> SortType.Default, own.Sort, inherited)
            nodes.Sort(sort)
            For Each n As UltraTreeNode In nodes.Entries
                SortNodes(n.Nodes, sort)
            Next
        End Sub

        ''' <summary>Label editing is allowed by the node's override, else its level's, else the tree's.</summary>
        Private Function CanEdit(ByVal node As UltraTreeNode) As Boolean
            Dim setting As DefaultableBoolean = DefaultableBoolean.Default
            If node.OverrideIfSet IsNot Nothing Then setting = node.OverrideIfSet.LabelEdit
            Dim level As Override = _levelOverrides.Find(node.Level)
            If setting = DefaultableBoolean.Default AndAlso level IsNot Nothing Then setting = level.LabelEdit
            If setting = DefaultableBoolean.Default Then setting = _override.LabelEdit
            Return setting = DefaultableBoolean.True
        End Function

        Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            RaiseEvent AfterSelect(Me, New SelectEventArgs())
        End Sub

        Protected Overrides Sub OnBeforeExpand(ByVal e As TreeViewCancelEventArgs)
            Dim args As New CancelableNodeEventArgs(TryCast(e.Node, UltraTreeNode))
            RaiseEvent BeforeExpand(Me, args)
            e.Cancel = args.Cancel
            MyBase.OnBeforeExpand(e)
        End Sub

        Protected Overrides Sub OnBeforeLabelEdit(ByVal e As NodeLabelEditEventArgs)
            Dim node As UltraTreeNode = TryCast(e.Node, UltraTreeNode)
            If node Is Nothing OrElse Not CanEdit(node) Then
                e.CancelEdit = True
            Else
                Dim args As New CancelableNodeEventArgs(node)
                RaiseEvent BeforeLabelEdit(Me, args)
                e.CancelEdit = args.Cancel
            End If
            MyBase.OnBeforeLabelEdit(e)
        End Sub

        ''' <summary>The node carries its new text when AfterLabelEdit is raised.</summary>
        Protected Overrides Sub OnAfterLabelEdit(ByVal e As NodeLabelEditEventArgs)
            If e.Label IsNot Nothing Then e.Node.Text = e.Label
            MyBase.OnAfterLabelEdit(e)
            RaiseEvent AfterLabelEdit(Me, New NodeEventArgs(TryCast(e.Node, UltraTreeNode)))
            e.CancelEdit = True
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            MyBase.OnMouseEnter(e)
            RaiseEvent MouseEnterElement(Me, New UIElementEventArgs(_element))
        End Sub

        Protected Overrides Sub OnDrawNode(ByVal e As DrawTreeNodeEventArgs)
            If DrawFilter Is Nothing Then
                e.DrawDefault = True
            Else
                Dim p As New UIElementDrawParams With {.Element = _element, .Graphics = e.Graphics, .ElementBounds = e.Bounds}
                Dim phases As DrawPhase = DrawFilter.GetPhasesToFilter(p)
                e.DrawDefault = Not ((phases And DrawPhase.BeforeDrawElement) <> 0 AndAlso DrawFilter.DrawElement(DrawPhase.BeforeDrawElement, p))
            End If
            MyBase.OnDrawNode(e)
        End Sub
    End Class

End Namespace
