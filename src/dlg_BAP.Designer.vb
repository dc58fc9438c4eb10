<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_BAP
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_BAP))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button_Abschnitte = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button_Print = New System.Windows.Forms.Button()
        Me.ImageList_Menu = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_ExportBMP = New System.Windows.Forms.Button()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Button_Filter = New System.Windows.Forms.Button()
        Me.Button_LoadData = New System.Windows.Forms.Button()
        Me.ImageList_Check = New System.Windows.Forms.ImageList(Me.components)
        Me.SaveFileDialog_BMP = New System.Windows.Forms.SaveFileDialog()
        Me.Chart_BAP = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.StatusStrip_Status = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_Progress = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar_Progress = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel_FilterCalendar = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_FilterVertrag = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_FilterNachtrag = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_FilterRegie = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_FilterMangel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_FilterLstOhne = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_FilterSchlagwort = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_FilterFirma = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_FilterBAP = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_FilterBHA = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_FilterSort = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_LabelBHATxt = New System.Windows.Forms.CheckBox()
        Me.CheckBox_LabelBHADates = New System.Windows.Forms.CheckBox()
        Me.CheckBox_LabelIstLst = New System.Windows.Forms.CheckBox()
        Me.CheckBox_LabelSoll0Name = New System.Windows.Forms.CheckBox()
        Me.CheckBox_LabelSoll0Nr = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        CType(Me.Chart_BAP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip_Status.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Button_Close)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Button_Abschnitte)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Button_Print)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Button_ExportBMP)
        Me.Panel1.Controls.Add(Me.Panel18)
        Me.Panel1.Controls.Add(Me.Button_Filter)
        Me.Panel1.Controls.Add(Me.Button_LoadData)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1773, 74)
        Me.Panel1.TabIndex = 1
        '
        'Button_Close
        '
        Me.Button_Close.BackColor = System.Drawing.Color.White
        Me.Button_Close.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Close.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button_Close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Close.Image = My.Resources.Resources.box_arrow_right_big
        Me.Button_Close.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Close.Location = New System.Drawing.Point(1688, 0)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(85, 74)
        Me.Button_Close.TabIndex = 34
        Me.Button_Close.Text = "Schließen"
        Me.Button_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(455, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(10, 74)
        Me.Panel4.TabIndex = 24
        Me.Panel4.Visible = False
        '
        'Button_Abschnitte
        '
        Me.Button_Abschnitte.BackColor = System.Drawing.Color.White
        Me.Button_Abschnitte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Abschnitte.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Abschnitte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Abschnitte.Image = My.Resources.Resources.diagram_3_big
        Me.Button_Abschnitte.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Abschnitte.Location = New System.Drawing.Point(370, 0)
        Me.Button_Abschnitte.Name = "Button_Abschnitte"
        Me.Button_Abschnitte.Size = New System.Drawing.Size(85, 74)
        Me.Button_Abschnitte.TabIndex = 23
        Me.Button_Abschnitte.Text = "Abschnitte"
        Me.Button_Abschnitte.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Abschnitte.UseVisualStyleBackColor = True
        Me.Button_Abschnitte.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(360, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(10, 74)
        Me.Panel3.TabIndex = 19
        '
        'Button_Print
        '
        Me.Button_Print.BackColor = System.Drawing.Color.White
        Me.Button_Print.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Print.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Print.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Print.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Print.ImageIndex = 2
        Me.Button_Print.ImageList = Me.ImageList_Menu
        Me.Button_Print.Location = New System.Drawing.Point(275, 0)
        Me.Button_Print.Name = "Button_Print"
        Me.Button_Print.Size = New System.Drawing.Size(85, 74)
        Me.Button_Print.TabIndex = 18
        Me.Button_Print.Text = "Drucken"
        Me.Button_Print.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Print.UseVisualStyleBackColor = False
        '
        'ImageList_Menu
        '
        Me.ImageList_Menu.ImageStream = CType(resources.GetObject("ImageList_Menu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Menu.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Menu.Images.SetKeyName(0, "calendar2-week.ico")
        Me.ImageList_Menu.Images.SetKeyName(1, "filetype-bmp.ico")
        Me.ImageList_Menu.Images.SetKeyName(2, "printer.ico")
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(265, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(10, 74)
        Me.Panel2.TabIndex = 17
        '
        'Button_ExportBMP
        '
        Me.Button_ExportBMP.BackColor = System.Drawing.Color.White
        Me.Button_ExportBMP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_ExportBMP.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_ExportBMP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ExportBMP.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_ExportBMP.ImageIndex = 1
        Me.Button_ExportBMP.ImageList = Me.ImageList_Menu
        Me.Button_ExportBMP.Location = New System.Drawing.Point(180, 0)
        Me.Button_ExportBMP.Name = "Button_ExportBMP"
        Me.Button_ExportBMP.Size = New System.Drawing.Size(85, 74)
        Me.Button_ExportBMP.TabIndex = 16
        Me.Button_ExportBMP.Text = "Export"
        Me.Button_ExportBMP.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_ExportBMP.UseVisualStyleBackColor = False
        '
        'Panel18
        '
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel18.Location = New System.Drawing.Point(170, 0)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(10, 74)
        Me.Panel18.TabIndex = 13
        '
        'Button_Filter
        '
        Me.Button_Filter.BackColor = System.Drawing.Color.White
        Me.Button_Filter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Filter.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Filter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Filter.Image = My.Resources.Resources.filter_big
        Me.Button_Filter.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Filter.Location = New System.Drawing.Point(85, 0)
        Me.Button_Filter.Name = "Button_Filter"
        Me.Button_Filter.Size = New System.Drawing.Size(85, 74)
        Me.Button_Filter.TabIndex = 25
        Me.Button_Filter.Text = "Filter"
        Me.Button_Filter.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Filter.UseVisualStyleBackColor = False
        '
        'Button_LoadData
        '
        Me.Button_LoadData.BackColor = System.Drawing.Color.White
        Me.Button_LoadData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_LoadData.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_LoadData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_LoadData.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_LoadData.ImageIndex = 0
        Me.Button_LoadData.ImageList = Me.ImageList_Menu
        Me.Button_LoadData.Location = New System.Drawing.Point(0, 0)
        Me.Button_LoadData.Name = "Button_LoadData"
        Me.Button_LoadData.Size = New System.Drawing.Size(85, 74)
        Me.Button_LoadData.TabIndex = 15
        Me.Button_LoadData.Text = "Laden"
        Me.Button_LoadData.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_LoadData.UseVisualStyleBackColor = False
        Me.Button_LoadData.Visible = False
        '
        'ImageList_Check
        '
        Me.ImageList_Check.ImageStream = CType(resources.GetObject("ImageList_Check.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Check.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Check.Images.SetKeyName(0, "blank.png")
        Me.ImageList_Check.Images.SetKeyName(1, "check_green.png")
        Me.ImageList_Check.Images.SetKeyName(2, "check2_red.png")
        Me.ImageList_Check.Images.SetKeyName(3, "check2_yellow.png")
        Me.ImageList_Check.Images.SetKeyName(4, "OK.png")
        Me.ImageList_Check.Images.SetKeyName(5, "exclamation-triangle_yellow.png")
        Me.ImageList_Check.Images.SetKeyName(6, "clock_blue.png")
        Me.ImageList_Check.Images.SetKeyName(7, "exclamation-triangle_red.png")
        Me.ImageList_Check.Images.SetKeyName(8, "question-lg_red.png")
        Me.ImageList_Check.Images.SetKeyName(9, "person.png")
        Me.ImageList_Check.Images.SetKeyName(10, "people.png")
        Me.ImageList_Check.Images.SetKeyName(11, "truck.png")
        Me.ImageList_Check.Images.SetKeyName(12, "Trucks.png")
        Me.ImageList_Check.Images.SetKeyName(13, "check2.png")
        Me.ImageList_Check.Images.SetKeyName(14, "clock_red.png")
        Me.ImageList_Check.Images.SetKeyName(15, "hourglass-split_red.png")
        Me.ImageList_Check.Images.SetKeyName(16, "hourglass-bottom.png")
        Me.ImageList_Check.Images.SetKeyName(17, "hourglass-split_green.png")
        Me.ImageList_Check.Images.SetKeyName(18, "hourglass-bottom_green.png")
        Me.ImageList_Check.Images.SetKeyName(19, "exclamation-octagon_red.png")
        Me.ImageList_Check.Images.SetKeyName(20, "person_green.png")
        Me.ImageList_Check.Images.SetKeyName(21, "people_green.png")
        Me.ImageList_Check.Images.SetKeyName(22, "truck_green.png")
        Me.ImageList_Check.Images.SetKeyName(23, "check-square_green.png")
        '
        'SaveFileDialog_BMP
        '
        Me.SaveFileDialog_BMP.Filter = "BMP | *.bmp |JPG |*.jpg"
        '
        'Chart_BAP
        '
        ChartArea1.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea1.AxisX.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Days
        ChartArea1.AxisX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Days
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Format = "ddd dd.MM.yy"
        ChartArea1.AxisX.LabelStyle.Interval = 0R
        ChartArea1.AxisX.LabelStyle.IntervalOffset = 0.0R
        ChartArea1.AxisX.LabelStyle.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Hours
        ChartArea1.AxisX.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Hours
        ChartArea1.AxisX.LabelStyle.IsStaggered = True
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisX.MinorGrid.Enabled = True
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisX.MinorTickMark.Enabled = True
        ChartArea1.AxisY.IsReversed = True
        ChartArea1.AxisY.LabelStyle.Enabled = False
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisY.MajorTickMark.Enabled = False
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.CursorX.IsUserSelectionEnabled = True
        ChartArea1.CursorX.SelectionColor = System.Drawing.SystemColors.GradientInactiveCaption
        ChartArea1.CursorY.IsUserSelectionEnabled = True
        ChartArea1.CursorY.SelectionColor = System.Drawing.SystemColors.GradientInactiveCaption
        ChartArea1.Name = "ChartArea1"
        Me.Chart_BAP.ChartAreas.Add(ChartArea1)
        Me.Chart_BAP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Chart_BAP.Location = New System.Drawing.Point(0, 74)
        Me.Chart_BAP.Name = "Chart_BAP"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Name = "Series1"
        Series2.BackImageAlignment = System.Windows.Forms.DataVisualization.Charting.ChartImageAlignmentStyle.Center
        Series2.BackImageWrapMode = System.Windows.Forms.DataVisualization.Charting.ChartImageWrapMode.Scaled
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series2.MarkerSize = 20
        Series2.Name = "Series2"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.MarkerSize = 10
        Series3.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Triangle
        Series3.Name = "Series3"
        Me.Chart_BAP.Series.Add(Series1)
        Me.Chart_BAP.Series.Add(Series2)
        Me.Chart_BAP.Series.Add(Series3)
        Me.Chart_BAP.Size = New System.Drawing.Size(1773, 449)
        Me.Chart_BAP.TabIndex = 36
        Me.Chart_BAP.Text = "Chart1"
        '
        'StatusStrip_Status
        '
        Me.StatusStrip_Status.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip_Status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_Progress, Me.ToolStripProgressBar_Progress, Me.ToolStripStatusLabel_FilterCalendar, Me.ToolStripStatusLabel_FilterVertrag, Me.ToolStripStatusLabel_FilterNachtrag, Me.ToolStripStatusLabel_FilterRegie, Me.ToolStripStatusLabel_FilterMangel, Me.ToolStripStatusLabel_FilterLstOhne, Me.ToolStripStatusLabel_FilterSchlagwort, Me.ToolStripStatusLabel_FilterFirma, Me.ToolStripStatusLabel_FilterBAP, Me.ToolStripStatusLabel_FilterBHA, Me.ToolStripStatusLabel_FilterSort, Me.ToolStripStatusLabel6})
        Me.StatusStrip_Status.Location = New System.Drawing.Point(0, 564)
        Me.StatusStrip_Status.Name = "StatusStrip_Status"
        Me.StatusStrip_Status.ShowItemToolTips = True
        Me.StatusStrip_Status.Size = New System.Drawing.Size(1773, 22)
        Me.StatusStrip_Status.TabIndex = 37
        Me.StatusStrip_Status.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel_Progress
        '
        Me.ToolStripStatusLabel_Progress.Image = My.Resources.Resources.hourglass_bottom
        Me.ToolStripStatusLabel_Progress.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel_Progress.Name = "ToolStripStatusLabel_Progress"
        Me.ToolStripStatusLabel_Progress.Size = New System.Drawing.Size(62, 17)
        Me.ToolStripStatusLabel_Progress.Text = "Bereit..."
        '
        'ToolStripProgressBar_Progress
        '
        Me.ToolStripProgressBar_Progress.Name = "ToolStripProgressBar_Progress"
        Me.ToolStripProgressBar_Progress.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar_Progress.Step = 1
        Me.ToolStripProgressBar_Progress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'ToolStripStatusLabel_FilterCalendar
        '
        Me.ToolStripStatusLabel_FilterCalendar.AutoSize = False
        Me.ToolStripStatusLabel_FilterCalendar.Enabled = False
        Me.ToolStripStatusLabel_FilterCalendar.Image = My.Resources.Resources.calendar_check
        Me.ToolStripStatusLabel_FilterCalendar.Name = "ToolStripStatusLabel_FilterCalendar"
        Me.ToolStripStatusLabel_FilterCalendar.Size = New System.Drawing.Size(20, 17)
        '
        'ToolStripStatusLabel_FilterVertrag
        '
        Me.ToolStripStatusLabel_FilterVertrag.AutoSize = False
        Me.ToolStripStatusLabel_FilterVertrag.Enabled = False
        Me.ToolStripStatusLabel_FilterVertrag.Image = My.Resources.Resources.check_square_green
        Me.ToolStripStatusLabel_FilterVertrag.Name = "ToolStripStatusLabel_FilterVertrag"
        Me.ToolStripStatusLabel_FilterVertrag.Size = New System.Drawing.Size(20, 17)
        '
        'ToolStripStatusLabel_FilterNachtrag
        '
        Me.ToolStripStatusLabel_FilterNachtrag.AutoSize = False
        Me.ToolStripStatusLabel_FilterNachtrag.Enabled = False
        Me.ToolStripStatusLabel_FilterNachtrag.Image = My.Resources.Resources.exclamation_triangle_yellow
        Me.ToolStripStatusLabel_FilterNachtrag.Name = "ToolStripStatusLabel_FilterNachtrag"
        Me.ToolStripStatusLabel_FilterNachtrag.Size = New System.Drawing.Size(20, 17)
        '
        'ToolStripStatusLabel_FilterRegie
        '
        Me.ToolStripStatusLabel_FilterRegie.AutoSize = False
        Me.ToolStripStatusLabel_FilterRegie.Enabled = False
        Me.ToolStripStatusLabel_FilterRegie.Image = My.Resources.Resources.clock_blue
        Me.ToolStripStatusLabel_FilterRegie.Name = "ToolStripStatusLabel_FilterRegie"
        Me.ToolStripStatusLabel_FilterRegie.Size = New System.Drawing.Size(20, 17)
        '
        'ToolStripStatusLabel_FilterMangel
        '
        Me.ToolStripStatusLabel_FilterMangel.AutoSize = False
        Me.ToolStripStatusLabel_FilterMangel.Enabled = False
        Me.ToolStripStatusLabel_FilterMangel.Image = My.Resources.Resources.exclamation_octagon_red
        Me.ToolStripStatusLabel_FilterMangel.Name = "ToolStripStatusLabel_FilterMangel"
        Me.ToolStripStatusLabel_FilterMangel.Size = New System.Drawing.Size(20, 17)
        '
        'ToolStripStatusLabel_FilterLstOhne
        '
        Me.ToolStripStatusLabel_FilterLstOhne.AutoSize = False
        Me.ToolStripStatusLabel_FilterLstOhne.Enabled = False
        Me.ToolStripStatusLabel_FilterLstOhne.Image = My.Resources.Resources.question_lg_red
        Me.ToolStripStatusLabel_FilterLstOhne.Name = "ToolStripStatusLabel_FilterLstOhne"
        Me.ToolStripStatusLabel_FilterLstOhne.Size = New System.Drawing.Size(20, 17)
        '
        'ToolStripStatusLabel_FilterSchlagwort
        '
        Me.ToolStripStatusLabel_FilterSchlagwort.AutoSize = False
        Me.ToolStripStatusLabel_FilterSchlagwort.Enabled = False
        Me.ToolStripStatusLabel_FilterSchlagwort.Image = My.Resources.Resources.chat_square_text
        Me.ToolStripStatusLabel_FilterSchlagwort.Name = "ToolStripStatusLabel_FilterSchlagwort"
        Me.ToolStripStatusLabel_FilterSchlagwort.Size = New System.Drawing.Size(20, 17)
        '
        'ToolStripStatusLabel_FilterFirma
        '
        Me.ToolStripStatusLabel_FilterFirma.AutoSize = False
        Me.ToolStripStatusLabel_FilterFirma.Enabled = False
        Me.ToolStripStatusLabel_FilterFirma.Image = My.Resources.Resources.people_green
        Me.ToolStripStatusLabel_FilterFirma.Name = "ToolStripStatusLabel_FilterFirma"
        Me.ToolStripStatusLabel_FilterFirma.Size = New System.Drawing.Size(20, 17)
        '
        'ToolStripStatusLabel_FilterBAP
        '
        Me.ToolStripStatusLabel_FilterBAP.AutoSize = False
        Me.ToolStripStatusLabel_FilterBAP.Enabled = False
        Me.ToolStripStatusLabel_FilterBAP.Image = My.Resources.Resources.bar_chart_steps_green
        Me.ToolStripStatusLabel_FilterBAP.Name = "ToolStripStatusLabel_FilterBAP"
        Me.ToolStripStatusLabel_FilterBAP.Size = New System.Drawing.Size(20, 17)
        '
        'ToolStripStatusLabel_FilterBHA
        '
        Me.ToolStripStatusLabel_FilterBHA.AutoSize = False
        Me.ToolStripStatusLabel_FilterBHA.Enabled = False
        Me.ToolStripStatusLabel_FilterBHA.Image = My.Resources.Resources.sign_stop_red
        Me.ToolStripStatusLabel_FilterBHA.Name = "ToolStripStatusLabel_FilterBHA"
        Me.ToolStripStatusLabel_FilterBHA.Size = New System.Drawing.Size(20, 17)
        '
        'ToolStripStatusLabel_FilterSort
        '
        Me.ToolStripStatusLabel_FilterSort.AutoSize = False
        Me.ToolStripStatusLabel_FilterSort.Enabled = False
        Me.ToolStripStatusLabel_FilterSort.Image = My.Resources.Resources.sort_down
        Me.ToolStripStatusLabel_FilterSort.Name = "ToolStripStatusLabel_FilterSort"
        Me.ToolStripStatusLabel_FilterSort.Size = New System.Drawing.Size(20, 17)
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.Enabled = False
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(0, 17)
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.CheckBox_LabelBHATxt)
        Me.GroupBox1.Controls.Add(Me.CheckBox_LabelBHADates)
        Me.GroupBox1.Controls.Add(Me.CheckBox_LabelIstLst)
        Me.GroupBox1.Controls.Add(Me.CheckBox_LabelSoll0Name)
        Me.GroupBox1.Controls.Add(Me.CheckBox_LabelSoll0Nr)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Location = New System.Drawing.Point(0, 523)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1773, 41)
        Me.GroupBox1.TabIndex = 38
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Beschriftung "
        '
        'CheckBox_LabelBHATxt
        '
        Me.CheckBox_LabelBHATxt.AutoSize = True
        Me.CheckBox_LabelBHATxt.Checked = True
        Me.CheckBox_LabelBHATxt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_LabelBHATxt.Location = New System.Drawing.Point(345, 17)
        Me.CheckBox_LabelBHATxt.Name = "CheckBox_LabelBHATxt"
        Me.CheckBox_LabelBHATxt.Size = New System.Drawing.Size(99, 17)
        Me.CheckBox_LabelBHATxt.TabIndex = 4
        Me.CheckBox_LabelBHATxt.Text = "Störungen Text"
        Me.CheckBox_LabelBHATxt.UseVisualStyleBackColor = True
        '
        'CheckBox_LabelBHADates
        '
        Me.CheckBox_LabelBHADates.AutoSize = True
        Me.CheckBox_LabelBHADates.Checked = True
        Me.CheckBox_LabelBHADates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_LabelBHADates.Location = New System.Drawing.Point(206, 17)
        Me.CheckBox_LabelBHADates.Name = "CheckBox_LabelBHADates"
        Me.CheckBox_LabelBHADates.Size = New System.Drawing.Size(109, 17)
        Me.CheckBox_LabelBHADates.TabIndex = 3
        Me.CheckBox_LabelBHADates.Text = "Störungen Datum"
        Me.CheckBox_LabelBHADates.UseVisualStyleBackColor = True
        '
        'CheckBox_LabelIstLst
        '
        Me.CheckBox_LabelIstLst.AutoSize = True
        Me.CheckBox_LabelIstLst.Location = New System.Drawing.Point(88, 17)
        Me.CheckBox_LabelIstLst.Name = "CheckBox_LabelIstLst"
        Me.CheckBox_LabelIstLst.Size = New System.Drawing.Size(88, 17)
        Me.CheckBox_LabelIstLst.TabIndex = 2
        Me.CheckBox_LabelIstLst.Text = "Leistungstext"
        Me.CheckBox_LabelIstLst.UseVisualStyleBackColor = True
        '
        'CheckBox_LabelSoll0Name
        '
        Me.CheckBox_LabelSoll0Name.AutoSize = True
        Me.CheckBox_LabelSoll0Name.Checked = True
        Me.CheckBox_LabelSoll0Name.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_LabelSoll0Name.Location = New System.Drawing.Point(474, 17)
        Me.CheckBox_LabelSoll0Name.Name = "CheckBox_LabelSoll0Name"
        Me.CheckBox_LabelSoll0Name.Size = New System.Drawing.Size(83, 17)
        Me.CheckBox_LabelSoll0Name.TabIndex = 1
        Me.CheckBox_LabelSoll0Name.Text = "Soll-0-Name"
        Me.CheckBox_LabelSoll0Name.UseVisualStyleBackColor = True
        Me.CheckBox_LabelSoll0Name.Visible = False
        '
        'CheckBox_LabelSoll0Nr
        '
        Me.CheckBox_LabelSoll0Nr.AutoSize = True
        Me.CheckBox_LabelSoll0Nr.Checked = True
        Me.CheckBox_LabelSoll0Nr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_LabelSoll0Nr.Location = New System.Drawing.Point(6, 17)
        Me.CheckBox_LabelSoll0Nr.Name = "CheckBox_LabelSoll0Nr"
        Me.CheckBox_LabelSoll0Nr.Size = New System.Drawing.Size(52, 17)
        Me.CheckBox_LabelSoll0Nr.TabIndex = 0
        Me.CheckBox_LabelSoll0Nr.Text = "Soll-0"
        Me.CheckBox_LabelSoll0Nr.UseVisualStyleBackColor = True
        '
        'dlg_BAP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1773, 586)
        Me.Controls.Add(Me.Chart_BAP)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusStrip_Status)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_BAP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bauablaufplan"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        CType(Me.Chart_BAP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip_Status.ResumeLayout(False)
        Me.StatusStrip_Status.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel18 As Panel
    Friend WithEvents Button_LoadData As Button
    Friend WithEvents ImageList_Menu As ImageList
    Friend WithEvents Button_ExportBMP As Button
    Friend WithEvents SaveFileDialog_BMP As SaveFileDialog
    Friend WithEvents Button_Print As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents ImageList_Check As ImageList
    Friend WithEvents Chart_BAP As DataVisualization.Charting.Chart
    Friend WithEvents Button_Abschnitte As Button
    Friend WithEvents Panel4 As Panel
    Friend WithEvents StatusStrip_Status As StatusStrip
    Friend WithEvents ToolStripStatusLabel_Progress As ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar_Progress As ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel_FilterCalendar As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterVertrag As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterNachtrag As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterRegie As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterMangel As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterLstOhne As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterSchlagwort As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterFirma As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterBAP As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterBHA As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterSort As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As ToolStripStatusLabel
    Friend WithEvents Button_Filter As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents CheckBox_LabelBHATxt As CheckBox
    Friend WithEvents CheckBox_LabelBHADates As CheckBox
    Friend WithEvents CheckBox_LabelIstLst As CheckBox
    Friend WithEvents CheckBox_LabelSoll0Name As CheckBox
    Friend WithEvents CheckBox_LabelSoll0Nr As CheckBox
    Friend WithEvents Button_Close As Button
End Class
