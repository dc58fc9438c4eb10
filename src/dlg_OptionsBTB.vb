''' <summary>
''' Dialog for editing the report options held in OptionsBTB: section switches, list options, photo
''' resolution, standard working times, and two category lists (remarks and internal). Init reloads
''' both category lists from the database, fills the controls from OptionsBTB and shows the form
''' modally. Categories are edited in a fixed cycle: selecting a tree node fills the name box, used
''' flag and ID label; a menu item sets a new or change mode and enables the editors; TextChanged
''' controls the save button; saving or deleting writes to the database, reloads CentralDataStore
''' and rebuilds the controls, and the abort handler closes edit mode. Apply converts the two
''' numeric fields first, then copies every control back into OptionsBTB, saves it and reloads it.
''' </summary>
Public Class dlg_OptionsBTB
    ''' <summary>
    ''' The four mode flags work in pairs, one pair per category tree. At most one flag of a pair is
    ''' True, and both are False while no edit is in progress; the save and TextChanged handlers act
    ''' only when a flag is set.
    ''' </summary>
    Private Mode_New_Remarks As Boolean
    Private Mode_Change_Remarks As Boolean
    Private Mode_New_Intern As Boolean
    Private Mode_Change_Intern As Boolean
    ''' <summary>
    ''' Works on the form's default instance, so the mode flags reset here belong to the same form
    ''' that ShowDialog then displays. The controls are filled before the dialog opens.
    ''' </summary>
    Shared Sub Init()
        ' The categories' "used" flags are read again, since reports may have used them since the project was opened.
        DataBaseCenter.LoadDataWithTagToList(OptionsBTB.RemarksIntern.RemarksList, "remarks_kat", "kat", "id")
        DataBaseCenter.LoadDataWithTagToList(OptionsBTB.RemarksIntern.InternList, "intern_kat", "kat", "id")
        dlg_OptionsBTB.LoadBTBOptions()
        dlg_OptionsBTB.Mode_New_Remarks = False
        dlg_OptionsBTB.Mode_Change_Remarks = False
        dlg_OptionsBTB.Mode_New_Intern = False
        dlg_OptionsBTB.Mode_Change_Intern = False
        dlg_OptionsBTB.ShowDialog()
    End Sub

    ''' <summary>
    ''' Copies OptionsBTB into the controls and rebuilds both trees, so any unsaved control edits
    ''' are overwritten. The save and delete handlers call it after CentralDataStore.LoadBTBOptions,
    ''' so the trees show the stored state.
    ''' </summary>
    Sub LoadBTBOptions()
        CheckBox_Personal.Checked = OptionsBTB.UserInput.PersonalOnOFF
        CheckBox_Gerate.Checked = OptionsBTB.UserInput.GerateOnOFF
        CheckBox_Bauleistung.Checked = OptionsBTB.UserInput.LeistungOnOFF
        CheckBox_Storung.Checked = OptionsBTB.UserInput.StorungOnOff
        CheckBox_Remarks.Checked = OptionsBTB.UserInput.RemarksOnOFF
        CheckBox_Intern.Checked = OptionsBTB.UserInput.InternOnOFF
        CheckBox_FotoDoku.Checked = OptionsBTB.UserInput.FotoOnOFF
        TextBox_BTBNr.Text = OptionsBTB.UserInput.BTBStartNumber

        CheckBox_LstTyp.Checked = OptionsBTB.UserInput.Lst_Typ
        CheckBox_LstArt.Checked = OptionsBTB.UserInput.Lst_Art
        CheckBox_LstBAP.Checked = OptionsBTB.UserInput.Lst_BAP
        CheckBox_TXTBAP.Checked = OptionsBTB.UserInput.AutoText
        CheckBox_LstRess.Checked = OptionsBTB.UserInput.Lst_Ress
        ' The stored value is used directly as the combo box position, so it must be a valid index
        ' for the items in the list.
        ComboBox_FotoResolution.SelectedIndex = OptionsBTB.UserInput.ImageResolution

        MaskedTextBox_AZVon.Text = OptionsBTB.Arbeitszeit.StdAZ_von
        MaskedTextBox_AZBis.Text = OptionsBTB.Arbeitszeit.StdAZ_bis
        MaskedTextBox_AZPause.Text = OptionsBTB.Arbeitszeit.StdAZ_Pause
        TextBox_AZMax.Text = OptionsBTB.Arbeitszeit.StdAZ_max


        'remarks & Intern
        TreeView_Remarks.Nodes.Clear()
        ' Entries are read from index 1 up to the count, so element 0 of each list is never shown
        ' in a tree.
        For i = 1 To OptionsBTB.RemarksIntern.RemarksListCount
            TreeView_Remarks.Nodes.Add(OptionsBTB.RemarksIntern.RemarksList(i).Kat)
            ' The category ID is kept in the node's Tag; the AfterSelect handlers read it back to
            ' find the entry by ID rather than by node position.
            TreeView_Remarks.Nodes(TreeView_Remarks.Nodes.Count - 1).Tag = OptionsBTB.RemarksIntern.RemarksList(i).ID
        Next
        TreeView_Intern.Nodes.Clear()
        For i = 1 To OptionsBTB.RemarksIntern.InternListCount
            TreeView_Intern.Nodes.Add(OptionsBTB.RemarksIntern.InternList(i).Kat)
            TreeView_Intern.Nodes(TreeView_Intern.Nodes.Count - 1).Tag = OptionsBTB.RemarksIntern.InternList(i).ID
        Next

    End Sub

    ''' <summary>
    ''' Leaves remarks edit mode without saving and disables the editors. Save and delete call it
    ''' last to finish their own cycle.
    ''' </summary>
    Private Sub Button_Abort_Remarks_Click(sender As Object, e As EventArgs) Handles Button_Abort_Remarks.Click
        Mode_Change_Remarks = False
        Mode_New_Remarks = False

        TextBox_RemarksKat.Enabled = False
        Button_SpeichernRemarks.Enabled = False
        Button_Abort_Remarks.Enabled = False

        ' Assigning the node that is already selected raises no AfterSelect event. Clearing the
        ' selection first makes the reassignment a real change, so AfterSelect runs and restores
        ' the name, used flag and ID from the list, discarding typed text.
        If TreeView_Remarks.SelectedNode IsNot Nothing Then
            Dim node As New TreeNode
            node = TreeView_Remarks.SelectedNode
            TreeView_Remarks.SelectedNode = Nothing
            TreeView_Remarks.SelectedNode = node
            node = Nothing
        End If
    End Sub

    Private Sub Button_SpeichernRemarks_Click(sender As Object, e As EventArgs) Handles Button_SpeichernRemarks.Click
        ' Both flags False, for example after a failed used check, stores nothing, but the reload
        ' below still runs.
        If Mode_New_Remarks And Not Mode_Change_Remarks Then
            ' A new category gets the ID "-1" and True. A change passes the selected ID from the
            ' label and False.
            DataBaseCenter.StoreRemarksIntern("remarks_kat", TextBox_RemarksKat.Text, "-1", True)
        ElseIf Not Mode_New_Remarks And Mode_Change_Remarks Then
            DataBaseCenter.StoreRemarksIntern("remarks_kat", TextBox_RemarksKat.Text, Label_RemarksID.Text, False)
        End If

        ' The order is needed: the shared options are reloaded from the database first, then the
        ' trees are rebuilt from them, then edit mode is closed.
        CentralDataStore.LoadBTBOptions()
        LoadBTBOptions()
        Button_Abort_Remarks_Click(sender, e)
    End Sub

    Private Sub RemarksLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemarksLöschenToolStripMenuItem.Click
        ' The used flag comes from the checkbox that AfterSelect fills, so a category marked as
        ' used can be neither deleted nor renamed.
        If CheckBox_RemarksUsed.Checked = True Then
            MessageBox.Show("Diese Kategorie wird verwendet." & vbNewLine & "Sie können die Kategorie weder löschen noch ändern.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' The reload and reset run only when DeleteDataByKey returns True. Otherwise the tree and
        ' editors stay as they are.
        If DataBaseCenter.DeleteDataByKey("remarks_kat", "id", Label_RemarksID.Text, "Katgegorie: " & TextBox_RemarksKat.Text, True) Then
            CentralDataStore.LoadBTBOptions()
            LoadBTBOptions()
            Button_Abort_Remarks_Click(sender, e)
        End If
    End Sub

    Private Sub TreeView_Intern_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView_Intern.AfterSelect
        ' Tag holds the category ID assigned in LoadBTBOptions; it is converted to Integer here.
        Dim intID As Integer = e.Node.Tag
        ' LoadBTBOptions adds only top-level nodes without children, so the first branch is the
        ' usual one; a node with children just clears the name box.
        If e.Node.Nodes.Count = 0 Then


            Dim index As Integer = Array.FindIndex(OptionsBTB.RemarksIntern.InternList, Function(p) p.ID = intID)
            TextBox_InternKat.Text = OptionsBTB.RemarksIntern.InternList(index).Kat
            CheckBox_InternUsed.Checked = OptionsBTB.RemarksIntern.InternList(index).Used
            Label_InternID.Text = intID.ToString
        Else
            TextBox_InternKat.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Change mode is set first and withdrawn again if the category is used or no category is
    ''' selected.
    ''' </summary>
    Private Sub InternÄndernToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles InternÄndernToolStripMenuItem2.Click
        Mode_New_Intern = False
        Mode_Change_Intern = True

        If CheckBox_InternUsed.Checked And Mode_Change_Intern Then
            MessageBox.Show("Diese Kategorie wird verwendet." & vbNewLine & "Sie können die Kategorie weder löschen noch ändern.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Mode_Change_Intern = False
            Mode_New_Intern = False
            Return
        End If
        ' A label reading "---" is treated as no category selected, so the editors stay disabled.
        If Not Label_InternID.Text = "---" Then
            TextBox_InternKat.Enabled = True
            Button_SpeichernIntern.Enabled = True
            Button_Abort_Intern.Enabled = True
        Else
            Mode_Change_Intern = False
            Mode_New_Intern = False

            TextBox_InternKat.Enabled = False
            Button_SpeichernIntern.Enabled = False
            Button_Abort_Intern.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The mode is set before the text is cleared. If the box held text, clearing it raises
    ''' TextChanged while new mode is active, which disables save until a name is typed.
    ''' </summary>
    Private Sub RemarksHinzufügenToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles RemarksHinzufügenToolStripMenuItem.Click
        Mode_New_Remarks = True
        Mode_Change_Remarks = False
        TextBox_RemarksKat.Enabled = True
        TextBox_RemarksKat.Text = ""
        TextBox_RemarksKat.Select()

        CheckBox_RemarksUsed.Checked = False
        Button_Abort_Remarks.Enabled = True

    End Sub

    ''' <summary>
    ''' Same rules as the remarks delete, applied to the intern_kat table and the internal tree.
    ''' </summary>
    Private Sub InternLöschenToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles InternLöschenToolStripMenuItem3.Click
        If CheckBox_InternUsed.Checked = True Then
            MessageBox.Show("Diese Kategorie wird verwendet." & vbNewLine & "Sie können die Kategorie weder löschen noch ändern.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        If DataBaseCenter.DeleteDataByKey("intern_kat", "id", Label_InternID.Text, "Katgegorie: " & TextBox_InternKat.Text, True) Then
            CentralDataStore.LoadBTBOptions()
            LoadBTBOptions()
            Button_Abort_Intern_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Internal-tree counterpart of the remarks abort, including the reselect step that restores
    ''' the selected category's values.
    ''' </summary>
    Private Sub Button_Abort_Intern_Click(sender As Object, e As EventArgs) Handles Button_Abort_Intern.Click
        Mode_Change_Intern = False
        Mode_New_Intern = False

        TextBox_InternKat.Enabled = False
        Button_SpeichernIntern.Enabled = False
        Button_Abort_Intern.Enabled = False
        If TreeView_Intern.SelectedNode IsNot Nothing Then
            Dim node As New TreeNode
            node = TreeView_Intern.SelectedNode
            TreeView_Intern.SelectedNode = Nothing
            TreeView_Intern.SelectedNode = node
            node = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Starts an insert in the internal list; the ID label keeps the previously selected ID, but
    ''' the insert branch of the save handler passes "-1".
    ''' </summary>
    Private Sub InterHinzufügenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles InterHinzufügenToolStripMenuItem1.Click
        Mode_New_Intern = True
        Mode_Change_Intern = False
        TextBox_InternKat.Enabled = True
        TextBox_InternKat.Text = ""
        TextBox_InternKat.Select()

        CheckBox_InternUsed.Checked = False
        Button_Abort_Intern.Enabled = True
    End Sub

    ''' <summary>
    ''' Same store, reload and reset sequence as the remarks save, using the intern_kat table.
    ''' </summary>
    Private Sub Button_SpeichernIntern_Click(sender As Object, e As EventArgs) Handles Button_SpeichernIntern.Click
        If Mode_New_Intern And Not Mode_Change_Intern Then
            DataBaseCenter.StoreRemarksIntern("intern_kat", TextBox_InternKat.Text, "-1", True)
        ElseIf Not Mode_New_Intern And Mode_Change_Intern Then
            DataBaseCenter.StoreRemarksIntern("intern_kat", TextBox_InternKat.Text, Label_InternID.Text, False)
        End If

        CentralDataStore.LoadBTBOptions()
        LoadBTBOptions()
        Button_Abort_Intern_Click(sender, e)
    End Sub

    Private Sub TextBox_RemarksKat_TextChanged(sender As Object, e As EventArgs) Handles TextBox_RemarksKat.TextChanged
        ' Outside edit mode nothing happens, so AfterSelect filling the box does not enable save.
        ' In edit mode an empty name disables save and any other text enables it.
        If TextBox_RemarksKat.Text = "" And (Mode_New_Remarks Or Mode_Change_Remarks) Then
            Button_SpeichernRemarks.Enabled = False
        ElseIf Mode_New_Remarks Or Mode_Change_Remarks Then
            Button_SpeichernRemarks.Enabled = True
        End If
    End Sub

    Private Sub TextBox_InternKat_TextChanged(sender As Object, e As EventArgs) Handles TextBox_InternKat.TextChanged
        If TextBox_InternKat.Text = "" And (Mode_New_Intern Or Mode_Change_Intern) Then
            Button_SpeichernIntern.Enabled = False
        ElseIf Mode_New_Intern Or Mode_Change_Intern Then
            Button_SpeichernIntern.Enabled = True
        End If
    End Sub

    Private Sub dlg_OptionsBTB_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    ''' <summary>
    ''' Returns before any option changes if either number cannot be converted, so a bad entry
    ''' leaves OptionsBTB unchanged.
    ''' </summary>
    Private Sub Button_Apply_Click(sender As Object, e As EventArgs) Handles Button_Apply.Click
        ' Both numbers are converted before any option is changed. CInt throws on empty or
        ' non-numeric text.
        Dim btbNr As Integer
        Dim azMax As Integer
        Try
            btbNr = CInt(TextBox_BTBNr.Text)
            azMax = CInt(TextBox_AZMax.Text)
        Catch ex As InvalidCastException
            MessageBox.Show("Bitte geben Sie eine gültige Zahl ein.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End Try

        OptionsBTB.UserInput.GerateOnOFF = True
        OptionsBTB.UserInput.PersonalOnOFF = CheckBox_Personal.Checked
        OptionsBTB.UserInput.GerateOnOFF = CheckBox_Gerate.Checked
        OptionsBTB.UserInput.LeistungOnOFF = CheckBox_Bauleistung.Checked
        OptionsBTB.UserInput.StorungOnOff = CheckBox_Storung.Checked
        OptionsBTB.UserInput.RemarksOnOFF = CheckBox_Remarks.Checked
        OptionsBTB.UserInput.InternOnOFF = CheckBox_Intern.Checked
        OptionsBTB.UserInput.FotoOnOFF = CheckBox_FotoDoku.Checked
        ' Converted at the start of this method.
        OptionsBTB.UserInput.BTBStartNumber = btbNr

        OptionsBTB.UserInput.Lst_Typ = CheckBox_LstTyp.Checked
        OptionsBTB.UserInput.Lst_Art = CheckBox_LstArt.Checked
        OptionsBTB.UserInput.Lst_BAP = CheckBox_LstBAP.Checked
        OptionsBTB.UserInput.AutoText = CheckBox_TXTBAP.Checked
        OptionsBTB.UserInput.Lst_Ress = CheckBox_LstRess.Checked
        ' Stores the combo box position; this is the same index that LoadBTBOptions later assigns
        ' back to SelectedIndex.
        OptionsBTB.UserInput.ImageResolution = ComboBox_FotoResolution.SelectedIndex

        ' The masked box text is stored as entered, including its mask characters.
        OptionsBTB.Arbeitszeit.StdAZ_von = MaskedTextBox_AZVon.Text
        OptionsBTB.Arbeitszeit.StdAZ_bis = MaskedTextBox_AZBis.Text
        OptionsBTB.Arbeitszeit.StdAZ_Pause = MaskedTextBox_AZPause.Text
        ' Converted at the start of this method.
        OptionsBTB.Arbeitszeit.StdAZ_max = azMax

        Dim optionBTB As CentralDataStore.OptionsBTB
        ' After saving, the shared options are reloaded, so later readers of OptionsBTB see the
        ' state now in the database.
        DataBaseCenter.SaveOptionsBTB(optionBTB)
        CentralDataStore.LoadBTBOptions()
    End Sub

    Private Sub TreeView_Remarks_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView_Remarks.AfterSelect
        ' Tag holds the category ID assigned in LoadBTBOptions.
        Dim intID As Integer = e.Node.Tag
        If e.Node.Nodes.Count = 0 Then


            ' Finds the entry whose ID matches the node, for example ID 7 at list position 3 gives
            ' index 3, and loads its name, used flag and ID into the editors.
            Dim index As Integer = Array.FindIndex(OptionsBTB.RemarksIntern.RemarksList, Function(p) p.ID = intID)
            TextBox_RemarksKat.Text = OptionsBTB.RemarksIntern.RemarksList(index).Kat
            CheckBox_RemarksUsed.Checked = OptionsBTB.RemarksIntern.RemarksList(index).Used
            Label_RemarksID.Text = intID.ToString
        Else
            TextBox_RemarksKat.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Works like the internal change handler: the used check and the "---" check can each withdraw
    ''' change mode before the editors are enabled.
    ''' </summary>
    Private Sub RemarksÄndernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemarksÄndernToolStripMenuItem.Click
        Mode_New_Remarks = False
        Mode_Change_Remarks = True

        If CheckBox_RemarksUsed.Checked And Mode_Change_Remarks Then
            MessageBox.Show("Diese Kategorie wird verwendet." & vbNewLine & "Sie können die Kategorie weder löschen noch ändern.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Mode_Change_Remarks = False
            Mode_New_Remarks = False
            Return
        End If
        ' A label reading "---" is treated as no category selected, so change mode is dropped and
        ' the editors stay disabled.
        If Not Label_RemarksID.Text = "---" Then
            TextBox_RemarksKat.Enabled = True
            Button_SpeichernRemarks.Enabled = True
            Button_Abort_Remarks.Enabled = True
        Else
            Mode_Change_Remarks = False
            Mode_New_Remarks = False

            TextBox_RemarksKat.Enabled = False
            Button_SpeichernRemarks.Enabled = False
            Button_Abort_Remarks.Enabled = False
        End If
    End Sub

    Private Sub RemarksHinzufügenToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Mode_New_Remarks = True
        Mode_Change_Remarks = False
        TextBox_RemarksKat.Enabled = True
        TextBox_RemarksKat.Text = ""

        CheckBox_RemarksUsed.Checked = False
        Button_Abort_Remarks.Enabled = True
    End Sub
End Class
