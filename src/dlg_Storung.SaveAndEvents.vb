' Copies the dialog's edit fields into the shared record BB, stores it through DataBaseCenter, and
' handles the editor's events: linking BTB entries with their checked resources, services and
' photos to the record, editing resource times in place, and managing the record's photos. BB is
' the in-memory state all handlers read and write. Its keys ID, Nr and LfdNr are -1 for a new
' record until SaveData takes the keys returned by the database. After changing links or photos,
' the handlers reload BB from the database and then redraw the lists, so the screen shows what is
' stored. Resource editing is two steps: the MouseUp handler remembers the clicked column in
' BTBRess_ColIndex and places ComboBox_EditRessChange over the cell, and that combo's
' SelectedIndexChanged handler writes the choice back.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Partial Public Class dlg_Storung
    Inherits System.Windows.Forms.Form
    '################################################################################################################################
    '########################################### Explorer für Behinderungen #########################################################

#Region "Explorer für BTB"
    Private Sub dlg_Storung_Load(sender As Object, e As EventArgs)
        Me.Icon = My.Resources.logo_md
    End Sub
    ''' <summary>
    ''' Selecting a BTB row selects its resources in ListView_BHA_Ressourcen. The groups there are
    ''' matched by header text built from sub-items 1 and 2; for number 12 and date text D the
    ''' header searched for is "BTB-Nr.: 12 - D".
    ''' </summary>
    Private Sub ListView_BHA_BTB_SelectedIndexChanged(sender As Object, e As EventArgs)

        ' Clearing first means only the matched group ends up selected, and nothing stays selected
        ' when no BTB row is selected.
        ListView_BHA_Ressourcen.SelectedItems.Clear()
        If ListView_BHA_BTB.SelectedItems.Count > 0 Then
            Dim BTBNr As String = ListView_BHA_BTB.SelectedItems(0).SubItems(1).Text
            Dim BTBDat As String = ListView_BHA_BTB.SelectedItems(0).SubItems(2).Text
            Dim s As String = "BTB-Nr.: " & BTBNr & " - " & BTBDat

            ' Every group whose header equals s is selected, so two groups with the same header
            ' are both highlighted.
            For i = 0 To ListView_BHA_Ressourcen.Groups.Count - 1
                If ListView_BHA_Ressourcen.Groups.Item(i).Header.ToString = s Then
                    For j = 0 To ListView_BHA_Ressourcen.Groups(i).Items.Count - 1
                        ListView_BHA_Ressourcen.Groups.Item(i).Items(j).Selected = True
                        ListView_BHA_Ressourcen.Groups(i).Items(j).EnsureVisible()
                    Next
                End If
                ' Gives the resource list focus so the selection shows; it runs once per group,
                ' matched or not.
                ListView_BHA_Ressourcen.Select()
            Next
        End If
    End Sub
    Private Sub Button_OptionsBTB_Click(sender As Object, e As EventArgs) Handles Button_OptionsBTB.Click
        Dim lDia As Boolean = True
        ' True makes SaveData close the dialog after saving.
        SaveData(lDia)
    End Sub
    ''' <summary>
    ''' Pulls every field from the controls into BB, saves it, then rewrites and reloads the BAP
    ''' links for BB.Nr. With CloseDiaglog False the dialog stays open on the saved record.
    ''' </summary>
    Private Sub SaveData(Optional ByVal CloseDiaglog As Boolean = True)

        ' A label reading "Neu" marks a record never saved, so all three keys are reset to -1
        ' before saving; the real keys come back from SaveBehinderung below.
        If Label_BHANr.Text = "Neu" Then
            BB.ID = -1
            BB.Nr = -1
            BB.LfdNr = -1
        End If
        ' This test must run before BB.Typ is overwritten. For a stored record whose type was
        ' changed, a new LfdNr is fetched for the new type under the same Nr.
        If BB.Typ <> ComboBox_BHATyp.Text And BB.ID <> -1 Then
            BB.LfdNr = DataBaseCenter.GetNewBHALfdNr(BB.Nr, ComboBox_BHATyp.Text)
        End If

        BB.Typ = ComboBox_BHATyp.Text
        BB.Bearbeiter = ComboBox_BHABearbeiter.Text
        BB.BezKurz = TextBox_BHATitel.Text
        BB.Ort = TextBox_BHAOrt.Text

        ' An incomplete mask stores Date.MinValue as "no date". BTBBHA_Hinzufügen reads MinValue
        ' in Anfang and Ende as missing times. A complete mask goes through CDate, which throws
        ' InvalidCastException if the text fits the mask but is no valid date.
        If MaskedTextBox_BHADatum.MaskCompleted = False Then
            BB.Datum = Date.MinValue
        Else
            BB.Datum = CDate(MaskedTextBox_BHADatum.Text)
        End If
        If MaskedTextBox_BHAVon.MaskCompleted = False Then
            BB.Anfang = Date.MinValue
        Else
            BB.Anfang = CDate(MaskedTextBox_BHAVon.Text)
        End If
        If MaskedTextBox_BHABis.MaskCompleted = False Then
            BB.Ende = Date.MinValue
        Else
            BB.Ende = CDate(MaskedTextBox_BHABis.Text)
        End If
        If MaskedTextBox_BHAAbmeldung.MaskCompleted = False Then
            BB.Abmeldung = Date.MinValue
        Else
            BB.Abmeldung = CDate(MaskedTextBox_BHAAbmeldung.Text)
        End If
        'Ursache Witterung
        BB.Urs_Witt_list = CentralOperations.GetCheckStatusInCheckedListBox(CheckedListBox_BHA_Urs_Witterung)
        BB.Urs_Witt_txt = TextBox_BHA_Urs_Witt_txt.Text
        BB.Urs_witt_memo = TextBox_BHA_Urs_Witt_Memo.Text
        ' Each cause group keeps up to four values: the result of GetCheckStatusInCheckedListBox
        ' (_list), the result of GetCheckTextInCheckedListBox on the same box (_listtxt), a free
        ' text and a memo.
        BB.Urs_Witt_listtxt = CentralOperations.GetCheckTextInCheckedListBox(CheckedListBox_BHA_Urs_Witterung)
        'Ursache Verzögerung / Vorohelung
        BB.Urs_Vorl_Grund_list = CentralOperations.GetCheckStatusInCheckedListBox(CheckedListBox_BHA_Urs_Vorl)
        BB.Urs_Vorl_Grund_txt = TextBox_BHA_Urs_Vorl_txt.Text
        BB.Urs_Vorl_Verus_list = CentralOperations.GetCheckStatusInCheckedListBox(CheckedListBox_BHA_Urs_Vorl_Verur)
        BB.Urs_Vorl_Verurs_txt = TextBox_BHA_Urs_Vorl_Verus_txt.Text
        BB.Urs_Vorl_memo = TextBox_BHA_Urs_Vorl_memo.Text
        BB.Urs_Vorl_Grund_listtxt = CentralOperations.GetCheckTextInCheckedListBox(CheckedListBox_BHA_Urs_Vorl)
        BB.Urs_Vorl_Verus_listtxt = CentralOperations.GetCheckTextInCheckedListBox(CheckedListBox_BHA_Urs_Vorl_Verur)
        'Ursache Planerrogen / Planänderung
        BB.Urs_Plan_Grund_list = CentralOperations.GetCheckStatusInCheckedListBox(CheckedListBox_BHA_Urs_Plan_Grund_list)
        BB.Urs_Plan_Grund_txt = TextBox_BHA_Urs_Plan_Grund_txt.Text
        BB.Urs_Plan_Verus_list = CentralOperations.GetCheckStatusInCheckedListBox(CheckedListBox_BHA_Urs_Plan_Verus_list)
        BB.Urs_Plan_Verurs_txt = TextBox_BHA_Urs_Plan_Verurs_txt.Text
        BB.Urs_Plan_memo = TextBox_BHA_Urs_Plan_memo.Text
        BB.Urs_Plan_Grund_listtxt = CentralOperations.GetCheckTextInCheckedListBox(CheckedListBox_BHA_Urs_Plan_Grund_list)
        BB.Urs_Plan_Verus_listtxt = CentralOperations.GetCheckTextInCheckedListBox(CheckedListBox_BHA_Urs_Plan_Verus_list)
        'Ursache Weisung / Anordnung
        BB.Urs_Anord_Grund_list = CentralOperations.GetCheckStatusInCheckedListBox(CheckedListBox_BHA_Urs_Anord_Grund_list)
        BB.Urs_Anord_Grund_txt = TextBox_BHA_Urs_Anord_Grund_txt.Text
        BB.Urs_Anord_Verus_list = CentralOperations.GetCheckStatusInCheckedListBox(CheckedList_BHA_Box_Urs_Anord_Verus_list)
        BB.Urs_Anord_Verurs_txt = TextBox_BHA_Urs_Anord_Verurs_txt.Text
        BB.Urs_Anord_Art_list = CentralOperations.GetCheckStatusInCheckedListBox(CheckedListBox_BHA_Urs_Anord_Art_list)
        BB.Urs_Anord_Grund_listtxt = CentralOperations.GetCheckTextInCheckedListBox(CheckedListBox_BHA_Urs_Anord_Grund_list)
        BB.Urs_Anord_Verus_listtxt = CentralOperations.GetCheckTextInCheckedListBox(CheckedList_BHA_Box_Urs_Anord_Verus_list)
        BB.Urs_Anord_Art_listtxt = CentralOperations.GetCheckTextInCheckedListBox(CheckedListBox_BHA_Urs_Anord_Art_list)
        BB.Urs_Anord_memo = TextBox_BHA_Urs_Anord_memo.Text

        ' The Ausw group uses the same four-part shape as the cause groups.
        BB.Ausw_list = CentralOperations.GetCheckStatusInCheckedListBox(CheckedListBox_BHA_Ausw_list)
        BB.Ausw_txt = TextBox_BHA_Ausw_txt.Text
        BB.Ausw_memo = TextBox_BHA_Ausw_memo.Text
        BB.Ausw_listtxt = CentralOperations.GetCheckTextInCheckedListBox(CheckedListBox_BHA_Ausw_list)


        Dim AIDNr As BehinderungenBasisStruktur
        ' The returned ID, Nr and LfdNr replace the in-memory keys. For a new record Nr is -1 until here,
        ' so the BAP link below must run after this save.
        AIDNr = DataBaseCenter.SaveBehinderung(BB)
        BB.ID = AIDNr.ID
        BB.Nr = AIDNr.Nr
        BB.LfdNr = AIDNr.LfdNr


        ''Speicherung der BAP Verknüpfung mit dem Protokoll
        DataBaseCenter.SaveBHABAP(CheckedTreeViewDataBAP.CheckedNumbers, BB.Nr)
        ReDim BB.BAP.Vorgange(10000)
        BB.BAP.Vorgange = DataBaseCenter.GetBAPForBHA(BB.Nr)
        ' The BAP links are written first and then read back, so BB.BAP holds what is stored.
        ' AnzahlVorgange is the last index: a returned array of 4 elements gives 3.
        BB.BAP.AnzahlVorgange = BB.BAP.Vorgange.Length - 1
        ' Closing comes last, after every database write.
        If CloseDiaglog Then Me.Close()
    End Sub
    ''' <summary>
    ''' Second step of resource editing. The chosen value goes into the column that MouseUp stored
    ''' in BTBRess_ColIndex, on the first selected row, which must still be selected. The overlay is
    ''' then hidden.
    ''' </summary>
    Private Sub ComboBox_EditRessChange_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_EditRessChange.SelectedIndexChanged
        ListView_BTB_Ress_Verfügbar.SelectedItems(0).SubItems(BTBRess_ColIndex).Text = ComboBox_EditRessChange.SelectedItem.ToString
        ComboBox_EditRessChange.Visible = False
    End Sub
    Private Sub TextBox_BHA_Urs_Witt_Memo_KeyUp(sender As Object, e As KeyEventArgs)
        ' All five memo KeyUp handlers pass their own box to AutoTextCompletion.AutoText with the
        ' shared Label_Autotext.
        AutoTextCompletion.AutoText(TextBox_BHA_Urs_Witt_Memo, Label_Autotext, e)
    End Sub
    Private Sub TextBox_BHA_Urs_Vorl_memo_KeyUp(sender As Object, e As KeyEventArgs)
        AutoTextCompletion.AutoText(TextBox_BHA_Urs_Vorl_memo, Label_Autotext, e)
    End Sub
    Private Sub TextBox_BHA_Urs_Plan_memo_KeyUp(sender As Object, e As KeyEventArgs)
        AutoTextCompletion.AutoText(TextBox_BHA_Urs_Plan_memo, Label_Autotext, e)
    End Sub
    Private Sub TextBox_BHA_Urs_Anord_memo_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_BHA_Urs_Anord_memo.KeyUp
        AutoTextCompletion.AutoText(TextBox_BHA_Urs_Anord_memo, Label_Autotext, e)
    End Sub
    Private Sub TextBox_BHA_Ausw_memo_KeyUp(sender As Object, e As KeyEventArgs)
        AutoTextCompletion.AutoText(TextBox_BHA_Ausw_memo, Label_Autotext, e)
    End Sub
    Private Sub DataGridView_FotoBTB_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_FotoBTB.CellClick
        ' A click on the "Auswahl" column flips its checkbox. The header row (RowIndex -1) is
        ' ignored. BTBBHA_Hinzufügen later reads these values to choose the photos it links.
        If e.RowIndex >= 0 AndAlso DataGridView_FotoBTB.Columns(e.ColumnIndex).HeaderText = "Auswahl" Then
            DataGridView_FotoBTB.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Not (DataGridView_FotoBTB.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
        End If
    End Sub
    Private Sub DataGridView_BHAFotos_CellClick_1(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_BHAFotos.CellClick
        ' A click on "Drucken" flips the flag, finds the photo in BB.Fotos by the ID in cell 0 and
        ' writes print_bb to the database at once. An ID not found in BB.Fotos gives index -1, and
        ' the array access throws.
        If e.RowIndex >= 0 AndAlso DataGridView_BHAFotos.Columns(e.ColumnIndex).HeaderText = "Drucken" Then
            Dim id As Integer

            DataGridView_BHAFotos.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Not (DataGridView_BHAFotos.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            id = DataGridView_BHAFotos.Rows(e.RowIndex).Cells(0).Value
            Dim PictureIndex As Integer = Array.FindIndex(BB.Fotos, Function(p As PictureStrukture) p.ID = id)
            BB.Fotos(PictureIndex).Print.BTB = DataGridView_BHAFotos.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            DataBaseCenter.ExecuteSQLString("update bilder set print_bb=" & BB.Fotos(PictureIndex).Print.BTB.ToString & " where id=" & id.ToString)
        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Closes without calling SaveData.
        Me.Close()
    End Sub
    Private Sub Button_BTBZuordnen_Click(sender As Object, e As EventArgs) Handles Button_BTBZuordnen.Click
        ' Toggles the panel used for assigning BTB entries.
        Panel_BHAÜbersicht.Visible = Not Panel_BHAÜbersicht.Visible
    End Sub
    ''' <summary>
    ''' Opens the combo editor over the clicked cell of a resource row for the columns Anzahl, von,
    ''' bis and Pause. Rows in the "Leistungen" group are skipped. Sub-items 1, 3, 4 and 5 are
    ''' converted implicitly, so text that is not a number or time throws.
    ''' </summary>
    Private Sub ListView_BTB_Ress_Verfügbar_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView_BTB_Ress_Verfügbar.MouseUp
        If ListView_BTB_Ress_Verfügbar.SelectedItems.Count > 0 And ListView_BTB_Ress_Verfügbar.Enabled = True Then
            Dim ClickPoint As Point = New Point(e.X, e.Y), hit As ListViewHitTestInfo = ListView_BTB_Ress_Verfügbar.HitTest(ClickPoint)
            If Not hit.Item Is Nothing Then
                If Not ListView_BTB_Ress_Verfügbar.SelectedItems(0).Group.Header = "Leistungen" Then
                    Dim index As Integer = hit.Item.SubItems.IndexOf(hit.SubItem)
                    ' Stored for ComboBox_EditRessChange_SelectedIndexChanged, which writes into
                    ' this column.
                    BTBRess_ColIndex = index
                    BTBRess_RowIndex = ListView_BTB_Ress_Verfügbar.SelectedItems(0).Index
                    Dim ColumnText As String = ListView_BTB_Ress_Verfügbar.Columns(index).Text
                    Dim ColumnWidth As Integer = ListView_BTB_Ress_Verfügbar.Columns(index).Width
                    Dim Anzahl As Integer = ListView_BTB_Ress_Verfügbar.SelectedItems(0).SubItems(1).Text
                    Dim VonZeit As Date = ListView_BTB_Ress_Verfügbar.SelectedItems(0).SubItems(3).Text
                    Dim BisZeit As Date = ListView_BTB_Ress_Verfügbar.SelectedItems(0).SubItems(4).Text
                    Dim PauseZeit As Date = ListView_BTB_Ress_Verfügbar.SelectedItems(0).SubItems(5).Text
                    Dim Zeitfaktor As Date = Date.MinValue
                    ComboBox_EditRessChange.Items.Clear()
                    If ColumnText = "Anzahl" Or ColumnText = "von" Or ColumnText = "bis" Or ColumnText = "Pause" Then
                        If ColumnText = "Anzahl" Then
                            ' The count can only be lowered: a current Anzahl of 3 offers 1, 2 and
                            ' 3.
                            For i As Integer = 1 To Anzahl
                                ComboBox_EditRessChange.Items.Add(i)
                            Next
                            ComboBox_EditRessChange.Tag = "Anzahl"
                            ComboBox_EditRessChange.Text = Anzahl.ToString
                        ElseIf ColumnText = "von" Then
                            ' Offers 15-minute steps from Von up to but not including Bis. For von
                            ' 07:00 and bis 08:00 the choices are 07:00, 07:15, 07:30 and 07:45.
                            Zeitfaktor = VonZeit
                            While Zeitfaktor < BisZeit
                                ComboBox_EditRessChange.Items.Add(Zeitfaktor.ToShortTimeString)
                                Zeitfaktor = Zeitfaktor.AddMinutes(15)
                            End While
                            ComboBox_EditRessChange.Tag = "Von"
                            ComboBox_EditRessChange.Text = VonZeit.ToShortTimeString
                        ElseIf ColumnText = "bis" Then
                            ' Counts down from Bis, leaving out Von. For 07:00 to 08:00 the
                            ' choices are 08:00, 07:45, 07:30 and 07:15, so bis always stays after
                            ' von.
                            Zeitfaktor = BisZeit
                            While Zeitfaktor > VonZeit
                                ComboBox_EditRessChange.Items.Add(Zeitfaktor.ToShortTimeString)
                                Zeitfaktor = Zeitfaktor.AddMinutes(-15)
                            End While
                            ComboBox_EditRessChange.Tag = "Bis"
                            ComboBox_EditRessChange.Text = BisZeit.ToShortTimeString
                        ElseIf ColumnText = "Pause" Then
                            ' The string is converted implicitly to a time of day. The loop
                            ' includes PauseZeit, so a pause of 00:30 offers 00:00, 00:15 and
                            ' 00:30, and a pause of 00:00 offers only 00:00.
                            Zeitfaktor = "00:00"
                            While Zeitfaktor <= PauseZeit
                                ComboBox_EditRessChange.Items.Add(Zeitfaktor.ToShortTimeString)
                                Zeitfaktor = Zeitfaktor.AddMinutes(15)
                                ComboBox_EditRessChange.Text = PauseZeit.ToShortTimeString
                            End While
                            ComboBox_EditRessChange.Tag = "Pause"
                        End If
                        ' Making the list the parent puts Location in the list's client
                        ' coordinates, the same ones that the sub-item Bounds under the mouse
                        ' point use.
                        ComboBox_EditRessChange.Parent = ListView_BTB_Ress_Verfügbar
                        ComboBox_EditRessChange.Visible = True
                        ComboBox_EditRessChange.Location = ListView_BTB_Ress_Verfügbar.SelectedItems(0).GetSubItemAt(e.X, e.Y).Bounds.Location
                        ComboBox_EditRessChange.Width = ColumnWidth
                    Else
                        ComboBox_EditRessChange.Visible = False
                    End If
                Else
                    ComboBox_EditRessChange.Visible = False
                End If
            Else
                ComboBox_EditRessChange.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The photo ID comes from the clicked cell's Tag. The ID labels and the delete menu item are
    ''' only updated when that ID is found in BB.Fotos.
    ''' </summary>
    Private Sub DataGridView_BHAFotos_CellClick(sender As Object, e As DataGridViewCellEventArgs)
        Dim id As Integer
        id = DataGridView_BHAFotos.Rows(DataGridView_BHAFotos.CurrentCell.RowIndex).Cells(DataGridView_BHAFotos.CurrentCell.ColumnIndex).Tag
        Dim PictureIndex As Integer = -1
        PictureIndex = Array.FindIndex(BB.Fotos, Function(p As PictureStrukture) p.ID = id)
        If PictureIndex > -1 Then
            Label_FotoBHAID.Text = CStr(BB.Fotos(PictureIndex).ID)
            Label_FotoBHADatum.Text = BB.Fotos(PictureIndex).DateExif.ToString
            BHAFotoLöschenToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub BHAFotoLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim BHAID As Integer = BB.ID
        ' Nothing happens unless cells are selected and the user confirms.
        If DataGridView_BHAFotos.SelectedCells.Count > 0 AndAlso MessageBox.Show("Ausgewähle Bilder löschen?", "Warnung!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
            For i As Integer = 0 To DataGridView_BHAFotos.SelectedCells.Count - 1
                Dim id As Integer
                ' Each selected cell's Tag gives a picture ID; cells whose ID is not in BB.Fotos
                ' are passed over.
                id = DataGridView_BHAFotos.Rows(DataGridView_BHAFotos.SelectedCells(i).RowIndex).Cells(DataGridView_BHAFotos.SelectedCells(i).ColumnIndex).Tag
                Dim PictureIndex As Integer = -1
                PictureIndex = Array.FindIndex(BB.Fotos, Function(p As PictureStrukture) p.ID = id)
                If PictureIndex > -1 Then
                    DataBaseCenter.DeleteDataByKey("bilder", "id", CStr(BB.Fotos(PictureIndex).ID), "Bild löschen?", False)
                End If
            Next
            ' The photos are reloaded once after all deletes. The count is read from the Count
            ' field of element 0 of the returned array.
            BB.Fotos = CentralDataStore.GetPictureForBHA(BHAID)
            BB.FotosCount = BB.Fotos(0).Count
            BB.FlagFotos = BB.FotosCount > 0
            LoadFotosBHA()
        End If
    End Sub

    Private Sub FotoBHAZwischenablageToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim BHAID As Integer = BB.ID
        ' Allows up to 100 photos: 99 existing still accepts one more, 100 shows the notice.
        If BB.FotosCount + 1 <= 100 Then
            Dim Foto As PictureStrukture = CentralOperations.GetImageFromClipboard(BHAID, 2)
            ' A Nothing file name means no image was taken from the clipboard; in VB an empty
            ' string also equals Nothing here.
            If Foto.FileName <> Nothing Then
                DataBaseCenter.SaveImageinDB(Foto)
                Foto = Nothing
                BB.Fotos = CentralDataStore.GetPictureForBHA(BHAID)
                BB.FotosCount = BB.Fotos(0).Count
                BB.FlagFotos = BB.FotosCount > 0
                LoadFotosBHA()
            Else
                MessageBox.Show("Es konnte kein Bild aus der Zwischenablage übernommen werden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show("Es können nur max. 100 Fotos hinzugefügt werden!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub BautagesberichtToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Links the BTB selected in ListView_BTB to this record; that row must be selected. The BTB is
    ''' looked up in BTB.BTB by its ID, and the checked resources and services are read from
    ''' ListView_BTB_Ress_Verfügbar.
    ''' </summary>
    Private Sub BTBBHA_Hinzufügen_ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BTBBHA_Hinzufügen_ToolStripMenuItem.Click
        Dim Index As Integer
        Dim BTBID As String
        BTBID = ListView_BTB.SelectedItems(0).Tag
        Index = Array.FindIndex(BTB.BTB, Function(p As BautagesberichtStruktur) p.ID = BTBID)
        Dim BHANr As Integer = BB.Nr
        Dim BTBBearbeitet As Boolean = False
        ' Blocks the link when an end date is set and lies before the report date, e.g. an end on
        ' the 10th and a report on the 12th.
        Dim BHAEnd As Boolean = BB.Ende < BTB.BTB(Index).Datum And BB.Ende <> Date.MinValue
        ' Blocks the link when neither Anfang nor Ende is set.
        Dim Zeiten As Boolean = BB.Anfang = Date.MinValue And BB.Ende = Date.MinValue
        Dim ReCA As RessourceStorungBasisStruktur
        Dim LST As BauleistungStruktur
        If BTBBearbeitet = False And BHAEnd = False And Zeiten = False Then
            ' The BTB link is saved before the resources and services that refer to the same BHANr
            ' and BTBID.
            DataBaseCenter.SaveOrRemoveBTBBHALink(BTBID, BHANr, True, -1)
            For i As Integer = 0 To ListView_BTB_Ress_Verfügbar.CheckedItems.Count - 1
                ReCA = New RessourceStorungBasisStruktur
                LST = New BauleistungStruktur
                If ListView_BTB_Ress_Verfügbar.CheckedItems(i).Group.Header = "Personal" Then
                    ReCA.TypRess = "personal"
                    ' The item Tag is the index into the report's Personal or Gerate array, and
                    ' DBId from that entry becomes the reference.
                    ReCA.ress_ref_id = BTB.BTB(Index).Personal(ListView_BTB_Ress_Verfügbar.CheckedItems(i).Tag).DBId
                ElseIf ListView_BTB_Ress_Verfügbar.CheckedItems(i).Group.Header = "Geräte" Then
                    ReCA.TypRess = "gerat"
                    ReCA.ress_ref_id = BTB.BTB(Index).Gerate(ListView_BTB_Ress_Verfügbar.CheckedItems(i).Tag).DBId
                ElseIf ListView_BTB_Ress_Verfügbar.CheckedItems(i).Group.Header = "Leistungen" Then
                    LST = BTB.BTB(Index).Bauleistung(ListView_BTB_Ress_Verfügbar.CheckedItems(i).Tag)
                End If
                If ListView_BTB_Ress_Verfügbar.CheckedItems(i).Group.Header = "Personal" Or ListView_BTB_Ress_Verfügbar.CheckedItems(i).Group.Header = "Geräte" Then
                    Dim RessTime As RessourcenTimeStruktur
                    RessTime.ZeitVon = ListView_BTB_Ress_Verfügbar.CheckedItems(i).SubItems(3).Text
                    RessTime.ZeitBis = ListView_BTB_Ress_Verfügbar.CheckedItems(i).SubItems(4).Text
                    RessTime.ZeitPause = ListView_BTB_Ress_Verfügbar.CheckedItems(i).SubItems(5).Text
                    RessTime.Anzahl = ListView_BTB_Ress_Verfügbar.CheckedItems(i).SubItems(1).Text
                    ' Times and count come from sub-items 3, 4, 5 and 1; GetTimeDuration fills in
                    ' the single and total durations copied below.
                    RessTime = CentralOperations.GetTimeDuration(RessTime)
                    ReCA.Count = RessTime.Anzahl
                    ReCA.ZeitVon = RessTime.ZeitVon
                    ReCA.ZeitBis = RessTime.ZeitBis
                    ReCA.ZeitPause = RessTime.ZeitPause
                    ReCA.ZeitDauer = RessTime.ZeitDauerSGL
                    ReCA.ZeitDauerTTL = RessTime.ZeitDauerTTL
                    DataBaseCenter.SaveBHARessToBHA(ReCA, BHANr, BTBID)
                Else
                    ' A linked service is always stored with Leistungsfaktor 100.
                    LST.Leistungsfaktor = 100
                    DataBaseCenter.SaveBHALstToBHA(LST, BHANr, BTBID)
                End If
            Next
            Dim Foto2Id As String
            For AI As Integer = 0 To DataGridView_FotoBTB.Rows.Count - 1
                ' The "Auswahl" column is the selection checkbox toggled in DataGridView_FotoBTB_CellClick,
                ' and the row Tag holds the picture ID.
                If DataGridView_FotoBTB.Rows(AI).Cells("Auswahl").Value = True Then
                    ' Each checked photo's row Tag holds the picture ID; it is linked in
                    ' bilder_ref with typ 3 and ref_typ set to BB.Nr.
                    Foto2Id = DataGridView_FotoBTB.Rows(AI).Tag
                    DataBaseCenter.ExecuteSQLString("insert into bilder_ref (ref_bild,typ,ref_typ) Values(" & Foto2Id & "," & "3," & BB.Nr.ToString & ")")
                End If
            Next
            ' BB is reloaded from the database before the report and record lists are redrawn from
            ' it.
            ReloadBHAData()
            LoadBautagesberichte()
            LoadBehinderung()
        Else
            If BTBBearbeitet = True And BHAEnd = False And Zeiten = False Then
                MessageBox.Show("Störung/ Behinderung ist bereits zugeordnet.", "Hinweis!", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf BHAEnd = True Then
                MessageBox.Show("Störung/ Behinderung kann nicht zugeordnet werden, da diese bereits beendet ist.", "Hiweis!", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Störung/ Behinderung kann nicht zugeordnet werden, da Angaben fehlen.", "Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

    Private Sub DataGridView_BHAFotos_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim id As Integer
        ' A double click opens the zoom dialog for the photo whose ID is in the current cell's
        ' Tag, if it is in BB.Fotos.
        id = DataGridView_BHAFotos.Rows(DataGridView_BHAFotos.CurrentCell.RowIndex).Cells(DataGridView_BHAFotos.CurrentCell.ColumnIndex).Tag
        Dim PictureIndex As Integer = -1
        PictureIndex = Array.FindIndex(BB.Fotos, Function(p As PictureStrukture) p.ID = id)
        If PictureIndex > -1 Then
            dlg_ZoomBild.Init(BB.Fotos(PictureIndex))
        End If
    End Sub
    ''' <summary>
    ''' Refetches the linked BTBs and the photos for BB.Nr and trims each array to count + 1
    ''' elements; an AnzahlBTB of 3 keeps indices 0 to 3.
    ''' </summary>
    Private Sub ReloadBHAData()
        Dim MP As BautagesberichteStruktur
        ReDim MP.BTB(10000)
        MP = DataBaseCenter.GetBTBsForBHA(BB.Nr)
        BB.BTB = MP.BTB
        ReDim Preserve BB.BTB(MP.AnzahlBTB)
        BB.AnzahlBTB = MP.AnzahlBTB
        ReDim BB.Fotos(1000)
        BB.Fotos = CentralDataStore.GetPictureForBHA(BB.Nr)
        ' As in the delete handler, the photo count is read from the Count field of element 0.
        BB.FotosCount = BB.Fotos(0).Count
        BB.FlagFotos = BB.FotosCount > 0
        ReDim Preserve BB.Fotos(BB.FotosCount)
    End Sub

    ''' <summary>
    ''' Removes the link between the selected BTB and this record after the user confirms, then
    ''' reloads BB and redraws the lists.
    ''' </summary>
    Private Sub BTBBHA_Lösen_ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BTBBHA_Lösen_ToolStripMenuItem.Click
        Dim Index As Integer
        Dim BTBID As String
        BTBID = ListView_BTB.SelectedItems(0).Tag
        Index = Array.FindIndex(BB.BTB, Function(p As BautagesberichtStruktur) p.ID = BTBID)
        Dim BHANr As Integer = BB.Nr
        If MessageBox.Show("Zuordnung lösen?", "Warnung!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
            DataBaseCenter.SaveOrRemoveBTBBHALink(BTBID, BHANr, False, -1)
            ReloadBHAData()
            LoadBautagesberichte()
            LoadBehinderung()
        End If
    End Sub
#End Region

End Class
