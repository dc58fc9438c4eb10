<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_AuswRessGrafik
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_AuswRessGrafik))
        Me.Panel_Menu = New System.Windows.Forms.Panel()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button_Print = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button_ExportBMP = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_GrpahAsColumn = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_GraphAsLine = New System.Windows.Forms.Button()
        Me.StatusStrip_Ress = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_Progress = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar_Progress = New System.Windows.Forms.ToolStripProgressBar()
        Me.Chart_Ress = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.SaveFileDialog_BMP = New System.Windows.Forms.SaveFileDialog()
        Me.Panel_Menu.SuspendLayout()
        Me.StatusStrip_Ress.SuspendLayout()
        CType(Me.Chart_Ress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_Menu
        '
        Me.Panel_Menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel_Menu.Controls.Add(Me.Button_Close)
        Me.Panel_Menu.Controls.Add(Me.Panel4)
        Me.Panel_Menu.Controls.Add(Me.Button_Print)
        Me.Panel_Menu.Controls.Add(Me.Panel3)
        Me.Panel_Menu.Controls.Add(Me.Button_ExportBMP)
        Me.Panel_Menu.Controls.Add(Me.Panel2)
        Me.Panel_Menu.Controls.Add(Me.Button_GrpahAsColumn)
        Me.Panel_Menu.Controls.Add(Me.Panel1)
        Me.Panel_Menu.Controls.Add(Me.Button_GraphAsLine)
        Me.Panel_Menu.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Menu.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Menu.Name = "Panel_Menu"
        Me.Panel_Menu.Size = New System.Drawing.Size(1116, 74)
        Me.Panel_Menu.TabIndex = 0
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
        Me.Button_Close.Location = New System.Drawing.Point(1031, 0)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(85, 74)
        Me.Button_Close.TabIndex = 35
        Me.Button_Close.Text = "Schließen"
        Me.Button_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(370, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(10, 74)
        Me.Panel4.TabIndex = 34
        '
        'Button_Print
        '
        Me.Button_Print.BackColor = System.Drawing.Color.White
        Me.Button_Print.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Print.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Print.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Print.Image = My.Resources.Resources.printer_big
        Me.Button_Print.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Print.Location = New System.Drawing.Point(285, 0)
        Me.Button_Print.Name = "Button_Print"
        Me.Button_Print.Size = New System.Drawing.Size(85, 74)
        Me.Button_Print.TabIndex = 33
        Me.Button_Print.Text = "Drucken"
        Me.Button_Print.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Print.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(275, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(10, 74)
        Me.Panel3.TabIndex = 32
        '
        'Button_ExportBMP
        '
        Me.Button_ExportBMP.BackColor = System.Drawing.Color.White
        Me.Button_ExportBMP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_ExportBMP.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_ExportBMP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ExportBMP.Image = My.Resources.Resources.filetype_bmp_big
        Me.Button_ExportBMP.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_ExportBMP.Location = New System.Drawing.Point(190, 0)
        Me.Button_ExportBMP.Name = "Button_ExportBMP"
        Me.Button_ExportBMP.Size = New System.Drawing.Size(85, 74)
        Me.Button_ExportBMP.TabIndex = 31
        Me.Button_ExportBMP.Text = "Export"
        Me.Button_ExportBMP.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_ExportBMP.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(180, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(10, 74)
        Me.Panel2.TabIndex = 29
        '
        'Button_GrpahAsColumn
        '
        Me.Button_GrpahAsColumn.BackColor = System.Drawing.Color.White
        Me.Button_GrpahAsColumn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_GrpahAsColumn.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_GrpahAsColumn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_GrpahAsColumn.Image = My.Resources.Resources.graph_bar1
        Me.Button_GrpahAsColumn.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_GrpahAsColumn.Location = New System.Drawing.Point(95, 0)
        Me.Button_GrpahAsColumn.Name = "Button_GrpahAsColumn"
        Me.Button_GrpahAsColumn.Size = New System.Drawing.Size(85, 74)
        Me.Button_GrpahAsColumn.TabIndex = 28
        Me.Button_GrpahAsColumn.Text = "Säulen"
        Me.Button_GrpahAsColumn.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_GrpahAsColumn.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(85, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(10, 74)
        Me.Panel1.TabIndex = 27
        '
        'Button_GraphAsLine
        '
        Me.Button_GraphAsLine.BackColor = System.Drawing.Color.White
        Me.Button_GraphAsLine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_GraphAsLine.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_GraphAsLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_GraphAsLine.Image = My.Resources.Resources.Graph_line1
        Me.Button_GraphAsLine.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_GraphAsLine.Location = New System.Drawing.Point(0, 0)
        Me.Button_GraphAsLine.Name = "Button_GraphAsLine"
        Me.Button_GraphAsLine.Size = New System.Drawing.Size(85, 74)
        Me.Button_GraphAsLine.TabIndex = 26
        Me.Button_GraphAsLine.Text = "Linien"
        Me.Button_GraphAsLine.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_GraphAsLine.UseVisualStyleBackColor = False
        '
        'StatusStrip_Ress
        '
        Me.StatusStrip_Ress.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip_Ress.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_Progress, Me.ToolStripProgressBar_Progress})
        Me.StatusStrip_Ress.Location = New System.Drawing.Point(0, 664)
        Me.StatusStrip_Ress.Name = "StatusStrip_Ress"
        Me.StatusStrip_Ress.ShowItemToolTips = True
        Me.StatusStrip_Ress.Size = New System.Drawing.Size(1116, 22)
        Me.StatusStrip_Ress.TabIndex = 36
        Me.StatusStrip_Ress.Text = "StatusStrip1"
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
        'Chart_Ress
        '
        ChartArea1.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea1.AxisX.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Days
        ChartArea1.AxisX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Days
        ChartArea1.AxisX.LabelStyle.Format = "ddd dd.MM.yy"
        ChartArea1.AxisX.LabelStyle.Interval = 0R
        ChartArea1.AxisX.LabelStyle.IntervalOffset = 0R
        ChartArea1.AxisX.LabelStyle.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Hours
        ChartArea1.AxisX.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Hours
        ChartArea1.AxisX.LabelStyle.IsStaggered = True
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisX.MinorGrid.Enabled = True
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisX.MinorTickMark.Enabled = True
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisY.MajorTickMark.Enabled = False
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.CursorX.IsUserSelectionEnabled = True
        ChartArea1.CursorX.SelectionColor = System.Drawing.SystemColors.GradientInactiveCaption
        ChartArea1.CursorY.IsUserSelectionEnabled = True
        ChartArea1.CursorY.SelectionColor = System.Drawing.SystemColors.GradientInactiveCaption
        ChartArea1.Name = "ChartArea1"
        Me.Chart_Ress.ChartAreas.Add(ChartArea1)
        Me.Chart_Ress.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend1.Name = "Legend1"
        Me.Chart_Ress.Legends.Add(Legend1)
        Me.Chart_Ress.Location = New System.Drawing.Point(0, 74)
        Me.Chart_Ress.Name = "Chart_Ress"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Label = "#VAL"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart_Ress.Series.Add(Series1)
        Me.Chart_Ress.Size = New System.Drawing.Size(1116, 590)
        Me.Chart_Ress.TabIndex = 37
        Me.Chart_Ress.Text = "Chart1"
        '
        'SaveFileDialog_BMP
        '
        Me.SaveFileDialog_BMP.Filter = "BMP|*.bmp|JPG|*.jpg"
        '
        'dlg_AuswRessGrafik
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1116, 686)
        Me.Controls.Add(Me.Chart_Ress)
        Me.Controls.Add(Me.StatusStrip_Ress)
        Me.Controls.Add(Me.Panel_Menu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_AuswRessGrafik"
        Me.Text = "Grafik Ressourcen"
        Me.Panel_Menu.ResumeLayout(False)
        Me.StatusStrip_Ress.ResumeLayout(False)
        Me.StatusStrip_Ress.PerformLayout()
        CType(Me.Chart_Ress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel_Menu As Panel
    Friend WithEvents StatusStrip_Ress As StatusStrip
    Friend WithEvents ToolStripStatusLabel_Progress As ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar_Progress As ToolStripProgressBar
    Friend WithEvents Chart_Ress As DataVisualization.Charting.Chart
    Friend WithEvents Button_GraphAsLine As Button
    Friend WithEvents Button_GrpahAsColumn As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button_Print As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Button_ExportBMP As Button
    Friend WithEvents SaveFileDialog_BMP As SaveFileDialog
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Button_Close As Button
End Class
