Public Class dlg_EditBAP
    ''' <summary>
    ''' Last checked-node result read from the tree; its CheckedNumbers is a semicolon-separated
    ''' string that LoadBAP uses to restore checks and SaveActiveVrg splits into ids.
    ''' </summary>
    Dim BAPSelection As CentralDataStore.CheckedTreeViewData_Struktur
    ''' <summary>
    ''' While True, TreeView_BAP_AfterCheck does nothing, so checks set by code do not cascade up or
    ''' down.
    ''' </summary>
    Dim LoadActive As Boolean = False
    ''' <summary>
    ''' True only while a parent pushes its state to its children, so the parent walk is skipped
    ''' during that push.
    ''' </summary>
    Dim SetFromParent As Boolean = False
    Public Shared Sub Init()
        ' Shows the default instance modally, so the caller waits until the dialog closes.
        dlg_EditBAP.ShowDialog()
    End Sub

    Private Sub dlg_EditBAP_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        LoadBAP()
    End Sub
    ''' <summary>
    ''' Loading happens on Shown and again on each click of CheckBox_OnlyActive.
    ''' </summary>
    Private Sub LoadBAP()
        LoadActive = True
        ' Fills the tree with the set loaded by the (False, True) call, then checks every node and
        ' records those checked nodes.
        CentralOperations.CopyTreeView(CentralDataStore.LoadBauablaufplanToTreeViewForShowOrActive(False, True), TreeView_BAP)

        CentralOperations.SetAllCheckBoxesInTreeView(TreeView_BAP.Nodes, True, TreeView_BAP)
        BAPSelection = CentralOperations.GetCheckedNodeFromTreeview(TreeView_BAP)

        ' With the box unchecked, the full tree replaces that set, and only nodes whose tag is
        ' among the recorded numbers are checked again.
        If CheckBox_OnlyActive.Checked = False Then
            CentralOperations.CopyTreeView(CentralDataStore.Bauablauf.TreeViewBAPAll, TreeView_BAP)
            CentralOperations.SetCheckedNodesByTagInTreeview(TreeView_BAP, BAPSelection.CheckedNumbers)
        End If
        LoadActive = False
    End Sub
    Private Sub dlg_EditBAP_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button_CollapsAll_Click(sender As Object, e As EventArgs) Handles Button_CollapsAll.Click
        TreeView_BAP.CollapseAll()
    End Sub

    Private Sub Button_ExpandAll_Click(sender As Object, e As EventArgs) Handles Button_ExpandAll.Click
        TreeView_BAP.ExpandAll()
    End Sub

    Private Sub Button_CheckAll_Click(sender As Object, e As EventArgs) Handles Button_CheckAll.Click
        CentralOperations.SetAllCheckBoxesInTreeView(TreeView_BAP.Nodes, True, TreeView_BAP)
    End Sub

    Private Sub Button_UncheckAll_Click(sender As Object, e As EventArgs) Handles Button_UncheckAll.Click
        CentralOperations.SetAllCheckBoxesInTreeView(TreeView_BAP.Nodes, False, TreeView_BAP)
    End Sub

    Private Sub Button_Close_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub Button_SaveActiveVrg_Click(sender As Object, e As EventArgs) Handles Button_SaveActiveVrg.Click
        SaveActiveVrg()

    End Sub
    Private Sub SaveActiveVrg()
        ' Every row is reset first, so any id not in the checked list ends up inactive.
        DataBaseCenter.ExecuteSQLString("update ablauf_struktur set active=0")
        BAPSelection = CentralOperations.GetCheckedNodeFromTreeview(TreeView_BAP)
        Dim LVrg() As String
        ' For example, "12;15;" gives "12", "15" and "", and the empty entry is skipped by
        ' TryParse.
        LVrg = Split(BAPSelection.CheckedNumbers, ";")
        ProgressWindow.ProgressBarSettings(True, UBound(LVrg), "Speichere aktive Vorgänge...", StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress)
        For i = 0 To UBound(LVrg)
            Dim Vrg As String = LVrg(i)
            Dim VrgId As Long
            If Long.TryParse(Vrg, VrgId) Then
                ' The value -1 is how Visual Basic stores True.
                DataBaseCenter.ExecuteSQLString("update ablauf_struktur set active=-1 where id=" & VrgId.ToString())
            End If
            ' The progress bar advances once per entry, including entries that were not numbers.
            ProgressWindow.ProgressBarRun(1, StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "")
        Next
    End Sub
    Private Sub TreeView_BAP_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView_BAP.AfterCheck
        If LoadActive = False Then
            ' A node with children pushes its new state down before its parents are updated.
            If e.Node.Nodes.Count > 0 Then
                SetFromParent = True
                CentralOperations.SetCheckForChildsInTreeView(e)
                SetFromParent = False
            End If
            ' After the push, SetFromParent is False again, so the changed node's own parents are
            ' still recomputed.
            If SetFromParent = False Then
                CheckParentsOfNode(e.Node)
            End If
        End If
    End Sub
    Private Sub CheckParentsOfNode(ByVal tn As TreeNode)
        ' Setting Checked on a parent raises AfterCheck again, and this flag makes that inner call
        ' return at once.
        LoadActive = True
        If tn.Parent Is Nothing = False Then
            Do While tn.Parent Is Nothing = False
                Dim Hit As Boolean = False
                For i = 0 To tn.Parent.Nodes.Count - 1
                    ' The parent stays checked if at least one child is checked: with A checked
                    ' and B unchecked it is checked, and once both are unchecked it is cleared.
                    Hit = Hit Or tn.Parent.Nodes(i).Checked
                Next
                tn.Parent.Checked = Hit
                tn = tn.Parent
            Loop
        End If
        LoadActive = False
    End Sub

    Private Sub Button_LoadActiv_Click(sender As Object, e As EventArgs) Handles Button_LoadActiv.Click
        TreeView_BAP.Nodes.Clear()
        ' Same reload as the start of LoadBAP, without the full-tree branch.
        CentralOperations.CopyTreeView(CentralDataStore.LoadBauablaufplanToTreeViewForShowOrActive(False, True), TreeView_BAP)
        CentralOperations.SetAllCheckBoxesInTreeView(TreeView_BAP.Nodes, True, TreeView_BAP)
        BAPSelection = CentralOperations.GetCheckedNodeFromTreeview(TreeView_BAP)
    End Sub

    Private Sub CheckBox_OnlyActive_Click(sender As Object, e As EventArgs) Handles CheckBox_OnlyActive.Click
        LoadBAP()
    End Sub

    Private Sub Button_LoadAll_Click(sender As Object, e As EventArgs) Handles Button_LoadAll.Click
        TreeView_BAP.Nodes.Clear()
        ' Unlike the other loads, this leaves check states as copied and does not update
        ' BAPSelection.
        CentralOperations.CopyTreeView(CentralDataStore.LoadBauablaufplanToTreeViewForShowOrActive(False, False), TreeView_BAP)
    End Sub

End Class
