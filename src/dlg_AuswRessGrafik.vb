''' <summary>
''' Shows a modal chart of resource counts from a caller's grid, with one series per resource and a
''' black dash-dot line of per-date sums. Init stores the grid and source mode and then blocks in
''' ShowDialog, where the Shown event draws the default column chart. The two chart-type buttons
''' redraw it the same way. MakeDiagram sorts the shared grid twice: first by RessID to build the
''' single series, then by Datum to build the sums, so the caller's grid is left sorted by date. The
''' other buttons save the chart as an image, print it or close the dialog.
''' </summary>
Public Class dlg_AuswRessGrafik

    ''' <summary>
    ''' After Init this is the caller's own grid object, so every sort done here also reorders the
    ''' caller's rows.
    ''' </summary>
    Dim RessTable As New DataGridView
    ''' <summary>
    ''' Mode 1 names series from Firma, Qualifikation and Name, and mode 2 from Firma, Bezeichnung
    ''' and Typ; only these two values build a name.
    ''' </summary>
    Dim SrcMode As Integer

    Public Sub Init(ByVal RessourcenTable As DataGridView, ByVal Src As Integer)
        RessTable = RessourcenTable
        SrcMode = Src

        ' Grafik löschen
        Chart_Ress.Series.Clear()

        ' The fields must be set before this call, because the Shown handler that draws the chart
        ' runs inside ShowDialog, which returns only once the dialog has closed.
        ShowDialog()
    End Sub


    ''' <summary>
    ''' Clears and rebuilds every series each time, so calling it again with another chart type
    ''' replaces the chart instead of adding to it.
    ''' </summary>
    Private Sub MakeDiagram(ByVal GraphType As DataVisualization.Charting.SeriesChartType)
        Dim LastName As String
        Dim LastDate As Date
        Dim CumSum As Integer

        ' Schritt 1 - Einzeldaten darstellen

        ' Tabelle nach Ressource sortieren
        ProgressWindow.ProgressBarSettings(True, 2, "Daten sortieren...", StatusStrip_Ress, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress)
        ProgressWindow.ProgressBarRun(1, StatusStrip_Ress, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "")

        ' Liste nach Ressource sortieren
        RessTable.Sort(RessTable.Columns("RessID"), System.ComponentModel.ListSortDirection.Ascending)
        ' Sorting by RessID keeps the rows of one resource together, so the series name mostly
        ' changes only between these groups.
        ProgressWindow.ProgressBarRun(1, StatusStrip_Ress, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "")

        ' Grafik löschen
        Chart_Ress.Series.Clear()


        ' Einträge in Diagrammserie übernehmen
        ProgressWindow.ProgressBarSettings(True, RessTable.Rows.Count - 1, "Lade Einzeldaten...", StatusStrip_Ress, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress)
        LastName = ""
        For i = 0 To RessTable.Rows.Count - 1
            ProgressWindow.ProgressBarRun(1, StatusStrip_Ress, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "")
            ' Wert in Tabelle aufsuchen
            Dim Value_D As Date = CDate(RessTable.Rows(i).Cells("Datum").Value)
            Dim Value_A As Integer = CInt(RessTable.Rows(i).Cells("Anzahl").Value)
            Dim id As String = ""
            If SrcMode = 1 Then
                ' A row with Firma X, Qualifikation Y and Name Z goes into the series named X-Y-Z.
                id = RessTable.Rows(i).Cells("Firma").Value + "-" + RessTable.Rows(i).Cells("Qualifikation").Value + "-" + RessTable.Rows(i).Cells("Name").Value
            ElseIf SrcMode = 2 Then
                id = RessTable.Rows(i).Cells("Firma").Value + "-" + RessTable.Rows(i).Cells("Bezeichnung").Value + "-" + RessTable.Rows(i).Cells("Typ").Value
            End If
            ' A series is opened each time the id changes, unless a series with that name
            ' already exists, so equal names from different RessIDs share one series.
            If Not id = LastName AndAlso Chart_Ress.Series.FindByName(id) Is Nothing Then
                ' Neue Serie anlegen
                Dim RessSeries As New System.Windows.Forms.DataVisualization.Charting.Series
                RessSeries.ChartType = GraphType
                RessSeries.Name = id
                RessSeries.BorderWidth = 1
                LastName = id
                Chart_Ress.Series.Add(RessSeries)
            End If
            ' Eintrag hinzufügen()
            Chart_Ress.Series(id).Points.AddXY(Value_D, Value_A)
        Next

        ' The sums series has to exist here because step 2 adds its points by name.
        AddCumLineSeriesToChart()

        ' Schritt 2 - Kumulierte Daten darstellen

        ' Tabelle nach Datum sortieren
        ProgressWindow.ProgressBarSettings(True, 2, "Daten sortieren...", StatusStrip_Ress, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress)
        ProgressWindow.ProgressBarRun(1, StatusStrip_Ress, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "")

        ' Liste nach Datum sortieren
        RessTable.Sort(RessTable.Columns("Datum"), System.ComponentModel.ListSortDirection.Ascending)
        ProgressWindow.ProgressBarRun(1, StatusStrip_Ress, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "")


        ' Kumulierte Daten aufbereiten
        LastDate = CDate("01.01.1900")
        CumSum = 0
        ProgressWindow.ProgressBarSettings(True, RessTable.Rows.Count - 1, "Lade Summendaten...", StatusStrip_Ress, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress)
        For i = 0 To RessTable.Rows.Count - 1
            ProgressWindow.ProgressBarRun(1, StatusStrip_Ress, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "")
            ' Wert in Tabelle aufsuchen
            Dim Value_D As Date = CDate(RessTable.Rows(i).Cells("Datum").Value)
            Dim Value_A As Int32 = CInt(RessTable.Rows(i).Cells("Anzahl").Value)

            ' Rows of the same date are added up, and the first row always starts the sum.
            If LastDate = CDate("01.01.1900") Or Value_D = LastDate Then

                CumSum = CumSum + Value_A
                LastDate = Value_D

            Else
                ' Datum geändert, Summe dem Diagramm anfügen

                Chart_Ress.Series("Kumulativ").Points.AddXY(LastDate, CumSum)

                ' i - 1 !!!
                i = i - 1

                ' The row that showed the new date has not been counted yet. Stepping i back makes
                ' the next pass read it again, where it matches LastDate and starts the new sum.
                ' Each point is therefore the sum of one date, not a running total: rows D1:3,
                ' D1:2, D2:4 give the points (D1,5) and (D2,4).
                CumSum = 0
                LastDate = Value_D

            End If
        Next

        ' Summe des letzten Datums anfügen
        If LastDate <> CDate("01.01.1900") Then
            ' The loop only adds a sum when the date changes, so the last date's sum is added
            ' here; on an empty table LastDate keeps the marker and no point is added.
            Chart_Ress.Series("Kumulativ").Points.AddXY(LastDate, CumSum)
        End If

    End Sub

    ''' <summary>
    ''' The sums series is always drawn as a black dash-dot line with square markers and value
    ''' labels, whatever chart type was chosen for the single series.
    ''' </summary>
    Private Sub AddCumLineSeriesToChart()
        Dim CumCurve As New DataVisualization.Charting.Series

        CumCurve.ChartType = DataVisualization.Charting.SeriesChartType.Line
        CumCurve.Name = "Kumulativ"
        CumCurve.BorderWidth = 2
        CumCurve.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.DashDot
        CumCurve.BorderColor = Drawing.Color.Black
        CumCurve.MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
        CumCurve.MarkerBorderColor = Drawing.Color.Black
        CumCurve.Color = Drawing.Color.Black

        CumCurve.IsValueShownAsLabel = True
        Chart_Ress.Series.Add(CumCurve)
    End Sub

    ' Werte addieren; Ergebnisse in Grafik darstellen
    Private Sub Button_GrpahAsColumn_Click(sender As Object, e As EventArgs) Handles Button_GrpahAsColumn.Click
        MakeDiagram(DataVisualization.Charting.SeriesChartType.Column)
    End Sub

    Private Sub Button_GraphAsLine_Click(sender As Object, e As EventArgs) Handles Button_GraphAsLine.Click
        MakeDiagram(DataVisualization.Charting.SeriesChartType.Line)
    End Sub

    Private Sub Button_ExportBMP_Click(sender As Object, e As EventArgs) Handles Button_ExportBMP.Click
        Dim ImageFormat As DataVisualization.Charting.ChartImageFormat

        If SaveFileDialog_BMP.ShowDialog = DialogResult.OK Then
            ' The format follows the end of the file name, and this comparison ignores case.
            If SaveFileDialog_BMP.FileName.EndsWith("bmp", StringComparison.OrdinalIgnoreCase) Then
                ImageFormat = DataVisualization.Charting.ChartImageFormat.Bmp
            ElseIf SaveFileDialog_BMP.FileName.EndsWith("jpg", StringComparison.OrdinalIgnoreCase) Then
                ImageFormat = DataVisualization.Charting.ChartImageFormat.Jpeg
            End If
            Chart_Ress.SaveImage(SaveFileDialog_BMP.FileName, ImageFormat)

        End If
    End Sub

    Private Sub Button_Print_Click(sender As Object, e As EventArgs) Handles Button_Print.Click
        Chart_Ress.Printing.PageSetup()
        ' Page setup runs first, so the preview uses the settings just chosen.
        Chart_Ress.Printing.PrintPreview()

    End Sub

    Private Sub dlg_AuswRessGrafik_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The dialog is painted before the chart build, which walks every row of the grid twice.
        Me.Refresh()
        ' Standard Histogramm darstellen
        MakeDiagram(DataVisualization.Charting.SeriesChartType.Column)
    End Sub

    Private Sub dlg_AuswRessGrafik_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' aktuell nichts enthalten
    End Sub

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub
End Class
