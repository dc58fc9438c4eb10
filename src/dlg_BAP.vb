''' <summary>
''' Draws a construction schedule chart with dates on the X axis and activity rows on the Y axis, in
''' three layers: planned activities as horizontal bars ("Soll0"), daily-report work entries as
''' coloured points on their activity rows ("Lst"), and hindrances or claims as closed outlines
''' around those rows ("BHA"). Each loader first removes the series whose names contain its prefix,
''' so one layer can be rebuilt without touching the others. LoadData runs them in the order Soll0,
''' Bauleistung, BHA, because LoadSoll0 sets the X-axis range and LoadBauleistung only widens it.
''' The Filter structure decides what each layer shows. Double-clicking a point hands its stored
''' entry ID to dlg_AuswBauleistung.
''' </summary>
Public Class dlg_BAP
    ''' <summary>
    ''' Reports whose entries become the Ist points; set by Init and RefreshIstData, and replaced
    ''' from CentralDataStore in LoadData.
    ''' </summary>
    Private Bautagesberichte As CentralDataStore.BautagesberichteStruktur
    Private Behinderungen As CentralDataStore.BehinderungenStruktur
    ''' <summary>
    ''' Filter settings read by IsVrgSelected, CheckFilterBauleistung, LoadBHA and the status strip;
    ''' replaced by the filter dialog's result in Button_Filter_Click.
    ''' </summary>
    Private Filter As dlg_AuswBauleistungFilter.FilterBauleistungen
    Private SelectedBHANumbers As String
    Private LstTable As New DataTable
    Private LstDataView As New DataView(LstTable)

    Public Shared Sub Init(BTB As CentralDataStore.BautagesberichteStruktur,
                           BHA As CentralDataStore.BehinderungenStruktur,
                           Optional UseFilter As Boolean = False,
                           Optional FilterOpt As dlg_AuswBauleistungFilter.FilterBauleistungen = Nothing)
        ' Fields reached through the class name belong to the form's default instance, which Show
        ' then displays, so data and filter are in place before the Shown handler loads the chart.
        dlg_BAP.Bautagesberichte = BTB
        dlg_BAP.Behinderungen = BHA
        dlg_BAP.SelectedBHANumbers = ""

        ' With a supplied filter the chart is loaded here before Show; the Shown handler calls
        ' LoadData again afterwards.
        If UseFilter Then
            dlg_BAP.Filter = FilterOpt
            dlg_BAP.LoadData()
        Else
            ' Default filter: entry-kind filtering is on and accepts all four kinds, company and
            ' activity selection are off, and the date bounds span the project's report dates;
            ' FilterDateAktiv is not set, so whether those bounds apply depends on its current
            ' value.
            dlg_BAP.Filter.FilterBBActive = False
            dlg_BAP.Filter.FilterBAPActiv = False
            dlg_BAP.Filter.FilterFirmaActiv = False
            dlg_BAP.Filter.FilterLstActive = True
            dlg_BAP.Filter.FilterLstArtVertrag = True
            dlg_BAP.Filter.FilterLstArtNachtrag = True
            dlg_BAP.Filter.FilterLstArtRegie = True
            dlg_BAP.Filter.FilterLstArtMangel = True
            dlg_BAP.Filter.FilterLstArtNone = False
            dlg_BAP.Filter.FilterFirmaNone = False
            dlg_BAP.Filter.FilterBAPNone = False
            dlg_BAP.Filter.FilterBBActive = False
            dlg_BAP.Filter.FilterDateMin = CentralDataStore.ProjectData.BTB_MinDate
            dlg_BAP.Filter.FilterDateMax = CentralDataStore.ProjectData.BTB_MaxDate
        End If

        dlg_BAP.Show()
    End Sub

    Private Sub LoadData()

        ' Empties the chart's first series; the prefix-based removals below leave it in place
        ' unless its name contains one of their prefixes.
        Chart_BAP.Series(0).Points.Clear()
        ' Takes reports and hindrances from CentralDataStore, replacing whatever Init or
        ' RefreshIstData stored.
        Me.Bautagesberichte = CentralDataStore.Bautagesberichte
        Me.Behinderungen = CentralDataStore.Behinderungen

        ' Order matters: LoadSoll0 sets the axis bounds that LoadBauleistung only widens.
        Me.LoadSoll0()
        Me.LoadBauleistung()
        Me.LoadBHA()
    End Sub

    ''' <summary>
    ''' Rebuilds only the Ist points from the given reports; the Soll0 bars and BHA outlines stay as
    ''' they are, and without UseFilter the current filter is kept.
    ''' </summary>
    Public Sub RefreshIstData(BTB As CentralDataStore.BautagesberichteStruktur, Optional UseFilter As Boolean = False, Optional FilterOpt As dlg_AuswBauleistungFilter.FilterBauleistungen = Nothing)
        Me.Bautagesberichte = BTB
        If UseFilter Then
            Me.Filter = FilterOpt
        End If

        Me.LoadBauleistung()
    End Sub

    ''' <summary>
    ''' Highlights one day as a vertical band and, when a row index is given, one activity row as a
    ''' horizontal band. Old bands on both axes are cleared first, so only the latest call is
    ''' visible.
    ''' </summary>
    Public Sub ShowDateLine(Datum As Date, Optional VrgIndex As Integer = 0)
        Dim Oa As Double = Datum.ToOADate

        Chart_BAP.ChartAreas(0).AxisX.StripLines.Clear()
        Dim A1 As New DataVisualization.Charting.StripLine
        A1.BackColor = Color.LightBlue
        A1.StripWidth = 1
        ' X values are OLE Automation dates in days, so offset -0.5 with width 1 centres the band
        ' on the day: a date with OA value 45000 gives a band from 44999.5 to 45000.5.
        A1.IntervalOffset = Oa - 0.5
        Chart_BAP.ChartAreas(0).AxisX.StripLines.Add(A1)

        Chart_BAP.ChartAreas(0).AxisY.StripLines.Clear()
        ' Index 0 only clears the row band; rows are centred the same way, so index 7 gives a band
        ' from 6.5 to 7.5.
        If VrgIndex <> 0 Then
            Dim A2 As New DataVisualization.Charting.StripLine
            A2.BackColor = Color.LightBlue
            A2.StripWidth = 1
            A2.IntervalOffset = VrgIndex - 0.5
            Chart_BAP.ChartAreas(0).AxisY.StripLines.Add(A2)
        End If

    End Sub

    ''' <summary>
    ''' Decides whether a planned activity is drawn: it must pass the activity selection and the
    ''' date window, and the result is the AND of both.
    ''' </summary>
    Private Function IsVrgSelected(VrgUID As Integer, VrgAnfang As Date, VrgEnde As Date) As Boolean
        Dim Output As Boolean = True


        ' With the activity filter off, or with an empty selection, every activity passes this
        ' part.
        If Filter.FilterBAPActiv And Not Filter.FilterBAPSelection.CheckedNumbers = "" Then
            Output = False
            Dim selected As String() = Split(Filter.FilterBAPSelection.CheckedNumbers, ";")
            For n = 0 To UBound(selected)
                ' Output starts False and is ORed per entry, so one matching UID is enough.
                Output = Output Or selected(n) = VrgUID
            Next
        End If

        Dim OutputZeit As Boolean = True

        If Filter.FilterDateAktiv Then
            Dim minDate As Date = Filter.FilterDateMin
            Dim maxDate As Date = Filter.FilterDateMax

            ' Taken together the four cases accept any activity overlapping the window, as long as
            ' start is not after end. Example: activity 10th–20th with window 15th–30th passes by
            ' the first case, while one starting after the window's end fails all four.
            OutputZeit = (VrgAnfang <= minDate And VrgEnde >= minDate And VrgEnde <= maxDate) 'Vorgang beginnt vor min. Datum Und endet nach min. Datum endet vor max Datum
            OutputZeit = OutputZeit Or (VrgAnfang >= minDate And VrgEnde <= maxDate) 'Vorgang beginnt nach min. Datum Und endet vor max Datum
            OutputZeit = OutputZeit Or (VrgAnfang >= minDate And VrgAnfang <= maxDate And VrgEnde >= maxDate) 'Vorgang beginnt vor max. Datum Und endet nach max. Datum
            OutputZeit = OutputZeit Or (VrgAnfang <= minDate And VrgEnde >= maxDate) 'Vorgang beginnt vor min. Datum Und endet nach max. Datum
        End If

        Return Output And OutputZeit
    End Function

    ''' <summary>
    ''' Draws one outline per checked hindrance and linked activity, after removing every series
    ''' whose name contains "BHA".
    ''' </summary>
    Private Sub LoadBHA()
        Dim j As Integer
        While j < Chart_BAP.Series.Count
            If InStr(1, Chart_BAP.Series(j).Name, "BHA") > 0 Then
                Chart_BAP.Series.Remove(Chart_BAP.Series(j))
                j -= 1
            Else
                j += 1
            End If
        End While

        ' The checked list alone decides what is drawn here; FilterBBActive only shows up in the
        ' status strip. With nothing checked the method just clears the old outlines.
        If Not Filter.FilterBBSelection.CheckedNumbers = "" Then
            Dim BHANr As String() = Split(Filter.FilterBBSelection.CheckedNumbers, ";")
            ProgressWindow.ProgressBarSettings(True, BHANr.Length, "Lade Störungen...", Me.StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress)

            For n = 0 To UBound(BHANr)
                Dim BHANrValue As Integer = CInt(BHANr(n))
                ' Locates the hindrance record whose ID equals the checked number.
                Dim nx1 As Integer = Array.FindIndex(Behinderungen.BehinderungenDaten, Function(f) f.ID = BHANrValue)
                ' Activity links are read from index 1 up to AnzahlVorgange, like the other
                ' 1-based arrays in this form.
                For i As Integer = 1 To Behinderungen.BehinderungenDaten(nx1).BAP.AnzahlVorgange
                    Dim VrgIndex As Integer = Behinderungen.BehinderungenDaten(nx1).BAP.Vorgange(i).Index
                    Dim VrgTyp As String = Behinderungen.BehinderungenDaten(nx1).Typ

                    Dim ser As New DataVisualization.Charting.Series

                    ser.ChartType = DataVisualization.Charting.SeriesChartType.Line
                    ' The name is unique per hindrance position and link, and contains "BHA" so
                    ' the next LoadBHA removes it.
                    ser.Name = "BHA-" & n.ToString & "-" & i.ToString
                    ser.BorderWidth = 2
                    ' The outline runs from Index+versatz-0.1 up to Index+versatz+hoehe. Example
                    ' on row 7: a Behinderung spans 6.9 to 7.75, and a Nachtrag spans 7.15 to
                    ' 7.35. The offsets match those used for Ist points, so an outline frames the
                    ' points of the same kind. Other types keep offset 0, height 0.1 and an empty
                    ' colour.
                    Dim versatz As Double = 0
                    Dim hoehe As Double = 0.1
                    Dim FarbBHA As Color
                    If VrgTyp = "Behinderung" Or VrgTyp = "Störbericht" Then
                        FarbBHA = Color.Red
                        hoehe = 0.75
                    ElseIf VrgTyp = "Nachtrag" Then
                        versatz = 0.25
                        FarbBHA = Color.Blue
                    ElseIf VrgTyp = "Stundenlohnleistung" Then
                        FarbBHA = Color.DarkOrange
                        versatz = 0.5
                    ElseIf VrgTyp = "Mengenmehrung" Or VrgTyp = "Minderleistung" Then
                        FarbBHA = Color.Green
                        versatz = 0.125
                    End If
                    ser.Color = FarbBHA
                    ser.BorderColor = FarbBHA
                    ser.LabelForeColor = FarbBHA
                    ser.SmartLabelStyle.CalloutLineColor = FarbBHA
                    ser.SmartLabelStyle.MovingDirection = DataVisualization.Charting.LabelAlignmentStyles.Top Or DataVisualization.Charting.LabelAlignmentStyles.TopRight Or DataVisualization.Charting.LabelAlignmentStyles.BottomRight
                    ser.SmartLabelStyle.MinMovingDistance = 2
                    ser.SmartLabelStyle.MaxMovingDistance = 50

                    Chart_BAP.Series.Add(ser)

                    ' The six points trace a closed rectangle: bottom-left, bottom-middle,
                    ' bottom-right, top-right, top-left and back to bottom-left. The start date,
                    ' middle text and end date labels sit on the first three points.
                    Chart_BAP.Series(ser.Name).Points.AddXY(Behinderungen.BehinderungenDaten(nx1).Anfang, versatz + VrgIndex - 0.1)
                    ' The label checkboxes are read only while drawing, so toggling them goes
                    ' through a full LoadBHA rebuild.
                    If CheckBox_LabelBHADates.Checked Then
                        Chart_BAP.Series(ser.Name).Points(Chart_BAP.Series(ser.Name).Points.Count - 1).Label = Behinderungen.BehinderungenDaten(nx1).Anfang.ToString("dd.MM.yy")
                    End If

                    ' Half the duration in whole days gives the text position: 1st to 11th gives
                    ' 10/2 = 5, so the text sits on the 6th; 9 days gives 4.5, which AddDays
                    ' accepts.
                    Dim versetzung As Double = DateDiff(DateInterval.Day, Behinderungen.BehinderungenDaten(nx1).Anfang, Behinderungen.BehinderungenDaten(nx1).Ende) / 2
                    Chart_BAP.Series(ser.Name).Points.AddXY(Behinderungen.BehinderungenDaten(nx1).Anfang.AddDays(versetzung), versatz + VrgIndex - 0.1)
                    If CheckBox_LabelBHATxt.Checked Then
                        Chart_BAP.Series(ser.Name).Points(Chart_BAP.Series(ser.Name).Points.Count - 1).Label = "[" & Behinderungen.BehinderungenDaten(nx1).Nr.ToString & "] " & Behinderungen.BehinderungenDaten(nx1).BezKurz
                    End If

                    Chart_BAP.Series(ser.Name).Points.AddXY(Behinderungen.BehinderungenDaten(nx1).Ende, versatz + VrgIndex - 0.1)
                    If CheckBox_LabelBHADates.Checked Then
                        Chart_BAP.Series(ser.Name).Points(Chart_BAP.Series(ser.Name).Points.Count - 1).Label = Behinderungen.BehinderungenDaten(nx1).Ende.ToString("dd.MM.yy")
                    End If

                    Chart_BAP.Series(ser.Name).Points.AddXY(Behinderungen.BehinderungenDaten(nx1).Ende, versatz + VrgIndex + hoehe)
                    Chart_BAP.Series(ser.Name).Points.AddXY(Behinderungen.BehinderungenDaten(nx1).Anfang, versatz + VrgIndex + hoehe)
                    Chart_BAP.Series(ser.Name).Points.AddXY(Behinderungen.BehinderungenDaten(nx1).Anfang, versatz + VrgIndex - 0.1)
                Next

                ' Advances once per checked hindrance, matching the BHANr.Length total set above.
                ProgressWindow.ProgressBarRun(1, Me.StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "")

            Next
        End If
    End Sub

    ''' <summary>
    ''' Draws each selected planned activity as a two-point horizontal line at its Index, and sets
    ''' the X-axis range from the earliest start and latest end drawn.
    ''' </summary>
    Private Sub LoadSoll0()
        ProgressWindow.ProgressBarSettings(True, CentralDataStore.Bauablauf.AnzahlVorgange, "Lade Soll0...", Me.StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress)
        ' The start values sit far beyond any real date in each direction, so the first selected
        ' activity replaces both.
        Dim minDate As Date = CDate("01.01.3000")
        Dim maxDate As Date = Date.MinValue

        Dim j As Integer
        While j < Chart_BAP.Series.Count
            If InStr(1, Chart_BAP.Series(j).Name, "Soll0") > 0 Then
                Chart_BAP.Series.Remove(Chart_BAP.Series(j))
                j = j - 1
            Else
                j = j + 1
            End If
        End While

        ' Progress advances for every activity, drawn or not, matching the AnzahlVorgange total.
        For i As Integer = 1 To CentralDataStore.Bauablauf.AnzahlVorgange

            If IsVrgSelected(CentralDataStore.Bauablauf.Vorgange(i).UID, CentralDataStore.Bauablauf.Vorgange(i).Anfang, CentralDataStore.Bauablauf.Vorgange(i).Ende) Then
                Dim AnfangSoll0 As Date = CentralDataStore.Bauablauf.Vorgange(i).Anfang
                Dim EndeSoll0 As Date = CentralDataStore.Bauablauf.Vorgange(i).Ende

                ' The range uses the unwidened dates, so the half-day padding below does not move
                ' the axis.
                If AnfangSoll0 < minDate Then
                    minDate = AnfangSoll0
                End If

                If EndeSoll0 > maxDate Then
                    maxDate = EndeSoll0
                End If

                ' A zero-length activity would draw a line with no length; it is widened to one
                ' day centred on its date, for example 5th 00:00 becomes 4th 12:00 to 5th 12:00.
                If CentralDataStore.Bauablauf.Vorgange(i).Anfang = CentralDataStore.Bauablauf.Vorgange(i).Ende Then
                    AnfangSoll0 = CentralDataStore.Bauablauf.Vorgange(i).Anfang.AddDays(-0.5)
                    EndeSoll0 = CentralDataStore.Bauablauf.Vorgange(i).Ende.AddDays(0.5)
                End If

                Dim Name As String = ""
                ' The label shows the UID, the name and both dates with weekday, and is attached
                ' to the first point only.
                Name = CentralDataStore.Bauablauf.Vorgange(i).UID.ToString & " - " & CentralDataStore.Bauablauf.Vorgange(i).Name & "(" & CentralDataStore.Bauablauf.Vorgange(i).Anfang.ToString("ddd dd.MM.yy") & " - " & CentralDataStore.Bauablauf.Vorgange(i).Ende.ToString("ddd dd.MM.yy") & ")"
                Dim Soll0 As New DataVisualization.Charting.Series
                Soll0.ChartType = DataVisualization.Charting.SeriesChartType.Line
                ' The name is unique per array position and contains "Soll0", which both LoadSoll0
                ' and the Soll0 label checkbox rely on.
                Soll0.Name = "Soll0" & i.ToString

                ' Ordinary activities get a thick light-grey bar with square end markers; summary
                ' activities (Sammel) get a thinner, darker bar.
                If Not CentralDataStore.Bauablauf.Vorgange(i).Sammel Then
                    Soll0.Color = Color.LightGray
                    Soll0.BorderColor = Color.LightGray
                    Soll0.BorderWidth = 10
                    Soll0.MarkerStyle = DataVisualization.Charting.MarkerStyle.None
                    Soll0.MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
                    Soll0.MarkerColor = Color.LightGray
                    Soll0.MarkerSize = 10
                    Soll0.MarkerBorderWidth = 0
                Else
                    Soll0.Color = Color.DarkGray
                    Soll0.BorderColor = Color.DarkGray
                    Soll0.MarkerColor = Color.DarkGray

                    Soll0.MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
                    Soll0.MarkerSize = 10

                    Soll0.BorderWidth = 5

                End If


                Soll0.SmartLabelStyle.MovingDirection = DataVisualization.Charting.LabelAlignmentStyles.Top Or DataVisualization.Charting.LabelAlignmentStyles.TopRight Or DataVisualization.Charting.LabelAlignmentStyles.BottomRight
                Soll0.SmartLabelStyle.MinMovingDistance = 2
                Soll0.SmartLabelStyle.MaxMovingDistance = 50

                Chart_BAP.Series.Add(Soll0)

                Chart_BAP.Series(Soll0.Name).Points.AddXY(AnfangSoll0, CentralDataStore.Bauablauf.Vorgange(i).Index)
                Chart_BAP.Series(Soll0.Name).Points(Chart_BAP.Series(Soll0.Name).Points.Count - 1).Label = Name

                Chart_BAP.Series(Soll0.Name).Points.AddXY(EndeSoll0, CentralDataStore.Bauablauf.Vorgange(i).Index)
            End If
            ProgressWindow.ProgressBarRun(1, Me.StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "")
        Next
        ' Axis units are OA days, so the range gets 15 days of margin on each side.
        Chart_BAP.ChartAreas(0).AxisX.Minimum = minDate.ToOADate - 15
        Chart_BAP.ChartAreas(0).AxisX.Maximum = maxDate.ToOADate + 15

    End Sub

    ''' <summary>
    ''' Plots every filtered work entry as a point in the single "Lst" series. An entry can name
    ''' several activities by UID separated by ';' and gets one point per listed activity that is
    ''' found and passes the filter.
    ''' </summary>
    Private Sub LoadBauleistung()
        Dim j As Integer
        While j < Chart_BAP.Series.Count
            ' Removes every series whose name contains "Lst" before creating a fresh one.
            If InStr(1, Chart_BAP.Series(j).Name, "Lst") > 0 Then
                Chart_BAP.Series.Remove(Chart_BAP.Series(j))
                j -= 1
            Else
                j += 1
            End If
        End While

        Dim ser As New DataVisualization.Charting.Series
        ser.ChartType = DataVisualization.Charting.SeriesChartType.Point
        ser.Name = "Lst"

        ser.SmartLabelStyle.MovingDirection = DataVisualization.Charting.LabelAlignmentStyles.TopRight Or DataVisualization.Charting.LabelAlignmentStyles.BottomRight
        ser.SmartLabelStyle.MinMovingDistance = 2
        ser.SmartLabelStyle.MaxMovingDistance = 50

        ' Labels are always set and their colour follows the label checkbox;
        ' showing them is a colour change without a reload.
        If CheckBox_LabelIstLst.Checked Then
            ser.LabelForeColor = Color.Black
            ser.SmartLabelStyle.CalloutLineColor = Color.Black
        Else
            ser.LabelForeColor = Color.Transparent
            ser.SmartLabelStyle.CalloutLineColor = Color.Transparent
        End If
        Chart_BAP.Series.Add(ser)

        ' Progress counts reports, advanced once after all entries of a report.
        ProgressWindow.ProgressBarSettings(True, Bautagesberichte.AnzahlBTB, "Lade Ist...", Me.StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress)

        For btb = 1 To Bautagesberichte.AnzahlBTB
            For i = 1 To Bautagesberichte.BTB(btb).BauleistungCount
                If Not Bautagesberichte.BTB(btb).Bauleistung(i).BAPVorgang = "" Then
                    Dim VrgValues As String() = Split(Bautagesberichte.BTB(btb).Bauleistung(i).BAPVorgang, ";")
                    For p = 0 To UBound(VrgValues)
                        ' FindIndex returns the array position of the activity with that UID, or
                        ' -1 when none has it; such references are skipped below.
                        Dim VrgIndex As Integer = Array.FindIndex(CentralDataStore.Bauablauf.Vorgange, Function(f) f.UID = VrgValues(p))

                        If Not VrgIndex = -1 And CheckFilterBauleistung(Bautagesberichte.BTB(btb).Datum, Bautagesberichte.BTB(btb).Bauleistung(i), VrgValues(p)) Then
                            Dim ColorPoint As Color = Color.Green
                            Dim ColorBorder As Color = Color.Green
                            Dim versatz As Double = 0

                            ' The row offset and colour encode the entry kind. The base is green
                            ' on the row itself, and Leistungsfaktor > 0 shifts it by 0.125 with a
                            ' red border. Nachtrag, Regie and Mangel are tested in that order and
                            ' override both, so the first true one wins. Example: a Nachtrag with
                            ' Leistungsfaktor 1.2 on row 4 lands at 4.25, all blue.
                            If Bautagesberichte.BTB(btb).Bauleistung(i).Leistungsfaktor > 0 Then
                                versatz = 0.125
                                ColorBorder = Color.Red
                            End If

                            If Bautagesberichte.BTB(btb).Bauleistung(i).Nachtrag Then
                                ColorPoint = Color.Blue
                                ColorBorder = Color.Blue
                                versatz = 0.25
                            ElseIf Bautagesberichte.BTB(btb).Bauleistung(i).Regie Then
                                ColorPoint = Color.DarkOrange
                                ColorBorder = Color.DarkOrange
                                versatz = 0.5
                            ElseIf Bautagesberichte.BTB(btb).Bauleistung(i).Mangel Then
                                ColorPoint = Color.DarkOliveGreen
                                ColorBorder = Color.DarkOliveGreen
                                versatz = 0.75
                            End If

                            ' The Y value uses the found activity's Index field, not its array
                            ' position.
                            Chart_BAP.Series("Lst").Points.AddXY(Bautagesberichte.BTB(btb).Datum, CentralDataStore.Bauablauf.Vorgange(VrgIndex).Index + versatz)
                            Chart_BAP.Series("Lst").Points(Chart_BAP.Series("Lst").Points.Count - 1).Color = ColorPoint
                            Chart_BAP.Series("Lst").Points(Chart_BAP.Series("Lst").Points.Count - 1).MarkerSize = 5
                            Chart_BAP.Series("Lst").Points(Chart_BAP.Series("Lst").Points.Count - 1).BorderColor = ColorBorder
                            Chart_BAP.Series("Lst").Points(Chart_BAP.Series("Lst").Points.Count - 1).Label = Bautagesberichte.BTB(btb).Bauleistung(i).Leistungstext
                            Dim s As String = Bautagesberichte.BTB(btb).Bauleistung(i).ID
                            ' The entry ID stored under "UID" is what the double-click handler
                            ' reads back to select the matching row.
                            Chart_BAP.Series("Lst").Points(Chart_BAP.Series("Lst").Points.Count - 1).SetCustomProperty("UID", s)


                        End If
                    Next
                End If

            Next
            ProgressWindow.ProgressBarRun(1, Me.StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "")
        Next

        ' Only widens the range LoadSoll0 set, to cover the filter dates plus 15 days; it never
        ' narrows it.
        If Chart_BAP.ChartAreas(0).AxisX.Minimum > Filter.FilterDateMin.ToOADate - 15 Then
            Chart_BAP.ChartAreas(0).AxisX.Minimum = Filter.FilterDateMin.ToOADate - 15
        End If
        If Chart_BAP.ChartAreas(0).AxisX.Maximum < Filter.FilterDateMax.ToOADate + 15 Then
            Chart_BAP.ChartAreas(0).AxisX.Maximum = Filter.FilterDateMax.ToOADate + 15
        End If


        ' The status strip icons mirror the filter: each is enabled only while its criterion is
        ' active.
        ToolStripStatusLabel_FilterCalendar.Enabled = Filter.FilterDateAktiv
        ToolStripStatusLabel_FilterVertrag.Enabled = Filter.FilterLstArtVertrag
        ToolStripStatusLabel_FilterNachtrag.Enabled = Filter.FilterLstArtNachtrag
        ToolStripStatusLabel_FilterRegie.Enabled = Filter.FilterLstArtRegie
        ToolStripStatusLabel_FilterMangel.Enabled = Filter.FilterLstArtMangel
        ToolStripStatusLabel_FilterLstOhne.Enabled = Filter.FilterLstArtNone
        ToolStripStatusLabel_FilterSchlagwort.Enabled = Filter.FilterTextAktiv
        ToolStripStatusLabel_FilterFirma.Enabled = Filter.FilterFirmaActiv
        ToolStripStatusLabel_FilterBAP.Enabled = Filter.FilterBAPActiv
        ToolStripStatusLabel_FilterBHA.Enabled = Filter.FilterBBActive
        ToolStripStatusLabel_FilterSort.Enabled = Filter.SortDataActiv

    End Sub

    ''' <summary>
    ''' Applies each active criterion to one entry and ANDs the results, so the entry is shown only
    ''' if it passes all of them.
    ''' </summary>
    Private Function CheckFilterBauleistung(Datum As Date, Lst As CentralDataStore.BauleistungStruktur, Vrg As String) As Boolean
        Dim OK As Boolean = True

        If Filter.FilterDateAktiv Then
            OK = OK And Datum >= Filter.FilterDateMin And Datum <= Filter.FilterDateMax
        End If

        If Filter.FilterLstActive Then
            ' Only enabled kinds are tested, and each enabled flag is True, so a test reduces to
            ' the entry having that kind. Example: with Vertrag and Regie enabled, a pure Nachtrag
            ' entry fails. With the kind filter on and no kind enabled, no entry passes.
            Dim OK_LstArt As Boolean = False
            If Filter.FilterLstArtVertrag Then
                OK_LstArt = OK_LstArt Or (Filter.FilterLstArtVertrag = Lst.Vertrag)
            End If
            If Filter.FilterLstArtNachtrag Then
                OK_LstArt = OK_LstArt Or (Filter.FilterLstArtNachtrag = Lst.Nachtrag)
            End If
            If Filter.FilterLstArtRegie Then
                OK_LstArt = OK_LstArt Or (Filter.FilterLstArtRegie = Lst.Regie)
            End If
            If Filter.FilterLstArtMangel Then
                OK_LstArt = OK_LstArt Or (Filter.FilterLstArtMangel = Lst.Mangel)
            End If

            OK = OK And OK_LstArt
        End If

        If Filter.FilterTextAktiv Then
            ' String.Contains is ordinal and case-sensitive, so the keyword must match the text
            ' exactly.
            OK = OK And Lst.Leistungstext.Contains(Filter.FilterText)
        End If

        If Filter.FilterFirmaActiv Then
            OK = OK And Filter.FilterFirmaSelection.CheckedNames.Contains(Lst.Baufirma)
        End If

        If Filter.FilterBAPActiv Then
            ' CheckedNumbers is ';'-separated; Vrg must equal one whole entry.
            OK = OK And (Array.IndexOf(Split(Filter.FilterBAPSelection.CheckedNumbers, ";"), Vrg) >= 0)
        End If

        Return OK
    End Function

    Private Sub Button_ExportBMP_Click(sender As Object, e As EventArgs) Handles Button_ExportBMP.Click
        Dim format As DataVisualization.Charting.ChartImageFormat
        ' Export and printing need the "Lst" series, which exists once LoadBauleistung has run,
        ' and at least one Ist point.
        If Not Chart_BAP.Series("Lst").Points.Count > 0 Then Exit Sub

        If SaveFileDialog_BMP.ShowDialog = DialogResult.OK Then
            ' The image format is chosen from the ending of the chosen file name.
            If SaveFileDialog_BMP.FileName.EndsWith("bmp") Then
                format = DataVisualization.Charting.ChartImageFormat.Bmp
            ElseIf SaveFileDialog_BMP.FileName.EndsWith("jpg") Then
                format = DataVisualization.Charting.ChartImageFormat.Jpeg
            End If

            Chart_BAP.SaveImage(SaveFileDialog_BMP.FileName, format)
        End If
    End Sub

    Private Sub Button_Print_Click(sender As Object, e As EventArgs) Handles Button_Print.Click
        If Not Chart_BAP.Series("Lst").Points.Count > 0 Then Exit Sub

        ' Page setup is shown first, and the preview then uses its settings.
        Chart_BAP.Printing.PageSetup()
        Chart_BAP.Printing.PrintPreview()
    End Sub


    ''' <summary>
    ''' Maps a double-click on an Ist point back to its work entry by the ID stored in
    ''' LoadBauleistung, and asks dlg_AuswBauleistung to select that row.
    ''' </summary>
    Private Sub Chart_BAP_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Chart_BAP.MouseDoubleClick
        Dim Result As DataVisualization.Charting.HitTestResult = Chart_BAP.HitTest(e.X, e.Y)


        ' Any exception in the hit lookup is caught and ignored, so a click that finds nothing
        ' leaves the form unchanged.
        Try
            If Not Result.ChartArea.Name = Nothing AndAlso Result.Series IsNot Nothing AndAlso Result.Series.Name = "Lst" Then
                Dim dp As DataVisualization.Charting.DataPoint = Chart_BAP.Series("Lst").Points(Result.PointIndex)
                ' Points without custom properties carry no ID and are skipped.
                If dp.CustomProperties <> "" Then
                    Dim LstIDStr As String = dp.GetCustomProperty("UID")

                    dlg_AuswBauleistung.FindAndSelectRowByLstID(LstIDStr)

                End If
            End If
        Catch ex As Exception

        End Try


    End Sub


    Private Sub Button_LoadData_Click(sender As Object, e As EventArgs) Handles Button_LoadData.Click
        Me.LoadData()
    End Sub

    ''' <summary>
    ''' Draws one section as a closed frame from Anfang to Ende, reaching one row beyond MinIndex
    ''' and MaxIndex. Example: MinIndex 3 and MaxIndex 8 give a frame from 2 to 9.
    ''' </summary>
    Public Sub ShowAnschnitteInBAP(AbNr As String, Tag As Integer, Bez As String, Anfang As Date, Ende As Date, MinIndex As Integer, MaxIndex As Integer)
        Dim ser As New DataVisualization.Charting.Series

        ' A call with Tag 1 starts a new set by removing all "ANA" series. No other loader removes
        ' these, so the frames survive LoadData.
        If Tag = 1 Then
            Dim i As Integer
            While i < Chart_BAP.Series.Count
                If InStr(1, Chart_BAP.Series(i).Name, "ANA") > 0 Then
                    Chart_BAP.Series.Remove(Chart_BAP.Series(i))
                    i -= 1
                Else
                    i += 1
                End If
            End While
        End If

        ser.ChartType = DataVisualization.Charting.SeriesChartType.Line
        ser.Name = "ANA" & Tag.ToString
        ser.BorderWidth = 1

        Dim FarbBHA As Color
        ' Tag And 1 alternates the look: odd tags are violet with labels above, even tags are
        ' brown with labels below. Tag 3 gives 3 And 1 = 1, so it is violet.
        If Tag And 1 Then
            FarbBHA = Color.Violet
            ser.SmartLabelStyle.MovingDirection = DataVisualization.Charting.LabelAlignmentStyles.Top Or DataVisualization.Charting.LabelAlignmentStyles.TopRight
            ser.SmartLabelStyle.MinMovingDistance = 2
            ser.SmartLabelStyle.MaxMovingDistance = 50
        Else
            FarbBHA = Color.Brown
            ser.SmartLabelStyle.MovingDirection = DataVisualization.Charting.LabelAlignmentStyles.Bottom Or DataVisualization.Charting.LabelAlignmentStyles.BottomRight
            ser.SmartLabelStyle.MinMovingDistance = 2
            ser.SmartLabelStyle.MaxMovingDistance = 50
        End If
        ser.Color = FarbBHA
        ser.BorderColor = FarbBHA
        ser.BorderWidth = 4
        ser.LabelForeColor = FarbBHA
        ser.SmartLabelStyle.CalloutLineColor = FarbBHA

        Chart_BAP.Series.Add(ser)

        ' Points go top-left, top-right, bottom-right, bottom-left and back to top-left. The two
        ' dates label the top corners and the section number labels the bottom-left corner.
        Chart_BAP.Series(ser.Name).Points.AddXY(Anfang, MaxIndex + 1)
        Chart_BAP.Series(ser.Name).Points(Chart_BAP.Series(ser.Name).Points.Count - 1).Label = Anfang.ToShortDateString
        Chart_BAP.Series(ser.Name).Points.AddXY(Ende, MaxIndex + 1)
        Chart_BAP.Series(ser.Name).Points(Chart_BAP.Series(ser.Name).Points.Count - 1).Label = Ende.ToShortDateString

        Chart_BAP.Series(ser.Name).Points.AddXY(Ende, MinIndex - 1)
        Chart_BAP.Series(ser.Name).Points.AddXY(Anfang, MinIndex - 1)
        Chart_BAP.Series(ser.Name).Points(Chart_BAP.Series(ser.Name).Points.Count - 1).Label = AbNr
        Chart_BAP.Series(ser.Name).Points.AddXY(Anfang, MaxIndex + 1)
    End Sub

    Private Sub dlg_BAP_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button_Abschnitte_Click(sender As Object, e As EventArgs) Handles Button_Abschnitte.Click
        dlg_AnalyseAbschnitte.Init()
    End Sub


    ''' <summary>
    ''' The filter dialog opens only when Ist points exist. Ist points and outlines are rebuilt
    ''' either way, but the Soll0 bars keep their old selection until the next LoadData.
    ''' </summary>
    Private Sub Button_Filter_Click(sender As Object, e As EventArgs) Handles Button_Filter.Click
        If Chart_BAP.Series("Lst").Points.Count > 0 Then
            Me.Filter = dlg_AuswBauleistungFilter.Init(Filter)
        End If

        Me.LoadBauleistung()
        Me.LoadBHA()
    End Sub

    ''' <summary>
    ''' Only recolours the existing labels, which LoadBauleistung always sets, so no reload is
    ''' needed; the progress bar runs two steps.
    ''' </summary>
    Private Sub CheckBox_LabelIstLst_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_LabelIstLst.CheckedChanged
        ProgressWindow.ProgressBarSettings(True, 2, "Beschriftung ändern...", Me.StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress)
        ProgressWindow.ProgressBarRun(1, Me.StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "")
        If Not CheckBox_LabelIstLst.Checked Then
            Chart_BAP.Series("Lst").LabelForeColor = Color.Transparent
            Chart_BAP.Series("Lst").SmartLabelStyle.CalloutLineColor = Color.Transparent
        Else
            Chart_BAP.Series("Lst").LabelForeColor = Color.Black
            Chart_BAP.Series("Lst").SmartLabelStyle.CalloutLineColor = Color.Black
        End If
        ProgressWindow.ProgressBarRun(1, Me.StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "")
    End Sub

    ''' <summary>
    ''' Recolours the labels of every series whose name contains "Soll0"; progress advances once per
    ''' series in the chart.
    ''' </summary>
    Private Sub CheckBox_LabelSoll0Nr_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_LabelSoll0Nr.CheckedChanged
        ProgressWindow.ProgressBarSettings(True, Chart_BAP.Series.Count, "Beschriftung ändern...", Me.StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress)
        For i = 0 To Chart_BAP.Series.Count - 1
            If InStr(1, Chart_BAP.Series(i).Name, "Soll0") > 0 And Not CheckBox_LabelSoll0Nr.Checked Then
                Chart_BAP.Series(i).LabelForeColor = Color.Transparent
                Chart_BAP.Series(i).SmartLabelStyle.CalloutLineColor = Color.Transparent
            ElseIf InStr(1, Chart_BAP.Series(i).Name, "Soll0") > 0 And CheckBox_LabelSoll0Nr.Checked Then
                Chart_BAP.Series(i).LabelForeColor = Color.Black
                Chart_BAP.Series(i).SmartLabelStyle.CalloutLineColor = Color.Black
            End If
            ProgressWindow.ProgressBarRun(1, Me.StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "")
        Next
    End Sub

    ''' <summary>
    ''' Three label checkboxes share this handler, and each change triggers a full LoadBHA rebuild.
    ''' </summary>
    Private Sub CheckBox_LabelBHADates_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_LabelBHATxt.CheckedChanged, CheckBox_LabelBHADates.CheckedChanged, CheckBox_LabelSoll0Name.CheckedChanged
        Me.LoadBHA()
    End Sub

    Private Sub dlg_BAP_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Refresh repaints the form at once, so it is drawn before the lengthy load starts.
        Me.Refresh()
        Me.LoadData()
    End Sub

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub
End Class
