<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlg_AuswBilder
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_AuswBilder))
        Me.Panel_Menu = New System.Windows.Forms.Panel()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button_SaveFoto = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button_CopyFotoToClp = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_Print = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_FotoZoom = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button_Filter = New System.Windows.Forms.Button()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Button_LoadFoto = New System.Windows.Forms.Button()
        Me.DataGridView_Foto = New System.Windows.Forms.DataGridView()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bild = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaveFileDialogJPG = New System.Windows.Forms.SaveFileDialog()
        Me.MonthCalendar_Foto = New System.Windows.Forms.MonthCalendar()
        Me.StatusStrip_Status = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_Progress = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar_Progress = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel_CountRows = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_FilterCalendar = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_FilterLst = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_FilterSchlagwort = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_FilterBAP = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_FilterBHA = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_FilterSort = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel_Menu.SuspendLayout()
        CType(Me.DataGridView_Foto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip_Status.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_Menu
        '
        Me.Panel_Menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel_Menu.Controls.Add(Me.Button_Close)
        Me.Panel_Menu.Controls.Add(Me.Panel5)
        Me.Panel_Menu.Controls.Add(Me.Button_SaveFoto)
        Me.Panel_Menu.Controls.Add(Me.Panel3)
        Me.Panel_Menu.Controls.Add(Me.Button_CopyFotoToClp)
        Me.Panel_Menu.Controls.Add(Me.Panel2)
        Me.Panel_Menu.Controls.Add(Me.Button_Print)
        Me.Panel_Menu.Controls.Add(Me.Panel1)
        Me.Panel_Menu.Controls.Add(Me.Button_FotoZoom)
        Me.Panel_Menu.Controls.Add(Me.Panel4)
        Me.Panel_Menu.Controls.Add(Me.Button_Filter)
        Me.Panel_Menu.Controls.Add(Me.Panel18)
        Me.Panel_Menu.Controls.Add(Me.Button_LoadFoto)
        Me.Panel_Menu.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Menu.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Menu.Name = "Panel_Menu"
        Me.Panel_Menu.Size = New System.Drawing.Size(907, 74)
        Me.Panel_Menu.TabIndex = 2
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
        Me.Button_Close.Location = New System.Drawing.Point(822, 0)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(85, 74)
        Me.Button_Close.TabIndex = 34
        Me.Button_Close.Text = "Schließen"
        Me.Button_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(560, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(10, 74)
        Me.Panel5.TabIndex = 31
        '
        'Button_SaveFoto
        '
        Me.Button_SaveFoto.BackColor = System.Drawing.Color.White
        Me.Button_SaveFoto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_SaveFoto.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_SaveFoto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SaveFoto.Image = My.Resources.Resources.filetype_jpg_big
        Me.Button_SaveFoto.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_SaveFoto.Location = New System.Drawing.Point(475, 0)
        Me.Button_SaveFoto.Name = "Button_SaveFoto"
        Me.Button_SaveFoto.Size = New System.Drawing.Size(85, 74)
        Me.Button_SaveFoto.TabIndex = 30
        Me.Button_SaveFoto.Text = "Speichern"
        Me.Button_SaveFoto.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_SaveFoto.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(465, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(10, 74)
        Me.Panel3.TabIndex = 29
        '
        'Button_CopyFotoToClp
        '
        Me.Button_CopyFotoToClp.BackColor = System.Drawing.Color.White
        Me.Button_CopyFotoToClp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_CopyFotoToClp.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_CopyFotoToClp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_CopyFotoToClp.Image = My.Resources.Resources.clipboard_big
        Me.Button_CopyFotoToClp.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_CopyFotoToClp.Location = New System.Drawing.Point(380, 0)
        Me.Button_CopyFotoToClp.Name = "Button_CopyFotoToClp"
        Me.Button_CopyFotoToClp.Size = New System.Drawing.Size(85, 74)
        Me.Button_CopyFotoToClp.TabIndex = 28
        Me.Button_CopyFotoToClp.Text = "Clipboard"
        Me.Button_CopyFotoToClp.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_CopyFotoToClp.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(370, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(10, 74)
        Me.Panel2.TabIndex = 27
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
        Me.Button_Print.TabIndex = 26
        Me.Button_Print.Text = "Drucken"
        Me.Button_Print.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Print.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(275, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(10, 74)
        Me.Panel1.TabIndex = 25
        '
        'Button_FotoZoom
        '
        Me.Button_FotoZoom.BackColor = System.Drawing.Color.White
        Me.Button_FotoZoom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_FotoZoom.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_FotoZoom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_FotoZoom.Image = My.Resources.Resources.card_image_big
        Me.Button_FotoZoom.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_FotoZoom.Location = New System.Drawing.Point(190, 0)
        Me.Button_FotoZoom.Name = "Button_FotoZoom"
        Me.Button_FotoZoom.Size = New System.Drawing.Size(85, 74)
        Me.Button_FotoZoom.TabIndex = 24
        Me.Button_FotoZoom.Text = "Vollbild"
        Me.Button_FotoZoom.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_FotoZoom.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(180, 0)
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
        Me.Button_Filter.Location = New System.Drawing.Point(95, 0)
        Me.Button_Filter.Name = "Button_Filter"
        Me.Button_Filter.Size = New System.Drawing.Size(85, 74)
        Me.Button_Filter.TabIndex = 22
        Me.Button_Filter.Text = "Filter"
        Me.Button_Filter.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Filter.UseVisualStyleBackColor = False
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
        'Button_LoadFoto
        '
        Me.Button_LoadFoto.BackColor = System.Drawing.Color.White
        Me.Button_LoadFoto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_LoadFoto.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_LoadFoto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_LoadFoto.Image = My.Resources.Resources.camera_big
        Me.Button_LoadFoto.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_LoadFoto.Location = New System.Drawing.Point(0, 0)
        Me.Button_LoadFoto.Name = "Button_LoadFoto"
        Me.Button_LoadFoto.Size = New System.Drawing.Size(85, 74)
        Me.Button_LoadFoto.TabIndex = 14
        Me.Button_LoadFoto.Text = "Bilder"
        Me.Button_LoadFoto.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_LoadFoto.UseVisualStyleBackColor = False
        Me.Button_LoadFoto.Visible = False
        '
        'DataGridView_Foto
        '
        Me.DataGridView_Foto.AllowUserToAddRows = False
        Me.DataGridView_Foto.AllowUserToDeleteRows = False
        Me.DataGridView_Foto.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Foto.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_Foto.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Foto.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_Foto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView_Foto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column9, Me.Bild, Me.Column5, Me.Column4, Me.Column1, Me.Column2, Me.Column10, Me.Column3})
        Me.DataGridView_Foto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Foto.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView_Foto.Location = New System.Drawing.Point(0, 236)
        Me.DataGridView_Foto.MultiSelect = False
        Me.DataGridView_Foto.Name = "DataGridView_Foto"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Foto.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Foto.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView_Foto.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView_Foto.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Foto.RowTemplate.Height = 150
        Me.DataGridView_Foto.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Foto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Foto.Size = New System.Drawing.Size(907, 274)
        Me.DataGridView_Foto.TabIndex = 38
        '
        'Column9
        '
        Me.Column9.HeaderText = "ID"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 60
        '
        'Bild
        '
        Me.Bild.HeaderText = "Bild"
        Me.Bild.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Bild.Name = "Bild"
        '
        'Column5
        '
        Me.Column5.HeaderText = "Bilddatum"
        Me.Column5.Name = "Column5"
        '
        'Column4
        '
        Me.Column4.HeaderText = "Bildtext"
        Me.Column4.Name = "Column4"
        '
        'Column1
        '
        Me.Column1.HeaderText = "Bautagebuch"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 60
        '
        'Column2
        '
        Me.Column2.HeaderText = "Bauleistung"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 80
        '
        'Column10
        '
        Me.Column10.HeaderText = "Bauablauf"
        Me.Column10.Name = "Column10"
        '
        'Column3
        '
        Me.Column3.HeaderText = "Störung"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 200
        '
        'SaveFileDialogJPG
        '
        Me.SaveFileDialogJPG.Filter = "Bilddatei JPG|*.jpg"
        '
        'MonthCalendar_Foto
        '
        Me.MonthCalendar_Foto.BackColor = System.Drawing.Color.White
        Me.MonthCalendar_Foto.CalendarDimensions = New System.Drawing.Size(4, 1)
        Me.MonthCalendar_Foto.Dock = System.Windows.Forms.DockStyle.Top
        Me.MonthCalendar_Foto.ForeColor = System.Drawing.Color.Black
        Me.MonthCalendar_Foto.Location = New System.Drawing.Point(0, 74)
        Me.MonthCalendar_Foto.Name = "MonthCalendar_Foto"
        Me.MonthCalendar_Foto.ShowToday = False
        Me.MonthCalendar_Foto.ShowTodayCircle = False
        Me.MonthCalendar_Foto.ShowWeekNumbers = True
        Me.MonthCalendar_Foto.TabIndex = 39
        '
        'StatusStrip_Status
        '
        Me.StatusStrip_Status.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip_Status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_Progress, Me.ToolStripProgressBar_Progress, Me.ToolStripStatusLabel_CountRows, Me.ToolStripStatusLabel_FilterCalendar, Me.ToolStripStatusLabel_FilterLst, Me.ToolStripStatusLabel_FilterSchlagwort, Me.ToolStripStatusLabel_FilterBAP, Me.ToolStripStatusLabel_FilterBHA, Me.ToolStripStatusLabel_FilterSort, Me.ToolStripStatusLabel6})
        Me.StatusStrip_Status.Location = New System.Drawing.Point(0, 510)
        Me.StatusStrip_Status.Name = "StatusStrip_Status"
        Me.StatusStrip_Status.ShowItemToolTips = True
        Me.StatusStrip_Status.Size = New System.Drawing.Size(907, 22)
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
        'ToolStripStatusLabel_FilterLst
        '
        Me.ToolStripStatusLabel_FilterLst.AutoSize = False
        Me.ToolStripStatusLabel_FilterLst.Enabled = False
        Me.ToolStripStatusLabel_FilterLst.Image = My.Resources.Resources.construction
        Me.ToolStripStatusLabel_FilterLst.Name = "ToolStripStatusLabel_FilterLst"
        Me.ToolStripStatusLabel_FilterLst.Size = New System.Drawing.Size(20, 17)
        '
        'ToolStripStatusLabel_FilterSchlagwort
        '
        Me.ToolStripStatusLabel_FilterSchlagwort.AutoSize = False
        Me.ToolStripStatusLabel_FilterSchlagwort.Enabled = False
        Me.ToolStripStatusLabel_FilterSchlagwort.Image = My.Resources.Resources.chat_square_text
        Me.ToolStripStatusLabel_FilterSchlagwort.Name = "ToolStripStatusLabel_FilterSchlagwort"
        Me.ToolStripStatusLabel_FilterSchlagwort.Size = New System.Drawing.Size(20, 17)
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
        'dlg_AuswBilder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(907, 532)
        Me.Controls.Add(Me.DataGridView_Foto)
        Me.Controls.Add(Me.StatusStrip_Status)
        Me.Controls.Add(Me.MonthCalendar_Foto)
        Me.Controls.Add(Me.Panel_Menu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_AuswBilder"
        Me.Text = "Auswertung Bilder"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel_Menu.ResumeLayout(False)
        CType(Me.DataGridView_Foto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip_Status.ResumeLayout(False)
        Me.StatusStrip_Status.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel_Menu As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Button_Filter As Button
    Friend WithEvents Panel18 As Panel
    Friend WithEvents Button_LoadFoto As Button
    Friend WithEvents DataGridView_Foto As DataGridView
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Bild As DataGridViewImageColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Button_FotoZoom As Button
    Friend WithEvents Button_Print As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Button_CopyFotoToClp As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button_SaveFoto As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents SaveFileDialogJPG As SaveFileDialog
    Friend WithEvents MonthCalendar_Foto As MonthCalendar
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Button_Close As Button
    Friend WithEvents StatusStrip_Status As StatusStrip
    Friend WithEvents ToolStripStatusLabel_Progress As ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar_Progress As ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel_CountRows As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterCalendar As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterLst As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterSchlagwort As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterBAP As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterBHA As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterSort As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As ToolStripStatusLabel
End Class
