Public Class dlg_AuswBilder
    ''' <summary>
    ''' Report data handed in by Init. LoadFoto reads its photos, CellClick writes print flags back
    ''' into it, and zoom, copy and save look photos up in it by ID.
    ''' </summary>
    Private Bautagesberichte As CentralDataStore.BautagesberichteStruktur
    ''' <summary>
    ''' Obstruction list whose entries LoadFoto finds by Nr, to fill the Störung column with "LfdNr
    ''' - BezKurz" text.
    ''' </summary>
    Private Behinderungen As CentralDataStore.BehinderungenStruktur
    ''' <summary>
    ''' One row per photo. The grid binds to it, SetFilter filters its DefaultView, and the print
    ''' button passes it to FotoReport.
    ''' </summary>
    Private FotoTable As New DataTable
    ''' <summary>
    ''' Total number of rows after the last load. It is the denominator in the "visible/total"
    ''' status text, and a value of 0 makes the filter, zoom, copy, save and print buttons do
    ''' nothing.
    ''' </summary>
    Private MaxRowCount As Integer
    ''' <summary>
    ''' Filter settings that go to the filter dialog and come back from it. The TextChanged handler
    ''' also overwrites FilterDateMin and FilterDateMax with the date range of the visible rows.
    ''' </summary>
    Private DataFilter As dlg_AuswBilderFilter.FilterBilder_Struktur

    ''' <summary>
    ''' Stores both structures on the default form instance and shows it without blocking. Init
    ''' therefore returns before the user does anything, giving back whatever the field holds at
    ''' that moment. Only FilterActive is reset, so a reopened form starts unfiltered, but its other
    ''' filter settings are kept.
    ''' </summary>
    Public Shared Function Init(ByVal BTB As CentralDataStore.BautagesberichteStruktur, ByVal BHA As CentralDataStore.BehinderungenStruktur) As CentralDataStore.BautagesberichteStruktur
        My.Forms.dlg_AuswBilder.Bautagesberichte = BTB
        My.Forms.dlg_AuswBilder.Behinderungen = BHA
        My.Forms.dlg_AuswBilder.DataFilter.FilterActive = False
        My.Forms.dlg_AuswBilder.Show()
        Return My.Forms.dlg_AuswBilder.Bautagesberichte
    End Function

    ''' <summary>
    ''' Refresh repaints the form before the load, which can take a while because full-size pictures
    ''' may be read from the database.
    ''' </summary>
    Private Sub Button_LoadFoto_Click(sender As Object, e As EventArgs) Handles Button_LoadFoto.Click
        Me.Refresh()
        LoadFoto()
    End Sub

    ''' <summary>
    ''' Rebuilds the table from scratch. Reports, photos and attributes are walked with 1-based
    ''' loops (1..AnzahlBTB, 1..FotosCount, 1..CountAttributes), and each photo becomes one row.
    ''' </summary>
    Private Sub LoadFoto()
        ' Grid columns are cleared so the rebinding inside the loop generates them again from the
        ' new table schema.
        DataGridView_Foto.Columns.Clear()


        FotoTable.Rows.Clear()
        FotoTable.Columns.Clear()
        ' The column order is relied on elsewhere: Cells(0) is the ID for zoom, copy, save and the
        ' print toggle, and Cells(3) is Datum for the calendar handlers.
        FotoTable.Columns.Add("ID", GetType(String))
        FotoTable.Columns.Add("Drucken", GetType(Boolean))
        FotoTable.Columns.Add("Bild", GetType(Bitmap))
        FotoTable.Columns.Add("Datum", GetType(Date))
        FotoTable.Columns.Add("Bildtext", GetType(String))
        FotoTable.Columns.Add("Bauablauf", GetType(String))
        FotoTable.Columns.Add("Bauleistung", GetType(String))
        FotoTable.Columns.Add("Störung", GetType(String))
        FotoTable.Columns.Add("Eigenschaften", GetType(String))

        ' The progress bar's maximum is the report count, and it advances one step per report, not
        ' per photo.
        ProgressWindow.ProgressBarSettings(True, Bautagesberichte.AnzahlBTB, "Lade Bilder...", StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress)

        ' Bold dates are rebuilt on each load. A report's date only becomes bold inside the photo
        ' loop, so reports without photos stay plain.
        MonthCalendar_Foto.RemoveAllBoldedDates()

        For i = 1 To Bautagesberichte.AnzahlBTB
            ProgressWindow.ProgressBarRun(1, StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "")


            For j = 1 To Bautagesberichte.BTB(i).FotosCount

                If MonthCalendar_Foto.BoldedDates.Contains(Bautagesberichte.BTB(i).Datum) = False Then
                    MonthCalendar_Foto.AddBoldedDate(Bautagesberichte.BTB(i).Datum)
                End If


                ' The grid shows the thumbnail, while the full image is used only for the size
                ' text and for copy and save.
                Dim xFotoID As String = Bautagesberichte.BTB(i).Fotos(j).ID
                Dim xFoto As Image = Bautagesberichte.BTB(i).Fotos(j).Thumb

                Dim xFotoText As String = Bautagesberichte.BTB(i).Fotos(j).Text
                Dim xFotoText2 As String = ""
                Dim xFotoDate As Date = Bautagesberichte.BTB(i).Datum
                Dim xBauLstString As String = ""
                Dim xBAString As String = ""
                Dim xBehString As String = ""

                ' Attribute type 1 adds a schedule step found by UID in the global schedule, type
                ' 2 a work item from this report's own list, and type 3 an obstruction. Schedule
                ' and work-item entries are written as "- text" plus a line break. Obstruction
                ' entries get no line break, so several of them follow each other on one line.
                For k = 1 To Bautagesberichte.BTB(i).Fotos(j).CountAttributes
                    Dim iTyp As Integer = Bautagesberichte.BTB(i).Fotos(j).Attributes(k).Typ
                    Dim iRefTyp As Integer = Bautagesberichte.BTB(i).Fotos(j).Attributes(k).RefTyp
                    ' FindIndex returns -1 when the referenced entry is missing. A schedule step or
                    ' work item that is gone adds no line; an obstruction must exist.
                    Dim RefID As Integer = "-1"
                    Select Case iTyp
                        Case 1  'Bauablauf
                            RefID = Array.FindIndex(CentralDataStore.Bauablauf.Vorgange, Function(f) f.UID = iRefTyp)
                            If RefID <> -1 Then xBAString = xBAString & "- " & CentralDataStore.Bauablauf.Vorgange(RefID).FullPath & vbNewLine
                        Case 2  'Bauleistung
                            RefID = Array.FindIndex(Bautagesberichte.BTB(i).Bauleistung, Function(f) f.ID = iRefTyp)
                            If RefID <> -1 Then xBauLstString = xBauLstString & "- " & Bautagesberichte.BTB(i).Bauleistung(RefID).Leistungstext & vbNewLine
                        Case 3  'Behinderungen
                            RefID = Array.FindIndex(Behinderungen.BehinderungenDaten, Function(f) f.Nr = iRefTyp)
                            xBehString = xBehString & "- " & Behinderungen.BehinderungenDaten(RefID).LfdNr.ToString & " - " & Behinderungen.BehinderungenDaten(RefID).BezKurz

                    End Select

                Next

                ' The full-size picture is loaded once and cached on the photo. Its Width and
                ' Height feed the Größe line, and later copy and save reuse it without another
                ' database read.
                If Bautagesberichte.BTB(i).Fotos(j).Image Is Nothing Then
                    Bautagesberichte.BTB(i).Fotos(j).Image = DataBaseCenter.LoadFullSizePicture(Bautagesberichte.BTB(i).Fotos(j).ID)
                End If
                xFotoText2 = "Name: " & Bautagesberichte.BTB(i).Fotos(j).FileName & vbNewLine &
                             "Datei: " & Bautagesberichte.BTB(i).Fotos(j).DateImage.ToString & vbNewLine &
                             "Cam: " & Bautagesberichte.BTB(i).Fotos(j).DateExif.ToString & vbNewLine &
                             "Größe: " & Bautagesberichte.BTB(i).Fotos(j).Image.Width.ToString & " x " & Bautagesberichte.BTB(i).Fotos(j).Image.Height.ToString

                ' The print flag is passed as its text form and stored in the Boolean Drucken
                ' column.
                FotoTable.Rows.Add(xFotoID, Bautagesberichte.BTB(i).Fotos(j).Print.Auswertung.ToString, xFoto, xFotoDate, xFotoText, xBAString, xBauLstString, xBehString, xFotoText2)
                ' Rebinding after each row makes the new row the last grid row, so its Tag can
                ' carry the photo ID. A filter or sort rebuilds the rows without it, so zoom, copy
                ' and save read the ID from Cells(0).
                DataGridView_Foto.DataSource = FotoTable
                DataGridView_Foto.Rows(DataGridView_Foto.Rows.Count - 1).Tag = xFotoID

            Next
        Next

        ' Taken once per load, this is the total against which filtered counts are shown.
        MaxRowCount = DataGridView_Foto.Rows.Count

        ' Grid columns only exist after DataSource has been set, and that happens only inside the
        ' loop. With no photos, Columns("Bild") would not be found, hence the guard.
        If MaxRowCount > 0 Then
            DataGridView_Foto.Columns("Bild").Width = 200
            ' Zoom scales each thumbnail into the 200-pixel column while keeping its aspect ratio.
            CType(DataGridView_Foto.Columns("Bild"), DataGridViewImageColumn).ImageLayout = DataGridViewImageCellLayout.Zoom
        End If

        If MaxRowCount > 0 Then
            DataGridView_Foto.Columns("ID").ReadOnly = True
            DataGridView_Foto.Columns("ID").Visible = False
            ' Mono toggles a writable check box cell itself on top of the CellClick toggle.
            DataGridView_Foto.Columns("Drucken").ReadOnly = True
            DataGridView_Foto.Columns("Bild").ReadOnly = True
            DataGridView_Foto.Columns("Datum").ReadOnly = True
            DataGridView_Foto.Columns("Bildtext").ReadOnly = True
            DataGridView_Foto.Columns("Bauleistung").ReadOnly = True
            DataGridView_Foto.Columns("Bauablauf").ReadOnly = True
            DataGridView_Foto.Columns("Störung").ReadOnly = True
            DataGridView_Foto.Columns("Eigenschaften").ReadOnly = True
        End If
        ' Setting this text raises TextChanged, which picks the filter icon and sets the calendar
        ' range from the rows now shown.
        ToolStripStatusLabel_CountRows.Text = DataGridView_Foto.Rows.Count.ToString & "/" & MaxRowCount.ToString
    End Sub

    ''' <summary>
    ''' The dialog receives the current settings as its starting values, and whatever it returns is
    ''' applied at once.
    ''' </summary>
    Private Sub Button_Filter_Click(sender As Object, e As EventArgs) Handles Button_Filter.Click
        If MaxRowCount > 0 Then
            DataFilter = dlg_AuswBilderFilter.Init(Bautagesberichte, Behinderungen, DataFilter)
            SetFilter()
        End If
    End Sub

    ''' <summary>
    ''' Builds one DataView RowFilter expression. The active groups are joined with "and", and the
    ''' entries within a group with "or", for example "(Datum&gt;=#MM/dd/yyyy# and Datum
    ''' &lt;=#MM/dd/yyyy#) and (Bauablauf like '%A%' or Bauablauf like '%B%')".
    ''' </summary>
    Private Sub SetFilter()
        Dim xFilter As String = ""

        If DataFilter.FilterActive Then
            If DataFilter.FilterDateAktiv Then
                ' RowFilter date literals between # need month/day/year order. The "/" in a custom
                ' format is replaced by the culture's date separator, so under a dot-separated
                ' culture the Replace turns the dots back into slashes.
                xFilter = "(Datum>=#" & DataFilter.FilterDateMin.ToString("MM/dd/yyyy").Replace(".", "/") & "# and Datum <=#" & DataFilter.FilterDateMax.ToString("MM/dd/yyyy").Replace(".", "/") & "#)"
            End If

            Dim xFilterBAP As String = ""
            If DataFilter.FilterBAPActiv Then
                ' CheckedNames holds the selected names separated by ";". Each name becomes a
                ' substring match, with quotes doubled for the filter literal, and "#" serves as a
                ' temporary separator. With "A;B" the text becomes "…'%A%'#…'%B%'#", the last "#"
                ' is cut off, and the remaining one turns into " or ".
                Dim xBAP() As String = Split(DataFilter.FilterBAPSelection.CheckedNames, ";")
                For i As Integer = 0 To UBound(xBAP)
                    xFilterBAP = xFilterBAP & "Bauablauf like '%" & xBAP(i).Replace("'", "''") & "%'#"
                Next
                xFilterBAP = xFilterBAP.Substring(0, xFilterBAP.Length - 1)
                xFilterBAP = xFilterBAP.Replace("#", " or ")
                If xFilter.Length > 0 Then
                    xFilter = xFilter & " and (" & xFilterBAP & ")"
                Else
                    xFilter = "(" & xFilterBAP & ")"
                End If
            End If

            Dim xFilterBhA As String = ""
            If DataFilter.FilterBBActive Then
                ' Names are matched as substrings of the Störung text, which LoadFoto built as
                ' "LfdNr - BezKurz" entries.
                Dim xBhA() As String = Split(DataFilter.FilterBBSelection.CheckedNames, ";")
                For i As Integer = 0 To UBound(xBhA)
                    xFilterBhA = xFilterBhA & "Störung like '%" & xBhA(i).Replace("'", "''") & "%'#"
                Next
                xFilterBhA = xFilterBhA.Substring(0, xFilterBhA.Length - 1)
                xFilterBhA = xFilterBhA.Replace("#", " or ")
                If xFilter.Length > 0 Then
                    xFilter = xFilter & " and (" & xFilterBhA & ")"
                Else
                    xFilter = "(" & xFilterBhA & ")"
                End If
            End If


            Dim xFilterLst As String = ""
            ' Same pattern for work items: each checked name must occur somewhere in the row's
            ' Bauleistung text.
            If DataFilter.FilterLstActive Then
                Dim xLst() As String = Split(DataFilter.FilterLstSelection.CheckedNames, ";")
                For i As Integer = 0 To UBound(xLst)
                    xFilterLst = xFilterLst & "Bauleistung like '%" & xLst(i).Replace("'", "''") & "%'#"
                Next
                xFilterLst = xFilterLst.Substring(0, xFilterLst.Length - 1)
                xFilterLst = xFilterLst.Replace("#", " or ")
                If xFilter.Length > 0 Then
                    xFilter = xFilter & " and (" & xFilterLst & ")"
                Else
                    xFilter = "(" & xFilterLst & ")"
                End If
            End If

            Dim xFilterText As String = ""
            If DataFilter.FilterTextAktiv Then
                ' Each keyword produces two terms, one for Bildtext and one for Bauleistung, so a
                ' keyword found in either column keeps the row.
                Dim xText() As String = Split(DataFilter.FilterText, ";")
                For i As Integer = 0 To UBound(xText)
                    xFilterText = xFilterText & "Bildtext like '%" & xText(i).Replace("'", "''") & "%'#"
                    xFilterText = xFilterText & "Bauleistung like '%" & xText(i).Replace("'", "''") & "%'#"
                Next
                xFilterText = xFilterText.Substring(0, xFilterText.Length - 1)
                xFilterText = xFilterText.Replace("#", " or ")
                If xFilter.Length > 0 Then
                    xFilter = xFilter & " and (" & xFilterText & ")"
                Else
                    xFilter = "(" & xFilterText & ")"
                End If
            End If

            ' The grid is bound to FotoTable and so displays its DefaultView. Setting RowFilter
            ' here immediately reduces the visible rows.
            FotoTable.DefaultView.RowFilter = xFilter

            ToolStripStatusLabel_CountRows.Image = My.Resources.filter_green
        Else
            ' With filtering off, the view is cleared and sorted by Datum. When a filter is active
            ' the existing sort order is left as it is.
            FotoTable.DefaultView.RowFilter = ""
            FotoTable.DefaultView.Sort = "Datum"

            ToolStripStatusLabel_CountRows.Image = My.Resources.filter
        End If
        ' If the text actually changes, the TextChanged handler then picks the icon again by
        ' comparing the two counts, which can replace the one chosen above.
        ToolStripStatusLabel_CountRows.Text = DataGridView_Foto.Rows.Count.ToString & "/" & MaxRowCount.ToString

    End Sub

    ''' <summary>
    ''' Loading runs after the form is visible, so the progress bar in the status strip can be seen.
    ''' </summary>
    Private Sub dlg_AuswBilder_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        LoadFoto()
    End Sub

    ''' <summary>
    ''' The selected row's ID is read from Cells(0) and converted to Integer, then searched for in
    ''' each report's photo array. If no report holds it, an empty picture structure is passed to
    ''' the zoom dialog.
    ''' </summary>
    Private Sub Button_FotoZoom_Click(sender As Object, e As EventArgs) Handles Button_FotoZoom.Click
        If MaxRowCount > 0 Then
            If DataGridView_Foto.SelectedRows.Count = 1 Then
                Dim xFotoID As Integer = DataGridView_Foto.Rows(DataGridView_Foto.SelectedCells(0).RowIndex).Cells(0).Value
                Dim RefID As Integer = -1
                Dim xFoto As New CentralDataStore.PictureStrukture
                For i = 1 To Bautagesberichte.AnzahlBTB
                    RefID = Array.FindIndex(Bautagesberichte.BTB(i).Fotos, Function(f) f.ID = xFotoID)

                    If RefID <> -1 Then
                        xFoto = Bautagesberichte.BTB(i).Fotos(RefID)
                        Exit For
                    End If
                Next

                dlg_ZoomBild.Init(xFoto)
            End If
        End If
    End Sub

    Private Sub DataGridView_Foto_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Foto.CellClick
        ' The column is identified by its header text. Because the column is read-only, this
        ' handler is the only place that toggles the check box.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso DataGridView_Foto.Columns(e.ColumnIndex).HeaderText = "Drucken" Then
            DataGridView_Foto.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Not DataGridView_Foto.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

            ' The ID comes from Cells(0) rather than the row Tag, because a filter or sort
            ' rebuilds the rows.
            Dim xFotoID As Object = DataGridView_Foto.Rows(e.RowIndex).Cells(0).Value
            Dim RefID As Integer = -1
            For i = 1 To Bautagesberichte.AnzahlBTB
                RefID = Array.FindIndex(Bautagesberichte.BTB(i).Fotos, Function(f) f.ID = xFotoID)

                If RefID <> -1 Then
                    ' The new value goes both into the in-memory photo and into the print_global
                    ' field of the bilder table, with the flag written as its text form. The
                    ' search stops at the first report that holds the ID.
                    Bautagesberichte.BTB(i).Fotos(RefID).Print.Auswertung = DataGridView_Foto.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                    DataBaseCenter.ExecuteSQLString("update bilder set print_global=" & Bautagesberichte.BTB(i).Fotos(RefID).Print.Auswertung.ToString & " where id=" & xFotoID.ToString)
                    Exit Sub
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' The selected photo's full-size image is loaded from the database if it is not cached yet,
    ''' then placed on the clipboard and confirmed with a message box.
    ''' </summary>
    Private Sub Button_CopyFotoToClp_Click(sender As Object, e As EventArgs) Handles Button_CopyFotoToClp.Click
        If MaxRowCount > 0 Then
            If DataGridView_Foto.SelectedRows.Count = 1 Then
                Dim xFotoID As Object = DataGridView_Foto.SelectedRows(0).Cells(0).Value
                Dim RefID As Integer = -1
                For i = 1 To Bautagesberichte.AnzahlBTB
                    RefID = Array.FindIndex(Bautagesberichte.BTB(i).Fotos, Function(f) f.ID = xFotoID)

                    If RefID <> -1 Then
                        If Bautagesberichte.BTB(i).Fotos(RefID).Image Is Nothing Then
                            Bautagesberichte.BTB(i).Fotos(RefID).Image = DataBaseCenter.LoadFullSizePicture(Bautagesberichte.BTB(i).Fotos(RefID).ID)
                        End If
                        Clipboard.SetImage(Bautagesberichte.BTB(i).Fotos(RefID).Image)
                        MessageBox.Show("Bild in die Zwischenablage kopiert.", "Zwischenablage", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                Next

            End If
        End If
    End Sub

    ''' <summary>
    ''' The cached full-size image is saved as JPEG. LoadFoto has already filled Image for every
    ''' listed photo, so no database read happens here.
    ''' </summary>
    Private Sub Button_SaveFoto_Click(sender As Object, e As EventArgs) Handles Button_SaveFoto.Click
        If MaxRowCount > 0 Then
            If DataGridView_Foto.SelectedRows.Count = 1 Then
                If SaveFileDialogJPG.ShowDialog = DialogResult.OK Then
                    Dim xFotoID As Object = DataGridView_Foto.SelectedRows(0).Cells(0).Value
                    Dim RefID As Integer = -1
                    For i = 1 To Bautagesberichte.AnzahlBTB
                        RefID = Array.FindIndex(Bautagesberichte.BTB(i).Fotos, Function(f) f.ID = xFotoID)

                        If RefID <> -1 Then
                            Bautagesberichte.BTB(i).Fotos(RefID).Image.Save(SaveFileDialogJPG.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                            Exit Sub
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Nothing is done on Load; the data is loaded in the Shown handler.
    ''' </summary>
    Private Sub dlg_AuswBilder_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button_Print_Click(sender As Object, e As EventArgs) Handles Button_Print.Click
        If MaxRowCount > 0 Then
            ' The whole table is handed over, together with its Drucken flags and the DefaultView
            ' holding the current filter.
            FotoReport.Init(FotoTable)
        End If

    End Sub

    ''' <summary>
    ''' The label text is "visible/total". Equal counts show the plain filter icon, and different
    ''' counts show the green one.
    ''' </summary>
    Private Sub ToolStripStatusLabel_CountRows_TextChanged(sender As Object, e As EventArgs) Handles ToolStripStatusLabel_CountRows.TextChanged
        Dim xText() As String = Split(ToolStripStatusLabel_CountRows.Text, "/")
        If xText(0) = xText(1) Then
            ToolStripStatusLabel_CountRows.Image = My.Resources.filter
        Else
            ToolStripStatusLabel_CountRows.Image = My.Resources.filter_green
        End If

        If DataGridView_Foto.Rows.Count > 0 Then
            ' The earliest and latest Datum among the visible rows are stored in DataFilter, so
            ' the filter dialog opens with the current range. ToShortDateString followed by CDate
            ' drops the time part.
            DataFilter.FilterDateMin = CDate(DataGridView_Foto.Rows.Cast(Of Object).[Select](Function(row) DirectCast(row, DataGridViewRow)).Where(Function(row) row.Cells(3).FormattedValue.ToString() <> String.Empty).[Select](Function(row) Convert.ToDateTime(row.Cells(3).FormattedValue)).Min().ToShortDateString())
            DataFilter.FilterDateMax = CDate(DataGridView_Foto.Rows.Cast(Of Object).[Select](Function(row) DirectCast(row, DataGridViewRow)).Where(Function(row) row.Cells(3).FormattedValue.ToString() <> String.Empty).[Select](Function(row) Convert.ToDateTime(row.Cells(3).FormattedValue)).Max().ToShortDateString())
            ' The range is widened first, because setting MinDate above the current MaxDate (or
            ' MaxDate below MinDate) throws. After that the new bounds can be set in either order.
            MonthCalendar_Foto.MinDate = "01.01.1900"
            MonthCalendar_Foto.MaxDate = "01.01.3000"
            MonthCalendar_Foto.MinDate = DataFilter.FilterDateMin
            MonthCalendar_Foto.MaxDate = Me.DataFilter.FilterDateMax

        End If

        ' Each status icon is enabled when its part of the filter is switched on in DataFilter.
        ToolStripStatusLabel_FilterCalendar.Enabled = DataFilter.FilterDateAktiv
        ToolStripStatusLabel_FilterLst.Enabled = DataFilter.FilterLstActive
        ToolStripStatusLabel_FilterSchlagwort.Enabled = DataFilter.FilterTextAktiv
        ToolStripStatusLabel_FilterBAP.Enabled = DataFilter.FilterBAPActiv
        ToolStripStatusLabel_FilterBHA.Enabled = DataFilter.FilterBBActive
        ToolStripStatusLabel_FilterSort.Enabled = DataFilter.SortDataActiv


    End Sub

    ''' <summary>
    ''' Moves the calendar to the selected row's date. SetDate throws if that date lies outside
    ''' MinDate..MaxDate, and the empty Catch ignores this and any other error.
    ''' </summary>
    Private Sub DataGridView_Foto_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView_Foto.SelectionChanged
        Try
            If DataGridView_Foto.SelectedRows.Count > 0 Then
                Dim Row As Integer = DataGridView_Foto.SelectedRows(0).Cells(1).RowIndex

                Dim xDate As Date = CDate(DataGridView_Foto.Rows(Row).Cells(3).Value)
                MonthCalendar_Foto.SetDate(xDate)

            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Selects the first row whose Datum equals the chosen day exactly, time included, and scrolls
    ''' it to the top. Selecting it raises SelectionChanged, which sets the calendar back to the
    ''' same date.
    ''' </summary>
    Private Sub MonthCalendar_Foto_DateChanged(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar_Foto.DateChanged
        Dim i As Date = MonthCalendar_Foto.SelectionStart
        For Row = 0 To DataGridView_Foto.Rows.Count - 1
            If DataGridView_Foto.Rows(Row).Cells(3).Value = i Then
                DataGridView_Foto.Rows(Row).Selected = True
                DataGridView_Foto.FirstDisplayedScrollingRowIndex = DataGridView_Foto.Rows(Row).Index
                Exit For
            End If
        Next
    End Sub
    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub
End Class
