' Loads a construction schedule into the editor form and keeps its data grid and Gantt chart in
' step with the tree view. Init resets the form's flags and points BAPEdit at the stored schedule.
' LoadBAPToEdit then builds the tree, recalculates the plan, starts the timer and fills the
' calendar list. On each tick, the timer redraws when the tree's top node has changed. The redraw
' rebuilds the grid rows, the chart series and the calendar shading from BAPEdit for the tree
' nodes that are currently visible.
Imports Qualevo.CentralDataStore
Imports Qualevo.CentralOperations
Imports Qualevo.CentralBauablauf

Partial Public Class dlg_BAPEditor
    Inherits System.Windows.Forms.Form

#Region "Declarations"
#End Region

    ''' <summary>
    ''' Sets the flags and BAPEdit on the default form instance before LoadBAPToEdit, because
    ''' loading reads BAPEdit. The form is shown only after its content exists.
    ''' </summary>
    Public Shared Sub Init()
        My.Forms.dlg_BAPEditor.InsertMode = False
        My.Forms.dlg_BAPEditor.NeedToSave = False
        My.Forms.dlg_BAPEditor.DGVEditMode = False
        My.Forms.dlg_BAPEditor.CB_KalenderCall = False
        My.Forms.dlg_BAPEditor.BAPEdit = CentralDataStore.Bauablauf
        My.Forms.dlg_BAPEditor.ShowBAP = True
        My.Forms.dlg_BAPEditor.ZoomFaktorActive = False
        My.Forms.dlg_BAPEditor.LoadBAPToEdit()
        My.Forms.dlg_BAPEditor.Show()
    End Sub

    ''' <summary>
    ''' Re-parents the tree onto the grid's panel and lays it over the name column, starting just
    ''' below the column headers, so the tree acts as the grid's first column.
    ''' </summary>
    Private Sub ShowTreeViewBAPInDGV()
        TreeView_EditBAP.Dock = DockStyle.None
        TreeView_EditBAP.Parent = Me.Panel_DGV
        TreeView_EditBAP.BringToFront()

        Dim lwPoint As Point
        lwPoint.X = 1
        lwPoint.Y = Me.DataGridView_EditBAP.ColumnHeadersHeight
        TreeView_EditBAP.Location = lwPoint
        TreeView_EditBAP.Width = Me.Column_Name.Width
        TreeView_EditBAP.Height = Me.DataGridView_EditBAP.Height - Me.DataGridView_EditBAP.ColumnHeadersHeight
    End Sub

    Private Sub LoadBAPToEdit()
        ' New UIDs continue above every UID of the saved plan and of the edited one.
        Me.MaxUID = CentralDataStore.Bauablauf.MaxUID
        For i As Integer = 1 To Me.BAPEdit.AnzahlVorgange
            Me.MaxUID = Math.Max(Me.MaxUID, Me.BAPEdit.Vorgange(i).UID)
        Next

        CopyTreeView(MakeBAPTreeView(Me.BAPEdit, False, True), Me.TreeView_EditBAP)
        ' A Nothing value here makes the first timer tick redraw unconditionally.
        CurrentTVNode = Nothing

        'Berechnung des Bauablaufes nachholen
        CalcCompleteBAP()
        ' The timer starts only after the plan is calculated, so the first redraw shows computed
        ' values.
        Me.Timer_EditBAP.Enabled = True

        LoadKalender()
    End Sub

    Private Sub LoadKalender()
        Me.ComboBox_ShownCalender.Items.Clear()
        For iLauf As Integer = 1 To Me.BAPEdit.AnzahlKalender
            Me.ComboBox_ShownCalender.Items.Add(Me.BAPEdit.Kalender(iLauf).Name)
        Next
        ' With no calendars the combo box text is left unchanged.
        If Me.ComboBox_ShownCalender.Items.Count > 0 Then Me.ComboBox_ShownCalender.Text = Me.ComboBox_ShownCalender.Items.Item(0).ToString
    End Sub

    ''' <summary>
    ''' Recalculation is skipped entirely unless the calculation radio button is checked.
    ''' </summary>
    Private Sub CalcCompleteBAP()

        'Aktuellen Bauablaufplan wieder ausrechnen
        If Me.RadioButton_CalcBAPAktiv.Checked = True Then CentralBauablauf.CalcCompleteBAP(Me.BAPEdit)

    End Sub

    ''' <summary>
    ''' Redrawing is keyed on the top node's text. Scrolling to a different top node triggers a
    ''' redraw, but a new top node with the same text does not. The save buttons are refreshed on
    ''' every tick.
    ''' </summary>
    Private Sub Timer_EditBAP_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_EditBAP.Tick


        'Treeview --> Datagridview
        Dim tvn As TreeNode = Me.TreeView_EditBAP.TopNode

        If Not (tvn Is Nothing) Then
            If Me.CurrentTVNode = Nothing Then
                Call ShowVisibleNodesInDGV()
                Me.CurrentTVNode = tvn.Text
            ElseIf Me.CurrentTVNode <> tvn.Text Then
                Call ShowVisibleNodesInDGV()
                Me.CurrentTVNode = tvn.Text
            End If
        End If

        Me.Button_EditBAPSaveBAP.Enabled = Me.NeedToSave
        Me.Button_EditBAPSaveBAP2.Enabled = Me.NeedToSave

    End Sub

    Private Sub ShowVisibleNodesInDGV()

        If Me.ShowBAP = True Then

            'Treeview --> Datagridview
            Me.ShowTreeViewBAPInDGV()


            'Bevor neu Berechnet wird, Sammelvorgänge anpassen, wichtig für neu angelegte Vorgänge!!
            Me.BAPEdit = CentralBauablauf.UpdateSammelVorgang(Me.BAPEdit)

            'PSPCodes aufbereiten
            Me.UpdatePSPCodes()

            'Bildfläche löschen
            Me.DataGridView_EditBAP.Rows.Clear()
            Me.Chart_BAP.Series.Clear()

            Me.Chart_BAP.ChartAreas.Item(0).AxisX.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
            Me.Chart_BAP.ChartAreas.Item(0).AxisX.MajorGrid.LineWidth = 2
            Me.Chart_BAP.ChartAreas.Item(0).AxisY.Minimum = 0
            Me.Chart_BAP.ChartAreas.Item(0).AxisY.Maximum = Me.DataGridView_EditBAP.Height - Me.DataGridView_EditBAP.ColumnHeadersHeight
            Me.ZoomGanttMinDate = CDate("01.01.3000")
            Me.ZoomGanttMaxDate = CDate("01.01.1900")

            ' X-Achse leeren
            For iLauf As Integer = 1 To Me.BAPEdit.AnzahlVorgange
                ' Each activity's chart position is reset to -1 before the tree walk, so entries
                ' from the previous pass do not survive.
                Me.BAPEdit.Vorgange(iLauf).AktuelleChartYAchseReferenz = -1
            Next

            For Each tvn In Me.TreeView_EditBAP.Nodes
                Call TrackVisibleChildsOfNode(tvn)
            Next

            'Vorgangslinks darstellen
            CentralBauablauf.DrawLinksOfVisibleVrg(Me.BAPEdit, Me.Chart_BAP)


            'Kalender einzeichnen
            If Me.RadioButton_ShowKalender.Checked = True And Me.Chart_BAP.ChartAreas.Item(0).AxisX.StripLines.Count = 0 Then

                ' Shading is added only while the axis has no strip lines. Series.Clear leaves
                ' strip lines in place, so later redraws keep the existing shading instead of
                ' stacking duplicates.
                Dim KalenderName = Me.ComboBox_ShownCalender.Text
                Dim KalenderUID = GetKalenderUIDByName(KalenderName, Me.BAPEdit)
                Dim KalenderIndex = GetKalenderIndexByName(KalenderName, Me.BAPEdit)


                Dim iLauf As Date = Me.BAPEdit.MinDatum
                ' Steps one day at a time from the plan's minimum date up to and including
                ' ZoomAllMaxDate.
                Do While iLauf <= Me.ZoomAllMaxDate


                    Dim bIstAT = CentralBauablauf.CheckKalenderDatumIsAT(iLauf, Me.BAPEdit, KalenderUID)
                    Dim bIstFT = CentralBauablauf.CheckKalenderDatumIsFeiertag(iLauf, Me.BAPEdit, KalenderUID)

                    ' A day is shaded when CheckKalenderDatumIsAT returns False or when it is a
                    ' holiday in the chosen calendar.
                    If bIstAT = False Or bIstFT = True Then

                        Dim lwStripLine As New DataVisualization.Charting.StripLine

                        lwStripLine.BackColor = Color.Gainsboro
                        lwStripLine.StripWidth = 1
                        ' A width of 1 with an offset of -0.5 centres the band on the day. For
                        ' example, an OA date of 45000 gives a band from 44999.5 to 45000.5.
                        lwStripLine.IntervalOffset = iLauf.ToOADate - 0.5

                        Me.Chart_BAP.ChartAreas.Item(0).AxisX.StripLines.Add(lwStripLine)

                    End If

                    iLauf = iLauf.AddDays(1)
                Loop

            End If

        End If

    End Sub

    ''' <summary>
    ''' Depth-first walk that adds each visible node before its children. It descends into every
    ''' child list whether or not the parent is visible.
    ''' </summary>
    Private Sub TrackVisibleChildsOfNode(ByVal tvn As TreeNode)

        'Visible Vorgänge aus Baumstruktur erzeugen
        If tvn.IsVisible = True Then Call AddNodePropertiesToDataGridView(tvn)

        If tvn.Nodes.Count > 0 Then
            For Each actTVN In tvn.Nodes
                Call TrackVisibleChildsOfNode(actTVN)
            Next
        End If

    End Sub

End Class
