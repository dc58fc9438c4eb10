' Fills the dialog's controls from the fields of BB and lets the user look at reports held in
' BTB.BTB before linking or unlinking them. LoadBehinderung enables the editing panels and copies
' the general data, cause and effect lists and texts into the controls. It marks each tab in use
' with image 1, builds the report, weather and resource lists from BB.BTB, and then calls
' LoadFotosBHA and LoadBAPToListView. LoadBAPToListView also rebuilds the semicolon-separated
' CheckedNames and CheckedNumbers strings of CheckedTreeViewDataBAP, which LoadBehinderung reads
' afterwards to mark the BAP tab. A click on ListView_BTB takes the report ID from the item's Tag
' and sets the link and unlink controls by whether BB.BTB already holds that ID. It then refills
' ListView_BTB_Ress_Verfügbar through GetRessFromBTB, GetLstFromBTB and GetFotoFromBTB.
Imports System.Linq.Enumerable
Imports Microsoft.Office.Interop
Imports System.Data.OleDb

Partial Public Class dlg_Storung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs BB to be filled already. Controls are overwritten rather than merged, and the four
    ''' list views are cleared before they are rebuilt, so a second call for another record leaves
    ''' no rows of the first one in them.
    ''' </summary>
    Sub LoadBehinderung()


        '-----------------------Fenster Freischalten---------------------------

        '- Blatt freischalten

        Panel_BHA_Allgemein.Enabled = True
        ' The cause tabs and the effect memo box are enabled so they can be edited once a record
        ' is loaded. The two photo labels are blanked so that no details of an earlier photo
        ' remain.
        TabPage_BHA_Urs_Witterung.Enabled = True
        TabPage_BHA_Urs_Vorleistungen.Enabled = True
        TabPage_BHA_Urs_Planung.Enabled = True
        TabPage_BHA_Urs_Anordnung.Enabled = True
        TextBox_BHA_Ausw_memo.Enabled = True
        Label_FotoBHAID.Text = ""
        Label_FotoBHADatum.Text = ""


        '------------------------Laden von Behinderung---------------------------------

        '--------------------------Allgemeine Daten--------------------------------------

        '- Kategorie (in tmp) und ComboBox
        ComboBox_BHATyp.Text = BB.Typ
        '- Schreibe die laufende Nummer in die linke seite
        Label_BHANr.Text = BB.LfdNr
        '--Bearbeiter
        ComboBox_BHABearbeiter.Items.Clear()
        'FIll Combobox
        ComboBox_BHABearbeiter.Items.AddRange(CentralDataStore.Behinderungen.BearbeiterList.ToArray)
        'Sichere FC welches Listenelement angeklickt wurde
        ComboBox_BHABearbeiter.SelectedIndex = ComboBox_BHABearbeiter.FindString(BB.Bearbeiter)
        ' Text is set next so that this box always shows BB.Bearbeiter, whatever index was found.
        ComboBox_BHABearbeiter.Text = BB.Bearbeiter
        TextBox_BHATitel.Text = BB.BezKurz
        TextBox_BHAOrt.Text = BB.Ort

        ' Comparing with Nothing matches the default value of the field's type. An unset value
        ' therefore leaves the masked box empty instead of showing that default through ToString.
        ' The same pattern repeats for Anfang, Ende and Abmeldung.
        If BB.Datum = Nothing Then
            MaskedTextBox_BHADatum.Text = ""
        Else
            MaskedTextBox_BHADatum.Text = BB.Datum.ToString
        End If

        If BB.Anfang = Nothing Then
            MaskedTextBox_BHAVon.Text = ""
        Else
            MaskedTextBox_BHAVon.Text = BB.Anfang.ToString
        End If


        If BB.Ende = Nothing Then
            MaskedTextBox_BHABis.Text = ""
        Else
            MaskedTextBox_BHABis.Text = BB.Ende.ToString
        End If

        If BB.Abmeldung = Nothing Then
            MaskedTextBox_BHAAbmeldung.Text = ""
        Else
            MaskedTextBox_BHAAbmeldung.Text = BB.Abmeldung.ToString
        End If


        '--------------------------Ursachen Witterung-------------------------------

        '- Liste laden
        SetCheckStatusInCheckedListBox(True, CheckedListBox_BHA_Urs_Witterung, BB.Urs_Witt_list)
        '- Textboxen füllen
        TextBox_BHA_Urs_Witt_txt.Text = BB.Urs_Witt_txt
        TextBox_BHA_Urs_Witt_Memo.Text = BB.Urs_witt_memo
        '- und TabSeite grün einfärben (wenn benötigt)
        If BB.Urs_Witt_Used Then
            ' ImageIndex 1 puts an image from the tab control's image list on the tab to show that
            ' this cause is used. -1 removes any image, so a tab marked for an earlier record is
            ' cleared again.
            TabPage_BHA_Urs_Witterung.ImageIndex = 1
        Else
            TabPage_BHA_Urs_Witterung.ImageIndex = -1
        End If

        '--------------------------Ursachen Vorleistungen--------------------------

        '- Liste laden
        '-Grund
        SetCheckStatusInCheckedListBox(True, CheckedListBox_BHA_Urs_Vorl, BB.Urs_Vorl_Grund_list)
        '-Verursacher
        SetCheckStatusInCheckedListBox(True, CheckedListBox_BHA_Urs_Vorl_Verur, BB.Urs_Vorl_Verus_list)

        '- Textboxen füllen
        TextBox_BHA_Urs_Vorl_txt.Text = BB.Urs_Vorl_Grund_txt
        TextBox_BHA_Urs_Vorl_Verus_txt.Text = BB.Urs_Vorl_Verurs_txt
        TextBox_BHA_Urs_Vorl_memo.Text = BB.Urs_Vorl_memo
        '- und TabSeite grün einfärben (wenn benötigt)
        If BB.Urs_Vorl_Used Then
            TabPage_BHA_Urs_Vorleistungen.ImageIndex = 1
        Else
            TabPage_BHA_Urs_Vorleistungen.ImageIndex = -1
        End If


        '--------------------------Ursachen Planung--------------------------


        '- Liste laden
        '-Grund
        SetCheckStatusInCheckedListBox(True, CheckedListBox_BHA_Urs_Plan_Grund_list, BB.Urs_Plan_Grund_list)
        '-Verursacher
        SetCheckStatusInCheckedListBox(True, CheckedListBox_BHA_Urs_Plan_Verus_list, BB.Urs_Plan_Verus_list)

        '- Textboxen füllen
        TextBox_BHA_Urs_Plan_Grund_txt.Text = BB.Urs_Plan_Grund_txt
        TextBox_BHA_Urs_Plan_Verurs_txt.Text = BB.Urs_Plan_Verurs_txt
        TextBox_BHA_Urs_Plan_memo.Text = BB.Urs_Plan_memo
        '- und TabSeite grün einfärben (wenn benötigt)
        If BB.Urs_Plan_Used Then
            TabPage_BHA_Urs_Planung.ImageIndex = 1
        Else
            TabPage_BHA_Urs_Planung.ImageIndex = -1
        End If


        '--------------------------Ursachen Anordnung--------------------------


        '- Liste laden
        '-Grund

        SetCheckStatusInCheckedListBox(True, CheckedListBox_BHA_Urs_Anord_Grund_list, BB.Urs_Anord_Grund_list)
        '-Verursacher
        SetCheckStatusInCheckedListBox(True, CheckedList_BHA_Box_Urs_Anord_Verus_list, BB.Urs_Anord_Verus_list)
        '-Art
        SetCheckStatusInCheckedListBox(True, CheckedListBox_BHA_Urs_Anord_Art_list, BB.Urs_Anord_Art_list)

        '- Textboxen füllen
        TextBox_BHA_Urs_Anord_Grund_txt.Text = BB.Urs_Anord_Grund_txt
        TextBox_BHA_Urs_Anord_Verurs_txt.Text = BB.Urs_Anord_Verurs_txt
        TextBox_BHA_Urs_Anord_memo.Text = BB.Urs_Anord_memo
        '- und TabSeite grün einfärben (wenn benötigt)
        If BB.Urs_Anord_Used Then
            TabPage_BHA_Urs_Anordnung.ImageIndex = 1
        Else
            TabPage_BHA_Urs_Anordnung.ImageIndex = -1
        End If

        '--------------------------Auswirkungen-------------------------------------

        '- Liste laden
        SetCheckStatusInCheckedListBox(True, CheckedListBox_BHA_Ausw_list, BB.Ausw_list)

        '- Textboxen füllen
        TextBox_BHA_Ausw_txt.Text = BB.Ausw_txt
        TextBox_BHA_Ausw_memo.Text = BB.Ausw_memo

        '- und TabSeite grün einfärben (wenn benötigt)
        If BB.Ausw_Used Then
            ' The effects tab follows the same rule, driven by Ausw_Used.
            TabPage_Asuwirkungen.ImageIndex = 1
        Else
            TabPage_Asuwirkungen.ImageIndex = -1
        End If
        '------------------------------------------------------------------------------------------------------

        '------------------------------------------------------------------------------------------------------
        '                                          TAB Ressource
        '------------------------------------------------------------------------------------------------------
        '------------------------------------------------------------------------------------------------------

        '-----------------------ListView_BTB--------------------
        '------------------------------------------------------------------

        If Not BB.BTB Is Nothing Then
            ' Sorting by Datum and writing the result back into BB.BTB makes the report rows,
            ' weather rows and resource groups below appear in date order. The guard keeps OrderBy
            ' from being called on Nothing, which throws ArgumentNullException.
            BB.BTB = BB.BTB.OrderBy(Function(f As BautagesberichtStruktur) f.Datum).ToArray
        End If

        'Löschen aller Einträge
        ListView_BHA_BTB.Items.Clear()
        ' Groups are cleared as well as items because the loop adds one new group per report and
        ' attaches rows to the last group; stale groups would otherwise remain in the list.
        ListView_BHA_Ressourcen.Items.Clear()
        ListView_BHA_Ressourcen.Groups.Clear()
        ListView_BHAWitterung.Items.Clear()



LoadBTBListview:
        ' Reads reports at positions 1 through BB.AnzahlBTB, so AnzahlBTB decides how many are
        ' listed, not the array length. The inner loops read Personal, Gerate and Bauleistung from
        ' position 1 up to their counts in the same way.
        For i As Integer = 1 To BB.AnzahlBTB

            'Füge Einträge Spaltenweise hinzu
            ListView_BHA_BTB.Items.Add("")
            ' The item text stays empty and the report number goes into the first subitem, so the
            ' visible data starts with the number next to image 1.
            ListView_BHA_BTB.Items(ListView_BHA_BTB.Items.Count - 1).SubItems.Add(BB.BTB(i).Nr.ToString)
            'Icon
            ListView_BHA_BTB.Items(ListView_BHA_BTB.Items.Count - 1).ImageIndex = 1
            ListView_BHA_BTB.Items(ListView_BHA_BTB.Items.Count - 1).SubItems.Add(BB.BTB(i).Datum)
            ' The personnel and device counts shown here are the same counts that bound the
            ' resource loops further down.
            ListView_BHA_BTB.Items(ListView_BHA_BTB.Items.Count - 1).SubItems.Add(BB.BTB(i).PersonalCount)
            ListView_BHA_BTB.Items(ListView_BHA_BTB.Items.Count - 1).SubItems.Add(BB.BTB(i).GerateCount)


            'Schreibe ListView_BHAWitterung
            If CheckedListBox_BHA_Urs_Witterung.CheckedItems.Count > 0 Then
                ' Weather rows are written only when at least one weather cause is checked. This
                ' test depends on CheckedListBox_BHA_Urs_Witterung having been set from
                ' BB.Urs_Witt_list above; moving the loop above that call would make it read the
                ' box's earlier state.
                ListView_BHAWitterung.Items.Add(BB.BTB(i).Datum)

                ListView_BHAWitterung.Items(ListView_BHAWitterung.Items.Count - 1).SubItems.Add(GetStringValueWithUnit(BB.BTB(i).Temp_min, "°C"))
                ListView_BHAWitterung.Items(ListView_BHAWitterung.Items.Count - 1).SubItems.Add(GetStringValueWithUnit(BB.BTB(i).Temp_max, "°C"))
                ListView_BHAWitterung.Items(ListView_BHAWitterung.Items.Count - 1).SubItems.Add(GetStringValueWithUnit(BB.BTB(i).TempBauteil, "°C"))
                ' Wind speed takes its unit text from WindE of the same report, not from a fixed
                ' unit as the temperatures do.
                ListView_BHAWitterung.Items(ListView_BHAWitterung.Items.Count - 1).SubItems.Add(GetStringValueWithUnit(BB.BTB(i).WindV, BB.BTB(i).WindE))

                ' Collects the set weather flags as comma-separated text. Example: FlagFrost and
                ' FlagWind set with an empty SonstWitt give "Frost,Wind,", which the trimming
                ' below turns into "Frost,Wind". With SonstWitt "Hagel" the result is
                ' "Frost,Wind,Hagel" and nothing is trimmed.
                Dim text As String = Nothing
                If BB.BTB(i).FlagFrost Then text &= "Frost,"
                If BB.BTB(i).FlagSonne Then text &= "Sonne,"
                If BB.BTB(i).FlagWind Then text &= "Wind,"
                If BB.BTB(i).FlagSchnee Then text &= "Schnee,"
                If BB.BTB(i).FlagRegen Then text &= "Regen,"
                ' A report never saved by its editor has SonstWitt Nothing, which counts as empty.
                If BB.BTB(i).SonstWitt <> "" Then text &= BB.BTB(i).SonstWitt
                ' text is still Nothing when no flag and no extra text are set. IsNullOrEmpty is
                ' tested first, and AndAlso keeps the character lookup from running on such a
                ' value.
                If Not String.IsNullOrEmpty(text) AndAlso text(text.Length - 1) = "," Then text = text.Substring(0, text.Length - 1)

                ListView_BHAWitterung.Items(ListView_BHAWitterung.Items.Count - 1).SubItems.Add(text)
            End If


            ' Each report gets a new group named with its number and short date. Groups.Add
            ' appends, so Groups(Count - 1) below is always this report's group, and every
            ' personnel, device and service row of the report is attached to it.
            Dim listgroup As String = "BTB-Nr.: " & BB.BTB(i).Nr.ToString & " - " & BB.BTB(i).Datum.ToShortDateString
            'Neue Listgroup
            ListView_BHA_Ressourcen.Groups.Add(New ListViewGroup(listgroup))


            '------------------------------------------------------------------------------------------------------
            '------------------------------------Listview Ressource----------------------------------------------
            '------------------------------------------------------------------------------------------------------
            'Füge Listitem als Header und Listgroup hinzu
            'Personal
            For p = 1 To BB.BTB(i).PersonalCount


                'Füge Einträge Spaltenweise hinzu
                ListView_BHA_Ressourcen.Items.Add("")
                'Icon
                ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).ImageIndex = 19

                'Spalte Count Anzahl der Einheiten (x Mann)
                ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BTB(i).Personal(p).Count)
                'Spalte Bezeichnungs
                ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BTB(i).Personal(p).kat & " - " & BB.BTB(i).Personal(p).bez _
                                     & " - " & BB.BTB(i).Personal(p).pers_name)

                ' Start, end and pause times follow, then duration and total duration, in that
                ' column order.
                ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BTB(i).Personal(p).ZeitVon)
                ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BTB(i).Personal(p).ZeitBis)
                ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BTB(i).Personal(p).ZeitPause)

                ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BTB(i).Personal(p).ZeitDauer)
                ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BTB(i).Personal(p).ZeitDauerTTL)

                '-Listgrouo
                ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).Group = ListView_BHA_Ressourcen.Groups(ListView_BHA_Ressourcen.Groups.Count - 1)

                'Icon Mensch
                If BB.BTB(i).Personal(p).Count = 1 Then
                    ' This replaces the ImageIndex 19 set above: image 9 when Count is 1 and image
                    ' 10 for any other count.
                    ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).ImageIndex = 9
                Else
                    ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).ImageIndex = 10
                End If
            Next

            'Geräte
            For g = 1 To BB.BTB(i).GerateCount

                'Füge Einträge Spaltenweise hinzu
                ListView_BHA_Ressourcen.Items.Add("")
                'Icon
                ListView_BHA_BTB.Items(ListView_BHA_BTB.Items.Count - 1).ImageIndex = 19

                'Spalte Count Anzahl der Einheiten (x Stück)
                ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BTB(i).Gerate(g).Count)
                'Spalte Bezeichnungs
                ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BTB(i).Gerate(g).kat & " - " & BB.BTB(i).Gerate(g).art _
                                     & " - " & BB.BTB(i).Gerate(g).typ)

                ' Devices fill the same columns as personnel and use kat - art - typ as the
                ' description.
                ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BTB(i).Gerate(g).ZeitVon)
                ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BTB(i).Gerate(g).ZeitBis)
                ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BTB(i).Gerate(g).ZeitPause)

                ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BTB(i).Gerate(g).ZeitDauer)
                ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BTB(i).Gerate(g).ZeitDauerTTL)

                '-Listgroup
                ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).Group = ListView_BHA_Ressourcen.Groups(ListView_BHA_Ressourcen.Groups.Count - 1)

                'Icon Gerär
                If BB.BTB(i).Gerate(g).Count = 1 Then
                    ' Same choice as for personnel: image 11 for a Count of 1, image 12 otherwise.
                    ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).ImageIndex = 11
                Else
                    ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).ImageIndex = 12
                End If
            Next

            'Leistungen
            '-----------------------------
            For l = 1 To BB.BTB(i).BauleistungCount


                'Füge Einträge Spaltenweise hinzu
                ListView_BHA_Ressourcen.Items.Add("")

                'Spalte Art des Eintrags
                Dim tblArtEintrag As String = ""
                ' Only the first flag set, in the order Vertrag, Nachtrag, Regie, Mangel, decides
                ' the image and the label, so an entry with both Vertrag and Regie shows as
                ' Vertrag. With no flag set the label stays empty and no image is assigned here.
                If BB.BTB(i).Bauleistung(l).Vertrag Then
                    ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).ImageIndex = 20
                    tblArtEintrag = "Vertrag"
                ElseIf BB.BTB(i).Bauleistung(l).Nachtrag Then
                    ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).ImageIndex = 5
                    tblArtEintrag = "Nachtrag"
                ElseIf BB.BTB(i).Bauleistung(l).Regie Then
                    ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).ImageIndex = 6
                    tblArtEintrag = "Regie"
                ElseIf BB.BTB(i).Bauleistung(l).Mangel Then
                    ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).ImageIndex = 21
                    tblArtEintrag = "Mangel"
                End If
                ' For service rows the first subitem holds the kind label and the second the
                ' service text; the time columns stay empty.
                ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(tblArtEintrag)

                'Spalte Leistungstext
                ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).SubItems.Add(BB.BTB(i).Bauleistung(l).Leistungstext)


                '-Listgroup
                ListView_BHA_Ressourcen.Items(ListView_BHA_Ressourcen.Items.Count - 1).Group = ListView_BHA_Ressourcen.Groups(ListView_BHA_Ressourcen.Groups.Count - 1)


            Next

        Next

        'Fotos
        LoadFotosBHA()

        'BAP

        LoadBAPToListView()


        ' Must come after LoadBAPToListView, which rebuilds CheckedNumbers. The tab gets image 1
        ' only when at least one entry was loaded into that string.
        If CheckedTreeViewDataBAP.CheckedNumbers <> "" Then
            TabPage_BAP.ImageIndex = 1
        Else
            TabPage_BAP.ImageIndex = -1
        End If


    End Sub

    ''' <summary>
    ''' Lists the entries of BB.BAP in ListView_BAP and rebuilds CheckedNames and CheckedNumbers of
    ''' CheckedTreeViewDataBAP as semicolon-separated text, in the same order as the rows.
    ''' </summary>
    Sub LoadBAPToListView()

        'Nachdem alle Einäge aus der Struktur geladen wurden, werden in den ListView der BAP geschrieben
        ListView_BAP.Items.Clear()
        ' Both strings are reset before the loop appends with &=. Otherwise a second call would
        ' add its entries after those of the previous call.
        CheckedTreeViewDataBAP.CheckedNames = ""
        CheckedTreeViewDataBAP.CheckedNumbers = ""


        ' Reads positions 1 through AnzahlVorgange. Each entry adds one row (UID, Index, Name,
        ' FullPath) and appends its UID and its name, each followed by a semicolon.
        For i As Integer = 1 To BB.BAP.AnzahlVorgange
            ListView_BAP.Items.Add(BB.BAP.Vorgange(i).UID)
            CheckedTreeViewDataBAP.CheckedNumbers &= BB.BAP.Vorgange(i).UID.ToString & ";"
            ListView_BAP.Items(ListView_BAP.Items.Count - 1).SubItems.Add(BB.BAP.Vorgange(i).Index)
            ListView_BAP.Items(ListView_BAP.Items.Count - 1).SubItems.Add(BB.BAP.Vorgange(i).Name)
            CheckedTreeViewDataBAP.CheckedNames &= BB.BAP.Vorgange(i).Name & ";"
            ListView_BAP.Items(ListView_BAP.Items.Count - 1).SubItems.Add(BB.BAP.Vorgange(i).FullPath)
        Next i



        ' Drops the trailing semicolon. Example: UIDs 4 and 7 build "4;7;", which becomes "4;7".
        ' With no entries the strings stay empty and Substring is skipped, because Length - 1
        ' would be -1 and Substring would throw ArgumentOutOfRangeException.
        If BB.BAP.AnzahlVorgange > 0 Then
            CheckedTreeViewDataBAP.CheckedNames = CheckedTreeViewDataBAP.CheckedNames.Substring(0, CheckedTreeViewDataBAP.CheckedNames.Length - 1)
            CheckedTreeViewDataBAP.CheckedNumbers = CheckedTreeViewDataBAP.CheckedNumbers.Substring(0, CheckedTreeViewDataBAP.CheckedNumbers.Length - 1)
        End If

    End Sub


    ''' <summary>
    ''' Shows BB.Fotos in DataGridView_BHAFotos through CreateFotoDataGridView, passing
    ''' BB.FotosCount. Its flag and number arguments differ from those in the call in
    ''' GetFotoFromBTB.
    ''' </summary>
    Sub LoadFotosBHA()

        CreateFotoDataGridView(BB.Fotos, BB.FotosCount, DataGridView_BHAFotos, False, False, True, 2)

    End Sub

    ''' <summary>
    ''' Handles a click in ListView_BTB. The clicked item's Tag holds the report ID, which is used
    ''' to find the report in BTB.BTB and to test whether BB.BTB already contains it.
    ''' </summary>
    Private Sub ListView_BTB_Click(sender As Object, e As EventArgs) Handles ListView_BTB.Click

        Dim BTBID As Integer = -1
        ' Reads the Tag of the first selected item; the -1 start value is replaced by this
        ' conversion.
        BTBID = CType(ListView_BTB.SelectedItems(0).Tag, Integer)
        Dim btbIndex = Array.FindIndex(BTB.BTB, Function(f) f.ID = BTBID)

        ' A report not yet in BB.BTB (FindIndex returns -1) can be added, and its available
        ' resources and photos become usable. For a report already in BB.BTB only the unlink entry
        ' is enabled. Each ID is in exactly one of these states, so the add and unlink entries are
        ' never enabled together.
        BTBBHA_Hinzufügen_ToolStripMenuItem.Enabled = Array.FindIndex(BB.BTB, Function(f) f.ID = BTBID) = -1
        ListView_BTB_Ress_Verfügbar.Enabled = Array.FindIndex(BB.BTB, Function(f) f.ID = BTBID) = -1
        DataGridView_FotoBTB.Enabled = Array.FindIndex(BB.BTB, Function(f) f.ID = BTBID) = -1


        BTBBHA_Lösen_ToolStripMenuItem.Enabled = Array.FindIndex(BB.BTB, Function(f) f.ID = BTBID) <> -1

        ' The available list is emptied, groups included, before it is refilled, because the Get
        ' methods add their own groups and attach rows to the last one.
        ListView_BTB_Ress_Verfügbar.Items.Clear()
        ListView_BTB_Ress_Verfügbar.Groups.Clear()
        ComboBox_EditRessChange.Visible = False


        ' Order matters for the grouping: GetRessFromBTB adds the Personal and Geräte groups, then
        ' GetLstFromBTB adds Leistungen, so the groups appear in that order.
        If BTBID <> -1 Then

            'Anzeige Ressourcen von BTB in ListView_BTB_Ress_Verfügbar
            GetRessFromBTB(BTBID)

            'Anzeige Leistungen von BTB in ListView_BTB_Ress_Verfügbar
            GetLstFromBTB(BTBID)

            'Anzeige der Fotos
            GetFotoFromBTB(BTBID)

        End If
    End Sub

    ''' <summary>
    ''' Shows the photos of the report with ID BTBID from BTB.BTB in DataGridView_FotoBTB through
    ''' CreateFotoDataGridView.
    ''' </summary>
    Private Sub GetFotoFromBTB(BTBID As Integer)

        'ID HOLEN
        Dim index As Integer = -1

        ' FindIndex returns the position of the first report whose ID matches, or -1 if none does.
        index = Array.FindIndex(BTB.BTB, Function(f) f.ID = BTBID)

        'FUNKTION aufrufen
        CreateFotoDataGridView(BTB.BTB(index).Fotos, BTB.BTB(index).FotosCount, DataGridView_FotoBTB, True, True, False, 0)

    End Sub

    ''' <summary>
    ''' Adds a Leistungen group to ListView_BTB_Ress_Verfügbar and one row for each service of the
    ''' report with ID BTBID. Each row is tagged with its 1-based position in that report's
    ''' Bauleistung array.
    ''' </summary>
    Private Sub GetLstFromBTB(BTBID As Integer)

        Dim index As Integer = -1
        index = Array.FindIndex(BTB.BTB, Function(f) f.ID = BTBID)

        ' The group has to exist before the loop, because each row joins the last group in the
        ' list.
        ListView_BTB_Ress_Verfügbar.Groups.Add(New ListViewGroup("Leistungen"))

        For l = 1 To BTB.BTB(index).BauleistungCount

            ' Reset for each row so that an entry with no kind flag set gets an empty label rather
            ' than the previous row's label.
            Dim tblArtEintrag As String = ""

            'Füge Einträge Spaltenweise hinzu
            ListView_BTB_Ress_Verfügbar.Items.Add("")

            'Spalte Art des Eintrags
            If BTB.BTB(index).Bauleistung(l).Vertrag Then
                ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).ImageIndex = 20
                tblArtEintrag = "Vertrag"
            ElseIf BTB.BTB(index).Bauleistung(l).Nachtrag Then
                ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).ImageIndex = 5
                tblArtEintrag = "Nachtrag"
            ElseIf BTB.BTB(index).Bauleistung(l).Regie Then
                ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).ImageIndex = 6
                tblArtEintrag = "Regie"
            ElseIf BTB.BTB(index).Bauleistung(l).Mangel Then
                ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).ImageIndex = 21
                tblArtEintrag = "Mangel"
            End If

            ' Uses the same priority as LoadBehinderung: Vertrag before Nachtrag, Regie and
            ' Mangel.
            ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).SubItems.Add(tblArtEintrag)

            'Spalte Leistungstext
            ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).SubItems.Add(BTB.BTB(index).Bauleistung(l).Leistungstext)

            'Die Nummer der Leistung im "Tag" eintragen
            ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).Tag = l

            '-Listgroup
            ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).Group = ListView_BTB_Ress_Verfügbar.Groups(ListView_BTB_Ress_Verfügbar.Groups.Count - 1)
        Next

    End Sub

    ''' <summary>
    ''' Adds Personal and Geräte groups to ListView_BTB_Ress_Verfügbar, with one row for each person
    ''' and device entry of the report with ID BTBID. Each row's Tag is its 1-based position in
    ''' Personal or Gerate, so the same number can appear in both groups and only the group tells
    ''' them apart.
    ''' </summary>
    Private Sub GetRessFromBTB(BTBID As Integer)

        Dim index As Integer = -1
        index = Array.FindIndex(BTB.BTB, Function(f) f.ID = BTBID)

        ' Added before the personnel loop so that Groups(Count - 1) refers to this group while
        ' those rows are added.
        ListView_BTB_Ress_Verfügbar.Groups.Add(New ListViewGroup("Personal"))

        'Personal
        For p = 1 To BTB.BTB(index).PersonalCount


            'Leere Spalte bei Datum
            ListView_BTB_Ress_Verfügbar.Items.Add("")

            'Spalte Anzahl der Einheiten (x Mann)
            ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).SubItems.Add(BTB.BTB(index).Personal(p).Count)
            'Spalte Bezeichnungs
            ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).SubItems.Add(BTB.BTB(index).Personal(p).kat & " - " & BTB.BTB(index).Personal(p).bez _
                                 & " - " & BTB.BTB(index).Personal(p).pers_name)
            'Spalte Anfang
            ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).SubItems.Add(BTB.BTB(index).Personal(p).ZeitVon)
            'Spalte Ende
            ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).SubItems.Add(BTB.BTB(index).Personal(p).ZeitBis)
            'Spalte Pause
            ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).SubItems.Add(BTB.BTB(index).Personal(p).ZeitPause)

            'Die Nummer der Ressource im "Tag" eintragen
            ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).Tag = p


            '-Listgroup
            ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).Group = ListView_BTB_Ress_Verfügbar.Groups(ListView_BTB_Ress_Verfügbar.Groups.Count - 1)

            'Icon
            If BTB.BTB(index).Personal(p).Count = 1 Then
                ' Image 9 for a Count of 1 and 10 otherwise, the same choice as in
                ' LoadBehinderung's resource list; this list shows no duration columns.
                ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).ImageIndex = 9
            Else
                ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).ImageIndex = 10
            End If

        Next

        ' The new group becomes the last one, so the device rows below attach to it rather than to
        ' Personal.
        ListView_BTB_Ress_Verfügbar.Groups.Add(New ListViewGroup("Geräte"))

        'Geräte
        For g = 1 To BTB.BTB(index).GerateCount

            'Leere Spalte bei Datum
            ListView_BTB_Ress_Verfügbar.Items.Add("")

            'Spalte Anzahl der Einheiten (x Stück)
            ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).SubItems.Add(BTB.BTB(index).Gerate(g).Count)
            'Spalte Bezeichnungs
            ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).SubItems.Add(BTB.BTB(index).Gerate(g).kat & " - " & BTB.BTB(index).Gerate(g).art _
                                 & " - " & BTB.BTB(index).Gerate(g).typ)
            'Spalte Anfang
            ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).SubItems.Add(BTB.BTB(index).Gerate(g).ZeitVon)
            'Spalte Ende
            ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).SubItems.Add(BTB.BTB(index).Gerate(g).ZeitBis)
            'Spalte Pause
            ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).SubItems.Add(BTB.BTB(index).Gerate(g).ZeitPause)

            'Die Nummer der Ressource im "Tag" eintragen
            ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).Tag = g


            '-Listgroup
            ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).Group = ListView_BTB_Ress_Verfügbar.Groups(ListView_BTB_Ress_Verfügbar.Groups.Count - 1)

            'Icon
            If BTB.BTB(index).Gerate(g).Count = 1 Then
                ' Image 11 for a Count of 1, image 12 otherwise.
                ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).ImageIndex = 11
            Else
                ListView_BTB_Ress_Verfügbar.Items(ListView_BTB_Ress_Verfügbar.Items.Count - 1).ImageIndex = 12
            End If

        Next
    End Sub


End Class
