' Lists the personnel entries of every construction daily report ("Bautagesbericht") in a grid,
' marks the report days in a calendar, and lets the user filter, sort, chart and export them as
' CSV. Init stores the report and obstruction structures on the form's default instance and shows
' it; the Shown event then runs LoadPersonal, which rebuilds PersTable and binds it to the grid.
' SetFilter and ExportToCSV act on PersTable.DefaultView, so the grid always shows the currently
' filtered and sorted view. The status label text "visible/total" drives the filter icon and the
' calendar's date range through its TextChanged handler.
Imports System.Text

Public Class dlg_AuswPersonal
    'Allgemeine Variablen
    Private Bautagesberichte As CentralDataStore.BautagesberichteStruktur
    Private Behinderungen As CentralDataStore.BehinderungenStruktur
    ''' <summary>
    ''' Backing table for the grid; its DefaultView carries every RowFilter and Sort set in this
    ''' form.
    ''' </summary>
    Private PersTable As New DataTable
    ''' <summary>
    ''' Number of rows loaded before any filtering; used as the "total" in the status label and as
    ''' the guard that the filter, chart and export buttons need data.
    ''' </summary>
    Private MaxRowCount As Integer
    ''' <summary>
    ''' Last filter settings; the TextChanged handler also writes the visible date range back into
    ''' it, so the filter dialog receives current bounds.
    ''' </summary>
    Private DataFilter As dlg_AuswRessourcenFilter.FilterRessourcen

    'Initialisierung des Fensters und weitergabe der Daten
    Public Shared Function Init(ByVal BTB As CentralDataStore.BautagesberichteStruktur, ByVal BHA As CentralDataStore.BehinderungenStruktur) As CentralDataStore.BautagesberichteStruktur
        dlg_AuswPersonal.Bautagesberichte = BTB
        dlg_AuswPersonal.Behinderungen = BHA
        dlg_AuswPersonal.DataFilter.FilterActive = False
        ' Show is non-modal, so the function returns at once with the structure just stored, not
        ' with anything edited in the form.
        dlg_AuswPersonal.Show()
        Return dlg_AuswPersonal.Bautagesberichte
    End Function

    'Laden der Personal-Daten
    Private Sub Button_LoadPersonal_Click(sender As Object, e As EventArgs) Handles Button_LoadPersonal.Click
        ' Redraws the form before the possibly slow reload begins.
        Refresh()
        Call LoadPersonal()
    End Sub

    Private Sub LoadPersonal()
        ' Grid columns and table schema are both cleared so a reload does not duplicate columns.
        DataGridView_Pers.Columns.Clear()
        PersTable.Rows.Clear()
        PersTable.Columns.Clear()

        PersTable.Columns.Add("ID", GetType(System.String))
        PersTable.Columns.Add("RessID", GetType(System.Int32))
        PersTable.Columns.Add("BTB-Nr.", GetType(System.Int32))
        PersTable.Columns.Add("Datum", GetType(Date))
        PersTable.Columns.Add("Firma", GetType(System.String))
        PersTable.Columns.Add("Qualifikation", GetType(System.String))
        PersTable.Columns.Add("Name", GetType(System.String))
        PersTable.Columns.Add("Anzahl", GetType(System.String))
        PersTable.Columns.Add("von", GetType(System.String))
        PersTable.Columns.Add("bis", GetType(System.String))
        PersTable.Columns.Add("AKh", GetType(System.String))
        PersTable.Columns.Add("Störung-Nr.", GetType(System.String))
        PersTable.Columns.Add("Störung", GetType(System.String))
        PersTable.Columns.Add("Leistungsfaktor", GetType(System.String))

        ' Maximum is report count plus one: one step per report in the loop and one final step
        ' after it.
        ProgressWindow.ProgressBarSettings(True, Bautagesberichte.AnzahlBTB + 1, "Lade Personal...", StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress)
        ' Resets the show flag of every row in the ressourcen_personal table before loading.
        DataBaseCenter.ExecuteSQLString("update ressourcen_personal set show=0")
        MonthCalendar_Calender.RemoveAllBoldedDates()
        For i = 1 To Bautagesberichte.AnzahlBTB
            ProgressWindow.ProgressBarRun(1, StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "")
            For ii = 1 To Bautagesberichte.BTB(i).PersonalCount
                Dim BTB_ID As Integer = Bautagesberichte.BTB(i).ID
                Dim BTB_Datum As String = Bautagesberichte.BTB(i).Datum.ToShortDateString()
                ' A day with several entries is bolded only once.
                If MonthCalendar_Calender.BoldedDates.Contains(Bautagesberichte.BTB(i).Datum) = False Then
                    MonthCalendar_Calender.AddBoldedDate(Bautagesberichte.BTB(i).Datum)
                End If
                Dim BTB_ID_BAS As String = CStr(Bautagesberichte.BTB(i).Personal(ii).DBId)
                Dim BTB_ID_RESS As String = Bautagesberichte.BTB(i).Personal(ii).id
                Dim BTB_KAT As String = Bautagesberichte.BTB(i).Personal(ii).kat
                Dim BTB_BEZ As String = Bautagesberichte.BTB(i).Personal(ii).bez
                Dim BTB_NAME As String = Bautagesberichte.BTB(i).Personal(ii).pers_name
                Dim BTB_COUNT As String = Bautagesberichte.BTB(i).Personal(ii).Count
                Dim BTB_VON As String = Bautagesberichte.BTB(i).Personal(ii).ZeitVon
                Dim BTB_BIS As String = Bautagesberichte.BTB(i).Personal(ii).ZeitBis
                Dim BTB_AKH As String = Bautagesberichte.BTB(i).Personal(ii).ZeitDauerTTL

                Dim id = -1
                id = Array.FindIndex(CentralDataStore.Ressources.Personal, Function(f) f.id = CDbl(BTB_ID_RESS))
                ' Marks the matching resource as used by at least one report entry.
                CentralDataStore.Ressources.Personal(id).filtered = True

                ' Only 11 values are given, so Störung-Nr., Störung and Leistungsfaktor stay
                ' DBNull; ExportToCSV checks for that. The ID joins report ID and resource ID,
                ' e.g. report 12 and resource 305 give "12#305".
                PersTable.Rows.Add(BTB_ID.ToString + "#" + BTB_ID_RESS, BTB_ID_RESS, BTB_ID, BTB_Datum, BTB_KAT, BTB_BEZ, BTB_NAME, BTB_COUNT, BTB_VON, BTB_BIS, BTB_AKH)
                DataGridView_Pers.DataSource = PersTable
            Next
        Next

        MaxRowCount = PersTable.Rows.Count
        ' Column settings need the grid columns, which exist only once the table has rows and has
        ' been bound.
        If MaxRowCount > 0 Then
            DataGridView_Pers.Columns("ID").SortMode = DataGridViewColumnSortMode.NotSortable
            DataGridView_Pers.Columns("ID").ReadOnly = True
            DataGridView_Pers.Columns("RessID").ReadOnly = True
            DataGridView_Pers.Columns("BTB-Nr.").ReadOnly = True
            DataGridView_Pers.Columns("Datum").ReadOnly = True
            DataGridView_Pers.Columns("Firma").ReadOnly = True
            DataGridView_Pers.Columns("Qualifikation").ReadOnly = True
            DataGridView_Pers.Columns("Anzahl").ReadOnly = True
            DataGridView_Pers.Columns("Name").ReadOnly = True
            DataGridView_Pers.Columns("von").ReadOnly = True
            DataGridView_Pers.Columns("bis").ReadOnly = True
            DataGridView_Pers.Columns("AKh").ReadOnly = True
            ' Default order; SetFilter and ExportToCSV restore this same string.
            PersTable.DefaultView.Sort = "Datum,Firma,Qualifikation,Name"
        End If
        ProgressWindow.ProgressBarRun(1, StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "")
        ToolStripStatusLabel_CountRows.Text = DataGridView_Pers.Rows.Count.ToString + "/" + MaxRowCount.ToString
    End Sub

    'Filter setzen
    Private Sub Button_Filter_Click(sender As Object, e As EventArgs) Handles Button_Filter.Click
        ' Opens the filter dialog (mode 1) with the current settings and applies what it returns.
        If MaxRowCount > 0 Then
            Call SetFilter(dlg_AuswRessourcenFilter.Init(Bautagesberichte, 1, DataFilter))
        End If
    End Sub

    ''' <summary>
    ''' Translates the filter settings into a DataView RowFilter expression. With date and resources
    ''' active the result looks like "(Datum&gt;=#…# and Datum &lt;=#…#) and (RessID=5 or
    ''' RessID=9)".
    ''' </summary>
    Private Sub SetFilter(Filter As dlg_AuswRessourcenFilter.FilterRessourcen)

        DataFilter = Filter
        Dim Filterstring As String = ""
        If DataFilter.FilterActive = True Then
            Dim FilterDate As String = ""
            If DataFilter.FilterDateAktiv = True Then
                ' DataView expects #MM/dd/yyyy# literals; the "/" in the format is replaced by the
                ' culture's date separator, so dots are turned back into slashes.
                FilterDate = "(Datum>=#" + DataFilter.FilterDateMin.ToString("MM/dd/yyyy").Replace(".", "/") + "# and Datum <=#" + DataFilter.FilterDateMax.ToString("MM/dd/yyyy").Replace(".", "/") + "#)"
            End If
            Dim FilterRessource As String = ""
            If DataFilter.FilterRessourceActiv = True Then
                Dim RessNumbers() As String
                ' CheckedNumbers is a semicolon list such as "5;9", which becomes
                ' "RessID=5#RessID=9#", then loses the trailing "#" and gets " or " between the
                ' terms.
                RessNumbers = Split(DataFilter.FilterRessourceSelection.CheckedNumbers, ";")
                For i = 0 To UBound(RessNumbers)
                    FilterRessource = FilterRessource + "RessID=" + RessNumbers(i) + "#"
                Next
                FilterRessource = FilterRessource.Substring(0, FilterRessource.Length - 1)
                FilterRessource = FilterRessource.Replace("#", " or ")
            End If

            If DataFilter.FilterDateAktiv = True Then
                Filterstring = FilterDate
            End If
            ' The resource part is wrapped in parentheses only when it follows a date part, so the
            ' "or" terms stay grouped under the "and".
            If Filterstring <> "" And DataFilter.FilterRessourceActiv = True Then
                Filterstring = Filterstring + " and (" + FilterRessource + ")"
            Else
                If DataFilter.FilterRessourceActiv = True Then
                    Filterstring = FilterRessource
                End If
            End If
            PersTable.DefaultView.RowFilter = Filterstring

            'Sortierung nach Benutzervorgabe
            If Filter.SortDataActiv = True Then
                PersTable.DefaultView.Sort = Filter.SortDataString
            End If
            ToolStripStatusLabel_CountRows.Image = My.Resources.filter_green
        Else
            ' Inactive filter restores the unfiltered view and default sort, assigning only when
            ' the value differs.
            If PersTable.DefaultView.RowFilter <> "" Then PersTable.DefaultView.RowFilter = ""
            If PersTable.DefaultView.Sort <> "Datum,Firma,Qualifikation,Name" Then PersTable.DefaultView.Sort = "Datum,Firma,Qualifikation,Name"
            ToolStripStatusLabel_CountRows.Image = My.Resources.filter
        End If
        ' Updating the label fires its TextChanged handler, which recalculates icon and calendar
        ' range.
        ToolStripStatusLabel_CountRows.Text = DataGridView_Pers.Rows.Count.ToString + "/" + MaxRowCount.ToString
    End Sub

    'Grafik aufrufen
    Private Sub Button_Grafik_Click(sender As Object, e As EventArgs) Handles Button_Grafik.Click
        If MaxRowCount > 0 Then
            ' Passes the grid itself, so the chart sees only the currently filtered and sorted
            ' rows.
            dlg_AuswRessGrafik.Init(DataGridView_Pers, 1)
        End If
    End Sub

    'Exportiert die Daten als CSV-Datei
    Private Sub Button_ExportCSV_Click(sender As Object, e As EventArgs) Handles Button_ExportCSV.Click
        If MaxRowCount > 0 Then
            Call ExportToCSV()
        End If
    End Sub


    ''' <summary>
    ''' Builds the CSV from the grid's visible rows, i.e. with the active filter, always in default
    ''' order. Cell 1 (RessID) is skipped; cells 11 to 13 fill the last three header fields, and
    ''' DBNull becomes an empty field.
    ''' </summary>
    Private Sub ExportToCSV()
        Dim exportstring As String = "UID;BTB-Nr.;Datum;Firma;Qualifikation;Name;Anzahl;von;bis;AKh;BAS-Nr.;BAS;ML"
        Dim OldSort As String = PersTable.DefaultView.Sort
        ' The grid follows the DefaultView, so this reorders the rows read below; the previous
        ' sort is put back afterwards.
        PersTable.DefaultView.Sort = "Datum,Firma,Qualifikation,Name"
        For i = 0 To DataGridView_Pers.Rows.Count - 1
            Dim UID As String = DataGridView_Pers.Rows(i).Cells(0).Value
            Dim BTBNr As String = DataGridView_Pers.Rows(i).Cells(2).Value
            Dim Datum As String = DataGridView_Pers.Rows(i).Cells(3).Value
            Dim Firma As String = DataGridView_Pers.Rows(i).Cells(4).Value
            Dim Quali As String = DataGridView_Pers.Rows(i).Cells(5).Value
            Dim Name As String = DataGridView_Pers.Rows(i).Cells(6).Value
            Dim Anzahl As String = DataGridView_Pers.Rows(i).Cells(7).Value
            Dim Von As String = DataGridView_Pers.Rows(i).Cells(8).Value
            Dim Bis As String = DataGridView_Pers.Rows(i).Cells(9).Value
            Dim AKh As String = DataGridView_Pers.Rows(i).Cells(10).Value
            Dim BehNr As String = ""
            If System.DBNull.Value.Equals(DataGridView_Pers.Rows(i).Cells(11).Value) = False Then
                BehNr = DataGridView_Pers.Rows(i).Cells(11).Value
            End If
            Dim Behinderung As String = ""
            If System.DBNull.Value.Equals(DataGridView_Pers.Rows(i).Cells(12).Value) = False Then
                Behinderung = DataGridView_Pers.Rows(i).Cells(12).Value
            End If
            Dim Störung As String = ""
            If System.DBNull.Value.Equals(DataGridView_Pers.Rows(i).Cells(13).Value) = False Then
                Störung = DataGridView_Pers.Rows(i).Cells(13).Value
            End If
            exportstring = exportstring + vbNewLine + UID + ";" + BTBNr + ";" + Datum + ";" + Firma + ";" + Quali + ";" + Name + ";" + Anzahl + ";" + Von + ";" + Bis + ";" + AKh + ";" + BehNr + ";" + Behinderung + ";" + Störung
            ' In demo mode the export stops after row index 16, i.e. 17 data rows, and ends with
            ' the demo text.
            If i > 15 And CentralDataStore.SoftwareStatus.DemoRun = True Then
                ProgressWindow.AbbortBarRun(StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress)
                exportstring = exportstring + vbNewLine + CentralDataStore.SoftwareStatus.DemoText
                Exit For
            End If
        Next
        PersTable.DefaultView.Sort = OldSort
        If SaveFileDialog_CSV.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim AusgabeText = New TextBox
            AusgabeText.Multiline = True
            AusgabeText.Text = exportstring

            ' Overwrites an existing file (append False) using the system's default ANSI encoding.
            My.Computer.FileSystem.WriteAllText(SaveFileDialog_CSV.FileName, AusgabeText.Text, False, Encoding.Default)
        End If
    End Sub

    Private Sub dlg_AuswPersonal_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Loading on Shown rather than Load lets the form and progress bar appear before the loop
        ' runs.
        Call LoadPersonal()
    End Sub

    Private Sub dlg_AuswPersonal_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Selects the first grid row whose date cell equals the clicked day and scrolls it to the top.
    ''' </summary>
    Private Sub MonthCalendar_Calender_DateChanged(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar_Calender.DateChanged
        Dim DT = MonthCalendar_Calender.SelectionStart
        For i = 0 To DataGridView_Pers.Rows.Count - 1
            If DataGridView_Pers.Rows(i).Cells(3).Value = DT Then
                DataGridView_Pers.Rows(i).Selected = True
                DataGridView_Pers.FirstDisplayedScrollingRowIndex = DataGridView_Pers.Rows(i).Index

                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Keeps the calendar on the date of the first selected row; the empty Catch ignores any
    ''' exception from reading or setting that date.
    ''' </summary>
    Private Sub DataGridView_Pers_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView_Pers.SelectionChanged
        Try
            If DataGridView_Pers.SelectedRows.Count > 0 Then
                Dim r = DataGridView_Pers.SelectedRows.Item(0).Cells(1).RowIndex
                Dim DT As Date = DataGridView_Pers.Rows(r).Cells(3).Value
                MonthCalendar_Calender.SetDate(DT)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Label text has the form "visible/total"; equal counts show the plain filter icon, different
    ''' counts the green one.
    ''' </summary>
    Private Sub ToolStripStatusLabel_CountRows_TextChanged(sender As Object, e As EventArgs) Handles ToolStripStatusLabel_CountRows.TextChanged
        Dim myArray() As String
        myArray = Split(ToolStripStatusLabel_CountRows.Text, "/")
        If myArray(0) = myArray(1) Then
            ToolStripStatusLabel_CountRows.Image = My.Resources.filter
        Else
            ToolStripStatusLabel_CountRows.Image = My.Resources.filter_green
        End If

        If DataGridView_Pers.Rows.Count > 0 Then
            ' Minimum and maximum of the visible dates become the filter's date bounds and the
            ' calendar's selectable range.
            DataFilter.FilterDateMin = (From row As DataGridViewRow In DataGridView_Pers.Rows Where row.Cells(3).FormattedValue.ToString <> String.Empty Select Convert.ToDateTime(row.Cells(3).FormattedValue)).Min().ToShortDateString
            DataFilter.FilterDateMax = (From row As DataGridViewRow In DataGridView_Pers.Rows Where row.Cells(3).FormattedValue.ToString <> String.Empty Select Convert.ToDateTime(row.Cells(3).FormattedValue)).Max().ToShortDateString
            ' Widening the range first avoids a MonthCalendar exception when the new MinDate would
            ' lie above the old MaxDate or vice versa.
            MonthCalendar_Calender.MinDate = CDate("01.01.1900")
            MonthCalendar_Calender.MaxDate = CDate("01.01.3000")
            MonthCalendar_Calender.MinDate = DataFilter.FilterDateMin
            MonthCalendar_Calender.MaxDate = DataFilter.FilterDateMax
            ToolStripStatusLabel_CountRows.Text = DataGridView_Pers.Rows.Count.ToString + "/" + MaxRowCount.ToString
        End If

        ' Status icons show which filter parts are active.
        ToolStripStatusLabel_FilterCalendar.Enabled = DataFilter.FilterDateAktiv
        ToolStripStatusLabel_FilterRessource.Enabled = DataFilter.FilterRessourceActiv
        ToolStripStatusLabel_FilterSort.Enabled = DataFilter.SortDataActiv
    End Sub
End Class
