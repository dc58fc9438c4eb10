Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' The settings page (J21 daily report settings, J22 resource pool, J23 backup, J24 print settings,
''' J25 active schedule tasks) and the schedule's calendars (J28), each through its dialog's Init as
''' the menu buttons call it; the modal dialogs are worked from a timer as a user would. Then the
''' rules these jobs rest on: a used category or person stays, a backup is made once a day, and the
''' schedule editor's buttons mended for this page.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Calls show (which opens a modal dialog of type T) and, once the dialog is visible and ready,
    ''' runs act on it from a timer. An error in act closes the dialog and is raised afterwards.
    ''' </summary>
    Private Shared Sub ShowAndDo(Of T As Form)(show As Action, act As Action(Of T), Optional ready As Func(Of T, Boolean) = Nothing)
        ' Captured inside the timer callback and rethrown only after show returns. An assertion
        ' failing inside act therefore reaches the test as an ordinary exception and does not
        ' escape from the dialog's message loop.
        Dim failure As Exception = Nothing
        ' A Windows Forms timer ticks on the UI thread through the message loop. The modal
        ' dialog's own loop pumps that loop, so the handler runs while show is still blocked. The
        ' dialog is polled every 50 ms.
        Dim tm As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                ' ToList takes a snapshot because act usually closes the form.
                                ' Closing a form while enumerating Application.OpenForms directly
                                ' would change the collection under the loop.
                                For Each f As T In Application.OpenForms.OfType(Of T)().ToList()
                                    ' Without a ready predicate, visibility alone is enough. J25
                                    ' passes one so that act waits until Init has filled the tree.
                                    If f.Visible AndAlso (ready Is Nothing OrElse ready(f)) Then
                                        ' Stopped before act runs. If act opens message boxes that
                                        ' pump messages, a later tick cannot start act a second
                                        ' time. Each call of ShowAndDo runs act at most once.
                                        tm.Stop()
                                        Try
                                            ' Runs on the UI thread inside the dialog's modal
                                            ' loop, so control clicks behave as a user's would.
                                            act(f)
                                        Catch ex As Exception
                                            failure = ex
                                            ' Closing the dialog ends its modal loop, so show
                                            ' returns and the failure can be rethrown instead of
                                            ' the test hanging.
                                            f.Close()
                                        End Try
                                        ' Only the first visible, ready form of type T is worked.
                                        Exit For
                                    End If
                                Next
                            End Sub
        ' Started before show, because show does not return until the dialog has been closed.
        tm.Start()
        Try
            show()
        Finally
            ' The timer is disposed even when show throws. Disposing stops it, so it cannot act on
            ' a dialog of the same type opened later.
            tm.Dispose()
        End Try
        ' The original exception is kept as the inner exception, so the assertion's own message
        ' and stack stay visible.
        If failure IsNot Nothing Then Throw New Exception("Dialog: " & failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Depth-first search that returns the first leaf whose Tag equals tag, or Nothing. A node that
    ''' has children is never returned, even when its Tag matches. Tests that select a task after
    ''' giving it a subtask therefore select it by position instead.
    ''' </summary>
    Private Shared Function NodeByTag(nodes As TreeNodeCollection, tag As Integer) As TreeNode
        For Each n As TreeNode In nodes
            ' Tag is checked for Nothing before CInt, so untagged nodes are skipped rather than
            ' converted.
            If n.Nodes.Count = 0 AndAlso n.Tag IsNot Nothing AndAlso CInt(n.Tag) = tag Then Return n
            ' Recurses into every node's children; for a leaf this is an empty loop.
            Dim found As TreeNode = NodeByTag(n.Nodes, tag)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds one root task with Dauer "5" and an end four days after von, covering five
    ''' consecutive days counting the start. It has no predecessors or successors and uses the
    ''' "Standard" calendar. nr serves both as the PSP number text and as nr1.
    ''' </summary>
    Private Shared Function Task(uid As Integer, nr As Integer, name As String, von As Date) As BauablaufVorgangeStruktur
        Return New BauablaufVorgangeStruktur With {.UID = uid, .PSPNr = nr.ToString, .Name = name, .nr1 = nr, .Dauer = "5",
            .Anfang = von, .Ende = von.AddDays(4), .VorgangerUID = "", .NachfolgerUID = "", .KalenderName = "Standard"}
    End Function

    ''' <summary>A project with the root tasks 12 Erdarbeiten, 13 Fundamente, 14 Mauerwerk, saved as the editor saves them.</summary>
    Private Shared Function MakePlan() As String
        Dim file As String = CreateProject()
        OpenProject(file)
        ' The plan is read from the new project first, so fields not set here keep what the
        ' database holds.
        Dim bap As BauablaufplanStruktur = DataBaseCenter.GetBauablauf()
        ' Loads the project's calendars into bap, so the save below writes them back along with
        ' the tasks.
        DataBaseCenter.GetBauablaufplanKalender(bap)
        bap.AnzahlVorgange = 3
        ' ReDim(3) gives the indices 0 to 3. Tasks sit at 1 to AnzahlVorgange and index 0 stays
        ' unused.
        ReDim bap.Vorgange(3)
        ' The UIDs 12 to 14 differ from the indices and PSP numbers 1 to 3, so any code that mixes
        ' up UID and position fails these tests.
        bap.Vorgange(1) = Task(12, 1, "Erdarbeiten", New Date(2026, 3, 2))
        bap.Vorgange(2) = Task(13, 2, "Fundamente", New Date(2026, 3, 9))
        bap.Vorgange(3) = Task(14, 3, "Mauerwerk", New Date(2026, 3, 16))
        DataBaseCenter.SaveBAPToDB(bap)
        ' Reloads the saved plan into CentralDataStore, where the dialogs and editor read it.
        CentralDataStore.LoadBauablaufplan()
        Return file
    End Function

#Region "Jobs"

    <Fact>
    Public Sub J21_BTBOptionsStoreWorkingTimeAndNewCategory()
        Dim file As String = CreateProject()
        OpenProject(file)
        ' Init shows the dialog modally; the lambda below is run by ShowAndDo's timer while it is
        ' open.
        ShowAndDo(Of dlg_OptionsBTB)(Sub() dlg_OptionsBTB.Init(),
                                    Sub(f)
                                        f.RemarksHinzufügenToolStripMenuItem.PerformClick()
                                        f.TextBox_RemarksKat.Text = "Prüfung"
                                        f.Button_SpeichernRemarks.PerformClick()
                                        ' Saving a category reloads the boxes, so the times come after it.
                                        f.MaskedTextBox_AZVon.Text = "07:00"
                                        f.MaskedTextBox_AZBis.Text = "16:00"
                                        ' An empty maximum is refused with a message, and nothing is stored.
                                        Dim azMax As String = f.TextBox_AZMax.Text
                                        f.TextBox_AZMax.Text = ""
                                        ' Assert.Single requires exactly one message box from
                                        ' Apply, the refusal message.
                                        Assert.Single(AnswerDialogs(DialogResult.OK, Sub() f.Button_Apply.PerformClick()))
                                        ' ToString is used because it also accepts a DBNull
                                        ' result, which CStr would reject.
                                        Assert.NotEqual("07:00", QueryScalar(file, "select bsz_von from projekt").ToString())
                                        f.TextBox_AZMax.Text = azMax
                                        ' With the maximum restored, the second Apply is expected
                                        ' to store the times.
                                        f.Button_Apply.PerformClick()
                                    End Sub)

        Assert.Equal("07:00", CStr(QueryScalar(file, "select bsz_von from projekt")))
        Assert.Equal("16:00", CStr(QueryScalar(file, "select bsz_bis from projekt")))
        Assert.Equal(1L, CLng(QueryScalar(file, "select count(*) from remarks_kat where kat='Prüfung'")))
        ' A new report starts with the new working time and offers the new category.
        Dim btb As BautagesberichtStruktur = DataBaseCenter.LoadBTB(DataBaseCenter.CreateNewBTB(New Date(2026, 3, 2)), 1)
        ' ToShortTimeString follows the current culture's short time pattern, so "07:00" assumes a
        ' culture with two-digit 24-hour times.
        Assert.Equal("07:00", btb.BstZeitVon.ToShortTimeString)
        ' Only positions 0 through RemarksListCount are searched, so slots beyond the count cannot
        ' satisfy the check.
        Assert.Contains(OptionsBTB.RemarksIntern.RemarksList.Take(OptionsBTB.RemarksIntern.RemarksListCount + 1), Function(k) k.Kat = "Prüfung")
    End Sub

    ''' <summary>Makes the company "Bau GmbH" with the foreman "Polier / Müller" in the resource pool.</summary>
    Private Shared Sub MakeCompanyWithPerson()
        ShowAndDo(Of dlg_Ressourcenpool)(Sub() dlg_Ressourcenpool.Init(),
                                        Sub(f)
                                            ' A company is created first, because the person added
                                            ' next is placed under the selected company.
                                            f.ToolStripButton_NeuFirma.PerformClick()
                                            f.ToolStripTextBox_FrimaName.Text = "Bau GmbH"
                                            f.ToolStripButton_FirmaSpeichern.PerformClick()
                                            f.PersHinzufügenToolStripMenuItem.PerformClick()
                                            f.ComboBox_PersBez.Text = "Polier"
                                            f.ComboBox_PersName.Text = "Müller"
                                            f.PersSpeichernToolStripMenuItem.PerformClick()
                                            ' FullPath joins node texts with the TreeView's
                                            ' default "\" separator. The new person must be
                                            ' selected beneath its company and role nodes.
                                            Assert.Equal("Bau GmbH\Polier\Müller", f.TreeView_Pers.SelectedNode.FullPath)
                                            ' Closing ends the modal dialog, which lets ShowAndDo
                                            ' return.
                                            f.Button_Close.PerformClick()
                                        End Sub)
    End Sub

    <Fact>
    Public Sub J22_ResourcePoolMakesCompanyAndPerson()
        Dim file As String = CreateProject()
        OpenProject(file)
        MakeCompanyWithPerson()

        Assert.Equal(1L, CLng(QueryScalar(file, "select count(*) from ressourcen_firmen where firma='Bau GmbH'")))
        Assert.Equal("Bau GmbH", CStr(QueryScalar(file, "select kat from ressourcen_personal where bez='Polier' and pers_name='Müller'")))
        ' True is stored as -1, the integer value of True in Visual Basic, so a new person is
        ' active.
        Assert.Equal(-1L, CLng(QueryScalar(file, "select aktiv from ressourcen_personal where pers_name='Müller'")))

        ' A pool of more than 100 companies loads whole.
        For i = 1 To 100
            ' These rows are inserted directly, bypassing the dialog.
            DataBaseCenter.ExecuteSQLString("insert into ressourcen_firmen (firma) values('Firma " & i & "')")
        Next
        ' LoadFirmen rereads the companies that were just inserted behind its back.
        DataBaseCenter.LoadFirmen()
        ' The count is 101: one company from MakeCompanyWithPerson plus the 100 inserted.
        Assert.Equal(101, CentralDataStore.Ressources.AnzahlFirmen)
    End Sub

    ''' <summary>Ticks "Aktiv", daily, in dir and saves through the backup dialog; returns the message boxes seen.</summary>
    Private Shared Function SaveDailyBackup(dir As String, answer As DialogResult, Optional deleteOld As Boolean = False) As List(Of String)
        ' Message boxes raised by Apply are answered with answer and their texts returned.
        ' Examples are the success note and the question about a missing folder.
        Return AnswerDialogs(answer, Sub() ShowAndDo(Of dlg_Sicherung)(Sub() dlg_Sicherung.Init(),
                                                     Sub(f)
                                                         f.CheckBox_Aktiv.Checked = True
                                                         ' FindString gives the index of the first item
                                                         ' starting with the text, or -1, which would leave
                                                         ' no interval selected.
                                                         f.ComboBox_Intervall.SelectedIndex = f.ComboBox_Intervall.FindString("täglich")
                                                         f.CheckBox_DeleteBkp.Checked = deleteOld
                                                         f.ComboBox_DelByDate.SelectedIndex = f.ComboBox_DelByDate.FindString("1 Woche")
                                                         ' What "Verzeichnis wählen" puts into the read-only box.
                                                         f.TextBox_Directory.Text = dir
                                                         f.Button_Apply.PerformClick()
                                                     End Sub))
    End Function

    ''' <summary>
    ''' The name is built from today's date in the current culture's short date pattern. A run that
    ''' crosses midnight after the backup looks for a different name.
    ''' </summary>
    Private Shared Function BackupName(dir As String) As String
        Return Path.Combine(dir, "bkp_" & Now.Date.ToShortDateString & "_projekt.mdb")
    End Function

    <Fact>
    Public Sub J23_SavingActiveDailyBackupCopiesTheProject()
        Dim file As String = CreateProject()
        OpenProject(file)
        Dim dir As String = NewTempFolder()
        Dim messages = SaveDailyBackup(dir, DialogResult.OK)

        Assert.Contains(messages, Function(m) m.Contains("Backup wurde erstellt."))
        Assert.True(IO.File.Exists(BackupName(dir)))
        ' -1 is the stored True, so the active flag was saved.
        Assert.Equal(-1L, CLng(QueryScalar(file, "select autobackup_aktiv from projekt")))
        ' Exactly one backup record was written for the single save.
        Assert.Equal(1L, CLng(QueryScalar(file, "select count(*) from autobackup")))
        ' The dialog lists the backup once the project is read again.
        OpenProject(file)
        ' LoadBackupData is private, so it is invoked by reflection on the default form instance
        ' that Init shows.
        GetType(dlg_Sicherung).GetMethod("LoadBackupData", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Global.Qualevo.My.MyProject.Forms.dlg_Sicherung, Nothing)
        ' Only the backup: History's row 0 holds the number of the latest entry and is no backup.
        Dim rows = Global.Qualevo.My.MyProject.Forms.dlg_Sicherung.ListView_Backups.Items.Cast(Of ListViewItem)
        ' Assert.Single returns the only item. Its second column holds the path of the backup
        ' file.
        Assert.EndsWith("_projekt.mdb", Assert.Single(rows).SubItems(1).Text)
    End Sub

    ''' <summary>Saves the print options through the dialog after change has set its boxes.</summary>
    Private Shared Sub SavePrintOptions(change As Action(Of dlg_OptionsPrint))
        ShowAndDo(Of dlg_OptionsPrint)(Sub() dlg_OptionsPrint.Init(),
                                      Sub(f)
                                          ' change sets the boxes before Apply, so exactly the
                                          ' state it leaves is saved.
                                          change(f)
                                          f.Button_Apply.PerformClick()
                                      End Sub)
    End Sub

    <Fact>
    Public Sub J24_UntickedPersonnelIsSavedAndLeftOutOfTheReport()
        ' The licence check runs first, with its message answered OK, so the report generator sees
        ' a set status.
        AnswerDialogs(DialogResult.OK, Sub() SoftwareStatus.SetStatus())
        Dim file As String = CreateProject()
        OpenProject(file)
        DataBaseCenter.SaveNewPers("Bau GmbH", "Polier", "Müller", "Einzelperson", True, 0)
        Dim id As Integer = DataBaseCenter.CreateNewBTB(New Date(2026, 3, 2))
        Dim persId As Integer = CInt(QueryScalar(file, "select id from ressourcen_personal where pers_name='Müller'"))
        DataBaseCenter.SavePersToBTB(id, New PersonalStruktur With {.id = persId, .Count = 1, .ZeitVon = "07:00", .ZeitBis = "16:00", .ZeitPause = "01:00", .ZeitDauer = "8", .ZeitDauerTTL = "8"}, -1)
        MainWindow.OpenBautagesberichte()
        Dim dir As String = NewTempFolder()
        ' print builds the report anew on each call, so it reflects the print options saved at
        ' that moment. BTBReport.Init returns the file name inside dir.
        Dim print As Func(Of String) = Function() IO.File.ReadAllText(Path.Combine(dir, BTBReport.Init(Bautagesberichte.BTB(1), dir)))

        SavePrintOptions(Sub(f)
                             f.CheckBox_Personal.Checked = True
                             f.CheckBox_PersName.Checked = True
                         End Sub)
        ' With personnel and names ticked, the person's name appears in the report.
        Assert.Contains("Müller", print())

        ' The same save also sets the photo options of the obstruction report, which are checked
        ' below.
        SavePrintOptions(Sub(f)
                             f.CheckBox_Personal.Checked = False
                             f.CheckBox_BHA_FotosAttr.Checked = True
                             f.CheckBox_BHA_FotosProp.Checked = False
                         End Sub)
        ' 0 is the stored False: unticked personnel is saved as such.
        Assert.Equal(0L, CLng(QueryScalar(file, "select personal from druckoptionen")))
        ' The two photo options are stored in druckoptionen_bb, separately from druckoptionen.
        Assert.Equal(-1L, CLng(QueryScalar(file, "select bilder_attr from druckoptionen_bb")))
        Assert.Equal(0L, CLng(QueryScalar(file, "select bilder_prop from druckoptionen_bb")))
        Dim text As String = print()
        ' With personnel unticked, the person is left out, while the report is still produced with
        ' its heading.
        Assert.DoesNotContain("Müller", text)
        Assert.Contains("Bautagesbericht", text)
    End Sub

    <Fact>
    Public Sub J25_UntickedTaskIsNoLongerActive()
        Dim file As String = MakePlan()
        ShowAndDo(Of dlg_EditBAP)(Sub() dlg_EditBAP.Init(),
                                 Sub(f)
                                     ' Task 13 is a root task without subtasks, so it is a leaf
                                     ' that NodeByTag can find.
                                     NodeByTag(f.TreeView_BAP.Nodes, 13).Checked = False
                                     f.Button_SaveActiveVrg.PerformClick()
                                     f.Button_Close.PerformClick()
                                 End Sub,
                                 Function(f) f.TreeView_BAP.Nodes.Count > 0)

        ' Only the unticked task becomes inactive (0); its neighbours stay -1.
        Assert.Equal(0L, CLng(QueryScalar(file, "select active from ablauf_struktur where id=13")))
        Assert.Equal(-1L, CLng(QueryScalar(file, "select active from ablauf_struktur where id=12")))
        ' Task pickers that show active tasks only no longer offer it.
        Dim active As TreeView = CentralDataStore.LoadBauablaufplanToTreeViewForShowOrActive(False, True)
        ' The inactive task is left out of the tree, while the still active task 14 remains.
        Assert.Null(NodeByTag(active.Nodes, 13))
        Assert.NotNull(NodeByTag(active.Nodes, 14))
    End Sub

    ''' <summary>Makes the calendar "Winter" (Mon–Thu, free 24.12.2026–01.01.2027) in the calendar dialog for bap.</summary>
    Private Shared Sub MakeWinterCalendar(ByRef bap As BauablaufplanStruktur)
        ' A ByRef parameter cannot be used inside a lambda in Visual Basic, so the plan goes
        ' through a local that is written back at the end.
        Dim plan As BauablaufplanStruktur = bap
        ' Questions asked while creating and saving the calendar are answered Yes.
        AnswerDialogs(DialogResult.Yes, Sub() ShowAndDo(Of dlg_BAPKalender)(Sub() dlg_BAPKalender.Init(plan),
                                                         Sub(f)
                                                             f.Button_NeuerKalender.PerformClick()
                                                             f.TextBox_NeuKalendername.Text = "Winter"
                                                             f.Button_SpeichernKalender.PerformClick()
                                                             Assert.Equal("Winter", f.ComboBox_Kalender.Text)
                                                             ' Unticking Friday leaves Monday to Thursday as
                                                             ' working days.
                                                             f.CheckBox_Fr.Checked = False
                                                             ' The row holds the name, first free day and last
                                                             ' free day as text, in day.month.year form.
                                                             f.DataGridView_BAPKalender.Rows.Add(New Object() {"Weihnachten", "24.12.2026", "01.01.2027"})
                                                             ' The free days are saved by their own button, apart
                                                             ' from the calendar's weekdays.
                                                             f.Button_SpeichernKalenderFreieTage.PerformClick()
                                                             f.Button_Close.PerformClick()
                                                         End Sub))
        ' The caller's variable receives whatever the lambda's local holds after the dialog
        ' closed.
        bap = plan
    End Sub

    <Fact>
    Public Sub J28_NewCalendarWithFreeDaysIsStoredAndSkippedByTheCalculation()
        Dim file As String = MakePlan()
        Dim bap As BauablaufplanStruktur = CentralDataStore.Bauablauf
        MakeWinterCalendar(bap)

        Dim winter As Long = CLng(QueryScalar(file, "select id from ablauf_kalender where Name='Winter'"))
        ' Thursday stays ticked (-1) and Friday is stored unticked (0).
        Assert.Equal(-1L, CLng(QueryScalar(file, "select Do from ablauf_kalender where id=" & winter)))
        Assert.Equal(0L, CLng(QueryScalar(file, "select Fr from ablauf_kalender where id=" & winter)))
        Assert.Equal("Weihnachten", CStr(QueryScalar(file, "select bez from ablauf_kalender_days where base=" & winter)))

        ' A task on "Winter" from Tue 22.12.2026 lasting 5 days skips the free days and Fridays.
        bap.Vorgange(2).Anfang = New Date(2026, 12, 22)
        bap.Vorgange(2).KalenderName = "Winter"
        ' The calendar's UID is looked up in bap's calendar list, which MakeWinterCalendar filled.
        ' It is set together with the name.
        bap.Vorgange(2).KalenderUID = CentralBauablauf.GetKalenderUIDByName("Winter", bap)
        ' The results are read back from bap.Vorgange.
        CentralBauablauf.CalcCompleteBAP(bap)
        Assert.Equal(New Date(2027, 1, 6), bap.Vorgange(2).Ende.Date)

        ' Each task waits for another in a ring: the calculation gives up with its message.
        bap.Vorgange(1).VorgangerUID = "14"
        bap.Vorgange(2).VorgangerUID = "12"
        bap.Vorgange(3).VorgangerUID = "13"
        ' Exactly one message is expected before the calculation gives up.
        Assert.Single(AnswerDialogs(DialogResult.OK, Sub() CentralBauablauf.CalcCompleteBAP(bap)))
    End Sub

    <Fact>
    Public Sub SummaryTaskSpansTheWorkingDaysOfItsOwnSubtasksOnly()
        MakePlan()
        Dim bap As BauablaufplanStruktur = CentralDataStore.Bauablauf
        ' Erdarbeiten (1) sums up 1.1 from Mon 02.03. to Fri 06.03.2026; task 10 is no subtask of it.
        ' Fundamente (2) is a summary with no subtasks yet.
        bap.AnzahlVorgange = 5
        ' ReDim Preserve keeps the three existing tasks and adds slots 4 and 5.
        ReDim Preserve bap.Vorgange(5)
        bap.Vorgange(1).Sammel = True
        bap.Vorgange(2).Sammel = True
        ' Task gives the PSP number "1", which is replaced by "1.1" to make it a subtask of
        ' Erdarbeiten.
        bap.Vorgange(4) = Task(15, 1, "Aushub", New Date(2026, 3, 2))
        bap.Vorgange(4).PSPNr = "1.1"
        ' Its PSP number "10" begins with the same character as "1" but belongs to a different
        ' top-level task, so it must not widen the summary.
        bap.Vorgange(5) = Task(16, 10, "Außenanlagen", New Date(2026, 6, 1))
        ' UpdateSammelVorgang returns the updated plan, which replaces bap.
        bap = CentralBauablauf.UpdateSammelVorgang(bap)

        ' The single subtask runs Monday to Friday, so the summary takes its dates and five
        ' working days.
        Assert.Equal({New Date(2026, 3, 2), New Date(2026, 3, 6)}, {bap.Vorgange(1).Anfang.Date, bap.Vorgange(1).Ende.Date})
        Assert.Equal("5", bap.Vorgange(1).Dauer)
        ' Without subtasks, the summary keeps the Monday start and Friday end that Task gave it.
        Assert.Equal({New Date(2026, 3, 9), New Date(2026, 3, 13)}, {bap.Vorgange(2).Anfang.Date, bap.Vorgange(2).Ende.Date})
    End Sub

#End Region

#Region "Rules"

    <Fact>
    Public Sub UsedCategoryIsNotDeleted()
        Dim file As String = CreateProject()
        OpenProject(file)
        ' A report of this session uses "Abnahme".
        Dim katId As Integer = CInt(QueryScalar(file, "select id from remarks_kat where kat='Abnahme'"))
        DataBaseCenter.SaveRemarkInternToBTB(DataBaseCenter.CreateNewBTB(New Date(2026, 3, 2)), New RemarksInternStruktur With {.RefKat = katId, .Text = "Abnahme Sohle"}, "remarks", -1)

        Dim messages = AnswerDialogs(DialogResult.Yes, Sub() ShowAndDo(Of dlg_OptionsBTB)(Sub() dlg_OptionsBTB.Init(),
                                                         Sub(f)
                                                             ' The category node is a leaf tagged with the
                                                             ' category id.
                                                             f.TreeView_Remarks.SelectedNode = NodeByTag(f.TreeView_Remarks.Nodes, katId)
                                                             ' The dialog marks the selected category as in use
                                                             ' before the delete is tried.
                                                             Assert.True(f.CheckBox_RemarksUsed.Checked)
                                                             f.RemarksLöschenToolStripMenuItem.PerformClick()
                                                             f.Button_Close.PerformClick()
                                                         End Sub))
        Assert.Contains(messages, Function(m) m.Contains("Diese Kategorie wird verwendet."))
        ' The row is still present after the delete was confirmed.
        Assert.Equal(1L, CLng(QueryScalar(file, "select count(*) from remarks_kat where id=" & katId)))
    End Sub

    <Fact>
    Public Sub UsedPersonIsNotDeleted()
        Dim file As String = CreateProject()
        OpenProject(file)
        MakeCompanyWithPerson()
        Dim persId As Integer = CInt(QueryScalar(file, "select id from ressourcen_personal where pers_name='Müller'"))
        DataBaseCenter.SavePersToBTB(DataBaseCenter.CreateNewBTB(New Date(2026, 3, 2)), New PersonalStruktur With {.id = persId, .Count = 1, .ZeitVon = "07:00", .ZeitBis = "16:00", .ZeitPause = "01:00", .ZeitDauer = "8", .ZeitDauerTTL = "8"}, -1)

        Dim messages = AnswerDialogs(DialogResult.Yes, Sub() ShowAndDo(Of dlg_Ressourcenpool)(Sub() dlg_Ressourcenpool.Init(),
                                                         Sub(f)
                                                             ' Person nodes are leaves tagged with the person's
                                                             ' id.
                                                             f.TreeView_Pers.SelectedNode = NodeByTag(f.TreeView_Pers.Nodes, persId)
                                                             f.PersLöschenToolStripMenuItem.PerformClick()
                                                             f.Button_Close.PerformClick()
                                                         End Sub))
        Assert.Contains(messages, Function(m) m.Contains("wird verwendet und kann nicht gelöscht werden"))
        ' The person remains because a daily report refers to it.
        Assert.Equal(1L, CLng(QueryScalar(file, "select count(*) from ressourcen_personal where id=" & persId)))
    End Sub

    <Fact>
    Public Sub InactiveCompanySetsAllItsResourcesInactive()
        Dim file As String = CreateProject()
        OpenProject(file)
        MakeCompanyWithPerson()
        ' Equipment of the same company, saved as active, so the company's deactivation must reach
        ' both tables.
        DataBaseCenter.SaveNewGer("Bau GmbH", "Bagger", "CAT 320", True, 0)

        AnswerDialogs(DialogResult.Yes, Sub() ShowAndDo(Of dlg_Ressourcenpool)(Sub() dlg_Ressourcenpool.Init(),
                                            Sub(f)
                                                f.ToolStripButton_DeaktivierenFirma.PerformClick()
                                                f.Button_Close.PerformClick()
                                            End Sub))
        ' 0 is the stored False for the person and, on the next line, for the equipment.
        Assert.Equal(0L, CLng(QueryScalar(file, "select aktiv from ressourcen_personal where pers_name='Müller'")))
        Assert.Equal(0L, CLng(QueryScalar(file, "select aktiv from ressourcen_gerat where typ_bez='CAT 320'")))

        ' Picked in the pool again, both show as inactive.
        Dim persId As Integer = CInt(QueryScalar(file, "select id from ressourcen_personal where pers_name='Müller'"))
        Dim gerId As Integer = CInt(QueryScalar(file, "select id from ressourcen_gerat where typ_bez='CAT 320'"))
        ShowAndDo(Of dlg_Ressourcenpool)(Sub() dlg_Ressourcenpool.Init(),
                                        Sub(f)
                                            ' Both items are selected before reading the boxes.
                                            ' OrElse means the assertion only passes when neither
                                            ' box is ticked.
                                            f.TreeView_Pers.SelectedNode = NodeByTag(f.TreeView_Pers.Nodes, persId)
                                            f.TreeView_Ger.SelectedNode = NodeByTag(f.TreeView_Ger.Nodes, gerId)
                                            Assert.False(f.CheckBox_PersAktiv.Checked OrElse f.CheckBox_GerAktiv.Checked)
                                            f.Button_Close.PerformClick()
                                        End Sub)
    End Sub

    <Fact>
    Public Sub BackupIsNotMadeTwiceOnTheSameDay()
        Dim file As String = CreateProject()
        OpenProject(file)
        Dim dir As String = NewTempFolder()
        ' The first save makes today's backup and records it.
        SaveDailyBackup(dir, DialogResult.OK)

        ' Opening the project again the same day checks for a backup and finds today's.
        Dim messages = AnswerDialogs(DialogResult.OK, Sub() OpenProject(file))
        ' No message mentioning a backup appears on the second opening.
        Assert.DoesNotContain(messages, Function(m) m.Contains("Backup"))
        ' Still one record, so no second copy was made.
        Assert.Equal(1L, CLng(QueryScalar(file, "select count(*) from autobackup")))
    End Sub

    <Fact>
    Public Sub MissingBackupFolderIsMadeOnlyWhenTheUserAgrees()
        Dim file As String = CreateProject()
        OpenProject(file)
        ' A nested path under a fresh folder, which does not exist yet.
        Dim dir As String = Path.Combine(NewTempFolder(), "sicherung", "qualevo")

        ' Answering No to the question about the missing folder refuses to create it.
        Dim messages = SaveDailyBackup(dir, DialogResult.No)
        Assert.Contains(messages, Function(m) m.Contains("Backupverzeichnis kann nicht gefunden werden!"))
        ' Neither the folder nor a record exists after the refusal.
        Assert.False(Directory.Exists(dir))
        Assert.Equal(0L, CLng(QueryScalar(file, "select count(*) from autobackup")))

        ' The next opening asks again; "Yes" makes the folder with the copy in it.
        AnswerDialogs(DialogResult.Yes, Sub() OpenProject(file))
        ' The copy now exists under today's name in the created folder.
        Assert.True(IO.File.Exists(BackupName(dir)))
        Assert.Equal(1L, CLng(QueryScalar(file, "select count(*) from autobackup")))
    End Sub

    <Fact>
    Public Sub BackupsOlderThanTheChosenAgeAreDeleted()
        Dim file As String = CreateProject()
        OpenProject(file)
        Dim dir As String = NewTempFolder()
        ' Backups made 10 and 3 days ago, as the automatic backup recorded them.
        Dim oldCopy As String = Path.Combine(dir, "bkp_alt_projekt.mdb")
        Dim recentCopy As String = Path.Combine(dir, "bkp_neu_projekt.mdb")
        ' Empty files are enough, since only their existence is checked afterwards.
        IO.File.WriteAllText(oldCopy, "")
        IO.File.WriteAllText(recentCopy, "")
        ' The records are written straight to the project file with parameters, bypassing the
        ' program.
        Using c As New SqliteConnection("Data Source=" & file)
            c.Open()
            For Each b In {Tuple.Create(10, oldCopy), Tuple.Create(3, recentCopy)}
                Using cmd As New SqliteCommand("insert into autobackup (datum, dir) values (@d, @p)", c)
                    ' Each date is midnight, 10 or 3 days back, written as text in yyyy-MM-dd
                    ' HH:mm:ss form.
                    cmd.Parameters.AddWithValue("@d", Now.Date.AddDays(-b.Item1).ToString("yyyy-MM-dd HH:mm:ss"))
                    cmd.Parameters.AddWithValue("@p", b.Item2)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        ' The project is reopened so the program reads the inserted records.
        OpenProject(file)

        ' "Sicherungen löschen älter als 1 Woche".
        SaveDailyBackup(dir, DialogResult.OK, deleteOld:=True)
        ' 10 days exceeds one week and is deleted; 3 days does not, and today's new copy is also
        ' made.
        Assert.False(IO.File.Exists(oldCopy))
        Assert.True(IO.File.Exists(recentCopy))
        Assert.True(IO.File.Exists(BackupName(dir)))
    End Sub

    <Fact>
    Public Sub CalendarMadeInTheDialogSurvivesTheEditorsSave()
        Dim file As String = MakePlan()
        Dim bap As BauablaufplanStruktur = CentralDataStore.Bauablauf
        MakeWinterCalendar(bap)

        ' The schedule editor hands its plan to the dialog and saves that plan afterwards.
        Assert.Contains("Winter", Enumerable.Range(1, bap.AnzahlKalender).Select(Function(i) bap.Kalender(i).Name))
        ' Saving the whole plan, as the editor does, must not drop or reset the calendar the
        ' dialog stored.
        DataBaseCenter.SaveBAPToDB(bap)
        Dim winter As Long = CLng(QueryScalar(file, "select id from ablauf_kalender where Name='Winter'"))
        ' Friday stays unticked and the one free-day row survives the save.
        Assert.Equal(0L, CLng(QueryScalar(file, "select Fr from ablauf_kalender where id=" & winter)))
        Assert.Equal(1L, CLng(QueryScalar(file, "select count(*) from ablauf_kalender_days where base=" & winter)))
    End Sub

    ''' <summary>
    ''' Opens the schedule editor as "BAP-Editor" does, runs act on it and closes it with "Schließen",
    ''' answering the question to save (and "Vorgänge speichern?") with save.
    ''' </summary>
    Private Shared Sub InEditor(act As Action(Of dlg_BAPEditor), Optional save As Boolean = False)
        ' The default form instance is used. Init returns while the form stays open, so its
        ' controls can be worked afterwards.
        Dim editor As Global.Qualevo.dlg_BAPEditor = Global.Qualevo.My.MyProject.Forms.dlg_BAPEditor
        dlg_BAPEditor.Init()
        Try
            ' The task buttons are on this tab.
            editor.TabControl_Menu.SelectedTab = editor.TabPage_Vrg
            act(editor)
        Finally
            ' Runs in Finally, so the editor is closed even when act fails. The plan tab is
            ' selected before closing.
            editor.TabControl_Menu.SelectedTab = editor.TabPage_BAP
            ' The save question is answered Yes or No according to save.
            AnswerDialogs(If(save, DialogResult.Yes, DialogResult.No), Sub() editor.Button_Close.PerformClick())
        End Try
    End Sub

    ''' <summary>Selects the task uid in the editor's tree and clicks "Löschen", answering "Yes".</summary>
    Private Shared Sub DeleteTask(editor As dlg_BAPEditor, uid As Integer)
        ' NodeByTag only finds leaves, so uid must be a task without subtasks.
        editor.TreeView_EditBAP.SelectedNode = NodeByTag(editor.TreeView_EditBAP.Nodes, uid)
        AnswerDialogs(DialogResult.Yes, Sub() editor.Button_VorgangDelete.PerformClick())
    End Sub

    <Fact>
    Public Sub EditorMovesTopLevelTasksAndSwitchesTheCalculationOn()
        MakePlan()
        InEditor(Sub(editor)
                     editor.TreeView_EditBAP.SelectedNode = NodeByTag(editor.TreeView_EditBAP.Nodes, 14)
                     editor.Button_VorgangMoveUp.PerformClick()
                     ' Moving task 14 up swaps it with 13 among the root nodes.
                     Assert.Equal({12, 14, 13}, editor.TreeView_EditBAP.Nodes.Cast(Of TreeNode).Select(Function(n) CInt(n.Tag)).ToArray())
                     editor.Button_VorgangMoveDown.PerformClick()
                     ' Moving it down again restores the original order.
                     Assert.Equal({12, 13, 14}, editor.TreeView_EditBAP.Nodes.Cast(Of TreeNode).Select(Function(n) CInt(n.Tag)).ToArray())

                     editor.TabControl_Menu.SelectedTab = editor.TabPage_BAP
                     ' "Berechnung" switches the calculation on: Erdarbeiten (Mon 02.03.2026, 5 days) ends on Friday.
                     editor.RadioButton_CalcBAPAktiv.PerformClick()
                     Assert.True(editor.RadioButton_CalcBAPAktiv.Checked)
                     ' The editor's working plan is a private field, read by reflection.
                     Dim plan As BauablaufplanStruktur = GetType(dlg_BAPEditor).GetField("BAPEdit", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(editor)
                     ' Monday plus four days gives the Friday end of the five-day task.
                     Assert.Equal(New Date(2026, 3, 6), plan.Vorgange(1).Ende.Date)
                 End Sub)
    End Sub

    <Fact>
    Public Sub EditorGivesANewTaskAUIDNoOtherTaskHas()
        ' "+ Vorgang" (15), "Löschen" of 13, which reloads the editor, and "+ Vorgang" again.
        Dim file As String = MakePlan()
        InEditor(Sub(editor)
                     ' The first new task receives 15, one past the plan's highest UID 14.
                     editor.Button_NewLevelVorgang.PerformClick()
                     DeleteTask(editor, 13)
                     ' The second new task must be 16. Reusing 13, freed by the deletion, or
                     ' repeating 15 would fail the next check.
                     editor.Button_NewLevelVorgang.PerformClick()
                     ' The tags are sorted, because where the new nodes sit in the tree is not
                     ' part of the check.
                     Assert.Equal({12, 14, 15, 16}, editor.TreeView_EditBAP.Nodes.Cast(Of TreeNode).Select(Function(n) CInt(n.Tag)).OrderBy(Function(t) t).ToArray())
                 End Sub, save:=True)
        ' The saved ids are joined in ascending order to compare with the tree.
        Assert.Equal("12,14,15,16", CStr(QueryScalar(file, "select group_concat(id) from (select id from ablauf_struktur order by id)")))

        ' A plan imported from MS Project (UIDs 1 to 5) into a new project.
        OpenProject(CreateProject())
        ' The schedule file is read from a data folder next to the test assembly.
        Dim schedule As String = Path.Combine(Path.GetDirectoryName(GetType(SettingsTests).Assembly.Location), "data", "schedule.xml")
        InEditor(Sub(editor)
                     editor.TabControl_Menu.SelectedTab = editor.TabPage_BAP
                     ' The open-file dialog and the schedule path are passed to AnswerDialogs
                     ' along with the button click.
                     AnswerDialogs(DialogResult.OK, Sub() editor.Button_ImportFromMSP.PerformClick(), editor.OpenFileDialog_MSP, schedule)
                     editor.TabControl_Menu.SelectedTab = editor.TabPage_Vrg
                     editor.Button_NewLevelVorgang.PerformClick()
                     ' 6 is one more than the highest imported UID, 5.
                     Assert.Equal(6, CInt(editor.TreeView_EditBAP.SelectedNode.Tag))
                 End Sub)
    End Sub

    <Fact>
    Public Sub EditorDeletesTheLastTask()
        MakePlan()
        InEditor(Sub(editor)
                     For Each uid In {12, 13, 14}
                         DeleteTask(editor, uid)
                     Next
                     ' The tree is empty once the last of the three tasks is deleted.
                     Assert.Equal(0, editor.TreeView_EditBAP.Nodes.Count)
                 End Sub)
    End Sub

    <Fact>
    Public Sub EditorDeletesOnlyTheTaskAndItsSubtasks()
        ' Eleven top-level tasks, the first (12, PSP 1) with a subtask: deleting 12 keeps the tasks 10 and 11.
        MakePlan()
        InEditor(Sub(editor)
                     ' Eight new tasks join the three, giving eleven top-level tasks.
                     For i = 1 To 8
                         editor.Button_NewLevelVorgang.PerformClick()
                     Next
                     editor.TreeView_EditBAP.SelectedNode = NodeByTag(editor.TreeView_EditBAP.Nodes, 12)
                     editor.Button_NewSubLevelVorgang.PerformClick()
                     ' Task 12 now has a child, so NodeByTag would skip it; it is selected as the
                     ' first root node instead.
                     editor.TreeView_EditBAP.SelectedNode = editor.TreeView_EditBAP.Nodes(0)
                     AnswerDialogs(DialogResult.Yes, Sub() editor.Button_VorgangDelete.PerformClick())
                     ' Eleven minus the deleted task leaves ten roots.
                     Assert.Equal(10, editor.TreeView_EditBAP.Nodes.Count)
                     ' GetNodeCount(True) counts every level. Ten means the subtask went too and
                     ' no other task was lost.
                     Assert.Equal(10, editor.TreeView_EditBAP.GetNodeCount(True))
                 End Sub)
    End Sub

    <Fact>
    Public Sub SubtaskMovedInTheEditorKeepsItsPlaceWhenSaved()
        ' Erdarbeiten (12) gets the subtasks 15 and 16; "Liste hoch" moves 16 before 15.
        Dim file As String = MakePlan()
        InEditor(Sub(editor)
                     editor.TreeView_EditBAP.SelectedNode = NodeByTag(editor.TreeView_EditBAP.Nodes, 12)
                     ' The first subtask, 15, is added under task 12, which is still a leaf here.
                     editor.Button_NewSubLevelVorgang.PerformClick()
                     ' With a child, task 12 is no leaf any more, so it is selected by position.
                     editor.TreeView_EditBAP.SelectedNode = editor.TreeView_EditBAP.Nodes(0)
                     editor.Button_NewSubLevelVorgang.PerformClick()
                     ' Moves the selected new subtask 16 above 15.
                     editor.Button_VorgangMoveUp.PerformClick()
                 End Sub, save:=True)
        ' Saving renumbers the subtasks by their position: 16 becomes 1.1 and 15 becomes 1.2.
        Assert.Equal("1.1", CStr(QueryScalar(file, "select nr from ablauf_struktur where id=16")))
        Assert.Equal("1.2", CStr(QueryScalar(file, "select nr from ablauf_struktur where id=15")))
        ' The project is reopened so that the order below comes from the file rather than the
        ' editor.
        OpenProject(file)
        Dim tree As TreeView = CentralDataStore.Bauablauf.TreeViewBAPAll
        Assert.Equal({16, 15}, tree.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) CInt(n.Tag)).ToArray())
    End Sub

#End Region

End Class
