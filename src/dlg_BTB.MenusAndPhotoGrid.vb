' Event handlers for the BTB dialog. They start new service entries, toggle a checkable BHABAP
' tree, and keep the photo grid and its print flags in step with BTB.Fotos and the bilder table.
' They also reload BTB's Bauleistung, Personal, Gerate, Remarks and Intern lists after child
' dialogs close. Clicking a company button in ToolStrip_Firma rebuilds TreeView_Pers and
' TreeView_Ger from the active resource trees, keeps only that company's top-level node, and gives
' each leaf an icon showing whether it is already in the matching list view. Clicking the Anzahl,
' von, bis or Pause column of ListView_Pers or ListView_Ger opens a combo box over that cell; its
' selection is copied into the edit fields and applied through the matching Ändern handler, except
' while LoadComboBoxEdit is set during filling.
Partial Public Class dlg_BTB
    Inherits Form

#Region "Leistung"


    ''' <summary>
    ''' Starts a blank service entry: SetDefaults clears the fields, the contract type is
    ''' preselected, the ID label shows "Neu" instead of a number, the autocompletion word list is
    ''' refreshed and the cursor is put in the service text box.
    ''' </summary>
    Private Sub LeistungenNeuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LeistungenNeuToolStripMenuItem.Click
        SetDefaults()
        RadioButton_LstVertrag.Checked = True
        Label_LeistungsID.Text = "Neu"
        AutoTextCompletion.UpdateWorList()
        TextBox_Leistung.Focus()
    End Sub

    ''' <summary>
    ''' Uses TreeView_BHABAP in place of the combo box's own drop-down. The tree is placed 2 pixels
    ''' below and 3 pixels right of Label_BHABAP's top-left corner, gets the label's width, and has
    ''' its visibility toggled, so a second click hides it again.
    ''' </summary>
    Private Sub ComboBox_BHABAP_Click(sender As Object, e As EventArgs) Handles ComboBox_BHABAP.Click
        Dim myLocation As Point = Label_BHABAP.Location
        myLocation.Y += Label_BHABAP.Height + 2
        myLocation.X += 3
        TreeView_BHABAP.Location = myLocation
        TreeView_BHABAP.Width = Label_BHABAP.Width
        TreeView_BHABAP.Visible = Not TreeView_BHABAP.Visible
        TreeView_BHABAP.BringToFront()
        ' Closes the combo box's own list right away so only the tree is shown.
        ComboBox_BHABAP.DroppedDown = False
    End Sub
    Private Sub TreeView_BHABAP_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView_BHABAP.AfterCheck
        ' The label is rebuilt from all checked nodes on every check change, so it follows the
        ' tree's current state rather than adding to earlier text.
        Label_BHABAP.Text = CentralOperations.GetCheckedNodeNamesBAPFromTreeview(TreeView_BHABAP)
    End Sub

    Private Sub TreeView_Intern_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView_Intern.AfterSelect
        ' Copying ImageIndex into SelectedImageIndex keeps the node's icon unchanged when it
        ' becomes selected.
        e.Node.SelectedImageIndex = e.Node.ImageIndex
        ' Only an empty ID label is switched to "Neu" and triggers a word-list refresh; a label
        ' that already holds an ID or "Neu" is left alone.
        If Label_InternID.Text = "" Then
            Label_InternID.Text = "Neu"
            AutoTextCompletion.UpdateWorList()
        End If
    End Sub

    Private Sub CheckBox_GerTimeIsPersTime_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_GerTimeIsPersTime.CheckedChanged
        ' While LoadDataFirst is True the change is ignored, so filling the form does not reset
        ' it; only later changes call SetDefaults.
        If Not LoadDataFirst Then
            SetDefaults()
        End If
    End Sub

    Private Sub ErweiterteEigenschaftenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FotoBTBErweiterteEigenschaftenToolStripMenuItem.Click
        ' Column 0 of each grid row holds the photo ID, which is matched against BTB.Fotos by ID
        ' rather than by row position.
        Dim RS As Integer = DataGridView_FotosBTB.Rows(DataGridView_FotosBTB.CurrentCell.RowIndex).Cells(0).Value
        Dim currentimageIndex As Integer = -1
        currentimageIndex = Array.FindIndex(BTB.Fotos, Function(f) f.ID = RS)
        ' FindIndex returns -1 when no photo has that ID; the dialog is then skipped, but the
        ' reload below still runs.
        If currentimageIndex > -1 Then
            dlg_ImageAttributes.Init(BTB.Fotos(currentimageIndex), BTB, Nothing)
        End If

        ' After the attributes dialog closes, all photos for this BTB are read again from
        ' CentralDataStore and the grid is rebuilt, so changes made in the dialog appear.
        BTB.Fotos = CentralDataStore.GetPictureForBTB(BTB.ID)
        ' The count is taken from the Count of the first element, and FlagFotos is True only when
        ' that count is above zero.
        BTB.FotosCount = BTB.Fotos(0).Count
        BTB.FlagFotos = BTB.FotosCount > 0
        LoadFotosBTB()

    End Sub

    Private Sub DataGridView_FotosBTB_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_FotosBTB.CellClick
        ' Any selected cell enables the delete, full-screen and extended-properties menu items,
        ' even for a header click.
        If DataGridView_FotosBTB.SelectedCells.Count > 0 Then
            FotoBTBLöschenToolStripMenuItem.Enabled = True
            FotoBTBVollBildToolStripMenuItem.Enabled = True
            FotoBTBErweiterteEigenschaftenToolStripMenuItem.Enabled = True

            ' A header click has RowIndex -1, so it only enables the menus and stops here.
            If e.RowIndex < 0 Then Exit Sub
            ' Only cells in the column headed "Drucken" react; clicks in other columns just select
            ' the row.
            Select Case DataGridView_FotosBTB.Columns(e.ColumnIndex).HeaderText
                Case "Drucken"
                    Dim DBNO As Object
                    Dim currentimageIndex As Integer
                    ' Flips the cell's boolean, then copies the new value to the matching photo in
                    ' BTB.Fotos and to print_btb of the bilder row with that ID, so grid, memory
                    ' and database agree. For example, a cell showing False becomes True,
                    ' Fotos(i).Print.BTB becomes True, and the statement sent is "update bilder
                    ' set print_btb=True where id=" followed by the ID.
                    DataGridView_FotosBTB.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Not DataGridView_FotosBTB.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                    DBNO = DataGridView_FotosBTB.Rows(e.RowIndex).Cells(0).Value
                    currentimageIndex = Array.FindIndex(BTB.Fotos, Function(f) f.ID = DBNO)
                    BTB.Fotos(currentimageIndex).Print.BTB = DataGridView_FotosBTB.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                    DataBaseCenter.ExecuteSQLString("update bilder set print_btb=" & BTB.Fotos(currentimageIndex).Print.BTB.ToString & " where id=" & DBNO.ToString)
            End Select
        End If
    End Sub

    Private Sub FotoBTBVollBildToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FotoBTBVollBildToolStripMenuItem.Click
        ' Shows the photo of the current row in dlg_ZoomBild, found by the ID in column 0; nothing
        ' opens if no photo has that ID.
        Dim RS As Integer = DataGridView_FotosBTB.Rows(DataGridView_FotosBTB.CurrentCell.RowIndex).Cells(0).Value
        Dim currentimageIndex As Integer = -1
        currentimageIndex = Array.FindIndex(BTB.Fotos, Function(f) f.ID = RS)
        If currentimageIndex > -1 Then
            dlg_ZoomBild.Init(BTB.Fotos(currentimageIndex))
        End If
    End Sub


#End Region


#Region "Split Container"
    ''' <summary>
    ''' This handler has no Handles clause, so this declaration does not attach it to the form's
    ''' Load event.
    ''' </summary>
    Private Sub dlg_BTB_Load(sender As Object, e As EventArgs)

    End Sub
#End Region

#Region "Toolstrip"

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        ' Unless EditBHA is set, the general data is saved into BTB, and BTB is stored back at
        ' SelectedByIndex in Bautagesberichte.BTB before the form closes; in EditBHA mode the form
        ' closes without saving.
        If Not EditBHA Then
            Call SaveGeneralDataToBTB(sender, e)
            Bautagesberichte.BTB(Bautagesberichte.SelectedByIndex) = BTB
        End If
        Me.Close()
    End Sub

    Private Sub Button_OptionsBTB_Click(sender As Object, e As EventArgs) Handles Button_OptionsBTB.Click
        dlg_OptionsBTB.Init()
    End Sub

    Private Sub Button_CopyFromBTB_Click(sender As Object, e As EventArgs) Handles Button_CopyFromBTB.Click
        ' dlg_CopyBTB gets this BTB's ID and date. Afterwards each of the five lists is reread
        ' from CentralDataStore, its count is taken from element 0, and its view is reloaded, so
        ' the rows the dialog copied appear.
        dlg_CopyBTB.Init(BTB.ID, BTB.Datum)

        BTB.Bauleistung = CentralDataStore.GetBauleistungForBTB(BTB.ID)
        BTB.BauleistungCount = BTB.Bauleistung(0).Count
        LoadLeistungen()

        BTB.Personal = CentralDataStore.GetPersonalForBTB(BTB.ID)
        BTB.PersonalCount = BTB.Personal(0).Count
        LoadPersonal()

        BTB.Gerate = CentralDataStore.GetGerateForBTB(BTB.ID)
        BTB.GerateCount = BTB.Gerate(0).Count
        LoadGerate()

        ' Remarks and Intern come from the same query method and are told apart only by the second
        ' argument, "remarks" or "Intern".
        BTB.Remarks = CentralDataStore.GetRemarksInternForBTB(BTB.ID, "remarks")
        BTB.RemarksCount = BTB.Remarks(0).Count
        LoadRemarks()

        BTB.Intern = CentralDataStore.GetRemarksInternForBTB(BTB.ID, "Intern")
        BTB.InternCount = BTB.Intern(0).Count
        LoadIntern()

    End Sub

    Private Sub Button_OptionsRessourcen_Click(sender As Object, e As EventArgs) Handles Button_OptionsRessourcen.Click
        ' After the resource pool dialog closes, the personnel and equipment views are reloaded so
        ' changes made there appear.
        dlg_Ressourcenpool.Init()
        LoadPersonal()
        LoadGerate()
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause; when wired, a click only moves focus to the service text
    ''' box.
    ''' </summary>
    Private Sub ListView_LstFirma_Click(sender As Object, e As EventArgs)
        TextBox_Leistung.Focus()
    End Sub

    Private Sub Button_SelectBAP_Click(sender As Object, e As EventArgs) Handles Button_SelectBAP.Click

        ' The current CheckedTreeViewData goes into the selection dialog together with a freshly
        ' built plan tree (arguments False, True). The returned selection replaces it, and
        ' ListView_BAP is refilled from it.
        CheckedTreeViewData = dlg_SelectFromTreeview.GetCheckedCheckedNodes(LoadBauablaufplanToTreeViewForShowOrActive(False, True), CheckedTreeViewData, True)
        FillListViewBAP()

    End Sub

    ''' <summary>
    ''' Clears ListView_BAP and adds one trimmed item per ";"-separated name in CheckedNames; for
    ''' example "A; B" gives the items "A" and "B".
    ''' </summary>
    Private Sub FillListViewBAP()
        Dim namen() As String
        ListView_BAP.Items.Clear()
        namen = Split(CheckedTreeViewData.CheckedNames, ";")
        For i = 0 To UBound(namen)
            ListView_BAP.Items.Add(namen(i).Trim)
        Next
    End Sub

    Private Sub ToolStripFirmaButton_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        ' ToolStripItem.ToString returns the button's text, which is used as the company name and
        ' compared with every ToolStrip_Firma item.
        Dim SuchText As String = sender.ToString
        Dim i, i2, ta, ti, ta2, ja, ja2, y, z As Integer

        ' The matching item gets the GradientInactiveCaption background and becomes SelectedFirma.
        ' Every other item is set to white, because i2 is never assigned and stays 0.
        For i = 0 To ToolStrip_Firma.Items.Count - 1
            If ToolStrip_Firma.Items(i).Text = SuchText Then


                ToolStrip_Firma.Items(i).BackColor = SystemColors.GradientInactiveCaption

                SelectedFirma = SuchText

                ' Personal

                Call CopyTreeView(Ressources.PersTreeAktiv, TreeView_Pers)
                ' Removes every top-level node not named after the company. The loop runs
                ' backwards so that removing a node does not shift nodes still to be visited.
                For y = TreeView_Pers.Nodes.Count - 1 To 0 Step -1
                    If TreeView_Pers.Nodes(y).Text <> SuchText Then
                        TreeView_Pers.Nodes(y).Remove()
                    End If
                Next y
                ' Leaves sit on the third level, and each leaf's Tag holds a personnel ID, which
                ' is looked up in Ressources.Personal to read its art.
                For y = 0 To TreeView_Pers.Nodes.Count - 1
                    For z = 0 To TreeView_Pers.Nodes(y).Nodes.Count - 1
                        For ta = 0 To TreeView_Pers.Nodes(y).Nodes(z).Nodes.Count - 1

                            Dim PersUID As Integer = TreeView_Pers.Nodes(y).Nodes(z).Nodes(ta).Tag
                            Dim index As Integer = Array.FindIndex(Ressources.Personal, Function(f) f.id = PersUID)
                            Dim personalart As Boolean = Ressources.Personal(index).art = "Einzelperson"
                            Dim flagknowALREADY As Boolean = False
                            ' The person counts as already listed if any ListView_Pers row has the
                            ' same ID in sub-item 8.
                            For ta2 = 0 To ListView_Pers.Items.Count - 1
                                flagknowALREADY = flagknowALREADY Or (ListView_Pers.Items(ta2).SubItems(8).Text = PersUID)
                            Next

                            ' The icon depends on both flags: 9 for Einzelperson not listed, 20
                            ' for Einzelperson listed, 10 for other kinds not listed, 21 for other
                            ' kinds listed.
                            If personalart And (Not flagknowALREADY) Then
                                TreeView_Pers.Nodes(y).Nodes(z).Nodes(ta).ImageIndex = 9
                            ElseIf personalart And flagknowALREADY Then
                                TreeView_Pers.Nodes(y).Nodes(z).Nodes(ta).ImageIndex = 20
                            ElseIf (Not personalart) And (Not flagknowALREADY) Then
                                TreeView_Pers.Nodes(y).Nodes(z).Nodes(ta).ImageIndex = 10
                            ElseIf (Not personalart) And flagknowALREADY Then
                                TreeView_Pers.Nodes(y).Nodes(z).Nodes(ta).ImageIndex = 21
                            End If

                        Next ta
                    Next z
                Next y
                TreeView_Pers.ExpandAll()

                ' Gerät
                Call CopyTreeView(Ressources.GerTreeAktiv, TreeView_Ger)
                ' Same backward pruning for the equipment tree, so only the clicked company's
                ' top-level node remains.
                For y = TreeView_Ger.Nodes.Count - 1 To 0 Step -1
                    If TreeView_Ger.Nodes(y).Text <> SuchText Then
                        TreeView_Ger.Nodes(y).Remove()
                    End If
                Next y

                For y = 0 To TreeView_Ger.Nodes.Count - 1
                    For z = 0 To TreeView_Ger.Nodes(y).Nodes.Count - 1

                        For ta = 0 To TreeView_Ger.Nodes(y).Nodes(z).Nodes.Count - 1
                            ' Each third-level equipment leaf carries its ID in Tag, which is
                            ' compared against sub-item 8 of every ListView_Ger row.
                            Dim GeraetUID As Integer = TreeView_Ger.Nodes(y).Nodes(z).Nodes(ta).Tag
                            Dim gerateIndex As Integer = Array.FindIndex(Ressources.Personal, Function(Out) Out.id = GeraetUID)
                            Dim gerate_Flag_already As Boolean = False
                            For ta2 = 0 To ListView_Ger.Items.Count - 1
                                gerate_Flag_already = gerate_Flag_already Or (ListView_Ger.Items(ta2).SubItems(8).Text = GeraetUID)
                            Next

                            ' Icon 11 marks equipment not yet in ListView_Ger, and 22 marks
                            ' equipment already there.
                            If Not gerate_Flag_already Then
                                TreeView_Ger.Nodes(y).Nodes(z).Nodes(ta).ImageIndex = 11
                            ElseIf gerate_Flag_already Then
                                TreeView_Ger.Nodes(y).Nodes(z).Nodes(ta).ImageIndex = 22
                            End If

                        Next ta
                    Next z
                Next y

                TreeView_Ger.ExpandAll()

            ElseIf i2 = 0 Then
                ToolStrip_Firma.Items(i).BackColor = Color.White
            End If
        Next
    End Sub

    Private Sub Button_CheckAllPers_Click(sender As Object, e As EventArgs) Handles Button_CheckAllPers.Click
        ' The check and uncheck buttons for both trees pass the tree itself to
        ' SetAllCheckBoxesInTreeView together with its node collection; the collapse and expand
        ' buttons act directly on the tree.
        CentralOperations.SetAllCheckBoxesInTreeView(TreeView_Pers.Nodes, True, TreeView_Pers)
    End Sub

    Private Sub Button_UncheckAllPers_Click(sender As Object, e As EventArgs) Handles Button_UncheckAllPers.Click
        CentralOperations.SetAllCheckBoxesInTreeView(TreeView_Pers.Nodes, False, TreeView_Pers)
    End Sub

    Private Sub Button_CollapsAllPers_Click(sender As Object, e As EventArgs) Handles Button_CollapsAllPers.Click
        TreeView_Pers.CollapseAll()
    End Sub

    Private Sub Button_ExpandAllPers_Click(sender As Object, e As EventArgs) Handles Button_ExpandAllPers.Click
        TreeView_Pers.ExpandAll()
    End Sub

    Private Sub Button_CheckAllGer_Click(sender As Object, e As EventArgs) Handles Button_CheckAllGer.Click
        CentralOperations.SetAllCheckBoxesInTreeView(TreeView_Ger.Nodes, True, TreeView_Ger)
    End Sub

    Private Sub Button_UncheckAllGer_Click(sender As Object, e As EventArgs) Handles Button_UncheckAllGer.Click
        CentralOperations.SetAllCheckBoxesInTreeView(TreeView_Ger.Nodes, False, TreeView_Ger)
    End Sub

    Private Sub Button_CollapsAllGer_Click(sender As Object, e As EventArgs) Handles Button_CollapsAllGer.Click
        TreeView_Ger.CollapseAll()
    End Sub

    Private Sub Button_ExpandAllGer_Click(sender As Object, e As EventArgs) Handles Button_ExpandAllGer.Click
        TreeView_Ger.ExpandAll()
    End Sub

    ''' <summary>
    ''' One handler serves all four service-type radio buttons. It fires for both the button being
    ''' unchecked and the one being checked, and each time it resets all four to white and
    ''' highlights the checked one with RGB 215, 228, 242.
    ''' </summary>
    Private Sub RadioButton_LstVertrag_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_LstVertrag.CheckedChanged,
                                                                                    RadioButton_LstNachtrag.CheckedChanged,
                                                                                    RadioButton_LstRegie.CheckedChanged,
                                                                                    RadioButton_LstMangel.CheckedChanged
        RadioButton_LstVertrag.BackColor = Color.White
        RadioButton_LstNachtrag.BackColor = Color.White
        RadioButton_LstRegie.BackColor = Color.White
        RadioButton_LstMangel.BackColor = Color.White

        If RadioButton_LstVertrag.Checked Then
            RadioButton_LstVertrag.BackColor = Color.FromArgb(215, 228, 242)
        ElseIf RadioButton_LstNachtrag.Checked Then
            RadioButton_LstNachtrag.BackColor = Color.FromArgb(215, 228, 242)
        ElseIf RadioButton_LstRegie.Checked Then
            RadioButton_LstRegie.BackColor = Color.FromArgb(215, 228, 242)
        ElseIf RadioButton_LstMangel.Checked Then
            RadioButton_LstMangel.BackColor = Color.FromArgb(215, 228, 242)
        End If



    End Sub

    Private Sub ListView_Pers_Click(sender As Object, e As EventArgs) Handles ListView_Pers.Click

        If ListView_Pers.SelectedItems.Count > 0 Then
            Dim BTBPersIndex As Long = ListView_Pers.SelectedItems(0).Tag
            ' Sub-item 8 holds the personnel ID, used both to find the tree node and to look up
            ' the Ressources.Personal entry.
            Dim PersUID As Long = ListView_Pers.SelectedItems(0).SubItems(8).Text
            ' Passes the item's group header to FindAndSetFirmaInToolStrip before the tree is
            ' searched.
            FindAndSetFirmaInToolStrip(ListView_Pers.SelectedItems(0).Group.Header)

            Dim flaenode() As TreeNode
            TreeView_Pers.CollapseAll()
            TreeView_Pers.SelectedNode = Nothing

            ' Nodes.Find matches node Name keys, searching all levels, so the tree selection
            ' follows only if nodes are keyed with the ID string; otherwise the tree stays
            ' collapsed with nothing selected.
            flaenode = TreeView_Pers.Nodes.Find(PersUID.ToString, True)
            If flaenode.Length > 0 Then
                TreeView_Pers.SelectedNode = flaenode(0)
                TreeView_Pers.SelectedNode.EnsureVisible()
            End If

            Label_PersMsg.Text = ""

            ' Switches the menu from add mode to change mode for the selected row.
            PersHinzufügenToolStripMenuItem.Enabled = False
            PersÄndernToolStripMenuItem.Enabled = True
            Dim IndexPersonal = Array.FindIndex(Ressources.Personal, Function(find) find.id = PersUID)

            ' Fills the edit fields from the row: sub-items 3, 4 and 5 are von, bis and Pause, and
            ' the item text is the count.
            Label_PersID.Text = Ressources.Personal(IndexPersonal).id
            MaskedTextBox_PersZeitVon.Text = ListView_Pers.SelectedItems(0).SubItems(3).Text
            MaskedTextBox_PersZeitBis.Text = ListView_Pers.SelectedItems(0).SubItems(4).Text
            MaskedTextBox_PersZeitPause.Text = ListView_Pers.SelectedItems(0).SubItems(5).Text
            NumericUpDown_PersCount.Value = ListView_Pers.SelectedItems(0).Text
            ' The count can be edited only for entries whose art is not "Einzelperson".
            If Ressources.Personal(IndexPersonal).art = "Einzelperson" Then
                NumericUpDown_PersCount.Enabled = False
            Else
                NumericUpDown_PersCount.Enabled = True
            End If

        End If
    End Sub

    Private Sub ListView_Pers_MouseUp(sender As Object, e As MouseEventArgs) Handles ListView_Pers.MouseUp
        If ListView_Pers.SelectedItems.Count > 0 Then
            Dim MyPoint As New Point(e.X, e.Y)
            Dim MyHitTest As ListViewHitTestInfo = ListView_Pers.HitTest(MyPoint)
            If MyHitTest.Item IsNot Nothing Then
                ' The index of the clicked sub-item is the column index, and that column's header
                ' text decides which list of choices is built.
                Dim MySubItemIndex As Integer = MyHitTest.Item.SubItems.IndexOf(MyHitTest.SubItem)
                Dim MyColumnHeader As String = ListView_Pers.Columns(MySubItemIndex).Text
                Dim MyColumnWidth As Integer = ListView_Pers.Columns(MySubItemIndex).Width
                Dim PersUID As Integer = ListView_Pers.SelectedItems(0).SubItems(8).Text
                ' MaxPers, read from CentralOperations for this ID, is the upper limit of the
                ' Anzahl choices, which run from 1 to MaxPers.
                Dim MaxPers As Integer = CentralOperations.GetPersMaxCountByUID(PersUID)
                Dim COUNT As Integer = ListView_Pers.SelectedItems(0).SubItems(0).Text
                Dim ZeitVon As Date = ListView_Pers.SelectedItems(0).SubItems(3).Text
                Dim ZeitBis As Date = ListView_Pers.SelectedItems(0).SubItems(4).Text
                Dim ZeitPause As Date = ListView_Pers.SelectedItems(0).SubItems(5).Text
                Dim ZeitStunden As Date = Nothing
                ComboBox_EditPersChange.Items.Clear()
                ' LoadComboBoxEdit stays True while items and text are set, so
                ' SelectedIndexChanged does not apply values during filling; it is reset at the
                ' end on every path.
                LoadComboBoxEdit = True
                If MyColumnHeader = "Anzahl" Or MyColumnHeader = "von" Or MyColumnHeader = "bis" Or MyColumnHeader = "Pause" Then
                    If MyColumnHeader = "Anzahl" Then
                        For i As Integer = 1 To MaxPers
                            ComboBox_EditPersChange.Items.Add(i)
                        Next
                        ComboBox_EditPersChange.Tag = "Anzahl"
                        ComboBox_EditPersChange.Text = COUNT
                    ElseIf MyColumnHeader = "von" Then
                        ZeitStunden = CDate("00:00")
                        ' Builds 96 quarter-hour entries from 00:00 to 23:45 plus a literal
                        ' "00:00", 97 in all. The loop ends because adding 15 minutes to 23:45
                        ' rolls the date forward, which makes the value greater than
                        ' CDate("23:45").
                        Do While ZeitStunden <= CDate("23:45")
                            ComboBox_EditPersChange.Items.Add((ZeitStunden).ToShortTimeString)
                            ZeitStunden = ZeitStunden.AddMinutes(15)
                        Loop
                        ComboBox_EditPersChange.Items.Add(("00:00"))
                        ComboBox_EditPersChange.Tag = "Von"
                        ComboBox_EditPersChange.Text = ZeitVon.ToShortTimeString
                    ElseIf MyColumnHeader = "bis" Then
                        ZeitStunden = CDate("00:00")
                        Do While ZeitStunden <= CDate("23:45")
                            ComboBox_EditPersChange.Items.Add((ZeitStunden).ToShortTimeString)
                            ZeitStunden = ZeitStunden.AddMinutes(15)
                        Loop
                        ComboBox_EditPersChange.Items.Add(("00:00"))
                        ComboBox_EditPersChange.Tag = "Bis"
                        ComboBox_EditPersChange.Text = ZeitBis.ToShortTimeString
                    ElseIf MyColumnHeader = "Pause" Then
                        ZeitStunden = CDate("00:00")
                        ' Pause choices run from 00:00 to 03:45 in 15-minute steps, 16 entries.
                        Do While ZeitStunden < CDate("04:00")
                            ComboBox_EditPersChange.Items.Add((ZeitStunden).ToShortTimeString)
                            ZeitStunden = ZeitStunden.AddMinutes(15)
                        Loop
                        ComboBox_EditPersChange.Tag = "Pause"
                        ComboBox_EditPersChange.Text = ZeitPause.ToShortTimeString
                    End If
                    ' The combo box is made a child of the list view and placed on the clicked
                    ' cell's bounds at the column's width, so it covers the cell.
                    If ListView_Pers.SelectedItems(0).GetSubItemAt(e.X, e.Y) IsNot Nothing Then
                        ComboBox_EditPersChange.Parent = ListView_Pers
                        ComboBox_EditPersChange.Visible = True
                        ComboBox_EditPersChange.Location = ListView_Pers.SelectedItems(0).GetSubItemAt(e.X, e.Y).Bounds.Location
                        ComboBox_EditPersChange.Width = MyColumnWidth
                    End If
                Else
                    ' Clicks on any other column hide a combo box left open from an earlier edit.
                    ComboBox_EditPersChange.Visible = False
                End If
            End If
        End If
        LoadComboBoxEdit = False

    End Sub

    Private Sub ComboBox_EditPersChange_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_EditPersChange.SelectedIndexChanged
        If Not LoadComboBoxEdit Then
            ' The row index is saved so the same row can be selected again after the change is
            ' applied.
            Dim MyListviewIndex As Integer = ListView_Pers.SelectedItems(0).Index
            If ComboBox_EditPersChange.Tag = "Anzahl" Then
                NumericUpDown_PersCount.Value = ComboBox_EditPersChange.SelectedItem.ToString
            ElseIf ComboBox_EditPersChange.Tag = "Von" Then
                MaskedTextBox_PersZeitVon.Text = ComboBox_EditPersChange.SelectedItem.ToString
            ElseIf ComboBox_EditPersChange.Tag = "Bis" Then
                MaskedTextBox_PersZeitBis.Text = ComboBox_EditPersChange.SelectedItem.ToString
            ElseIf ComboBox_EditPersChange.Tag = "Pause" Then
                MaskedTextBox_PersZeitPause.Text = ComboBox_EditPersChange.SelectedItem.ToString
            End If
            ' Calls the Ändern menu handler directly, so the copied values are applied through the
            ' same path as a menu click.
            PersÄndernToolStripMenuItem_Click(Nothing, Nothing)
            ListView_Pers.Items(MyListviewIndex).Selected = True
            ComboBox_EditPersChange.Visible = False
        End If

    End Sub

    Private Sub ListView_Ger_MouseUp(sender As Object, e As MouseEventArgs) Handles ListView_Ger.MouseUp
        If ListView_Ger.SelectedItems.Count > 0 Then
            Dim MyPoint As New Point(e.X, e.Y)
            Dim MyHitTest As ListViewHitTestInfo = ListView_Ger.HitTest(MyPoint)
            If MyHitTest.Item IsNot Nothing Then
                Dim MySubItemIndex As Integer = MyHitTest.Item.SubItems.IndexOf(MyHitTest.SubItem)
                Dim MyColumnHeader As String = ListView_Ger.Columns(MySubItemIndex).Text
                Dim MyColumnWidth As Integer = ListView_Ger.Columns(MySubItemIndex).Width
                Dim GerUID As Integer = ListView_Ger.SelectedItems(0).SubItems(8).Text


                ' Unlike personnel, the equipment count choices have a fixed upper limit of 50.
                Dim MaxGer As Integer = 50

                Dim COUNT As Integer = ListView_Ger.SelectedItems(0).SubItems(0).Text
                Dim ZeitVon As Date = ListView_Ger.SelectedItems(0).SubItems(3).Text
                Dim ZeitBis As Date = ListView_Ger.SelectedItems(0).SubItems(4).Text
                Dim ZeitPause As Date = ListView_Ger.SelectedItems(0).SubItems(5).Text
                Dim ZeitStunden As Date = Nothing
                ComboBox_EditGerChange.Items.Clear()
                LoadComboBoxEdit = True
                If MyColumnHeader = "Anzahl" Or MyColumnHeader = "von" Or MyColumnHeader = "bis" Or MyColumnHeader = "Pause" Then
                    If MyColumnHeader = "Anzahl" Then
                        For i As Integer = 1 To MaxGer
                            ComboBox_EditGerChange.Items.Add(i)
                        Next
                        ComboBox_EditGerChange.Tag = "Anzahl"
                        ComboBox_EditGerChange.Text = COUNT.ToString
                    ElseIf MyColumnHeader = "von" Then
                        ZeitStunden = CDate("00:00")
                        Do While ZeitStunden <= CDate("23:45")
                            ComboBox_EditGerChange.Items.Add((ZeitStunden).ToShortTimeString)
                            ZeitStunden = ZeitStunden.AddMinutes(15)
                        Loop
                        ComboBox_EditGerChange.Items.Add(("00:00"))
                        ComboBox_EditGerChange.Tag = "Von"
                        ComboBox_EditGerChange.Text = ZeitVon.ToShortTimeString
                    ElseIf MyColumnHeader = "bis" Then
                        ' The bis choices start 15 minutes after ZeitVon. For example, von 07:00
                        ' gives 07:15 up to 23:45 and then "00:00". With von 23:45 the start rolls
                        ' to the next day, so the loop adds nothing and only "00:00" is offered.
                        ZeitStunden = ZeitVon.AddHours(0.25)
                        Do While ZeitStunden <= CDate("23:45")
                            ComboBox_EditGerChange.Items.Add((ZeitStunden).ToShortTimeString)
                            ZeitStunden = ZeitStunden.AddMinutes(15)
                        Loop
                        ComboBox_EditGerChange.Items.Add(("00:00"))
                        ComboBox_EditGerChange.Tag = "Bis"
                        ComboBox_EditGerChange.Text = ZeitBis.ToShortTimeString
                    ElseIf MyColumnHeader = "Pause" Then
                        ZeitStunden = CDate("00:00")
                        Do While ZeitStunden < CDate("04:00")
                            ComboBox_EditGerChange.Items.Add((ZeitStunden).ToShortTimeString)
                            ZeitStunden = ZeitStunden.AddMinutes(15)
                        Loop
                        ComboBox_EditGerChange.Tag = "Pause"
                        ComboBox_EditGerChange.Text = ZeitPause.ToShortTimeString
                    End If
                    If ListView_Ger.SelectedItems(0).GetSubItemAt(e.X, e.Y) IsNot Nothing Then
                        ComboBox_EditGerChange.Parent = ListView_Ger
                        ComboBox_EditGerChange.Visible = True
                        ComboBox_EditGerChange.Location = ListView_Ger.SelectedItems(0).GetSubItemAt(e.X, e.Y).Bounds.Location
                        ComboBox_EditGerChange.Width = MyColumnWidth
                    End If
                Else
                    ComboBox_EditGerChange.Visible = False
                End If
            End If
        End If
        LoadComboBoxEdit = False

    End Sub

    Private Sub ComboBox_EditGerChange_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_EditGerChange.SelectedIndexChanged
        If Not LoadComboBoxEdit Then
            ' Saves the row index, applies the chosen value through
            ' GerÄndernToolStripMenuItem_Click, reselects the row and hides the editor; nothing is
            ' applied while LoadComboBoxEdit is True.
            Dim MyListviewIndex As Integer = ListView_Ger.SelectedItems(0).Index
            If ComboBox_EditGerChange.Tag = "Anzahl" Then
                NumericUpDown_GerCount.Value = ComboBox_EditGerChange.SelectedItem.ToString
            ElseIf ComboBox_EditGerChange.Tag = "Von" Then
                MaskedTextBox_GerZeitVon.Text = ComboBox_EditGerChange.SelectedItem.ToString
            ElseIf ComboBox_EditGerChange.Tag = "Bis" Then
                MaskedTextBox_GerZeitBis.Text = ComboBox_EditGerChange.SelectedItem.ToString
            ElseIf ComboBox_EditGerChange.Tag = "Pause" Then
                MaskedTextBox_GerZeitPause.Text = ComboBox_EditGerChange.SelectedItem.ToString
            End If
            GerÄndernToolStripMenuItem_Click(Nothing, Nothing)
            ListView_Ger.Items(MyListviewIndex).Selected = True
            ComboBox_EditGerChange.Visible = False
        End If

    End Sub

#End Region

#Region "Änderungen"

    Private Sub Button_CheckALLBHA_Click(sender As Object, e As EventArgs) Handles Button_CheckALLBHA.Click
        ' Checks every item in ListView_Behinderungen through CentralOperations.
        CentralOperations.SetCheckBoxesInListView(ListView_Behinderungen, True)
    End Sub

#End Region

End Class
