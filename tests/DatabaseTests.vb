''' <summary>
''' The project file: a new project made by CreatNewProject and opened by
''' SetDBConnection, reports and obstructions written and read through DataBaseCenter and
''' CentralDataStore as the program calls them.
''' </summary>
Public Class DatabaseTests

    ''' <summary>A new project file, opened and with its options loaded, as StartProject begins.</summary>
    Private Shared Function NewOpenProject() As String
        Dim file As String = CreateProject()
        ' The connection result is asserted before the options are loaded, so a file that fails to
        ' open stops the test here instead of in a later read.
        Assert.True(DataBaseCenter.SetDBConnection(file))
        CentralDataStore.LoadBTBOptions()
        Return file
    End Function

    Private Shared Function UpdateSteps() As List(Of String)
        ' The step numbers come back as strings, so callers compare them with text. Every expected
        ' value has three digits, so text order and numeric order agree.
        Return DataBaseCenter.GetStringListByFieldAndSQLCommand("nr", "select nr from update_liste order by nr")
    End Function

    <Fact>
    Public Sub NewProject_UpdateRunRecordsEveryStepOnceAndLeavesTheStandardCalendar()
        Dim file As String = NewOpenProject()
        ' The list has eighteen steps with no 204. Assert.Equal compares element by element, so a
        ' missing, extra, repeated or reordered step fails.
        Dim expected As String() = {"200", "201", "202", "203", "205", "206", "207", "208", "209", "210", "211", "212", "213", "214", "215", "216", "217", "218"}
        Assert.Equal(expected, UpdateSteps())

        ' Opening again runs the update check again: nothing is added twice.
        Assert.True(DataBaseCenter.SetDBConnection(file))
        ' The second SetDBConnection on the same file must leave the list unchanged. A step
        ' recorded twice would appear as a repeated number.
        Assert.Equal(expected, UpdateSteps())

        Dim bap As New BauablaufplanStruktur
        DataBaseCenter.GetBauablaufplanKalender(bap)
        ' The calendar list is read from index 1, and exactly one calendar named Standard must
        ' exist. It has Monday and Friday as working days and neither Saturday nor Sunday.
        Assert.Equal(1, bap.AnzahlKalender)
        Assert.Equal("Standard", bap.Kalender(1).Name)
        Assert.True(bap.Kalender(1).Mon AndAlso bap.Kalender(1).Fre)
        Assert.False(bap.Kalender(1).Sam OrElse bap.Kalender(1).Son)
        Assert.Equal(1, OptionsBTB.UserInput.BTBStartNumber)
    End Sub

    <Fact>
    Public Sub DailyReport_SavedAndReadBackWithTheSameValues()
        NewOpenProject()
        ' The id returned by CreateNewBTB is the key that every save and load below uses for this
        ' report.
        Dim id As Integer = DataBaseCenter.CreateNewBTB(New Date(2024, 3, 5))

        ' The strings hold single and double quotes, commas and an empty value, and the
        ' temperatures are text with a decimal comma. LoadBTB must return each one unchanged, so
        ' quoting in the SQL must not alter them. The times sit on 01.01.0001, so only their time
        ' of day is compared.
        Dim btb As New BautagesberichtStruktur With {
            .Bearbeiter = "O'Neil ""Bauleitung""", .Temp_min = "-2,5", .Temp_max = "12", .TempBauteil = "",
            .SonstWitt = "Nebel, 'dicht'", .WindV = "15,5", .WindE = "km/h",
            .FlagSonne = True, .FlagRegen = False, .FlagFrost = True,
            .BstZeitVon = New Date(1, 1, 1, 7, 0, 0), .BstZeitBis = New Date(1, 1, 1, 16, 30, 0)}
        DataBaseCenter.SaveGeneralDataToBTB(id, btb)

        DataBaseCenter.SaveNewPers("Firma A", "Polier", "Müller", "Einzelperson", True, 1)
        Dim pers As New PersonalStruktur With {
            .id = CInt(DataBaseCenter.GetSingleDBFieldValue("select id from ressourcen_personal where pers_name='Müller'", "id", -1)),
            .Count = 2, .ZeitVon = "07:00", .ZeitBis = "16:30", .ZeitPause = "00:30", .ZeitDauer = "9", .ZeitDauerTTL = "18"}
        DataBaseCenter.SavePersToBTB(id, pers, -1)
        ' After the person is linked to the report, the active companies are exactly Firma A.
        Assert.Equal({"Firma A"}, DataBaseCenter.GetActiveFirma())
        DataBaseCenter.SaveRemarkInternToBTB(id, New RemarksInternStruktur With {.RefKat = 1, .Text = "Anordnung ""sofort"" vom AG's Vertreter"}, "remarks", -1)

        ' Two corner pixels are coloured so the readback can prove that orientation and exact
        ' colours survive storage.
        Dim bmp As New Bitmap(4, 3)
        bmp.SetPixel(0, 0, Color.Red) : bmp.SetPixel(3, 2, Color.Blue)
        DataBaseCenter.SaveImageinDB(New PictureStrukture With {.ref_BTB = id, .Source = 1, .Text = "Foto 'A'", .FileName = "bild1.jpg",
                                                               .DateImage = New Date(2024, 3, 5, 10, 15, 30), .DateExif = New Date(2024, 3, 4, 9, 0, 0), .Image = bmp})

        ' The returned lists are read from index 1, as with the calendar above.
        Dim r As BautagesberichtStruktur = DataBaseCenter.LoadBTB(id, 1, True)
        Assert.Equal(New Date(2024, 3, 5), r.Datum)
        Assert.Equal("O'Neil ""Bauleitung""", r.Bearbeiter)
        Assert.Equal("-2,5", r.Temp_min)
        Assert.Equal("12", r.Temp_max)
        Assert.Equal("15,5", r.WindV)
        Assert.Equal("Nebel, 'dicht'", r.SonstWitt)
        Assert.True(r.FlagSonne)
        Assert.False(r.FlagRegen)
        Assert.True(r.FlagFrost)
        Assert.False(r.Locked)
        Assert.Equal(New TimeSpan(16, 30, 0), r.BstZeitBis.TimeOfDay)

        Assert.Equal(1, r.PersonalCount)
        Assert.Equal("Müller", r.Personal(1).pers_name)
        Assert.Equal(2, r.Personal(1).Count)
        Assert.Equal("18", r.Personal(1).ZeitDauerTTL)
        Assert.Equal(1, r.RemarksCount)
        Assert.Equal("Anordnung ""sofort"" vom AG's Vertreter", r.Remarks(1).Text)

        Assert.Equal(1, r.FotosCount)
        Assert.Equal("Foto 'A'", r.Fotos(1).Text)
        Assert.Equal(New Date(2024, 3, 5, 10, 15, 30), r.Fotos(1).DateImage)
        Assert.Equal(New Date(2024, 3, 4, 9, 0, 0), r.Fotos(1).DateExif)
        ' The full-size picture is fetched by the photo ID that LoadBTB returned, not by the
        ' report id.
        Dim back As Bitmap = DataBaseCenter.LoadFullSizePicture(CInt(r.Fotos(1).ID))
        Assert.Equal(bmp.Size, back.Size)
        Assert.Equal(Color.Red.ToArgb(), back.GetPixel(0, 0).ToArgb())
        Assert.Equal(Color.Blue.ToArgb(), back.GetPixel(3, 2).ToArgb())
    End Sub

    <Fact>
    Public Sub DailyReports_LockUnlockDeleteAndListInDateOrder()
        Dim file As String = NewOpenProject()
        ' The reports are created in descending date order, so ids rise while dates fall. The
        ' later listing can only pass if it sorts by date.
        Dim march As Integer = DataBaseCenter.CreateNewBTB(New Date(2024, 3, 15))
        Dim january As Integer = DataBaseCenter.CreateNewBTB(New Date(2024, 1, 20))
        Dim december As Integer = DataBaseCenter.CreateNewBTB(New Date(2023, 12, 30))

        ' Lock and unlock as Button_MenuSperrenBTB does.
        DataBaseCenter.ExecuteSQLUpdate("bautagesbericht", "flag_lock", True.ToString, "nr", january.ToString, False)
        ' Only the locked report shows Locked; the march report stays unlocked.
        Assert.True(DataBaseCenter.LoadBTB(january, 1, False).Locked)
        Assert.False(DataBaseCenter.LoadBTB(march, 1, False).Locked)
        DataBaseCenter.ExecuteSQLUpdate("bautagesbericht", "flag_lock", False.ToString, "nr", january.ToString, False)
        Assert.False(DataBaseCenter.LoadBTB(january, 1, False).Locked)

        ' Delete as Button_MenüLöschenBTB does.
        DataBaseCenter.SaveNewPers("Firma A", "Helfer", "Schulz", "Personengruppe", True, 1)
        ' Id 1 is the first personnel row of the new file, the person saved just above.
        DataBaseCenter.SavePersToBTB(december, New PersonalStruktur With {.id = 1, .Count = 3, .ZeitVon = "07:00", .ZeitBis = "12:00", .ZeitPause = "00:00", .ZeitDauer = "5", .ZeitDauerTTL = "15"}, -1)
        ' The rows that point at the report through ref_btb are deleted first, and the report row
        ' itself afterwards.
        For Each t As String In {"leistungen_ref", "ressourcen_personal_ref", "ressourcen_gerat_ref", "remarks", "intern"}
            DataBaseCenter.DeleteDataByKey(t, "ref_btb", december.ToString, "", False)
        Next
        DataBaseCenter.DeleteDataByKey("bautagesbericht", "nr", december.ToString, "", False)
        ' With the report gone, its personnel list has zero entries.
        Assert.Equal(0, DataBaseCenter.LoadPersonalForBTB(december)(0).Count)

        ' The program's own listing after opening the file: by date, not by number.
        DataBaseCenter.CreateNewBTB(New Date(2024, 2, 10))
        ' Reopening rebuilds CentralDataStore from the file. The December report is deleted, and
        ' the February one is created last but falls between January and March. The expected
        ' listing is therefore 20.01., 10.02., 15.03.
        OpenProject(file)
        Dim list As BautagesberichteStruktur = CentralDataStore.Bautagesberichte
        Assert.Equal(3, list.AnzahlBTB)
        Assert.Equal({New Date(2024, 1, 20), New Date(2024, 2, 10), New Date(2024, 3, 15)}, Enumerable.Range(1, 3).Select(Function(i) list.BTB(i).Datum).ToArray())
        Assert.Equal(New Date(2024, 1, 20), ProjectData.BTB_MinDate)
        Assert.Equal(New Date(2024, 3, 15), ProjectData.BTB_MaxDate)
    End Sub

    <Fact>
    Public Sub Obstruction_SavedWithItsReportAndScheduleLinksAndReadBack()
        Dim file As String = NewOpenProject()
        Dim btbId As Integer = DataBaseCenter.CreateNewBTB(New Date(2024, 3, 6))

        ' Two schedule tasks, written with SaveBAPToDB's statements (SaveBAPToDB itself needs the
        ' dlg_BAPEditor form for its progress bar): "active" is given as 1, the dates as culture text.
        For Each t In {New With {.UID = 12, .Nr = 1, .Name = "Aushub ''Nord''", .Von = New Date(2024, 3, 4), .Bis = New Date(2024, 3, 8, 17, 0, 0)},
                       New With {.UID = 15, .Nr = 2, .Name = "Verbau", .Von = New Date(2024, 3, 11), .Bis = New Date(2024, 3, 15)}}
            ' In the SQL text, the doubled quotes in 'Aushub ''Nord''' become one quote each, so
            ' the name reads back as Aushub 'Nord'. The number goes in both as quoted text for nr
            ' and as a number for nr1.
            DataBaseCenter.ExecuteSQLString("insert into ablauf_struktur (id,nr,bez,nr1,nr2,nr3,nr4,nr5,nr6,nr7,nr8,nr9,nr10,sammel,dauer,vorganger,nachfolger,kalender_uid,base,show,active) values (" &
                                            t.UID & ",'" & t.Nr & "','" & t.Name & "'," & t.Nr & ",0,0,0,0,0,0,0,0,0," & False.ToString & ",'5','','',1,1,0,1)")
            ' The dates are written with ToString in the current culture. The readback must still
            ' give the 17:00 end of the first task.
            DataBaseCenter.ExecuteSQLString("insert into ablauf_soll (ref,nr,von,bis,base) values(" & t.UID & ",'" & t.Nr & "','" & t.Von.ToString & "','" & t.Bis.ToString & "',1)")
        Next

        ' ID -1 marks a new obstruction. SaveBehinderung returns the structure with Nr and LfdNr
        ' filled in, and both are 1 in a new file.
        Dim bha As New BehinderungenBasisStruktur With {
            .ID = -1, .Typ = "Behinderung", .Bearbeiter = "Meier", .BezKurz = "Kran 'defekt'", .Ort = "Achse 3",
            .Datum = New Date(2024, 3, 6), .Anfang = New Date(2024, 3, 6, 8, 0, 0), .Ende = New Date(2024, 3, 7, 17, 0, 0),
            .Urs_witt_memo = "Sturm ""Xaver"""}
        bha = DataBaseCenter.SaveBehinderung(bha)
        Assert.Equal(1, bha.Nr)
        Assert.Equal(1, bha.LfdNr)
        DataBaseCenter.SaveOrRemoveBTBBHALink(btbId, bha.Nr, True)
        ' The task UIDs are separated by semicolons and match the ids inserted above, 12 and 15.
        DataBaseCenter.SaveBHABAP("12;15", bha.Nr.ToString)

        ' Reopening makes the assertions below check what was written to the file, not what
        ' remains in memory.
        OpenProject(file)
        Assert.Equal(1, CentralDataStore.Behinderungen.AnzahlBehinderungen)
        Dim b As BehinderungenBasisStruktur = CentralDataStore.Behinderungen.BehinderungenDaten(1)
        Assert.Equal(bha.ID, b.ID)
        Assert.Equal("Behinderung", b.Typ)
        Assert.Equal("Kran 'defekt'", b.BezKurz)
        Assert.Equal("Achse 3", b.Ort)
        Assert.Equal(New Date(2024, 3, 6), b.Datum)
        Assert.Equal(New Date(2024, 3, 6, 8, 0, 0), b.Anfang)
        Assert.Equal(New Date(2024, 3, 7, 17, 0, 0), b.Ende)
        Assert.Equal("Sturm ""Xaver""", b.Urs_witt_memo)
        Assert.False(b.Locked)
        Assert.Equal(1, b.AnzahlBTB)
        Assert.Equal(btbId, b.BTB(1).ID)
        ' Both linked tasks are loaded in the order of the UID list, and each carries the name and
        ' end date from ablauf_struktur and ablauf_soll.
        Assert.Equal(2, b.BAP.AnzahlVorgange)
        Assert.Equal({"Aushub 'Nord'", "Verbau"}, {b.BAP.Vorgange(1).Name, b.BAP.Vorgange(2).Name})
        Assert.Equal(New Date(2024, 3, 8, 17, 0, 0), b.BAP.Vorgange(1).Ende)
        ' The tasks count as active, so the active-only task tree (work entries' BAP selection) lists them.
        Assert.Equal(2, CentralDataStore.LoadBauablaufplanToTreeViewForShowOrActive(False, True).GetNodeCount(True))
    End Sub

End Class
