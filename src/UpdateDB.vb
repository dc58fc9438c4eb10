''' <summary>
''' Brings the OleDb project database up to the current schema through a fixed sequence of numbered
''' steps. Each step asks update_liste whether its number is recorded. If it is not, the step runs
''' its Access-style DDL (AutoIncrement keys) through ExecuteSQLString and then records the number
''' with a description, so each recorded step is skipped on later calls. Later steps build on
''' earlier ones: 210 seeds a new table from existing resource data, and 211 copies and then
''' recreates ablauf_kalender. The steps must therefore keep their order, and each new step needs an
''' unused number.
''' </summary>
Public Class UpdateDB

    Public Shared Sub CheckAndDoDBUpdates()

        'Primärstring zum testen ob unique 
        Dim SqlSel As String = "select nr from update_liste where nr="

        Dim SqlInsert As String
        Dim SqlAdd As String

        ' The number is recorded only after the step's statement has been issued through
        ' ExecuteSQLString.
        If GetSingleDBFieldValue(SqlSel & "200", "nr", 0) = 0 Then
            'Erste Ausführung dieses SQL's
            SqlAdd = "alter table leistungen_ref add column firma text"
            ExecuteSQLString(SqlAdd)
            ' bez stores the executed statement text inside single quotes.
            SqlInsert = "insert into update_liste (nr, bez) values (200,'" & SqlAdd & "')"
            ExecuteSQLString(SqlInsert)
        End If
        If GetSingleDBFieldValue(SqlSel & "201", "nr", 0) = 0 Then
            'Erste Ausführung dieses SQL's
            SqlAdd = "alter table behinderungen_daten add column flag_lock bit"
            ExecuteSQLString(SqlAdd)
            SqlInsert = "insert into update_liste (nr, bez) values (201,'" & SqlAdd & "')"
            ExecuteSQLString(SqlInsert)
        End If
        If GetSingleDBFieldValue(SqlSel & "202", "nr", 0) = 0 Then
            'Erste Ausführung dieses SQL's
            SqlAdd = "alter table leistungen_ref alter column ref_vrg text"
            ExecuteSQLString(SqlAdd)
            SqlInsert = "insert into update_liste (nr, bez) values (202,'" & SqlAdd & "')"
            ExecuteSQLString(SqlInsert)
        End If
        ' Link table with ref_bb, ref_btb and ref_lst integer references plus an ml float column.
        If GetSingleDBFieldValue(SqlSel & "203", "nr", 0) = 0 Then
            'Erste Ausführung dieses SQL's
            SqlAdd = "create table behinderungen_leistungen (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, ref_bb INTEGER, ref_btb INTEGER, ref_lst INTEGER, ml float)"
            ExecuteSQLString(SqlAdd)
            SqlInsert = "insert into update_liste (nr, bez) values (203,'" & SqlAdd & "')"
            ExecuteSQLString(SqlInsert)
        End If

        If GetSingleDBFieldValue(SqlSel & "205", "nr", 0) = 0 Then
            'Erste Ausführung dieses SQL's
            SqlAdd = "create table bilder_ref (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, ref_bild INTEGER, typ INTEGER, ref_typ INTEGER)"
            ExecuteSQLString(SqlAdd)
            SqlInsert = "insert into update_liste (nr, bez) values (205,'" & SqlAdd & "')"
            ExecuteSQLString(SqlInsert)
        End If

        If GetSingleDBFieldValue(SqlSel & "206", "nr", 0) = 0 Then
            'Erste Ausführung dieses SQL's
            SqlAdd = "alter table druckoptionen add column fotos bit, foto_txt bit, foto_attr bit, foto_prop bit"
            ExecuteSQLString(SqlAdd)
            SqlInsert = "insert into update_liste (nr, bez) values (206,'" & SqlAdd & "')"
            ExecuteSQLString(SqlInsert)
        End If

        If GetSingleDBFieldValue(SqlSel & "207", "nr", 0) = 0 Then
            'Erste Ausführung dieses SQL's
            SqlAdd = "alter table bilder add column print_btb bit, print_bb bit, print_global bit"
            ExecuteSQLString(SqlAdd)
            SqlInsert = "insert into update_liste (nr, bez) values (207,'" & SqlAdd & "')"
            ExecuteSQLString(SqlInsert)
        End If

        If GetSingleDBFieldValue(SqlSel & "208", "nr", 0) = 0 Then
            'Erste Ausführung dieses SQL's
            SqlAdd = "alter table druckoptionen_bb add pers_firma bit, pers_name bit, ger_firma bit, ger_kat bit, ger_typ bit, bilder_attr bit, bilder_prop bit, bilder_txt bit, pers_zeit bit, ger_zeit bit, leistungen bit"
            ExecuteSQLString(SqlAdd)
            SqlInsert = "insert into update_liste (nr, bez) values (208,'" & SqlAdd & "')"
            ExecuteSQLString(SqlInsert)
        End If

        If GetSingleDBFieldValue(SqlSel & "209", "nr", 0) = 0 Then
            'Erste Ausführung dieses SQL's
            SqlAdd = "create table druckoptionen_doku (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, bilder_attr bit, bilder_prop bit, bilder_txt bit)"
            ExecuteSQLString(SqlAdd)
            ' Seeds one options row with all three flags off. SqlAdd is reused here, so the bez
            ' recorded for 209 is this insert statement.
            SqlAdd = "insert into druckoptionen_doku (bilder_attr, bilder_prop, bilder_txt) Values(0,0,0)"
            ExecuteSQLString(SqlAdd)
            SqlInsert = "insert into update_liste (nr, bez) values (209,'" & SqlAdd & "')"
            ExecuteSQLString(SqlInsert)
        End If

        If GetSingleDBFieldValue(SqlSel & "210", "nr", 0) = 0 Then
            'Erste Ausführung dieses SQL's
            SqlAdd = "create table ressourcen_firmen (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, firma text)"
            ExecuteSQLString(SqlAdd)
            SqlInsert = "insert into update_liste (nr, bez) values (210,'" & SqlAdd & "')"
            ' After the step is recorded, the new table is filled with the kat values of active
            ' personnel and equipment, where aktiv=-1 is the Access value for true.
            ExecuteSQLString(SqlInsert)


            Dim ListFirma As New List(Of String)
            Dim ds As New DataSet
            Dim dt As New DataTable
            Dim da As New OleDb.OleDbDataAdapter
            Dim dr As DataRow 'Datensatz

            'Einlesen der Personel
            SqlAdd = "select kat from ressourcen_personal where aktiv=-1 group by kat"
            ds.Tables.Add(dt)

            da = New OleDb.OleDbDataAdapter(SqlAdd, dbcon)
            da.Fill(dt)
            For Each dr In dt.Rows
                'Feld wert
                If Not IsDBNull(dr("kat")) Then ListFirma.Add(dr("kat"))
            Next
            da.Dispose()
            ds.Dispose()
            dt.Dispose()

            'Einlesen der Gerät
            SqlAdd = "select kat from ressourcen_gerat where aktiv=-1 group by kat"

            da = New OleDb.OleDbDataAdapter(SqlAdd, dbcon)
            da.Fill(dt)
            For Each dr In dt.Rows
                'Feld wert wenn nicht vorhanden
                If Not IsDBNull(dr("kat")) AndAlso Not ListFirma.Contains(dr("kat")) Then ListFirma.Add(dr("kat"))
            Next
            da.Dispose()
            ds.Dispose()
            dt.Dispose()

            dr = Nothing

            'Datenbank updaten
            ListFirma.Sort()
            For Indx = 0 To ListFirma.Count - 1
                ' Single quotes inside a name are doubled so the SQL literal stays intact.
                SqlAdd = "insert into ressourcen_firmen (firma) values ('" & Replace(ListFirma(Indx), "'", "''") & "')"
                ExecuteSQLString(SqlAdd)
            Next

        End If

        ' Creates the range-based ablauf_kalender layout with bez, von, bis and base. This block
        ' records no number, so the next block, which checks the same 211, runs right after it in
        ' the same call.
        If GetSingleDBFieldValue(SqlSel & "211", "nr", 0) = 0 Then
            'Erste Ausführung dieses SQL's
            SqlAdd = "create table ablauf_kalender (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, bez TEXT, von DATETIME, bis DATETIME, base INTEGER)"
            ExecuteSQLString(SqlAdd)
            SqlAdd = "create index ablauf_kalender on ablauf_kalender (id)"
            ExecuteSQLString(SqlAdd)
        End If

        ' Moves the date ranges of ablauf_kalender into the new ablauf_kalender_days table, then
        ' replaces ablauf_kalender with a table of named weekday patterns.
        If GetSingleDBFieldValue(SqlSel & "211", "nr", 0) = 0 Then
            'Erste Ausführung dieses SQL's

            'Ablauf Kalender Tage
            SqlAdd = "create table ablauf_kalender_days (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, bez TEXT, von DATETIME, bis DATETIME, base INTEGER)"
            ExecuteSQLString(SqlAdd)
            SqlAdd = "create index ablauf_kalender_days on ablauf_kalender_days (id)"
            ExecuteSQLString(SqlAdd)

            'übertragen der Bauzeiten in neue Tabelle
            Dim Name As String = GetSingleDBFieldValue("select * from ablauf_kalender", "bez", "0")
            If Name <> "0" Then
                SqlAdd = "insert into ablauf_kalender_days (bez,von,bis) select bez,von,bis from ablauf_kalender"
                ExecuteSQLString(SqlAdd)
                'AS Kal auf base setzen 
                SqlAdd = "update ablauf_kalender_days set base=1"
                ExecuteSQLString(SqlAdd)
            End If

            ' The drop must stay after the copy above, or the ranges would be lost.
            SqlAdd = "drop table ablauf_kalender"
            ExecuteSQLString(SqlAdd)
            SqlAdd = "create table ablauf_kalender (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, Name TEXT, Mo BIT, Di BIT, Mi BIT, Do BIT, Fr BIT, Sa BIT, So BIT)"
            ExecuteSQLString(SqlAdd)
            SqlAdd = "create index ablauf_kalender on ablauf_kalender (id)"
            ExecuteSQLString(SqlAdd)

            If Name <> "0" Then
                ' Both branches insert the same 'Standard' calendar, with Monday to Friday on and
                ' Saturday and Sunday off.
                SqlAdd = "insert into ablauf_kalender (Name,MO,Di,Mi,Do,Fr,Sa,So) values ('Standard',true,true,true,true,true,false,false)"
                ExecuteSQLString(SqlAdd)
            Else
                SqlAdd = "insert into ablauf_kalender (Name,MO,Di,Mi,Do,Fr,Sa,So) values ('Standard',true,true,true,true,true,false,false)"
                ExecuteSQLString(SqlAdd)
            End If

            ' Recorded with a short label rather than the SQL text, because this step runs several
            ' statements.
            SqlInsert = "insert into update_liste (nr, bez) values (211,'Mehrfachkalender')"
            ExecuteSQLString(SqlInsert)
        End If

        If GetSingleDBFieldValue(SqlSel & "212", "nr", 0) = 0 Then
            'Erste Ausführung dieses SQL's

            'Aktualisierung kalender 
            SqlAdd = "alter table ablauf_struktur add column kalender_uid INTEGER"
            ' Depends on step 211 having created the calendar tables first.
            ExecuteSQLString(SqlAdd)

            SqlInsert = "insert into update_liste (nr, bez) values (212,'" & SqlAdd & "')"
            ExecuteSQLString(SqlInsert)
        End If

        If GetSingleDBFieldValue(SqlSel & "213", "nr", 0) = 0 Then
            'Erste Ausführung dieses SQL's

            SqlAdd = "alter table druckoptionen add column lst_firma bit"
            ExecuteSQLString(SqlAdd)

            SqlInsert = "insert into update_liste (nr, bez) values (213,'" & SqlAdd & "')"
            ExecuteSQLString(SqlInsert)
        End If

        If GetSingleDBFieldValue(SqlSel & "214", "nr", 0) = 0 Then
            'Erste Ausführung dieses SQL's

            'Ändern des Windtyps
            SqlAdd = "alter table bautagesbericht alter column windgeschw float"
            ' Changes the stored type of windgeschw in bautagesbericht to float.
            ExecuteSQLString(SqlAdd)

            SqlInsert = "insert into update_liste (nr, bez) values (214,'" & SqlAdd & "')"
            ExecuteSQLString(SqlInsert)
        End If

        If GetSingleDBFieldValue(SqlSel & "215", "nr", 0) = 0 Then
            'Erste Ausführung dieses SQL's

            'Printausgabe
            SqlAdd = "alter table bautagesbericht add column print_date DATETIME, print_path TEXT"
            ' Adds two columns in one statement. Step 216 adds the same pair to
            ' behinderungen_daten.
            ExecuteSQLString(SqlAdd)

            SqlInsert = "insert into update_liste (nr, bez) values (215,'" & SqlAdd & "')"
            ExecuteSQLString(SqlInsert)
        End If

        If GetSingleDBFieldValue(SqlSel & "216", "nr", 0) = 0 Then
            'Erste Ausführung dieses SQL's

            'Printausgabe
            SqlAdd = "alter table behinderungen_daten add column print_date DATETIME, print_path TEXT"
            ExecuteSQLString(SqlAdd)

            SqlInsert = "insert into update_liste (nr, bez) values (216,'" & SqlAdd & "')"
            ExecuteSQLString(SqlInsert)
        End If

        If GetSingleDBFieldValue(SqlSel & "217", "nr", 0) = 0 Then
            'Erste Ausführung dieses SQL's

            'Print Leistung
            SqlAdd = "alter table druckoptionen add column leistung_vrg_zuordnung_pfad bit"
            ' Adds one more print flag to druckoptionen, which step 206 already extended.
            ExecuteSQLString(SqlAdd)

            SqlInsert = "insert into update_liste (nr, bez) values (217,'" & SqlAdd & "')"
            ExecuteSQLString(SqlInsert)
        End If

        If GetSingleDBFieldValue(SqlSel & "218", "nr", 0) = 0 Then
            'Erste Ausführung dieses SQL's

            SqlAdd = "alter table behinderungen_vorgang add column anfang DATETIME, ende DATETIME"
            ' Adds start and end date columns to behinderungen_vorgang, similar to the ranges of
            ' behinderungen_daten.
            ExecuteSQLString(SqlAdd)

            SqlInsert = "insert into update_liste (nr, bez) values (218,'" & SqlAdd & "')"
            ExecuteSQLString(SqlInsert)
        End If

    End Sub
End Class
