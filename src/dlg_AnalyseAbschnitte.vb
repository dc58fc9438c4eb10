' Divides the project period covered by active disruptions and daily construction reports into
' consecutive day ranges (sections), each keyed by the set of disruptions active on its days, and
' lists them in two grids: one row per section and one row per event (a disruption's activity or
' an activity reported as running in the section). BuildAbschnitte drives this. It walks day by
' day and closes a section when the key changes or when a successor of a disruption activity first
' appears in the reports. It then adds overlapping reported activities through CheckForRunningLst
' and hands the section's activity index range to dlg_BAP. Behinderungen and Bautagesberichte must
' first be loaded from CentralDataStore by Init or InitFromBauSim, and the shared Abschnitte keeps
' the result for callers. The save buttons export both grids as ';'-separated text, and clicking a
' section row shows it again in dlg_BAP.
Partial Public Class dlg_AnalyseAbschnitte
    ''' <summary>
    ''' Result of the last BuildAbschnitte run, kept Shared so InitFromBauSim can return it;
    ''' sections live at indexes 1..AnzahlAbschnitte and index 0 is left unused.
    ''' </summary>
    Public Shared Abschnitte As Abschnitte_Struktur
    ''' <summary>
    ''' Copied in from CentralDataStore by Init or InitFromBauSim; BuildAbschnitte and
    ''' CheckForRunningLst read these fields, so one of those must run before the Abschnitte button
    ''' is used.
    ''' </summary>
    Private Bautagesberichte As BautagesberichteStruktur
    Private Behinderungen As BehinderungenStruktur

    ''' <summary>
    ''' Count plus 1-based array; once the first section is registered, BuildAbschnitte keeps the
    ''' array's upper bound equal to AnzahlAbschnitte.
    ''' </summary>
    <Serializable> Public Structure Abschnitte_Struktur
        Public AnzahlAbschnitte As Integer
        Public Abschnitt() As Abschnitt_Struktur
    End Structure
    ''' <summary>
    ''' One day range of the analysis. BuildAbschnitte fills Nr, Name, Anfang, Ende and Storung (the
    ''' disruptions active on those days), and CheckForRunningLst fills IstVorgange with reported
    ''' activities that overlap the range and are not activities of those disruptions.
    ''' </summary>
    <Serializable> Public Structure Abschnitt_Struktur
        Public Nr As Integer
        Public Name As String
        Public Anfang As Date
        Public Ende As Date
        Public BAPFileName As String
        Public Typ As String
        Public Storung As BehinderungenStruktur
        Public IstVorgange As BauablaufplanStruktur
        Public SelectedToSimulate As Boolean
        Public HasBeenSimulated As Boolean
        Public Results As ResultsStruktur
        Public ResultText As String
        Public Solln_1 As Solln_1_Struktur
        Public Anlagenverzeichnis As AnlagenStruktur
        Public Simulationsloops As BAPCleaning_Struktur
        Public StorVrgOnFinalTrack As Boolean
        Public FinalTrackName As String
    End Structure
    <Serializable> Structure AnlagenStruktur
        Public Anzahl As Integer
        Public Anlagen() As AnlagenVerzeichnisStruktur
    End Structure
    <Serializable> Structure AnlagenVerzeichnisStruktur
        Public Bez As String
        Public WordRef As String
        Public NameForPrint As String
        Public NameForText As String
        Public MSPViewName As String
    End Structure
    <Serializable> Structure ResultsStruktur
        Public Anzahl As Integer
        Public FinalVrgDatumOriginAnfang As Date
        Public FinalVrgDatumBeforeAnfang As Date
        Public FinalVrgDatumAfterAnfang As Date
        Public FinalVrgDatumCurrVerschiebung As Double
        Public FinalVrgDatumTTLVerschiebung As Double
        Public FinalVrgDatumCurrVerschiebungBereinung As Date
        Public FinalVrgDatumTTLVerschiebungBereinigung As Double
        Public FinalVrgDatumTTLVerschiebungStörungen As Double
        Public FinalVrgDatumTTLVerschiebungOhneStörungen As Double
        Public MSPNumber1KumStor As Double
        Public MSPNumber2CurrStor As Double
        Public MSPNumber3FinbalKumStor As Double
        Public MSPNumber4FinalCurrStor As Double
        Public Auswirkungen() As StorListStruktur
    End Structure
    <Serializable> Structure Solln_1_Struktur
        Public Anzahl As Integer
        Public Vorgange() As Solln_1_Vrg_Struktur
    End Structure
    <Serializable> Structure Solln_1_Vrg_Struktur
        Public UID As Integer
        Public Anfang As Date
        Public Ende As Date
    End Structure
    <Serializable> Structure BAPCleaning_Struktur
        Public AnzahlLoops As Integer
        Public Loops() As CleaningLoops_Struktur
    End Structure
    <Serializable> Structure CleaningLoops_Struktur
        Public Soll0Date As Date
        Public AbweichungToSoll0Date As Double
        Public Solln_1 As Date
        Public AbweichungToSolln_1 As Double
        Public Solln As Date
        Public AbweichungToSolln As Double
        Public SollnCleaned As Date
        Public AbweichungToSollnCleaned As Double
        Public AnzahlVrgMitStörungen As Integer
        Public AuswirkungenVrgMitStörungen() As AuswirkungenVrgStörungen
        Public VrgAusgewertet As List(Of String)
        Public StorAusgewertet As List(Of String)
        Public BAPCleanedFileName As String
    End Structure

    <Serializable> Structure AuswirkungenVrgStörungen
        Public AnzahlStörungen As Integer
        Public Störungen() As StörungenInVorgängen
        Public StorDauerImVorgang As Double
        Public StorDauerImBapToFinal As Double
        Public VrgUID As Integer
        Public VrgName As String
        Public IndexListInIstAblauf As Integer
        Public IndexStartInIstAblauf As Integer
        Public IndexEndeInIstAblauf As Integer
    End Structure

    <Serializable> Structure StörungenInVorgängen
        Public StorUID As Integer
        Public StorName As String
        Public StorDauer As Double
        Public StorDauerToFinal As Double
        Public StorOnFinalTrack As Boolean
    End Structure

    ''' <summary>
    ''' Loads the central disruption and daily-report data into this instance, then shows the form;
    ''' the grids stay empty until the Abschnitte button runs BuildAbschnitte.
    ''' </summary>
    Public Sub Init()

        Behinderungen = CentralDataStore.Behinderungen
        Bautagesberichte = CentralDataStore.Bautagesberichte

        Me.Show()

    End Sub

    ''' <summary>
    ''' Rebuilds both grids and Abschnitte from the data loaded by Init.
    ''' </summary>
    Private Sub Button_Abschnitte_Click(sender As Object, e As EventArgs) Handles Button_Abschnitte.Click
        BuildAbschnitte()
    End Sub

    ''' <summary>
    ''' Shared entry point that works on the default form instance (the class name used as a value).
    ''' It loads that instance's data, shows it, builds synchronously and returns the shared
    ''' Abschnitte. Because the form is shown first, the grids fill on a visible form.
    ''' </summary>
    Public Shared Function InitFromBauSim() As dlg_AnalyseAbschnitte.Abschnitte_Struktur
        dlg_AnalyseAbschnitte.Behinderungen = CentralDataStore.Behinderungen
        dlg_AnalyseAbschnitte.Bautagesberichte = CentralDataStore.Bautagesberichte

        dlg_AnalyseAbschnitte.Show()
        dlg_AnalyseAbschnitte.BuildAbschnitte()
        InitFromBauSim = Abschnitte
    End Function

    ''' <summary>
    ''' Closes the default form instance that InitFromBauSim opened.
    ''' </summary>
    Public Shared Sub RemoteClose()
        dlg_AnalyseAbschnitte.Close()
    End Sub

    ''' <summary>
    ''' Returns the earliest first-report date, not before CheckDatum, among the successors of every
    ''' activity of every disruption, active or not; 01.01.3000 means none. Example: with CheckDatum
    ''' on the 8th and successors first reported on the 5th and 12th, the 5th is skipped and the
    ''' 12th is returned. A successor that was never reported yields the sentinel itself, which is
    ''' never smaller than the running value, so it changes nothing.
    ''' </summary>
    Private Function GetNextBHANachfolger(CheckDatum As Date, BHAs As BehinderungenStruktur) As Date
        GetNextBHANachfolger = CDate("01.01.3000")

        For iBHA = 1 To BHAs.AnzahlBehinderungen
            Dim bha As BehinderungenBasisStruktur = BHAs.BehinderungenDaten(iBHA)
            For iVrg = 1 To bha.BAP.AnzahlVorgange
                Dim VrgNachfolger As String = bha.BAP.Vorgange(iVrg).NachfolgerUID
                ' Successor lists are ';'-separated link codes that GetLinkTyp resolves to
                ' activity UIDs; RemoveEmptyEntries means a trailing or doubled ';' adds no
                ' lookup.
                Dim FNachfolgerUIDArray() As String = VrgNachfolger.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
                For [iN] = 0 To UBound(FNachfolgerUIDArray)
                    Dim VrgUID As Integer = CentralBauablauf.GetLinkTyp(FNachfolgerUIDArray([iN])).Vrg
                    Dim NewDate As Date = GetIstMinDateOfVrgByUID(VrgUID)
                    If NewDate < GetNextBHANachfolger And NewDate >= CheckDatum Then
                        GetNextBHANachfolger = NewDate
                    End If
                Next

            Next
        Next
    End Function
    ''' <summary>
    ''' Returns the Datum of the first report, in array order, whose Bauleistung activity plans list
    ''' the UID, or 01.01.3000 when none does; this is the earliest date only if the reports are
    ''' stored in date order. The Found flag unwinds all three loops after the first hit.
    ''' </summary>
    Private Function GetIstMinDateOfVrgByUID(VrgUID As Integer) As Date
        GetIstMinDateOfVrgByUID = CDate("01.01.3000")
        Dim Found As Boolean = False
        For iBTB = 1 To CentralDataStore.Bautagesberichte.AnzahlBTB
            For iB = 1 To CentralDataStore.Bautagesberichte.BTB(iBTB).BauleistungCount
                For iV = 1 To CentralDataStore.Bautagesberichte.BTB(iBTB).Bauleistung(iB).BAP.AnzahlVorgange
                    If CentralDataStore.Bautagesberichte.BTB(iBTB).Bauleistung(iB).BAP.Vorgange(iV).UID = VrgUID Then
                        GetIstMinDateOfVrgByUID = CentralDataStore.Bautagesberichte.BTB(iBTB).Datum
                        Found = True
                        Exit For
                    End If
                Next
                If Found = True Then Exit For
            Next
            If Found = True Then Exit For
        Next
    End Function

    ''' <summary>
    ''' Walks each day from the earliest to the latest relevant date. FileName is that day's key:
    ''' the ';'-joined IDs of the disruptions active that day, or '-1' when none is. Each pass
    ''' opens, extends or closes a section. A closing pass usually leaves DatumPos unchanged, so
    ''' that day is evaluated again.
    ''' </summary>
    Public Sub BuildAbschnitte()
        DataGridView_Abschnitte.Rows.Clear()
        DataGridView_Ereignisse.Rows.Clear()

        ' The range bounds start at opposite sentinels; with no usable disruption or report,
        ' FirstDate stays after LastDate, the day loop never runs and Abschnitte ends with zero
        ' sections.
        Dim FirstDate As Date = CDate("01.01.3000")
        Dim LastDate As Date = CDate("01.01.1900")

        ' Only active disruptions that carry at least one activity widen the range.
        For iBHA = 1 To Behinderungen.AnzahlBehinderungen
            If Behinderungen.BehinderungenDaten(iBHA).BAP.AnzahlVorgange > 0 Then
                If Behinderungen.BehinderungenDaten(iBHA).Anfang < FirstDate And Behinderungen.BehinderungenDaten(iBHA).Aktiv = True Then
                    FirstDate = Behinderungen.BehinderungenDaten(iBHA).Anfang
                End If
                If Behinderungen.BehinderungenDaten(iBHA).Ende > LastDate And Behinderungen.BehinderungenDaten(iBHA).Aktiv = True Then
                    LastDate = Behinderungen.BehinderungenDaten(iBHA).Ende
                End If
            End If
        Next iBHA
        ' Reports widen the range only through Bauleistung entries with a non-empty BAPVorgang.
        For iBTB = 1 To Bautagesberichte.AnzahlBTB
            If Bautagesberichte.BTB(iBTB).BauleistungCount > 0 Then
                For iBL = 0 To Bautagesberichte.BTB(iBTB).BauleistungCount
                    If Bautagesberichte.BTB(iBTB).Datum < FirstDate And Bautagesberichte.BTB(iBTB).Bauleistung(iBL).BAPVorgang <> "" Then
                        FirstDate = Bautagesberichte.BTB(iBTB).Datum
                    End If
                    If Bautagesberichte.BTB(iBTB).Datum > LastDate And Bautagesberichte.BTB(iBTB).Bauleistung(iBL).BAPVorgang <> "" Then
                        LastDate = Bautagesberichte.BTB(iBTB).Datum
                    End If
                Next
            End If
        Next

        Dim DatumPos As Date = FirstDate
        ' '?' marks that no section is open; otherwise this holds the key of the open section.
        Dim OldBHANewBhaUID As String = "?"

        ' The count restarts at zero; the first ReDim Preserve that registers a section trims this
        ' 1000-slot array.
        ReDim Abschnitte.Abschnitt(1000)
        Abschnitte.AnzahlAbschnitte = 0

        ' Scratch value: its element 1 is rebuilt each day and copied into Abschnitte when a
        ' section opens.
        Dim Neu As New Abschnitte_Struktur
        Neu.AnzahlAbschnitte = 0

        Dim lastDay As Boolean = False
        Do While DatumPos <= LastDate
            ' On LastDate, DatumPos moves only in a pass that closes a section holding that day,
            ' so the loop can end only after the final section is closed.
            lastDay = (DatumPos = LastDate)
            Dim FileName As String = ""
            Dim AktBHANewBhaUID As String = ""
            ' Recomputed each day from DatumPos, so it is the first successor start on or after
            ' the current day.
            Dim nextBHANewBhaDate As Date = GetNextBHANachfolger(DatumPos, Behinderungen)

            ' Collects, in array order, each active disruption whose Anfang..Ende covers DatumPos
            ' (both ends inclusive). The first match builds a fresh Neu.Abschnitt(1) and later
            ' matches are appended, so FileName becomes e.g. '4;9' for disruptions 4 and 9.
            For iBHA = 1 To Behinderungen.AnzahlBehinderungen
                Dim bhaActive As Boolean = Behinderungen.BehinderungenDaten(iBHA).Aktiv
                Dim bhaStartsVorDatumPos As Boolean = DatumPos >= Behinderungen.BehinderungenDaten(iBHA).Anfang
                Dim bhaEndsNachDatumPos As Boolean = DatumPos <= Behinderungen.BehinderungenDaten(iBHA).Ende

                Dim NextBHANewBhaUIDDateIsBigger As Boolean = True
                ' Before a section is open, and in the section without disruptions, the successor
                ' limit does not apply.
                If OldBHANewBhaUID <> "?" And OldBHANewBhaUID <> "-1" Then
                    ' Example: section '12' is open and a successor is first reported on day 10.
                    ' Day 10 then matches nothing, and key '-1' closes '12' with Ende on day 9.
                    ' The re-run of day 10, with no successor limit, opens a new '12' section
                    ' starting on day 10.
                    NextBHANewBhaUIDDateIsBigger = DatumPos < nextBHANewBhaDate
                End If

                If bhaActive = True And bhaStartsVorDatumPos = True And bhaEndsNachDatumPos = True And NextBHANewBhaUIDDateIsBigger Then
                    Dim bha As BehinderungenBasisStruktur = Behinderungen.BehinderungenDaten(iBHA)
                    If AktBHANewBhaUID = "" Then
                        ' ReDim yields a fresh default element, so nothing from earlier days
                        ' carries over; Nr here is provisional and is replaced when the section is
                        ' registered.
                        ReDim Neu.Abschnitt(2)
                        Neu.Abschnitt(1).Nr = Neu.AnzahlAbschnitte
                        ' Starts at 1 because the element is new; BehinderungenDaten is 1-based
                        ' like the other arrays here.
                        Neu.Abschnitt(1).Storung.AnzahlBehinderungen += 1
                        ReDim Neu.Abschnitt(1).Storung.BehinderungenDaten(Neu.Abschnitt(1).Storung.AnzahlBehinderungen)
                        AktBHANewBhaUID = Behinderungen.BehinderungenDaten(iBHA).Typ & " - " & Behinderungen.BehinderungenDaten(iBHA).BezKurz
                        FileName = Behinderungen.BehinderungenDaten(iBHA).ID.ToString
                        Neu.Abschnitt(1).Storung.BehinderungenDaten(Neu.Abschnitt(1).Storung.AnzahlBehinderungen) = Behinderungen.BehinderungenDaten(iBHA)
                        ' Name is provisional; it is replaced by a numbered list when the section
                        ' is closed and listed.
                        Neu.Abschnitt(1).Name = AktBHANewBhaUID
                    Else
                        Neu.Abschnitt(1).Storung.AnzahlBehinderungen += 1
                        ReDim Preserve Neu.Abschnitt(1).Storung.BehinderungenDaten(Neu.Abschnitt(1).Storung.AnzahlBehinderungen)
                        AktBHANewBhaUID = AktBHANewBhaUID & " - " & Behinderungen.BehinderungenDaten(iBHA).Typ & " - " & Behinderungen.BehinderungenDaten(iBHA).BezKurz
                        FileName = FileName & ";" & Behinderungen.BehinderungenDaten(iBHA).ID.ToString
                        Neu.Abschnitt(1).Name &= "-" & AktBHANewBhaUID
                        Neu.Abschnitt(1).Storung.BehinderungenDaten(Neu.Abschnitt(1).Storung.AnzahlBehinderungen) = Behinderungen.BehinderungenDaten(iBHA)
                    End If

                End If
            Next

            If AktBHANewBhaUID = "?" Or AktBHANewBhaUID = "" Then
                ' No disruption is active on this day. The fresh element without disruptions is
                ' keyed '-1', so the days between disruptions form their own sections, which are
                ' kept only if CheckForRunningLst finds activities in them.
                ReDim Neu.Abschnitt(2)
                Neu.Abschnitt(1).Storung.AnzahlBehinderungen = 0
                Neu.Abschnitt(1).Name = "Bauausfürung"
                AktBHANewBhaUID = "Bauausführung"
                FileName = "-1"
            End If

            ' First day of a section: it is registered with Anfang = Ende = DatumPos and numbered
            ' with the new count, then the day is consumed; the last day is left to the closing
            ' branch.
            If OldBHANewBhaUID = "?" And FileName <> "" Then 'erster Abschnitt
                Neu.Abschnitt(1).Anfang = DatumPos
                Neu.Abschnitt(1).Ende = DatumPos
                Abschnitte.AnzahlAbschnitte += 1
                ReDim Preserve Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte)
                Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte) = Neu.Abschnitt(1)
                ' Nr comes from the running count, replacing the provisional value copied from
                ' Neu.
                Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Nr = Abschnitte.AnzahlAbschnitte

                OldBHANewBhaUID = FileName
                If lastDay = False Then DatumPos = DatumPos.AddDays(1)
            ElseIf OldBHANewBhaUID = FileName And lastDay = False Then 'aktuell gültigen Abschnitt verlängern
                ' Same key as the open section: Ende moves forward one day at a time and so tracks
                ' the last day evaluated with that key.
                Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Ende = DatumPos
                DatumPos = DatumPos.AddDays(1)
            ElseIf FileName <> "" Or lastDay = True Then 'Neuer Abschnitt

                ' The running section takes the last day when it has the same key or was opened on
                ' it; otherwise the last day gets a section of its own in the next passes.
                Dim TakesLastDay As Boolean = lastDay And (OldBHANewBhaUID = FileName Or Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Anfang = DatumPos)
                If TakesLastDay = True Then
                    Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Ende = DatumPos
                End If

                ' Zero-pads the section number to four digits, e.g. 7 becomes '0007'; numbers of
                ' 10000 or more stay unpadded. This string identifies the section in both grids
                ' and in dlg_BAP.
                Dim AbschnittsNr As String = Abschnitte.AnzahlAbschnitte.ToString
                Do Until AbschnittsNr.Length >= 4
                    AbschnittsNr = "0" & AbschnittsNr
                Loop
                ' Adds the activities reported within Anfang..Ende that are not activities of its
                ' disruptions; as a side effect, this rewrites Ist_Anfang and Ist_Ende in
                ' CentralDataStore.Bauablauf.
                Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte) = CheckForRunningLst(Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte))
                ' A section with neither disruptions nor reported activities is dropped below, and
                ' the next section reuses its number.
                If Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Storung.AnzahlBehinderungen > 0 Or Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).IstVorgange.AnzahlVorgange > 0 Then

                    ' Section row cells: 0 number, 1 start, 2 end, 3 numbered description, 4
                    ' disruption count, 5 activity count, 6 and 7 the first and last event rows
                    ' filled below.
                    DataGridView_Abschnitte.Rows.Add(New Object() {AbschnittsNr})
                    DataGridView_Abschnitte.Rows(DataGridView_Abschnitte.Rows.Count - 1).Cells(1).Value = Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Anfang.ToShortDateString
                    DataGridView_Abschnitte.Rows(DataGridView_Abschnitte.Rows.Count - 1).Cells(2).Value = Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Ende.ToShortDateString
                    Dim NeueTxtStörer As String = ""
                    Dim [iS] As Integer = 0
                    ' Disruptions are numbered first, and iS keeps the last number, so activity
                    ' numbers continue the sequence.
                    For iBhaCount = 1 To Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Storung.AnzahlBehinderungen
                        If NeueTxtStörer = "" Then
                            NeueTxtStörer = "(" & iBhaCount.ToString & ") BAS: " & Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Storung.BehinderungenDaten(iBhaCount).BezKurz 'BHA
                        Else
                            NeueTxtStörer = NeueTxtStörer & " / (" & iBhaCount.ToString & ") BAS: " & Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Storung.BehinderungenDaten(iBhaCount).BezKurz 'BHA
                        End If
                        [iS] = iBhaCount
                    Next

                    For iVorg = 1 To Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).IstVorgange.AnzahlVorgange
                        If NeueTxtStörer = "" Then
                            ' + binds tighter than &, so the number is added before concatenation:
                            ' with two disruptions, the first activity reads '(3) Vrg: ...'.
                            NeueTxtStörer = "(" & [iS] + iVorg & ") Vrg: " & Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).IstVorgange.Vorgange(iVorg).Name
                        Else
                            NeueTxtStörer = NeueTxtStörer & " / (" & [iS] + iVorg & ") Vrg: " & Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).IstVorgange.Vorgange(iVorg).Name
                        End If
                    Next
                    Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Name = NeueTxtStörer
                    DataGridView_Abschnitte.Rows(DataGridView_Abschnitte.Rows.Count - 1).Cells(3).Value = Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Name
                    DataGridView_Abschnitte.Rows(DataGridView_Abschnitte.Rows.Count - 1).Cells(4).Value = Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Storung.AnzahlBehinderungen.ToString
                    DataGridView_Abschnitte.Rows(DataGridView_Abschnitte.Rows.Count - 1).Cells(5).Value = Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).IstVorgange.AnzahlVorgange.ToString
                    DataGridView_Abschnitte.FirstDisplayedScrollingRowIndex = DataGridView_Abschnitte.Rows.Count - 1

                    ' iZvonP drops to the first event row this section adds; it stays 100000 and
                    ' goes into cell 6 when the section adds no event row, e.g. its disruptions
                    ' carry no activities and no running activities were found.
                    Dim iZvonP As Integer = 100000
                    Dim iZBis As Integer = 0
                    'Störer
                    For iBhaCount = 1 To Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Storung.AnzahlBehinderungen
                        For iVrgCount = 1 To Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Storung.BehinderungenDaten(iBhaCount).BAP.AnzahlVorgange

                            ' A disruption activity already listed for this section (shared by two
                            ' of its disruptions) is not repeated; the disruption's name is
                            ' appended to that row's text cells instead.
                            Dim ZEile As Integer = GetBHA_VrgInUseRowIndex(AbschnittsNr, Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Storung.BehinderungenDaten(iBhaCount).BAP.Vorgange(iVrgCount).UID.ToString)
                            If ZEile <> -1 Then
                                Dim txtStörer As String = CStr(DataGridView_Ereignisse.Rows(ZEile).Cells(6).Value)
                                Dim a As String = "BAS: " & Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Storung.BehinderungenDaten(iBhaCount).BezKurz
                                Dim newStr As String = txtStörer & " / " & a
                                DataGridView_Ereignisse.Rows(ZEile).Cells(6).Value = newStr

                                Dim txtStörerTxt As String = CStr(DataGridView_Ereignisse.Rows(ZEile).Cells(7).Value)
                                a = Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Storung.BehinderungenDaten(iBhaCount).BezKurz
                                Dim newStrTxt As String = txtStörerTxt & " / " & a
                                DataGridView_Ereignisse.Rows(ZEile).Cells(7).Value = newStrTxt
                            Else
                                '********************EREIGNISSE*********************
                                DataGridView_Ereignisse.Rows.Add(New Object() {""})
                                ' Cell 0 holds the row's own index, which the section row's cells
                                ' 6 and 7 refer to.
                                DataGridView_Ereignisse.Rows(DataGridView_Ereignisse.Rows.Count - 1).Cells(0).Value = DataGridView_Ereignisse.Rows.Count - 1
                                If DataGridView_Ereignisse.Rows.Count - 1 < iZvonP Then
                                    iZvonP = DataGridView_Ereignisse.Rows.Count - 1
                                End If
                                DataGridView_Ereignisse.Rows(DataGridView_Ereignisse.Rows.Count - 1).Cells(1).Value = AbschnittsNr
                                DataGridView_Ereignisse.Rows(DataGridView_Ereignisse.Rows.Count - 1).Cells(2).Value = Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Anfang.ToShortDateString
                                DataGridView_Ereignisse.Rows(DataGridView_Ereignisse.Rows.Count - 1).Cells(3).Value = Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Ende.ToShortDateString
                                ' Event row cells: 1 section number, 2 and 3 section dates, 4 the
                                ' disruption Nr in brackets (the activity UID for activity rows),
                                ' 5 activity UID, 6 prefixed text, 7 plain text.
                                DataGridView_Ereignisse.Rows(DataGridView_Ereignisse.Rows.Count - 1).Cells(4).Value = "[" & Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Storung.BehinderungenDaten(iBhaCount).Nr.ToString & "]"
                                DataGridView_Ereignisse.Rows(DataGridView_Ereignisse.Rows.Count - 1).Cells(5).Value = Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Storung.BehinderungenDaten(iBhaCount).BAP.Vorgange(iVrgCount).UID.ToString
                                DataGridView_Ereignisse.Rows(DataGridView_Ereignisse.Rows.Count - 1).Cells(6).Value = "BAS: " & Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Storung.BehinderungenDaten(iBhaCount).BezKurz
                                DataGridView_Ereignisse.Rows(DataGridView_Ereignisse.Rows.Count - 1).Cells(7).Value = Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Storung.BehinderungenDaten(iBhaCount).BezKurz
                            End If

                        Next
                    Next
                    'Vorgänge
                    For iVrg = 1 To Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).IstVorgange.AnzahlVorgange
                        DataGridView_Ereignisse.Rows.Add(New Object() {""})
                        DataGridView_Ereignisse.Rows(DataGridView_Ereignisse.Rows.Count - 1).Cells(0).Value = DataGridView_Ereignisse.Rows.Count - 1
                        If DataGridView_Ereignisse.Rows.Count - 1 < iZvonP Then
                            iZvonP = DataGridView_Ereignisse.Rows.Count - 1
                        End If
                        DataGridView_Ereignisse.Rows(DataGridView_Ereignisse.Rows.Count - 1).Cells(1).Value = AbschnittsNr
                        DataGridView_Ereignisse.Rows(DataGridView_Ereignisse.Rows.Count - 1).Cells(2).Value = Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Anfang.ToShortDateString
                        DataGridView_Ereignisse.Rows(DataGridView_Ereignisse.Rows.Count - 1).Cells(3).Value = Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Ende.ToShortDateString
                        DataGridView_Ereignisse.Rows(DataGridView_Ereignisse.Rows.Count - 1).Cells(4).Value = Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).IstVorgange.Vorgange(iVrg).UID.ToString
                        DataGridView_Ereignisse.Rows(DataGridView_Ereignisse.Rows.Count - 1).Cells(5).Value = Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).IstVorgange.Vorgange(iVrg).UID.ToString
                        DataGridView_Ereignisse.Rows(DataGridView_Ereignisse.Rows.Count - 1).Cells(6).Value = "Vrg: " & Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).IstVorgange.Vorgange(iVrg).Name
                        DataGridView_Ereignisse.Rows(DataGridView_Ereignisse.Rows.Count - 1).Cells(7).Value = Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).IstVorgange.Vorgange(iVrg).Name

                    Next
                    ' The last event row overall, which is this section's last row because rows
                    ' are appended in section order.
                    iZBis = DataGridView_Ereignisse.Rows.Count - 1
                    DataGridView_Abschnitte.Rows(DataGridView_Abschnitte.Rows.Count - 1).Cells(6).Value = iZvonP
                    DataGridView_Abschnitte.Rows(DataGridView_Abschnitte.Rows.Count - 1).Cells(7).Value = iZBis

                    DataGridView_Ereignisse.FirstDisplayedScrollingRowIndex = DataGridView_Ereignisse.Rows.Count - 1

                    ' Shows the new section in dlg_BAP, passing the section count as Anzahl.
                    ShowAbschnitteInBAP(AbschnittsNr, Abschnitte.AnzahlAbschnitte, NeueTxtStörer, Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Anfang, Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte).Ende)

                Else 'Abschnitt nicht aufnehmen
                    ' Dropped: the count goes back and the array shrinks, so the next section
                    ' reuses this slot and number.
                    Abschnitte.AnzahlAbschnitte -= 1
                    ReDim Preserve Abschnitte.Abschnitt(Abschnitte.AnzahlAbschnitte)

                End If

                ' Resetting to "?" makes the next pass take the first-section branch. Unless the
                ' closed section took the last day, DatumPos has not moved, so the new section
                ' starts on the day that ended the old one.
                If TakesLastDay = True Then DatumPos = DatumPos.AddDays(1)
                OldBHANewBhaUID = "?"
            Else
                ' Reached only when FileName is empty on a day before LastDate; the day is skipped
                ' without touching any section.
                DatumPos = DatumPos.AddDays(1)
            End If

        Loop

    End Sub
    ''' <summary>
    ''' Linear search for the first event row of section LfdNr (cell 1) with activity UID VrgID
    ''' (cell 5); returns -1 when none matches. Both cells are compared as strings, so the caller
    ''' must pass the padded section number.
    ''' </summary>
    Private Function GetBHA_VrgInUseRowIndex(LfdNr As String, VrgID As String) As Integer

        Dim i As Integer = -1
        For iRow = 0 To DataGridView_Ereignisse.Rows.Count - 1
            Dim stand As Boolean = DataGridView_Ereignisse.Rows(iRow).Cells(1).Value.ToString.Equals(LfdNr)
            Dim pi As Boolean = DataGridView_Ereignisse.Rows(iRow).Cells(5).Value.ToString.Equals(VrgID)
            If stand = True And pi = True Then
                i = iRow
                Exit For
            End If

        Next iRow
        GetBHA_VrgInUseRowIndex = i
    End Function

    ''' <summary>
    ''' Returns a copy of Abschnitt whose IstVorgange is extended by each reported activity of
    ''' CentralDataStore.Bauablauf whose first-to-last report span overlaps Anfang..Ende and which
    ''' is not an activity of the section's disruptions. Abschnitt is a structure passed ByVal, so
    ''' the caller must store the returned value.
    ''' </summary>
    Private Function CheckForRunningLst(Abschnitt As Abschnitt_Struktur) As Abschnitt_Struktur
        'Störungen, Errignisse hier einfügen

        Dim Ausgewertet As New List(Of String)
        ' The list holds UIDs as strings, and this placeholder matches no string formed from an
        ' Integer UID.
        Ausgewertet.Add("Dummy")
        For ibhaCount = 1 To Abschnitt.Storung.AnzahlBehinderungen
            For iVrgCount = 1 To Abschnitt.Storung.BehinderungenDaten(ibhaCount).BAP.AnzahlVorgange
                Ausgewertet.Add(Abschnitt.Storung.BehinderungenDaten(ibhaCount).BAP.Vorgange(iVrgCount).UID.ToString)
            Next
        Next

        'Vorgänge zwischen BaustartFinal und BauEndeFinal die nicht schon als Störer berücksichtigt wurden

        'Eerst die Istdaten einlesen
        For ivrg = 1 To CentralDataStore.Bauablauf.AnzahlVorgange
            ' Ist dates are reset to opposite sentinels and recomputed from all reports on every
            ' call, so they follow the reports as they stand when the call runs.
            CentralDataStore.Bauablauf.Vorgange(ivrg).Ist_Anfang = CDate("01.01.3000")
            CentralDataStore.Bauablauf.Vorgange(ivrg).Ist_Ende = CDate("01.01.1900")
        Next

        For iBTB = 1 To Bautagesberichte.AnzahlBTB
            Dim DatumDES_BTB As Date = Bautagesberichte.BTB(iBTB).Datum
            'Vorgebbare BTB
            For iBL = 1 To Bautagesberichte.BTB(iBTB).BauleistungCount
                For iVrg = 1 To Bautagesberichte.BTB(iBTB).Bauleistung(iBL).BAP.AnzahlVorgange
                    ' Ist_Anfang becomes the earliest and Ist_Ende the latest report date that
                    ' lists the activity; min and max run on OLE Automation doubles and are
                    ' converted back to Date.
                    Dim indix As Integer = CentralBauablauf.GetVrgIndexByUID(Bautagesberichte.BTB(iBTB).Bauleistung(iBL).BAP.Vorgange(iVrg).UID, CentralDataStore.Bauablauf)
                    CentralDataStore.Bauablauf.Vorgange(indix).Ist_Anfang = DateTime.FromOADate(Math.Min(DatumDES_BTB.ToOADate, CentralDataStore.Bauablauf.Vorgange(indix).Ist_Anfang.ToOADate))
                    CentralDataStore.Bauablauf.Vorgange(indix).Ist_Ende = DateTime.FromOADate(Math.Max(DatumDES_BTB.ToOADate, CentralDataStore.Bauablauf.Vorgange(indix).Ist_Ende.ToOADate))
                Next
            Next
        Next


        'Nun check welche Vorgänge im Abschnitt laufen aber keine Störer sind 


        Dim tmpAusgewertet As New List(Of String)


        For iVrg = 1 To CentralDataStore.Bauablauf.AnzahlVorgange
            Dim VrgIstanfang As Date = CentralDataStore.Bauablauf.Vorgange(iVrg).Ist_Anfang
            Dim VrgIstende As Date = CentralDataStore.Bauablauf.Vorgange(iVrg).Ist_Ende

            'FT => Nicht ausgewertet
            If VrgIstanfang <> CDate("01.01.3000") And VrgIstende <> CDate("01.01.1900") Then
                'Läuft im Bearbeitungszeitraum
                If VrgIstanfang <= Abschnitt.Ende And VrgIstende >= Abschnitt.Anfang Then
                    ' The Integer UID is converted to a string both for this comparison and when
                    ' added to tmpAusgewertet.
                    If Ausgewertet.Contains(CentralDataStore.Bauablauf.Vorgange(iVrg).UID) = False Then 'Nicht schon als Störer berücksichtigt
                        tmpAusgewertet.Add(CentralDataStore.Bauablauf.Vorgange(iVrg).UID)

                    End If

                End If
            End If

        Next

        ' Each entry is split on ';' and each part converted with CInt; UIDs already in
        ' IstVorgange are skipped through ExistVrgInAbschnitt, so an activity is not added twice.
        For iVrgmit As Integer = 0 To tmpAusgewertet.Count - 1
            Dim workstring() As String = Split(tmpAusgewertet(iVrgmit), ";")
            For isubVrg As Integer = 0 To UBound(workstring)
                Dim VrgTMPUID As Integer
                VrgTMPUID = CInt(workstring(isubVrg))
                If ExistVrgInAbschnitt(VrgTMPUID, Abschnitt) = False Then
                    Abschnitt.IstVorgange.AnzahlVorgange += 1
                    ReDim Preserve Abschnitt.IstVorgange.Vorgange(Abschnitt.IstVorgange.AnzahlVorgange)
                    Dim hit As Integer = -1
                    ' The full activity record from Bauablauf, located by UID, is copied into the
                    ' section.
                    hit = Array.FindIndex(CentralDataStore.Bauablauf.Vorgange, Function(v) v.UID = VrgTMPUID)

                    Abschnitt.IstVorgange.Vorgange(Abschnitt.IstVorgange.AnzahlVorgange) = CentralDataStore.Bauablauf.Vorgange(hit)
                End If
            Next
        Next

        CheckForRunningLst = Abschnitt

    End Function

    ''' <summary>
    ''' True when an activity with VrgUID is already in IstVorgange; the count check keeps
    ''' Array.FindIndex from receiving a fresh section's array, which is Nothing.
    ''' </summary>
    Private Function ExistVrgInAbschnitt(VrgUID As Integer, Abschnitt As Abschnitt_Struktur) As Boolean
        ExistVrgInAbschnitt = False
        If Abschnitt.IstVorgange.AnzahlVorgange > 0 Then
            Dim hit As Integer
            hit = Array.FindIndex(Abschnitt.IstVorgange.Vorgange, Function(v) v.UID = VrgUID)
            ExistVrgInAbschnitt = hit <> -1
        End If
    End Function

    ''' <summary>
    ''' Exports each event row as one ';'-separated line: start, end, cell 4, UID, the fixed
    ''' category '0', prefixed text and plain text, joined by CRLF with no trailing line break.
    ''' </summary>
    Private Sub Button_SaveEreignisse_Click(sender As Object, e As EventArgs) Handles Button_SaveEreignisse.Click
        Dim ErgInhalt As String = ""

        For iZ As Integer = 0 To DataGridView_Ereignisse.Rows.Count - 1
            ' Cells 2 and 3 hold short-date strings, which are converted back to Date under the
            ' current culture.
            Dim VonDate As Date = DataGridView_Ereignisse.Rows(iZ).Cells(2).Value
            Dim BisDate As Date = DataGridView_Ereignisse.Rows(iZ).Cells(3).Value
            Dim SammlerUID As String = DataGridView_Ereignisse.Rows(iZ).Cells(4).Value
            Dim VrgUID As String = DataGridView_Ereignisse.Rows(iZ).Cells(5).Value
            Dim Kategory As String = "0"
            Dim Bez As String = DataGridView_Ereignisse.Rows(iZ).Cells(6).Value
            Dim Txt As String = DataGridView_Ereignisse.Rows(iZ).Cells(7).Value

            If ErgInhalt = "" Then
                ' The '/' in the format stands for the culture's date separator; removing '.'
                ' turns a dotted separator into a bare six-digit yyMMdd value, while any other
                ' separator is kept.
                ErgInhalt = VonDate.ToString("yy/MM/dd").Replace(".", "") & ";" & BisDate.ToString("yy/MM/dd").Replace(".", "") & ";" & SammlerUID & ";" & VrgUID & ";" & Kategory & ";" & Bez & ";" & Txt
            Else
                ErgInhalt = ErgInhalt & vbCrLf & VonDate.ToString("yy/MM/dd").Replace(".", "") & ";" & BisDate.ToString("yy/MM/dd").Replace(".", "") & ";" & SammlerUID & ";" & VrgUID & ";" & Kategory & ";" & Bez & ";" & Txt
            End If

        Next

        ' Only a suggested file name; the user picks the path.
        SaveFileDialog_CSV.FileName = "Ereignisse"

        ' Cancelling the dialog writes nothing; a chosen existing file is overwritten (append
        ' False) in the system default encoding.
        If SaveFileDialog_CSV.ShowDialog() = DialogResult.OK Then
            'Format ansprechen und ein File erzeugen welches gedruckt bereit steht.
            Dim ausgabe As New TextBox
            ausgabe.Multiline = True
            ausgabe.Text = ErgInhalt
            My.Computer.FileSystem.WriteAllText(SaveFileDialog_CSV.FileName, ausgabe.Text, False, System.Text.Encoding.Default)

        End If

    End Sub

    ''' <summary>
    ''' Exports one line per section row: number, first and last event row index, description and
    ''' the fixed word 'Ereignisse'. The row indexes equal 0-based line numbers of the Ereignisse
    ''' export when both files come from the same build.
    ''' </summary>
    Private Sub Button_SaveAbschnitte_Click(sender As Object, e As EventArgs) Handles Button_SaveAbschnitte.Click
        Dim ErgInhalt As String = ""

        For iZ As Integer = 0 To DataGridView_Abschnitte.Rows.Count - 1
            Dim AbschnittNr As String = DataGridView_Abschnitte.Rows(iZ).Cells(0).Value
            Dim ZVonStr As String = DataGridView_Abschnitte.Rows(iZ).Cells(6).Value
            Dim ZBisStr As String = DataGridView_Abschnitte.Rows(iZ).Cells(7).Value
            Dim Bez As String = DataGridView_Abschnitte.Rows(iZ).Cells(3).Value
            Dim Txt As String = "Ereignisse"

            If ErgInhalt = "" Then
                ErgInhalt = AbschnittNr & ";" & ZVonStr & ";" & ZBisStr & ";" & Bez & ";" & Txt
            Else
                ErgInhalt = ErgInhalt & vbCrLf & AbschnittNr & ";" & ZVonStr & ";" & ZBisStr & ";" & Bez & ";" & Txt
            End If

        Next

        SaveFileDialog_CSV.FileName = "AnaRuns"

        If SaveFileDialog_CSV.ShowDialog() = DialogResult.OK Then
            'Format ansprechen und ein File erzeugen welches gedruckt bereit steht.
            Dim ausgabe As New TextBox
            ausgabe.Multiline = True
            ausgabe.Text = ErgInhalt
            My.Computer.FileSystem.WriteAllText(SaveFileDialog_CSV.FileName, ausgabe.Text, False, System.Text.Encoding.Default)
        End If
    End Sub

    ''' <summary>
    ''' Shows the clicked section again in dlg_BAP; header clicks give RowIndex -1 and are ignored.
    ''' The dates are read back from the grid's text, and Anzahl here is always 1, unlike the
    ''' section count passed during the build.
    ''' </summary>
    Private Sub DataGridView_Abschnitte_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Abschnitte.CellClick
        Dim Beschreibung As String = ""
        Dim Nr As String = ""
        Dim Anfang As Date
        Dim Ende As Date
        Dim Anzahl As Integer = 1


        Dim Row As Integer = e.RowIndex
        If Row < 0 Then Exit Sub

        Beschreibung = DataGridView_Abschnitte.Rows(Row).Cells(3).Value
        Nr = DataGridView_Abschnitte.Rows(Row).Cells(0).Value
        Anfang = DataGridView_Abschnitte.Rows(Row).Cells(1).Value
        Ende = DataGridView_Abschnitte.Rows(Row).Cells(2).Value

        ShowAbschnitteInBAP(Nr, Anzahl, Beschreibung, Anfang, Ende)

    End Sub

    ''' <summary>
    ''' Takes each event row of section AbschNr, maps its activity UID to that activity's Index in
    ''' CentralDataStore.Bauablauf, and passes the smallest and largest Index to dlg_BAP. Example:
    ''' Index values 14, 9 and 22 give ZVonIdx 9 and ZBisIdx 22; with no matching rows the bounds
    ''' stay 999999 and -1.
    ''' </summary>
    Private Sub ShowAbschnitteInBAP(AbschNr As String, Anzahl As Integer, Name As String, Anfang As Date, Ende As Date)
        Dim ZVonIdx As Integer = 999999
        Dim ZBisIdx As Integer = -1


        For iRow As Integer = 0 To DataGridView_Ereignisse.RowCount - 1
            ' Cell 1 holds the padded section number, so AbschNr must be padded too.
            If DataGridView_Ereignisse.Rows(iRow).Cells(1).Value = AbschNr Then
                Dim VrgSearchUID As Integer
                VrgSearchUID = CInt(DataGridView_Ereignisse.Rows(iRow).Cells(5).Value)
                Dim hit As Integer = -1
                hit = Array.FindIndex(CentralDataStore.Bauablauf.Vorgange, Function(v) v.UID = VrgSearchUID)
                hit = CentralDataStore.Bauablauf.Vorgange(hit).Index
                If hit > ZBisIdx Then
                    ZBisIdx = hit
                End If
                If hit < ZVonIdx Then
                    ZVonIdx = hit
                End If
            End If
        Next

        dlg_BAP.ShowAnschnitteInBAP(AbschNr, Anzahl, Name, Anfang, Ende, ZVonIdx, ZBisIdx)

    End Sub
End Class
