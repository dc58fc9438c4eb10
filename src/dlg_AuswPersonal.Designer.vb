<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlg_AuswPersonal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_AuswPersonal))
        Me.Panel_Menu = New System.Windows.Forms.Panel()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_ExportCSV = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button_Filter = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_Grafik = New System.Windows.Forms.Button()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Button_LoadPersonal = New System.Windows.Forms.Button()
        Me.DataGridView_Pers = New System.Windows.Forms.DataGridView()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaveFileDialog_CSV = New System.Windows.Forms.SaveFileDialog()
        Me.MonthCalendar_Calender = New System.Windows.Forms.MonthCalendar()
        Me.StatusStrip_Status = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_Progress = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar_Progress = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel_CountRows = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_FilterCalendar = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_FilterRessource = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_FilterSort = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel_Menu.SuspendLayout()
        CType(Me.DataGridView_Pers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip_Status.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_Menu
        '
        Me.Panel_Menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel_Menu.Controls.Add(Me.Button_Close)
        Me.Panel_Menu.Controls.Add(Me.Panel2)
        Me.Panel_Menu.Controls.Add(Me.Button_ExportCSV)
        Me.Panel_Menu.Controls.Add(Me.Panel4)
        Me.Panel_Menu.Controls.Add(Me.Button_Filter)
        Me.Panel_Menu.Controls.Add(Me.Panel1)
        Me.Panel_Menu.Controls.Add(Me.Button_Grafik)
        Me.Panel_Menu.Controls.Add(Me.Panel18)
        Me.Panel_Menu.Controls.Add(Me.Button_LoadPersonal)
        Me.Panel_Menu.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Menu.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Menu.Name = "Panel_Menu"
        Me.Panel_Menu.Size = New System.Drawing.Size(1663, 74)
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
        Me.Button_Close.Location = New System.Drawing.Point(1578, 0)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(85, 74)
        Me.Button_Close.TabIndex = 35
        Me.Button_Close.Text = "Schließen"
        Me.Button_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(370, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(10, 74)
        Me.Panel2.TabIndex = 25
        '
        'Button_ExportCSV
        '
        Me.Button_ExportCSV.BackColor = System.Drawing.Color.White
        Me.Button_ExportCSV.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_ExportCSV.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_ExportCSV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ExportCSV.Image = My.Resources.Resources.filetype_csv_big
        Me.Button_ExportCSV.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_ExportCSV.Location = New System.Drawing.Point(285, 0)
        Me.Button_ExportCSV.Name = "Button_ExportCSV"
        Me.Button_ExportCSV.Size = New System.Drawing.Size(85, 74)
        Me.Button_ExportCSV.TabIndex = 24
        Me.Button_ExportCSV.Text = "Export"
        Me.Button_ExportCSV.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_ExportCSV.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(275, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(10, 74)
        Me.Panel4.TabIndex = 23
        '
        'Button_Filter
        '
        Me.Button_Filter.BackColor = System.Drawing.Color.White
        Me.Button_Filter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Filter.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Filter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Filter.Image = My.Resources.Resources.filter_big
        Me.Button_Filter.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Filter.Location = New System.Drawing.Point(190, 0)
        Me.Button_Filter.Name = "Button_Filter"
        Me.Button_Filter.Size = New System.Drawing.Size(85, 74)
        Me.Button_Filter.TabIndex = 22
        Me.Button_Filter.Text = "Filter"
        Me.Button_Filter.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Filter.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(180, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(10, 74)
        Me.Panel1.TabIndex = 21
        '
        'Button_Grafik
        '
        Me.Button_Grafik.BackColor = System.Drawing.Color.White
        Me.Button_Grafik.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Grafik.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Grafik.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Grafik.Image = My.Resources.Resources.graph_up
        Me.Button_Grafik.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Grafik.Location = New System.Drawing.Point(95, 0)
        Me.Button_Grafik.Name = "Button_Grafik"
        Me.Button_Grafik.Size = New System.Drawing.Size(85, 74)
        Me.Button_Grafik.TabIndex = 20
        Me.Button_Grafik.Text = "Grafik"
        Me.Button_Grafik.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Grafik.UseVisualStyleBackColor = False
        '
        'Panel18
        '
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel18.Location = New System.Drawing.Point(85, 0)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(10, 74)
        Me.Panel18.TabIndex = 15
        Me.Panel18.Visible = False
        '
        'Button_LoadPersonal
        '
        Me.Button_LoadPersonal.BackColor = System.Drawing.Color.White
        Me.Button_LoadPersonal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_LoadPersonal.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_LoadPersonal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_LoadPersonal.Image = My.Resources.Resources.people_big
        Me.Button_LoadPersonal.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_LoadPersonal.Location = New System.Drawing.Point(0, 0)
        Me.Button_LoadPersonal.Name = "Button_LoadPersonal"
        Me.Button_LoadPersonal.Size = New System.Drawing.Size(85, 74)
        Me.Button_LoadPersonal.TabIndex = 14
        Me.Button_LoadPersonal.Text = "Personal"
        Me.Button_LoadPersonal.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_LoadPersonal.UseVisualStyleBackColor = False
        Me.Button_LoadPersonal.Visible = False
        '
        'DataGridView_Pers
        '
        Me.DataGridView_Pers.AllowUserToAddRows = False
        Me.DataGridView_Pers.AllowUserToDeleteRows = False
        Me.DataGridView_Pers.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Pers.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_Pers.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Pers.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Pers.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_Pers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Pers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column9, Me.Column14, Me.Column1, Me.Column2, Me.Column10, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column11, Me.Column13, Me.Column12})
        Me.DataGridView_Pers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Pers.Location = New System.Drawing.Point(0, 236)
        Me.DataGridView_Pers.MultiSelect = False
        Me.DataGridView_Pers.Name = "DataGridView_Pers"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Pers.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Pers.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView_Pers.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView_Pers.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Pers.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Pers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Pers.Size = New System.Drawing.Size(1663, 401)
        Me.DataGridView_Pers.TabIndex = 36
        '
        'Column9
        '
        Me.Column9.HeaderText = "ID"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 60
        '
        'Column14
        '
        Me.Column14.HeaderText = "RessID"
        Me.Column14.Name = "Column14"
        Me.Column14.Width = 60
        '
        'Column1
        '
        Me.Column1.HeaderText = "BTB-Nr."
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 60
        '
        'Column2
        '
        Me.Column2.HeaderText = "Datum"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 80
        '
        'Column10
        '
        Me.Column10.HeaderText = "Firma"
        Me.Column10.Name = "Column10"
        '
        'Column3
        '
        Me.Column3.HeaderText = "Qualifikation"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 200
        '
        'Column4
        '
        Me.Column4.HeaderText = "Name"
        Me.Column4.Name = "Column4"
        '
        'Column5
        '
        Me.Column5.HeaderText = "Anzahl"
        Me.Column5.Name = "Column5"
        '
        'Column6
        '
        Me.Column6.HeaderText = "von"
        Me.Column6.Name = "Column6"
        '
        'Column7
        '
        Me.Column7.HeaderText = "bis"
        Me.Column7.Name = "Column7"
        '
        'Column8
        '
        Me.Column8.HeaderText = "AKh"
        Me.Column8.Name = "Column8"
        '
        'Column11
        '
        Me.Column11.HeaderText = "Störung-Nr."
        Me.Column11.Name = "Column11"
        '
        'Column13
        '
        Me.Column13.HeaderText = "Störung"
        Me.Column13.Name = "Column13"
        '
        'Column12
        '
        Me.Column12.HeaderText = "Minderleistung"
        Me.Column12.Name = "Column12"
        '
        'SaveFileDialog_CSV
        '
        Me.SaveFileDialog_CSV.Filter = "CSV-Datei|*.csv"
        '
        'MonthCalendar_Calender
        '
        Me.MonthCalendar_Calender.BackColor = System.Drawing.Color.White
        Me.MonthCalendar_Calender.CalendarDimensions = New System.Drawing.Size(8, 1)
        Me.MonthCalendar_Calender.Dock = System.Windows.Forms.DockStyle.Top
        Me.MonthCalendar_Calender.Location = New System.Drawing.Point(0, 74)
        Me.MonthCalendar_Calender.Name = "MonthCalendar_Calender"
        Me.MonthCalendar_Calender.ShowToday = False
        Me.MonthCalendar_Calender.ShowTodayCircle = False
        Me.MonthCalendar_Calender.ShowWeekNumbers = True
        Me.MonthCalendar_Calender.TabIndex = 39
        '
        'StatusStrip_Status
        '
        Me.StatusStrip_Status.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip_Status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_Progress, Me.ToolStripProgressBar_Progress, Me.ToolStripStatusLabel_CountRows, Me.ToolStripStatusLabel_FilterCalendar, Me.ToolStripStatusLabel_FilterRessource, Me.ToolStripStatusLabel_FilterSort, Me.ToolStripStatusLabel6})
        Me.StatusStrip_Status.Location = New System.Drawing.Point(0, 637)
        Me.StatusStrip_Status.Name = "StatusStrip_Status"
        Me.StatusStrip_Status.ShowItemToolTips = True
        Me.StatusStrip_Status.Size = New System.Drawing.Size(1663, 22)
        Me.StatusStrip_Status.TabIndex = 40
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
        'ToolStripStatusLabel_CountRows
        '
        Me.ToolStripStatusLabel_CountRows.Image = My.Resources.Resources.filter
        Me.ToolStripStatusLabel_CountRows.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel_CountRows.Name = "ToolStripStatusLabel_CountRows"
        Me.ToolStripStatusLabel_CountRows.Size = New System.Drawing.Size(40, 17)
        Me.ToolStripStatusLabel_CountRows.Text = "0/0"
        '
        'ToolStripStatusLabel_FilterCalendar
        '
        Me.ToolStripStatusLabel_FilterCalendar.AutoSize = False
        Me.ToolStripStatusLabel_FilterCalendar.Enabled = False
        Me.ToolStripStatusLabel_FilterCalendar.Image = My.Resources.Resources.calendar_check
        Me.ToolStripStatusLabel_FilterCalendar.Name = "ToolStripStatusLabel_FilterCalendar"
        Me.ToolStripStatusLabel_FilterCalendar.Size = New System.Drawing.Size(20, 17)
        '
        'ToolStripStatusLabel_FilterRessource
        '
        Me.ToolStripStatusLabel_FilterRessource.AutoSize = False
        Me.ToolStripStatusLabel_FilterRessource.Enabled = False
        Me.ToolStripStatusLabel_FilterRessource.Image = My.Resources.Resources.people_green
        Me.ToolStripStatusLabel_FilterRessource.Name = "ToolStripStatusLabel_FilterRessource"
        Me.ToolStripStatusLabel_FilterRessource.Size = New System.Drawing.Size(20, 17)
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
        'dlg_AuswPersonal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1663, 659)
        Me.Controls.Add(Me.DataGridView_Pers)
        Me.Controls.Add(Me.StatusStrip_Status)
        Me.Controls.Add(Me.MonthCalendar_Calender)
        Me.Controls.Add(Me.Panel_Menu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_AuswPersonal"
        Me.Text = "Auswertung Personaleinsatz"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel_Menu.ResumeLayout(False)
        CType(Me.DataGridView_Pers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip_Status.ResumeLayout(False)
        Me.StatusStrip_Status.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel_Menu As Panel
    Friend WithEvents Panel18 As Panel
    Friend WithEvents Button_LoadPersonal As Button
    Friend WithEvents DataGridView_Pers As DataGridView
    Friend WithEvents Button_Grafik As Button
    Friend WithEvents Button_Filter As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column14 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents Column13 As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
    Friend WithEvents Button_ExportCSV As Button
    Friend WithEvents Panel4 As Panel
    Friend WithEvents SaveFileDialog_CSV As SaveFileDialog
    Friend WithEvents MonthCalendar_Calender As MonthCalendar
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button_Close As Button
    Friend WithEvents StatusStrip_Status As StatusStrip
    Friend WithEvents ToolStripStatusLabel_Progress As ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar_Progress As ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel_CountRows As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterCalendar As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterRessource As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterSort As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As ToolStripStatusLabel
End Class
