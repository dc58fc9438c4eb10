<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_AuswertungEinträge
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_AuswertungEinträge))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Intern = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Remarks = New System.Windows.Forms.CheckBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button_Drucken = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button_ExportCSV = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_Filter = New System.Windows.Forms.Button()
        Me.MonthCalendar_Einträge = New System.Windows.Forms.MonthCalendar()
        Me.StatusStrip_Status = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_Progress = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar_Progress = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel_CountRows = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SaveFileDialog_CSV = New System.Windows.Forms.SaveFileDialog()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip_Status.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Button_Close)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Button_Drucken)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Button_ExportCSV)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Button_Filter)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1340, 74)
        Me.Panel1.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox_Intern)
        Me.GroupBox1.Controls.Add(Me.CheckBox_Remarks)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.Location = New System.Drawing.Point(361, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(138, 74)
        Me.GroupBox1.TabIndex = 41
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Anzeigeeinstellungen"
        '
        'CheckBox_Intern
        '
        Me.CheckBox_Intern.AutoSize = True
        Me.CheckBox_Intern.Checked = True
        Me.CheckBox_Intern.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Intern.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox_Intern.Name = "CheckBox_Intern"
        Me.CheckBox_Intern.Size = New System.Drawing.Size(101, 17)
        Me.CheckBox_Intern.TabIndex = 1
        Me.CheckBox_Intern.Text = "Interne Einträge"
        Me.CheckBox_Intern.UseVisualStyleBackColor = True
        '
        'CheckBox_Remarks
        '
        Me.CheckBox_Remarks.AutoSize = True
        Me.CheckBox_Remarks.Checked = True
        Me.CheckBox_Remarks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Remarks.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox_Remarks.Name = "CheckBox_Remarks"
        Me.CheckBox_Remarks.Size = New System.Drawing.Size(109, 17)
        Me.CheckBox_Remarks.TabIndex = 0
        Me.CheckBox_Remarks.Text = "Sonstige Einträge"
        Me.CheckBox_Remarks.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(351, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(10, 74)
        Me.Panel5.TabIndex = 40
        '
        'Button_Close
        '
        Me.Button_Close.BackColor = System.Drawing.Color.White
        Me.Button_Close.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Close.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button_Close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Close.Image = Global.Qualevo.My.Resources.Resources.box_arrow_right_big
        Me.Button_Close.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Close.Location = New System.Drawing.Point(1255, 0)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(85, 74)
        Me.Button_Close.TabIndex = 33
        Me.Button_Close.Text = "Schließen"
        Me.Button_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(275, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(76, 74)
        Me.Panel3.TabIndex = 34
        '
        'Button_Drucken
        '
        Me.Button_Drucken.BackColor = System.Drawing.Color.White
        Me.Button_Drucken.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Drucken.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Drucken.Image = Global.Qualevo.My.Resources.Resources.printer_big
        Me.Button_Drucken.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Drucken.Location = New System.Drawing.Point(190, 0)
        Me.Button_Drucken.Name = "Button_Drucken"
        Me.Button_Drucken.Size = New System.Drawing.Size(85, 74)
        Me.Button_Drucken.TabIndex = 37
        Me.Button_Drucken.Text = "PDF-Druck"
        Me.Button_Drucken.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Drucken.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(180, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(10, 74)
        Me.Panel4.TabIndex = 38
        '
        'Button_ExportCSV
        '
        Me.Button_ExportCSV.BackColor = System.Drawing.Color.White
        Me.Button_ExportCSV.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_ExportCSV.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_ExportCSV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ExportCSV.Image = Global.Qualevo.My.Resources.Resources.filetype_csv_big
        Me.Button_ExportCSV.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_ExportCSV.Location = New System.Drawing.Point(95, 0)
        Me.Button_ExportCSV.Name = "Button_ExportCSV"
        Me.Button_ExportCSV.Size = New System.Drawing.Size(85, 74)
        Me.Button_ExportCSV.TabIndex = 35
        Me.Button_ExportCSV.Text = "Export"
        Me.Button_ExportCSV.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_ExportCSV.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(85, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(10, 74)
        Me.Panel2.TabIndex = 36
        '
        'Button_Filter
        '
        Me.Button_Filter.BackColor = System.Drawing.Color.White
        Me.Button_Filter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Filter.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Filter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Filter.Image = Global.Qualevo.My.Resources.Resources.filter_big
        Me.Button_Filter.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Filter.Location = New System.Drawing.Point(0, 0)
        Me.Button_Filter.Name = "Button_Filter"
        Me.Button_Filter.Size = New System.Drawing.Size(85, 74)
        Me.Button_Filter.TabIndex = 39
        Me.Button_Filter.Text = "Filter"
        Me.Button_Filter.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Filter.UseVisualStyleBackColor = False
        '
        'MonthCalendar_Einträge
        '
        Me.MonthCalendar_Einträge.BackColor = System.Drawing.Color.White
        Me.MonthCalendar_Einträge.CalendarDimensions = New System.Drawing.Size(6, 1)
        Me.MonthCalendar_Einträge.Dock = System.Windows.Forms.DockStyle.Top
        Me.MonthCalendar_Einträge.ForeColor = System.Drawing.Color.Black
        Me.MonthCalendar_Einträge.Location = New System.Drawing.Point(0, 74)
        Me.MonthCalendar_Einträge.Name = "MonthCalendar_Einträge"
        Me.MonthCalendar_Einträge.ShowToday = False
        Me.MonthCalendar_Einträge.ShowTodayCircle = False
        Me.MonthCalendar_Einträge.ShowWeekNumbers = True
        Me.MonthCalendar_Einträge.TabIndex = 36
        '
        'StatusStrip_Status
        '
        Me.StatusStrip_Status.AutoSize = False
        Me.StatusStrip_Status.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip_Status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_Progress, Me.ToolStripProgressBar_Progress, Me.ToolStripStatusLabel_CountRows, Me.ToolStripStatusLabel6})
        Me.StatusStrip_Status.Location = New System.Drawing.Point(0, 532)
        Me.StatusStrip_Status.Name = "StatusStrip_Status"
        Me.StatusStrip_Status.ShowItemToolTips = True
        Me.StatusStrip_Status.Size = New System.Drawing.Size(1340, 22)
        Me.StatusStrip_Status.TabIndex = 37
        Me.StatusStrip_Status.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel_Progress
        '
        Me.ToolStripStatusLabel_Progress.Image = Global.Qualevo.My.Resources.Resources.hourglass_bottom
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
        Me.ToolStripStatusLabel_CountRows.Image = Global.Qualevo.My.Resources.Resources.filter
        Me.ToolStripStatusLabel_CountRows.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel_CountRows.Name = "ToolStripStatusLabel_CountRows"
        Me.ToolStripStatusLabel_CountRows.Size = New System.Drawing.Size(40, 17)
        Me.ToolStripStatusLabel_CountRows.Text = "0/0"
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.Enabled = False
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(0, 17)
        '
        'SaveFileDialog_CSV
        '
        Me.SaveFileDialog_CSV.Filter = "CSV-Datei|*.csv"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 236)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(1340, 296)
        Me.DataGridView1.TabIndex = 39
        '
        'Column4
        '
        Me.Column4.HeaderText = "BTB-Nr."
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 50
        '
        'Column5
        '
        Me.Column5.HeaderText = "KW"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 40
        '
        'Column6
        '
        Me.Column6.HeaderText = "Datum"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 80
        '
        'Column7
        '
        Me.Column7.HeaderText = "Typ"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 150
        '
        'Column8
        '
        Me.Column8.HeaderText = "Kategorie"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 150
        '
        'Column9
        '
        Me.Column9.HeaderText = "Eintrag"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 400
        '
        'dlg_AuswertungEinträge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1340, 554)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.StatusStrip_Status)
        Me.Controls.Add(Me.MonthCalendar_Einträge)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_AuswertungEinträge"
        Me.Text = "Auswertung Sonstige und Interne Einträge"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip_Status.ResumeLayout(False)
        Me.StatusStrip_Status.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Button_Close As Button
    Friend WithEvents MonthCalendar_Einträge As MonthCalendar
    Friend WithEvents StatusStrip_Status As StatusStrip
    Friend WithEvents ToolStripStatusLabel_Progress As ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar_Progress As ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel_CountRows As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As ToolStripStatusLabel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button_ExportCSV As Button
    Friend WithEvents Button_Drucken As Button
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Button_Filter As Button
    Friend WithEvents SaveFileDialog_CSV As SaveFileDialog
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Panel5 As Panel
    Friend WithEvents CheckBox_Intern As CheckBox
    Friend WithEvents CheckBox_Remarks As CheckBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
End Class
