' Keeps the editor's task tree, the BAPEdit task array, the grid and the Gantt chart in step with
' each other. Each tree node's Tag holds a task UID, which GetTmpBAPIndex maps to the task's
' position in the array. From that entry, AddNodePropertiesToDataGridView writes one grid row per
' node. It also draws the planned bar, obstruction periods and daily-report markers at a chart Y
' value taken from the row's position. Edits to the structure work the other way: a new node gets
' a fresh UID from MaxUID and a PSP string built from its tree position, and a new entry is
' appended to the array; the grid is then refreshed and the new row highlighted. UpdatePSPCodes
' rebuilds PSP numbers, Index and nr1 to nr10 for the whole tree, and the shared flags InsertMode
' and ShowBAP are switched around these changes.
Partial Public Class dlg_BAPEditor
    Inherits System.Windows.Forms.Form

#Region "Declare Variables"
#End Region

    '##############################################################################################################
    '  Following code adds UniqueID and Selected Name to DataGridView that appeared during Series Changing Event
    '##############################################################################################################
    Private Sub AddNodePropertiesToDataGridView(ByVal tvn As System.Windows.Forms.TreeNode)
        Dim tmpVrgUID As Integer, tmpBAPVorgangIndex As Integer
        Dim d1 As DateTime, d2 As DateTime, tmpDauer As String, tmpUID As Integer
        Dim tmpPSP As String, tmpID As Integer, tmpName As String, tmpVorgangerUID As String
        Dim tmpNachfolgerUID As String, tmpVorgangerID As String, tmpNachfolgerID As String
        Dim tmpSaveStatus As Boolean, tmpSammel As Boolean, tmpKName As String

        ' The node's Tag is the task UID. It is kept as-is to match obstruction and daily-report
        ' entries, and GetTmpBAPIndex turns it into an array position. When no task has that UID
        ' the position is -1, so no row or series is added and only the zoom step at the end runs.
        tmpVrgUID = CInt(tvn.Tag)
        tmpBAPVorgangIndex = GetTmpBAPIndex(CInt(tvn.Tag))
        If tmpBAPVorgangIndex <> -1 Then
            d1 = BAPEdit.Vorgange(tmpBAPVorgangIndex).Anfang
            d2 = BAPEdit.Vorgange(tmpBAPVorgangIndex).Ende
            tmpDauer = BAPEdit.Vorgange(tmpBAPVorgangIndex).Dauer
            tmpUID = BAPEdit.Vorgange(tmpBAPVorgangIndex).UID
            tmpPSP = BAPEdit.Vorgange(tmpBAPVorgangIndex).PSPNr
            tmpID = BAPEdit.Vorgange(tmpBAPVorgangIndex).Index
            tmpName = BAPEdit.Vorgange(tmpBAPVorgangIndex).Name
            tmpVorgangerUID = BAPEdit.Vorgange(tmpBAPVorgangIndex).VorgangerUID
            tmpNachfolgerUID = BAPEdit.Vorgange(tmpBAPVorgangIndex).NachfolgerUID
            tmpVorgangerID = BAPEdit.Vorgange(tmpBAPVorgangIndex).VorgangerID
            tmpNachfolgerID = BAPEdit.Vorgange(tmpBAPVorgangIndex).NachfolgerID
            tmpSaveStatus = BAPEdit.Vorgange(tmpBAPVorgangIndex).SaveStatus
            tmpSammel = BAPEdit.Vorgange(tmpBAPVorgangIndex).Sammel
            tmpKName = BAPEdit.Vorgange(tmpBAPVorgangIndex).KalenderName

            ' The calendar list is refilled from Kalender(1) to Kalender(AnzahlKalender) on every
            ' call, so adding many rows does not pile up duplicate entries.
            ComboBox_Kalender.Items.Clear()
            For i As Integer = 1 To BAPEdit.AnzahlKalender
                ComboBox_Kalender.Items.Add(BAPEdit.Kalender(i).Name)
            Next

            ' One unsaved task is enough to mark the editor as needing a save; this method only
            ' ever raises the flag and never clears it.
            If tmpSaveStatus = False Then
                NeedToSave = True
            End If


            ' These two dates only widen here, so over successive calls they hold the earliest
            ' start and latest end of all rows added since they were last set; the Gantt zoom
            ' option at the end uses them.
            If d1 < ZoomGanttMinDate Then
                ZoomGanttMinDate = d1
            End If

            If d2 > ZoomGanttMaxDate Then
                ZoomGanttMaxDate = d2
            End If

            ' The new row is always the last one, so every cell write below addresses Rows.Count -
            ' 1. The row position also fixes the chart Y value further down, so rows have to be
            ' added in display order.
            Me.DataGridView_EditBAP.Rows.Add(tmpName)
            Me.DataGridView_EditBAP.Rows(Me.DataGridView_EditBAP.Rows.Count - 1).Cells("Column_Nr").Value = tmpID
            Me.DataGridView_EditBAP.Rows(Me.DataGridView_EditBAP.Rows.Count - 1).Cells("Column_UID").Value = tmpUID
            Me.DataGridView_EditBAP.Rows(Me.DataGridView_EditBAP.Rows.Count - 1).Cells("Column_PSP").Value = tmpPSP
            Me.DataGridView_EditBAP.Rows(Me.DataGridView_EditBAP.Rows.Count - 1).Cells("Column_Anfang").Value = d1.ToShortDateString
            Me.DataGridView_EditBAP.Rows(Me.DataGridView_EditBAP.Rows.Count - 1).Cells("Column_Ende").Value = d2.ToShortDateString
            Me.DataGridView_EditBAP.Rows(Me.DataGridView_EditBAP.Rows.Count - 1).Cells("Column_Dauer").Value = tmpDauer
            Me.DataGridView_EditBAP.Rows(Me.DataGridView_EditBAP.Rows.Count - 1).Cells("Column_VorgangerID").Value = tmpVorgangerID
            Me.DataGridView_EditBAP.Rows(Me.DataGridView_EditBAP.Rows.Count - 1).Cells("Column_VorgangerUID").Value = tmpVorgangerUID
            Me.DataGridView_EditBAP.Rows(Me.DataGridView_EditBAP.Rows.Count - 1).Cells("Column_NachfolgerID").Value = tmpNachfolgerID
            Me.DataGridView_EditBAP.Rows(Me.DataGridView_EditBAP.Rows.Count - 1).Cells("Column_NachfolgerUID").Value = tmpNachfolgerUID
            ' TreeNode.Level is zero for root nodes, so the displayed level starts at 1.
            Me.DataGridView_EditBAP.Rows(Me.DataGridView_EditBAP.Rows.Count - 1).Cells("Column_Ebene").Value = (tvn.Level + 1)
            Me.DataGridView_EditBAP.Rows(Me.DataGridView_EditBAP.Rows.Count - 1).Cells("Column_Sammler").Value = tmpSammel
            Me.DataGridView_EditBAP.Rows(Me.DataGridView_EditBAP.Rows.Count - 1).Cells("Column_Kalender").Value = tmpKName

            ' Unsaved tasks are shown in red, saved ones in black.
            If tmpSaveStatus = True Then
                Me.DataGridView_EditBAP.Rows(Me.DataGridView_EditBAP.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
            ElseIf tmpSaveStatus = False Then
                Me.DataGridView_EditBAP.Rows(Me.DataGridView_EditBAP.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Red
            End If

            ' Nodes with children get a bold font on light gray; leaf nodes get a regular font on
            ' white.
            If tvn.Nodes.Count > 0 Then
                Me.DataGridView_EditBAP.Rows(Me.DataGridView_EditBAP.Rows.Count - 1).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                Me.DataGridView_EditBAP.Rows(Me.DataGridView_EditBAP.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGray
            Else
                Me.DataGridView_EditBAP.Rows(Me.DataGridView_EditBAP.Rows.Count - 1).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                Me.DataGridView_EditBAP.Rows(Me.DataGridView_EditBAP.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White
            End If

            Dim chartSeries As New System.Windows.Forms.DataVisualization.Charting.Series
            ' Leaf tasks are drawn as a thick DarkSeaGreen line of width 10 and parent tasks as a
            ' thinner DarkOliveGreen line of width 5, so the two kinds differ in the chart as well
            ' as in the grid.
            If tvn.Nodes.Count <= 0 Then
                Dim cClr As Color = Color.DarkSeaGreen
                chartSeries.Color = cClr
                chartSeries.BorderColor = cClr
                chartSeries.BorderWidth = 10
                chartSeries.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Square
                chartSeries.MarkerColor = cClr
                chartSeries.MarkerSize = 10
                chartSeries.MarkerBorderWidth = 0
            Else
                Dim cClr As Color = Color.DarkOliveGreen
                chartSeries.Color = cClr
                chartSeries.BorderColor = cClr
                chartSeries.MarkerColor = cClr
                chartSeries.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Square
                chartSeries.MarkerSize = 10
                chartSeries.BorderWidth = 5
            End If
            chartSeries.ChartType = DataVisualization.Charting.SeriesChartType.Line
            ' The series is looked up by this name below, so the name joins a prefix, the task UID
            ' and the node text; the obstruction and progress series further down follow the same
            ' pattern with other prefixes.
            chartSeries.Name = "Soll0_" & tvn.Tag.ToString & "_" & tvn.Text
            ' Smart labels may move up, up-right or down-right, by a distance between 2 and 50, so
            ' labels of neighbouring bars can avoid overlapping.
            chartSeries.SmartLabelStyle.MovingDirection = DataVisualization.Charting.LabelAlignmentStyles.TopRight Or
                                                          DataVisualization.Charting.LabelAlignmentStyles.Top Or
                                                          DataVisualization.Charting.LabelAlignmentStyles.BottomRight
            chartSeries.SmartLabelStyle.MinMovingDistance = 2
            chartSeries.SmartLabelStyle.MaxMovingDistance = 50
            ' A milestone has equal start and end dates and would draw as a zero-length line.
            ' Widening it by 0.2 days on each side gives a short 0.4-day bar. Its name label then
            ' sits at the widened start, because ts2.Days truncates 0.4 days to 0.
            If d1 = d2 Then
                'Extending Start and End Dates for better Visualization of single Milestone
                d1 = d1.AddDays(-0.2)
                d2 = d2.AddDays(0.2)
            End If
            'Setting "Row" Y-Axis Value as starting Value for each Chart Series Value
            Dim chartYAchse As Double = 11.5 + ((Me.DataGridView_EditBAP.Rows.Count - 1) * 23)

            '################################################################################
            'Schreibt die Y-Achse Referenz in die BAPEdit Struktur 
            BAPEdit.Vorgange(tmpBAPVorgangIndex).AktuelleChartYAchseReferenz = chartYAchse
            '################################################################################

            Dim ts2 As TimeSpan = d2 - d1
            ' Each row owns a 23-unit band and the bar sits at its centre: row index 0 gets 11.5,
            ' and row index 2 gets 11.5 + 2 * 23 = 57.5. SetSelectionInDGVandChart uses the same
            ' bands, so its highlight covers exactly this bar.
            Chart_BAP.Series.Add(chartSeries)
            ' The points are added as start, an optional middle point and end, all at the row's Y
            ' value, so the Line chart type draws a horizontal bar.
            Chart_BAP.Series(chartSeries.Name).Points.AddXY(d1, chartYAchse)
            'Zeigt einen Datumseintrag am Anfang des Balkens an
            If Me.RadioButton_BAPSHowAnfangEnde.Checked = True Then
                ' With the start/end option the first and last points carry their short dates as
                ' labels.
                Chart_BAP.Series(chartSeries.Name).Points(Chart_BAP.Series(chartSeries.Name).Points.Count - 1).Label = d1.ToShortDateString
            End If
            If Me.RadioButton_BAPShowName.Checked = True Then
                ' The name label is placed at the midpoint, counted in whole days. For a start on
                ' the 1st and an end on the 6th, ts2.Days is 5 and the division gives 2.5, so the
                ' point lands at noon on the 3rd.
                Chart_BAP.Series(chartSeries.Name).Points.AddXY(d1.AddDays(ts2.Days / 2), chartYAchse)
                Chart_BAP.Series(chartSeries.Name).Points(Chart_BAP.Series(chartSeries.Name).Points.Count - 1).Label = tvn.Text
            End If
            Chart_BAP.Series(chartSeries.Name).Points.AddXY(d2, chartYAchse)
            If Me.RadioButton_BAPSHowAnfangEnde.Checked = True Then
                Chart_BAP.Series(chartSeries.Name).Points(Chart_BAP.Series(chartSeries.Name).Points.Count - 1).Label = d2.ToShortDateString
            End If

            'Adding Chart Series for Behinderungsanzeigen
            If RadioButton_BAPSHowIstStor.Checked = True Then
                ' Every obstruction record is scanned. Each task in its own task list whose UID
                ' equals this node's UID adds one pink bar on the same row, running from the
                ' obstruction's start to its end and named after the task UID and the obstruction
                ' ID.
                For j As Integer = 1 To CentralDataStore.Behinderungen.AnzahlBehinderungen
                    For i As Integer = 1 To CentralDataStore.Behinderungen.BehinderungenDaten(j).BAP.AnzahlVorgange
                        If CentralDataStore.Behinderungen.BehinderungenDaten(j).BAP.Vorgange(i).UID = tmpVrgUID Then
                            Dim dStorStart As Date = CentralDataStore.Behinderungen.BehinderungenDaten(j).Anfang
                            Dim dStorEnde As Date = CentralDataStore.Behinderungen.BehinderungenDaten(j).Ende
                            Dim sStor As String = CentralDataStore.Behinderungen.BehinderungenDaten(j).BezUID
                            Dim ts3 As TimeSpan = dStorEnde - dStorStart

                            'Speichern des gesamten Behinderungsdatenbereichs in der Series und Anzeige der Beschreibung in der Mitte
                            Dim chartBehinderung As New System.Windows.Forms.DataVisualization.Charting.Series
                            chartBehinderung.ChartType = DataVisualization.Charting.SeriesChartType.Line
                            chartBehinderung.Color = Color.LightPink

                            chartBehinderung.MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
                            chartBehinderung.BorderColor = Color.Black
                            chartBehinderung.MarkerColor = Color.Black
                            chartBehinderung.MarkerSize = 2
                            chartBehinderung.BorderWidth = 10
                            chartBehinderung.Name = "BHA_" & tvn.Tag.ToString() & "_" & CentralDataStore.Behinderungen.BehinderungenDaten(j).ID.ToString
                            Chart_BAP.Series.Add(chartBehinderung)
                            Chart_BAP.Series(chartBehinderung.Name).Points.AddXY(dStorStart, chartYAchse)
                            ' The description is placed midway in whole days, like the task name
                            ' above; without the text option only the start and end points are
                            ' added.
                            If CheckBox_IstStorText.Checked Then
                                Chart_BAP.Series(chartBehinderung.Name).Points.AddXY(dStorStart.AddDays(ts3.Days / 2), chartYAchse)
                                Chart_BAP.Series(chartBehinderung.Name).Points(Chart_BAP.Series(chartBehinderung.Name).Points.Count - 1).Label = sStor
                            End If
                            Chart_BAP.Series(chartBehinderung.Name).Points.AddXY(dStorEnde, chartYAchse)

                        End If
                    Next i
                Next j
            End If

            'Now adding Datapoints on existing Charts for each ChartArea
            If Me.RadioButton_BAPSHowIstLst.Checked = True Then
                ' Actual progress is drawn as a Point series at the row's Y value, with one marker
                ' at the report date for each daily-report work entry that refers to this task.
                Dim chartIstSeries As New System.Windows.Forms.DataVisualization.Charting.Series
                chartIstSeries.ChartType = DataVisualization.Charting.SeriesChartType.Point
                chartIstSeries.Color = Color.Blue
                chartIstSeries.BorderColor = Color.Green
                chartIstSeries.MarkerColor = Color.Green
                chartIstSeries.Name = "Ist_" & tvn.Tag.ToString() & "_" & tvn.Text
                Chart_BAP.Series.Add(chartIstSeries)

                ' The three loops walk the reports, their work entries and each entry's task list.
                ' A task referenced by several entries of one report therefore gets several
                ' markers on the same date.
                For j As Integer = 1 To CentralDataStore.Bautagesberichte.AnzahlBTB
                    For i As Integer = 1 To CentralDataStore.Bautagesberichte.BTB(j).BauleistungCount
                        For k As Integer = 1 To CentralDataStore.Bautagesberichte.BTB(j).Bauleistung(i).BAP.AnzahlVorgange
                            If CentralDataStore.Bautagesberichte.BTB(j).Bauleistung(i).BAP.Vorgange(k).UID = tmpVrgUID Then
                                Dim tstext As String = CentralDataStore.Bautagesberichte.BTB(j).Bauleistung(i).Leistungstext
                                Dim tsdatum As Date = CentralDataStore.Bautagesberichte.BTB(j).Datum

                                Chart_BAP.Series(chartIstSeries.Name).Points.AddXY(tsdatum, chartYAchse)
                                'Zeigt einen Leistungstext als Label auf dem Punktewert an
                                If CheckBox_IstLeistungstext.Checked And tvn.Checked Then
                                    Chart_BAP.Series(chartIstSeries.Name).Points(Chart_BAP.Series(chartIstSeries.Name).Points.Count - 1).Label = tstext
                                End If
                                'Sets the Design of Data Point for Leistungstext on respective Value
                                If CentralDataStore.Bautagesberichte.BTB(j).Bauleistung(i).Vertrag = True Or CentralDataStore.Bautagesberichte.BTB(j).Bauleistung(i).Mangel = True Then
                                    Chart_BAP.Series(chartIstSeries.Name).Points(Chart_BAP.Series(chartIstSeries.Name).Points.Count - 1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                                Else
                                    Chart_BAP.Series(chartIstSeries.Name).Points(Chart_BAP.Series(chartIstSeries.Name).Points.Count - 1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Triangle
                                    If CentralDataStore.Bautagesberichte.BTB(j).Bauleistung(i).Nachtrag = True Then
                                        Chart_BAP.Series(chartIstSeries.Name).Points(Chart_BAP.Series(chartIstSeries.Name).Points.Count - 1).BorderColor = Color.Blue
                                        Chart_BAP.Series(chartIstSeries.Name).Points(Chart_BAP.Series(chartIstSeries.Name).Points.Count - 1).MarkerColor = Color.Blue
                                    ElseIf CentralDataStore.Bautagesberichte.BTB(j).Bauleistung(i).Regie = True Then
                                        Chart_BAP.Series(chartIstSeries.Name).Points(Chart_BAP.Series(chartIstSeries.Name).Points.Count - 1).BorderColor = Color.DarkOrange
                                        Chart_BAP.Series(chartIstSeries.Name).Points(Chart_BAP.Series(chartIstSeries.Name).Points.Count - 1).MarkerColor = Color.DarkOrange
                                    ElseIf CentralDataStore.Bautagesberichte.BTB(j).Bauleistung(i).Mangel = True Then
                                        Chart_BAP.Series(chartIstSeries.Name).Points(Chart_BAP.Series(chartIstSeries.Name).Points.Count - 1).BorderColor = Color.DarkOliveGreen
                                        Chart_BAP.Series(chartIstSeries.Name).Points(Chart_BAP.Series(chartIstSeries.Name).Points.Count - 1).MarkerColor = Color.DarkOliveGreen
                                    End If
                                End If
                            End If
                        Next k
                    Next i
                Next j

            End If
        End If

        ' The zoom step also runs when the task was not found. With Zoom All and the daily-report
        ' view, the range runs from the date of BTB(1) to the date of BTB(AnzahlBTB). Without that
        ' view it spans BAPEdit.MinDatum to MaxDatum, and the Gantt option uses the range built up
        ' from the rows above.
        If Me.RadioButton_ZoomAll.Checked = True And Me.RadioButton_BAPSHowIstLst.Checked = True Then
            ZoomAllMinDate = CentralDataStore.Bautagesberichte.BTB(1).Datum
            ZoomAllMaxDate = CentralDataStore.Bautagesberichte.BTB(CentralDataStore.Bautagesberichte.AnzahlBTB).Datum
            SetZoomRangeInChart(ZoomAllMinDate, ZoomAllMaxDate, False)
        ElseIf Me.RadioButton_ZoomAll.Checked = True And Me.RadioButton_BAPSHowIstLst.Checked = False Then
            ZoomAllMinDate = BAPEdit.MinDatum
            ZoomAllMaxDate = BAPEdit.MaxDatum
            SetZoomRangeInChart(ZoomAllMinDate, ZoomAllMaxDate, False)
        ElseIf Me.RadioButton_ZoomGant.Checked = True Then
            SetZoomRangeInChart(ZoomGanttMinDate, ZoomGanttMaxDate, False)
        End If


    End Sub

    '##############################################################################################################
    '  Following code updates PSP codes in TreeView if node is moved
    '##############################################################################################################
    Private Sub UpdatePSPCodes()
        ' Only root-level nodes are passed on; each call renumbers the node and the nodes below it.
        ' After that, every task's Index and nr1 to nr10 are refreshed from its PSPNr.
        For Each tvn As TreeNode In TreeView_EditBAP.Nodes
            UpdatePSPCodesAllNodes(tvn)
        Next
        ' After renumbering, each task's Index is taken from the position of the node that carries
        ' its UID in the tree.
        For i As Integer = 1 To BAPEdit.AnzahlVorgange
            BAPEdit.Vorgange(i).Index = CentralOperations.FindTreeNodeInTreeViewByTagValue(TreeView_EditBAP, BAPEdit.Vorgange(i).UID).AbsoluteIndex
            Dim tmpArr(10) As Integer
            Dim vArr() As String
            For j As Integer = 0 To 10
                tmpArr(j) = 0
            Next
            ' The PSP string is split into up to ten numeric parts stored in nr1 to nr10, with
            ' unused parts left at 0. For example, "1.3.2" gives nr1 = 1, nr2 = 3, nr3 = 2 and nr4
            ' to nr10 = 0. tmpArr(0) is never copied, and the ten-level limit checked when adding
            ' sub-tasks keeps the parts within this range.
            vArr = Split(BAPEdit.Vorgange(i).PSPNr, ".")
            If vArr.Length > 1 Then
                For j As Integer = 0 To UBound(vArr)
                    tmpArr(j + 1) = CInt(vArr(j))
                Next
            Else
                ' A root task's PSP has no dot, so the whole string is its only part: "4" gives
                ' nr1 = 4.
                tmpArr(1) = CInt(BAPEdit.Vorgange(i).PSPNr)
            End If
            BAPEdit.Vorgange(i).nr1 = tmpArr(1)
            BAPEdit.Vorgange(i).nr2 = tmpArr(2)
            BAPEdit.Vorgange(i).nr3 = tmpArr(3)
            BAPEdit.Vorgange(i).nr4 = tmpArr(4)
            BAPEdit.Vorgange(i).nr5 = tmpArr(5)
            BAPEdit.Vorgange(i).nr6 = tmpArr(6)
            BAPEdit.Vorgange(i).nr7 = tmpArr(7)
            BAPEdit.Vorgange(i).nr8 = tmpArr(8)
            BAPEdit.Vorgange(i).nr9 = tmpArr(9)
            BAPEdit.Vorgange(i).nr10 = tmpArr(10)
        Next
    End Sub
    ''' <summary>
    ''' This renumbers the node passed in and all nodes below it.
    ''' </summary>
    Private Sub UpdatePSPCodesAllNodes(ByVal tvn As TreeNode)
        Dim tmpBAPIndex As Integer = -1
        ' Parents are renumbered before their children, but each PSP depends only on tree
        ' positions, so the order does not change the result.
        tmpBAPIndex = GetTmpBAPIndex(CInt(tvn.Tag))
        BAPEdit.Vorgange(tmpBAPIndex).PSPNr = GetNodePSP(tvn)
        For Each child As TreeNode In tvn.Nodes
            UpdatePSPCodesAllNodes(child)
        Next
    End Sub
    Private Function GetNodePSP(ByVal tvn As TreeNode) As String
        ' The string is built from the node upward, putting each ancestor's one-based position in
        ' front. A node at Index 2, whose parent is at Index 0 under the root at Index 1, yields
        ' "3", then "1.3", then "2.1.3".
        Dim tmpStr As String = (tvn.Index + 1).ToString
        Do While TrackParentNode(tvn)
            tvn = tvn.Parent
            tmpStr = (tvn.Index + 1).ToString & "." & tmpStr
        Loop
        Return tmpStr
    End Function
    Private Function TrackParentNode(ByVal tvn As TreeNode) As Boolean
        ' Returns True while the node has a parent, which ends GetNodePSP's walk at the root.
        Return (Not tvn.Parent Is Nothing)
    End Function

    '##############################################################################################################
    'Get Temporary BAP Index of some Tag Value
    '##############################################################################################################
    Private Function GetTmpBAPIndex(ByVal Tag As Integer) As Integer

        ' Returns the zero-based array position of the first task whose UID equals the tag, or -1
        ' when none matches; callers use the result directly as a Vorgange index.
        Return Array.FindIndex(BAPEdit.Vorgange, Function(s) s.UID = Tag)

    End Function

    '##############################################################################################################
    'Expand all Items
    '##############################################################################################################
    Private Sub Button_EditBAPCollapse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button_BAPExpand.Click
        ' Collapses the whole tree unless an insert is in progress.
        If Not InsertMode Then

            ' ShowBAP is false only while the tree collapses; it is set back before
            ' ShowVisibleNodesInDGV runs once for the final state.
            ShowBAP = False
            TreeView_EditBAP.CollapseAll()
            ShowBAP = True
            ShowVisibleNodesInDGV()

        End If
    End Sub
    Private Sub Button_EditBAPExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button_BAPCollapse.Click
        ' Expands every node, with the same InsertMode guard and ShowBAP switching as the collapse
        ' handler.
        If Not InsertMode Then

            ShowBAP = False
            TreeView_EditBAP.ExpandAll()
            ShowBAP = True
            ShowVisibleNodesInDGV()


        End If
    End Sub

    ''' <summary>
    ''' Code execute when leaving dlg_BAPEditor
    ''' </summary>
    ''' <param name="sender">automatically defined</param>
    ''' <param name="e">automatically defined</param>
    ''' <remarks></remarks>
    Private Sub dlg_BAPEditor_Leave(sender As Object, e As EventArgs) Handles Me.Leave
        ' Stops Timer_EditBAP when focus leaves the form.
        Timer_EditBAP.Enabled = False
    End Sub

#Region "tool- and context menu-strip operations"
    Private Sub Button_EditBAPNewLevelVrg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button_NewLevelVorgang.Click
        ' InsertMode stays true for the whole insertion, so the expand and collapse handlers
        ' ignore clicks until it is cleared below.
        InsertMode = True
        If TreeView_EditBAP.SelectedNode IsNot Nothing Then
            'Adding new Node in current Treeview Selection BEHIND Selected Node (Expand and Insert behind Leaf Node)
            Dim tvn As TreeNode = TreeView_EditBAP.SelectedNode.Parent
            ' The new task goes directly after the selected one among its siblings, at Index + 1,
            ' either under the same parent or at root level.
            Dim svVgNr As Integer = TreeView_EditBAP.SelectedNode.Index + 1
            If tvn IsNot Nothing Then
                tvn.Nodes.Insert(svVgNr, "Neuer Vorgang")
                TreeView_EditBAP.SelectedNode = tvn.Nodes(svVgNr)
                ' Tag and text are set before AddNewVrgToTmpBAP runs, because it copies both into
                ' the new task entry.
                TreeView_EditBAP.SelectedNode.Tag = GetNewUID()
                TreeView_EditBAP.SelectedNode.Text = "Neuer Vorgang " & TreeView_EditBAP.SelectedNode.Tag.ToString
                AddNewVrgToTmpBAP(TreeView_EditBAP.SelectedNode)
            Else
                TreeView_EditBAP.SelectedNode = TreeView_EditBAP.Nodes.Insert(svVgNr, "Neuer Vorgang")
                TreeView_EditBAP.SelectedNode.Tag = GetNewUID()
                TreeView_EditBAP.SelectedNode.Text = "Neuer Vorgang " & TreeView_EditBAP.SelectedNode.Tag.ToString
                AddNewVrgToTmpBAP(TreeView_EditBAP.SelectedNode)
            End If
        Else
            'Adding new Node at End of Treeview 
            TreeView_EditBAP.SelectedNode = TreeView_EditBAP.Nodes.Add("Neuer Vorgang")
            ' With nothing selected, the new task is appended as the last root node.
            TreeView_EditBAP.SelectedNode.Tag = GetNewUID()
            TreeView_EditBAP.SelectedNode.Text = "Neuer Vorgang " & TreeView_EditBAP.SelectedNode.Tag.ToString
            AddNewVrgToTmpBAP(TreeView_EditBAP.SelectedNode)
        End If

        ' After the task is added the grid is rebuilt, and the new task's row is selected and
        ' highlighted in the chart using the UID held in the selected node.
        InsertMode = False
        NeedToSave = True
        ShowVisibleNodesInDGV()
        SetSelectionInDGVandChart(CInt(TreeView_EditBAP.SelectedNode.Tag))

        TreeView_EditBAP.Focus()
    End Sub
    Private Function GetNewUID() As Integer
        ' Each call raises MaxUID by one and returns it, so every new task in this editor gets a
        ' UID higher than any handed out before.
        MaxUID += 1
        Return MaxUID
    End Function
    Private Sub AddNewVrgToTmpBAP(ByVal tvn As TreeNode)
        ' The PSP comes from the node's current position, so the node must already be in the tree.
        Dim tmpPSP As String = GetNodePSP(tvn)
        Dim tmpMinDat As Date
        ' New tasks start and end on the earliest date of the construction schedule when it holds
        ' any tasks, otherwise on the current date and time.
        If CentralDataStore.Bauablauf.AnzahlVorgange > 0 Then
            tmpMinDat = CentralDataStore.Bauablauf.MinDatum
        Else
            tmpMinDat = Date.Now
        End If
        ' The array grows by one and the new task takes the last slot, AnzahlVorgange, keeping the
        ' 1-based numbering that the loops over Vorgange rely on.
        BAPEdit.AnzahlVorgange += 1
        ReDim Preserve BAPEdit.Vorgange(BAPEdit.AnzahlVorgange)
        BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).UID = CInt(tvn.Tag)
        BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).Name = tvn.Text
        BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).PSPNr = tmpPSP
        BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).Anfang = tmpMinDat
        BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).Ende = tmpMinDat
        ' A freshly added node has no children, so this is False at creation; the sub-task handler
        ' sets the parent's flag instead.
        BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).Sammel = tvn.Nodes.Count > 0
        BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).Dauer = "1"
        ' SaveStatus False makes the row show in red until it is saved.
        BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).SaveStatus = False
        ' The first calendar becomes the default for every new task.
        BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).KalenderName = BAPEdit.Kalender(1).Name
        BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).KalenderUID = BAPEdit.Kalender(1).UID


        Dim tmpArr(10) As Integer
        For j As Integer = 0 To 10
            tmpArr(j) = 0
        Next
        ' The PSP is split into nr1 to nr10 exactly as in UpdatePSPCodes.
        Dim vArr() As String = Split(BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).PSPNr, ".")
        If vArr.Length > 1 Then
            For j As Integer = 0 To UBound(vArr)
                tmpArr(j + 1) = CInt(vArr(j))
            Next
        Else
            tmpArr(1) = CInt(BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).PSPNr)
        End If
        BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).nr1 = tmpArr(1)
        BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).nr2 = tmpArr(2)
        BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).nr3 = tmpArr(3)
        BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).nr4 = tmpArr(4)
        BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).nr5 = tmpArr(5)
        BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).nr6 = tmpArr(6)
        BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).nr7 = tmpArr(7)
        BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).nr8 = tmpArr(8)
        BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).nr9 = tmpArr(9)
        BAPEdit.Vorgange(BAPEdit.AnzahlVorgange).nr10 = tmpArr(10)

    End Sub

    ''' <summary>
    ''' Only the first grid row whose UID cell equals the tag is selected. If none matches, tmpGantt
    ''' stays 0 and the first row's band is highlighted.
    ''' </summary>
    Private Sub SetSelectionInDGVandChart(ByVal Tag As Integer)
        Dim tmpGantt As Integer = 0
        For i As Integer = 0 To DataGridView_EditBAP.Rows.Count - 1
            If DataGridView_EditBAP.Rows(i).Cells("Column_UID").Value = Tag Then
                DataGridView_EditBAP.Rows(i).Selected = True
                tmpGantt = i
                Exit For
            End If
        Next
        'Adding Change Marker
        Chart_BAP.ChartAreas(0).AxisY.StripLines.Clear()
        Dim tmpStripLine As DataVisualization.Charting.StripLine
        tmpStripLine = New DataVisualization.Charting.StripLine
        tmpStripLine.BackColor = Color.FromArgb(255, 255, 192)
        ' Clearing the strip lines first leaves a single highlight. The strip covers one 23-unit
        ' band starting at tmpGantt * 23: for row 2 it spans 46 to 69, whose centre 57.5 is the Y
        ' value given to that row's bar.
        tmpStripLine.StripWidth = 23
        tmpStripLine.IntervalOffset = ((tmpGantt + 1) * 23) - 23
        Chart_BAP.ChartAreas(0).AxisY.StripLines.Add(tmpStripLine)

    End Sub

    Private Sub Button_EditBAPNewSubLevelVrg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Button_NewSubLevelVorgang.Click
        If TreeView_EditBAP.SelectedNode IsNot Nothing Then
            InsertMode = True
            ' Level counts from 0, so a node at Level 8 gets a child on the tenth level. A node at
            ' Level 9 is already on the tenth level and gets no children, which matches the ten
            ' PSP parts nr1 to nr10.
            If TreeView_EditBAP.SelectedNode.Level < 9 Then
                Dim tvn As TreeNode = TreeView_EditBAP.SelectedNode
                'Adding new Subnode in Treeview Selection
                TreeView_EditBAP.SelectedNode = tvn.Nodes.Add("Neuer Vorgang")
                ' Once the child is added the parent has at least one child, so its Sammel flag
                ' becomes True.
                BAPEdit.Vorgange(GetTmpBAPIndex(CInt(tvn.Tag))).Sammel = tvn.Nodes.Count > 0
                TreeView_EditBAP.SelectedNode.Tag = GetNewUID()
                TreeView_EditBAP.SelectedNode.Text = "Neuer Vorgang " & TreeView_EditBAP.SelectedNode.Tag.ToString
                AddNewVrgToTmpBAP(TreeView_EditBAP.SelectedNode)
            Else
                If TreeView_EditBAP.SelectedNode IsNot Nothing And TreeView_EditBAP.SelectedNode.Level >= 9 Then
                    MessageBox.Show("Es können nicht mehr als 10 Ebenen angelegt werden!", "Anlegen Vorgänge", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
            ' The save flag and the refresh also run when the level limit blocked the insert; in
            ' that case the unchanged selected node is selected again.
            NeedToSave = True
            InsertMode = False
            ShowVisibleNodesInDGV()
            SetSelectionInDGVandChart(CInt(TreeView_EditBAP.SelectedNode.Tag))

            TreeView_EditBAP.Focus()
        Else
            MessageBox.Show("Es wurde kein Vorgang ausgewählt!", "Anlegen Vorgänge", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#End Region

End Class
