' Saves BHA entries from the editor fields, links or unlinks the checked BHA entries to the
' current BTB, and imports, copies, shows and deletes photos for either the BTB or the selected
' BHA. Most handlers find the selected entry by matching the list row's Tag against ID in
' BB.BehinderungenDaten, write through storage helpers, then reload the changed data from storage
' and redraw the controls. Photo arrays carry their count in element 0's Count, and photo
' additions are capped at 100 per owner. Label_BHANr showing "Neu" marks new-entry mode, and the
' save handler reads it to choose between keeping an existing ID or sending -1. A right-click menu
' on the resource list sets a row's count, and the memo boxes share one autotext helper.
Partial Public Class dlg_BTB
    Inherits Form


#Region "BHA Menü"

    ''' <summary>
    ''' Builds a complete BehinderungenBasisStruktur from every editor control, saves it, stores the
    ''' BAP links, and then reloads and reselects the saved entry so the editor shows what storage
    ''' now holds.
    ''' </summary>
    Private Sub BHASpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BHASpeichernToolStripMenuItem.Click
        Dim _BHA As BehinderungenBasisStruktur
        ' For an existing entry, a list row must be selected and its Tag must match an ID in
        ' BB.BehinderungenDaten. With no selection, SelectedItems(0) throws, and with an unknown
        ' ID the index -1 fails on access. ID, Nr and LfdNr are taken from the stored record
        ' because the editor does not hold them.
        If Not Label_BHANr.Text = "Neu" Then
            With ListView_Behinderungen
                Dim ID As Integer = .SelectedItems(0).Tag
                Dim Index As Integer = Array.FindIndex(BB.BehinderungenDaten, Function(f) f.ID = ID)
                _BHA.ID = ID
                _BHA.Nr = BB.BehinderungenDaten(Index).Nr
                _BHA.LfdNr = BB.BehinderungenDaten(Index).LfdNr
            End With
        Else
            ' A new entry sends -1 in all three key fields, and SaveBehinderung is left to handle
            ' that case.
            _BHA.ID = -1
            _BHA.Nr = -1
            _BHA.LfdNr = -1
        End If
        _BHA.Typ = ComboBox_BHATyp.Text
        _BHA.Bearbeiter = ComboBox_BHABearbeiter.Text
        _BHA.BezKurz = TextBox_BHATitel.Text
        _BHA.Ort = TextBox_BHAOrt.Text
        ' Each date field is parsed only when its mask is complete, because CDate on partly typed
        ' masked text can throw. An incomplete mask stores Nothing, so a half-filled date is saved
        ' as empty and no error is shown.
        If Not MaskedTextBox_BHADatum.MaskCompleted Then
            _BHA.Datum = Nothing
        Else
            _BHA.Datum = CDate(MaskedTextBox_BHADatum.Text)
        End If
        If Not MaskedTextBox_BHAVon.MaskCompleted Then
            _BHA.Anfang = Nothing
        Else
            _BHA.Anfang = CDate(MaskedTextBox_BHAVon.Text)
        End If
        If Not MaskedTextBox_BHABis.MaskCompleted Then
            _BHA.Ende = Nothing
        Else
            _BHA.Ende = CDate(MaskedTextBox_BHABis.Text)
        End If
        If Not MaskedTextBox_BHAAbmeldung.MaskCompleted Then
            _BHA.Abmeldung = Nothing
        Else
            _BHA.Abmeldung = CDate(MaskedTextBox_BHAAbmeldung.Text)
        End If
        ' Each cause and effect group is stored in two forms: the checked state of its
        ' CheckedListBox, as returned by GetCheckStatusInCheckedListBox, and its free-text and
        ' memo boxes.
        _BHA.Urs_Witt_list = GetCheckStatusInCheckedListBox(CheckedListBox_BHA_Urs_Witterung)
        _BHA.Urs_Witt_txt = TextBox_BHA_Urs_Witt_txt.Text
        _BHA.Urs_witt_memo = TextBox_BHA_Urs_Witt_Memo.Text
        _BHA.Urs_Vorl_Grund_list = GetCheckStatusInCheckedListBox(CheckedListBox_BHA_Urs_Vorl)
        _BHA.Urs_Vorl_Grund_txt = TextBox_BHA_Urs_Vorl_txt.Text
        _BHA.Urs_Vorl_Verus_list = GetCheckStatusInCheckedListBox(CheckedListBox_BHA_Urs_Vorl_Verur)
        _BHA.Urs_Vorl_Verurs_txt = TextBox_BHA_Urs_Vorl_Verus_txt.Text
        _BHA.Urs_Vorl_memo = TextBox_BHA_Urs_Vorl_memo.Text
        _BHA.Urs_Plan_Grund_list = GetCheckStatusInCheckedListBox(CheckedListBox_BHA_Urs_Plan_Grund_list)
        _BHA.Urs_Plan_Grund_txt = TextBox_BHA_Urs_Plan_Grund_txt.Text
        _BHA.Urs_Plan_Verus_list = GetCheckStatusInCheckedListBox(CheckedListBox_BHA_Urs_Plan_Verus_list)
        _BHA.Urs_Plan_Verurs_txt = TextBox_BHA_Urs_Plan_Verurs_txt.Text
        _BHA.Urs_Plan_memo = TextBox_BHA_Urs_Plan_memo.Text
        _BHA.Urs_Anord_Grund_list = GetCheckStatusInCheckedListBox(CheckedListBox_BHA_Urs_Anord_Grund_list)
        _BHA.Urs_Anord_Grund_txt = TextBox_BHA_Urs_Anord_Grund_txt.Text
        _BHA.Urs_Anord_Verus_list = GetCheckStatusInCheckedListBox(CheckedList_BHA_Box_Urs_Anord_Verus_list)
        _BHA.Urs_Anord_Verurs_txt = TextBox_BHA_Urs_Anord_Verurs_txt.Text
        _BHA.Urs_Anord_Art_list = GetCheckStatusInCheckedListBox(CheckedListBox_BHA_Urs_Anord_Art_list)
        _BHA.Ausw_list = GetCheckStatusInCheckedListBox(CheckedListBox_BHA_Ausw_list)
        _BHA.Ausw_txt = TextBox_BHA_Ausw_txt.Text
        _BHA.Ausw_memo = TextBox_BHA_Ausw_memo.Text
        ' The steps below use the returned record's Nr and ID rather than _BHA's, because _BHA
        ' still holds -1 for a new entry.
        Dim BHA As BehinderungenBasisStruktur = SaveBehinderung(_BHA)
        ' BAP links are written only when Label_BHABAP has text. The numbers checked in the tree
        ' are stored against the saved entry's Nr and then read back into _BHA.BAP.
        If Not Label_BHABAP.Text = "" Then
            SaveBHABAP(CheckedTreeViewData.CheckedNumbers, BHA.Nr)
            ReDim _BHA.BAP.Vorgange(10000)
            _BHA.BAP.Vorgange = GetBAPForBHA(BHA.Nr)
            ' Element 0 is not counted, so a returned array of 6 elements gives AnzahlVorgange 5.
            _BHA.BAP.AnzahlVorgange = _BHA.BAP.Vorgange.Length - 1
        End If
        ' The order matters here. The form is reset first, then the central store is reloaded,
        ' then the list is rebuilt from it. Only after that can the loop find the saved ID among
        ' the fresh rows.
        SetDefaults()
        CentralDataStore.LoadBehinderungen()
        LoadBehinderungen()
        For index = 0 To ListView_Behinderungen.Items.Count - 1
            If ListView_Behinderungen.Items(index).Tag = BHA.ID Then
                ListView_Behinderungen.Items(index).Selected = True
                ' The click handler is called directly with Nothing for both arguments to refill
                ' the editor from the reselected row, so that handler must not use sender or e.
                Call ListView_Behinderungen_Click(Nothing, Nothing)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Switches the form into new-entry mode. The list is disabled so the selection cannot change
    ''' while editing. Only Save stays enabled among the menu items, and Label_BHANr is set to the
    ''' "Neu" marker that the save handler checks.
    ''' </summary>
    Private Sub BHANeuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BHANeuToolStripMenuItem.Click
        SetDefaults()
        ListView_Behinderungen.Enabled = False
        TabControl_BHAÜbersicht.Enabled = True
        Panel_BHA_Allgemein.Enabled = True
        TabPage_BHA_Urs_Witterung.Enabled = True
        TabPage_BHA_Urs_Vorleistungen.Enabled = True
        TabPage_BHA_Urs_Planung.Enabled = True
        TabPage_BHA_Urs_Anordnung.Enabled = True
        TextBox_BHA_Ausw_memo.Enabled = True

        BHANeuToolStripMenuItem.Enabled = False
        BHAÄndernToolStripMenuItem.Enabled = False
        BHASpeichernToolStripMenuItem.Enabled = True
        BHALöschenToolStripMenuItem.Enabled = False
        Label_BHANr.Text = "Neu"
    End Sub

    Private Sub AddOrRemoveBHAToBTB(Add As Boolean)
        For index = 0 To ListView_Behinderungen.Items.Count - 1
        Next
    End Sub


    ''' <summary>
    ''' Links each checked BHA entry to the current BTB, but only if three checks pass: no linked
    ''' BTB matches this report's date, the entry has not ended before the report date, and the
    ''' entry has at least one of Anfang and Ende.
    ''' </summary>
    Private Sub BTBHA_Hinzufügen_ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BTBBHA_Hinzufügen_ToolStripMenuItem.Click

        For index = 0 To ListView_Behinderungen.Items.Count - 1
            If ListView_Behinderungen.Items(index).Checked Then
                Dim BHAID As Integer = ListView_Behinderungen.Items(index).Tag
                Dim BTBID As Integer = BTB.ID
                Dim BHAIndex As Integer = Array.FindIndex(BB.BehinderungenDaten, Function(f) f.ID = BHAID)
                Dim BHANummer As Integer = BB.BehinderungenDaten(BHAIndex).Nr
                Dim BHABez As String = BB.BehinderungenDaten(BHAIndex).BezKurz
                Dim BHATitel As String = BHANummer.ToString & " " & BHABez
                ' Searches the entry's linked BTB array for an element whose Datum equals the
                ' current report's date. The result of the search is compared against 0.
                Dim booBTBVorhanden As Boolean = Array.FindIndex(BB.BehinderungenDaten(BHAIndex).BTB, Function(f) f.Datum = BTB.Datum) > 0
                ' This is true only when Ende is set and falls before the report date. For
                ' example, Ende on the 10th with a report on the 12th gives true, so the link is
                ' refused as ended. An Ende equal to the report date is still allowed.
                Dim booAbmeldung As Boolean = BB.BehinderungenDaten(BHAIndex).Ende < BTB.Datum And BB.BehinderungenDaten(BHAIndex).Ende <> Nothing
                Dim booNoZeiten As Boolean = BB.BehinderungenDaten(BHAIndex).Anfang = Nothing And BB.BehinderungenDaten(BHAIndex).Ende = Nothing
                ' Only one message is shown per refused entry. An ended entry takes priority over
                ' missing times, and "already linked" is reported only when the other two checks
                ' pass.
                If Not booBTBVorhanden And Not booAbmeldung And Not booNoZeiten Then
                    SaveOrRemoveBTBBHALink(BTBID, BHANummer, True, -1)
                    Dim BTBStruktur As BautagesberichteStruktur
                    ReDim BTBStruktur.BTB(10000)
                    ' After linking, the entry's BTB list is read back from storage rather than
                    ' patched in memory. ReDim Preserve to AnzahlBTB then trims it, so an
                    ' AnzahlBTB of 3 leaves indices 0 to 3.
                    BTBStruktur = GetBTBsForBHA(BB.BehinderungenDaten(BHAIndex).Nr)
                    BB.BehinderungenDaten(BHAIndex).BTB = BTBStruktur.BTB
                    ReDim Preserve BB.BehinderungenDaten(BHAIndex).BTB(BTBStruktur.AnzahlBTB)
                    BB.BehinderungenDaten(BHAIndex).AnzahlBTB = BTBStruktur.AnzahlBTB
                Else
                    If booBTBVorhanden And Not booAbmeldung And Not booNoZeiten Then
                        MessageBox.Show("Störung/ Behinderung " & BHATitel & " ist bereits zugeordnet.", "Hinweis!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        If booAbmeldung Then
                            MessageBox.Show("Störung/ Behinderung " & BHATitel & " kann nicht zugeordnet werden, da diese bereits beendet ist.", "Hinweis!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            MessageBox.Show("Störung/ Behinderung " & BHATitel & " kann nicht zugeordnet werden, da Angaben fehlen.", "Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    End If
                End If
            End If
        Next
        ' The list is rebuilt so the new links show in the rows.
        LoadBehinderungen()
    End Sub

    ''' <summary>
    ''' Removes the link between the current BTB and every checked BHA entry, with no checks first.
    ''' The entry's BTB list is then refreshed from storage in the same way as when linking.
    ''' </summary>
    Private Sub BTBHA_Lösen_ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BTBBHA_Lösen_ToolStripMenuItem.Click
        For index = 0 To ListView_Behinderungen.Items.Count - 1
            If ListView_Behinderungen.Items(index).Checked Then
                Dim BHAID As Integer = ListView_Behinderungen.Items(index).Tag
                Dim BTBID As Integer = BTB.ID
                Dim BHAIndex As Integer = Array.FindIndex(BB.BehinderungenDaten, Function(f) f.ID = BHAID)
                Dim BHANummer As Integer = BB.BehinderungenDaten(BHAIndex).Nr
                SaveOrRemoveBTBBHALink(BTBID, BHANummer, False, -1)
                Dim BTBStruktur As BautagesberichteStruktur
                ReDim BTBStruktur.BTB(10000)
                BTBStruktur = GetBTBsForBHA(BB.BehinderungenDaten(BHAIndex).Nr)
                BB.BehinderungenDaten(BHAIndex).BTB = BTBStruktur.BTB
                ReDim Preserve BB.BehinderungenDaten(BHAIndex).BTB(BTBStruktur.AnzahlBTB)
                BB.BehinderungenDaten(BHAIndex).AnzahlBTB = BTBStruktur.AnzahlBTB
            End If
        Next
        LoadBehinderungen()
    End Sub

    ''' <summary>
    ''' Recomputes the resource duration whenever any of the three time boxes gets a key-up. It runs
    ''' only when all three masks are complete and LoadDataFirst is false, so loading the form does
    ''' not overwrite the stored values.
    ''' </summary>
    Private Sub MaskedTextBox_BHARessVon_KeyUp(sender As Object, e As KeyEventArgs) Handles MaskedTextBox_BHARessPause.KeyUp, MaskedTextBox_BHARessBis.KeyUp, MaskedTextBox_BHARessVon.KeyUp
        Dim RessZeiten As RessourcenTimeStruktur
        If Not LoadDataFirst And MaskedTextBox_BHARessVon.MaskCompleted And MaskedTextBox_BHARessBis.MaskCompleted And MaskedTextBox_BHARessPause.MaskCompleted Then
            RessZeiten.ZeitVon = CDate(MaskedTextBox_BHARessVon.Text)
            RessZeiten.ZeitBis = CDate(MaskedTextBox_BHARessBis.Text)
            RessZeiten.ZeitPause = CDate(MaskedTextBox_BHARessPause.Text)
            ' Anzahl is set to 1 before GetTimeDuration fills both ZeitDauer and ZeitDauerTTL from
            ' the start, end and break times.
            RessZeiten.Anzahl = 1
            RessZeiten = GetTimeDuration(RessZeiten)
            MaskedTextBox_BHARessDauer.Text = RessZeiten.ZeitDauer.ToShortTimeString
            TextBox_BHARessDauerGes.Text = RessZeiten.ZeitDauerTTL.ToString
        End If
    End Sub

#End Region


#Region "Foto BTBBHA"

    ''' <summary>
    ''' Imports the chosen image files into the current BTB. The total of existing plus selected
    ''' photos may not exceed 100, so 95 existing plus 6 selected gives 101 and the import is
    ''' refused.
    ''' </summary>
    Private Sub BTBFotoDateiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BTBFotoDateiToolStripMenuItem.Click
        If OpenFileDialog_Fotos.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If OpenFileDialog_Fotos.FileNames.Count + BTB.FotosCount <= 100 Then
                FotoBTBLöschenToolStripMenuItem.Enabled = False
                FotoBTBErweiterteEigenschaftenToolStripMenuItem.Enabled = False
                ProgressWindow.ProgressBarSettings(True, OpenFileDialog_Fotos.FileNames.Count, "Bilder importieren...", StatusStrip_BTB, ToolStripProgressBar_BTB, ToolStripStatusLabel_Progress)
                For Each fName In OpenFileDialog_Fotos.FileNames
                    ' The third argument is 1 here for BTB images and 2 in the BHA handlers. Each
                    ' file is resized and saved on its own, and the progress bar moves one step
                    ' per file.
                    SaveImageinDB(GetResizedImagesByFileName(fName, BTB.ID, 1))
                    ProgressWindow.ProgressBarRun(1, StatusStrip_BTB, ToolStripProgressBar_BTB, ToolStripStatusLabel_Progress, "")
                Next
                ' The photo list is read back from storage after the import. Element 0's Count
                ' supplies FotosCount, and FlagFotos follows from it.
                BTB.Fotos = GetPictureForBTB(BTB.ID)
                BTB.FotosCount = BTB.Fotos(0).Count
                BTB.FlagFotos = BTB.FotosCount > 0
                LoadFotosBTB()
            Else
                If OpenFileDialog_Fotos.FileNames.Count + BTB.FotosCount > 100 Then
                    MessageBox.Show("Es können nur max. 100 Fotos hinzugefügt werden!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Imports image files for the BHA entry selected in the list. It follows the same steps as the
    ''' BTB import, but the 100-photo total is counted from that entry's FotosCount. A list row must
    ''' be selected when the dialog returns OK.
    ''' </summary>
    Private Sub BHAFotoDateiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BHAFotoDateiToolStripMenuItem.Click
        If OpenFileDialog_Fotos.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim ID As Integer = ListView_Behinderungen.SelectedItems(0).Tag
            Dim ValIndex As Integer = Array.FindIndex(BB.BehinderungenDaten, Function(f) f.ID = ID)

            If OpenFileDialog_Fotos.FileNames.Count + BB.BehinderungenDaten(ValIndex).FotosCount <= 100 Then
                BHAFotoLöschenToolStripMenuItem.Enabled = False
                ProgressWindow.ProgressBarSettings(True, OpenFileDialog_Fotos.FileNames.Count, "Bilder importieren...", StatusStrip_BTB, ToolStripProgressBar_BTB, ToolStripStatusLabel_Progress)
                For Each fName In OpenFileDialog_Fotos.FileNames
                    SaveImageinDB(GetResizedImagesByFileName(fName, ID, 2))
                    ProgressWindow.ProgressBarRun(1, StatusStrip_BTB, ToolStripProgressBar_BTB, ToolStripStatusLabel_Progress, "")
                Next
                BB.BehinderungenDaten(ValIndex).Fotos = GetPictureForBHA(ID)
                BB.BehinderungenDaten(ValIndex).FotosCount = BB.BehinderungenDaten(ValIndex).Fotos(0).Count
                BB.BehinderungenDaten(ValIndex).FlagFotos = BB.BehinderungenDaten(ValIndex).FotosCount > 0
                LoadFotosBHA(ValIndex)
            Else
                ' When the limit is exceeded, the message appears only if the selection alone
                ' holds more than 100 files.
                If OpenFileDialog_Fotos.FileNames.Count > 100 Then
                    MessageBox.Show("Es können nur max. 100 Fotos hinzugefügt werden!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' On double-click, the current cell's Tag is taken as a photo ID and looked up in the selected
    ''' entry's Fotos. A match opens it in dlg_ZoomBild, and a cell with no match does nothing.
    ''' </summary>
    Private Sub DataGridView_BHAFotos_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles DataGridView_BHAFotos.MouseDoubleClick
        Dim ID As Integer = ListView_Behinderungen.SelectedItems(0).Tag
        Dim ValIndex As Integer = Array.FindIndex(BB.BehinderungenDaten, Function(f) f.ID = ID)
        Dim CellTag As Integer = DataGridView_BHAFotos.Rows(DataGridView_BHAFotos.CurrentCell.RowIndex).Cells(DataGridView_BHAFotos.CurrentCell.ColumnIndex).Tag
        Dim index As Integer = -1
        index = Array.FindIndex(BB.BehinderungenDaten(ValIndex).Fotos, Function(f) f.ID = CellTag)
        If index > -1 Then
            dlg_ZoomBild.Init(BB.BehinderungenDaten(ValIndex).Fotos(index))
        End If
    End Sub

    ''' <summary>
    ''' A single click on a photo cell shows its ID and EXIF date and enables delete. Delete stays
    ''' disabled until a cell that maps to a photo has been clicked.
    ''' </summary>
    Private Sub DataGridView_BHAFotos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_BHAFotos.CellClick
        Dim ID As Integer = ListView_Behinderungen.SelectedItems(0).Tag
        Dim ValIndex As Integer = Array.FindIndex(BB.BehinderungenDaten, Function(f) f.ID = ID)
        Dim CellTag As Integer = DataGridView_BHAFotos.Rows(DataGridView_BHAFotos.CurrentCell.RowIndex).Cells(DataGridView_BHAFotos.CurrentCell.ColumnIndex).Tag
        Dim index As Integer = -1
        index = Array.FindIndex(BB.BehinderungenDaten(ValIndex).Fotos, Function(f) f.ID = CellTag)
        If index > -1 Then
            Label_FotoBHAID.Text = BB.BehinderungenDaten(ValIndex).Fotos(index).ID
            Label_FotoBHADatum.Text = BB.BehinderungenDaten(ValIndex).Fotos(index).DateExif.ToString
            BHAFotoLöschenToolStripMenuItem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Copies photos chosen from the current BTB's photos in dlg_SelectFoto to the selected BHA
    ''' entry. Element 0 of the returned array is skipped. A Nothing result copies nothing, but the
    ''' entry's photos are still reloaded and redrawn.
    ''' </summary>
    Private Sub BautagesberichtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BautagesberichtToolStripMenuItem.Click
        Dim FotoArray(1000) As PictureStrukture
        Dim BHAID As Integer = ListView_Behinderungen.SelectedItems(0).Tag
        Dim ValIndex As Integer = Array.FindIndex(BB.BehinderungenDaten, Function(f) f.ID = BHAID)
        FotoArray = dlg_SelectFoto.Init(BTB.Fotos, BTB.FotosCount)
        If Not FotoArray Is Nothing Then
            For index = 1 To FotoArray.Length - 1 Step 1
                CopyImageByID(FotoArray(index).ID, BHAID, 2)
            Next
        End If
        FotoArray = Nothing
        BB.BehinderungenDaten(ValIndex).Fotos = GetPictureForBHA(BHAID)
        BB.BehinderungenDaten(ValIndex).FotosCount = BB.BehinderungenDaten(ValIndex).Fotos(0).Count
        BB.BehinderungenDaten(ValIndex).FlagFotos = BB.BehinderungenDaten(ValIndex).FotosCount > 0
        LoadFotosBHA(ValIndex)
    End Sub

    ''' <summary>
    ''' Deletes every photo behind the selected grid cells after one confirmation. DeleteDataByKey
    ''' is called with its last argument False for each photo. Cells whose Tag matches no photo are
    ''' skipped. The entry's photo list is then reloaded once, after the loop.
    ''' </summary>
    Private Sub BHAFotoLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BHAFotoLöschenToolStripMenuItem.Click
        Dim ID As Integer = ListView_Behinderungen.SelectedItems(0).Tag
        Dim ValIndex As Integer = Array.FindIndex(BB.BehinderungenDaten, Function(f) f.ID = ID)
        If DataGridView_BHAFotos.SelectedCells.Count > 0 AndAlso MessageBox.Show("Ausgewähle Bilder löschen?", "Warnung!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Yes Then
            For index = 0 To DataGridView_BHAFotos.SelectedCells.Count - 1
                Dim FotoID As Integer = DataGridView_BHAFotos.Rows(DataGridView_BHAFotos.SelectedCells(index).RowIndex).Cells(DataGridView_BHAFotos.SelectedCells(index).ColumnIndex).Tag
                Dim FIndex As Integer = -1
                FIndex = Array.FindIndex(BB.BehinderungenDaten(ValIndex).Fotos, Function(f) f.ID = FotoID)
                If FIndex > -1 Then
                    DeleteDataByKey("bilder", "id", BB.BehinderungenDaten(ValIndex).Fotos(FIndex).ID, "Bild löschen?", False)
                End If
            Next
            BB.BehinderungenDaten(ValIndex).Fotos = GetPictureForBHA(ID)
            BB.BehinderungenDaten(ValIndex).FotosCount = BB.BehinderungenDaten(ValIndex).Fotos(0).Count
            BB.BehinderungenDaten(ValIndex).FlagFotos = BB.BehinderungenDaten(ValIndex).FotosCount > 0
            LoadFotosBHA(ValIndex)
        End If
    End Sub

    ''' <summary>
    ''' Adds one image from the clipboard to the BTB. With 99 photos, 99 + 1 = 100 is still allowed,
    ''' and with 100 the add is refused. An empty FileName in the result means no image could be
    ''' taken from the clipboard.
    ''' </summary>
    Private Sub BTBFotoClpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BTBFotoClpToolStripMenuItem.Click
        If BTB.FotosCount + 1 <= 100 Then
            Dim PicStruc As PictureStrukture = GetImageFromClipboard(BTB.ID, 1)
            If Not PicStruc.FileName = Nothing Then
                SaveImageinDB(PicStruc)
                PicStruc = Nothing
                BTB.Fotos = GetPictureForBTB(BTB.ID)
                BTB.FotosCount = BTB.Fotos(0).Count
                BTB.FlagFotos = BTB.FotosCount > 0
                LoadFotosBTB()
            Else
                MessageBox.Show("Es konnte kein Bild aus der Zwischenablage übernommen werden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show("Es können nur max. 100 Fotos hinzugefügt werden!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Does the same clipboard import for the selected BHA entry, using owner code 2 and that
    ''' entry's photo count for the limit.
    ''' </summary>
    Private Sub FotoBHAZwischenablageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FotoBHAZwischenablageToolStripMenuItem.Click
        Dim ID As Integer = ListView_Behinderungen.SelectedItems(0).Tag
        Dim ValIndex As Integer = Array.FindIndex(BB.BehinderungenDaten, Function(f) f.ID = ID)
        If BB.BehinderungenDaten(ValIndex).FotosCount + 1 <= 100 Then
            Dim PicStruc As PictureStrukture = GetImageFromClipboard(ID, 2)
            If Not PicStruc.FileName = Nothing Then
                SaveImageinDB(PicStruc)
                PicStruc = Nothing
                BB.BehinderungenDaten(ValIndex).Fotos = GetPictureForBHA(ID)
                BB.BehinderungenDaten(ValIndex).FotosCount = BB.BehinderungenDaten(ValIndex).Fotos(0).Count
                BB.BehinderungenDaten(ValIndex).FlagFotos = BB.BehinderungenDaten(ValIndex).FotosCount > 0
                LoadFotosBHA(ValIndex)
            Else
                MessageBox.Show("Es konnte kein Bild aus der Zwischenablage übernommen werden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show("Es können nur max. 100 Fotos hinzugefügt werden!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#End Region

#Region "Ressourcen"
    ''' <summary>
    ''' On right-click, the context menu is rebuilt with entries 1 to N, where N is the number shown
    ''' in the selected row's second column. If that column shows 3, the entries are 1, 2 and 3.
    ''' Picking 2 writes "2", so the next right-click offers only 1 and 2, which means the count can
    ''' only go down.
    ''' </summary>
    Private Sub ListView_BTB_Ress_Verfügbar_MouseUp(sender As Object, e As MouseEventArgs) Handles ListView_BTB_Ress_Verfügbar.MouseUp
        If e.Button = MouseButtons.Right Then
            ContextMenuStrip_RessChange.Items.Clear()
            If ListView_BTB_Ress_Verfügbar.SelectedItems.Count > 0 Then
                ' CInt needs the second column to hold a whole number. Clearing the items first
                ' means each right-click starts from an empty menu.
                For index = 1 To CInt(ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.SelectedItems(0).Index).SubItems(1).Text)
                    ContextMenuStrip_RessChange.Items.Add(index.ToString)
                    ContextMenuStrip_RessChange.Items(ContextMenuStrip_RessChange.Items.Count - 1).Tag = index
                    ContextMenuStrip_RessChange.Items(ContextMenuStrip_RessChange.Items.Count - 1).Text = index.ToString
                    ContextMenuStrip_RessChange.Items(ContextMenuStrip_RessChange.Items.Count - 1).Name = index
                    AddHandler ContextMenuStrip_RessChange.Items(ContextMenuStrip_RessChange.Items.Count - 1).Click, AddressOf ContextMenuStrip_BHACountRess_Click
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the chosen entry's text into the second column of the row that is still selected.
    ''' This requires the selection to be unchanged since the menu was built.
    ''' </summary>
    Private Sub ContextMenuStrip_BHACountRess_Click(sender As Object, e As EventArgs)
        Dim menu As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ListView_BTB_Ress_Verfügbar.SelectedItems(0).SubItems(1).Text = menu.Text
    End Sub

#End Region

#Region "Autotext"

    ''' <summary>
    ''' Each memo box passes itself, the shared Label_Autotext and the key event to
    ''' AutoTextCompletion.AutoText on every key-up.
    ''' </summary>
    Private Sub TextBox_BHA_Urs_Witt_Memo_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_BHA_Urs_Witt_Memo.KeyUp
        AutoTextCompletion.AutoText(TextBox_BHA_Urs_Witt_Memo, Label_Autotext, e)
    End Sub

    Private Sub TextBox_BHA_Urs_Vorl_memo_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_BHA_Urs_Vorl_memo.KeyUp
        AutoTextCompletion.AutoText(TextBox_BHA_Urs_Vorl_memo, Label_Autotext, e)
    End Sub

    Private Sub TextBox_BHA_Urs_Plan_memo_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_BHA_Urs_Plan_memo.KeyUp
        AutoTextCompletion.AutoText(TextBox_BHA_Urs_Plan_memo, Label_Autotext, e)
    End Sub

    Private Sub TextBox_BHA_Urs_Anord_memo_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_BHA_Urs_Anord_memo.KeyUp
        AutoTextCompletion.AutoText(TextBox_BHA_Urs_Anord_memo, Label_Autotext, e)
    End Sub

    Private Sub TextBox_BHA_Ausw_memo_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_BHA_Ausw_memo.KeyUp
        AutoTextCompletion.AutoText(TextBox_BHA_Ausw_memo, Label_Autotext, e)
    End Sub

#End Region


End Class
