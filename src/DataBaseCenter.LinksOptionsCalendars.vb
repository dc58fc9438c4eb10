' Shared DataBaseCenter helpers that read and write the project database in two ways: SQL text
' sent through ExecuteSQLString, GetSingleDBFieldValue and ExecuteSQLUpdate, or tables filled by
' an OleDbDataAdapter on the shared dbcon connection. They keep the link tables around
' behinderungen, daily reports (BTB), services and resources in step, and copy report personnel
' and equipment into arrays for printing. They also load and save project options and companies,
' and rewrite the ablauf_* schedule tables from a BauablaufplanStruktur. CentralDataStore holds
' the shared state: loaders fill its 1-based arrays and fields, and savers read from them. Call
' order matters in places: calendars are saved before tasks, and SaveProjectOptions reloads the
' options after writing them.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Configuration.Install
Imports System.IO
Imports System.Drawing.Imaging
Partial Public Class DataBaseCenter

    ''' <summary>
    ''' With Save set, this inserts one behinderungen_btb row. Otherwise it removes that link and
    ''' everything hanging on the BB/BTB pair: resource rows in the storung tables,
    ''' behinderungen_ressourcen rows, behinderungen_leistungen rows, and the typ 3 bilder_ref rows
    ''' for each photo of the report.
    ''' </summary>
    Public Shared Sub SaveOrRemoveBTBBHALink(BTBNr As Integer, BBNr As Integer, Save As Boolean, Optional LstID As Integer = -1)
        Dim SaveString As String

        If Save = True Then
            SaveString = "insert into behinderungen_btb (ref_bb, ref_btb) values("
            SaveString &= BBNr.ToString & "," & BTBNr.ToString & ")"
            ExecuteSQLString(SaveString)
        Else
            ' Datensatz aus der DB entfernen
            SaveString = "delete from behinderungen_btb where ref_bb= " & BBNr.ToString & " And ref_btb = " & BTBNr.ToString
            ExecuteSQLString(SaveString)

            ' Link zu den Ressourcen überprüfen und ressourcen-datensatz löschen wenn vorhanden
            Dim RessDS As New DataSet
            Dim RessDT As New DataTable
            Dim RessDA As New OleDbDataAdapter

            RessDS.Tables.Add(RessDT)
            ' The resource ids are read before the behinderungen_ressourcen rows are deleted
            ' further down. In the reverse order the ids would be gone, and the matching storung
            ' rows could no longer be found.
            SaveString = "Select typ_ressource, ref_ressource from behinderungen_ressourcen where ref_bb=" & BBNr.ToString & " And ref_btb=" & BTBNr.ToString
            RessDA = New OleDbDataAdapter(SaveString, dbcon)
            RessDA.Fill(RessDT)
            For Each RessDR As DataRow In RessDT.Rows
                Dim RessID As String = RessDR("ref_ressource")
                ' Type 1 selects the personnel table and any other value the equipment table. This
                ' matches SaveBHARessToBHA, which writes 1 for every type except "gerat", which
                ' gets 2.
                If CStr(RessDR("typ_ressource")) = 1 Then
                    SaveString = "delete from ressourcen_personal_storung where id=" & RessID

                Else
                    SaveString = "delete from ressourcen_gerat_storung where id=" & RessID
                End If
                ExecuteSQLString(SaveString)
            Next

            SaveString = "delete from behinderungen_ressourcen where ref_bb=" & BBNr.ToString & " And ref_btb=" & BTBNr.ToString
            ExecuteSQLString(SaveString)

            ' Ggf vorh. Link zwischen behinderungen und Leistungen löschen
            If LstID = -1 Then
                SaveString = "delete from behinderungen_leistungen where ref_bb=" & BBNr.ToString & " And ref_btb=" & BTBNr.ToString
            Else
                SaveString = "delete from behinderungen_leistungen where ref_bb=" & BBNr.ToString & " And ref_btb=" & BTBNr.ToString & " and ref_lst=" & LstID.ToString
            End If
            ExecuteSQLString(SaveString)


            Dim BTBIndex As Integer = -1
            ' The report is looked up in the in-memory CentralDataStore by its ID, because its
            ' photo list, not the database, supplies the image ids whose bilder_ref rows (typ 3,
            ' ref_typ = BB number) are deleted. Fotos is walked from 1 to FotosCount, so it is
            ' 1-based.
            BTBIndex = Array.FindIndex(CentralDataStore.Bautagesberichte.BTB, Function(f As CentralDataStore.BautagesberichtStruktur) f.ID = BTBNr)
            For ImgIndex As Integer = 1 To CentralDataStore.Bautagesberichte.BTB(BTBIndex).FotosCount
                Dim ImgID As Integer = CInt(CentralDataStore.Bautagesberichte.BTB(BTBIndex).Fotos(ImgIndex).ID)
                SaveString = "delete from bilder_ref where typ=3 and ref_typ=" & BBNr.ToString & " and ref_bild=" & ImgID.ToString
                ExecuteSQLString(SaveString)
            Next

        End If
    End Sub

    ''' <summary>
    ''' The delete-then-insert order means a service ends up linked to only the given BB/BTB pair.
    ''' Linking it again moves the link instead of adding a second one.
    ''' </summary>
    Public Shared Sub SaveBHALstToBHA(LstToSave As CentralDataStore.BauleistungStruktur, ref_bb As Integer, ref_btb As Integer)
        ExecuteSQLString("delete from behinderungen_leistungen where ref_lst=" & LstToSave.ID.ToString)
        ExecuteSQLString("insert into behinderungen_leistungen (ref_bb, ref_btb, ref_lst) values(" & ref_bb.ToString & "," & ref_btb.ToString & "," & LstToSave.ID.ToString & ")")
    End Sub

    Public Shared Sub SaveBHARessToBHA(RessToSave As CentralDataStore.RessourceStorungBasisStruktur, ref_bb As Integer, ref_btb As Integer)
        ' The table name comes from TypRess. For example, "gerat" gives ressourcen_gerat_storung.
        ' Both tables are written through the same pers_ref_id column.
        Dim tblnamess As String = "ressourcen_" & RessToSave.TypRess & "_storung"
        Dim typ As Integer = 1
        ' This type code is stored in behinderungen_ressourcen and later decides which storung
        ' table SaveOrRemoveBTBBHALink deletes from.
        If RessToSave.TypRess = "gerat" Then typ = 2
        ' ZeitDauer and ZeitDauerTTL go in as unquoted numbers, so a decimal comma is turned into
        ' a dot. For example, "7,5" becomes 7.5; left as is, the comma would split it into two
        ' values and shift every column after it.
        ExecuteSQLString("insert into " & tblnamess & " (pers_ref_id, [count], zeit_von, zeit_bis, zeit_pause, zeit_az_dauer, ttl_az) values(" & RessToSave.ress_ref_id.ToString & "," & RessToSave.Count.ToString & "," _
                                 & "'" & Replace(RessToSave.ZeitVon, "'", "''") & "'," _
                                 & "'" & Replace(RessToSave.ZeitBis, "'", "''") & "'," _
                                 & "'" & Replace(RessToSave.ZeitPause, "'", "''") & "'," _
                                 & RessToSave.ZeitDauer.Replace(",", ".") & "," _
                                 & RessToSave.ZeitDauerTTL.Replace(",", ".") & ")")
        ' The new row is the newest one with this pers_ref_id (another obstruction may hold the
        ' same report resource); -1 is passed as the fallback when nothing is found.
        Dim id As Integer = CInt(GetSingleDBFieldValue("select max(id) as id from " & tblnamess & " where pers_ref_id=" & RessToSave.ress_ref_id.ToString, "id", -1))
        ' The link row ties the BB/BTB pair to the storung row found above. The typ value lets the
        ' remove path pick the right table.
        ExecuteSQLString("insert into behinderungen_ressourcen (ref_bb,ref_btb,typ_ressource,ref_ressource) values(" & ref_bb.ToString & "," & ref_btb.ToString & "," & typ.ToString & "," & id.ToString & ")")
    End Sub

    ''' <summary>
    ''' The copy first gets only bild, file and the two dates, so its ref_btb and typ are null. The
    ''' update then finds it by those nulls and sets refSrc and Typ. This relies on the copy being
    ''' the only row in bilder with both columns null.
    ''' </summary>
    Public Shared Sub CopyImageByID(FotoId As Integer, refSrc As Integer, Typ As Integer)
        ExecuteSQLString("insert into bilder (bild,file,datum_bild,datum_exif) select bild,file,datum_bild,datum_exif from bilder where id=" & FotoId.ToString)
        ExecuteSQLString("update bilder set ref_btb=" & refSrc.ToString & ", typ=" & Typ.ToString & " where ref_btb is null and typ is null")
    End Sub

    ''' <summary>
    ''' This copies each personnel entry of the report into a new 1-based array for printing. Count
    ''' is always copied, and every other field only when its flag is set; otherwise the field keeps
    ''' its structure default. The flags map as follows: FlagFirma to kat, FlagKat to bez, FlagName
    ''' to pers_name, and FlagZeit to the four time fields.
    ''' </summary>
    Public Shared Function GetPersToPrint(BTB As CentralDataStore.BautagesberichtStruktur, FlagFirma As Boolean, FlagKat As Boolean, FlagName As Boolean, FlagZeit As Boolean) As CentralDataStore.PersonalStruktur()
        ' The array starts with room for indices 1 to 100. Index 0 is never filled.
        Dim PersToPrint(100) As CentralDataStore.PersonalStruktur
        Dim AP As Integer = 1

        For PersI As Integer = 1 To BTB.PersonalCount
            PersToPrint(AP).Count = BTB.Personal(PersI).Count
            If FlagFirma = True Then PersToPrint(AP).kat = BTB.Personal(PersI).kat
            If FlagKat = True Then PersToPrint(AP).bez = BTB.Personal(PersI).bez
            If FlagName = True Then PersToPrint(AP).pers_name = BTB.Personal(PersI).pers_name
            If FlagZeit = True Then
                PersToPrint(AP).ZeitVon = BTB.Personal(PersI).ZeitVon
                PersToPrint(AP).ZeitBis = BTB.Personal(PersI).ZeitBis
                PersToPrint(AP).ZeitDauer = BTB.Personal(PersI).ZeitDauer
                PersToPrint(AP).ZeitDauerTTL = BTB.Personal(PersI).ZeitDauerTTL
            End If
            AP = AP + 1
        Next

        ' AP ends one past the last filled index. For example, with 3 entries AP is 4, and the
        ' array is trimmed to upper bound 3. With no entries it is trimmed to upper bound 0.
        ReDim Preserve PersToPrint(AP - 1)

        Return PersToPrint
    End Function

    ''' <summary>
    ''' This is the equipment counterpart of GetPersToPrint with the same 1-based layout and
    ''' trimming. Here FlagKat selects art and FlagName selects typ, while FlagFirma still selects
    ''' kat.
    ''' </summary>
    Public Shared Function GetGerToPrint(BTB As CentralDataStore.BautagesberichtStruktur, FlagFirma As Boolean, FlagKat As Boolean, FlagName As Boolean, FlagZeit As Boolean) As CentralDataStore.GerateStruktur()
        Dim GerToPrint(100) As CentralDataStore.GerateStruktur
        Dim AP As Integer = 1

        For PersI As Integer = 1 To BTB.GerateCount
            GerToPrint(AP).Count = BTB.Gerate(PersI).Count
            If FlagFirma = True Then GerToPrint(AP).kat = BTB.Gerate(PersI).kat
            If FlagKat = True Then GerToPrint(AP).art = BTB.Gerate(PersI).art
            If FlagName = True Then GerToPrint(AP).typ = BTB.Gerate(PersI).typ
            If FlagZeit = True Then
                GerToPrint(AP).ZeitVon = BTB.Gerate(PersI).ZeitVon
                GerToPrint(AP).ZeitBis = BTB.Gerate(PersI).ZeitBis
                GerToPrint(AP).ZeitDauer = BTB.Gerate(PersI).ZeitDauer
                GerToPrint(AP).ZeitDauerTTL = BTB.Gerate(PersI).ZeitDauerTTL
            End If
            AP = AP + 1
        Next

        ReDim Preserve GerToPrint(AP - 1)

        Return GerToPrint
    End Function

    ''' <summary>
    ''' Each project field is written to the projekt table with its own ExecuteSQLUpdate call.
    ''' </summary>
    Public Shared Sub SaveProjectOptions()
        ExecuteSQLUpdate("projekt", "titel", CentralDataStore.ProjectData.ProjectName, Nothing, Nothing, True)
        ExecuteSQLUpdate("projekt", "ag", CentralDataStore.ProjectData.AG, Nothing, Nothing, True)
        ExecuteSQLUpdate("projekt", "an", CentralDataStore.ProjectData.AN, Nothing, Nothing, True)
        ExecuteSQLUpdate("projekt", "projektnummer", CentralDataStore.ProjectData.ProjectNumber, Nothing, Nothing, True)
        ExecuteSQLUpdate("projekt", "kostenstelle", CentralDataStore.ProjectData.CostNumber, Nothing, Nothing, True)
        ExecuteSQLUpdate("projekt", "leiter", CentralDataStore.ProjectData.ProjectLeader, Nothing, Nothing, True)
        ExecuteSQLUpdate("projekt", "polier", CentralDataStore.ProjectData.BTBAuthor, Nothing, Nothing, True)

        ' The logo is saved only when one is set. A missing logo leaves whatever the database
        ' already holds.
        If CentralDataStore.ProjectData.Logo IsNot Nothing Then
            SaveLogoInDB(CentralDataStore.ProjectData.Logo)
        End If

        ' Reloading afterwards makes CentralDataStore reflect what is now stored, not what the
        ' caller put in.
        CentralDataStore.LoadProjectOptions()
    End Sub

    ''' <summary>
    ''' The running number counts per stortyp. It is the highest lfdnr of that type plus one, and
    ''' "0" is the fallback when there are no rows, so the first number is 1. For example, with a
    ''' maximum of 7 the row gets 8. The row's own current lfdnr counts toward the maximum, so
    ''' calling this again for the same row gives it a higher number. BHAID goes into the SQL
    ''' unquoted and must be numeric text.
    ''' </summary>
    Public Shared Function GetNewBHALfdNr(BHAID As String, BHATyp As String) As Integer
        Dim RetVal As Integer = CInt(GetSingleDBFieldValue("select max(lfdnr) as maxnr from behinderungen_daten where stortyp='" & Replace(BHATyp, "'", "''") & "'", "maxnr", "0")) + 1
        ExecuteSQLString("update behinderungen_daten set lfdnr=" & RetVal.ToString & " where bb_nr=" & BHAID)

        Return RetVal
    End Function

    ''' <summary>
    ''' This reads every row of projekt into CentralDataStore.ProjectData and resets the text fields
    ''' first.
    ''' </summary>
    Public Shared Sub GetProjectOptions()
        Dim ProjDS As New DataSet
        Dim PersDT As New DataTable
        Dim ProjDA As New OleDbDataAdapter
        Dim queryString As String = "select * from projekt"

        ProjDS.Tables.Add(PersDT)
        ProjDA = New OleDbDataAdapter(queryString, dbcon)

        ProjDA.Fill(PersDT)

        Dim PersDR As DataRow
        ' If the table holds several rows, later rows overwrite earlier ones. Null columns leave
        ' the field empty, not with the previous project's value.
        CentralDataStore.ProjectData.ProjectName = ""
        CentralDataStore.ProjectData.AG = ""
        CentralDataStore.ProjectData.AN = ""
        CentralDataStore.ProjectData.ProjectLeader = ""
        CentralDataStore.ProjectData.BTBAuthor = ""
        CentralDataStore.ProjectData.ProjectNumber = ""
        CentralDataStore.ProjectData.CostNumber = ""
        For Each PersDR In PersDT.Rows
            If PersDR.IsNull("titel") = False Then CentralDataStore.ProjectData.ProjectName = PersDR("titel")
            If PersDR.IsNull("ag") = False Then CentralDataStore.ProjectData.AG = PersDR("ag")
            If PersDR.IsNull("an") = False Then CentralDataStore.ProjectData.AN = PersDR("an")
            If PersDR.IsNull("leiter") = False Then CentralDataStore.ProjectData.ProjectLeader = PersDR("leiter")
            If PersDR.IsNull("polier") = False Then CentralDataStore.ProjectData.BTBAuthor = PersDR("polier")
            If PersDR.IsNull("projektnummer") = False Then CentralDataStore.ProjectData.ProjectNumber = PersDR("projektnummer")
            If PersDR.IsNull("kostenstelle") = False Then CentralDataStore.ProjectData.CostNumber = PersDR("kostenstelle")
        Next

        ProjDA.Dispose()
        ProjDS.Dispose()
        PersDT.Dispose()
        PersDR = Nothing

        ' The print path comes from the registry entry of the last project file, not from the
        ' projekt table.
        CentralDataStore.ProjectData.PrintPath = RegistryOperations.GetLastProjectFilePath.ProjectPrintPath
    End Sub

    ''' <summary>
    ''' This returns the distinct kat values of active personnel and active equipment, merged and
    ''' sorted. aktiv=-1 matches rows whose yes/no flag is true.
    ''' </summary>
    Public Shared Function GetActiveFirma() As Generic.List(Of String)
        Dim RetVal As New Generic.List(Of String)
        Dim PersDS As New DataSet
        Dim PersDT As New DataTable
        Dim PersDA As New OleDbDataAdapter
        ' The group by makes each kat appear at most once per query, so the first list has no
        ' duplicates.
        Dim queryString As String = "select kat from ressourcen_personal where aktiv=-1 group by kat"

        PersDS.Tables.Add(PersDT)
        PersDA = New OleDbDataAdapter(queryString, dbcon)

        PersDA.Fill(PersDT)

        Dim PersDR As DataRow
        For Each PersDR In PersDT.Rows
            RetVal.Add(PersDR("kat"))
        Next

        PersDA.Dispose()
        PersDS.Dispose()
        PersDT.Dispose()

        queryString = "select kat from ressourcen_gerat where aktiv=-1 group by kat"
        PersDA = New OleDbDataAdapter(queryString, dbcon)

        PersDA.Fill(PersDT)

        For Each PersDR In PersDT.Rows
            ' The Contains check keeps a company that has both active personnel and active
            ' equipment from appearing twice.
            If RetVal.Contains(PersDR("kat")) = False Then
                RetVal.Add(PersDR("kat"))
            End If
        Next

        PersDA.Dispose()
        PersDS.Dispose()
        PersDT.Dispose()
        PersDR = Nothing

        RetVal.Sort()
        Return RetVal
    End Function

    ''' <summary>
    ''' This rebuilds CentralDataStore.Ressources.Firmen from ressourcen_firmen in name order. For
    ''' each company it runs six count queries that set its flags: listed in personnel, active in
    ''' personnel, personnel used in ressourcen_personal_ref, and the same three for equipment. N
    ''' companies therefore cost 6N+1 queries.
    ''' </summary>
    Public Shared Sub LoadFirmen()
        Dim queryString As String

        Dim PersDS As New DataSet
        Dim PersDT As New DataTable
        Dim PersDA As New OleDbDataAdapter
        queryString = "select * from ressourcen_firmen order by firma"

        PersDS.Tables.Add(PersDT)
        PersDA = New OleDbDataAdapter(queryString, dbcon)

        PersDA.Fill(PersDT)
        ' The array is 1-based with room for at least 100 companies and is trimmed to
        ' AnzahlFirmen after the loop.
        ReDim CentralDataStore.Ressources.Firmen(Math.Max(100, PersDT.Rows.Count))
        CentralDataStore.Ressources.AnzahlFirmen = 0
        Dim PersDR As DataRow
        For Each PersDR In PersDT.Rows
            ' The counter is raised before the write, so the first company lands at index 1 and
            ' index 0 stays empty.
            CentralDataStore.Ressources.AnzahlFirmen = CentralDataStore.Ressources.AnzahlFirmen + 1
            CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen).UID = PersDR("id")
            CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen).Name = PersDR("firma")

            queryString = "select count(kat) as AnzFirmen from ressourcen_personal where kat='" & Replace(CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen).Name, "'", "''") & "'"
            ' GetSingleDBFieldValue falls back to "0" when nothing is returned, so a company
            ' without rows gets False.
            If GetSingleDBFieldValue(queryString, "AnzFirmen", "0") > 0 Then
                CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen).PersInList = True
            Else
                CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen).PersInList = False
            End If

            queryString = "select count(kat) as AnzFirmen from ressourcen_personal where aktiv=-1 and kat='" & Replace(CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen).Name, "'", "''") & "'"
            If GetSingleDBFieldValue(queryString, "AnzFirmen", "0") > 0 Then
                CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen).ActiveInPers = True
            Else
                CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen).ActiveInPers = False
            End If

            ' The inner join counts only personnel rows of this company that have at least one row
            ' in ressourcen_personal_ref.
            queryString = "SELECT Count(ressourcen_personal.kat) as AnzFirmen FROM ressourcen_personal INNER JOIN ressourcen_personal_ref ON ressourcen_personal.id = ressourcen_personal_ref.ref_personal where kat='" & Replace(CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen).Name, "'", "''") & "'"
            If GetSingleDBFieldValue(queryString, "AnzFirmen", "0") > 0 Then
                CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen).PersInBTB = True
            Else
                CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen).PersInBTB = False
            End If

            ' Geräte
            queryString = "select count(kat) as AnzFirmen from ressourcen_gerat where kat='" & Replace(CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen).Name, "'", "''") & "'"
            If GetSingleDBFieldValue(queryString, "AnzFirmen", "0") > 0 Then
                CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen).GerInList = True
            Else
                CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen).GerInList = False
            End If

            queryString = "select count(kat) as AnzFirmen from ressourcen_gerat where aktiv=-1 and kat='" & Replace(CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen).Name, "'", "''") & "'"
            If GetSingleDBFieldValue(queryString, "AnzFirmen", "0") > 0 Then
                CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen).ActiveInGer = True
            Else
                CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen).ActiveInGer = False
            End If

            queryString = "SELECT Count(ressourcen_gerat.kat) as AnzFirmen FROM ressourcen_gerat INNER JOIN ressourcen_gerat_ref ON ressourcen_gerat.id = ressourcen_gerat_ref.ref_gerat where kat='" & Replace(CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen).Name, "'", "''") & "'"
            If GetSingleDBFieldValue(queryString, "AnzFirmen", "0") > 0 Then
                CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen).GerInBTB = True
            Else
                CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen).GerInBTB = False
            End If
        Next

        ' This trims the array to the companies actually read. With none, it keeps only the unused
        ' index 0.
        ReDim Preserve CentralDataStore.Ressources.Firmen(CentralDataStore.Ressources.AnzahlFirmen)

        PersDA.Dispose()
        PersDS.Dispose()
        PersDT.Dispose()
        PersDR = Nothing
    End Sub

    ''' <summary>
    ''' The company's personnel and equipment are matched by the company name in kat, and are
    ''' deleted before the company row itself.
    ''' </summary>
    Public Shared Sub DeleteFirma(Firma As String)
        ExecuteSQLString("delete from ressourcen_personal where kat='" & Replace(Firma, "'", "''") & "'")
        ExecuteSQLString("delete from ressourcen_gerat where kat='" & Replace(Firma, "'", "''") & "'")
        ExecuteSQLString("delete from ressourcen_firmen where firma='" & Replace(Firma, "'", "''") & "'")
    End Sub

    ''' <summary>
    ''' This rewrites the whole schedule. It clears the ablauf tables, saves every calendar, and
    ''' then inserts each task into ablauf_struktur and ablauf_soll while advancing the BAP editor's
    ''' progress bar.
    ''' </summary>
    Public Shared Sub SaveBAPToDB(BAP As CentralDataStore.BauablaufplanStruktur)
        Dim CommandString As String = "delete from ablauf_struktur"

        ExecuteSQLString(CommandString)
        ExecuteSQLString(CommandString)
        ExecuteSQLString("delete from ablauf_soll")
        ExecuteSQLString("delete from ablauf_soll_verknupfung")

        For KalenderI As Integer = 1 To BAP.AnzahlKalender
            ' The comparison is True only for the first calendar, so the calendar tables are wiped
            ' once, before the first insert, and later calendars are appended. If AnzahlKalender
            ' is 0, the calendar tables are left as they were.
            SaveCompleteBAPKalenderToDB(BAP.Kalender(KalenderI), KalenderI = 1)
        Next

        ' The bar is set to AnzahlVorgange steps, and each task below advances it by one.
        ProgressWindow.ProgressBarSettings(True, BAP.AnzahlVorgange, "Bauablauf speichern...", dlg_BAPEditor.StatusStrip_Status, dlg_BAPEditor.ToolStripProgressBar_Progress, dlg_BAPEditor.ToolStripStatusLabel_Progress)

        For VorgangI As Integer = 1 To CInt(BAP.AnzahlVorgange)
            ' Tasks are saved after the calendars because kalender_uid is looked up by name in
            ' BAP. Each calendar's new UID was written back into BAP.Kalender through the ByRef
            ' parameter. The last three values always store base=1, show=0 and active=1.
            ExecuteSQLString("insert into ablauf_struktur (id,nr,bez,nr1,nr2,nr3,nr4,nr5,nr6,nr7,nr8,nr9,nr10,sammel,dauer,vorganger,nachfolger,kalender_uid,base,show,active) values (" _
                             & BAP.Vorgange(VorgangI).UID.ToString & "," _
                             & "'" & Replace(BAP.Vorgange(VorgangI).PSPNr, "'", "''") & "'," _
                             & "'" & Replace(BAP.Vorgange(VorgangI).Name, "'", "''") & "'," _
                             & BAP.Vorgange(VorgangI).nr1.ToString & "," _
                             & BAP.Vorgange(VorgangI).nr2.ToString & "," _
                             & BAP.Vorgange(VorgangI).nr3.ToString & "," _
                             & BAP.Vorgange(VorgangI).nr4.ToString & "," _
                             & BAP.Vorgange(VorgangI).nr5.ToString & "," _
                             & BAP.Vorgange(VorgangI).nr6.ToString & "," _
                             & BAP.Vorgange(VorgangI).nr7.ToString & "," _
                             & BAP.Vorgange(VorgangI).nr8.ToString & "," _
                             & BAP.Vorgange(VorgangI).nr9.ToString & "," _
                             & BAP.Vorgange(VorgangI).nr10.ToString & "," _
                             & BAP.Vorgange(VorgangI).Sammel.ToString & "," _
                             & "'" & Replace(BAP.Vorgange(VorgangI).Dauer, "'", "''") & "'," _
                             & "'" & Replace(BAP.Vorgange(VorgangI).VorgangerUID, "'", "''") & "'," _
                             & "'" & Replace(BAP.Vorgange(VorgangI).NachfolgerUID, "'", "''") & "'," _
                             & CentralBauablauf.GetKalenderUIDByName(BAP.Vorgange(VorgangI).KalenderName, BAP).ToString & "," _
                             & "1,0,1)")

            ' Each task also gets one ablauf_soll row with base=1, keyed by the same UID as its
            ' ablauf_struktur row.
            ExecuteSQLString("insert into ablauf_soll (ref,nr,von,bis,base) values(" _
                             & BAP.Vorgange(VorgangI).UID.ToString & "," _
                             & "'" & Replace(BAP.Vorgange(VorgangI).PSPNr, "'", "''") & "'," _
                             & "'" & BAP.Vorgange(VorgangI).Anfang.ToString & "'," _
                             & "'" & BAP.Vorgange(VorgangI).Ende.ToString & "',1)")
            ProgressWindow.ProgressBarRun(1, dlg_BAPEditor.StatusStrip_Status, dlg_BAPEditor.ToolStripProgressBar_Progress, dlg_BAPEditor.ToolStripStatusLabel_Progress, "Bauablauf speichern...(" & VorgangI.ToString & "/" & BAP.AnzahlVorgange.ToString & ")")
        Next
    End Sub

    ''' <summary>
    ''' This saves one calendar. It optionally wipes both calendar tables, inserts a new row, writes
    ''' the new id back into the caller's Kalender through ByRef, and then stores the weekday flags
    ''' and free days under that id.
    ''' </summary>
    Public Shared Sub SaveCompleteBAPKalenderToDB(ByRef Kalender As CentralDataStore.BauablaufKalenderStruktur, Delete As Boolean)
        If Delete = True Then
            ExecuteSQLString("delete from ablauf_kalender")
            ExecuteSQLString("delete from ablauf_kalender_days")
        End If

        Kalender.UID = SaveNewKalenderToDB(Kalender.Name)
        SaveKalenderOptions(Kalender)
    End Sub

    ''' <summary>
    ''' The insert uses default weekdays (Mo to Fr working, Sa and So not); SaveKalenderOptions
    ''' overwrites them afterwards. The id is read back by Name, with -1 as the fallback, so names
    ''' must be unique in ablauf_kalender for the result to be the new row.
    ''' </summary>
    Public Shared Function SaveNewKalenderToDB(KalenderName) As Integer
        ExecuteSQLString("insert into ablauf_kalender (Name,mo,di,mi,do,fr,sa,so) values ('" + Replace(KalenderName, "'", "''") + "',true,true,true,true,true,false,false)")
        Return CInt(GetSingleDBFieldValue("select * from ablauf_kalender where Name='" + Replace(KalenderName, "'", "''") + "'", "id", -1))
    End Function

    ''' <summary>
    ''' This removes a calendar and its free days, which ablauf_kalender_days links through base =
    ''' calendar id.
    ''' </summary>
    Public Shared Sub DeleteKalender(KalenderUID)
        ExecuteSQLString("delete from ablauf_kalender where id=" & KalenderUID.ToString)
        ExecuteSQLString("delete from ablauf_kalender_days where base=" & KalenderUID.ToString)
    End Sub

    ''' <summary>
    ''' Boolean.ToString yields True or False, the same literals SaveNewKalenderToDB writes. The row
    ''' is found by Kalender.UID, so the UID must already be set.
    ''' </summary>
    Public Shared Sub SaveKalenderOptions(Kalender As CentralDataStore.BauablaufKalenderStruktur)
        ExecuteSQLString("update ablauf_kalender set " _
                       & "Mo=" & Kalender.Mon.ToString & "," _
                       & "Di=" & Kalender.Die.ToString & "," _
                       & "Mi=" & Kalender.Mit.ToString & "," _
                       & "Do=" & Kalender.Don.ToString & "," _
                       & "Fr=" & Kalender.Fre.ToString & "," _
                       & "Sa=" & Kalender.Sam.ToString & "," _
                       & "So=" & Kalender.Son.ToString & " " _
                       & " where id=" & Kalender.UID.ToString)

        ' The free days are replaced, not merged: deleting them first keeps a re-save from
        ' duplicating them. With AnzahlFeiertage 0 the calendar ends up with no free days.
        ExecuteSQLString("delete from ablauf_kalender_days where base=" & Kalender.UID.ToString)

        ' FreieTage is 1-based. The von and bis values go in quoted and without escaping.
        For FreierTagI As Integer = 1 To Kalender.AnzahlFeiertage
            ExecuteSQLString("insert into ablauf_kalender_days (bez,von,bis,base) values(" _
                             & "'" & Replace(Kalender.FreieTage(FreierTagI).Bez, "'", "''") & "'," _
                             & "'" & Kalender.FreieTage(FreierTagI).von & "'," _
                             & "'" & Kalender.FreieTage(FreierTagI).bis & "'," _
                             & Kalender.UID.ToString & ")")
        Next
    End Sub
End Class
