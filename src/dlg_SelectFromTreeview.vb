''' <summary>
''' Shows a modal dialog with a checkable copy of a caller's tree and returns the checked nodes as
''' two semicolon-joined strings: one of node tags and one of node texts. GetCheckedCheckedNodes
''' clones the source nodes into TreeView_BAP, applies the filter's numbers, shows the dialog and
''' returns the shared CheckedBAPData. The AfterCheck handler rebuilds that field from the whole
''' tree after each check change, so at close it reflects the final checks. Cancel resets it to the
''' incoming filter. Context-menu items and buttons expand, collapse, check or uncheck the whole
''' tree.
''' </summary>
Public Class dlg_SelectFromTreeview
    ''' <summary>
    ''' Shared, so every instance reads and writes the same value; it holds the latest result, and
    ''' GetCheckedCheckedNodes returns it.
    ''' </summary>
    Public Shared CheckedBAPData As CheckedTreeViewData_Struktur
    Public BAPSearchMode As Boolean

    ''' <summary>
    ''' The two fields are parallel lists: the nth entry of CheckedNumbers is the tag of the node
    ''' whose text is the nth entry of CheckedNames, e.g. "12;15" with "Alpha;Beta".
    ''' </summary>
    Public Structure CheckedTreeViewData_Struktur
        Dim CheckedNumbers As String
        Dim CheckedNames As String
    End Structure

    Public Function GetCheckedCheckedNodes(tv As TreeView, Filter As CheckedTreeViewData_Struktur, Optional BAPSearch As Boolean = True) As CheckedTreeViewData_Struktur
        Me.BAPSearchMode = BAPSearch
        ' The nodes are cloned, so checking them in the dialog leaves the caller's tree unchanged.
        Call CopyTreeView(tv, Me.TreeView_BAP)
        Call SetCheckedNodesByTagInTreeview(Me.TreeView_BAP, Filter.CheckedNumbers)
        ' Assigned before the dialog opens, so a dialog closed without any check change returns
        ' the filter as given.
        CheckedBAPData = Filter

        Me.ShowDialog()
        ' Cancel discards any selection made while the dialog was open.
        If Me.DialogResult = DialogResult.Cancel Then
            CheckedBAPData = Filter
        End If

        Return CheckedBAPData
    End Function


    ''' <summary>
    ''' One handler serves four menu items. It tells them apart by comparing sender.ToString, which
    ''' for a ToolStripItem is its Text, with each item's Text. It acts only when the menu was
    ''' opened on TreeView_BAP.
    ''' </summary>
    Private Sub ToolStripMenuItem_Expand_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Expand.Click, ToolStripMenuItem_Collapse.Click, ToolStripMenuItem_AlleMarkieren.Click, ToolStripMenuItem_KeineMarkieren.Click

        If ContextMenuStrip_TreeView.SourceControl.Name = TreeView_BAP.Name And sender.ToString = ToolStripMenuItem_Expand.Text Then
            Me.TreeView_BAP.ExpandAll()
        ElseIf ContextMenuStrip_TreeView.SourceControl.Name = TreeView_BAP.Name And sender.ToString = ToolStripMenuItem_Collapse.Text Then
            Me.TreeView_BAP.CollapseAll()
        ElseIf ContextMenuStrip_TreeView.SourceControl.Name = TreeView_BAP.Name And sender.ToString = ToolStripMenuItem_AlleMarkieren.Text Then
            CentralOperations.SetAllCheckBoxesInTreeView(Me.TreeView_BAP.Nodes, True, Me.TreeView_BAP)
        ElseIf ContextMenuStrip_TreeView.SourceControl.Name = TreeView_BAP.Name And sender.ToString = ToolStripMenuItem_KeineMarkieren.Text Then
            CentralOperations.SetAllCheckBoxesInTreeView(Me.TreeView_BAP.Nodes, False, Me.TreeView_BAP)
        End If
    End Sub

    ''' <summary>
    ''' Setting a child's Checked raises AfterCheck again for that child, so the change cascades
    ''' through the whole subtree. Each of those events also rebuilds CheckedBAPData from the entire
    ''' tree.
    ''' </summary>
    Private Sub TreeView_BAP_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView_BAP.AfterCheck
        If e.Node.Nodes.Count > 0 Then
            For i = 0 To e.Node.Nodes.Count - 1
                For j = 0 To e.Node.Nodes.Count - 1
                    e.Node.Nodes(j).Checked = e.Node.Checked
                Next
            Next
        End If
        CheckedBAPData = GetCheckedNodeFromTreeview(Me.TreeView_BAP)
    End Sub


    ''' <summary>
    ''' Recurses into nodes that have children and sets only leaves, so inner nodes keep their own
    ''' checked state.
    ''' </summary>
    Private Sub SetCheckedStatusChildNodes(tn As TreeNode, status As Boolean)
        For i = 0 To tn.Nodes.Count - 1
            If tn.Nodes(i).Nodes.Count > 0 Then
                Call SetCheckedStatusChildNodes(tn.Nodes(i), status)
            Else
                tn.Nodes(i).Checked = status
            End If
        Next
    End Sub

    ''' <summary>
    ''' Joins each root's result with ";" and skips roots with nothing checked, so no empty segments
    ''' appear. For example, roots yielding "1", "" and "3;4" give "1;3;4".
    ''' </summary>
    Private Function GetCheckedNodeFromTreeview(tv As TreeView) As CheckedTreeViewData_Struktur
        Dim temptreedata As New CheckedTreeViewData_Struktur
        temptreedata.CheckedNumbers = ""
        temptreedata.CheckedNames = ""

        For i = 0 To tv.Nodes.Count - 1
            Dim ttv As CheckedTreeViewData_Struktur = GetCheckedNodeFromChildsTreeview(tv.Nodes(i))
            If temptreedata.CheckedNumbers = "" And ttv.CheckedNumbers <> "" Then
                temptreedata = ttv
            ElseIf ttv.CheckedNumbers <> "" Then
                temptreedata.CheckedNumbers = temptreedata.CheckedNumbers & ";" & ttv.CheckedNumbers
                temptreedata.CheckedNames = temptreedata.CheckedNames & ";" & ttv.CheckedNames
            End If
        Next
        Return temptreedata
    End Function

    ''' <summary>
    ''' Walks depth-first in preorder. A checked node whose Tag is not Nothing adds itself first,
    ''' then each child's result follows in order. A checked parent "A" with a checked child "B" and
    ''' an unchecked child "C" yields "A;B". Nodes with no Tag add nothing, but their children are
    ''' still visited.
    ''' </summary>
    Private Function GetCheckedNodeFromChildsTreeview(tn As TreeNode) As CheckedTreeViewData_Struktur
        Dim tmpPlannr As String = ""
        Dim temptreedata As New CheckedTreeViewData_Struktur
        temptreedata.CheckedNumbers = ""
        temptreedata.CheckedNames = ""

        If tn.Nodes.Count > 0 Then
            If tn.Checked Then
                If tmpPlannr = "" And tn.Tag <> Nothing Then
                    temptreedata.CheckedNumbers = tn.Tag.ToString
                    temptreedata.CheckedNames = tn.Text
                ElseIf tn.Tag <> Nothing Then
                    temptreedata.CheckedNumbers = temptreedata.CheckedNumbers & ";" & tn.Tag.ToString
                    temptreedata.CheckedNames = temptreedata.CheckedNames & ";" & tn.Text
                End If
            End If

            For i = 0 To tn.Nodes.Count - 1
                Dim tmpPlannr1 As String = ""
                Dim ttv As CheckedTreeViewData_Struktur = GetCheckedNodeFromChildsTreeview(tn.Nodes(i))
                ' The first non-empty child result replaces the still-empty accumulator, and later
                ' results are appended after ";".
                If temptreedata.CheckedNumbers = "" And ttv.CheckedNumbers <> "" Then
                    tmpPlannr = tmpPlannr1
                    temptreedata = ttv
                ElseIf ttv.CheckedNumbers <> "" Then
                    temptreedata.CheckedNumbers = temptreedata.CheckedNumbers & ";" & ttv.CheckedNumbers
                    temptreedata.CheckedNames = temptreedata.CheckedNames & ";" & ttv.CheckedNames
                End If
            Next
        Else
            If tn.Checked Then
                If tmpPlannr = "" And tn.Tag <> Nothing Then
                    temptreedata.CheckedNumbers = tn.Tag.ToString
                    temptreedata.CheckedNames = tn.Text
                ElseIf tn.Tag <> Nothing Then
                    temptreedata.CheckedNumbers = temptreedata.CheckedNumbers & ";" & tn.Tag.ToString
                    temptreedata.CheckedNames = temptreedata.CheckedNames & ";" & tn.Text
                End If
            End If
        End If

        Return temptreedata
    End Function


    ''' <summary>
    ''' Clears all checks, then looks up each semicolon-separated tag in every root subtree. A match
    ''' is checked and scrolled into view. A missed lookup returns a blank new node, which the
    ''' empty-Text test skips. Each check raises AfterCheck, which cascades to children.
    ''' </summary>
    Private Sub SetCheckedNodesInTreeview(SelectedVrg As String)
        If SelectedVrg <> Nothing Then
            Call Me.TreeView_BAP.CollapseAll()
            Call SetAllCheckBoxesInTreeView(Me.TreeView_BAP.Nodes, False)
            Me.TreeView_BAP.SelectedNode = Nothing
            Dim SearchTitelVrg() As String = Split(SelectedVrg, ";")
            For b = 0 To UBound(SearchTitelVrg)
                For i = 0 To Me.TreeView_BAP.Nodes.Count - 1
                    Dim tN As New TreeNode
                    tN = FindTreeNodeByTagValue(Me.TreeView_BAP.Nodes(i), SearchTitelVrg(b))
                    If tN.Text <> "" Then
                        tN.Checked = True
                        Call tN.EnsureVisible()
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Searches the children before the node itself, so a match on the node overrides a child
    ''' match. When nothing matches, it returns a new TreeNode with no Tag and empty Text, not
    ''' Nothing.
    ''' </summary>
    Private Function FindTreeNodeByTagValue(tn As TreeNode, TagValue As String) As TreeNode
        Dim ttn As New TreeNode
        If tn.Nodes.Count > 0 Then
            For i = 0 To tn.Nodes.Count - 1
                ttn = FindTreeNodeByTagValue(tn.Nodes(i), TagValue)
                If ttn.Tag = TagValue Then
                    Exit For
                End If
            Next
        End If
        If tn.Tag = TagValue Then
            ttn = tn
        End If
        Return ttn
    End Function

    ''' <summary>
    ''' Reaches nodes at every depth, and each assignment raises AfterCheck on the tree.
    ''' </summary>
    Private Sub SetAllCheckBoxesInTreeView(tndc As TreeNodeCollection, Status As Boolean)
        For Each tn As TreeNode In tndc
            tn.Checked = Status
            If tn.Nodes.Count > 0 Then
                Call SetAllCheckBoxesInTreeView(tn.Nodes, Status)
            End If
        Next
    End Sub


    Private Sub CopyTreeView(TreeViewSrc As TreeView, TreeViewTrg As TreeView)
        ' Clearing first keeps repeated calls from duplicating nodes.
        TreeViewTrg.Nodes.Clear()
        For i = 0 To TreeViewSrc.Nodes.Count - 1
            TreeViewTrg.Nodes.Add(TreeViewSrc.Nodes(i).Clone)
        Next
    End Sub


    ''' <summary>
    ''' These buttons repeat the context-menu actions without checking the menu's source control.
    ''' </summary>
    Private Sub Button_CheckAll_Click(sender As Object, e As EventArgs) Handles Button_CheckAll.Click
        Call CentralOperations.SetAllCheckBoxesInTreeView(Me.TreeView_BAP.Nodes, True, Me.TreeView_BAP)
    End Sub

    Private Sub Button_UncheckAll_Click(sender As Object, e As EventArgs) Handles Button_UncheckAll.Click
        Call CentralOperations.SetAllCheckBoxesInTreeView(Me.TreeView_BAP.Nodes, False, Me.TreeView_BAP)
    End Sub

    Private Sub Button_CollapsAll_Click(sender As Object, e As EventArgs) Handles Button_CollapsAll.Click
        Me.TreeView_BAP.CollapseAll()
    End Sub

    Private Sub Button_ExpandAll_Click(sender As Object, e As EventArgs) Handles Button_ExpandAll.Click
        Me.TreeView_BAP.ExpandAll()
    End Sub


    Private Sub dlg_SelectFromTreeview_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
