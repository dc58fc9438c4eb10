Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' The daily reports page (J7 to J11, J13), each through the program's own handlers: the main
''' window's buttons, the calendar strip, and the modal dialogs dlg_SelectDate, dlg_BTB and
''' dlg_ImportListFotos, which a timer works while they wait.
''' </summary>
Public Class DailyReportTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    ''' <summary>Runs a private handler of a form as its button or menu item would.</summary>
    Private Shared Sub Click(target As Object, handler As String)
        target.GetType().GetMethod(handler, Flags).Invoke(target, {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs run, and act on the first visible form of type T from a timer that ticks inside the
    ''' modal loop run opens. A failure in act closes the form and is thrown afterwards.
    ''' </summary>
    Private Shared Sub WhileShown(Of T As Form)(act As Action(Of T), run As Action)
        Dim failure As Exception = Nothing
        Dim tm As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each f As T In Application.OpenForms.OfType(Of T)().ToList()
                                    If f.Visible Then
                                        tm.Stop()
                                        Try
                                            act(f)
                                        Catch ex As Exception
                                            failure = ex
                                            f.Close()
                                        End Try
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
        Try
            run()
        Finally
            tm.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' A project made with "Neu" whose report editor shows every input (Einstellungen, BTB), with
    ''' the company "Firma A", its foreman Meier and the crane LTM 1050 in the resource pool, and
    ''' one daily report per date. The project is opened again so that the calendar strip is built.
    ''' </summary>
    Private Shared Function MakeProject(ParamArray dates As Date()) As String
        Dim file As String = CreateProject()
        OpenProject(file)
        DataBaseCenter.ExecuteSQLString("update projekt set tab_personal=True, tab_gerate=True, tab_leistungen=True, tab_sonstiges=True, tab_interne=True, tab_fotodoku=True")
        DataBaseCenter.ExecuteSQLString("insert into ressourcen_firmen (firma) values ('Firma A')")
        DataBaseCenter.SaveNewPers("Firma A", "Polier", "Meier", "Einzelperson", True, 0)
        DataBaseCenter.SaveNewGer("Firma A", "Kran", "LTM 1050", True, 0)
        For Each d In dates
            DataBaseCenter.CreateNewBTB(d)
        Next
        ' The main window is shared by all tests; the list starts unfiltered.
        Main.RadioButtonList_BTBFilterLMonth.Checked = False
        Main.RadioButtonList_BTBFilterAlle.Checked = True
        OpenProject(file)
        Return file
    End Function

    Private Shared Function IndexOf(d As Date) As Integer
        Return Array.FindIndex(CentralDataStore.Bautagesberichte.BTB, Function(b) b.Datum = d)
    End Function

    ''' <summary>A JPEG, with an EXIF DateTime (tag 0x0132, "yyyy:MM:dd HH:mm:ss") unless exifDate is Nothing.</summary>
    Private Shared Sub SaveJpeg(file As String, exifDate As String)
        Dim ms As New MemoryStream
        Using bmp As New Bitmap(64, 48)
            bmp.Save(ms, Imaging.ImageFormat.Jpeg)
        End Using
        Dim jpg As Byte() = ms.ToArray()
        Dim bytes As New List(Of Byte)(jpg.Take(2))
        If exifDate IsNot Nothing Then
            Dim value As Byte() = Text.Encoding.ASCII.GetBytes(exifDate & vbNullChar)
            ' "Exif", little-endian TIFF header, IFD0 with one ASCII entry whose value follows the IFD (offset 26).
            Dim app1 As New List(Of Byte)(Text.Encoding.ASCII.GetBytes("Exif" & vbNullChar & vbNullChar))
            app1.AddRange({&H49, &H49, 42, 0, 8, 0, 0, 0, 1, 0, &H32, 1, 2, 0})
            app1.AddRange(BitConverter.GetBytes(value.Length))
            app1.AddRange(BitConverter.GetBytes(26))
            app1.AddRange({0, 0, 0, 0})
            app1.AddRange(value)
            bytes.AddRange({&HFF, &HE1, CByte((app1.Count + 2) \ 256), CByte((app1.Count + 2) Mod 256)})
            bytes.AddRange(app1)
        End If
        bytes.AddRange(jpg.Skip(2))
        IO.File.WriteAllBytes(file, bytes.ToArray())
    End Sub

    <Fact>
    Public Sub J7_LastMonthFilterAndACalendarDaySelectTheReport()
        Dim file As String = MakeProject(New Date(2024, 2, 5), New Date(2024, 2, 26), New Date(2024, 3, 4), New Date(2024, 3, 6))

        ' "letzter Monat": from the first of the newest report's month (March 2024) on. ("letzte Woche"
        ' needs the radio button's window, MakeBTBTable tests its Created, so it runs on screen only.)
        Main.RadioButtonList_BTBFilterAlle.Checked = False
        Main.RadioButtonList_BTBFilterLMonth.Checked = True
        Click(Main, "RadioButtonList_BTBFilter_CheckedChanged")
        Dim rows = Main.DataGridView_BTB.Rows.Cast(Of DataGridViewRow).ToList()
        Assert.Equal({"2024 - März - 10.KW", CStr(CentralDataStore.Bautagesberichte.BTB(IndexOf(New Date(2024, 3, 4))).ID), CStr(CentralDataStore.Bautagesberichte.BTB(IndexOf(New Date(2024, 3, 6))).ID)}, rows.Select(Function(r) CStr(r.Tag)))
        Assert.Equal("2 / 4 Bautagesberichten", Main.Label_ListBTBCountShow.Text)

        ' A click on 04.03. in the calendar strip selects that report and enables its actions.
        Dim day As Label = Kalender.LabelListOfCalenderDays.First(Function(l) CDate(l.Tag) = New Date(2024, 3, 4))
        Kalender.ClickOnCalender(day, EventArgs.Empty)
        Assert.Equal(New Date(2024, 3, 4), CentralDataStore.Bautagesberichte.SelectedByDatum)
        Assert.True(Main.Button_MenuÄndernBTB.Enabled And Main.Button_MenüLöschenBTB.Enabled And Main.Button_MenuSperrenBTB.Enabled)
        Assert.False(Main.Button_MenuNeuBTB.Enabled)
    End Sub

    <Fact>
    Public Sub J8_DatumWaehlenCreatesTheReportAndOpensTheEditor()
        Dim file As String = MakeProject()
        Dim editorDate As String = Nothing
        ' "Datum wählen" → 05.03.2024 in the date dialog → "Ja" → the editor opens on the new report.
        Dim tm As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    If Not f.Visible Then Continue For
                                    If TypeOf f Is dlg_SelectDate Then
                                        DirectCast(f, dlg_SelectDate).MonthCalendar1.SetDate(New Date(2024, 3, 5))
                                        DirectCast(f, dlg_SelectDate).Button_Apply.PerformClick()
                                    ElseIf f.GetType().Name = "MessageBoxForm" Then
                                        f.DialogResult = DialogResult.Yes
                                    ElseIf TypeOf f Is dlg_BTB Then
                                        editorDate = DirectCast(f, dlg_BTB).Label_Datum.Text
                                        DirectCast(f, dlg_BTB).Button_Close.PerformClick()
                                    End If
                                Next
                            End Sub
        tm.Start()
        Kalender.ClickOnCalenderBtnAddDate(Nothing, EventArgs.Empty)
        tm.Dispose()

        Assert.Equal(1L, CLng(QueryScalar(file, "select count(*) from bautagesbericht where datum='2024-03-05 00:00:00'")))
        Assert.Equal(New Date(2024, 3, 5).ToString("ddd dd.MM.yy"), editorDate)
        Assert.Equal(1, CentralDataStore.Bautagesberichte.AnzahlBTB)
    End Sub

    <Fact>
    Public Sub J9_EditorAddsPersonnelAndAutosavesTheGeneralData()
        Dim file As String = MakeProject(New Date(2024, 3, 4))
        Dim id As Integer = CentralDataStore.Bautagesberichte.BTB(1).ID
        Dim saved As Object() = Nothing
        WhileShown(Of dlg_BTB)(Sub(f)
                                           ' Personnel: tick Meier in the company's tree, 07:00 as start, "Hinzufügen".
                                           f.TreeView_Pers.Nodes(0).Nodes(0).Nodes(0).Checked = True
                                           f.MaskedTextBox_PersZeitVon.Text = "07:00"
                                           f.PersHinzufügenToolStripMenuItem.PerformClick()
                                           ' Meier is a single person: ticked and added again, he is not stored a second time.
                                           f.TreeView_Pers.Nodes(0).Nodes(0).Nodes(0).Checked = True
                                           Click(f, "PersHinzufügenToolStripMenuItem_Click")
                                           ' Weather, then the author: its TextChanged saves the general data.
                                           f.ComboBox_TempMin.Text = "5"
                                           f.CheckBox_Sonne.Checked = True
                                           f.ComboBox_Bearbeiter.Text = "Schulz"
                                           saved = {QueryScalar(file, "select verfasser from bautagesbericht where nr=" & id),
                                                    QueryScalar(file, "select mintemp from bautagesbericht where nr=" & id),
                                                    QueryScalar(file, "select sonne from bautagesbericht where nr=" & id)}
                                           f.Button_Close.PerformClick()
                                       End Sub,
                           Sub() Click(Main, "Button_MenuÄndernBTB_Click"))

        Assert.Equal("07:00", CStr(QueryScalar(file, "select zeit_von from ressourcen_personal_ref where ref_btb=" & id)))
        Assert.Equal(1L, CLng(QueryScalar(file, "select count(*) from ressourcen_personal_ref where ref_btb=" & id)))
        Assert.Equal("Schulz", CStr(saved(0)))
        Assert.Equal(5.0, CDbl(saved(1)))
        Assert.Equal(-1L, CLng(saved(2)))
        Assert.True(CentralDataStore.Bautagesberichte.BTB(1).FlagPersonal)
        Assert.Equal("07:00", CentralDataStore.Bautagesberichte.BTB(1).BstZeitVon.ToShortTimeString)
    End Sub

    <Fact>
    Public Sub J9_EditorPhotoFromFileIsStoredAndListed()
        Dim file As String = MakeProject(New Date(2024, 3, 4))
        Dim id As Integer = CentralDataStore.Bautagesberichte.BTB(1).ID
        Dim pic As String = Path.Combine(Path.GetDirectoryName(file), "baustelle.jpg")
        SaveJpeg(pic, "2024:03:04 10:00:00")
        Dim rows As Integer = -1
        Dim idShown As Boolean = True
        WhileShown(Of dlg_BTB)(Sub(f)
                                           ' The file dialog opens on an empty folder: Mono's dialog makes thumbnails of the
                                           ' pictures it lists on a thread that deadlocks with an immediate "Open".
                                           f.OpenFileDialog_Fotos.InitialDirectory = NewTempFolder()
                                           AnswerDialogs(DialogResult.OK, Sub() Click(f, "BTBFotoDateiToolStripMenuItem_Click"), f.OpenFileDialog_Fotos, pic)
                                           rows = f.DataGridView_FotosBTB.Rows.Count
                                           idShown = f.DataGridView_FotosBTB.Columns("ID").Visible
                                           f.Button_Close.PerformClick()
                                       End Sub,
                           Sub() Click(Main, "Button_MenuÄndernBTB_Click"))

        Assert.Equal(1, rows)
        Assert.False(idShown)
        Assert.Equal(CDate("2024-03-04 10:00:00"), CDate(QueryScalar(file, "select datum_exif from bilder where file='baustelle.jpg' and ref_btb=" & id)))
    End Sub

    <Fact>
    Public Sub J9_WeatherTypedInOneReportIsNotSavedIntoTheNext()
        Dim file As String = MakeProject(New Date(2024, 3, 4), New Date(2024, 3, 5))
        Dim first As Integer = CentralDataStore.Bautagesberichte.BTB(IndexOf(New Date(2024, 3, 4))).ID
        Dim second As Integer = CentralDataStore.Bautagesberichte.BTB(IndexOf(New Date(2024, 3, 5))).ID
        ' 4, 12 and 8 °C are no items of the lists; "Schließen" saves them.
        Main.SetSelectionInBTBTable(first, Nothing)
        WhileShown(Of dlg_BTB)(Sub(f)
                                           f.ComboBox_TempMin.Text = "4"
                                           f.ComboBox_TempMax.Text = "12"
                                           f.ComboBox_TempBauteil.Text = "8"
                                           f.Button_Close.PerformClick()
                                       End Sub,
                           Sub() Click(Main, "Button_MenuÄndernBTB_Click"))
        ' The next report, with no weather, is opened and closed.
        Dim shown As String = Nothing
        Main.SetSelectionInBTBTable(second, Nothing)
        WhileShown(Of dlg_BTB)(Sub(f)
                                           shown = f.ComboBox_TempMin.Text & "/" & f.ComboBox_TempMax.Text & "/" & f.ComboBox_TempBauteil.Text
                                           f.Button_Close.PerformClick()
                                       End Sub,
                           Sub() Click(Main, "Button_MenuÄndernBTB_Click"))

        Assert.Equal(12.0, CDbl(QueryScalar(file, "select maxtemp from bautagesbericht where nr=" & first)))
        Assert.Equal({DBNull.Value, DBNull.Value, DBNull.Value}, {"mintemp", "maxtemp", "bauteiltemp"}.Select(Function(c) QueryScalar(file, "select " & c & " from bautagesbericht where nr=" & second)))
        Assert.Equal("//", shown)
        Assert.Equal("", CentralDataStore.Bautagesberichte.BTB(IndexOf(New Date(2024, 3, 5))).Temp_min)
    End Sub

    <Fact>
    Public Sub J9_PhotoDeleteRemovesThePhotoAtTheFirstTry()
        Dim file As String = MakeProject(New Date(2024, 3, 4))
        Dim id As Integer = CentralDataStore.Bautagesberichte.BTB(1).ID
        Dim pic As String = Path.Combine(Path.GetDirectoryName(file), "baustelle.jpg")
        SaveJpeg(pic, Nothing)
        DataBaseCenter.SaveImageinDB(CentralOperations.GetResizedImagesByFileName(pic, id, 1))
        DataBaseCenter.SaveImageinDB(CentralOperations.GetResizedImagesByFileName(pic, id, 1))
        ' The second photo names a work item that was deleted since.
        DataBaseCenter.ExecuteSQLString("insert into bilder_ref (ref_bild,typ,ref_typ) values(" & QueryScalar(file, "select max(id) from bilder").ToString & ",2,9999)")
        MainWindow.OpenBautagesberichte()
        Main.SetSelectionInBTBTable(id, Nothing)
        Dim left As Long = -1
        WhileShown(Of dlg_BTB)(Sub(f)
                                           ' "Weitere Einträge" shows the photos; a click on the first one's row, then "Löschen" → "Ja".
                                           f.TabControl_Main.SelectedTab = f.TabPage_Eintrage
                                           Dim g As DataGridView = f.DataGridView_FotosBTB
                                           g.CurrentCell = g.Rows(0).Cells("Bildtext")
                                           f.GetType().GetMethod("DataGridView_FotosBTB_CellClick", Flags).Invoke(f, {g, New DataGridViewCellEventArgs(g.CurrentCell.ColumnIndex, 0)})
                                           AnswerDialogs(DialogResult.Yes, Sub() f.FotoBTBLöschenToolStripMenuItem.PerformClick())
                                           left = CLng(QueryScalar(file, "select count(*) from bilder where ref_btb=" & id))
                                           f.Button_Close.PerformClick()
                                       End Sub,
                           Sub() Click(Main, "Button_MenuÄndernBTB_Click"))

        Assert.Equal(1L, left)
    End Sub

    <Fact>
    Public Sub J10_DeleteRemovesTheReportWithItsRows()
        Dim file As String = MakeProject(New Date(2024, 3, 4), New Date(2024, 3, 5))
        Dim first As Integer = CentralDataStore.Bautagesberichte.BTB(IndexOf(New Date(2024, 3, 4))).ID
        Dim second As Integer = CentralDataStore.Bautagesberichte.BTB(IndexOf(New Date(2024, 3, 5))).ID
        DataBaseCenter.SaveLeistungToBTB(first, New BauleistungStruktur With {.Baufirma = "Firma A", .Leistungstext = "Schalung", .BAPVorgang = "", .Vertrag = True}, -1)
        DataBaseCenter.SaveRemarkInternToBTB(first, New RemarksInternStruktur With {.RefKat = 1, .Text = "Lieferung"}, "remarks", -1)
        ' The report's photo and obstruction link, and a photo of obstruction 1 (typ 2), whose ID is the report's too.
        DataBaseCenter.ExecuteSQLString("insert into bilder (ref_btb, typ, file) values (" & first & ", 1, 'btb.jpg')")
        DataBaseCenter.ExecuteSQLString("insert into bilder (ref_btb, typ, file) values (" & first & ", 2, 'bb.jpg')")
        DataBaseCenter.ExecuteSQLString("insert into behinderungen_btb (ref_bb, ref_btb) values (1, " & first & ")")

        Main.SetSelectionInBTBTable(first, Nothing)
        Dim seen = AnswerDialogs(DialogResult.Yes, Sub() Click(Main, "Button_MenüLöschenBTB_Click"))

        Assert.Contains(seen, Function(m) m.Contains("Soll der Bautagesbericht vom " & New Date(2024, 3, 4).ToShortDateString))
        Assert.Equal(0L, CLng(QueryScalar(file, "select count(*) from bautagesbericht where nr=" & first)))
        Assert.Equal(0L, CLng(QueryScalar(file, "select count(*) from leistungen_ref where ref_btb=" & first)))
        Assert.Equal(0L, CLng(QueryScalar(file, "select count(*) from remarks where ref_btb=" & first)))
        Assert.Equal("bb.jpg", CStr(QueryScalar(file, "select group_concat(file) from bilder")))
        Assert.Equal(0L, CLng(QueryScalar(file, "select count(*) from behinderungen_btb")))
        Assert.Equal(1, CentralDataStore.Bautagesberichte.AnzahlBTB)
        Assert.Equal(second, CentralDataStore.Bautagesberichte.BTB(1).ID)
        Assert.Equal(1, CentralDataStore.Bautagesberichte.BTB(1).Nr)
        ' The remaining report is the selected one, so "Ändern" works on it.
        Assert.Equal(second, CentralDataStore.Bautagesberichte.SelectedByID)
        Assert.Equal(1, CentralDataStore.Bautagesberichte.SelectedByIndex)
    End Sub

    <Fact>
    Public Sub J11_LockDisablesEditDeleteAndPrintAndUnlockReleasesThem()
        Dim file As String = MakeProject(New Date(2024, 3, 4))
        Dim id As Integer = CentralDataStore.Bautagesberichte.BTB(1).ID
        Main.SetSelectionInBTBTable(id, Nothing)

        AnswerDialogs(DialogResult.Yes, Sub() Click(Main, "Button_MenuSperrenBTB_Click"))
        Assert.Equal(-1L, CLng(QueryScalar(file, "select flag_lock from bautagesbericht where nr=" & id)))
        ' A click on the report's row in the grid.
        Dim row As Integer = Main.DataGridView_BTB.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Tag) = CStr(id)).Index
        Main.GetType().GetMethod("DataGridView_BTB_CellClick", Flags).Invoke(Main, {Main.DataGridView_BTB, New DataGridViewCellEventArgs(1, row)})
        Assert.False(Main.Button_MenuÄndernBTB.Enabled Or Main.Button_MenüLöschenBTB.Enabled Or Main.Button_MenuDruckenBTB.Enabled)
        ' Delete is refused for a locked report.
        Dim seen = AnswerDialogs(DialogResult.OK, Sub() Click(Main, "Button_MenüLöschenBTB_Click"))
        Assert.Contains(seen, Function(m) m.Contains("Löschen nicht möglich, da der Bautagesbericht gesperrt ist!"))

        AnswerDialogs(DialogResult.Yes, Sub() Click(Main, "Button_MenuSperrenBTB_Click"))
        Main.GetType().GetMethod("DataGridView_BTB_CellClick", Flags).Invoke(Main, {Main.DataGridView_BTB, New DataGridViewCellEventArgs(1, row)})
        Assert.Equal(0L, CLng(QueryScalar(file, "select flag_lock from bautagesbericht where nr=" & id)))
        Assert.True(Main.Button_MenuÄndernBTB.Enabled And Main.Button_MenüLöschenBTB.Enabled)
    End Sub

    <Fact>
    Public Sub J13_BatchImportStoresPhotosByTheirExifDate()
        Dim file As String = MakeProject(New Date(2024, 3, 4), New Date(2024, 3, 5))
        Dim folder As String = NewTempFolder()
        SaveJpeg(Path.Combine(folder, "a.jpg"), "2024:03:04 09:15:00")
        SaveJpeg(Path.Combine(folder, "b.jpg"), "2024:03:05 14:00:00")
        SaveJpeg(Path.Combine(folder, "c.jpg"), "2024:04:01 08:00:00")
        Dim abc As String = String.Join(" ", {"a.jpg", "b.jpg", "c.jpg"}.Select(Function(n) """" & Path.Combine(folder, n) & """"))
        Dim first, again As List(Of String)
        WhileShown(Of dlg_ImportListFotos)(Sub(f)
                                                       ' An empty folder to start in (see the photo test above); the names are full paths.
                                                       f.OpenFileDialog_Fotos.InitialDirectory = NewTempFolder()
                                                       Dim notes = Function() f.DataGridView_Fotos.Rows.Cast(Of DataGridViewRow).Select(Function(r) IO.Path.GetFileName(CStr(r.Cells("Datei").Value)) & ": " & CStr(r.Cells("Bem").Value)).ToList()
                                                       AnswerDialogs(DialogResult.OK, Sub() f.Button_Ausw_BauLst.PerformClick(), f.OpenFileDialog_Fotos, abc)
                                                       first = notes()
                                                       AnswerDialogs(DialogResult.OK, Sub() f.Button_ImportFotos.PerformClick())
                                                       ' A second run finds the imported photos in their reports.
                                                       AnswerDialogs(DialogResult.OK, Sub() f.Button_Ausw_BauLst.PerformClick(), f.OpenFileDialog_Fotos, abc)
                                                       again = notes()
                                                       f.Close()
                                                   End Sub,
                           Sub() dlg_ImportListFotos.Init())

        Assert.Equal({"a.jpg: Bereit zum importieren.", "b.jpg: Bereit zum importieren.", "c.jpg: Kein zugehöriger BTB gefunden!"}, first)
        Assert.Equal({"a.jpg: Bild bereits vorhanden!", "b.jpg: Bild bereits vorhanden!", "c.jpg: Kein zugehöriger BTB gefunden!"}, again)
        For Each p In {("a.jpg", New Date(2024, 3, 4)), ("b.jpg", New Date(2024, 3, 5))}
            Dim id As Integer = CentralDataStore.Bautagesberichte.BTB(IndexOf(p.Item2)).ID
            Assert.Equal(1L, CLng(QueryScalar(file, "select count(*) from bilder where file='" & p.Item1 & "' and ref_btb=" & id)))
        Next
        Assert.Equal(2L, CLng(QueryScalar(file, "select count(*) from bilder")))
    End Sub

End Class
