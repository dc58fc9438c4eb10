' Reads personnel and equipment master data, per-BTB assignments and category lists from an OleDb
' database, and writes inserts, updates and deletes back to it. Most methods build an SQL string,
' run it through an OleDbDataAdapter on the shared dbcon connection with Fill, and dispose the
' adapter, DataSet and DataTable afterwards. Fill is also used for insert, update and delete
' statements. The loaders write into arrays indexed from 1, and keep the row count either in slot
' 0 or in a separate counter of CentralDataStore. SqlText and SqlNumber format the values that are
' placed directly into the SQL text.
Imports System.Data.OleDb
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms.TreeNode
Partial Public Class DataBaseCenter

    ''' <summary>
    ''' Prepares a value for use inside a quoted SQL string literal. Nothing becomes an empty
    ''' string, and each single quote is doubled, so "it's" becomes "it''s".
    ''' </summary>
    Private Shared Function SqlText(Value As String) As String
        Return If(Value, "").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Turns a decimal text written with either a comma or a dot into an invariant-culture number
    ''' literal, so "7,5" parses to 7.5 and is returned as "7.5". Nothing throws on Replace. Text
    ''' that still does not parse after the comma swap throws a FormatException, for example
    ''' "1.234,5", which becomes "1.234.5".
    ''' </summary>
    Private Shared Function SqlNumber(Value As String) As String
        Return Double.Parse(Value.Replace(",", "."), Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Builds a three-level tree (Field1 &gt; Field2 &gt; Field3) from one query. It finds the
    ''' group breaks by comparing each row with the previous values, which only works because of the
    ''' ORDER BY on the same three fields. Only the leaf nodes carry the row id in Tag and Name, and
    ''' the leaf icon depends on GroupField and the aktiv flag.
    ''' </summary>
    Public Shared Function GetRessourcesToTreeView(TableName As String, Field1 As String, Field2 As String, Field3 As String, GroupField As String, AktivOnly As Boolean, Optional SelectedOnly As Boolean = False) As TreeView
        Dim tvv As New TreeView
        Dim dbst As String
        Dim ds As New DataSet
        Dim DataTabelle As New DataTable
        Dim da As New OleDbDataAdapter
        dbst = "select " & Field1 & "," & Field2 & "," & Field3 & "," & GroupField & ",id,aktiv from " & TableName & " "
        ' AktivOnly.ToString is always "True" inside this If, so the filter reads "where
        ' aktiv=True". With both flags set the query ends in "where aktiv=True and show=True order
        ' by ...".
        If AktivOnly Then dbst = dbst & "where aktiv=" & AktivOnly.ToString
        If SelectedOnly Then
            ' The connector depends on whether the aktiv filter already opened the WHERE clause.
            If AktivOnly Then dbst = dbst & " and " Else dbst = dbst & "where "
            dbst = dbst & "show=" & SelectedOnly.ToString
        End If
        dbst = dbst & " order by " & Field1 & "," & Field2 & "," & Field3
        ds.Tables.Add(DataTabelle)
        da = New OleDbDataAdapter(dbst, dbcon)
        da.Fill(DataTabelle)
        Dim f1, f2, f3, gr, id As String
        Dim f11, f22, f33 As String
        ' The previous-value trackers start empty, so the first row whose Field1 is non-empty
        ' opens a level-1 node. A first row whose Field1 is empty matches "" and opens no new
        ' level-1 node.
        f11 = ""
        f22 = ""
        f33 = ""
        Dim dr As DataRow
        Dim aktiv As Boolean
        Dim tnode1, tnode2, tnode3 As New TreeNode
        For Each dr In DataTabelle.Rows
            f1 = dr(Field1)
            f2 = dr(Field2)
            f3 = dr(Field3)
            gr = dr(GroupField)
            id = dr("id")
            aktiv = dr("aktiv")

            ' A new Field1 value resets f22 and f33. Because of that, a Field2 value that repeats
            ' under a different Field1 still gets its own level-2 node.
            If f11 <> f1 Then
                f11 = f1
                f22 = ""
                f33 = ""
                tnode1 = tvv.Nodes.Add(f1)
                tnode1.ImageIndex = 0
                tvv.SelectedNode = tnode1
                ' Group nodes get a Tag of Nothing, so only leaves hold an id.
                tvv.SelectedNode.Tag = Nothing
            End If
            If f22 <> f2 Then
                tvv.SelectedNode = tnode1
                f22 = f2
                f33 = ""
                tnode2 = tvv.SelectedNode.Nodes.Add(f2)
                tnode2.ImageIndex = 0
                tvv.SelectedNode = tnode2
                tvv.SelectedNode.Tag = Nothing
            End If
            ' Consecutive rows with the same Field1/Field2/Field3 produce only one leaf, which
            ' carries the id of the first of those rows.
            If f33 <> f3 Then
                tvv.SelectedNode = tnode2
                f33 = f3
                tnode3 = tvv.SelectedNode.Nodes.Add(f3)
                tnode3.ForeColor = Color.DarkSlateBlue
                tnode3.Tag = id
                ' Picks the icon: "Einzelperson" uses 3 (active) or 2, "Personengruppe" uses 7 or
                ' 6, and any other group uses 11 or 10. Each pair is one apart, with the active
                ' variant one higher.
                If gr = "Einzelperson" And aktiv Then
                    tnode3.ImageIndex = 3
                ElseIf gr = "Einzelperson" And aktiv = False Then
                    tnode3.ImageIndex = 2
                ElseIf gr = "Personengruppe" And aktiv Then
                    tnode3.ImageIndex = 7
                ElseIf gr = "Personengruppe" And aktiv = False Then
                    tnode3.ImageIndex = 6
                ElseIf aktiv Then
                    tnode3.ImageIndex = 11
                Else
                    tnode3.ImageIndex = 10
                End If
                ' Leaves the tree's SelectedNode on the last leaf written. The Tag is set again
                ' here to the same id.
                tvv.SelectedNode = tnode3
                tvv.SelectedNode.Tag = id
                tvv.SelectedNode.Name = id
            End If
        Next
        tnode1 = Nothing
        tnode2 = Nothing
        tnode3 = Nothing
        da.Dispose()
        ds.Dispose()
        DataTabelle.Dispose()
        Return tvv
    End Function

    ''' <summary>
    ''' Loads the equipment assigned to one BTB, joined with the master data for kat, art and
    ''' typ_bez. Rows fill entries 1..n, and entry 0 holds only n in its Count field. The array has
    ''' indices 0 to 100, so a 101st row would exceed the bounds and throw IndexOutOfRangeException.
    ''' </summary>
    Public Shared Function LoadGerateForBTB(BTBID As Integer) As CentralDataStore.GerateStruktur()
        Dim Liste(100) As CentralDataStore.GerateStruktur
        Dim dbst As String
        Dim ds As New DataSet
        Dim DataTabelle As New DataTable
        Dim da As New OleDbDataAdapter
        ' ressourcen_gerat_ref.* supplies id, ref_gerat, count and the zeit_* columns that are
        ' read below.
        dbst = "SELECT ressourcen_gerat_ref.*, ressourcen_gerat.kat, ressourcen_gerat.art, ressourcen_gerat.typ_bez "
        dbst &= "FROM ressourcen_gerat_ref INNER JOIN ressourcen_gerat ON ressourcen_gerat_ref.ref_gerat = ressourcen_gerat.id "
        dbst &= "where ref_btb=" & BTBID.ToString & " "
        dbst &= "ORDER BY ressourcen_gerat.kat, ressourcen_gerat.art, ressourcen_gerat.typ_bez"

        ds.Tables.Add(DataTabelle)
        da = New OleDbDataAdapter(dbst, dbcon)
        da.Fill(DataTabelle)
        Dim dr As DataRow
        Dim Counter As Integer = 0
        For Each dr In DataTabelle.Rows
            ' Counter is incremented before the write, so the first row lands in Liste(1) and slot
            ' 0 stays free for the count.
            Counter += 1
            Liste(Counter).DBId = dr("id")
            Liste(Counter).id = dr("ref_gerat")
            Liste(Counter).Count = dr("count")
            Liste(Counter).kat = dr("kat")
            Liste(Counter).typ = dr("typ_bez")
            Liste(Counter).art = dr("art")
            Liste(Counter).ZeitVon = dr("zeit_von")
            Liste(Counter).ZeitBis = dr("zeit_bis")
            Liste(Counter).ZeitPause = dr("zeit_pause")
            Liste(Counter).ZeitDauer = dr("zeit_az")
            Liste(Counter).ZeitDauerTTL = dr("zeit_az_dauer")
        Next
        da.Dispose()
        ds.Dispose()
        DataTabelle.Dispose()
        dr = Nothing
        ' Callers read the number of valid entries from Liste(0).Count. With no matching rows it
        ' is 0.
        Liste(0).Count = Counter
        Return Liste
    End Function

    ''' <summary>
    ''' Same layout as LoadGerateForBTB, but for personnel assigned to one BTB: entries 1..n, with n
    ''' in Liste(0).Count. A 101st row exceeds the array bounds.
    ''' </summary>
    Public Shared Function LoadPersonalForBTB(BTBID As Integer) As CentralDataStore.PersonalStruktur()
        Dim Liste(100) As CentralDataStore.PersonalStruktur
        Dim dbst As String
        Dim ds As New DataSet
        Dim DataTabelle As New DataTable
        Dim da As New OleDbDataAdapter
        ' count is written as [count] so the database reads it as the column name rather than the
        ' aggregate function.
        dbst = "SELECT ressourcen_personal_ref.id, ressourcen_personal_ref.ref_personal, ressourcen_personal_ref.[count], ressourcen_personal_ref.zeit_von, ressourcen_personal_ref.zeit_bis, ressourcen_personal_ref.zeit_pause, ressourcen_personal_ref.zeit_az, ressourcen_personal_ref.zeit_az_dauer, ressourcen_personal.kat, ressourcen_personal.bez, ressourcen_personal.pers_name "
        dbst &= "FROM ressourcen_personal_ref INNER JOIN ressourcen_personal ON ressourcen_personal_ref.ref_personal = ressourcen_personal.id "
        dbst &= "where ref_btb=" & BTBID.ToString & " "
        dbst &= "ORDER BY orderno, ressourcen_personal.kat, ressourcen_personal.orderno, ressourcen_personal.bez, ressourcen_personal.pers_name"

        ds.Tables.Add(DataTabelle)
        da = New OleDbDataAdapter(dbst, dbcon)
        da.Fill(DataTabelle)
        Dim dr As DataRow
        Dim Counter As Integer = 0
        For Each dr In DataTabelle.Rows
            Counter += 1
            Liste(Counter).DBId = dr("id")
            Liste(Counter).id = dr("ref_personal")
            Liste(Counter).Count = dr("count")
            Liste(Counter).kat = dr("kat")
            Liste(Counter).bez = dr("bez")
            Liste(Counter).pers_name = dr("pers_name")
            Liste(Counter).ZeitVon = dr("zeit_von")
            Liste(Counter).ZeitBis = dr("zeit_bis")
            Liste(Counter).ZeitPause = dr("zeit_pause")
            Liste(Counter).ZeitDauer = dr("zeit_az")
            Liste(Counter).ZeitDauerTTL = dr("zeit_az_dauer")
        Next
        da.Dispose()
        ds.Dispose()
        DataTabelle.Dispose()
        dr = Nothing
        Liste(0).Count = Counter
        Return Liste
    End Function

    ''' <summary>
    ''' Reloads the whole personnel master list into CentralDataStore.Ressources.Personal starting
    ''' at index 1, with AnzahlPers as the count. It runs one extra count query per row to set the
    ''' used flag.
    ''' </summary>
    Public Shared Sub LoadPersonalListe()
        Dim dbst As String
        Dim ds As New DataSet
        Dim DataTabelle As New DataTable
        Dim da As New OleDbDataAdapter
        dbst = "select * from ressourcen_personal order by orderno, kat, bez, pers_name"
        ds.Tables.Add(DataTabelle)
        da = New OleDbDataAdapter(dbst, dbcon)
        da.Fill(DataTabelle)
        ' The counter is reset before loading, so reloading overwrites entries from 1 upward
        ' instead of appending. Entries beyond the new count keep their old contents.
        CentralDataStore.Ressources.AnzahlPers = 0
        Dim dr As DataRow
        For Each dr In DataTabelle.Rows
            CentralDataStore.Ressources.AnzahlPers += 1
            CentralDataStore.Ressources.Personal(CentralDataStore.Ressources.AnzahlPers).id = dr("id")
            CentralDataStore.Ressources.Personal(CentralDataStore.Ressources.AnzahlPers).kat = dr("kat")
            CentralDataStore.Ressources.Personal(CentralDataStore.Ressources.AnzahlPers).bez = dr("bez")
            CentralDataStore.Ressources.Personal(CentralDataStore.Ressources.AnzahlPers).pers_name = dr("pers_name")
            CentralDataStore.Ressources.Personal(CentralDataStore.Ressources.AnzahlPers).art = dr("art")
            ' An "Einzelperson" can be assigned at most once, while any other art allows up to 50.
            If CentralDataStore.Ressources.Personal(CentralDataStore.Ressources.AnzahlPers).art = "Einzelperson" Then
                CentralDataStore.Ressources.Personal(CentralDataStore.Ressources.AnzahlPers).MaxCount = 1
            Else
                CentralDataStore.Ressources.Personal(CentralDataStore.Ressources.AnzahlPers).MaxCount = 50
            End If

            CentralDataStore.Ressources.Personal(CentralDataStore.Ressources.AnzahlPers).show = dr("show")
            CentralDataStore.Ressources.Personal(CentralDataStore.Ressources.AnzahlPers).aktiv = dr("aktiv")
            CentralDataStore.Ressources.Personal(CentralDataStore.Ressources.AnzahlPers).orderno = dr("orderno")
            ' used becomes true when the anz value for this person's references is above 0,
            ' meaning at least one ressourcen_personal_ref row points to it.
            dbst = "select count(ref_personal) as anz from ressourcen_personal_ref where ref_personal=" & dr("id").ToString
            CentralDataStore.Ressources.Personal(CentralDataStore.Ressources.AnzahlPers).used = GetSingleDBFieldValue(dbst, "anz", "0") > 0
        Next
        da.Dispose()
        ds.Dispose()
        DataTabelle.Dispose()
        dr = Nothing
    End Sub

    ''' <summary>
    ''' Loads id/value pairs from a category table into TmpList starting at index 1. The array is a
    ''' reference type, so the caller's entries are the ones written. It also marks each category as
    ''' used or not, and stores the count in one of two CentralDataStore counters.
    ''' </summary>
    Public Shared Sub LoadDataWithTagToList(TmpList() As CentralDataStore.RemarksInternKatStruktur, TableName As String, ValueFieldName As String, IDFieldName As String)
        Dim dbst As String
        Dim ds As New DataSet
        Dim DataTabelle As New DataTable
        Dim da As New OleDbDataAdapter
        dbst = "select " & IDFieldName & ", " & ValueFieldName & " from " & TableName & " order by " & ValueFieldName
        ds.Tables.Add(DataTabelle)
        da = New OleDbDataAdapter(dbst, dbcon)
        da.Fill(DataTabelle)
        Dim ID As Integer = 0
        Dim dr As DataRow
        For Each dr In DataTabelle.Rows
            ID += 1
            TmpList(ID).ID = dr(IDFieldName)
            TmpList(ID).Kat = dr(ValueFieldName)
            ' The referencing table is the part of TableName before the first underscore, so
            ' "abc_kat" is checked in "abc". A name without an underscore makes IndexOf return -1,
            ' and Substring then throws ArgumentOutOfRangeException.
            Dim tbname As String = TableName.Substring(0, TableName.IndexOf("_"))
            ' The count query reads the "id" column rather than IDFieldName, so the table must
            ' have a column named id.
            dbst = "select count(ref_kat) as anz from " & tbname & " where ref_kat=" & dr("id").ToString
            TmpList(ID).Used = GetSingleDBFieldValue(dbst, "anz", "0") > 0
        Next
        ' Which counter receives the row count depends only on whether the table name contains
        ' "remarks".
        If TableName.Contains("remarks") Then
            CentralDataStore.OptionsBTB.RemarksIntern.RemarksListCount = ID
        Else
            CentralDataStore.OptionsBTB.RemarksIntern.InternListCount = ID
        End If

        da.Dispose()
        ds.Dispose()
        DataTabelle.Dispose()
        dr = Nothing
    End Sub

    ''' <summary>
    ''' Reloads the equipment master list into CentralDataStore.Ressources.Gerate starting at index
    ''' 1, with AnzahlGer as the count. As for personnel, one count query per row decides whether
    ''' the item is referenced.
    ''' </summary>
    Public Shared Sub LoadGerate()
        Dim dbst As String
        Dim ds As New DataSet
        Dim DataTabelle As New DataTable
        Dim da As New OleDbDataAdapter
        dbst = "select * from ressourcen_gerat order by orderno, kat, art, typ_bez"
        ds.Tables.Add(DataTabelle)
        da = New OleDbDataAdapter(dbst, dbcon)
        da.Fill(DataTabelle)
        CentralDataStore.Ressources.AnzahlGer = 0
        Dim dr As DataRow
        For Each dr In DataTabelle.Rows
            CentralDataStore.Ressources.AnzahlGer += 1
            CentralDataStore.Ressources.Gerate(CentralDataStore.Ressources.AnzahlGer).id = dr("id")
            CentralDataStore.Ressources.Gerate(CentralDataStore.Ressources.AnzahlGer).kat = dr("kat")
            CentralDataStore.Ressources.Gerate(CentralDataStore.Ressources.AnzahlGer).art = dr("art")
            CentralDataStore.Ressources.Gerate(CentralDataStore.Ressources.AnzahlGer).typ = dr("typ_bez")
            CentralDataStore.Ressources.Gerate(CentralDataStore.Ressources.AnzahlGer).show = dr("show")
            CentralDataStore.Ressources.Gerate(CentralDataStore.Ressources.AnzahlGer).aktiv = dr("aktiv")
            CentralDataStore.Ressources.Gerate(CentralDataStore.Ressources.AnzahlGer).orderno = dr("orderno")
            ' used is true when at least one ressourcen_gerat_ref row points to this equipment id.
            dbst = "select count(ref_gerat) as anz from ressourcen_gerat_ref where ref_gerat=" & dr("id").ToString
            CentralDataStore.Ressources.Gerate(CentralDataStore.Ressources.AnzahlGer).used = GetSingleDBFieldValue(dbst, "anz", "0") > 0
        Next
        da.Dispose()
        ds.Dispose()
        DataTabelle.Dispose()
        dr = Nothing
    End Sub

    ''' <summary>
    ''' Inserts one personnel master row. Text values pass through SqlText, and aktiv is written as
    ''' the literal True or False.
    ''' </summary>
    Public Shared Sub SaveNewPers(kat As String, bez As String, pers_name As String, art As String, aktiv As Boolean, orderno As Integer)
        Dim ds As New DataSet
        Dim dbst As String
        Dim DataTabelle As New DataTable
        Dim da As New OleDbDataAdapter
        dbst = "insert into ressourcen_personal (aktiv,bez,pers_name,kat,orderno,art) values ("
        dbst = dbst & aktiv.ToString & ","
        dbst = dbst & "'" & SqlText(bez) & "',"
        dbst = dbst & "'" & SqlText(pers_name) & "',"
        dbst = dbst & "'" & SqlText(kat) & "',"
        dbst = dbst & orderno.ToString & ","
        dbst = dbst & "'" & SqlText(art) & "')"
        ds.Tables.Add(DataTabelle)
        da = New OleDbDataAdapter(dbst, dbcon)
        ' The insert returns no rows, so Fill only executes the statement and leaves the table
        ' empty.
        da.Fill(DataTabelle)
        da.Dispose()
        ds.Dispose()
        DataTabelle.Dispose()
    End Sub

    ''' <summary>
    ''' Overwrites every editable column of the personnel row with the given PersID.
    ''' </summary>
    Public Shared Sub UpdatePers(kat As String, bez As String, pers_name As String, art As String, aktiv As Boolean, orderno As Integer, PersID As Integer)
        Dim ds As New DataSet
        Dim dbst As String
        Dim DataTabelle As New DataTable
        Dim da As New OleDbDataAdapter
        dbst = "update ressourcen_personal set "
        dbst &= "aktiv=" & aktiv.ToString & ","
        dbst &= "bez='" & SqlText(bez) & "',"
        dbst &= "pers_name='" & SqlText(pers_name) & "',"
        dbst &= "kat='" & SqlText(kat) & "',"
        dbst &= "orderno=" & orderno.ToString & ","
        dbst &= "art='" & SqlText(art) & "' "
        dbst &= "where id=" & PersID.ToString
        ds.Tables.Add(DataTabelle)
        da = New OleDbDataAdapter(dbst, dbcon)
        da.Fill(DataTabelle)
        da.Dispose()
        ds.Dispose()
        DataTabelle.Dispose()
    End Sub

    ''' <summary>
    ''' Inserts one equipment master row. Note that the bez parameter is stored in the art column.
    ''' </summary>
    Public Shared Sub SaveNewGer(kat As String, bez As String, typ As String, aktiv As Boolean, orderno As Integer)
        Dim ds As New DataSet
        Dim dbst As String
        Dim DataTabelle As New DataTable
        Dim da As New OleDbDataAdapter
        dbst = "insert into ressourcen_gerat (aktiv,art,typ_bez,kat,orderno) values ("
        dbst = dbst & aktiv.ToString & ","
        dbst = dbst & "'" & SqlText(bez) & "',"
        dbst = dbst & "'" & SqlText(typ) & "',"
        dbst = dbst & "'" & SqlText(kat) & "',"
        dbst = dbst & orderno.ToString & ")"
        ds.Tables.Add(DataTabelle)
        da = New OleDbDataAdapter(dbst, dbcon)
        da.Fill(DataTabelle)
        da.Dispose()
        ds.Dispose()
        DataTabelle.Dispose()
    End Sub

    ''' <summary>
    ''' Overwrites the equipment row with the given GerID, again mapping bez to the art column,
    ''' matching SaveNewGer.
    ''' </summary>
    Public Shared Sub UpdateGer(kat As String, bez As String, typ As String, aktiv As Boolean, orderno As Integer, GerID As Integer)
        Dim ds As New DataSet
        Dim dbst As String
        Dim DataTabelle As New DataTable
        Dim da As New OleDbDataAdapter
        dbst = "update ressourcen_gerat set "
        dbst &= "aktiv=" & aktiv.ToString & ","
        dbst &= "art='" & SqlText(bez) & "',"
        dbst &= "typ_bez='" & SqlText(typ) & "',"
        dbst &= "kat='" & SqlText(kat) & "',"
        dbst &= "orderno=" & orderno.ToString & " "
        dbst &= "where id=" & GerID.ToString
        ds.Tables.Add(DataTabelle)
        da = New OleDbDataAdapter(dbst, dbcon)
        da.Fill(DataTabelle)
        da.Dispose()
        ds.Dispose()
        DataTabelle.Dispose()
    End Sub

    ''' <summary>
    ''' Save = True inserts a new category row, and False renames the row whose id equals KatID.
    ''' Only the update binds a parameter.
    ''' </summary>
    Public Shared Sub StoreRemarksIntern(TableName As String, Kat As String, KatID As String, Save As Boolean)
        Dim dbst As String = ""

        If Save Then
            dbst = "insert into " & TableName & " (kat) values("
            dbst = dbst & "'" & SqlText(Kat) & "')"
        ElseIf Not Save Then
            dbst = "update " & TableName & " set Kat='" & SqlText(Kat) & "' where id=?"
        End If

        Dim ds As New DataSet
        Dim DataTabelle As New DataTable
        Dim da As New OleDbDataAdapter
        ds.Tables.Add(DataTabelle)
        da = New OleDbDataAdapter(dbst, dbcon)
        ' OleDb binds parameters by position, so "@id" fills the single ? placeholder. KatID is
        ' passed as a string.
        If Not Save Then da.SelectCommand.Parameters.AddWithValue("@id", KatID)
        da.Fill(DataTabelle)
        da.Dispose()
        ds.Dispose()
        DataTabelle.Dispose()
    End Sub

    ''' <summary>
    ''' Deletes the rows whose KeyName equals Key, optionally after a Yes/No prompt built from Msg
    ''' plus " löschen?". Returns True when the delete ran, and False when the user chose No.
    ''' </summary>
    Public Shared Function DeleteDataByKey(TableName As String, KeyName As String, Key As String, Msg As String, Dialog As Boolean) As Boolean
        Dim MessageBoxText As String = Msg & " löschen?"
        Dim erg As Boolean = False
        ' OrElse skips the prompt entirely when Dialog is False.
        If Dialog = False OrElse MessageBox.Show(MessageBoxText, "Warnung!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
            Dim ds As New DataSet
            Dim DataTabelle As New DataTable
            Dim da As OleDbDataAdapter
            ds.Tables.Add(DataTabelle)
            ' Only the key value is bound as a parameter, while the table and column names are
            ' placed directly into the text.
            da = New OleDbDataAdapter("delete from " & TableName & " where " & KeyName & "=?", dbcon)
            da.SelectCommand.Parameters.AddWithValue("@key", Key)
            da.Fill(DataTabelle)
            da.Dispose()
            ds.Dispose()
            DataTabelle.Dispose()
            erg = True
        End If
        Return erg
    End Function

    ''' <summary>
    ''' GerDBID = -1 means the assignment does not exist yet and is inserted for BTBID. Any other
    ''' value updates that assignment row and leaves ref_btb and ref_gerat unchanged.
    ''' </summary>
    Public Shared Sub SaveGerToBTB(BTBID As Integer, Ger As CentralDataStore.GerateStruktur, GerDBID As Integer)
        If GerDBID = -1 Then
            ' ZeitDauerTTL goes through SqlNumber, so "7,5" is written unquoted as 7.5. The time
            ' texts are stored quoted as given.
            ExecuteSQLString("insert into ressourcen_gerat_ref  (ref_btb, ref_gerat, [count], zeit_von, zeit_bis, zeit_pause, zeit_az, zeit_az_dauer) values(" _
                              & BTBID.ToString & "," _
                              & Ger.id.ToString & "," _
                              & Ger.Count.ToString & "," _
                              & "'" & SqlText(Ger.ZeitVon) & "'," _
                              & "'" & SqlText(Ger.ZeitBis) & "'," _
                              & "'" & SqlText(Ger.ZeitPause) & "'," _
                              & "'" & SqlText(Ger.ZeitDauer) & "'," _
                              & SqlNumber(Ger.ZeitDauerTTL) & ")")
            Exit Sub
        End If
        ExecuteSQLString("update ressourcen_gerat_ref  set " _
                         & "[count]=" & Ger.Count.ToString & "," _
                         & "zeit_von='" & SqlText(Ger.ZeitVon) & "'," _
                         & "zeit_bis='" & SqlText(Ger.ZeitBis) & "'," _
                         & "zeit_pause='" & SqlText(Ger.ZeitPause) & "'," _
                         & "zeit_az='" & SqlText(Ger.ZeitDauer) & "'," _
                         & "zeit_az_dauer=" & SqlNumber(Ger.ZeitDauerTTL) & " " _
                         & "where id=" & GerDBID.ToString)
    End Sub

    ''' <summary>
    ''' LstID = -1 inserts a new Leistung for BTBID, and any other value updates that row, including
    ''' its ref_btb.
    ''' </summary>
    Public Shared Sub SaveLeistungToBTB(BTBID As Integer, Leistung As CentralDataStore.BauleistungStruktur, LstID As Integer)
        If LstID = -1 Then
            ' The insert always stores 0 for lstfaktor. Only the update writes
            ' Leistung.Leistungsfaktor.
            ExecuteSQLString("insert into leistungen_ref (ref_btb, ref_vrg, firma, bez, vertrag, nachtrag, regie, mangel,lstfaktor) values(" _
                              & BTBID.ToString & "," _
                              & "'" & SqlText(Leistung.BAPVorgang) & "'," _
                              & "'" & SqlText(Leistung.Baufirma) & "'," _
                              & "'" & SqlText(Leistung.Leistungstext) & "'," _
                              & Leistung.Vertrag.ToString & "," _
                              & Leistung.Nachtrag.ToString & "," _
                              & Leistung.Regie.ToString & "," _
                              & Leistung.Mangel.ToString & ",0)")
            Exit Sub
        End If
        ExecuteSQLString("update leistungen_ref set " _
                         & "ref_btb=" & BTBID.ToString & "," _
                         & "ref_vrg='" & SqlText(Leistung.BAPVorgang) & "'," _
                         & "firma='" & SqlText(Leistung.Baufirma) & "'," _
                         & "bez='" & SqlText(Leistung.Leistungstext) & "'," _
                         & "vertrag=" & Leistung.Vertrag.ToString & "," _
                         & "nachtrag=" & Leistung.Nachtrag.ToString & "," _
                         & "regie=" & Leistung.Regie.ToString & "," _
                         & "mangel=" & Leistung.Mangel.ToString & ", " _
                         & "lstfaktor=" & Leistung.Leistungsfaktor.ToString.Replace(",", ".") & " " _
                         & "where id=" & LstID.ToString)
    End Sub

    ''' <summary>
    ''' Same insert-or-update rule as SaveGerToBTB, keyed on PersDBID = -1, for personnel
    ''' assignments.
    ''' </summary>
    Public Shared Sub SavePersToBTB(BTBID As Integer, Pers As CentralDataStore.PersonalStruktur, PersDBID As Integer)
        If PersDBID = -1 Then
            ExecuteSQLString("insert into ressourcen_personal_ref  (ref_btb, ref_personal, [count], zeit_von, zeit_bis, zeit_pause, zeit_az, zeit_az_dauer) values(" _
                              & BTBID.ToString & "," _
                              & Pers.id.ToString & "," _
                              & Pers.Count.ToString & "," _
                              & "'" & SqlText(Pers.ZeitVon) & "'," _
                              & "'" & SqlText(Pers.ZeitBis) & "'," _
                              & "'" & SqlText(Pers.ZeitPause) & "'," _
                              & "'" & SqlText(Pers.ZeitDauer.Replace(",", ".")) & "'," _
                              & SqlNumber(Pers.ZeitDauerTTL) & ")")
            Exit Sub
        End If
        ExecuteSQLString("update ressourcen_personal_ref  set " _
                         & "[count]=" & Pers.Count.ToString & "," _
                         & "zeit_von='" & SqlText(Pers.ZeitVon) & "'," _
                         & "zeit_bis='" & SqlText(Pers.ZeitBis) & "'," _
                         & "zeit_pause='" & SqlText(Pers.ZeitPause) & "'," _
                         & "zeit_az='" & SqlText(Pers.ZeitDauer.Replace(",", ".")) & "'," _
                         & "zeit_az_dauer=" & SqlNumber(Pers.ZeitDauerTTL) & " " _
                         & "where id=" & PersDBID.ToString)
    End Sub

    ''' <summary>
    ''' Collects distinct words longer than four characters from one column of a table into Words.
    ''' Words already in the list are kept, and new words are appended.
    ''' </summary>
    Public Shared Sub GetSingleWordsFromTableField(ByRef Words As List(Of String), TableName As String, FieldName As String)
        Dim dbst As String
        Dim Str, BuffStr As String
        Str = ""
        Dim ds As New DataSet
        Dim DataTabelle As New DataTable
        Dim da As New OleDbDataAdapter
        dbst = "select " & FieldName & " from " & TableName
        ds.Tables.Add(DataTabelle)
        da = New OleDbDataAdapter(dbst, dbcon)
        da.Fill(DataTabelle)
        Dim DT As DataRow
        BuffStr = Nothing
        For Each DT In DataTabelle.Rows
            ' NULL fields are skipped. The other values are joined into one space-separated
            ' string.
            If DBNull.Value.Equals(DT(FieldName)) = False Then
                BuffStr = DT(FieldName)
                Str = Str & " " & BuffStr
            End If
        Next
        ' Line breaks and tabs become spaces, and , ; . ( ) ! are removed. Other characters, such
        ' as hyphens, stay inside the words. Example: " Beton, Stahl." becomes " Beton Stahl".
        Str = Str.Replace(vbCrLf, " ").Replace(vbTab, " ").Replace(",", "").Replace(";", "").Replace(".", "").Replace("(", "").Replace(")", "").Replace("!", "")
        ' Splitting on single spaces yields empty entries for repeated or leading spaces. For "
        ' Beton Stahl" the result is "", "Beton", "Stahl".
        Dim strs() As String = Str.Split(" "c)
        Dim I As Integer
        For I = 0 To UBound(strs)
            ' The comparison is exact and case-sensitive, so "Beton" and "beton" are both kept.
            ' Only words of five or more characters are added, which also excludes the empty
            ' entries.
            If Words.FindIndex(Function(s) s = strs(I)) = -1 _
                And strs(I) <> "" _
                And strs(I).Length > 4 Then
                Words.Add(strs(I))
            End If
        Next
        da.Dispose()
        ds.Dispose()
        DataTabelle.Dispose()
    End Sub

End Class
