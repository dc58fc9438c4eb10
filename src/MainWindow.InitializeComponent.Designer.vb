Partial Class MainWindow
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl_Menu = New System.Windows.Forms.TabControl()
        Me.TabPage_MenuProject = New System.Windows.Forms.TabPage()
        Me.TabPage_MenuBTB = New System.Windows.Forms.TabPage()
        Me.TabPage_MenuBHA = New System.Windows.Forms.TabPage()
        Me.TabPage_MenuEinstellungen = New System.Windows.Forms.TabPage()
        Me.TabPage_MenuAuswertung = New System.Windows.Forms.TabPage()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button_MenuNeuProject = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button_MenuOpenProject = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button_Menu_Exit = New System.Windows.Forms.Button()
        Me.Button_MenuNeuBTB = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button_MenuÄndernBTB = New System.Windows.Forms.Button()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Button_MenüLöschenBTB = New System.Windows.Forms.Button()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Button_MenuSperrenBTB = New System.Windows.Forms.Button()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Button_MenuDruckenBTB = New System.Windows.Forms.Button()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.Button_MenuImportListFotoBTB = New System.Windows.Forms.Button()
        Me.Button_MenuNeuBHA = New System.Windows.Forms.Button()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Button_MenuÄndernBHA = New System.Windows.Forms.Button()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Button_MenuLöschenBHA = New System.Windows.Forms.Button()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Button_MenuSperrenBHA = New System.Windows.Forms.Button()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Button_MenuDruckenBHA = New System.Windows.Forms.Button()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Button_BHAExportBauSim = New System.Windows.Forms.Button()
        Me.Button_Menu_PropProjekt = New System.Windows.Forms.Button()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Button_Menu_PrpBTB = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button_Menu_PropBAP = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Button_Menu_PropBkp = New System.Windows.Forms.Button()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Button_Menu_PropPrint = New System.Windows.Forms.Button()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Button_MenuRessourcen = New System.Windows.Forms.Button()
        Me.Button_Ausw_BauLst = New System.Windows.Forms.Button()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Button_Ausw_BAP = New System.Windows.Forms.Button()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.ButtonAuswPersonal = New System.Windows.Forms.Button()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Button_AuswGerate = New System.Windows.Forms.Button()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Button_AuswBilder = New System.Windows.Forms.Button()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Button_AuswRemarks = New System.Windows.Forms.Button()
        Me.Button_MenuSoftwareInfo = New System.Windows.Forms.Button()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.Button_MenuEditorBAP = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel_Calender = New System.Windows.Forms.FlowLayoutPanel()
        Me.TabControl_BTB = New System.Windows.Forms.TabControl()
        Me.TabPage_Bautagesberichte = New System.Windows.Forms.TabPage()
        Me.DataGridView_BTB = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioButtonList_BTBFilterAlle = New System.Windows.Forms.RadioButton()
        Me.RadioButtonList_BTBFilterLMonth = New System.Windows.Forms.RadioButton()
        Me.RadioButtonList_BTBFilterLWeek = New System.Windows.Forms.RadioButton()
        Me.Label_ListBTBCountShow = New System.Windows.Forms.Label()
        Me.TabControl_BHA = New System.Windows.Forms.TabControl()
        Me.TabPage_BHAÜbersicht = New System.Windows.Forms.TabPage()
        Me.DataGridView_BHA = New System.Windows.Forms.DataGridView()
        Me.Column13 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Nr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column21 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.GroupBox_BHA_Ansicht = New System.Windows.Forms.GroupBox()
        Me.CheckedListBox_BHATypes = New System.Windows.Forms.CheckedListBox()
        Me.CheckBox_BHALaufende = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BHAAbgeschlossen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BHAUnvollständig = New System.Windows.Forms.CheckBox()
        Me.RadioButton_ListBHA_SortByLfdNr = New System.Windows.Forms.RadioButton()
        Me.RadioButton_ListBHA_SortByDatum = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label_ListBHACountShow = New System.Windows.Forms.Label()
        Me.StatusStrip_MainWindow = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_Main = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar_Main = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_ProjektName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_DBFile = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_Dongle = New System.Windows.Forms.ToolStripStatusLabel()
        Me.OpenFileDialog_DBFile = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialogMDB = New System.Windows.Forms.SaveFileDialog()
        Me.SaveFileDialog_CSV = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ImageList_Menu = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer_Dongle = New System.Windows.Forms.Timer(Me.components)
        Me.Installer11 = New Qualevo.Installer1()
        Me.TabControl_Menu.SuspendLayout()
        Me.TabPage_MenuProject.SuspendLayout()
        Me.TabPage_MenuBTB.SuspendLayout()
        Me.TabPage_MenuBHA.SuspendLayout()
        Me.TabPage_MenuEinstellungen.SuspendLayout()
        Me.TabPage_MenuAuswertung.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl_BTB.SuspendLayout()
        Me.TabPage_Bautagesberichte.SuspendLayout()
        CType(Me.DataGridView_BTB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TabControl_BHA.SuspendLayout()
        Me.TabPage_BHAÜbersicht.SuspendLayout()
        CType(Me.DataGridView_BHA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_BHA_Ansicht.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip_MainWindow.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl_Menu
        '
        Me.TabControl_Menu.Controls.Add(Me.TabPage_MenuProject)
        Me.TabControl_Menu.Controls.Add(Me.TabPage_MenuBTB)
        Me.TabControl_Menu.Controls.Add(Me.TabPage_MenuBHA)
        Me.TabControl_Menu.Controls.Add(Me.TabPage_MenuEinstellungen)
        Me.TabControl_Menu.Controls.Add(Me.TabPage_MenuAuswertung)
        Me.TabControl_Menu.Controls.Add(Me.TabPage1)
        Me.TabControl_Menu.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl_Menu.ImageList = Me.ImageList_Menu
        Me.TabControl_Menu.Location = New System.Drawing.Point(0, 0)
        Me.TabControl_Menu.Name = "TabControl_Menu"
        Me.TabControl_Menu.SelectedIndex = 0
        Me.TabControl_Menu.Size = New System.Drawing.Size(1384, 106)
        Me.TabControl_Menu.TabIndex = 0
        '
        'TabPage_MenuProject
        '
        Me.TabPage_MenuProject.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.TabPage_MenuProject.Controls.Add(Me.Button_Menu_Exit)
        Me.TabPage_MenuProject.Controls.Add(Me.Panel3)
        Me.TabPage_MenuProject.Controls.Add(Me.Button_MenuOpenProject)
        Me.TabPage_MenuProject.Controls.Add(Me.Panel4)
        Me.TabPage_MenuProject.Controls.Add(Me.Button_MenuNeuProject)
        Me.TabPage_MenuProject.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_MenuProject.Name = "TabPage_MenuProject"
        Me.TabPage_MenuProject.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_MenuProject.Size = New System.Drawing.Size(1376, 80)
        Me.TabPage_MenuProject.TabIndex = 0
        Me.TabPage_MenuProject.Text = "Projekt"
        '
        'Button_MenuNeuProject
        '
        Me.Button_MenuNeuProject.BackColor = System.Drawing.Color.White
        Me.Button_MenuNeuProject.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_MenuNeuProject.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_MenuNeuProject.Image = My.Resources.Resources.files_big
        Me.Button_MenuNeuProject.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MenuNeuProject.Location = New System.Drawing.Point(3, 3)
        Me.Button_MenuNeuProject.Name = "Button_MenuNeuProject"
        Me.Button_MenuNeuProject.Size = New System.Drawing.Size(85, 74)
        Me.Button_MenuNeuProject.TabIndex = 1
        Me.Button_MenuNeuProject.Text = "Neu"
        Me.Button_MenuNeuProject.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_MenuNeuProject.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(88, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(10, 74)
        Me.Panel4.TabIndex = 2
        '
        'Button_MenuOpenProject
        '
        Me.Button_MenuOpenProject.BackColor = System.Drawing.Color.White
        Me.Button_MenuOpenProject.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_MenuOpenProject.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_MenuOpenProject.Image = My.Resources.Resources.book_big
        Me.Button_MenuOpenProject.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MenuOpenProject.Location = New System.Drawing.Point(98, 3)
        Me.Button_MenuOpenProject.Name = "Button_MenuOpenProject"
        Me.Button_MenuOpenProject.Size = New System.Drawing.Size(85, 74)
        Me.Button_MenuOpenProject.TabIndex = 3
        Me.Button_MenuOpenProject.Text = "Öffnen"
        Me.Button_MenuOpenProject.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_MenuOpenProject.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(183, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(10, 74)
        Me.Panel3.TabIndex = 4
        '
        'Button_Menu_Exit
        '
        Me.Button_Menu_Exit.BackColor = System.Drawing.Color.White
        Me.Button_Menu_Exit.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Menu_Exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Menu_Exit.Image = My.Resources.Resources.box_arrow_right_big
        Me.Button_Menu_Exit.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Menu_Exit.Location = New System.Drawing.Point(193, 3)
        Me.Button_Menu_Exit.Name = "Button_Menu_Exit"
        Me.Button_Menu_Exit.Size = New System.Drawing.Size(85, 74)
        Me.Button_Menu_Exit.TabIndex = 5
        Me.Button_Menu_Exit.Text = "Beenden"
        Me.Button_Menu_Exit.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Menu_Exit.UseVisualStyleBackColor = False
        '
        'TabPage_MenuBTB
        '
        Me.TabPage_MenuBTB.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.TabPage_MenuBTB.Controls.Add(Me.Button_MenuImportListFotoBTB)
        Me.TabPage_MenuBTB.Controls.Add(Me.Panel25)
        Me.TabPage_MenuBTB.Controls.Add(Me.Button_MenuDruckenBTB)
        Me.TabPage_MenuBTB.Controls.Add(Me.Panel12)
        Me.TabPage_MenuBTB.Controls.Add(Me.Button_MenuSperrenBTB)
        Me.TabPage_MenuBTB.Controls.Add(Me.Panel11)
        Me.TabPage_MenuBTB.Controls.Add(Me.Button_MenüLöschenBTB)
        Me.TabPage_MenuBTB.Controls.Add(Me.Panel10)
        Me.TabPage_MenuBTB.Controls.Add(Me.Button_MenuÄndernBTB)
        Me.TabPage_MenuBTB.Controls.Add(Me.Panel5)
        Me.TabPage_MenuBTB.Controls.Add(Me.Button_MenuNeuBTB)
        Me.TabPage_MenuBTB.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_MenuBTB.Name = "TabPage_MenuBTB"
        Me.TabPage_MenuBTB.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_MenuBTB.Size = New System.Drawing.Size(1376, 80)
        Me.TabPage_MenuBTB.TabIndex = 1
        Me.TabPage_MenuBTB.Text = "Bautagesberichte"
        '
        'Button_MenuNeuBTB
        '
        Me.Button_MenuNeuBTB.BackColor = System.Drawing.Color.White
        Me.Button_MenuNeuBTB.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_MenuNeuBTB.Enabled = False
        Me.Button_MenuNeuBTB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_MenuNeuBTB.Image = My.Resources.Resources.calendar2_event_big
        Me.Button_MenuNeuBTB.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MenuNeuBTB.Location = New System.Drawing.Point(3, 3)
        Me.Button_MenuNeuBTB.Name = "Button_MenuNeuBTB"
        Me.Button_MenuNeuBTB.Size = New System.Drawing.Size(85, 74)
        Me.Button_MenuNeuBTB.TabIndex = 6
        Me.Button_MenuNeuBTB.Text = "Neu"
        Me.Button_MenuNeuBTB.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_MenuNeuBTB.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(88, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(10, 74)
        Me.Panel5.TabIndex = 7
        '
        'Button_MenuÄndernBTB
        '
        Me.Button_MenuÄndernBTB.BackColor = System.Drawing.Color.White
        Me.Button_MenuÄndernBTB.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_MenuÄndernBTB.Enabled = False
        Me.Button_MenuÄndernBTB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_MenuÄndernBTB.Image = My.Resources.Resources.clipboard_big
        Me.Button_MenuÄndernBTB.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MenuÄndernBTB.Location = New System.Drawing.Point(98, 3)
        Me.Button_MenuÄndernBTB.Name = "Button_MenuÄndernBTB"
        Me.Button_MenuÄndernBTB.Size = New System.Drawing.Size(85, 74)
        Me.Button_MenuÄndernBTB.TabIndex = 8
        Me.Button_MenuÄndernBTB.Text = "Ändern"
        Me.Button_MenuÄndernBTB.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_MenuÄndernBTB.UseVisualStyleBackColor = False
        '
        'Panel10
        '
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel10.Location = New System.Drawing.Point(183, 3)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(10, 74)
        Me.Panel10.TabIndex = 9
        '
        'Button_MenüLöschenBTB
        '
        Me.Button_MenüLöschenBTB.BackColor = System.Drawing.Color.White
        Me.Button_MenüLöschenBTB.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_MenüLöschenBTB.Enabled = False
        Me.Button_MenüLöschenBTB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_MenüLöschenBTB.Image = My.Resources.Resources.trash3_big
        Me.Button_MenüLöschenBTB.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MenüLöschenBTB.Location = New System.Drawing.Point(193, 3)
        Me.Button_MenüLöschenBTB.Name = "Button_MenüLöschenBTB"
        Me.Button_MenüLöschenBTB.Size = New System.Drawing.Size(85, 74)
        Me.Button_MenüLöschenBTB.TabIndex = 10
        Me.Button_MenüLöschenBTB.Text = "Löschen"
        Me.Button_MenüLöschenBTB.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_MenüLöschenBTB.UseVisualStyleBackColor = False
        '
        'Panel11
        '
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel11.Location = New System.Drawing.Point(278, 3)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(10, 74)
        Me.Panel11.TabIndex = 11
        '
        'Button_MenuSperrenBTB
        '
        Me.Button_MenuSperrenBTB.BackColor = System.Drawing.Color.White
        Me.Button_MenuSperrenBTB.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_MenuSperrenBTB.Enabled = False
        Me.Button_MenuSperrenBTB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_MenuSperrenBTB.Image = My.Resources.Resources.lock_red
        Me.Button_MenuSperrenBTB.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MenuSperrenBTB.Location = New System.Drawing.Point(288, 3)
        Me.Button_MenuSperrenBTB.Name = "Button_MenuSperrenBTB"
        Me.Button_MenuSperrenBTB.Size = New System.Drawing.Size(85, 74)
        Me.Button_MenuSperrenBTB.TabIndex = 12
        Me.Button_MenuSperrenBTB.Text = "Sperren"
        Me.Button_MenuSperrenBTB.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_MenuSperrenBTB.UseVisualStyleBackColor = False
        '
        'Panel12
        '
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel12.Location = New System.Drawing.Point(373, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(10, 74)
        Me.Panel12.TabIndex = 13
        '
        'Button_MenuDruckenBTB
        '
        Me.Button_MenuDruckenBTB.BackColor = System.Drawing.Color.White
        Me.Button_MenuDruckenBTB.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_MenuDruckenBTB.Enabled = False
        Me.Button_MenuDruckenBTB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_MenuDruckenBTB.Image = My.Resources.Resources.printer_big
        Me.Button_MenuDruckenBTB.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MenuDruckenBTB.Location = New System.Drawing.Point(383, 3)
        Me.Button_MenuDruckenBTB.Name = "Button_MenuDruckenBTB"
        Me.Button_MenuDruckenBTB.Size = New System.Drawing.Size(85, 74)
        Me.Button_MenuDruckenBTB.TabIndex = 14
        Me.Button_MenuDruckenBTB.Text = "Drucken"
        Me.Button_MenuDruckenBTB.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_MenuDruckenBTB.UseVisualStyleBackColor = False
        '
        'Panel25
        '
        Me.Panel25.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel25.Location = New System.Drawing.Point(468, 3)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(10, 74)
        Me.Panel25.TabIndex = 15
        '
        'Button_MenuImportListFotoBTB
        '
        Me.Button_MenuImportListFotoBTB.BackColor = System.Drawing.Color.White
        Me.Button_MenuImportListFotoBTB.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_MenuImportListFotoBTB.Enabled = False
        Me.Button_MenuImportListFotoBTB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_MenuImportListFotoBTB.Image = My.Resources.Resources.images_big1
        Me.Button_MenuImportListFotoBTB.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MenuImportListFotoBTB.Location = New System.Drawing.Point(478, 3)
        Me.Button_MenuImportListFotoBTB.Name = "Button_MenuImportListFotoBTB"
        Me.Button_MenuImportListFotoBTB.Size = New System.Drawing.Size(85, 74)
        Me.Button_MenuImportListFotoBTB.TabIndex = 16
        Me.Button_MenuImportListFotoBTB.Text = "Foto-Stapelimport"
        Me.Button_MenuImportListFotoBTB.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_MenuImportListFotoBTB.UseVisualStyleBackColor = False
        '
        'TabPage_MenuBHA
        '
        Me.TabPage_MenuBHA.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.TabPage_MenuBHA.Controls.Add(Me.Button_BHAExportBauSim)
        Me.TabPage_MenuBHA.Controls.Add(Me.Panel20)
        Me.TabPage_MenuBHA.Controls.Add(Me.Button_MenuDruckenBHA)
        Me.TabPage_MenuBHA.Controls.Add(Me.Panel13)
        Me.TabPage_MenuBHA.Controls.Add(Me.Button_MenuSperrenBHA)
        Me.TabPage_MenuBHA.Controls.Add(Me.Panel14)
        Me.TabPage_MenuBHA.Controls.Add(Me.Button_MenuLöschenBHA)
        Me.TabPage_MenuBHA.Controls.Add(Me.Panel15)
        Me.TabPage_MenuBHA.Controls.Add(Me.Button_MenuÄndernBHA)
        Me.TabPage_MenuBHA.Controls.Add(Me.Panel16)
        Me.TabPage_MenuBHA.Controls.Add(Me.Button_MenuNeuBHA)
        Me.TabPage_MenuBHA.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_MenuBHA.Name = "TabPage_MenuBHA"
        Me.TabPage_MenuBHA.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_MenuBHA.Size = New System.Drawing.Size(1376, 80)
        Me.TabPage_MenuBHA.TabIndex = 2
        Me.TabPage_MenuBHA.Text = "Behinderungen"
        '
        'Button_MenuNeuBHA
        '
        Me.Button_MenuNeuBHA.BackColor = System.Drawing.Color.White
        Me.Button_MenuNeuBHA.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_MenuNeuBHA.Enabled = False
        Me.Button_MenuNeuBHA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_MenuNeuBHA.Image = My.Resources.Resources.exclamation_triangle_yellow
        Me.Button_MenuNeuBHA.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MenuNeuBHA.Location = New System.Drawing.Point(3, 3)
        Me.Button_MenuNeuBHA.Name = "Button_MenuNeuBHA"
        Me.Button_MenuNeuBHA.Size = New System.Drawing.Size(85, 74)
        Me.Button_MenuNeuBHA.TabIndex = 17
        Me.Button_MenuNeuBHA.Text = "Neu"
        Me.Button_MenuNeuBHA.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_MenuNeuBHA.UseVisualStyleBackColor = False
        '
        'Panel16
        '
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel16.Location = New System.Drawing.Point(88, 3)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(10, 74)
        Me.Panel16.TabIndex = 18
        '
        'Button_MenuÄndernBHA
        '
        Me.Button_MenuÄndernBHA.BackColor = System.Drawing.Color.White
        Me.Button_MenuÄndernBHA.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_MenuÄndernBHA.Enabled = False
        Me.Button_MenuÄndernBHA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_MenuÄndernBHA.Image = My.Resources.Resources.clipboard_big
        Me.Button_MenuÄndernBHA.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MenuÄndernBHA.Location = New System.Drawing.Point(98, 3)
        Me.Button_MenuÄndernBHA.Name = "Button_MenuÄndernBHA"
        Me.Button_MenuÄndernBHA.Size = New System.Drawing.Size(85, 74)
        Me.Button_MenuÄndernBHA.TabIndex = 19
        Me.Button_MenuÄndernBHA.Text = "Ändern"
        Me.Button_MenuÄndernBHA.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_MenuÄndernBHA.UseVisualStyleBackColor = False
        '
        'Panel15
        '
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel15.Location = New System.Drawing.Point(183, 3)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(10, 74)
        Me.Panel15.TabIndex = 20
        '
        'Button_MenuLöschenBHA
        '
        Me.Button_MenuLöschenBHA.BackColor = System.Drawing.Color.White
        Me.Button_MenuLöschenBHA.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_MenuLöschenBHA.Enabled = False
        Me.Button_MenuLöschenBHA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_MenuLöschenBHA.Image = My.Resources.Resources.trash3_big
        Me.Button_MenuLöschenBHA.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MenuLöschenBHA.Location = New System.Drawing.Point(193, 3)
        Me.Button_MenuLöschenBHA.Name = "Button_MenuLöschenBHA"
        Me.Button_MenuLöschenBHA.Size = New System.Drawing.Size(85, 74)
        Me.Button_MenuLöschenBHA.TabIndex = 21
        Me.Button_MenuLöschenBHA.Text = "Löschen"
        Me.Button_MenuLöschenBHA.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_MenuLöschenBHA.UseVisualStyleBackColor = False
        '
        'Panel14
        '
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel14.Location = New System.Drawing.Point(278, 3)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(10, 74)
        Me.Panel14.TabIndex = 22
        '
        'Button_MenuSperrenBHA
        '
        Me.Button_MenuSperrenBHA.BackColor = System.Drawing.Color.White
        Me.Button_MenuSperrenBHA.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_MenuSperrenBHA.Enabled = False
        Me.Button_MenuSperrenBHA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_MenuSperrenBHA.Image = My.Resources.Resources.lock_red
        Me.Button_MenuSperrenBHA.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MenuSperrenBHA.Location = New System.Drawing.Point(288, 3)
        Me.Button_MenuSperrenBHA.Name = "Button_MenuSperrenBHA"
        Me.Button_MenuSperrenBHA.Size = New System.Drawing.Size(85, 74)
        Me.Button_MenuSperrenBHA.TabIndex = 23
        Me.Button_MenuSperrenBHA.Text = "Sperren"
        Me.Button_MenuSperrenBHA.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_MenuSperrenBHA.UseVisualStyleBackColor = False
        '
        'Panel13
        '
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel13.Location = New System.Drawing.Point(373, 3)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(10, 74)
        Me.Panel13.TabIndex = 24
        '
        'Button_MenuDruckenBHA
        '
        Me.Button_MenuDruckenBHA.BackColor = System.Drawing.Color.White
        Me.Button_MenuDruckenBHA.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_MenuDruckenBHA.Enabled = False
        Me.Button_MenuDruckenBHA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_MenuDruckenBHA.Image = My.Resources.Resources.printer_big
        Me.Button_MenuDruckenBHA.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MenuDruckenBHA.Location = New System.Drawing.Point(383, 3)
        Me.Button_MenuDruckenBHA.Name = "Button_MenuDruckenBHA"
        Me.Button_MenuDruckenBHA.Size = New System.Drawing.Size(85, 74)
        Me.Button_MenuDruckenBHA.TabIndex = 25
        Me.Button_MenuDruckenBHA.Text = "Drucken"
        Me.Button_MenuDruckenBHA.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_MenuDruckenBHA.UseVisualStyleBackColor = False
        '
        'Panel20
        '
        Me.Panel20.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel20.Location = New System.Drawing.Point(468, 3)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(10, 74)
        Me.Panel20.TabIndex = 26
        '
        'Button_BHAExportBauSim
        '
        Me.Button_BHAExportBauSim.BackColor = System.Drawing.Color.White
        Me.Button_BHAExportBauSim.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_BHAExportBauSim.Enabled = False
        Me.Button_BHAExportBauSim.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_BHAExportBauSim.Image = My.Resources.Resources.filetype_csv_big
        Me.Button_BHAExportBauSim.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_BHAExportBauSim.Location = New System.Drawing.Point(478, 3)
        Me.Button_BHAExportBauSim.Name = "Button_BHAExportBauSim"
        Me.Button_BHAExportBauSim.Size = New System.Drawing.Size(85, 74)
        Me.Button_BHAExportBauSim.TabIndex = 27
        Me.Button_BHAExportBauSim.Text = "BauSIM Export"
        Me.Button_BHAExportBauSim.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_BHAExportBauSim.UseVisualStyleBackColor = False
        Me.Button_BHAExportBauSim.Visible = False
        '
        'TabPage_MenuEinstellungen
        '
        Me.TabPage_MenuEinstellungen.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.TabPage_MenuEinstellungen.Controls.Add(Me.Button_MenuRessourcen)
        Me.TabPage_MenuEinstellungen.Controls.Add(Me.Panel21)
        Me.TabPage_MenuEinstellungen.Controls.Add(Me.Button_Menu_PropPrint)
        Me.TabPage_MenuEinstellungen.Controls.Add(Me.Panel17)
        Me.TabPage_MenuEinstellungen.Controls.Add(Me.Button_Menu_PropBkp)
        Me.TabPage_MenuEinstellungen.Controls.Add(Me.Panel8)
        Me.TabPage_MenuEinstellungen.Controls.Add(Me.Button_Menu_PropBAP)
        Me.TabPage_MenuEinstellungen.Controls.Add(Me.Panel6)
        Me.TabPage_MenuEinstellungen.Controls.Add(Me.Button_Menu_PrpBTB)
        Me.TabPage_MenuEinstellungen.Controls.Add(Me.Panel9)
        Me.TabPage_MenuEinstellungen.Controls.Add(Me.Button_Menu_PropProjekt)
        Me.TabPage_MenuEinstellungen.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_MenuEinstellungen.Name = "TabPage_MenuEinstellungen"
        Me.TabPage_MenuEinstellungen.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_MenuEinstellungen.Size = New System.Drawing.Size(1376, 80)
        Me.TabPage_MenuEinstellungen.TabIndex = 3
        Me.TabPage_MenuEinstellungen.Text = "Einstellungen"
        '
        'Button_Menu_PropProjekt
        '
        Me.Button_Menu_PropProjekt.BackColor = System.Drawing.Color.White
        Me.Button_Menu_PropProjekt.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Menu_PropProjekt.Enabled = False
        Me.Button_Menu_PropProjekt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Menu_PropProjekt.Image = My.Resources.Resources.book_options
        Me.Button_Menu_PropProjekt.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Menu_PropProjekt.Location = New System.Drawing.Point(3, 3)
        Me.Button_Menu_PropProjekt.Name = "Button_Menu_PropProjekt"
        Me.Button_Menu_PropProjekt.Size = New System.Drawing.Size(85, 74)
        Me.Button_Menu_PropProjekt.TabIndex = 28
        Me.Button_Menu_PropProjekt.Text = "Projekt"
        Me.Button_Menu_PropProjekt.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Menu_PropProjekt.UseVisualStyleBackColor = False
        '
        'Panel9
        '
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel9.Location = New System.Drawing.Point(88, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(10, 74)
        Me.Panel9.TabIndex = 29
        '
        'Button_Menu_PrpBTB
        '
        Me.Button_Menu_PrpBTB.BackColor = System.Drawing.Color.White
        Me.Button_Menu_PrpBTB.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Menu_PrpBTB.Enabled = False
        Me.Button_Menu_PrpBTB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Menu_PrpBTB.Image = My.Resources.Resources.card_checklist
        Me.Button_Menu_PrpBTB.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Menu_PrpBTB.Location = New System.Drawing.Point(98, 3)
        Me.Button_Menu_PrpBTB.Name = "Button_Menu_PrpBTB"
        Me.Button_Menu_PrpBTB.Size = New System.Drawing.Size(85, 74)
        Me.Button_Menu_PrpBTB.TabIndex = 30
        Me.Button_Menu_PrpBTB.Text = "Bautagesbericht"
        Me.Button_Menu_PrpBTB.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Menu_PrpBTB.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel6.Location = New System.Drawing.Point(183, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(10, 74)
        Me.Panel6.TabIndex = 31
        '
        'Button_Menu_PropBAP
        '
        Me.Button_Menu_PropBAP.BackColor = System.Drawing.Color.White
        Me.Button_Menu_PropBAP.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Menu_PropBAP.Enabled = False
        Me.Button_Menu_PropBAP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Menu_PropBAP.Image = My.Resources.Resources.bar_chart_steps_big
        Me.Button_Menu_PropBAP.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Menu_PropBAP.Location = New System.Drawing.Point(193, 3)
        Me.Button_Menu_PropBAP.Name = "Button_Menu_PropBAP"
        Me.Button_Menu_PropBAP.Size = New System.Drawing.Size(85, 74)
        Me.Button_Menu_PropBAP.TabIndex = 32
        Me.Button_Menu_PropBAP.Text = "Bauablaufplan"
        Me.Button_Menu_PropBAP.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Menu_PropBAP.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel8.Location = New System.Drawing.Point(278, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(10, 74)
        Me.Panel8.TabIndex = 33
        '
        'Button_Menu_PropBkp
        '
        Me.Button_Menu_PropBkp.BackColor = System.Drawing.Color.White
        Me.Button_Menu_PropBkp.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Menu_PropBkp.Enabled = False
        Me.Button_Menu_PropBkp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Menu_PropBkp.Image = My.Resources.Resources.floppy_big
        Me.Button_Menu_PropBkp.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Menu_PropBkp.Location = New System.Drawing.Point(288, 3)
        Me.Button_Menu_PropBkp.Name = "Button_Menu_PropBkp"
        Me.Button_Menu_PropBkp.Size = New System.Drawing.Size(85, 74)
        Me.Button_Menu_PropBkp.TabIndex = 34
        Me.Button_Menu_PropBkp.Text = "Sicherung"
        Me.Button_Menu_PropBkp.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Menu_PropBkp.UseVisualStyleBackColor = False
        '
        'Panel17
        '
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel17.Location = New System.Drawing.Point(373, 3)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(10, 74)
        Me.Panel17.TabIndex = 35
        '
        'Button_Menu_PropPrint
        '
        Me.Button_Menu_PropPrint.BackColor = System.Drawing.Color.White
        Me.Button_Menu_PropPrint.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Menu_PropPrint.Enabled = False
        Me.Button_Menu_PropPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Menu_PropPrint.Image = My.Resources.Resources.printer_big
        Me.Button_Menu_PropPrint.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Menu_PropPrint.Location = New System.Drawing.Point(383, 3)
        Me.Button_Menu_PropPrint.Name = "Button_Menu_PropPrint"
        Me.Button_Menu_PropPrint.Size = New System.Drawing.Size(85, 74)
        Me.Button_Menu_PropPrint.TabIndex = 36
        Me.Button_Menu_PropPrint.Text = "Druck"
        Me.Button_Menu_PropPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Menu_PropPrint.UseVisualStyleBackColor = False
        '
        'Panel21
        '
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel21.Location = New System.Drawing.Point(468, 3)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(10, 74)
        Me.Panel21.TabIndex = 37
        '
        'Button_MenuRessourcen
        '
        Me.Button_MenuRessourcen.BackColor = System.Drawing.Color.White
        Me.Button_MenuRessourcen.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_MenuRessourcen.Enabled = False
        Me.Button_MenuRessourcen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_MenuRessourcen.Image = My.Resources.Resources.Ressourcen_options
        Me.Button_MenuRessourcen.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MenuRessourcen.Location = New System.Drawing.Point(478, 3)
        Me.Button_MenuRessourcen.Name = "Button_MenuRessourcen"
        Me.Button_MenuRessourcen.Size = New System.Drawing.Size(85, 74)
        Me.Button_MenuRessourcen.TabIndex = 38
        Me.Button_MenuRessourcen.Text = "Ressourcen"
        Me.Button_MenuRessourcen.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_MenuRessourcen.UseVisualStyleBackColor = False
        '
        'TabPage_MenuAuswertung
        '
        Me.TabPage_MenuAuswertung.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.TabPage_MenuAuswertung.Controls.Add(Me.Button_AuswRemarks)
        Me.TabPage_MenuAuswertung.Controls.Add(Me.Panel24)
        Me.TabPage_MenuAuswertung.Controls.Add(Me.Button_AuswBilder)
        Me.TabPage_MenuAuswertung.Controls.Add(Me.Panel22)
        Me.TabPage_MenuAuswertung.Controls.Add(Me.Button_AuswGerate)
        Me.TabPage_MenuAuswertung.Controls.Add(Me.Panel19)
        Me.TabPage_MenuAuswertung.Controls.Add(Me.ButtonAuswPersonal)
        Me.TabPage_MenuAuswertung.Controls.Add(Me.Panel23)
        Me.TabPage_MenuAuswertung.Controls.Add(Me.Button_Ausw_BAP)
        Me.TabPage_MenuAuswertung.Controls.Add(Me.Panel18)
        Me.TabPage_MenuAuswertung.Controls.Add(Me.Button_Ausw_BauLst)
        Me.TabPage_MenuAuswertung.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_MenuAuswertung.Name = "TabPage_MenuAuswertung"
        Me.TabPage_MenuAuswertung.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_MenuAuswertung.Size = New System.Drawing.Size(1376, 80)
        Me.TabPage_MenuAuswertung.TabIndex = 4
        Me.TabPage_MenuAuswertung.Text = "Auswertung"
        '
        'Button_Ausw_BauLst
        '
        Me.Button_Ausw_BauLst.BackColor = System.Drawing.Color.White
        Me.Button_Ausw_BauLst.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Ausw_BauLst.Enabled = False
        Me.Button_Ausw_BauLst.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Ausw_BauLst.Image = My.Resources.Resources.building
        Me.Button_Ausw_BauLst.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Ausw_BauLst.Location = New System.Drawing.Point(3, 3)
        Me.Button_Ausw_BauLst.Name = "Button_Ausw_BauLst"
        Me.Button_Ausw_BauLst.Size = New System.Drawing.Size(85, 74)
        Me.Button_Ausw_BauLst.TabIndex = 39
        Me.Button_Ausw_BauLst.Text = "Bauleistung"
        Me.Button_Ausw_BauLst.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Ausw_BauLst.UseVisualStyleBackColor = False
        '
        'Panel18
        '
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel18.Location = New System.Drawing.Point(88, 3)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(10, 74)
        Me.Panel18.TabIndex = 40
        '
        'Button_Ausw_BAP
        '
        Me.Button_Ausw_BAP.BackColor = System.Drawing.Color.White
        Me.Button_Ausw_BAP.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Ausw_BAP.Enabled = False
        Me.Button_Ausw_BAP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Ausw_BAP.Image = My.Resources.Resources.diagram_3_big
        Me.Button_Ausw_BAP.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Ausw_BAP.Location = New System.Drawing.Point(98, 3)
        Me.Button_Ausw_BAP.Name = "Button_Ausw_BAP"
        Me.Button_Ausw_BAP.Size = New System.Drawing.Size(85, 74)
        Me.Button_Ausw_BAP.TabIndex = 41
        Me.Button_Ausw_BAP.Text = "Bauablaufplan"
        Me.Button_Ausw_BAP.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Ausw_BAP.UseVisualStyleBackColor = False
        '
        'Panel23
        '
        Me.Panel23.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel23.Location = New System.Drawing.Point(183, 3)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(10, 74)
        Me.Panel23.TabIndex = 42
        '
        'ButtonAuswPersonal
        '
        Me.ButtonAuswPersonal.BackColor = System.Drawing.Color.White
        Me.ButtonAuswPersonal.Dock = System.Windows.Forms.DockStyle.Left
        Me.ButtonAuswPersonal.Enabled = False
        Me.ButtonAuswPersonal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAuswPersonal.Image = My.Resources.Resources.people_big
        Me.ButtonAuswPersonal.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonAuswPersonal.Location = New System.Drawing.Point(193, 3)
        Me.ButtonAuswPersonal.Name = "ButtonAuswPersonal"
        Me.ButtonAuswPersonal.Size = New System.Drawing.Size(85, 74)
        Me.ButtonAuswPersonal.TabIndex = 43
        Me.ButtonAuswPersonal.Text = "Personal"
        Me.ButtonAuswPersonal.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.ButtonAuswPersonal.UseVisualStyleBackColor = False
        '
        'Panel19
        '
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel19.Location = New System.Drawing.Point(278, 3)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(10, 74)
        Me.Panel19.TabIndex = 44
        '
        'Button_AuswGerate
        '
        Me.Button_AuswGerate.BackColor = System.Drawing.Color.White
        Me.Button_AuswGerate.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_AuswGerate.Enabled = False
        Me.Button_AuswGerate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_AuswGerate.Image = My.Resources.Resources.Trucks
        Me.Button_AuswGerate.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_AuswGerate.Location = New System.Drawing.Point(288, 3)
        Me.Button_AuswGerate.Name = "Button_AuswGerate"
        Me.Button_AuswGerate.Size = New System.Drawing.Size(85, 74)
        Me.Button_AuswGerate.TabIndex = 45
        Me.Button_AuswGerate.Text = "Geräte"
        Me.Button_AuswGerate.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_AuswGerate.UseVisualStyleBackColor = False
        '
        'Panel22
        '
        Me.Panel22.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel22.Location = New System.Drawing.Point(373, 3)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(10, 74)
        Me.Panel22.TabIndex = 46
        '
        'Button_AuswBilder
        '
        Me.Button_AuswBilder.BackColor = System.Drawing.Color.White
        Me.Button_AuswBilder.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_AuswBilder.Enabled = False
        Me.Button_AuswBilder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_AuswBilder.Image = My.Resources.Resources.card_image_big
        Me.Button_AuswBilder.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_AuswBilder.Location = New System.Drawing.Point(383, 3)
        Me.Button_AuswBilder.Name = "Button_AuswBilder"
        Me.Button_AuswBilder.Size = New System.Drawing.Size(85, 74)
        Me.Button_AuswBilder.TabIndex = 47
        Me.Button_AuswBilder.Text = "Bilder"
        Me.Button_AuswBilder.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_AuswBilder.UseVisualStyleBackColor = False
        '
        'Panel24
        '
        Me.Panel24.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel24.Location = New System.Drawing.Point(468, 3)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(10, 74)
        Me.Panel24.TabIndex = 48
        '
        'Button_AuswRemarks
        '
        Me.Button_AuswRemarks.BackColor = System.Drawing.Color.White
        Me.Button_AuswRemarks.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_AuswRemarks.Enabled = False
        Me.Button_AuswRemarks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_AuswRemarks.Image = My.Resources.Resources.chat_square_text
        Me.Button_AuswRemarks.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_AuswRemarks.Location = New System.Drawing.Point(478, 3)
        Me.Button_AuswRemarks.Name = "Button_AuswRemarks"
        Me.Button_AuswRemarks.Size = New System.Drawing.Size(85, 74)
        Me.Button_AuswRemarks.TabIndex = 49
        Me.Button_AuswRemarks.Text = "Einträge"
        Me.Button_AuswRemarks.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_AuswRemarks.UseVisualStyleBackColor = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.Button_MenuEditorBAP)
        Me.TabPage1.Controls.Add(Me.Panel26)
        Me.TabPage1.Controls.Add(Me.Button_MenuSoftwareInfo)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1376, 80)
        Me.TabPage1.TabIndex = 5
        Me.TabPage1.Text = "Info"
        '
        'Button_MenuSoftwareInfo
        '
        Me.Button_MenuSoftwareInfo.BackColor = System.Drawing.Color.White
        Me.Button_MenuSoftwareInfo.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_MenuSoftwareInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_MenuSoftwareInfo.Image = My.Resources.Resources.question_lg_red
        Me.Button_MenuSoftwareInfo.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MenuSoftwareInfo.Location = New System.Drawing.Point(3, 3)
        Me.Button_MenuSoftwareInfo.Name = "Button_MenuSoftwareInfo"
        Me.Button_MenuSoftwareInfo.Size = New System.Drawing.Size(85, 74)
        Me.Button_MenuSoftwareInfo.TabIndex = 50
        Me.Button_MenuSoftwareInfo.Text = "Software-Info"
        Me.Button_MenuSoftwareInfo.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_MenuSoftwareInfo.UseVisualStyleBackColor = False
        '
        'Panel26
        '
        Me.Panel26.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel26.Location = New System.Drawing.Point(88, 3)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(10, 74)
        Me.Panel26.TabIndex = 51
        '
        'Button_MenuEditorBAP
        '
        Me.Button_MenuEditorBAP.BackColor = System.Drawing.Color.White
        Me.Button_MenuEditorBAP.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_MenuEditorBAP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_MenuEditorBAP.Image = My.Resources.Resources.bar_chart_steps_green_big
        Me.Button_MenuEditorBAP.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MenuEditorBAP.Location = New System.Drawing.Point(98, 3)
        Me.Button_MenuEditorBAP.Name = "Button_MenuEditorBAP"
        Me.Button_MenuEditorBAP.Size = New System.Drawing.Size(85, 74)
        Me.Button_MenuEditorBAP.TabIndex = 52
        Me.Button_MenuEditorBAP.Text = "BAP-Editor"
        Me.Button_MenuEditorBAP.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_MenuEditorBAP.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel_Calender
        '
        Me.FlowLayoutPanel_Calender.AutoScroll = True
        Me.FlowLayoutPanel_Calender.BackColor = System.Drawing.Color.White
        Me.FlowLayoutPanel_Calender.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanel_Calender.Location = New System.Drawing.Point(0, 106)
        Me.FlowLayoutPanel_Calender.Name = "FlowLayoutPanel_Calender"
        Me.FlowLayoutPanel_Calender.Size = New System.Drawing.Size(1384, 262)
        Me.FlowLayoutPanel_Calender.TabIndex = 1
        Me.FlowLayoutPanel_Calender.WrapContents = False
        '
        'TabControl_BTB
        '
        Me.TabControl_BTB.Controls.Add(Me.TabPage_Bautagesberichte)
        Me.TabControl_BTB.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl_BTB.Location = New System.Drawing.Point(0, 368)
        Me.TabControl_BTB.Name = "TabControl_BTB"
        Me.TabControl_BTB.SelectedIndex = 0
        Me.TabControl_BTB.Size = New System.Drawing.Size(600, 411)
        Me.TabControl_BTB.TabIndex = 2
        '
        'TabPage_Bautagesberichte
        '
        Me.TabPage_Bautagesberichte.Controls.Add(Me.DataGridView_BTB)
        Me.TabPage_Bautagesberichte.Controls.Add(Me.Panel1)
        Me.TabPage_Bautagesberichte.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Bautagesberichte.Name = "TabPage_Bautagesberichte"
        Me.TabPage_Bautagesberichte.Size = New System.Drawing.Size(592, 385)
        Me.TabPage_Bautagesberichte.TabIndex = 0
        Me.TabPage_Bautagesberichte.Text = "Bautagesberichte"
        Me.TabPage_Bautagesberichte.UseVisualStyleBackColor = True
        '
        'DataGridView_BTB
        '
        Me.DataGridView_BTB.AllowUserToAddRows = False
        Me.DataGridView_BTB.AllowUserToDeleteRows = False
        Me.DataGridView_BTB.AllowUserToResizeRows = False
        Me.DataGridView_BTB.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_BTB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_BTB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column12, Me.Column11, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column22, Me.DataGridViewImageColumn6})
        Me.DataGridView_BTB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_BTB.Location = New System.Drawing.Point(0, 28)
        Me.DataGridView_BTB.MultiSelect = False
        Me.DataGridView_BTB.Name = "DataGridView_BTB"
        Me.DataGridView_BTB.ReadOnly = True
        Me.DataGridView_BTB.RowHeadersVisible = False
        Me.DataGridView_BTB.RowTemplate.Height = 32
        Me.DataGridView_BTB.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_BTB.Size = New System.Drawing.Size(592, 357)
        Me.DataGridView_BTB.TabIndex = 1
        '
        'Column1
        '
        Me.Column1.HeaderText = ""
        Me.Column1.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.Width = 30
        '
        'Column2
        '
        Me.Column2.HeaderText = "Nr."
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 40
        '
        'Column12
        '
        Me.Column12.HeaderText = "Datum"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column12.Width = 100
        '
        'Column11
        '
        Me.Column11.HeaderText = ""
        Me.Column11.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column11.Width = 30
        '
        'Column3
        '
        Me.Column3.HeaderText = "Betriebszeit"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 80
        '
        'Column4
        '
        Me.Column4.HeaderText = "Pers."
        Me.Column4.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.Width = 38
        '
        'Column5
        '
        Me.Column5.HeaderText = "Geräte"
        Me.Column5.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.Width = 45
        '
        'Column6
        '
        Me.Column6.HeaderText = "Leist."
        Me.Column6.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column6.Width = 38
        '
        'Column7
        '
        Me.Column7.HeaderText = "Stör."
        Me.Column7.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column7.Width = 38
        '
        'Column8
        '
        Me.Column8.HeaderText = "Bem."
        Me.Column8.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column8.Width = 38
        '
        'Column9
        '
        Me.Column9.HeaderText = "Intern"
        Me.Column9.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column9.Width = 38
        '
        'Column10
        '
        Me.Column10.HeaderText = "Fotos"
        Me.Column10.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column10.Width = 38
        '
        'Column22
        '
        Me.Column22.HeaderText = "Druck"
        Me.Column22.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Column22.Name = "Column22"
        Me.Column22.ReadOnly = True
        Me.Column22.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column22.Width = 38
        '
        'DataGridViewImageColumn6
        '
        Me.DataGridViewImageColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewImageColumn6.HeaderText = ""
        Me.DataGridViewImageColumn6.Name = "DataGridViewImageColumn6"
        Me.DataGridViewImageColumn6.ReadOnly = True
        Me.DataGridViewImageColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label_ListBTBCountShow)
        Me.Panel1.Controls.Add(Me.RadioButtonList_BTBFilterLWeek)
        Me.Panel1.Controls.Add(Me.RadioButtonList_BTBFilterLMonth)
        Me.Panel1.Controls.Add(Me.RadioButtonList_BTBFilterAlle)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(592, 28)
        Me.Panel1.TabIndex = 0
        '
        'RadioButtonList_BTBFilterAlle
        '
        Me.RadioButtonList_BTBFilterAlle.AutoSize = True
        Me.RadioButtonList_BTBFilterAlle.Checked = True
        Me.RadioButtonList_BTBFilterAlle.Location = New System.Drawing.Point(6, 5)
        Me.RadioButtonList_BTBFilterAlle.Name = "RadioButtonList_BTBFilterAlle"
        Me.RadioButtonList_BTBFilterAlle.Size = New System.Drawing.Size(42, 17)
        Me.RadioButtonList_BTBFilterAlle.TabIndex = 0
        Me.RadioButtonList_BTBFilterAlle.TabStop = True
        Me.RadioButtonList_BTBFilterAlle.Text = "Alle"
        Me.RadioButtonList_BTBFilterAlle.UseVisualStyleBackColor = True
        '
        'RadioButtonList_BTBFilterLMonth
        '
        Me.RadioButtonList_BTBFilterLMonth.AutoSize = True
        Me.RadioButtonList_BTBFilterLMonth.Location = New System.Drawing.Point(60, 5)
        Me.RadioButtonList_BTBFilterLMonth.Name = "RadioButtonList_BTBFilterLMonth"
        Me.RadioButtonList_BTBFilterLMonth.Size = New System.Drawing.Size(90, 17)
        Me.RadioButtonList_BTBFilterLMonth.TabIndex = 1
        Me.RadioButtonList_BTBFilterLMonth.Text = "letzter Monat"
        Me.RadioButtonList_BTBFilterLMonth.UseVisualStyleBackColor = True
        '
        'RadioButtonList_BTBFilterLWeek
        '
        Me.RadioButtonList_BTBFilterLWeek.AutoSize = True
        Me.RadioButtonList_BTBFilterLWeek.Location = New System.Drawing.Point(160, 5)
        Me.RadioButtonList_BTBFilterLWeek.Name = "RadioButtonList_BTBFilterLWeek"
        Me.RadioButtonList_BTBFilterLWeek.Size = New System.Drawing.Size(90, 17)
        Me.RadioButtonList_BTBFilterLWeek.TabIndex = 2
        Me.RadioButtonList_BTBFilterLWeek.Text = "letzte Woche"
        Me.RadioButtonList_BTBFilterLWeek.UseVisualStyleBackColor = True
        '
        'Label_ListBTBCountShow
        '
        Me.Label_ListBTBCountShow.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label_ListBTBCountShow.Location = New System.Drawing.Point(342, 0)
        Me.Label_ListBTBCountShow.Name = "Label_ListBTBCountShow"
        Me.Label_ListBTBCountShow.Size = New System.Drawing.Size(250, 28)
        Me.Label_ListBTBCountShow.TabIndex = 3
        Me.Label_ListBTBCountShow.Text = "0 / 0 Bautagesberichten"
        Me.Label_ListBTBCountShow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabControl_BHA
        '
        Me.TabControl_BHA.Controls.Add(Me.TabPage_BHAÜbersicht)
        Me.TabControl_BHA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_BHA.Location = New System.Drawing.Point(600, 368)
        Me.TabControl_BHA.Name = "TabControl_BHA"
        Me.TabControl_BHA.SelectedIndex = 0
        Me.TabControl_BHA.Size = New System.Drawing.Size(784, 411)
        Me.TabControl_BHA.TabIndex = 3
        '
        'TabPage_BHAÜbersicht
        '
        Me.TabPage_BHAÜbersicht.Controls.Add(Me.DataGridView_BHA)
        Me.TabPage_BHAÜbersicht.Controls.Add(Me.Panel2)
        Me.TabPage_BHAÜbersicht.Controls.Add(Me.GroupBox_BHA_Ansicht)
        Me.TabPage_BHAÜbersicht.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_BHAÜbersicht.Name = "TabPage_BHAÜbersicht"
        Me.TabPage_BHAÜbersicht.Size = New System.Drawing.Size(776, 385)
        Me.TabPage_BHAÜbersicht.TabIndex = 0
        Me.TabPage_BHAÜbersicht.Text = "Störungen und Behinderungen"
        Me.TabPage_BHAÜbersicht.UseVisualStyleBackColor = True
        '
        'DataGridView_BHA
        '
        Me.DataGridView_BHA.AllowUserToAddRows = False
        Me.DataGridView_BHA.AllowUserToDeleteRows = False
        Me.DataGridView_BHA.AllowUserToResizeRows = False
        Me.DataGridView_BHA.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_BHA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_BHA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column13, Me.Column14, Me.Nr, Me.Column15, Me.Column16, Me.Column17, Me.Column18, Me.Column19, Me.Column20, Me.Column21, Me.Column23})
        Me.DataGridView_BHA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_BHA.Location = New System.Drawing.Point(0, 100)
        Me.DataGridView_BHA.MultiSelect = False
        Me.DataGridView_BHA.Name = "DataGridView_BHA"
        Me.DataGridView_BHA.ReadOnly = True
        Me.DataGridView_BHA.RowHeadersVisible = False
        Me.DataGridView_BHA.RowTemplate.Height = 32
        Me.DataGridView_BHA.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_BHA.Size = New System.Drawing.Size(776, 261)
        Me.DataGridView_BHA.TabIndex = 2
        '
        'Column13
        '
        Me.Column13.HeaderText = ""
        Me.Column13.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column13.Width = 30
        '
        'Column14
        '
        Me.Column14.HeaderText = ""
        Me.Column14.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column14.Width = 30
        '
        'Nr
        '
        Me.Nr.HeaderText = "Nr."
        Me.Nr.Name = "Nr"
        Me.Nr.ReadOnly = True
        Me.Nr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Nr.Width = 90
        '
        'Column15
        '
        Me.Column15.HeaderText = "Zeitraum"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column15.Width = 170
        '
        'Column16
        '
        Me.Column16.HeaderText = "Bezeichnung"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column16.Width = 170
        '
        'Column17
        '
        Me.Column17.HeaderText = "Ursache"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column17.Width = 75
        '
        'Column18
        '
        Me.Column18.HeaderText = "Pers."
        Me.Column18.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        Me.Column18.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column18.Width = 38
        '
        'Column19
        '
        Me.Column19.HeaderText = "Geräte"
        Me.Column19.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        Me.Column19.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column19.Width = 45
        '
        'Column20
        '
        Me.Column20.HeaderText = "Leist."
        Me.Column20.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Column20.Name = "Column20"
        Me.Column20.ReadOnly = True
        Me.Column20.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column20.Width = 38
        '
        'Column21
        '
        Me.Column21.HeaderText = "BAP"
        Me.Column21.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Column21.Name = "Column21"
        Me.Column21.ReadOnly = True
        Me.Column21.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column21.Width = 38
        '
        'Column23
        '
        Me.Column23.HeaderText = "Druck"
        Me.Column23.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = True
        Me.Column23.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column23.Width = 38
        '
        'GroupBox_BHA_Ansicht
        '
        Me.GroupBox_BHA_Ansicht.Controls.Add(Me.RadioButton_ListBHA_SortByDatum)
        Me.GroupBox_BHA_Ansicht.Controls.Add(Me.RadioButton_ListBHA_SortByLfdNr)
        Me.GroupBox_BHA_Ansicht.Controls.Add(Me.CheckBox_BHAUnvollständig)
        Me.GroupBox_BHA_Ansicht.Controls.Add(Me.CheckBox_BHAAbgeschlossen)
        Me.GroupBox_BHA_Ansicht.Controls.Add(Me.CheckBox_BHALaufende)
        Me.GroupBox_BHA_Ansicht.Controls.Add(Me.CheckedListBox_BHATypes)
        Me.GroupBox_BHA_Ansicht.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox_BHA_Ansicht.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox_BHA_Ansicht.Name = "GroupBox_BHA_Ansicht"
        Me.GroupBox_BHA_Ansicht.Size = New System.Drawing.Size(776, 100)
        Me.GroupBox_BHA_Ansicht.TabIndex = 0
        Me.GroupBox_BHA_Ansicht.TabStop = False
        Me.GroupBox_BHA_Ansicht.Text = "Ansicht"
        '
        'CheckedListBox_BHATypes
        '
        Me.CheckedListBox_BHATypes.CheckOnClick = True
        Me.CheckedListBox_BHATypes.FormattingEnabled = True
        Me.CheckedListBox_BHATypes.Location = New System.Drawing.Point(6, 19)
        Me.CheckedListBox_BHATypes.Name = "CheckedListBox_BHATypes"
        Me.CheckedListBox_BHATypes.Size = New System.Drawing.Size(200, 72)
        Me.CheckedListBox_BHATypes.TabIndex = 0
        '
        'CheckBox_BHALaufende
        '
        Me.CheckBox_BHALaufende.AutoSize = True
        Me.CheckBox_BHALaufende.Checked = True
        Me.CheckBox_BHALaufende.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_BHALaufende.Location = New System.Drawing.Point(220, 19)
        Me.CheckBox_BHALaufende.Name = "CheckBox_BHALaufende"
        Me.CheckBox_BHALaufende.Size = New System.Drawing.Size(70, 17)
        Me.CheckBox_BHALaufende.TabIndex = 1
        Me.CheckBox_BHALaufende.Text = "Laufende"
        Me.CheckBox_BHALaufende.UseVisualStyleBackColor = True
        '
        'CheckBox_BHAAbgeschlossen
        '
        Me.CheckBox_BHAAbgeschlossen.AutoSize = True
        Me.CheckBox_BHAAbgeschlossen.Checked = True
        Me.CheckBox_BHAAbgeschlossen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_BHAAbgeschlossen.Location = New System.Drawing.Point(220, 44)
        Me.CheckBox_BHAAbgeschlossen.Name = "CheckBox_BHAAbgeschlossen"
        Me.CheckBox_BHAAbgeschlossen.Size = New System.Drawing.Size(100, 17)
        Me.CheckBox_BHAAbgeschlossen.TabIndex = 2
        Me.CheckBox_BHAAbgeschlossen.Text = "Abgeschlossene"
        Me.CheckBox_BHAAbgeschlossen.UseVisualStyleBackColor = True
        '
        'CheckBox_BHAUnvollständig
        '
        Me.CheckBox_BHAUnvollständig.AutoSize = True
        Me.CheckBox_BHAUnvollständig.Checked = True
        Me.CheckBox_BHAUnvollständig.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_BHAUnvollständig.Location = New System.Drawing.Point(220, 69)
        Me.CheckBox_BHAUnvollständig.Name = "CheckBox_BHAUnvollständig"
        Me.CheckBox_BHAUnvollständig.Size = New System.Drawing.Size(90, 17)
        Me.CheckBox_BHAUnvollständig.TabIndex = 3
        Me.CheckBox_BHAUnvollständig.Text = "Unvollständig"
        Me.CheckBox_BHAUnvollständig.UseVisualStyleBackColor = True
        '
        'RadioButton_ListBHA_SortByLfdNr
        '
        Me.RadioButton_ListBHA_SortByLfdNr.AutoSize = True
        Me.RadioButton_ListBHA_SortByLfdNr.Checked = True
        Me.RadioButton_ListBHA_SortByLfdNr.Location = New System.Drawing.Point(350, 19)
        Me.RadioButton_ListBHA_SortByLfdNr.Name = "RadioButton_ListBHA_SortByLfdNr"
        Me.RadioButton_ListBHA_SortByLfdNr.Size = New System.Drawing.Size(140, 17)
        Me.RadioButton_ListBHA_SortByLfdNr.TabIndex = 4
        Me.RadioButton_ListBHA_SortByLfdNr.TabStop = True
        Me.RadioButton_ListBHA_SortByLfdNr.Text = "Sortieren nach Lfd. Nr."
        Me.RadioButton_ListBHA_SortByLfdNr.UseVisualStyleBackColor = True
        '
        'RadioButton_ListBHA_SortByDatum
        '
        Me.RadioButton_ListBHA_SortByDatum.AutoSize = True
        Me.RadioButton_ListBHA_SortByDatum.Location = New System.Drawing.Point(350, 44)
        Me.RadioButton_ListBHA_SortByDatum.Name = "RadioButton_ListBHA_SortByDatum"
        Me.RadioButton_ListBHA_SortByDatum.Size = New System.Drawing.Size(130, 17)
        Me.RadioButton_ListBHA_SortByDatum.TabIndex = 5
        Me.RadioButton_ListBHA_SortByDatum.Text = "Sortieren nach Datum"
        Me.RadioButton_ListBHA_SortByDatum.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label_ListBHACountShow)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 361)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(776, 24)
        Me.Panel2.TabIndex = 1
        '
        'Label_ListBHACountShow
        '
        Me.Label_ListBHACountShow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_ListBHACountShow.Location = New System.Drawing.Point(0, 0)
        Me.Label_ListBHACountShow.Name = "Label_ListBHACountShow"
        Me.Label_ListBHACountShow.Size = New System.Drawing.Size(776, 24)
        Me.Label_ListBHACountShow.TabIndex = 0
        Me.Label_ListBHACountShow.Text = "0 / 0 Störungen"
        Me.Label_ListBHACountShow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatusStrip_MainWindow
        '
        Me.StatusStrip_MainWindow.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_Main, Me.ToolStripProgressBar_Main, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel_ProjektName, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel_DBFile, Me.ToolStripStatusLabel_Dongle})
        Me.StatusStrip_MainWindow.Location = New System.Drawing.Point(0, 779)
        Me.StatusStrip_MainWindow.Name = "StatusStrip_MainWindow"
        Me.StatusStrip_MainWindow.ShowItemToolTips = True
        Me.StatusStrip_MainWindow.Size = New System.Drawing.Size(1384, 22)
        Me.StatusStrip_MainWindow.TabIndex = 4
        Me.StatusStrip_MainWindow.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel_Main
        '
        Me.ToolStripStatusLabel_Main.Image = My.Resources.Resources.hourglass_bottom
        Me.ToolStripStatusLabel_Main.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel_Main.Name = "ToolStripStatusLabel_Main"
        Me.ToolStripStatusLabel_Main.Size = New System.Drawing.Size(62, 17)
        Me.ToolStripStatusLabel_Main.Text = "Bereit..."
        '
        'ToolStripProgressBar_Main
        '
        Me.ToolStripProgressBar_Main.Name = "ToolStripProgressBar_Main"
        Me.ToolStripProgressBar_Main.Size = New System.Drawing.Size(150, 16)
        Me.ToolStripProgressBar_Main.Step = 1
        Me.ToolStripProgressBar_Main.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(1000, 17)
        Me.ToolStripStatusLabel2.Spring = True
        '
        'ToolStripStatusLabel_ProjektName
        '
        Me.ToolStripStatusLabel_ProjektName.Name = "ToolStripStatusLabel_ProjektName"
        Me.ToolStripStatusLabel_ProjektName.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel1.Text = "|"
        '
        'ToolStripStatusLabel_DBFile
        '
        Me.ToolStripStatusLabel_DBFile.Name = "ToolStripStatusLabel_DBFile"
        Me.ToolStripStatusLabel_DBFile.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel_Dongle
        '
        Me.ToolStripStatusLabel_Dongle.Image = My.Resources.Resources.usb_drive
        Me.ToolStripStatusLabel_Dongle.Name = "ToolStripStatusLabel_Dongle"
        Me.ToolStripStatusLabel_Dongle.Size = New System.Drawing.Size(16, 17)
        '
        'OpenFileDialog_DBFile
        '
        Me.OpenFileDialog_DBFile.Filter = "Qualevo-Projekt (*.mdb;*.accdb)|*.mdb;*.accdb"
        Me.OpenFileDialog_DBFile.Title = "Projekt öffnen"
        '
        'SaveFileDialogMDB
        '
        Me.SaveFileDialogMDB.DefaultExt = "mdb"
        Me.SaveFileDialogMDB.Filter = "Qualevo-Projekt (*.mdb;*.accdb)|*.mdb;*.accdb"
        Me.SaveFileDialogMDB.Title = "Neues Projekt anlegen"
        '
        'SaveFileDialog_CSV
        '
        Me.SaveFileDialog_CSV.DefaultExt = "csv"
        Me.SaveFileDialog_CSV.Filter = "CSV-Datei (*.csv)|*.csv"
        Me.SaveFileDialog_CSV.Title = "Störungen exportieren"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ImageList_Menu
        '
        Me.ImageList_Menu.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList_Menu.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList_Menu.TransparentColor = System.Drawing.Color.Transparent
        '
        'Timer_Dongle
        '
        Me.Timer_Dongle.Interval = 60000
        '
        'MainWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1384, 801)
        Me.Controls.Add(Me.TabControl_BHA)
        Me.Controls.Add(Me.TabControl_BTB)
        Me.Controls.Add(Me.FlowLayoutPanel_Calender)
        Me.Controls.Add(Me.TabControl_Menu)
        Me.Controls.Add(Me.StatusStrip_MainWindow)
        Me.Icon = My.Resources.Resources.logo_md
        Me.Name = "MainWindow"
        Me.Text = "Qualevo"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabControl_Menu.ResumeLayout(False)
        Me.TabPage_MenuProject.ResumeLayout(False)
        Me.TabPage_MenuBTB.ResumeLayout(False)
        Me.TabPage_MenuBHA.ResumeLayout(False)
        Me.TabPage_MenuEinstellungen.ResumeLayout(False)
        Me.TabPage_MenuAuswertung.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl_BTB.ResumeLayout(False)
        Me.TabPage_Bautagesberichte.ResumeLayout(False)
        CType(Me.DataGridView_BTB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl_BHA.ResumeLayout(False)
        Me.TabPage_BHAÜbersicht.ResumeLayout(False)
        CType(Me.DataGridView_BHA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_BHA_Ansicht.ResumeLayout(False)
        Me.GroupBox_BHA_Ansicht.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.StatusStrip_MainWindow.ResumeLayout(False)
        Me.StatusStrip_MainWindow.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
