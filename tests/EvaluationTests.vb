Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' Exit and reopen (J1, J4), project data (J5), the serial check in the info dialog (J6) and the
''' evaluations of personnel, equipment, photos and entries (J31 to J34), each through the call its
''' menu button makes, on a project with ten daily reports made by the program's save functions; the
''' work-performed evaluation and the schedule chart on a project with a schedule.
''' </summary>
Public Class EvaluationTests

    ''' <summary>
    ''' The full key with its hive name, in the form Registry.GetValue expects. The tests delete the
    ''' "SOFTWARE\Qualevo" subtree around it.
    ''' </summary>
    Private Const DataKey As String = "HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data"
    ''' <summary>
    ''' The date of the first report. The reports that follow are Day1 plus 0, 1, 2 and so on.
    ''' </summary>
    Private Shared ReadOnly Day1 As New Date(2024, 3, 4)

    ''' <summary>
    ''' Polls up to 200 times, 20 ms apart (about 4 s), and pumps messages between checks so the
    ''' form can fill its grid. It does not fail on timeout, so the assertion after it reports the
    ''' error.
    ''' </summary>
    Private Shared Sub WaitFor(done As Func(Of Boolean))
        For i = 1 To 200
            If done() Then Exit For
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
    End Sub

    ''' <summary>
    ''' A depth-first search that returns the first node with the exact text, parents before
    ''' children, or Nothing. Callers set .Checked on the result directly, so a missing node ends in
    ''' a NullReferenceException.
    ''' </summary>
    Private Shared Function FindNode(nodes As TreeNodeCollection, text As String) As TreeNode
        For Each n As TreeNode In nodes
            If n.Text = text Then Return n
            Dim found = FindNode(n.Nodes, text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Calls a private instance event handler by name, as the control's event would. A wrong name
    ''' makes GetMethod return Nothing and the call throw.
    ''' </summary>
    Private Shared Sub Invoke(target As Object, handler As String, ParamArray args As Object())
        target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Sub

    ''' <summary>
    ''' Runs act on the chart dialog once its Shown handler has drawn the chart (a handler added
    ''' later runs after it), then closes it; open is the click that opens the dialog.
    ''' </summary>
    Private Shared Sub WhenDrawn(act As Action(Of dlg_AuswRessGrafik), open As Action)
        ' The default instance is fetched before the click, so that the handler is attached to the
        ' same object the click will show.
        Dim g As dlg_AuswRessGrafik = Global.Qualevo.My.MyProject.Forms.dlg_AuswRessGrafik
        ' The action runs inside Shown, and the Close button then ends the modal dialog so that
        ' open() returns.
        Dim drawn As EventHandler = Sub()
                                        act(g)
                                        g.Button_Close.PerformClick()
                                    End Sub
        AddHandler g.Shown, drawn
        Try
            open()
        Finally
            ' Removed in Finally, so a later showing of the same default instance does not run
            ' this action again.
            RemoveHandler g.Shown, drawn
        End Try
    End Sub

    ''' <summary>
    ''' Disposes closed modal dialogs (default instances): the next test gets fresh ones, and no
    ''' owned form is left to Mono's finalizer at process exit, which lays out the owner after its
    ''' fonts are gone and aborts the process.
    ''' </summary>
    Private Shared Sub DisposeDialogs(ParamArray forms As Form())
        For Each f In forms
            ' Closing a dialog shown with ShowDialog does not dispose it, so each one is disposed
            ' here.
            f.Dispose()
        Next
    End Sub

    ''' <summary>A left click on a grid cell as the mouse gives it: down, up, click.</summary>
    Private Shared Sub ClickCell(g As DataGridView, col As Integer, row As Integer)
        ' The centre of the cell's displayed rectangle is where the simulated mouse acts. The row
        ' must be on screen for the rectangle to be non-empty.
        Dim r As Rectangle = g.GetCellDisplayRectangle(col, row, False)
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        ' These handlers are protected, so they are reached by reflection. Down, up and click go
        ' in that order, as from a real mouse, and a checkbox cell reacts only to the whole
        ' sequence.
        For Each name In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            GetType(DataGridView).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g, {args})
        Next
    End Sub

    ''' <summary>
    ''' The demo start, then a project with ten daily reports from Day1: each with the bricklayer
    ''' Müller (3 to 5) and the foreman Schmidt, a crane and two excavators, a work item, an entry and
    ''' an internal note; the first three with a photo of their work item.
    ''' </summary>
    Private Shared Function MakeSite() As String
        ' The status check runs first with its messages answered OK. Demo mode matters later,
        ' because the personnel and equipment CSV exports stop after 17 rows.
        AnswerDialogs(DialogResult.OK, Sub() SoftwareStatus.SetStatus())
        Assert.True(CentralDataStore.SoftwareStatus.DemoRun)
        Dim file As String = CreateProject()
        OpenProject(file)
        DataBaseCenter.SaveNewPers("Rohbau GmbH", "Maurer", "Müller", "Eigen", True, 1)
        DataBaseCenter.SaveNewPers("Rohbau GmbH", "Polier", "Schmidt", "Eigen", True, 2)
        DataBaseCenter.SaveNewGer("Hebezeug", "Kran", "LTM 1050", True, 1)
        DataBaseCenter.SaveNewGer("Erdbau", "Bagger", "CAT 320", True, 2)
        ' The ids are read back by name in array order, so pers(0) is Müller and pers(1) is
        ' Schmidt. ger(0) is the crane and ger(1) the excavator.
        Dim pers = {"Müller", "Schmidt"}.Select(Function(n) CInt(QueryScalar(file, "select id from ressourcen_personal where pers_name='" & n & "'"))).ToArray()
        Dim ger = {"LTM 1050", "CAT 320"}.Select(Function(n) CInt(QueryScalar(file, "select id from ressourcen_gerat where typ_bez='" & n & "'"))).ToArray()
        ' A blank 640 x 480 JPEG beside the project file. Its size is what the zoom test later
        ' finds in the status bar.
        Dim pic As String = Path.Combine(Path.GetDirectoryName(file), "baustelle.jpg")
        Using bmp As New Bitmap(640, 480)
            bmp.Save(pic, Imaging.ImageFormat.Jpeg)
        End Using
        ' d runs from 0 to 9, which makes ten reports on ten consecutive days.
        For d = 0 To 9
            Dim id As Integer = DataBaseCenter.CreateNewBTB(Day1.AddDays(d))
            ' Müller's count cycles 3, 4, 5 (d=1 gives 3 + 1 = 4), and the total is 8 hours times
            ' that count, so d=1 gives "32".
            DataBaseCenter.SavePersToBTB(id, New PersonalStruktur With {.id = pers(0), .Count = 3 + d Mod 3, .ZeitVon = "07:00", .ZeitBis = "16:00", .ZeitPause = "01:00", .ZeitDauer = "8", .ZeitDauerTTL = CStr(8 * (3 + d Mod 3))}, -1)
            DataBaseCenter.SavePersToBTB(id, New PersonalStruktur With {.id = pers(1), .Count = 1, .ZeitVon = "07:00", .ZeitBis = "17:00", .ZeitPause = "01:00", .ZeitDauer = "9", .ZeitDauerTTL = "9"}, -1)
            DataBaseCenter.SaveGerToBTB(id, New GerateStruktur With {.id = ger(0), .Count = 1, .ZeitVon = "07:00", .ZeitBis = "12:00", .ZeitPause = "00:00", .ZeitDauer = "5", .ZeitDauerTTL = "5"}, -1)
            ' Two excavators at 7 hours each make a total of "14".
            DataBaseCenter.SaveGerToBTB(id, New GerateStruktur With {.id = ger(1), .Count = 2, .ZeitVon = "08:00", .ZeitBis = "15:00", .ZeitPause = "00:00", .ZeitDauer = "7", .ZeitDauerTTL = "14"}, -1)
            ' Report d+1 carries "Schalung Wand Achse d", so the second report's item is "Schalung
            ' Wand Achse 1". The photo filter test picks that one.
            DataBaseCenter.SaveLeistungToBTB(id, New BauleistungStruktur With {.Baufirma = "Rohbau GmbH", .Leistungstext = "Schalung Wand Achse " & d, .BAPVorgang = "", .Vertrag = True}, -1)
            ' RefKat cycles 1, 2, 3, so the ten entries split 4, 3 and 3 over those values. The
            ' semicolon in the text appears as a comma in the entries CSV.
            DataBaseCenter.SaveRemarkInternToBTB(id, New RemarksInternStruktur With {.RefKat = 1 + d Mod 3, .Text = "Bemerkung Tag " & (d + 1) & "; Sohle"}, "remarks", -1)
            ' RefKat of the internal notes alternates between 1 and 2.
            DataBaseCenter.SaveRemarkInternToBTB(id, New RemarksInternStruktur With {.RefKat = 1 + d Mod 2, .Text = "Intern Tag " & (d + 1)}, "Intern", -1)
            If d < 3 Then
                ' Only the first three reports get a photo, so the photo evaluation shows 3 rows.
                DataBaseCenter.SaveImageinDB(CentralOperations.GetResizedImagesByFileName(pic, id, 1))
                ' The photo's work item, as the photo attributes dialog links it.
                DataBaseCenter.ExecuteSQLString("insert into bilder_ref (ref_bild,typ,ref_typ) Values(" & QueryScalar(file, "select max(id) from bilder").ToString & ",2," & QueryScalar(file, "select id from leistungen_ref where ref_btb=" & id).ToString & ")")
            End If
        Next
        ' Opened again, as after the resource pool and the reports were entered.
        OpenProject(file)
        ' The reopened project file, which the tests query directly.
        Return file
    End Function

    ''' <summary>
    ''' A project with the linked tasks 1 "Erdarbeiten" -> 2 "Fundamente" -> 3 "Mauerwerk" -> 4 "Dach",
    ''' four reports from Day1 with one work item each, on the tasks "1", "2", "2;3" and "4", and the
    ''' obstruction "Frost" on tasks 2 and 3, saved after another one was deleted: its ID (2) is not its Nr (1).
    ''' </summary>
    Private Shared Function MakeScheduleSite() As String
        Dim file As String = CreateProject()
        OpenProject(file)
        ' The stored plan and its calendar are loaded first, so the saved plan keeps everything
        ' but the tasks set here.
        Dim bap As BauablaufplanStruktur = DataBaseCenter.GetBauablauf()
        DataBaseCenter.GetBauablaufplanKalender(bap)
        Dim names = {"Erdarbeiten", "Fundamente", "Mauerwerk", "Dach"}
        bap.AnzahlVorgange = 4
        ' ReDim to 4 gives indices 0 to 4. The tasks fill 1 to 4 and index 0 stays empty.
        ReDim bap.Vorgange(4)
        For t = 1 To 4
            ' Each task starts a week after the previous one and ends four days after its start.
            ' Task 1 runs from Day1 to Day1+4, task 2 from Day1+7 to Day1+11.
            bap.Vorgange(t) = New BauablaufVorgangeStruktur With {.UID = t, .PSPNr = t.ToString, .Name = names(t - 1), .nr1 = t, .Dauer = "5", .Anfang = Day1.AddDays(7 * t - 7),
                .Ende = Day1.AddDays(7 * t - 3), .VorgangerUID = If(t > 1, CStr(t - 1), ""), .NachfolgerUID = If(t < 4, CStr(t + 1), ""), .KalenderName = "Standard"}
        Next
        DataBaseCenter.SaveBAPToDB(bap)
        ' "2;3" is one item on two tasks, joined by a semicolon.
        Dim tasks = {"1", "2", "2;3", "4"}
        For d = 0 To 3
            Dim id As Integer = DataBaseCenter.CreateNewBTB(Day1.AddDays(d))
            DataBaseCenter.SaveLeistungToBTB(id, New BauleistungStruktur With {.Baufirma = "Rohbau GmbH", .Leistungstext = "Leistung " & tasks(d), .BAPVorgang = tasks(d), .Vertrag = True}, -1)
        Next
        ' The throwaway obstruction takes the first ID before it is deleted. The lookups by Nr 1
        ' below would therefore fail if the code went by ID.
        DataBaseCenter.DeleteBHA(DataBaseCenter.SaveBehinderung(New BehinderungenBasisStruktur With {.ID = -1, .Typ = "Behinderung", .BezKurz = "Alt"}))
        Dim bha As BehinderungenBasisStruktur = DataBaseCenter.SaveBehinderung(New BehinderungenBasisStruktur With {
            .ID = -1, .Typ = "Behinderung", .BezKurz = "Frost", .Datum = Day1, .Anfang = Day1, .Ende = Day1.AddDays(1)})
        ' The link to tasks 2 and 3 is stored under the obstruction's Nr, not its ID.
        DataBaseCenter.SaveBHABAP("2;3", bha.Nr.ToString)
        ' Reopened so that the stored plan, items and obstruction are what the dialogs load.
        OpenProject(file)
        Return file
    End Function

    <Fact>
    Public Sub ExitStoresTheLastProjectAndDeletesPdfAndJpgInTheProgramFolder()
        ' The false argument makes the delete a no-op when the key is missing, so the test starts
        ' with no stored project.
        Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\Qualevo", False)
        Dim file As String = CreateProject()
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        ' The .txt file is the control: only the .pdf and .jpg files are expected to be removed on
        ' exit.
        For Each name In {"rest.pdf", "rest.jpg", "rest.txt"}
            IO.File.WriteAllText(Path.Combine(dir, name), "x")
        Next
        Try
            ' The main window is shown with any start-up messages answered OK.
            AnswerDialogs(DialogResult.OK, Sub() Main.Show())
            OpenProject(file)
            CentralDataStore.ProjectData.ProjectName = "Neubau Halle 7"
            ' The name is saved into the project, so exit can write it to the registry.
            DataBaseCenter.SaveProjectOptions()
            Dim printDir As String = NewTempFolder()
            CentralDataStore.ProjectData.PrintPath = printDir

            ' "Beenden"
            Invoke(Main, "BeendenToolStripMenuItem_Click", Nothing, EventArgs.Empty)

            ' dir2 holds the path of the last project file.
            Assert.Equal(file, Registry.GetValue(DataKey, "dir2", Nothing))
            Assert.Equal("Neubau Halle 7", Registry.GetValue(DataKey, "project", Nothing))
            Assert.Equal(printDir, Registry.GetValue(DataKey, "printpath", Nothing))
            ' Already on disk: Mono's registry otherwise saves a changed key only seconds later or
            ' at process exit.
            Assert.Contains(file, IO.File.ReadAllText(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), ".mono/registry/CurrentUser/software/qualevo/data/values.xml")))
            Assert.False(IO.File.Exists(Path.Combine(dir, "rest.pdf")))
            Assert.False(IO.File.Exists(Path.Combine(dir, "rest.jpg")))
            ' Files other than PDF and JPG in the program folder survive the exit.
            Assert.True(IO.File.Exists(Path.Combine(dir, "rest.txt")))
        Finally
            ' The test removes its surviving control file itself.
            IO.File.Delete(Path.Combine(dir, "rest.txt"))
            Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\Qualevo", False)
        End Try
    End Sub

    <Fact>
    Public Sub StartOffersTheLastProjectAndOpensItOnYes()
        Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\Qualevo", False)
        Dim last As String = CreateProject()
        ' The remembered project gets one report, so a report count of 1 after start shows that
        ' this file was loaded.
        OpenProject(last)
        DataBaseCenter.CreateNewBTB(Day1)
        ' Another project is open when the program stops; the registry names the last one.
        OpenProject(CreateProject())
        ' Written directly, as an earlier exit would have left it, with a project name different
        ' from the file name.
        RegistryOperations.WriteLastProjectFilePathToRegistry(New RegistryOperations.ProjectRegistryData With {.ProjectFilePath = last, .ProjectName = "Halle 7"})
        Try
            ' Every message during start is answered Yes, and their texts are collected to find
            ' the "load last project" question.
            Dim seen = AnswerDialogs(DialogResult.Yes, Sub() Main.Show())

            Assert.Contains(seen, Function(m) m.StartsWith("Letztes Projekt laden?") AndAlso m.Contains("Halle 7") AndAlso m.Contains(last))
            Assert.Equal(last, CentralDataStore.ProjectData.FilePath)
            Assert.Equal(1, CentralDataStore.Bautagesberichte.AnzahlBTB)
        Finally
            Main.Close()
            Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\Qualevo", False)
        End Try
    End Sub

    <Fact>
    Public Sub ProjectDataAndLogoAreSavedAndShownAtTheNextOpen()
        Dim file As String = CreateProject()
        OpenProject(file)
        ' A 300-pixel-wide PNG. After reopening, its width shows that the stored logo was read
        ' back.
        Dim logo As String = Path.Combine(NewTempFolder(), "logo.png")
        Using bmp As New Bitmap(300, 100)
            bmp.Save(logo, Imaging.ImageFormat.Png)
        End Using

        ' The action runs as soon as the dialog is shown, because there is nothing it must wait
        ' for.
        Dim tm = WhenShown(Of dlg_OptionsProject)(Function(f) True,
                                                Sub(f)
                                                    f.TextBox_ProjektName.Text = "Neubau Halle 7"
                                                    f.TextBox_AG.Text = "Stadt Musterhausen"
                                                    f.TextBox_AN.Text = "Rohbau GmbH"
                                                    f.TextBox_Projektnummer.Text = "P-2024-07"
                                                    ' An empty folder, so that Mono's dialog makes no thumbnails (see the photo test).
                                                    f.OpenFileDialog_Fotos.InitialDirectory = NewTempFolder()
                                                    ' The file dialog opened by "add logo" is answered
                                                    ' with the logo path.
                                                    AnswerDialogs(DialogResult.OK, Sub() f.Button_AddLogo.PerformClick(), f.OpenFileDialog_Fotos, logo)
                                                    f.Button_Apply.PerformClick()
                                                End Sub)
        dlg_OptionsProject.Init()
        tm.Dispose()
        ' Disposed so the next test gets a fresh default instance of the dialog.
        DisposeDialogs(Global.Qualevo.My.MyProject.Forms.dlg_OptionsProject)
        ' Reopening makes the assertions read the values as loaded from the project file, not as
        ' left in memory.
        OpenProject(file)

        Assert.Equal("Neubau Halle 7", Main.ToolStripStatusLabel_ProjektName.Text)
        Assert.Equal("Stadt Musterhausen", CentralDataStore.ProjectData.AG)
        Assert.Equal("Rohbau GmbH", CentralDataStore.ProjectData.AN)
        Assert.Equal("P-2024-07", CStr(QueryScalar(file, "select projektnummer from projekt")))
        Assert.Equal(300, CentralDataStore.ProjectData.Logo.Width)

        ' A project without project data, opened next, shows none of them.
        OpenProject(CreateProject())
        ' Opening a project that has no project data clears the values of the previous one.
        Assert.Equal("", Main.ToolStripStatusLabel_ProjektName.Text)
        Assert.Equal("", CentralDataStore.ProjectData.AG)
    End Sub

    <Fact>
    Public Sub InfoRefusesAnInvalidSerialAndKeepsTheStoredOne()
        Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\Qualevo", False)
        ' The status check runs first, so the info dialog starts from the serial stored in the
        ' registry.
        AnswerDialogs(DialogResult.OK, Sub() SoftwareStatus.SetStatus())
        ' Filled inside the timer action and read after Init has returned.
        Dim seen As List(Of String) = Nothing
        Dim shown As String = Nothing
        Dim tm = WhenShown(Of dlg_Info)(Function(f) True,
                                      Sub(f)
                                          f.Button_ChangeSerialNumber.PerformClick()
                                          ' A four-digit value, which the Apply check rejects.
                                          f.TextBox_SerialNumber.Text = "1234"
                                          seen = AnswerDialogs(DialogResult.OK, Sub() f.Button_Apply.PerformClick())
                                          ' Read after the rejection, to see which serial the box
                                          ' shows again.
                                          shown = f.TextBox_SerialNumber.Text
                                          f.Close()
                                      End Sub)
        dlg_Info.Init()
        tm.Dispose()
        DisposeDialogs(Global.Qualevo.My.MyProject.Forms.dlg_Info)

        Assert.Contains(seen, Function(m) m.Contains("Ungültige Seriennummer!"))
        Assert.Equal("0000-0000-0000-0000", shown)
        ' The registry keeps the same value the box shows, so the rejected serial was not stored.
        Assert.Equal("0000-0000-0000-0000", Registry.GetValue(DataKey, "sn", Nothing))
    End Sub

    <Fact>
    Public Sub PersonnelEvaluationFiltersChartsAndExportsTheDemoLimitedCsv()
        MakeSite()
        dlg_AuswPersonal.Init(CentralDataStore.Bautagesberichte, CentralDataStore.Behinderungen)
        Dim Ausw As dlg_AuswPersonal = Global.Qualevo.My.MyProject.Forms.dlg_AuswPersonal
        Dim grid As DataGridView = Ausw.DataGridView_Pers
        Try
            ' 20 rows: ten reports times two persons.
            WaitFor(Function() grid.Rows.Count = 20)
            Assert.Equal(20, grid.Rows.Count)

            ' "Filter": only the foreman.
            Dim tm = WhenShown(Of dlg_AuswRessourcenFilter)(Function(f) f.TreeView_Ressourcen.Nodes.Count > 0,
                                                          Sub(f)
                                                              FindNode(f.TreeView_Ressourcen.Nodes, "Schmidt").Checked = True
                                                              f.Button_Apply.PerformClick()
                                                          End Sub)
            Ausw.Button_Filter.PerformClick()
            tm.Dispose()
            ' Only Schmidt's rows remain, one per report.
            Assert.Equal(10, grid.Rows.Count)
            Assert.All(grid.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal("Schmidt", CStr(r.Cells("Name").Value)))

            ' "Grafik": one series per person and the daily sum.
            Dim series As String() = Nothing
            Dim points As Integer
            WhenDrawn(Sub(f)
                          series = f.Chart_Ress.Series.Select(Function(s) s.Name).ToArray()
                          points = f.Chart_Ress.Series("Kumulativ").Points.Count
                      End Sub, AddressOf Ausw.Button_Grafik.PerformClick)
            ' A person's series is named firm-qualification-name, next to the cumulative series.
            Assert.Equal({"Rohbau GmbH-Polier-Schmidt", "Kumulativ"}, series)
            ' The cumulative series has one point per report day.
            Assert.Equal(10, points)

            ' The filter dialog closed without "Übernehmen" lifts the filter; the CSV then stops
            ' after 17 rows in demo mode.
            tm = WhenShown(Of dlg_AuswRessourcenFilter)(Function(f) True, Sub(f) f.Button_Close.PerformClick())
            Ausw.Button_Filter.PerformClick()
            tm.Dispose()
            Dim csv As String = Path.Combine(NewTempFolder(), "personal.csv")
            ' The save dialog is answered with the CSV path.
            AnswerDialogs(DialogResult.OK, Sub() Ausw.Button_ExportCSV.PerformClick(), Ausw.SaveFileDialog_CSV, csv)
            Dim lines As String() = IO.File.ReadAllLines(csv, Text.Encoding.Default)
            ' Header, 17 data rows and the demo line make 19 lines.
            Assert.Equal(19, lines.Length)
            Assert.Equal("UID;BTB-Nr.;Datum;Firma;Qualifikation;Name;Anzahl;von;bis;AKh;BAS-Nr.;BAS;ML", lines(0))
            ' The second line of the file is Schmidt on the first report: 1 person, 07:00 to 17:00
            ' with an hour's break, which gives 9 hours. The schedule fields are empty.
            Assert.EndsWith(";Rohbau GmbH;Polier;Schmidt;1;07:00;17:00;9;;;", lines(2))
            Assert.Equal(" DEMO - VERSION", lines(18))

            ' The calendar selects the first row of the chosen day.
            Ausw.MonthCalendar_Calender.SetDate(Day1.AddDays(4))
            Assert.Equal(Day1.AddDays(4), CDate(grid.SelectedRows(0).Cells("Datum").Value))
        Finally
            Ausw.Close()
            ' Both dialogs are shared by the personnel and equipment tests, so they are disposed
            ' after each.
            DisposeDialogs(Global.Qualevo.My.MyProject.Forms.dlg_AuswRessourcenFilter, Global.Qualevo.My.MyProject.Forms.dlg_AuswRessGrafik)
        End Try
    End Sub

    <Fact>
    Public Sub EquipmentEvaluationFiltersExportsTheChartAndTheDemoLimitedCsv()
        MakeSite()
        dlg_AuswertungGerate.Init(CentralDataStore.Bautagesberichte, CentralDataStore.Behinderungen)
        Dim Ausw As dlg_AuswertungGerate = Global.Qualevo.My.MyProject.Forms.dlg_AuswertungGerate
        Dim grid As DataGridView = Ausw.DataGridView_Ger
        Try
            ' 20 rows: ten reports times two machines.
            WaitFor(Function() grid.Rows.Count = 20)
            Dim tm = WhenShown(Of dlg_AuswRessourcenFilter)(Function(f) f.TreeView_Ressourcen.Nodes.Count > 0,
                                                          Sub(f)
                                                              ' Ticking the group node "Hebezeug" keeps the crane,
                                                              ' which is its only machine.
                                                              FindNode(f.TreeView_Ressourcen.Nodes, "Hebezeug").Checked = True
                                                              f.Button_Apply.PerformClick()
                                                          End Sub)
            Ausw.Button_Filter.PerformClick()
            tm.Dispose()
            ' The crane's ten rows remain.
            Assert.Equal(10, grid.Rows.Count)

            ' "Grafik", "Linien", then "Export" as a JPG picture.
            Dim jpg As String = Path.Combine(NewTempFolder(), "geraete.jpg")
            Dim series As String() = Nothing
            WhenDrawn(Sub(f)
                          ' The series names are read after switching to lines.
                          f.Button_GraphAsLine.PerformClick()
                          series = f.Chart_Ress.Series.Select(Function(s) s.Name).ToArray()
                          ' The save dialog opens in the target folder, the one holding the JPEG.
                          f.SaveFileDialog_BMP.InitialDirectory = Path.GetDirectoryName(jpg)
                          AnswerDialogs(DialogResult.OK, Sub() f.Button_ExportBMP.PerformClick(), f.SaveFileDialog_BMP, jpg)
                      End Sub, AddressOf Ausw.Button_Grafik.PerformClick)
            Assert.Equal({"Hebezeug-Kran-LTM 1050", "Kumulativ"}, series)
            Using img = Image.FromFile(jpg)
                ' The file decodes as a JPEG, not merely one with a .jpg name.
                Assert.Equal(Imaging.ImageFormat.Jpeg, img.RawFormat)
            End Using

            tm = WhenShown(Of dlg_AuswRessourcenFilter)(Function(f) True, Sub(f) f.Button_Close.PerformClick())
            Ausw.Button_Filter.PerformClick()
            tm.Dispose()
            Dim csv As String = Path.Combine(NewTempFolder(), "geraete.csv")
            AnswerDialogs(DialogResult.OK, Sub() Ausw.Button_ExportCSV.PerformClick(), Ausw.SaveFileDialog_CSV, csv)
            Dim lines As String() = IO.File.ReadAllLines(csv, Text.Encoding.Default)
            ' The equipment export has the same demo limit: 1 + 17 + 1 lines.
            Assert.Equal(19, lines.Length)
            Assert.Equal("UID;BTB-Nr.;Datum;Firma;Bezeichnung;Typ;Anzahl;von;bis;Gh;BAS-Nr.;BAS;ML", lines(0))
            Assert.Equal(" DEMO - VERSION", lines(18))
        Finally
            Ausw.Close()
            DisposeDialogs(Global.Qualevo.My.MyProject.Forms.dlg_AuswRessourcenFilter, Global.Qualevo.My.MyProject.Forms.dlg_AuswRessGrafik)
        End Try
    End Sub

    <Fact>
    Public Sub PhotoEvaluationStoresThePrintFlagOfEachClickedPhoto()
        Dim file As String = MakeSite()
        dlg_AuswBilder.Init(CentralDataStore.Bautagesberichte, CentralDataStore.Behinderungen)
        Dim Ausw As dlg_AuswBilder = Global.Qualevo.My.MyProject.Forms.dlg_AuswBilder
        Dim grid As DataGridView = Ausw.DataGridView_Foto
        Try
            ' Three rows, one per photo of the first three reports.
            WaitFor(Function() grid.Rows.Count = 3)
            ' The column is found by name, so the clicks do not depend on its position.
            Dim col As Integer = grid.Columns("Drucken").Index
            ' Tick the first and the second photo, then untick the first one.
            ClickCell(grid, col, 0)
            ClickCell(grid, col, 1)
            ClickCell(grid, col, 0)

            Dim ids = {0, 1, 2}.Select(Function(r) CInt(grid.Rows(r).Cells("ID").Value)).ToArray()
            Assert.Equal({False, True, False}, {0, 1, 2}.Select(Function(r) CBool(grid.Rows(r).Cells(col).Value)).ToArray())
            ' The flag is stored as -1 for a ticked photo and 0 otherwise.
            Assert.Equal({0L, -1L, 0L}, ids.Select(Function(i) CLng(QueryScalar(file, "select print_global from bilder where id=" & i))).ToArray())
        Finally
            Ausw.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PhotoEvaluationZoomsAndSavesTheFilteredPhoto()
        Dim file As String = MakeSite()
        ' The first photo also names a work item that was deleted since.
        DataBaseCenter.ExecuteSQLString("insert into bilder_ref (ref_bild,typ,ref_typ) values(" & QueryScalar(file, "select min(id) from bilder").ToString & ",2,9999)")
        ' Reopened so the evaluation loads the dangling link as well.
        OpenProject(file)
        dlg_AuswBilder.Init(CentralDataStore.Bautagesberichte, CentralDataStore.Behinderungen)
        Dim Ausw As dlg_AuswBilder = Global.Qualevo.My.MyProject.Forms.dlg_AuswBilder
        Dim grid As DataGridView = Ausw.DataGridView_Foto
        Try
            WaitFor(Function() grid.Rows.Count = 3)
            ' Applied once without the date filter, the work items of all days stay to choose from.
            Dim tm = WhenShown(Of dlg_AuswBilderFilter)(Function(f) f.TreeView_Lst.Nodes.Count > 0, Sub(f) f.Button_Apply.PerformClick())
            Ausw.Button_Filter.PerformClick()
            tm.Dispose()
            Dim offered As Integer = 0
            ' The tree is cleared, so the next predicate waits until the dialog has refilled it
            ' rather than seeing the old nodes.
            Global.Qualevo.My.MyProject.Forms.dlg_AuswBilderFilter.TreeView_Lst.Nodes.Clear()
            tm = WhenShown(Of dlg_AuswBilderFilter)(Function(f) f.TreeView_Lst.Nodes.Count > 0,
                                                      Sub(f)
                                                          offered = f.TreeView_Lst.Nodes.Count
                                                          ' Ticking the node only when three items are offered
                                                          ' means a wrong count fails at the assertion, not in
                                                          ' the timer's lookup.
                                                          If offered = 3 Then FindNode(f.TreeView_Lst.Nodes, "Schalung Wand Achse 1").Checked = True
                                                          f.Button_Apply.PerformClick()
                                                      End Sub)
            Ausw.Button_Filter.PerformClick()
            tm.Dispose()
            Assert.Equal(3, offered)
            ' Only the second report's photo is linked to "Schalung Wand Achse 1".
            Assert.Equal(1, grid.Rows.Count)
            grid.Rows(0).Selected = True

            Ausw.Button_FotoZoom.PerformClick()
            Dim zoom As dlg_ZoomBild = Global.Qualevo.My.MyProject.Forms.dlg_ZoomBild
            Assert.True(zoom.Visible)
            ' The zoom window reports the stored picture's full 640 x 480 size.
            Assert.StartsWith("Größe: 640 x 480", zoom.ToolStripStatusLabel_Size.Text)
            zoom.Close()

            Dim jpg As String = Path.Combine(NewTempFolder(), "foto.jpg")
            AnswerDialogs(DialogResult.OK, Sub() Ausw.Button_SaveFoto.PerformClick(), Ausw.SaveFileDialogJPG, jpg)
            Using img = Image.FromFile(jpg)
                ' The saved photo keeps the full width, not a reduced one.
                Assert.Equal(640, img.Width)
                Assert.Equal(Imaging.ImageFormat.Jpeg, img.RawFormat)
            End Using
        Finally
            Ausw.Close()
            DisposeDialogs(Global.Qualevo.My.MyProject.Forms.dlg_AuswBilderFilter)
        End Try
    End Sub

    <Fact>
    Public Sub EntriesEvaluationFiltersAndExportsAllRowsWithoutDemoLimit()
        MakeSite()
        ' Row counts taken at each step inside the dialog, checked after Init returns.
        Dim counts As New List(Of Integer)
        Dim csv As String = Path.Combine(NewTempFolder(), "eintraege.csv")
        Dim seen As List(Of String) = Nothing
        ' The entries load in the dialog's Load handler; a handler added later runs after it.
        Dim loaded As Boolean = False
        ' The handler goes on the default instance, the one Init shows.
        AddHandler Global.Qualevo.My.MyProject.Forms.dlg_AuswertungEinträge.Load, Sub() loaded = True
        Dim tm = WhenShown(Of dlg_AuswertungEinträge)(Function(f) loaded,
                                                    Sub(f)
                                                        ' 20 rows: one entry and one internal note per
                                                        ' report.
                                                        counts.Add(f.DataGridView1.Rows.Count)
                                                        ' "Interne Einträge" unticked.
                                                        Invoke(f.CheckBox_Intern, "OnClick", EventArgs.Empty)
                                                        ' Without the internal notes, the ten entries
                                                        ' remain.
                                                        counts.Add(f.DataGridView1.Rows.Count)
                                                        ' "Filter": the category "Abnahme" only.
                                                        Dim tf = WhenShown(Of dlg_AuswertungEinträgeFilter)(Function(d) d.TreeView_Remarks.Nodes.Count > 0,
                                                                                                         Sub(d)
                                                                                                             FindNode(d.TreeView_Remarks.Nodes, "Abnahme").Checked = True
                                                                                                             d.Button_Apply.PerformClick()
                                                                                                         End Sub)
                                                        f.Button_Filter.PerformClick()
                                                        tf.Dispose()
                                                        ' Three entries fall in the chosen category.
                                                        counts.Add(f.DataGridView1.Rows.Count)
                                                        ' The filter without a category shows all entries again.
                                                        tf = WhenShown(Of dlg_AuswertungEinträgeFilter)(Function(d) d.TreeView_Remarks.Nodes.Count > 0,
                                                                                                     Sub(d)
                                                                                                         FindNode(d.TreeView_Remarks.Nodes, "Abnahme").Checked = False
                                                                                                         d.Button_Apply.PerformClick()
                                                                                                     End Sub)
                                                        f.Button_Filter.PerformClick()
                                                        tf.Dispose()
                                                        ' With no category ticked, all 20 rows come back,
                                                        ' internal notes included.
                                                        counts.Add(f.DataGridView1.Rows.Count)
                                                        seen = AnswerDialogs(DialogResult.OK, Sub() f.Button_ExportCSV.PerformClick(), f.SaveFileDialog_CSV, csv)
                                                        f.Close()
                                                    End Sub)
        ' Init blocks until the action closes the dialog.
        dlg_AuswertungEinträge.Init()
        tm.Dispose()
        ' Both the filter and the entries dialog are disposed, so later tests get fresh instances.
        DisposeDialogs(Global.Qualevo.My.MyProject.Forms.dlg_AuswertungEinträgeFilter, Global.Qualevo.My.MyProject.Forms.dlg_AuswertungEinträge)

        Assert.Equal({20, 10, 3, 20}, counts)
        Assert.Contains(seen, Function(m) m.Contains("Datei wurde unter") AndAlso m.Contains(csv))
        Dim lines As String() = IO.File.ReadAllLines(csv, Text.Encoding.Default)
        ' Header and all 20 entries: the entries export has no demo limit.
        Assert.Equal(21, lines.Length)
        Assert.Equal("BTB-Nr.;KW;Datum;Typ;Kategorie;Eintrag", lines(0))
        ' Each report gives its entry row, then its internal-note row, so lines(3) is the second
        ' report's entry. Its semicolon appears as a comma to keep the CSV fields apart.
        Assert.Equal("2;10;" & Day1.AddDays(1).ToShortDateString & ";Sonstige;Abnahme;Bemerkung Tag 2, Sohle", lines(3))
        Assert.Contains("Interne", lines(4))
    End Sub

    <Fact>
    Public Sub WorkPerformedTaskFilterKeepsTheItemOnSeveralTasks()
        MakeScheduleSite()
        dlg_AuswBauleistung.Init(CentralDataStore.Bautagesberichte, CentralDataStore.Behinderungen)
        Dim Ausw As dlg_AuswBauleistung = Global.Qualevo.My.MyProject.Forms.dlg_AuswBauleistung
        Dim grid As DataGridView = Ausw.DataGridView_Abschnitte
        Try
            ' Four rows: one item per report.
            WaitFor(Function() grid.Rows.Count = 4)
            Dim tm = WhenShown(Of dlg_AuswBauleistungFilter)(Function(f) f.TreeView_BAP.Nodes.Count = 4,
                                                          Sub(f)
                                                              ' Task nodes read as PSP number and name.
                                                              FindNode(f.TreeView_BAP.Nodes, "2 Fundamente").Checked = True
                                                              f.Button_Apply.PerformClick()
                                                          End Sub)
            Ausw.Button_Filter.PerformClick()
            tm.Dispose()
            ' The item on "2;3" is kept along with the item on "2", because it is tied to task 2
            ' as well.
            Assert.Equal({"Leistung 2", "Leistung 2;3"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Bauleistung").Value)))
        Finally
            Ausw.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WorkPerformedFirmAndTextFiltersMatchWholeNamesAndPlainWords()
        Dim file As String = MakeScheduleSite()
        ' A firm whose name is part of another's, with a bracket in its work text.
        DataBaseCenter.SaveLeistungToBTB(CentralDataStore.Bautagesberichte.BTB(1).ID, New BauleistungStruktur With {.Baufirma = "Rohbau", .Leistungstext = "Kran (Rohbau)", .BAPVorgang = "", .Vertrag = True}, -1)
        OpenProject(file)
        dlg_AuswBauleistung.Init(CentralDataStore.Bautagesberichte, CentralDataStore.Behinderungen)
        Dim Ausw As dlg_AuswBauleistung = Global.Qualevo.My.MyProject.Forms.dlg_AuswBauleistung
        Dim grid As DataGridView = Ausw.DataGridView_Abschnitte
        Try
            ' Five rows: the four schedule items plus the new one.
            WaitFor(Function() grid.Rows.Count = 5)
            ' Firm "Rohbau GmbH" and, in "ODER" mode, the words "2;3" and "(" typed with two spaces.
            Dim tm = WhenShown(Of dlg_AuswBauleistungFilter)(Function(f) f.DateTimePicker_von.MinDate = Day1,
                                                          Sub(f)
                                                              FindNode(f.TreeView_Firma.Nodes, "Rohbau GmbH").Checked = True
                                                              f.CheckBox_Text.Checked = True
                                                              ' The double space must not make an empty word, and
                                                              ' "(" must be matched as a plain character.
                                                              ' "Leistung 2;3" matches "2;3". "Kran (Rohbau)"
                                                              ' matches "(" but falls out by firm.
                                                              f.TextBox_FilterText.Text = "2;3  ("
                                                              f.RadioButton_TextModeOr.Checked = True
                                                              f.Button_Apply.PerformClick()
                                                          End Sub)
            Ausw.Button_Filter.PerformClick()
            tm.Dispose()
            Assert.Equal({"Leistung 2;3"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Bauleistung").Value)))
        Finally
            Ausw.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WorkPerformedObstructionNrTypedInTheGridLinksTheReportAndClearingUnlinksIt()
        Dim file As String = MakeScheduleSite()
        dlg_AuswBauleistung.Init(CentralDataStore.Bautagesberichte, CentralDataStore.Behinderungen)
        Dim Ausw As dlg_AuswBauleistung = Global.Qualevo.My.MyProject.Forms.dlg_AuswBauleistung
        Dim grid As DataGridView = Ausw.DataGridView_Abschnitte
        ' Typed into "Störung-Nr." of the item on "2;3" (third report), then Enter.
        Dim type As Action(Of String) = Sub(text)
                                            ' Row 2 is the third report's item, the one on "2;3".
                                            grid.CurrentCell = grid.Rows(2).Cells("BHANr")
                                            grid.BeginEdit(True)
                                            grid.EditingControl.Text = text
                                            ' EndEdit commits the value, which triggers the link
                                            ' to the report.
                                            grid.EndEdit()
                                        End Sub
        ' ref_bb is compared with the Nr (1), not the ID (2) the obstruction got in the schedule
        ' site.
        Dim links As String = "select count(*) from behinderungen_btb where ref_bb=1 and ref_btb=" & CentralDataStore.Bautagesberichte.BTB(3).ID
        Try
            WaitFor(Function() grid.Rows.Count = 4)
            type("1")
            Assert.Equal("Frost", grid.Rows(2).Cells("BHA").Value)
            ' The count comes back from the database as a Long.
            Assert.Equal(1L, QueryScalar(file, links))
            type("")
            ' Clearing the cell also clears the obstruction name shown beside it.
            Assert.Equal("", grid.Rows(2).Cells("BHA").Value)
            Assert.Equal(0L, QueryScalar(file, links))
            ' The obstruction's own list of reports is empty again.
            Assert.Equal(0, CentralDataStore.Behinderungen.BehinderungenDaten.First(Function(b) b.Nr = 1).AnzahlBTB)
        Finally
            Ausw.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ScheduleChartFilterDrawsTheTickedObstruction()
        MakeScheduleSite()
        ' The default instance is taken before the menu handler shows it, so its filter button can
        ' be clicked afterwards.
        Dim chart As dlg_BAP = Global.Qualevo.My.MyProject.Forms.dlg_BAP
        Invoke(Main, "Button_Ausw_BAP_Click", Nothing, EventArgs.Empty)
        ' Lets the chart dialog handle its pending messages before the filter is opened.
        Application.DoEvents()
        Try
            ' Only the remaining obstruction is offered, as "Nr - short title".
            Dim tm = WhenShown(Of dlg_AuswBauleistungFilter)(Function(f) f.TreeView_BHA.Nodes.Count = 1,
                                                          Sub(f)
                                                              FindNode(f.TreeView_BHA.Nodes, "1 - Frost").Checked = True
                                                              f.Button_Apply.PerformClick()
                                                          End Sub)
            chart.Button_Filter.PerformClick()
            tm.Dispose()
            ' One box on each of its tasks, 2 and 3, labelled with its Nr.
            Dim boxes = chart.Chart_BAP.Series.Where(Function(s) s.Name.StartsWith("BHA")).ToList()
            Assert.Equal(2, boxes.Count)
            Assert.All(boxes, Sub(s) Assert.Contains(s.Points, Function(p) p.Label = "[1] Frost"))
        Finally
            chart.Close()
        End Try
    End Sub

End Class
