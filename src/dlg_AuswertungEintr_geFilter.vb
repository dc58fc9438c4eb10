''' <summary>
''' A modal dialog that edits the filter applied to evaluated entries: an optional date range plus
''' two optional sets of checked categories. Init stores the caller's filter in the shared field,
''' shows the default form instance modally and returns that field afterwards. Each time the form
''' becomes visible, LoadData rebuilds both tree views from the central option lists, then SetFilter
''' restores dates and checks from the stored filter. Apply writes the controls back into the shared
''' field. Closing without Apply therefore returns the incoming filter unchanged.
''' </summary>
Public Class dlg_AuswertungEinträgeFilter
    ''' <summary>
    ''' The shared field is the only link between Init and the instance event handlers.
    ''' </summary>
    Public Shared FilterEinträge As FilterEinträge_Struktur

    ''' <summary>
    ''' Category selections are stored as concatenated bracketed node texts, such as "[A][B]". Each
    ''' Aktiv flag tells whether its part applies.
    ''' </summary>
    Public Structure FilterEinträge_Struktur
        Dim FilterDateAktiv As Boolean
        Dim FilterDateMin As Date
        Dim FilterDateMax As Date
        Dim FilterRemarksAktiv As Boolean
        Dim FilterRemarks As String
        Dim FilterInternAktiv As Boolean
        Dim FilterIntern As String
    End Structure

    Public Shared Function Init(Filter As FilterEinträge_Struktur) As FilterEinträge_Struktur

        FilterEinträge = Filter
        My.Forms.dlg_AuswertungEinträgeFilter.ShowDialog()
        Return FilterEinträge
    End Function

    Private Sub LoadData()
        TreeView_Remarks.Nodes.Clear()
        ' The option lists are read from 1 to Count inclusive. Tag keeps the ID, but filter
        ' matching below uses only the node text.
        For i = 1 To CentralDataStore.OptionsBTB.RemarksIntern.RemarksListCount
            TreeView_Remarks.Nodes.Add(CentralDataStore.OptionsBTB.RemarksIntern.RemarksList(i).Kat)
            TreeView_Remarks.Nodes(TreeView_Remarks.Nodes.Count - 1).Tag = CentralDataStore.OptionsBTB.RemarksIntern.RemarksList(i).ID
        Next
        TreeView_Intern.Nodes.Clear()
        For i = 1 To CentralDataStore.OptionsBTB.RemarksIntern.InternListCount
            TreeView_Intern.Nodes.Add(CentralDataStore.OptionsBTB.RemarksIntern.InternList(i).Kat)
            TreeView_Intern.Nodes(TreeView_Intern.Nodes.Count - 1).Tag = CentralDataStore.OptionsBTB.RemarksIntern.InternList(i).ID
        Next
        ' This must run after the nodes exist, because it matches the stored string against their
        ' texts.
        SetFilter()
    End Sub
    Private Sub SetFilter()
        CheckBox_Datum.Checked = FilterEinträge.FilterDateAktiv
        DateTimePicker_von.Value = FilterEinträge.FilterDateMin
        DateTimePicker_bis.Value = FilterEinträge.FilterDateMax

        ' When inactive, nodes stay unchecked because LoadData just recreated them.
        If FilterEinträge.FilterRemarksAktiv = True Then
            For Each NodeHaupt As TreeNode In TreeView_Remarks.Nodes
                ' The brackets keep a name from matching inside a longer one: with "[Notiz]"
                ' stored, a node "Not" looks for "[Not]" and stays unchecked.
                NodeHaupt.Checked = FilterEinträge.FilterRemarks.Contains("[" & NodeHaupt.Text & "]")
            Next
        End If
        If FilterEinträge.FilterInternAktiv = True Then
            For Each NodeHaupt As TreeNode In TreeView_Intern.Nodes
                NodeHaupt.Checked = FilterEinträge.FilterIntern.Contains("[" & NodeHaupt.Text & "]")
            Next
        End If
    End Sub
    Private Sub dlg_AuswertungEinträgeFilter_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' This runs on every ShowDialog, so the trees always reflect the current options.
        If Me.Visible Then LoadData()
    End Sub
    Private Sub Button_Apply_Click(sender As Object, e As EventArgs) Handles Button_Apply.Click
        FilterEinträge.FilterDateAktiv = CheckBox_Datum.Checked
        ' The round-trip through the short date string drops the time of day: 14:30 becomes
        ' midnight of the same date.
        FilterEinträge.FilterDateMin = CDate(DateTimePicker_von.Value.ToShortDateString)
        FilterEinträge.FilterDateMax = CDate(DateTimePicker_bis.Value.ToShortDateString)

        FilterEinträge.FilterRemarks = ""
        ' Both values are reset before the loop. If no node is checked, the result is an empty
        ' string with the flag False.
        FilterEinträge.FilterRemarksAktiv = False
        For Each Node As TreeNode In TreeView_Remarks.Nodes
            If Node.Checked = True Then
                FilterEinträge.FilterRemarksAktiv = True
                FilterEinträge.FilterRemarks &= "[" & Node.Text & "]"
            End If
        Next
        FilterEinträge.FilterIntern = ""
        FilterEinträge.FilterInternAktiv = False
        For Each Node As TreeNode In TreeView_Intern.Nodes
            If Node.Checked = True Then
                FilterEinträge.FilterInternAktiv = True
                FilterEinträge.FilterIntern &= "[" & Node.Text & "]"
            End If
        Next
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' This checks all Remarks nodes, and Button8 clears them; the handlers below do the same
        ' for the Intern tree.
        CentralOperations.SetAllCheckBoxesInTreeView(TreeView_Remarks.Nodes, True, TreeView_Remarks)
    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        CentralOperations.SetAllCheckBoxesInTreeView(TreeView_Remarks.Nodes, False, TreeView_Remarks)
    End Sub
    Private Sub Button_CheckAll_Click(sender As Object, e As EventArgs) Handles Button_CheckAll.Click
        CentralOperations.SetAllCheckBoxesInTreeView(TreeView_Intern.Nodes, True, TreeView_Intern)
    End Sub
    Private Sub Button_UncheckAll_Click(sender As Object, e As EventArgs) Handles Button_UncheckAll.Click
        CentralOperations.SetAllCheckBoxesInTreeView(TreeView_Intern.Nodes, False, TreeView_Intern)
    End Sub
End Class
