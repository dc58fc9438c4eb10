' Handles the dlg_BTB form's add, change and delete actions for equipment (Geräte), personnel,
' work items (Leistungen), remarks and internal notes, and saves the general weather and status
' data. Each save handler copies control values into a CentralDataStore structure and writes it
' through DataBaseCenter. It then reloads the matching BTB array from CentralDataStore, takes the
' entry count from the Count field of element 0, and refills the list with the matching Load
' routine. Several handlers store SelectedFirma before the reload and reselect that firm
' afterwards through FindAndSetFirmaInToolStrip. Label_LeistungsID, Label_RemarksID and
' Label_InternID act as state switches holding empty text, "Neu" or a record ID, and their
' TextChanged handlers enable the matching inputs and menu items.
Partial Public Class dlg_BTB
    Inherits Form


    '-----------------------------------------------------------------------------------------------------
    'Geräte
    'Löschen vorhandenes Gerät
    Private Sub GerLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GerLöschenToolStripMenuItem.Click


        Dim sangabe As String
        ' Deletion needs at least one checked row and a Yes answer. AndAlso keeps the question
        ' from appearing when nothing is checked, and the ElseIf reports that empty case.
        ' Answering No makes the ElseIf false as well, so nothing happens.
        If ListView_Ger.CheckedItems.Count > 0 AndAlso MessageBox.Show("Ausgewähle Geräte löschen?", "Warnung!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then


            ' Each checked row's Tag holds the database id used as the key. The ListView is only
            ' rebuilt later by LoadGerate, so CheckedItems keeps the same rows while the loop
            ' deletes them.
            For i = 0 To ListView_Ger.CheckedItems.Count - 1
                DataBaseCenter.DeleteDataByKey("ressourcen_gerat_ref", "id", ListView_Ger.CheckedItems(i).Tag, "", False)

            Next

            ' The firm is captured before the reload so it can be reselected at the end.
            sangabe = SelectedFirma
            GerHinzufügenToolStripMenuItem.Enabled = False
            GerÄndernToolStripMenuItem.Enabled = False
            GerLöschenToolStripMenuItem.Enabled = False

            ' The equipment array is fetched again from the store rather than edited in place.
            ' GerateCount is read from the Count field of element 0 of the new array, and
            ' LoadGerate refills the list from it.
            BTB.Gerate = CentralDataStore.GetGerateForBTB(BTB.ID)
            BTB.GerateCount = BTB.Gerate(0).Count
            LoadGerate()

            ' Restores the firm remembered before the reload by clicking its tool strip item.
            FindAndSetFirmaInToolStrip(sangabe)

        ElseIf ListView_Ger.CheckedItems.Count = 0 Then
            MessageBox.Show("Keine Geräte ausgewählt.", "Hinweis!", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    'Gerätebaum: einchecken = alle Unterknoten auswählen/einchecken
    Private Sub TreeView_Ger_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView_Ger.AfterCheck

        ' Selecting the node whose check changed keeps the selection and the checkbox on the same
        ' node.
        TreeView_Ger.SelectedNode = e.Node

        If e.Node.Nodes.Count > 0 Then
            ' Setting a child's Checked raises AfterCheck again for that child, so the new state
            ' spreads through the whole subtree. For example, checking a parent checks each child,
            ' and each child checks its own children in turn.
            For i = 0 To e.Node.Nodes.Count - 1
                e.Node.Nodes(i).Checked = e.Node.Checked
            Next
        End If

        ' Nodes with image index 1 may not stay checked. The cascade above runs first, then the
        ' node is unchecked, which raises AfterCheck again and unchecks its children. So a checked
        ' image-1 node ends with itself and its whole subtree unchecked.
        If e.Node.ImageIndex = 1 And e.Node.Checked = True Then
            e.Node.Checked = False
        End If

    End Sub
    'Personalbaum: einchecken = alle Unterknoten auswählen/einchecken
    Private Sub TreeView_Pers_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView_Pers.AfterCheck

        ' Same downward cascade and image-index-1 rule as the equipment tree.
        TreeView_Pers.SelectedNode = e.Node

        If e.Node.Nodes.Count > 0 Then
            For i = 0 To e.Node.Nodes.Count - 1
                e.Node.Nodes(i).Checked = e.Node.Checked
            Next
        End If

        If e.Node.ImageIndex = 1 And e.Node.Checked = True Then
            e.Node.Checked = False
        End If
    End Sub

    'Personal ändern
    Private Sub PersÄndernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PersÄndernToolStripMenuItem.Click
        'sichern Firma
        Dim sangabe As String
        Dim dt As CentralDataStore.PersonalStruktur
        Dim PersID As Integer

        ' The firm is saved before the reload so FindAndSetFirmaInToolStrip can reselect it.
        sangabe = SelectedFirma

        ' Requires a selected row. Its Tag identifies the record to update, while dt.id comes
        ' separately from Label_PersID.
        PersID = ListView_Pers.SelectedItems(0).Tag

        'Werte übertragen
        dt.id = CInt(Label_PersID.Text)
        dt.Count = NumericUpDown_PersCount.Value
        dt.ZeitVon = MaskedTextBox_PersZeitVon.Text
        dt.ZeitBis = MaskedTextBox_PersZeitBis.Text
        dt.ZeitPause = MaskedTextBox_PersZeitPause.Text
        dt.ZeitDauer = MaskedTextBox_PersZeitDauer.Text
        dt.ZeitDauerTTL = TextBox_PersDauerTTL.Text

        'update selected personal
        DataBaseCenter.SavePersToBTB(BTB.ID, dt, PersID)

        ' Personnel is reloaded from the store after the update, with PersonalCount taken from the
        ' Count field of element 0. The handler passes an existing row id to SavePersToBTB,
        ' whereas the add handlers here pass -1.
        BTB.Personal = CentralDataStore.GetPersonalForBTB(BTB.ID)
        BTB.PersonalCount = BTB.Personal(0).Count
        LoadPersonal()

        '--- Treeview wird aktualisiert und ist einaugeklappt
        FindAndSetFirmaInToolStrip(sangabe)

        PersHinzufügenToolStripMenuItem.Enabled = False
        PersÄndernToolStripMenuItem.Enabled = False
        PersLöschenToolStripMenuItem.Enabled = False

    End Sub

    'Gerät hinzufügen
    Private Sub GerHinzufügenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GerHinzufügenToolStripMenuItem.Click

        Dim dt As CentralDataStore.GerateStruktur
        ' One structure is reused for every checked node, and all its fields are overwritten
        ' before each save.
        dt = New CentralDataStore.GerateStruktur

        'sichern Firma
        Dim sangabe As String
        sangabe = SelectedFirma

        'Geräteauswahl aus TreeView durchsuchen und eingecheckte Einträge hinzufügen
        For Each oLoopNode1 As TreeNode In TreeView_Ger.Nodes
            For Each oLoopNode2 As TreeNode In oLoopNode1.Nodes

                For Each oLoopNode3 As TreeNode In oLoopNode2.Nodes

                    ' For each checked leaf, the node is selected first, which raises the tree's
                    ' selection events. Only then are Label_GerID and the time fields read, so the
                    ' values saved are those present after that selection. SaveGerToBTB then
                    ' receives -1 as the last argument, which stores a new entry.
                    If oLoopNode3.Checked = True Then
                        'Threewview fokussieren
                        TreeView_Ger.SelectedNode = oLoopNode3
                        'Wert herausehen und hinzufügen, dabe ist die Reihenfolge entscheidend!!
                        dt.id = CInt(Label_GerID.Text)
                        dt.Count = NumericUpDown_GerCount.Value
                        dt.ZeitVon = MaskedTextBox_GerZeitVon.Text
                        dt.ZeitBis = MaskedTextBox_GerZeitBis.Text
                        dt.ZeitPause = MaskedTextBox_GerZeitPause.Text
                        dt.ZeitDauer = MaskedTextBox_GerZeitDauer.Text
                        dt.ZeitDauerTTL = TextBox_GerDauerTTL.Text

                        'neues Gerät speichern
                        DataBaseCenter.SaveGerToBTB(BTB.ID, dt, -1)

                    End If

                Next
            Next
        Next

        ' The list is rebuilt once, after all checked nodes have been saved, rather than once per
        ' node.
        BTB.Gerate = CentralDataStore.GetGerateForBTB(BTB.ID)
        BTB.GerateCount = BTB.Gerate(0).Count
        LoadGerate()

        '--- Treeview wird aktualisiert und ist einaugeklappt
        FindAndSetFirmaInToolStrip(sangabe)

    End Sub
    'gewähltes Gerät wird sofort gewählt
    Private Sub ListView_Ger_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles ListView_Ger.ItemCheck
        ' Checking a row also selects it, so the change handler can read SelectedItems(0).
        ListView_Ger.Items(e.Index).Selected = True

        ' ItemCheck fires before the new state is applied, so Checked and CheckedItems still show
        ' the old state. Checked = False means the row is being checked, and with one row already
        ' checked that makes two. Example: with row A checked, checking B gives Checked False and
        ' Count 1, so the change action is disabled.
        If ListView_Ger.Items(e.Index).Checked = False And ListView_Ger.CheckedItems.Count >= 1 Then
            GerÄndernToolStripMenuItem.Enabled = False
        End If
    End Sub
    'Gerät ändern
    Private Sub GerÄndernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GerÄndernToolStripMenuItem.Click
        'sichern Firma
        Dim sangabe As String
        Dim dt As CentralDataStore.GerateStruktur
        Dim PersID As Integer

        ' Firm saved for reselection after the reload.
        sangabe = SelectedFirma

        ' PersID here holds the Tag of the selected equipment row, which SaveGerToBTB receives as
        ' the entry to update. A selected row is required.
        PersID = ListView_Ger.SelectedItems(0).Tag

        'Werte übertragen
        dt.id = CInt(Label_GerID.Text)
        dt.Count = NumericUpDown_GerCount.Value
        dt.ZeitVon = MaskedTextBox_GerZeitVon.Text
        dt.ZeitBis = MaskedTextBox_GerZeitBis.Text
        dt.ZeitPause = MaskedTextBox_GerZeitPause.Text
        dt.ZeitDauer = MaskedTextBox_GerZeitDauer.Text
        dt.ZeitDauerTTL = TextBox_GerDauerTTL.Text

        'update selected gerät
        DataBaseCenter.SaveGerToBTB(BTB.ID, dt, PersID)

        ' Equipment is reloaded, and the count is taken from element 0 as in the other handlers.
        BTB.Gerate = CentralDataStore.GetGerateForBTB(BTB.ID)
        BTB.GerateCount = BTB.Gerate(0).Count
        LoadGerate()

        '--- Treeview wird aktualisiert und ist einaugeklappt
        FindAndSetFirmaInToolStrip(sangabe)

        GerHinzufügenToolStripMenuItem.Enabled = False
        GerÄndernToolStripMenuItem.Enabled = False
        GerLöschenToolStripMenuItem.Enabled = False
    End Sub

    'Leistungen
    'Leistung auswaählen
    Private Sub Label_LeistungsID_TextChanged(sender As Object, e As EventArgs) Handles Label_LeistungsID.TextChanged

        ' Three states: empty text disables every work-item input and action, "Neu" allows only
        ' adding, and any other text is taken as an existing ID that allows change and delete.
        If Label_LeistungsID.Text = "" Then
            'Disable Menus
            LeistungHinzufügenToolStripMenuItem.Enabled = False
            LeistungÄndernToolStripMenuItem.Enabled = False
            LeistungLöschenToolStripMenuItem.Enabled = False
            'Clear whole Screen
            Panel_BAP.Enabled = False
            TextBox_Leistung.Enabled = False
            RadioButton_LstVertrag.Enabled = False
            RadioButton_LstNachtrag.Enabled = False
            RadioButton_LstRegie.Enabled = False
            RadioButton_LstMangel.Enabled = False
        ElseIf Label_LeistungsID.Text = "Neu" Then
            LeistungHinzufügenToolStripMenuItem.Enabled = True
            LeistungÄndernToolStripMenuItem.Enabled = False
            LeistungLöschenToolStripMenuItem.Enabled = False
            Panel_BAP.Enabled = True
            TextBox_Leistung.Enabled = True
            RadioButton_LstVertrag.Enabled = True
            RadioButton_LstNachtrag.Enabled = True
            RadioButton_LstRegie.Enabled = True
            RadioButton_LstMangel.Enabled = True
        Else
            LeistungHinzufügenToolStripMenuItem.Enabled = False
            LeistungÄndernToolStripMenuItem.Enabled = True
            LeistungLöschenToolStripMenuItem.Enabled = True
            Panel_BAP.Enabled = True
            TextBox_Leistung.Enabled = True
            RadioButton_LstVertrag.Enabled = True
            RadioButton_LstNachtrag.Enabled = True
            RadioButton_LstRegie.Enabled = True
            RadioButton_LstMangel.Enabled = True
        End If

    End Sub
    'Key key press autotext
    Private Sub TextBox_Leistung_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_Leistung.KeyUp

        ' AutoText receives every key event first, before the paste and save shortcuts below are
        ' checked.
        AutoTextCompletion.AutoText(TextBox_Leistung, Label_Autotext, e)

        ' After Ctrl+V the text is flattened to one line: tabs and CRLF become spaces, the ends
        ' are trimmed, and runs of spaces are collapsed.
        If (e.Control And (e.KeyValue = Keys.V)) Then
            Dim s As String = TextBox_Leistung.Text.Replace(vbTab, " ").Replace(vbCrLf, " ").Trim()
            ' A single Replace pass does not always reach one space. Four spaces become two after
            ' the first pass and one after the second, so the loop repeats until no double space
            ' remains.
            Do Until Not s.Contains("  ")
                s = s.Replace("  ", " ")
            Loop
            TextBox_Leistung.Text = s
        End If

        ' Ctrl+S saves the work item: it adds when the add action is enabled and updates when the
        ' change action is enabled. Label_LeistungsID_TextChanged never enables both at once, but
        ' the second check reads Enabled after the first click handler has run. Both handlers are
        ' called with Nothing, since they do not use sender or e.
        If (e.Control And (e.KeyValue = Keys.S) And LeistungHinzufügenToolStripMenuItem.Enabled) Then
            LeistungHinzufügenToolStripMenuItem_Click(Nothing, Nothing)
        End If

        If (e.Control And (e.KeyValue = Keys.S) And LeistungÄndernToolStripMenuItem.Enabled) Then
            LeistungÄndernToolStripMenuItem_Click(Nothing, Nothing)
        End If
    End Sub
    'Leistung hinzufügen
    Private Sub LeistungHinzufügenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LeistungHinzufügenToolStripMenuItem.Click

        ' Text made only of spaces is rejected. For example, "   " becomes "" after removing
        ' spaces, so the error message is shown.
        If TextBox_Leistung.Text.Replace(" ", "").Length > 0 Then
            Dim dt As CentralDataStore.BauleistungStruktur
            dt = New CentralDataStore.BauleistungStruktur
            ' The new work item is stored under the firm currently selected in the tool strip.
            dt.Baufirma = SelectedFirma

            'sichern Firma
            Dim sangabe As String
            sangabe = SelectedFirma

            dt.Leistungstext = TextBox_Leistung.Text
            dt.Vertrag = RadioButton_LstVertrag.Checked
            dt.Nachtrag = RadioButton_LstNachtrag.Checked
            dt.Regie = RadioButton_LstRegie.Checked
            dt.Mangel = RadioButton_LstMangel.Checked

            ' The checked BAP entries are stored as the semicolon-separated string held in
            ' CheckedNumbers, the same format ListView_Leistungen_Click builds.
            dt.BAPVorgang = CheckedTreeViewData.CheckedNumbers

            'neue Leistung speichern
            DataBaseCenter.SaveLeistungToBTB(BTB.ID, dt, -1)

            ' After saving with -1, which creates a new entry, the work items are reloaded and the
            ' count is taken from element 0.
            BTB.Bauleistung = CentralDataStore.GetBauleistungForBTB(BTB.ID)
            BTB.BauleistungCount = BTB.Bauleistung(0).Count

            SetDefaults()

            LoadLeistungen()

            FindAndSetFirmaInToolStrip(sangabe)
        Else
            MessageBox.Show("Keine Leistungsbeschreibung eingegeben!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    'Leistung ändern
    Private Sub LeistungÄndernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LeistungÄndernToolStripMenuItem.Click
        Dim LeistungId As Integer
        ' Relies on implicit conversion of the label text. The change action is only enabled when
        ' the label holds neither empty text nor "Neu".
        LeistungId = Label_LeistungsID.Text
        Dim dt As CentralDataStore.BauleistungStruktur
        dt = New CentralDataStore.BauleistungStruktur
        dt.Baufirma = SelectedFirma 'name
        'sichern Firma
        Dim sangabe As String
        sangabe = SelectedFirma

        dt.Leistungstext = TextBox_Leistung.Text
        dt.Vertrag = RadioButton_LstVertrag.Checked
        dt.Nachtrag = RadioButton_LstNachtrag.Checked
        dt.Regie = RadioButton_LstRegie.Checked
        dt.Mangel = RadioButton_LstMangel.Checked
        ' In VB a Nothing string compares equal to "", so this test is false for both Nothing and
        ' empty text. In either case BAPVorgang is stored as an empty string.
        If CheckedTreeViewData.CheckedNumbers <> Nothing Then
            dt.BAPVorgang = CheckedTreeViewData.CheckedNumbers
        Else
            dt.BAPVorgang = ""
        End If

        'update selected leistung
        DataBaseCenter.SaveLeistungToBTB(BTB.ID, dt, LeistungId)

        BTB.Bauleistung = CentralDataStore.GetBauleistungForBTB(BTB.ID)
        BTB.BauleistungCount = BTB.Bauleistung(0).Count

        LoadLeistungen()

        FindAndSetFirmaInToolStrip(sangabe)

        ' Defaults are restored only after the list reload and the firm reselection.
        SetDefaults()
    End Sub

    'Leistung Löschen
    Private Sub LeistungLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LeistungLöschenToolStripMenuItem.Click

        Dim sangabe As String
        ' Same confirm-then-delete pattern as for equipment; the ElseIf only reports an empty
        ' selection.
        If ListView_Leistungen.CheckedItems.Count > 0 AndAlso MessageBox.Show("Ausgewähle Leistungen löschen?", "Warnung!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then


            For i = 0 To ListView_Leistungen.CheckedItems.Count - 1
                ' Rows are deleted from leistungen_ref by the id in each checked row's Tag, while
                ' the list stays unchanged until LoadLeistungen.
                DataBaseCenter.DeleteDataByKey("leistungen_ref", "id", ListView_Leistungen.CheckedItems(i).Tag, "", False)
            Next

            sangabe = SelectedFirma
            BTB.Bauleistung = CentralDataStore.GetBauleistungForBTB(BTB.ID)
            BTB.BauleistungCount = BTB.Bauleistung(0).Count
            LoadLeistungen()

            FindAndSetFirmaInToolStrip(sangabe)


            'Update Autovervollständigung
            CentralDataStore.ProjectData.Leistungswörter = DataBaseCenter.LoadLeistungsWords()

            'End
            SetDefaults()

        ElseIf ListView_Leistungen.CheckedItems.Count = 0 Then
            MessageBox.Show("Keine Leistungen zum löschen gewählt.", "Hinweis!", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub ListView_Leistungen_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles ListView_Leistungen.ItemCheck

    End Sub

    ''' <summary>
    ''' Clicks the first tool strip item whose text equals Firma, which raises that item's Click
    ''' handlers. When no item matches, nothing happens. The handlers use it to restore the firm
    ''' they remembered in sangabe.
    ''' </summary>
    Private Sub FindAndSetFirmaInToolStrip(Firma As String)
        Dim i As Integer


        For i = 0 To ToolStrip_Firma.Items.Count - 1
            If ToolStrip_Firma.Items(i).Text = Firma Then
                ToolStrip_Firma.Items(i).PerformClick()
                Exit Sub
            End If
        Next i

    End Sub

    Private Sub ListView_Leistungen_Click(sender As Object, e As EventArgs) Handles ListView_Leistungen.Click

        Dim idx As Integer
        ' The editor is reset before a row is loaded, and the autocompletion word list is
        ' refreshed.
        SetDefaults()
        AutoTextCompletion.UpdateWorList()
        'Find Werte of the selected Firma
        If ListView_Leistungen.SelectedItems.Count > 0 Then
            Dim SelectedID As Integer = ListView_Leistungen.SelectedItems(0).Tag
            ' FindIndex returns the array position of the entry whose ID equals the row's Tag, or
            ' -1 if there is none.
            idx = Array.FindIndex(BTB.Bauleistung, Function(x) x.ID = SelectedID)

            ' Only positions above 0 are loaded. Element 0, whose Count field the handlers read as
            ' the entry count, is never shown in the editor, and -1 is excluded as well.
            If idx > 0 Then
                Label_LeistungsID.Text = BTB.Bauleistung(idx).ID
                TextBox_Leistung.Text = BTB.Bauleistung(idx).Leistungstext
                ' Reselects the entry's own firm in the tool strip.
                FindAndSetFirmaInToolStrip(BTB.Bauleistung(idx).Baufirma)
                RadioButton_LstVertrag.Checked = BTB.Bauleistung(idx).Vertrag
                RadioButton_LstNachtrag.Checked = BTB.Bauleistung(idx).Nachtrag
                RadioButton_LstRegie.Checked = BTB.Bauleistung(idx).Regie
                RadioButton_LstMangel.Checked = BTB.Bauleistung(idx).Mangel
                'set bap data
                CheckedTreeViewData.CheckedNumbers = Nothing
                CheckedTreeViewData.CheckedNames = Nothing
                For n As Integer = 1 To BTB.Bauleistung(idx).BAP.AnzahlVorgange
                    ' Appending to a Nothing string starts from empty text, so UIDs 5 and 9 give
                    ' "5;9;".
                    CheckedTreeViewData.CheckedNumbers += BTB.Bauleistung(idx).BAP.Vorgange(n).UID.ToString() & ";"
                Next n
                ' The trailing semicolon is removed only when at least one UID was added, giving
                ' "5;9". The names then come from the third column of the selected row; with no
                ' UIDs, both values stay Nothing.
                If CheckedTreeViewData.CheckedNumbers <> Nothing Then
                    CheckedTreeViewData.CheckedNumbers = CheckedTreeViewData.CheckedNumbers.Substring(0, CheckedTreeViewData.CheckedNumbers.Length - 1)
                    CheckedTreeViewData.CheckedNames = ListView_Leistungen.SelectedItems(0).SubItems(2).Text
                End If

                FillListViewBAP()
            End If
        End If

    End Sub

    'Weitere Bemerkungen
    'Bemerkung auswaählen
    Private Sub Label_RemarksID_TextChanged(sender As Object, e As EventArgs) Handles Label_RemarksID.TextChanged

        ' Two branches: "Neu" clears the text box and allows only adding, while any other text,
        ' empty included, enables change and delete.
        If Label_RemarksID.Text = "Neu" Then
            TextBox_RemarksText.Text = ""
            TextBox_RemarksText.Enabled = True
            RemarksHinzufügenToolStripMenuItem.Enabled = True
            RemarksÄndernToolStripMenuItem.Enabled = False
            RemarksLöschenToolStripMenuItem.Enabled = False
        Else
            RemarksHinzufügenToolStripMenuItem.Enabled = False
            TextBox_RemarksText.Enabled = True
            RemarksÄndernToolStripMenuItem.Enabled = True
            RemarksLöschenToolStripMenuItem.Enabled = True
        End If
    End Sub
    'autotext bemerkungen
    Private Sub TextBox_RemarksText_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_RemarksText.KeyUp

        AutoTextCompletion.AutoText(TextBox_RemarksText, Label_Autotext, e)
    End Sub
    'Bemerkung hinzufügen
    Private Sub RemarksHinzufügenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemarksHinzufügenToolStripMenuItem.Click

        ' A category node must be selected and the text must not be empty, otherwise the click
        ' does nothing. The node's Tag becomes the remark's category.
        If TreeView_Remarks.SelectedNode IsNot Nothing And TextBox_RemarksText.Text <> "" Then
            Dim dt As CentralDataStore.RemarksInternStruktur
            dt = New CentralDataStore.RemarksInternStruktur
            dt.RefKat = TreeView_Remarks.SelectedNode.Tag
            dt.Text = TextBox_RemarksText.Text

            'neue Bemerkung speichern
            DataBaseCenter.SaveRemarkInternToBTB(BTB.ID, dt, "remarks", -1)

            ' After saving with -1 (a new entry) in the "remarks" area, the editor is reset and
            ' the autocompletion words in ProjectData are reloaded. The remarks are then fetched
            ' again, with the count from element 0.
            SetDefaults()

            CentralDataStore.ProjectData.Leistungswörter = DataBaseCenter.LoadLeistungsWords()

            BTB.Remarks = CentralDataStore.GetRemarksInternForBTB(BTB.ID, "remarks")
            BTB.RemarksCount = BTB.Remarks(0).Count
            LoadRemarks()
        End If
    End Sub
    'gewählte Bemerkung wird sofort gewählt
    Private Sub ListView_Remarks_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles ListView_Remarks.ItemCheck
        ' Same select-on-check and two-or-more-checked rule as ListView_Ger_ItemCheck.
        ListView_Remarks.Items(e.Index).Selected = True

        If ListView_Remarks.Items(e.Index).Checked = False And ListView_Remarks.CheckedItems.Count >= 1 Then
            RemarksÄndernToolStripMenuItem.Enabled = False
        End If
    End Sub

    'Auswahl Bemerkung zum ändern
    Private Sub ListView_Remarks_Click(sender As Object, e As EventArgs) Handles ListView_Remarks.Click

        SetDefaults()

        'Make sure something is selected
        If ListView_Remarks.SelectedItems.Count = 1 Then
            Dim i As Integer = -1
            Dim RefKat As Integer = "-1"
            Dim r As TreeNode()

            ' Clearing the label first makes the tree selection below find it empty, and
            ' TreeView_Remarks_AfterSelect then switches it to "Neu", which clears the text box.
            ' That is why the real ID and text are assigned only after the tree selection.
            Label_RemarksID.Text = ""
            RemarksHinzufügenToolStripMenuItem.Enabled = False
            RemarksÄndernToolStripMenuItem.Enabled = True
            RemarksLöschenToolStripMenuItem.Enabled = True

            Dim SelectedID As Long = ListView_Remarks.SelectedItems(0).Tag
            ' The row's Tag must be an ID present in BTB.Remarks. Its RefKat is the category to
            ' select in the tree.
            i = Array.FindIndex(BTB.Remarks, Function(x) x.ID = SelectedID)

            RefKat = BTB.Remarks(i).RefKat

            'Baum Auswahl löschen
            TreeView_Remarks.CollapseAll()
            ' Clearing the selection first makes the next assignment a change of selection.
            TreeView_Remarks.SelectedNode = Nothing

            ' Nodes.Find searches all levels for nodes whose Name equals the category number as
            ' text. When none matches, the tree is left without a selection.
            r = TreeView_Remarks.Nodes.Find(RefKat.ToString, True)
            If r.Length > 0 Then
                ' Select the node and make sure it is visible.
                TreeView_Remarks.SelectedNode = r(0)
                TreeView_Remarks.SelectedNode.EnsureVisible()
            End If

            Label_RemarksID.Text = BTB.Remarks(i).ID.ToString()
            TextBox_RemarksText.Text = BTB.Remarks(i).Text

        ElseIf ListView_Remarks.SelectedItems.Count > 1 Then
            ' With several rows selected, only the change action is disabled.
            RemarksÄndernToolStripMenuItem.Enabled = False
        End If
    End Sub
    'Select bemerkungstext
    Private Sub TreeView_Remarks_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView_Remarks.AfterSelect
        ' Copying ImageIndex keeps the node's own icon while it is selected.
        e.Node.SelectedImageIndex = e.Node.ImageIndex
        ' An empty ID label means no remark is loaded, so choosing a category starts a new one.
        If Label_RemarksID.Text = "" Then
            Label_RemarksID.Text = "Neu"
            AutoTextCompletion.UpdateWorList()
        End If
    End Sub
    'Bemerkungsbereich abbrechen
    Private Sub RemarksAbbruchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemarksAbbruchToolStripMenuItem.Click, AbbruchToolStripMenuItem.Click, InternAbbruchToolStripMenuItem.Click
        ' Shared by three cancel items, all of which just reset the editor through SetDefaults.
        SetDefaults()
    End Sub
    'Bemerkungen ändern
    Private Sub RemarksÄndernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemarksÄndernToolStripMenuItem.Click

        ' Same checks and reload as adding. The ID label's text is passed as the entry to update;
        ' after a list click, it holds the loaded remark's ID.
        If TreeView_Remarks.SelectedNode IsNot Nothing And TextBox_RemarksText.Text <> "" Then
            Dim dt As CentralDataStore.RemarksInternStruktur
            dt = New CentralDataStore.RemarksInternStruktur
            dt.RefKat = TreeView_Remarks.SelectedNode.Tag
            dt.Text = TextBox_RemarksText.Text

            'update selected remark
            DataBaseCenter.SaveRemarkInternToBTB(BTB.ID, dt, "remarks", Label_RemarksID.Text)


            SetDefaults()

            CentralDataStore.ProjectData.Leistungswörter = DataBaseCenter.LoadLeistungsWords()

            BTB.Remarks = CentralDataStore.GetRemarksInternForBTB(BTB.ID, "remarks")
            BTB.RemarksCount = BTB.Remarks(0).Count
            LoadRemarks()
        End If
    End Sub

    'Bemerkungen löschen
    Private Sub RemarksLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemarksLöschenToolStripMenuItem.Click

        ' The confirmation is asked even when nothing is checked. With zero checked rows the loop
        ' does nothing, but the list is still reloaded.
        If MessageBox.Show("Ausgewähle Einträge löschen?", "Warnung!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then

            For i = 0 To ListView_Remarks.CheckedItems.Count - 1
                DataBaseCenter.DeleteDataByKey("remarks", "id", ListView_Remarks.CheckedItems(i).Tag, "", False)
            Next

            SetDefaults()
            'Update Autovervollständigung
            CentralDataStore.ProjectData.Leistungswörter = DataBaseCenter.LoadLeistungsWords()
            BTB.Remarks = CentralDataStore.GetRemarksInternForBTB(BTB.ID, "remarks")
            BTB.RemarksCount = BTB.Remarks(0).Count
            LoadRemarks()
        End If

    End Sub

    'General Data
    Private Sub SaveGeneralDataToBTB(sender As Object, e As EventArgs) Handles Label_BstVon.TextChanged, ComboBox_Bearbeiter.TextChanged

        ' When LoadDataFirst is True nothing is written, so filling the controls during loading
        ' causes no save. Each text change of Label_BstVon or ComboBox_Bearbeiter copies all
        ' weather fields, not only the one that changed.
        If LoadDataFirst = False Then

            BTB.Bearbeiter = ComboBox_Bearbeiter.Text
            BTB.Temp_min = ComboBox_TempMin.Text
            BTB.Temp_max = ComboBox_TempMax.Text
            BTB.TempBauteil = ComboBox_TempBauteil.Text
            BTB.WindV = ComboBox_WindV.Text
            BTB.WindE = ComboBox_WinE.Text
            BTB.FlagSonne = CheckBox_Sonne.Checked
            BTB.FlagWind = CheckBox_Wind.Checked
            BTB.FlagSchnee = CheckBox_Schnee.Checked
            BTB.FlagRegen = CheckBox_Regen.Checked
            BTB.FlagFrost = CheckBox_Frost.Checked
            BTB.SonstWitt = ComboBox_SonstWitterung.Text
            ' Section flags follow the counts; for example, PersonalCount 0 gives FlagPersonal
            ' False.
            BTB.FlagPersonal = BTB.PersonalCount > 0
            BTB.FlagGerate = BTB.GerateCount > 0
            BTB.FlagLeistung = BTB.BauleistungCount > 0
            BTB.FlagRemarks = BTB.RemarksCount > 0
            BTB.FlagIntern = BTB.InternCount > 0
            Dim Item As ListViewItem
            ' FlagBehinderungBTB is set when a remarks row matches "Störung" or "Behinderung" as a
            ' text prefix. An empty list skips the search and gives False.
            If ListView_Remarks.Items.Count > 0 Then
                Item = ListView_Remarks.FindItemWithText("Störung")
                BTB.FlagBehinderungBTB = Item IsNot Nothing
                Item = ListView_Remarks.FindItemWithText("Behinderung")
                BTB.FlagBehinderungBTB = BTB.FlagBehinderungBTB Or Item IsNot Nothing
            Else
                BTB.FlagBehinderungBTB = False
            End If

            Dim res As String
            ' Counts the rows in behinderungen_btb whose ref_btb equals BTB.Nr, with "0" as the
            ' default. Any other result, such as "2", sets FlagBehinderungBHA.
            res = DataBaseCenter.GetSingleDBFieldValue("SELECT count(ref_btb) as anz FROM behinderungen_btb where ref_btb=" & BTB.Nr.ToString, "anz", "0")
            BTB.FlagBehinderungBHA = res <> "0"

            ' All general fields and flags are written in one call for BTB.ID.
            DataBaseCenter.SaveGeneralDataToBTB(BTB.ID, BTB)

        End If
    End Sub

    Private Sub dlg_BTB_FormClosing(sender As Object, e As FormClosingEventArgs)
        ' Runs the same save; sender and e are passed on but not used by it.
        SaveGeneralDataToBTB(sender, e)
    End Sub
    'autotext intern
    Private Sub TextBox_Intern_KeyUp(sender As Object, e As KeyEventArgs)
        ' Autocompletion for the internal-note text box, like the remarks text box.
        AutoTextCompletion.AutoText(TextBox_InternText, Label_Autotext, e)
    End Sub


    'Intern
    'Intern auswaählen
    Private Sub Label_InternID_TextChanged(sender As Object, e As EventArgs) Handles Label_InternID.TextChanged
        ' Same two-branch switch as Label_RemarksID, applied to the internal notes.
        If Label_InternID.Text = "Neu" Then
            TextBox_InternText.Text = ""
            TextBox_InternText.Enabled = True
            InternHinzufügenToolStripMenuItem.Enabled = True
            InternÄndernToolStripMenuItem.Enabled = False
            InternLöschenToolStripMenuItem.Enabled = False
        Else
            InternHinzufügenToolStripMenuItem.Enabled = False
            TextBox_InternText.Enabled = True
            InternÄndernToolStripMenuItem.Enabled = True
            InternLöschenToolStripMenuItem.Enabled = True
        End If
    End Sub

    'Auswahl Intern Eintrag zum ändern
    Private Sub ListView_Intern_Click(sender As Object, e As EventArgs) Handles ListView_Intern.Click
        SetDefaults()

        'Make sure something is selected
        If ListView_Intern.SelectedItems.Count = 1 Then
            Dim i As Integer = -1
            Dim RefKat As Integer = "-1"
            Dim r As TreeNode()

            ' The label is cleared first, and the ID and text are assigned after the tree
            ' selection, in the same order as the remarks list.
            Label_InternID.Text = ""
            InternHinzufügenToolStripMenuItem.Enabled = False
            InternÄndernToolStripMenuItem.Enabled = True
            InternLöschenToolStripMenuItem.Enabled = True

            Dim SelectedID As Long = ListView_Intern.SelectedItems(0).Tag
            i = Array.FindIndex(BTB.Intern, Function(x) x.ID = SelectedID)

            RefKat = BTB.Intern(i).RefKat
            'Baum Auswahl löschen
            TreeView_Intern.CollapseAll()
            TreeView_Intern.SelectedNode = Nothing

            ' The category node is found by its Name on all tree levels.
            r = TreeView_Intern.Nodes.Find(RefKat.ToString, True)
            If r.Length > 0 Then
                ' Select the node and make sure it is visible.
                TreeView_Intern.SelectedNode = r(0)
                TreeView_Intern.SelectedNode.EnsureVisible()
            End If

            Label_InternID.Text = BTB.Intern(i).ID.ToString()
            TextBox_InternText.Text = BTB.Intern(i).Text

        ElseIf ListView_Intern.SelectedItems.Count > 1 Then
            InternÄndernToolStripMenuItem.Enabled = False
        End If
    End Sub
    'Intern hinzufügen
    Private Sub InternHinzufügenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InternHinzufügenToolStripMenuItem.Click
        ' New internal entries are saved with -1 under the "Intern" area. The autocompletion words
        ' and the Intern list are then reloaded, with InternCount from element 0.
        If TreeView_Intern.SelectedNode IsNot Nothing And TextBox_InternText.Text <> "" Then
            Dim dt As CentralDataStore.RemarksInternStruktur
            dt = New CentralDataStore.RemarksInternStruktur
            dt.RefKat = TreeView_Intern.SelectedNode.Tag
            dt.Text = TextBox_InternText.Text

            'neuen Intern-Eintrag speichern
            DataBaseCenter.SaveRemarkInternToBTB(BTB.ID, dt, "Intern", -1)

            SetDefaults()

            CentralDataStore.ProjectData.Leistungswörter = DataBaseCenter.LoadLeistungsWords()

            BTB.Intern = CentralDataStore.GetRemarksInternForBTB(BTB.ID, "Intern")
            BTB.InternCount = BTB.Intern(0).Count
            LoadIntern()
        End If

    End Sub
    'Intern ändern
    Private Sub InternÄndernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InternÄndernToolStripMenuItem.Click

        ' Updates the "Intern" entry whose ID the label holds, then reloads as in the add handler.
        If TreeView_Intern.SelectedNode IsNot Nothing And TextBox_InternText.Text <> "" Then
            Dim dt As CentralDataStore.RemarksInternStruktur
            dt = New CentralDataStore.RemarksInternStruktur
            dt.RefKat = TreeView_Intern.SelectedNode.Tag
            dt.Text = TextBox_InternText.Text

            'update selected intern
            DataBaseCenter.SaveRemarkInternToBTB(BTB.ID, dt, "Intern", Label_InternID.Text)

            SetDefaults()

            CentralDataStore.ProjectData.Leistungswörter = DataBaseCenter.LoadLeistungsWords()

            BTB.Intern = CentralDataStore.GetRemarksInternForBTB(BTB.ID, "Intern")
            BTB.InternCount = BTB.Intern(0).Count
            LoadIntern()
        End If

    End Sub


End Class
