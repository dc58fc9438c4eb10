' A form lists every Bauleistung entry of the Bautagesberichte reports in a grid, filters the
' list, and writes edits back to the database and to the shared report and disruption structures.
' Init stores the structures on the default form instance, sets default filters and shows the
' form; Shown then runs LoadLeistungen, which passes each entry through CheckFilterBauleistung and
' adds passing rows keyed "ID#reportIndex#entryIndex". CellBeginEdit records the previous BHANr
' and BAPNr of a row, and CellEndEdit then calls SaveData, which decodes that key, updates the
' database links and reloads the affected shared arrays. The shared CurrMSPLst carries the current
' row's date and Vorgang to the BAP dialogs, while LoadData keeps painting and width handling idle
' during a reload. Other handlers export the visible rows as CSV, highlight rows on request from
' the BAP views and merge two adjacent entries.
Imports Qualevo.CentralDataStore

Imports System.Text.RegularExpressions

Public Class dlg_AuswBauleistung
    ''' <summary>
    ''' Report structure handed to Init. SaveData writes edited entries into it by report and entry
    ''' index, and Button_Filter_Click passes it on to dlg_BAP.
    ''' </summary>
    Dim Bautagesberichte As CentralDataStore.BautagesberichteStruktur
    ''' <summary>
    ''' Stored by Init and passed on to dlg_BAP.Init. Filtering and disruption lookups in this form
    ''' read CentralDataStore.Behinderungen instead.
    ''' </summary>
    Dim Behinderungen As CentralDataStore.BehinderungenStruktur
    ''' <summary>
    ''' Number of entries across all reports counted by the last LoadLeistungen, before filtering.
    ''' It is the total after the "/" in the row count label, and a value of zero blocks both the
    ''' export and the filter dialog.
    ''' </summary>
    Dim MaxRowCount As Integer
    ''' <summary>
    ''' BHANr cell text captured by CellBeginEdit. SaveData uses it to unlink the old disruption
    ''' when the user has emptied that cell.
    ''' </summary>
    Dim BeforeEditBBLst As String
    ''' <summary>
    ''' Current filter settings. Init sets the defaults, the filter dialog replaces them,
    ''' LoadLeistungen rebuilds FilterFirmaList, and the count label handler overwrites the date
    ''' bounds.
    ''' </summary>
    Dim Filter As dlg_AuswBauleistungFilter.FilterBauleistungen
    ''' <summary>
    ''' True while LoadLeistungen fills the grid. CellPainting skips recolouring and
    ''' ColumnWidthChanged returns early for as long as it is set.
    ''' </summary>
    Dim LoadData As Boolean = True

    ''' <summary>
    ''' State that other dialogs can read: AuswertungLstActive is true from Init until the form
    ''' closes, Datum, Vrg and VrgUID follow the selected row, and PriorVrgUID and NewVrgUID hold
    ''' the BAPNr text before and after an edit.
    ''' </summary>
    Public Shared CurrMSPLst As CurrentLeistung_Struktur

    Public Structure CurrentLeistung_Struktur
        Dim AuswertungLstActive As Boolean
        Dim Datum As DateTime
        Dim ChangeDatum As DateTime
        Dim Vrg As String
        Dim VrgUID As Integer
        Dim StatusInput As Boolean
        Dim StatusDelete As Boolean
        ''' <summary>
        ''' Hold the raw BAPNr cell text, which may list several UIDs separated by ";".
        ''' </summary>
        Dim PriorVrgUID As String
        Dim NewVrgUID As String
    End Structure

    ''' <summary>
    ''' Show does not wait for the form to close, so the structure is returned before the user has
    ''' edited anything in this dialog.
    ''' </summary>
    Public Shared Function Init(ByRef BTB As CentralDataStore.BautagesberichteStruktur, ByRef BHA As CentralDataStore.BehinderungenStruktur) As CentralDataStore.BautagesberichteStruktur
        dlg_AuswBauleistung.Bautagesberichte = BTB
        dlg_AuswBauleistung.Behinderungen = BHA

        CurrMSPLst.AuswertungLstActive = True
        CurrMSPLst.Datum = Nothing
        CurrMSPLst.Vrg = ""
        ' The string "-1" is converted to the integer -1, which stays in place until a row
        ' selection resolves a Vorgang.
        CurrMSPLst.VrgUID = "-1"
        CurrMSPLst.PriorVrgUID = ""
        CurrMSPLst.NewVrgUID = ""

        ' Firm, BAP and disruption filters start off, while the type filter starts on with all
        ' four kinds accepted. FilterDateAktiv and FilterTextAktiv are left as they were.
        dlg_AuswBauleistung.Filter.FilterBBActive = False
        dlg_AuswBauleistung.Filter.FilterBAPActiv = False
        dlg_AuswBauleistung.Filter.FilterFirmaActiv = False

        dlg_AuswBauleistung.Filter.FilterLstActive = True
        dlg_AuswBauleistung.Filter.FilterLstArtVertrag = True
        dlg_AuswBauleistung.Filter.FilterLstArtNachtrag = True
        dlg_AuswBauleistung.Filter.FilterLstArtRegie = True
        dlg_AuswBauleistung.Filter.FilterLstArtMangel = True
        dlg_AuswBauleistung.Filter.FilterLstArtNone = False
        dlg_AuswBauleistung.Filter.FilterFirmaNone = False
        dlg_AuswBauleistung.Filter.FilterBAPNone = False
        dlg_AuswBauleistung.Filter.FilterBBNone = False


        ' CheckFilterBauleistung treats any mode other than "UND" as OR, so "ODER" joins the
        ' search words with OR.
        dlg_AuswBauleistung.Filter.FilterTextMode = "ODER"

        ' All columns are checked only when none is checked yet. A column choice made while the
        ' default instance was open before is therefore kept when it reopens.
        If dlg_AuswBauleistung.CheckedListBox_Columns.CheckedItems.Count = 0 Then
            For i = 0 To dlg_AuswBauleistung.CheckedListBox_Columns.Items.Count - 1
                dlg_AuswBauleistung.CheckedListBox_Columns.SetItemChecked(i, True)
            Next
        End If

        ' The rows are not loaded here; the Shown handler loads them once the form is on screen.
        dlg_AuswBauleistung.Show()

        Return dlg_AuswBauleistung.Bautagesberichte
    End Function

    Private Sub dlg_AuswBauleistung_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' The form is painted first because LoadLeistungen runs its whole loop on the UI thread,
        ' and without this the window would stay blank until the loop ends.
        Me.Refresh()
        LoadLeistungen()

    End Sub
    ''' <summary>
    ''' Returns true only when every active filter passes, so it returns true when no filter is
    ''' active. LoadLeistungen calls it once for each ";"-piece of the entry's BAPVorgang, passing
    ''' that piece as Vrg, and ORs the results together.
    ''' </summary>
    Private Function CheckFilterBauleistung(ByVal Datum As Date, ByVal Lst As BauleistungStruktur, ByVal Vrg As String) As Boolean
        Dim FilterArtMatch As Boolean
        Dim FilterTextMatch As Boolean
        Dim FilterLstMatch As Boolean
        Dim tmpResult As Boolean

        Dim FilterFirmaMatch As Boolean
        Dim FilterBAPMatch As Boolean
        Dim FilterBHAMatch As Boolean

        Dim BAPSelectedNumbers() As String

        FilterBAPMatch = False
        FilterBHAMatch = False
        FilterTextMatch = True
        FilterLstMatch = True
        tmpResult = True

        'Filter 1:Datumsbereich
        If Filter.FilterDateAktiv Then
            ' The date range is inclusive at both ends.
            FilterLstMatch = FilterLstMatch And (Datum >= Filter.FilterDateMin) And (Datum <= Filter.FilterDateMax)
        End If

        'Filter 2: Art der Bauleistung
        If Filter.FilterLstActive Then
            ' Each enabled kind adds the test "True = flag of the entry", so the entry passes if
            ' any enabled kind is set on it. For example, with Vertrag and Regie enabled, an entry
            ' that has only Nachtrag fails. With all four kinds disabled, no entry passes.
            FilterArtMatch = False
            If Filter.FilterLstArtVertrag = True Then FilterArtMatch = FilterArtMatch Or Filter.FilterLstArtVertrag = Lst.Vertrag
            If Filter.FilterLstArtNachtrag = True Then FilterArtMatch = FilterArtMatch Or Filter.FilterLstArtNachtrag = Lst.Nachtrag
            If Filter.FilterLstArtRegie = True Then FilterArtMatch = FilterArtMatch Or Filter.FilterLstArtRegie = Lst.Regie
            If Filter.FilterLstArtMangel = True Then FilterArtMatch = FilterArtMatch Or Filter.FilterLstArtMangel = Lst.Mangel

            FilterLstMatch = FilterLstMatch And FilterArtMatch
        End If

        'Filter 3: Textsuche gem Formatierung
        If Filter.FilterTextAktiv Then
            ' Starts as false, so a search text without any words leaves the match false. UBound
            ' of the empty array is -1, the loop never runs, and every entry fails.
            FilterTextMatch = False

            Dim FilterTextTerm As String()

            ' Line breaks count as spaces. Each word is searched for as plain text, so
            ' characters like "." or "(" match themselves. Repeated spaces give no empty word.
            FilterTextTerm = Filter.FilterText.Replace(vbNewLine, " ").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)


            For i = 0 To UBound(FilterTextTerm) Step 1
                FilterTextTerm(i) = Regex.Escape(FilterTextTerm(i))

                ' The first word sets the starting value: true for the AND chain, false for the OR
                ' chain. Matching works on substrings, so "Decke" also matches "Deckenplatte", and
                ' with "UND" both "Beton" and "Decke" must occur.
                If Filter.FilterTextMode = "UND" And i = 0 Then
                    FilterTextMatch = True
                ElseIf i = 0 Then
                    FilterTextMatch = False
                End If

                If Filter.FilterTextMode = "UND" And Filter.FilterTextLowerUpperCase = False Then
                    FilterTextMatch = FilterTextMatch And Regex.IsMatch(Lst.Leistungstext, FilterTextTerm(i), RegexOptions.IgnoreCase)
                ElseIf Filter.FilterTextMode = "UND" And Filter.FilterTextLowerUpperCase = True Then
                    FilterTextMatch = FilterTextMatch And Regex.IsMatch(Lst.Leistungstext, FilterTextTerm(i), RegexOptions.None)
                ElseIf Filter.FilterTextLowerUpperCase = False Then
                    FilterTextMatch = FilterTextMatch Or Regex.IsMatch(Lst.Leistungstext, FilterTextTerm(i), RegexOptions.IgnoreCase)
                Else
                    FilterTextMatch = FilterTextMatch Or Regex.IsMatch(Lst.Leistungstext, FilterTextTerm(i), RegexOptions.None)
                End If
            Next

            FilterLstMatch = FilterLstMatch And FilterTextMatch
        End If

        'Filter 4: Firmenauswahl
        If Filter.FilterFirmaActiv Then
            ' Both the list and the name are wrapped in ";" so that only whole names match. For
            ' example, ";A-Bau;B-Bau;" contains ";B-Bau;" but not ";Bau;".
            FilterFirmaMatch = (";" & Filter.FilterFirmaSelection.CheckedNames & ";").Contains(";" & Lst.Baufirma & ";")
            FilterLstMatch = FilterLstMatch And FilterFirmaMatch
        End If

        'Filter 5: BAP-Vorgang auswahl
        If Filter.FilterBAPActiv And Lst.BAPVorgang <> "" And Filter.FilterBAPNone = False Then

            BAPSelectedNumbers = Filter.FilterBAPSelection.CheckedNumbers.Split(";"c)
            For i = 0 To UBound(BAPSelectedNumbers)
                FilterBAPMatch = FilterBAPMatch Or BAPSelectedNumbers(i) = Vrg
            Next

            FilterLstMatch = FilterLstMatch And FilterBAPMatch

        ElseIf Filter.FilterBAPActiv And Lst.BAPVorgang = "" And Filter.FilterBAPNone = False Then
            FilterLstMatch = FilterLstMatch And FilterBAPMatch

        End If

        ' When FilterBAPNone is set, the block above is skipped, so FilterBAPMatch stays false. As
        ' a result, only entries without a BAPVorgang pass, whatever FilterBAPActiv says.
        If Filter.FilterBAPNone And Lst.BAPVorgang = "" Then
            FilterLstMatch = FilterLstMatch And tmpResult
        ElseIf Filter.FilterBAPNone And Lst.BAPVorgang <> "" Then
            FilterLstMatch = FilterLstMatch And FilterBAPMatch
        End If

        'Filter 6: BHA-Auswahl
        If Filter.FilterBBActive Then
            FilterBHAMatch = False


            ' The loop keeps scanning after a match; what counts is only whether any selected
            ' disruption has a report of the same date that contains this entry's ID.
            For i = 1 To CentralDataStore.Behinderungen.AnzahlBehinderungen

                ' CheckedNumbers is a ";"-separated list; a disruption counts if its ID is one of
                ' its items. The entry passes when a selected disruption
                ' lists a report of the same date holding an entry with the same ID.
                If (";" & Filter.FilterBBSelection.CheckedNumbers & ";").Contains(";" & CentralDataStore.Behinderungen.BehinderungenDaten(i).ID.ToString & ";") Then

                    For b = 1 To CentralDataStore.Behinderungen.BehinderungenDaten(i).AnzahlBTB

                        If CentralDataStore.Behinderungen.BehinderungenDaten(i).BTB(b).Datum = Datum Then

                            For l = 1 To CentralDataStore.Behinderungen.BehinderungenDaten(i).BTB(b).BauleistungCount

                                If CentralDataStore.Behinderungen.BehinderungenDaten(i).BTB(b).Bauleistung(l).ID = Lst.ID Then
                                    FilterBHAMatch = True
                                End If
                            Next
                        End If
                    Next
                End If
            Next

            FilterLstMatch = FilterLstMatch And FilterBHAMatch
        End If


        Return FilterLstMatch
    End Function
    ''' <summary>
    ''' Rebuilds the whole grid on every call. It clears the rows, the bold calendar dates and the
    ''' firm list, then walks reports 1..AnzahlBTB and their entries 1..BauleistungCount, resolves
    ''' each entry's display texts and adds every entry that passes the filter. It is called from
    ''' Shown, from the filter button and from the full-path checkbox.
    ''' </summary>
    Private Sub LoadLeistungen()

        Dim BHA As String
        Dim BHANr As String
        Dim FilterRes As Boolean
        Dim Abschnitte() As String
        Dim FilterTotalRes As Boolean

        LoadData = True

        ' The firm list is rebuilt from passing rows only, so it names just the firms visible
        ' under the current filter.
        Filter.FilterFirmaList = ""

        Me.MonthCalendar_Lst.RemoveAllBoldedDates()

        Me.DataGridView_Abschnitte.Rows.Clear()
        ' Rows are not auto-sized while they are added; the sizing mode is restored only after the
        ' loop ends.
        Me.DataGridView_Abschnitte.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None

        ' The progress bar advances one step per report, not per entry.
        ProgressWindow.ProgressBarSettings(True, Bautagesberichte.AnzahlBTB, "Lade Bauleistungen...", Me.StatusStrip_Status, Me.ToolStripProgressBar_Progress, Me.ToolStripStatusLabel_Progress)

        MaxRowCount = 0

        For i = 1 To Bautagesberichte.AnzahlBTB Step 1

            ProgressWindow.ProgressBarRun(1, Me.StatusStrip_Status, Me.ToolStripProgressBar_Progress, Me.ToolStripStatusLabel_Progress, "Lade Bauleistungen...(" & i.ToString & "/" & Bautagesberichte.AnzahlBTB.ToString & ")")

            'bold calendar if data exists
            If Not Me.MonthCalendar_Lst.BoldedDates.Contains(Bautagesberichte.BTB(i).Datum) Then
                Me.MonthCalendar_Lst.AddBoldedDate(Bautagesberichte.BTB(i).Datum)
            End If

            For j = 1 To Bautagesberichte.BTB(i).BauleistungCount Step 1

                ' Counted before the filter runs, so this is the total shown after the "/" in the
                ' status label.
                MaxRowCount += 1

                Dim BAPVrgNeu As String
                BAPVrgNeu = ""


                ' Joins the labels of all of the entry's BAP Vorgänge with line breaks, using
                ' FullPath or BezUID as set by the checkbox; n = 1 starts the text. An entry
                ' without Vorgänge gets an empty label, which CellPainting marks red when BAPNr is
                ' not empty.
                For n = 1 To CInt(Bautagesberichte.BTB(i).Bauleistung(j).BAP.AnzahlVorgange) Step 1

                    If n = 1 And Me.CheckBox_FullBAPPath.Checked = True Then
                        BAPVrgNeu = Bautagesberichte.BTB(i).Bauleistung(j).BAP.Vorgange(n).FullPath
                    ElseIf n = 1 And Me.CheckBox_FullBAPPath.Checked = False Then
                        BAPVrgNeu = Bautagesberichte.BTB(i).Bauleistung(j).BAP.Vorgange(n).BezUID
                    ElseIf Me.CheckBox_FullBAPPath.Checked = True Then
                        BAPVrgNeu = BAPVrgNeu & vbNewLine & Bautagesberichte.BTB(i).Bauleistung(j).BAP.Vorgange(n).FullPath
                    ElseIf Me.CheckBox_FullBAPPath.Checked = False Then
                        BAPVrgNeu = BAPVrgNeu & vbNewLine & Bautagesberichte.BTB(i).Bauleistung(j).BAP.Vorgange(n).BezUID
                    End If


                Next


                'daten bauleistungen laden

                BHA = ""
                BHANr = ""
                ' -1 means no disruption was found. The search stops at the first disruption that
                ' has any report containing this entry's ID, and the second Exit For leaves the
                ' outer loop as well.
                Dim BHAIndex As Integer = "-1"

                For b = 1 To CentralDataStore.Behinderungen.AnzahlBehinderungen

                    For btb = 1 To CentralDataStore.Behinderungen.BehinderungenDaten(b).AnzahlBTB

                        If CentralDataStore.Behinderungen.BehinderungenDaten(b).BTB(btb).BauleistungCount > 0 Then

                            BHAIndex = Array.FindIndex(CentralDataStore.Behinderungen.BehinderungenDaten(b).BTB(btb).Bauleistung, Function(slst As CentralDataStore.BauleistungStruktur) slst.ID = Bautagesberichte.BTB(i).Bauleistung(j).ID)

                            If BHAIndex <> -1 Then

                                BHANr = CentralDataStore.Behinderungen.BehinderungenDaten(b).Nr
                                BHA = CentralDataStore.Behinderungen.BehinderungenDaten(b).BezKurz
                                Exit For
                            End If
                        End If
                    Next

                    If BHAIndex <> -1 Then
                        Exit For
                    End If

                Next


                'Abschnitte mit Trennung Bauleistungen
                Abschnitte = Split(Bautagesberichte.BTB(i).Bauleistung(j).BAPVorgang, ";")
                ' ANDed only once with FilterRes, so FilterTotalRes always equals FilterRes.
                FilterTotalRes = True
                FilterRes = False
                For a = 0 To UBound(Abschnitte)

                    'filtercheck

                    FilterRes = FilterRes Or CheckFilterBauleistung(Bautagesberichte.BTB(i).Datum, Bautagesberichte.BTB(i).Bauleistung(j), Abschnitte(a))


                Next
                FilterTotalRes = FilterTotalRes And FilterRes


                If FilterTotalRes Then
                    ' The first cell holds the key "entryID#reportIndex#entryIndex", which
                    ' SaveData, the merge handler and FindAndSelectRowByLstID parse. The week
                    ' number counts Monday as the first day and the first four-day week as week 1.
                    ' By position, column 5 is the Bauleistung text and column 6 the BAPVorgang;
                    ' the merge and Vorgang menu handlers address them by these numbers.
                    Me.DataGridView_Abschnitte.Rows.Add(Bautagesberichte.BTB(i).Bauleistung(j).ID.ToString & "#" & i.ToString & "#" & j.ToString, Bautagesberichte.BTB(i).Nr, DatePart(DateInterval.WeekOfYear, Bautagesberichte.BTB(i).Datum, FirstDayOfWeek.Monday, FirstWeekOfYear.FirstFourDays), Bautagesberichte.BTB(i).Datum.ToString("ddd dd.MM.yyyy"), Bautagesberichte.BTB(i).Bauleistung(j).Baufirma, Bautagesberichte.BTB(i).Bauleistung(j).Leistungstext, Bautagesberichte.BTB(i).Bauleistung(j).BAPVorgang, BAPVrgNeu, Bautagesberichte.BTB(i).Bauleistung(j).Vertrag, Bautagesberichte.BTB(i).Bauleistung(j).Nachtrag, Bautagesberichte.BTB(i).Bauleistung(j).Regie, Bautagesberichte.BTB(i).Bauleistung(j).Mangel, BHANr, BHA, Bautagesberichte.BTB(i).Bauleistung(j).Leistungsfaktor)

                    'Eintrag PNr, Firma
                    If Not (";" & Filter.FilterFirmaList).Contains(";" & Bautagesberichte.BTB(i).Bauleistung(j).Baufirma & ";") Then
                        Filter.FilterFirmaList = Filter.FilterFirmaList & Bautagesberichte.BTB(i).Bauleistung(j).Baufirma & ";"
                    End If

                End If

            Next

        Next

        'Korrektur Firmenlistend
        'kürzen um letzen ";"
        If Filter.FilterFirmaList <> "" Then
            ' Removes the trailing separator, so "A-Bau;B-Bau;" becomes "A-Bau;B-Bau".
            Filter.FilterFirmaList = Filter.FilterFirmaList.Substring(0, Filter.FilterFirmaList.Length - 1)
        End If


        ' The label shows "shown/total". Setting it fires the TextChanged handler, which sets the
        ' filter icon, the date bounds and the calendar range, so this must run after the rows are
        ' added.
        Me.ToolStripStatusLabel_CountRows.Text = DataGridView_Abschnitte.Rows.Count.ToString & "/" & MaxRowCount.ToString
        Call DGV_Columns_Visible()

        Me.LoadData = False
        ' Under Mono, AllCells sizes the rows so that their text is no longer drawn; there they keep their height.
        If Type.GetType("Mono.Runtime") Is Nothing Then Me.DataGridView_Abschnitte.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells


    End Sub

    ''' <summary>
    ''' Checkbox item i controls grid column i by position, so the list must not have more items
    ''' than the grid has columns. The grid is hidden while the loop runs and shown again once all
    ''' columns are set.
    ''' </summary>
    Private Sub DGV_Columns_Visible()

        Me.DataGridView_Abschnitte.Enabled = False

        Me.DataGridView_Abschnitte.Visible = False
        For i = 0 To CheckedListBox_Columns.Items.Count - 1
            Me.DataGridView_Abschnitte.Columns(i).Visible = CheckedListBox_Columns.GetItemChecked(i)
        Next
        Me.DataGridView_Abschnitte.Enabled = True
        Me.DataGridView_Abschnitte.Visible = True
    End Sub

    ''' <summary>
    ''' Saves the whole row, not only the edited cell, then rewrites the count label so the
    ''' TextChanged handler recomputes the date range.
    ''' </summary>
    Private Sub DataGridView_BauLeistung_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Abschnitte.CellEndEdit

        SaveData(e.RowIndex)
        Me.ToolStripStatusLabel_CountRows.Text = DataGridView_Abschnitte.Rows.Count.ToString & "/" & MaxRowCount.ToString

    End Sub

    ''' <summary>
    ''' Writes one grid row back in this order. It decodes the row key, reads ref_btb for the entry,
    ''' builds the entry from the cells and normalises BAPNr. It then relinks the disruption and
    ''' refreshes that disruption's report list, and rebuilds the BAPVrg text. Finally it updates
    ''' the in-memory entry, applies the disruption type rules to the flags, saves to the database
    ''' and reloads the report's entry list.
    ''' </summary>
    Private Sub SaveData(ByVal RowIndex As Integer)

        Dim BHANr As Integer
        Dim BHANrText As String
        Dim BHAIndex As Integer
        Dim Abschnitte() As String
        Dim HelpLst As CentralDataStore.BauleistungStruktur
        Dim BTBIndex As Integer
        Dim LstIndex As Integer
        Dim BTBListIndex As Integer
        Dim BHAIDValue As String

        'ID-Split

        Dim LstID As Integer

        Dim SplitStr() As String

        ' For example, "57#3#2" gives entry ID 57, report index 3 and entry position 2 in
        ' Bautagesberichte.
        SplitStr = Split(DataGridView_Abschnitte.Rows(RowIndex).Cells(0).Value, "#")

        LstID = SplitStr(0)
        BTBIndex = SplitStr(1)
        LstIndex = SplitStr(2)


        'Daten schreiben
        HelpLst = New CentralDataStore.BauleistungStruktur

        'Main Leistung
        BHAIDValue = DataBaseCenter.GetSingleDBFieldValue("select * from leistungen_ref where id=" & LstID.ToString, "ref_btb", -1)

        'baustellenfirma

        HelpLst.ID = LstID

        If DataGridView_Abschnitte.Rows(RowIndex).Cells("Firma").Value <> "" Then
            HelpLst.Baufirma = DataGridView_Abschnitte.Rows(RowIndex).Cells("Firma").Value
        End If
        HelpLst.Leistungstext = DataGridView_Abschnitte.Rows(RowIndex).Cells("Bauleistung").Value

        ' Cleared first, so other dialogs see an empty value when the row has no Vorgang.
        dlg_AuswBauleistung.CurrMSPLst.NewVrgUID = ""
        If DataGridView_Abschnitte.Rows(RowIndex).Cells("BAPNr").Value <> "" Then

            'Format geändert gem version 2.2.2 ; führt zu Problemen in der Excelverarbeitung
            'daher Umwandlung - Anpassung rückwärts

            HelpLst.BAPVorgang = DataGridView_Abschnitte.Rows(RowIndex).Cells("BAPNr").Value
            ' For example, "12+15" becomes "12;15". The cell is rewritten so the grid shows the
            ' stored form.
            HelpLst.BAPVorgang = HelpLst.BAPVorgang.Replace("+", ";")

            DataGridView_Abschnitte.Rows(RowIndex).Cells("BAPNr").Value = HelpLst.BAPVorgang

            dlg_AuswBauleistung.CurrMSPLst.NewVrgUID = HelpLst.BAPVorgang
        Else
            HelpLst.BAPVorgang = ""
        End If

        ' A VB string equals Nothing when it is empty as well, so this only guarantees a
        ' non-Nothing string.
        If HelpLst.BAPVorgang = Nothing Then
            HelpLst.BAPVorgang = ""
        End If

        HelpLst.Vertrag = DataGridView_Abschnitte.Rows(RowIndex).Cells("Vertrag").Value
        HelpLst.Nachtrag = DataGridView_Abschnitte.Rows(RowIndex).Cells("Nachtrag").Value
        HelpLst.Regie = DataGridView_Abschnitte.Rows(RowIndex).Cells("Regie").Value
        HelpLst.Mangel = DataGridView_Abschnitte.Rows(RowIndex).Cells("Mangel").Value
        HelpLst.Leistungsfaktor = 0

        ' An empty factor cell leaves the factor at 0.
        If DataGridView_Abschnitte.Rows(RowIndex).Cells("Leistungsfaktor").Value IsNot Nothing Then
            HelpLst.Leistungsfaktor = DataGridView_Abschnitte.Rows(RowIndex).Cells("Leistungsfaktor").Value
        End If

        'Gestörte Leistung ank checks

        If DataGridView_Abschnitte.Rows(RowIndex).Cells("BHANr").Value <> "" Then

            BHANrText = DataGridView_Abschnitte.Rows(RowIndex).Cells("BHANr").Value


            'Datenbanksave BTBBHA-Link Disable old Link

            DataBaseCenter.SaveOrRemoveBTBBHALink(BHAIDValue, BHANrText, False, LstID)

            'Datenbanksave BTBBHA-Link New Link

            DataBaseCenter.SaveOrRemoveBTBBHALink(BHAIDValue, BHANrText, True, -1)

            DataBaseCenter.SaveBHALstToBHA(HelpLst, BHANrText, BHAIDValue)


            'Update globale Liste

            BHAIndex = -1
            BHAIndex = Array.FindIndex(CentralDataStore.Behinderungen.BehinderungenDaten, Function(slst As CentralDataStore.BehinderungenBasisStruktur) slst.Nr = BHANrText)

            Dim ZwGestLst As CentralDataStore.BautagesberichteStruktur
            ZwGestLst.BTB = New CentralDataStore.BautagesberichtStruktur(10000) {}

            ZwGestLst = DataBaseCenter.GetBTBsForBHA(CentralDataStore.Behinderungen.BehinderungenDaten(BHAIndex).Nr)

            ' ReDim Preserve grows or shrinks the BTB array to j on each pass, so afterwards its
            ' upper bound equals AnzahlBTB. Slot 0 stays unused because indexing starts at 1.
            For j = 1 To ZwGestLst.AnzahlBTB
                ReDim Preserve CentralDataStore.Behinderungen.BehinderungenDaten(BHAIndex).BTB(j)
                CentralDataStore.Behinderungen.BehinderungenDaten(BHAIndex).AnzahlBTB = j
                CentralDataStore.Behinderungen.BehinderungenDaten(BHAIndex).BTB(j) = ZwGestLst.BTB(j)
            Next


        Else
            ' The cell was emptied during the edit, so the disruption captured in CellBeginEdit is
            ' unlinked and its report list is reloaded. If the cell was empty both before and
            ' after the edit, nothing happens.
            If BeforeEditBBLst <> "" Then


                'Datenbanksave BTBBHA-Link Disable old Link

                DataBaseCenter.SaveOrRemoveBTBBHALink(BHAIDValue, BeforeEditBBLst, False, -1)


                'Update globale Liste

                BHAIndex = -1
                BHAIndex = Array.FindIndex(CentralDataStore.Behinderungen.BehinderungenDaten, Function(slst As CentralDataStore.BehinderungenBasisStruktur) slst.Nr = BeforeEditBBLst)

                Dim ZwGestLst As CentralDataStore.BautagesberichteStruktur
                ZwGestLst.BTB = New CentralDataStore.BautagesberichtStruktur(10000) {}

                ZwGestLst = DataBaseCenter.GetBTBsForBHA(CentralDataStore.Behinderungen.BehinderungenDaten(BHAIndex).Nr)

                ' The count is set before the loop, so a disruption with no reports left ends at
                ' zero even though the loop then does nothing.
                CentralDataStore.Behinderungen.BehinderungenDaten(BHAIndex).AnzahlBTB = ZwGestLst.AnzahlBTB
                For j = 1 To ZwGestLst.AnzahlBTB
                    ReDim Preserve CentralDataStore.Behinderungen.BehinderungenDaten(BHAIndex).BTB(j)
                    CentralDataStore.Behinderungen.BehinderungenDaten(BHAIndex).AnzahlBTB = j
                    CentralDataStore.Behinderungen.BehinderungenDaten(BHAIndex).BTB(j) = ZwGestLst.BTB(j)
                Next

            End If

        End If


        ' Rebuilt from the global Bauablauf Vorgänge by UID, with one line per piece; for example,
        ' "12;15" gives two lines. UIDs that are not found add nothing, which CellPainting shows
        ' as a red row if no label results.
        DataGridView_Abschnitte.Rows(RowIndex).Cells("BAPVrg").Value = ""
        Abschnitte = Split(HelpLst.BAPVorgang, ";")
        If HelpLst.BAPVorgang <> "" Then


            For n = 0 To UBound(Abschnitte)

                BTBListIndex = Array.FindIndex(CentralDataStore.Bauablauf.Vorgange, Function(slst As CentralDataStore.BauablaufVorgangeStruktur) slst.UID = Abschnitte(n))

                If BTBListIndex <> -1 Then


                    If n = 0 And Me.CheckBox_FullBAPPath.Checked = True Then
                        DataGridView_Abschnitte.Rows(RowIndex).Cells("BAPVrg").Value = CentralDataStore.Bauablauf.Vorgange(BTBListIndex).FullPath
                    ElseIf n = 0 And Me.CheckBox_FullBAPPath.Checked = False Then
                        DataGridView_Abschnitte.Rows(RowIndex).Cells("BAPVrg").Value = CentralDataStore.Bauablauf.Vorgange(BTBListIndex).BezUID
                    ElseIf Me.CheckBox_FullBAPPath.Checked = True Then
                        DataGridView_Abschnitte.Rows(RowIndex).Cells("BAPVrg").Value += vbNewLine & CentralDataStore.Bauablauf.Vorgange(BTBListIndex).FullPath
                    ElseIf Me.CheckBox_FullBAPPath.Checked = False Then
                        DataGridView_Abschnitte.Rows(RowIndex).Cells("BAPVrg").Value += vbNewLine & CentralDataStore.Bauablauf.Vorgange(BTBListIndex).BezUID
                    End If


                End If
            Next
        End If

        'globale liste einträge updaten
        Bautagesberichte.BTB(BTBIndex).Bauleistung(LstIndex).Baufirma = HelpLst.Baufirma
        Bautagesberichte.BTB(BTBIndex).Bauleistung(LstIndex).Leistungstext = HelpLst.Leistungstext
        Bautagesberichte.BTB(BTBIndex).Bauleistung(LstIndex).BAPVorgang = HelpLst.BAPVorgang

        Bautagesberichte.BTB(BTBIndex).Bauleistung(LstIndex).Vertrag = HelpLst.Vertrag
        Bautagesberichte.BTB(BTBIndex).Bauleistung(LstIndex).Nachtrag = HelpLst.Nachtrag
        Bautagesberichte.BTB(BTBIndex).Bauleistung(LstIndex).Regie = HelpLst.Regie
        Bautagesberichte.BTB(BTBIndex).Bauleistung(LstIndex).Mangel = HelpLst.Mangel
        Bautagesberichte.BTB(BTBIndex).Bauleistung(LstIndex).Leistungsfaktor = HelpLst.Leistungsfaktor

        ' BHANr is an Integer, so the cell text is converted to a number before the disruption
        ' lookup.
        If DataGridView_Abschnitte.Rows(RowIndex).Cells("BHANr").Value <> "" Then

            BHANr = DataGridView_Abschnitte.Rows(RowIndex).Cells("BHANr").Value
            BHAIndex = Array.FindIndex(CentralDataStore.Behinderungen.BehinderungenDaten, Function(slst As CentralDataStore.BehinderungenBasisStruktur) slst.Nr = BHANr)

            If BHAIndex <> -1 Then

                DataGridView_Abschnitte.Rows(RowIndex).Cells("BHA").Value = CentralDataStore.Behinderungen.BehinderungenDaten(BHAIndex).BezKurz

                ' A disruption of type "Nachtrag" forces the flags to Nachtrag only and the factor
                ' to 100. Disruptions of other types leave the flags as they were in the cells.
                If CentralDataStore.Behinderungen.BehinderungenDaten(BHAIndex).Typ = "Nachtrag" Then

                    HelpLst.Vertrag = False
                    HelpLst.Nachtrag = True
                    HelpLst.Mangel = False
                    HelpLst.Regie = False
                    HelpLst.Leistungsfaktor = 100

                End If

            End If

        Else

            ' Without a disruption, Nachtrag and the factor are cleared, and Vertrag is set when
            ' neither Regie nor Mangel is set. For example, an entry with only Nachtrag becomes
            ' Vertrag, so it keeps at least one kind.
            DataGridView_Abschnitte.Rows(RowIndex).Cells("BHA").Value = ""
            HelpLst.Nachtrag = False
            HelpLst.Leistungsfaktor = 0
            If HelpLst.Regie = False And HelpLst.Mangel = False Then HelpLst.Vertrag = True

        End If


        ' The enforced flags are written back so the grid matches what gets saved.
        DataGridView_Abschnitte.Rows(RowIndex).Cells("Vertrag").Value = HelpLst.Vertrag
        DataGridView_Abschnitte.Rows(RowIndex).Cells("Nachtrag").Value = HelpLst.Nachtrag
        DataGridView_Abschnitte.Rows(RowIndex).Cells("Regie").Value = HelpLst.Regie
        DataGridView_Abschnitte.Rows(RowIndex).Cells("Mangel").Value = HelpLst.Mangel
        DataGridView_Abschnitte.Rows(RowIndex).Cells("Leistungsfaktor").Value = HelpLst.Leistungsfaktor

        ' The save comes first so that the reloaded entry list for this report holds the enforced
        ' flags and the new Vorgang.
        DataBaseCenter.SaveLeistungToBTB(BHAIDValue, HelpLst, LstID)
        Bautagesberichte.BTB(BTBIndex).Bauleistung = CentralDataStore.GetBauleistungForBTB(BHAIDValue)

        'aktualisiere BAP
        If dlg_BAPEditor.Visible Then
            ' Refreshes the open BAP editor at this report's date so it reflects the change.
            dlg_BAPEditor.RefreshByExtern(Bautagesberichte.BTB(BTBIndex).Datum)
        End If
    End Sub

    Private Sub Button_BAP_Click(sender As Object, e As EventArgs) Handles Button_BAP.Click

        dlg_BAPEditor.Init()

    End Sub

    ''' <summary>
    ''' Publishes the first selected row's date and Vorgang through CurrMSPLst, then moves the BAP
    ''' editor and the calendar to that date.
    ''' </summary>
    Private Sub DataGridView_BauLeistung_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView_Abschnitte.SelectionChanged
        If DataGridView_Abschnitte.SelectedRows.Count > 0 Then
            If DataGridView_Abschnitte.Rows.Count > 0 Then

                Dim RowIndexSelBegin As Integer

                RowIndexSelBegin = DataGridView_Abschnitte.SelectedRows(0).Cells("BTBNr").RowIndex

                'current leistung in struktur für editierbaz globlal einstellen
                Dim Datum As DateTime


                Datum = DataGridView_Abschnitte.Rows(RowIndexSelBegin).Cells("Datum").Value

                ' If BAPNr is empty, holds several UIDs or matches no Vorgang, the conversion or
                ' index access throws. The empty Catch then leaves all of CurrMSPLst unchanged,
                ' including Datum.
                Try
                    Dim VrgID As Integer

                    VrgID = DataGridView_Abschnitte.Rows(RowIndexSelBegin).Cells("BAPNr").Value

                    Dim VrgIndex As Integer = "-1"
                    VrgIndex = Array.FindIndex(CentralDataStore.Bauablauf.Vorgange, Function(slst As CentralDataStore.BauablaufVorgangeStruktur) slst.UID = VrgID)
                    VrgID = CentralDataStore.Bauablauf.Vorgange(VrgIndex).Index


                    CurrMSPLst.Datum = Datum
                    ' Display form: "BezUIDNr [FullPath]".
                    CurrMSPLst.Vrg = CentralDataStore.Bauablauf.Vorgange(VrgIndex).BezUIDNr & " [" & CentralDataStore.Bauablauf.Vorgange(VrgIndex).FullPath & "]"
                    CurrMSPLst.VrgUID = CentralDataStore.Bauablauf.Vorgange(VrgIndex).UID

                Catch ex As Exception


                End Try


                If dlg_BAPEditor.Visible Then
                    dlg_BAPEditor.RefreshByExtern(Datum)
                End If


                'MonthCalendar en-Bereich und Datum
                If Datum >= Me.MonthCalendar_Lst.MinDate And Datum <= Me.MonthCalendar_Lst.MaxDate Then
                    MonthCalendar_Lst.SetDate(Datum)
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' For example, "40/40" shows the plain filter icon and "12/40" the green one, which indicates
    ''' that rows are filtered out.
    ''' </summary>
    Private Sub ToolStripStatusLabel_CountRows_TextChanged(sender As Object, e As EventArgs) Handles ToolStripStatusLabel_CountRows.TextChanged
        Dim counts() As String

        counts = Split(ToolStripStatusLabel_CountRows.Text, "/")

        If counts(0) = counts(1) Then
            ToolStripStatusLabel_CountRows.Image = My.Resources.filter
        Else
            ToolStripStatusLabel_CountRows.Image = My.Resources.filter_green
        End If

        'get min/max Datum for Filter gültigkeitsbereich - sinnvoll - offen change datum
        If DataGridView_Abschnitte.Rows.Count > 0 Then

            ' The date bounds become the earliest and latest dates of the visible rows. The filter
            ' dialog therefore receives this range as its start when it is opened next.
            Filter.FilterDateMin = DataGridView_Abschnitte.Rows.Cast(Of DataGridViewRow)().Where(Function(row) row.Cells.Item("Datum").FormattedValue.ToString() <> String.Empty).[Select](Function(row) Convert.ToDateTime(row.Cells.Item("Datum").FormattedValue)).Min().ToShortDateString()
            Filter.FilterDateMax = DataGridView_Abschnitte.Rows.Cast(Of DataGridViewRow)().Where(Function(row) row.Cells.Item("Datum").FormattedValue.ToString() <> String.Empty).[Select](Function(row) Convert.ToDateTime(row.Cells.Item("Datum").FormattedValue)).Max().ToShortDateString()

            ' The range is widened first because MonthCalendar throws when MinDate would exceed
            ' MaxDate. Without this, moving to a later range would fail while setting MinDate.
            MonthCalendar_Lst.MinDate = "01.01.1900"
            MonthCalendar_Lst.MaxDate = "01.01.3000"
            MonthCalendar_Lst.MinDate = Filter.FilterDateMin
            MonthCalendar_Lst.MaxDate = Filter.FilterDateMax

        End If

        ' Each filter label is enabled only while its filter flag is set, so the status bar shows
        ' which filters apply.
        Me.ToolStripStatusLabel_FilterCalendar.Enabled = Filter.FilterDateAktiv
        Me.ToolStripStatusLabel_FilterVertrag.Enabled = Filter.FilterLstArtVertrag
        Me.ToolStripStatusLabel_FilterNachtrag.Enabled = Filter.FilterLstArtNachtrag
        Me.ToolStripStatusLabel_FilterRegie.Enabled = Filter.FilterLstArtRegie
        Me.ToolStripStatusLabel_FilterMangel.Enabled = Filter.FilterLstArtMangel
        Me.ToolStripStatusLabel_FilterLstOhne.Enabled = Filter.FilterLstArtNone
        Me.ToolStripStatusLabel_FilterSchlagwort.Enabled = Filter.FilterTextAktiv
        Me.ToolStripStatusLabel_FilterFirma.Enabled = Filter.FilterFirmaActiv
        Me.ToolStripStatusLabel_FilterBAP.Enabled = Filter.FilterBAPActiv
        Me.ToolStripStatusLabel_FilterBHA.Enabled = Filter.FilterBBActive
        Me.ToolStripStatusLabel_FilterSort.Enabled = Filter.SortDataActiv


    End Sub

    Private Sub Button_ExportCSV_Click(sender As Object, e As EventArgs) Handles Button_ExportCSV.Click

        ' Checks the total, not the visible rows, so an entirely filtered-out grid still exports
        ' the header line.
        If MaxRowCount > 0 Then ExportToCSV()

    End Sub
    ''' <summary>
    ''' Exports only the rows currently in the grid, semicolon-separated. A row whose BAPNr lists
    ''' several UIDs becomes one line per UID, with that Vorgang's Name.
    ''' </summary>
    Private Sub ExportToCSV()


        Dim Lst As String
        Dim Datum As String
        Dim BTBNr As String
        Dim BAPNr As String
        Dim BAPVrg As String
        Dim BHANr As String
        Dim BHA As String
        Dim Firma As String
        Dim Vertrag As String
        Dim Nachtrag As String
        Dim Regie As String
        Dim Mangel As String
        Dim Leistungsfaktor As String
        Dim ID As String

        'StatusDeklaration
        ProgressWindow.ProgressBarSettings(True, DataGridView_Abschnitte.Rows.Count, "Daten zusammenstellen...", Me.StatusStrip_Status, Me.ToolStripProgressBar_Progress, Me.ToolStripStatusLabel_Progress)

        Dim TextCSV As String

        'Titel
        TextCSV = "UID;BTB-Nr.;Datum;Firma;Bauleistung;BAP-UID.;BAP-Vrg.;Vertrag;Nachtrag;Regie;Mangel;BAS-Nr.;BAS;ML"

        For i = 0 To Me.DataGridView_Abschnitte.Rows.Count - 1

            ID = Me.DataGridView_Abschnitte.Rows(i).Cells(0).Value
            BTBNr = Me.DataGridView_Abschnitte.Rows(i).Cells("BTBNr").Value
            Datum = Me.DataGridView_Abschnitte.Rows(i).Cells("Datum").Value
            Firma = Me.DataGridView_Abschnitte.Rows(i).Cells("Firma").Value
            Lst = Me.DataGridView_Abschnitte.Rows(i).Cells("Bauleistung").Value
            ' Semicolons become commas and line breaks become spaces, so the text neither splits
            ' fields nor lines.
            Lst = Lst.Replace(";", ",")
            Lst = Lst.Replace(vbNewLine, " ")
            Lst = Lst.Replace(vbCr, " ")
            Lst = Lst.Replace(vbLf, " ")
            Vertrag = Me.DataGridView_Abschnitte.Rows(i).Cells("Vertrag").Value
            Nachtrag = Me.DataGridView_Abschnitte.Rows(i).Cells("Nachtrag").Value
            Regie = Me.DataGridView_Abschnitte.Rows(i).Cells("Regie").Value
            Mangel = Me.DataGridView_Abschnitte.Rows(i).Cells("Mangel").Value
            BHANr = Me.DataGridView_Abschnitte.Rows(i).Cells("BHANr").Value
            BHA = Me.DataGridView_Abschnitte.Rows(i).Cells("BHA").Value
            Leistungsfaktor = Me.DataGridView_Abschnitte.Rows(i).Cells("Leistungsfaktor").Value
            BAPVrg = ""

            ' "-1" is treated like an empty BAPNr. For example, "12;15" writes two lines that
            ' differ only in the UID and Vorgang name columns, and a UID that matches no Vorgang
            ' gets an empty name.
            If Me.DataGridView_Abschnitte.Rows(i).Cells("BAPNr").Value <> "" AndAlso Me.DataGridView_Abschnitte.Rows(i).Cells("BAPNr").Value <> "-1" Then
                BAPNr = Me.DataGridView_Abschnitte.Rows(i).Cells("BAPNr").Value
                BAPVrg = Me.DataGridView_Abschnitte.Rows(i).Cells("BAPVrg").Value

                Dim BAPNrList() As String
                BAPNrList = Split(BAPNr, ";")
                For j = 0 To UBound(BAPNrList)
                    Dim BTBListIndex As Integer
                    BTBListIndex = Array.FindIndex(CentralDataStore.Bauablauf.Vorgange, Function(slst As CentralDataStore.BauablaufVorgangeStruktur) slst.UID = BAPNrList(j))
                    Dim VorgangVoll As String = ""
                    If BTBListIndex <> -1 Then VorgangVoll = CentralDataStore.Bauablauf.Vorgange(BTBListIndex).Name
                    VorgangVoll = VorgangVoll.Replace(";", ",")
                    TextCSV += vbCrLf & ID & ";" & BTBNr & ";" & Datum & ";" & Firma & ";" & Lst & ";" & BAPNrList(j) & ";" & VorgangVoll & ";" & Vertrag & ";" & Nachtrag & ";" & Regie & ";" & Mangel & ";" & BHANr & ";" & BHA & ";" & Leistungsfaktor
                Next

            Else
                ' Without a Vorgang, the UID field is left empty and BAPVrg is still "" here.
                TextCSV += vbCrLf & ID & ";" & BTBNr & ";" & Datum & ";" & Firma & ";" & Lst & ";" & ";" & BAPVrg & ";" & Vertrag & ";" & Nachtrag & ";" & Regie & ";" & Mangel & ";" & BHANr & ";" & BHA & ";" & Leistungsfaktor

            End If

            'StatusUpdate
            ProgressWindow.ProgressBarRun(1, Me.StatusStrip_Status, Me.ToolStripProgressBar_Progress, Me.ToolStripStatusLabel_Progress, "Daten zusammenstellen...(" & i.ToString & "/" & (Me.DataGridView_Abschnitte.Rows.Count - 1).ToString & ")")

            'test cancel
            If i > 15 And CentralDataStore.SoftwareStatus.DemoRun Then
                ' In demo mode the loop stops after the row with index 16 has been added, so at
                ' most 17 data rows are written, followed by the demo text.
                ProgressWindow.AbbortBarRun(Me.StatusStrip_Status, Me.ToolStripProgressBar_Progress, Me.ToolStripStatusLabel_Progress)
                TextCSV += vbCrLf & CentralDataStore.SoftwareStatus.DemoText
                Exit For
            End If

        Next


        ' If the dialog is cancelled, the assembled text is discarded. On OK, WriteAllText
        ' overwrites the file using the system default encoding.
        If Me.SaveFileDialog_CSV.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim TextBox_Helper As New System.Windows.Forms.TextBox
            TextBox_Helper.Multiline = True
            TextBox_Helper.Text = TextCSV
            My.Computer.FileSystem.WriteAllText(SaveFileDialog_CSV.FileName, TextBox_Helper.Text, False, System.Text.Encoding.Default)
        End If


    End Sub


    ''' <summary>
    ''' Captures the row's BHANr and BAPNr before the edit takes effect, so SaveData can unlink a
    ''' disruption number that was removed. CStr turns an empty cell into "".
    ''' </summary>
    Private Sub DataGridView_BauLeistung_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DataGridView_Abschnitte.CellBeginEdit

        Dim LstIndex As Integer = e.RowIndex

        'Gestörte Leistung ank checks
        BeforeEditBBLst = ""
        CurrMSPLst.ChangeDatum = DataGridView_Abschnitte.Rows(LstIndex).Cells("Datum").Value

        If Not System.DBNull.Value.Equals(DataGridView_Abschnitte.Rows(LstIndex).Cells("BHANr").Value) Then

            BeforeEditBBLst = CStr(DataGridView_Abschnitte.Rows(LstIndex).Cells("BHANr").Value)

        End If

        If Not System.DBNull.Value.Equals(DataGridView_Abschnitte.Rows(LstIndex).Cells("BAPNr").Value) Then

            CurrMSPLst.PriorVrgUID = CStr(DataGridView_Abschnitte.Rows(LstIndex).Cells("BAPNr").Value)
            CurrMSPLst.NewVrgUID = CurrMSPLst.PriorVrgUID

        End If

    End Sub

    ''' <summary>
    ''' markiert die Tabelleneinträge mit der übergebenen Leistungs-ID rot und zeigt deren Datum im BAP an
    ''' </summary>
    ''' <param name="LstID">ID der Bauleistung</param>
    Public Sub FindAndSelectRowByLstID(ByVal LstID As String)

        ' Resets the default text colour to black, then colours every row red whose key before the
        ' first "#" equals LstID, and scrolls to each match, so the last match ends up in view.
        Dim VrgUID As Integer

        'Alle Zeilen zunächst auf schwarze Schrif farbe setzen und mom. Markierte zeile in rot.
        Me.DataGridView_Abschnitte.RowsDefaultCellStyle.ForeColor = Drawing.Color.Black

        For Each row As DataGridViewRow In Me.DataGridView_Abschnitte.Rows
            ' InStr is 1-based, so for "57#3#2" it returns 3 and Substring(0, 2) yields "57".
            If row.Cells(0).Value.ToString.Substring(0, InStr(row.Cells(0).Value.ToString, "#") - 1).Equals(LstID) Then


                row.DefaultCellStyle.ForeColor = Drawing.Color.Red
                Me.DataGridView_Abschnitte.FirstDisplayedScrollingRowIndex = row.Index

                VrgUID = 0
                Try
                    ' A BAPNr that is empty or lists several UIDs fails the conversion, and VrgUID
                    ' stays 0.
                    VrgUID = CInt(row.Cells("BAPNr").Value)
                Catch ex As Exception

                End Try

                Dim VrgIndex As Integer = "-1"
                Dim VrgId As Integer = 0
                VrgIndex = Array.FindIndex(CentralDataStore.Bauablauf.Vorgange, Function(slst As CentralDataStore.BauablaufVorgangeStruktur) slst.UID = VrgUID)
                VrgId = CentralDataStore.Bauablauf.Vorgange(VrgIndex).Index

                'Anzeige Datum in Linie
                dlg_BAP.ShowDateLine(row.Cells("Datum").Value, VrgId)

            End If
        Next



    End Sub

    ''' <summary>
    ''' setzt die Schrift rot für Tabelleneinträge gem. übergebenem Datum und Vorgang, alle anderen schwarz
    ''' </summary>
    ''' <param name="Datum">des Bautagesberichtes im Format dd.MM.yyyy</param>
    ''' <param name="Vrg">UID des Vorganges</param>
    Public Sub SelectRowsByAttributs(ByVal Datum As String, Optional ByVal Vrg As String = Nothing)

        ' A row turns red when its date, formatted as dd.MM.yyyy, equals Datum and Vrg occurs
        ' anywhere in BAPNr, ignoring case. Because this is a substring test, Vrg "1" also matches
        ' "12;15". If Vrg is omitted, InStr returns 1 for any non-empty BAPNr, so every row of
        ' that date with a Vorgang turns red.
        For Each row As DataGridViewRow In Me.DataGridView_Abschnitte.Rows

            Dim RowDatum As String
            Dim RowBAPNr As String
            Dim CheckDatum As Boolean
            Dim CheckBAPVrg As Boolean

            RowDatum = CDate(row.Cells("Datum").Value).ToString("dd.MM.yyyy")
            If row.Cells("BAPNr").Value <> Nothing Then
                RowBAPNr = CStr(row.Cells("BAPNr").Value)
            End If

            CheckDatum = RowDatum = Datum
            CheckBAPVrg = InStr(CStr(row.Cells("BAPNr").Value), Vrg, CompareMethod.Text) > 0

            If CheckDatum And CheckBAPVrg Then
                row.DefaultCellStyle.ForeColor = Drawing.Color.Red
                Me.DataGridView_Abschnitte.FirstDisplayedScrollingRowIndex = row.Index
            Else
                row.DefaultCellStyle.ForeColor = Drawing.Color.Black
            End If

        Next
    End Sub

    Private Sub dlg_AuswBauleistung_Load(sender As Object, e As EventArgs) Handles Me.Load


    End Sub
    Private Sub Button_Filter_Click(sender As Object, e As EventArgs) Handles Button_Filter.Click

        ' The filter dialog opens only when there is data, and its returned settings replace
        ' Filter. The grid is reloaded and an open dlg_BAP is re-initialised with the same filter
        ' so both show the same subset.
        If MaxRowCount > 0 Then Filter = dlg_AuswBauleistungFilter.Init(Filter)
        ProgressWindow.ProgressBarSettings(True, 2, "Filter anwenden...", Me.StatusStrip_Status, Me.ToolStripProgressBar_Progress, Me.ToolStripStatusLabel_Progress)
        ProgressWindow.ProgressBarRun(1, Me.StatusStrip_Status, Me.ToolStripProgressBar_Progress, Me.ToolStripStatusLabel_Progress, "")
        LoadLeistungen()
        'wenn BAP aktiv ist oder auftauchen kann refresh aufrufen
        If dlg_BAP.Visible Then
            dlg_BAP.Init(Bautagesberichte, Behinderungen, True, Filter)
        End If
        ProgressWindow.ProgressBarRun(1, Me.StatusStrip_Status, Me.ToolStripProgressBar_Progress, Me.ToolStripStatusLabel_Progress, "")
    End Sub


    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click

        ' Closing raises FormClosed, which clears AuswertungLstActive for the other dialogs.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Selects and scrolls to only the first row whose date equals the clicked calendar day.
    ''' </summary>
    Private Sub MonthCalendar_Lst_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar_Lst.DateSelected
        Dim CalDate As Date

        CalDate = MonthCalendar_Lst.SelectionStart

        For i = 0 To DataGridView_Abschnitte.Rows.Count - 1


            If DataGridView_Abschnitte.Rows(i).Cells("Datum").Value = CalDate Then

                DataGridView_Abschnitte.Rows(i).Selected = True
                'ScrollToo
                DataGridView_Abschnitte.FirstDisplayedScrollingRowIndex = DataGridView_Abschnitte.Rows(i).Index
                Exit For

            End If

        Next

    End Sub

    ''' <summary>
    ''' Takes the first selected cell in column 6, the BAPVorgang by position, and offers its UIDs
    ''' as the preselection in the tree picker. It writes the choice back and saves that row.
    ''' </summary>
    Private Sub VorgangAuswählenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VorgangAuswählenToolStripMenuItem.Click

        Dim selArgs As dlg_SelectFromTreeview.CheckedTreeViewData_Struktur
        Dim selectedvrguid As String
        Dim TmpResult As dlg_SelectFromTreeview.CheckedTreeViewData_Struktur


        If DataGridView_Abschnitte.SelectedCells.Count > 0 Then

            For i = 0 To DataGridView_Abschnitte.SelectedCells.Count - 1

                If DataGridView_Abschnitte.SelectedCells(i).ColumnIndex = 6 Then

                    selectedvrguid = DataGridView_Abschnitte.SelectedCells(i).Value.ToString
                    selArgs.CheckedNumbers = selectedvrguid


                    TmpResult = dlg_SelectFromTreeview.GetCheckedCheckedNodes(CentralDataStore.LoadBauablaufplanToTreeViewForShowOrActive(False, True), selArgs, True)

                    ' A VB string equals Nothing when it is empty, so both a cancel and an empty
                    ' choice leave the cell unchanged.
                    If TmpResult.CheckedNumbers = Nothing Then
                        Exit For
                    End If

                    DataGridView_Abschnitte.SelectedCells(i).Value = TmpResult.CheckedNumbers
                    Call SaveData(DataGridView_Abschnitte.SelectedCells(i).RowIndex)
                    Me.ToolStripStatusLabel_CountRows.Text = DataGridView_Abschnitte.Rows.Count.ToString & "/" & MaxRowCount.ToString
                    Exit For
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Recomputes each row's colours whenever one of its cells is painted, with this precedence:
    ''' red background when BAPNr is set but no label resolved, pink for disruptions, light blue for
    ''' Mangel, otherwise white. The text is red when no BAP Vorgang is assigned. The pink, blue and
    ''' red-text rules apply only while their checkboxes are checked.
    ''' </summary>
    Private Sub DataGridView_Abschnitte_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView_Abschnitte.CellPainting

        'Einfärben
        'BAP-Nr. ohne Vorgang - rot
        'Gestörte Leistung - rosa
        'Mangelbeseitigung - hellblau
        'Keine BAP-Zuordnung - rote Schrift
        If e.RowIndex > -1 And Not LoadData Then
            Dim Gestört As Boolean = False
            Dim ModeZuord As Boolean = False
            Dim BAPZuord As Boolean = False
            Dim KeineBauleistung As Boolean = False

            'color help Zuordnung und bauleistung
            Gestört = DataGridView_Abschnitte.Rows(e.RowIndex).Cells("BHANr").Value <> ""
            ' Rows with Nachtrag or Regie count as disrupted even without a disruption number.
            Gestört = Gestört Or (DataGridView_Abschnitte.Rows(e.RowIndex).Cells("Nachtrag").Value = True Or DataGridView_Abschnitte.Rows(e.RowIndex).Cells("Regie").Value = True)
            ModeZuord = False
            KeineBauleistung = False

            BAPZuord = DataGridView_Abschnitte.Rows(e.RowIndex).Cells("BAPNr").Value <> ""
            KeineBauleistung = DataGridView_Abschnitte.Rows(e.RowIndex).Cells("BAPVrg").Value = ""
            ModeZuord = DataGridView_Abschnitte.Rows(e.RowIndex).Cells("Mangel").Value = True

            If BAPZuord And KeineBauleistung Then
                DataGridView_Abschnitte.Rows(e.RowIndex).DefaultCellStyle.BackColor = Drawing.Color.Red
            ElseIf Gestört And CheckBox_MarkGestLst.Checked Then
                DataGridView_Abschnitte.Rows(e.RowIndex).DefaultCellStyle.BackColor = Drawing.Color.LightPink
            ElseIf ModeZuord And CheckBox_MarkMangel.Checked Then
                DataGridView_Abschnitte.Rows(e.RowIndex).DefaultCellStyle.BackColor = Drawing.Color.LightBlue
            Else
                DataGridView_Abschnitte.Rows(e.RowIndex).DefaultCellStyle.BackColor = Drawing.Color.White
            End If

            If Not BAPZuord And CheckBox_MarkBAP.Checked Then
                DataGridView_Abschnitte.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Drawing.Color.Red
            Else
                DataGridView_Abschnitte.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Drawing.Color.Black
            End If
        End If
    End Sub

    Private Sub dlg_AuswBauleistung_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        CurrMSPLst.AuswertungLstActive = False
    End Sub

    Private Sub CheckBox_MarkGestLst_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_MarkGestLst.CheckedChanged, CheckBox_MarkMangel.CheckedChanged, CheckBox_MarkBAP.CheckedChanged
        ' Repainting runs CellPainting again, so the colours follow the checkboxes at once.
        Me.DataGridView_Abschnitte.Refresh()
    End Sub

    Private Sub CheckBox_FullBAPPath_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_FullBAPPath.CheckedChanged
        ' A reload is needed because the Vorgang labels are built in LoadLeistungen from FullPath
        ' or BezUID.
        LoadLeistungen()
    End Sub

    Private Sub CheckedListBox_Columns_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckedListBox_Columns.MouseUp
        ' Runs on mouse release only, so toggling an item with the keyboard does not update the
        ' columns.
        Call DGV_Columns_Visible()
    End Sub

    Private Sub DataGridView_Abschnitte_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DataGridView_Abschnitte.ColumnWidthChanged
        If LoadData Then Exit Sub

    End Sub

    ''' <summary>
    ''' Appends the next grid row's Bauleistung text to the selected row's text and saves the
    ''' selected row. It then deletes the next entry's leistungen_ref row from the database and
    ''' removes it from the grid. "Next" means grid order, so under a filter or sort the two rows
    ''' may come from different reports.
    ''' </summary>
    Private Sub MitNachstehendemEintragZusammenfassenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MitNachstehendemEintragZusammenfassenToolStripMenuItem.Click

        Dim SplitStr() As String
        Dim selIndex As Integer
        Dim LstID As Integer
        Dim VrgID As Integer
        Dim BTBIndex As Integer
        Dim ZweiteLstID As Integer
        Dim ZweiteVrgID As Integer
        Dim NewValue As String
        Dim ZweiteBTBIndex As Integer


        If DataGridView_Abschnitte.SelectedRows.Count = 0 Then Exit Sub

        selIndex = DataGridView_Abschnitte.SelectedRows(0).Index

        ' Does nothing when the last row is selected, because there is no next row.
        If selIndex + 1 >= DataGridView_Abschnitte.Rows.Count Then Exit Sub

        SplitStr = Split(DataGridView_Abschnitte.Rows(selIndex).Cells(0).Value, "#")
        LstID = SplitStr(0)
        BTBIndex = SplitStr(1)
        VrgID = SplitStr(2)

        SplitStr = Split(DataGridView_Abschnitte.Rows(selIndex + 1).Cells(0).Value, "#")
        ZweiteLstID = SplitStr(0)
        ZweiteBTBIndex = SplitStr(1)
        ZweiteVrgID = SplitStr(2)

        ' For example, "Schalung" and "Decke" become "Schalung Decke".
        NewValue = DataGridView_Abschnitte.Rows(selIndex).Cells(5).Value + " " + DataGridView_Abschnitte.Rows(selIndex + 1).Cells(5).Value

        DataGridView_Abschnitte.Rows(selIndex).Cells(5).Value = NewValue
        SaveData(selIndex)

        ' Deleted only after SaveData, so the merged text is stored before the second entry
        ' disappears.
        DataBaseCenter.DeleteDataByKey("leistungen_ref", "id", ZweiteLstID, "", False)

        DataGridView_Abschnitte.Rows.RemoveAt(selIndex + 1)

    End Sub
End Class
