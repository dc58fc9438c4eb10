Imports System.Windows.Forms.DataVisualization.Charting
Partial Class dlg_BAPEditor
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_BAPEditor))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten5")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten6")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten8")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten9")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten10")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten7", New System.Windows.Forms.TreeNode() {TreeNode3, TreeNode4, TreeNode5})
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten0", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode6})
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten1")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten2")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten11")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten12")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten13")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten3", New System.Windows.Forms.TreeNode() {TreeNode10, TreeNode11, TreeNode12})
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten4")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten14")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten15")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten16")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten18")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten19")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten20")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten21")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten17", New System.Windows.Forms.TreeNode() {TreeNode18, TreeNode19, TreeNode20, TreeNode21})
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten22")
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten23")
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten25")
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten26")
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten28")
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten29")
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten30")
        Dim TreeNode30 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten32")
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten33")
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten34")
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten35")
        Dim TreeNode34 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten36")
        Dim TreeNode35 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten31", New System.Windows.Forms.TreeNode() {TreeNode30, TreeNode31, TreeNode32, TreeNode33, TreeNode34})
        Dim TreeNode36 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten27", New System.Windows.Forms.TreeNode() {TreeNode27, TreeNode28, TreeNode29, TreeNode35})
        Dim TreeNode37 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten24", New System.Windows.Forms.TreeNode() {TreeNode25, TreeNode26, TreeNode36})
        Dim TreeNode38 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten37")
        Dim TreeNode39 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten38")
        Dim TreeNode40 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten39")
        Dim TreeNode41 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten40")
        Dim TreeNode42 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten42")
        Dim TreeNode43 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten43")
        Dim TreeNode44 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten44")
        Dim TreeNode45 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten41", New System.Windows.Forms.TreeNode() {TreeNode42, TreeNode43, TreeNode44})
        Dim TreeNode46 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten46")
        Dim TreeNode47 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten47")
        Dim TreeNode48 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten48")
        Dim TreeNode49 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten49")
        Dim TreeNode50 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten45", New System.Windows.Forms.TreeNode() {TreeNode46, TreeNode47, TreeNode48, TreeNode49})
        Dim TreeNode51 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Knoten50")
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.TabControl_Menu = New System.Windows.Forms.TabControl()
        Me.TabPage_BAP = New System.Windows.Forms.TabPage()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Button_ImportFromMSP = New System.Windows.Forms.Button()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Button_BAPKalender = New System.Windows.Forms.Button()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.RadioButton_CalcBAPAktiv = New System.Windows.Forms.RadioButton()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Button_EditBAPSaveBAP = New System.Windows.Forms.Button()
        Me.TabPage_Vrg = New System.Windows.Forms.TabPage()
        Me.Button_VorgangDelete = New System.Windows.Forms.Button()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Button_VorgangMoveDown = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Button_VorgangMoveUp = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button_VorgangLevelUp = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button_VorgangLevelDown = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button_NewSubLevelVorgang = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button_NewLevelVorgang = New System.Windows.Forms.Button()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel_Calender = New System.Windows.Forms.Panel()
        Me.RadioButton_ShowKalender = New System.Windows.Forms.RadioButton()
        Me.ComboBox_ShownCalender = New System.Windows.Forms.ComboBox()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Panel_Zoomfaktor = New System.Windows.Forms.Panel()
        Me.RadioButton_ZoomFaktor = New System.Windows.Forms.RadioButton()
        Me.TrackBar_ZoomFaktor = New System.Windows.Forms.TrackBar()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.RadioButton_ZoomGant = New System.Windows.Forms.RadioButton()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.RadioButton_ZoomAll = New System.Windows.Forms.RadioButton()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Panel_IstStor = New System.Windows.Forms.Panel()
        Me.RadioButton_BAPSHowIstStor = New System.Windows.Forms.RadioButton()
        Me.CheckBox_IstStorText = New System.Windows.Forms.CheckBox()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel_IstLst = New System.Windows.Forms.Panel()
        Me.CheckBox_IstLeistungstextAlleVrg = New System.Windows.Forms.CheckBox()
        Me.CheckBox_IstLeistungstext = New System.Windows.Forms.CheckBox()
        Me.RadioButton_BAPSHowIstLst = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RadioButton_BAPSHowAnfangEnde = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioButton_BAPShowName = New System.Windows.Forms.RadioButton()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Button_BAPExpand = New System.Windows.Forms.Button()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Button_BAPCollapse = New System.Windows.Forms.Button()
        Me.HScrollBar_Chart = New System.Windows.Forms.HScrollBar()
        Me.StatusStrip_Status = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_Progress = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar_Progress = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel_DGV = New System.Windows.Forms.Panel()
        Me.ComboBox_Kalender = New System.Windows.Forms.ComboBox()
        Me.TreeView_EditBAP = New System.Windows.Forms.TreeView()
        Me.DataGridView_EditBAP = New System.Windows.Forms.DataGridView()
        Me.Column_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_Nr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_UID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_PSP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_Anfang = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_Ende = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_Dauer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_VorgangerID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_VorgangerUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_NachfolgerID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_NachfolgerUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_Ebene = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_Sammler = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_Kalender = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Chart_BAP = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Timer_EditBAP = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog_MSP = New System.Windows.Forms.OpenFileDialog()
        Me.Panel_ZoomScrollBar = New System.Windows.Forms.Panel()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Button_EditBAPSaveBAP2 = New System.Windows.Forms.Button()
        Me.Panel9.SuspendLayout()
        Me.TabControl_Menu.SuspendLayout()
        Me.TabPage_BAP.SuspendLayout()
        Me.TabPage_Vrg.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel_Calender.SuspendLayout()
        Me.Panel_Zoomfaktor.SuspendLayout()
        CType(Me.TrackBar_ZoomFaktor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_IstStor.SuspendLayout()
        Me.Panel_IstLst.SuspendLayout()
        Me.StatusStrip_Status.SuspendLayout()
        Me.Panel_DGV.SuspendLayout()
        CType(Me.DataGridView_EditBAP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_BAP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_ZoomScrollBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel9.Controls.Add(Me.TabControl_Menu)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1635, 118)
        Me.Panel9.TabIndex = 5
        '
        'TabControl_Menu
        '
        Me.TabControl_Menu.Controls.Add(Me.TabPage_BAP)
        Me.TabControl_Menu.Controls.Add(Me.TabPage_Vrg)
        Me.TabControl_Menu.Controls.Add(Me.TabPage1)
        Me.TabControl_Menu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_Menu.HotTrack = True
        Me.TabControl_Menu.ItemSize = New System.Drawing.Size(80, 30)
        Me.TabControl_Menu.Location = New System.Drawing.Point(0, 0)
        Me.TabControl_Menu.Name = "TabControl_Menu"
        Me.TabControl_Menu.SelectedIndex = 0
        Me.TabControl_Menu.Size = New System.Drawing.Size(1635, 118)
        Me.TabControl_Menu.TabIndex = 66
        '
        'TabPage_BAP
        '
        Me.TabPage_BAP.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.TabPage_BAP.Controls.Add(Me.Button_Close)
        Me.TabPage_BAP.Controls.Add(Me.Panel15)
        Me.TabPage_BAP.Controls.Add(Me.Button_ImportFromMSP)
        Me.TabPage_BAP.Controls.Add(Me.Panel13)
        Me.TabPage_BAP.Controls.Add(Me.Button_BAPKalender)
        Me.TabPage_BAP.Controls.Add(Me.Panel12)
        Me.TabPage_BAP.Controls.Add(Me.RadioButton_CalcBAPAktiv)
        Me.TabPage_BAP.Controls.Add(Me.Panel10)
        Me.TabPage_BAP.Controls.Add(Me.Button_EditBAPSaveBAP)
        Me.TabPage_BAP.Location = New System.Drawing.Point(4, 34)
        Me.TabPage_BAP.Name = "TabPage_BAP"
        Me.TabPage_BAP.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_BAP.Size = New System.Drawing.Size(1627, 80)
        Me.TabPage_BAP.TabIndex = 1
        Me.TabPage_BAP.Text = "Bauablaufplan"
        '
        'Button_Close
        '
        Me.Button_Close.BackColor = System.Drawing.Color.White
        Me.Button_Close.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Close.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button_Close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Close.Image = CType(resources.GetObject("Button_Close.Image"), System.Drawing.Image)
        Me.Button_Close.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Close.Location = New System.Drawing.Point(1532, 3)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(92, 74)
        Me.Button_Close.TabIndex = 70
        Me.Button_Close.Text = "Schließen"
        Me.Button_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'Panel15
        '
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel15.Location = New System.Drawing.Point(395, 3)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(10, 74)
        Me.Panel15.TabIndex = 71
        '
        'Button_ImportFromMSP
        '
        Me.Button_ImportFromMSP.BackColor = System.Drawing.Color.White
        Me.Button_ImportFromMSP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_ImportFromMSP.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_ImportFromMSP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ImportFromMSP.Image = CType(resources.GetObject("Button_ImportFromMSP.Image"), System.Drawing.Image)
        Me.Button_ImportFromMSP.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_ImportFromMSP.Location = New System.Drawing.Point(310, 3)
        Me.Button_ImportFromMSP.Name = "Button_ImportFromMSP"
        Me.Button_ImportFromMSP.Size = New System.Drawing.Size(85, 74)
        Me.Button_ImportFromMSP.TabIndex = 67
        Me.Button_ImportFromMSP.Text = "Importieren"
        Me.Button_ImportFromMSP.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_ImportFromMSP.UseVisualStyleBackColor = False
        '
        'Panel13
        '
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel13.Location = New System.Drawing.Point(300, 3)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(10, 74)
        Me.Panel13.TabIndex = 46
        '
        'Button_BAPKalender
        '
        Me.Button_BAPKalender.BackColor = System.Drawing.Color.White
        Me.Button_BAPKalender.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_BAPKalender.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_BAPKalender.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_BAPKalender.Image = CType(resources.GetObject("Button_BAPKalender.Image"), System.Drawing.Image)
        Me.Button_BAPKalender.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_BAPKalender.Location = New System.Drawing.Point(207, 3)
        Me.Button_BAPKalender.Name = "Button_BAPKalender"
        Me.Button_BAPKalender.Size = New System.Drawing.Size(93, 74)
        Me.Button_BAPKalender.TabIndex = 45
        Me.Button_BAPKalender.Text = "Kalender"
        Me.Button_BAPKalender.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_BAPKalender.UseVisualStyleBackColor = False
        '
        'Panel12
        '
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel12.Location = New System.Drawing.Point(197, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(10, 74)
        Me.Panel12.TabIndex = 44
        '
        'RadioButton_CalcBAPAktiv
        '
        Me.RadioButton_CalcBAPAktiv.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton_CalcBAPAktiv.AutoCheck = False
        Me.RadioButton_CalcBAPAktiv.BackColor = System.Drawing.Color.White
        Me.RadioButton_CalcBAPAktiv.Dock = System.Windows.Forms.DockStyle.Left
        Me.RadioButton_CalcBAPAktiv.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton_CalcBAPAktiv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_CalcBAPAktiv.Image = CType(resources.GetObject("RadioButton_CalcBAPAktiv.Image"), System.Drawing.Image)
        Me.RadioButton_CalcBAPAktiv.Location = New System.Drawing.Point(105, 3)
        Me.RadioButton_CalcBAPAktiv.Name = "RadioButton_CalcBAPAktiv"
        Me.RadioButton_CalcBAPAktiv.Size = New System.Drawing.Size(92, 74)
        Me.RadioButton_CalcBAPAktiv.TabIndex = 66
        Me.RadioButton_CalcBAPAktiv.TabStop = True
        Me.RadioButton_CalcBAPAktiv.Text = "Berechnung"
        Me.RadioButton_CalcBAPAktiv.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton_CalcBAPAktiv.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.RadioButton_CalcBAPAktiv.UseVisualStyleBackColor = False
        '
        'Panel10
        '
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel10.Location = New System.Drawing.Point(95, 3)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(10, 74)
        Me.Panel10.TabIndex = 69
        '
        'Button_EditBAPSaveBAP
        '
        Me.Button_EditBAPSaveBAP.BackColor = System.Drawing.Color.White
        Me.Button_EditBAPSaveBAP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_EditBAPSaveBAP.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_EditBAPSaveBAP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_EditBAPSaveBAP.Image = CType(resources.GetObject("Button_EditBAPSaveBAP.Image"), System.Drawing.Image)
        Me.Button_EditBAPSaveBAP.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_EditBAPSaveBAP.Location = New System.Drawing.Point(3, 3)
        Me.Button_EditBAPSaveBAP.Name = "Button_EditBAPSaveBAP"
        Me.Button_EditBAPSaveBAP.Size = New System.Drawing.Size(92, 74)
        Me.Button_EditBAPSaveBAP.TabIndex = 68
        Me.Button_EditBAPSaveBAP.Text = "Speichern"
        Me.Button_EditBAPSaveBAP.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_EditBAPSaveBAP.UseVisualStyleBackColor = False
        '
        'TabPage_Vrg
        '
        Me.TabPage_Vrg.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.TabPage_Vrg.Controls.Add(Me.Button_VorgangDelete)
        Me.TabPage_Vrg.Controls.Add(Me.Panel11)
        Me.TabPage_Vrg.Controls.Add(Me.Button_VorgangMoveDown)
        Me.TabPage_Vrg.Controls.Add(Me.Panel7)
        Me.TabPage_Vrg.Controls.Add(Me.Button_VorgangMoveUp)
        Me.TabPage_Vrg.Controls.Add(Me.Panel5)
        Me.TabPage_Vrg.Controls.Add(Me.Button_VorgangLevelUp)
        Me.TabPage_Vrg.Controls.Add(Me.Panel4)
        Me.TabPage_Vrg.Controls.Add(Me.Button_VorgangLevelDown)
        Me.TabPage_Vrg.Controls.Add(Me.Panel6)
        Me.TabPage_Vrg.Controls.Add(Me.Button_NewSubLevelVorgang)
        Me.TabPage_Vrg.Controls.Add(Me.Panel3)
        Me.TabPage_Vrg.Controls.Add(Me.Button_NewLevelVorgang)
        Me.TabPage_Vrg.Controls.Add(Me.Panel21)
        Me.TabPage_Vrg.Controls.Add(Me.Button_EditBAPSaveBAP2)
        Me.TabPage_Vrg.Location = New System.Drawing.Point(4, 34)
        Me.TabPage_Vrg.Name = "TabPage_Vrg"
        Me.TabPage_Vrg.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Vrg.Size = New System.Drawing.Size(1627, 80)
        Me.TabPage_Vrg.TabIndex = 0
        Me.TabPage_Vrg.Text = "Vorgänge"
        '
        'Button_VorgangDelete
        '
        Me.Button_VorgangDelete.BackColor = System.Drawing.Color.White
        Me.Button_VorgangDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_VorgangDelete.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_VorgangDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_VorgangDelete.Image = CType(resources.GetObject("Button_VorgangDelete.Image"), System.Drawing.Image)
        Me.Button_VorgangDelete.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_VorgangDelete.Location = New System.Drawing.Point(723, 3)
        Me.Button_VorgangDelete.Name = "Button_VorgangDelete"
        Me.Button_VorgangDelete.Size = New System.Drawing.Size(93, 74)
        Me.Button_VorgangDelete.TabIndex = 51
        Me.Button_VorgangDelete.Text = "Löschen"
        Me.Button_VorgangDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_VorgangDelete.UseVisualStyleBackColor = False
        '
        'Panel11
        '
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel11.Location = New System.Drawing.Point(713, 3)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(10, 74)
        Me.Panel11.TabIndex = 52
        '
        'Button_VorgangMoveDown
        '
        Me.Button_VorgangMoveDown.BackColor = System.Drawing.Color.White
        Me.Button_VorgangMoveDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_VorgangMoveDown.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_VorgangMoveDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_VorgangMoveDown.Image = CType(resources.GetObject("Button_VorgangMoveDown.Image"), System.Drawing.Image)
        Me.Button_VorgangMoveDown.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_VorgangMoveDown.Location = New System.Drawing.Point(620, 3)
        Me.Button_VorgangMoveDown.Name = "Button_VorgangMoveDown"
        Me.Button_VorgangMoveDown.Size = New System.Drawing.Size(93, 74)
        Me.Button_VorgangMoveDown.TabIndex = 49
        Me.Button_VorgangMoveDown.Text = "Liste runter"
        Me.Button_VorgangMoveDown.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_VorgangMoveDown.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel7.Location = New System.Drawing.Point(610, 3)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(10, 74)
        Me.Panel7.TabIndex = 48
        '
        'Button_VorgangMoveUp
        '
        Me.Button_VorgangMoveUp.BackColor = System.Drawing.Color.White
        Me.Button_VorgangMoveUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_VorgangMoveUp.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_VorgangMoveUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_VorgangMoveUp.Image = CType(resources.GetObject("Button_VorgangMoveUp.Image"), System.Drawing.Image)
        Me.Button_VorgangMoveUp.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_VorgangMoveUp.Location = New System.Drawing.Point(517, 3)
        Me.Button_VorgangMoveUp.Name = "Button_VorgangMoveUp"
        Me.Button_VorgangMoveUp.Size = New System.Drawing.Size(93, 74)
        Me.Button_VorgangMoveUp.TabIndex = 47
        Me.Button_VorgangMoveUp.Text = "Liste hoch"
        Me.Button_VorgangMoveUp.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_VorgangMoveUp.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(507, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(10, 74)
        Me.Panel5.TabIndex = 44
        '
        'Button_VorgangLevelUp
        '
        Me.Button_VorgangLevelUp.BackColor = System.Drawing.Color.White
        Me.Button_VorgangLevelUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_VorgangLevelUp.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_VorgangLevelUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_VorgangLevelUp.Image = CType(resources.GetObject("Button_VorgangLevelUp.Image"), System.Drawing.Image)
        Me.Button_VorgangLevelUp.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_VorgangLevelUp.Location = New System.Drawing.Point(414, 3)
        Me.Button_VorgangLevelUp.Name = "Button_VorgangLevelUp"
        Me.Button_VorgangLevelUp.Size = New System.Drawing.Size(93, 74)
        Me.Button_VorgangLevelUp.TabIndex = 43
        Me.Button_VorgangLevelUp.Text = "Ebene hoch"
        Me.Button_VorgangLevelUp.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_VorgangLevelUp.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(404, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(10, 74)
        Me.Panel4.TabIndex = 42
        '
        'Button_VorgangLevelDown
        '
        Me.Button_VorgangLevelDown.BackColor = System.Drawing.Color.White
        Me.Button_VorgangLevelDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_VorgangLevelDown.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_VorgangLevelDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_VorgangLevelDown.Image = CType(resources.GetObject("Button_VorgangLevelDown.Image"), System.Drawing.Image)
        Me.Button_VorgangLevelDown.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_VorgangLevelDown.Location = New System.Drawing.Point(311, 3)
        Me.Button_VorgangLevelDown.Name = "Button_VorgangLevelDown"
        Me.Button_VorgangLevelDown.Size = New System.Drawing.Size(93, 74)
        Me.Button_VorgangLevelDown.TabIndex = 45
        Me.Button_VorgangLevelDown.Text = "Ebene runter"
        Me.Button_VorgangLevelDown.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_VorgangLevelDown.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel6.Location = New System.Drawing.Point(301, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(10, 74)
        Me.Panel6.TabIndex = 46
        '
        'Button_NewSubLevelVorgang
        '
        Me.Button_NewSubLevelVorgang.BackColor = System.Drawing.Color.White
        Me.Button_NewSubLevelVorgang.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_NewSubLevelVorgang.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_NewSubLevelVorgang.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_NewSubLevelVorgang.Image = CType(resources.GetObject("Button_NewSubLevelVorgang.Image"), System.Drawing.Image)
        Me.Button_NewSubLevelVorgang.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_NewSubLevelVorgang.Location = New System.Drawing.Point(208, 3)
        Me.Button_NewSubLevelVorgang.Name = "Button_NewSubLevelVorgang"
        Me.Button_NewSubLevelVorgang.Size = New System.Drawing.Size(93, 74)
        Me.Button_NewSubLevelVorgang.TabIndex = 34
        Me.Button_NewSubLevelVorgang.Text = "+ Untervorgang"
        Me.Button_NewSubLevelVorgang.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_NewSubLevelVorgang.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(198, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(10, 74)
        Me.Panel3.TabIndex = 41
        '
        'Button_NewLevelVorgang
        '
        Me.Button_NewLevelVorgang.BackColor = System.Drawing.Color.White
        Me.Button_NewLevelVorgang.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_NewLevelVorgang.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_NewLevelVorgang.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_NewLevelVorgang.Image = CType(resources.GetObject("Button_NewLevelVorgang.Image"), System.Drawing.Image)
        Me.Button_NewLevelVorgang.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_NewLevelVorgang.Location = New System.Drawing.Point(105, 3)
        Me.Button_NewLevelVorgang.Name = "Button_NewLevelVorgang"
        Me.Button_NewLevelVorgang.Size = New System.Drawing.Size(93, 74)
        Me.Button_NewLevelVorgang.TabIndex = 35
        Me.Button_NewLevelVorgang.Text = "+ Vorgang"
        Me.Button_NewLevelVorgang.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_NewLevelVorgang.UseVisualStyleBackColor = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.Panel_Calender)
        Me.TabPage1.Controls.Add(Me.Panel20)
        Me.TabPage1.Controls.Add(Me.Panel_Zoomfaktor)
        Me.TabPage1.Controls.Add(Me.Panel19)
        Me.TabPage1.Controls.Add(Me.RadioButton_ZoomGant)
        Me.TabPage1.Controls.Add(Me.Panel18)
        Me.TabPage1.Controls.Add(Me.RadioButton_ZoomAll)
        Me.TabPage1.Controls.Add(Me.Panel16)
        Me.TabPage1.Controls.Add(Me.Panel_IstStor)
        Me.TabPage1.Controls.Add(Me.Panel17)
        Me.TabPage1.Controls.Add(Me.Panel_IstLst)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.RadioButton_BAPSHowAnfangEnde)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.RadioButton_BAPShowName)
        Me.TabPage1.Controls.Add(Me.Panel8)
        Me.TabPage1.Controls.Add(Me.Button_BAPExpand)
        Me.TabPage1.Controls.Add(Me.Panel14)
        Me.TabPage1.Controls.Add(Me.Button_BAPCollapse)
        Me.TabPage1.Location = New System.Drawing.Point(4, 34)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1627, 80)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "Ansicht"
        '
        'Panel_Calender
        '
        Me.Panel_Calender.AutoSize = True
        Me.Panel_Calender.Controls.Add(Me.RadioButton_ShowKalender)
        Me.Panel_Calender.Controls.Add(Me.ComboBox_ShownCalender)
        Me.Panel_Calender.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel_Calender.Location = New System.Drawing.Point(999, 3)
        Me.Panel_Calender.Name = "Panel_Calender"
        Me.Panel_Calender.Size = New System.Drawing.Size(92, 74)
        Me.Panel_Calender.TabIndex = 85
        '
        'RadioButton_ShowKalender
        '
        Me.RadioButton_ShowKalender.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton_ShowKalender.AutoCheck = False
        Me.RadioButton_ShowKalender.BackColor = System.Drawing.Color.White
        Me.RadioButton_ShowKalender.Dock = System.Windows.Forms.DockStyle.Left
        Me.RadioButton_ShowKalender.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton_ShowKalender.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_ShowKalender.Image = My.Resources.Resources.calendar_check
        Me.RadioButton_ShowKalender.Location = New System.Drawing.Point(0, 0)
        Me.RadioButton_ShowKalender.Name = "RadioButton_ShowKalender"
        Me.RadioButton_ShowKalender.Size = New System.Drawing.Size(92, 53)
        Me.RadioButton_ShowKalender.TabIndex = 78
        Me.RadioButton_ShowKalender.Text = "Kalender"
        Me.RadioButton_ShowKalender.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton_ShowKalender.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.RadioButton_ShowKalender.UseVisualStyleBackColor = False
        '
        'ComboBox_ShownCalender
        '
        Me.ComboBox_ShownCalender.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ComboBox_ShownCalender.FormattingEnabled = True
        Me.ComboBox_ShownCalender.ItemHeight = 13
        Me.ComboBox_ShownCalender.Items.AddRange(New Object() {"Kalender"})
        Me.ComboBox_ShownCalender.Location = New System.Drawing.Point(0, 53)
        Me.ComboBox_ShownCalender.Name = "ComboBox_ShownCalender"
        Me.ComboBox_ShownCalender.Size = New System.Drawing.Size(92, 21)
        Me.ComboBox_ShownCalender.TabIndex = 0
        Me.ComboBox_ShownCalender.Visible = False
        '
        'Panel20
        '
        Me.Panel20.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel20.Location = New System.Drawing.Point(989, 3)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(10, 74)
        Me.Panel20.TabIndex = 84
        '
        'Panel_Zoomfaktor
        '
        Me.Panel_Zoomfaktor.AutoSize = True
        Me.Panel_Zoomfaktor.Controls.Add(Me.RadioButton_ZoomFaktor)
        Me.Panel_Zoomfaktor.Controls.Add(Me.TrackBar_ZoomFaktor)
        Me.Panel_Zoomfaktor.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel_Zoomfaktor.Location = New System.Drawing.Point(897, 3)
        Me.Panel_Zoomfaktor.Name = "Panel_Zoomfaktor"
        Me.Panel_Zoomfaktor.Size = New System.Drawing.Size(92, 74)
        Me.Panel_Zoomfaktor.TabIndex = 83
        '
        'RadioButton_ZoomFaktor
        '
        Me.RadioButton_ZoomFaktor.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton_ZoomFaktor.AutoCheck = False
        Me.RadioButton_ZoomFaktor.BackColor = System.Drawing.Color.White
        Me.RadioButton_ZoomFaktor.Dock = System.Windows.Forms.DockStyle.Left
        Me.RadioButton_ZoomFaktor.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton_ZoomFaktor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_ZoomFaktor.Image = My.Resources.Resources.percent
        Me.RadioButton_ZoomFaktor.Location = New System.Drawing.Point(0, 0)
        Me.RadioButton_ZoomFaktor.Name = "RadioButton_ZoomFaktor"
        Me.RadioButton_ZoomFaktor.Size = New System.Drawing.Size(92, 59)
        Me.RadioButton_ZoomFaktor.TabIndex = 77
        Me.RadioButton_ZoomFaktor.Text = "Zoom Faktor"
        Me.RadioButton_ZoomFaktor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton_ZoomFaktor.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.RadioButton_ZoomFaktor.UseVisualStyleBackColor = False
        '
        'TrackBar_ZoomFaktor
        '
        Me.TrackBar_ZoomFaktor.AutoSize = False
        Me.TrackBar_ZoomFaktor.BackColor = System.Drawing.Color.White
        Me.TrackBar_ZoomFaktor.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TrackBar_ZoomFaktor.Enabled = False
        Me.TrackBar_ZoomFaktor.Location = New System.Drawing.Point(0, 59)
        Me.TrackBar_ZoomFaktor.Maximum = 100
        Me.TrackBar_ZoomFaktor.Name = "TrackBar_ZoomFaktor"
        Me.TrackBar_ZoomFaktor.Size = New System.Drawing.Size(92, 15)
        Me.TrackBar_ZoomFaktor.TabIndex = 6
        Me.TrackBar_ZoomFaktor.TickFrequency = 5
        Me.TrackBar_ZoomFaktor.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar_ZoomFaktor.Value = 50
        Me.TrackBar_ZoomFaktor.Visible = False
        '
        'Panel19
        '
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel19.Location = New System.Drawing.Point(887, 3)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(10, 74)
        Me.Panel19.TabIndex = 81
        '
        'RadioButton_ZoomGant
        '
        Me.RadioButton_ZoomGant.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton_ZoomGant.AutoCheck = False
        Me.RadioButton_ZoomGant.BackColor = System.Drawing.Color.White
        Me.RadioButton_ZoomGant.Dock = System.Windows.Forms.DockStyle.Left
        Me.RadioButton_ZoomGant.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton_ZoomGant.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_ZoomGant.Image = My.Resources.Resources.arrows_collapse_vertical1
        Me.RadioButton_ZoomGant.Location = New System.Drawing.Point(795, 3)
        Me.RadioButton_ZoomGant.Name = "RadioButton_ZoomGant"
        Me.RadioButton_ZoomGant.Size = New System.Drawing.Size(92, 74)
        Me.RadioButton_ZoomGant.TabIndex = 76
        Me.RadioButton_ZoomGant.TabStop = True
        Me.RadioButton_ZoomGant.Text = "Zoom Balken"
        Me.RadioButton_ZoomGant.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton_ZoomGant.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.RadioButton_ZoomGant.UseVisualStyleBackColor = False
        '
        'Panel18
        '
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel18.Location = New System.Drawing.Point(785, 3)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(10, 74)
        Me.Panel18.TabIndex = 80
        '
        'RadioButton_ZoomAll
        '
        Me.RadioButton_ZoomAll.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton_ZoomAll.AutoCheck = False
        Me.RadioButton_ZoomAll.BackColor = System.Drawing.Color.White
        Me.RadioButton_ZoomAll.Checked = True
        Me.RadioButton_ZoomAll.Dock = System.Windows.Forms.DockStyle.Left
        Me.RadioButton_ZoomAll.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton_ZoomAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_ZoomAll.Image = My.Resources.Resources.arrows
        Me.RadioButton_ZoomAll.Location = New System.Drawing.Point(693, 3)
        Me.RadioButton_ZoomAll.Name = "RadioButton_ZoomAll"
        Me.RadioButton_ZoomAll.Size = New System.Drawing.Size(92, 74)
        Me.RadioButton_ZoomAll.TabIndex = 75
        Me.RadioButton_ZoomAll.Text = "Zoom Gesamt"
        Me.RadioButton_ZoomAll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton_ZoomAll.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.RadioButton_ZoomAll.UseVisualStyleBackColor = False
        '
        'Panel16
        '
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel16.Location = New System.Drawing.Point(683, 3)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(10, 74)
        Me.Panel16.TabIndex = 73
        '
        'Panel_IstStor
        '
        Me.Panel_IstStor.AutoSize = True
        Me.Panel_IstStor.Controls.Add(Me.RadioButton_BAPSHowIstStor)
        Me.Panel_IstStor.Controls.Add(Me.CheckBox_IstStorText)
        Me.Panel_IstStor.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel_IstStor.Location = New System.Drawing.Point(591, 3)
        Me.Panel_IstStor.Name = "Panel_IstStor"
        Me.Panel_IstStor.Size = New System.Drawing.Size(92, 74)
        Me.Panel_IstStor.TabIndex = 79
        '
        'RadioButton_BAPSHowIstStor
        '
        Me.RadioButton_BAPSHowIstStor.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton_BAPSHowIstStor.AutoCheck = False
        Me.RadioButton_BAPSHowIstStor.BackColor = System.Drawing.Color.White
        Me.RadioButton_BAPSHowIstStor.Dock = System.Windows.Forms.DockStyle.Left
        Me.RadioButton_BAPSHowIstStor.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton_BAPSHowIstStor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_BAPSHowIstStor.Image = My.Resources.Resources.exclamation_triangle
        Me.RadioButton_BAPSHowIstStor.Location = New System.Drawing.Point(0, 0)
        Me.RadioButton_BAPSHowIstStor.Name = "RadioButton_BAPSHowIstStor"
        Me.RadioButton_BAPSHowIstStor.Size = New System.Drawing.Size(92, 57)
        Me.RadioButton_BAPSHowIstStor.TabIndex = 74
        Me.RadioButton_BAPSHowIstStor.TabStop = True
        Me.RadioButton_BAPSHowIstStor.Text = "Störungen"
        Me.RadioButton_BAPSHowIstStor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton_BAPSHowIstStor.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.RadioButton_BAPSHowIstStor.UseVisualStyleBackColor = False
        '
        'CheckBox_IstStorText
        '
        Me.CheckBox_IstStorText.AutoSize = True
        Me.CheckBox_IstStorText.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CheckBox_IstStorText.Location = New System.Drawing.Point(0, 57)
        Me.CheckBox_IstStorText.Name = "CheckBox_IstStorText"
        Me.CheckBox_IstStorText.Size = New System.Drawing.Size(92, 17)
        Me.CheckBox_IstStorText.TabIndex = 1
        Me.CheckBox_IstStorText.Text = "Bezeichnung"
        Me.CheckBox_IstStorText.UseVisualStyleBackColor = True
        '
        'Panel17
        '
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel17.Location = New System.Drawing.Point(581, 3)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(10, 74)
        Me.Panel17.TabIndex = 76
        '
        'Panel_IstLst
        '
        Me.Panel_IstLst.AutoSize = True
        Me.Panel_IstLst.Controls.Add(Me.CheckBox_IstLeistungstextAlleVrg)
        Me.Panel_IstLst.Controls.Add(Me.CheckBox_IstLeistungstext)
        Me.Panel_IstLst.Controls.Add(Me.RadioButton_BAPSHowIstLst)
        Me.Panel_IstLst.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel_IstLst.Location = New System.Drawing.Point(450, 3)
        Me.Panel_IstLst.Name = "Panel_IstLst"
        Me.Panel_IstLst.Size = New System.Drawing.Size(131, 74)
        Me.Panel_IstLst.TabIndex = 78
        '
        'CheckBox_IstLeistungstextAlleVrg
        '
        Me.CheckBox_IstLeistungstextAlleVrg.AutoSize = True
        Me.CheckBox_IstLeistungstextAlleVrg.Checked = True
        Me.CheckBox_IstLeistungstextAlleVrg.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_IstLeistungstextAlleVrg.Dock = System.Windows.Forms.DockStyle.Right
        Me.CheckBox_IstLeistungstextAlleVrg.Location = New System.Drawing.Point(88, 57)
        Me.CheckBox_IstLeistungstextAlleVrg.Name = "CheckBox_IstLeistungstextAlleVrg"
        Me.CheckBox_IstLeistungstextAlleVrg.Size = New System.Drawing.Size(43, 17)
        Me.CheckBox_IstLeistungstextAlleVrg.TabIndex = 86
        Me.CheckBox_IstLeistungstextAlleVrg.Text = "Alle"
        Me.CheckBox_IstLeistungstextAlleVrg.UseVisualStyleBackColor = True
        '
        'CheckBox_IstLeistungstext
        '
        Me.CheckBox_IstLeistungstext.AutoSize = True
        Me.CheckBox_IstLeistungstext.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckBox_IstLeistungstext.Location = New System.Drawing.Point(0, 57)
        Me.CheckBox_IstLeistungstext.Name = "CheckBox_IstLeistungstext"
        Me.CheckBox_IstLeistungstext.Size = New System.Drawing.Size(88, 17)
        Me.CheckBox_IstLeistungstext.TabIndex = 1
        Me.CheckBox_IstLeistungstext.Text = "Leistungstext"
        Me.CheckBox_IstLeistungstext.UseVisualStyleBackColor = True
        '
        'RadioButton_BAPSHowIstLst
        '
        Me.RadioButton_BAPSHowIstLst.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton_BAPSHowIstLst.AutoCheck = False
        Me.RadioButton_BAPSHowIstLst.BackColor = System.Drawing.Color.White
        Me.RadioButton_BAPSHowIstLst.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadioButton_BAPSHowIstLst.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton_BAPSHowIstLst.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_BAPSHowIstLst.Image = My.Resources.Resources.building
        Me.RadioButton_BAPSHowIstLst.Location = New System.Drawing.Point(0, 0)
        Me.RadioButton_BAPSHowIstLst.Name = "RadioButton_BAPSHowIstLst"
        Me.RadioButton_BAPSHowIstLst.Size = New System.Drawing.Size(131, 57)
        Me.RadioButton_BAPSHowIstLst.TabIndex = 74
        Me.RadioButton_BAPSHowIstLst.TabStop = True
        Me.RadioButton_BAPSHowIstLst.Text = "Bauleistungen"
        Me.RadioButton_BAPSHowIstLst.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton_BAPSHowIstLst.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.RadioButton_BAPSHowIstLst.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(403, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(47, 74)
        Me.Panel2.TabIndex = 56
        '
        'RadioButton_BAPSHowAnfangEnde
        '
        Me.RadioButton_BAPSHowAnfangEnde.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton_BAPSHowAnfangEnde.AutoCheck = False
        Me.RadioButton_BAPSHowAnfangEnde.BackColor = System.Drawing.Color.White
        Me.RadioButton_BAPSHowAnfangEnde.Dock = System.Windows.Forms.DockStyle.Left
        Me.RadioButton_BAPSHowAnfangEnde.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton_BAPSHowAnfangEnde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_BAPSHowAnfangEnde.Image = CType(resources.GetObject("RadioButton_BAPSHowAnfangEnde.Image"), System.Drawing.Image)
        Me.RadioButton_BAPSHowAnfangEnde.Location = New System.Drawing.Point(311, 3)
        Me.RadioButton_BAPSHowAnfangEnde.Name = "RadioButton_BAPSHowAnfangEnde"
        Me.RadioButton_BAPSHowAnfangEnde.Size = New System.Drawing.Size(92, 74)
        Me.RadioButton_BAPSHowAnfangEnde.TabIndex = 68
        Me.RadioButton_BAPSHowAnfangEnde.TabStop = True
        Me.RadioButton_BAPSHowAnfangEnde.Text = "Anfang / Ende"
        Me.RadioButton_BAPSHowAnfangEnde.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton_BAPSHowAnfangEnde.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.RadioButton_BAPSHowAnfangEnde.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(301, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(10, 74)
        Me.Panel1.TabIndex = 54
        '
        'RadioButton_BAPShowName
        '
        Me.RadioButton_BAPShowName.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton_BAPShowName.AutoCheck = False
        Me.RadioButton_BAPShowName.BackColor = System.Drawing.Color.White
        Me.RadioButton_BAPShowName.Dock = System.Windows.Forms.DockStyle.Left
        Me.RadioButton_BAPShowName.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RadioButton_BAPShowName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton_BAPShowName.Image = CType(resources.GetObject("RadioButton_BAPShowName.Image"), System.Drawing.Image)
        Me.RadioButton_BAPShowName.Location = New System.Drawing.Point(209, 3)
        Me.RadioButton_BAPShowName.Name = "RadioButton_BAPShowName"
        Me.RadioButton_BAPShowName.Size = New System.Drawing.Size(92, 74)
        Me.RadioButton_BAPShowName.TabIndex = 67
        Me.RadioButton_BAPShowName.TabStop = True
        Me.RadioButton_BAPShowName.Text = "Vorgangsname"
        Me.RadioButton_BAPShowName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton_BAPShowName.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.RadioButton_BAPShowName.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel8.Location = New System.Drawing.Point(199, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(10, 74)
        Me.Panel8.TabIndex = 70
        '
        'Button_BAPExpand
        '
        Me.Button_BAPExpand.BackColor = System.Drawing.Color.White
        Me.Button_BAPExpand.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_BAPExpand.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_BAPExpand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_BAPExpand.Image = CType(resources.GetObject("Button_BAPExpand.Image"), System.Drawing.Image)
        Me.Button_BAPExpand.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_BAPExpand.Location = New System.Drawing.Point(106, 3)
        Me.Button_BAPExpand.Name = "Button_BAPExpand"
        Me.Button_BAPExpand.Size = New System.Drawing.Size(93, 74)
        Me.Button_BAPExpand.TabIndex = 69
        Me.Button_BAPExpand.Text = "Erste Ebene"
        Me.Button_BAPExpand.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_BAPExpand.UseVisualStyleBackColor = False
        '
        'Panel14
        '
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel14.Location = New System.Drawing.Point(96, 3)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(10, 74)
        Me.Panel14.TabIndex = 72
        '
        'Button_BAPCollapse
        '
        Me.Button_BAPCollapse.BackColor = System.Drawing.Color.White
        Me.Button_BAPCollapse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_BAPCollapse.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_BAPCollapse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_BAPCollapse.Image = CType(resources.GetObject("Button_BAPCollapse.Image"), System.Drawing.Image)
        Me.Button_BAPCollapse.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_BAPCollapse.Location = New System.Drawing.Point(3, 3)
        Me.Button_BAPCollapse.Name = "Button_BAPCollapse"
        Me.Button_BAPCollapse.Size = New System.Drawing.Size(93, 74)
        Me.Button_BAPCollapse.TabIndex = 71
        Me.Button_BAPCollapse.Text = "Alle Ebenen"
        Me.Button_BAPCollapse.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_BAPCollapse.UseVisualStyleBackColor = False
        '
        'HScrollBar_Chart
        '
        Me.HScrollBar_Chart.Dock = System.Windows.Forms.DockStyle.Right
        Me.HScrollBar_Chart.LargeChange = 1
        Me.HScrollBar_Chart.Location = New System.Drawing.Point(1051, 0)
        Me.HScrollBar_Chart.Maximum = 0
        Me.HScrollBar_Chart.Name = "HScrollBar_Chart"
        Me.HScrollBar_Chart.Size = New System.Drawing.Size(584, 20)
        Me.HScrollBar_Chart.TabIndex = 5
        '
        'StatusStrip_Status
        '
        Me.StatusStrip_Status.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip_Status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_Progress, Me.ToolStripProgressBar_Progress, Me.ToolStripStatusLabel6})
        Me.StatusStrip_Status.Location = New System.Drawing.Point(0, 798)
        Me.StatusStrip_Status.Name = "StatusStrip_Status"
        Me.StatusStrip_Status.ShowItemToolTips = True
        Me.StatusStrip_Status.Size = New System.Drawing.Size(1635, 22)
        Me.StatusStrip_Status.TabIndex = 39
        Me.StatusStrip_Status.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel_Progress
        '
        Me.ToolStripStatusLabel_Progress.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel_Progress.Name = "ToolStripStatusLabel_Progress"
        Me.ToolStripStatusLabel_Progress.Size = New System.Drawing.Size(46, 17)
        Me.ToolStripStatusLabel_Progress.Text = "Bereit..."
        '
        'ToolStripProgressBar_Progress
        '
        Me.ToolStripProgressBar_Progress.Name = "ToolStripProgressBar_Progress"
        Me.ToolStripProgressBar_Progress.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar_Progress.Step = 1
        Me.ToolStripProgressBar_Progress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.Enabled = False
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(0, 17)
        '
        'Panel_DGV
        '
        Me.Panel_DGV.Controls.Add(Me.ComboBox_Kalender)
        Me.Panel_DGV.Controls.Add(Me.TreeView_EditBAP)
        Me.Panel_DGV.Controls.Add(Me.DataGridView_EditBAP)
        Me.Panel_DGV.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel_DGV.Location = New System.Drawing.Point(0, 118)
        Me.Panel_DGV.Name = "Panel_DGV"
        Me.Panel_DGV.Size = New System.Drawing.Size(1048, 660)
        Me.Panel_DGV.TabIndex = 42
        '
        'ComboBox_Kalender
        '
        Me.ComboBox_Kalender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Kalender.FormattingEnabled = True
        Me.ComboBox_Kalender.Location = New System.Drawing.Point(472, 22)
        Me.ComboBox_Kalender.Name = "ComboBox_Kalender"
        Me.ComboBox_Kalender.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox_Kalender.TabIndex = 11
        Me.ComboBox_Kalender.Visible = False
        '
        'TreeView_EditBAP
        '
        Me.TreeView_EditBAP.BackColor = System.Drawing.Color.White
        Me.TreeView_EditBAP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_EditBAP.ForeColor = System.Drawing.Color.Black
        Me.TreeView_EditBAP.FullRowSelect = True
        Me.TreeView_EditBAP.HideSelection = False
        Me.TreeView_EditBAP.ItemHeight = 22
        Me.TreeView_EditBAP.LabelEdit = True
        Me.TreeView_EditBAP.Location = New System.Drawing.Point(29, 22)
        Me.TreeView_EditBAP.Name = "TreeView_EditBAP"
        TreeNode1.Name = "Knoten5"
        TreeNode1.Text = "Knoten5"
        TreeNode2.Name = "Knoten6"
        TreeNode2.Text = "Knoten6"
        TreeNode3.Name = "Knoten8"
        TreeNode3.Text = "Knoten8"
        TreeNode4.Name = "Knoten9"
        TreeNode4.Text = "Knoten9"
        TreeNode5.Name = "Knoten10"
        TreeNode5.Text = "Knoten10"
        TreeNode6.Name = "Knoten7"
        TreeNode6.Text = "Knoten7"
        TreeNode7.Name = "Knoten0"
        TreeNode7.Text = "Knoten0"
        TreeNode8.Name = "Knoten1"
        TreeNode8.Text = "Knoten1"
        TreeNode9.Name = "Knoten2"
        TreeNode9.Text = "Knoten2"
        TreeNode10.Name = "Knoten11"
        TreeNode10.Text = "Knoten11"
        TreeNode11.Name = "Knoten12"
        TreeNode11.Text = "Knoten12"
        TreeNode12.Name = "Knoten13"
        TreeNode12.Text = "Knoten13"
        TreeNode13.Name = "Knoten3"
        TreeNode13.Text = "Knoten3"
        TreeNode14.Name = "Knoten4"
        TreeNode14.Text = "Knoten4"
        TreeNode15.Name = "Knoten14"
        TreeNode15.Text = "Knoten14"
        TreeNode16.Name = "Knoten15"
        TreeNode16.Text = "Knoten15"
        TreeNode17.Name = "Knoten16"
        TreeNode17.Text = "Knoten16"
        TreeNode18.Name = "Knoten18"
        TreeNode18.Text = "Knoten18"
        TreeNode19.Name = "Knoten19"
        TreeNode19.Text = "Knoten19"
        TreeNode20.Name = "Knoten20"
        TreeNode20.Text = "Knoten20"
        TreeNode21.Name = "Knoten21"
        TreeNode21.Text = "Knoten21"
        TreeNode22.Name = "Knoten17"
        TreeNode22.Text = "Knoten17"
        TreeNode23.Name = "Knoten22"
        TreeNode23.Text = "Knoten22"
        TreeNode24.Name = "Knoten23"
        TreeNode24.Text = "Knoten23"
        TreeNode25.Name = "Knoten25"
        TreeNode25.Text = "Knoten25"
        TreeNode26.Name = "Knoten26"
        TreeNode26.Text = "Knoten26"
        TreeNode27.Name = "Knoten28"
        TreeNode27.Text = "Knoten28"
        TreeNode28.Name = "Knoten29"
        TreeNode28.Text = "Knoten29"
        TreeNode29.Name = "Knoten30"
        TreeNode29.Text = "Knoten30"
        TreeNode30.Name = "Knoten32"
        TreeNode30.Text = "Knoten32"
        TreeNode31.Name = "Knoten33"
        TreeNode31.Text = "Knoten33"
        TreeNode32.Name = "Knoten34"
        TreeNode32.Text = "Knoten34"
        TreeNode33.Name = "Knoten35"
        TreeNode33.Text = "Knoten35"
        TreeNode34.Name = "Knoten36"
        TreeNode34.Text = "Knoten36"
        TreeNode35.Name = "Knoten31"
        TreeNode35.Text = "Knoten31"
        TreeNode36.Name = "Knoten27"
        TreeNode36.Text = "Knoten27"
        TreeNode37.Name = "Knoten24"
        TreeNode37.Text = "Knoten24"
        TreeNode38.Name = "Knoten37"
        TreeNode38.Text = "Knoten37"
        TreeNode39.Name = "Knoten38"
        TreeNode39.Text = "Knoten38"
        TreeNode40.Name = "Knoten39"
        TreeNode40.Text = "Knoten39"
        TreeNode41.Name = "Knoten40"
        TreeNode41.Text = "Knoten40"
        TreeNode42.Name = "Knoten42"
        TreeNode42.Text = "Knoten42"
        TreeNode43.Name = "Knoten43"
        TreeNode43.Text = "Knoten43"
        TreeNode44.Name = "Knoten44"
        TreeNode44.Text = "Knoten44"
        TreeNode45.Name = "Knoten41"
        TreeNode45.Text = "Knoten41"
        TreeNode46.Name = "Knoten46"
        TreeNode46.Text = "Knoten46"
        TreeNode47.Name = "Knoten47"
        TreeNode47.Text = "Knoten47"
        TreeNode48.Name = "Knoten48"
        TreeNode48.Text = "Knoten48"
        TreeNode49.Name = "Knoten49"
        TreeNode49.Text = "Knoten49"
        TreeNode50.Name = "Knoten45"
        TreeNode50.Text = "Knoten45"
        TreeNode51.Name = "Knoten50"
        TreeNode51.Text = "Knoten50"
        Me.TreeView_EditBAP.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode7, TreeNode8, TreeNode9, TreeNode13, TreeNode14, TreeNode15, TreeNode16, TreeNode17, TreeNode22, TreeNode23, TreeNode24, TreeNode37, TreeNode38, TreeNode39, TreeNode40, TreeNode41, TreeNode45, TreeNode50, TreeNode51})
        Me.TreeView_EditBAP.Size = New System.Drawing.Size(201, 377)
        Me.TreeView_EditBAP.TabIndex = 10
        '
        'DataGridView_EditBAP
        '
        Me.DataGridView_EditBAP.AllowUserToAddRows = False
        Me.DataGridView_EditBAP.AllowUserToDeleteRows = False
        Me.DataGridView_EditBAP.AllowUserToResizeRows = False
        Me.DataGridView_EditBAP.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_EditBAP.ColumnHeadersHeight = 86
        Me.DataGridView_EditBAP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView_EditBAP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column_Name, Me.Column_Nr, Me.Column_UID, Me.Column_PSP, Me.Column_Anfang, Me.Column_Ende, Me.Column_Dauer, Me.Column_VorgangerID, Me.Column_VorgangerUID, Me.Column_NachfolgerID, Me.Column_NachfolgerUID, Me.Column_Ebene, Me.Column_Sammler, Me.Column_Kalender})
        Me.DataGridView_EditBAP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_EditBAP.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView_EditBAP.MultiSelect = False
        Me.DataGridView_EditBAP.Name = "DataGridView_EditBAP"
        Me.DataGridView_EditBAP.RowHeadersVisible = False
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridView_EditBAP.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_EditBAP.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.DataGridView_EditBAP.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_EditBAP.Size = New System.Drawing.Size(1048, 660)
        Me.DataGridView_EditBAP.TabIndex = 9
        '
        'Column_Name
        '
        Me.Column_Name.Frozen = True
        Me.Column_Name.HeaderText = "Name"
        Me.Column_Name.Name = "Column_Name"
        Me.Column_Name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column_Name.Width = 250
        '
        'Column_Nr
        '
        Me.Column_Nr.HeaderText = "Nr."
        Me.Column_Nr.Name = "Column_Nr"
        Me.Column_Nr.Width = 30
        '
        'Column_UID
        '
        Me.Column_UID.HeaderText = "UID"
        Me.Column_UID.Name = "Column_UID"
        Me.Column_UID.ReadOnly = True
        Me.Column_UID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column_UID.Width = 30
        '
        'Column_PSP
        '
        Me.Column_PSP.HeaderText = "PSP"
        Me.Column_PSP.Name = "Column_PSP"
        Me.Column_PSP.ReadOnly = True
        Me.Column_PSP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column_Anfang
        '
        Me.Column_Anfang.HeaderText = "Anfang"
        Me.Column_Anfang.Name = "Column_Anfang"
        Me.Column_Anfang.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column_Ende
        '
        Me.Column_Ende.HeaderText = "Ende"
        Me.Column_Ende.Name = "Column_Ende"
        Me.Column_Ende.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column_Dauer
        '
        Me.Column_Dauer.HeaderText = "Dauer"
        Me.Column_Dauer.Name = "Column_Dauer"
        Me.Column_Dauer.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column_VorgangerID
        '
        Me.Column_VorgangerID.HeaderText = "Vorgänger"
        Me.Column_VorgangerID.Name = "Column_VorgangerID"
        '
        'Column_VorgangerUID
        '
        Me.Column_VorgangerUID.HeaderText = "Vorgänger UID"
        Me.Column_VorgangerUID.Name = "Column_VorgangerUID"
        Me.Column_VorgangerUID.ReadOnly = True
        Me.Column_VorgangerUID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column_VorgangerUID.Visible = False
        '
        'Column_NachfolgerID
        '
        Me.Column_NachfolgerID.HeaderText = "Nachfolger"
        Me.Column_NachfolgerID.Name = "Column_NachfolgerID"
        '
        'Column_NachfolgerUID
        '
        Me.Column_NachfolgerUID.HeaderText = "Nachfolger UID"
        Me.Column_NachfolgerUID.Name = "Column_NachfolgerUID"
        Me.Column_NachfolgerUID.ReadOnly = True
        Me.Column_NachfolgerUID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column_NachfolgerUID.Visible = False
        '
        'Column_Ebene
        '
        Me.Column_Ebene.HeaderText = "Ebene"
        Me.Column_Ebene.Name = "Column_Ebene"
        Me.Column_Ebene.Visible = False
        '
        'Column_Sammler
        '
        Me.Column_Sammler.HeaderText = "Sammler"
        Me.Column_Sammler.Name = "Column_Sammler"
        Me.Column_Sammler.Visible = False
        '
        'Column_Kalender
        '
        Me.Column_Kalender.HeaderText = "Kalender"
        Me.Column_Kalender.Name = "Column_Kalender"
        Me.Column_Kalender.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(1048, 118)
        Me.Splitter2.MinSize = 5
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(5, 660)
        Me.Splitter2.TabIndex = 43
        Me.Splitter2.TabStop = False
        '
        'Chart_BAP
        '
        ChartArea1.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea1.AxisX.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Days
        ChartArea1.AxisX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Days
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Format = "ddd dd.MM.yy"
        ChartArea1.AxisX.LabelStyle.Interval = 0R
        ChartArea1.AxisX.LabelStyle.IntervalOffset = 0R
        ChartArea1.AxisX.LabelStyle.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Days
        ChartArea1.AxisX.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Days
        ChartArea1.AxisX.LabelStyle.IsStaggered = True
        ChartArea1.AxisX.MajorGrid.Interval = 0R
        ChartArea1.AxisX.MajorGrid.IntervalOffset = 0R
        ChartArea1.AxisX.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Days
        ChartArea1.AxisX.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Days
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisX.MinorTickMark.Enabled = True
        ChartArea1.AxisY.IntervalOffset = 23R
        ChartArea1.AxisY.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea1.AxisY.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.IsMarksNextToAxis = False
        ChartArea1.AxisY.IsReversed = True
        ChartArea1.AxisY.LabelStyle.Enabled = False
        ChartArea1.AxisY.LabelStyle.Interval = 23R
        ChartArea1.AxisY.LabelStyle.IntervalOffset = 23R
        ChartArea1.AxisY.LabelStyle.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea1.AxisY.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea1.AxisY.LabelStyle.TruncatedLabels = True
        ChartArea1.AxisY.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        ChartArea1.AxisY.MajorGrid.Interval = 23R
        ChartArea1.AxisY.MajorGrid.IntervalOffset = 23R
        ChartArea1.AxisY.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea1.AxisY.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisY.MajorTickMark.Enabled = False
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea1.AxisY.ScaleView.Zoomable = False
        ChartArea1.CursorX.IsUserSelectionEnabled = True
        ChartArea1.CursorX.SelectionColor = System.Drawing.SystemColors.GradientInactiveCaption
        ChartArea1.CursorY.IsUserSelectionEnabled = True
        ChartArea1.CursorY.SelectionColor = System.Drawing.SystemColors.GradientInactiveCaption
        ChartArea1.Name = "ChartArea1"
        Me.Chart_BAP.ChartAreas.Add(ChartArea1)
        Me.Chart_BAP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Chart_BAP.Location = New System.Drawing.Point(1053, 118)
        Me.Chart_BAP.Name = "Chart_BAP"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Name = "Series1"
        Me.Chart_BAP.Series.Add(Series1)
        Me.Chart_BAP.Size = New System.Drawing.Size(582, 660)
        Me.Chart_BAP.TabIndex = 44
        Me.Chart_BAP.Text = "Chart1"
        '
        'Timer_EditBAP
        '
        '
        'OpenFileDialog_MSP
        '
        Me.OpenFileDialog_MSP.Filter = "MSP-Dateien|*.mpp"
        Me.OpenFileDialog_MSP.FilterIndex = 0
        '
        'Panel_ZoomScrollBar
        '
        Me.Panel_ZoomScrollBar.BackColor = System.Drawing.Color.White
        Me.Panel_ZoomScrollBar.Controls.Add(Me.HScrollBar_Chart)
        Me.Panel_ZoomScrollBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_ZoomScrollBar.Location = New System.Drawing.Point(0, 778)
        Me.Panel_ZoomScrollBar.Name = "Panel_ZoomScrollBar"
        Me.Panel_ZoomScrollBar.Size = New System.Drawing.Size(1635, 20)
        Me.Panel_ZoomScrollBar.TabIndex = 78
        Me.Panel_ZoomScrollBar.Visible = False
        '
        'Panel21
        '
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel21.Location = New System.Drawing.Point(95, 3)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(10, 74)
        Me.Panel21.TabIndex = 53
        '
        'Button_EditBAPSaveBAP2
        '
        Me.Button_EditBAPSaveBAP2.BackColor = System.Drawing.Color.White
        Me.Button_EditBAPSaveBAP2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_EditBAPSaveBAP2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_EditBAPSaveBAP2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_EditBAPSaveBAP2.Image = CType(resources.GetObject("Button_EditBAPSaveBAP2.Image"), System.Drawing.Image)
        Me.Button_EditBAPSaveBAP2.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_EditBAPSaveBAP2.Location = New System.Drawing.Point(3, 3)
        Me.Button_EditBAPSaveBAP2.Name = "Button_EditBAPSaveBAP2"
        Me.Button_EditBAPSaveBAP2.Size = New System.Drawing.Size(92, 74)
        Me.Button_EditBAPSaveBAP2.TabIndex = 69
        Me.Button_EditBAPSaveBAP2.Text = "Speichern"
        Me.Button_EditBAPSaveBAP2.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_EditBAPSaveBAP2.UseVisualStyleBackColor = False
        '
        'dlg_BAPEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1635, 820)
        Me.Controls.Add(Me.Chart_BAP)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.Panel_DGV)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel_ZoomScrollBar)
        Me.Controls.Add(Me.StatusStrip_Status)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_BAPEditor"
        Me.Text = "Bauablaufplan"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel9.ResumeLayout(False)
        Me.TabControl_Menu.ResumeLayout(False)
        Me.TabPage_BAP.ResumeLayout(False)
        Me.TabPage_Vrg.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel_Calender.ResumeLayout(False)
        Me.Panel_Zoomfaktor.ResumeLayout(False)
        CType(Me.TrackBar_ZoomFaktor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_IstStor.ResumeLayout(False)
        Me.Panel_IstStor.PerformLayout()
        Me.Panel_IstLst.ResumeLayout(False)
        Me.Panel_IstLst.PerformLayout()
        Me.StatusStrip_Status.ResumeLayout(False)
        Me.StatusStrip_Status.PerformLayout()
        Me.Panel_DGV.ResumeLayout(False)
        CType(Me.DataGridView_EditBAP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_BAP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_ZoomScrollBar.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
