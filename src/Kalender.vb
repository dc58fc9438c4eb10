' Builds a scrollable month-by-month calendar from WinForms panels and labels, and keeps it in
' step with the project's daily reports (BTB) and hindrance periods. CreateCalender clears the
' host panel and adds one FlowLayoutPanel per month. AddContentToMonthPanel then fills the newest
' panel with a header, a weekday row, week numbers and one clickable label per day. The shared
' lists PanelListOfCalenderMonth and LabelListOfCalenderDays keep those controls in date order.
' The Mark methods walk these lists to set borders, fonts and colours, and ClickOnCalender sends a
' clicked day through MarkSelectedDay to the main window.
Imports System.Drawing.Printing
Imports System.Globalization

Public Class Kalender

    ''' <summary>
    ''' Day last marked by MarkSelectedDay. It is reset to Nothing when the calendar is rebuilt or
    ''' the add-date button is clicked.
    ''' </summary>
    Public Shared SelectedDate As DateTime
    ''' <summary>
    ''' Month panels in creation order, each named month_year without a leading zero (for example
    ''' 3_2024). AddContentToMonthPanel always writes into the last entry, and MarkSelectedDay finds
    ''' a month by its name.
    ''' </summary>
    Public Shared PanelListOfCalenderMonth As New List(Of FlowLayoutPanel)
    ''' <summary>
    ''' Every day label across all months, in ascending date order. MarkSelectedDay relies on this
    ''' order to stop early.
    ''' </summary>
    Public Shared LabelListOfCalenderDays As New List(Of Label)
    ''' <summary>
    ''' Shared fonts that MarkAllBTBDay assigns, so repainting does not create a Font for each
    ''' label.
    ''' </summary>
    Private Shared ReadOnly DayFontRegular As New Font("Microsoft Sans Serif", 8.25!)
    Private Shared ReadOnly DayFontBold As New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)

    Public Shared Sub CreateCalender(ByVal StartDate As Date, ByVal EndDate As Date, ByVal flp As FlowLayoutPanel)

        SelectedDate = Nothing

        ' Disposing a control removes it from the collection, so walking backwards keeps the
        ' remaining indices valid.
        For c = flp.Controls.Count - 1 To 0 Step -1
            flp.Controls(c).Dispose()
        Next
        flp.Controls.Clear()

        If StartDate <> Nothing And EndDate <> Nothing Then

            ' Builds the first of StartDate's month as a day.month.year string, converts it with
            ' the current culture, and then moves it back one month.
            Dim firstDate As Date = "01." & StartDate.Month.ToString & "." & StartDate.Year.ToString
            firstDate = firstDate.AddMonths(-1)
            ' Takes the last day of EndDate's month and moves it three months later. Example:
            ' StartDate 15.03 and EndDate 10.05 give firstDate 01.02 and lastDate 31.08. DateDiff
            ' then returns 6, and the inclusive loop below builds 7 panels, February to August.
            Dim lastDate As Date = DateTime.DaysInMonth(EndDate.Year, EndDate.Month).ToString & "." & EndDate.Month.ToString & "." & EndDate.Year.ToString
            lastDate = lastDate.AddMonths(3)

            'Prüfen wie viele Kalenderblätter erstellt werden müssen
            Dim count = CInt(DateDiff(DateInterval.Month, firstDate, lastDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))

            PanelListOfCalenderMonth.Clear()
            LabelListOfCalenderDays.Clear()

            ProgressWindow.ProgressBarSettings(True, count, "Erstelle Kalender...", MainWindow.StatusStrip_MainWindow, MainWindow.ToolStripProgressBar_Main, MainWindow.ToolStripStatusLabel_Main)

            'Hinzufügen zum scrollbereich
            For i = 0 To count
                Dim Calen As New FlowLayoutPanel

                Calen.Name = firstDate.Month.ToString & "_" & firstDate.Year.ToString
                Calen.AutoSize = False
                Calen.Size = New Size(250, 230)
                Calen.BackColor = Color.White
                Calen.BorderStyle = BorderStyle.FixedSingle
                Calen.Dock = DockStyle.Top
                Calen.Visible = True
                flp.Controls.Add(Calen)
                PanelListOfCalenderMonth.Add(Calen) 'Für späteren zugriff speichern

                ' The panel was added to PanelListOfCalenderMonth just above, which this call
                ' needs because it fills the last panel in that list.
                AddContentToMonthPanel(firstDate)

                firstDate = firstDate.AddMonths(1)
                ProgressWindow.ProgressBarRun(1, MainWindow.StatusStrip_MainWindow, MainWindow.ToolStripProgressBar_Main, MainWindow.ToolStripStatusLabel_Main, "")
            Next

            ' Button placed after the last month. Its click clears SelectedDate and hands over to
            ' the main window's new-report handler.
            Dim dateBtn As New Button
            dateBtn.Name = "AddDate"
            dateBtn.AutoSize = True
            dateBtn.BackColor = Color.White
            dateBtn.Text = "Datum wählen"
            dateBtn.Dock = DockStyle.Top

            dateBtn.Visible = True
            AddHandler dateBtn.Click, AddressOf ClickOnCalenderBtnAddDate
            flp.Controls.Add(dateBtn)
        End If
    End Sub

    Public Shared Sub ClickOnCalenderBtnAddDate(sender As Object, e As EventArgs)
        SelectedDate = Nothing 'Neuer BTB
        MainWindow.Button_MenuNeuBTB_Click(sender, e)
    End Sub

    ''' <summary>
    ''' CreateCalender passes the first day of the month. StartDate then advances one day per label,
    ''' and its weekday on the first pass decides the leading blanks.
    ''' </summary>
    Public Shared Sub AddContentToMonthPanel(ByVal StartDate As Date)
        Dim aktFirstDay As Date = StartDate

        'Header erstellen
        Dim DateInMonth = DateTime.DaysInMonth(aktFirstDay.Year, aktFirstDay.Month).ToString & "." & aktFirstDay.Month.ToString & "." & aktFirstDay.Year.ToString
        Dim DateInMonthName = aktFirstDay.DayOfWeek
        Dim RealDaysOfCuurentMonth As Integer = DateTime.DaysInMonth(aktFirstDay.Year, aktFirstDay.Month)
        Dim ci As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture

        'Label für Monat
        Dim labelForMonth As New Label
        labelForMonth.Name = aktFirstDay.Month.ToString & "_" & aktFirstDay.Year.ToString
        labelForMonth.Text = ci.DateTimeFormat.MonthNames(aktFirstDay.Month - 1) & "  " & aktFirstDay.Year.ToString()
        labelForMonth.TextAlign = ContentAlignment.MiddleCenter
        labelForMonth.BackColor = SystemColors.GradientInactiveCaption
        labelForMonth.AutoSize = False
        labelForMonth.Size = New Size(250, 25)
        labelForMonth.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)

        'Label zu aktuellen FlowLayoutPanel hinzufügen
        PanelListOfCalenderMonth(PanelListOfCalenderMonth.Count - 1).Controls.Add(labelForMonth)

        ' Eight header cells. Index 0 stays blank above the week-number column, 1 to 6 take Monday
        ' to Saturday, and 7 takes Sunday, because DayNames starts at Sunday. Each name is cut to
        ' two letters.
        For lv = 0 To 7
            Dim dayLabel As New Label
            dayLabel.BackColor = SystemColors.Control
            dayLabel.Dock = DockStyle.Top
            dayLabel.AutoSize = False
            dayLabel.Size = New Size(25, 25)
            dayLabel.Name = "Header"
            dayLabel.TextAlign = ContentAlignment.MiddleCenter

            If lv > 0 And lv < 7 Then
                dayLabel.Text = ci.DateTimeFormat.DayNames(lv).Substring(0, 2)
            ElseIf lv = 7 Then
                dayLabel.Text = ci.DateTimeFormat.DayNames(0).Substring(0, 2)
            End If

            PanelListOfCalenderMonth(PanelListOfCalenderMonth.Count - 1).Controls.Add(dayLabel)
        Next

        ' Counts the cells in the current row. Starting at 7 forces a week-number label before the
        ' first day, and a new one follows after every seven day or blank cells.
        Dim newLine As Integer = 7  'Neue Zeile beginnen bei Sonntag(Nullermasstab bei Sonntag!)
        For i = 0 To RealDaysOfCuurentMonth - 1

            'Kalenderwoche
            If newLine = 7 Then

                Dim weekLabel As New Label
                weekLabel.BackColor = SystemColors.Control
                weekLabel.Dock = DockStyle.Top
                weekLabel.AutoSize = False
                weekLabel.Size = New Size(25, 25)

                ' The week number comes from the day about to be placed, with Monday as the first
                ' weekday and the first four-day week as week 1.
                weekLabel.Name = ci.Calendar.GetWeekOfYear(StartDate, CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)
                weekLabel.TextAlign = ContentAlignment.MiddleCenter
                weekLabel.Text = ci.Calendar.GetWeekOfYear(StartDate, CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)

                PanelListOfCalenderMonth(PanelListOfCalenderMonth.Count - 1).Controls.Add(weekLabel)

                newLine = 0
            End If

            'Leere Labels hinzufügen
            If StartDate.DayOfWeek >= 0 And i = 0 Then
                Dim monday = StartDate.DayOfWeek - 1
                If StartDate.DayOfWeek = 0 Then
                    monday = 6 '0 ist zum DBClick "kaputt"
                End If

                For k = 1 To monday
                    Dim emptyLbl As New Label
                    emptyLbl.BackColor = Color.White
                    emptyLbl.Dock = DockStyle.Top
                    emptyLbl.AutoSize = False
                    emptyLbl.Size = New Size(25, 25)
                    emptyLbl.Name = "Empty"
                    PanelListOfCalenderMonth(PanelListOfCalenderMonth.Count - 1).Controls.Add(emptyLbl)
                    newLine += 1
                Next
            End If

            Dim Day As New Label
            Day.BackColor = Color.White
            Day.Dock = DockStyle.Top
            Day.AutoSize = False
            Day.Size = New Size(25, 25)
            ' Name and Tag hold the short date string of the current culture. Other methods parse
            ' Tag with CDate or compare it with ToShortDateString, so all of them depend on the
            ' same culture.
            Day.Name = StartDate.ToShortDateString
            Day.Tag = StartDate.ToShortDateString
            Day.TextAlign = ContentAlignment.MiddleCenter
            Day.Text = StartDate.Day
            AddHandler Day.Click, AddressOf ClickOnCalender
            PanelListOfCalenderMonth(PanelListOfCalenderMonth.Count - 1).Controls.Add(Day)
            LabelListOfCalenderDays.Add(Day)

            StartDate = StartDate.AddDays(1)
            newLine += 1
        Next
    End Sub

    ''' <summary>
    ''' Click handler for day labels. It reads the date from the label's Tag, marks it as a one-day
    ''' range and passes it, with -1, to MainWindow.SetSelectionInBTBTable.
    ''' </summary>
    Public Shared Sub ClickOnCalender(sender As Object, e As EventArgs)
        Dim str = sender.ToString
        Dim day As Date = CDate(Nothing)
        Dim col As Boolean

        'StandardAnalyse
        If sender.ToString.Contains("Label") = True Then
            day = CType(sender, Label).Tag
            col = CType(sender, Label).ForeColor = Color.Green
        End If

        'Wählen des BTB Datums
        MarkSelectedDay(day, day)

        'Table BTB markieren
        MainWindow.SetSelectionInBTBTable(-1, day)
    End Sub

    ''' <summary>
    ''' Clears every border, then frames each day label from dayAnfang to dayEnde and scrolls to
    ''' dayEnde's month panel. An unset dayEnde extends the range to ProjectData.BTB_MaxDate, and an
    ''' unset dayAnfang only clears the borders.
    ''' </summary>
    Public Shared Sub MarkSelectedDay(ByVal dayAnfang As Date, ByVal dayEnde As Date)

        'Alle Labels einmal "aufheben"
        For i = 0 To LabelListOfCalenderDays.Count - 1
            LabelListOfCalenderDays(i).BorderStyle = BorderStyle.None
        Next

        If dayEnde = Nothing Then dayEnde = ProjectData.BTB_MaxDate

        'Wird gewählt
        If dayAnfang <> Nothing And dayEnde <> Nothing Then
            Dim tmpname As String = dayEnde.Month.ToString & "_" & dayEnde.Year.ToString
            Dim tmpIndex As Integer = -1

            For i = 0 To PanelListOfCalenderMonth.Count - 1
                If PanelListOfCalenderMonth(i).Name = tmpname Then
                    tmpIndex = i
                    Exit For
                End If
            Next

            For i = 0 To LabelListOfCalenderDays.Count - 1
                Dim d = CDate(LabelListOfCalenderDays(i).Tag)

                ' Only the date parts are compared, so times on either bound make no difference.
                If d.Date >= dayAnfang.Date And d.Date <= dayEnde.Date Then
                    'Auswahl iD

                    LabelListOfCalenderDays(i).BorderStyle = BorderStyle.FixedSingle

                    'Monatsleiste automatisch scrollen, nach Kellander auswahlen, wenn >2/5 dann anders scrollen, so nicht ganz oben
                    PanelListOfCalenderMonth(tmpIndex).Select()
                    LabelListOfCalenderDays(i).Select()
                    ' Selecting controls scrolls their container. If the panel lies beyond two
                    ' fifths of the parent's width, the panel three positions later is selected
                    ' first, otherwise the one three positions earlier. The index goes through
                    ' GetMinValue or GetMaxValue with the list bound, and then the target panel is
                    ' selected again.
                    If PanelListOfCalenderMonth(tmpIndex).Left > CInt(PanelListOfCalenderMonth(tmpIndex).Parent.Width / 2.5) Then
                        PanelListOfCalenderMonth(GetMinValue(tmpIndex + 3, PanelListOfCalenderMonth.Count - 1)).Select()
                        PanelListOfCalenderMonth(tmpIndex).Select()
                    Else
                        PanelListOfCalenderMonth(GetMaxValue(tmpIndex - 3, 0)).Select()
                        PanelListOfCalenderMonth(tmpIndex).Select()
                    End If

                ElseIf d.Date > dayEnde.Date Then
                    'Weil nur kleiner gleich nach datum sortiert, überprüfbar
                    Exit For
                End If
            Next

            'Aktuell gewähltes Datum merken
            SelectedDate = dayAnfang.Date
        End If
    End Sub

    ''' <summary>
    ''' Resets every day to regular dark grey text. Then, for each report from 1 to AnzahlBTB, it
    ''' makes that day bold: green when BauleistungCount is above zero, black otherwise. Reports
    ''' whose date has no label are skipped.
    ''' </summary>
    Public Shared Sub MarkAllBTBDay(ListBTB As BautagesberichteStruktur)
        'Alle Labels einmal "aufheben"
        For i = 0 To LabelListOfCalenderDays.Count - 1
            LabelListOfCalenderDays(i).Font = DayFontRegular
            LabelListOfCalenderDays(i).ForeColor = Color.DarkGray
        Next

        'Der Reihe nach alle BTB durchlaufen
        For Lst = 1 To ListBTB.AnzahlBTB
            Dim d = ListBTB.BTB(Lst).Datum
            Dim flag = ListBTB.BTB(Lst).BauleistungCount > 0

            'Entsprechendes Label finden
            For i = 0 To LabelListOfCalenderDays.Count - 1
                ' Matches the label's Tag string against the report date in the same short-date
                ' format.
                If LabelListOfCalenderDays(i).Tag = d.ToShortDateString Then

                    'Wenn gefunden, markieren   
                    LabelListOfCalenderDays(i).Font = DayFontBold
                    If flag Then
                        LabelListOfCalenderDays(i).ForeColor = Color.Green
                    Else
                        LabelListOfCalenderDays(i).ForeColor = Color.Black
                    End If
                    Exit For
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Resets every background to white, then paints hindrance periods and flagged report days in
    ''' the same light red.
    ''' </summary>
    Public Shared Sub MarkAllBHA(ListBHA As BehinderungenStruktur, ListBTB As BautagesberichteStruktur)
        'Alle Labels einmal "aufheben"
        For i = 0 To LabelListOfCalenderDays.Count - 1
            LabelListOfCalenderDays(i).BackColor = Color.White
        Next

        'Behinderungszeiträume einzeichnen
        For Lst = 1 To ListBHA.AnzahlBehinderungen
            Dim dA = ListBHA.BehinderungenDaten(Lst).Anfang
            Dim dE = ListBHA.BehinderungenDaten(Lst).Ende
            ' An open-ended period runs to ProjectData.BTB_MaxDate, and periods without a start
            ' are skipped.
            If dE = Nothing Then dE = ProjectData.BTB_MaxDate

            If dA <> Nothing Then
                'Alle anderen Labels aus Zeitraum holen
                For i = 0 To LabelListOfCalenderDays.Count - 1
                    ' Label dates parse to midnight, so the end day is included whatever time of
                    ' day dE holds.
                    Dim d = CDate(LabelListOfCalenderDays(i).Tag)

                    ' The start day counts whatever the start time.
                    If d >= dA.Date And d <= dE Then
                        LabelListOfCalenderDays(i).BackColor = Color.FromArgb(255, 255, 192, 192)
                    End If
                Next
            End If
        Next

        'Aller BTB im Kalender markieren mit Behinderungen
        For Lst = 1 To ListBTB.AnzahlBTB
            Dim d = ListBTB.BTB(Lst).Datum
            Dim flag = ListBTB.BTB(Lst).FlagBehinderungBTB

            ' Days of reports with FlagBehinderungBTB are painted even when they fall outside
            ' every recorded period.
            If flag Then
                'Entsprechendes Lable finden
                For i = 0 To LabelListOfCalenderDays.Count - 1
                    If CDate(LabelListOfCalenderDays(i).Tag) = d Then
                        LabelListOfCalenderDays(i).BackColor = Color.FromArgb(255, 255, 192, 192)
                        Exit For
                    End If
                Next
            End If
        Next
    End Sub
End Class
