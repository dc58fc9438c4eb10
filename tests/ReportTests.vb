Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' The report drivers, each through the call the program makes: the batch print of the daily
''' reports, the photo evaluation's and the entries evaluation's print, and the obstruction report.
''' The program runs as a demo (SoftwareStatus.SetStatus as at the start), so every report carries
''' the demo text.
''' </summary>
Public Class ReportTests

    Private Const Demo As String = " DEMO - VERSION"

    Private Shared Function NewLeistung(Firma As String, Text As String, Vertrag As Boolean, Nachtrag As Boolean) As BauleistungStruktur
        Return New BauleistungStruktur With {.Baufirma = Firma, .Leistungstext = Text, .BAPVorgang = "", .Vertrag = Vertrag, .Nachtrag = Nachtrag}
    End Function

    ''' <summary>
    ''' The start's licence check (demo), then a project with two daily reports a day apart, each
    ''' with weather, personnel, equipment, contract and extra work, an entry and a photo marked for
    ''' the report and the evaluation. Returns the project file; ids holds the reports' ids.
    ''' </summary>
    Private Shared Function MakeProject(ids As List(Of Integer)) As String
        AnswerDialogs(DialogResult.OK, Sub() SoftwareStatus.SetStatus())
        Assert.True(CentralDataStore.SoftwareStatus.DemoRun)
        Dim file As String = CreateProject()
        OpenProject(file)
        ' A wide project logo, as "Projektdaten" stores and reloads it.
        DataBaseCenter.SaveLogoInDB(New Bitmap(1200, 300))
        CentralDataStore.LoadProjectOptions()
        DataBaseCenter.SaveNewPers("Rohbau GmbH", "Maurer", "Müller", "Eigen", True, 1)
        DataBaseCenter.SaveNewGer("Hebezeug", "Kran", "LTM 1050", True, 1)
        Dim persId As Integer = CInt(QueryScalar(file, "select id from ressourcen_personal where pers_name='Müller'"))
        Dim gerId As Integer = CInt(QueryScalar(file, "select id from ressourcen_gerat where typ_bez='LTM 1050'"))
        Dim pic As String = Path.Combine(Path.GetDirectoryName(file), "baustelle.jpg")
        Using bmp As New Bitmap(400, 300)
            bmp.Save(pic, Imaging.ImageFormat.Jpeg)
        End Using

        For d = 0 To 1
            Dim id As Integer = DataBaseCenter.CreateNewBTB(New Date(2024, 3, 4).AddDays(d))
            ids.Add(id)
            Dim btb As New BautagesberichtStruktur With {.Bearbeiter = "Schulz", .Temp_min = (2 + d).ToString, .Temp_max = "12", .TempBauteil = "8",
                .WindV = "15", .WindE = "km/h", .SonstWitt = "Nebel", .FlagSonne = (d = 0), .FlagRegen = (d = 1),
                .BstZeitVon = New Date(2024, 3, 4, 7, 0, 0), .BstZeitBis = New Date(2024, 3, 4, 16, 0, 0)}
            DataBaseCenter.SaveGeneralDataToBTB(id, btb)
            DataBaseCenter.SavePersToBTB(id, New PersonalStruktur With {.id = persId, .Count = 3 + d, .ZeitVon = "07:00", .ZeitBis = "16:00", .ZeitPause = "01:00", .ZeitDauer = "8", .ZeitDauerTTL = "24"}, -1)
            DataBaseCenter.SaveGerToBTB(id, New GerateStruktur With {.id = gerId, .Count = 1, .ZeitVon = "07:00", .ZeitBis = "12:00", .ZeitPause = "00:00", .ZeitDauer = "5", .ZeitDauerTTL = "5"}, -1)
            DataBaseCenter.SaveLeistungToBTB(id, NewLeistung("Rohbau GmbH", "Schalung Wand Achse " & (3 + d), True, False), -1)
            DataBaseCenter.SaveLeistungToBTB(id, NewLeistung("Stahlbau KG", "Zusatzbewehrung Decke " & (3 + d), False, True), -1)
            DataBaseCenter.SaveRemarkInternToBTB(id, New RemarksInternStruktur With {.RefKat = 1, .Text = "Lieferung verspätet am Tag " & (d + 1)}, "remarks", -1)
            DataBaseCenter.SaveImageinDB(CentralOperations.GetResizedImagesByFileName(pic, id, 1))
            ' The photo still names a work item and a task that were deleted since.
            For typ = 1 To 2
                DataBaseCenter.ExecuteSQLString("insert into bilder_ref (ref_bild,typ,ref_typ) values(" & QueryScalar(file, "select max(id) from bilder").ToString & "," & typ & ",9999)")
            Next
        Next
        ' The photo's print flags, as the report dialog and the photo evaluation set them.
        DataBaseCenter.ExecuteSQLString("update bilder set print_btb=True, print_global=True")
        MainWindow.OpenBautagesberichte()
        MainWindow.OpenBehinderungen()

        ' A new project prints no section: the user ticks them in the print options ("Speichern"),
        ' all but the grouping of work by schedule task.
        Dim tm = WhenShown(Of dlg_OptionsPrint)(Function(f) True,
                                              Sub(f)
                                                  TickAll(f)
                                                  f.CheckBox_LstBAP.Checked = False
                                                  f.CheckBox_LstBAPPfad.Checked = False
                                                  f.Button_Apply.PerformClick()
                                              End Sub)
        dlg_OptionsPrint.Init()
        tm.Dispose()
        Return file
    End Function

    Private Shared Sub TickAll(c As Control)
        For Each child As Control In c.Controls
            If TypeOf child Is CheckBox Then DirectCast(child, CheckBox).Checked = True
            TickAll(child)
        Next
    End Sub

    <Fact>
    Public Sub StapelDruck_WritesOneReportFilePerCheckedDayAndRecordsIt()
        Dim ids As New List(Of Integer)
        Dim file As String = MakeProject(ids)
        CentralDataStore.ProjectData.PrintPath = NewTempFolder()

        ' "Drucken" on the daily reports page: all checked, "PDF Druck", close.
        Dim tm = WhenShown(Of dlg_StapelDruck)(Function(f) f.ListView_BTB.Items.Count = 2,
                                             Sub(f)
                                                 f.Button_CheckAll.PerformClick()
                                                 f.Button_DruckenBTB.PerformClick()
                                                 f.Button_Close.PerformClick()
                                             End Sub)
        dlg_StapelDruck.Init(CentralDataStore.Bautagesberichte)
        tm.Dispose()

        For d = 0 To 1
            Dim name As String = CStr(QueryScalar(file, "select print_path from bautagesbericht where nr=" & ids(d)))
            Assert.Equal(Today, CDate(QueryScalar(file, "select print_date from bautagesbericht where nr=" & ids(d))).Date)
            Dim text As String = IO.File.ReadAllText(Path.Combine(CentralDataStore.ProjectData.PrintPath, name))
            Assert.Contains("tmppic.jpg]" & vbCrLf & "Bautagesbericht" & Demo, text)
            Assert.Contains(New Date(2024, 3, 4).AddDays(d).ToShortDateString, text)
            Assert.Contains(If(d = 0, "[x] Sonne [ ] Wind [ ] Regen", "[ ] Sonne [ ] Wind [x] Regen") & " [ ] Schnee [ ] Frost [x] Nebel", text)
            Assert.Contains("Luft: " & (2 + d) & "°C bis 12°C", text)
            Assert.Contains((3 + d) & vbTab & "Rohbau GmbH - Maurer - Müller" & Demo, text)
            Assert.Contains("1" & vbTab & "Hebezeug - Kran - LTM 1050" & Demo, text)
            ' The work texts stand in the wide third column of their company's row.
            Assert.Contains(vbTab & vbTab & " Schalung Wand Achse " & (3 + d) & Demo, text)
            Assert.Contains("(Nachtrag)  Zusatzbewehrung Decke " & (3 + d) & Demo, text)
            Assert.Contains("Lieferung verspätet am Tag " & (d + 1), text)
            Assert.Contains("Name: baustelle.jpg", text)
        Next
    End Sub

    <Fact>
    Public Sub StapelDruck_PrintsTheTickedPhotoWhenAnEarlierOneIsNot()
        Dim ids As New List(Of Integer)
        Dim file As String = MakeProject(ids)
        CentralDataStore.ProjectData.PrintPath = NewTempFolder()
        ' The first day gets two more photos; only the second of its three is ticked for the report.
        Dim pic As String = Path.Combine(Path.GetDirectoryName(file), "baustelle.jpg")
        DataBaseCenter.SaveImageinDB(CentralOperations.GetResizedImagesByFileName(pic, ids(0), 1))
        DataBaseCenter.SaveImageinDB(CentralOperations.GetResizedImagesByFileName(pic, ids(0), 1))
        Dim second As Integer = CInt(QueryScalar(file, "select id from bilder where ref_btb=" & ids(0) & " order by id limit 1 offset 1"))
        DataBaseCenter.ExecuteSQLString("update bilder set print_btb=False where ref_btb=" & ids(0))
        DataBaseCenter.ExecuteSQLString("update bilder set print_btb=True, txt='Zweites Foto' where id=" & second)
        MainWindow.OpenBautagesberichte()

        ' A failure of the print is kept, so that the dialog still closes.
        Dim failure As Exception = Nothing
        Dim tm = WhenShown(Of dlg_StapelDruck)(Function(f) f.ListView_BTB.Items.Count = 2,
                                             Sub(f)
                                                 f.Button_CheckAll.PerformClick()
                                                 Try
                                                     f.Button_DruckenBTB.PerformClick()
                                                 Catch ex As Exception
                                                     failure = ex
                                                 End Try
                                                 f.Button_Close.PerformClick()
                                             End Sub)
        dlg_StapelDruck.Init(CentralDataStore.Bautagesberichte)
        tm.Dispose()

        Assert.Null(failure)
        Dim text As String = IO.File.ReadAllText(Path.Combine(CentralDataStore.ProjectData.PrintPath, CStr(QueryScalar(file, "select print_path from bautagesbericht where nr=" & ids(0)))))
        Assert.Contains("[Bild: ", text)
        Assert.Contains("Zweites Foto", text)
        ' One photo block only: the unticked ones are left out.
        Assert.Equal(2, text.Split({"Name: baustelle.jpg"}, StringSplitOptions.None).Length)
    End Sub

    <Fact>
    Public Sub FotoAuswertung_PrintWritesThePhotoDocumentation()
        Dim file As String = MakeProject(New List(Of Integer))

        dlg_AuswBilder.Init(CentralDataStore.Bautagesberichte, CentralDataStore.Behinderungen)
        Dim Ausw As dlg_AuswBilder = Global.Qualevo.My.MyProject.Forms.dlg_AuswBilder
        For i = 1 To 100
            If Ausw.DataGridView_Foto.Rows.Count = 2 Then Exit For
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
        ' The second photo is unticked in the "Drucken" column, as a click on it does.
        Dim click As MethodInfo = GetType(dlg_AuswBilder).GetMethod("DataGridView_Foto_CellClick", BindingFlags.Instance Or BindingFlags.NonPublic)
        click.Invoke(Ausw, {Ausw.DataGridView_Foto, New DataGridViewCellEventArgs(Ausw.DataGridView_Foto.Columns("Drucken").Index, 1)})
        Dim seen = AnswerDialogs(DialogResult.OK, Sub() Ausw.Button_Print.PerformClick())
        Ausw.Close()

        Dim pdf As String = Path.Combine(Path.GetDirectoryName(file), "Fotodokumentation.pdf")
        Assert.Contains(seen, Function(m) m.Contains(pdf))
        Dim text As String = IO.File.ReadAllText(pdf)
        Assert.Contains("Fotodokumentation" & Demo, text)
        Assert.Contains("Datum: " & New Date(2024, 3, 4).ToShortDateString, text)
        Assert.DoesNotContain("Datum: " & New Date(2024, 3, 5).ToShortDateString, text)
        Assert.Contains("Name: baustelle.jpg", text)
    End Sub

    <Fact>
    Public Sub EintraegeAuswertung_PrintWritesTheEntriesAsListed()
        Dim file As String = MakeProject(New List(Of Integer))

        Dim seen As List(Of String) = Nothing
        Dim tm = WhenShown(Of dlg_AuswertungEinträge)(Function(f) f.DataGridView1.Rows.Count = 2,
                                                    Sub(f)
                                                        seen = AnswerDialogs(DialogResult.OK, Sub() f.Button_Drucken.PerformClick())
                                                        f.Close()
                                                    End Sub)
        dlg_AuswertungEinträge.Init()
        tm.Dispose()

        Dim pdf As String = Path.Combine(Path.GetDirectoryName(file), "Eintraege.pdf")
        Assert.Contains(seen, Function(m) m.Contains(pdf))
        Dim text As String = IO.File.ReadAllText(pdf)
        Assert.Contains("Einträge" & Demo, text)
        Assert.Contains(New Date(2024, 3, 5).ToShortDateString & vbTab & "Sonstige", text)
        Assert.Contains("Lieferung verspätet am Tag 1", text)
        Assert.Contains("Lieferung verspätet am Tag 2", text)
    End Sub

    <Fact>
    Public Sub BHAReport_WritesTheObstructionWithItsDaysResources()
        Dim ids As New List(Of Integer)
        Dim file As String = MakeProject(ids)
        Dim bha As New BehinderungenBasisStruktur With {.ID = -1, .Typ = "Behinderung", .BezKurz = "Kran ausgefallen", .Bearbeiter = "Meier", .Ort = "Achse 3",
            .Datum = New Date(2024, 3, 4), .Anfang = New Date(2024, 3, 4), .Ende = New Date(2024, 3, 5),
            .Ausw_list = "", .Ausw_txt = "", .Ausw_memo = "Betonage verschiebt sich"}
        bha = DataBaseCenter.SaveBehinderung(bha)
        ' The second day, its bricklayers and its extra work linked as the obstruction dialog does.
        DataBaseCenter.SaveOrRemoveBTBBHALink(ids(1), bha.Nr, True)
        Dim persRef As Integer = CInt(QueryScalar(file, "select id from ressourcen_personal_ref where ref_btb=" & ids(1)))
        DataBaseCenter.SaveBHARessToBHA(New RessourceStorungBasisStruktur With {.TypRess = "personal", .ress_ref_id = persRef, .Count = 4, .ZeitVon = "07:00", .ZeitBis = "16:00", .ZeitPause = "01:00", .ZeitDauer = "8", .ZeitDauerTTL = "32"}, bha.Nr, ids(1))
        Dim lstRef As Integer = CInt(QueryScalar(file, "select id from leistungen_ref where ref_btb=" & ids(1) & " and nachtrag=-1"))
        DataBaseCenter.SaveBHALstToBHA(New BauleistungStruktur With {.ID = lstRef}, bha.Nr, ids(1))
        MainWindow.OpenBehinderungen()
        Dim dir As String = NewTempFolder()

        ' As the obstruction batch print calls it for a checked obstruction.
        Dim name As String = BHAReport.Init(CentralDataStore.Behinderungen.BehinderungenDaten(1), dir)

        Dim text As String = IO.File.ReadAllText(Path.Combine(dir, name))
        Assert.Contains("Behinderung" & Demo, text)
        Assert.Contains("Kran ausgefallen", text)
        Assert.Contains("Meier", text)
        Assert.Contains("Betroffene Ressourcen & Leistungen" & Demo, text)
        Assert.Contains("Rohbau GmbH - Maurer - Müller" & Demo, text)
        Assert.Contains("Zusatzbewehrung Decke 4" & Demo, text)
    End Sub

End Class
