' Edits a schedule's task hierarchy held in two places that must stay in step: the TreeView, whose
' node Tags carry task UIDs, and BAPEdit, whose 1-based Vorgange array is reached through
' GetTmpBAPIndex. The move, level and delete handlers change the tree first, then patch BAPEdit
' where needed (Sammel flags, PSPNr or the task list), set NeedToSave and redraw the grid with
' ShowVisibleNodesInDGV before reselecting the row through SetSelectionInDGVandChart. Grid and
' label edits end in UpdateVrgToTmpBAP, which copies the selected grid row into its task and
' recalculates the whole plan with CalcCompleteBAP. Saving writes BAPEdit to the database, reloads
' the plan and rebuilds the editor from it.
Partial Public Class dlg_BAPEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the node up by removing it and inserting a clone at its previous sibling's index. Only
    ''' the tree order changes here; BAPEdit and PSPNr are not touched by this handler.
    ''' </summary>
    Private Sub Button_EditBAPMoveUp_Click(sender As Object, e As EventArgs) Handles Button_VorgangMoveUp.Click
        '---------------------------------------------------------------------------------
        'Die ausgewählte Node innerhalb des Subvorgangs nach oben verschieben
        '---------------------------------------------------------------------------------

        If Me.TreeView_EditBAP.SelectedNode IsNot Nothing Then
            Dim currSelTNode As TreeNode = Nothing
            currSelTNode = Me.TreeView_EditBAP.SelectedNode
            ' The first node among its siblings has no PrevNode, so it can't move up and the
            ' message is shown instead.
            If (currSelTNode.PrevNode IsNot Nothing) And Not (currSelTNode.PrevNode Is currSelTNode.Parent) Then
                ' Top-level tasks have no parent node; their siblings are the tree's own nodes.
                Dim TargetNode As TreeNodeCollection = If(currSelTNode.Parent Is Nothing, Me.TreeView_EditBAP.Nodes, currSelTNode.Parent.Nodes)
                ' The index is read before Remove, while the node is still linked to its siblings.
                ' Example: node at index 3, previous sibling at 2; after removal the clone goes to
                ' 2 and the sibling shifts to 3.
                Dim NewIndex As Integer = currSelTNode.PrevNode.Index
                currSelTNode.Remove()
                ' The clone brings along text, Tag and child nodes, but it is a new object, so the
                ' selection is set again from the collection at NewIndex.
                TargetNode.Insert(NewIndex, currSelTNode.Clone)
                Me.TreeView_EditBAP.SelectedNode = TargetNode.Item(NewIndex)
                Me.TreeView_EditBAP.Focus()
                Me.NeedToSave = True
            Else
                MessageBox.Show("Ein Vorgang kann nur innerhalb seiner Ebene verschoben werden!", "Verschieben Vorgänge", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' This runs whether or not the move was allowed, so the grid and the chart selection
            ' are refreshed whenever a node is selected.
            ShowVisibleNodesInDGV()

            'Entsprechende Vorgangs-Zeile im DGV auswählen
            SetSelectionInDGVandChart(Me.TreeView_EditBAP.SelectedNode.Tag)

        Else
            MessageBox.Show("Es wurde kein Vorgang ausgewählt!", "Verschieben Vorgänge", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Moves the node down by removing it and inserting a clone just after its next sibling, the
    ''' mirror image of the move-up handler.
    ''' </summary>
    Private Sub Button_EditBAPMoveDown_Click(sender As Object, e As EventArgs) Handles Button_VorgangMoveDown.Click
        '---------------------------------------------------------------------------------
        'Die ausgewählte Node innerhalb des Subvorgangs nach unten verschieben
        '---------------------------------------------------------------------------------

        If Me.TreeView_EditBAP.SelectedNode IsNot Nothing Then
            Dim currSelTNode As TreeNode = Nothing
            currSelTNode = Me.TreeView_EditBAP.SelectedNode
            ' The last node among its siblings has no NextNode, so it can't move down.
            If (currSelTNode.NextNode IsNot Nothing) Then
                Dim TargetNode As TreeNodeCollection = If(currSelTNode.Parent Is Nothing, Me.TreeView_EditBAP.Nodes, currSelTNode.Parent.Nodes)
                ' Worked example: node at index 2, next sibling at 3, so NewIndex is 4. After
                ' Remove the sibling shifts to 2, and inserting at NewIndex - 1 = 3 puts the clone
                ' right after it.
                Dim NewIndex As Integer = currSelTNode.NextNode.Index + 1
                currSelTNode.Remove()
                TargetNode.Insert(NewIndex - 1, currSelTNode.Clone)
                Me.TreeView_EditBAP.SelectedNode = TargetNode.Item(NewIndex - 1)
                Me.TreeView_EditBAP.Focus()
                Me.NeedToSave = True
            Else
                MessageBox.Show("Ein Vorgang kann nur innerhalb seiner Ebene verschoben werden!", "Verschieben Vorgänge", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ShowVisibleNodesInDGV()

            'Entsprechende Vorgangs-Zeile im DGV auswählen
            SetSelectionInDGVandChart(Me.TreeView_EditBAP.SelectedNode.Tag)

        Else
            MessageBox.Show("Es wurde kein Vorgang ausgewählt!", "Verschieben Vorgänge", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Builds a new plan that holds every task except the given node and its whole PSP subtree,
    ''' then puts it in place of BAPEdit.
    ''' </summary>
    Private Sub RemoveVrgFromTmpBAP(ByVal tvn As TreeNode)
        'PSP-Zahl von oben bis vor Subvorgang übernehmen

        Dim tmpVrgToDelIndex As Integer = GetTmpBAPIndex(CInt(tvn.Tag))  'Index bestimmen

        'Idee: Index nur entnehmen zu übernehmenden Vorgänge, dann entspr. alle übrigen übernehmen

        'Vorgänge die bleiben übernehmen
        Dim tmpBAP As New CentralDataStore.BauablaufplanStruktur()
        ' Calendar count and calendars are taken over from the current plan; only the task list is
        ' built anew.
        tmpBAP.AnzahlKalender = Me.BAPEdit.AnzahlKalender
        tmpBAP.Kalender = Me.BAPEdit.Kalender

        tmpBAP.AnzahlVorgange = 0
        ' The filter relies on the PSPNr values stored in BAPEdit agreeing with what GetNodePSP
        ' returns for the node.
        Dim FilerPSP As String = GetNodePSP(tvn)
        For i As Integer = 1 To Me.BAPEdit.AnzahlVorgange
            ' The node (PSPNr equal to FilerPSP) and every task under it (PSPNr starting with
            ' FilerPSP and ".") are dropped and all others are kept in their order. Vorgange is
            ' filled from index 1; if nothing remains, AnzahlVorgange is 0.
            If Me.BAPEdit.Vorgange(i).PSPNr <> FilerPSP AndAlso InStr(Me.BAPEdit.Vorgange(i).PSPNr, FilerPSP & ".") <> 1 Then
                tmpBAP.AnzahlVorgange += 1
                ' The array grows by one for each kept task, so index 0 stays unused, matching the
                ' 1-based loop over BAPEdit.
                ReDim Preserve tmpBAP.Vorgange(tmpBAP.AnzahlVorgange)
                tmpBAP.Vorgange(tmpBAP.AnzahlVorgange) = Me.BAPEdit.Vorgange(i)
            End If
        Next


        ' Only the calendars and the kept tasks have been set on the new structure before it
        ' replaces BAPEdit.
        Me.BAPEdit = Nothing
        Me.BAPEdit = tmpBAP


    End Sub

    ''' <summary>
    ''' Promotes the selected node one level. TreeNode.Level counts from 0 for top-level nodes, so
    ''' level 2 and deeper go under their grandparent, level 1 becomes a top-level node, and level 0
    ''' gets the message.
    ''' </summary>
    Private Sub Button_EditBAPLevelUp_Click(sender As Object, e As EventArgs) Handles Button_VorgangLevelUp.Click
        '---------------------------------------------------------------------------------
        'Die ausgewählte Node innerhalb des Subvorgangs nach oben verschieben
        '---------------------------------------------------------------------------------

        If Me.TreeView_EditBAP.SelectedNode IsNot Nothing Then
            Dim currSelTNode As TreeNode = Nothing
            currSelTNode = Me.TreeView_EditBAP.SelectedNode
            If (Me.TreeView_EditBAP.SelectedNode.Level > 1) And (Me.TreeView_EditBAP.SelectedNode.Parent IsNot Nothing) Then
                ' oldPrevNode is the former parent and NewNode the grandparent that will receive
                ' the node.
                Dim oldPrevNode As TreeNode = Me.TreeView_EditBAP.SelectedNode.Parent
                Dim NewNode As TreeNode = Me.TreeView_EditBAP.SelectedNode.Parent.Parent

                ' The clone is appended as the grandparent's last child, not placed right after
                ' the former parent. Example: grandparent children A, B (the parent), C; the
                ' promoted node comes after C.
                NewNode.Nodes.Insert(Me.TreeView_EditBAP.SelectedNode.Parent.Parent.Nodes.Count, Me.TreeView_EditBAP.SelectedNode.Clone)
                currSelTNode.Remove()
                Me.TreeView_EditBAP.SelectedNode = NewNode.Nodes.Item(NewNode.Nodes.Count - 1)
                Me.NeedToSave = True


                'Besondere Lösungen
                Me.BAPEdit.Vorgange(GetTmpBAPIndex(CInt(NewNode.Tag))).Sammel = (NewNode.Nodes.Count > 0)
                ' The grandparent gains a child and is flagged as summary on the line above. The
                ' former parent keeps the flag only while other children remain.
                Me.BAPEdit.Vorgange(GetTmpBAPIndex(CInt(oldPrevNode.Tag))).Sammel = (oldPrevNode.Nodes.Count > 0)
                ' Only the moved task's PSPNr is recomputed here, from its new position in the
                ' tree.
                Me.BAPEdit.Vorgange(GetTmpBAPIndex(CInt(Me.TreeView_EditBAP.SelectedNode.Tag))).PSPNr = GetNodePSP(Me.TreeView_EditBAP.SelectedNode)


                ShowVisibleNodesInDGV()


                'Entsprechende Vorgangs-Zeile im DGV auswählen
                SetSelectionInDGVandChart(Me.TreeView_EditBAP.SelectedNode.Tag)
                Me.TreeView_EditBAP.Focus()
            ElseIf TreeView_EditBAP.SelectedNode.Level = 1 Then
                'Soll als Hauptvorgang eingefügt werden. PSPNr ändern.
                Dim NewIndex As Integer = currSelTNode.Parent.Index + 1
                ' The clone is inserted at the former parent's index + 1, so it lands directly
                ' after that parent among the top-level nodes. Example: parent at index 2, clone
                ' at 3.
                Dim oldParent As TreeNode = currSelTNode.Parent

                TreeView_EditBAP.Nodes.Insert(NewIndex, Me.TreeView_EditBAP.SelectedNode.Clone)

                currSelTNode.Remove()
                ' Removing the original only changes the former parent's child list, not the
                ' top-level list, so NewIndex still points at the clone.
                TreeView_EditBAP.SelectedNode = TreeView_EditBAP.Nodes.Item(NewIndex)
                ' As in the branch above: the former parent is a summary task only while it keeps children.
                Me.BAPEdit.Vorgange(GetTmpBAPIndex(CInt(oldParent.Tag))).Sammel = (oldParent.Nodes.Count > 0)
                Me.NeedToSave = True

                Me.BAPEdit.Vorgange(GetTmpBAPIndex(CInt(TreeView_EditBAP.SelectedNode.Tag))).PSPNr = GetNodePSP(Me.TreeView_EditBAP.SelectedNode)

                ShowVisibleNodesInDGV()


                'Entsprechende Vorgangs-Zeile im DGV auswählen
                SetSelectionInDGVandChart(Me.TreeView_EditBAP.SelectedNode.Tag)
                Me.TreeView_EditBAP.Focus()
            Else
                ' Reached for level-0 nodes, which can't be promoted any further.
                MessageBox.Show("Dieser Vorgang kann nicht heraufgestuft werden!", "Ebenen Vorgänge", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            MessageBox.Show("Es wurde kein Vorgang ausgewählt!", "Anlegen Vorgänge", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Demotes the selected node by making it the last child of its previous sibling. Because of
    ''' the Level &lt; 9 check, the deepest result is level 9, and the first node among its siblings
    ''' can't be demoted.
    ''' </summary>
    Private Sub Button_EditBAPLevelDown_Click(sender As Object, e As EventArgs) Handles Button_VorgangLevelDown.Click
        '---------------------------------------------------------------------------------
        'Die ausgewählte Node innerhalb des Subvorgangs nach oben verschieben
        '---------------------------------------------------------------------------------

        If Me.TreeView_EditBAP.SelectedNode IsNot Nothing Then
            Dim currSelTNode As TreeNode = Nothing
            currSelTNode = Me.TreeView_EditBAP.SelectedNode
            If (Me.TreeView_EditBAP.SelectedNode.Level < 9) And (Me.TreeView_EditBAP.SelectedNode.PrevNode IsNot Nothing) Then
                Dim NewNode As TreeNode = Me.TreeView_EditBAP.SelectedNode.PrevNode

                ' The clone is appended after any children the new parent already has.
                NewNode.Nodes.Insert(Me.TreeView_EditBAP.SelectedNode.PrevNode.Nodes.Count, Me.TreeView_EditBAP.SelectedNode.Clone)
                currSelTNode.Remove()
                Me.TreeView_EditBAP.SelectedNode = NewNode.Nodes.Item(NewNode.Nodes.Count - 1)
                Me.NeedToSave = True


                'Besondere Lösungen
                Me.BAPEdit.Vorgange(GetTmpBAPIndex(CInt(NewNode.Tag))).Sammel = (NewNode.Nodes.Count > 0)
                ' The new parent now has at least one child, so the line above sets it as summary,
                ' and then the moved task's PSPNr is recomputed from its new place.
                Me.BAPEdit.Vorgange(GetTmpBAPIndex(CInt(Me.TreeView_EditBAP.SelectedNode.Tag))).PSPNr = GetNodePSP(Me.TreeView_EditBAP.SelectedNode)

                ShowVisibleNodesInDGV()


                'Entsprechende Vorgangs-Zeile im DGV auswählen
                SetSelectionInDGVandChart(Me.TreeView_EditBAP.SelectedNode.Tag)
                Me.TreeView_EditBAP.Focus()
            Else
                MessageBox.Show("Dieser Vorgang kann nicht heruntergestuft werden!", "Ebenen Vorgänge", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            MessageBox.Show("Es wurde kein Vorgang ausgewählt!", "Anlegen Vorgänge", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected task and all its subtasks after a Yes/No confirmation, updates the
    ''' former parent's summary flag and reloads the editor.
    ''' </summary>
    Private Sub Button_EditBAPDeleteVrg_Click(sender As Object, e As EventArgs) Handles Button_VorgangDelete.Click
        '-------------------------------------------------------------------------------------------------
        'Die ausgewählte Node innerhalb des Suvorgangs löschen
        '-------------------------------------------------------------------------------------------------

        If Me.TreeView_EditBAP.SelectedNode IsNot Nothing Then
            If MessageBox.Show("Soll der Vorgang " + vbNewLine + vbNewLine + Me.TreeView_EditBAP.SelectedNode.Text + vbNewLine + vbNewLine + "mit allen Untervorgängen gelöscht werden?", "Löschen Vorgänge", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                'Es soll gelöscht werden
                Dim NewSel As TreeNode = Me.TreeView_EditBAP.SelectedNode.Parent

                ' Mono collapses an expanded node that is removed; its AfterCollapse would renumber the
                ' tasks already taken from the list, so there the node is collapsed first.
                If Type.GetType("Mono.Runtime") IsNot Nothing Then Me.TreeView_EditBAP.SelectedNode.Collapse()
                ' The task list is filtered while the node is still in the tree, so GetNodePSP
                ' sees the node's position there.
                RemoveVrgFromTmpBAP(Me.TreeView_EditBAP.SelectedNode)
                Me.TreeView_EditBAP.SelectedNode.Remove()

                If NewSel IsNot Nothing Then
                    ' GetTmpBAPIndex now looks the parent up in the rebuilt BAPEdit, where indices
                    ' have shifted after the deletion.
                    Me.BAPEdit.Vorgange(GetTmpBAPIndex(CInt(NewSel.Tag))).Sammel = (NewSel.Nodes.Count > 0)
                End If

                Me.NeedToSave = True
                LoadBAPToEdit()

            End If

            ' This also runs when the user answered No, refreshing the grid either way.
            ShowVisibleNodesInDGV()
            Me.TreeView_EditBAP.Focus()
        Else
            MessageBox.Show("Es wurde kein Vorgang ausgewählt!", "Anlegen Vorgänge", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' InsertMode suppresses the grid refresh while nodes are being re-sorted; otherwise the
    ''' visible rows follow the collapsed tree.
    ''' </summary>
    Private Sub TreeView_EditBAP_AfterCollapse(sender As Object, e As TreeViewEventArgs) Handles TreeView_EditBAP.AfterCollapse
        If Me.InsertMode Then
            'Durch Neusortieren entstanden, keine Neuberechnung
        Else
            ShowVisibleNodesInDGV()
            ' Mono raises AfterCollapse/AfterExpand before it updates the nodes' IsVisible; the timer draws again.
            Me.CurrentTVNode = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same handling as AfterCollapse, because expanding changes which rows the grid shows.
    ''' </summary>
    Private Sub TreeView_EditBAP_AfterExpand(sender As Object, e As TreeViewEventArgs) Handles TreeView_EditBAP.AfterExpand
        If Me.InsertMode Then
            'Durch Neusortieren entstanden, keine Neuberechnung
        Else
            ShowVisibleNodesInDGV()
            Me.CurrentTVNode = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The node Tag holds the task UID as text; it is converted to Integer to find the matching
    ''' grid row and chart bar.
    ''' </summary>
    Private Sub TreeView_EditBAP_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView_EditBAP.AfterSelect
        'Prüfen ob Zeile (Vorgangszeile) näher am Rand ist, dann nur in Teilansicht scrollen
        SetSelectionInDGVandChart(CInt(e.Node.Tag))
    End Sub

    ''' <summary>
    ''' The number of visible rows depends on the window size, so the grid is redrawn after each
    ''' resize.
    ''' </summary>
    Private Sub dlg_BAPEditor_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        '-------------------------------------------------------------------------------------------------
        'Wenn Größe verändert wurde
        '-------------------------------------------------------------------------------------------------

        ShowVisibleNodesInDGV()
    End Sub

    ''' <summary>
    ''' Dispatches a finished cell edit by the column's header text. The task is found through the
    ''' selected row's UID cell, so a row must be selected; ColIndex, RowIndex and DGVEditMode are
    ''' kept in fields for use elsewhere in the class.
    ''' </summary>
    Private Sub DataGridView_EditBAP_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_EditBAP.CellEndEdit
        Me.ColIndex = e.ColumnIndex
        Me.RowIndex = e.RowIndex
        Me.DGVEditMode = True

        Dim DGVColName As String = Me.DataGridView_EditBAP.Columns.Item(Me.ColIndex).HeaderText
        Dim VorgangUID As Integer
        VorgangUID = CInt(Me.DataGridView_EditBAP.SelectedRows(0).Cells("Column_UID").Value)
        ' With a start or end date edited, the duration is computed from the two dates before it
        ' is stored.
        If (DGVColName = "Anfang") Or (DGVColName = "Ende") Then
            '----------------------------------------------------------------
            'Datumsänderung
            '----------------------------------------------------------------
            UpdateVrgToTmpBAP(True, False, False)
            ShowVisibleNodesInDGV()

        ElseIf DGVColName = "Dauer" Then
            '----------------------------------------------------------------
            'Datumsänderung
            '----------------------------------------------------------------
            UpdateVrgToTmpBAP(False, False, False)
            ' With the duration edited, the Dauer cell is stored as typed and no duration is
            ' computed from the dates.
            ShowVisibleNodesInDGV()

        ElseIf DGVColName = "Name" Then
            '----------------------------------------------------------------
            'Namensänderung (Text Vorgang)
            '----------------------------------------------------------------
            Me.TreeView_EditBAP.SelectedNode.Text = Me.DataGridView_EditBAP.SelectedRows(0).Cells("Column_Name").Value
            ' The name is written both to the tree node and to the task, so tree and plan stay in
            ' step.
            Me.BAPEdit.Vorgange(GetTmpBAPIndex(VorgangUID)).Name = CStr(Me.DataGridView_EditBAP.SelectedRows(0).Cells("Column_Name").Value)
            ShowVisibleNodesInDGV()

        ElseIf DGVColName = "Vorgänger UID" Then
            '----------------------------------------------------------------
            'Vorgänger (UID) Beziehung Vorgang 
            '----------------------------------------------------------------
            UpdateVrgToTmpBAP(False, True, False)
            ' After the UID links change, the ID form of the links in BAPEdit is rebuilt from
            ' them.
            CentralBauablauf.TranslateLinksUIDToLinksID(Me.BAPEdit)
            ShowVisibleNodesInDGV()
        ElseIf DGVColName = "Nachfolger UID" Then
            '----------------------------------------------------------------
            'Nachfolger (UID) Beziehung Vorgang 
            '----------------------------------------------------------------
            UpdateVrgToTmpBAP(False, False, True)
            CentralBauablauf.TranslateLinksUIDToLinksID(Me.BAPEdit)
            ShowVisibleNodesInDGV()
        ElseIf DGVColName = "Vorgänger" Then
            '----------------------------------------------------------------
            'Vorgänger (ID) Beziehung Vorgang 
            '----------------------------------------------------------------
            Dim strLinkID As String = CStr(Me.DataGridView_EditBAP.SelectedRows(0).Cells("Column_VorgangerID").Value)
            ' The typed ID links are first turned into UIDs and written to the UID column, because
            ' UpdateVrgToTmpBAP reads links only from the UID columns.
            Me.DataGridView_EditBAP.SelectedRows(0).Cells("Column_VorgangerUID").Value = CentralBauablauf.ReplaceLinkID(strLinkID, False, Me.BAPEdit)
            UpdateVrgToTmpBAP(False, True, False)
            CentralBauablauf.TranslateLinksUIDToLinksID(Me.BAPEdit)
            ShowVisibleNodesInDGV()
        ElseIf DGVColName = "Nachfolger" Then
            '----------------------------------------------------------------
            'Nachfolger (ID) Beziehung Vorgang 
            '----------------------------------------------------------------
            Dim strLinkID As String = CStr(Me.DataGridView_EditBAP.SelectedRows(0).Cells("Column_NachfolgerID").Value)
            ' Same sequence as for predecessors: IDs to UIDs in the grid cell, store, then rebuild
            ' the ID form.
            Me.DataGridView_EditBAP.SelectedRows(0).Cells("Column_NachfolgerUID").Value = CentralBauablauf.ReplaceLinkID(strLinkID, False, Me.BAPEdit)
            UpdateVrgToTmpBAP(False, False, True)
            CentralBauablauf.TranslateLinksUIDToLinksID(Me.BAPEdit)
            ShowVisibleNodesInDGV()
        ElseIf DGVColName = "Kalender" Then
            '----------------------------------------------------------------
            'Kalenderzuweisung 
            '----------------------------------------------------------------
        End If

    End Sub

    ' Under Mono, Enter in the grid moves on to a cell of the rows that CellEndEdit has rebuilt, and fails;
    ' there Enter ends the edit as a click does.
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        ' Only on Mono and only while a cell is being edited; returning True consumes the key, and
        ' every other key goes to the base handling.
        If keyData = Keys.Enter AndAlso Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Me.DataGridView_EditBAP.IsCurrentCellInEditMode Then
            Me.DataGridView_EditBAP.EndEdit()
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' An empty or cancelled label (e.Label is Nothing when nothing was changed) restores the
    ''' stored name, so a task never keeps a blank name.
    ''' </summary>
    Private Sub TreeView_EditBAP_AfterLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles TreeView_EditBAP.AfterLabelEdit
        '-------------------------------------------------------------------------------------------------
        'Label der Mulformatenxode neu hinzufügen
        '-------------------------------------------------------------------------------------------------
        If (e.Label = "") Or (e.Label = Nothing) Then
            e.Node.Text = Me.TVNameStore
        Else
            e.Node.Text = e.Label
        End If

        ' UpdateVrgToTmpBAP finds its task through the grid's selected row and copies the node
        ' text from the tree into Name.
        UpdateVrgToTmpBAP(False, False, False)

    End Sub

    '=================================================================================================
    'Sonstige Einstellungen für Vorgänge
    '==============================================================================================
    Private Sub UpdateVrgToTmpBAP(ByVal DatumChange As Boolean, ByVal VorgangerChange As Boolean, ByVal NachfolgerChange As Boolean)
        '----------------------------------------------------------------------------------------------------------------------------------
        'Eingaben in den tmpBAP übernehmen
        '----------------------------------------------------------------------------------------------------------------------------------
        Try

            ' Copies the selected row into its task: the node is found by UID in the tree, and the
            ' name comes from the node text while dates, duration and links come from the grid
            ' cells.
            Dim VorgangUID As Integer = CInt(Me.DataGridView_EditBAP.SelectedRows(0).Cells("Column_UID").Value)
            Dim tvn As TreeNode
            tvn = CentralOperations.FindTreeNodeInTreeViewByTagValue(Me.TreeView_EditBAP, CStr(VorgangUID)).tn
            ' Any exception in this block, such as a CDate on text that isn't a date, ends in the
            ' error message; the remaining fields stay unchanged and NeedToSave is not set.
            Dim tmpBAPIndex As Integer = GetTmpBAPIndex(CInt(tvn.Tag))
            Me.BAPEdit.Vorgange(tmpBAPIndex).Name = tvn.Text
            Me.BAPEdit.Vorgange(tmpBAPIndex).Anfang = CDate(Me.DataGridView_EditBAP.SelectedRows(0).Cells("Column_Anfang").Value)
            Me.BAPEdit.Vorgange(tmpBAPIndex).Ende = CDate(Me.DataGridView_EditBAP.SelectedRows(0).Cells("Column_Ende").Value)
            If DatumChange Then
                ' Cell 6 is overwritten with the net duration computed from the dates before Dauer
                ' is read below, so after a date edit the computed value is what gets stored.
                Me.DataGridView_EditBAP.SelectedRows(0).Cells(6).Value = CentralBauablauf.CalcDauerByDatumVonBis(Me.BAPEdit.Vorgange(tmpBAPIndex).Anfang, Me.BAPEdit.Vorgange(tmpBAPIndex).Ende, Me.BAPEdit, Me.BAPEdit.Vorgange(tmpBAPIndex).UID).NettoDauer
            End If
            Me.BAPEdit.Vorgange(tmpBAPIndex).Dauer = CStr(Me.DataGridView_EditBAP.SelectedRows(0).Cells("Column_Dauer").Value)
            Me.BAPEdit.Vorgange(tmpBAPIndex).VorgangerUID = CStr(Me.DataGridView_EditBAP.SelectedRows(0).Cells("Column_VorgangerUID").Value)
            Me.BAPEdit.Vorgange(tmpBAPIndex).NachfolgerUID = CStr(Me.DataGridView_EditBAP.SelectedRows(0).Cells("Column_NachfolgerUID").Value)


            ' SaveStatus is cleared so that the check-box state is stored again.
            Me.BAPEdit.Vorgange(tmpBAPIndex).SaveStatus = False     'Für das DB2TVN, die check-Boxen abspeichern

            ' Links are updated only when exactly one of the two flags is set; with both or
            ' neither, no update is done.
            If VorgangerChange And Not NachfolgerChange Then
                CentralBauablauf.UpdateVorgangerAndNachfolgerAfterInput(Me.BAPEdit, True, False)
            End If
            If Not VorgangerChange And NachfolgerChange Then
                CentralBauablauf.UpdateVorgangerAndNachfolgerAfterInput(Me.BAPEdit, False, True)
            End If

            ' The whole plan is recalculated after each single change, so dependent dates follow
            ' at once.
            CalcCompleteBAP()
            Me.NeedToSave = True
        Catch
            MessageBox.Show("Fehler in der Dateneingabe!", "Eingabe Vorgänge", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Button_EditBAPSaveBAP_Click(sender As Object, e As EventArgs) Handles Button_EditBAPSaveBAP.Click, Button_EditBAPSaveBAP2.Click
        '---------------------------------------------------------------------------------
        'Den erstellten BAP in die DB und XML schreiben.
        'Nicht verwechseln mit Save2Undo (LoadGlobalBAPToDB im LPO_Modul)
        '2020-09-17
        '---------------------------------------------------------------------------------
        SaveBAPToDB()

    End Sub

    ''' <summary>
    ''' Asks before overwriting, writes BAPEdit to the database, clears NeedToSave and then reloads,
    ''' so the editor continues on the plan as LoadBauablaufplan produces it.
    ''' </summary>
    Private Sub SaveBAPToDB()
        '---------------------------------------------------------------------------------
        'Routine kann direkt von außen aufgerufen werden.
        '---------------------------------------------------------------------------------
        If MessageBox.Show("Alle vorhandenen Daten werden überschrieben!" & vbNewLine & "Vorgänge speichern?", "Speichern Vorgänge", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

            'Speichern (Backup-Funktion)
            DataBaseCenter.SaveBAPToDB(Me.BAPEdit)

            'Gelöscht, da es in die Undo zurückgeht
            Me.NeedToSave = False

            'Jetzt neu einlesen, durch ändern im GlobalBAP kann möglicherweise ein anderes Objekt entstehen
            CentralDataStore.LoadBauablaufplan()
            ' BAPEdit is taken from CentralDataStore.Bauablauf after the reload, and LoadBAPToEdit
            ' rebuilds tree and grid from it.
            Me.BAPEdit = CentralDataStore.Bauablauf
            LoadBAPToEdit()
        End If

    End Sub

    ''' <summary>
    ''' Selects the tree node for the clicked grid row; setting SelectedNode raises AfterSelect,
    ''' which selects the row and chart bar again.
    ''' </summary>
    Private Sub DataGridView_EditBAP_Click(sender As Object, e As EventArgs) Handles DataGridView_EditBAP.Click
        '---------------------------------------------------------------------------------
        'Wenn DGV angeklickt wird, dann Knoten entsprechend expandieren
        '---------------------------------------------------------------------------------

        Dim dgvUID As Integer = -1
        ' Without a selected row nothing happens and dgvUID stays -1.
        If Me.DataGridView_EditBAP.SelectedRows.Count > 0 Then
            dgvUID = CInt(Me.DataGridView_EditBAP.SelectedRows(0).Cells("Column_UID").Value)
            Dim tvn As TreeNode
            tvn = CentralOperations.FindTreeNodeInTreeViewByTagValue(Me.TreeView_EditBAP, CStr(dgvUID)).tn
            Me.TreeView_EditBAP.SelectedNode = tvn
        End If
    End Sub

    Private Sub dlg_BAPEditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    Private Sub Button_ImportFromMSP_Click(sender As Object, e As EventArgs) Handles Button_ImportFromMSP.Click
        ' The import runs only when the file dialog is confirmed with OK.
        If Me.OpenFileDialog_MSP.ShowDialog = Windows.Forms.DialogResult.OK Then
            ImportFromMSP()
        End If


    End Sub


End Class
