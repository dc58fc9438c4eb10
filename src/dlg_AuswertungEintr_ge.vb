''' <summary>
''' Shows the remark entries ("Sonstige") and internal entries ("Interne") of every
''' Bautagesberichte.BTB report in one grid, with a calendar that bolds their dates. LoadData
''' rebuilds everything: it walks every report's two entry lists, looks up each entry's category
''' name by ID and hands the row to AddRowToDGV, which keeps it only if CheckFilterToView accepts
''' it. The shared Filter structure comes from the filter dialog, while the two checkboxes decide
''' which entry type is shown. Every filter or checkbox change calls LoadData again. The rows shown
''' can be exported to CSV or printed.
''' </summary>
Public Class dlg_AuswertungEinträge

    ''' <summary>
    ''' Number of entries before filtering, compared with the number of rows shown.
    ''' </summary>
    Dim MaxRowCount As Integer
    ''' <summary>
    ''' Value-type filter state; the filter dialog returns a new copy of it, and LoadData overwrites
    ''' its date range.
    ''' </summary>
    Dim Filter As dlg_AuswertungEinträgeFilter.FilterEinträge_Struktur
    Public Shared Sub Init()
        My.Forms.dlg_AuswertungEinträge.ShowDialog()
    End Sub

    Private Sub LoadData()
        ' LoadData runs on every filter change, so the grid, the bolded dates and the counter must
        ' start empty.
        DataGridView1.Rows.Clear()
        MonthCalendar_Einträge.RemoveAllBoldedDates()
        MaxRowCount = 0
        ProgressWindow.ProgressBarSettings(True, Bautagesberichte.AnzahlBTB, "Lade Einträge...", StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress)
        For i = 1 To Bautagesberichte.AnzahlBTB
            ProgressWindow.ProgressBarRun(1, StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "Lade Einträge...(" & i.ToString & "/" & Bautagesberichte.AnzahlBTB.ToString & ")")
            Dim RemarksCount As Integer = Bautagesberichte.BTB(i).RemarksCount
            For j = 1 To RemarksCount
                ' Counted before filtering, so MaxRowCount covers all entries even when rows are
                ' hidden.
                MaxRowCount += 1
                ' Finds the position of the category whose ID equals the entry's RefKat, so its
                ' name Kat can be shown.
                Dim refkat As Integer = System.Array.FindIndex(Of RemarksInternKatStruktur)(OptionsBTB.RemarksIntern.RemarksList, Function(f) f.ID = Bautagesberichte.BTB(i).Remarks(j).RefKat)
                AddRowToDGV(Bautagesberichte.BTB(i).Nr, Bautagesberichte.BTB(i).Datum, "Sonstige", OptionsBTB.RemarksIntern.RemarksList(refkat).Kat, Bautagesberichte.BTB(i).Remarks(j).Text)
            Next
            Dim InternCount As Integer = Bautagesberichte.BTB(i).InternCount
            For j = 1 To InternCount
                MaxRowCount += 1
                Dim refkat As Integer = System.Array.FindIndex(Of RemarksInternKatStruktur)(OptionsBTB.RemarksIntern.InternList, Function(f) f.ID = Bautagesberichte.BTB(i).Intern(j).RefKat)
                AddRowToDGV(Bautagesberichte.BTB(i).Nr, Bautagesberichte.BTB(i).Datum, "Interne", OptionsBTB.RemarksIntern.InternList(refkat).Kat, Bautagesberichte.BTB(i).Intern(j).Text)
            Next
        Next
        ' Shows shown/total, e.g. "12/40" when 28 entries are filtered out.
        ToolStripStatusLabel_CountRows.Text = DataGridView1.Rows.Count.ToString & "/" & MaxRowCount.ToString
        ' The green filter icon signals that some entries are hidden.
        If DataGridView1.Rows.Count <> MaxRowCount Then
            ToolStripStatusLabel_CountRows.Image = My.Resources.filter_green
        Else
            ToolStripStatusLabel_CountRows.Image = My.Resources.filter
        End If
        If DataGridView1.Rows.Count > 0 Then
            ' MaxDate is raised first so that setting MinDate to a later date cannot exceed the
            ' current MaxDate, which MonthCalendar rejects.
            MonthCalendar_Einträge.MaxDate = DateTimePicker.MaximumDateTime
            MonthCalendar_Einträge.MinDate = MonthCalendar_Einträge.BoldedDates.Min
            MonthCalendar_Einträge.MaxDate = MonthCalendar_Einträge.BoldedDates.Max
            MonthCalendar_Einträge.SelectionStart = MonthCalendar_Einträge.BoldedDates.Min
            MonthCalendar_Einträge.SelectionEnd = MonthCalendar_Einträge.BoldedDates.Min
            ' The date range becomes the bounds of the dates shown, so the next call to the filter
            ' dialog starts from them.
            Filter.FilterDateMin = MonthCalendar_Einträge.BoldedDates.Min
            Filter.FilterDateMax = MonthCalendar_Einträge.BoldedDates.Max
        End If
    End Sub

    Private Sub AddRowToDGV(BTBNr As Integer, Datum As Date, Typ As String, Kat As String, Text As String)
        If CheckFilterToView(Datum, Typ, Kat) Then
            ' Only rows that pass the filter bold a date, each date once.
            If Not MonthCalendar_Einträge.BoldedDates.Contains(Datum) Then MonthCalendar_Einträge.AddBoldedDate(Datum)
            DataGridView1.Rows.Add(BTBNr.ToString)
            ' Week number: (DayOfWeek + 6) Mod 7 makes Monday 0, and the date is shifted to the
            ' Thursday of its week. A Sunday gives 6, so it moves back 3 days. If that Thursday is
            ' day 10 of its year, (10 - 1) \ 7 + 1 = 2.
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1).Value = (Datum.AddDays(3 - (CInt(Datum.DayOfWeek) + 6) Mod 7).DayOfYear - 1) \ 7 + 1
            ' The date is stored as text, and later handlers convert this text back to a Date.
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Value = Datum.ToShortDateString
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(3).Value = Typ
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(4).Value = Kat
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(5).Value = Text
        End If
    End Sub

    Private Function CheckFilterToView(Datum As Date, Typ As String, Kat As String) As Boolean
        ' An entry type other than the two known ones starts out visible.
        Dim retval As Boolean = True

        If Typ = "Sonstige" Then retval = CheckBox_Remarks.Checked
        If Typ = "Interne" Then retval = CheckBox_Intern.Checked

        'Prüfen Datum
        If Filter.FilterDateAktiv Then
            retval = retval And Datum >= Filter.FilterDateMin And Datum <= Filter.FilterDateMax
        End If

        'Prüfen Bemerkungen
        If Typ = "Sonstige" And Filter.FilterRemarksAktiv Then
            ' FilterRemarks holds bracketed category names, e.g. "[A][B]" matches Kat "A" but not
            ' "AB".
            retval = retval And Filter.FilterRemarks.Contains("[" & Kat & "]")
        End If
        'Prüfen Interne
        If Typ = "Interne" And Filter.FilterInternAktiv Then
            retval = retval And Filter.FilterIntern.Contains("[" & Kat & "]")
        End If
        Return retval
    End Function

    Private Sub dlg_AuswertungEinträge_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Refresh()
        ' Each load starts unfiltered; LoadData then sets the date range.
        Filter.FilterInternAktiv = False
        Filter.FilterDateAktiv = False
        Filter.FilterRemarksAktiv = False
        LoadData()
    End Sub

    Private Sub Button_Filter_Click(sender As Object, e As EventArgs) Handles Button_Filter.Click
        ' The dialog receives the current filter and returns the edited copy.
        Filter = dlg_AuswertungEinträgeFilter.Init(Filter)
        CheckBox_Intern.Checked = Filter.FilterInternAktiv Or Not Filter.FilterRemarksAktiv
        CheckBox_Intern.Enabled = Filter.FilterInternAktiv Or Not Filter.FilterRemarksAktiv
        CheckBox_Remarks.Checked = Not Filter.FilterInternAktiv Or Filter.FilterRemarksAktiv
        CheckBox_Remarks.Enabled = Not Filter.FilterInternAktiv Or Filter.FilterRemarksAktiv
        If Not Filter.FilterRemarksAktiv And Not Filter.FilterInternAktiv Then
            CheckBox_Intern.Checked = True
            CheckBox_Intern.Enabled = True
            CheckBox_Remarks.Checked = True
            CheckBox_Remarks.Enabled = True
        End If
        LoadData()
    End Sub

    Private Sub DataGridView_Remarks_CellClick(sender As Object, e As DataGridViewCellEventArgs)
        Dim selected_date As Date = DataGridView1.Rows(e.RowIndex).Cells(2).Value
        MonthCalendar_Einträge.SetDate(selected_date)
    End Sub

    Private Sub MonthCalendar_Einträge_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar_Einträge.DateSelected
        Dim selected_date As Date = MonthCalendar_Einträge.SelectionStart
        For i = 0 To DataGridView1.Rows.Count - 1
            ' The string cell is compared with a Date by late-bound conversion; only the first
            ' matching row is selected and scrolled into view.
            If DataGridView1.Rows(i).Cells(2).Value = selected_date Then
                DataGridView1.Rows(i).Selected = True
                DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.Rows(i).Index
                Exit For
            End If
        Next
    End Sub

    Private Sub Button_ExportCSV_Click(sender As Object, e As EventArgs) Handles Button_ExportCSV.Click
        If DataGridView1.Rows.Count > 0 Then ExportToCSV()
    End Sub

    Private Sub ExportToCSV()
        ProgressWindow.ProgressBarSettings(True, DataGridView1.Rows.Count, "Daten zusammenstellen...", StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress)
        ' The header line; columns are separated by semicolons.
        Dim datei As String = "BTB-Nr.;KW;Datum;Typ;Kategorie;Eintrag"
        For i = 0 To DataGridView1.Rows.Count - 1
            Dim s1 As String = CType(DataGridView1.Rows(i).Cells(0).Value, String)
            Dim s2 As String = CType(DataGridView1.Rows(i).Cells(1).Value, String)
            Dim s3 As String = CType(DataGridView1.Rows(i).Cells(2).Value, String)
            Dim s4 As String = CType(DataGridView1.Rows(i).Cells(3).Value, String)
            Dim s5 As String = CType(DataGridView1.Rows(i).Cells(4).Value, String)
            Dim s6 As String = CType(DataGridView1.Rows(i).Cells(5).Value, String)
            ' Semicolons and line breaks in the entry text would split the field or the record.
            ' vbNewLine is replaced before vbCr and vbLf so that a CRLF becomes one space, not
            ' two.
            s6 = s6.Replace(";", ",")
            s6 = s6.Replace(vbNewLine, " ")
            s6 = s6.Replace(vbCr, " ")
            s6 = s6.Replace(vbLf, " ")
            datei &= vbNewLine & s1 & ";" & s2 & ";" & s3 & ";" & s4 & ";" & s5 & ";" & s6
        Next
        If SaveFileDialog_CSV.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim datei_tb As New TextBox
            datei_tb.Multiline = True
            datei_tb.Text = datei
            ' The file is written with Encoding.Default, and an existing file is overwritten
            ' (append False).
            My.Computer.FileSystem.WriteAllText(SaveFileDialog_CSV.FileName, datei_tb.Text, False, System.Text.Encoding.Default)
            MessageBox.Show("Datei wurde unter" & vbNewLine & vbNewLine & SaveFileDialog_CSV.FileName & vbNewLine & vbNewLine & "gespeichert!", "Datei gespeichert.", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    ''' <summary>
    ''' The type checkboxes are read in CheckFilterToView, so a click needs a full rebuild.
    ''' </summary>
    Private Sub CheckBox_Remarks_Click(sender As Object, e As EventArgs) Handles CheckBox_Remarks.Click
        LoadData()
    End Sub

    Private Sub CheckBox_Intern_Click(sender As Object, e As EventArgs) Handles CheckBox_Intern.Click
        LoadData()
    End Sub

    Private Sub Button_Drucken_Click(sender As Object, e As EventArgs) Handles Button_Drucken.Click
        ' The report gets the grid itself, with only the rows currently shown.
        RemarksReport.Init(DataGridView1)
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' A click that selects no row leaves the calendar unchanged.
        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        Dim selected_date As Date = DataGridView1.SelectedRows(0).Cells(2).Value
        MonthCalendar_Einträge.SelectionStart = selected_date
    End Sub
End Class
