<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlg_Ressourcenpool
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
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_Ressourcenpool))
		Me.ContextMenuStrip_TreeView = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.ToolStripMenuItem_Expand = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem_Collapse = New System.Windows.Forms.ToolStripMenuItem()
		Me.Panel_Menu = New System.Windows.Forms.Panel()
		Me.Button_Close = New System.Windows.Forms.Button()
		Me.Panel7 = New System.Windows.Forms.Panel()
		Me.Button_OK = New System.Windows.Forms.Button()
		Me.Label24 = New System.Windows.Forms.Label()
		Me.ToolStrip_Firma = New System.Windows.Forms.ToolStrip()
		Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
		Me.Panel_Pers = New System.Windows.Forms.Panel()
		Me.TreeView_Pers = New System.Windows.Forms.TreeView()
		Me.Panel2 = New System.Windows.Forms.Panel()
		Me.Button_ExpandAllPers = New System.Windows.Forms.Button()
		Me.Button_CollapsAllPers = New System.Windows.Forms.Button()
		Me.Panel_PersProps = New System.Windows.Forms.Panel()
		Me.PictureBox_PersInUse = New System.Windows.Forms.PictureBox()
		Me.Label_PersMsg = New System.Windows.Forms.Label()
		Me.CheckBox_PersUsed = New System.Windows.Forms.CheckBox()
		Me.CheckBox_PersAktiv = New System.Windows.Forms.CheckBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.ComboBox_PersName = New System.Windows.Forms.ComboBox()
		Me.ComboBox_PersBez = New System.Windows.Forms.ComboBox()
		Me.ComboBox_PersGruppe = New System.Windows.Forms.ComboBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.ComboBox_PersArt = New System.Windows.Forms.ComboBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label_PersID = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.MenuStrip_Pers = New System.Windows.Forms.MenuStrip()
		Me.PersHinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.PersSpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.PersÄndernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.PersLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Panel_Ger = New System.Windows.Forms.Panel()
		Me.TreeView_Ger = New System.Windows.Forms.TreeView()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.Button_ExpandAllGer = New System.Windows.Forms.Button()
		Me.Button_CollapsAllGer = New System.Windows.Forms.Button()
		Me.Panel_GerProps = New System.Windows.Forms.Panel()
		Me.PictureBox_GerInUse = New System.Windows.Forms.PictureBox()
		Me.Label_GerMsg = New System.Windows.Forms.Label()
		Me.CheckBox_GerAktiv = New System.Windows.Forms.CheckBox()
		Me.CheckBox_GerUsed = New System.Windows.Forms.CheckBox()
		Me.ComboBox_GerTyp = New System.Windows.Forms.ComboBox()
		Me.ComboBox_GerBez = New System.Windows.Forms.ComboBox()
		Me.ComboBox_GerGruppe = New System.Windows.Forms.ComboBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label_GerID = New System.Windows.Forms.Label()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.MenuStrip_Ger = New System.Windows.Forms.MenuStrip()
		Me.GerNeuToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.GerSpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.GerÄndernToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.GerLöschenToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.ToolStrip_Firmen = New System.Windows.Forms.ToolStrip()
		Me.ToolStripButton_NeuFirma = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton_AktivierenFirma = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton_DeaktivierenFirma = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton_DeleteFirma = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripTextBox_FrimaName = New System.Windows.Forms.ToolStripTextBox()
		Me.ToolStripButton_FirmaSpeichern = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripButton_FirmaSpeichernAbrechen = New System.Windows.Forms.ToolStripButton()
		Me.ContextMenuStrip_TreeView.SuspendLayout()
		Me.Panel_Menu.SuspendLayout()
		Me.ToolStrip_Firma.SuspendLayout()
		Me.Panel_Pers.SuspendLayout()
		Me.Panel2.SuspendLayout()
		Me.Panel_PersProps.SuspendLayout()
		CType(Me.PictureBox_PersInUse, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MenuStrip_Pers.SuspendLayout()
		Me.Panel_Ger.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.Panel_GerProps.SuspendLayout()
		CType(Me.PictureBox_GerInUse, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.MenuStrip_Ger.SuspendLayout()
		Me.ToolStrip_Firmen.SuspendLayout()
		Me.SuspendLayout()
		'
		'ContextMenuStrip_TreeView
		'
		Me.ContextMenuStrip_TreeView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Expand, Me.ToolStripMenuItem_Collapse})
		Me.ContextMenuStrip_TreeView.Name = "ContextMenuStrip1"
		Me.ContextMenuStrip_TreeView.Size = New System.Drawing.Size(153, 48)
		'
		'ToolStripMenuItem_Expand
		'
		Me.ToolStripMenuItem_Expand.Name = "ToolStripMenuItem_Expand"
		Me.ToolStripMenuItem_Expand.Size = New System.Drawing.Size(152, 22)
		Me.ToolStripMenuItem_Expand.Text = "Alle erweitern"
		'
		'ToolStripMenuItem_Collapse
		'
		Me.ToolStripMenuItem_Collapse.Name = "ToolStripMenuItem_Collapse"
		Me.ToolStripMenuItem_Collapse.Size = New System.Drawing.Size(152, 22)
		Me.ToolStripMenuItem_Collapse.Text = "Alle reduzieren"
		'
		'Panel_Menu
		'
		Me.Panel_Menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
		Me.Panel_Menu.Controls.Add(Me.Button_Close)
		Me.Panel_Menu.Controls.Add(Me.Panel7)
		Me.Panel_Menu.Controls.Add(Me.Button_OK)
		Me.Panel_Menu.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel_Menu.Location = New System.Drawing.Point(0, 0)
		Me.Panel_Menu.Name = "Panel_Menu"
		Me.Panel_Menu.Size = New System.Drawing.Size(807, 74)
		Me.Panel_Menu.TabIndex = 45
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
		Me.Button_Close.Location = New System.Drawing.Point(722, 0)
		Me.Button_Close.Name = "Button_Close"
		Me.Button_Close.Size = New System.Drawing.Size(85, 74)
		Me.Button_Close.TabIndex = 32
		Me.Button_Close.Text = "Schließen"
		Me.Button_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
		Me.Button_Close.UseVisualStyleBackColor = False
		'
		'Panel7
		'
		Me.Panel7.Dock = System.Windows.Forms.DockStyle.Left
		Me.Panel7.Location = New System.Drawing.Point(85, 0)
		Me.Panel7.Name = "Panel7"
		Me.Panel7.Size = New System.Drawing.Size(10, 74)
		Me.Panel7.TabIndex = 33
		'
		'Button_OK
		'
		Me.Button_OK.BackColor = System.Drawing.Color.White
		Me.Button_OK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
		Me.Button_OK.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.Button_OK.Dock = System.Windows.Forms.DockStyle.Left
		Me.Button_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button_OK.Image = My.Resources.Resources.check_circle_big
		Me.Button_OK.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Button_OK.Location = New System.Drawing.Point(0, 0)
		Me.Button_OK.Name = "Button_OK"
		Me.Button_OK.Size = New System.Drawing.Size(85, 74)
		Me.Button_OK.TabIndex = 34
		Me.Button_OK.Text = "Übernehmen"
		Me.Button_OK.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
		Me.Button_OK.UseVisualStyleBackColor = False
		'
		'Label24
		'
		Me.Label24.BackColor = System.Drawing.SystemColors.GradientActiveCaption
		Me.Label24.Dock = System.Windows.Forms.DockStyle.Top
		Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label24.Location = New System.Drawing.Point(0, 74)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(807, 20)
		Me.Label24.TabIndex = 54
		Me.Label24.Text = "Firma"
		'
		'ToolStrip_Firma
		'
		Me.ToolStrip_Firma.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
		Me.ToolStrip_Firma.ImageScalingSize = New System.Drawing.Size(98, 16)
		Me.ToolStrip_Firma.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1})
		Me.ToolStrip_Firma.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
		Me.ToolStrip_Firma.Location = New System.Drawing.Point(0, 122)
		Me.ToolStrip_Firma.Name = "ToolStrip_Firma"
		Me.ToolStrip_Firma.Size = New System.Drawing.Size(807, 44)
		Me.ToolStrip_Firma.TabIndex = 55
		Me.ToolStrip_Firma.Text = "ToolStrip1"
		'
		'ToolStripButton1
		'
		Me.ToolStripButton1.Font = New System.Drawing.Font("Segoe UI", 12.0!)
		Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
		Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton1.Name = "ToolStripButton1"
		Me.ToolStripButton1.Size = New System.Drawing.Size(129, 41)
		Me.ToolStripButton1.Text = "ToolStripButton1"
		Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		'
		'Panel_Pers
		'
		Me.Panel_Pers.Controls.Add(Me.TreeView_Pers)
		Me.Panel_Pers.Controls.Add(Me.Panel2)
		Me.Panel_Pers.Controls.Add(Me.Panel_PersProps)
		Me.Panel_Pers.Controls.Add(Me.Label10)
		Me.Panel_Pers.Dock = System.Windows.Forms.DockStyle.Left
		Me.Panel_Pers.Location = New System.Drawing.Point(0, 166)
		Me.Panel_Pers.Name = "Panel_Pers"
		Me.Panel_Pers.Size = New System.Drawing.Size(400, 654)
		Me.Panel_Pers.TabIndex = 56
		'
		'TreeView_Pers
		'
		Me.TreeView_Pers.BackColor = System.Drawing.Color.White
		Me.TreeView_Pers.ContextMenuStrip = Me.ContextMenuStrip_TreeView
		Me.TreeView_Pers.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TreeView_Pers.HideSelection = False
		Me.TreeView_Pers.HotTracking = True
		Me.TreeView_Pers.Location = New System.Drawing.Point(28, 29)
		Me.TreeView_Pers.Name = "TreeView_Pers"
		Me.TreeView_Pers.Size = New System.Drawing.Size(372, 377)
		Me.TreeView_Pers.TabIndex = 3
		'
		'Panel2
		'
		Me.Panel2.AutoSize = True
		Me.Panel2.BackColor = System.Drawing.Color.White
		Me.Panel2.Controls.Add(Me.Button_ExpandAllPers)
		Me.Panel2.Controls.Add(Me.Button_CollapsAllPers)
		Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
		Me.Panel2.Location = New System.Drawing.Point(0, 29)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(28, 377)
		Me.Panel2.TabIndex = 47
		'
		'Button_ExpandAllPers
		'
		Me.Button_ExpandAllPers.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
		Me.Button_ExpandAllPers.Image = My.Resources.Resources.node_plus
		Me.Button_ExpandAllPers.Location = New System.Drawing.Point(1, 43)
		Me.Button_ExpandAllPers.Name = "Button_ExpandAllPers"
		Me.Button_ExpandAllPers.Size = New System.Drawing.Size(24, 24)
		Me.Button_ExpandAllPers.TabIndex = 76
		Me.Button_ExpandAllPers.UseVisualStyleBackColor = False
		'
		'Button_CollapsAllPers
		'
		Me.Button_CollapsAllPers.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
		Me.Button_CollapsAllPers.Image = My.Resources.Resources.node_minus
		Me.Button_CollapsAllPers.Location = New System.Drawing.Point(1, 13)
		Me.Button_CollapsAllPers.Name = "Button_CollapsAllPers"
		Me.Button_CollapsAllPers.Size = New System.Drawing.Size(24, 24)
		Me.Button_CollapsAllPers.TabIndex = 75
		Me.Button_CollapsAllPers.UseVisualStyleBackColor = False
		'
		'Panel_PersProps
		'
		Me.Panel_PersProps.BackColor = System.Drawing.Color.White
		Me.Panel_PersProps.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel_PersProps.Controls.Add(Me.PictureBox_PersInUse)
		Me.Panel_PersProps.Controls.Add(Me.Label_PersMsg)
		Me.Panel_PersProps.Controls.Add(Me.CheckBox_PersUsed)
		Me.Panel_PersProps.Controls.Add(Me.CheckBox_PersAktiv)
		Me.Panel_PersProps.Controls.Add(Me.Label6)
		Me.Panel_PersProps.Controls.Add(Me.ComboBox_PersName)
		Me.Panel_PersProps.Controls.Add(Me.ComboBox_PersBez)
		Me.Panel_PersProps.Controls.Add(Me.ComboBox_PersGruppe)
		Me.Panel_PersProps.Controls.Add(Me.Label7)
		Me.Panel_PersProps.Controls.Add(Me.ComboBox_PersArt)
		Me.Panel_PersProps.Controls.Add(Me.Label5)
		Me.Panel_PersProps.Controls.Add(Me.Label4)
		Me.Panel_PersProps.Controls.Add(Me.Label3)
		Me.Panel_PersProps.Controls.Add(Me.Label_PersID)
		Me.Panel_PersProps.Controls.Add(Me.Label1)
		Me.Panel_PersProps.Controls.Add(Me.MenuStrip_Pers)
		Me.Panel_PersProps.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Panel_PersProps.Location = New System.Drawing.Point(0, 406)
		Me.Panel_PersProps.Name = "Panel_PersProps"
		Me.Panel_PersProps.Size = New System.Drawing.Size(400, 248)
		Me.Panel_PersProps.TabIndex = 4
		'
		'PictureBox_PersInUse
		'
		Me.PictureBox_PersInUse.Location = New System.Drawing.Point(122, 207)
		Me.PictureBox_PersInUse.Name = "PictureBox_PersInUse"
		Me.PictureBox_PersInUse.Size = New System.Drawing.Size(16, 16)
		Me.PictureBox_PersInUse.TabIndex = 48
		Me.PictureBox_PersInUse.TabStop = False
		'
		'Label_PersMsg
		'
		Me.Label_PersMsg.ForeColor = System.Drawing.Color.Black
		Me.Label_PersMsg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label_PersMsg.Location = New System.Drawing.Point(144, 204)
		Me.Label_PersMsg.Name = "Label_PersMsg"
		Me.Label_PersMsg.Size = New System.Drawing.Size(239, 34)
		Me.Label_PersMsg.TabIndex = 47
		Me.Label_PersMsg.Text = "Pers_Msg"
		'
		'CheckBox_PersUsed
		'
		Me.CheckBox_PersUsed.Enabled = False
		Me.CheckBox_PersUsed.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.CheckBox_PersUsed.Location = New System.Drawing.Point(202, 168)
		Me.CheckBox_PersUsed.Name = "CheckBox_PersUsed"
		Me.CheckBox_PersUsed.Size = New System.Drawing.Size(181, 33)
		Me.CheckBox_PersUsed.TabIndex = 46
		Me.CheckBox_PersUsed.TabStop = False
		Me.CheckBox_PersUsed.Text = "Arbeitskraft wird verwendet"
		Me.CheckBox_PersUsed.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.CheckBox_PersUsed.UseVisualStyleBackColor = True
		Me.CheckBox_PersUsed.Visible = False
		'
		'CheckBox_PersAktiv
		'
		Me.CheckBox_PersAktiv.Enabled = False
		Me.CheckBox_PersAktiv.Location = New System.Drawing.Point(122, 168)
		Me.CheckBox_PersAktiv.Name = "CheckBox_PersAktiv"
		Me.CheckBox_PersAktiv.Size = New System.Drawing.Size(86, 33)
		Me.CheckBox_PersAktiv.TabIndex = 45
		Me.CheckBox_PersAktiv.Text = "Aktiv"
		Me.CheckBox_PersAktiv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.CheckBox_PersAktiv.UseVisualStyleBackColor = True
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(12, 177)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(37, 13)
		Me.Label6.TabIndex = 44
		Me.Label6.Text = "Status"
		'
		'ComboBox_PersName
		'
		Me.ComboBox_PersName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
		Me.ComboBox_PersName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.ComboBox_PersName.Enabled = False
		Me.ComboBox_PersName.FormattingEnabled = True
		Me.ComboBox_PersName.Location = New System.Drawing.Point(122, 143)
		Me.ComboBox_PersName.Name = "ComboBox_PersName"
		Me.ComboBox_PersName.Size = New System.Drawing.Size(261, 21)
		Me.ComboBox_PersName.TabIndex = 43
		'
		'ComboBox_PersBez
		'
		Me.ComboBox_PersBez.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
		Me.ComboBox_PersBez.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.ComboBox_PersBez.Enabled = False
		Me.ComboBox_PersBez.FormattingEnabled = True
		Me.ComboBox_PersBez.Location = New System.Drawing.Point(122, 115)
		Me.ComboBox_PersBez.Name = "ComboBox_PersBez"
		Me.ComboBox_PersBez.Size = New System.Drawing.Size(261, 21)
		Me.ComboBox_PersBez.TabIndex = 42
		'
		'ComboBox_PersGruppe
		'
		Me.ComboBox_PersGruppe.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
		Me.ComboBox_PersGruppe.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.ComboBox_PersGruppe.Enabled = False
		Me.ComboBox_PersGruppe.FormattingEnabled = True
		Me.ComboBox_PersGruppe.Items.AddRange(New Object() {"Oberbauleitung", "Bauleitung", "Polier", "Eigenpersonal", "Leihpersonal", "Fremdpersonal"})
		Me.ComboBox_PersGruppe.Location = New System.Drawing.Point(122, 83)
		Me.ComboBox_PersGruppe.Name = "ComboBox_PersGruppe"
		Me.ComboBox_PersGruppe.Size = New System.Drawing.Size(261, 21)
		Me.ComboBox_PersGruppe.TabIndex = 40
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(12, 83)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(42, 13)
		Me.Label7.TabIndex = 39
		Me.Label7.Text = "Gruppe"
		'
		'ComboBox_PersArt
		'
		Me.ComboBox_PersArt.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
		Me.ComboBox_PersArt.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.ComboBox_PersArt.Enabled = False
		Me.ComboBox_PersArt.FormattingEnabled = True
		Me.ComboBox_PersArt.Items.AddRange(New Object() {"Einzelperson", "Personengruppe"})
		Me.ComboBox_PersArt.Location = New System.Drawing.Point(122, 56)
		Me.ComboBox_PersArt.Name = "ComboBox_PersArt"
		Me.ComboBox_PersArt.Size = New System.Drawing.Size(261, 21)
		Me.ComboBox_PersArt.TabIndex = 38
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(12, 56)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(20, 13)
		Me.Label5.TabIndex = 37
		Me.Label5.Text = "Art"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(12, 143)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(35, 13)
		Me.Label4.TabIndex = 36
		Me.Label4.Text = "Name"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(12, 115)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(65, 13)
		Me.Label3.TabIndex = 35
		Me.Label3.Text = "Qualifikation"
		'
		'Label_PersID
		'
		Me.Label_PersID.AutoSize = True
		Me.Label_PersID.Location = New System.Drawing.Point(119, 40)
		Me.Label_PersID.Name = "Label_PersID"
		Me.Label_PersID.Size = New System.Drawing.Size(16, 13)
		Me.Label_PersID.TabIndex = 33
		Me.Label_PersID.Text = "---"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(12, 40)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(75, 13)
		Me.Label1.TabIndex = 32
		Me.Label1.Text = "RessourcenID"
		'
		'MenuStrip_Pers
		'
		Me.MenuStrip_Pers.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
		Me.MenuStrip_Pers.Font = New System.Drawing.Font("Segoe UI", 12.0!)
		Me.MenuStrip_Pers.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PersHinzufügenToolStripMenuItem, Me.PersSpeichernToolStripMenuItem, Me.PersÄndernToolStripMenuItem, Me.PersLöschenToolStripMenuItem})
		Me.MenuStrip_Pers.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
		Me.MenuStrip_Pers.Location = New System.Drawing.Point(0, 0)
		Me.MenuStrip_Pers.Name = "MenuStrip_Pers"
		Me.MenuStrip_Pers.Size = New System.Drawing.Size(398, 29)
		Me.MenuStrip_Pers.TabIndex = 31
		Me.MenuStrip_Pers.Text = "MenuStrip2"
		'
		'PersHinzufügenToolStripMenuItem
		'
		Me.PersHinzufügenToolStripMenuItem.Image = My.Resources.Resources.check_circle
		Me.PersHinzufügenToolStripMenuItem.Name = "PersHinzufügenToolStripMenuItem"
		Me.PersHinzufügenToolStripMenuItem.Size = New System.Drawing.Size(67, 25)
		Me.PersHinzufügenToolStripMenuItem.Text = "Neu"
		'
		'PersSpeichernToolStripMenuItem
		'
		Me.PersSpeichernToolStripMenuItem.Enabled = False
		Me.PersSpeichernToolStripMenuItem.Image = My.Resources.Resources.device_hdd
		Me.PersSpeichernToolStripMenuItem.Name = "PersSpeichernToolStripMenuItem"
		Me.PersSpeichernToolStripMenuItem.Size = New System.Drawing.Size(107, 25)
		Me.PersSpeichernToolStripMenuItem.Text = "Speichern"
		'
		'PersÄndernToolStripMenuItem
		'
		Me.PersÄndernToolStripMenuItem.Image = My.Resources.Resources.pen
		Me.PersÄndernToolStripMenuItem.Name = "PersÄndernToolStripMenuItem"
		Me.PersÄndernToolStripMenuItem.Size = New System.Drawing.Size(89, 25)
		Me.PersÄndernToolStripMenuItem.Text = "Ändern"
		Me.PersÄndernToolStripMenuItem.Visible = False
		'
		'PersLöschenToolStripMenuItem
		'
		Me.PersLöschenToolStripMenuItem.Enabled = False
		Me.PersLöschenToolStripMenuItem.Image = My.Resources.Resources.trash3
		Me.PersLöschenToolStripMenuItem.Name = "PersLöschenToolStripMenuItem"
		Me.PersLöschenToolStripMenuItem.Size = New System.Drawing.Size(95, 25)
		Me.PersLöschenToolStripMenuItem.Text = "Löschen"
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.GradientActiveCaption
		Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label10.Dock = System.Windows.Forms.DockStyle.Top
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.Location = New System.Drawing.Point(0, 0)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(400, 29)
		Me.Label10.TabIndex = 2
		Me.Label10.Text = "Stammliste Arbeitskräfte"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Panel_Ger
		'
		Me.Panel_Ger.Controls.Add(Me.TreeView_Ger)
		Me.Panel_Ger.Controls.Add(Me.Panel1)
		Me.Panel_Ger.Controls.Add(Me.Panel_GerProps)
		Me.Panel_Ger.Controls.Add(Me.Label16)
		Me.Panel_Ger.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel_Ger.Location = New System.Drawing.Point(400, 166)
		Me.Panel_Ger.Name = "Panel_Ger"
		Me.Panel_Ger.Size = New System.Drawing.Size(407, 654)
		Me.Panel_Ger.TabIndex = 57
		'
		'TreeView_Ger
		'
		Me.TreeView_Ger.BackColor = System.Drawing.Color.White
		Me.TreeView_Ger.ContextMenuStrip = Me.ContextMenuStrip_TreeView
		Me.TreeView_Ger.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TreeView_Ger.HideSelection = False
		Me.TreeView_Ger.Location = New System.Drawing.Point(28, 29)
		Me.TreeView_Ger.Name = "TreeView_Ger"
		Me.TreeView_Ger.Size = New System.Drawing.Size(379, 377)
		Me.TreeView_Ger.TabIndex = 20
		'
		'Panel1
		'
		Me.Panel1.AutoSize = True
		Me.Panel1.BackColor = System.Drawing.Color.White
		Me.Panel1.Controls.Add(Me.Button_ExpandAllGer)
		Me.Panel1.Controls.Add(Me.Button_CollapsAllGer)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
		Me.Panel1.Location = New System.Drawing.Point(0, 29)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(28, 377)
		Me.Panel1.TabIndex = 48
		'
		'Button_ExpandAllGer
		'
		Me.Button_ExpandAllGer.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
		Me.Button_ExpandAllGer.Image = My.Resources.Resources.node_plus
		Me.Button_ExpandAllGer.Location = New System.Drawing.Point(1, 43)
		Me.Button_ExpandAllGer.Name = "Button_ExpandAllGer"
		Me.Button_ExpandAllGer.Size = New System.Drawing.Size(24, 24)
		Me.Button_ExpandAllGer.TabIndex = 76
		Me.Button_ExpandAllGer.UseVisualStyleBackColor = False
		'
		'Button_CollapsAllGer
		'
		Me.Button_CollapsAllGer.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
		Me.Button_CollapsAllGer.Image = My.Resources.Resources.node_minus
		Me.Button_CollapsAllGer.Location = New System.Drawing.Point(1, 13)
		Me.Button_CollapsAllGer.Name = "Button_CollapsAllGer"
		Me.Button_CollapsAllGer.Size = New System.Drawing.Size(24, 24)
		Me.Button_CollapsAllGer.TabIndex = 75
		Me.Button_CollapsAllGer.UseVisualStyleBackColor = False
		'
		'Panel_GerProps
		'
		Me.Panel_GerProps.BackColor = System.Drawing.Color.White
		Me.Panel_GerProps.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel_GerProps.Controls.Add(Me.PictureBox_GerInUse)
		Me.Panel_GerProps.Controls.Add(Me.Label_GerMsg)
		Me.Panel_GerProps.Controls.Add(Me.CheckBox_GerAktiv)
		Me.Panel_GerProps.Controls.Add(Me.CheckBox_GerUsed)
		Me.Panel_GerProps.Controls.Add(Me.ComboBox_GerTyp)
		Me.Panel_GerProps.Controls.Add(Me.ComboBox_GerBez)
		Me.Panel_GerProps.Controls.Add(Me.ComboBox_GerGruppe)
		Me.Panel_GerProps.Controls.Add(Me.Label8)
		Me.Panel_GerProps.Controls.Add(Me.Label9)
		Me.Panel_GerProps.Controls.Add(Me.Label_GerID)
		Me.Panel_GerProps.Controls.Add(Me.Label12)
		Me.Panel_GerProps.Controls.Add(Me.Label13)
		Me.Panel_GerProps.Controls.Add(Me.Label15)
		Me.Panel_GerProps.Controls.Add(Me.MenuStrip_Ger)
		Me.Panel_GerProps.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Panel_GerProps.Location = New System.Drawing.Point(0, 406)
		Me.Panel_GerProps.Name = "Panel_GerProps"
		Me.Panel_GerProps.Size = New System.Drawing.Size(407, 248)
		Me.Panel_GerProps.TabIndex = 21
		'
		'PictureBox_GerInUse
		'
		Me.PictureBox_GerInUse.Location = New System.Drawing.Point(129, 207)
		Me.PictureBox_GerInUse.Name = "PictureBox_GerInUse"
		Me.PictureBox_GerInUse.Size = New System.Drawing.Size(16, 16)
		Me.PictureBox_GerInUse.TabIndex = 66
		Me.PictureBox_GerInUse.TabStop = False
		'
		'Label_GerMsg
		'
		Me.Label_GerMsg.ForeColor = System.Drawing.Color.Black
		Me.Label_GerMsg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label_GerMsg.Location = New System.Drawing.Point(151, 204)
		Me.Label_GerMsg.Name = "Label_GerMsg"
		Me.Label_GerMsg.Size = New System.Drawing.Size(239, 34)
		Me.Label_GerMsg.TabIndex = 65
		Me.Label_GerMsg.Text = "Pers_Msg"
		'
		'CheckBox_GerAktiv
		'
		Me.CheckBox_GerAktiv.Enabled = False
		Me.CheckBox_GerAktiv.Location = New System.Drawing.Point(128, 168)
		Me.CheckBox_GerAktiv.Name = "CheckBox_GerAktiv"
		Me.CheckBox_GerAktiv.Size = New System.Drawing.Size(86, 33)
		Me.CheckBox_GerAktiv.TabIndex = 64
		Me.CheckBox_GerAktiv.Text = "Aktiv"
		Me.CheckBox_GerAktiv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.CheckBox_GerAktiv.UseVisualStyleBackColor = True
		'
		'CheckBox_GerUsed
		'
		Me.CheckBox_GerUsed.AutoSize = True
		Me.CheckBox_GerUsed.Enabled = False
		Me.CheckBox_GerUsed.Location = New System.Drawing.Point(262, 173)
		Me.CheckBox_GerUsed.Name = "CheckBox_GerUsed"
		Me.CheckBox_GerUsed.Size = New System.Drawing.Size(127, 17)
		Me.CheckBox_GerUsed.TabIndex = 63
		Me.CheckBox_GerUsed.TabStop = False
		Me.CheckBox_GerUsed.Text = "Gerät wird verwendet"
		Me.CheckBox_GerUsed.UseVisualStyleBackColor = True
		Me.CheckBox_GerUsed.Visible = False
		'
		'ComboBox_GerTyp
		'
		Me.ComboBox_GerTyp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
		Me.ComboBox_GerTyp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.ComboBox_GerTyp.Enabled = False
		Me.ComboBox_GerTyp.FormattingEnabled = True
		Me.ComboBox_GerTyp.Items.AddRange(New Object() {"Eigengerät", "Mietgerät", "Fremdgerät"})
		Me.ComboBox_GerTyp.Location = New System.Drawing.Point(128, 110)
		Me.ComboBox_GerTyp.Name = "ComboBox_GerTyp"
		Me.ComboBox_GerTyp.Size = New System.Drawing.Size(261, 21)
		Me.ComboBox_GerTyp.TabIndex = 62
		'
		'ComboBox_GerBez
		'
		Me.ComboBox_GerBez.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
		Me.ComboBox_GerBez.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.ComboBox_GerBez.Enabled = False
		Me.ComboBox_GerBez.FormattingEnabled = True
		Me.ComboBox_GerBez.Items.AddRange(New Object() {"Eigengerät", "Mietgerät", "Fremdgerät"})
		Me.ComboBox_GerBez.Location = New System.Drawing.Point(128, 83)
		Me.ComboBox_GerBez.Name = "ComboBox_GerBez"
		Me.ComboBox_GerBez.Size = New System.Drawing.Size(261, 21)
		Me.ComboBox_GerBez.TabIndex = 61
		'
		'ComboBox_GerGruppe
		'
		Me.ComboBox_GerGruppe.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
		Me.ComboBox_GerGruppe.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
		Me.ComboBox_GerGruppe.Enabled = False
		Me.ComboBox_GerGruppe.FormattingEnabled = True
		Me.ComboBox_GerGruppe.Items.AddRange(New Object() {"Eigengerät", "Mietgerät", "Fremdgerät"})
		Me.ComboBox_GerGruppe.Location = New System.Drawing.Point(128, 56)
		Me.ComboBox_GerGruppe.Name = "ComboBox_GerGruppe"
		Me.ComboBox_GerGruppe.Size = New System.Drawing.Size(261, 21)
		Me.ComboBox_GerGruppe.TabIndex = 59
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(18, 56)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(42, 13)
		Me.Label8.TabIndex = 58
		Me.Label8.Text = "Gruppe"
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.Location = New System.Drawing.Point(18, 177)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(31, 13)
		Me.Label9.TabIndex = 57
		Me.Label9.Text = "Aktiv"
		'
		'Label_GerID
		'
		Me.Label_GerID.AutoSize = True
		Me.Label_GerID.Location = New System.Drawing.Point(125, 40)
		Me.Label_GerID.Name = "Label_GerID"
		Me.Label_GerID.Size = New System.Drawing.Size(16, 13)
		Me.Label_GerID.TabIndex = 56
		Me.Label_GerID.Text = "---"
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.Location = New System.Drawing.Point(18, 113)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(25, 13)
		Me.Label12.TabIndex = 55
		Me.Label12.Text = "Typ"
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.Location = New System.Drawing.Point(18, 86)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(69, 13)
		Me.Label13.TabIndex = 54
		Me.Label13.Text = "Bezeichnung"
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.Location = New System.Drawing.Point(18, 40)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(75, 13)
		Me.Label15.TabIndex = 52
		Me.Label15.Text = "RessourcenID"
		'
		'MenuStrip_Ger
		'
		Me.MenuStrip_Ger.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
		Me.MenuStrip_Ger.Font = New System.Drawing.Font("Segoe UI", 12.0!)
		Me.MenuStrip_Ger.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GerNeuToolStripMenuItem1, Me.GerSpeichernToolStripMenuItem, Me.GerÄndernToolStripMenuItem2, Me.GerLöschenToolStripMenuItem3})
		Me.MenuStrip_Ger.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
		Me.MenuStrip_Ger.Location = New System.Drawing.Point(0, 0)
		Me.MenuStrip_Ger.Name = "MenuStrip_Ger"
		Me.MenuStrip_Ger.Size = New System.Drawing.Size(405, 29)
		Me.MenuStrip_Ger.TabIndex = 47
		Me.MenuStrip_Ger.Text = "MenuStrip2"
		'
		'GerNeuToolStripMenuItem1
		'
		Me.GerNeuToolStripMenuItem1.Image = My.Resources.Resources.check_circle
		Me.GerNeuToolStripMenuItem1.Name = "GerNeuToolStripMenuItem1"
		Me.GerNeuToolStripMenuItem1.Size = New System.Drawing.Size(67, 25)
		Me.GerNeuToolStripMenuItem1.Text = "Neu"
		'
		'GerSpeichernToolStripMenuItem
		'
		Me.GerSpeichernToolStripMenuItem.Enabled = False
		Me.GerSpeichernToolStripMenuItem.Image = My.Resources.Resources.device_hdd
		Me.GerSpeichernToolStripMenuItem.Name = "GerSpeichernToolStripMenuItem"
		Me.GerSpeichernToolStripMenuItem.Size = New System.Drawing.Size(107, 25)
		Me.GerSpeichernToolStripMenuItem.Text = "Speichern"
		'
		'GerÄndernToolStripMenuItem2
		'
		Me.GerÄndernToolStripMenuItem2.Enabled = False
		Me.GerÄndernToolStripMenuItem2.Image = My.Resources.Resources.pen
		Me.GerÄndernToolStripMenuItem2.Name = "GerÄndernToolStripMenuItem2"
		Me.GerÄndernToolStripMenuItem2.Size = New System.Drawing.Size(89, 25)
		Me.GerÄndernToolStripMenuItem2.Text = "Ändern"
		Me.GerÄndernToolStripMenuItem2.Visible = False
		'
		'GerLöschenToolStripMenuItem3
		'
		Me.GerLöschenToolStripMenuItem3.Enabled = False
		Me.GerLöschenToolStripMenuItem3.Image = My.Resources.Resources.trash3
		Me.GerLöschenToolStripMenuItem3.Name = "GerLöschenToolStripMenuItem3"
		Me.GerLöschenToolStripMenuItem3.Size = New System.Drawing.Size(95, 25)
		Me.GerLöschenToolStripMenuItem3.Text = "Löschen"
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.SystemColors.GradientActiveCaption
		Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label16.Dock = System.Windows.Forms.DockStyle.Top
		Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.Location = New System.Drawing.Point(0, 0)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(407, 29)
		Me.Label16.TabIndex = 19
		Me.Label16.Text = "Stammliste Geräte"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'ToolStrip_Firmen
		'
		Me.ToolStrip_Firmen.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
		Me.ToolStrip_Firmen.Font = New System.Drawing.Font("Segoe UI", 12.0!)
		Me.ToolStrip_Firmen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_NeuFirma, Me.ToolStripButton_AktivierenFirma, Me.ToolStripButton_DeaktivierenFirma, Me.ToolStripButton_DeleteFirma, Me.ToolStripTextBox_FrimaName, Me.ToolStripButton_FirmaSpeichern, Me.ToolStripButton_FirmaSpeichernAbrechen})
		Me.ToolStrip_Firmen.Location = New System.Drawing.Point(0, 94)
		Me.ToolStrip_Firmen.Name = "ToolStrip_Firmen"
		Me.ToolStrip_Firmen.Size = New System.Drawing.Size(807, 28)
		Me.ToolStrip_Firmen.TabIndex = 58
		Me.ToolStrip_Firmen.Text = "ToolStrip1"
		'
		'ToolStripButton_NeuFirma
		'
		Me.ToolStripButton_NeuFirma.Image = My.Resources.Resources.check_circle
		Me.ToolStripButton_NeuFirma.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton_NeuFirma.Name = "ToolStripButton_NeuFirma"
		Me.ToolStripButton_NeuFirma.Size = New System.Drawing.Size(59, 25)
		Me.ToolStripButton_NeuFirma.Text = "Neu"
		'
		'ToolStripButton_AktivierenFirma
		'
		Me.ToolStripButton_AktivierenFirma.Image = My.Resources.Resources.eye_fill
		Me.ToolStripButton_AktivierenFirma.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton_AktivierenFirma.Name = "ToolStripButton_AktivierenFirma"
		Me.ToolStripButton_AktivierenFirma.Size = New System.Drawing.Size(65, 25)
		Me.ToolStripButton_AktivierenFirma.Text = "Aktiv"
		'
		'ToolStripButton_DeaktivierenFirma
		'
		Me.ToolStripButton_DeaktivierenFirma.Image = My.Resources.Resources.eye
		Me.ToolStripButton_DeaktivierenFirma.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton_DeaktivierenFirma.Name = "ToolStripButton_DeaktivierenFirma"
		Me.ToolStripButton_DeaktivierenFirma.Size = New System.Drawing.Size(76, 25)
		Me.ToolStripButton_DeaktivierenFirma.Text = "Inaktiv"
		'
		'ToolStripButton_DeleteFirma
		'
		Me.ToolStripButton_DeleteFirma.Image = My.Resources.Resources.trash3
		Me.ToolStripButton_DeleteFirma.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton_DeleteFirma.Name = "ToolStripButton_DeleteFirma"
		Me.ToolStripButton_DeleteFirma.Size = New System.Drawing.Size(87, 25)
		Me.ToolStripButton_DeleteFirma.Text = "Löschen"
		'
		'ToolStripTextBox_FrimaName
		'
		Me.ToolStripTextBox_FrimaName.Font = New System.Drawing.Font("Segoe UI", 9.0!)
		Me.ToolStripTextBox_FrimaName.Name = "ToolStripTextBox_FrimaName"
		Me.ToolStripTextBox_FrimaName.Size = New System.Drawing.Size(100, 28)
		Me.ToolStripTextBox_FrimaName.Visible = False
		'
		'ToolStripButton_FirmaSpeichern
		'
		Me.ToolStripButton_FirmaSpeichern.Image = My.Resources.Resources.floppy
		Me.ToolStripButton_FirmaSpeichern.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton_FirmaSpeichern.Name = "ToolStripButton_FirmaSpeichern"
		Me.ToolStripButton_FirmaSpeichern.Size = New System.Drawing.Size(99, 25)
		Me.ToolStripButton_FirmaSpeichern.Text = "Speichern"
		Me.ToolStripButton_FirmaSpeichern.Visible = False
		'
		'ToolStripButton_FirmaSpeichernAbrechen
		'
		Me.ToolStripButton_FirmaSpeichernAbrechen.Image = My.Resources.Resources.x_circle
		Me.ToolStripButton_FirmaSpeichernAbrechen.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton_FirmaSpeichernAbrechen.Name = "ToolStripButton_FirmaSpeichernAbrechen"
		Me.ToolStripButton_FirmaSpeichernAbrechen.Size = New System.Drawing.Size(105, 25)
		Me.ToolStripButton_FirmaSpeichernAbrechen.Text = "Abbrechen"
		Me.ToolStripButton_FirmaSpeichernAbrechen.Visible = False
		'
		'dlg_Ressourcenpool
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.ClientSize = New System.Drawing.Size(807, 820)
		Me.Controls.Add(Me.Panel_Ger)
		Me.Controls.Add(Me.Panel_Pers)
		Me.Controls.Add(Me.ToolStrip_Firma)
		Me.Controls.Add(Me.ToolStrip_Firmen)
		Me.Controls.Add(Me.Label24)
		Me.Controls.Add(Me.Panel_Menu)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "dlg_Ressourcenpool"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Ressourcenpool"
		Me.ContextMenuStrip_TreeView.ResumeLayout(False)
		Me.Panel_Menu.ResumeLayout(False)
		Me.ToolStrip_Firma.ResumeLayout(False)
		Me.ToolStrip_Firma.PerformLayout()
		Me.Panel_Pers.ResumeLayout(False)
		Me.Panel_Pers.PerformLayout()
		Me.Panel2.ResumeLayout(False)
		Me.Panel_PersProps.ResumeLayout(False)
		Me.Panel_PersProps.PerformLayout()
		CType(Me.PictureBox_PersInUse, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MenuStrip_Pers.ResumeLayout(False)
		Me.MenuStrip_Pers.PerformLayout()
		Me.Panel_Ger.ResumeLayout(False)
		Me.Panel_Ger.PerformLayout()
		Me.Panel1.ResumeLayout(False)
		Me.Panel_GerProps.ResumeLayout(False)
		Me.Panel_GerProps.PerformLayout()
		CType(Me.PictureBox_GerInUse, System.ComponentModel.ISupportInitialize).EndInit()
		Me.MenuStrip_Ger.ResumeLayout(False)
		Me.MenuStrip_Ger.PerformLayout()
		Me.ToolStrip_Firmen.ResumeLayout(False)
		Me.ToolStrip_Firmen.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents ContextMenuStrip_TreeView As ContextMenuStrip
	Friend WithEvents ToolStripMenuItem_Expand As ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem_Collapse As ToolStripMenuItem
	Friend WithEvents Panel_Menu As Panel
	Friend WithEvents Button_Close As Button
	Friend WithEvents Panel7 As Panel
	Friend WithEvents Button_OK As Button
	Friend WithEvents Label24 As Label
	Friend WithEvents ToolStrip_Firma As ToolStrip
	Friend WithEvents ToolStripButton1 As ToolStripButton
	Friend WithEvents Panel_Pers As Panel
	Friend WithEvents TreeView_Pers As TreeView
	Friend WithEvents Label10 As Label
	Friend WithEvents Panel_PersProps As Panel
	Friend WithEvents MenuStrip_Pers As MenuStrip
	Friend WithEvents PersHinzufügenToolStripMenuItem As ToolStripMenuItem
	Friend WithEvents PersSpeichernToolStripMenuItem As ToolStripMenuItem
	Friend WithEvents PersÄndernToolStripMenuItem As ToolStripMenuItem
	Friend WithEvents PersLöschenToolStripMenuItem As ToolStripMenuItem
	Friend WithEvents Label_PersID As Label
	Friend WithEvents Label1 As Label
	Friend WithEvents PictureBox_PersInUse As PictureBox
	Friend WithEvents Label_PersMsg As Label
	Friend WithEvents CheckBox_PersUsed As CheckBox
	Friend WithEvents CheckBox_PersAktiv As CheckBox
	Friend WithEvents Label6 As Label
	Friend WithEvents ComboBox_PersName As ComboBox
	Friend WithEvents ComboBox_PersBez As ComboBox
	Friend WithEvents ComboBox_PersGruppe As ComboBox
	Friend WithEvents Label7 As Label
	Friend WithEvents ComboBox_PersArt As ComboBox
	Friend WithEvents Label5 As Label
	Friend WithEvents Label4 As Label
	Friend WithEvents Label3 As Label
	Friend WithEvents Panel_GerProps As Panel
	Friend WithEvents MenuStrip_Ger As MenuStrip
	Friend WithEvents GerNeuToolStripMenuItem1 As ToolStripMenuItem
	Friend WithEvents GerSpeichernToolStripMenuItem As ToolStripMenuItem
	Friend WithEvents GerÄndernToolStripMenuItem2 As ToolStripMenuItem
	Friend WithEvents GerLöschenToolStripMenuItem3 As ToolStripMenuItem
	Friend WithEvents TreeView_Ger As TreeView
	Friend WithEvents Label16 As Label
	Friend WithEvents Panel_Ger As Panel
	Friend WithEvents PictureBox_GerInUse As PictureBox
	Friend WithEvents Label_GerMsg As Label
	Friend WithEvents CheckBox_GerAktiv As CheckBox
	Friend WithEvents CheckBox_GerUsed As CheckBox
	Friend WithEvents ComboBox_GerTyp As ComboBox
	Friend WithEvents ComboBox_GerBez As ComboBox
	Friend WithEvents ComboBox_GerGruppe As ComboBox
	Friend WithEvents Label8 As Label
	Friend WithEvents Label9 As Label
	Friend WithEvents Label_GerID As Label
	Friend WithEvents Label12 As Label
	Friend WithEvents Label13 As Label
	Friend WithEvents Label15 As Label
	Friend WithEvents ToolStrip_Firmen As ToolStrip
	Friend WithEvents ToolStripButton_NeuFirma As ToolStripButton
	Friend WithEvents ToolStripButton_AktivierenFirma As ToolStripButton
	Friend WithEvents ToolStripButton_DeleteFirma As ToolStripButton
	Friend WithEvents ToolStripButton_DeaktivierenFirma As ToolStripButton
	Friend WithEvents ToolStripTextBox_FrimaName As ToolStripTextBox
	Friend WithEvents ToolStripButton_FirmaSpeichern As ToolStripButton
	Friend WithEvents ToolStripButton_FirmaSpeichernAbrechen As ToolStripButton
	Friend WithEvents Panel2 As Panel
	Friend WithEvents Button_ExpandAllPers As Button
	Friend WithEvents Button_CollapsAllPers As Button
	Friend WithEvents Panel1 As Panel
	Friend WithEvents Button_ExpandAllGer As Button
	Friend WithEvents Button_CollapsAllGer As Button
End Class
