' Event handlers of the dlg_BTB form for the internal-remarks list, the photo grid and the
' Behinderungen (BHA) entries. The delete handlers remove rows through DataBaseCenter by key,
' re-read the affected array into BTB and then redraw it with the matching Load method.
' LoadSingleBHA fills a read-only detail view of one entry from BB.BehinderungenDaten, and
' BHAÄndernToolStripMenuItem_Click later unlocks those same controls for editing. A selection in
' ListView_Behinderungen must therefore exist and be loaded before the edit menu item does
' anything useful.
Imports System.Drawing.Drawing2D

Partial Public Class dlg_BTB
    Inherits System.Windows.Forms.Form


#Region "BTB - BHA"

    ''' <summary>
    ''' Asks once for confirmation, then deletes every checked entry from the "Intern" table by its
    ''' id and reloads the form and the list.
    ''' </summary>
    Private Sub InternLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InternLöschenToolStripMenuItem.Click

        If MessageBox.Show("Ausgewähle Einträge löschen?", "Warnung!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

            ' The loop only deletes database rows and leaves the ListView alone, so CheckedItems
            ' keeps the same count and order for the whole loop.
            For i As Integer = 0 To ListView_Intern.CheckedItems.Count - 1

                ' The key is the item's Tag, which holds the row id of the internal entry.
                DataBaseCenter.DeleteDataByKey("Intern", "id", ListView_Intern.CheckedItems.Item(i).Tag, "", False)

            Next

            SetDefaults()
            ProjectData.Leistungswörter = DataBaseCenter.LoadLeistungsWords

            ' Einträge einlesen Bereich Intern
            '----------------------------------------------------------------------------------------------------------
            BTB.Intern = GetRemarksInternForBTB(BTB.ID, "Intern")
            ' InternCount is read from the Count of element 0 of the returned array, not from the
            ' array length, so it must be set after the re-read on the line above.
            BTB.InternCount = BTB.Intern(0).Count
            ' LoadIntern redraws from BTB.Intern, so it runs only after both the array and its
            ' count have been refreshed.
            LoadIntern()

        End If

    End Sub

    Private Sub DataGridView_Fotos_CellClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub Label_FotoID_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub DataGridView_Fotos_MouseDoubleClick(sender As Object, e As MouseEventArgs)

        ' The photo ID comes from the Tag of the grid's current cell, not from the cell under the
        ' mouse pointer.
        Dim BildID As Integer = DataGridView_FotosBTB.Rows(DataGridView_FotosBTB.CurrentCell.RowIndex).Cells(DataGridView_FotosBTB.CurrentCell.ColumnIndex).Tag

        ' FindIndex returns -1 when no loaded photo has that ID, and then the handler does
        ' nothing.
        Dim indexBild = Array.FindIndex(BTB.Fotos, Function(BB) BB.ID = BildID)

        If indexBild > -1 Then
            ' After the zoom dialog returns, the photos are re-read from the database and the grid
            ' is rebuilt, whatever the dialog did.
            dlg_ZoomBild.Init(BTB.Fotos(indexBild))

            BTB.Fotos = GetPictureForBTB(BTB.ID)
            BTB.FotosCount = BTB.Fotos(0).Count
            ' FlagFotos is True only when at least one photo was loaded, for example False for a
            ' count of 0 and True for 3.
            BTB.FlagFotos = BTB.FotosCount > 0
            LoadFotosBTB()

        End If

    End Sub

    ''' <summary>
    ''' Deletes the photos in the selected grid rows after one confirmation, then rebuilds the grid
    ''' from a fresh database read.
    ''' </summary>
    Private Sub FotoLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FotoBTBLöschenToolStripMenuItem.Click

        If DataGridView_FotosBTB.SelectedRows.Count > 0 Then

            If MessageBox.Show("Ausgewähle Bilder löschen?", "Warnung!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

                For i As Integer = 0 To DataGridView_FotosBTB.SelectedRows.Count - 1

                    ' Deletion reads the photo ID from the hidden ID column; Mono loses a row Tag
                    ' set while the photo tab is hidden.
                    Dim ElementID As Integer = DataGridView_FotosBTB.Rows(DataGridView_FotosBTB.SelectedRows(i).Index).Cells("ID").Value

                    ' A row whose ID does not match any entry in BTB.Fotos is skipped, and nothing
                    ' is deleted for it.
                    Dim indexBild = Array.FindIndex(BTB.Fotos, Function(BB) BB.ID = ElementID)

                    If indexBild > -1 Then

                        ' Each photo is removed in two steps: its row in "bilder" by id, then
                        ' every row in "bilder_ref" whose ref_bild holds the same ID.
                        DataBaseCenter.DeleteDataByKey("bilder", "id", BTB.Fotos(indexBild).ID, "Bild löschen?", False)
                        DataBaseCenter.DeleteDataByKey("bilder_ref", "ref_bild", BTB.Fotos(indexBild).ID, "Bild löschen?", False)

                    End If

                Next

                ' The reload stays outside the loop because the loop reads SelectedRows on every
                ' pass, and rebuilding the grid part-way through would change those rows.
                BTB.Fotos = GetPictureForBTB(BTB.ID)
                BTB.FotosCount = BTB.Fotos(0).Count
                BTB.FlagFotos = BTB.FotosCount > 0
                LoadFotosBTB()

            End If
        End If

    End Sub

    Private Sub ListView_Behinderungen_Click(sender As Object, e As EventArgs) Handles ListView_Behinderungen.Click

        ' Each click reloads the detail view for whichever item is selected at that moment.
        LoadSingleBHA()

    End Sub

    ''' <summary>
    ''' Resets the form, then shows the selected entry from BB.BehinderungenDaten in read-only form,
    ''' including its BTB days, resources, weather, photos and plan tasks. With no selection, only
    ''' SetDefaults runs.
    ''' </summary>
    Private Sub LoadSingleBHA()
        SetDefaults()

        If ListView_Behinderungen.SelectedItems.Count > 0 Then

            ' These two menu items are enabled whenever an item is selected, even if its id is not
            ' found below.
            BTBBHA_Hinzufügen_ToolStripMenuItem.Enabled = True
            BTBBHA_Lösen_ToolStripMenuItem.Enabled = True


            ' The item's Tag holds the entry id, which is matched against the id field of each
            ' record in BB.BehinderungenDaten.
            Dim ElementID As Integer = ListView_Behinderungen.SelectedItems(0).Tag

            Dim IndexBehinderungen = Array.FindIndex(BB.BehinderungenDaten, Function(BHA) BHA.id = ElementID)
            ' In this state Neu is disabled, Ändern and Löschen are enabled, and the input areas
            ' stay locked until the edit handler enables them.
            If IndexBehinderungen > -1 Then

                BHANeuToolStripMenuItem.Enabled = False
                BHAÄndernToolStripMenuItem.Enabled = True
                BHALöschenToolStripMenuItem.Enabled = True

                Panel_BHA_Allgemein.Enabled = False
                TabPage_BHA_Urs_Witterung.Enabled = False
                TabPage_BHA_Urs_Vorleistungen.Enabled = False
                TabPage_BHA_Urs_Planung.Enabled = False
                TabPage_BHA_Urs_Anordnung.Enabled = False
                TextBox_BHA_Ausw_memo.Enabled = False

                ComboBox_BHATyp.Text = BB.BehinderungenDaten(IndexBehinderungen).Typ
                Label_BHANr.Text = BB.BehinderungenDaten(IndexBehinderungen).LfdNr
                ComboBox_BHABearbeiter.Text = BB.BehinderungenDaten(IndexBehinderungen).Bearbeiter
                TextBox_BHATitel.Text = BB.BehinderungenDaten(IndexBehinderungen).BezKurz
                TextBox_BHAOrt.Text = BB.BehinderungenDaten(IndexBehinderungen).Ort

                ' Because the value is compared with Nothing, a default value shows as an empty
                ' masked box instead of being formatted as text. The same check is applied to
                ' Anfang, Ende and Abmeldung.
                If BB.BehinderungenDaten(IndexBehinderungen).Datum = Nothing Then
                    MaskedTextBox_BHADatum.Text = ""
                Else
                    MaskedTextBox_BHADatum.Text = BB.BehinderungenDaten(IndexBehinderungen).Datum.ToString
                End If

                If BB.BehinderungenDaten(IndexBehinderungen).Anfang = Nothing Then
                    MaskedTextBox_BHAVon.Text = ""
                Else
                    MaskedTextBox_BHAVon.Text = BB.BehinderungenDaten(IndexBehinderungen).Anfang.ToString
                End If

                If BB.BehinderungenDaten(IndexBehinderungen).Ende = Nothing Then
                    MaskedTextBox_BHABis.Text = ""
                Else
                    MaskedTextBox_BHABis.Text = BB.BehinderungenDaten(IndexBehinderungen).Ende.ToString
                End If

                If BB.BehinderungenDaten(IndexBehinderungen).Abmeldung = Nothing Then
                    MaskedTextBox_BHAAbmeldung.Text = ""
                Else
                    MaskedTextBox_BHAAbmeldung.Text = BB.BehinderungenDaten(IndexBehinderungen).Abmeldung.ToString
                End If


                ' The weather causes are checked here, before the BTB loop below, because that
                ' loop adds weather rows only when this list has at least one checked item.
                SetCheckStatusInCheckedListBox(True, CheckedListBox_BHA_Urs_Witterung, BB.BehinderungenDaten(IndexBehinderungen).Urs_Witt_list)
                TextBox_BHA_Urs_Witt_txt.Text = BB.BehinderungenDaten(IndexBehinderungen).Urs_Witt_txt
                TextBox_BHA_Urs_Witt_Memo.Text = BB.BehinderungenDaten(IndexBehinderungen).Urs_witt_memo


                SetCheckStatusInCheckedListBox(True, CheckedListBox_BHA_Urs_Vorl, BB.BehinderungenDaten(IndexBehinderungen).Urs_Vorl_Grund_list)
                SetCheckStatusInCheckedListBox(True, CheckedListBox_BHA_Urs_Vorl_Verur, BB.BehinderungenDaten(IndexBehinderungen).Urs_Vorl_Verus_list)

                TextBox_BHA_Urs_Vorl_txt.Text = BB.BehinderungenDaten(IndexBehinderungen).Urs_Vorl_Grund_txt
                TextBox_BHA_Urs_Vorl_Verus_txt.Text = BB.BehinderungenDaten(IndexBehinderungen).Urs_Vorl_Verurs_txt
                TextBox_BHA_Urs_Vorl_memo.Text = BB.BehinderungenDaten(IndexBehinderungen).Urs_Vorl_memo


                SetCheckStatusInCheckedListBox(True, CheckedListBox_BHA_Urs_Plan_Grund_list, BB.BehinderungenDaten(IndexBehinderungen).Urs_Plan_Grund_list)
                SetCheckStatusInCheckedListBox(True, CheckedListBox_BHA_Urs_Plan_Verus_list, BB.BehinderungenDaten(IndexBehinderungen).Urs_Plan_Verus_list)

                TextBox_BHA_Urs_Plan_Grund_txt.Text = BB.BehinderungenDaten(IndexBehinderungen).Urs_Plan_Grund_txt
                TextBox_BHA_Urs_Plan_Verurs_txt.Text = BB.BehinderungenDaten(IndexBehinderungen).Urs_Plan_Verurs_txt
                TextBox_BHA_Urs_Plan_memo.Text = BB.BehinderungenDaten(IndexBehinderungen).Urs_Plan_memo


                SetCheckStatusInCheckedListBox(True, CheckedListBox_BHA_Urs_Anord_Grund_list, BB.BehinderungenDaten(IndexBehinderungen).Urs_Anord_Grund_list)
                SetCheckStatusInCheckedListBox(True, CheckedList_BHA_Box_Urs_Anord_Verus_list, BB.BehinderungenDaten(IndexBehinderungen).Urs_Anord_Verus_list)
                SetCheckStatusInCheckedListBox(True, CheckedListBox_BHA_Urs_Anord_Art_list, BB.BehinderungenDaten(IndexBehinderungen).Urs_Anord_Art_list)

                TextBox_BHA_Urs_Anord_Grund_txt.Text = BB.BehinderungenDaten(IndexBehinderungen).Urs_Anord_Grund_txt
                TextBox_BHA_Urs_Anord_Verurs_txt.Text = BB.BehinderungenDaten(IndexBehinderungen).Urs_Anord_Verurs_txt
                TextBox_BHA_Urs_Anord_memo.Text = BB.BehinderungenDaten(IndexBehinderungen).Urs_Anord_memo


                SetCheckStatusInCheckedListBox(True, CheckedListBox_BHA_Ausw_list, BB.BehinderungenDaten(IndexBehinderungen).Ausw_list)
                TextBox_BHA_Ausw_txt.Text = BB.BehinderungenDaten(IndexBehinderungen).Ausw_txt
                TextBox_BHA_Ausw_memo.Text = BB.BehinderungenDaten(IndexBehinderungen).Ausw_memo


                ' All result lists are cleared first, so rows from a previously shown entry are
                ' not kept. Ressourcen also loses its groups, because the loop recreates one group
                ' per BTB day.
                ListView_BHA_BTB.Items.Clear()
                ListView_BHA_Ressourcen.Items.Clear()
                ListView_BHA_Ressourcen.Groups.Clear()
                ListView_BHAWitterung.Items.Clear()


                ' The BTB array of the entry is walked from 1 to AnzahlBTB, so element 0 is never
                ' shown.
                For i As Integer = 1 To BB.BehinderungenDaten(IndexBehinderungen).AnzahlBTB

                    ListView_BHA_BTB.Items.Add(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Nr.ToString)
                    ListView_BHA_BTB.Items(ListView_BHA_BTB.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Datum)
                    ListView_BHA_BTB.Items(ListView_BHA_BTB.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).PersonalCount)
                    ListView_BHA_BTB.Items(ListView_BHA_BTB.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).GerateCount)

                    ' Weather rows depend on the checked state set above. For example, with no
                    ' weather cause checked, ListView_BHAWitterung stays empty even though BTB
                    ' days exist.
                    If CheckedListBox_BHA_Urs_Witterung.CheckedItems.Count > 0 Then
                        ListView_BHAWitterung.Items.Add(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Datum)
                        ListView_BHAWitterung.Items(ListView_BHAWitterung.Items.Count - 1).SubItems.Add(GetStringValueWithUnit(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Temp_min, "°C"))
                        ListView_BHAWitterung.Items(ListView_BHAWitterung.Items.Count - 1).SubItems.Add(GetStringValueWithUnit(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Temp_max, "°C"))
                        ListView_BHAWitterung.Items(ListView_BHAWitterung.Items.Count - 1).SubItems.Add(GetStringValueWithUnit(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).TempBauteil, "°C"))
                        ' Wind speed uses WindE as its unit text, while the three temperature
                        ' columns use "°C".
                        ListView_BHAWitterung.Items(ListView_BHAWitterung.Items.Count - 1).SubItems.Add(GetStringValueWithUnit(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).WindV, BB.BehinderungenDaten(IndexBehinderungen).BTB(i).WindE))
                    End If


                    ' Each BTB day gets its own group, with a header such as "BTB-Nr.: 5 - "
                    ' followed by the short date.
                    Dim GroupText = "BTB-Nr.: " & BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Nr.ToString & " - " & BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Datum.ToShortDateString
                    ListView_BHA_Ressourcen.Groups.Add(New ListViewGroup(GroupText))

                    For j As Integer = 1 To BB.BehinderungenDaten(IndexBehinderungen).BTB(i).PersonalCount
                        ListView_BHA_Ressourcen.Items.Add("")
                        ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Personal(j).Count)
                        ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Personal(j).kat & " - " & BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Personal(j).bez & " - " & BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Personal(j).pers_name)
                        ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Personal(j).ZeitVon)
                        ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Personal(j).ZeitBis)
                        ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Personal(j).ZeitPause)
                        ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Personal(j).ZeitDauer)
                        ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Personal(j).ZeitDauerTTL)

                        ' Each person row is put into the last group added, which is the group
                        ' just created for the current BTB day.
                        ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).Group = ListView_BHA_Ressourcen.Groups(ListView_BHA_Ressourcen.Groups.Count - 1)

                        ' The icon is chosen by whether Count is exactly 1. Equipment rows below
                        ' follow the same rule with their own pair of indices.
                        If BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Personal(j).Count = 1 Then
                            ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).ImageIndex = 9
                        Else
                            ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).ImageIndex = 10
                        End If

                    Next

                    For j As Integer = 1 To BB.BehinderungenDaten(IndexBehinderungen).BTB(i).GerateCount
                        ListView_BHA_Ressourcen.Items.Add("")
                        ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Gerate(j).Count)
                        ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Gerate(j).kat & " - " & BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Gerate(j).art & " - " & BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Gerate(j).typ)
                        ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Gerate(j).ZeitVon)
                        ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Gerate(j).ZeitBis)
                        ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Gerate(j).ZeitPause)
                        ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Gerate(j).ZeitDauer)
                        ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Gerate(j).ZeitDauerTTL)

                        ' Equipment rows join the same day group as the person rows, after them.
                        ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).Group = ListView_BHA_Ressourcen.Groups(ListView_BHA_Ressourcen.Groups.Count - 1)

                        If BB.BehinderungenDaten(IndexBehinderungen).BTB(i).Gerate(j).Count = 1 Then
                            ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).ImageIndex = 11
                        Else
                            ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).ImageIndex = 12
                        End If

                    Next

                Next

                ' This list shows the resources of the current BTB, not those of the selected
                ' entry, in two groups: "Personal" first, then "Geräte".
                ListView_BTB_Ress_Verfügbar.Items.Clear()
                ListView_BTB_Ress_Verfügbar.Groups.Clear()


                ListView_BTB_Ress_Verfügbar.Groups.Add(New ListViewGroup("Personal"))
                For i As Integer = 1 To BTB.PersonalCount
                    ListView_BTB_Ress_Verfügbar.Items.Add("")
                    ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).SubItems.Add(BTB.Personal(i).Count)
                    ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).SubItems.Add(BTB.Personal(i).kat & " - " & BTB.Personal(i).bez & " - " & BTB.Personal(i).pers_name)
                    ' The Tag is the 1-based index into BTB.Personal. Equipment items below reuse
                    ' the same numbering for BTB.Gerate, so the group is what tells the two apart;
                    ' for example, Tag 2 means Personal(2) in the first group and Gerate(2) in the
                    ' second.
                    ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).Tag = i
                    ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).Group = ListView_BTB_Ress_Verfügbar.Groups(ListView_BTB_Ress_Verfügbar.Groups.Count - 1)

                    If BTB.Personal(i).Count = 1 Then
                        ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).ImageIndex = 9
                    Else
                        ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).ImageIndex = 10
                    End If

                Next

                ListView_BTB_Ress_Verfügbar.Groups.Add(New ListViewGroup("Geräte"))
                For i As Integer = 1 To BTB.GerateCount
                    ListView_BTB_Ress_Verfügbar.Items.Add("")
                    ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).SubItems.Add(BTB.Gerate(i).Count)
                    ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).SubItems.Add(BTB.Gerate(i).kat & " - " & BTB.Gerate(i).art & " - " & BTB.Gerate(i).typ)
                    ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).Tag = i
                    ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).Group = ListView_BTB_Ress_Verfügbar.Groups(ListView_BTB_Ress_Verfügbar.Groups.Count - 1)

                    If BTB.Gerate(i).Count = 1 Then
                        ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).ImageIndex = 11
                    Else
                        ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).ImageIndex = 12
                    End If

                Next

                ' The KeyUp handler of the resource from-time box is called directly, with Nothing
                ' for both arguments, after both resource lists have been filled.
                MaskedTextBox_BHARessVon_KeyUp(Nothing, Nothing)

                ' The photos of the entry are loaded by its array index, not by its id.
                LoadFotosBHA(IndexBehinderungen)

                ' Bauablaufplan Vorgänge
                '----------------------------------------------------------------------------------------------------------
                TreeView_BHABAP.CollapseAll()

                ' Every checkbox in the plan tree is cleared and the selection removed, so only
                ' the tasks of this entry end up checked.
                SetAllCheckBoxesInTreeView(TreeView_BHABAP.Nodes, False, TreeView_BHABAP)
                TreeView_BHABAP.SelectedNode = Nothing

                For i As Integer = 1 To BB.BehinderungenDaten(IndexBehinderungen).BAP.AnzahlVorgange

                    ' Find searches the node keys of the whole tree (searchAllChildren is True)
                    ' for the task UID, and only the first match is checked.
                    Dim NodesFound = TreeView_BHABAP.Nodes.Find(BB.BehinderungenDaten(IndexBehinderungen).BAP.Vorgange(i).UID, True)

                    If NodesFound.Length > 0 Then
                        NodesFound(0).Checked = True
                        ' The tree was collapsed just before, so EnsureVisible expands only the
                        ' branches that lead to checked tasks.
                        NodesFound(0).EnsureVisible()
                    End If
                Next

            End If
        End If

    End Sub

    ''' <summary>
    ''' Switches the loaded entry into edit mode. The list is disabled so the selection cannot
    ''' change while editing, the input areas are enabled, and Speichern is the only menu action
    ''' left enabled.
    ''' </summary>
    Private Sub BHAÄndernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BHAÄndernToolStripMenuItem.Click

        ListView_Behinderungen.Enabled = False
        TabControl_BHAÜbersicht.Enabled = True
        Panel_BHA_Allgemein.Enabled = True
        GroupBox_BHA_BTB.Enabled = True
        TabPage_BHA_Urs_Witterung.Enabled = True
        TabPage_BHA_Urs_Vorleistungen.Enabled = True
        TabPage_BHA_Urs_Planung.Enabled = True
        TabPage_BHA_Urs_Anordnung.Enabled = True
        TabControl_BHA_Aus_Beschreibung.Enabled = True
        TabControl_BHA_Aus_Ress.Enabled = True
        TabControl_BHA_Aus_Foto.Enabled = True
        TextBox_BHA_Ausw_memo.Enabled = True

        BHANeuToolStripMenuItem.Enabled = False
        BHAÄndernToolStripMenuItem.Enabled = False
        BHASpeichernToolStripMenuItem.Enabled = True
        BHALöschenToolStripMenuItem.Enabled = False

    End Sub

    Private Sub ListView_Behinderungen_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles ListView_Behinderungen.ItemCheck


    End Sub

    ''' <summary>
    ''' Checking an item also selects it, and once more than one item is checked, Ändern is
    ''' disabled.
    ''' </summary>
    Private Sub ListView_Behinderungen_ItemChecked(sender As Object, e As ItemCheckedEventArgs)

        e.Item.Selected = True

        If ListView_Behinderungen.CheckedItems.Count > 1 Then
            BHAÄndernToolStripMenuItem.Enabled = False
        End If

    End Sub

#End Region

End Class
