' Fills and maintains the resource part of a dialog for a site sub-area: equipment and personnel
' list views grouped by category, a toolstrip with one button per company, tree-selection handlers
' that check a chosen resource against rows already on the site, time-entry handlers that
' recompute durations through GetTimeDuration, and add/delete handlers that write to the database
' and then reload. LoadGerate and LoadPersonal rebuild their list views from the BTB arrays, and
' LoadPersonal ends by rebuilding the company toolstrip from the list views' group headers, so
' equipment should already be loaded when it runs. The add handler selects each checked tree node
' in turn so that the AfterSelect handler refills Label_PersID and the enabled state of the add
' menu item, which the add loop then reads. Handlers that reload the lists save SelectedFirma
' first and restore it afterwards, because the toolstrip rebuild clicks its first button.
Partial Public Class dlg_BTB
    Inherits System.Windows.Forms.Form

#Region "Baustellenteilbereich - Subs"

    ''' <summary>
    ''' Rebuilds the company toolstrip with one button per company that appears as a group header in
    ''' any of the three list views or is flagged active for personnel or equipment, and always
    ''' appends an "Ohne Zuordnung" button at the end; each company button carries a small icon
    ''' strip showing in green which lists contain it.
    ''' </summary>
    Private Sub ShowAvaiableLstFirma()
        Dim lstFirma As Boolean
        Dim lstPers As Boolean
        Dim lstGer As Boolean

        ToolStrip_Firma.Items.Clear()
        ' Companies are read from index 1 up to AnzahlFirmen, so element 0 of Ressources.Firmen is
        ' never treated as a company.
        For x = 1 To Ressources.AnzahlFirmen
            'Kontrolle ob Gruppe in den überschriften der Listviews ist
            lstFirma = False
            lstPers = False
            lstGer = False
            For y = 0 To ListView_Leistungen.Groups.Count - 1
                lstFirma = lstFirma Or ListView_Leistungen.Groups(y).ToString = Ressources.Firmen(x).Name
            Next
            For y = 0 To ListView_Pers.Groups.Count - 1
                lstPers = lstPers Or ListView_Pers.Groups(y).ToString = Ressources.Firmen(x).Name
            Next
            For y = 0 To ListView_Ger.Groups.Count - 1
                lstGer = lstGer Or ListView_Ger.Groups(y).ToString = Ressources.Firmen(x).Name
            Next

            'Abbruchbedingung - wenn keine Firma in TV bzw. Listview, überspringen Firma
            If Not lstGer = True And Not lstFirma = True And Not lstPers = True _
            And Not Ressources.Firmen(x).ActiveInPers = True And Not Ressources.Firmen(x).ActiveInGer = True Then Continue For

            'erstellen neuen toolstripknopf
            Dim Button As New System.Windows.Forms.ToolStripButton
            Button.Text = Ressources.Firmen(x).Name
            Button.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            Button.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            Button.TextImageRelation = TextImageRelation.TextAboveImage
            Button.BackColor = Color.White
            ' Overflow Always puts every button into the toolstrip's overflow drop-down instead of
            ' the main bar.
            Button.Overflow = ToolStripItemOverflow.Always
            Button.AutoSize = False
            ' The width is GetMaxValue of 130 and ten pixels per character of the name; a
            ' 20-character name, for example, passes 200 as the second value.
            Button.Width = GetMaxValue(CInt(130), (Ressources.Firmen(x).Name.Length * 10))
            Button.Height = 60
            Button.ImageScaling = ToolStripItemImageScaling.None
            ' All company buttons and the fallback button share one click handler.
            AddHandler Button.Click, AddressOf ToolStripFirmaButton_Click
            ToolStrip_Firma.Items.Add(Button)

            ' The 50x16 bitmap holds three 16-pixel icons at x = 0, 17 and 34, with one-pixel
            ' gaps, so the last icon ends exactly at 34 + 16 = 50.
            Dim picImage As New Bitmap(50, 16)
            'setting up graphics 
            'Firma: Color.Green, ansonsten LightGray
            'Pers: Color.Green, ansonsten LightGray
            'Ger: Color.Green, ansonsten LightGray
            Using g As Graphics = Graphics.FromImage(picImage)
                If lstFirma Then
                    g.DrawImage(My.Resources.building_green, 0, 0, 16, 16)
                Else
                    g.DrawImage(My.Resources.building_gray, 0, 0, 16, 16)
                End If
                If lstPers Then
                    g.DrawImage(My.Resources.people_green, 17, 0, 16, 16)
                Else
                    g.DrawImage(My.Resources.people_gray, 17, 0, 16, 16)
                End If
                If lstGer Then
                    g.DrawImage(My.Resources.truck_green, 34, 0, 16, 16)
                Else
                    g.DrawImage(My.Resources.truck_gray, 34, 0, 16, 16)
                End If
                ' The last item in the strip is the button added just above; the Using block
                ' disposes only the Graphics object, while the bitmap stays with the button.
                ToolStrip_Firma.Items(ToolStrip_Firma.Items.Count - 1).Image = picImage
            End Using
        Next

        'erstellen neue variable Button
        Dim Button_Empty As New System.Windows.Forms.ToolStripButton
        ' The fallback button gets no icon and is added unconditionally, so the strip is never
        ' empty after a rebuild.
        Button_Empty.Text = "Ohne Zuordnung"
        Button_Empty.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Button_Empty.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Button_Empty.TextImageRelation = TextImageRelation.TextAboveImage
        Button_Empty.BackColor = Color.White
        Button_Empty.Overflow = ToolStripItemOverflow.Always
        Button_Empty.AutoSize = False
        ' "Ohne Zuordnung" has 14 characters, so the second value passed is 140.
        Button_Empty.Width = GetMaxValue(CInt(130), ("Ohne Zuordnung".Length * 10))
        Button_Empty.Height = 60
        Button_Empty.ImageScaling = ToolStripItemImageScaling.None
        AddHandler Button_Empty.Click, AddressOf ToolStripFirmaButton_Click
        ToolStrip_Firma.Items.Add(Button_Empty)

        'ersten ToolStriptButton aktivieren
        If ToolStrip_Firma.Items.Count > 0 Then ToolStrip_Firma.Items.Item(0).PerformClick()
    End Sub

    ''' <summary>
    ''' Rebuilds the equipment list view from BTB.Gerate(1..GerateCount), one row per entry, grouped
    ''' by kat, then shows the summed count and refreshes the site occupation time.
    ''' </summary>
    Public Sub LoadGerate()
        Dim Buchstabe As String
        Dim CountAll As Integer = 0

        'Löschen der ListView
        ListView_Ger.Items.Clear()
        ListView_Ger.Groups.Clear()

        ' Entries start at index 1; the number of entries comes from GerateCount.
        For x = 1 To BTB.GerateCount

            Buchstabe = BTB.Gerate(x).kat

            ' Column layout: main text = count, then art, typ, from, to, pause, duration, TTL, and
            ' resource id as sub-item 8; ListView_Ger_Click and TreeView_Ger_AfterSelect read
            ' columns 3, 4, 5 and 8 by position, so the order must not change.
            ListView_Ger.Items.Add(CStr(BTB.Gerate(x).Count))
            CountAll += BTB.Gerate(x).Count
            ' Tag holds the database row id; sub-item 8 holds the resource id, which is a
            ' different key.
            ListView_Ger.Items(ListView_Ger.Items.Count - 1).Tag = BTB.Gerate(x).DBId
            'für Einzelauswahl
            If BTB.Gerate(x).Count = 1 Then
                ListView_Ger.Items(ListView_Ger.Items.Count - 1).ImageIndex = 11
            Else
                ListView_Ger.Items(ListView_Ger.Items.Count - 1).ImageIndex = 12
            End If
            ListView_Ger.Items(ListView_Ger.Items.Count - 1).SubItems.Add(BTB.Gerate(x).art)
            ListView_Ger.Items(ListView_Ger.Items.Count - 1).SubItems.Add(BTB.Gerate(x).typ)
            ' Substring(0, 5) keeps hours and minutes, e.g. "07:30:00" becomes "07:30"; a stored
            ' time shorter than five characters would throw ArgumentOutOfRangeException.
            ListView_Ger.Items(ListView_Ger.Items.Count - 1).SubItems.Add(BTB.Gerate(x).ZeitVon.Substring(0, 5))
            ListView_Ger.Items(ListView_Ger.Items.Count - 1).SubItems.Add(BTB.Gerate(x).ZeitBis.Substring(0, 5))
            ListView_Ger.Items(ListView_Ger.Items.Count - 1).SubItems.Add(BTB.Gerate(x).ZeitPause.Substring(0, 5))
            ListView_Ger.Items(ListView_Ger.Items.Count - 1).SubItems.Add(BTB.Gerate(x).ZeitDauer.Substring(0, 5))
            ListView_Ger.Items(ListView_Ger.Items.Count - 1).SubItems.Add(BTB.Gerate(x).ZeitDauerTTL)
            ListView_Ger.Items(ListView_Ger.Items.Count - 1).SubItems.Add(CStr(BTB.Gerate(x).id))

            'Kontrolle ob die Gruppe schon vorhanden ist
            Dim c As Integer = ExistGroupInListView(ListView_Ger, Buchstabe)
            'Wenn c = -1 dann gibt es die Gruppe noch nicht, sonst den Index
            If c = -1 Then
                ' A newly added group is the last one in the collection, so its index is
                ' Groups.Count - 1.
                ListView_Ger.Groups.Add(New ListViewGroup(Buchstabe))
                ListView_Ger.Items(ListView_Ger.Items.Count - 1).Group = ListView_Ger.Groups(ListView_Ger.Groups.Count - 1)
            Else
                ListView_Ger.Items(ListView_Ger.Items.Count - 1).Group = ListView_Ger.Groups(c)
            End If
        Next
        ' CountAll sums the Count fields, not the rows; for example, rows with counts 3 and 1 show
        ' "Geräte: 4".
        Label_InfoGer.Text = "Geräte: " & CountAll.ToString

        'Baustellenbesetzungszeit
        Baustellenbesetzungzeit()
    End Sub

    ''' <summary>
    ''' Same rebuild as LoadGerate for personnel, with columns bez and pers_name in place of art and
    ''' typ, and with a company toolstrip rebuild at the end.
    ''' </summary>
    Public Sub LoadPersonal()
        Dim Buchstabe As String
        Dim CountAll As Integer = 0

        'Löschen der ListView
        ListView_Pers.Items.Clear()
        ListView_Pers.Groups.Clear()

        For x = 1 To BTB.PersonalCount

            Buchstabe = BTB.Personal(x).kat

            ListView_Pers.Items.Add(CStr(BTB.Personal(x).Count))
            CountAll += BTB.Personal(x).Count
            'für Einzelauswahl
            If BTB.Personal(x).Count = 1 Then
                ' Image 9 marks a single person and image 10 marks a group.
                ListView_Pers.Items(ListView_Pers.Items.Count - 1).ImageIndex = 9
            Else
                ListView_Pers.Items(ListView_Pers.Items.Count - 1).ImageIndex = 10
            End If
            ' Tag holds the database row id that PersLöschenToolStripMenuItem_Click passes to
            ' DeleteDataByKey.
            ListView_Pers.Items(ListView_Pers.Items.Count - 1).Tag = BTB.Personal(x).DBId
            ListView_Pers.Items(ListView_Pers.Items.Count - 1).SubItems.Add(BTB.Personal(x).bez)
            ListView_Pers.Items(ListView_Pers.Items.Count - 1).SubItems.Add(BTB.Personal(x).pers_name)
            ListView_Pers.Items(ListView_Pers.Items.Count - 1).SubItems.Add(BTB.Personal(x).ZeitVon.Substring(0, 5))
            ListView_Pers.Items(ListView_Pers.Items.Count - 1).SubItems.Add(BTB.Personal(x).ZeitBis.Substring(0, 5))
            ListView_Pers.Items(ListView_Pers.Items.Count - 1).SubItems.Add(BTB.Personal(x).ZeitPause.Substring(0, 5))
            ListView_Pers.Items(ListView_Pers.Items.Count - 1).SubItems.Add(BTB.Personal(x).ZeitDauer.Substring(0, 5))
            ListView_Pers.Items(ListView_Pers.Items.Count - 1).SubItems.Add(BTB.Personal(x).ZeitDauerTTL)
            ListView_Pers.Items(ListView_Pers.Items.Count - 1).SubItems.Add(CStr(BTB.Personal(x).id))

            'Kontrolle ob die Gruppe schon vorhanden ist
            Dim c As Integer = ExistGroupInListView(ListView_Pers, Buchstabe)
            'Wenn c = -1 dann gibt es die Gruppe noch nicht, sonst den Index
            If c = -1 Then
                ListView_Pers.Groups.Add(New ListViewGroup(Buchstabe))
                ListView_Pers.Items(ListView_Pers.Items.Count - 1).Group = ListView_Pers.Groups(ListView_Pers.Groups.Count - 1)
            Else
                ListView_Pers.Items(ListView_Pers.Items.Count - 1).Group = ListView_Pers.Groups(c)
            End If
        Next
        Label_InfoPers.Text = "Personal: " & CountAll.ToString

        'Baustellenbesetzungszeit
        Baustellenbesetzungzeit()

        'setzen aller "avaiabalen" Firmen in die Toolstrip - Leiste
        ShowAvaiableLstFirma()
    End Sub

    Private Sub TreeView_Ger_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView_Ger.AfterSelect
        ' The node's Tag must convert to Integer; it is used as the resource id for all lookups
        ' below.
        Dim ID As Integer = CInt(e.Node.Tag)

        'Button für hinzufügen deaktivieren
        GerÄndernToolStripMenuItem.Enabled = False

        'SelectedImageIndex gleich ImageIndex 
        e.Node.SelectedImageIndex = e.Node.ImageIndex

        'freien Platz im Group-Text aufzeichnen
        If e.Node.Nodes.Count = 0 Then
            ' Every leaf's id must exist in Ressources.Gerate, because FindIndex returns -1 when
            ' nothing matches and the index access on the next line would then fail.
            Dim i As Integer = Array.FindIndex(Ressources.Gerate, Function(g As GerateStruktur) g.id = ID)
            Label_GerID.Text = CStr(Ressources.Gerate(i).id)
            ' FindItemWithText searches the list view for the id text; its return value is not
            ' used.
            ListView_Ger.FindItemWithText(Ressources.Gerate(i).id.ToString)

            'kontrolle auf vorhandene Ressourcen in der Baustelle
            Dim x As Boolean = False
            For y = 0 To ListView_Ger.Items.Count - 1
                ' Compares each row's resource-id column with the selected id; any match flags the
                ' resource as already assigned to the site.
                x = x Or ListView_Ger.Items(y).SubItems(8).Text = ID
            Next

            ' For equipment, an existing assignment only produces a red warning; adding stays
            ' enabled below.
            If x Then
                Label_GerMsg.ForeColor = Color.Red
                Label_GerMsg.Text = "Diese Ressource wird bereits verwendet. Prüfen Sie die Anzahl!"
            Else
                Label_GerMsg.ForeColor = Color.Black
                Label_GerMsg.Text = Ressources.Gerate(i).kat & " - " & Ressources.Gerate(i).art & " - " & Ressources.Gerate(i).typ
            End If

            GerHinzufügenToolStripMenuItem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Like the equipment handler, but it distinguishes single persons from groups: a single person
    ''' who is already assigned cannot be added again.
    ''' </summary>
    Private Sub TreeView_Pers_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView_Pers.AfterSelect
        Dim ID As Integer = CInt(e.Node.Tag)

        'Button für hinzufügen und löschen deaktivieren
        PersÄndernToolStripMenuItem.Enabled = False
        PersLöschenToolStripMenuItem.Enabled = False

        'SelectedImageIndex gleich ImageIndex 
        e.Node.SelectedImageIndex = e.Node.ImageIndex

        'freien Platz im Group-Text aufzeichnen
        If e.Node.Nodes.Count = 0 Then
            ' Every leaf's id must exist in Ressources.Personal, because FindIndex gives -1
            ' otherwise.
            Dim i As Integer = Array.FindIndex(Ressources.Personal, Function(p As PersonalStruktur) p.id = ID)
            Label_PersID.Text = CStr(Ressources.Personal(i).id)
            ListView_Pers.FindItemWithText(Ressources.Personal(i).id.ToString)

            'kontrolle auf vorhandene Ressourcen in der Baustelle
            Dim x As Boolean = False
            For y = 0 To ListView_Pers.Items.Count - 1
                x = x Or ListView_Pers.Items(y).SubItems(8).Text = ID
            Next

            ' This disabled state is what the add loop in PersHinzufügenToolStripMenuItem_Click
            ' checks to skip the node; the count is also forced to 1.
            If x And Ressources.Personal(i).art = "Einzelperson" Then
                Label_PersMsg.ForeColor = Color.Red
                Label_PersMsg.Text = "Einzelperson wird bereits verwendet!"
                PersHinzufügenToolStripMenuItem.Enabled = False
                NumericUpDown_PersCount.Value = 1
                NumericUpDown_PersCount.Enabled = False
                Exit Sub
            ElseIf x And Ressources.Personal(i).art = "Personengruppe" Then
                Label_PersMsg.ForeColor = Color.Red
                Label_PersMsg.Text = "Personengruppe wird bereits verwendet. Prüfen Sie die Anzahl!"
                PersHinzufügenToolStripMenuItem.Enabled = True
                NumericUpDown_PersCount.Enabled = True
                Exit Sub
            Else
                NumericUpDown_PersCount.Value = 1 'immer den Wert 1 übertragen bei der Auswahl eines neuen Personaleintrags
                NumericUpDown_PersCount.Enabled = If(Ressources.Personal(i).art = "Personengruppe", True, False) 'deaktivieren der Anzahl bei Einzelpersonen
                Label_PersMsg.ForeColor = Color.Black
                Label_PersMsg.Text = Ressources.Personal(i).kat & " - " & Ressources.Personal(i).art & " - " & Ressources.Personal(i).pers_name
                PersHinzufügenToolStripMenuItem.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds every checked third-level node of the personnel tree as a new site entry; nodes at
    ''' other depths are not visited.
    ''' </summary>
    Private Sub PersHinzufügenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PersHinzufügenToolStripMenuItem.Click
        Dim pers As PersonalStruktur
        ' The selected company is saved before the reload, because LoadPersonal rebuilds the
        ' toolstrip and clicks its first button.
        Dim strFirma As String = SelectedFirma

        'Durchlaufen des TreeViews nach checked Artikeln
        For Each tn As TreeNode In TreeView_Pers.Nodes
            For Each u As TreeNode In tn.Nodes
                For Each u2 As TreeNode In u.Nodes
                    If u2.Checked Then
                        ' Selecting the node fires TreeView_Pers_AfterSelect, which sets
                        ' Label_PersID and the add item's enabled state that the following lines
                        ' read.
                        TreeView_Pers.SelectedNode = u2
                        ' Continue For here continues the innermost loop and skips only this node,
                        ' e.g. a single person who is already assigned.
                        If Not PersHinzufügenToolStripMenuItem.Enabled Then Continue For
                        pers.id = CInt(Label_PersID.Text)
                        ' All checked nodes receive the same count and times from the shared input
                        ' fields.
                        pers.Count = CInt(NumericUpDown_PersCount.Value)
                        pers.ZeitVon = MaskedTextBox_PersZeitVon.Text
                        pers.ZeitBis = MaskedTextBox_PersZeitBis.Text
                        pers.ZeitPause = MaskedTextBox_PersZeitPause.Text
                        pers.ZeitDauer = MaskedTextBox_PersZeitDauer.Text
                        pers.ZeitDauerTTL = TextBox_PersDauerTTL.Text

                        'Übertragen in die Datenbank
                        SavePersToBTB(BTB.ID, pers, -1)

                    End If
                Next
            Next
        Next

        'Aktualisieren der Personalliste
        BTB.Personal = GetPersonalForBTB(BTB.ID)
        ' Element 0's Count is taken as the number of entries, which matches the loops that start
        ' at index 1.
        BTB.PersonalCount = BTB.Personal(0).Count
        LoadPersonal()
        FindAndSetFirmaInToolStrip(strFirma)
    End Sub

    ''' <summary>
    ''' Recomputes the personnel duration fields whenever a time or the count changes, but only once
    ''' all three time masks are complete.
    ''' </summary>
    Private Sub MaskedTextBox_PersZeitVon_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskedTextBox_PersZeitPause.TextChanged, MaskedTextBox_PersZeitBis.TextChanged, MaskedTextBox_PersZeitVon.TextChanged, NumericUpDown_PersCount.ValueChanged
        Dim zeit As RessourcenTimeStruktur
        If MaskedTextBox_PersZeitVon.MaskCompleted And MaskedTextBox_PersZeitBis.MaskCompleted And MaskedTextBox_PersZeitPause.MaskCompleted Then
            'Behebung des Programmfehlers bei Zeitspanne von über 0:00 bis 0:00 Uhr, wobei bis automatisch in TTGer auf 24:00 gesetzt wird
            If MaskedTextBox_PersZeitVon.Text.Contains("24:") Then MaskedTextBox_PersZeitVon.Text = MaskedTextBox_PersZeitVon.Text.Replace("24:", "00:")
            ' Assigning Text raises TextChanged again, so the handler runs once more with the
            ' "00:" text before this run continues.
            If MaskedTextBox_PersZeitBis.Text.Contains("24:") Then MaskedTextBox_PersZeitBis.Text = MaskedTextBox_PersZeitBis.Text.Replace("24:", "00:")

            zeit.ZeitVon = CDate(MaskedTextBox_PersZeitVon.Text)
            zeit.ZeitBis = CDate(MaskedTextBox_PersZeitBis.Text)
            zeit.ZeitPause = CDate(MaskedTextBox_PersZeitPause.Text)
            zeit.Anzahl = CInt(NumericUpDown_PersCount.Value)
            ' The filled structure goes into GetTimeDuration, and the returned structure replaces
            ' it, carrying ZeitDauer and ZeitDauerTTL.
            zeit = GetTimeDuration(zeit)

            MaskedTextBox_PersZeitDauer.Text = zeit.ZeitDauer.ToShortTimeString
            TextBox_PersDauerTTL.Text = zeit.ZeitDauerTTL.ToString

            'Wenn checkbox aktiv, dann alle Geräteeinträge auf die Personaleinträge setzen
            If CheckBox_GerTimeIsPersTime.Checked Then
                MaskedTextBox_GerZeitVon.Text = MaskedTextBox_PersZeitVon.Text
                MaskedTextBox_GerZeitBis.Text = MaskedTextBox_PersZeitBis.Text
                MaskedTextBox_GerZeitPause.Text = MaskedTextBox_PersZeitPause.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Equipment counterpart of the personnel time handler; there is no "24:" rewrite here, and it
    ''' additionally requires all three texts to be non-empty.
    ''' </summary>
    Private Sub MaskedTextBox_GerZeitVon_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaskedTextBox_GerZeitPause.TextChanged, MaskedTextBox_GerZeitBis.TextChanged, MaskedTextBox_GerZeitVon.TextChanged, NumericUpDown_GerCount.ValueChanged
        Dim zeitok As Boolean = (MaskedTextBox_GerZeitVon.MaskCompleted And MaskedTextBox_GerZeitBis.MaskCompleted And MaskedTextBox_GerZeitPause.MaskCompleted)
        ' True only when all three equipment time texts are non-empty.
        Dim zeitleer As Boolean = (Not MaskedTextBox_GerZeitVon.Text = "" And Not MaskedTextBox_GerZeitBis.Text = "" And Not MaskedTextBox_GerZeitPause.Text = "")
        Dim zeit As RessourcenTimeStruktur
        If zeitok And zeitleer Then
            zeit.ZeitVon = CDate(MaskedTextBox_GerZeitVon.Text)
            zeit.ZeitBis = CDate(MaskedTextBox_GerZeitBis.Text)
            zeit.ZeitPause = CDate(MaskedTextBox_GerZeitPause.Text)
            zeit.Anzahl = CInt(NumericUpDown_GerCount.Value)
            zeit = GetTimeDuration(zeit)

            MaskedTextBox_GerZeitDauer.Text = zeit.ZeitDauer.ToShortTimeString
            TextBox_GerDauerTTL.Text = zeit.ZeitDauerTTL.ToString
        End If
    End Sub

    ''' <summary>
    ''' One handler serves four context-menu items across three trees: SourceControl tells which
    ''' tree opened the menu, and the sender's text tells which action was chosen, so two items with
    ''' the same text could not be told apart.
    ''' </summary>
    Private Sub ToolStripMenuItem_Expand_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Expand.Click, ToolStripMenuItem_Collapse.Click, ToolStripMenuItem_AlleMarkieren.Click, ToolStripMenuItem_KeineMarkieren.Click
        Dim inststring As String = sender.ToString

        If ContextMenuStrip_TreeView.SourceControl.Name = TreeView_Pers.Name And sender.ToString = ToolStripMenuItem_Expand.Text Then
            TreeView_Pers.ExpandAll()
        ElseIf ContextMenuStrip_TreeView.SourceControl.Name = TreeView_Pers.Name And sender.ToString = ToolStripMenuItem_Collapse.Text Then
            TreeView_Pers.CollapseAll()
        ElseIf ContextMenuStrip_TreeView.SourceControl.Name = TreeView_Ger.Name And sender.ToString = ToolStripMenuItem_Expand.Text Then
            TreeView_Ger.ExpandAll()
        ElseIf ContextMenuStrip_TreeView.SourceControl.Name = TreeView_Ger.Name And sender.ToString = ToolStripMenuItem_Collapse.Text Then
            TreeView_Ger.CollapseAll()
        ElseIf ContextMenuStrip_TreeView.SourceControl.Name = TreeView_BHABAP.Name And sender.ToString = ToolStripMenuItem_Expand.Text Then
            TreeView_BHABAP.ExpandAll()
        ElseIf ContextMenuStrip_TreeView.SourceControl.Name = TreeView_BHABAP.Name And sender.ToString = ToolStripMenuItem_Collapse.Text Then
            TreeView_BHABAP.CollapseAll()
        End If

        ' This second chain is independent of the first; a single click matches at most one branch
        ' across both chains.
        If ContextMenuStrip_TreeView.SourceControl.Name = TreeView_Pers.Name And sender.ToString = ToolStripMenuItem_AlleMarkieren.Text Then
            SetAllCheckBoxesInTreeView(TreeView_Pers.Nodes, True, TreeView_Pers)
        ElseIf ContextMenuStrip_TreeView.SourceControl.Name = TreeView_Pers.Name And sender.ToString = ToolStripMenuItem_KeineMarkieren.Text Then
            SetAllCheckBoxesInTreeView(TreeView_Pers.Nodes, False, TreeView_Pers)
        ElseIf ContextMenuStrip_TreeView.SourceControl.Name = TreeView_Ger.Name And sender.ToString = ToolStripMenuItem_AlleMarkieren.Text Then
            SetAllCheckBoxesInTreeView(TreeView_Ger.Nodes, True, TreeView_Ger)
        ElseIf ContextMenuStrip_TreeView.SourceControl.Name = TreeView_Ger.Name And sender.ToString = ToolStripMenuItem_KeineMarkieren.Text Then
            SetAllCheckBoxesInTreeView(TreeView_Ger.Nodes, False, TreeView_Ger)
        ElseIf ContextMenuStrip_TreeView.SourceControl.Name = TreeView_BHABAP.Name And sender.ToString = ToolStripMenuItem_AlleMarkieren.Text Then
            SetAllCheckBoxesInTreeView(TreeView_BHABAP.Nodes, True, TreeView_BHABAP)
        ElseIf ContextMenuStrip_TreeView.SourceControl.Name = TreeView_BHABAP.Name And sender.ToString = ToolStripMenuItem_KeineMarkieren.Text Then
            SetAllCheckBoxesInTreeView(TreeView_BHABAP.Nodes, False, TreeView_BHABAP)
        End If
    End Sub

    ''' <summary>
    ''' Clicking an equipment row switches to edit mode: it selects the row's group in the company
    ''' toolstrip, selects the matching tree node, and copies the row's times and count into the
    ''' input fields.
    ''' </summary>
    Private Sub ListView_Ger_Click(sender As Object, e As EventArgs) Handles ListView_Ger.Click
        If ListView_Ger.SelectedItems.Count > 0 Then
            Dim ID As Long = CType(ListView_Ger.SelectedItems(0).Tag, Long)
            ' Sub-item 8 holds the resource id, which is the key used to find both the tree node
            ' and the Ressources.Gerate entry.
            Dim id2 As Long = CLng(ListView_Ger.SelectedItems(0).SubItems(8).Text)
            ' The group header is passed as the company name, the same header-to-name match that
            ' ShowAvaiableLstFirma uses.
            FindAndSetFirmaInToolStrip(ListView_Ger.SelectedItems(0).Group.Header)


            'TreeView komplett zuklappen
            TreeView_Ger.CollapseAll()
            TreeView_Ger.SelectedNode = Nothing

            'Durchsuchen des Treeviews nach der ID
            Dim _Nodes As TreeNode() = TreeView_Ger.Nodes.Find(id2.ToString, True)

            'Auswahl des Nodes aus der ListView in dem TreeView
            If _Nodes.Length > 0 Then
                TreeView_Ger.SelectedNode = _Nodes(0)
                TreeView_Ger.SelectedNode.EnsureVisible()
            End If

            Label_GerMsg.Text = ""

            ' This must follow the SelectedNode assignment, because AfterSelect enables adding for
            ' leaves; these two lines then turn adding off and changing on.
            GerHinzufügenToolStripMenuItem.Enabled = False
            GerÄndernToolStripMenuItem.Enabled = True

            'Eigabefelder zum Ändern ausfüllen
            Dim i As Integer = Array.FindIndex(Ressources.Gerate, Function(x As GerateStruktur) x.id = id2)
            Label_GerID.Text = CStr(Ressources.Gerate(i).id)
            ' Columns 3, 4 and 5 hold from, to and pause; setting them fires the equipment time
            ' handler, which recomputes the duration.
            MaskedTextBox_GerZeitVon.Text = ListView_Ger.SelectedItems(0).SubItems(3).Text
            MaskedTextBox_GerZeitBis.Text = ListView_Ger.SelectedItems(0).SubItems(4).Text
            MaskedTextBox_GerZeitPause.Text = ListView_Ger.SelectedItems(0).SubItems(5).Text
            ' The row's main text is the count, so the count field takes that value.
            NumericUpDown_GerCount.Value = CDec(ListView_Ger.SelectedItems(0).Text)
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, deletes every checked personnel row by the database id in its Tag, then
    ''' reloads the list and restores the selected company.
    ''' </summary>
    Private Sub PersLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PersLöschenToolStripMenuItem.Click
        Dim strFirma As String

        'löschen der Datensätze aus der DB und Aktualisieren der ListView / Setzen des Focus auf die zugewiesene Firma
        If ListView_Pers.CheckedItems.Count > 0 Then
            If MessageBox.Show("Ausgewähles Personal löschen?", "Warnung!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                For x = 0 To ListView_Pers.CheckedItems.Count - 1
                    DeleteDataByKey("ressourcen_personal_ref", "id", CStr(ListView_Pers.CheckedItems(x).Tag), "", False) 'Tag wurde als Datenbank-ID im Object hinterlegt, Keyprüfung = Nein
                Next
                ' The company is saved after the deletes but before LoadPersonal rebuilds the
                ' toolstrip and clicks its first button.
                strFirma = SelectedFirma

                'Duplikate verhindern, bei Löschen der Felder
                PersHinzufügenToolStripMenuItem.Enabled = False
                PersÄndernToolStripMenuItem.Enabled = False
                PersLöschenToolStripMenuItem.Enabled = False

                'Aktualisieren der Personalliste
                BTB.Personal = GetPersonalForBTB(BTB.ID)
                ' Element 0's Count again gives the number of entries.
                BTB.PersonalCount = BTB.Personal(0).Count
                LoadPersonal()
                FindAndSetFirmaInToolStrip(strFirma)
            End If

        Else
            ' Reached when no row is checked; selected rows that are not checked do not count.
            MessageBox.Show("Kein Personal ausgewählt.", "Hinweis!", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
#End Region

End Class
