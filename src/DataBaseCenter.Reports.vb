' Loads construction daily reports from the OleDb connection dbcon into report structures, saves
' report and print options, and deletes a Behinderung record with its links. GetBautagesberichte
' reads all report rows sorted by date, records the first and last date in ProjectData, and passes
' each row's nr to LoadBTB. LoadBTB builds one report from its main row and then from helper
' queries for personnel, equipment, work done, remarks, internal notes and photos, deriving a
' count and a flag for each. The save methods write each option from the shared OptionsBTB members
' as one column update, and SavePrintOptions reloads the options afterwards. DeleteBHA removes the
' report links first and then the rows keyed by the record's Nr and ID.
Partial Public Class DataBaseCenter

    ' Lädt die Bautagesberichte aus der Datenbank
    ' _____________________________________________________________________________________________________________
    Public Shared Function GetBautagesberichte(Optional ByVal LoadDatum As Date = #12:00:00 AM#) As BautagesberichteStruktur

        ' With LoadDatum left at its default, every report is loaded into freshly sized arrays.
        ' With a date given, the current Bautagesberichte content is taken over and only reports
        ' dated on or after that date are reloaded, so earlier entries keep what was loaded
        ' before. The result is indexed from 1 in date order.
        Dim i As Long
        Dim BTBID As Long
        Dim [cdate] As Date
        Dim sql As String
        Dim dbDataSet As DataSet
        Dim dbDataTable As DataTable
        Dim adapter As OleDb.OleDbDataAdapter
        Dim ret As New BautagesberichteStruktur

        ' Initialisierungen
        If LoadDatum = #12:00:00 AM# Then
            ' Only the element at index 2000 gets nested arrays here; each entry filled later by
            ' LoadBTB brings its own arrays.
            ReDim ret.BTB(2000)
            ReDim ret.BTB(2000).Personal(1000)
            ReDim ret.BTB(2000).Gerate(1000)
            ReDim ret.BTB(2000).Bauleistung(1000)
            ReDim ret.BTB(2000).Bauleistung(1000).BAP.Vorgange(10000)
            ReDim ret.BTB(2000).Remarks(1000)
            ReDim ret.BTB(2000).Intern(1000)
            ReDim ret.BTB(2000).Fotos(1000)
        Else
            ' ReDim Preserve keeps the existing entries, so reports before LoadDatum, which the
            ' loop skips, retain their previously loaded data at the same index.
            ret = Bautagesberichte
            ReDim Preserve ret.BTB(2000)
            ReDim Preserve ret.BTB(2000).Personal(1000)
            ReDim Preserve ret.BTB(2000).Gerate(1000)
            ReDim Preserve ret.BTB(2000).Bauleistung(1000)
            ReDim Preserve ret.BTB(2000).Bauleistung(1000).BAP.Vorgange(10000)
            ReDim Preserve ret.BTB(2000).Remarks(1000)
            ReDim Preserve ret.BTB(2000).Intern(1000)
            ReDim Preserve ret.BTB(2000).Fotos(1000)
        End If
        ' Both dates are reset first, so an empty table leaves them at this default value;
        ' otherwise the loop sets them from the first and last row.
        ProjectData.BTB_MinDate = #12:00:00 AM#
        ProjectData.BTB_MaxDate = #12:00:00 AM#

        ' Aufbau Recordset
        dbDataSet = New DataSet
        dbDataTable = New DataTable
        adapter = New OleDb.OleDbDataAdapter
        dbDataSet.Tables.Add(dbDataTable)

        ' SQL-Statement
        sql = "select * from bautagesbericht order by datum"
        ' The ordering by datum is what the min/max tracking and the position numbering below rely
        ' on. Fill opens and closes dbcon itself if it is closed.
        adapter = New OleDb.OleDbDataAdapter(sql, dbcon)
        adapter.Fill(dbDataTable)

        ' Lade alle Bautagesberichte
        ProgressWindow.ProgressBarSettings(True, dbDataTable.Rows.Count, "Lade Bautagebücher...", MainWindow.StatusStrip_MainWindow, MainWindow.ToolStripProgressBar_Main, MainWindow.ToolStripStatusLabel_Main)
        ' i is the 1-based position in date order; it serves as array index and as the running
        ' number passed to LoadBTB, so BTB(0) is never filled here.
        i = 0
        For Each row As DataRow In dbDataTable.Rows
            i += 1
            BTBID = row.Item("nr")
            [cdate] = row.Item("datum")

            ' Merke das minimum und maximum des Datums
            If i = 1 Then
                ' Because rows arrive in ascending date order, the first row gives the minimum and
                ' each later row overwrites the maximum, which ends as the last date. Example:
                ' rows dated 3 May, 4 May and 7 May give min 3 May and max 7 May.
                ProjectData.BTB_MinDate = [cdate]
                ProjectData.BTB_MaxDate = [cdate]
            Else
                ProjectData.BTB_MaxDate = [cdate]
            End If

            ' Wenn immer das Datum größer als das ganz frühe Datum (z.b. Wendedatum) oder es soll alles geladen werden ist alles OK
            If [cdate] >= LoadDatum Or LoadDatum = #12:00:00 AM# Then
                ' Skipped rows still advance i. Example: LoadDatum 4 May skips the 3 May row, and
                ' the 4 May report lands in BTB(2) with position 2.
                ret.BTB(i) = LoadBTB(BTBID, i, True)
            End If

            ' The bar advances by one for every row, loaded or skipped, so it reaches the row
            ' count set above.
            ProgressWindow.ProgressBarRun(1, MainWindow.StatusStrip_MainWindow, MainWindow.ToolStripProgressBar_Main, MainWindow.ToolStripStatusLabel_Main, "Lade Bautagebücher...(" & i.ToString & "/" & dbDataTable.Rows.Count.ToString & ")")
        Next

        ' i ends equal to the row count; ReDim Preserve trims the array to indices 0..i. With no
        ' rows, AnzahlBTB is 0 and one element remains.
        ret.AnzahlBTB = i
        ReDim Preserve ret.BTB(i)

        ' Dispose
        adapter.Dispose()
        ' The table is disposed only after all reports have been copied into ret.
        dbDataSet.Dispose()
        dbDataTable.Dispose()

        ' Ergebnis
        Return ret

    End Function

    ' Lädt einen Bautagesbericht
    ' Rückgabe ist ein Bautagesbericht
    ' Parameter 
    ' BTBID = ist die interne ID
    ' BTBnr = ist die Nr. des Berichtes aus der Liste (ist für den Vergleich mit der Differenz des Gesamtzeitraums zum vorherigen Bericht notwendig
    ' LoadPic = Sollen auch die Fotos geladen werden? kann bei Bedarf selektiv gemacht werden
    ' Bestimmen von LoadPic ist die Prozedurgeschwindigkeit hoch

    ' _____________________________________________________________________________________________________________
    Public Shared Function LoadBTB(ByVal BTBID As Integer, ByVal BTBnr As Integer, Optional LoadPic As Boolean = True) As BautagesberichtStruktur

        ' Fills the main fields from the report row first, then replaces each sub-list with a
        ' helper result and derives its count and flag.
        Dim ret As New BautagesberichtStruktur
        Dim sql As String
        Dim dbDataSet As DataSet
        Dim dbDataTable As DataTable
        Dim adapter As OleDb.OleDbDataAdapter
        Dim count As String = ""

        ' SQL Statement
        sql = "select * from bautagesbericht where nr=" & BTBID.ToString

        ' Mit Query das Recordset updaten
        dbDataSet = New DataSet
        dbDataTable = New DataTable
        adapter = New OleDb.OleDbDataAdapter
        dbDataSet.Tables.Add(dbDataTable)
        adapter = New OleDb.OleDbDataAdapter(sql, dbcon)
        ' The query filters on the primary nr, so one row is expected.
        adapter.Fill(dbDataTable)

        ' Um mir den Sprung in die AddBTB Funktion zu sparen, setze ich StrukBTB vor dort hin!
        ret.ID = BTBID 'Die Datenbank ID
        ' Example: position 3 with BTBStartNumber 10 gives Nr 12; a start number of 1 keeps the
        ' position unchanged.
        ret.Nr = BTBnr + OptionsBTB.UserInput.BTBStartNumber - 1 ' Fortlaufender Nr, die bei 1 startet

        ' Da nur ein Eintrag zurück kommt
        For Each row As DataRow In dbDataTable.Rows
            ' If no row matches, the main fields keep their defaults while the sub-lists below are
            ' still loaded; with several rows, the last one wins.
            ret.Datum = row("datum")

            ' Sperre wird erfasst
            ret.Locked = row("flag_lock")

            ' Bearbeiter
            If Not row.IsNull("verfasser") Then
                ' Null columns are skipped here and below, leaving the structure's default value.
                ret.Bearbeiter = row("verfasser")
            End If
            ' Bearbeiter für Liste übergeben
            ret.BearbeiterList = GetDistinctStringListFromDBByField("bautagesbericht", "verfasser", False, Nothing, Nothing)

            ' Beginn
            If IsDate(row("beginn_arbeiten")) Then
                ' IsDate is false for DBNull or non-date content, so the project's standard
                ' working time from OptionsBTB is used instead.
                ret.BstZeitVon = row("beginn_arbeiten")
            Else
                ret.BstZeitVon = OptionsBTB.Arbeitszeit.StdAZ_von
            End If

            ' Ende
            If IsDate(row("ende_arbeiten")) Then
                ' Same fallback for the end time, using the standard end from OptionsBTB.
                ret.BstZeitBis = row("ende_arbeiten")
            Else
                ret.BstZeitBis = OptionsBTB.Arbeitszeit.StdAZ_bis
            End If

            ' Temperatur
            If Not row.IsNull("mintemp") Then
                ret.Temp_min = row("mintemp")
            End If

            If Not row.IsNull("maxtemp") Then
                ret.Temp_max = row("maxtemp")
            End If

            If Not row.IsNull("bauteiltemp") Then
                ret.TempBauteil = row("bauteiltemp")
            End If

            ' Wind
            If Not row.IsNull("windgeschw") Then
                ret.WindV = row("windgeschw")
            End If
            If Not row.IsNull("windeinheit") Then
                ret.WindE = row("windeinheit")
            End If

            ' Weitere Witterung
            If Not row.IsNull("witterung") Then
                ret.SonstWitt = row("witterung")
            End If
            ' Distinct values come from the whole bautagesbericht table, not only this report, and
            ' are queried again for every loaded report.
            ret.SonstWittKats = GetDistinctStringListFromDBByField("bautagesbericht", "witterung", False, Nothing, Nothing)

            ' Boolsche Settings
            If Not row.IsNull("regen") Then
                ' The weather flags are overwritten only when the column holds a value.
                ret.FlagRegen = row("regen")
            End If
            If Not row.IsNull("sonne") Then
                ret.FlagSonne = row("sonne")
            End If
            If Not row.IsNull("wind") Then
                ret.FlagWind = row("wind")
            End If
            If Not row.IsNull("schnee") Then
                ret.FlagSchnee = row("schnee")
            End If
            If Not row.IsNull("frost") Then
                ret.FlagFrost = row("frost")
            End If

            ' Druckdatum
            If Not row.IsNull("print_date") Then
                ' Print date and path are set only when the report has been printed before.
                ret.DruckDatum = row("print_date")
            End If
            If Not row.IsNull("print_path") Then
                ret.DruckName = row("print_path")
            End If

        Next

        ' Dispose
        adapter.Dispose()
        dbDataSet.Dispose()
        dbDataTable.Dispose()

        ' Personal
        ReDim ret.Personal(1000)
        ' The helper's array replaces the one just dimensioned; its element 0 carries the count,
        ' and entries are read from index 1, as the remarks loop below does.
        ret.Personal = GetPersonalForBTB(BTBID)

        ' Anzahl Personal
        ret.PersonalCount = ret.Personal(0).Count

        ' Flag
        ret.FlagPersonal = (ret.PersonalCount > 0)

        ' Geraete
        ReDim ret.Gerate(1000)
        ' Equipment follows the same convention: count in element 0, flag set when it is above
        ' zero.
        ret.Gerate = GetGerateForBTB(BTBID)

        ' Anzahl Geräte
        ret.GerateCount = ret.Gerate(0).Count

        ' Flag
        ret.FlagGerate = (ret.GerateCount > 0)

        ' Leistungen
        ReDim ret.Bauleistung(1000)
        ' Work entries follow the same count-in-element-0 convention.
        ret.Bauleistung = GetBauleistungForBTB(BTBID)

        ' Anzahl Leistung
        ret.BauleistungCount = ret.Bauleistung(0).Count

        ' Flag
        ret.FlagLeistung = (ret.BauleistungCount > 0)

        ' Remarks
        ReDim ret.Remarks(1000)
        ' Remarks and internal notes come from the same helper, selected by the second argument.
        ret.Remarks = GetRemarksInternForBTB(BTBID, "remarks")

        ' Anzahl Remarks
        ret.RemarksCount = ret.Remarks(0).Count

        ' Flag
        ret.FlagRemarks = (ret.RemarksCount > 0)

        ' Checken ob Störung oder Behinderung dabei ist und Flag BHA oder BB setzen
        Dim cc, pp As Integer
        ' Each remark's RefKat is looked up in the configured remarks list; a remark in category
        ' Störung or Behinderung sets FlagBehinderungBTB, and the Or keeps it True once set. With
        ' RemarksCount 0 the loop does not run.
        For pp = 1 To ret.RemarksCount

            cc = -1

            cc = Array.FindIndex(OptionsBTB.RemarksIntern.RemarksList, Function(p) p.ID = ret.Remarks(pp).RefKat)
            ' FindIndex returns -1 when no category matches, so remarks with an unknown RefKat are
            ' ignored.
            If cc <> -1 Then
                ret.FlagBehinderungBTB = ret.FlagBehinderungBTB Or OptionsBTB.RemarksIntern.RemarksList(cc).Kat = "Störung"
                ret.FlagBehinderungBTB = ret.FlagBehinderungBTB Or OptionsBTB.RemarksIntern.RemarksList(cc).Kat = "Behinderung"
            End If

        Next

        ' Behinderungen: Die haben natürlich die ID aber keinen eintrag pro BTB
        count = GetSingleDBFieldValue("SELECT count(ref_btb) as anz FROM behinderungen_btb where ref_btb=" & BTBID.ToString, "anz", "0")
        ' The count comes back as a string with "0" as fallback, so only a non-zero number of
        ' links sets the flag. Example: two linked records give "2" and True.
        ret.FlagBehinderungBHA = (count <> "0")

        ' Intern
        ReDim ret.Intern(1000)
        ' Internal notes use the same helper and count convention as the remarks.
        ret.Intern = GetRemarksInternForBTB(BTBID, "intern")

        ' Anzahl Intern
        ret.InternCount = ret.Intern(0).Count

        ' Flag
        ret.FlagIntern = (ret.InternCount > 0)

        ' Fotos
        ReDim ret.Fotos(1000)
        ' With LoadPic False, Fotos stays the empty array just dimensioned, and FotosCount and
        ' FlagFotos keep their defaults of 0 and False.
        If LoadPic Then
            ret.Fotos = GetPictureForBTB(BTBID)

            ' Anzahl Fotos
            ret.FotosCount = ret.Fotos(0).Count

            ' Flag
            ret.FlagFotos = (ret.FotosCount > 0)
        End If

        ' Return Value
        Return ret
    End Function

    ' Optionen abspeichern
    ' _____________________________________________________________________________________________________________
    Public Shared Sub SaveOptionsBTB(ByVal OptBTB As OptionsBTB)

        ' Personal
        ExecuteSQLUpdate("projekt", "tab_personal", OptionsBTB.UserInput.PersonalOnOFF, Nothing, Nothing, False)
        ' Geräte
        ExecuteSQLUpdate("projekt", "tab_gerate", OptionsBTB.UserInput.GerateOnOFF, Nothing, Nothing, False)
        ' Bauleistung
        ExecuteSQLUpdate("projekt", "tab_leistungen", OptionsBTB.UserInput.LeistungOnOFF, Nothing, Nothing, False)
        ' Störung
        ExecuteSQLUpdate("projekt", "tab_behinderung", OptionsBTB.UserInput.StorungOnOff, Nothing, Nothing, False)
        ' Sonstiges
        ExecuteSQLUpdate("projekt", "tab_sonstiges", OptionsBTB.UserInput.RemarksOnOFF, Nothing, Nothing, False)
        ' Intern
        ExecuteSQLUpdate("projekt", "tab_interne", OptionsBTB.UserInput.InternOnOFF, Nothing, Nothing, False)
        ' Fotos
        ExecuteSQLUpdate("projekt", "tab_fotodoku", OptionsBTB.UserInput.FotoOnOFF, Nothing, Nothing, False)
        ' Fotoattribute
        ExecuteSQLUpdate("projekt", "image_text", OptionsBTB.UserInput.FotoAttributes, Nothing, Nothing, False)
        ' Liste Nu./Unt.
        ExecuteSQLUpdate("projekt", "Eigen_NUN", OptionsBTB.UserInput.Lst_Typ, Nothing, Nothing, False)
        ' Liste ART
        ExecuteSQLUpdate("projekt", "leistungskat", OptionsBTB.UserInput.Lst_Art, Nothing, Nothing, False)
        ' Liste BAP
        ExecuteSQLUpdate("projekt", "leistung_vrg_zuordnung", OptionsBTB.UserInput.Lst_BAP, Nothing, Nothing, False)
        ' Autotext
        ExecuteSQLUpdate("projekt", "autotext", OptionsBTB.UserInput.AutoText, Nothing, Nothing, False)
        ' Ressourcen Liste
        ExecuteSQLUpdate("projekt", "BTB_Pers", OptionsBTB.UserInput.Lst_Ress, Nothing, Nothing, False)
        ' Help Text Liste
        ExecuteSQLUpdate("projekt", "hilfstexte", OptionsBTB.UserInput.Lst_HelpTxt, Nothing, Nothing, True)
        ' Foto Auflösung
        ExecuteSQLUpdate("projekt", "foto_size", OptionsBTB.UserInput.ImageResolution, Nothing, Nothing, False)

        ' Standard Arbeitszeiten
        ExecuteSQLUpdate("projekt", "bsz_von", OptionsBTB.Arbeitszeit.StdAZ_von.ToShortTimeString, Nothing, Nothing, True)
        ' Working times are written as ToShortTimeString text, whose format follows the current
        ' culture; each option is one column of the projekt table, read from the shared OptionsBTB
        ' members.
        ExecuteSQLUpdate("projekt", "bsz_bis", OptionsBTB.Arbeitszeit.StdAZ_bis.ToShortTimeString, Nothing, Nothing, True)
        ExecuteSQLUpdate("projekt", "bsz_pause", OptionsBTB.Arbeitszeit.StdAZ_Pause.ToShortTimeString, Nothing, Nothing, True)
        ExecuteSQLUpdate("projekt", "azmax_dauer", OptionsBTB.Arbeitszeit.StdAZ_max, Nothing, Nothing, False)
        ' btb_nr stores the start number that LoadBTB adds to each report's position.
        ExecuteSQLUpdate("projekt", "btb_nr", OptionsBTB.UserInput.BTBStartNumber, Nothing, Nothing, False)

    End Sub

    ' Druck Optionen abspeichern
    ' _____________________________________________________________________________________________________________
    Public Shared Sub SavePrintOptions(ByVal PrintOptions As OptionsBTB)

        ' Die Werte abspeichern
        ' Druck Optionen
        ExecuteSQLUpdate("druckoptionen", "personal", OptionsBTB.PrintBTB.Personal, Nothing, Nothing, False)
        ' Report print options go column by column to druckoptionen, taken from the shared
        ' OptionsBTB.PrintBTB members.
        ExecuteSQLUpdate("druckoptionen", "pers_firma", OptionsBTB.PrintBTB.PersFirma, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen", "pers_kat", OptionsBTB.PrintBTB.PersKat, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen", "pers_bez2", OptionsBTB.PrintBTB.PersName, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen", "pers_az", OptionsBTB.PrintBTB.PersZeit, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen", "gerate", OptionsBTB.PrintBTB.Gerate, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen", "ger_firma", OptionsBTB.PrintBTB.GerFirma, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen", "ger_kat", OptionsBTB.PrintBTB.GerKat, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen", "ger_typ", OptionsBTB.PrintBTB.GerName, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen", "ger_gz", OptionsBTB.PrintBTB.GerZeit, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen", "vertragsleistungen", OptionsBTB.PrintBTB.Bauleistung, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen", "txt_btb_vertrag", OptionsBTB.PrintBTB.LstBezVertrag, Nothing, Nothing, True)
        ExecuteSQLUpdate("druckoptionen", "txt_btb_nachtrag", OptionsBTB.PrintBTB.LstBezNachtrag, Nothing, Nothing, True)
        ExecuteSQLUpdate("druckoptionen", "vrg_leistungV", OptionsBTB.PrintBTB.LstBAP, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen", "behinderungen", OptionsBTB.PrintBTB.BHA, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen", "bb_text", OptionsBTB.PrintBTB.BHABez, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen", "bb_remarks", OptionsBTB.PrintBTB.BHAUrsAusw, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen", "bb_ress", OptionsBTB.PrintBTB.BHARess, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen", "sonstiges", OptionsBTB.PrintBTB.Remarks, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen", "fotos", OptionsBTB.PrintBTB.Fotos, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen", "foto_txt", OptionsBTB.PrintBTB.Fotos_Txt, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen", "foto_attr", OptionsBTB.PrintBTB.Fotos_Attr, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen", "foto_prop", OptionsBTB.PrintBTB.Fotos_Prop, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen", "stat_txt", OptionsBTB.PrintBTB.StaticText, Nothing, Nothing, True)
        ' Firmen Liste
        ExecuteSQLUpdate("druckoptionen", "lst_firma", OptionsBTB.PrintBTB.LstFirma, Nothing, Nothing, False)
        ' BAP Pfad
        ExecuteSQLUpdate("druckoptionen", "leistung_vrg_zuordnung_pfad", OptionsBTB.PrintBTB.Lst_BAPPfad, Nothing, Nothing, False)


        ' Behinderungen
        ' Personal
        ExecuteSQLUpdate("druckoptionen_bb", "pers", OptionsBTB.PrintBHA.Personal, Nothing, Nothing, False)
        ' The column mapping differs between tables: here PersKat goes to pers_bez2, while in
        ' druckoptionen PersName goes to pers_bez2, so each table's mapping must be checked
        ' separately.
        ExecuteSQLUpdate("druckoptionen_bb", "pers_firma", OptionsBTB.PrintBHA.PersFirma, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen_bb", "pers_bez2", OptionsBTB.PrintBHA.PersKat, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen_bb", "pers_name", OptionsBTB.PrintBHA.PersName, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen_bb", "pers_zeit", OptionsBTB.PrintBHA.PersZeit, Nothing, Nothing, False)
        ' Geräte
        ExecuteSQLUpdate("druckoptionen_bb", "ger", OptionsBTB.PrintBHA.Gerate, Nothing, Nothing, False)
        ' Equipment options for the Behinderung printout; here the type goes to ger_typ from
        ' GerTyp.
        ExecuteSQLUpdate("druckoptionen_bb", "ger_firma", OptionsBTB.PrintBHA.GerFirma, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen_bb", "ger_kat", OptionsBTB.PrintBHA.GerKat, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen_bb", "ger_typ", OptionsBTB.PrintBHA.GerTyp, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen_bb", "ger_zeit", OptionsBTB.PrintBHA.GerZeit, Nothing, Nothing, False)
        ' Fotos
        ExecuteSQLUpdate("druckoptionen_bb", "bilder", OptionsBTB.PrintBHA.Fotos, Nothing, Nothing, False)
        ' Photo columns in this table use the bilder prefix instead of foto.
        ExecuteSQLUpdate("druckoptionen_bb", "bilder_attr", OptionsBTB.PrintBHA.Fotos_Attr, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen_bb", "bilder_prop", OptionsBTB.PrintBHA.Fotos_Prop, Nothing, Nothing, False)
        ExecuteSQLUpdate("druckoptionen_bb", "bilder_txt", OptionsBTB.PrintBHA.Fotos_Txt, Nothing, Nothing, False)
        'Leistung
        ExecuteSQLUpdate("druckoptionen_bb", "leistungen", OptionsBTB.PrintBHA.Leistungen, Nothing, Nothing, False)

        ' Foto Doku Druck
        ExecuteSQLUpdate("druckoptionen_doku", "bilder_attr", OptionsBTB.PrintFotoDoku.Fotos_Attr, Nothing, Nothing, False)
        ' Photo documentation printing keeps its own three settings in druckoptionen_doku.
        ExecuteSQLUpdate("druckoptionen_doku", "bilder_prop", OptionsBTB.PrintFotoDoku.Fotos_Prop, Nothing, Nothing, False)
        ' After this last write, LoadBTBOptions re-reads the settings so the options in memory
        ' match what was stored.
        ExecuteSQLUpdate("druckoptionen_doku", "bilder_txt", OptionsBTB.PrintFotoDoku.Fotos_Txt, Nothing, Nothing, False)

        ' reload
        LoadBTBOptions()

    End Sub

    ' Löschen einer BAH
    ' _____________________________________________________________________________________________________________
    Public Shared Sub DeleteBHA(ByVal BHA As BehinderungenBasisStruktur)
        ' Removes the link to each linked report first, then the process chain rows keyed by the
        ' record's Nr, then the data row keyed by its ID. Links and chain use Nr, while the data
        ' row uses ID.
        Dim i As Integer

        ' Schleife über alle Berichte
        For i = 1 To BHA.AnzahlBTB
            ' Reports are read from index 1 up to AnzahlBTB; with 0 linked reports no link call is
            ' made, and both deletes still run.
            SaveOrRemoveBTBBHALink(BHA.BTB(i).Nr, BHA.Nr, False, -1)
        Next

        ' Vorgängeverkettung löschen
        ExecuteSQLString("delete from behinderungen_vorgang where ref_bb=" & BHA.Nr.ToString)

        ' BB Daten löschen
        ExecuteSQLString("delete from behinderungen_daten where id=" & BHA.ID.ToString)

    End Sub

End Class
