''' <summary>
''' Lists every equipment entry of the given reports in a grid, lets the user filter, chart and
''' export it, and keeps a month calendar in step with it. Init stores the report data on the
''' default form instance and shows it. The Shown event then runs LoadGerate, which flattens each
''' report's Gerate entries into GerTable, the data source of the grid. SetFilter narrows the
''' table's DefaultView with a RowFilter and Sort built from the filter dialog's result. Each write
''' of the "visible/total" status text runs the TextChanged handler, which picks the filter icon and
''' clamps the calendar to the visible dates.
''' </summary>
Public Class dlg_AuswertungGerate

    Dim Bautagesberichte As CentralDataStore.BautagesberichteStruktur
    Dim Behinderungen As CentralDataStore.BehinderungenStruktur
    Dim GerTable As New DataTable
    ''' <summary>
    ''' Rows loaded by the last LoadGerate; the filter, chart and export buttons do nothing while it
    ''' is 0, and it is the total shown after the slash in the status text.
    ''' </summary>
    Dim MaxRowCount As Integer
    ''' <summary>
    ''' Last filter settings; the TextChanged handler also writes the visible date range into it, so
    ''' the filter dialog gets that range the next time it opens.
    ''' </summary>
    Dim DataFilter As dlg_AuswRessourcenFilter.FilterRessourcen
    Public Shared Function Init(BTB As CentralDataStore.BautagesberichteStruktur, BHA As CentralDataStore.BehinderungenStruktur) As CentralDataStore.BautagesberichteStruktur
        My.Forms.dlg_AuswertungGerate.Bautagesberichte = BTB
        My.Forms.dlg_AuswertungGerate.Behinderungen = BHA
        My.Forms.dlg_AuswertungGerate.DataFilter.FilterActive = False
        ' Show is non-modal, so the method returns at once with the value it just stored, before
        ' the user works in the dialog.
        My.Forms.dlg_AuswertungGerate.Show()
        Return My.Forms.dlg_AuswertungGerate.Bautagesberichte
    End Function
    Private Sub Button_LoadGerate_Click(sender As Object, e As EventArgs) Handles Button_LoadGerate.Click
        'Lade Auswertung des Gerätes
        LoadGerate()
    End Sub
    Private Sub LoadGerate()
        'Lade Auswertung des Gerätes
        DataGridView_Ger.Columns.Clear()

        GerTable.Rows.Clear()
        GerTable.Columns.Clear()
        ' Column positions are relied on elsewhere by index: 1 RessID, 2 BTB-Nr., 3 Datum, and 11
        ' to 13 the last three, which LoadGerate never fills, so they stay DBNull.
        GerTable.Columns.Add("ID", GetType(String))
        GerTable.Columns.Add("RessID", GetType(Integer))
        GerTable.Columns.Add("BTB-Nr.", GetType(Integer))
        GerTable.Columns.Add("Datum", GetType(DateTime))
        GerTable.Columns.Add("Firma", GetType(String))
        GerTable.Columns.Add("Bezeichnung", GetType(String))
        GerTable.Columns.Add("Typ", GetType(String))
        GerTable.Columns.Add("Anzahl", GetType(String))
        GerTable.Columns.Add("von", GetType(String))
        GerTable.Columns.Add("bis", GetType(String))
        GerTable.Columns.Add("Gh", GetType(String))
        GerTable.Columns.Add("Störung-Nr.", GetType(String))
        GerTable.Columns.Add("Störung", GetType(String))
        GerTable.Columns.Add("Leistungsfaktor", GetType(String))

        ' The maximum is one step per report plus the last step after the loop.
        ProgressWindow.ProgressBarSettings(True, Bautagesberichte.AnzahlBTB + 1, "Lade Geräte...", StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress)
        Call DataBaseCenter.ExecuteSQLString("update ressourcen_gerat set show=0")

        'Reset Calendar
        MonthCalendar_Calender.RemoveAllBoldedDates()

        ' Both the reports and each report's Gerate entries are indexed from 1.
        For i As Integer = 1 To Bautagesberichte.AnzahlBTB
            ProgressWindow.ProgressBarRun(1, StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "")
            For j As Integer = 1 To Bautagesberichte.BTB(i).GerateCount
                Dim btbnr = Bautagesberichte.BTB(i).ID
                Dim date_ = Bautagesberichte.BTB(i).Datum.ToShortDateString

                'Kalender Datum
                If Not MonthCalendar_Calender.BoldedDates.Contains(Bautagesberichte.BTB(i).Datum) Then MonthCalendar_Calender.AddBoldedDate(Bautagesberichte.BTB(i).Datum)
                '
                Dim dbid As String = Bautagesberichte.BTB(i).Gerate(j).DBId
                Dim g As String = Bautagesberichte.BTB(i).Gerate(j).id

                ' Rows.Add places these by position: kat goes into Firma, art into Bezeichnung and
                ' typ into Typ.
                Dim beschreibung = Bautagesberichte.BTB(i).Gerate(j).kat
                Dim typ = Bautagesberichte.BTB(i).Gerate(j).art
                Dim art = Bautagesberichte.BTB(i).Gerate(j).typ
                Dim anzahl As String = Bautagesberichte.BTB(i).Gerate(j).Count
                Dim von = Bautagesberichte.BTB(i).Gerate(j).ZeitVon
                Dim bis = Bautagesberichte.BTB(i).Gerate(j).ZeitBis
                Dim gerh = (Bautagesberichte.BTB(i).Gerate(j).ZeitDauerTTL)

                Dim gIndex = -1
                ' Each entry's id must exist in Ressources.Gerate; otherwise FindIndex gives -1
                ' and the next line throws.
                gIndex = Array.FindIndex(CentralDataStore.Ressources.Gerate, Function(f) f.id = g)
                CentralDataStore.Ressources.Gerate(gIndex).filtered = True

                ' The key joins report ID and resource id, e.g. report 12 and resource "7" give
                ' "12#7"; the date string is parsed back into the DateTime column.
                GerTable.Rows.Add(btbnr.ToString + "#" + g, g, btbnr, date_, beschreibung, typ, art, anzahl, von, bis, gerh)
                ' The grid is only bound when at least one entry exists, so with no entries it
                ' stays without columns, which the MaxRowCount check below relies on.
                DataGridView_Ger.DataSource = GerTable
            Next
        Next
        MaxRowCount = GerTable.Rows.Count
        If MaxRowCount > 0 Then
            DataGridView_Ger.Columns("ID").SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView_Ger.Columns("ID").ReadOnly = True
            DataGridView_Ger.Columns("RessID").ReadOnly = True
            DataGridView_Ger.Columns("BTB-Nr.").ReadOnly = True
            DataGridView_Ger.Columns("Datum").ReadOnly = True
            DataGridView_Ger.Columns("Firma").ReadOnly = True
            DataGridView_Ger.Columns("Bezeichnung").ReadOnly = True
            DataGridView_Ger.Columns("Anzahl").ReadOnly = True
            DataGridView_Ger.Columns("Typ").ReadOnly = True
            DataGridView_Ger.Columns("von").ReadOnly = True
            DataGridView_Ger.Columns("bis").ReadOnly = True
            DataGridView_Ger.Columns("Gh").ReadOnly = True

            ' Default order, restored by SetFilter when the filter is off and by ExportToCSV.
            GerTable.DefaultView.Sort = "Datum,Firma,Bezeichnung,Typ"
        End If
        ProgressWindow.ProgressBarRun(1, StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "")
        ' Writing this text runs ToolStripStatusLabel_CountRows_TextChanged, which sets the icon
        ' and the calendar range.
        ToolStripStatusLabel_CountRows.Text = DataGridView_Ger.Rows.Count.ToString + "/" + MaxRowCount.ToString
    End Sub
    Private Sub Button_Grafik_Click(sender As Object, e As EventArgs) Handles Button_Grafik.Click
        'Liste aller gefilterten Daten selektieren!

        If MaxRowCount > 0 Then dlg_AuswRessGrafik.Init(DataGridView_Ger, 2)
    End Sub

    Private Sub SetFilter(Filter As dlg_AuswRessourcenFilter.FilterRessourcen)
        DataFilter = Filter

        Dim FilterString As String = ""
        If DataFilter.FilterActive Then

            Dim FilterDate As String = ""
            If DataFilter.FilterDateAktiv Then
                ' In a custom format "/" is the culture's date separator, e.g. "." in German, so
                ' Replace turns the result back into the slashed month-first form that DataView
                ' date literals between # need.
                FilterDate = "(Datum>=#" & DataFilter.FilterDateMin.ToString("MM/dd/yyyy").Replace(".", "/") & "# and Datum <=#" & DataFilter.FilterDateMax.ToString("MM/dd/yyyy").Replace(".", "/") & "#)"
            End If

            Dim FilterRessource As String = ""
            If DataFilter.FilterRessourceActiv Then
                ' CheckedNumbers is read as a ";"-separated list with at least one number: "3;5"
                ' becomes "RessID=3#RessID=5#", the trailing "#" is cut and the rest turns into
                ' "RessID=3 or RessID=5".
                Dim G = Split(DataFilter.FilterRessourceSelection.CheckedNumbers, ";")
                For i As Integer = 0 To UBound(G)
                    FilterRessource &= "RessID=" & G(i) & "#"
                Next
                FilterRessource = FilterRessource.Substring(0, FilterRessource.Length - 1)
                FilterRessource = FilterRessource.Replace("#", " or ")
            End If

            ' Date only gives the date clause, resources only give the or-list, both give the date
            ' clause and the list in parentheses, and neither gives "", which removes any row
            ' filter.
            If DataFilter.FilterDateAktiv Then FilterString = FilterDate
            If Not FilterString = "" And DataFilter.FilterRessourceActiv Then
                FilterString &= " and (" & FilterRessource & ")"
            Else
                If DataFilter.FilterRessourceActiv Then FilterString = FilterRessource
            End If

            GerTable.DefaultView.RowFilter = FilterString

            ' Without an active sort, the previous sort order of the view stays as it is.
            If Filter.SortDataActiv Then
                GerTable.DefaultView.Sort = Filter.SortDataString
            End If

            ToolStripStatusLabel_CountRows.Image = My.Resources.filter_green
        Else
            ' Each value is only written when it differs, so an inactive filter does not rebuild
            ' the view needlessly.
            If GerTable.DefaultView.RowFilter <> "" Then GerTable.DefaultView.RowFilter = ""
            If GerTable.DefaultView.Sort <> "Datum,Firma,Bezeichnung,Typ" Then GerTable.DefaultView.Sort = "Datum,Firma,Bezeichnung,Typ"
            ToolStripStatusLabel_CountRows.Image = My.Resources.filter
        End If
        ToolStripStatusLabel_CountRows.Text = DataGridView_Ger.Rows.Count.ToString + "/" + MaxRowCount.ToString
    End Sub
    Private Sub Button_Filter_Click(sender As Object, e As EventArgs) Handles Button_Filter.Click
        ' The filter dialog gets the current settings and returns the new ones, which are applied
        ' at once.
        If MaxRowCount > 0 Then SetFilter(dlg_AuswRessourcenFilter.Init(Bautagesberichte, 2, DataFilter))
    End Sub
    Private Sub dlg_AuswertungGerate_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Paints the form before the load, which can take long.
        Me.Refresh()
        LoadGerate()
    End Sub

    Private Sub dlg_AuswertungGerate_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub ToolStripStatusLabel_CountRows_TextChanged(sender As Object, e As EventArgs) Handles ToolStripStatusLabel_CountRows.TextChanged
        ' Text is "visible/total", e.g. "5/12"; the plain icon shows only when both parts are
        ' equal.
        Dim CR = Split(ToolStripStatusLabel_CountRows.Text, "/")
        If CR(0) = CR(1) Then
            ToolStripStatusLabel_CountRows.Image = My.Resources.filter
        Else
            ToolStripStatusLabel_CountRows.Image = My.Resources.filter_green
        End If

        'SetCalendar Range
        If DataGridView_Ger.Rows.Count > 0 Then
            ' Min and max run over column 3 (Datum) of the visible rows, skipping empty cells.
            DataFilter.FilterDateMin = CDate(Aggregate row As DataGridViewRow In DataGridView_Ger.Rows Where row.Cells(3).FormattedValue.ToString() <> String.Empty Select Convert.ToDateTime(row.Cells(3).FormattedValue) Into Min()).ToShortDateString
            DataFilter.FilterDateMax = CDate(Aggregate row As DataGridViewRow In DataGridView_Ger.Rows Where row.Cells(3).FormattedValue.ToString() <> String.Empty Select Convert.ToDateTime(row.Cells(3).FormattedValue) Into Max()).ToShortDateString

            ' The bounds are first widened because a MonthCalendar throws when MinDate would
            ' exceed MaxDate, which could happen if the new range lay outside the old one.
            MonthCalendar_Calender.MinDate = CDate("01.01.1900")
            MonthCalendar_Calender.MaxDate = CDate("01.01.3000")

            MonthCalendar_Calender.MinDate = DataFilter.FilterDateMin
            MonthCalendar_Calender.MaxDate = DataFilter.FilterDateMax
            ToolStripStatusLabel_CountRows.Text = DataGridView_Ger.Rows.Count.ToString + "/" + MaxRowCount.ToString
        End If
        ' The three labels show which parts of the filter are switched on.
        ToolStripStatusLabel_FilterCalendar.Enabled = DataFilter.FilterDateAktiv
        ToolStripStatusLabel_FilterRessource.Enabled = DataFilter.FilterRessourceActiv
        ToolStripStatusLabel_FilterSort.Enabled = DataFilter.SortDataActiv
    End Sub
    Private Sub MonthCalendar_Calender_DateChanged(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar_Calender.DateChanged
        Dim SearchDate = MonthCalendar_Calender.SelectionStart
        ' Only the first row with that date is selected and scrolled into view; no match leaves
        ' the selection as it is.
        For i As Integer = 0 To DataGridView_Ger.Rows.Count - 1
            If DataGridView_Ger.Rows(i).Cells(3).Value = SearchDate Then
                DataGridView_Ger.Rows(i).Selected = True
                DataGridView_Ger.FirstDisplayedScrollingRowIndex = DataGridView_Ger.Rows(i).Index
                Exit For
            End If
        Next
    End Sub
    Private Sub DataGridView_Ger_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView_Ger.SelectionChanged
        ' Any exception from reading the date cell or from SetDate is dropped, so a selection
        ' change never shows an error.
        Try
            If DataGridView_Ger.SelectedRows.Count > 0 Then
                Dim index = DataGridView_Ger.SelectedRows(0).Cells(1).RowIndex
                Dim Date_ As Date = DataGridView_Ger.Rows(index).Cells(3).Value
                ' If the date changes, SetDate raises DateChanged, which then selects the first
                ' grid row of that date.
                MonthCalendar_Calender.SetDate(Date_)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub
    Private Sub Button_ExportCSV_Click(sender As Object, e As EventArgs) Handles Button_ExportCSV.Click
        If MaxRowCount > 0 Then ExportToCSV()
    End Sub
    Private Sub ExportToCSV()
        'Get Date
        Dim tmp As String = "UID;BTB-Nr.;Datum;Firma;Bezeichnung;Typ;Anzahl;von;bis;Gh;BAS-Nr.;BAS;ML"
        ' The filter stays on and only the default order is restored, so the file holds the
        ' visible rows in that order.
        GerTable.DefaultView.Sort = "Datum,Firma,Bezeichnung,Typ"
        For Row As Integer = 0 To DataGridView_Ger.Rows.Count - 1
            ' Cells are read by position and RessID (index 1) is skipped, so the header names
            ' match indexes 0 and 2 to 13.
            Dim uid As String = DataGridView_Ger.Rows(Row).Cells(0).Value
            Dim btb As String = DataGridView_Ger.Rows(Row).Cells(2).Value
            Dim datum As String = DataGridView_Ger.Rows(Row).Cells(3).Value

            Dim Firma As String = DataGridView_Ger.Rows(Row).Cells(4).Value
            Dim Auftrag As String = DataGridView_Ger.Rows(Row).Cells(5).Value
            Dim Typ As String = DataGridView_Ger.Rows(Row).Cells(6).Value
            Dim Anzahl As String = DataGridView_Ger.Rows(Row).Cells(7).Value
            Dim von As String = DataGridView_Ger.Rows(Row).Cells(8).Value
            Dim bis As String = DataGridView_Ger.Rows(Row).Cells(9).Value
            Dim gerh As String = DataGridView_Ger.Rows(Row).Cells(10).Value


            Dim basnr As String = ""
            ' Columns 11 to 13 are never filled by LoadGerate and hold DBNull, so they are written
            ' as empty fields.
            If Not (DBNull.Value.Equals(DataGridView_Ger.Rows(Row).Cells(11).Value)) Then
                basnr = DataGridView_Ger.Rows(Row).Cells(11).Value
            End If
            Dim bas As String = ""
            If Not (DBNull.Value.Equals(DataGridView_Ger.Rows(Row).Cells(12).Value)) Then
                bas = DataGridView_Ger.Rows(Row).Cells(12).Value
            End If
            Dim ML As String = ""
            If Not (DBNull.Value.Equals(DataGridView_Ger.Rows(Row).Cells(13).Value)) Then
                ML = DataGridView_Ger.Rows(Row).Cells(13).Value
            End If

            tmp &= vbNewLine & uid & ";" & btb & ";" & datum & ";" & Firma & ";" & Auftrag & ";" & Typ & ";" & Anzahl & ";" & von & ";" & bis & ";" & gerh & ";" & basnr & ";" & bas & ";" & ML
            ' In demo mode the check comes after the row is appended, so rows 0 to 16, that is 17
            ' rows, are written before the demo text ends the file.
            If Row > 15 And CentralDataStore.SoftwareStatus.DemoRun Then
                ProgressWindow.AbbortBarRun(StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress)
                tmp &= vbNewLine & CentralDataStore.SoftwareStatus.DemoText
                Exit For
            End If
        Next

        If SaveFileDialog_CSV.ShowDialog = DialogResult.OK Then
            Dim OutText As New TextBox
            OutText.Multiline = True
            OutText.Text = tmp
            ' Append is False, so an existing file is overwritten, encoded with Encoding.Default.
            My.Computer.FileSystem.WriteAllText(SaveFileDialog_CSV.FileName, OutText.Text, False, System.Text.Encoding.Default)
        End If
    End Sub
End Class
