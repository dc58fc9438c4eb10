' Imports a schedule of tasks and calendars from an MS Project file into a new plan structure,
' which then replaces BAPEdit and is loaded into the editor. It also holds the editor's UI
' handlers, most of which change a setting and then redraw through ShowVisibleNodesInDGV.
' Button-style radio buttons switch their own Checked state, with UndoMonoFlip first undoing the
' automatic flip seen under Mono. The factor zoom shares ZoomFaktorDauer, ZoomFaktorRange and
' ZoomFaktorMiddleDate among its radio button, the trackbar, the scrollbar and
' SetZoomRangeInChart. The shared methods act on the form's default instance, so other forms can
' call them.
Partial Public Class dlg_BAPEditor
    Inherits System.Windows.Forms.Form

    Private Sub ImportFromMSP()
        Dim MSPApp As Microsoft.Office.Interop.MSProject.Application
        Dim Task As Microsoft.Office.Interop.MSProject.Task
        Dim KalenderCnt As Integer
        Dim TmpBAP As CentralDataStore.BauablaufplanStruktur
        Dim PSPNr() As Integer
        Dim tmpPSPNr() As String
        Dim KalName As String

        ' The bar first gets two steps: one before the project file is opened and one after.
        ProgressWindow.ProgressBarSettings(True, 2, "Öffne MS-Projectdatei...", Me.StatusStrip_Status, Me.ToolStripProgressBar_Progress, Me.ToolStripStatusLabel_Progress)
        ProgressWindow.ProgressBarRun(1, Me.StatusStrip_Status, Me.ToolStripProgressBar_Progress, Me.ToolStripStatusLabel_Progress)

        'Neue MSProject-Applikation öffnen
        MSPApp = New Microsoft.Office.Interop.MSProject.Application
        ' The file name comes from OpenFileDialog_MSP, so the dialog must have been shown and
        ' confirmed before this runs.
        MSPApp.FileOpenEx(Me.OpenFileDialog_MSP.FileName)

        ProgressWindow.ProgressBarRun(1, Me.StatusStrip_Status, Me.ToolStripProgressBar_Progress, Me.ToolStripStatusLabel_Progress)

        TmpBAP = New CentralDataStore.BauablaufplanStruktur
        With TmpBAP

            .AnzahlVorgange = 0
            ' The bar is reset to one step per entry in the Tasks collection. Entries that are
            ' Nothing still advance it, so it reaches the full count.
            ProgressWindow.ProgressBarSettings(True, MSPApp.ActiveProject.Tasks.Count, "Lese MS-Projectdatei...", StatusStrip_Status, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress)
            For Each Task In MSPApp.ActiveProject.Tasks
                ' Nothing entries are skipped without using up an index, so Index stays contiguous
                ' from 1.
                If Not Task Is Nothing Then

                    .AnzahlVorgange += 1
                    ' The array is resized to the count, so Vorgange is used from index 1 and slot
                    ' 0 stays empty.
                    ReDim Preserve .Vorgange(.AnzahlVorgange)

                    .Vorgange(.AnzahlVorgange).Index = .AnzahlVorgange
                    .Vorgange(.AnzahlVorgange).UID = Task.UniqueID
                    .Vorgange(.AnzahlVorgange).PSPNr = Task.WBS
                    ' Slot 0 stays unused. Slots 1 to 10 take the WBS levels in order, so the code
                    ' expects at most ten levels.
                    ReDim PSPNr(0 To 10)
                    For p = 0 To 10
                        PSPNr(p) = 0
                    Next p
                    tmpPSPNr = Split(.Vorgange(.AnzahlVorgange).PSPNr, ".")
                    ' For example, "3.2.1" gives nr1=3, nr2=2 and nr3=1, with nr4 to nr10 left at
                    ' 0. A single-level WBS such as "4" goes to the Else branch, which converts
                    ' the whole string into nr1.
                    If tmpPSPNr.Length > 1 Then
                        For p = 0 To UBound(tmpPSPNr)
                            PSPNr(p + 1) = CInt(tmpPSPNr(p))
                        Next p
                    Else
                        PSPNr(1) = .Vorgange(.AnzahlVorgange).PSPNr
                    End If
                    .Vorgange(.AnzahlVorgange).nr1 = PSPNr(1)
                    .Vorgange(.AnzahlVorgange).nr2 = PSPNr(2)
                    .Vorgange(.AnzahlVorgange).nr3 = PSPNr(3)
                    .Vorgange(.AnzahlVorgange).nr4 = PSPNr(4)
                    .Vorgange(.AnzahlVorgange).nr5 = PSPNr(5)
                    .Vorgange(.AnzahlVorgange).nr6 = PSPNr(6)
                    .Vorgange(.AnzahlVorgange).nr7 = PSPNr(7)
                    .Vorgange(.AnzahlVorgange).nr8 = PSPNr(8)
                    .Vorgange(.AnzahlVorgange).nr9 = PSPNr(9)
                    .Vorgange(.AnzahlVorgange).nr10 = PSPNr(10)
                    .Vorgange(.AnzahlVorgange).Name = Task.Name
                    .Vorgange(.AnzahlVorgange).Anfang = Task.Start
                    .Vorgange(.AnzahlVorgange).Ende = Task.Finish
                    ' The Duration value is divided by 480 and stored as text, so 960 becomes "2"
                    ' and 240 becomes "0.5" (the decimal separator follows the current culture).
                    .Vorgange(.AnzahlVorgange).Dauer = CStr(Task.Duration / 480)
                    .Vorgange(.AnzahlVorgange).Sammel = Task.Summary
                    .Vorgange(.AnzahlVorgange).VorgangerUID = Task.UniqueIDPredecessors
                    .Vorgange(.AnzahlVorgange).NachfolgerUID = Task.UniqueIDSuccessors
                    KalName = Task.Calendar
                    ' Tasks whose calendar reads "Ohne" are given "Standard", and that name is
                    ' then the one looked up in BaseCalendars below.
                    If KalName = "Ohne" Then KalName = "Standard"
                    ' Each calendar name is read from the project only the first time a task uses
                    ' it. Later tasks with the same name just reference it through KalenderName.
                    If GetKalenderIndexByName(KalName, TmpBAP) = -1 Then
                        .AnzahlKalender += 1
                        ReDim Preserve .Kalender(.AnzahlKalender)
                        .Kalender(.AnzahlKalender).Name = KalName
                        ' The WeekDays items are mapped by position: item 1 goes to Son and items
                        ' 2 to 7 go to Mon through Sam.
                        .Kalender(.AnzahlKalender).Mon = MSPApp.ActiveProject.BaseCalendars.Item(KalName).WeekDays.Item(2).Working
                        .Kalender(.AnzahlKalender).Die = MSPApp.ActiveProject.BaseCalendars.Item(KalName).WeekDays.Item(3).Working
                        .Kalender(.AnzahlKalender).Mit = MSPApp.ActiveProject.BaseCalendars.Item(KalName).WeekDays.Item(4).Working
                        .Kalender(.AnzahlKalender).Don = MSPApp.ActiveProject.BaseCalendars.Item(KalName).WeekDays.Item(5).Working
                        .Kalender(.AnzahlKalender).Fre = MSPApp.ActiveProject.BaseCalendars.Item(KalName).WeekDays.Item(6).Working
                        .Kalender(.AnzahlKalender).Sam = MSPApp.ActiveProject.BaseCalendars.Item(KalName).WeekDays.Item(7).Working
                        .Kalender(.AnzahlKalender).Son = MSPApp.ActiveProject.BaseCalendars.Item(KalName).WeekDays.Item(1).Working

                        .Kalender(.AnzahlKalender).AnzahlFeiertage = MSPApp.ActiveProject.BaseCalendars.Item(KalName).Exceptions.Count
                        ' FreieTage is sized to the exception count and filled from index 1, which
                        ' matches the 1-based Exceptions collection.
                        ReDim .Kalender(.AnzahlKalender).FreieTage(.Kalender(.AnzahlKalender).AnzahlFeiertage)
                        For KalenderCnt = 1 To MSPApp.ActiveProject.BaseCalendars.Item(KalName).Exceptions.Count
                            If Not MSPApp.ActiveProject.BaseCalendars.Item(KalName).Exceptions.Item(KalenderCnt).Name = "" Then
                                .Kalender(.AnzahlKalender).FreieTage(KalenderCnt).Bez = MSPApp.ActiveProject.BaseCalendars.Item(KalName).Exceptions.Item(KalenderCnt).Name
                            Else
                                ' Exceptions with an empty name get a placeholder label, so every
                                ' entry has a Bez.
                                .Kalender(.AnzahlKalender).FreieTage(KalenderCnt).Bez = "<Keine Bezeichnung>"
                            End If
                            .Kalender(.AnzahlKalender).FreieTage(KalenderCnt).von = MSPApp.ActiveProject.BaseCalendars.Item(KalName).Exceptions.Item(KalenderCnt).Start
                            .Kalender(.AnzahlKalender).FreieTage(KalenderCnt).bis = MSPApp.ActiveProject.BaseCalendars.Item(KalName).Exceptions.Item(KalenderCnt).Finish
                        Next 'KalenderCnt

                    End If
                    .Vorgange(.AnzahlVorgange).KalenderName = KalName
                    ' Every imported task gets the calendar by name only, with KalenderUID set to
                    ' -1.
                    .Vorgange(.AnzahlVorgange).KalenderUID = -1
                End If
                ProgressWindow.ProgressBarRun(1, Me.StatusStrip_Status, Me.ToolStripProgressBar_Progress, Me.ToolStripStatusLabel_Progress)
                ' Lets the progress bar repaint and keeps the form responsive while the loop runs
                ' on the UI thread.
                My.Application.DoEvents()
            Next Task
        End With

        'MSProject-Applikation schließen
        MSPApp.FileCloseAllEx(Microsoft.Office.Interop.MSProject.PjSaveType.pjDoNotSave)

        BAPEdit = TmpBAP
        ' Marks the imported plan as unsaved, so Button_Close_Click asks before closing.
        NeedToSave = True
        LoadBAPToEdit()
    End Sub

    Private Sub Button_BAPKalender_Click(sender As Object, e As EventArgs) Handles Button_BAPKalender.Click

        dlg_BAPKalender.Init(BAPEdit)
        ' The calendar lists show the calendars as the dialog left them.
        LoadKalender()
        ' Redraws the grid so the tasks reflect the reloaded calendars.
        ShowVisibleNodesInDGV()

    End Sub

    ''' <summary>
    ''' Called with a Nothing sender, so UndoMonoFlip does nothing. The click handler then only
    ''' switches the button off and skips the recalculation.
    ''' </summary>
    Public Shared Sub SwitchOffCalcBAP()
        ' This acts on the form's default instance. The click handler flips the check state, so
        ' it is only called while calculation is switched on.
        If dlg_BAPEditor.RadioButton_CalcBAPAktiv.Checked Then dlg_BAPEditor.RadioButton_CalcBAPAktiv_Click(Nothing, Nothing)

    End Sub

    ' Mono flips a button-style RadioButton on click despite AutoCheck False, before Click is raised;
    ' the switches' handlers flip Checked themselves, so they first take Mono's flip back.
    Private Sub UndoMonoFlip(sender As Object)
        ' Checked is read late-bound on the Object sender. A programmatic call with Nothing is
        ' skipped, because no flip happened there.
        If sender IsNot Nothing AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then sender.Checked = Not sender.Checked
    End Sub

    Private Sub RadioButton_CalcBAPAktiv_Click(sender As Object, e As EventArgs) Handles RadioButton_CalcBAPAktiv.Click
        UndoMonoFlip(sender)
        Me.RadioButton_CalcBAPAktiv.Checked = Not Me.RadioButton_CalcBAPAktiv.Checked
        ' Recalculation and redraw run only when switching on. Switching off just clears the check
        ' state.
        If Me.RadioButton_CalcBAPAktiv.Checked = True Then

            CalcCompleteBAP()
            ShowVisibleNodesInDGV()
        End If
    End Sub

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        If Me.NeedToSave Then
            ' Yes saves through SaveBAPToDB before closing. Any other answer closes and discards
            ' the unsaved changes.
            Select Case MessageBox.Show("Die Vorgänge wurden noch nicht gespeicher!" & vbCrLf & "Speichern?", "Speichern Vorgänge", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                Case Windows.Forms.DialogResult.Yes
                    SaveBAPToDB()
                    Me.Close()
                Case Else
                    Me.Close()
            End Select
        Else
            Me.Close()
        End If
    End Sub

    Private Sub TreeView_EditBAP_BeforeLabelEdit(sender As Object, e As NodeLabelEditEventArgs) Handles TreeView_EditBAP.BeforeLabelEdit
        ' Keeps the selected node's text as it was before the label edit in TVNameStore.
        Me.TVNameStore = Me.TreeView_EditBAP.SelectedNode.Text
    End Sub

    Private Sub DataGridView_EditBAP_Resize(sender As Object, e As EventArgs) Handles DataGridView_EditBAP.Resize
        ' Each change to the grid's size or column geometry reruns ShowTreeViewBAPInDGV, so its
        ' display follows the new layout.
        ShowTreeViewBAPInDGV()
    End Sub

    Private Sub DataGridView_EditBAP_RowHeadersWidthChanged(sender As Object, e As EventArgs) Handles DataGridView_EditBAP.RowHeadersWidthChanged
        ShowTreeViewBAPInDGV()
    End Sub

    Private Sub DataGridView_EditBAP_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DataGridView_EditBAP.ColumnWidthChanged
        ShowTreeViewBAPInDGV()
    End Sub

    Private Sub DataGridView_EditBAP_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView_EditBAP.SelectionChanged
        If Me.DGVEditMode Then
            ' The flag is cleared before CurrentCell is set, because setting it raises
            ' SelectionChanged again. Clearing it first stops the handler from reentering.
            Me.DGVEditMode = False
            Me.DataGridView_EditBAP.CurrentCell = Me.DataGridView_EditBAP.Rows(Me.RowIndex).Cells(Me.ColIndex)
        End If
    End Sub

    Private Sub RadioButton_BAPShowName_Click(sender As Object, e As EventArgs) Handles RadioButton_BAPShowName.Click
        UndoMonoFlip(sender)
        Me.RadioButton_BAPShowName.Checked = Not Me.RadioButton_BAPShowName.Checked
        ShowVisibleNodesInDGV()
    End Sub

    Private Sub RadioButton_BAPSHowAnfangEnde_Click(sender As Object, e As EventArgs) Handles RadioButton_BAPSHowAnfangEnde.Click
        UndoMonoFlip(sender)
        Me.RadioButton_BAPSHowAnfangEnde.Checked = Not Me.RadioButton_BAPSHowAnfangEnde.Checked
        ShowVisibleNodesInDGV()
    End Sub

    Private Sub DataGridView_EditBAP_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_EditBAP.CellClick
        Dim str As String

        ' Only a click in column 13 opens the calendar picker. A click in any other column hides
        ' it.
        If (e.ColumnIndex = 13) Then
            ' CB_KalenderCall makes ComboBox_Kalender_SelectedIndexChanged ignore the preselection
            ' below, so showing the picker changes no data.
            Me.CB_KalenderCall = True
            str = Me.DataGridView_EditBAP.CurrentRow.Cells.Item(e.ColumnIndex).Value
            ' FindStringExact returns -1 when the cell text is not in the list, which leaves the
            ' combo box with no selection.
            Me.ComboBox_Kalender.SelectedIndex = Me.ComboBox_Kalender.FindStringExact(str)
            ' The combo box is placed over the clicked cell and made as wide as the calendar
            ' column, so it looks like an in-cell editor.
            Me.ComboBox_Kalender.Location = Me.DataGridView_EditBAP.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Location

            Me.ComboBox_Kalender.Width = Me.Column_Kalender.Width

            Me.ComboBox_Kalender.Visible = True
            Me.CB_KalenderCall = False

        Else

            Me.ComboBox_Kalender.Visible = False

        End If

    End Sub

    Private Sub ComboBox_Kalender_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Kalender.SelectedIndexChanged
        Dim OldKal As String
        ' Acts only on selections made by the user, not on the preselection made in CellClick.
        If Me.CB_KalenderCall = False Then

            Me.DataGridView_EditBAP.CurrentCell.Value = Me.ComboBox_Kalender.SelectedItem.ToString
            Me.ComboBox_Kalender.Visible = False
            ' Reads the Column_Kalender value of the first selected row after the new value has
            ' been written to the current cell.
            OldKal = Me.DataGridView_EditBAP.SelectedRows.Item(0).Cells.Item("Column_Kalender").Value

            ' The change is applied to BAPEdit through the task's UID. UpdateVrgToTmpBAP and the
            ' redraw then bring the grid in line with it.
            CentralBauablauf.ChangeKalenderInVorgang(Me.DataGridView_EditBAP.SelectedRows.Item(0).Cells.Item("Column_UID").Value, OldKal, Me.BAPEdit)
            UpdateVrgToTmpBAP(False, False, False)
            ShowVisibleNodesInDGV()

        End If

    End Sub

    Private Sub Chart_BAP_AxisViewChanged(sender As Object, e As DataVisualization.Charting.ViewEventArgs) Handles Chart_BAP.AxisViewChanged
        ' The column header height depends on whether the axis that raised the event is zoomed.
        If e.Axis.ScaleView.IsZoomed Then

            Me.DataGridView_EditBAP.ColumnHeadersHeight = 90
        Else
            Me.DataGridView_EditBAP.ColumnHeadersHeight = 86
        End If
    End Sub


    Private Sub CheckBox_IstLeistungen_Click(sender As Object, e As EventArgs)

        ShowVisibleNodesInDGV()

    End Sub

    Private Sub CheckBox_IstLeistungstext_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_IstLeistungstext.CheckedChanged
        Me.TreeView_EditBAP.CheckBoxes = Me.CheckBox_IstLeistungstext.Checked
        If Me.CheckBox_IstLeistungstext.Checked And Me.CheckBox_IstLeistungstextAlleVrg.Checked Then
            ' Without the flag, checking each node would raise AfterCheck and redraw once per
            ' node. The flag holds the redraws back until the single call at the end.
            Me.DoNotRefreshTreeviewBAP = True
            SetAllCheckBoxesInTreeView(Me.TreeView_EditBAP.Nodes, True, Me.TreeView_EditBAP)
            Me.DoNotRefreshTreeviewBAP = False
        End If
        ShowVisibleNodesInDGV()

    End Sub

    Private Sub CheckBox_Störungen_CheckedChanged(sender As Object, e As EventArgs)

        ShowVisibleNodesInDGV()

    End Sub

    Private Sub RadioButton_ZoomAll_Click(sender As Object, e As EventArgs) Handles RadioButton_ZoomAll.Click
        UndoMonoFlip(sender)
        Me.RadioButton_ZoomAll.Checked = Not Me.RadioButton_ZoomAll.Checked
        ' ZoomAll and ZoomGant are kept as opposites, and selecting either one turns the factor
        ' zoom and its controls off.
        Me.RadioButton_ZoomFaktor.Checked = False
        Me.Panel_ZoomScrollBar.Visible = False
        Me.TrackBar_ZoomFaktor.Enabled = False
        Me.TrackBar_ZoomFaktor.Visible = False
        ZoomFaktorActive = False
        ' ZoomGant takes the opposite of ZoomAll, so clicking ZoomAll off switches to ZoomGant.
        Me.RadioButton_ZoomGant.Checked = Not Me.RadioButton_ZoomAll.Checked
        ShowVisibleNodesInDGV()
    End Sub

    Private Sub RadioButton_ZoomGant_Click(sender As Object, e As EventArgs) Handles RadioButton_ZoomGant.Click
        UndoMonoFlip(sender)
        Me.RadioButton_ZoomGant.Checked = Not Me.RadioButton_ZoomGant.Checked
        Me.RadioButton_ZoomFaktor.Checked = False
        Me.Panel_ZoomScrollBar.Visible = False
        Me.TrackBar_ZoomFaktor.Enabled = False
        Me.TrackBar_ZoomFaktor.Visible = False
        ZoomFaktorActive = False
        ' The mirror of RadioButton_ZoomAll_Click: ZoomAll takes the opposite of ZoomGant.
        Me.RadioButton_ZoomAll.Checked = Not Me.RadioButton_ZoomGant.Checked
        ShowVisibleNodesInDGV()
    End Sub

    Private Sub RadioButton_ZoomFaktor_Click(sender As Object, e As EventArgs) Handles RadioButton_ZoomFaktor.Click


        UndoMonoFlip(sender)
        Me.RadioButton_ZoomFaktor.Checked = Not Me.RadioButton_ZoomFaktor.Checked
        Me.ZoomFaktorActive = Me.RadioButton_ZoomFaktor.Checked
        Me.Panel_ZoomScrollBar.Visible = Me.RadioButton_ZoomFaktor.Checked
        Me.TrackBar_ZoomFaktor.Enabled = Me.RadioButton_ZoomFaktor.Checked
        Me.TrackBar_ZoomFaktor.Visible = Me.RadioButton_ZoomFaktor.Checked
        Me.RadioButton_ZoomGant.Checked = Not Me.RadioButton_ZoomFaktor.Checked
        Me.RadioButton_ZoomAll.Checked = False

        If Me.ZoomFaktorActive Then
            ' The scroll range covers the whole plan plus five days on each side, as OA day
            ' numbers. The Double values are rounded to the scrollbar's Integer properties.
            Me.HScrollBar_Chart.Maximum = Me.ZoomAllMaxDate.AddDays(5).ToOADate
            Me.HScrollBar_Chart.Minimum = Me.ZoomAllMinDate.AddDays(-5).ToOADate
            ' For example, with Minimum 100 and Maximum 200, the thumb starts at 150 and
            ' ZoomFaktorDauer is 50. A trackbar value of 40 then gives ZoomFaktorRange 20, and the
            ' axis shows about 129 to 171.
            Me.HScrollBar_Chart.Value = (Me.HScrollBar_Chart.Minimum + (Math.Abs(Me.HScrollBar_Chart.Maximum - Me.HScrollBar_Chart.Minimum) / 2))
            Me.ZoomFaktorDauer = (Math.Abs(Me.HScrollBar_Chart.Maximum - Me.HScrollBar_Chart.Minimum) / 2)
            Me.ZoomFaktorValue = Me.TrackBar_ZoomFaktor.Value
            Me.ZoomFaktorRange = Me.ZoomFaktorDauer * Me.ZoomFaktorValue / 100
            ' The middle date is Minimum plus half the span, which is the same point as the
            ' thumb's start value.
            Me.ZoomFaktorMiddleDate = Date.FromOADate(Me.HScrollBar_Chart.Minimum).AddDays(Me.ZoomFaktorDauer)
            SetZoomRangeInChart(Date.MinValue, Date.MinValue, True)
        End If

        ShowVisibleNodesInDGV()
    End Sub

    ''' <summary>
    ''' In factor mode the date arguments are ignored and the window comes from the shared zoom
    ''' fields. In both modes one extra day is added on each side.
    ''' </summary>
    Private Sub SetZoomRangeInChart(MinDatum As Date, MaxDatum As Date, FaktorZoom As Boolean)
        If Not FaktorZoom Then
            Me.Chart_BAP.ChartAreas(0).AxisX.Minimum = MinDatum.ToOADate - 1
            Me.Chart_BAP.ChartAreas(0).AxisX.Maximum = MaxDatum.ToOADate + 1
        Else
            If FaktorZoom Then
                Me.Chart_BAP.ChartAreas(0).AxisX.Minimum = (Me.ZoomFaktorMiddleDate.AddDays(-Me.ZoomFaktorRange)).ToOADate - 1
                Me.Chart_BAP.ChartAreas(0).AxisX.Maximum = (Me.ZoomFaktorMiddleDate.AddDays(Me.ZoomFaktorRange)).ToOADate + 1
            End If
        End If
    End Sub

    Private Sub Chart_BAP_Resize(sender As Object, e As EventArgs) Handles Chart_BAP.Resize

        ' The scrollbar is kept as wide as the chart above it.
        Me.HScrollBar_Chart.Width = Me.Chart_BAP.Width
    End Sub

    Private Sub TrackBar_ZoomFaktor_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar_ZoomFaktor.ValueChanged
        ' The middle date stays where it is and only the half-width changes. With ZoomFaktorDauer
        ' 50, a value of 100 shows the whole padded span and 10 shows five days on each side.
        If Me.RadioButton_ZoomFaktor.Checked Then
            Me.ZoomFaktorValue = Me.TrackBar_ZoomFaktor.Value
            Me.ZoomFaktorRange = Me.ZoomFaktorDauer * Me.ZoomFaktorValue / 100
            SetZoomRangeInChart(Date.MinValue, Date.MinValue, True)
        End If

    End Sub

    Private Sub HScrollBar_Chart_Scroll(sender As Object, e As ScrollEventArgs) Handles HScrollBar_Chart.Scroll
        ' The thumb position becomes the new middle date. The half-width stays the same, so
        ' scrolling pans without changing the zoom level.
        Me.ZoomFaktorMiddleDate = Date.FromOADate(Me.HScrollBar_Chart.Value)
        Me.Chart_BAP.ChartAreas(0).AxisX.Minimum = (Me.ZoomFaktorMiddleDate.AddDays(-Me.ZoomFaktorRange)).ToOADate - 1
        Me.Chart_BAP.ChartAreas(0).AxisX.Maximum = (Me.ZoomFaktorMiddleDate.AddDays(Me.ZoomFaktorRange)).ToOADate + 1

    End Sub

    Private Sub CheckBox_IstStorText_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_IstStorText.CheckedChanged

        ShowVisibleNodesInDGV()

    End Sub

    Private Sub RadioButton_BAPSHowIstLst_Click(sender As Object, e As EventArgs) Handles RadioButton_BAPSHowIstLst.Click
        UndoMonoFlip(sender)
        Me.RadioButton_BAPSHowIstLst.Checked = Not Me.RadioButton_BAPSHowIstLst.Checked
        ShowVisibleNodesInDGV()
    End Sub

    Private Sub RadioButton_BAPSHowIstStor_Click(sender As Object, e As EventArgs) Handles RadioButton_BAPSHowIstStor.Click
        UndoMonoFlip(sender)
        Me.RadioButton_BAPSHowIstStor.Checked = Not Me.RadioButton_BAPSHowIstStor.Checked
        ShowVisibleNodesInDGV()
    End Sub

    Private Sub RadioButton_ShowKalender_Click(sender As Object, e As EventArgs) Handles RadioButton_ShowKalender.Click
        UndoMonoFlip(sender)
        Me.RadioButton_ShowKalender.Checked = Not Me.RadioButton_ShowKalender.Checked
        Me.ComboBox_ShownCalender.Visible = Me.RadioButton_ShowKalender.Checked
        ' Switching calendar display off removes the strip lines at once. Switching it on leaves
        ' the drawing to the redraw.
        If Not Me.RadioButton_ShowKalender.Checked Then Me.Chart_BAP.ChartAreas(0).AxisX.StripLines.Clear()
        ShowVisibleNodesInDGV()
    End Sub

    Private Sub ComboBox_ShownCalender_TextChanged(sender As Object, e As EventArgs) Handles ComboBox_ShownCalender.TextChanged
        ' The strip lines are cleared before the redraw, so none from the previous choice stay on
        ' the axis.
        Me.Chart_BAP.ChartAreas(0).AxisX.StripLines.Clear()
        ShowVisibleNodesInDGV()
    End Sub

    Private Sub CheckBox_IstLeistungstextAlleVrg_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_IstLeistungstextAlleVrg.CheckedChanged
        ' The flag DoNotRefreshTreeviewBAP is not set here, so each node whose check state changes
        ' raises AfterCheck and redraws the grid.
        SetAllCheckBoxesInTreeView(Me.TreeView_EditBAP.Nodes, Me.CheckBox_IstLeistungstextAlleVrg.Checked, Me.TreeView_EditBAP)

    End Sub

    Public Shared Sub RefreshByExtern(DatumToMark As Date)

        ' The redraw comes first so the marker below uses the current Y axis limits.
        dlg_BAPEditor.ShowVisibleNodesInDGV()

        'Remove first aktueller Datum marker
        For n As Integer = 0 To dlg_BAPEditor.Chart_BAP.Series.Count - 1
            ' InStr returns a position starting at 1, so any name containing "CurrDate" matches.
            If InStr(1, dlg_BAPEditor.Chart_BAP.Series(n).Name, "CurrDate") > 0 Then
                'Angenommen es wird immer nur eines gezeichnet
                dlg_BAPEditor.Chart_BAP.Series.Remove(dlg_BAPEditor.Chart_BAP.Series(n))
                ' The loop stops after one removal, since removing a series shifts the later
                ' indexes while the loop bound stays the same.
                Exit For
            End If
        Next n

        Dim tmpSerie As DataVisualization.Charting.Series = New DataVisualization.Charting.Series

        Dim NewColor = System.Drawing.Color.Orange

        tmpSerie.Color = NewColor
        tmpSerie.BorderColor = NewColor

        tmpSerie.BorderWidth = 1
        tmpSerie.MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        tmpSerie.MarkerSize = 2
        tmpSerie.MarkerBorderWidth = 0
        tmpSerie.ChartType = DataVisualization.Charting.SeriesChartType.Line
        tmpSerie.Name = "CurrDate"
        ' The earlier marker was removed above, so the name stays unique for the lookups by name
        ' below. Inserting at index 0 puts the series first in the collection.
        dlg_BAPEditor.Chart_BAP.Series.Insert(0, tmpSerie)
        ' Two points with the same X and the Y axis minimum and maximum draw a vertical line at
        ' DatumToMark.
        dlg_BAPEditor.Chart_BAP.Series(tmpSerie.Name).Points.AddXY(DatumToMark, dlg_BAPEditor.Chart_BAP.ChartAreas(0).AxisY.Minimum)
        dlg_BAPEditor.Chart_BAP.Series(tmpSerie.Name).Points.AddXY(DatumToMark, dlg_BAPEditor.Chart_BAP.ChartAreas(0).AxisY.Maximum)

    End Sub

    Private Sub TreeView_EditBAP_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView_EditBAP.AfterCheck
        ' Redraws are suppressed while code is checking nodes in bulk.
        If Not Me.DoNotRefreshTreeviewBAP Then ShowVisibleNodesInDGV()

    End Sub
    Public Shared Sub ShowAnaAbsInBAP(Anfang As Date, Ende As Date)
        Dim tmpSl As DataVisualization.Charting.StripLine
        ' Nothing happens while the default instance is hidden. Otherwise all existing strip lines
        ' are replaced.
        If dlg_BAPEditor.Visible Then
            dlg_BAPEditor.Chart_BAP.ChartAreas(0).AxisX.StripLines.Clear()
            Dim Datum As Date = Anfang
            ' One strip is added per day from Anfang to Ende inclusive, so three days apart gives
            ' four strips. If Ende is before Anfang, the lines are cleared and none are added.
            Do While Datum <= Ende
                tmpSl = New DataVisualization.Charting.StripLine
                tmpSl.BackColor = System.Drawing.Color.Khaki
                tmpSl.StripWidth = 1
                ' A width of one day starting half a day before the date centres the strip on that
                ' day.
                tmpSl.IntervalOffset = Datum.ToOADate - 0.5
                dlg_BAPEditor.Chart_BAP.ChartAreas(0).AxisX.StripLines.Add(tmpSl)
                Datum = Datum.AddDays(1)
            Loop

        End If
    End Sub

End Class
