<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_AuswBauleistung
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_AuswBauleistung))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckedListBox_Columns = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_FullBAPPath = New System.Windows.Forms.CheckBox()
        Me.CheckBox_MarkBAP = New System.Windows.Forms.CheckBox()
        Me.CheckBox_MarkMangel = New System.Windows.Forms.CheckBox()
        Me.CheckBox_MarkGestLst = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button_Filter = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button_ExportCSV = New System.Windows.Forms.Button()
        Me.ImageList_Menu = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_BAP = New System.Windows.Forms.Button()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Button_Ausw_BauLst = New System.Windows.Forms.Button()
        Me.ImageList_Check = New System.Windows.Forms.ImageList(Me.components)
        Me.DataGridView_Abschnitte = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BTBNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KW = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Datum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Firma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bauleistung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BAPNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BAPVrg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Vertrag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Nachtrag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Regie = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Mangel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.BHANr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BHA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Leistungsfaktor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip_Table = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VorgangAuswählenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MitNachstehendemEintragZusammenfassenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip_Status = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_Progress = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar_Progress = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel_CountRows = New System.Windows.Forms.ToolStripStatusLabel()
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
        Me.SaveFileDialog_CSV = New System.Windows.Forms.SaveFileDialog()
        Me.MonthCalendar_Lst = New System.Windows.Forms.MonthCalendar()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.DataGridView_Abschnitte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_Table.SuspendLayout()
        Me.StatusStrip_Status.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Button_Close)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Button_ExportCSV)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Button_BAP)
        Me.Panel1.Controls.Add(Me.Panel18)
        Me.Panel1.Controls.Add(Me.Button_Ausw_BauLst)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1817, 74)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckedListBox_Columns)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox2.Location = New System.Drawing.Point(776, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(475, 74)
        Me.GroupBox2.TabIndex = 36
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Anzeige Spalten"
        '
        'CheckedListBox_Columns
        '
        Me.CheckedListBox_Columns.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.CheckedListBox_Columns.CheckOnClick = True
        Me.CheckedListBox_Columns.ColumnWidth = 90
        Me.CheckedListBox_Columns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckedListBox_Columns.FormattingEnabled = True
        Me.CheckedListBox_Columns.Items.AddRange(New Object() {"ID", "BTB-Nr.", "KW", "Datum", "Firma", "Bauleistung", "BAP-Nr.", "BAP-Vrg.", "Vertrag", "Nachtrag", "Regie", "Mangel", "Störung-Nr.", "Störung", "Leistungsfaktor"})
        Me.CheckedListBox_Columns.Location = New System.Drawing.Point(3, 16)
        Me.CheckedListBox_Columns.MultiColumn = True
        Me.CheckedListBox_Columns.Name = "CheckedListBox_Columns"
        Me.CheckedListBox_Columns.Size = New System.Drawing.Size(469, 55)
        Me.CheckedListBox_Columns.TabIndex = 36
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox_FullBAPPath)
        Me.GroupBox1.Controls.Add(Me.CheckBox_MarkBAP)
        Me.GroupBox1.Controls.Add(Me.CheckBox_MarkMangel)
        Me.GroupBox1.Controls.Add(Me.CheckBox_MarkGestLst)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.Location = New System.Drawing.Point(458, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(318, 74)
        Me.GroupBox1.TabIndex = 35
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Darstellung & Markierung"
        '
        'CheckBox_FullBAPPath
        '
        Me.CheckBox_FullBAPPath.AutoSize = True
        Me.CheckBox_FullBAPPath.Location = New System.Drawing.Point(135, 42)
        Me.CheckBox_FullBAPPath.Name = "CheckBox_FullBAPPath"
        Me.CheckBox_FullBAPPath.Size = New System.Drawing.Size(97, 17)
        Me.CheckBox_FullBAPPath.TabIndex = 3
        Me.CheckBox_FullBAPPath.Text = "Ges. BAP-Pfad"
        Me.CheckBox_FullBAPPath.UseVisualStyleBackColor = True
        '
        'CheckBox_MarkBAP
        '
        Me.CheckBox_MarkBAP.AutoSize = True
        Me.CheckBox_MarkBAP.Location = New System.Drawing.Point(135, 19)
        Me.CheckBox_MarkBAP.Name = "CheckBox_MarkBAP"
        Me.CheckBox_MarkBAP.Size = New System.Drawing.Size(132, 17)
        Me.CheckBox_MarkBAP.TabIndex = 2
        Me.CheckBox_MarkBAP.Text = "Keine BAP-Zuordnung"
        Me.CheckBox_MarkBAP.UseVisualStyleBackColor = True
        '
        'CheckBox_MarkMangel
        '
        Me.CheckBox_MarkMangel.AutoSize = True
        Me.CheckBox_MarkMangel.Location = New System.Drawing.Point(6, 42)
        Me.CheckBox_MarkMangel.Name = "CheckBox_MarkMangel"
        Me.CheckBox_MarkMangel.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox_MarkMangel.TabIndex = 1
        Me.CheckBox_MarkMangel.Text = "Mangelbeseitigung"
        Me.CheckBox_MarkMangel.UseVisualStyleBackColor = True
        '
        'CheckBox_MarkGestLst
        '
        Me.CheckBox_MarkGestLst.AutoSize = True
        Me.CheckBox_MarkGestLst.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox_MarkGestLst.Name = "CheckBox_MarkGestLst"
        Me.CheckBox_MarkGestLst.Size = New System.Drawing.Size(109, 17)
        Me.CheckBox_MarkGestLst.TabIndex = 0
        Me.CheckBox_MarkGestLst.Text = "Gestörte Leistung"
        Me.CheckBox_MarkGestLst.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(382, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(76, 74)
        Me.Panel3.TabIndex = 34
        Me.Panel3.Visible = False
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
        Me.Button_Close.Location = New System.Drawing.Point(1732, 0)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(85, 74)
        Me.Button_Close.TabIndex = 33
        Me.Button_Close.Text = "Schließen"
        Me.Button_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Button_Filter)
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(275, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(107, 74)
        Me.Panel5.TabIndex = 22
        '
        'Button_Filter
        '
        Me.Button_Filter.BackColor = System.Drawing.Color.White
        Me.Button_Filter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Filter.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Filter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Filter.Image = My.Resources.Resources.filter_big
        Me.Button_Filter.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Filter.Location = New System.Drawing.Point(10, 0)
        Me.Button_Filter.Name = "Button_Filter"
        Me.Button_Filter.Size = New System.Drawing.Size(85, 74)
        Me.Button_Filter.TabIndex = 24
        Me.Button_Filter.Text = "Filter"
        Me.Button_Filter.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Filter.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(10, 74)
        Me.Panel6.TabIndex = 23
        '
        'Button_ExportCSV
        '
        Me.Button_ExportCSV.BackColor = System.Drawing.Color.White
        Me.Button_ExportCSV.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_ExportCSV.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_ExportCSV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ExportCSV.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_ExportCSV.ImageIndex = 2
        Me.Button_ExportCSV.ImageList = Me.ImageList_Menu
        Me.Button_ExportCSV.Location = New System.Drawing.Point(190, 0)
        Me.Button_ExportCSV.Name = "Button_ExportCSV"
        Me.Button_ExportCSV.Size = New System.Drawing.Size(85, 74)
        Me.Button_ExportCSV.TabIndex = 21
        Me.Button_ExportCSV.Text = "Export"
        Me.Button_ExportCSV.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_ExportCSV.UseVisualStyleBackColor = False
        '
        'ImageList_Menu
        '
        Me.ImageList_Menu.ImageStream = CType(resources.GetObject("ImageList_Menu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Menu.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Menu.Images.SetKeyName(0, "brick.ico")
        Me.ImageList_Menu.Images.SetKeyName(1, "bar-chart-steps.ico")
        Me.ImageList_Menu.Images.SetKeyName(2, "filetype-csv.ico")
        Me.ImageList_Menu.Images.SetKeyName(3, "filetype-md.ico")
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(180, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(10, 74)
        Me.Panel2.TabIndex = 15
        '
        'Button_BAP
        '
        Me.Button_BAP.BackColor = System.Drawing.Color.White
        Me.Button_BAP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_BAP.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_BAP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_BAP.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_BAP.ImageIndex = 1
        Me.Button_BAP.ImageList = Me.ImageList_Menu
        Me.Button_BAP.Location = New System.Drawing.Point(95, 0)
        Me.Button_BAP.Name = "Button_BAP"
        Me.Button_BAP.Size = New System.Drawing.Size(85, 74)
        Me.Button_BAP.TabIndex = 14
        Me.Button_BAP.Text = "BAP"
        Me.Button_BAP.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_BAP.UseVisualStyleBackColor = False
        '
        'Panel18
        '
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel18.Location = New System.Drawing.Point(85, 0)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(10, 74)
        Me.Panel18.TabIndex = 13
        Me.Panel18.Visible = False
        '
        'Button_Ausw_BauLst
        '
        Me.Button_Ausw_BauLst.BackColor = System.Drawing.Color.White
        Me.Button_Ausw_BauLst.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Ausw_BauLst.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Ausw_BauLst.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Ausw_BauLst.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Ausw_BauLst.ImageIndex = 0
        Me.Button_Ausw_BauLst.ImageList = Me.ImageList_Menu
        Me.Button_Ausw_BauLst.Location = New System.Drawing.Point(0, 0)
        Me.Button_Ausw_BauLst.Name = "Button_Ausw_BauLst"
        Me.Button_Ausw_BauLst.Size = New System.Drawing.Size(85, 74)
        Me.Button_Ausw_BauLst.TabIndex = 12
        Me.Button_Ausw_BauLst.Text = "Bauleistungen"
        Me.Button_Ausw_BauLst.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Ausw_BauLst.UseVisualStyleBackColor = False
        Me.Button_Ausw_BauLst.Visible = False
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
        'DataGridView_Abschnitte
        '
        Me.DataGridView_Abschnitte.AllowUserToAddRows = False
        Me.DataGridView_Abschnitte.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Abschnitte.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_Abschnitte.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Abschnitte.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_Abschnitte.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Abschnitte.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_Abschnitte.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Abschnitte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.BTBNr, Me.KW, Me.Datum, Me.Firma, Me.Bauleistung, Me.BAPNr, Me.BAPVrg, Me.Vertrag, Me.Nachtrag, Me.Regie, Me.Mangel, Me.BHANr, Me.BHA, Me.Leistungsfaktor})
        Me.DataGridView_Abschnitte.ContextMenuStrip = Me.ContextMenuStrip_Table
        Me.DataGridView_Abschnitte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Abschnitte.Location = New System.Drawing.Point(0, 236)
        Me.DataGridView_Abschnitte.MultiSelect = False
        Me.DataGridView_Abschnitte.Name = "DataGridView_Abschnitte"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Abschnitte.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView_Abschnitte.RowHeadersWidth = 82
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Abschnitte.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView_Abschnitte.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView_Abschnitte.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Abschnitte.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Abschnitte.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Abschnitte.Size = New System.Drawing.Size(1817, 294)
        Me.DataGridView_Abschnitte.TabIndex = 1
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BTBNr
        '
        Me.BTBNr.HeaderText = "BTB-Nr."
        Me.BTBNr.MinimumWidth = 10
        Me.BTBNr.Name = "BTBNr"
        Me.BTBNr.Width = 84
        '
        'KW
        '
        Me.KW.HeaderText = "KW"
        Me.KW.Name = "KW"
        Me.KW.ReadOnly = True
        Me.KW.Width = 55
        '
        'Datum
        '
        Me.Datum.HeaderText = "Datum"
        Me.Datum.MinimumWidth = 10
        Me.Datum.Name = "Datum"
        Me.Datum.Width = 74
        '
        'Firma
        '
        Me.Firma.HeaderText = "Firma"
        Me.Firma.MinimumWidth = 10
        Me.Firma.Name = "Firma"
        '
        'Bauleistung
        '
        Me.Bauleistung.HeaderText = "Bauleistung"
        Me.Bauleistung.MinimumWidth = 10
        Me.Bauleistung.Name = "Bauleistung"
        Me.Bauleistung.Width = 300
        '
        'BAPNr
        '
        Me.BAPNr.HeaderText = "BAP-Nr."
        Me.BAPNr.MinimumWidth = 10
        Me.BAPNr.Name = "BAPNr"
        Me.BAPNr.Width = 84
        '
        'BAPVrg
        '
        Me.BAPVrg.HeaderText = "BAP-Vrg."
        Me.BAPVrg.MinimumWidth = 10
        Me.BAPVrg.Name = "BAPVrg"
        Me.BAPVrg.ReadOnly = True
        Me.BAPVrg.Width = 300
        '
        'Vertrag
        '
        Me.Vertrag.HeaderText = "Vertrag"
        Me.Vertrag.MinimumWidth = 10
        Me.Vertrag.Name = "Vertrag"
        Me.Vertrag.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Vertrag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Vertrag.Width = 80
        '
        'Nachtrag
        '
        Me.Nachtrag.HeaderText = "Nachtrag"
        Me.Nachtrag.MinimumWidth = 10
        Me.Nachtrag.Name = "Nachtrag"
        Me.Nachtrag.Width = 72
        '
        'Regie
        '
        Me.Regie.HeaderText = "Regie"
        Me.Regie.MinimumWidth = 10
        Me.Regie.Name = "Regie"
        Me.Regie.Width = 51
        '
        'Mangel
        '
        Me.Mangel.HeaderText = "Mangel"
        Me.Mangel.MinimumWidth = 10
        Me.Mangel.Name = "Mangel"
        Me.Mangel.Width = 60
        '
        'BHANr
        '
        Me.BHANr.HeaderText = "Störung-Nr."
        Me.BHANr.MinimumWidth = 10
        Me.BHANr.Name = "BHANr"
        Me.BHANr.Width = 107
        '
        'BHA
        '
        Me.BHA.HeaderText = "Störung"
        Me.BHA.MinimumWidth = 10
        Me.BHA.Name = "BHA"
        Me.BHA.ReadOnly = True
        Me.BHA.Width = 83
        '
        'Leistungsfaktor
        '
        Me.Leistungsfaktor.HeaderText = "Leistungsfaktor"
        Me.Leistungsfaktor.MinimumWidth = 10
        Me.Leistungsfaktor.Name = "Leistungsfaktor"
        Me.Leistungsfaktor.Width = 130
        '
        'ContextMenuStrip_Table
        '
        Me.ContextMenuStrip_Table.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ContextMenuStrip_Table.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VorgangAuswählenToolStripMenuItem, Me.MitNachstehendemEintragZusammenfassenToolStripMenuItem})
        Me.ContextMenuStrip_Table.Name = "ContextMenuStrip_Table"
        Me.ContextMenuStrip_Table.Size = New System.Drawing.Size(331, 80)
        '
        'VorgangAuswählenToolStripMenuItem
        '
        Me.VorgangAuswählenToolStripMenuItem.Image = My.Resources.Resources.bar_chart_steps
        Me.VorgangAuswählenToolStripMenuItem.Name = "VorgangAuswählenToolStripMenuItem"
        Me.VorgangAuswählenToolStripMenuItem.Size = New System.Drawing.Size(330, 38)
        Me.VorgangAuswählenToolStripMenuItem.Text = "Vorgang auswählen"
        '
        'MitNachstehendemEintragZusammenfassenToolStripMenuItem
        '
        Me.MitNachstehendemEintragZusammenfassenToolStripMenuItem.Image = My.Resources.Resources.card_checklist
        Me.MitNachstehendemEintragZusammenfassenToolStripMenuItem.Name = "MitNachstehendemEintragZusammenfassenToolStripMenuItem"
        Me.MitNachstehendemEintragZusammenfassenToolStripMenuItem.Size = New System.Drawing.Size(330, 38)
        Me.MitNachstehendemEintragZusammenfassenToolStripMenuItem.Text = "Mit nachstehendem Eintrag zusammenfassen"
        '
        'StatusStrip_Status
        '
        Me.StatusStrip_Status.AutoSize = False
        Me.StatusStrip_Status.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip_Status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_Progress, Me.ToolStripProgressBar_Progress, Me.ToolStripStatusLabel_CountRows, Me.ToolStripStatusLabel_FilterCalendar, Me.ToolStripStatusLabel_FilterVertrag, Me.ToolStripStatusLabel_FilterNachtrag, Me.ToolStripStatusLabel_FilterRegie, Me.ToolStripStatusLabel_FilterMangel, Me.ToolStripStatusLabel_FilterLstOhne, Me.ToolStripStatusLabel_FilterSchlagwort, Me.ToolStripStatusLabel_FilterFirma, Me.ToolStripStatusLabel_FilterBAP, Me.ToolStripStatusLabel_FilterBHA, Me.ToolStripStatusLabel_FilterSort, Me.ToolStripStatusLabel6})
        Me.StatusStrip_Status.Location = New System.Drawing.Point(0, 530)
        Me.StatusStrip_Status.Name = "StatusStrip_Status"
        Me.StatusStrip_Status.ShowItemToolTips = True
        Me.StatusStrip_Status.Size = New System.Drawing.Size(1817, 22)
        Me.StatusStrip_Status.TabIndex = 34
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
        'SaveFileDialog_CSV
        '
        Me.SaveFileDialog_CSV.Filter = "CSV-Datei|*.csv"
        '
        'MonthCalendar_Lst
        '
        Me.MonthCalendar_Lst.BackColor = System.Drawing.Color.White
        Me.MonthCalendar_Lst.CalendarDimensions = New System.Drawing.Size(9, 1)
        Me.MonthCalendar_Lst.Dock = System.Windows.Forms.DockStyle.Top
        Me.MonthCalendar_Lst.ForeColor = System.Drawing.Color.Black
        Me.MonthCalendar_Lst.Location = New System.Drawing.Point(0, 74)
        Me.MonthCalendar_Lst.Name = "MonthCalendar_Lst"
        Me.MonthCalendar_Lst.ShowToday = False
        Me.MonthCalendar_Lst.ShowTodayCircle = False
        Me.MonthCalendar_Lst.ShowWeekNumbers = True
        Me.MonthCalendar_Lst.TabIndex = 35
        '
        'dlg_AuswBauleistung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1817, 552)
        Me.Controls.Add(Me.DataGridView_Abschnitte)
        Me.Controls.Add(Me.MonthCalendar_Lst)
        Me.Controls.Add(Me.StatusStrip_Status)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_AuswBauleistung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Auswertung Bauleistungen"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        CType(Me.DataGridView_Abschnitte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_Table.ResumeLayout(False)
        Me.StatusStrip_Status.ResumeLayout(False)
        Me.StatusStrip_Status.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel18 As Panel
    Friend WithEvents Button_Ausw_BauLst As Button
    Friend WithEvents DataGridView_Abschnitte As DataGridView
    Friend WithEvents StatusStrip_Status As StatusStrip
    Friend WithEvents ToolStripProgressBar_Progress As ToolStripProgressBar
    Friend WithEvents Button_BAP As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ImageList_Check As ImageList
    Friend WithEvents ToolStripStatusLabel_CountRows As ToolStripStatusLabel
    Friend WithEvents Button_ExportCSV As Button
    Friend WithEvents ImageList_Menu As ImageList
    Friend WithEvents SaveFileDialog_CSV As SaveFileDialog
    Friend WithEvents Panel5 As Panel
    Friend WithEvents ContextMenuStrip_Table As ContextMenuStrip
    Friend WithEvents VorgangAuswählenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button_Filter As Button
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Button_Close As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents MonthCalendar_Lst As MonthCalendar
    Friend WithEvents ToolStripStatusLabel_FilterBAP As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterFirma As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterVertrag As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterNachtrag As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterMangel As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterRegie As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterLstOhne As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterBHA As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterSchlagwort As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterSort As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_FilterCalendar As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_Progress As ToolStripStatusLabel
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents CheckBox_MarkBAP As CheckBox
    Friend WithEvents CheckBox_MarkMangel As CheckBox
    Friend WithEvents CheckBox_MarkGestLst As CheckBox
    Friend WithEvents CheckBox_FullBAPPath As CheckBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents CheckedListBox_Columns As CheckedListBox
    Friend WithEvents MitNachstehendemEintragZusammenfassenToolStripMenuItem As ToolStripMenuItem

    Friend WithEvents ID As DataGridViewTextBoxColumn

    Friend WithEvents BTBNr As DataGridViewTextBoxColumn

    Friend WithEvents KW As DataGridViewTextBoxColumn

    Friend WithEvents Datum As DataGridViewTextBoxColumn

    Friend WithEvents Firma As DataGridViewTextBoxColumn

    Friend WithEvents Bauleistung As DataGridViewTextBoxColumn

    Friend WithEvents BAPNr As DataGridViewTextBoxColumn

    Friend WithEvents BAPVrg As DataGridViewTextBoxColumn

    Friend WithEvents Vertrag As DataGridViewCheckBoxColumn

    Friend WithEvents Nachtrag As DataGridViewCheckBoxColumn

    Friend WithEvents Regie As DataGridViewCheckBoxColumn

    Friend WithEvents Mangel As DataGridViewCheckBoxColumn

    Friend WithEvents BHANr As DataGridViewTextBoxColumn

    Friend WithEvents BHA As DataGridViewTextBoxColumn

    Friend WithEvents Leistungsfaktor As DataGridViewTextBoxColumn
End Class
