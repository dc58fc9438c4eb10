''' <summary>
''' Maintains a per-company pool of personnel and equipment. A strip of company buttons selects one
''' company, and that company's branch is copied from the shared resource trees into two tree views.
''' Picking a leaf fills an edit panel for that record. SelectedFirma and the four mode flags are
''' the shared state: the flags decide whether saving inserts or updates and which fields
''' SetPersMode and SetGerMode unlock. Each database change is followed by the same refresh
''' sequence: CentralDataStore.LoadRessources, then LoadFirmen to rebuild the buttons, then
''' SetLastFirma to click the selected company again, which refills the trees. Init is the entry
''' point; it resets the state and shows the dialog modally.
''' </summary>
Public Class dlg_Ressourcenpool
	''' <summary>
	''' Works on the default form instance. SelectedFirma is cleared before the buttons are rebuilt,
	''' so clicking the first button is what chooses the company. With no companies there is no
	''' click, and the trees keep whatever they showed before.
	''' </summary>
	Public Shared Sub Init()

		' Read again, so that resources used in reports since the project was opened count as used.
		CentralDataStore.LoadRessources()
		dlg_Ressourcenpool.DeletePersProps()
		dlg_Ressourcenpool.DeleteGerProps()
		dlg_Ressourcenpool.SelectedFirma = ""
		dlg_Ressourcenpool.LoadFirmen()
		' PerformClick runs ToolStripFirmaButton_Click, which is attached to each generated button
		' in LoadFirmen and which sets SelectedFirma and fills both trees.
		If dlg_Ressourcenpool.ToolStrip_Firma.Items.Count > 0 Then dlg_Ressourcenpool.ToolStrip_Firma.Items(0).PerformClick()
		dlg_Ressourcenpool.Mode_New_Pers = False
		dlg_Ressourcenpool.Mode_Change_Pers = False
		dlg_Ressourcenpool.Mode_New_Ger = False
		dlg_Ressourcenpool.Mode_Change_Ger = False

		dlg_Ressourcenpool.ShowDialog()
	End Sub
	''' <summary>
	''' Each Pers or Ger pair marks the panel as holding a new record (New) or an existing record
	''' being edited (Change). SavePers and SaveGer write to the database only when exactly one flag
	''' of the pair is True.
	''' </summary>
	Public Mode_New_Pers As Boolean
	Public Mode_Change_Pers As Boolean
	Public Mode_New_Ger As Boolean
	Public Mode_Change_Ger As Boolean
	''' <summary>
	''' Holds the name of the company whose button was last clicked. It is used as the top-level
	''' tree node text to keep, as the kat value in the activate and deactivate updates, and as the
	''' target that SetLastFirma reselects after a refresh.
	''' </summary>
	Public SelectedFirma As String
	''' <summary>
	''' Copies every top-level node of the shared trees as a clone, so that removing nodes here
	''' leaves Ressources untouched. It then keeps only the root whose text equals SelectedFirma.
	''' When a count is 0, that tree and its combo lists are left as they were.
	''' </summary>
	Private Sub LoadRessources()
		If Ressources.AnzahlPers > 0 Then
			TreeView_Pers.Nodes.Clear()
			TreeView_Pers.ImageList = CentralDataStore.ImageListRessourcen
			For i As Integer = 0 To Ressources.PersTreeAll.Nodes.Count - 1
				TreeView_Pers.Nodes.Add(Ressources.PersTreeAll.Nodes(i).Clone)
			Next

			' Runs backwards so that removing a node does not shift the index of roots not yet
			' checked.
			For i = TreeView_Pers.Nodes.Count - 1 To 0 Step -1

				If TreeView_Pers.Nodes(i).Text <> SelectedFirma Then
					TreeView_Pers.Nodes(i).Remove()
				End If
			Next
			TreeView_Pers.ExpandAll()
			ComboBox_PersBez.Items.Clear()
			' The suggestion lists are filled from Ressources as a whole; nothing here filters
			' them by SelectedFirma.
			ComboBox_PersBez.Items.AddRange(Ressources.PersBez.ToArray)
			ComboBox_PersName.Items.Clear()
			ComboBox_PersName.Items.AddRange(Ressources.PersName.ToArray)
		End If

		If Ressources.AnzahlGer > 0 Then
			TreeView_Ger.Nodes.Clear()
			TreeView_Ger.ImageList = CentralDataStore.ImageListRessourcen
			For i As Integer = 0 To Ressources.GerTreeAll.Nodes.Count - 1
				TreeView_Ger.Nodes.Add(Ressources.GerTreeAll.Nodes(i).Clone)
			Next
			For i = TreeView_Ger.Nodes.Count - 1 To 0 Step -1

				If TreeView_Ger.Nodes(i).Text <> SelectedFirma Then
					TreeView_Ger.Nodes(i).Remove()
				End If
			Next
			TreeView_Ger.ExpandAll()
			ComboBox_GerBez.Items.Clear()
			ComboBox_GerBez.Items.AddRange(Ressources.GerBez.ToArray)
			ComboBox_GerTyp.Items.Clear()
			ComboBox_GerTyp.Items.AddRange(Ressources.GerTyp.ToArray)
		End If
	End Sub
	''' <summary>
	''' Copies the old items into an array before Clear so they can still be disposed afterwards.
	''' When the strip is empty, the upper bound is -1 and the array is empty. ToolStripButton1 is
	''' disposed, but its image and font are not.
	''' </summary>
	Private Sub LoadFirmen()
		Dim oldItems(ToolStrip_Firma.Items.Count - 1) As ToolStripItem
		ToolStrip_Firma.Items.CopyTo(oldItems, 0)
		ToolStrip_Firma.Items.Clear()
		For Each oldItem As ToolStripItem In oldItems
			If oldItem IsNot ToolStripButton1 Then
				If oldItem.Image IsNot Nothing Then oldItem.Image.Dispose()
				oldItem.Font.Dispose()
			End If
			oldItem.Dispose()
		Next
		' Firmen is read from index 1 to AnzahlFirmen, so element 0 never becomes a button. Each
		' button gets its own Font, which the next LoadFirmen call disposes.
		For i = 1 To Ressources.AnzahlFirmen
			Dim btn As New ToolStripButton()
			btn.Text = Ressources.Firmen(i).Name
			btn.Font = New Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
			btn.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
			btn.TextImageRelation = TextImageRelation.TextAboveImage
			btn.BackColor = Color.White
			btn.AutoSize = True
			btn.Width = 130
			btn.Height = 60
			btn.ImageScaling = ToolStripItemImageScaling.None
			AddHandler btn.Click, AddressOf ToolStripFirmaButton_Click

			ToolStrip_Firma.Items.Add(btn)

			' The 50x16 status strip holds three 16-pixel icons at x = 0, 17 and 34, so the last
			' one ends exactly at 50. The eye is filled when the company is active in personnel or
			' in equipment. The people and truck icons are green when the company's resources are
			' in the list but not in BTB, red when they are in both, and gray otherwise.
			Dim Bmp = New Bitmap(50, 16)
			Using g = Drawing.Graphics.FromImage(Bmp)
				If Ressources.Firmen(i).ActiveInPers Or Ressources.Firmen(i).ActiveInGer Then
					g.DrawImage(My.Resources.eye_fill, 0, 0, 16, 16)
				Else
					g.DrawImage(My.Resources.eye, 0, 0, 16, 16)
				End If
				If Ressources.Firmen(i).PersInList And Not Ressources.Firmen(i).PersInBTB Then
					g.DrawImage(My.Resources.people_green, 17, 0, 16, 16)
				ElseIf Ressources.Firmen(i).PersInList And Ressources.Firmen(i).PersInBTB Then
					g.DrawImage(My.Resources.people_red, 17, 0, 16, 16)
				Else
					g.DrawImage(My.Resources.people_gray, 17, 0, 16, 16)
				End If

				If Ressources.Firmen(i).GerInList And Not Ressources.Firmen(i).GerInBTB Then
					g.DrawImage(My.Resources.truck_green, 34, 0, 16, 16)
				ElseIf Ressources.Firmen(i).GerInList And Ressources.Firmen(i).GerInBTB Then
					g.DrawImage(My.Resources.truck_red, 34, 0, 16, 16)
				Else
					g.DrawImage(My.Resources.truck_gray, 34, 0, 16, 16)
				End If

				' The last item is the button added just above. The Using block disposes only the
				' Graphics, so the bitmap stays with the button until the next LoadFirmen call
				' frees it.
				ToolStrip_Firma.Items(ToolStrip_Firma.Items.Count - 1).Image = Bmp

			End Using
		Next
	End Sub
	''' <summary>
	''' Node.Tag holds the record id. Only leaves are records; selecting a company or designation
	''' node clears the panel instead. Copying ImageIndex into SelectedImageIndex keeps the node's
	''' icon unchanged while it is selected.
	''' </summary>
	Private Sub TreeView_Pers_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView_Pers.AfterSelect
		Dim id As Integer = CInt(e.Node.Tag)
		e.Node.SelectedImageIndex = e.Node.ImageIndex
		If e.Node.Nodes.Count = 0 Then
			Dim index = Array.FindIndex(Ressources.Personal, Function(i) i.id = id)
			Label_PersID.Text = Ressources.Personal(index).id
			ComboBox_PersBez.Text = Ressources.Personal(index).bez
			ComboBox_PersName.Text = Ressources.Personal(index).pers_name
			CheckBox_PersAktiv.Checked = Ressources.Personal(index).aktiv
			' The art is matched by exact text; if no entry matches, FindStringExact returns -1
			' and nothing is selected.
			ComboBox_PersArt.SelectedIndex = ComboBox_PersArt.FindStringExact(Ressources.Personal(index).art)
			' orderno is used directly as a zero-based index into the group combo, so it must lie
			' within that combo's item range.
			ComboBox_PersGruppe.SelectedIndex = Ressources.Personal(index).orderno
			CheckBox_PersUsed.Checked = Ressources.Personal(index).used
			' Called directly so that selecting a leaf puts the panel straight into change mode.
			' The ID label is no longer "---" at this point, so the handler's guard passes.
			PersÄndernToolStripMenuItem_Click(Nothing, Nothing)

		Else
			DeletePersProps()
		End If

	End Sub
	''' <summary>
	''' Works like the personnel handler. The designation combo is filled from the record's art
	''' field, and there is no art combo.
	''' </summary>
	Private Sub TreeView_Ger_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView_Ger.AfterSelect
		Dim id As Integer = CInt(e.Node.Tag)
		e.Node.SelectedImageIndex = e.Node.ImageIndex
		If e.Node.Nodes.Count = 0 Then
			Dim index = Array.FindIndex(Ressources.Gerate, Function(i) i.id = id)
			Label_GerID.Text = Ressources.Gerate(index).id
			ComboBox_GerBez.Text = Ressources.Gerate(index).art
			ComboBox_GerTyp.Text = Ressources.Gerate(index).typ
			CheckBox_GerAktiv.Checked = Ressources.Gerate(index).aktiv
			ComboBox_GerGruppe.SelectedIndex = Ressources.Gerate(index).orderno
			CheckBox_GerUsed.Checked = Ressources.Gerate(index).used
			GerÄndernToolStripMenuItem2_Click(Nothing, Nothing)
		Else
			DeleteGerProps()
		End If
	End Sub

	''' <summary>
	''' "---" in the ID label is the marker that the change and delete handlers test to mean that no
	''' record is loaded.
	''' </summary>
	Private Sub DeletePersProps()
		Label_PersID.Text = "---"
		ComboBox_PersBez.Text = ""
		ComboBox_PersName.Text = ""
		Label_PersMsg.Text = ""
		CheckBox_PersAktiv.Checked = False
		ComboBox_PersArt.SelectedIndex = -1
		ComboBox_PersGruppe.SelectedIndex = -1
	End Sub
	Private Sub DeleteGerProps()
		Label_GerID.Text = "---"
		ComboBox_GerBez.Text = ""
		ComboBox_GerTyp.Text = ""
		Label_GerMsg.Text = ""
		CheckBox_GerAktiv.Checked = False
		ComboBox_GerGruppe.SelectedIndex = -1
	End Sub
	''' <summary>
	''' Status True unlocks the panel and False locks it. Designation, type and group unlock only
	''' when the record is not used or a new one is being created. For example, editing a used
	''' record gives True And (False Or False) = False for those fields, while the active box stays
	''' enabled.
	''' </summary>
	Private Sub SetGerMode(Status As Boolean)
		If CheckBox_GerUsed.Checked Then
			Label_GerMsg.Text = "Dieses Gerät wird verwendet kann nur noch aktiviert oder deaktiviert werden!"
		Else
			Label_GerMsg.Text = ""
		End If
		Label_GerID.Enabled = Status
		ComboBox_GerBez.Enabled = Status And (Not CheckBox_GerUsed.Checked Or Mode_New_Ger)
		ComboBox_GerTyp.Enabled = Status And (Not CheckBox_GerUsed.Checked Or Mode_New_Ger)
		CheckBox_GerAktiv.Enabled = Status
		ComboBox_GerGruppe.Enabled = Status And (Not CheckBox_GerUsed.Checked Or Mode_New_Ger)
		GerSpeichernToolStripMenuItem.Enabled = Status
		GerLöschenToolStripMenuItem3.Enabled = Status
		' In new-record mode the active box follows Status, so a fresh record starts out active.
		If Mode_New_Ger Then CheckBox_GerAktiv.Checked = Status

	End Sub
	''' <summary>
	''' Follows the same rules as SetGerMode, with the name and art fields added to those a used
	''' record locks.
	''' </summary>
	Private Sub SetPersMode(Status As Boolean)
		If CheckBox_PersUsed.Checked Then
			Label_PersMsg.Text = "Diese Arbeitskräft wird verwendet und kann nur noch aktiviert oder deaktiviert werden!"
		Else
			Label_PersMsg.Text = ""
		End If
		Label_PersID.Enabled = Status
		ComboBox_PersBez.Enabled = Status And (Not CheckBox_PersUsed.Checked Or Mode_New_Pers)
		ComboBox_PersName.Enabled = Status And (Not CheckBox_PersUsed.Checked Or Mode_New_Pers)
		CheckBox_PersAktiv.Enabled = Status
		ComboBox_PersArt.Enabled = Status And (Not CheckBox_PersUsed.Checked Or Mode_New_Pers)
		ComboBox_PersGruppe.Enabled = Status And (Not CheckBox_PersUsed.Checked Or Mode_New_Pers)
		PersSpeichernToolStripMenuItem.Enabled = Status
		PersLöschenToolStripMenuItem.Enabled = Status
		If Mode_New_Pers Then CheckBox_PersAktiv.Checked = Status
	End Sub


	''' <summary>
	''' Also called from TreeView_Pers_AfterSelect with Nothing as its arguments. The guard keeps
	''' change mode off while no record is loaded.
	''' </summary>
	Private Sub PersÄndernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PersÄndernToolStripMenuItem.Click
		If Label_PersID.Text <> "---" Then
			Mode_New_Pers = False
			Mode_Change_Pers = True
			SetPersMode(True)
		End If
	End Sub
	Private Sub GerÄndernToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles GerÄndernToolStripMenuItem2.Click
		If Label_GerID.Text <> "---" Then
			Mode_New_Ger = False
			Mode_Change_Ger = True
			SetGerMode(True)

		End If
	End Sub
	''' <summary>
	''' Both text fields must be non-empty, or only the error box appears. If neither mode flag is
	''' set, no database call is made, but the refresh still runs.
	''' </summary>
	Private Sub SavePers()
		If ComboBox_PersBez.Text <> "" And ComboBox_PersName.Text <> "" Then
			If Mode_New_Pers And Not Mode_Change_Pers Then
				DataBaseCenter.SaveNewPers(SelectedFirma, ComboBox_PersBez.Text, ComboBox_PersName.Text, ComboBox_PersArt.SelectedItem.ToString, CheckBox_PersAktiv.Checked, ComboBox_PersGruppe.SelectedIndex)
			ElseIf Not Mode_New_Pers And Mode_Change_Pers Then
				DataBaseCenter.UpdatePers(SelectedFirma, ComboBox_PersBez.Text, ComboBox_PersName.Text, ComboBox_PersArt.SelectedItem.ToString, CheckBox_PersAktiv.Checked, ComboBox_PersGruppe.SelectedIndex, CInt(Label_PersID.Text))
			End If
			' The tree path is captured before the refresh, because SetLastFirma clicks the
			' company button and that clears the panel's text. For example, company Nord,
			' designation Fahrer and name Team1 give "Nord\Fahrer\Team1", which matches the
			' TreeView's default backslash separator in FullPath.
			Dim tn1 = SelectedFirma
			Dim tn2 = tn1 + "\" + ComboBox_PersBez.Text
			Dim tn3 = tn2 + "\" + ComboBox_PersName.Text
			CentralDataStore.LoadRessources()
			LoadFirmen()
			SetLastFirma()
			' The flags are cleared before SetPersMode(False), so its new-record branch no longer
			' touches the active box.
			Mode_New_Pers = False
			Mode_Change_Pers = False
			SetPersMode(False)
			' Selecting the node raises AfterSelect, which refills the panel and enters change
			' mode. FindRessourceInTree then locks the fields again.
			FindRessourceInTree(tn1, tn2, tn3, TreeView_Pers)
		Else
			MessageBox.Show("Eingaben unvollständig!", "Arbeitskräfte anlegen", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End If

	End Sub

	Private Sub Button_SpeichernGer_Click(sender As Object, e As EventArgs)
	End Sub
	''' <summary>
	''' Mirrors SavePers, using type as the third level of the tree path.
	''' </summary>
	Private Sub SaveGer()
		If ComboBox_GerBez.Text <> "" And ComboBox_GerTyp.Text <> "" Then
			If Mode_New_Ger And Not Mode_Change_Ger Then
				DataBaseCenter.SaveNewGer(SelectedFirma, ComboBox_GerBez.Text, ComboBox_GerTyp.Text, CheckBox_GerAktiv.Checked, ComboBox_GerGruppe.SelectedIndex)
			ElseIf Not Mode_New_Ger And Mode_Change_Ger Then
				DataBaseCenter.UpdateGer(SelectedFirma, ComboBox_GerBez.Text, ComboBox_GerTyp.Text, CheckBox_GerAktiv.Checked, ComboBox_GerGruppe.SelectedIndex, CInt(Label_GerID.Text))
			End If
			Dim tn1 = SelectedFirma
			Dim tn2 = tn1 + "\" + ComboBox_GerBez.Text
			Dim tn3 = tn2 + "\" + ComboBox_GerTyp.Text
			CentralDataStore.LoadRessources()
			LoadFirmen()
			SetLastFirma()
			Mode_New_Ger = False
			Mode_Change_Ger = False
			SetGerMode(False)
			FindRessourceInTree(tn1, tn2, tn3, TreeView_Ger)
		Else
			MessageBox.Show("Eingaben unvollständig!", "Geräte anlegen", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End If
	End Sub
	''' <summary>
	''' Reclicking the matching button reruns ToolStripFirmaButton_Click, which refills the trees
	''' and clears both panels. With an empty SelectedFirma or no matching button, nothing changes.
	''' </summary>
	Private Sub SetLastFirma()
		If SelectedFirma <> "" Then
			For i = 0 To ToolStrip_Firma.Items.Count - 1
				If ToolStrip_Firma.Items.Item(i).Text = SelectedFirma Then
					ToolStrip_Firma.Items.Item(i).PerformClick()
					Exit For
				End If
			Next
		End If
	End Sub
	''' <summary>
	''' Walks exactly three levels and compares FullPath at each one, so tn2 and tn3 must carry
	''' their ancestors' text as a prefix. The loops do not stop at a match, so if several leaves
	''' share a path, the last one ends up selected. The tree's Name decides which mode helper locks
	''' the panel afterwards.
	''' </summary>
	Private Sub FindRessourceInTree(tn1 As String, tn2 As String, tn3 As String, TreeRessource As TreeView)
		For i = 0 To TreeRessource.Nodes.Count - 1
			If TreeRessource.Nodes.Item(i).FullPath = tn1 Then
				For x = 0 To TreeRessource.Nodes.Item(i).Nodes.Count - 1
					If TreeRessource.Nodes.Item(i).Nodes.Item(x).FullPath = tn2 Then
						For y = 0 To TreeRessource.Nodes.Item(i).Nodes.Item(x).Nodes.Count - 1
							If TreeRessource.Nodes.Item(i).Nodes.Item(x).Nodes.Item(y).FullPath = tn3 Then
								TreeRessource.SelectedNode = TreeRessource.Nodes.Item(i).Nodes.Item(x).Nodes.Item(y)
								TreeRessource.Select()
								If TreeRessource.Name = "TreeView_Pers" Then
									SetPersMode(False)
								Else
									SetGerMode(False)
								End If
							End If
						Next
					End If
				Next
			End If
		Next
	End Sub
	''' <summary>
	''' Deletes only a loaded record that is not used. Only a True result from DeleteDataByKey
	''' triggers the refresh and the clearing of the panel. When no record is loaded and it is not
	''' used, nothing happens.
	''' </summary>
	Private Sub PersLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PersLöschenToolStripMenuItem.Click
		If CheckBox_PersUsed.Checked = False And Label_PersID.Text <> "---" Then
			If DataBaseCenter.DeleteDataByKey("ressourcen_personal", "id", Label_PersID.Text, SelectedFirma + "-" + ComboBox_PersBez.Text + "-" + ComboBox_PersName.Text, True) Then
				CentralDataStore.LoadRessources()
				LoadFirmen()
				SetLastFirma()
				DeletePersProps()
			End If
		ElseIf CheckBox_PersUsed.Checked Then
			MessageBox.Show("Diese Arbeitskräft wird verwendet und kann nicht gelöscht werden." + vbCrLf + "Deaktivieren Sie die Arbeitskraft, wenn diese nicht weiter verwendet werden soll.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If

	End Sub
	''' <summary>
	''' Follows the same rules as the personnel delete, using the equipment table and the type field
	''' in the label.
	''' </summary>
	Private Sub GerLöschenToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles GerLöschenToolStripMenuItem3.Click
		If CheckBox_GerUsed.Checked = False And Label_GerID.Text <> "---" Then
			If DataBaseCenter.DeleteDataByKey("ressourcen_gerat", "id", Label_GerID.Text, SelectedFirma + "-" + ComboBox_GerBez.Text + "-" + ComboBox_GerTyp.Text, True) Then
				CentralDataStore.LoadRessources()
				LoadFirmen()
				SetLastFirma()
				DeleteGerProps()
			End If
		ElseIf CheckBox_GerUsed.Checked Then
			MessageBox.Show("Dieses Gerät wird verwendet und kann nicht gelöscht werden." + vbCrLf + "Deaktivieren Sie das Gerät, wenn diese nicht weiter verwendet werden soll.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If
	End Sub
	''' <summary>
	''' Reacts only while any of the four edit flags is set. The Personengruppe art forces the name
	''' to Kolonne and locks the field, and any other art unlocks it again.
	''' </summary>
	Private Sub ComboBox_PersArt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_PersArt.SelectedIndexChanged
		If ComboBox_PersArt.SelectedIndex > -1 Then
			Dim changeMode = Mode_New_Ger Or Mode_New_Pers Or Mode_Change_Ger Or Mode_Change_Pers
			If ComboBox_PersArt.SelectedItem.ToString = "Personengruppe" And changeMode Then
				ComboBox_PersName.Text = "Kolonne"
				ComboBox_PersName.Enabled = False
			ElseIf changeMode Then
				ComboBox_PersName.Enabled = True
			End If
		End If
	End Sub

	''' <summary>
	''' One handler serves both context items. A ToolStripItem's ToString returns its Text, which
	''' tells expand from collapse, and SourceControl tells which tree opened the menu.
	''' </summary>
	Private Sub ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Collapse.Click, ToolStripMenuItem_Expand.Click
		Dim k = sender.ToString
		If ContextMenuStrip_TreeView.SourceControl.Name = TreeView_Pers.Name And sender.ToString = ToolStripMenuItem_Expand.Text Then
			TreeView_Pers.ExpandAll()
		ElseIf ContextMenuStrip_TreeView.SourceControl.Name = TreeView_Pers.Name And sender.ToString = ToolStripMenuItem_Collapse.Text Then
			TreeView_Pers.CollapseAll()
		ElseIf ContextMenuStrip_TreeView.SourceControl.Name = TreeView_Ger.Name And sender.ToString = ToolStripMenuItem_Expand.Text Then
			TreeView_Ger.ExpandAll()
		ElseIf ContextMenuStrip_TreeView.SourceControl.Name = TreeView_Ger.Name And sender.ToString = ToolStripMenuItem_Collapse.Text Then
			TreeView_Ger.CollapseAll()
		End If
	End Sub

	''' <summary>
	''' Swaps the checkbox icon to show the active state.
	''' </summary>
	Private Sub CheckBox_PersAktiv_CheckedChanged(sender As Object, e As EventArgs)
		If CheckBox_PersAktiv.Checked Then
			CheckBox_PersAktiv.Image = My.Resources.person_green
		Else
			CheckBox_PersAktiv.Image = My.Resources.person_gray
		End If
	End Sub

	''' <summary>
	''' Shows a warning icon while the loaded record is flagged as used.
	''' </summary>
	Private Sub CheckBox_PersUsed_CheckedChanged(sender As Object, e As EventArgs)
		If CheckBox_PersUsed.Checked Then
			PictureBox_PersInUse.Image = My.Resources.exclamation_triangle_red
		Else
			PictureBox_PersInUse.Image = My.Resources.blank
		End If
	End Sub
	Private Sub PersSpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PersSpeichernToolStripMenuItem.Click
		SavePers()
	End Sub
	Private Sub CheckBox_GerAktivChanged(sender As Object, e As EventArgs)
		If CheckBox_GerAktiv.Checked Then
			CheckBox_GerAktiv.Image = My.Resources.truck_green
		Else
			CheckBox_GerAktiv.Image = My.Resources.truck_gray
		End If
	End Sub
	Private Sub CheckBox_GerUsed_CheckedChanged(sender As Object, e As EventArgs)
		If CheckBox_GerUsed.Checked Then
			PictureBox_GerInUse.Image = My.Resources.exclamation_triangle_red
		Else
			PictureBox_GerInUse.Image = My.Resources.blank
		End If
	End Sub
	Private Sub GerSpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GerSpeichernToolStripMenuItem.Click
		SaveGer()
	End Sub

	Private Sub dlg_Ressourcenpool_Load(sender As Object, e As EventArgs) Handles Me.Load

	End Sub

	''' <summary>
	''' The flags are set before SetPersMode, so every field unlocks and the active box is checked
	''' even if the used box is still ticked from the last record. Setting the art index raises
	''' ComboBox_PersArt_SelectedIndexChanged with new mode already on.
	''' </summary>
	Private Sub PersHinzufügenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PersHinzufügenToolStripMenuItem.Click
		Mode_New_Pers = True
		Mode_Change_Pers = False
		DeletePersProps()
		SetPersMode(True)
		ComboBox_PersArt.SelectedIndex = 0
		ComboBox_PersGruppe.SelectedIndex = 0
	End Sub
	''' <summary>
	''' Updates every personnel and equipment row whose kat equals the company. Doubling single
	''' quotes keeps the name inside the SQL literal, and -1 is the value VB's True converts to.
	''' </summary>
	Private Sub ToolStripButton_AktivierenFirma_Click(sender As Object, e As EventArgs) Handles ToolStripButton_AktivierenFirma.Click

		If MessageBox.Show("Alle Ressourcen der Firma " + SelectedFirma + " aktivieren?", "Ressourcen aktivieren", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
			DataBaseCenter.ExecuteSQLString("update ressourcen_personal set aktiv=-1 where kat='" + Replace(SelectedFirma, "'", "''") + "'")
			DataBaseCenter.ExecuteSQLString("update ressourcen_gerat set aktiv=-1 where kat='" + Replace(SelectedFirma, "'", "''") + "'")
			CentralDataStore.LoadRessources()
			LoadFirmen()
			SetLastFirma()
		End If
	End Sub
	Private Sub ToolStripButton_DeaktivierenFirma_Click(sender As Object, e As EventArgs) Handles ToolStripButton_DeaktivierenFirma.Click

		If MessageBox.Show("Alle Ressourcen der Firma " + SelectedFirma + " deaktivieren?", "Ressourcen deaktivieren", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
			DataBaseCenter.ExecuteSQLString("update ressourcen_personal set aktiv=0 where kat='" + Replace(SelectedFirma, "'", "''") + "'")
			DataBaseCenter.ExecuteSQLString("update ressourcen_gerat set aktiv=0 where kat='" + Replace(SelectedFirma, "'", "''") + "'")
			CentralDataStore.LoadRessources()
			LoadFirmen()
			SetLastFirma()
		End If
	End Sub
	''' <summary>
	''' Hides the company actions and disables the strip, the trees and the menus, so SelectedFirma
	''' cannot change while a new name is typed. Saving stays disabled until text is entered.
	''' </summary>
	Private Sub ToolStripButton_NeuFirma_Click(sender As Object, e As EventArgs) Handles ToolStripButton_NeuFirma.Click
		ToolStripButton_NeuFirma.Visible = False
		ToolStripButton_DeaktivierenFirma.Visible = False
		ToolStripButton_AktivierenFirma.Visible = False
		ToolStripButton_DeleteFirma.Visible = False
		ToolStrip_Firma.Enabled = False
		TreeView_Pers.Enabled = False
		TreeView_Ger.Enabled = False
		MenuStrip_Pers.Enabled = False
		MenuStrip_Ger.Enabled = False

		ToolStripTextBox_FrimaName.Visible = True
		' Mono lays a ToolStripTextBox out with no width of its own; the minimum gives it its designed width.
		ToolStripTextBox_FrimaName.Control.MinimumSize = New Size(100, 0)
		ToolStripButton_FirmaSpeichern.Visible = True
		ToolStripButton_FirmaSpeichern.Enabled = False
		ToolStripButton_FirmaSpeichernAbrechen.Visible = True

	End Sub
	''' <summary>
	''' SelectedFirma is set to the new name before the refresh, so SetLastFirma selects the new
	''' button. With empty text nothing happens and the input stays open.
	''' </summary>
	Private Sub ToolStripButton_FirmaSpeichern_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FirmaSpeichern.Click
		If ToolStripTextBox_FrimaName.Text <> "" Then
			DataBaseCenter.ExecuteSQLString("insert into ressourcen_firmen (firma) values ('" + Replace(ToolStripTextBox_FrimaName.Text, "'", "''") + "')")
			SelectedFirma = ToolStripTextBox_FrimaName.Text
			CentralDataStore.LoadRessources()
			LoadFirmen()
			SetLastFirma()

			ToolStripButton_NeuFirma.Visible = True
			ToolStripButton_DeaktivierenFirma.Visible = True
			ToolStripButton_AktivierenFirma.Visible = True
			ToolStripButton_DeleteFirma.Visible = True
			ToolStrip_Firma.Enabled = True
			TreeView_Pers.Enabled = True
			TreeView_Ger.Enabled = True
			MenuStrip_Pers.Enabled = True
			MenuStrip_Ger.Enabled = True
			ToolStripTextBox_FrimaName.Visible = False
			ToolStripButton_FirmaSpeichern.Visible = False
			ToolStripButton_FirmaSpeichern.Enabled = False
			ToolStripButton_FirmaSpeichernAbrechen.Visible = False
			ToolStripTextBox_FrimaName.Text = ""

		End If

	End Sub
	''' <summary>
	''' Clearing the text again does not disable the button; the save handler's own empty check
	''' covers that case.
	''' </summary>
	Private Sub ToolStripTextBox_FrimaName_TextChanged(sender As Object, e As EventArgs) Handles ToolStripTextBox_FrimaName.TextChanged
		If ToolStripTextBox_FrimaName.Text <> "" Then
			ToolStripButton_FirmaSpeichern.Enabled = True
		End If
	End Sub
	''' <summary>
	''' Restores the normal toolbar state without writing anything.
	''' </summary>
	Private Sub ToolStripButton_FirmaSpeichernAbrechen_Click(sender As Object, e As EventArgs) Handles ToolStripButton_FirmaSpeichernAbrechen.Click
		ToolStripButton_NeuFirma.Visible = True
		ToolStripButton_DeaktivierenFirma.Visible = True
		ToolStripButton_AktivierenFirma.Visible = True
		ToolStripButton_DeleteFirma.Visible = True
		ToolStrip_Firma.Enabled = True
		TreeView_Pers.Enabled = True
		TreeView_Ger.Enabled = True
		MenuStrip_Pers.Enabled = True
		MenuStrip_Ger.Enabled = True
		ToolStripTextBox_FrimaName.Visible = False
		ToolStripButton_FirmaSpeichern.Visible = False
		ToolStripButton_FirmaSpeichern.Enabled = False
		ToolStripButton_FirmaSpeichernAbrechen.Visible = False
		ToolStripTextBox_FrimaName.Text = ""
	End Sub
	''' <summary>
	''' Looks up the company by name, and does nothing if it is not found. It refuses deletion while
	''' the company's resources are in BTB. After a delete, SelectedFirma still holds the removed
	''' name, so the first button is clicked instead of calling SetLastFirma. The panels are cleared
	''' explicitly for the case where no company remains.
	''' </summary>
	Private Sub ToolStripButton_DeleteFirma_Click(sender As Object, e As EventArgs) Handles ToolStripButton_DeleteFirma.Click
		Dim Msg = "Die Firma " + SelectedFirma + " mit allen Ressourcen löschen?"
		Dim Index = Array.FindIndex(Ressources.Firmen, Function(f As Qualevo.CentralDataStore.FirmenStruktur) f.Name = SelectedFirma)
		If Index <> -1 Then
			If Ressources.Firmen(Index).GerInBTB Or Ressources.Firmen(Index).PersInBTB Then
				Msg = "Die Firma " + SelectedFirma + " kann nicht gelöscht werden, da die Ressourcen verwendet werden!" + vbCrLf + "Setzen Sie die Firma inaktiv!"
				MessageBox.Show(Msg, "Firma löschen", MessageBoxButtons.OK, MessageBoxIcon.Information)
				Exit Sub
			Else
				Dim result = MessageBox.Show(Msg, "Firma löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
				If result = DialogResult.Yes Then
					DataBaseCenter.DeleteFirma(SelectedFirma)
					CentralDataStore.LoadRessources()
					LoadFirmen()
					If ToolStrip_Firma.Items.Count > 0 Then ToolStrip_Firma.Items.Item(0).PerformClick()
					DeleteGerProps()
					DeletePersProps()
				End If

			End If
		End If
	End Sub
	Private Sub Button_CollapsAllPers_Click(sender As Object, e As EventArgs) Handles Button_CollapsAllPers.Click
		TreeView_Pers.CollapseAll()
	End Sub
	Private Sub Button_ExpandAllPers_Click(sender As Object, e As EventArgs) Handles Button_ExpandAllPers.Click
		TreeView_Pers.ExpandAll()
	End Sub
	Private Sub Button_CollapsAllGer_Click(sender As Object, e As EventArgs) Handles Button_CollapsAllGer.Click
		TreeView_Ger.CollapseAll()
	End Sub
	Private Sub Button_ExpandAllGer_Click(sender As Object, e As EventArgs) Handles Button_ExpandAllGer.Click
		TreeView_Ger.ExpandAll()
	End Sub

	''' <summary>
	''' Follows the same order as the personnel case. Only the group gets a default index, because
	''' equipment has no art field.
	''' </summary>
	Private Sub GerNeuToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles GerNeuToolStripMenuItem1.Click
		Mode_New_Ger = True
		Mode_Change_Ger = False
		DeleteGerProps()
		SetGerMode(True)
		ComboBox_GerGruppe.SelectedIndex = 0
	End Sub
	''' <summary>
	''' Also serves the generated buttons through AddHandler, and sender.ToString yields the
	''' button's Text, which is the company name. Highlighting is by text, so buttons with equal
	''' names are all marked. The mode flags are not reset here.
	''' </summary>
	Private Sub ToolStripFirmaButton_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
		SelectedFirma = sender.ToString
		For i = 0 To ToolStrip_Firma.Items.Count - 1
			If ToolStrip_Firma.Items.Item(i).Text = SelectedFirma Then
				ToolStrip_Firma.Items.Item(i).BackColor = SystemColors.GradientInactiveCaption
			Else
				ToolStrip_Firma.Items.Item(i).BackColor = Color.White
			End If
		Next
		LoadRessources()
		DeleteGerProps()
		DeletePersProps()
	End Sub

End Class
