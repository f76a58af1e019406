' Stand-in for DevExpress.XtraTreeList (DevExpress WinForms, not served): the TreeList member the folder tree of
' 003_Messages calls to move a folder up or down among its siblings.
Imports DevExpress.XtraTreeList.Nodes

Namespace DevExpress.XtraTreeList

    Partial Public Class TreeList
        ''' <summary>Moves a node to another place among its siblings.</summary>
        Public Sub SetNodeIndex(node As TreeListNode, index As Integer)
            If node IsNot Nothing AndAlso node.Owner IsNot Nothing Then node.Owner.SetNodeIndex(node, index)
        End Sub
    End Class

End Namespace
