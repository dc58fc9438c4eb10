' Opens a project database and fills the main window from it, and builds and selects rows in the
' daily-report grid. StartProject connects to the file named in OpenFileDialog_DBFile, loads
' options, resources, schedule, reports and obstructions, then builds the calendar and marks
' report and obstruction days. It advances a four-step status-bar progress bar as it goes.
' Afterwards it selects the last report through SetSelectionInBTBTable, which records the
' selection in CentralDataStore.Bautagesberichte and switches the report buttons between the
' no-selection and selected states. On load the last project path is read from the registry and
' offered for reopening, and on closing it is written back.
Imports System.Globalization
Imports System.Windows.Forms.ProgressBar
Imports Qualevo.My.Resources

Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

    Private Sub StartProject()
        'Anzeige Öffne Projekt und Anpassung StatusBar
        ProgressWindow.ProgressBarSettings(True, 4, "Öffne Projekt...", StatusStrip_MainWindow, ToolStripProgressBar_Main, ToolStripStatusLabel_Main)

        ' SetDBConnection decides the whole path: on False nothing is loaded and only the error
        ' box appears, whose text assumes the file could not be found.
        If SetDBConnection(OpenFileDialog_DBFile.FileName) Then
            ' The bar was set up with four steps, and the success path advances it exactly four
            ' times (here and after the options, report settings and resources).
            ProgressWindow.ProgressBarRun(1, StatusStrip_MainWindow, ToolStripProgressBar_Main, ToolStripStatusLabel_Main, "")

            ' FilePath keeps the full path for the status bar and the registry on close, while
            ' FileName keeps only the last path segment.
            ProjectData.FilePath = OpenFileDialog_DBFile.FileName
            ProjectData.FileName = IO.Path.GetFileName(OpenFileDialog_DBFile.FileName)

            LoadProjectOptions()
            ProgressWindow.ProgressBarRun(1, StatusStrip_MainWindow, ToolStripProgressBar_Main, ToolStripStatusLabel_Main, "")

            ToolStripStatusLabel_DBFile.Text = ProjectData.FilePath
            If ProjectData.ProjectName IsNot Nothing Then
                ' The status label shows a multi-line project name on one line by turning CR LF
                ' and CR into spaces, while the tooltip keeps the original text.
                ToolStripStatusLabel_ProjektName.Text = ProjectData.ProjectName.Replace(vbCrLf, " ").Replace(vbCr, " ")
                ToolStripStatusLabel_ProjektName.ToolTipText = ProjectData.ProjectName
            Else
                ToolStripStatusLabel_ProjektName.ToolTipText = ""
            End If

            LoadBTBOptions()
            ProgressWindow.ProgressBarRun(1, StatusStrip_MainWindow, ToolStripProgressBar_Main, ToolStripStatusLabel_Main, "")

            LoadRessources()
            ProgressWindow.ProgressBarRun(1, StatusStrip_MainWindow, ToolStripProgressBar_Main, ToolStripStatusLabel_Main, "")

            ' The loaders run before the calendar and markings because MarkAllBHA and
            ' MarkAllBTBDay read the filled Behinderungen and Bautagesberichte collections.
            LoadBauablaufplan()

            OpenBautagesberichte()

            OpenBehinderungen()

            ' The calendar spans ProjectData.BTB_MinDate to BTB_MaxDate, so it is built only after
            ' the project and report data are loaded.
            CreateCalender(ProjectData.BTB_MinDate, ProjectData.BTB_MaxDate, FlowLayoutPanel_Calender)

            MarkAllBHA(Behinderungen, Bautagesberichte)
            MarkAllBTBDay(Bautagesberichte)

            'TabControl_Menu
            TabControl_Menu.SelectedIndex = 1

            'TabPage_MenuProject
            Button_Menu_PropProjekt.Enabled = True
            Button_Menu_PrpBTB.Enabled = True
            Button_MenuRessourcen.Enabled = True

            'TabPage_MenuSettings
            Button_Menu_PropBkp.Enabled = True
            Button_Menu_PropPrint.Enabled = True
            Button_Menu_PropBAP.Enabled = True

            'TabPage_MenuBTB
            Button_MenuNeuBTB.Enabled = True
            ' Edit, delete, lock and print stay off until a report row is selected;
            ' SetSelectionInBTBTable below turns them on when it finds the row.
            Button_MenuÄndernBTB.Enabled = False
            Button_MenüLöschenBTB.Enabled = False
            Button_MenuSperrenBTB.Enabled = False
            Button_MenuDruckenBTB.Enabled = False
            Button_MenuImportListFotoBTB.Enabled = True

            'TabPage_MenuBHA
            Button_MenuNeuBHA.Enabled = True
            Button_MenuÄndernBHA.Enabled = False
            Button_MenuLöschenBHA.Enabled = False
            Button_MenuSperrenBHA.Enabled = False
            Button_MenuDruckenBHA.Enabled = False
            Button_BHAExportBauSim.Enabled = True

            'TabPage_MenuAuswertungen
            Button_Ausw_BauLst.Enabled = True
            Button_Ausw_BAP.Enabled = True
            ButtonAuswPersonal.Enabled = True
            Button_AuswGerate.Enabled = True
            Button_AuswBilder.Enabled = True
            Button_AuswRemarks.Enabled = True

            ' AnzahlBTB is used as the index of the last report, since report loops run from 1 to
            ' AnzahlBTB. The date argument is Nothing, so the row is matched by its ID tag.
            SetSelectionInBTBTable(Bautagesberichte.BTB(Bautagesberichte.AnzahlBTB).ID, Nothing)
            ' Marks the same report's date as a one-day selection in the calendar.
            SetDateInBTBCalender(Bautagesberichte.BTB(Bautagesberichte.AnzahlBTB).Datum)
        Else
            ProgressWindow.ProgressBarRun(1, StatusStrip_MainWindow, ToolStripProgressBar_Main, ToolStripStatusLabel_Main, "")
            MessageBox.Show("Die Datei " & OpenFileDialog_DBFile.FileName & " kann nicht gefunden werden!" & vbCrLf &
                            "Öffnen Sie das Projekt neu.", "Project kann nicht geladen werden!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' Shared, so it reaches the grid, sort radio buttons and GetBHATypes through MainWindow rather
    ''' than Me. The type list is rebuilt before the table.
    ''' </summary>
    Public Shared Sub OpenBehinderungen()
        LoadBehinderungen()
        MainWindow.GetBHATypes(Behinderungen)
        ' The two radio button states pass the chosen sort order, by running number or by date, to
        ' MakeBHATable.
        MainWindow.MakeBHATable(MainWindow.DataGridView_BHA, Behinderungen, MainWindow.RadioButton_ListBHA_SortByLfdNr.Checked, MainWindow.RadioButton_ListBHA_SortByDatum.Checked)
    End Sub

    ''' <summary>
    ''' LoadDatum defaults to Nothing and is handed unchanged to LoadBautagesberichte; the grid is
    ''' rebuilt from the freshly loaded collection.
    ''' </summary>
    Public Shared Sub OpenBautagesberichte(Optional LoadDatum As Date = Nothing)
        LoadBautagesberichte(LoadDatum)
        Call MainWindow.MakeBTBTable(Bautagesberichte, MainWindow.DataGridView_BTB)
    End Sub

    Public Sub SetDateInBTBCalender(Datum As Date)
        ' Start and end are the same date, so exactly one calendar day is marked.
        MarkSelectedDay(Datum, Datum)
    End Sub

#Region "Menü"

#Region "Menü: MenuStrip"

    Private Sub BeendenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Button_Menu_Exit.Click
        Me.Close()
    End Sub

    Private Sub ProjektdatenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Button_Menu_PropProjekt.Click
        dlg_OptionsProject.Init()
    End Sub

    Private Sub BautagesberichtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Button_Menu_PrpBTB.Click
        dlg_OptionsBTB.Init()
    End Sub

    Private Sub RessourcenpoolToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Button_MenuRessourcen.Click
        dlg_Ressourcenpool.Init()
    End Sub

#End Region

#End Region

    Private Sub MainWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InitCentralImageLists()

        CheckForDataBaseDriver()

        SoftwareStatus.SetStatus()

        ' The previous project is offered only when RemoteByBauSIM is False.
        If Not RemoteByBauSIM Then
            'Lade QualevoRegistry des Users
            Call LoadLastProject()
        End If

    End Sub

    Private Sub LoadLastProject()
        'Lade QualevoRegistry des Users
        Dim LastProject As RegistryOperations.ProjectRegistryData
        LastProject = RegistryOperations.GetLastProjectFilePath()

        ' An empty stored path means no project has been recorded, so no prompt is shown.
        If LastProject.ProjectFilePath <> "" Then
            If MessageBox.Show(LastProject.ProjectName & vbLf &
                               vbLf &
                               LastProject.ProjectFilePath, "Letztes Projekt laden?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' StartProject reads its path from the dialog's FileName, so setting it here is
                ' how the remembered path is passed in.
                OpenFileDialog_DBFile.FileName = LastProject.ProjectFilePath
                Call StartProject()
            End If
        End If
    End Sub

    Private Sub MainWindow_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Hinterlegen der zuletzt aufgerufenen Qualevo Projektdaten in der Registry
        Dim ProjectData As RegistryOperations.ProjectRegistryData
        ' The local ProjectData hides the store's member of the same name, so the source values
        ' are qualified with CentralDataStore.
        ProjectData.ProjectFilePath = CentralDataStore.ProjectData.FilePath
        ProjectData.ProjectName = CentralDataStore.ProjectData.ProjectName
        ProjectData.ProjectPrintPath = CentralDataStore.ProjectData.PrintPath
        ' Written on every close, even when no project was opened in this session. Mono keeps
        ' registry values in memory for a while; the key held open here lets Flush save them now.
        Using DataKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\Qualevo\Data")
            RegistryOperations.WriteLastProjectFilePathToRegistry(ProjectData)
            DataKey.Flush()
        End Using
    End Sub

    Private Sub SicherungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Button_Menu_PropBkp.Click
        dlg_Sicherung.Init()
    End Sub

    ''' <summary>
    ''' Rebuilds the report grid from scratch. The filter keeps reports dated on or after a start
    ''' date, and a header row goes before each run of reports sharing the same year, month and
    ''' calendar week. Report rows carry the report ID in Tag, while header rows carry a text label
    ''' and have an empty date cell.
    ''' </summary>
    Private Sub MakeBTBTable(BTBList As BautagesberichteStruktur, ByVal dgv As DataGridView)
        'Clear Tables
        dgv.Rows.Clear()
        ' Starting empty guarantees that the first report kept by the filter gets a header row.
        Dim LastYear As String = ""
        Dim LMonth As String = ""
        Dim LWeek As String = ""
        Dim FilterDatum As Date

        'Update Object_ListFilter
        If RadioButtonList_BTBFilterAlle.Checked = True Then
            FilterDatum = CentralDataStore.ProjectData.BTB_MinDate
        ElseIf RadioButtonList_BTBFilterLMonth.Checked = True Then
            ' "Last month" starts on the first day of the month of the latest report date.
            FilterDatum = New Date(CentralDataStore.ProjectData.BTB_MaxDate.Year, CentralDataStore.ProjectData.BTB_MaxDate.Month, 1)
        ElseIf RadioButtonList_BTBFilterLWeek.Created Then
            ' (DayOfWeek + 6) Mod 7 is the number of days since Monday: Sunday 0 gives 6, Monday 1
            ' gives 0, Wednesday 3 gives 2. Subtracting it moves the latest report date back to
            ' the Monday of its week.
            FilterDatum = CentralDataStore.ProjectData.BTB_MaxDate.AddDays(0 - ((CentralDataStore.ProjectData.BTB_MaxDate.DayOfWeek + 6) Mod 7))
        End If

        'Statusbar Aktualisieren
        ProgressWindow.ProgressBarSettings(True, BTBList.AnzahlBTB, "Erstelle Bautagebücherliste...", StatusStrip_MainWindow, ToolStripProgressBar_Main, ToolStripStatusLabel_Main)

        'Aktuallisiere Object_ListDaten
        Dim myFRows As Integer = 0
        ' The progress bar is sized to all reports and advanced for each one, including reports
        ' the filter skips.
        For i = 1 To BTBList.AnzahlBTB
            If BTBList.BTB(i).Datum >= FilterDatum Then
                myFRows += 1
                Dim myDateInfo As CultureInfo = CultureInfo.CurrentCulture
                Dim myYear As String = BTBList.BTB(i).Datum.Year.ToString
                Dim myMonth As String = myDateInfo.DateTimeFormat.MonthNames(BTBList.BTB(i).Datum.Month - 1)
                ' Week numbers follow the first-four-day-week rule with Monday as first day. The
                ' integer is stored as text so it can be compared with LWeek.
                Dim myWeek As String = myDateInfo.Calendar.GetWeekOfYear(BTBList.BTB(i).Datum, CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)
                ' A change in any of the three parts adds a header. A week spanning two months
                ' therefore gets a second header when the month changes.
                If myYear <> LastYear Or myMonth <> LMonth Or myWeek <> LWeek Then
                    dgv.Rows.Add()
                    ' The header Tag is the year, the month name and the week number followed by
                    ' ".KW". SetSelectionInBTBTable never matches it against a numeric ID.
                    dgv.Rows(dgv.Rows.Count - 1).Tag = myYear & " - " & myMonth & " - " & myWeek & ".KW"
                    ' Image columns 0, 3 and 5 to 12 get the blank image and text columns 1, 2 and
                    ' 4 an empty string, so the header row shows no data.
                    dgv.Rows(dgv.Rows.Count - 1).Cells(0).Value = blank
                    dgv.Rows(dgv.Rows.Count - 1).Cells(1).Value = ""
                    dgv.Rows(dgv.Rows.Count - 1).Cells(2).Value = ""
                    dgv.Rows(dgv.Rows.Count - 1).Cells(3).Value = blank
                    dgv.Rows(dgv.Rows.Count - 1).Cells(4).Value = ""
                    dgv.Rows(dgv.Rows.Count - 1).Cells(5).Value = blank
                    dgv.Rows(dgv.Rows.Count - 1).Cells(6).Value = blank
                    dgv.Rows(dgv.Rows.Count - 1).Cells(7).Value = blank
                    dgv.Rows(dgv.Rows.Count - 1).Cells(8).Value = blank
                    dgv.Rows(dgv.Rows.Count - 1).Cells(9).Value = blank
                    dgv.Rows(dgv.Rows.Count - 1).Cells(10).Value = blank
                    dgv.Rows(dgv.Rows.Count - 1).Cells(11).Value = blank
                    dgv.Rows(dgv.Rows.Count - 1).Cells(12).Value = blank
                End If
                LastYear = myYear
                LMonth = myMonth
                LWeek = myWeek

                'Erzeuge Zeile in TabelleBTB
                dgv.Rows.Add()
                dgv.Rows(dgv.Rows.Count - 1).Tag = BTBList.BTB(i).ID

                'Sperrung
                If BTBList.BTB(i).Locked = True Then
                    dgv.Rows(dgv.Rows.Count - 1).Cells(0).Value = lock_red
                Else
                    dgv.Rows(dgv.Rows.Count - 1).Cells(0).Value = unlock_green
                End If

                'Number
                dgv.Rows(dgv.Rows.Count - 1).Cells(1).Value = BTBList.BTB(i).Nr.ToString

                'Datum
                dgv.Rows(dgv.Rows.Count - 1).Cells(2).Value = BTBList.BTB(i).Datum.ToString("ddd dd.MM.yyyy")

                'BetriebsstundenIcon
                dgv.Rows(dgv.Rows.Count - 1).Cells(3).Value = clock

                'Betriebstunden
                dgv.Rows(dgv.Rows.Count - 1).Cells(4).Value = BTBList.BTB(i).BstZeitVon.ToShortTimeString & "-" &
                                                                  BTBList.BTB(i).BstZeitBis.ToShortTimeString

                'FlagPersonal
                If BTBList.BTB(i).FlagPersonal = True Then
                    dgv.Rows(dgv.Rows.Count - 1).Cells(5).Value = people_green
                Else
                    dgv.Rows(dgv.Rows.Count - 1).Cells(5).Value = people_gray
                End If

                'FlagGerate
                If BTBList.BTB(i).FlagGerate = True Then
                    dgv.Rows(dgv.Rows.Count - 1).Cells(6).Value = truck_green
                Else
                    dgv.Rows(dgv.Rows.Count - 1).Cells(6).Value = truck_gray
                End If

                'FlagLeistung
                If BTBList.BTB(i).FlagLeistung = True Then
                    dgv.Rows(dgv.Rows.Count - 1).Cells(7).Value = building_green
                Else
                    dgv.Rows(dgv.Rows.Count - 1).Cells(7).Value = building_gray
                End If

                'FlagBehinderung
                If BTBList.BTB(i).FlagBehinderungBHA = True Or BTBList.BTB(i).FlagBehinderungBTB = True Then
                    dgv.Rows(dgv.Rows.Count - 1).Cells(8).Value = exclamation_triangle_red
                Else
                    dgv.Rows(dgv.Rows.Count - 1).Cells(8).Value = exclamation_triangle_gray
                End If

                'FlagBemerkung
                If BTBList.BTB(i).FlagRemarks = True Then
                    dgv.Rows(dgv.Rows.Count - 1).Cells(9).Value = journal_check_green
                Else
                    dgv.Rows(dgv.Rows.Count - 1).Cells(9).Value = journal_check_gray
                End If

                'FlagIntern
                If BTBList.BTB(i).FlagIntern = True Then
                    dgv.Rows(dgv.Rows.Count - 1).Cells(10).Value = journal_x_green
                Else
                    dgv.Rows(dgv.Rows.Count - 1).Cells(10).Value = journal_x_gray
                End If

                'FlagFoto
                If BTBList.BTB(i).FlagFotos = True Then
                    dgv.Rows(dgv.Rows.Count - 1).Cells(11).Value = camera_green
                Else
                    dgv.Rows(dgv.Rows.Count - 1).Cells(11).Value = camera_gray
                End If

                'ExistDruck
                If BTBList.BTB(i).DruckName <> "" Then
                    dgv.Rows(dgv.Rows.Count - 1).Cells(12).Value = printer_green
                Else
                    dgv.Rows(dgv.Rows.Count - 1).Cells(12).Value = printer
                End If
            End If
            ProgressWindow.ProgressBarRun(1, StatusStrip_MainWindow, ToolStripProgressBar_Main, ToolStripStatusLabel_Main, "")
        Next

        'Aktualisiere Label_ListBTBCountShow
        Label_ListBTBCountShow.Text = myFRows.ToString & " / " & BTBList.AnzahlBTB.ToString & " Bautagesberichten"
    End Sub

    ''' <summary>
    ''' Clears the stored selection, then walks the grid and selects the first row whose Tag equals
    ''' ByID or whose date cell equals ByDatum in the grid format. When ByDatum is Nothing it
    ''' formats as the minimum date, so matching then effectively relies on the ID.
    ''' </summary>
    Public Sub SetSelectionInBTBTable(ByID As Integer, ByDatum As Date)
        CentralDataStore.Bautagesberichte.SelectedByID = -1
        CentralDataStore.Bautagesberichte.SelectedByTag = -1
        CentralDataStore.Bautagesberichte.SelectedByDatum = Nothing
        CentralDataStore.Bautagesberichte.SelectedByIndex = -1

        For Each row As DataGridViewRow In DataGridView_BTB.Rows
            row.Selected = False
            ' Header rows never match: their Tag is a label containing " - " and their date cell
            ' is empty.
            If (row.Tag.ToString = ByID.ToString) Or (row.Cells(2).Value.ToString = ByDatum.ToString("ddd dd.MM.yyyy")) Then
                CentralDataStore.Bautagesberichte.SelectedByID = CInt(row.Tag)
                CentralDataStore.Bautagesberichte.SelectedByTag = row.Index
                Dim ResultIndex As Integer = "-1"
                ' FindIndex returns the position in the BTB array, the same index used as BTB(i)
                ' elsewhere, and SelectedByIndex stores it.
                ResultIndex = Array.FindIndex(CentralDataStore.Bautagesberichte.BTB, Function(f) f.ID = CentralDataStore.Bautagesberichte.SelectedByID)
                CentralDataStore.Bautagesberichte.SelectedByIndex = ResultIndex
                CentralDataStore.Bautagesberichte.SelectedByDatum = CentralDataStore.Bautagesberichte.BTB(ResultIndex).Datum
                row.Selected = True

                ' Setting CurrentCell to the row's first cell moves the grid's focus cursor to the
                ' selected row.
                DataGridView_BTB.CurrentCell = DataGridView_BTB.SelectedRows(0).Cells(0)

                'Aktivere Menüs unterhalb der Tabellen
                TabControl_Menu.SelectedIndex = 1

                Button_MenuNeuBTB.Enabled = False
                Button_MenuÄndernBTB.Enabled = True
                Button_MenüLöschenBTB.Enabled = True
                Button_MenuSperrenBTB.Enabled = True
                Button_MenuDruckenBTB.Enabled = True
                ' Leaving the loop at the first match keeps exactly one row selected and the
                ' buttons in the selected state.
                Exit For
            Else
                ' SelectedByDatum is set only just before Exit For, so while the loop continues it
                ' is still Nothing. Each non-matching row therefore re-applies the no-selection
                ' button state.
                If CentralDataStore.Bautagesberichte.SelectedByDatum = Nothing Then
                    'Deaktiviere Menüs unterhalb der Tabellen
                    Button_MenuNeuBTB.Enabled = True
                    Button_MenuÄndernBTB.Enabled = False
                    Button_MenüLöschenBTB.Enabled = False
                    Button_MenuSperrenBTB.Enabled = False
                    Button_MenuDruckenBTB.Enabled = False
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Handles Click on all three filter options, so the table is rebuilt with the filter the user
    ''' just picked.
    ''' </summary>
    Private Sub RadioButtonList_BTBFilter_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonList_BTBFilterLMonth.Click, RadioButtonList_BTBFilterAlle.Click, RadioButtonList_BTBFilterLWeek.Click
        ' With no reports loaded the grid is left unchanged.
        If CentralDataStore.Bautagesberichte.AnzahlBTB > 0 Then
            Call MakeBTBTable(CentralDataStore.Bautagesberichte, Me.DataGridView_BTB)
        End If
    End Sub

    ''' <summary>
    ''' Refills the checklist with each distinct obstruction type, every one checked by default.
    ''' </summary>
    Private Sub GetBHATypes(BHA As BehinderungenStruktur)
        Me.CheckedListBox_BHATypes.Items.Clear()
        For i = 1 To BHA.AnzahlBehinderungen
            ' FindStringExact ignores case, so types differing only in letter case are listed
            ' once, in the spelling met first.
            If CheckedListBox_BHATypes.FindStringExact(BHA.BehinderungenDaten(i).Typ) = -1 Then
                CheckedListBox_BHATypes.Items.Add(BHA.BehinderungenDaten(i).Typ)
                CheckedListBox_BHATypes.SetItemChecked(CheckedListBox_BHATypes.Items.Count - 1, True)
            End If
        Next
    End Sub

End Class
