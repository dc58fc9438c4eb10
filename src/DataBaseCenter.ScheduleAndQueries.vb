Imports System.Data.OleDb
Partial Public Class DataBaseCenter
    ''' <summary>
    ''' Builds the whole schedule from the database. It first loads the calendars, then reads each
    ''' task from ablauf_struktur joined with its planned dates in ablauf_soll. It fills the task
    ''' array from slot 1 upward and tracks the earliest start, the latest end, the highest id and
    ''' the task count. With ShownVrgOnly the show flags are rewritten in the database before the
    ''' select, so the query sees the updated set. ActiveVrgOnly adds an active=-1 filter, and both
    ''' filters can combine.
    ''' </summary>
    Public Shared Function GetBauablauf(Optional ByVal ShownVrgOnly As Boolean = False, Optional ByVal ActiveVrgOnly As Boolean = False) As CentralDataStore.BauablaufplanStruktur
        '' verarbeitet nur angezeigte sammler und muss daher vor jeder berechnung des bauablaufs und vor jeder anzeige im chartviewer aufgerufen werden
        If ShownVrgOnly = True Then
            ' Has to run before the select below, because it changes the show column that the
            ' select filters on.
            CheckSammlerByDbShowSelection()
        End If

        '' Decalrations & Initialisations
        Dim ActualBauablauf As New CentralDataStore.BauablaufplanStruktur
        ActualBauablauf = Nothing
        '' kalender direkt abholen & assignen
        GetBauablaufplanKalender(ActualBauablauf)
        '' vorgänge initialisieren
        ActualBauablauf.Vorgange = New CentralDataStore.BauablaufVorgangeStruktur(5000) {}
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim da As New OleDbDataAdapter
        ' The start value for MinDatum lies far in the future and the one for MaxDatum far in the
        ' past, so the first task's dates replace both. If no row is read, these extreme values
        ' stay in the result.
        ActualBauablauf.MinDatum = "01.01.3000"
        ActualBauablauf.MaxDatum = "01.01.1900"
        '' vorgänge einlesen
        '' wir lesen immer alle vorgänge ein die show=-1 haben
        '' wenn der Sammler false ist dann ist das ein einzelvorgang vorgang

        ActualBauablauf.MaxUID = 0

        Dim drv As DataRow
        ' The inner join on base and ref means a task with no matching ablauf_soll row is not
        ' returned at all.
        Dim BauablaufQuery As String = "SELECT ablauf_struktur.*, ablauf_soll.von, ablauf_soll.bis " _
                                       & "FROM ablauf_struktur INNER JOIN ablauf_soll ON (ablauf_struktur.base = ablauf_soll.base) AND (ablauf_struktur.id = ablauf_soll.ref) "
        If ShownVrgOnly = True Then BauablaufQuery &= "where show=-1 "
        ' With both flags the query gets "where show=-1 and active=-1 ". With only ActiveVrgOnly
        ' it gets "where active=-1 ".
        If ActiveVrgOnly = True Then BauablaufQuery &= If(ShownVrgOnly = True, "and ", "where ") & "active=-1 "
        ' Sorting on the ten outline number columns puts the tasks in outline order, so each
        ' task's Index follows that order.
        BauablaufQuery &= "order by nr1, nr2, nr3, nr4, nr5, nr6, nr7, nr8, nr9, nr10"
        ds.Tables.Add(dt)

        da = New OleDbDataAdapter(BauablaufQuery, DataBaseCenter.dbcon)
        da.Fill(dt)
        ' The preallocated array has upper bound 5000 and slot 0 is never used, so slots 1 to 5000
        ' are free. For more rows it is resized to the row count and keeps existing entries: 6200
        ' rows gives upper bound 6200.
        If dt.Rows.Count > 5000 Then ReDim Preserve ActualBauablauf.Vorgange(dt.Rows.Count)

        If dt.Rows.Count > 0 Then

            drv = dt.Rows(0)
            ' The progress bar is sized to the row count and moves one step per task at the end of
            ' the loop.
            ProgressWindow.ProgressBarSettings(True, dt.Rows.Count, "Lade Bauablaufplan...", MainWindow.StatusStrip_MainWindow, MainWindow.ToolStripProgressBar_Main, MainWindow.ToolStripStatusLabel_Main)

            ' The counter is incremented before it is used, so the first task lands in slot 1 and
            ' slot 0 stays empty.
            Dim CurrVrgNr As Long = 0
            For Each drv In dt.Rows
                '' schleife über alle zeilen
                '' eine zeile = ein vorgang
                CurrVrgNr += 1

                '' get die maxuid
                ActualBauablauf.MaxUID = CentralOperations.GetMaxValue(ActualBauablauf.MaxUID, drv("id"))

                '' vorgänge assignen
                ActualBauablauf.Vorgange(CurrVrgNr).Index = CurrVrgNr
                ActualBauablauf.Vorgange(CurrVrgNr).UID = drv("id")
                ActualBauablauf.Vorgange(CurrVrgNr).PSPNr = drv("nr")
                ActualBauablauf.Vorgange(CurrVrgNr).Name = drv("bez")
                ' The three labels differ only in the bracket. With Index 3, UID 17 and name
                ' Aushub they read "[3] Aushub", "[17] Aushub" and "[3/17] Aushub".
                ActualBauablauf.Vorgange(CurrVrgNr).BezNr = "[" & ActualBauablauf.Vorgange(CurrVrgNr).Index.ToString & "] " & ActualBauablauf.Vorgange(CurrVrgNr).Name
                ActualBauablauf.Vorgange(CurrVrgNr).BezUID = "[" & ActualBauablauf.Vorgange(CurrVrgNr).UID.ToString & "] " & ActualBauablauf.Vorgange(CurrVrgNr).Name
                ActualBauablauf.Vorgange(CurrVrgNr).BezUIDNr = "[" & ActualBauablauf.Vorgange(CurrVrgNr).Index.ToString & "/" & ActualBauablauf.Vorgange(CurrVrgNr).UID.ToString & "] " & ActualBauablauf.Vorgange(CurrVrgNr).Name
                ActualBauablauf.Vorgange(CurrVrgNr).Anfang = drv("von")
                ' Running minimum over the start dates, with the matching running maximum over the
                ' end dates two lines below.
                If ActualBauablauf.Vorgange(CurrVrgNr).Anfang < ActualBauablauf.MinDatum Then ActualBauablauf.MinDatum = ActualBauablauf.Vorgange(CurrVrgNr).Anfang
                ActualBauablauf.Vorgange(CurrVrgNr).Ende = drv("bis")
                If ActualBauablauf.Vorgange(CurrVrgNr).Ende > ActualBauablauf.MaxDatum Then ActualBauablauf.MaxDatum = ActualBauablauf.Vorgange(CurrVrgNr).Ende
                ActualBauablauf.Vorgange(CurrVrgNr).Base = drv("base")
                ActualBauablauf.Vorgange(CurrVrgNr).Sammel = drv("sammel")
                ActualBauablauf.Vorgange(CurrVrgNr).Aktiv = drv("active")
                ActualBauablauf.Vorgange(CurrVrgNr).nr1 = drv("nr1")
                ActualBauablauf.Vorgange(CurrVrgNr).nr2 = drv("nr2")
                ActualBauablauf.Vorgange(CurrVrgNr).nr3 = drv("nr3")
                ActualBauablauf.Vorgange(CurrVrgNr).nr4 = drv("nr4")
                ActualBauablauf.Vorgange(CurrVrgNr).nr5 = drv("nr5")
                ActualBauablauf.Vorgange(CurrVrgNr).nr6 = drv("nr6")
                ActualBauablauf.Vorgange(CurrVrgNr).nr7 = drv("nr7")
                ActualBauablauf.Vorgange(CurrVrgNr).nr8 = drv("nr8")
                ActualBauablauf.Vorgange(CurrVrgNr).nr9 = drv("nr9")
                ActualBauablauf.Vorgange(CurrVrgNr).nr10 = drv("nr10")
                ' A task that has just been loaded counts as saved and calculated, and its chart
                ' Y-axis reference starts at -1.
                ActualBauablauf.Vorgange(CurrVrgNr).SaveStatus = True
                ActualBauablauf.Vorgange(CurrVrgNr).Calculated = True
                ActualBauablauf.Vorgange(CurrVrgNr).AktuelleChartYAchseReferenz = -1
                ' Duration, predecessors and successors are read in one block. If any of the three
                ' reads fails, for example on a missing column or a null value, all three fall
                ' back to "0" and empty strings, even the ones already read.
                Try
                    ActualBauablauf.Vorgange(CurrVrgNr).Dauer = drv("Dauer")
                    ActualBauablauf.Vorgange(CurrVrgNr).VorgangerUID = drv("Vorganger")
                    ActualBauablauf.Vorgange(CurrVrgNr).NachfolgerUID = drv("Nachfolger")
                Catch
                    ActualBauablauf.Vorgange(CurrVrgNr).Dauer = "0"
                    ActualBauablauf.Vorgange(CurrVrgNr).VorgangerUID = ""
                    ActualBauablauf.Vorgange(CurrVrgNr).NachfolgerUID = ""
                End Try
                '' eigenen kalender auch noch speichern
                Try
                    ' The name lookup searches the calendars that GetBauablaufplanKalender stored
                    ' in ActualBauablauf, which is why the calendars are loaded first. If the
                    ' column or lookup fails, the task gets the calendar named "Standard".
                    ActualBauablauf.Vorgange(CurrVrgNr).KalenderUID = drv("kalender_uid")
                    ActualBauablauf.Vorgange(CurrVrgNr).KalenderName = CentralBauablauf.GetKalenderNamebyUID(ActualBauablauf.Vorgange(CurrVrgNr).KalenderUID, ActualBauablauf)
                Catch
                    Dim StandardKalenderUID As Integer = CentralBauablauf.GetKalenderUIDByName("Standard", ActualBauablauf)
                    ActualBauablauf.Vorgange(CurrVrgNr).KalenderUID = StandardKalenderUID
                    ActualBauablauf.Vorgange(CurrVrgNr).KalenderName = CentralBauablauf.GetKalenderNamebyUID(ActualBauablauf.Vorgange(CurrVrgNr).KalenderUID, ActualBauablauf)
                End Try

                ' The status text shows progress as "(current/total)", for example "(12/40)".
                ProgressWindow.ProgressBarRun(1, MainWindow.StatusStrip_MainWindow, MainWindow.ToolStripProgressBar_Main, MainWindow.ToolStripStatusLabel_Main, "Lade Bauablaufplan...(" & CurrVrgNr.ToString & "/" & dt.Rows.Count.ToString & ")")
            Next

            '' die anzahl der vorgänge ist gleich der letzten nummer der angezeigten vorgänge
            ActualBauablauf.AnzahlVorgange = CurrVrgNr
        End If

        ' Only the adapter and tables are disposed here; the shared connection dbcon stays as it
        ' is.
        da.Dispose()
        ds.Dispose()
        dt.Dispose()
        drv = Nothing
        ' AnzahlVorgange is set only when rows were read; with none it keeps whatever value the
        ' structure already had.
        Return ActualBauablauf
    End Function
    ''' <summary>
    ''' Loads every calendar, sorted by name, into BAP.Kalender starting at index 1, together with
    ''' its weekday columns and its free days. BAP is passed ByRef so the caller's structure
    ''' receives the array and the count.
    ''' </summary>
    Public Shared Sub GetBauablaufplanKalender(ByRef BAP As CentralDataStore.BauablaufplanStruktur)
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim da As New OleDbDataAdapter
        Dim drv As DataRow
        Dim ablauf_kalender As String = "select * from ablauf_kalender order by name"

        ds.Tables.Add(dt)
        da = New OleDbDataAdapter(ablauf_kalender, DataBaseCenter.dbcon)
        da.Fill(dt)

        '' kalender einlesen / für den fall das wir irgendwann kalender haben die aber in der datenbank eingetragen sind

        Dim CurrKalenderNr As Long = 0
        If dt.Rows.Count > 0 Then
            '' schleiße über alle zeilen
            '' eine zeile pro kalender
            For Each drv In dt.Rows
                CurrKalenderNr += 1
                ' The array grows by one slot per row while keeping earlier entries. With no rows
                ' Kalender is left untouched and AnzahlKalender becomes 0.
                ReDim Preserve BAP.Kalender(CurrKalenderNr)
                BAP.Kalender(CurrKalenderNr).UID = drv("id")
                BAP.Kalender(CurrKalenderNr).Name = drv("Name")
                ' The weekday columns Mo to So map in order onto the fields Mon to Son.
                BAP.Kalender(CurrKalenderNr).Mon = drv("Mo")
                BAP.Kalender(CurrKalenderNr).Die = drv("Di")
                BAP.Kalender(CurrKalenderNr).Mit = drv("Mi")
                BAP.Kalender(CurrKalenderNr).Don = drv("Do")
                BAP.Kalender(CurrKalenderNr).Fre = drv("Fr")
                BAP.Kalender(CurrKalenderNr).Sam = drv("Sa")
                BAP.Kalender(CurrKalenderNr).Son = drv("So")
                ' The array element is passed ByRef, so FreieTage and AnzahlFeiertage are written
                ' into the stored calendar itself. This runs one extra query per calendar.
                GetFreieTageForKalender(BAP.Kalender(CurrKalenderNr))
            Next
        End If
        BAP.AnzahlKalender = CurrKalenderNr
    End Sub
    ''' <summary>
    ''' Reads the free periods of one calendar from ablauf_kalender_days, matched on base equal to
    ''' the calendar's UID and ordered by start. Each row becomes one entry with name, start and
    ''' end, stored from index 1.
    ''' </summary>
    Public Shared Sub GetFreieTageForKalender(ByRef Kalender As CentralDataStore.BauablaufKalenderStruktur)
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim da As New OleDbDataAdapter
        Dim drv As DataRow
        Dim sql As String = ""
        sql = "select * from ablauf_kalender_days where base=" & Kalender.UID.ToString & " order by von"

        ds.Tables.Add(dt)
        da = New OleDbDataAdapter(sql, DataBaseCenter.dbcon)
        da.Fill(dt)

        Dim CurrFreierTagNr As Long = 0

        If dt.Rows.Count > 0 Then
            '' eine zeile pro freien tag
            '' schleife über alle zeilen / alle freien tage
            For Each drv In dt.Rows
                CurrFreierTagNr += 1
                ReDim Preserve Kalender.FreieTage(CurrFreierTagNr)
                Kalender.FreieTage(CurrFreierTagNr).Bez = drv("bez")
                Kalender.FreieTage(CurrFreierTagNr).von = drv("von")
                Kalender.FreieTage(CurrFreierTagNr).bis = drv("bis")
            Next
        End If
        ' The count equals the last index used. With no rows FreieTage is not touched and the
        ' count is 0.
        Kalender.AnzahlFeiertage = CurrFreierTagNr

        da.Dispose()
        ds.Dispose()
        dt.Dispose()
        drv = Nothing
    End Sub
    ''' <summary>
    ''' Recomputes the show flags. First every row with sammler=-1 is set to show=0. Then, for each
    ''' row still showing, the row one outline level above it is set back to show=-1, so a collector
    ''' is visible when it has a visible child.
    ''' </summary>
    Public Shared Sub CheckSammlerByDbShowSelection()
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim da As New OleDbDataAdapter
        '' zuerst einmal alle einzelvorgänge als nicht angezeigt kennzeichnen
        Dim SQL As String = "update ablauf_struktur set show=0 where sammler=-1"
        ' ExecuteSQLString discards errors, so a failure here goes unnoticed and the select below
        ' still runs.
        ExecuteSQLString(SQL)

        '' als nächstes den sammler selbst berechnen - erstmal nur einzelvorgänge sammeln = immer nur eine ebene

        '' nur die sichtbaren 
        SQL = "select * from ablauf_struktur where show=-1"

        ds.Tables.Add(dt)
        da = New OleDbDataAdapter(SQL, DataBaseCenter.dbcon)
        da.Fill(dt)

        ' The visible rows are read before any of the updates below, so a row made visible in this
        ' loop is not processed itself; only one level upward is handled.
        If dt.Rows.Count > 0 Then
            For Each drv As DataRow In dt.Rows
                Dim where As String = ""
                Dim nr1, nr2, nr3, nr4, nr5, nr6, nr7, nr8, nr9, nr10 As String

                nr1 = drv("nr1")
                nr2 = drv("nr2")
                nr3 = drv("nr3")
                nr4 = drv("nr4")
                nr5 = drv("nr5")
                nr6 = drv("nr6")
                nr7 = drv("nr7")
                nr8 = drv("nr8")
                nr9 = drv("nr9")
                nr10 = drv("nr10")

                ' The outline values are placed unquoted, so they are compared as numbers. A level
                ' keeps its value only when it is filled and the next level is not "0"; otherwise
                ' it becomes 0.
                If nr1 <> "" Then where &= "nr1=" & nr1
                If nr2 <> "" And nr3 <> "0" Then
                    where &= " and nr2=" & nr2
                Else
                    where &= " and nr2=0"
                End If
                If nr3 <> "" And nr4 <> "0" Then
                    where &= " and nr3=" & nr3
                Else
                    where &= " and nr3=0"
                End If
                If nr4 <> "" And nr5 <> "0" Then
                    where &= " and nr4=" & nr4
                Else
                    where &= " and nr4=0"
                End If
                If nr5 <> "" And nr6 <> "0" Then
                    where &= " and nr5=" & nr5
                Else
                    where &= " and nr5=0"
                End If
                If nr6 <> "" And nr7 <> "0" Then
                    where &= " and nr6=" & nr6
                Else
                    where &= " and nr6=0"
                End If
                If nr7 <> "" And nr8 <> "0" Then
                    where &= " and nr7=" & nr7
                Else
                    where &= " and nr7=0"
                End If
                If nr8 <> "" And nr9 <> "0" Then
                    where &= " and nr8=" & nr8
                Else
                    where &= " and nr8=0"
                End If
                If nr9 <> "" And nr10 <> "0" Then
                    where &= " and nr9=" & nr9
                Else
                    where &= " and nr9=0"
                End If
                where &= " and nr10=0"

                SQL = "update ablauf_struktur set show=-1 where " & where
                ExecuteSQLString(SQL)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Runs the query and returns FieldName from the first row only. It returns DefaultValue when
    ''' there is no row or the field is null; any further rows are ignored.
    ''' </summary>
    Public Shared Function GetSingleDBFieldValue(ByVal Sql As String, ByVal FieldName As String, ByVal DefaultValue As Object) As Object
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim da As New OleDbDataAdapter
        Dim drv As DataRow
        Dim Returner As Object

        ds.Tables.Add(dt)
        da = New OleDbDataAdapter(Sql, DataBaseCenter.dbcon)
        da.Fill(dt)

        Returner = DefaultValue

        If dt.Rows.Count > 0 Then
            drv = dt.Rows(0)
            If drv.IsNull(FieldName) Then
                Returner = DefaultValue
            Else
                Returner = drv(FieldName)
            End If
        End If

        da.Dispose()
        ds.Dispose()
        dt.Dispose()
        drv = Nothing
        Return Returner
    End Function
    ''' <summary>
    ''' Builds one update statement. With UseAsString the value goes in as an OleDb parameter, so it
    ''' needs no quoting; otherwise Value is inserted literally, for example "5" or "-1". With an
    ''' empty IDField there is no where clause, so every row of the table gets the value.
    ''' </summary>
    Public Shared Sub ExecuteSQLUpdate(ByVal TableName As String, ByVal FieldName As String, ByVal Value As String, ByVal IDField As String, ByVal IDValue As String, ByVal UseAsString As Boolean)
        Dim SQL As String
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim da As New OleDbDataAdapter

        If UseAsString = False Then
            SQL = "update " & TableName & " set " & FieldName & "=" & Value
        Else
            SQL = "update " & TableName & " set " & FieldName & "=?"
        End If
        If IDField <> "" And UseAsString = False Then
            SQL = "update " & TableName & " set " & FieldName & "=" & Value & " where " & IDField & "=" & IDValue
        ElseIf IDField <> "" Then
            SQL = "update " & TableName & " set " & FieldName & "=? where " & IDField & "=" & IDValue
        End If

        ds.Tables.Add(dt)
        da = New OleDbDataAdapter(SQL, DataBaseCenter.dbcon)
        ' OleDb binds "?" markers by position, so the name "@Value" plays no part in matching. A
        ' Nothing value is sent as an empty string.
        If UseAsString = True Then da.SelectCommand.Parameters.AddWithValue("@Value", If(Value, ""))
        ' Fill sends the update through the adapter's select command; an update returns no rows,
        ' so dt stays empty.
        da.Fill(dt)
        da.Dispose()
        ds.Dispose()
        dt.Dispose()
    End Sub
    ''' <summary>
    ''' Runs any statement through an adapter Fill. Every exception is caught and dropped, so the
    ''' caller gets no sign that the statement failed.
    ''' </summary>
    Public Shared Sub ExecuteSQLString(ByVal SQL As String)
        Try
            Dim ds As New DataSet
            Dim dt As New DataTable
            Dim da As New OleDbDataAdapter

            ds.Tables.Add(dt)
            da = New OleDbDataAdapter(SQL, DataBaseCenter.dbcon)
            da.Fill(dt)
            da.Dispose()
            ds.Dispose()
            dt.Dispose()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Always returns a new PictureBox. The image is set only when the first row's field is not
    ''' null and holds at least one byte; otherwise the box comes back empty.
    ''' </summary>
    Public Shared Function GetImageFromDatabase(ByVal SQL As String, ByVal FieldName As String) As PictureBox
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim da As New OleDbDataAdapter
        Dim drv As DataRow
        Dim pic As New PictureBox
        Dim b() As Byte
        Dim imageConverter As ImageConverter

        ds.Tables.Add(dt)
        da = New OleDbDataAdapter(SQL, DataBaseCenter.dbcon)
        da.Fill(dt)

        If dt.Rows.Count > 0 Then drv = dt.Rows(0) Else drv = Nothing
        If drv IsNot Nothing AndAlso Not System.DBNull.Value.Equals(drv(FieldName)) Then
            b = drv(FieldName)
            If b.Length > 0 Then
                imageConverter = New System.Drawing.ImageConverter()
                ' ImageConverter decodes the image from the byte array read from the field.
                pic.Image = CType(imageConverter.ConvertFrom(b), System.Drawing.Image)
                imageConverter = Nothing
            End If
        End If

        da.Dispose()
        ds.Dispose()
        dt.Dispose()
        drv = Nothing

        Return pic
    End Function
    ''' <summary>
    ''' Collects FieldName from every row in the order the query returns them. Null and empty values
    ''' are skipped, and duplicates are kept.
    ''' </summary>
    Public Shared Function GetStringListByFieldAndSQLCommand(ByVal FieldName As String, ByVal SQL As String) As List(Of String)
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim da As New OleDbDataAdapter
        Dim drv As DataRow
        Dim Returner As New List(Of String)
        ds.Tables.Add(dt)

        da = New OleDbDataAdapter(SQL, DataBaseCenter.dbcon)
        da.Fill(dt)

        For Each drv In dt.Rows
            If Not System.DBNull.Value.Equals(drv(FieldName)) Then
                If CStr(drv(FieldName)) <> "" Then
                    '' hinzufügen
                    Returner.Add(drv(FieldName))
                End If
            End If
        Next

        da.Dispose()
        ds.Dispose()
        dt.Dispose()
        drv = Nothing

        Return Returner
    End Function
    ''' <summary>
    ''' Builds a list of values of one column, in one of three query shapes. For strings, VB treats
    ''' a comparison with Nothing like one with "", so an empty filter name also counts as no
    ''' filter.
    ''' </summary>
    Public Shared Function GetDistinctStringListFromDBByField(ByVal TableName As String, ByVal FieldName As String, ByVal UseID As Boolean, Optional ByVal FilterFieldName1 As String = Nothing, Optional ByVal FilterValue1 As String = Nothing) As List(Of String)
        ''holt eine liste mit werten
        ''aus der als tabellen kopfdaten vorhanden wird die werte aus einem feld
        Dim SQL As String = ""
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim da As New OleDbDataAdapter
        Dim drv As DataRow
        Dim Returner As New List(Of String)

        If UseID = True And FilterFieldName1 = Nothing Then
            ' Grouping by both field and id gives one row per value and id pair, so the same value
            ' can appear more than once in the list.
            SQL = "select id," & FieldName & " from " & TableName & " where " & FieldName & " is not null group by " & FieldName & ",id"
        ElseIf FilterFieldName1 = Nothing Then
            ' Grouping by the field alone makes each non-null value appear once.
            SQL = "select " & FieldName & " from " & TableName & " where " & FieldName & " is not null group by " & FieldName
        ElseIf FilterFieldName1 <> Nothing And FilterValue1 <> Nothing Then
            ' The filter value is inserted without quotes, and UseID has no effect in this case.
            SQL = "select " & FieldName & " from " & TableName & " where " & FieldName & " is not null and " & FilterFieldName1 & "=" & FilterValue1 & " group by " & FieldName
        End If
        ds.Tables.Add(dt)
        da = New OleDbDataAdapter(SQL, DataBaseCenter.dbcon)
        da.Fill(dt)
        For Each drv In dt.Rows
            If Not System.DBNull.Value.Equals(drv(FieldName)) Then
                If CStr(drv(FieldName)) <> "" Then
                    ' Only FieldName is read; the id column selected by the first query shape is
                    ' not used.
                    Returner.Add(drv(FieldName))
                End If
            End If
        Next
        da.Dispose()
        ds.Dispose()
        dt.Dispose()
        drv = Nothing

        Return Returner
    End Function
End Class
