' Reads and writes obstruction records in the behinderungen tables, and for one obstruction
' gathers its linked daily reports with their personnel, equipment and work entries. GetBTBsForBHA
' drives the read path. It finds the linked report IDs, copies each matching report from the
' shared Bautagesberichte.BTB array, then replaces its Personal, Gerate and Bauleistung arrays
' with the results of the three per-report helpers. These helper arrays start filling at slot 1
' and leave slot 0 at its default, so each count is Length - 1. SaveBehinderung calls CreateNewBHA
' first for a record with ID -1, then writes every field in one UPDATE on the shared dbcon
' connection.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Partial Public Class DataBaseCenter

#Region "Bautagesberichte und Behinderungen"
    ''' <summary>
    ''' Builds a report list for obstruction BHANr from the report IDs listed in behinderungen_btb,
    ''' taking each report's data from Bautagesberichte.BTB, which must already be loaded.
    ''' </summary>
    Public Shared Function GetBTBsForBHA(ByVal BHANr As Integer) As BautagesberichteStruktur
        Dim RetVal As BautagesberichteStruktur ' Rückgabewert der Funktion
        ' Slots 1 to 10000 are usable because the loop writes to position i + 1, so a list longer
        ' than 10000 IDs raises an index error.
        ReDim RetVal.BTB(10000)
        Dim BTBList As List(Of String) = GetDistinctStringListFromDBByField("behinderungen_btb", "ref_btb", False, "ref_bb", BHANr.ToString)
        For i = 0 To BTBList.Count - 1
            Dim BTBNr = BTBList.Item(i)
            Dim index As Integer = "-1"
            ' The ID compared here is the string taken from ref_btb, so it must match the ID text
            ' held in the shared report array.
            index = Array.FindIndex(Bautagesberichte.BTB, Function(x) x.ID = BTBNr)
            If index <> -1 Then
                ' A report's position is always i + 1, even after misses. For the list
                ' {"7","8","9"} with "8" not found, this gives BTB(1), a default BTB(2), BTB(3)
                ' and AnzahlBTB 3.
                RetVal.BTB(i + 1) = Bautagesberichte.BTB(index)
                ReDim RetVal.BTB(i + 1).Personal(1000)
                ' The helper's array replaces this report's own personnel list, keeping only the
                ' entries linked to this obstruction.
                RetVal.BTB(i + 1).Personal = GetBHAPersByBTB(BHANr.ToString, BTBNr.ToString)
                RetVal.BTB(i + 1).PersonalCount = RetVal.BTB(i + 1).Personal.Length - 1

                ReDim RetVal.BTB(i + 1).Gerate(1000)
                RetVal.BTB(i + 1).Gerate = GetBHAGerByBTB(BHANr.ToString, BTBNr.ToString)
                RetVal.BTB(i + 1).GerateCount = RetVal.BTB(i + 1).Gerate.Length - 1

                ' Unlike personnel and equipment, work entries are picked from the report's
                ' existing Bauleistung array rather than rebuilt from join rows.
                RetVal.BTB(i + 1).Bauleistung = GetBHALstByBTB(BHANr.ToString, BTBNr.ToString)
                RetVal.BTB(i + 1).BauleistungCount = RetVal.BTB(i + 1).Bauleistung.Length - 1
                RetVal.AnzahlBTB = i + 1
            End If
        Next
        ' Trims to an upper bound of AnzahlBTB + 1. Two reports found leave indices 0 to 3 with
        ' slot 3 empty, and none found leaves AnzahlBTB 0 with indices 0 to 1.
        ReDim Preserve RetVal.BTB(RetVal.AnzahlBTB + 1)
        Return RetVal
    End Function
    ''' <summary>
    ''' Returns those Bauleistung entries of report BTBNr in Bautagesberichte that
    ''' behinderungen_leistungen links to obstruction BBNr, matching each row's ref_lst against an
    ''' entry's id.
    ''' </summary>
    Public Shared Function GetBHALstByBTB(ByVal BBNr As String, ByVal BTBNr As String) As BauleistungStruktur()
        Dim RetVal(10000) As BauleistungStruktur ' Array von Gerätstrukturen
        Dim dsStg As New DataSet
        Dim TblStg As New DataTable
        Dim RowStg As DataRow
        Dim adaStg As New OleDb.OleDbDataAdapter()
        Dim strSQL As String
        Dim i As Long
        Dim intId As Integer
        Dim dblMix As Double
        Dim intLstIndex As Integer
        Dim strBez, strBezKurz, strKat, strTyp As String
        strSQL = "select * from behinderungen_leistungen where ref_bb=? and ref_btb=?"
        dsStg.Tables.Add(TblStg)
        adaStg = New OleDbDataAdapter(New OleDbCommand(strSQL, dbcon))
        ' OleDb placeholders are positional, so these Add calls must stay in the order of the ?
        ' marks. The string arguments are converted to the Double parameter type on execution.
        adaStg.SelectCommand.Parameters.Add("ref_bb", OleDbType.Double).Value = BBNr
        adaStg.SelectCommand.Parameters.Add("ref_btb", OleDbType.Double).Value = BTBNr
        adaStg.Fill(TblStg)
        i = 1
        For Each RowStg In TblStg.Rows
            intId = RowStg.Item("ref_lst")
            dblMix = "0"
            If Not DBNull.Value.Equals(RowStg.Item("ml")) Then
                dblMix = RowStg.Item("ml")
            End If
            ' The report lookup does not depend on the row, so it yields the same index on every
            ' pass, and BTBNr must exist in the shared array.
            Dim intBTBIndex = Array.FindIndex(Bautagesberichte.BTB, Function(x) x.ID = BTBNr)
            intLstIndex = Array.FindIndex(Bautagesberichte.BTB(intBTBIndex).Bauleistung, Function(x) x.id = intId)
            ' A ref_lst with no matching entry is skipped without leaving a gap, because i only
            ' advances on a match.
            If intLstIndex <> -1 Then
                RetVal(i) = Bautagesberichte.BTB(intBTBIndex).Bauleistung(intLstIndex)
                i = i + 1
            End If
        Next
        ' i is one past the last filled slot. Three matches give i = 4 and bounds 0 to 3, while no
        ' rows leave only slot 0, which callers count as zero entries.
        ReDim Preserve RetVal(i - 1)
        adaStg.Dispose()
        dsStg.Dispose()
        TblStg.Dispose()
        Return RetVal

    End Function
    ''' <summary>
    ''' Builds the equipment entries linked to one obstruction and report, filling from slot 1 up to
    ''' at most slot 10000.
    ''' </summary>
    Public Shared Function GetBHAGerByBTB(ByVal BBNr As String, ByVal BTBNr As String) As GerateStruktur()
        Dim RetVal(10000) As GerateStruktur ' Array von Gerätstrukturen
        Dim dsStg As New DataSet
        Dim TblStg As New DataTable
        Dim RowStg As DataRow
        Dim adaStg As New Data.OleDb.OleDbDataAdapter()
        Dim intSQL As String

        Dim i As Long

        ' The chain runs from ref_ressource to a ressourcen_gerat_storung row, on through its
        ' pers_ref_id to ressourcen_gerat_ref, and then by ref_gerat to the ressourcen_gerat row
        ' giving kat, art and typ_bez. Inner joins drop any link whose chain is incomplete, and
        ' typ_ressource = 2 selects equipment links.
        intSQL = "SELECT behinderungen_ressourcen.id, behinderungen_ressourcen.ref_bb, behinderungen_ressourcen.ref_btb, behinderungen_ressourcen.typ_ressource, behinderungen_ressourcen.ref_ressource, ressourcen_gerat_storung.pers_ref_id, ressourcen_gerat_storung.count, ressourcen_gerat_storung.zeit_von, ressourcen_gerat_storung.zeit_bis, ressourcen_gerat_storung.zeit_pause, ressourcen_gerat_storung.zeit_az_dauer, ressourcen_gerat_storung.ttl_az, ressourcen_gerat.kat, ressourcen_gerat.art, ressourcen_gerat.typ_bez, ressourcen_gerat_ref.ref_gerat "
        intSQL = intSQL & "FROM ((behinderungen_ressourcen INNER JOIN ressourcen_gerat_storung ON behinderungen_ressourcen.ref_ressource = ressourcen_gerat_storung.id) INNER JOIN ressourcen_gerat_ref ON ressourcen_gerat_storung.pers_ref_id = ressourcen_gerat_ref.id) INNER JOIN ressourcen_gerat ON ressourcen_gerat_ref.ref_gerat = ressourcen_gerat.id "
        intSQL = intSQL & "WHERE (((behinderungen_ressourcen.ref_bb)=?) AND ((behinderungen_ressourcen.ref_btb)=?) AND ((behinderungen_ressourcen.typ_ressource)=2))"
        dsStg.Tables.Add(TblStg)
        adaStg = New OleDbDataAdapter(New OleDbCommand(intSQL, dbcon))
        adaStg.SelectCommand.Parameters.Add("ref_bb", OleDbType.Double).Value = BBNr
        adaStg.SelectCommand.Parameters.Add("ref_btb", OleDbType.Double).Value = BTBNr
        adaStg.Fill(TblStg)
        i = 1
        For Each RowStg In TblStg.Rows
            ' DBId keeps the storung row the link points to, while id keeps the master equipment
            ' row.
            RetVal(i).DBId = RowStg.Item("ref_ressource")
            RetVal(i).id = RowStg.Item("ref_gerat")
            RetVal(i).Count = RowStg.Item("count")
            RetVal(i).kat = RowStg.Item("kat")
            RetVal(i).art = RowStg.Item("art")
            RetVal(i).typ = RowStg.Item("typ_bez")
            RetVal(i).ZeitVon = RowStg.Item("zeit_von")
            RetVal(i).ZeitBis = RowStg.Item("zeit_bis")
            RetVal(i).ZeitPause = RowStg.Item("zeit_pause")
            RetVal(i).ZeitDauer = RowStg.Item("zeit_az_dauer")
            RetVal(i).ZeitDauerTTL = RowStg.Item("ttl_az")
            i = i + 1
        Next
        ' Same trim as in the other helpers: n rows give bounds 0 to n, with slot 0 left at its
        ' default.
        ReDim Preserve RetVal(i - 1)
        adaStg.Dispose()
        dsStg.Dispose()
        TblStg.Dispose()
        Return RetVal

    End Function
    ''' <summary>
    ''' Builds the personnel entries linked to one obstruction and report, filling from slot 1 up to
    ''' at most slot 10000.
    ''' </summary>
    Public Shared Function GetBHAPersByBTB(ByVal BBNr As String, ByVal BTBNr As String) As PersonalStruktur()
        Dim RetVal(10000) As PersonalStruktur ' Array von Gerätstrukturen
        Dim dsStg As New DataSet
        Dim TblStg As New DataTable
        Dim RowStg As DataRow
        Dim adaStg As New Data.OleDb.OleDbDataAdapter()
        Dim intSQL As String

        Dim i As Long

        ' Follows the same join chain as the equipment query through the personal tables, and
        ' typ_ressource = 1 selects personnel links. Two id columns are selected, so the loop
        ' reads ref_ressource instead of "id".
        intSQL = "SELECT behinderungen_ressourcen.id, behinderungen_ressourcen.ref_bb, behinderungen_ressourcen.ref_btb, behinderungen_ressourcen.typ_ressource, behinderungen_ressourcen.ref_ressource, ressourcen_personal_storung.id, ressourcen_personal_storung.pers_ref_id, ressourcen_personal_storung.count, ressourcen_personal_storung.zeit_von, ressourcen_personal_storung.zeit_bis, ressourcen_personal_storung.zeit_pause, ressourcen_personal_storung.zeit_az_dauer, ressourcen_personal_storung.ttl_az, ressourcen_personal_ref.ref_personal, ressourcen_personal.bez, ressourcen_personal.pers_name, ressourcen_personal.kat "
        intSQL = intSQL & "FROM ((behinderungen_ressourcen INNER JOIN ressourcen_personal_storung ON behinderungen_ressourcen.ref_ressource = ressourcen_personal_storung.id) INNER JOIN ressourcen_personal_ref ON ressourcen_personal_storung.pers_ref_id = ressourcen_personal_ref.id) INNER JOIN ressourcen_personal ON ressourcen_personal_ref.ref_personal = ressourcen_personal.id "
        intSQL = intSQL & "WHERE (((behinderungen_ressourcen.ref_bb)=?) AND ((behinderungen_ressourcen.ref_btb)=?) AND ((behinderungen_ressourcen.typ_ressource)=1))"
        dsStg.Tables.Add(TblStg)
        adaStg = New OleDbDataAdapter(New OleDbCommand(intSQL, dbcon))
        adaStg.SelectCommand.Parameters.Add("ref_bb", OleDbType.Double).Value = BBNr
        adaStg.SelectCommand.Parameters.Add("ref_btb", OleDbType.Double).Value = BTBNr
        adaStg.Fill(TblStg)
        i = 1
        For Each RowStg In TblStg.Rows
            ' DBId is the linked ressourcen_personal_storung row, and id is the
            ' ressourcen_personal master row.
            RetVal(i).DBId = RowStg.Item("ref_ressource")
            RetVal(i).id = RowStg.Item("ref_personal")
            RetVal(i).Count = RowStg.Item("count")
            RetVal(i).kat = RowStg.Item("kat")
            RetVal(i).bez = RowStg.Item("bez")
            RetVal(i).pers_name = RowStg.Item("pers_name")
            RetVal(i).ZeitVon = RowStg.Item("zeit_von")
            RetVal(i).ZeitBis = RowStg.Item("zeit_bis")
            RetVal(i).ZeitPause = RowStg.Item("zeit_pause")
            RetVal(i).ZeitDauer = RowStg.Item("zeit_az_dauer")
            RetVal(i).ZeitDauerTTL = RowStg.Item("ttl_az")
            i = i + 1
        Next
        ReDim Preserve RetVal(i - 1)
        adaStg.Dispose()
        dsStg.Dispose()
        TblStg.Dispose()
        Return RetVal

    End Function


    ''' <summary>
    ''' Loads every row of the named table, ordered by pers_ref_id. TableName is inserted unquoted,
    ''' so it must name a table with id, pers_ref_id, count, zeit_von, zeit_bis, zeit_pause,
    ''' zeit_az_dauer and ttl_az, as the two storung tables joined above have.
    ''' </summary>
    Public Shared Function GetRessBHA(ByVal TableName As String) As RessourceBHAStructur
        Dim returnBHA As RessourceBHAStructur

        Dim dsRess As New DataSet
        Dim tblRess As New DataTable
        Dim rowRess As DataRow
        Dim adaRess As New Data.OleDb.OleDbDataAdapter()
        Dim intResID As Int64 = 0
        Dim intSQL As String

        ' Bounds are 0 to 1000 with slot 0 unused, so a table with more than 1000 rows raises an
        ' index error. The array is never trimmed, and Anzahl tells how many slots are filled.
        ReDim returnBHA.Ressource(1000)

        intSQL = "SELECT * from " & TableName & " order by pers_ref_id"
        dsRess.Tables.Add(tblRess)
        adaRess = New OleDbDataAdapter(intSQL, dbcon)
        adaRess.Fill(tblRess)

        For Each rowRess In tblRess.Rows
            intResID = intResID + 1
            returnBHA.Ressource(intResID).id = rowRess.Item("id") 'id
            returnBHA.Ressource(intResID).ress_ref_id = rowRess.Item("pers_ref_id") 'Ressource_id
            returnBHA.Ressource(intResID).Count = rowRess.Item("count")
            returnBHA.Ressource(intResID).ZeitVon = rowRess.Item("zeit_von")
            returnBHA.Ressource(intResID).ZeitBis = rowRess.Item("zeit_bis")
            returnBHA.Ressource(intResID).ZeitPause = rowRess.Item("zeit_pause")
            returnBHA.Ressource(intResID).ZeitDauer = rowRess.Item("zeit_az_dauer")
            returnBHA.Ressource(intResID).ZeitDauerTTL = rowRess.Item("ttl_az")
        Next
        ' Anzahl equals the row count, because intResID advanced once per row starting from 0.
        returnBHA.Anzahl = intResID

        adaRess.Dispose()
        dsRess.Dispose()
        tblRess.Dispose()

        Return returnBHA
    End Function
    ''' <summary>
    ''' Loads all link rows between obstructions, reports and resources, ordered so that links of
    ''' one obstruction and report sit together.
    ''' </summary>
    Public Shared Function GetBHARessourcen() As BHARessourcenStruktur

        Dim returnBHARess As BHARessourcenStruktur
        Dim dsRess As New DataSet
        Dim tblRess As New DataTable
        Dim rowRess As DataRow
        Dim adaRess As New OleDb.OleDbDataAdapter()
        Dim intResID As Int64 = 0
        Dim intSQL As String

        intSQL = "SELECT * from behinderungen_ressourcen order by ref_bb, ref_btb, typ_ressource"
        dsRess.Tables.Add(tblRess)
        adaRess = New OleDbDataAdapter(intSQL, dbcon)
        adaRess.Fill(tblRess)
        ' The upper bound is never below the row count, so filling from slot 1 always fits. For
        ' example, 1500 rows give bound 1500 and use slots 1 to 1500.
        ReDim returnBHARess.Ressource(Math.Max(1000, tblRess.Rows.Count))

        For Each rowRess In tblRess.Rows
            intResID = intResID + 1
            returnBHARess.Ressource(intResID).ref_bb = rowRess.Item("ref_bb") 'id
            returnBHARess.Ressource(intResID).ref_btb = rowRess.Item("ref_btb") 'Ressource_id
            returnBHARess.Ressource(intResID).typ_ressource = rowRess.Item("typ_ressource")
            returnBHARess.Ressource(intResID).ref_ressource = rowRess.Item("ref_ressource")
        Next
        returnBHARess.AnzahlRessourcen = intResID

        adaRess.Dispose()
        dsRess.Dispose()
        tblRess.Dispose()

        Return returnBHARess
    End Function
    ''' <summary>
    ''' Inserts a new obstruction row and returns its database id, its number and its running number
    ''' within type Typ.
    ''' </summary>
    Public Shared Function CreateNewBHA(ByVal Typ As String) As BehinderungenBasisStruktur
        Dim intSQL As String
        Dim maxBHANr As Integer = 0
        Dim maxBHALfdNr As Integer = 0
        Dim newBHANr As Integer
        Dim newBHALfdNr As Integer
        Dim newBHAid As Integer
        Dim newBHA As BehinderungenBasisStruktur
        ' bb_nr counts across all obstructions, lfdnr only within one stortyp, and "0" is passed
        ' as the fallback value. With a highest bb_nr of 41 and a highest lfdnr of 5 for this
        ' type, the new row gets 42 and 6.
        maxBHANr = GetSingleDBFieldValue("select max(bb_nr) as maxnr from behinderungen_daten", "maxnr", "0")
        maxBHALfdNr = GetSingleDBFieldValue("select max(lfdnr) as maxnr from behinderungen_daten where stortyp='" & Replace(Typ, "'", "''") & "'", "maxnr", "0")
        newBHANr = maxBHANr + 1
        newBHALfdNr = maxBHALfdNr + 1

        ' Only the two numbers are inserted. stortyp is written later by the update in
        ' SaveBehinderung, and only after that does this row count toward the lfdnr maximum of its
        ' type.
        intSQL = "insert into behinderungen_daten (bb_nr,lfdnr) values("
        intSQL = intSQL & newBHANr.ToString & ","
        intSQL = intSQL & newBHALfdNr.ToString & ")"
        ExecuteSQLString(intSQL)
        ' The new id is read back by the bb_nr and lfdnr pair. The fallback "-1" is the value
        ' SaveBehinderung treats as not yet stored.
        newBHAid = GetSingleDBFieldValue("select id from behinderungen_daten where bb_nr=" & newBHANr.ToString & " and lfdnr=" & newBHALfdNr.ToString, "id", "-1")
        newBHA = New BehinderungenBasisStruktur
        newBHA.ID = newBHAid
        newBHA.Nr = newBHANr
        newBHA.LfdNr = newBHALfdNr
        Return newBHA
    End Function
    ''' <summary>
    ''' Stores BHA and returns it. For a new record the returned value carries the assigned ID, Nr
    ''' and LfdNr, so callers should keep it.
    ''' </summary>
    Public Shared Function SaveBehinderung(ByVal BHA As BehinderungenBasisStruktur) As BehinderungenBasisStruktur
        Dim newBHA As BehinderungenBasisStruktur
        Dim intSQL As String


        If BHA.ID = -1 Then
            ' Ein neues Bautagesbericht datasatz in der DB anlegen
            newBHA = CreateNewBHA(BHA.Typ)
            BHA.ID = newBHA.ID
            BHA.Nr = newBHA.Nr
            BHA.LfdNr = newBHA.LfdNr

        End If
        ' Checked again because CreateNewBHA can return ID -1 when its read-back finds no row, and
        ' then no update is run.
        If BHA.ID <> -1 Then
            ' update
            intSQL = "update behinderungen_daten set "
            intSQL = intSQL & "bb_nr=" & BHA.Nr.ToString & ","
            intSQL = intSQL & "lfdnr=" & BHA.LfdNr.ToString & ","
            ' Doubling each apostrophe keeps the value a single SQL string literal.
            intSQL = intSQL & "stortyp='" & Replace(BHA.Typ, "'", "''") & "',"
            intSQL = intSQL & "bearbeiter='" & Replace(BHA.Bearbeiter, "'", "''") & "',"
            intSQL = intSQL & "bez_kurz='" & Replace(BHA.BezKurz, "'", "''") & "',"
            intSQL = intSQL & "ort='" & Replace(BHA.Ort, "'", "''") & "',"
            ' A date equal to Nothing, its type's default, is left out of the SET list, so the
            ' stored column keeps its previous value.
            If BHA.Datum <> Nothing Then
                ' CStr formats the date with the current culture, and the database must accept
                ' that text.
                intSQL = intSQL & "datum='" & CStr(BHA.Datum) & "',"
            End If
            If BHA.Anfang <> Nothing Then
                intSQL = intSQL & "beginn='" & CStr(BHA.Anfang) & "',"
            End If
            If BHA.Ende <> Nothing Then
                intSQL = intSQL & "ende='" & CStr(BHA.Ende) & "',"
            End If
            If BHA.Abmeldung <> Nothing Then
                intSQL = intSQL & "datum_abmeldung='" & CStr(BHA.Abmeldung) & "',"
            End If
            intSQL = intSQL & "Urs_Witt_list='" & Replace(BHA.Urs_Witt_list, "'", "''") & "',"
            intSQL = intSQL & "Urs_Witt_txt='" & Replace(BHA.Urs_Witt_txt, "'", "''") & "',"
            intSQL = intSQL & "Urs_witt_memo='" & Replace(BHA.Urs_witt_memo, "'", "''") & "',"
            intSQL = intSQL & "Urs_Vorl_Grund_list='" & Replace(BHA.Urs_Vorl_Grund_list, "'", "''") & "',"
            intSQL = intSQL & "Urs_Vorl_Grund_txt='" & Replace(BHA.Urs_Vorl_Grund_txt, "'", "''") & "',"
            intSQL = intSQL & "Urs_Vorl_Verus_list='" & Replace(BHA.Urs_Vorl_Verus_list, "'", "''") & "',"
            intSQL = intSQL & "Urs_Vorl_Verurs_txt='" & Replace(BHA.Urs_Vorl_Verurs_txt, "'", "''") & "',"
            intSQL = intSQL & "Urs_Vorl_memo='" & Replace(BHA.Urs_Vorl_memo, "'", "''") & "',"
            intSQL = intSQL & "Urs_Plan_Grund_list='" & Replace(BHA.Urs_Plan_Grund_list, "'", "''") & "',"
            intSQL = intSQL & "Urs_Plan_Grund_txt='" & Replace(BHA.Urs_Plan_Grund_txt, "'", "''") & "',"
            intSQL = intSQL & "Urs_Plan_Verus_list='" & Replace(BHA.Urs_Plan_Verus_list, "'", "''") & "',"
            intSQL = intSQL & "Urs_Plan_Verurs_txt='" & Replace(BHA.Urs_Plan_Verurs_txt, "'", "''") & "',"
            intSQL = intSQL & "Urs_Plan_memo='" & Replace(BHA.Urs_Plan_memo, "'", "''") & "',"
            intSQL = intSQL & "Urs_Anord_Grund_list='" & Replace(BHA.Urs_Anord_Grund_list, "'", "''") & "',"
            intSQL = intSQL & "Urs_Anord_Grund_txt='" & Replace(BHA.Urs_Anord_Grund_txt, "'", "''") & "',"
            intSQL = intSQL & "Urs_Anord_Verus_list='" & Replace(BHA.Urs_Anord_Verus_list, "'", "''") & "',"
            intSQL = intSQL & "Urs_Anord_Verurs_txt='" & Replace(BHA.Urs_Anord_Verurs_txt, "'", "''") & "',"
            intSQL = intSQL & "Urs_Anord_Art_list='" & Replace(BHA.Urs_Anord_Art_list, "'", "''") & "',"
            intSQL = intSQL & "Urs_Anord_memo='" & Replace(BHA.Urs_Anord_memo, "'", "''") & "',"
            intSQL = intSQL & "Ausw_list='" & Replace(BHA.Ausw_list, "'", "''") & "', "
            intSQL = intSQL & "Ausw_txt='" & Replace(BHA.Ausw_txt, "'", "''") & "', "
            ' This is the only SET clause without a trailing comma, because the WHERE follows it,
            ' so any added field must go before it.
            intSQL = intSQL & "Ausw_memo='" & Replace(BHA.Ausw_memo, "'", "''") & "' "
            intSQL = intSQL & "where id=" & BHA.ID.ToString()
            ExecuteSQLString(intSQL)
        End If
        Return BHA
    End Function



#End Region


End Class
