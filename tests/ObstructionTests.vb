Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' The obstructions page (J14 to J18): the list's filters, "Neu", "Ändern" with its linked reports
''' and schedule tasks, "Löschen" and "Sperren", each through MainWindow's own handlers; the modal
''' dialog "Störungen und Behinderungen" is worked by a timer as a user would work it.
''' </summary>
Public Class ObstructionTests

    ''' <summary>
    ''' The first report day: MakeSite puts its two daily reports on this day and the next, and both
    ''' schedule tasks run from it for five days, so the tests' dates and calendar checks all count
    ''' from here.
    ''' </summary>
    Private Shared ReadOnly Day1 As New Date(2026, 3, 2)
    ''' <summary>
    ''' Instance and non-public only: MainWindow's handlers, Control.OnClick,
    ''' DataGridView.OnCellClick and the message box's text field are all reached with these flags,
    ''' and a public member would not be found, so GetMethod would return Nothing.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    ''' <summary>
    ''' Runs action; once a visible form of type T satisfies ready (inside action's modal loop), works
    ''' it with act. An exception in act closes the form and fails the test.
    ''' </summary>
    Private Shared Sub WithDialog(Of T As Form)(ready As Func(Of T, Boolean), act As Action(Of T), action As Action)
        ' Set inside the tick and rethrown only after action returns, so the failure surfaces on
        ' the test's own call once the dialog's modal loop has ended.
        Dim failure As Exception = Nothing
        ' A Windows Forms timer ticks through the UI thread's message loop, so it keeps firing
        ' while action sits in a modal ShowDialog; it checks the open forms every 50 ms.
        Dim tm As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                ' The open forms are copied first because act may close a form,
                                ' which changes Application.OpenForms while it is being walked.
                                For Each f As T In Application.OpenForms.OfType(Of T)().ToList()
                                    ' A form can be open before it is shown or filled; ready lets
                                    ' a test wait, for example, until the dialog's report list
                                    ' holds both reports.
                                    If f.Visible AndAlso ready(f) Then
                                        ' Stopped before act so the form is worked once only, and
                                        ' so a nested modal loop inside act (a picker dialog or a
                                        ' message box) cannot tick into this handler again.
                                        tm.Stop()
                                        Try
                                            act(f)
                                        Catch ex As Exception
                                            ' Closing the form ends the modal loop that action is
                                            ' blocked in, so a failing act cannot hang the test.
                                            failure = ex
                                            f.Close()
                                        End Try
                                        ' Only one matching form is worked per tick.
                                        Exit For
                                    End If
                                Next
                            End Sub
        ' Started before action because action does not return until its dialog closes.
        tm.Start()
        Try
            ' Usually a MainWindow handler that opens the dialog modally; the timer's act runs
            ' while this call is still pending.
            action()
        Finally
            ' Disposed even when action throws, so the timer never ticks into a later test; if
            ' ready never held, action simply returns and act was never run.
            tm.Dispose()
        End Try
        ' The form's type name is prefixed to the message, and the original exception is kept as
        ' the inner one with its stack.
        If failure IsNot Nothing Then Throw New Exception(GetType(T).Name & ": " & failure.Message, failure)
    End Sub

    ''' <summary>Runs a handler of MainWindow's default instance, as its Handles clause does.</summary>
    Private Shared Sub Click(handler As String, Optional e As EventArgs = Nothing)
        ' EventArgs.Empty has the type EventArgs, which selects a handler with the usual (Object,
        ' EventArgs) signature.
        If e Is Nothing Then e = EventArgs.Empty
        ' The handler is looked up by its exact parameter types, so passing
        ' DataGridViewCellEventArgs finds a CellClick handler; it is invoked on Main with Nothing
        ' as sender.
        GetType(MainWindow).GetMethod(handler, Flags, Nothing, {GetType(Object), e.GetType()}, Nothing).Invoke(Main, {Nothing, e})
    End Sub

    ''' <summary>A click on the row showing the obstruction with this number ("[nr] Lfd. Nr ...") in MainWindow's list.</summary>
    Private Shared Sub ClickObstruction(nr As Integer)
        ' Header rows have an empty number cell, so CStr gives "" and they never match; the space
        ' after the bracket keeps nr 1 from matching a row numbered 12. First throws when no row
        ' shows that number.
        Dim row As DataGridViewRow = Main.DataGridView_BHA.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(2).Value).StartsWith("[" & nr & "] "))
        ' Column 4 is the title column, the same cell MainWindowTests reads the title from.
        Click("DataGridView_BHA_CellClick", New DataGridViewCellEventArgs(4, row.Index))
    End Sub

    ''' <summary>In the dialog: selects a report in the list of reports and clicks it.</summary>
    Private Shared Sub ClickReport(f As dlg_Storung, index As Integer)
        ' The item is selected first because the click below is raised without a mouse, so nothing
        ' else would select it.
        f.ListView_BTB.Items(index).Selected = True
        ' OnClick is protected on Control; invoking it raises the ListView's Click event, which
        ' has no PerformClick of its own.
        GetType(Control).GetMethod("OnClick", Flags).Invoke(f.ListView_BTB, {EventArgs.Empty})
    End Sub

    ''' <summary>In the dialog: a click on a cell of one of its photo grids.</summary>
    Private Shared Sub ClickCell(grid As DataGridView, column As String, row As Integer)
        ' OnCellClick is protected; the column is found by name, so the grid's column order does
        ' not matter to the tests.
        GetType(DataGridView).GetMethod("OnCellClick", Flags).Invoke(grid, {New DataGridViewCellEventArgs(grid.Columns(column).Index, row)})
    End Sub

    ''' <summary>
    ''' Every obstruction here is new (ID -1) and has its cause and effect texts set to "" instead
    ''' of Nothing. A date passed as Nothing arrives as Date's default value, which the tests use
    ''' for an obstruction without start or end.
    ''' </summary>
    Private Shared Function Obstruction(typ As String, title As String, von As Date, bis As Date) As BehinderungenBasisStruktur
        Return New BehinderungenBasisStruktur With {.ID = -1, .Typ = typ, .BezKurz = title, .Bearbeiter = "Meier", .Ort = "", .Anfang = von, .Ende = bis,
            .Urs_Witt_list = "", .Urs_Witt_txt = "", .Urs_witt_memo = "", .Ausw_list = "", .Ausw_txt = "", .Ausw_memo = ""}
    End Function

    ''' <summary>
    ''' A project with the schedule tasks 12 and 13, two daily reports (Day1 and the day after, made
    ''' as "Neu" makes them and not edited since) with a foreman, a crane and a work item each, and
    ''' the given obstructions (numbered 1, 2, ... in this order); opened as "Öffnen" does, with every
    ''' filter of the list ticked.
    ''' </summary>
    Private Shared Function MakeSite(ParamArray obstructions As BehinderungenBasisStruktur()) As String
        ' Opened once so that DataBaseCenter works on this file for the writes below.
        Dim file As String = CreateProject()
        OpenProject(file)
        ' The project's own plan is loaded with its calendar and only its task list is replaced.
        Dim bap As BauablaufplanStruktur = DataBaseCenter.GetBauablauf()
        DataBaseCenter.GetBauablaufplanKalender(bap)
        bap.AnzahlVorgange = 2
        ' ReDim to 2 gives the slots 0 to 2; the tasks fill slots 1 and 2, matching
        ' AnzahlVorgange, and slot 0 stays empty.
        ReDim bap.Vorgange(2)
        For i = 1 To 2
            ' UIDs 11 + i give 12 and 13, the values the task-picking test reads back; each task
            ' spans Day1 to Day1 + 4 days.
            bap.Vorgange(i) = New BauablaufVorgangeStruktur With {.UID = 11 + i, .PSPNr = i.ToString, .Name = "Vorgang " & i, .nr1 = i, .Dauer = "5",
                .Anfang = Day1, .Ende = Day1.AddDays(4), .VorgangerUID = "", .NachfolgerUID = "", .KalenderName = "Standard"}
        Next
        ' The edited plan is written to the database.
        DataBaseCenter.SaveBAPToDB(bap)
        ' One person resource and one equipment resource are saved to the project; each report
        ' below gets both.
        DataBaseCenter.SaveNewPers("Polier", "Bauleitung", "Meier", "Eigen", True, 1)
        DataBaseCenter.SaveNewGer("Hebezeug", "Kran", "LTM 1050", True, 1)
        ' The save calls above return no IDs, so both are read back from the database by a field
        ' the row was saved with.
        Dim persId As Integer = CInt(QueryScalar(file, "select id from ressourcen_personal where pers_name='Meier'"))
        Dim gerId As Integer = CInt(QueryScalar(file, "select id from ressourcen_gerat where typ_bez='LTM 1050'"))
        ' d = 0 and 1 make the reports for Day1 and the day after, numbered 1 and 2 in the report
        ' list.
        For d = 0 To 1
            Dim id As Integer = DataBaseCenter.CreateNewBTB(Day1.AddDays(d))
            ' The person is booked as 3 people at 8 hours each with a total of 24; J16 finds
            ' exactly these values copied into the obstruction's personnel rows.
            DataBaseCenter.SavePersToBTB(id, New PersonalStruktur With {.id = persId, .Count = 3, .ZeitVon = "07:00", .ZeitBis = "16:00", .ZeitPause = "01:00", .ZeitDauer = "8", .ZeitDauerTTL = "24"}, -1)
            ' The crane is booked once for 5 hours.
            DataBaseCenter.SaveGerToBTB(id, New GerateStruktur With {.id = gerId, .Count = 1, .ZeitVon = "07:00", .ZeitBis = "12:00", .ZeitPause = "00:00", .ZeitDauer = "5", .ZeitDauerTTL = "5"}, -1)
            ' The work texts differ per report ("Aushub 0", "Aushub 1"), and no schedule task is
            ' linked.
            DataBaseCenter.SaveLeistungToBTB(id, New BauleistungStruktur With {.Baufirma = "Bau GmbH", .Leistungstext = "Aushub " & d, .BAPVorgang = "", .Vertrag = True}, -1)
        Next
        ' Saved in the order given, so the first obstruction is number 1, the second number 2, and
        ' so on.
        For Each o In obstructions
            DataBaseCenter.SaveBehinderung(o)
        Next
        ' The filters are ticked before the final open so the list built by OpenProject shows
        ' running, finished and incomplete obstructions sorted by running number.
        Main.CheckBox_BHALaufende.Checked = True
        Main.CheckBox_BHAAbgeschlossen.Checked = True
        Main.CheckBox_BHAUnvollständig.Checked = True
        Main.RadioButton_ListBHA_SortByLfdNr.Checked = True
        ' Opening again reloads reports, obstructions and calendar from the file, so MainWindow
        ' shows everything written above directly through DataBaseCenter.
        OpenProject(file)
        Return file
    End Function

    ''' <summary>Gives the report at this index of the list count photos (one JPEG file) and opens the project again.</summary>
    Private Shared Sub AddReportPhotos(file As String, index As Integer, count As Integer)
        ' A blank 400 × 300 JPEG is written next to the project file; later calls overwrite the
        ' same file.
        Dim pic As String = Path.Combine(Path.GetDirectoryName(file), "kran.jpg")
        Using bmp As New Bitmap(400, 300)
            bmp.Save(pic, Imaging.ImageFormat.Jpeg)
        End Using
        ' The same picture is stored count times, giving that many separate photo records for the
        ' report's ID; in a fresh project these get the IDs 1, 2, and so on.
        For i = 1 To count
            DataBaseCenter.SaveImageinDB(CentralOperations.GetResizedImagesByFileName(pic, Bautagesberichte.BTB(index).ID, 1))
        Next
        ' Reopened so the photos are loaded into the reports.
        OpenProject(file)
    End Sub

    ''' <summary>The titles in MainWindow's obstruction list, in its order (header rows have none).</summary>
    Private Shared Function ListedTitles() As String
        ' Rows with an empty number cell are type headers and are skipped; the titles are joined
        ' with ";" in display order, so a test compares the whole list with one string such as
        ' "Kran;Plan;Strom".
        Return String.Join(";", Main.DataGridView_BHA.Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells(2).Value) <> "").Select(Function(r) CStr(r.Cells(4).Value)))
    End Function

    ''' <summary>The obstruction selected in MainWindow's list.</summary>
    Private Shared Function Selected() As BehinderungenBasisStruktur
        ' Read from the loaded obstruction data through the selected index, not from the grid's
        ' cells.
        Return Behinderungen.BehinderungenDaten(Behinderungen.SelectedByListIndex)
    End Function

    ' ------------------------------------------------------------------- J14 to J18, one each

    <Fact>
    Public Sub J14_ListFiltersByTypeAndStateSortsAndMarksTheClickedObstruction()
        ' "Kran" has a start and no end, "Strom" has both, and "Plan" has neither; two are of type
        ' Behinderung and one is a Störbericht, which the list groups under separate type headers.
        MakeSite(Obstruction("Behinderung", "Kran", Day1, Nothing), Obstruction("Störbericht", "Strom", Day1, Day1.AddDays(1)), Obstruction("Behinderung", "Plan", Nothing, Nothing))
        Assert.Equal("Kran;Plan;Strom", ListedTitles())
        Assert.Equal("3 / 3 Störungen", Main.Label_ListBHACountShow.Text)

        ' Setting Checked raises no Click, so the filter handler is run by name to rebuild the
        ' list; the same handler also serves the type list below.
        Main.CheckBox_BHAAbgeschlossen.Checked = False
        Click("CheckBox_BHALaufende_Click")
        ' With finished ones hidden only "Strom", the obstruction with an end, drops out.
        Assert.Equal("Kran;Plan", ListedTitles())
        Main.CheckBox_BHAAbgeschlossen.Checked = True
        Main.CheckedListBox_BHATypes.SetItemChecked(Main.CheckedListBox_BHATypes.Items.IndexOf("Behinderung"), False)
        Click("CheckBox_BHALaufende_Click")
        Assert.Equal("Strom", ListedTitles())
        ' The label reads shown / total: one of the three obstructions passes the type filter.
        Assert.Equal("1 / 3 Störungen", Main.Label_ListBHACountShow.Text)
        Main.CheckedListBox_BHATypes.SetItemChecked(Main.CheckedListBox_BHATypes.Items.IndexOf("Behinderung"), True)
        ' The date sort button is checked, and the running-number button's Click handler rebuilds
        ' the list; the list comes out in date order.
        Main.RadioButton_ListBHA_SortByDatum.Checked = True
        Click("RadioButton_ListBHA_SortByLfdNr_Click")
        ' "Plan" has no start, so Date's default sorts it before "Kran" within the Behinderung
        ' group, and "Strom" stays under its own type.
        Assert.Equal("Plan;Kran;Strom", ListedTitles())

        ' "Strom" is obstruction 2; it runs from Day1 to the next day, so exactly those two
        ' calendar labels get a single border, and each label's Tag holds its date.
        ClickObstruction(2)
        Assert.Equal("Strom", Selected().BezKurz)
        Assert.True(Main.Button_MenuÄndernBHA.Enabled)
        Dim marked = Kalender.LabelListOfCalenderDays.Where(Function(l) l.BorderStyle = BorderStyle.FixedSingle).Select(Function(l) CDate(l.Tag)).ToList()
        Assert.Equal({Day1, Day1.AddDays(1)}, marked)
    End Sub

    <Fact>
    Public Sub J15_NewObstructionIsSavedByTheDialogsSave()
        ' The existing "Kran" is number 1, so the new one must become number 2.
        Dim file As String = MakeSite(Obstruction("Behinderung", "Kran", Day1, Nothing))
        ' The dialog counts as ready once its number label reads "Neu".
        WithDialog(Of dlg_Storung)(Function(f) f.Label_BHANr.Text = "Neu",
                                   Sub(f)
                                       f.ComboBox_BHATyp.Text = "Störbericht"
                                       f.TextBox_BHATitel.Text = "Stromausfall"
                                       ' Start and end are typed with their times in the masked
                                       ' boxes; the stored end keeps the 17:00.
                                       f.MaskedTextBox_BHAVon.Text = "02.03.2026 07:00"
                                       f.MaskedTextBox_BHABis.Text = "03.03.2026 17:00"
                                       f.TextBox_BHA_Urs_Plan_Grund_txt.Text = "Pläne fehlen"
                                       f.TextBox_BHA_Urs_Plan_Verurs_txt.Text = "Architekt"
                                       ' The dialog is closed with Button_OptionsBTB; the query
                                       ' below finds the obstruction in the database, so this
                                       ' button saves.
                                       f.Button_OptionsBTB.PerformClick()
                                   End Sub,
                                   Sub() Click("Button_MenuNeuBHA_Click"))

        ' bb_nr is 2 because "Kran" holds 1, but lfdnr is 1 because this is the first Störbericht:
        ' the running number counts within a type.
        Assert.Equal(1L, CLng(QueryScalar(file, "select count(*) from behinderungen_daten where bb_nr=2 and lfdnr=1 and stortyp='Störbericht' and bez_kurz='Stromausfall'")))
        Assert.Equal(New Date(2026, 3, 3, 17, 0, 0), CDate(QueryScalar(file, "select ende from behinderungen_daten where bb_nr=2")))
        ' The planning cause keeps its own free text beside the reason's.
        Assert.Equal("Architekt", CStr(QueryScalar(file, "select Urs_Plan_Verurs_txt from behinderungen_daten where bb_nr=2")))
        ' No schedule task was picked, so none is linked.
        Assert.Equal(0L, CLng(QueryScalar(file, "select count(*) from behinderungen_vorgang where ref_bb=2")))
        ' The new obstruction is the one selected in MainWindow's list, and it has no tasks.
        Assert.Equal("Stromausfall", Selected().BezKurz)
        Assert.Equal(0, Selected().BAP.AnzahlVorgange)
        ' The header row's Tag holds the type name, and the new obstruction must be the row right
        ' below it.
        Dim header As Integer = Main.DataGridView_BHA.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Tag) = "Störbericht").Index
        Assert.Equal("Stromausfall", CStr(Main.DataGridView_BHA.Rows(header + 1).Cells(4).Value))
    End Sub

    <Fact>
    Public Sub J16_EditLinksBothReportsWithTheirResources()
        ' Rain as the cause: the linked reports' weather is listed.
        Dim rain As BehinderungenBasisStruktur = Obstruction("Behinderung", "Kran", Day1, Nothing)
        ' "1" goes into the weather-cause list; the test's own comment gives the effect checked
        ' below.
        rain.Urs_Witt_list = "1"
        Dim file As String = MakeSite(rain)
        ' "Ändern" edits the obstruction selected in MainWindow's list, so it is clicked first.
        ClickObstruction(1)
        ' -1 would remain if act never ran, which makes the assert below fail visibly.
        Dim weatherRows As Integer = -1
        ' Ready once the dialog lists both of MakeSite's reports.
        WithDialog(Of dlg_Storung)(Function(f) f.ListView_BTB.Items.Count = 2,
                                   Sub(f)
                                       ' Pressed before the reports are worked on; the last test
                                       ' presses it only while Panel_BHAÜbersicht is hidden.
                                       f.Button_BTBZuordnen.PerformClick()
                                       ' For each report in turn: select it, tick every resource
                                       ' it offers (person, crane, work item) and add them, which
                                       ' also links the report.
                                       For i = 0 To 1
                                           ClickReport(f, i)
                                           For Each it As ListViewItem In f.ListView_BTB_Ress_Verfügbar.Items
                                               it.Checked = True
                                           Next
                                           f.BTBBHA_Hinzufügen_ToolStripMenuItem.PerformClick()
                                       Next
                                       ' Read here because the dialog's controls are gone once it
                                       ' closes.
                                       weatherRows = f.ListView_BHAWitterung.Items.Count
                                       ' "Zeit aus BTB" runs before the save so the changed end
                                       ' date is written with it.
                                       f.Button_ZeitAusBTB.PerformClick()
                                       f.Button_OptionsBTB.PerformClick()
                                   End Sub,
                                   Sub() Click("Button_MenuÄndernBHA_Click"))

        ' One weather row for each of the two linked reports.
        Assert.Equal(2, weatherRows)
        ' Two report links, and the personnel rows carry the report's booking (3 people, 8 hours,
        ' 24 in total) once per report.
        Assert.Equal(2L, CLng(QueryScalar(file, "select count(*) from behinderungen_btb where ref_bb=1")))
        Assert.Equal(2L, CLng(QueryScalar(file, "select count(*) from ressourcen_personal_storung where [count]=3 and zeit_az_dauer=8 and ttl_az=24")))
        Assert.Equal(2L, CLng(QueryScalar(file, "select count(*) from behinderungen_leistungen where ref_bb=1")))
        ' "Zeit aus BTB": the obstruction now ends on the last linked report's day.
        Assert.Equal(Day1.AddDays(1), CDate(QueryScalar(file, "select ende from behinderungen_daten where bb_nr=1")))
        ' The list's people, truck and building icons stand on these counts.
        Dim b As BehinderungenBasisStruktur = Selected()
        ' Both the obstruction's report list and its counts are indexed from 1.
        Assert.Equal(2, b.AnzahlBTB)
        Assert.Equal({1, 1, 1, 1, 1, 1}, {b.BTB(1).PersonalCount, b.BTB(1).GerateCount, b.BTB(1).BauleistungCount, b.BTB(2).PersonalCount, b.BTB(2).GerateCount, b.BTB(2).BauleistungCount})
        ' The obstruction's row is found by its Tag, the obstruction number as a string; column 5
        ' names the cause.
        Assert.Equal("Witterung", CStr(Main.DataGridView_BHA.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Tag) = "1").Cells(5).Value))
    End Sub

    <Fact>
    Public Sub J17_DeleteRemovesTheObstruction()
        ' Two obstructions so the delete can be checked to leave the other one in place.
        Dim file As String = MakeSite(Obstruction("Behinderung", "Kran", Day1, Nothing), Obstruction("Behinderung", "Plan", Nothing, Nothing))
        ClickObstruction(2)
        ' AnswerDialogs answers the confirmation with Yes and returns the texts of the message
        ' boxes seen; Single asserts there was exactly one.
        Dim seen = AnswerDialogs(DialogResult.Yes, Sub() Click("Button_MenuLöschenBHA_Click"))

        Assert.Contains("Behinderung Nr. 2 gelöscht werden?", seen.Single())
        Assert.Equal(0L, CLng(QueryScalar(file, "select count(*) from behinderungen_daten where bb_nr=2")))
        ' The count in memory drops as well as the database row.
        Assert.Equal(1, Behinderungen.AnzahlBehinderungen)
        Assert.Equal("Kran", ListedTitles())
    End Sub

    <Fact>
    Public Sub J18_LockDisablesEditDeleteAndPrintUntilUnlocked()
        ' Obstruction 1 is selected first because "Sperren" acts on the selection.
        Dim file As String = MakeSite(Obstruction("Behinderung", "Kran", Day1, Nothing))
        ClickObstruction(1)
        ' The confirmation is answered Yes; the same handler later unlocks.
        AnswerDialogs(DialogResult.Yes, Sub() Click("Button_MenuSperrenBHA_Click"))

        Assert.True(CBool(QueryScalar(file, "select flag_lock from behinderungen_daten where bb_nr=1")))
        Assert.True(Selected().Locked)
        ' Only "Sperren" stays enabled, since it is the only way to unlock.
        Assert.Equal({False, False, False, True}, {Main.Button_MenuÄndernBHA.Enabled, Main.Button_MenuLöschenBHA.Enabled, Main.Button_MenuDruckenBHA.Enabled, Main.Button_MenuSperrenBHA.Enabled})
        ' A double click still reaches "Ändern", which refuses the locked obstruction.
        Dim seen = AnswerDialogs(DialogResult.OK, Sub() Click("Button_MenuÄndernBHA_Click"))
        Assert.Contains("gesperrt", seen.Single())

        ' A second "Sperren" on the locked obstruction clears the lock in the database and enables
        ' "Ändern" again.
        AnswerDialogs(DialogResult.Yes, Sub() Click("Button_MenuSperrenBHA_Click"))
        Assert.False(CBool(QueryScalar(file, "select flag_lock from behinderungen_daten where bb_nr=1")))
        Assert.True(Main.Button_MenuÄndernBHA.Enabled)
    End Sub

    ' ------------------------------------------------------------------- rules the jobs rest on

    <Fact>
    Public Sub TasksPickedOnANewObstructionAreSavedWithItsRunningNumber()
        ' "Kran" is Behinderung 1, so a new Behinderung must get running number 2.
        Dim file As String = MakeSite(Obstruction("Behinderung", "Kran", Day1, Nothing))
        ' The outer dialog's act runs the inner WithDialog; the outer timer was stopped before
        ' act, so only the inner timer works the task picker, inside the modal loop of
        ' Menu_SelectBAP.
        WithDialog(Of dlg_Storung)(Function(f) f.Label_BHANr.Text = "Neu",
                                   Sub(f)
                                       f.ComboBox_BHATyp.Text = "Behinderung"
                                       f.TextBox_BHATitel.Text = "Plan fehlt"
                                       ' Picking the tasks saves the obstruction once already.
                                       WithDialog(Of dlg_SelectFromTreeview)(Function(p) p.TreeView_BAP.Nodes.Count = 2,
                                                                             Sub(p)
                                                                                 ' The tree holds the two schedule tasks; all are
                                                                                 ' ticked and Button2 confirms the choice.
                                                                                 p.Button_CheckAll.PerformClick()
                                                                                 p.Button2.PerformClick()
                                                                             End Sub,
                                                                             Sub() f.Menu_SelectBAP.PerformClick())
                                       ' The final save must keep the tasks picked above with the
                                       ' running number the earlier save gave it.
                                       f.Button_OptionsBTB.PerformClick()
                                   End Sub,
                                   Sub() Click("Button_MenuNeuBHA_Click"))

        ' Running number 2 within its type, following "Kran".
        Assert.Equal(2L, CLng(QueryScalar(file, "select lfdnr from behinderungen_daten where bb_nr=2")))
        ' Element 0 of the returned tasks is skipped, as in the plan where slot 0 is empty; the
        ' rest are the UIDs 12 and 13 in order.
        Assert.Equal("12;13", String.Join(";", DataBaseCenter.GetBAPForBHA(2).Skip(1).Select(Function(v) v.UID)))
        Assert.Equal("Kran;Plan fehlt", ListedTitles())
    End Sub

    <Fact>
    Public Sub UnlinkingAReportKeepsAnotherObstructionsResourcesOfIt()
        ' Both obstructions start on Day1, so the dialog of each offers both reports.
        Dim file As String = MakeSite(Obstruction("Behinderung", "Kran", Day1, Nothing), Obstruction("Störbericht", "Strom", Day1, Nothing))
        For nr = 1 To 2
            ClickObstruction(nr)
            ' Captured per pass so the lambda knows whether this pass unlinks.
            Dim unlink As Boolean = (nr = 2)
            ' The first obstruction and then the second get the report's foreman; the second lets go again.
            WithDialog(Of dlg_Storung)(Function(f) f.ListView_BTB.Items.Count = 2,
                                       Sub(f)
                                           ClickReport(f, 0)
                                           ' The first resource offered by the first report is
                                           ' linked to the obstruction, which links the report
                                           ' too.
                                           f.ListView_BTB_Ress_Verfügbar.Items(0).Checked = True
                                           f.BTBBHA_Hinzufügen_ToolStripMenuItem.PerformClick()
                                           ' Only obstruction 2 selects the report again and
                                           ' unlinks it, after having linked it in the same
                                           ' dialog.
                                           If unlink Then
                                               ClickReport(f, 0)
                                               f.BTBBHA_Lösen_ToolStripMenuItem.PerformClick()
                                           End If
                                           f.Button_OptionsBTB.PerformClick()
                                       End Sub,
                                       Sub() AnswerDialogs(DialogResult.Yes, Sub() Click("Button_MenuÄndernBHA_Click")))
        Next

        ' Obstruction 2 keeps no link to any report.
        Assert.Equal(0L, CLng(QueryScalar(file, "select count(*) from behinderungen_btb where ref_bb=2")))
        ' The person row obstruction 1 took from report 1 is still there; the count leaves out
        ' element 0 of the returned array.
        Assert.Equal(1, DataBaseCenter.GetBHAPersByBTB("1", Bautagesberichte.BTB(1).ID.ToString).Length - 1)
    End Sub

    <Fact>
    Public Sub OnlyTheSelectedPhotoIsLinkedAndItsPrintFlagToggles()
        ' The first report gets two photos, IDs 1 and 2 in the new project.
        Dim file As String = MakeSite(Obstruction("Behinderung", "Kran", Day1, Nothing))
        AddReportPhotos(file, 1, 2)
        ClickObstruction(1)
        Dim printFlags As New List(Of Boolean)
        WithDialog(Of dlg_Storung)(Function(f) f.ListView_BTB.Items.Count = 2,
                                   Sub(f)
                                       ClickReport(f, 0)
                                       ' Row 1 of the report's photo grid is the second photo, ID
                                       ' 2, and only it is chosen.
                                       ClickCell(f.DataGridView_FotoBTB, "Auswahl", 1)
                                       f.BTBBHA_Hinzufügen_ToolStripMenuItem.PerformClick()
                                       ' Each click on the print cell is read back from the
                                       ' database at once, so the flag is written per click and
                                       ' not only on close; two clicks give on, then off.
                                       For k = 1 To 2
                                           ClickCell(f.DataGridView_BHAFotos, "Drucken", 0)
                                           printFlags.Add(CBool(QueryScalar(file, "select print_bb from bilder where id=2")))
                                       Next
                                       ' Button1 closes this dialog.
                                       f.Button1.PerformClick()
                                   End Sub,
                                   Sub() Click("Button_MenuÄndernBHA_Click"))

        ' Only photo 2 is linked to the obstruction.
        Assert.Equal("2", CStr(QueryScalar(file, "select group_concat(ref_bild) from bilder_ref where typ=3 and ref_typ=1")))
        Assert.Equal({True, False}, printFlags)
    End Sub

    ' ------------------------------------------------------------------- rules the jobs rest on

    <Fact>
    Public Sub ObstructionWithoutTypeIsListedUnderTheEmptyTypeAndTheProjectOpensAgain()
        ' A project with reports but no obstructions.
        Dim file As String = MakeSite()
        WithDialog(Of dlg_Storung)(Function(f) f.Label_BHANr.Text = "Neu",
                                   Sub(f)
                                       ' The type box is left untouched, so the obstruction is
                                       ' saved without a type.
                                       f.TextBox_BHATitel.Text = "Ohne Typ"
                                       f.MaskedTextBox_BHAVon.Text = "02.03.2026 07:00"
                                       f.Button_OptionsBTB.PerformClick()
                                   End Sub,
                                   Sub() Click("Button_MenuNeuBHA_Click"))
        ' Reopened to show that a project holding an obstruction without type still loads and
        ' lists it.
        OpenProject(file)

        Assert.Equal("Ohne Typ", ListedTitles())
        ' The only header row is the one for the empty type, and its Tag is "".
        Assert.Equal("", CStr(Main.DataGridView_BHA.Rows(0).Tag))
    End Sub

    <Fact>
    Public Sub NewReportAfterClickingAnObstructionOpensOnItsStartDayAndListsIt()
        ' The obstruction starts at 07:00 on the day after the reports; "Neu" then makes that day's
        ' report, whose editor lists the obstruction.
        MakeSite(Obstruction("Behinderung", "A", Day1.AddDays(2).AddHours(7), Nothing))
        ' The click selects the obstruction, whose start day Day1 + 2 days then decides the day of
        ' the new report.
        ClickObstruction(1)
        Dim editorDate As String = Nothing
        Dim listed As Integer = -1
        ' Several forms appear one after another here, so a timer of its own handles each kind and
        ' keeps running instead of stopping after the first form.
        Dim tm As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    If Not f.Visible Then Continue For
                                    ' The message box is matched by its type name and its text is
                                    ' read from its non-public field msgbox_text; setting
                                    ' DialogResult on the modal box closes it with that answer.
                                    If f.GetType().Name = "MessageBoxForm" Then
                                        ' "... angelegt werden?" Yes, "Daten aus vorherigen ... übernehmen?" No.
                                        f.DialogResult = If(CStr(f.GetType().GetField("msgbox_text", Flags).GetValue(f)).Contains("angelegt"), DialogResult.Yes, DialogResult.No)
                                    ElseIf TypeOf f Is dlg_BTB Then
                                        ' Both values are read before the editor is closed.
                                        editorDate = DirectCast(f, dlg_BTB).Label_Datum.Text
                                        listed = DirectCast(f, dlg_BTB).ListView_Behinderungen.Items.Count
                                        DirectCast(f, dlg_BTB).Button_Close.PerformClick()
                                    End If
                                Next
                            End Sub
        tm.Start()
        Try
            ' Button_MenuNeuBTB_Click is called directly on Main, without reflection.
            Main.Button_MenuNeuBTB_Click(Nothing, EventArgs.Empty)
        Finally
            tm.Dispose()
        End Try

        ' The editor shows its date in the short "ddd dd.MM.yy" form, two days after Day1.
        Assert.Equal(Day1.AddDays(2).ToString("ddd dd.MM.yy"), editorDate)
        ' The editor lists exactly the obstruction that starts on its day.
        Assert.Equal(1, listed)
    End Sub

    <Fact>
    Public Sub AfterADeleteEditOpensTheObstructionLastClicked()
        ' A to D are numbered 1 to 4.
        MakeSite(Obstruction("Behinderung", "A", Day1, Nothing), Obstruction("Behinderung", "B", Day1, Nothing),
                 Obstruction("Behinderung", "C", Day1, Nothing), Obstruction("Behinderung", "D", Day1, Nothing))
        ' D, number 4, is deleted.
        ClickObstruction(4)
        AnswerDialogs(DialogResult.Yes, Sub() Click("Button_MenuLöschenBHA_Click"))
        ' The new one gets ID 5 and Nr 4.
        WithDialog(Of dlg_Storung)(Function(f) f.Label_BHANr.Text = "Neu",
                                   Sub(f)
                                       f.ComboBox_BHATyp.Text = "Behinderung"
                                       f.TextBox_BHATitel.Text = "E"
                                       f.Button_OptionsBTB.PerformClick()
                                   End Sub,
                                   Sub() Click("Button_MenuNeuBHA_Click"))
        ' Obstruction 1 is clicked first and then number 4, now E, so "Ändern" must open the
        ' obstruction clicked last.
        ClickObstruction(1)
        ClickObstruction(4)
        Dim opened As String = Nothing
        ' Any dialog that is not a new one counts as ready.
        WithDialog(Of dlg_Storung)(Function(f) f.Label_BHANr.Text <> "Neu",
                                   Sub(f)
                                       opened = f.TextBox_BHATitel.Text
                                       f.Button_OptionsBTB.PerformClick()
                                   End Sub,
                                   Sub() Click("Button_MenuÄndernBHA_Click"))

        Assert.Equal("E", opened)
    End Sub

    <Fact>
    Public Sub CalendarShadesTheStartDayOfAnObstructionWithAStartTime()
        ' Starts at 07:00 on Day1 and ends at 16:00 the next day.
        MakeSite(Obstruction("Behinderung", "A", Day1.AddHours(7), Day1.AddDays(1).AddHours(16)))

        ' Both days carry the shading colour, so the time on the start does not keep its day from
        ' being shaded.
        Dim shaded = Kalender.LabelListOfCalenderDays.Where(Function(l) l.BackColor = Color.FromArgb(255, 255, 192, 192)).Select(Function(l) CDate(l.Tag)).ToList()
        Assert.Equal({Day1, Day1.AddDays(1)}, shaded)
    End Sub

    <Fact>
    Public Sub ObstructionOpensWithoutTheLinkedReportDeletedJustBefore()
        Dim file As String = MakeSite(Obstruction("Behinderung", "Kran", Day1, Nothing))
        ' The second report's ID is kept so it can be selected and deleted after the list is
        ' reopened.
        Dim second As Integer = Bautagesberichte.BTB(2).ID
        ' The second report gets one photo.
        AddReportPhotos(file, 2, 1)
        ' The second report's photo and work item go to the obstruction, then the report is deleted.
        ClickObstruction(1)
        WithDialog(Of dlg_Storung)(Function(f) f.ListView_BTB.Items.Count = 2,
                                   Sub(f)
                                       ' Button_BTBZuordnen is pressed only while
                                       ' Panel_BHAÜbersicht is hidden.
                                       If Not f.Panel_BHAÜbersicht.Visible Then f.Button_BTBZuordnen.PerformClick()
                                       ' The second report's photo, row 0 of its photo grid, and
                                       ' all its resources go to the obstruction.
                                       ClickReport(f, 1)
                                       ClickCell(f.DataGridView_FotoBTB, "Auswahl", 0)
                                       For Each it As ListViewItem In f.ListView_BTB_Ress_Verfügbar.Items
                                           it.Checked = True
                                       Next
                                       f.BTBBHA_Hinzufügen_ToolStripMenuItem.PerformClick()
                                       f.Button_OptionsBTB.PerformClick()
                                   End Sub,
                                   Sub() Click("Button_MenuÄndernBHA_Click"))
        ' The report is selected in MainWindow's report table by its ID, then deleted with the
        ' confirmation answered Yes.
        Main.SetSelectionInBTBTable(second, Nothing)
        AnswerDialogs(DialogResult.Yes, Sub() Click("Button_MenüLöschenBTB_Click"))

        ClickObstruction(1)
        Dim shown As New List(Of Integer)
        ' Ready by title, since the dialog now lists only one report.
        WithDialog(Of dlg_Storung)(Function(f) f.TextBox_BHATitel.Text = "Kran",
                                   Sub(f)
                                       ' Counted while the dialog is open; with the report gone,
                                       ' neither its photo nor its resources are shown, and the
                                       ' dialog opens without failing.
                                       shown.Add(f.DataGridView_BHAFotos.Rows.Count)
                                       shown.Add(f.ListView_BHA_Ressourcen.Items.Count)
                                       ' Button1 closes the dialog.
                                       f.Button1.PerformClick()
                                   End Sub,
                                   Sub() Click("Button_MenuÄndernBHA_Click"))

        Assert.Equal({0, 0}, shown)
    End Sub

    <Fact>
    Public Sub ObstructionWithoutAuthorOpensAfterADailyReportWithAuthorWasEdited()
        Dim nobody As BehinderungenBasisStruktur = Obstruction("Behinderung", "Kran", Day1, Nothing)
        ' The obstruction has an empty author.
        nobody.Bearbeiter = ""
        Dim file As String = MakeSite(nobody)
        ' A third report, by Schulz; the last one is selected when the project opens.
        DataBaseCenter.ExecuteSQLUpdate("bautagesbericht", "verfasser", "Schulz", "nr", CStr(DataBaseCenter.CreateNewBTB(Day1.AddDays(2))), True)
        ' Reopened so the third report is loaded and selected.
        OpenProject(file)
        ' The report editor is opened and closed at once; any form of that type counts as ready.
        WithDialog(Of dlg_BTB)(Function(f) True, Sub(f) f.Button_Close.PerformClick(), Sub() Click("Button_MenuÄndernBTB_Click"))
        ClickObstruction(1)
        Dim author As String = Nothing
        WithDialog(Of dlg_Storung)(Function(f) f.TextBox_BHATitel.Text = "Kran",
                                   Sub(f)
                                       author = f.ComboBox_BHABearbeiter.Text
                                       f.Button_OptionsBTB.PerformClick()
                                   End Sub,
                                   Sub() Click("Button_MenuÄndernBHA_Click"))

        ' The obstruction's author stays empty and is not taken from the report edited before.
        Assert.Equal("", author)
    End Sub

    <Fact>
    Public Sub PrintWritesOneFilePerObstructionWithItsOrderTable()
        ' A Störbericht no. 1 caused only by an order and a Stundenlohnleistung no. 1, neither with a date.
        Dim ordered As BehinderungenBasisStruktur = Obstruction("Störbericht", "Strom", Day1, Nothing)
        ' These cause fields are set on top of the builder's "" values.
        ordered.Urs_Anord_Grund_list = "0"
        ordered.Urs_Anord_Verurs_txt = "Statiker"
        ordered.Urs_Witt_txt = "Hagel"
        Dim file As String = MakeSite(ordered, Obstruction("Stundenlohnleistung", "Regie", Day1, Nothing))
        ' A new, empty print folder, so the file count below holds only this print's output.
        CentralDataStore.ProjectData.PrintPath = NewTempFolder()
        ' The batch print dialog is ready once it lists both obstructions.
        WithDialog(Of dlg_StapelDruckBHA)(Function(f) f.ListView_BHA.Items.Count = 2,
                                          Sub(f)
                                              f.Button_CheckAll.PerformClick()
                                              f.Button_DruckenBHA.PerformClick()
                                              ' Button_Close closes the batch print dialog.
                                              f.Button_Close.PerformClick()
                                          End Sub,
                                          Sub() Click("Button_MenuDruckenBHA_Click"))

        Assert.Equal(2, Directory.GetFiles(CentralDataStore.ProjectData.PrintPath).Length)
        For Each title In {"Strom", "Regie"}
            ' Each obstruction's stored print_path gives its file name in the print folder.
            Dim name As String = CStr(QueryScalar(file, "select print_path from behinderungen_daten where bez_kurz='" & title & "'"))
            Dim text As String = IO.File.ReadAllText(Path.Combine(CentralDataStore.ProjectData.PrintPath, name))
            Assert.Contains("Bezeichnung: | " & title, text)
            ' Only the Störbericht caused by an order prints the changed-work table.
            Assert.Equal(title = "Strom", text.Contains("Geänderte Leistungen | "))
            ' Free texts are printed even where no box of their section is ticked.
            Assert.Equal(title = "Strom", text.Contains("Statiker") AndAlso text.Contains("Hagel"))
        Next
    End Sub

End Class
