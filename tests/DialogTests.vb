Imports Mono.Data.Sqlite

''' <summary>
''' Three dialogs, each driven through the call its callers make: the modal dialog
''' is answered by a timer that works its controls the way a user would.
''' </summary>
Public Class DialogTests

    ''' <summary>
    ''' Builds a work item with an empty BAPVorgang, so it is tied to no schedule task. Only the
    ''' firm, the text and the two flags differ between the items the tests save.
    ''' </summary>
    Private Shared Function NewLeistung(Firma As String, Text As String, Vertrag As Boolean, Nachtrag As Boolean) As BauleistungStruktur
        Dim l As New BauleistungStruktur
        l.Baufirma = Firma
        l.Leistungstext = Text
        l.BAPVorgang = ""
        l.Vertrag = Vertrag
        l.Nachtrag = Nachtrag
        Return l
    End Function

    <Fact>
    Public Sub CopyBTB_TakesOverTheEarlierReportsRowsIntoTheNewReport()
        ' Two reports on consecutive days: id1 is the earlier one that receives all the rows, and
        ' id2 stays empty as the target of the copy.
        Dim file As String = CreateProject()
        OpenProject(file)
        Dim d1 As New Date(2024, 3, 4)
        Dim id1 As Integer = DataBaseCenter.CreateNewBTB(d1)
        Dim id2 As Integer = DataBaseCenter.CreateNewBTB(d1.AddDays(1))

        ' A person and a machine must exist in the resource pool before a report can refer to
        ' them. Their ids are read back from the database by name below.
        DataBaseCenter.SaveNewPers("Polier", "Bauleitung", "Meier", "Eigen", True, 1)
        DataBaseCenter.SaveNewGer("Hebezeug", "Kran", "LTM 1050", True, 1)
        ' Two people at 8 hours each give the ZeitDauerTTL of "16". The copy is checked later
        ' through the count column, which must arrive as 2.
        Dim p As New PersonalStruktur With {.id = CInt(QueryScalar(file, "select id from ressourcen_personal where pers_name='Meier'")), .Count = 2, .ZeitVon = "07:00", .ZeitBis = "16:00", .ZeitPause = "01:00", .ZeitDauer = "8", .ZeitDauerTTL = "16"}
        DataBaseCenter.SavePersToBTB(id1, p, -1)
        Dim g As New GerateStruktur With {.id = CInt(QueryScalar(file, "select id from ressourcen_gerat where typ_bez='LTM 1050'")), .Count = 1, .ZeitVon = "07:00", .ZeitBis = "12:00", .ZeitPause = "00:00", .ZeitDauer = "5", .ZeitDauerTTL = "5"}
        DataBaseCenter.SaveGerToBTB(id1, g, -1)
        DataBaseCenter.SaveLeistungToBTB(id1, NewLeistung("Firma A", "Schalung Wand Achse 3", True, False), -1)
        DataBaseCenter.SaveLeistungToBTB(id1, NewLeistung("Firma B", "Zusatzbewehrung Decke", False, True), -1)
        ' The same structure type is saved to two tables, chosen by the table-name argument. The
        ' "Intern" row is the one the copy is told to leave out.
        DataBaseCenter.SaveRemarkInternToBTB(id1, New RemarksInternStruktur With {.RefKat = 1, .Text = "Lieferung verspätet"}, "remarks", -1)
        DataBaseCenter.SaveRemarkInternToBTB(id1, New RemarksInternStruktur With {.RefKat = 1, .Text = "nur intern"}, "Intern", -1)
        MainWindow.OpenBautagesberichte()

        ' As after "Neu": the user keeps the preselected earlier report, adds the entries and
        ' leaves the internal notes out.
        Dim tm = WhenShown(Of dlg_CopyBTB)(Function(f) f.ListView_BTB.SelectedItems.Count > 0,
                                          Sub(f)
                                              ' The predicate holds back the action until the list
                                              ' has a selected report, so the checkboxes are set
                                              ' only after the dialog has filled and preselected
                                              ' it.
                                              f.CheckBox_Remarks.Checked = True
                                              f.CheckBox_Intern.Checked = False
                                              f.Button_Apply.PerformClick()
                                          End Sub)
        ' Init blocks while the copy dialog is open, and the timer action answers it. The timer is
        ' disposed only after Init returns, so it cannot act on a dialog shown later.
        dlg_CopyBTB.Init(id2, d1.AddDays(1))
        tm.Dispose()

        ' Each check reads the target report id2. The personnel count and the equipment end time
        ' must come over unchanged from id1.
        Assert.Equal(2L, CLng(QueryScalar(file, "select [count] from ressourcen_personal_ref where ref_btb=" & id2 & " and ref_personal=" & p.id)))
        Assert.Equal(1L, CLng(QueryScalar(file, "select count(*) from ressourcen_gerat_ref where ref_btb=" & id2 & " and ref_gerat=" & g.id & " and zeit_bis='12:00'")))
        ' The Boolean flags are stored as -1 for True and 0 for False. So "Firma A" (Vertrag True,
        ' Nachtrag False) must read vertrag=-1 and nachtrag=0.
        Assert.Equal(1L, CLng(QueryScalar(file, "select count(*) from leistungen_ref where ref_btb=" & id2 & " and bez='Schalung Wand Achse 3' and firma='Firma A' and vertrag=-1 and nachtrag=0")))
        Assert.Equal(1L, CLng(QueryScalar(file, "select count(*) from leistungen_ref where ref_btb=" & id2 & " and bez='Zusatzbewehrung Decke' and nachtrag=-1")))
        ' The entry table holds exactly one row for id2, because only the "remarks" entry was
        ' saved on id1.
        Assert.Equal("Lieferung verspätet", CStr(QueryScalar(file, "select txt from remarks where ref_btb=" & id2)))
        ' CheckBox_Intern was cleared before Apply, so the internal note "nur intern" must not
        ' reach the new report.
        Assert.Equal(0L, CLng(QueryScalar(file, "select count(*) from Intern where ref_btb=" & id2)))
        ' The source report keeps its rows.
        Assert.Equal(2L, CLng(QueryScalar(file, "select count(*) from leistungen_ref where ref_btb=" & id1)))
    End Sub

    <Fact>
    Public Sub AuswBauleistungFilter_RestrictsTheWorkPerformedEvaluation()
        Dim file As String = CreateProject()
        OpenProject(file)
        ' Three items over two days. Only "Betonage Decke" is contract work that contains "decke".
        ' "Zusatzbewehrung Decke" is a Nachtrag item, and "Schalung Wand Achse 3" lacks the word.
        Dim id1 As Integer = DataBaseCenter.CreateNewBTB(New Date(2024, 3, 4))
        Dim id2 As Integer = DataBaseCenter.CreateNewBTB(New Date(2024, 3, 5))
        DataBaseCenter.SaveLeistungToBTB(id1, NewLeistung("Firma A", "Schalung Wand Achse 3", True, False), -1)
        DataBaseCenter.SaveLeistungToBTB(id1, NewLeistung("Firma B", "Zusatzbewehrung Decke", False, True), -1)
        DataBaseCenter.SaveLeistungToBTB(id2, NewLeistung("Firma A", "Betonage Decke", True, False), -1)
        MainWindow.OpenBautagesberichte()

        ' Here Init returns with the evaluation dialog still open. DoEvents lets it handle its
        ' pending messages before the grid is read.
        dlg_AuswBauleistung.Init(CentralDataStore.Bautagesberichte, CentralDataStore.Behinderungen)
        Application.DoEvents()
        ' The dialog is reached through its default instance, the object the form's controls are
        ' read from.
        Dim Ausw As dlg_AuswBauleistung = Global.Qualevo.My.MyProject.Forms.dlg_AuswBauleistung
        Dim grid As DataGridView = Ausw.DataGridView_Abschnitte
        ' One row per saved work item: 2 on the first day plus 1 on the second.
        Assert.Equal(3, grid.Rows.Count)

        ' "Filter": contract work only, with the word "decke" (case ignored).
        Dim tm = WhenShown(Of dlg_AuswBauleistungFilter)(Function(f) f.TreeView_Firma.Nodes.Count > 0,
                                                       Sub(f)
                                                           f.CheckBox_Nachtrag.Checked = False
                                                           f.CheckBox_Text.Checked = True
                                                           ' Unticking Nachtrag drops "Zusatzbewehrung Decke".
                                                           ' The text "decke" then drops "Schalung Wand Achse
                                                           ' 3", which leaves one row.
                                                           f.TextBox_FilterText.Text = "decke"
                                                           f.Button_Apply.PerformClick()
                                                       End Sub)
        ' The filter dialog opens modally from this click, and the timer set up above answers it.
        Ausw.Button_Filter.PerformClick()
        tm.Dispose()

        ' The texts are copied out before the dialog is closed. Cell 5 is the column holding the
        ' work text in this grid.
        Dim texts = grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(5).Value)).ToList()
        ' Closed before the assertion, so a failing assertion does not leave the dialog open for
        ' the next test.
        Ausw.Close()
        Assert.Equal({"Betonage Decke"}, texts)
    End Sub

    <Fact>
    Public Sub StapelDruckBHA_PrintsTheCheckedObstructionIntoThePrintFolder()
        Dim file As String = CreateProject()
        OpenProject(file)
        ' ID -1 marks a new obstruction. SaveBehinderung hands back the structure whose ID is used
        ' in the query below.
        Dim bha As New BehinderungenBasisStruktur With {.ID = -1, .Typ = "Behinderung", .BezKurz = "Kran ausgefallen", .Bearbeiter = "Meier", .Ort = "Achse 3",
            .Datum = New Date(2024, 3, 4), .Anfang = New Date(2024, 3, 4), .Ende = New Date(2024, 3, 6),
            .Urs_Witt_list = "", .Urs_Witt_txt = "", .Urs_witt_memo = "", .Ausw_list = "", .Ausw_txt = "", .Ausw_memo = "Betonage der Decke verschiebt sich um zwei Tage"}
        bha = DataBaseCenter.SaveBehinderung(bha)
        MainWindow.OpenBehinderungen()
        ' A fresh temporary folder as the print path, so the printed file found below can only
        ' come from this run.
        CentralDataStore.ProjectData.PrintPath = NewTempFolder()

        ' The action waits until the list shows the saved obstruction. Otherwise "check all" could
        ' run on an empty list.
        Dim tm = WhenShown(Of dlg_StapelDruckBHA)(Function(f) f.ListView_BHA.Items.Count > 0,
                                                Sub(f)
                                                    f.Button_CheckAll.PerformClick()
                                                    f.Button_DruckenBHA.PerformClick()
                                                    ' Closing the dialog ends the modal Init call below.
                                                    f.Close()
                                                End Sub)
        dlg_StapelDruckBHA.Init(CentralDataStore.Behinderungen)
        tm.Dispose()

        ' The obstruction's print_path column holds only the file name. It is joined to the
        ' project print folder to read the file.
        Dim name As String = CStr(QueryScalar(file, "select print_path from behinderungen_daten where id=" & bha.ID))
        Assert.False(String.IsNullOrEmpty(name))
        ' Both the short title and the effect text must appear in the printed file.
        Dim text As String = IO.File.ReadAllText(CentralDataStore.ProjectData.PrintPath & "\" & name)
        Assert.Contains("Kran ausgefallen", text)
        Assert.Contains("Betonage der Decke verschiebt sich um zwei Tage", text)
    End Sub

End Class
