' A check-box tree in which checking or clearing a node pushes the same state to every node
' beneath it. GetCheckedNodeChildsData collects the checked nodes with a recursive walk,
' depth-first, putting each parent before its children.
Namespace ESSTreeView
    ''' <summary>
    ''' A tree with a check box on each node: checking a node checks or clears the nodes under it, and
    ''' GetCheckedNodeChildsData lists every checked node.
    ''' </summary>
    Public Class TreeviewStates
        Inherits TreeView

        ''' <summary>
        ''' Guards OnAfterCheck: each child set by SetChildren raises AfterCheck again, and the flag
        ''' stops those nested events from walking the subtree a second time.
        ''' </summary>
        Private mChecking As Boolean = False

        Public Sub New()
            Me.CheckBoxes = True
        End Sub

        Public ReadOnly Property GetCheckedNodeChildsData As ArrayList
            Get
                Dim list As New ArrayList
                AddChecked(Me.Nodes, list)
                Return list
            End Get
        End Property

        Private Shared Sub AddChecked(ByVal nodes As TreeNodeCollection, ByVal list As ArrayList)
            For Each node As TreeNode In nodes
                If node.Checked Then list.Add(node)
                AddChecked(node.Nodes, list)
            Next
        End Sub

        Protected Overrides Sub OnAfterCheck(ByVal e As TreeViewEventArgs)
            If Not mChecking Then
                mChecking = True
                SetChildren(e.Node.Nodes, e.Node.Checked)
                mChecking = False
            End If
            ' This runs for the nested events too, so handlers still see every node change.
            MyBase.OnAfterCheck(e)
        End Sub

        Private Shared Sub SetChildren(ByVal nodes As TreeNodeCollection, ByVal value As Boolean)
            For Each node As TreeNode In nodes
                node.Checked = value
                SetChildren(node.Nodes, value)
            Next
        End Sub
    End Class
End Namespace
