Imports System.Reflection

''' <summary>
''' The mended joins of the program's own code and the parts that nothing started: work items
''' and their schedule tasks, remark categories, the schedule editor's calendars, the progress
''' chart, the demo limit of the work-performed CSV, and the BauSIM start's export and section
''' analysis. Each runs on a project made for the test.
''' </summary>
Public Class JoinTests

    Private Shared ReadOnly Day1 As New Date(2026, 3, 2)

    Private Shared Function Task(uid As Integer, nr As Integer, name As String, von As Date, before As String, after As String) As BauablaufVorgangeStruktur
        Return New BauablaufVorgangeStruktur With {.UID = uid, .PSPNr = nr.ToString, .Name = name, .nr1 = nr, .Dauer = "5",
            .Anfang = von, .Ende = von.AddDays(4), .VorgangerUID = before, .NachfolgerUID = after, .KalenderName = "Standard"}
    End Function

    Private Shared Function Work(text As String, tasks As String) As BauleistungStruktur
        Return New BauleistungStruktur With {.Baufirma = "Bau GmbH", .Leistungstext = text, .BAPVorgang = tasks, .Vertrag = True}
    End Function

    ''' <summary>
    ''' A project with the tasks 12 "Erdarbeiten" -> 13 "Fundamente" -> 14 "Mauerwerk" (saved as the
    ''' schedule editor saves them), one report a day from Day1 with a work item on task 12 (on 13 from the third),
    ''' and an obstruction "Frost" linked to the first report and both tasks; then opened again.
    ''' </summary>
    Private Shared Function MakeSite(reports As Integer) As String
        Dim file As String = CreateProject()
        OpenProject(file)
        Dim bap As BauablaufplanStruktur = DataBaseCenter.GetBauablauf()
        DataBaseCenter.GetBauablaufplanKalender(bap)
        bap.AnzahlVorgange = 3
        ReDim bap.Vorgange(3)
        bap.Vorgange(1) = Task(12, 1, "Erdarbeiten", Day1, "", "13")
        bap.Vorgange(2) = Task(13, 2, "Fundamente", Day1.AddDays(7), "12", "14")
        bap.Vorgange(3) = Task(14, 3, "Mauerwerk", Day1.AddDays(14), "13", "")
        DataBaseCenter.SaveBAPToDB(bap)
        CentralDataStore.LoadBauablaufplan()

        Dim firstId As Integer
        For i As Integer = 0 To reports - 1
            Dim id As Integer = DataBaseCenter.CreateNewBTB(Day1.AddDays(i))
            If i = 0 Then firstId = id
            DataBaseCenter.SaveLeistungToBTB(id, Work("Leistung " & i, If(i < 2, "12", "13")), -1)
        Next

        Dim bha As BehinderungenBasisStruktur = DataBaseCenter.SaveBehinderung(New BehinderungenBasisStruktur With {
            .ID = -1, .Typ = "Behinderung", .BezKurz = "Frost", .Datum = Day1, .Anfang = Day1, .Ende = Day1.AddDays(1)})
        DataBaseCenter.SaveOrRemoveBTBBHALink(firstId, bha.Nr, True)
        DataBaseCenter.SaveBHABAP("12;13", bha.Nr.ToString)
        OpenProject(file)
        Return file
    End Function

    <Fact>
    Public Sub WorkItemsStandOnTheirScheduleTasks()
        MakeSite(3)
        ' The report's work item finds its task by the task's UID.
        Dim work As BauleistungStruktur = DataBaseCenter.LoadBauleistungForBTB(Bautagesberichte.BTB(1).ID)(1)
        Assert.Equal(1, work.BAP.AnzahlVorgange)
        Assert.Equal("Erdarbeiten", work.BAP.Vorgange(1).Name)

        ' The evaluation page's progress chart shows one point per work item on a task.
        Dim chart As Global.Qualevo.dlg_BAP = Global.Qualevo.My.MyProject.Forms.dlg_BAP
        Dim open As MethodInfo = GetType(MainWindow).GetMethod("Button_Ausw_BAP_Click", BindingFlags.Instance Or BindingFlags.NonPublic)
        open.Invoke(Main, {Nothing, EventArgs.Empty})
        Application.DoEvents()
        Try
            Assert.True(chart.Visible)
            Assert.Equal(3, chart.Chart_BAP.Series("Lst").Points.Count)
        Finally
            chart.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RemarkOfAnObstructionCategoryFlagsTheReport()
        MakeSite(2)
        DataBaseCenter.StoreRemarksIntern("remarks_kat", "Störung", "", True)
        CentralDataStore.LoadBTBOptions()
        Dim kat As RemarksInternKatStruktur = OptionsBTB.RemarksIntern.RemarksList.First(Function(k) k.Kat = "Störung")
        Dim other As RemarksInternKatStruktur = OptionsBTB.RemarksIntern.RemarksList.First(Function(k) k.Kat = "Abnahme")
        DataBaseCenter.SaveRemarkInternToBTB(Bautagesberichte.BTB(1).ID, New RemarksInternStruktur With {.RefKat = kat.ID, .Text = "Kran steht"}, "remarks", -1)
        DataBaseCenter.SaveRemarkInternToBTB(Bautagesberichte.BTB(2).ID, New RemarksInternStruktur With {.RefKat = other.ID, .Text = "Abnahme Sohle"}, "remarks", -1)

        Assert.True(DataBaseCenter.LoadBTB(Bautagesberichte.BTB(1).ID, 1).FlagBehinderungBTB)
        Assert.False(DataBaseCenter.LoadBTB(Bautagesberichte.BTB(2).ID, 2).FlagBehinderungBTB)
    End Sub

    <Fact>
    Public Sub ScheduleEditorListsTheProjectCalendars()
        MakeSite(1)
        Dim editor As Global.Qualevo.dlg_BAPEditor = Global.Qualevo.My.MyProject.Forms.dlg_BAPEditor
        dlg_BAPEditor.Init()
        Try
            Dim names As String() = editor.ComboBox_ShownCalender.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray()
            Assert.Equal(CentralDataStore.Bauablauf.AnzahlKalender, names.Length)
            Assert.Contains("Standard", names)
            Assert.Equal(names(0), editor.ComboBox_ShownCalender.Text)
        Finally
            editor.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WorkPerformedCsvStopsAfterTheDemoRowsInDemoMode()
        Dim site As String = MakeSite(20)
        ' An item on a task that is no longer in the schedule, which the grid marks red.
        DataBaseCenter.SaveLeistungToBTB(Bautagesberichte.BTB(1).ID, Work("Leistung alt", "99"), -1)
        OpenProject(site)
        CentralDataStore.SoftwareStatus.DemoRun = True
        CentralDataStore.SoftwareStatus.DemoText = " DEMO - VERSION"
        Dim csv As String = Path.Combine(NewTempFolder(), "leistungen.csv")
        Dim dlg As Global.Qualevo.dlg_AuswBauleistung = Global.Qualevo.My.MyProject.Forms.dlg_AuswBauleistung
        dlg_AuswBauleistung.Init(Bautagesberichte, Behinderungen)
        Try
            Application.DoEvents()
            Assert.Equal(21, dlg.DataGridView_Abschnitte.Rows.Count)
            Dim export As MethodInfo = GetType(dlg_AuswBauleistung).GetMethod("ExportToCSV", BindingFlags.Instance Or BindingFlags.NonPublic)
            AnswerDialogs(DialogResult.OK, Sub() export.Invoke(dlg, Nothing), dlg.SaveFileDialog_CSV, csv)
        Finally
            dlg.Close()
        End Try
        Dim lines As String() = File.ReadAllLines(csv, Text.Encoding.Default)
        ' Header, 17 rows, then the demo line.
        Assert.Equal(19, lines.Length)
        Assert.StartsWith("UID;BTB-Nr.;Datum;Firma;Bauleistung;", lines(0))
        Assert.Contains(lines, Function(l) l.Contains(";Leistung alt;99;;"))
        Assert.Equal(" DEMO - VERSION", lines(18))
    End Sub

    <Fact>
    Public Sub BauSimExportWritesOneRowPerLinkedTask()
        MakeSite(2)
        Dim csv As String = Path.Combine(NewTempFolder(), "bausim.csv")
        Dim export As MethodInfo = GetType(MainWindow).GetMethod("Button_BHAExportBauSim_Click", BindingFlags.Instance Or BindingFlags.NonPublic)
        AnswerDialogs(DialogResult.OK, Sub() export.Invoke(Main, {Nothing, EventArgs.Empty}), Main.SaveFileDialog_CSV, csv)

        Dim lines As String() = File.ReadAllLines(csv, Text.Encoding.Default)
        Assert.Equal(3, lines.Length)
        Assert.Equal("ref;name;von;bis;typ;bem;lst;ml;storid", lines(0))
        Assert.Equal("12;Erdarbeiten;" & CStr(Day1) & ";" & CStr(Day1.AddDays(1)) & ";BHA - Frost;Frost;0;0;1", lines(1))
        Assert.StartsWith("13;Fundamente;", lines(2))
    End Sub

    <Fact>
    Public Sub SectionAnalysisForBauSimCoversTheWorkOnTasks()
        MakeSite(4)
        Dim sections As dlg_AnalyseAbschnitte.Abschnitte_Struktur = dlg_AnalyseAbschnitte.InitFromBauSim()
        Try
            Assert.True(sections.AnzahlAbschnitte >= 1)
            ' The first section starts with the first report whose work stands on a task, the last
            ' ends with the last one.
            Assert.Equal(Day1, sections.Abschnitt(1).Anfang)
            Assert.Equal(Day1.AddDays(3), sections.Abschnitt(sections.AnzahlAbschnitte).Ende)
        Finally
            dlg_AnalyseAbschnitte.RemoteClose()
        End Try
    End Sub

    <Fact>
    Public Sub SectionAnalysisStartsAndEndsEachSectionOnTheDaysItsObstructionsChange()
        Dim file As String = MakeSite(0)
        ' Work on task 12 on day 0 and on 13 on days 3 and 4; "Frost" on 12 on day 0, "Regen" on 13,
        ' whose work starts with it, on day 3. Both count in the analysis ("bauzeitneutral").
        For d = 0 To 4
            Dim id As Integer = DataBaseCenter.CreateNewBTB(Day1.AddDays(d))
            If d <> 1 And d <> 2 Then DataBaseCenter.SaveLeistungToBTB(id, Work("Leistung " & d, If(d = 0, "12", "13")), -1)
        Next
        For Each table In {"behinderungen_daten", "behinderungen_vorgang", "behinderungen_btb"}
            DataBaseCenter.ExecuteSQLString("delete from " & table)
        Next
        For Each s In {Tuple.Create("Frost", 0, "12"), Tuple.Create("Regen", 3, "13")}
            Dim bha As BehinderungenBasisStruktur = DataBaseCenter.SaveBehinderung(New BehinderungenBasisStruktur With {
                .ID = -1, .Typ = "Behinderung", .BezKurz = s.Item1, .Datum = Day1.AddDays(s.Item2), .Anfang = Day1.AddDays(s.Item2), .Ende = Day1.AddDays(s.Item2)})
            DataBaseCenter.SaveBHABAP(s.Item3, bha.Nr.ToString)
        Next
        DataBaseCenter.ExecuteSQLString("update behinderungen_daten set bauzeitneutral=True")
        OpenProject(file)

        Dim sections As dlg_AnalyseAbschnitte.Abschnitte_Struktur = dlg_AnalyseAbschnitte.InitFromBauSim()
        Try
            ' Days 1 and 2, with nothing running, are left out; "Regen" starts on day 3 and the last
            ' day is a section of its own.
            Assert.Equal({"0-0 (1) BAS: Frost", "3-3 (1) BAS: Regen", "4-4 (1) Vrg: Fundamente"},
                         sections.Abschnitt.Skip(1).Select(Function(a) (a.Anfang - Day1).Days & "-" & (a.Ende - Day1).Days & " " & a.Name))
        Finally
            dlg_AnalyseAbschnitte.RemoteClose()
        End Try
    End Sub

    <Fact>
    Public Sub SectionAnalysisForBauSimTakesAnObstructionOnTheLastTask()
        Dim file As String = MakeSite(4)
        ' "Frost" also on 14 "Mauerwerk", which has no successor.
        DataBaseCenter.SaveBHABAP("12;13;14", CStr(Behinderungen.BehinderungenDaten(1).Nr))
        OpenProject(file)
        Dim sections As dlg_AnalyseAbschnitte.Abschnitte_Struktur = dlg_AnalyseAbschnitte.InitFromBauSim()
        Try
            Assert.True(sections.AnzahlAbschnitte >= 1)
            Assert.Equal(Day1, sections.Abschnitt(1).Anfang)
        Finally
            dlg_AnalyseAbschnitte.RemoteClose()
        End Try
    End Sub

End Class
