' Stand-in for DevExpress.XtraTreeList (DevExpress WinForms, not served), the members 003_Messages calls:
' a tree over a WinForms TreeView; each node keeps one value per column and shows the first visible column's value.
' Focus, hit tests, filtering, check boxes and drag and drop work; appearance and options only keep their values.
Imports DevExpress.Utils
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes

Namespace DevExpress.XtraTreeList

    Public Enum DragNodesMode
        None = 0
        [Single] = 1
        Multiple = 2
    End Enum

    Public Enum DropNodesMode
        [Default] = 0
        Standard = 1
        Advanced = 2
    End Enum

    Public Enum TreeListViewStyle
        [Default] = 0
        TreeList = 1
        TreeView = 2
    End Enum

    Partial Public Class NodeEventArgs
        Inherits EventArgs
        Public Sub New(node As TreeListNode)
            Me.Node = node
        End Sub
        Public ReadOnly Property Node As TreeListNode
    End Class
    Public Delegate Sub NodeEventHandler(sender As Object, e As NodeEventArgs)

    Partial Public Class FocusedNodeChangedEventArgs
        Inherits NodeEventArgs
        Public Sub New(node As TreeListNode)
            MyBase.New(node)
        End Sub
    End Class
    Public Delegate Sub FocusedNodeChangedEventHandler(sender As Object, e As FocusedNodeChangedEventArgs)

    Partial Public Class FilterNodeEventArgs
        Inherits NodeEventArgs
        Public Sub New(node As TreeListNode)
            MyBase.New(node)
        End Sub
        Public Property Handled As Boolean
    End Class
    Public Delegate Sub FilterNodeEventHandler(sender As Object, e As FilterNodeEventArgs)

    Partial Public Class CustomDrawNodeCellEventArgs
        Inherits NodeEventArgs
        Public Sub New(node As TreeListNode, column As TreeListColumn, appearance As AppearanceObject, cellText As String)
            MyBase.New(node)
            Me.Column = column
            Me.Appearance = appearance
            Me.CellText = cellText
        End Sub
        Public ReadOnly Property Column As TreeListColumn
        Public ReadOnly Property Appearance As AppearanceObject
        Public Property CellText As String
        Public Property Handled As Boolean
    End Class
    Public Delegate Sub CustomDrawNodeCellEventHandler(sender As Object, e As CustomDrawNodeCellEventArgs)

    Partial Public Class TreeListHitInfo
        Public Property Node As TreeListNode
        Public Property Column As TreeListColumn
    End Class

    Partial Public Class TreeListOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property AllowExpandOnDblClick As Boolean = True
        Public Property EnableFiltering As Boolean
    End Class

    Partial Public Class TreeListOptionsView
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property ShowAutoFilterRow As Boolean
        Public Property ShowFilterPanelMode As Object
        Public Property ShowHorzLines As Boolean = True
        Public Property ShowVertLines As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowColumns As Boolean = True
        Friend Owner As TreeList
        Private m_Check As Boolean
        Public Property ShowCheckBoxes As Boolean
            Get
                Return m_Check
            End Get
            Set(value As Boolean)
                m_Check = value
                If Owner IsNot Nothing Then Owner.CheckBoxes = value
            End Set
        End Property
    End Class

    Partial Public Class TreeListOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
    End Class

    Partial Public Class TreeListOptionsDragAndDrop
        Public Property DragNodesMode As DragNodesMode
        Public Property DropNodesMode As DropNodesMode
    End Class

    Partial Public Class TreeListAppearanceCollection
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property Caption As New AppearanceObject
        Public ReadOnly Property FocusedNode As New AppearanceObject
    End Class

    ''' <summary>The nodes selected in the tree (the focused one here).</summary>
    Partial Public Class TreeListMultiSelection
        Inherits List(Of TreeListNode)
    End Class

    ''' <summary>A tree of nodes with one value per column.</summary>
    Partial Public Class TreeList
        Inherits TreeView
        Implements ISupportInitialize

        Public Event AfterFocusNode As NodeEventHandler
        Public Event FocusedNodeChanged As FocusedNodeChangedEventHandler
        Public Event FilterNode As FilterNodeEventHandler
        Public Event CustomDrawNodeCell As CustomDrawNodeCellEventHandler

        Public ReadOnly Property Columns As New TreeListColumnCollection(Me)
        Public Shadows ReadOnly Property Nodes As TreeListNodes
        Public ReadOnly Property RepositoryItems As New DevExpress.XtraEditors.Repository.RepositoryItemCollection
        Public ReadOnly Property OptionsBehavior As New TreeListOptionsBehavior
        Public ReadOnly Property OptionsView As New TreeListOptionsView
        Public ReadOnly Property OptionsMenu As New TreeListOptionsMenu
        Public ReadOnly Property OptionsDragAndDrop As New TreeListOptionsDragAndDrop
        Public ReadOnly Property Appearance As New TreeListAppearanceCollection
        Public Property StateImageList As Object
        Public Property ViewStyle As TreeListViewStyle
        Public Property TreeLevelWidth As Integer = 18
        Private m_SelectImages As Object

        Public Sub New()
            Nodes = New TreeListNodes(Me, Nothing, MyBase.Nodes)
            OptionsView.Owner = Me
            HideSelection = False
            DrawMode = TreeViewDrawMode.OwnerDrawText
        End Sub

        Public Property SelectImageList As Object
            Get
                Return m_SelectImages
            End Get
            Set(value As Object)
                m_SelectImages = value
                Dim il As ImageList = TryCast(value, ImageList)
                Dim ic As ImageCollection = TryCast(value, ImageCollection)
                If il Is Nothing AndAlso ic IsNot Nothing Then
                    il = New ImageList() With {.ColorDepth = ColorDepth.Depth32Bit, .ImageSize = New Size(16, 16)}
                    For Each img In ic.Images
                        If img IsNot Nothing Then il.Images.Add(img)
                    Next
                End If
                ImageList = il
            End Set
        End Property

        ''' <summary>The focused node (the tree view's selected node).</summary>
        Public Property FocusedNode As TreeListNode
            Get
                Return TreeListNode.Of(SelectedNode)
            End Get
            Set(value As TreeListNode)
                SelectedNode = If(value Is Nothing, Nothing, value.TreeNode)
            End Set
        End Property

        ''' <summary>
        ''' Each read builds a new list holding at most the focused node, so adding to it selects
        ''' nothing. In DevExpress, the selection is live and can hold several nodes when multiple
        ''' selection is on.
        ''' </summary>
        Public ReadOnly Property Selection As TreeListMultiSelection
            Get
                Dim s As New TreeListMultiSelection
                If FocusedNode IsNot Nothing Then s.Add(FocusedNode)
                Return s
            End Get
        End Property

        ''' <summary>
        ''' Returns TreeView.VisibleCount, which is the number of nodes that fit fully in the client
        ''' area. DevExpress counts the nodes shown by expansion, whether or not they are scrolled
        ''' into view, so a long expanded tree in a small control reports fewer here.
        ''' </summary>
        Public ReadOnly Property VisibleNodesCount As Integer
            Get
                Return VisibleCount
            End Get
        End Property

        Public Function AppendNode(nodeData As Object, parentNode As TreeListNode) As TreeListNode
            Return AppendNode(nodeData, parentNode, Nothing)
        End Function

        Public Function AppendNode(nodeData As Object, parentNode As TreeListNode, tag As Object) As TreeListNode
            Dim target As TreeListNodes = If(parentNode Is Nothing, Nodes, parentNode.Nodes)
            Dim values As Object() = TryCast(nodeData, Object())
            If values Is Nothing Then values = New Object() {nodeData}
            Dim n = target.AddNode(values)
            n.Tag = tag
            Return n
        End Function

        ''' <summary>
        ''' The parentNodeId argument is ignored, and the node always goes to the root list.
        ''' DevExpress appends it under the node with that Id, or at the root for -1.
        ''' </summary>
        Public Function AppendNode(nodeData As Object, parentNodeId As Integer) As TreeListNode
            Return AppendNode(nodeData, CType(Nothing, TreeListNode), Nothing)
        End Function

        Public Function GetNodeAt(p As Point) As TreeListNode
            Return TreeListNode.Of(MyBase.GetNodeAt(p))
        End Function

        Public Function GetNodeAt(x As Integer, y As Integer) As TreeListNode
            Return GetNodeAt(New Point(x, y))
        End Function

        ''' <summary>
        ''' Whenever a node is hit, Column is the first column, wherever the point lies across the
        ''' row. DevExpress reports the column under the point.
        ''' </summary>
        Public Function CalcHitInfo(p As Point) As TreeListHitInfo
            Dim h As New TreeListHitInfo
            Dim tn = MyBase.GetNodeAt(p)
            h.Node = TreeListNode.Of(tn)
            If tn IsNot Nothing AndAlso Columns.Count > 0 Then h.Column = Columns(0)
            Return h
        End Function

        Public Sub MoveFirst()
            If MyBase.Nodes.Count > 0 Then SelectedNode = MyBase.Nodes(0)
        End Sub

        Public Sub ExpandAll(Optional dummy As Boolean = True)
            MyBase.ExpandAll()
        End Sub

        ''' <summary>Asks FilterNode about every node; the nodes it hides leave the tree view until shown again.</summary>
        Public Sub FilterNodes()
            BeginUpdate()
            Try
                FilterList(Nodes)
                Nodes.Rebuild()
            Finally
                EndUpdate()
            End Try
        End Sub

        Private Sub FilterList(list As TreeListNodes)
            For Each n In list.AllNodes
                FilterList(n.Nodes)
                Dim e As New FilterNodeEventArgs(n)
                RaiseEvent FilterNode(Me, e)
            Next
        End Sub

        Friend Function ColumnIndex(column As Object) As Integer
            If TypeOf column Is TreeListColumn Then Return Columns.IndexOf(DirectCast(column, TreeListColumn))
            If TypeOf column Is String Then
                For i = 0 To Columns.Count - 1
                    If String.Equals(Columns(i).FieldName, CStr(column), StringComparison.OrdinalIgnoreCase) OrElse String.Equals(Columns(i).Name, CStr(column), StringComparison.OrdinalIgnoreCase) Then Return i
                Next
                Return -1
            End If
            Return CInt(column)
        End Function

        Friend Function DisplayColumn() As Integer
            For i = 0 To Columns.Count - 1
                If Columns(i).Visible Then Return i
            Next
            Return 0
        End Function

        ' Mono's TreeView selects its first node when it gets the focus with none selected, before the click's own
        ' selection; a TreeList doesn't: that selection is undone, raising no AfterFocusNode (one click, one AfterFocusNode).
        Private m_Focus As Boolean

        Protected Overrides Sub WndProc(ByRef m As Message)
            Dim Avant = SelectedNode
            If m.Msg = &H7 Then m_Focus = True
            MyBase.WndProc(m)
            If m_Focus AndAlso SelectedNode IsNot Avant Then SelectedNode = Avant
            If m.Msg = &H7 Then m_Focus = False
        End Sub

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            If m_Focus Then Exit Sub
            Dim n = TreeListNode.Of(e.Node)
            RaiseEvent FocusedNodeChanged(Me, New FocusedNodeChangedEventArgs(n))
            RaiseEvent AfterFocusNode(Me, New NodeEventArgs(n))
        End Sub

        Protected Overrides Sub OnDrawNode(e As DrawTreeNodeEventArgs)
            Dim n = TreeListNode.Of(e.Node)
            If n Is Nothing OrElse e.Bounds.IsEmpty Then
                e.DrawDefault = True
                Exit Sub
            End If
            Dim ap As New AppearanceObject With {.Font = If(e.Node.NodeFont, Font)}
            Dim col = If(Columns.Count > 0, Columns(DisplayColumn), Nothing)
            Dim a As New CustomDrawNodeCellEventArgs(n, col, ap, e.Node.Text)
            RaiseEvent CustomDrawNodeCell(Me, a)
            Dim f As Font = If(ap.Font, Font)
            Dim selected = (e.State And TreeNodeStates.Selected) <> 0
            Dim sz = TextRenderer.MeasureText(a.CellText, f)
            Dim r As New Rectangle(e.Bounds.X, e.Bounds.Y, sz.Width + 2, e.Bounds.Height)
            Using b As New SolidBrush(If(selected, SystemColors.Highlight, BackColor))
                e.Graphics.FillRectangle(b, r)
            End Using
            TextRenderer.DrawText(e.Graphics, a.CellText, f, r, If(selected, SystemColors.HighlightText, If(ap.ForeColor = Color.Empty, ForeColor, ap.ForeColor)), TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
        End Sub

        Protected Overrides Sub OnItemDrag(e As ItemDragEventArgs)
            MyBase.OnItemDrag(e)
            If OptionsDragAndDrop.DragNodesMode <> DragNodesMode.None Then
                Dim n = TreeListNode.Of(TryCast(e.Item, TreeNode))
                If n IsNot Nothing Then DoDragDrop(n, DragDropEffects.Move Or DragDropEffects.Copy)
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            AllowDrop = AllowDrop OrElse OptionsDragAndDrop.DropNodesMode <> DropNodesMode.Default
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTreeList.Columns

    Partial Public Class TreeListOptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowMove As Boolean = True
        Public Property AllowShowHide As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property FixedWidth As Boolean
        Public Property [ReadOnly] As Boolean
        Public Property ShowInCustomizationForm As Boolean = True
    End Class

    Partial Public Class TreeListOptionsColumnFilter
        Public Property AllowFilter As Boolean = True
    End Class

    Partial Public Class TreeListColumn
        Inherits Component
        Public Property Caption As String = ""
        Public Property ColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
        Public Property FieldName As String = ""
        Public Property ImageAlignment As StringAlignment
        Public Property ImageIndex As Integer = -1
        Public Property MinWidth As Integer
        Public Property Name As String = ""
        Public Property Visible As Boolean
        Public Property VisibleIndex As Integer = -1
        Public Property Width As Integer = 75
        Public Property Tag As Object
        Public ReadOnly Property OptionsColumn As New TreeListOptionsColumn
        Public ReadOnly Property OptionsFilter As New TreeListOptionsColumnFilter
        Public ReadOnly Property AppearanceCell As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceHeader As New DevExpress.Utils.AppearanceObject
        Public Property TreeList As TreeList
    End Class

    Partial Public Class TreeListColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of TreeListColumn)
        Private ReadOnly m_Owner As TreeList
        Public Sub New(owner As TreeList)
            m_Owner = owner
        End Sub
        Public Overloads Function Add() As TreeListColumn
            Dim c As New TreeListColumn With {.Visible = True}
            Add(c)
            Return c
        End Function
        Public Sub AddRange(columns As TreeListColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As TreeListColumn)
            item.TreeList = m_Owner
            MyBase.InsertItem(index, item)
        End Sub
        Default Public Overloads ReadOnly Property Item(fieldName As String) As TreeListColumn
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraTreeList.Nodes

    ''' <summary>A node: its values (one per column), tag, images, check state; shown by a TreeNode.</summary>
    Partial Public Class TreeListNode
        Friend ReadOnly TreeNode As TreeNode
        Private ReadOnly m_Values As New List(Of Object)
        Private m_Visible As Boolean = True
        Friend Owner As TreeListNodes
        Public ReadOnly Property Nodes As TreeListNodes
        Public Property Tag As Object

        Friend Sub New(owner As TreeListNodes, values As Object())
            Me.Owner = owner
            TreeNode = New TreeNode() With {.Tag = Me}
            Nodes = New TreeListNodes(If(owner Is Nothing, Nothing, owner.TreeList), Me, TreeNode.Nodes)
            If values IsNot Nothing Then m_Values.AddRange(values)
            RefreshText()
        End Sub

        ''' <summary>A node outside any tree (its values, tag and check state are kept).</summary>
        Public Sub New()
            Me.New(Nothing, Nothing)
        End Sub

        ''' <summary>Takes the node out of its tree.</summary>
        Public Sub Remove()
            If Owner IsNot Nothing Then Owner.Remove(Me)
        End Sub

        Friend Shared Function [Of](tn As TreeNode) As TreeListNode
            If tn Is Nothing Then Return Nothing
            Return TryCast(tn.Tag, TreeListNode)
        End Function

        Public ReadOnly Property TreeList As TreeList
            Get
                Return If(Owner Is Nothing, Nothing, Owner.TreeList)
            End Get
        End Property

        Public ReadOnly Property ParentNode As TreeListNode
            Get
                Return If(Owner Is Nothing, Nothing, Owner.ParentNode)
            End Get
        End Property

        Public ReadOnly Property Level As Integer
            Get
                Return If(ParentNode Is Nothing, 0, ParentNode.Level + 1)
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.IndexOf(Me))
            End Get
        End Property

        ''' <summary>
        ''' Id is the node's position among its siblings. Nodes in different branches can share an
        ''' Id, and moving or removing a sibling changes it. In DevExpress, Id is unique within the
        ''' tree and stays with the node.
        ''' </summary>
        Public ReadOnly Property Id As Integer
            Get
                Return Index
            End Get
        End Property

        Public ReadOnly Property HasChildren As Boolean
            Get
                Return Nodes.Count > 0
            End Get
        End Property

        Public ReadOnly Property PrevNode As TreeListNode
            Get
                Dim i = Index
                Return If(i > 0, Owner(i - 1), Nothing)
            End Get
        End Property

        Public Property Focused As Boolean
            Get
                Return TreeList IsNot Nothing AndAlso TreeList.SelectedNode Is TreeNode
            End Get
            Set(value As Boolean)
                If value AndAlso TreeList IsNot Nothing Then TreeList.SelectedNode = TreeNode
            End Set
        End Property

        ''' <summary>
        ''' Setting Selected to True here focuses the node, and setting it to False does nothing. In
        ''' DevExpress, selecting a node and focusing it are separate.
        ''' </summary>
        Public Property Selected As Boolean
            Get
                Return Focused
            End Get
            Set(value As Boolean)
                Focused = value
            End Set
        End Property

        Public Sub Expand()
            TreeNode.Expand()
        End Sub

        Public Sub ExpandAll()
            TreeNode.ExpandAll()
        End Sub

        Public Property Checked As Boolean
            Get
                Return TreeNode.Checked
            End Get
            Set(value As Boolean)
                TreeNode.Checked = value
            End Set
        End Property

        Public Property ImageIndex As Integer
            Get
                Return TreeNode.ImageIndex
            End Get
            Set(value As Integer)
                TreeNode.ImageIndex = value
            End Set
        End Property

        Public Property SelectImageIndex As Integer
            Get
                Return TreeNode.SelectedImageIndex
            End Get
            Set(value As Integer)
                TreeNode.SelectedImageIndex = value
            End Set
        End Property

        Public Property StateImageIndex As Integer
            Get
                Return TreeNode.StateImageIndex
            End Get
            Set(value As Integer)
                TreeNode.StateImageIndex = value
            End Set
        End Property

        ''' <summary>Hidden nodes leave the tree view (they stay in their list).</summary>
        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(value As Boolean)
                If m_Visible = value Then Exit Property
                m_Visible = value
                If Owner IsNot Nothing Then Owner.Rebuild()
            End Set
        End Property

        Public Function GetValue(column As Object) As Object
            Dim i = ColumnIndexOf(column)
            If i < 0 OrElse i >= m_Values.Count Then Return Nothing
            Return m_Values(i)
        End Function

        Public Sub SetValue(column As Object, value As Object)
            Dim i = ColumnIndexOf(column)
            If i < 0 Then Exit Sub
            While m_Values.Count <= i
                m_Values.Add(Nothing)
            End While
            m_Values(i) = value
            RefreshText()
        End Sub

        Default Public Property Item(column As Object) As Object
            Get
                Return GetValue(column)
            End Get
            Set(value As Object)
                SetValue(column, value)
            End Set
        End Property

        Public Function GetDisplayText(column As Object) As String
            Dim v = GetValue(column)
            Return If(v Is Nothing OrElse v Is DBNull.Value, "", v.ToString())
        End Function

        Private Function ColumnIndexOf(column As Object) As Integer
            If TreeList Is Nothing Then Return If(TypeOf column Is Integer, CInt(column), 0)
            Return TreeList.ColumnIndex(column)
        End Function

        Friend Sub RefreshText()
            Dim col = If(Owner IsNot Nothing AndAlso Owner.TreeList IsNot Nothing, Owner.TreeList.DisplayColumn(), 0)
            TreeNode.Text = GetDisplayText(col)
        End Sub
    End Class

    ''' <summary>The child nodes of a node (or the tree's root nodes), hidden ones included.</summary>
    Partial Public Class TreeListNodes
        Implements IEnumerable(Of TreeListNode)
        Private ReadOnly m_List As New List(Of TreeListNode)
        Private ReadOnly m_Shown As TreeNodeCollection
        Public ReadOnly Property TreeList As TreeList
        Public ReadOnly Property ParentNode As TreeListNode

        Friend Sub New(tree As TreeList, parent As TreeListNode, shown As TreeNodeCollection)
            TreeList = tree
            ParentNode = parent
            m_Shown = shown
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As TreeListNode
            Get
                Return m_List(index)
            End Get
        End Property

        Friend ReadOnly Property AllNodes As List(Of TreeListNode)
            Get
                Return New List(Of TreeListNode)(m_List)
            End Get
        End Property

        Friend Function AddNode(values As Object()) As TreeListNode
            Dim n As New TreeListNode(Me, values)
            m_List.Add(n)
            m_Shown.Add(n.TreeNode)
            Return n
        End Function

        Public Function Add(ParamArray values As Object()) As TreeListNode
            If values IsNot Nothing AndAlso values.Length = 1 AndAlso TypeOf values(0) Is Object() Then values = DirectCast(values(0), Object())
            Return AddNode(values)
        End Function

        Public Sub Remove(node As TreeListNode)
            If m_List.Remove(node) Then node.TreeNode.Remove()
        End Sub

        Public Sub RemoveAt(index As Integer)
            Remove(m_List(index))
        End Sub

        Public Sub Clear()
            m_List.Clear()
            m_Shown.Clear()
        End Sub

        Public Function Contains(node As TreeListNode) As Boolean
            Return m_List.Contains(node)
        End Function

        Public Function IndexOf(node As TreeListNode) As Integer
            Return m_List.IndexOf(node)
        End Function

        ''' <summary>Moves a node to another place in this list.</summary>
        Public Sub SetNodeIndex(node As TreeListNode, index As Integer)
            If Not m_List.Remove(node) Then Exit Sub
            m_List.Insert(Math.Max(0, Math.Min(index, m_List.Count)), node)
            Rebuild()
        End Sub

        ''' <summary>Shows again the visible nodes, in the list's order.</summary>
        Friend Sub Rebuild()
            Dim focused = If(TreeList IsNot Nothing, TreeList.SelectedNode, Nothing)
            m_Shown.Clear()
            For Each n In m_List
                If n.Visible Then m_Shown.Add(n.TreeNode)
            Next
            If TreeList IsNot Nothing AndAlso focused IsNot Nothing AndAlso focused.TreeView Is TreeList Then TreeList.SelectedNode = focused
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of TreeListNode) Implements IEnumerable(Of TreeListNode).GetEnumerator
            Return m_List.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_List.GetEnumerator()
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraTreeList.Nodes.Operations

    ''' <summary>An operation run over every node of a tree.</summary>
    Public MustInherit Class TreeListOperation
        Public MustOverride Sub Execute(node As TreeListNode)
    End Class

End Namespace
