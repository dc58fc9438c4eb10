' Fills the daily report dialog's lists and input fields from the report held in BTB and from the
' settings and hindrance data in CentralDataStore. The list loaders for hindrances, internal
' notes, remarks and work items first clear their control. They then rebuild it from 1-based
' arrays, reading entries 1 up to the matching count, so calling them again replaces the content
' rather than appending to it. Categories, contractors and hindrance states become ListView
' groups, which CentralOperations.ExistGroupInListView looks up before a new group is created.
' SetDefaults puts the input fields back to empty or standard-time values. It resets the whole
' form when EditBHA is False and only the hindrance section otherwise.
Partial Public Class dlg_BTB
    Inherits Form

#Region "Ladefunktionen"

    ''' <summary>
    ''' Rebuilds the hindrance list for the report date BTB.Datum from
    ''' CentralDataStore.Behinderungen, which BB is set to before the loop. Each listed entry shows,
    ''' in column order, a blank first column, Typ, LfdNr, Datum, the Anfang–Ende range, BezKurz and
    ''' Abmeldung, and keeps its ID in Tag. Afterwards the editor combo box is refilled from the
    ''' database.
    ''' </summary>
    Public Sub LoadBehinderungen()
        Dim x As Integer
        'Remove old Data
        ReDim BB.BehinderungenDaten(1000)
        ReDim BB.BehinderungenDaten(1000).BTB(100)
        BB.BehinderungenDaten(1000).Ressourcen.Personal = New PersonalStruktur(1000) {}
        BB.BehinderungenDaten(1000).Ressourcen.Gerate = New GerateStruktur(1000) {}
        BB = CentralDataStore.Behinderungen
        ListView_Behinderungen.Items.Clear()
        ListView_Behinderungen.Groups.Clear()

        ' Group order matters: the loop below addresses the groups by index, 0 for running, 1 for
        ' finished and 2 for faulty entries.
        ListView_Behinderungen.Groups.Add(New ListViewGroup("Laufende Behinderung"))
        ListView_Behinderungen.Groups.Add(New ListViewGroup("Abgeschlossene Behinderung"))
        ListView_Behinderungen.Groups.Add(New ListViewGroup("Fehlerhafte Behinderung"))

        ' Entries are stored from index 1, so the loop runs from 1 to AnzahlBehinderungen; with a
        ' count of 0 the list stays empty but still has its three groups.
        For x = 1 To BB.AnzahlBehinderungen
            ' A hindrance is listed if the report date lies between the day of Anfang and Ende, if
            ' it has begun and has no Ende yet, or if it has neither date. A missing date compares
            ' as Nothing here.
            If (BB.BehinderungenDaten(x).Anfang.Date <= BTB.Datum And BB.BehinderungenDaten(x).Ende >= BTB.Datum) Or (BB.BehinderungenDaten(x).Anfang.Date <= BTB.Datum And BB.BehinderungenDaten(x).Ende = Nothing) Or (BB.BehinderungenDaten(x).Anfang = Nothing And BB.BehinderungenDaten(x).Ende = Nothing) Then
                ' Every later step writes into the item just added, reached through the last index
                ' Items.Count - 1.
                Me.ListView_Behinderungen.Items.Add("")
                Me.ListView_Behinderungen.Items(Me.ListView_Behinderungen.Items.Count - 1).Tag = BB.BehinderungenDaten(x).ID
                Me.ListView_Behinderungen.Items(Me.ListView_Behinderungen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(x).Typ)
                Me.ListView_Behinderungen.Items(Me.ListView_Behinderungen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(x).LfdNr)
                Me.ListView_Behinderungen.Items(Me.ListView_Behinderungen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(x).Datum)

                'If there are diaries for this event
                Dim AreDiarys As Boolean = False
                ' True when a daily report in this hindrance's BTB array has the current report
                ' date. The test is > 0, so only hits from index 1 count, in line with the 1-based
                ' storage; no match gives -1 and thus False.
                AreDiarys = Array.FindIndex(BB.BehinderungenDaten(x).BTB, Function(f As BautagesberichtStruktur) f.Datum = BTB.Datum) > 0


                ' Running means Anfang is set and Ende is either missing or not before the report
                ' date. Example with report date 10.03.: Anfang 01.03. and no Ende lands here,
                ' shows the Anfang followed by " - ?" and gets icon 15, or 17 when a report of
                ' that day is linked.
                If BB.BehinderungenDaten(x).Anfang <> Nothing And (BB.BehinderungenDaten(x).Ende = Nothing Or BB.BehinderungenDaten(x).Ende >= BTB.Datum) Then
                    Me.ListView_Behinderungen.Items(Me.ListView_Behinderungen.Items.Count - 1).Group = Me.ListView_Behinderungen.Groups(0)
                    If BB.BehinderungenDaten(x).Ende = Nothing Then
                        Me.ListView_Behinderungen.Items(Me.ListView_Behinderungen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(x).Anfang & " - " & "?")
                    Else
                        Me.ListView_Behinderungen.Items(Me.ListView_Behinderungen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(x).Anfang & " - " & BB.BehinderungenDaten(x).Ende)
                    End If
                    If AreDiarys = False Then
                        Me.ListView_Behinderungen.Items(Me.ListView_Behinderungen.Items.Count - 1).ImageIndex = 15
                    Else
                        Me.ListView_Behinderungen.Items(Me.ListView_Behinderungen.Items.Count - 1).ImageIndex = 17
                    End If

                ElseIf BB.BehinderungenDaten(x).Anfang <> Nothing And BB.BehinderungenDaten(x).Ende <> Nothing Then
                    ' Reached only with both dates set after the running test has failed; such
                    ' entries show the full range and get icon 16, or 18 when a report of that day
                    ' is linked.
                    Me.ListView_Behinderungen.Items(Me.ListView_Behinderungen.Items.Count - 1).Group = Me.ListView_Behinderungen.Groups(1)
                    Me.ListView_Behinderungen.Items(Me.ListView_Behinderungen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(x).Anfang & " - " & BB.BehinderungenDaten(x).Ende)
                    If AreDiarys = False Then
                        Me.ListView_Behinderungen.Items(Me.ListView_Behinderungen.Items.Count - 1).ImageIndex = 16
                    Else
                        Me.ListView_Behinderungen.Items(Me.ListView_Behinderungen.Items.Count - 1).ImageIndex = 18
                    End If

                Else
                    ' Every other case, in particular a missing Anfang, counts as faulty: the
                    ' range shows "? - ?" and icon 8 is used whether or not reports are linked.
                    ' Example: a missing Anfang with an Ende after the report date passes the
                    ' filter above, because the missing Anfang compares as Nothing, and ends up
                    ' here.
                    Me.ListView_Behinderungen.Items(Me.ListView_Behinderungen.Items.Count - 1).Group = Me.ListView_Behinderungen.Groups(2)
                    Me.ListView_Behinderungen.Items(Me.ListView_Behinderungen.Items.Count - 1).SubItems.Add("? - ?")
                    Me.ListView_Behinderungen.Items(Me.ListView_Behinderungen.Items.Count - 1).ImageIndex = 8

                End If
                Me.ListView_Behinderungen.Items(Me.ListView_Behinderungen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(x).BezKurz)
                ' An empty Abmeldung is shown as "?" so the last column is never blank.
                If BB.BehinderungenDaten(x).Abmeldung <> Nothing Then
                    Me.ListView_Behinderungen.Items(Me.ListView_Behinderungen.Items.Count - 1).SubItems.Add(BB.BehinderungenDaten(x).Abmeldung)
                Else
                    Me.ListView_Behinderungen.Items(Me.ListView_Behinderungen.Items.Count - 1).SubItems.Add("?")
                End If

            End If
        Next
        ComboBox_BHABearbeiter.Items.Clear()
        ' The editor choices are read from the named table and field in the database, independent
        ' of which entries passed the date filter above.
        ComboBox_BHABearbeiter.Items.AddRange(DataBaseCenter.GetDistinctStringListFromDBByField("behinderungen_daten", "bearbeiter", False, Nothing, Nothing).ToArray)

    End Sub

    ''' <summary>
    ''' Hands the report's photos and their count to CentralOperations.CreateFotoDataGridView, which
    ''' fills DataGridView_FotosBTB.
    ''' </summary>
    Public Sub LoadFotosBTB()
        CentralOperations.CreateFotoDataGridView(BTB.Fotos, BTB.FotosCount, DataGridView_FotosBTB, False, False, True, 1)

    End Sub

    ''' <summary>
    ''' Empties the rows of the hindrance photo grid.
    ''' </summary>
    Public Sub LoadFotosBHA(ByVal FoundIndex As Integer)
        DataGridView_BHAFotos.Rows.Clear()
    End Sub


    ''' <summary>
    ''' Rebuilds the category tree for internal notes and the note list of the current report.
    ''' Categories come from OptionsBTB.RemarksIntern.InternList and notes from BTB.Intern, both
    ''' read from index 1 up to their counts. Each note is placed in a ListView group named after
    ''' its category text, and the tree node of every category that has at least one note gets image
    ''' 1.
    ''' </summary>
    Public Sub LoadIntern()
        'Lade Intern Kategorien
        Me.TreeView_Intern.Nodes.Clear()
        For x As Integer = 1 To CentralDataStore.OptionsBTB.RemarksIntern.InternListCount
            Me.TreeView_Intern.Nodes.Add(CentralDataStore.OptionsBTB.RemarksIntern.InternList(x).Kat)
            Me.TreeView_Intern.Nodes(Me.TreeView_Intern.Nodes.Count - 1).Tag = CentralDataStore.OptionsBTB.RemarksIntern.InternList(x).ID
            ' Name holds the ID as text because Nodes.Find searches by Name; the note loop below
            ' finds a note's category node this way.
            Me.TreeView_Intern.Nodes(Me.TreeView_Intern.Nodes.Count - 1).Name = CentralDataStore.OptionsBTB.RemarksIntern.InternList(x).ID
        Next

        'Lade Intern Daten
        Me.ListView_Intern.Items.Clear()
        Me.ListView_Intern.Groups.Clear()
        ' "?" differs from every category text, including the empty one.
        Dim SearchCat As String = "?"

        For x As Integer = 1 To BTB.InternCount
            Dim ActCat As String = ""
            Dim YY As Integer = "-1"
            ' Resolves the note's category by ID. Only hits from index 1 are accepted; without one
            ' the category text stays empty, so notes with an unknown RefKat share a single group
            ' with an empty header.
            YY = Array.FindIndex(CentralDataStore.OptionsBTB.RemarksIntern.InternList, Function(f) f.ID = BTB.Intern(x).RefKat)
            If YY > 0 Then ActCat = CentralDataStore.OptionsBTB.RemarksIntern.InternList(YY).Kat
            Me.ListView_Intern.Items.Add(ActCat)
            Me.ListView_Intern.Items(Me.ListView_Intern.Items.Count - 1).Tag = BTB.Intern(x).ID
            Me.ListView_Intern.Items(Me.ListView_Intern.Items.Count - 1).SubItems.Add(BTB.Intern(x).Text)
            'update ImageList
            Dim TVF As TreeNode() = Me.TreeView_Intern.Nodes.Find(BTB.Intern(x).RefKat.ToString, True)
            ' Find also searches nested nodes; only the first match is marked.
            If TVF.Length > 0 Then
                TVF(0).ImageIndex = 1
            End If
            'Gruppen:
            Dim GrpIndex As Integer = CentralOperations.ExistGroupInListView(Me.ListView_Intern, ActCat)
            ' ExistGroupInListView returns -1 when no group has this header yet; the new group is
            ' appended, so its index is Groups.Count - 1. Example: notes in categories A, B, A
            ' produce the groups A and B, and the third note joins group 0.
            If GrpIndex = -1 Then
                Me.ListView_Intern.Groups.Add(New ListViewGroup(ActCat))
                GrpIndex = Me.ListView_Intern.Groups.Count - 1
            End If
            ' The item joins the group of its category, which is the one just opened or the one
            ' found for the same category.
            Me.ListView_Intern.Items(Me.ListView_Intern.Items.Count - 1).Group = ListView_Intern.Groups(GrpIndex)
            SearchCat = ActCat
        Next
    End Sub

    ''' <summary>
    ''' Derives the time span during which the site is staffed: the latest ZeitBis and the earliest
    ''' ZeitVon across BTB.Personal, converted with CDate, stored in BstZeitBis and BstZeitVon, and
    ''' shown as short times joined by " - ". With a PersonalCount of 0 only the label is blanked,
    ''' and the stored BstZeit values keep what they held before.
    ''' </summary>
    Public Sub Baustellenbesetzungzeit()
        If BTB.PersonalCount > 0 Then
            BTB.BstZeitBis = CDate(BTB.Personal.Max(Function(record) record.ZeitBis))
            BTB.BstZeitVon = CDate(BTB.Personal.Min(Function(record) record.ZeitVon))
            Me.Label_BstVon.Text = BTB.BstZeitVon.ToShortTimeString & " - " & BTB.BstZeitBis.ToShortTimeString
        Else
            Me.Label_BstVon.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps as LoadIntern, applied to the remark categories in RemarksList and
    ''' the report's BTB.Remarks. Tree nodes carry the category ID in Tag and Name, each remark is
    ''' grouped by its category text, and categories in use get image 1.
    ''' </summary>
    Public Sub LoadRemarks()
        'Lade Remarks Kategorien
        Me.TreeView_Remarks.Nodes.Clear()
        For x As Integer = 1 To CentralDataStore.OptionsBTB.RemarksIntern.RemarksListCount
            Me.TreeView_Remarks.Nodes.Add(CentralDataStore.OptionsBTB.RemarksIntern.RemarksList(x).Kat)
            Me.TreeView_Remarks.Nodes(Me.TreeView_Remarks.Nodes.Count - 1).Tag = CentralDataStore.OptionsBTB.RemarksIntern.RemarksList(x).ID
            Me.TreeView_Remarks.Nodes(Me.TreeView_Remarks.Nodes.Count - 1).Name = CentralDataStore.OptionsBTB.RemarksIntern.RemarksList(x).ID
        Next

        'Lade Remarks Daten
        Me.ListView_Remarks.Items.Clear()
        Me.ListView_Remarks.Groups.Clear()
        Dim SearchCat As String = "?"

        For x As Integer = 1 To BTB.RemarksCount
            Dim ActCat As String = ""
            Dim YY As Integer = "-1"
            ' As with internal notes, a hit at index 0 or no hit at all leaves the category text
            ' empty.
            YY = Array.FindIndex(CentralDataStore.OptionsBTB.RemarksIntern.RemarksList, Function(f) f.ID = BTB.Remarks(x).RefKat)
            If YY > 0 Then ActCat = CentralDataStore.OptionsBTB.RemarksIntern.RemarksList(YY).Kat
            Me.ListView_Remarks.Items.Add(ActCat)
            Me.ListView_Remarks.Items(Me.ListView_Remarks.Items.Count - 1).Tag = BTB.Remarks(x).ID
            Me.ListView_Remarks.Items(Me.ListView_Remarks.Items.Count - 1).SubItems.Add(BTB.Remarks(x).Text)
            'update ImageList
            Dim TVF As TreeNode() = Me.TreeView_Remarks.Nodes.Find(BTB.Remarks(x).RefKat.ToString, True)
            If TVF.Length > 0 Then
                TVF(0).ImageIndex = 1
            End If
            'Gruppen:
            Dim GrpIndex As Integer = CentralOperations.ExistGroupInListView(Me.ListView_Remarks, ActCat)
            If GrpIndex = -1 Then
                Me.ListView_Remarks.Groups.Add(New ListViewGroup(ActCat))
                GrpIndex = Me.ListView_Remarks.Groups.Count - 1
            End If
            Me.ListView_Remarks.Items(Me.ListView_Remarks.Items.Count - 1).Group = ListView_Remarks.Groups(GrpIndex)
            SearchCat = ActCat
        Next
    End Sub

    ''' <summary>
    ''' Resets the dialog's input controls. When EditBHA is False the whole form is reset: section
    ''' visibility follows the UserInput switches in OptionsBTB, time fields get the standard
    ''' working hours, texts are cleared, and the add, change and delete menu items are disabled.
    ''' The hindrance section after the If is reset in both cases.
    ''' </summary>
    Public Sub SetDefaults()

        'Feldbasierte Steuerung
        If EditBHA = False Then
            TabControl_Leistung.Visible = CentralDataStore.OptionsBTB.UserInput.LeistungOnOFF
            TabControl_Pers.Visible = CentralDataStore.OptionsBTB.UserInput.PersonalOnOFF
            TabControl_Ger.Visible = CentralDataStore.OptionsBTB.UserInput.GerateOnOFF
            TabControl_Remarks.Visible = CentralDataStore.OptionsBTB.UserInput.RemarksOnOFF
            TabControl_Intern.Visible = CentralDataStore.OptionsBTB.UserInput.InternOnOFF
            TabControl_Fotos.Visible = CentralDataStore.OptionsBTB.UserInput.FotoOnOFF

            'Addjust TabStorBHA
            If CentralDataStore.OptionsBTB.UserInput.StorungOnOff = False Then
                ' Hiding is done by removing the tab page. Add appends, so a tab that is shown
                ' again appears as the last page, and the Contains check keeps it from being added
                ' twice.
                TabControl_Main.TabPages.Remove(TabPage_StorBHA)
            Else
                If TabControl_Main.TabPages.Contains(TabPage_StorBHA) = False Then
                    TabControl_Main.TabPages.Add(TabPage_StorBHA)
                End If

            End If

            Me.Panel_BAP.Visible = CentralDataStore.OptionsBTB.UserInput.BAPOnOff

            'Personal:
            Me.Label_PersID.Text = ""
            Me.PersHinzufügenToolStripMenuItem.Enabled = False
            Me.PersÄndernToolStripMenuItem.Enabled = False
            Me.PersLöschenToolStripMenuItem.Enabled = False
            Me.MaskedTextBox_PersZeitVon.Text = CentralDataStore.OptionsBTB.Arbeitszeit.StdAZ_von
            Me.MaskedTextBox_PersZeitBis.Text = CentralDataStore.OptionsBTB.Arbeitszeit.StdAZ_bis
            Me.MaskedTextBox_PersZeitPause.Text = CentralDataStore.OptionsBTB.Arbeitszeit.StdAZ_Pause
            Me.NumericUpDown_PersCount.Value = 1
            Me.Label_PersMsg.Text = ""

            'Geräte:
            Me.Label_GerID.Text = ""
            Me.GerHinzufügenToolStripMenuItem.Enabled = False
            Me.GerÄndernToolStripMenuItem.Enabled = False
            Me.GerLöschenToolStripMenuItem.Enabled = False
            Me.MaskedTextBox_GerZeitVon.Text = CentralDataStore.OptionsBTB.Arbeitszeit.StdAZ_von
            Me.MaskedTextBox_GerZeitBis.Text = CentralDataStore.OptionsBTB.Arbeitszeit.StdAZ_bis
            Me.MaskedTextBox_GerZeitPause.Text = CentralDataStore.OptionsBTB.Arbeitszeit.StdAZ_Pause
            ' The device time fields are editable only while CheckBox_GerTimeIsPersTime is
            ' unchecked.
            Me.MaskedTextBox_GerZeitVon.Enabled = CheckBox_GerTimeIsPersTime.Checked = False
            Me.MaskedTextBox_GerZeitBis.Enabled = CheckBox_GerTimeIsPersTime.Checked = False
            Me.MaskedTextBox_GerZeitPause.Enabled = CheckBox_GerTimeIsPersTime.Checked = False
            Me.NumericUpDown_GerCount.Value = 1
            Me.Label_GerMsg.Text = ""

            'Leistung:
            Me.TextBox_Leistung.Text = ""
            Me.TextBox_Leistung.Enabled = False
            Me.RadioButton_LstVertrag.Checked = False
            Me.RadioButton_LstNachtrag.Checked = False
            Me.RadioButton_LstRegie.Checked = False
            Me.RadioButton_LstMangel.Checked = False
            Me.RadioButton_LstVertrag.Enabled = False
            Me.RadioButton_LstNachtrag.Enabled = False
            Me.RadioButton_LstRegie.Enabled = False
            Me.RadioButton_LstMangel.Enabled = False
            Me.LeistungHinzufügenToolStripMenuItem.Enabled = False
            Me.LeistungÄndernToolStripMenuItem.Enabled = False
            Me.LeistungLöschenToolStripMenuItem.Enabled = False
            Me.Label_LeistungsID.Text = ""
            Me.TreeView_BHABAP.Visible = False
            Me.Label_BHABAP.Text = ""


            'Remarks:
            Me.Label_RemarksID.Text = ""
            Me.TextBox_RemarksText.Text = ""
            Me.TextBox_RemarksText.Enabled = False
            Me.RemarksHinzufügenToolStripMenuItem.Enabled = False
            Me.RemarksÄndernToolStripMenuItem.Enabled = False
            Me.RemarksLöschenToolStripMenuItem.Enabled = False
            Me.ComboBox_TempMin.SelectedIndex = -1
            Me.ComboBox_TempMax.SelectedIndex = -1
            Me.ComboBox_TempBauteil.SelectedIndex = -1

            'Intern:
            Me.Label_InternID.Text = ""
            Me.TextBox_InternText.Text = ""
            Me.TextBox_InternText.Enabled = False
            Me.InternHinzufügenToolStripMenuItem.Enabled = False
            Me.InternÄndernToolStripMenuItem.Enabled = False
            Me.InternLöschenToolStripMenuItem.Enabled = False

            'Fotos BTB:
            Me.FotoBTBHinzufügenToolStripMenuItem.Enabled = True
            Me.FotoBTBVollBildToolStripMenuItem.Enabled = False
            Me.FotoBTBLöschenToolStripMenuItem.Enabled = False
            Me.FotoBTBErweiterteEigenschaftenToolStripMenuItem.Enabled = False
        End If
        'Behinderungen:
        Me.BHANeuToolStripMenuItem.Enabled = True
        ' This part runs regardless of EditBHA: New stays enabled while change, save and delete
        ' are disabled. Below, the detail panel and the cause and effect tabs are locked, while
        ' the list and the overview stay usable.
        Me.BHAÄndernToolStripMenuItem.Enabled = False
        Me.BHASpeichernToolStripMenuItem.Enabled = False
        Me.BHALöschenToolStripMenuItem.Enabled = False
        Me.ListView_Behinderungen.Enabled = True
        Me.TabControl_BHAÜbersicht.Enabled = True
        Me.Panel_BHA_Allgemein.Enabled = False
        Me.GroupBox_BHA_BTB.Enabled = False

        Me.TabPage_BHA_Urs_Witterung.Enabled = False
        Me.TabPage_BHA_Urs_Vorleistungen.Enabled = False
        Me.TabPage_BHA_Urs_Planung.Enabled = False
        Me.TabPage_BHA_Urs_Anordnung.Enabled = False
        Me.TabControl_BHA_Aus_Beschreibung.Enabled = False
        Me.TabControl_BHA_Aus_Ress.Enabled = False
        Me.TabControl_BHA_Aus_Foto.Enabled = False

        ' Resource times for a hindrance start at the same standard working hours as those for
        ' personnel and devices.
        Me.MaskedTextBox_BHARessVon.Text = CentralDataStore.OptionsBTB.Arbeitszeit.StdAZ_von
        Me.MaskedTextBox_BHARessBis.Text = CentralDataStore.OptionsBTB.Arbeitszeit.StdAZ_bis
        Me.MaskedTextBox_BHARessPause.Text = CentralDataStore.OptionsBTB.Arbeitszeit.StdAZ_Pause

        Me.ComboBox_BHATyp.Text = ""
        Me.Label_BHANr.Text = ""
        Me.ComboBox_BHABearbeiter.Text = ""
        Me.TextBox_BHATitel.Text = ""
        Me.TextBox_BHAOrt.Text = ""
        Me.MaskedTextBox_BHADatum.Text = ""
        Me.MaskedTextBox_BHAVon.Text = ""
        Me.MaskedTextBox_BHABis.Text = ""
        Me.MaskedTextBox_BHAAbmeldung.Text = ""

        ' Each cause checklist is reset by passing False and "All" to the shared helper, and the
        ' matching text and memo boxes are cleared next to it.
        CentralOperations.SetCheckStatusInCheckedListBox(False, Me.CheckedListBox_BHA_Urs_Witterung, "All")
        Me.TextBox_BHA_Urs_Witt_txt.Text = ""
        Me.TextBox_BHA_Urs_Witt_Memo.Text = ""
        CentralOperations.SetCheckStatusInCheckedListBox(False, Me.CheckedListBox_BHA_Urs_Vorl, "All")
        CentralOperations.SetCheckStatusInCheckedListBox(False, Me.CheckedListBox_BHA_Urs_Vorl_Verur, "All")
        Me.TextBox_BHA_Urs_Vorl_txt.Text = ""
        Me.TextBox_BHA_Urs_Vorl_Verus_txt.Text = ""
        Me.TextBox_BHA_Urs_Vorl_memo.Text = ""
        CentralOperations.SetCheckStatusInCheckedListBox(False, Me.CheckedListBox_BHA_Urs_Plan_Grund_list, "All")
        CentralOperations.SetCheckStatusInCheckedListBox(False, Me.CheckedListBox_BHA_Urs_Plan_Verus_list, "All")
        Me.TextBox_BHA_Urs_Plan_Grund_txt.Text = ""
        Me.TextBox_BHA_Urs_Plan_Verurs_txt.Text = ""
        Me.TextBox_BHA_Urs_Plan_memo.Text = ""
        CentralOperations.SetCheckStatusInCheckedListBox(False, Me.CheckedListBox_BHA_Urs_Anord_Grund_list, "All")
        CentralOperations.SetCheckStatusInCheckedListBox(False, Me.CheckedList_BHA_Box_Urs_Anord_Verus_list, "All")
        CentralOperations.SetCheckStatusInCheckedListBox(False, Me.CheckedListBox_BHA_Urs_Anord_Art_list, "All")
        Me.TextBox_BHA_Urs_Anord_Grund_txt.Text = ""
        Me.TextBox_BHA_Urs_Anord_Verurs_txt.Text = ""
        Me.TextBox_BHA_Urs_Anord_memo.Text = ""


        CentralOperations.SetCheckStatusInCheckedListBox(False, Me.CheckedListBox_BHA_Ausw_list, "All")
        Me.TextBox_BHA_Ausw_txt.Text = ""
        Me.TextBox_BHA_Ausw_memo.Text = ""

    End Sub
    ''' <summary>
    ''' Rebuilds the report's list of work items, grouped by Baufirma. Each item shows its kind, its
    ''' Leistungstext and its linked schedule activities, and keeps its ID in Tag. Afterwards the
    ''' info label shows BauleistungCount.
    ''' </summary>
    Public Sub LoadLeistungen()
        Dim x As Integer
        Dim ListFirma As String, ListIndex As Integer
        Me.ListView_Leistungen.Items.Clear()
        Me.ListView_Leistungen.Groups.Clear()
        For x = 1 To BTB.BauleistungCount
            ListFirma = BTB.Bauleistung(x).Baufirma
            'Image
            If BTB.Bauleistung(x).Vertrag = True And BTB.Bauleistung(x).Nachtrag = False Then
                Me.ListView_Leistungen.Items.Add("Vertrag")
                Me.ListView_Leistungen.Items(Me.ListView_Leistungen.Items.Count - 1).ImageIndex = 23
            ElseIf BTB.Bauleistung(x).Nachtrag = True Then
                Me.ListView_Leistungen.Items.Add("Nachtrag")
                Me.ListView_Leistungen.Items(Me.ListView_Leistungen.Items.Count - 1).ImageIndex = 5
            ElseIf BTB.Bauleistung(x).Regie = True Then
                Me.ListView_Leistungen.Items.Add("Regie")
                Me.ListView_Leistungen.Items(Me.ListView_Leistungen.Items.Count - 1).ImageIndex = 6
            ElseIf BTB.Bauleistung(x).Mangel = True Then
                Me.ListView_Leistungen.Items.Add("Mangel")
                Me.ListView_Leistungen.Items(Me.ListView_Leistungen.Items.Count - 1).ImageIndex = 19
            Else
                Me.ListView_Leistungen.Items.Add("k.A")
                Me.ListView_Leistungen.Items(Me.ListView_Leistungen.Items.Count - 1).ImageIndex = 8
            End If
            Me.ListView_Leistungen.Items(Me.ListView_Leistungen.Items.Count - 1).Tag = BTB.Bauleistung(x).ID
            Me.ListView_Leistungen.Items(Me.ListView_Leistungen.Items.Count - 1).SubItems.Add(BTB.Bauleistung(x).Leistungstext)

            'BAP Lade
            Dim TexttoSubItem As String = ""
            ' Joins the activities 1 to AnzahlVorgange as "[UID] Name", separated by "; ", for
            ' example "[12] A; [15] B"; with no activities the column stays empty.
            For y As Integer = 1 To BTB.Bauleistung(x).BAP.AnzahlVorgange
                If TexttoSubItem = "" Then
                    TexttoSubItem = "[" & BTB.Bauleistung(x).BAP.Vorgange(y).UID.ToString & "] " & BTB.Bauleistung(x).BAP.Vorgange(y).Name
                Else
                    TexttoSubItem = TexttoSubItem & "; " & "[" & BTB.Bauleistung(x).BAP.Vorgange(y).UID.ToString & "] " & BTB.Bauleistung(x).BAP.Vorgange(y).Name
                End If
            Next
            Me.ListView_Leistungen.Items(Me.ListView_Leistungen.Items.Count - 1).SubItems.Add(TexttoSubItem)
            ' A company's group is created when its first item appears and reused after that, so
            ' the group order follows the first occurrence of each company in BTB.Bauleistung.
            ListIndex = CentralOperations.ExistGroupInListView(Me.ListView_Leistungen, ListFirma)
            If ListIndex = -1 Then
                Me.ListView_Leistungen.Groups.Add(New ListViewGroup(ListFirma))
                Me.ListView_Leistungen.Items(Me.ListView_Leistungen.Items.Count - 1).Group = Me.ListView_Leistungen.Groups(Me.ListView_Leistungen.Groups.Count - 1)

            Else
                Me.ListView_Leistungen.Items(Me.ListView_Leistungen.Items.Count - 1).Group = Me.ListView_Leistungen.Groups(ListIndex)
            End If
        Next
        ShowAvaiableLstFirma()

        Me.Label_InfoLst.Text = "Leistungen: " & BTB.BauleistungCount.ToString

    End Sub
#End Region
End Class
