' Manages one shared OLE DB connection to an Access database file that the other methods here
' query through. Opening an existing file first compacts it through an Access automation instance.
' It then points the shared connection at the file and runs the schema update check. Creating a
' project builds an empty file with DAO, points the connection at it, and then runs one CREATE
' statement per table, plus indexes and default rows, in a fixed order. A separate check scans the
' registered OLE DB providers for the ACE 12.0 provider that both connection strings name. A
' loader returns two sorted columns with the row count in cell (0,0).
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Access.Dao

Partial Public Class DataBaseCenter
    ''' <summary>
    ''' Shared by every method here that runs SQL. This file only ever sets its ConnectionString and
    ''' never opens it, so SetDBConnection or CreatNewProject must run before any query or table
    ''' load.
    ''' </summary>
    Public Shared dbcon As New OleDbConnection

    ''' <summary>
    ''' Returns True only when the file exists. For a missing path nothing is changed, so dbcon
    ''' keeps whatever connection string it had before, and the caller must check the result.
    ''' </summary>
    Public Shared Function SetDBConnection(ByVal DBFileName As String) As Boolean
        Dim back As Boolean

        back = False

        If IO.File.Exists(DBFileName) = True Then
            back = True

            ' Compaction runs before dbcon is pointed at the file, so the file is rewritten while
            ' this connection does not target it. Every error inside is swallowed, so opening
            ' continues with the uncompacted file if Access is unavailable.
            CompactAndRepairDataBase(DBFileName)

            ' The schema update check that follows runs after this assignment, so any query it
            ' makes through the shared connection reaches this file rather than a previously
            ' opened one.
            dbcon.ConnectionString = "Provider = Microsoft.ACE.OLEDB.12.0;Data Source=" & DBFileName

            'DB auf Aktualität prüfen
            UpdateDB.CheckAndDoDBUpdates()

        Else
            back = False
        End If

        Return back
    End Function

    ''' <summary>
    ''' If the ACE 12.0 provider is missing, the user is asked whether to install it. Answering Yes
    ''' starts the bundled installer and shuts the application down. Answering No simply returns,
    ''' and the program continues without the provider.
    ''' </summary>
    Public Shared Sub CheckForDataBaseDriver()
        Dim OLEDB_Found As Boolean
        Dim myOLEDBReader As OleDbDataReader

        OLEDB_Found = False
        ' The root enumerator yields one row per registered OLE DB provider, and column 0 holds
        ' the provider's name.
        myOLEDBReader = OleDbEnumerator.GetRootEnumerator

        Do While myOLEDBReader.Read
            myOLEDBReader.GetName(0).ToString()

            ' Contains rather than equality, so any provider name that includes this text counts.
            ' The loop stops at the first match.
            If myOLEDBReader.GetValue(0).ToString.Contains("Microsoft.ACE.OLEDB.12.0") Then
                OLEDB_Found = True
                Exit Do
            End If
        Loop
        ' The reader is closed before any dialog is shown, whether or not a match was found.
        myOLEDBReader.Close()

        If OLEDB_Found = False Then
            If MessageBox.Show("DB-Treiber Microsoft.ACE.OLEDB.12.0 nicht gefunden!" & vbNewLine & vbNewLine & "Treiber muss installiert werden!", "OLEDB-Treiber", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.Yes Then

                ' The installer is expected beside the executable in the startup folder.
                ' Application.Exit keeps the program from running on without a usable provider
                ' while the installer runs.
                Process.Start(Application.StartupPath & "\AccessDatabaseEngine_X64.exe")
                Application.Exit()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs Access installed for the Interop automation object. All exceptions are swallowed, so
    ''' the caller cannot tell whether the file was compacted. The source file is replaced only
    ''' after CompactRepair reports success.
    ''' </summary>
    Public Shared Sub CompactAndRepairDataBase(ByVal SrcFile As String)
        Dim app As Access._Application = Nothing
        Dim tempfile As String

        Try
            app = New Microsoft.Office.Interop.Access.Application

            ' The temporary copy always sits in the source file's folder under this fixed name,
            ' whatever the source file is called.
            tempfile = My.Computer.FileSystem.GetFileInfo(SrcFile).DirectoryName & "\bkp_file.mdb"

            ' The third argument asks for no log file. When the call returns False, the source
            ' file is left untouched and the temporary file is not copied.
            If app.CompactRepair(SrcFile, tempfile, False) = True Then
                ' Overwrites the source with the compacted copy before deleting it. If the copy
                ' throws, the catch below swallows the error and the temporary file stays behind.
                IO.File.Copy(tempfile, SrcFile, True)

                IO.File.Delete(tempfile)
            End If

            app.CloseCurrentDatabase()

        Catch ex As Exception

        Finally
            ' Runs after success and after failure alike, so the hidden Access instance is quit
            ' and its COM reference released. Errors while quitting are ignored, so cleanup never
            ' throws to the caller.
            If app IsNot Nothing Then
                Try
                    app.Quit()
                    Runtime.InteropServices.Marshal.ReleaseComObject(app)
                Catch ex As Exception

                End Try
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Unlike SetDBConnection, this method has no Try block, no compaction and no update check. Any
    ''' DAO or SQL error propagates to the caller, possibly leaving a partly built file.
    ''' </summary>
    Public Shared Sub CreatNewProject(ByVal ProjectFileName As String)

        Dim DBA As New DBEngine

        ' The locale string is passed as DAO's locale argument for the new file. The returned
        ' database is closed at once, so DAO does not hold the file open while the OLE DB
        ' statements below run.
        DBA.CreateDatabase(ProjectFileName, ";LANGID=0x0409;CP=1252;COUNTRY=0").Close()

        ' Must be set before the first ExecuteSQLString call, because all table creation below
        ' goes through the shared connection.
        dbcon.ConnectionString = "Provider = Microsoft.ACE.OLEDB.12.0;Data Source=" & ProjectFileName

        'Tabelle: Projekt
        ExecuteSQLString("create table ablauf_soll (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, ref INTEGER, nr TEXT, von DATETIME, bis DATETIME, base INTEGER)")
        ' Each index is created right after its table, since CREATE INDEX needs the table to
        ' exist.
        ExecuteSQLString("create index idx_ablauf_soll on ablauf_soll (ref)")

        'Tabelle: Projekt
        ExecuteSQLString("create table ablauf_verknupfung (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, ref1 INTEGER, ref2 INTEGER, typ INTEGER, offset INTEGER, base INTEGER)")
        ExecuteSQLString("create index idx_ablauf_verknupfung on ablauf_verknupfung (ref1,ref2,typ)")

        'Tabelle: Projekt
        ExecuteSQLString("create table ablauf_struktur (dbid AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, id integer, bez TEXT, nr TEXT, nr1 INTEGER, nr2 INTEGER, nr3 INTEGER, nr4 INTEGER, nr5 INTEGER, nr6 INTEGER, nr7 INTEGER, nr8 INTEGER, nr9 INTEGER, nr10 INTEGER, sammel BIT, base INTEGER, show BIT, active BIT, vorganger Text, nachfolger Text, dauer Text, kalender_uid INTEGER)")
        ExecuteSQLString("create index idx_ablauf_struktur on ablauf_struktur (nr1,nr2,nr3,nr4,nr5,nr6,nr7,nr8,nr9,nr10,show,active)")

        'Tabelle: Projekt
        ExecuteSQLString("create table autobackup (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, datum DATETIME, dir LONGTEXT)")

        'Tabelle: Projekt
        ExecuteSQLString("create table basisplan (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, bez TEXT)")

        'Tabelle: Projekt
        ExecuteSQLString("create table bautagesbericht (id AutoIncrement, nr INTEGER, datum DATETIME CONSTRAINT PrimaryKey PRIMARY KEY, verfasser TEXT, mintemp FLOAT, maxtemp FLOAT, witterung TEXT, sonne BIT, wind BIT, regen BIT, schnee BIT, frost BIT, beginn_arbeiten TEXT, ende_arbeiten TEXT, flag_lock BIT, flag_personal BIT, flag_gerat BIT, flag_bauleistung BIT, flag_behinderung BIT, flag_abnahme BIT, flag_aufmass BIT, flag_anordnung BIT, bem TEXT, bauteiltemp FLOAT, windgeschw FLOAT, windeinheit TEXT,print_date DATETIME, print_path TEXT)")
        ' In this table the primary key is datum, not id, so the database rejects a second report
        ' for the same date. id still auto-increments but is not the key.
        ExecuteSQLString("create index idx_bautagesbericht on bautagesbericht (nr,datum)")

        'Tabelle: Projekt
        ExecuteSQLString("create table behinderungen_bauablauf_ref (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, gewerk_ref INTEGER, ag_ref INTEGER, los_ref INTEGER, bb_nr INTEGER, ablauf_ref INTEGER, dauer FLOAT)")
        ExecuteSQLString("create index idx_behinderungen_bauablauf_ref on behinderungen_bauablauf_ref (bb_nr,ablauf_ref)")

        'Tabelle: Projekt
        ExecuteSQLString("create table behinderungen_btb (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, ref_bb INTEGER, ref_btb INTEGER)")
        ExecuteSQLString("create index idx_behinderungen_btb on behinderungen_btb (ref_bb,ref_btb)")

        'Tabelle: Projekt
        ExecuteSQLString("create table behinderungen_daten (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, bb_nr INTEGER, lfdnr INTEGER, bearbeiter TEXT, bez_kurz TEXT, datum DATETIME, beginn DATETIME, beginn_zeit TEXT, ende DATETIME, ende_zeit TEXT, datum_abmeldung DATETIME, bauarbeit TEXT, txt_situation LONGTEXT, txt_auswirkung LONGTEXT, txt_folgen LONGTEXT, txt_massnahmen LONGTEXT, ort TEXT, bem TEXT, probleme TEXT, bauzeitneutral BIT, time_stamp DATETIME, Urs_Witt_list TEXT, Urs_Witt_txt TEXT, Urs_witt_memo LONGTEXT, Urs_Vorl_Grund_list TEXT, Urs_Vorl_Grund_txt TEXT, Urs_Vorl_Verus_list TEXT, Urs_Vorl_Verurs_txt TEXT, Urs_Vorl_memo LONGTEXT, Urs_Plan_Grund_list TEXT, Urs_Plan_Grund_txt TEXT, Urs_Plan_Verus_list TEXT, Urs_Plan_Verurs_txt TEXT, Urs_Plan_memo LONGTEXT, Urs_Anord_Grund_list TEXT, Urs_Anord_Grund_txt TEXT, Urs_Anord_Verus_list TEXT, Urs_Anord_Verurs_txt TEXT, Urs_Anord_Art_list TEXT, Urs_Anord_memo LONGTEXT, Ausw_list TEXT, Ausw_txt TEXT, Ausw_memo LONGTEXT, Stortyp TEXT, show BIT, flag_lock BIT,print_date DATETIME, print_path TEXT)")
        ExecuteSQLString("create index idx_behinderungen_daten on behinderungen_daten (bb_nr,lfdnr,beginn,ende,stortyp)")

        'Tabelle: Projekt
        ExecuteSQLString("create table behinderungen_leistungen (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, ref_bb INTEGER, ref_btb INTEGER, ref_lst INTEGER, ml FLOAT)")
        ExecuteSQLString("create index idx_behinderungen_leistungen on behinderungen_leistungen (ref_bb,ref_btb,ref_lst)")

        'Tabelle: Projekt
        ExecuteSQLString("create table behinderungen_ressourcen (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, ref_bb INTEGER, ref_btb INTEGER, typ_ressource INTEGER, ref_ressource INTEGER, stunden FLOAT)")
        ExecuteSQLString("create index idx_behinderungen_ressourcen on behinderungen_ressourcen (ref_bb,ref_btb,typ_ressource,ref_ressource)")

        'Tabelle: Projekt
        ExecuteSQLString("create table behinderungen_vorgang (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, ref_bb INTEGER, ref_vorgang INTEGER)")
        ExecuteSQLString("create index idx_behinderungen_vorgang on behinderungen_vorgang (ref_bb,ref_vorgang)")

        'Tabelle: Projekt
        ExecuteSQLString("create table bilder (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, ref_btb INTEGER, typ INTEGER, txt TEXT, bild OLEOBJECT, file TEXT, datum_bild DATETIME, datum_exif DATETIME, show BIT, thumb OLEOBJECT, selected BIT, print_btb BIT, print_bb BIT, print_global BIT)")
        ExecuteSQLString("create index idx_bilder on bilder (ref_btb,typ)")

        'Tabelle: Projekt
        ExecuteSQLString("create table bilder_ref (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, ref_bild INTEGER, typ INTEGER, ref_typ INTEGER)")
        ExecuteSQLString("create index idx_bilder_ref on bilder_ref (ref_bild,typ,ref_typ)")

        'Tabelle: Projekt
        ExecuteSQLString("create table druckoptionen (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, witterung BIT, personal BIT, gerate BIT, vertragsleistungen BIT, behinderungen BIT, sonstiges BIT, vrg_leistungV BIT, stat_txt TEXT, pers_bez2 BIT, pers_az BIT, ger_gz BIT, bb_text BIT, bb_pers BIT, bb_ger BIT, bb_remarks BIT, bb_ress BIT, Vlst_ressourcen BIT, Nlst_ressourcen BIT, Rlst_ressourcen BIT, header_btb TEXT, txt_btb_vertrag TEXT, txt_btb_nachtrag TEXT, txt_btb_regie TEXT, btb_nr BIT, pers_kat BIT, ger_kat BIT, ger_typ BIT, pers_firma BIT, ger_firma BIT, fotos BIT, foto_txt BIT, foto_attr BIT, foto_prop BIT, lst_firma bit)")
        ' The print option tables each get one seeded row. Only the named column is given a value,
        ' so the other columns start at their column defaults.
        ExecuteSQLString("insert into druckoptionen (witterung) values (0)") 'Default

        'Tabelle: Projekt
        ExecuteSQLString("create table druckoptionen_bb (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, bap BIT, pers BIT, ger BIT, bilder BIT, txt_bb_report TEXT, pers_bez2 BIT, pers_firma bit, pers_name bit, ger_firma bit, ger_kat bit, ger_typ bit, bilder_attr bit, bilder_prop bit, bilder_txt bit, pers_zeit bit, ger_zeit bit, leistungen bit)")
        ExecuteSQLString("insert into druckoptionen_bb (bap) values (0)") 'Default

        'Tabelle: Projekt
        ExecuteSQLString("create table druckoptionen_doku (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, bilder_attr bit, bilder_prop bit, bilder_txt bit)")
        ExecuteSQLString("insert into druckoptionen_doku (bilder_attr, bilder_prop, bilder_txt) Values(0,0,0)") 'Default

        'Tabelle: Projekt
        ExecuteSQLString("create table intern (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, ref_btb INTEGER, txt LONGTEXT, ref_vrg INTEGER, ref_kat INTEGER, selected BIT)")
        ExecuteSQLString("create index idx_intern on intern (ref_btb,ref_kat)")

        'Tabelle: Projekt
        ExecuteSQLString("create table intern_kat (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, kat TEXT, show BIT)")
        ' Seeds three default categories for internal notes. New entries receive increasing
        ' AutoIncrement ids in insertion order.
        ExecuteSQLString("insert into intern_kat (kat) values ('Mangel')") 'Default
        ExecuteSQLString("insert into intern_kat (kat) values ('Eigenstörung')") 'Default
        ExecuteSQLString("insert into intern_kat (kat) values ('NUN')") 'Default

        'Tabelle: Projekt
        ExecuteSQLString("create table leistung_gerat_ref (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, ref_btb INTEGER, ref_lst INTEGER, ref_ger INTEGER, anzahl INTEGER, sum_h FLOAT, vertrag_h FLOAT, nachtrag_h FLOAT, regie_h FLOAT, mangel_h FLOAT)")
        ExecuteSQLString("create index idx_leistung_gerat_ref on leistung_gerat_ref (ref_btb,ref_lst,ref_ger)")

        'Tabelle: Projekt
        ExecuteSQLString("create table leistung_personal_ref (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, ref_btb INTEGER, ref_lst INTEGER, ref_pers INTEGER, anzahl INTEGER, sum_h FLOAT, vertrag_h FLOAT, nachtrag_h FLOAT, regie_h FLOAT, mangel_h FLOAT)")
        ExecuteSQLString("create index idx_leistung_personal_ref on leistung_personal_ref (ref_btb,ref_lst,ref_pers)")

        'Tabelle: Projekt
        ExecuteSQLString("create table leistungen_ref (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, ref_btb INTEGER, ref_vrg LONGTEXT, bez LONGTEXT, sub BIT, vertrag BIT, nachtrag BIT, regie BIT, mangel BIT, sum_h FLOAT, vertrag_h FLOAT, nachtrag_h FLOAT, regie_h FLOAT, mangel_h FLOAT, an BIT, g_sum_h FLOAT, g_vertrag_h FLOAT, g_nachtrag_h FLOAT, g_regie_h FLOAT, g_mangel_h FLOAT, selected BIT, firma LONGTEXT, lstfaktor FLOAT)")
        ExecuteSQLString("create index idx_leistungen_ref on leistungen_ref (ref_btb,ref_vrg)")

        'Tabelle: Projekt
        ExecuteSQLString("create table projekt (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, titel LONGTEXT, ag LONGTEXT, an LONGTEXT, leiter TEXT, polier TEXT, hilfstexte LONGTEXT, absendername TEXT, absenderemail TEXT, smtphost TEXT, benutzer TEXT, passwort TEXT, empfangeremail TEXT, personalgruppe BIT, tab_behinderung BIT, tab_anordnungen BIT, tab_abnahmen BIT, tab_aufmasse BIT, tab_sonstiges BIT, tab_gerate BIT, tab_fotodoku BIT, tab_bausezerst BIT, arbeitszeiterfassung BIT, leistung_pers_zurodnung BIT, leistung_vrg_zuordnung BIT, reisezeit_limit BIT, reisezeit_limit_h FLOAT, projektstunden FLOAT, tab_visits BIT, image_text BIT, leistungskat BIT, Eigen_NUN BIT, autotext BIT, nt_anweisung BIT, autobbzu BIT, tab_bb_bauablauf BIT, tab_bb_fotodoku BIT, txt_bb_report TEXT, behinderung_erfassung BIT, bsz_von TEXT, bsz_bis TEXT, lastBTB INTEGER, PersZuBL BIT, PersZuPo BIT, PersZuEP BIT, PersZuFP BIT, PersZuLP BIT, tab_personal BIT, tab_leistungen BIT, tab_interne BIT, logo OLEOBJECT, tab_bap BIT, autobackup_aktiv BIT, autobackup_msg BIT, autobackup_mode TEXT, bap_verkn BIT, bap_leistungen BIT, bap_leistungen_kat BIT, bap_leistungen_size INTEGER, bap_behinderungen BIT, GerZuEG BIT, GerZuMG BIT, GerZuFG BIT, foto_size INTEGER, foto_txt BIT, foto_exif BIT, foto_datumcheck BIT, projektnummer TEXT, kostenstelle TEXT, bsz_pause TEXT, dir_backup LONGTEXT, pers_status_h FLOAT, delete_backup BIT, delete_backup_alter TEXT, bap_von DATETIME, bap_bis DATETIME, azmax_dauer FLOAT, btb_nr INTEGER, BTB_pers BIT, BB_ressourcen BIT)")
        ' The project table is seeded with a single row: btb_nr starts at 1 and foto_size at 0,
        ' and every other setting is left at its column default.
        ExecuteSQLString("insert into projekt (btb_nr,foto_size) values (1,0)") 'Default

        'Tabelle: Projekt
        ExecuteSQLString("create table remarks (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, ref_btb INTEGER, txt LONGTEXT, ref_vrg INTEGER, ref_kat INTEGER, selected BIT)")
        ExecuteSQLString("create index idx_remarks on remarks (ref_btb,ref_kat)")

        'Tabelle: Projekt
        ExecuteSQLString("create table remarks_kat (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, kat TEXT, show BIT)")
        ' Seeds six default categories for remarks, inserted one statement at a time, in the
        ' listed order.
        ExecuteSQLString("insert into remarks_kat (kat) values ('Anordnung')") 'Default
        ExecuteSQLString("insert into remarks_kat (kat) values ('Abnahme')") 'Default
        ExecuteSQLString("insert into remarks_kat (kat) values ('Begehung')") 'Default
        ExecuteSQLString("insert into remarks_kat (kat) values ('Störung/ Behinderung')") 'Default
        ExecuteSQLString("insert into remarks_kat (kat) values ('Materialanlieferung')") 'Default
        ExecuteSQLString("insert into remarks_kat (kat) values ('Sonstiges')") 'Default

        'Tabelle: Projekt
        ExecuteSQLString("create table ressourcen_gerat (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY,art TEXT, typ_bez TEXT, leistung INTEGER, show BIT, ger_nummer TEXT, kat TExt, aktiv BIT, orderno INTEGER)")

        'Tabelle: Projekt
        ExecuteSQLString("create table ressourcen_gerat_ref (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, ref_btb INTEGER, ref_gerat INTEGER, typ TEXT, leistung INTEGER, [count] INTEGER, sub BIT, zeit_von TEXT, zeit_bis TEXT, zeit_pause TEXT, zeit_az TEXT, zeit_az_dauer FLOAT, selected BIT)")
        ' count is bracketed in these tables because COUNT is a reserved word in Access SQL. Later
        ' queries against these columns need the brackets as well.
        ExecuteSQLString("create index idx_ressourcen_gerat_ref on ressourcen_gerat_ref (ref_btb,ref_gerat)")

        'Tabelle: Projekt
        ExecuteSQLString("create table ressourcen_gerat_storung (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, pers_ref_id INTEGER, [count] INTEGER, zeit_von TEXT, zeit_bis TEXT, zeit_pause TEXT, zeit_az_dauer FLOAT, ttl_az FLOAT)")
        ExecuteSQLString("create index idx_ressourcen_gerat_storung on ressourcen_gerat_storung (pers_ref_id)")

        'Tabelle: Projekt
        ExecuteSQLString("create table ressourcen_personal (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, bez TEXT, pers_name TEXT, show BIT, pers_nummer TEXT, kat TEXT, aktiv BIT, art TEXT, orderno INTEGER)")

        'Tabelle: Projekt
        ExecuteSQLString("create table ressourcen_personal_ref (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, ref_btb INTEGER, ref_personal INTEGER, [count] INTEGER, sub BIT, zeit_von TEXT, zeit_bis TEXT, zeit_pause TEXT, zeit_az TEXT, zeit_az_dauer FLOAT, selected BIT)")
        ExecuteSQLString("create index idx_ressourcen_personal_ref on ressourcen_personal_ref (ref_btb,ref_personal)")

        'Tabelle: Projekt
        ExecuteSQLString("create table ressourcen_personal_storung (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, pers_ref_id INTEGER, [count] INTEGER, zeit_von TEXT, zeit_bis TEXT, zeit_pause TEXT, zeit_az_dauer FLOAT, ttl_az FLOAT)")
        ExecuteSQLString("create index idx_ressourcen_personal_storung on ressourcen_personal_storung (pers_ref_id)")

        'Tabelle: Projekt
        ExecuteSQLString("create table update_liste (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, nr INTEGER, bez Text)")

        'Tabelle: Projekt
        ExecuteSQLString("create table ablauf_kalender (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, Name TEXT, Mo BIT, Di BIT, Mi BIT, Do BIT, Fr BIT, Sa BIT, So BIT)")
        ExecuteSQLString("create index ablauf_kalender on ablauf_kalender (id)")

        'Tabelle: Projekt
        ExecuteSQLString("create table ablauf_kalender_days (id AutoIncrement CONSTRAINT PrimaryKey PRIMARY KEY, ref_kalender INTEGER, bez TEXT, von DATETIME, bis DATETIME, base INTEGER)")
        ExecuteSQLString("create index ablauf_kalender_days on ablauf_kalender_days (id)")

    End Sub

    ''' <summary>
    ''' Returns back(0,0) as the row count, and rows 1 to n hold Field1 in column 0 and Field2 in
    ''' column 1, sorted by both. Example: three rows give back(0,0) = "3" and entries in back(1..3,
    ''' 0..1). With no rows, back(0,0) stays Nothing rather than "0".
    ''' </summary>
    Public Shared Function LoadDataTo2DimList(ByVal TableName As String, ByVal Field1 As String, ByVal Field2 As String) As String(,)
        Dim cmdtext As String
        Dim mydataset As New DataSet
        Dim mydatatable As New DataTable
        Dim mydataadapter As New OleDbDataAdapter
        Dim onerow As DataRow
        Dim h As Integer
        ' At least 1001 by 1001, grown after the fill when more rows are returned. Only columns 0
        ' and 1 are filled, and row 0 is reserved for the count.
        Dim back(1000, 1000) As String

        ' The table and field names are concatenated directly into the statement, so they must be
        ' valid Access identifiers, and the order follows Field1 first, then Field2.
        cmdtext = "select " & Field1 & ", " & Field2 & " from " & TableName & " order by " & Field1 & "," & Field2

        mydataset.Tables.Add(mydatatable)
        ' Fill opens dbcon itself if it is closed and closes it again afterwards, so the
        ' connection needs no explicit Open here.
        mydataadapter = New OleDbDataAdapter(cmdtext, dbcon)
        mydataadapter.Fill(mydatatable)
        ' Row 0 is reserved, so n rows need upper bound n. For example, 1500 rows give back(1500,
        ' 1000), while up to 1000 rows fit in the initial array. ReDim without Preserve is fine
        ' here because nothing has been written yet.
        If mydatatable.Rows.Count > 1000 Then ReDim back(mydatatable.Rows.Count, 1000)

        h = 0
        For Each onerow In mydatatable.Rows
            h += 1
            ' Rewritten on every row, so after the loop it holds the total number of rows
            ' returned.
            back(0, 0) = CStr(h)
            ' CStr throws on a DBNull value, so a null in either field aborts the load with an
            ' exception instead of producing an empty cell.
            back(h, 0) = CStr(onerow(Field1))
            back(h, 1) = CStr(onerow(Field2))
        Next

        mydataadapter.Dispose()
        mydataset.Dispose()
        mydatatable.Dispose()
        onerow = Nothing

        Return back

    End Function
End Class
