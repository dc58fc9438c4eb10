Partial Class dlg_BTB
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_BTB))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Panel5.Controls.Add(Label47)
        Panel5.Controls.Add(MaskedTextBox_PersZeitPause)
        Panel5.Controls.Add(MaskedTextBox_PersZeitBis)
        Panel5.Controls.Add(MaskedTextBox_PersZeitVon)
        Panel5.Controls.Add(NumericUpDown_PersCount)
        Panel5.Controls.Add(Label46)
        Panel5.Controls.Add(Label45)
        Panel5.Controls.Add(Label44)
        Panel5.Controls.Add(Label42)
        Panel5.Controls.Add(Label41)
        Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Panel5.Location = New System.Drawing.Point(28, 276)
        Panel5.Name = "Panel5"
        Panel5.Size = New System.Drawing.Size(538, 44)
        Panel5.TabIndex = 8
        '
        'TextBox_PersDauerTTL
        '
        TextBox_PersDauerTTL.Location = New System.Drawing.Point(262, 20)
        TextBox_PersDauerTTL.Name = "TextBox_PersDauerTTL"
        TextBox_PersDauerTTL.ReadOnly = True
        TextBox_PersDauerTTL.Size = New System.Drawing.Size(40, 20)
        TextBox_PersDauerTTL.TabIndex = 45
        '
        'Label_PersID
        '
        Label_PersID.AutoSize = True
        Label_PersID.Location = New System.Drawing.Point(543, 6)
        Label_PersID.Name = "Label_PersID"
        Label_PersID.Size = New System.Drawing.Size(16, 13)
        Label_PersID.TabIndex = 36
        Label_PersID.Text = "---"
        Label_PersID.Visible = False
        '
        'Label54
        '
        Label54.AutoSize = True
        Label54.Location = New System.Drawing.Point(471, 6)
        Label54.Name = "Label54"
        Label54.Size = New System.Drawing.Size(75, 13)
        Label54.TabIndex = 32
        Label54.Text = "RessourcenID"
        Label54.Visible = False
        '
        'MaskedTextBox_PersZeitDauer
        '
        MaskedTextBox_PersZeitDauer.Location = New System.Drawing.Point(216, 20)
        MaskedTextBox_PersZeitDauer.Mask = "90:00"
        MaskedTextBox_PersZeitDauer.Name = "MaskedTextBox_PersZeitDauer"
        MaskedTextBox_PersZeitDauer.ReadOnly = True
        MaskedTextBox_PersZeitDauer.Size = New System.Drawing.Size(40, 20)
        MaskedTextBox_PersZeitDauer.TabIndex = 12
        MaskedTextBox_PersZeitDauer.ValidatingType = GetType(Date)
        '
        'Label48
        '
        Label48.AutoSize = True
        Label48.Location = New System.Drawing.Point(119, 6)
        Label48.Name = "Label48"
        Label48.Size = New System.Drawing.Size(20, 13)
        Label48.TabIndex = 11
        Label48.Text = "bis"
        '
        'Label47
        '
        Label47.AutoSize = True
        Label47.Location = New System.Drawing.Point(73, 5)
        Label47.Name = "Label47"
        Label47.Size = New System.Drawing.Size(25, 13)
        Label47.TabIndex = 10
        Label47.Text = "von"
        '
        'MaskedTextBox_PersZeitPause
        '
        MaskedTextBox_PersZeitPause.Location = New System.Drawing.Point(168, 20)
        MaskedTextBox_PersZeitPause.Mask = "90:00"
        MaskedTextBox_PersZeitPause.Name = "MaskedTextBox_PersZeitPause"
        MaskedTextBox_PersZeitPause.Size = New System.Drawing.Size(40, 20)
        MaskedTextBox_PersZeitPause.TabIndex = 9
        MaskedTextBox_PersZeitPause.ValidatingType = GetType(Date)
        '
        'MaskedTextBox_PersZeitBis
        '
        MaskedTextBox_PersZeitBis.Location = New System.Drawing.Point(122, 20)
        MaskedTextBox_PersZeitBis.Mask = "90:00"
        MaskedTextBox_PersZeitBis.Name = "MaskedTextBox_PersZeitBis"
        MaskedTextBox_PersZeitBis.Size = New System.Drawing.Size(40, 20)
        MaskedTextBox_PersZeitBis.TabIndex = 8
        MaskedTextBox_PersZeitBis.ValidatingType = GetType(Date)
        '
        'MaskedTextBox_PersZeitVon
        '
        MaskedTextBox_PersZeitVon.Location = New System.Drawing.Point(76, 20)
        MaskedTextBox_PersZeitVon.Mask = "90:00"
        MaskedTextBox_PersZeitVon.Name = "MaskedTextBox_PersZeitVon"
        MaskedTextBox_PersZeitVon.Size = New System.Drawing.Size(40, 20)
        MaskedTextBox_PersZeitVon.TabIndex = 7
        MaskedTextBox_PersZeitVon.ValidatingType = GetType(Date)
        '
        'NumericUpDown_PersCount
        '
        NumericUpDown_PersCount.Location = New System.Drawing.Point(4, 20)
        NumericUpDown_PersCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NumericUpDown_PersCount.Name = "NumericUpDown_PersCount"
        NumericUpDown_PersCount.Size = New System.Drawing.Size(65, 20)
        NumericUpDown_PersCount.TabIndex = 6
        NumericUpDown_PersCount.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label46
        '
        Label46.AutoSize = True
        Label46.Location = New System.Drawing.Point(259, 8)
        Label46.Name = "Label46"
        Label46.Size = New System.Drawing.Size(44, 13)
        Label46.TabIndex = 5
        Label46.Text = "AZ ges,"
        '
        'Label45
        '
        Label45.AutoSize = True
        Label45.Location = New System.Drawing.Point(213, 8)
        Label45.Name = "Label45"
        Label45.Size = New System.Drawing.Size(24, 13)
        Label45.TabIndex = 4
        Label45.Text = "AZ "
        '
        'Label44
        '
        Label44.AutoSize = True
        Label44.Location = New System.Drawing.Point(165, 6)
        Label44.Name = "Label44"
        Label44.Size = New System.Drawing.Size(37, 13)
        Label44.TabIndex = 3
        Label44.Text = "Pause"
        '
        'Label42
        '
        Label42.AutoSize = True
        Label42.Location = New System.Drawing.Point(15, 241)
        Label42.Name = "Label42"
        Label42.Size = New System.Drawing.Size(55, 13)
        Label42.TabIndex = 1
        Label42.Text = "Arbeitszeit"
        '
        'Label41
        '
        Label41.AutoSize = True
        Label41.Location = New System.Drawing.Point(1, 6)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(39, 13)
        Label41.TabIndex = 0
        Label41.Text = "Anzahl"
        '
        'Panel2
        '
        Panel2.AutoSize = True
        Panel2.BackColor = System.Drawing.Color.White
        Panel2.Controls.Add(Button_CheckAllPers)
        Panel2.Controls.Add(Button_ExpandAllPers)
        Panel2.Controls.Add(Button_CollapsAllPers)
        Panel2.Controls.Add(Button_UncheckAllPers)
        Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Panel2.Location = New System.Drawing.Point(0, 0)
        Panel2.Name = "Panel2"
        Panel2.Size = New System.Drawing.Size(28, 320)
        Panel2.TabIndex = 46
        '
        'Button_CheckAllPers
        '
        Button_CheckAllPers.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Button_CheckAllPers.Image = My.Resources.Resources.check_square
        Button_CheckAllPers.Location = New System.Drawing.Point(1, 6)
        Button_CheckAllPers.Name = "Button_CheckAllPers"
        Button_CheckAllPers.Size = New System.Drawing.Size(24, 24)
        Button_CheckAllPers.TabIndex = 77
        Button_CheckAllPers.UseVisualStyleBackColor = False
        '
        'Button_ExpandAllPers
        '
        Button_ExpandAllPers.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Button_ExpandAllPers.Image = My.Resources.Resources.node_plus
        Button_ExpandAllPers.Location = New System.Drawing.Point(1, 96)
        Button_ExpandAllPers.Name = "Button_ExpandAllPers"
        Button_ExpandAllPers.Size = New System.Drawing.Size(24, 24)
        Button_ExpandAllPers.TabIndex = 76
        Button_ExpandAllPers.UseVisualStyleBackColor = False
        '
        'Button_CollapsAllPers
        '
        Button_CollapsAllPers.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Button_CollapsAllPers.Image = My.Resources.Resources.node_minus
        Button_CollapsAllPers.Location = New System.Drawing.Point(1, 66)
        Button_CollapsAllPers.Name = "Button_CollapsAllPers"
        Button_CollapsAllPers.Size = New System.Drawing.Size(24, 24)
        Button_CollapsAllPers.TabIndex = 75
        Button_CollapsAllPers.UseVisualStyleBackColor = False
        '
        'Button_UncheckAllPers
        '
        Button_UncheckAllPers.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Button_UncheckAllPers.Image = My.Resources.Resources.square
        Button_UncheckAllPers.Location = New System.Drawing.Point(1, 36)
        Button_UncheckAllPers.Name = "Button_UncheckAllPers"
        Button_UncheckAllPers.Size = New System.Drawing.Size(24, 24)
        Button_UncheckAllPers.TabIndex = 74
        Button_UncheckAllPers.UseVisualStyleBackColor = False
        '
        'MenuStrip_Pers
        '
        MenuStrip_Pers.AllowMerge = False
        MenuStrip_Pers.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        MenuStrip_Pers.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        MenuStrip_Pers.ImageScalingSize = New System.Drawing.Size(20, 20)
        MenuStrip_Pers.Items.AddRange(New System.Windows.Forms.ToolStripItem() {PersHinzufügenToolStripMenuItem, PersÄndernToolStripMenuItem, PersLöschenToolStripMenuItem})
        MenuStrip_Pers.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        MenuStrip_Pers.Location = New System.Drawing.Point(3, 3)
        MenuStrip_Pers.Name = "MenuStrip_Pers"
        MenuStrip_Pers.Padding = New System.Windows.Forms.Padding(3, 1, 0, 1)
        MenuStrip_Pers.Size = New System.Drawing.Size(566, 27)
        MenuStrip_Pers.TabIndex = 35
        MenuStrip_Pers.Text = "MenuStrip2"
        '
        'PersHinzufügenToolStripMenuItem
        '
        PersHinzufügenToolStripMenuItem.Enabled = False
        PersHinzufügenToolStripMenuItem.Image = My.Resources.Resources.plus_circle
        PersHinzufügenToolStripMenuItem.Name = "PersHinzufügenToolStripMenuItem"
        PersHinzufügenToolStripMenuItem.Size = New System.Drawing.Size(122, 25)
        PersHinzufügenToolStripMenuItem.Text = "Hinzufügen"
        '
        'PersÄndernToolStripMenuItem
        '
        PersÄndernToolStripMenuItem.Enabled = False
        PersÄndernToolStripMenuItem.Image = My.Resources.Resources.pen
        PersÄndernToolStripMenuItem.Name = "PersÄndernToolStripMenuItem"
        PersÄndernToolStripMenuItem.Size = New System.Drawing.Size(93, 25)
        PersÄndernToolStripMenuItem.Text = "Ändern"
        '
        'PersLöschenToolStripMenuItem
        '
        PersLöschenToolStripMenuItem.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        PersLöschenToolStripMenuItem.Enabled = False
        PersLöschenToolStripMenuItem.Image = My.Resources.Resources.trash3
        PersLöschenToolStripMenuItem.Name = "PersLöschenToolStripMenuItem"
        PersLöschenToolStripMenuItem.Size = New System.Drawing.Size(99, 25)
        PersLöschenToolStripMenuItem.Text = "Löschen"
        '
        'TabControl_Ger
        '
        TabControl_Ger.Controls.Add(TabPage_Ger)
        TabControl_Ger.Dock = System.Windows.Forms.DockStyle.Right
        TabControl_Ger.Location = New System.Drawing.Point(1152, 60)
        TabControl_Ger.Name = "TabControl_Ger"
        TabControl_Ger.SelectedIndex = 0
        TabControl_Ger.Size = New System.Drawing.Size(580, 495)
        TabControl_Ger.TabIndex = 4
        '
        'TabPage_Ger
        '
        TabPage_Ger.Controls.Add(ComboBox_EditGerChange)
        TabPage_Ger.Controls.Add(Splitter3)
        TabPage_Ger.Controls.Add(ListView_Ger)
        TabPage_Ger.Controls.Add(Label_InfoGer)
        TabPage_Ger.Controls.Add(Panel6)
        TabPage_Ger.Controls.Add(MenuStrip_Gerate)
        TabPage_Ger.Location = New System.Drawing.Point(4, 22)
        TabPage_Ger.Name = "TabPage_Ger"
        TabPage_Ger.Padding = New System.Windows.Forms.Padding(3)
        TabPage_Ger.Size = New System.Drawing.Size(572, 469)
        TabPage_Ger.TabIndex = 0
        TabPage_Ger.Text = "Geräte"
        TabPage_Ger.UseVisualStyleBackColor = True
        '
        'ComboBox_EditGerChange
        '
        ComboBox_EditGerChange.DropDownHeight = 150
        ComboBox_EditGerChange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBox_EditGerChange.FormattingEnabled = True
        ComboBox_EditGerChange.IntegralHeight = False
        ComboBox_EditGerChange.Location = New System.Drawing.Point(34, 394)
        ComboBox_EditGerChange.Name = "ComboBox_EditGerChange"
        ComboBox_EditGerChange.Size = New System.Drawing.Size(121, 21)
        ComboBox_EditGerChange.TabIndex = 40
        ComboBox_EditGerChange.Visible = False
        '
        'Splitter3
        '
        Splitter3.Dock = System.Windows.Forms.DockStyle.Top
        Splitter3.Location = New System.Drawing.Point(3, 350)
        Splitter3.Name = "Splitter3"
        Splitter3.Size = New System.Drawing.Size(566, 5)
        Splitter3.TabIndex = 39
        Splitter3.TabStop = False
        '
        'ListView_Ger
        '
        ListView_Ger.BackColor = System.Drawing.Color.White
        ListView_Ger.CheckBoxes = True
        ListView_Ger.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader11, ColumnHeader13, ColumnHeader14, ColumnHeader15, ColumnHeader16, ColumnHeader17, ColumnHeader18, ColumnHeader3, ColumnHeader10})
        ListView_Ger.Dock = System.Windows.Forms.DockStyle.Fill
        ListView_Ger.FullRowSelect = True
        ListView_Ger.HideSelection = False
        ListView_Ger.Location = New System.Drawing.Point(3, 350)
        ListView_Ger.MultiSelect = False
        ListView_Ger.Name = "ListView_Ger"
        ListView_Ger.Size = New System.Drawing.Size(566, 103)
        ListView_Ger.SmallImageList = ImageList_Check
        ListView_Ger.TabIndex = 35
        ListView_Ger.UseCompatibleStateImageBehavior = False
        ListView_Ger.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        ColumnHeader11.Text = "Anzahl"
        '
        'ColumnHeader13
        '
        ColumnHeader13.Text = "Qualifikation"
        '
        'ColumnHeader14
        '
        ColumnHeader14.Text = "Name"
        '
        'ColumnHeader15
        '
        ColumnHeader15.Text = "von"
        '
        'ColumnHeader16
        '
        ColumnHeader16.Text = "bis"
        '
        'ColumnHeader17
        '
        ColumnHeader17.Text = "Pause"
        '
        'ColumnHeader18
        '
        ColumnHeader18.Text = "Dauer"
        '
        'ColumnHeader3
        '
        ColumnHeader3.Text = "Gesamt"
        '
        'ColumnHeader10
        '
        ColumnHeader10.Text = "ID"
        '
        'Label_InfoGer
        '
        Label_InfoGer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label_InfoGer.Dock = System.Windows.Forms.DockStyle.Bottom
        Label_InfoGer.Location = New System.Drawing.Point(3, 453)
        Label_InfoGer.Name = "Label_InfoGer"
        Label_InfoGer.Size = New System.Drawing.Size(566, 13)
        Label_InfoGer.TabIndex = 38
        Label_InfoGer.Text = "Geräte: 0"
        '
        'Panel6
        '
        Panel6.Controls.Add(TreeView_Ger)
        Panel6.Controls.Add(Label_GerMsg)
        Panel6.Controls.Add(Panel7)
        Panel6.Controls.Add(Panel11)
        Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Panel6.Location = New System.Drawing.Point(3, 30)
        Panel6.Name = "Panel6"
        Panel6.Size = New System.Drawing.Size(566, 320)
        Panel6.TabIndex = 0
        '
        'TreeView_Ger
        '
        TreeView_Ger.BackColor = System.Drawing.Color.White
        TreeView_Ger.CheckBoxes = True
        TreeView_Ger.ContextMenuStrip = ContextMenuStrip_TreeView
        TreeView_Ger.Dock = System.Windows.Forms.DockStyle.Fill
        TreeView_Ger.HideSelection = False
        TreeView_Ger.ImageIndex = 0
        TreeView_Ger.ImageList = ImageList_Check
        TreeView_Ger.Indent = 19
        TreeView_Ger.LineColor = System.Drawing.Color.Silver
        TreeView_Ger.Location = New System.Drawing.Point(28, 0)
        TreeView_Ger.Name = "TreeView_Ger"
        TreeView_Ger.SelectedImageIndex = 0
        TreeView_Ger.Size = New System.Drawing.Size(538, 263)
        TreeView_Ger.TabIndex = 8
        '
        'Label_GerMsg
        '
        Label_GerMsg.AutoSize = True
        Label_GerMsg.Dock = System.Windows.Forms.DockStyle.Bottom
        Label_GerMsg.ForeColor = System.Drawing.Color.Red
        Label_GerMsg.Location = New System.Drawing.Point(28, 263)
        Label_GerMsg.Name = "Label_GerMsg"
        Label_GerMsg.Size = New System.Drawing.Size(45, 13)
        Label_GerMsg.TabIndex = 45
        Label_GerMsg.Text = "Label55"
        '
        'Panel7
        '
        Panel7.BackColor = System.Drawing.Color.White
        Panel7.Controls.Add(CheckBox_GerTimeIsPersTime)
        Panel7.Controls.Add(TextBox_GerDauerTTL)
        Panel7.Controls.Add(Label_GerID)
        Panel7.Controls.Add(Label62)
        Panel7.Controls.Add(MaskedTextBox_GerZeitDauer)
        Panel7.Controls.Add(Label63)
        Panel7.Controls.Add(Label64)
        Panel7.Controls.Add(MaskedTextBox_GerZeitPause)
        Panel7.Controls.Add(MaskedTextBox_GerZeitBis)
        Panel7.Controls.Add(MaskedTextBox_GerZeitVon)
        Panel7.Controls.Add(NumericUpDown_GerCount)
        Panel7.Controls.Add(Label65)
        Panel7.Controls.Add(Label66)
        Panel7.Controls.Add(Label67)
        Panel7.Controls.Add(Label69)
        Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Panel7.Location = New System.Drawing.Point(28, 276)
        Panel7.Name = "Panel7"
        Panel7.Size = New System.Drawing.Size(538, 44)
        Panel7.TabIndex = 9
        '
        'CheckBox_GerTimeIsPersTime
        '
        CheckBox_GerTimeIsPersTime.AutoSize = True
        CheckBox_GerTimeIsPersTime.Checked = True
        CheckBox_GerTimeIsPersTime.CheckState = System.Windows.Forms.CheckState.Checked
        CheckBox_GerTimeIsPersTime.Location = New System.Drawing.Point(307, 21)
        CheckBox_GerTimeIsPersTime.Name = "CheckBox_GerTimeIsPersTime"
        CheckBox_GerTimeIsPersTime.Size = New System.Drawing.Size(139, 17)
        CheckBox_GerTimeIsPersTime.TabIndex = 46
        CheckBox_GerTimeIsPersTime.Text = "Personalzeit verwenden"
        CheckBox_GerTimeIsPersTime.UseVisualStyleBackColor = True
        '
        'TextBox_GerDauerTTL
        '
        TextBox_GerDauerTTL.Location = New System.Drawing.Point(261, 20)
        TextBox_GerDauerTTL.Name = "TextBox_GerDauerTTL"
        TextBox_GerDauerTTL.ReadOnly = True
        TextBox_GerDauerTTL.Size = New System.Drawing.Size(40, 20)
        TextBox_GerDauerTTL.TabIndex = 45
        '
        'Label_GerID
        '
        Label_GerID.AutoSize = True
        Label_GerID.Location = New System.Drawing.Point(535, 8)
        Label_GerID.Name = "Label_GerID"
        Label_GerID.Size = New System.Drawing.Size(16, 13)
        Label_GerID.TabIndex = 36
        Label_GerID.Text = "---"
        Label_GerID.Visible = False
        '
        'Label62
        '
        Label62.AutoSize = True
        Label62.Location = New System.Drawing.Point(428, 8)
        Label62.Name = "Label62"
        Label62.Size = New System.Drawing.Size(75, 13)
        Label62.TabIndex = 32
        Label62.Text = "RessourcenID"
        Label62.Visible = False
        '
        'MaskedTextBox_GerZeitDauer
        '
        MaskedTextBox_GerZeitDauer.Location = New System.Drawing.Point(215, 20)
        MaskedTextBox_GerZeitDauer.Mask = "90:00"
        MaskedTextBox_GerZeitDauer.Name = "MaskedTextBox_GerZeitDauer"
        MaskedTextBox_GerZeitDauer.ReadOnly = True
        MaskedTextBox_GerZeitDauer.Size = New System.Drawing.Size(40, 20)
        MaskedTextBox_GerZeitDauer.TabIndex = 12
        MaskedTextBox_GerZeitDauer.ValidatingType = GetType(Date)
        '
        'Label63
        '
        Label63.AutoSize = True
        Label63.Location = New System.Drawing.Point(118, 5)
        Label63.Name = "Label63"
        Label63.Size = New System.Drawing.Size(20, 13)
        Label63.TabIndex = 11
        Label63.Text = "bis"
        '
        'Label64
        '
        Label64.AutoSize = True
        Label64.Location = New System.Drawing.Point(72, 4)
        Label64.Name = "Label64"
        Label64.Size = New System.Drawing.Size(25, 13)
        Label64.TabIndex = 10
        Label64.Text = "von"
        '
        'MaskedTextBox_GerZeitPause
        '
        MaskedTextBox_GerZeitPause.Enabled = False
        MaskedTextBox_GerZeitPause.Location = New System.Drawing.Point(167, 20)
        MaskedTextBox_GerZeitPause.Mask = "90:00"
        MaskedTextBox_GerZeitPause.Name = "MaskedTextBox_GerZeitPause"
        MaskedTextBox_GerZeitPause.Size = New System.Drawing.Size(40, 20)
        MaskedTextBox_GerZeitPause.TabIndex = 9
        MaskedTextBox_GerZeitPause.ValidatingType = GetType(Date)
        '
        'MaskedTextBox_GerZeitBis
        '
        MaskedTextBox_GerZeitBis.Enabled = False
        MaskedTextBox_GerZeitBis.Location = New System.Drawing.Point(121, 20)
        MaskedTextBox_GerZeitBis.Mask = "90:00"
        MaskedTextBox_GerZeitBis.Name = "MaskedTextBox_GerZeitBis"
        MaskedTextBox_GerZeitBis.Size = New System.Drawing.Size(40, 20)
        MaskedTextBox_GerZeitBis.TabIndex = 8
        MaskedTextBox_GerZeitBis.ValidatingType = GetType(Date)
        '
        'MaskedTextBox_GerZeitVon
        '
        MaskedTextBox_GerZeitVon.Enabled = False
        MaskedTextBox_GerZeitVon.Location = New System.Drawing.Point(75, 20)
        MaskedTextBox_GerZeitVon.Mask = "90:00"
        MaskedTextBox_GerZeitVon.Name = "MaskedTextBox_GerZeitVon"
        MaskedTextBox_GerZeitVon.Size = New System.Drawing.Size(40, 20)
        MaskedTextBox_GerZeitVon.TabIndex = 7
        MaskedTextBox_GerZeitVon.ValidatingType = GetType(Date)
        '
        'NumericUpDown_GerCount
        '
        NumericUpDown_GerCount.Location = New System.Drawing.Point(3, 20)
        NumericUpDown_GerCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NumericUpDown_GerCount.Name = "NumericUpDown_GerCount"
        NumericUpDown_GerCount.Size = New System.Drawing.Size(65, 20)
        NumericUpDown_GerCount.TabIndex = 6
        NumericUpDown_GerCount.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label65
        '
        Label65.AutoSize = True
        Label65.Location = New System.Drawing.Point(258, 7)
        Label65.Name = "Label65"
        Label65.Size = New System.Drawing.Size(44, 13)
        Label65.TabIndex = 5
        Label65.Text = "AZ ges,"
        '
        'Label66
        '
        Label66.AutoSize = True
        Label66.Location = New System.Drawing.Point(212, 7)
        Label66.Name = "Label66"
        Label66.Size = New System.Drawing.Size(24, 13)
        Label66.TabIndex = 4
        Label66.Text = "AZ "
        '
        'Label67
        '
        Label67.AutoSize = True
        Label67.Location = New System.Drawing.Point(164, 5)
        Label67.Name = "Label67"
        Label67.Size = New System.Drawing.Size(37, 13)
        Label67.TabIndex = 3
        Label67.Text = "Pause"
        '
        'Label69
        '
        Label69.AutoSize = True
        Label69.Location = New System.Drawing.Point(3, 4)
        Label69.Name = "Label69"
        Label69.Size = New System.Drawing.Size(39, 13)
        Label69.TabIndex = 0
        Label69.Text = "Anzahl"
        '
        'Panel11
        '
        Panel11.AutoSize = True
        Panel11.BackColor = System.Drawing.Color.White
        Panel11.Controls.Add(Button_CheckAllGer)
        Panel11.Controls.Add(Button_ExpandAllGer)
        Panel11.Controls.Add(Button_CollapsAllGer)
        Panel11.Controls.Add(Button_UncheckAllGer)
        Panel11.Dock = System.Windows.Forms.DockStyle.Left
        Panel11.Location = New System.Drawing.Point(0, 0)
        Panel11.Name = "Panel11"
        Panel11.Size = New System.Drawing.Size(28, 320)
        Panel11.TabIndex = 47
        '
        'Button_CheckAllGer
        '
        Button_CheckAllGer.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Button_CheckAllGer.Image = My.Resources.Resources.check_square
        Button_CheckAllGer.Location = New System.Drawing.Point(1, 6)
        Button_CheckAllGer.Name = "Button_CheckAllGer"
        Button_CheckAllGer.Size = New System.Drawing.Size(24, 24)
        Button_CheckAllGer.TabIndex = 77
        Button_CheckAllGer.UseVisualStyleBackColor = False
        '
        'Button_ExpandAllGer
        '
        Button_ExpandAllGer.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Button_ExpandAllGer.Image = My.Resources.Resources.node_plus
        Button_ExpandAllGer.Location = New System.Drawing.Point(1, 96)
        Button_ExpandAllGer.Name = "Button_ExpandAllGer"
        Button_ExpandAllGer.Size = New System.Drawing.Size(24, 24)
        Button_ExpandAllGer.TabIndex = 76
        Button_ExpandAllGer.UseVisualStyleBackColor = False
        '
        'Button_CollapsAllGer
        '
        Button_CollapsAllGer.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Button_CollapsAllGer.Image = My.Resources.Resources.node_minus
        Button_CollapsAllGer.Location = New System.Drawing.Point(1, 66)
        Button_CollapsAllGer.Name = "Button_CollapsAllGer"
        Button_CollapsAllGer.Size = New System.Drawing.Size(24, 24)
        Button_CollapsAllGer.TabIndex = 75
        Button_CollapsAllGer.UseVisualStyleBackColor = False
        '
        'Button_UncheckAllGer
        '
        Button_UncheckAllGer.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Button_UncheckAllGer.Image = My.Resources.Resources.square
        Button_UncheckAllGer.Location = New System.Drawing.Point(1, 36)
        Button_UncheckAllGer.Name = "Button_UncheckAllGer"
        Button_UncheckAllGer.Size = New System.Drawing.Size(24, 24)
        Button_UncheckAllGer.TabIndex = 74
        Button_UncheckAllGer.UseVisualStyleBackColor = False
        '
        'MenuStrip_Gerate
        '
        MenuStrip_Gerate.AllowMerge = False
        MenuStrip_Gerate.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        MenuStrip_Gerate.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        MenuStrip_Gerate.ImageScalingSize = New System.Drawing.Size(20, 20)
        MenuStrip_Gerate.Items.AddRange(New System.Windows.Forms.ToolStripItem() {GerHinzufügenToolStripMenuItem, GerÄndernToolStripMenuItem, GerLöschenToolStripMenuItem})
        MenuStrip_Gerate.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        MenuStrip_Gerate.Location = New System.Drawing.Point(3, 3)
        MenuStrip_Gerate.Name = "MenuStrip_Gerate"
        MenuStrip_Gerate.Padding = New System.Windows.Forms.Padding(3, 1, 0, 1)
        MenuStrip_Gerate.Size = New System.Drawing.Size(566, 27)
        MenuStrip_Gerate.TabIndex = 34
        MenuStrip_Gerate.Text = "MenuStrip2"
        '
        'GerHinzufügenToolStripMenuItem
        '
        GerHinzufügenToolStripMenuItem.Enabled = False
        GerHinzufügenToolStripMenuItem.Image = My.Resources.Resources.plus_circle
        GerHinzufügenToolStripMenuItem.Name = "GerHinzufügenToolStripMenuItem"
        GerHinzufügenToolStripMenuItem.Size = New System.Drawing.Size(122, 25)
        GerHinzufügenToolStripMenuItem.Text = "Hinzufügen"
        '
        'GerÄndernToolStripMenuItem
        '
        GerÄndernToolStripMenuItem.Enabled = False
        GerÄndernToolStripMenuItem.Image = My.Resources.Resources.pen
        GerÄndernToolStripMenuItem.Name = "GerÄndernToolStripMenuItem"
        GerÄndernToolStripMenuItem.Size = New System.Drawing.Size(93, 25)
        GerÄndernToolStripMenuItem.Text = "Ändern"
        '
        'GerLöschenToolStripMenuItem
        '
        GerLöschenToolStripMenuItem.Enabled = False
        GerLöschenToolStripMenuItem.Image = My.Resources.Resources.trash3
        GerLöschenToolStripMenuItem.Name = "GerLöschenToolStripMenuItem"
        GerLöschenToolStripMenuItem.Size = New System.Drawing.Size(99, 25)
        GerLöschenToolStripMenuItem.Text = "Löschen"
        '
        'ToolStrip_Firma
        '
        ToolStrip_Firma.BackColor = System.Drawing.Color.White
        ToolStrip_Firma.ImageScalingSize = New System.Drawing.Size(98, 16)
        ToolStrip_Firma.Items.AddRange(New System.Windows.Forms.ToolStripItem() {ToolStripButton1})
        ToolStrip_Firma.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        ToolStrip_Firma.Location = New System.Drawing.Point(3, 16)
        ToolStrip_Firma.Name = "ToolStrip_Firma"
        ToolStrip_Firma.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        ToolStrip_Firma.Size = New System.Drawing.Size(1729, 44)
        ToolStrip_Firma.TabIndex = 7
        ToolStrip_Firma.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        ToolStripButton1.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripButton1.Name = "ToolStripButton1"
        ToolStripButton1.Size = New System.Drawing.Size(129, 41)
        ToolStripButton1.Text = "ToolStripButton1"
        ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Label24
        '
        Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Label24.Dock = System.Windows.Forms.DockStyle.Top
        Label24.Location = New System.Drawing.Point(3, 3)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(1729, 13)
        Label24.TabIndex = 53
        Label24.Text = "Firma"
        '
        'TabPage_Eintrage
        '
        TabPage_Eintrage.Controls.Add(TabControl_Fotos)
        TabPage_Eintrage.Controls.Add(Panel_Intern)
        TabPage_Eintrage.Controls.Add(Panel_Sonstige)
        TabPage_Eintrage.Controls.Add(TabControl_Witterung)
        TabPage_Eintrage.Location = New System.Drawing.Point(4, 44)
        TabPage_Eintrage.Name = "TabPage_Eintrage"
        TabPage_Eintrage.Padding = New System.Windows.Forms.Padding(3)
        TabPage_Eintrage.Size = New System.Drawing.Size(1735, 558)
        TabPage_Eintrage.TabIndex = 3
        TabPage_Eintrage.Text = "Weitere Einträge"
        TabPage_Eintrage.UseVisualStyleBackColor = True
        '
        'TabControl_Fotos
        '
        TabControl_Fotos.Controls.Add(TabPage_Fotos)
        TabControl_Fotos.Dock = System.Windows.Forms.DockStyle.Fill
        TabControl_Fotos.Location = New System.Drawing.Point(973, 77)
        TabControl_Fotos.Name = "TabControl_Fotos"
        TabControl_Fotos.SelectedIndex = 0
        TabControl_Fotos.Size = New System.Drawing.Size(759, 478)
        TabControl_Fotos.TabIndex = 8
        '
        'TabPage_Fotos
        '
        TabPage_Fotos.Controls.Add(DataGridView_FotosBTB)
        TabPage_Fotos.Controls.Add(MenuStrip_Fotos)
        TabPage_Fotos.Location = New System.Drawing.Point(4, 22)
        TabPage_Fotos.Name = "TabPage_Fotos"
        TabPage_Fotos.Padding = New System.Windows.Forms.Padding(3)
        TabPage_Fotos.Size = New System.Drawing.Size(751, 452)
        TabPage_Fotos.TabIndex = 0
        TabPage_Fotos.Text = "Fotos"
        TabPage_Fotos.UseVisualStyleBackColor = True
        '
        'DataGridView_FotosBTB
        '
        DataGridView_FotosBTB.AllowUserToAddRows = False
        DataGridView_FotosBTB.AllowUserToDeleteRows = False
        DataGridView_FotosBTB.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_FotosBTB.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridView_FotosBTB.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_FotosBTB.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        DataGridView_FotosBTB.ColumnHeadersHeight = 46
        DataGridView_FotosBTB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridView_FotosBTB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {DataGridViewTextBoxColumn1, DataGridViewImageColumn4, Column5, DataGridViewTextBoxColumn2, DataGridViewTextBoxColumn3, Column3})
        DataGridView_FotosBTB.Dock = System.Windows.Forms.DockStyle.Fill
        DataGridView_FotosBTB.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        DataGridView_FotosBTB.Location = New System.Drawing.Point(3, 30)
        DataGridView_FotosBTB.Name = "DataGridView_FotosBTB"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_FotosBTB.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        DataGridView_FotosBTB.RowHeadersVisible = False
        DataGridView_FotosBTB.RowHeadersWidth = 82
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_FotosBTB.RowsDefaultCellStyle = DataGridViewCellStyle4
        DataGridView_FotosBTB.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridView_FotosBTB.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_FotosBTB.RowTemplate.Height = 150
        DataGridView_FotosBTB.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridView_FotosBTB.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        DataGridView_FotosBTB.Size = New System.Drawing.Size(745, 419)
        DataGridView_FotosBTB.TabIndex = 42
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewTextBoxColumn1.HeaderText = "ID"
        DataGridViewTextBoxColumn1.MinimumWidth = 10
        DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        DataGridViewTextBoxColumn1.Width = 60
        '
        'DataGridViewImageColumn4
        '
        DataGridViewImageColumn4.HeaderText = "Bild"
        DataGridViewImageColumn4.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        DataGridViewImageColumn4.MinimumWidth = 10
        DataGridViewImageColumn4.Name = "DataGridViewImageColumn4"
        DataGridViewImageColumn4.Width = 200
        '
        'Column5
        '
        Column5.HeaderText = "Bilddatum"
        Column5.MinimumWidth = 10
        Column5.Name = "Column5"
        Column5.Width = 200
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewTextBoxColumn2.HeaderText = "Bildtext"
        DataGridViewTextBoxColumn2.MinimumWidth = 10
        DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        DataGridViewTextBoxColumn2.Width = 200
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewTextBoxColumn3.HeaderText = "Bautagebuch"
        DataGridViewTextBoxColumn3.MinimumWidth = 10
        DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        DataGridViewTextBoxColumn3.ReadOnly = True
        DataGridViewTextBoxColumn3.Width = 60
        '
        'Column3
        '
        Column3.HeaderText = "Störung"
        Column3.MinimumWidth = 10
        Column3.Name = "Column3"
        Column3.Width = 200
        '
        'MenuStrip_Fotos
        '
        MenuStrip_Fotos.AllowMerge = False
        MenuStrip_Fotos.AutoSize = False
        MenuStrip_Fotos.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        MenuStrip_Fotos.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        MenuStrip_Fotos.ImageScalingSize = New System.Drawing.Size(20, 20)
        MenuStrip_Fotos.Items.AddRange(New System.Windows.Forms.ToolStripItem() {FotoBTBHinzufügenToolStripMenuItem, FotoBTBLöschenToolStripMenuItem, FotoBTBVollBildToolStripMenuItem, FotoBTBErweiterteEigenschaftenToolStripMenuItem})
        MenuStrip_Fotos.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        MenuStrip_Fotos.Location = New System.Drawing.Point(3, 3)
        MenuStrip_Fotos.Name = "MenuStrip_Fotos"
        MenuStrip_Fotos.Padding = New System.Windows.Forms.Padding(3, 1, 0, 1)
        MenuStrip_Fotos.Size = New System.Drawing.Size(745, 27)
        MenuStrip_Fotos.TabIndex = 36
        MenuStrip_Fotos.Text = "MenuStrip5"
        '
        'FotoBTBHinzufügenToolStripMenuItem
        '
        FotoBTBHinzufügenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {BTBFotoDateiToolStripMenuItem, BTBFotoClpToolStripMenuItem})
        FotoBTBHinzufügenToolStripMenuItem.Image = My.Resources.Resources.plus_circle
        FotoBTBHinzufügenToolStripMenuItem.Name = "FotoBTBHinzufügenToolStripMenuItem"
        FotoBTBHinzufügenToolStripMenuItem.Size = New System.Drawing.Size(122, 25)
        FotoBTBHinzufügenToolStripMenuItem.Text = "Hinzufügen"
        '
        'BTBFotoDateiToolStripMenuItem
        '
        BTBFotoDateiToolStripMenuItem.Image = My.Resources.Resources.files
        BTBFotoDateiToolStripMenuItem.Name = "BTBFotoDateiToolStripMenuItem"
        BTBFotoDateiToolStripMenuItem.Size = New System.Drawing.Size(195, 26)
        BTBFotoDateiToolStripMenuItem.Text = "Datei"
        '
        'BTBFotoClpToolStripMenuItem
        '
        BTBFotoClpToolStripMenuItem.Image = My.Resources.Resources.clipboard
        BTBFotoClpToolStripMenuItem.Name = "BTBFotoClpToolStripMenuItem"
        BTBFotoClpToolStripMenuItem.Size = New System.Drawing.Size(195, 26)
        BTBFotoClpToolStripMenuItem.Text = "Zwischenablage"
        '
        'FotoBTBLöschenToolStripMenuItem
        '
        FotoBTBLöschenToolStripMenuItem.Enabled = False
        FotoBTBLöschenToolStripMenuItem.Image = My.Resources.Resources.trash3
        FotoBTBLöschenToolStripMenuItem.Name = "FotoBTBLöschenToolStripMenuItem"
        FotoBTBLöschenToolStripMenuItem.Size = New System.Drawing.Size(99, 25)
        FotoBTBLöschenToolStripMenuItem.Text = "Löschen"
        '
        'FotoBTBVollBildToolStripMenuItem
        '
        FotoBTBVollBildToolStripMenuItem.Enabled = False
        FotoBTBVollBildToolStripMenuItem.Image = My.Resources.Resources.card_image
        FotoBTBVollBildToolStripMenuItem.Name = "FotoBTBVollBildToolStripMenuItem"
        FotoBTBVollBildToolStripMenuItem.Size = New System.Drawing.Size(94, 25)
        FotoBTBVollBildToolStripMenuItem.Text = "Vollbild"
        '
        'FotoBTBErweiterteEigenschaftenToolStripMenuItem
        '
        FotoBTBErweiterteEigenschaftenToolStripMenuItem.Enabled = False
        FotoBTBErweiterteEigenschaftenToolStripMenuItem.Image = My.Resources.Resources.card_checklist1
        FotoBTBErweiterteEigenschaftenToolStripMenuItem.Name = "FotoBTBErweiterteEigenschaftenToolStripMenuItem"
        FotoBTBErweiterteEigenschaftenToolStripMenuItem.Size = New System.Drawing.Size(137, 25)
        FotoBTBErweiterteEigenschaftenToolStripMenuItem.Text = "Zuordnungen"
        '
        'Panel_Intern
        '
        Panel_Intern.BackColor = System.Drawing.SystemColors.Control
        Panel_Intern.Controls.Add(TabControl_Intern)
        Panel_Intern.Dock = System.Windows.Forms.DockStyle.Left
        Panel_Intern.Location = New System.Drawing.Point(489, 77)
        Panel_Intern.Name = "Panel_Intern"
        Panel_Intern.Size = New System.Drawing.Size(484, 478)
        Panel_Intern.TabIndex = 4
        '
        'TabControl_Intern
        '
        TabControl_Intern.Controls.Add(TabPage1)
        TabControl_Intern.Dock = System.Windows.Forms.DockStyle.Left
        TabControl_Intern.Location = New System.Drawing.Point(0, 0)
        TabControl_Intern.Name = "TabControl_Intern"
        TabControl_Intern.SelectedIndex = 0
        TabControl_Intern.Size = New System.Drawing.Size(486, 478)
        TabControl_Intern.TabIndex = 7
        '
        'TabPage1
        '
        TabPage1.Controls.Add(ListView_Intern)
        TabPage1.Controls.Add(Panel3)
        TabPage1.Controls.Add(MenuStrip_Intern)
        TabPage1.Location = New System.Drawing.Point(4, 22)
        TabPage1.Name = "TabPage1"
        TabPage1.Padding = New System.Windows.Forms.Padding(3)
        TabPage1.Size = New System.Drawing.Size(478, 452)
        TabPage1.TabIndex = 0
        TabPage1.Text = "Interne Einträge"
        TabPage1.UseVisualStyleBackColor = True
        '
        'ListView_Intern
        '
        ListView_Intern.AllowDrop = True
        ListView_Intern.CheckBoxes = True
        ListView_Intern.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader23, ColumnHeader24})
        ListView_Intern.Dock = System.Windows.Forms.DockStyle.Fill
        ListView_Intern.FullRowSelect = True
        ListView_Intern.HideSelection = False
        ListView_Intern.Location = New System.Drawing.Point(3, 223)
        ListView_Intern.MultiSelect = False
        ListView_Intern.Name = "ListView_Intern"
        ListView_Intern.Size = New System.Drawing.Size(472, 226)
        ListView_Intern.SmallImageList = ImageList_Check
        ListView_Intern.TabIndex = 35
        ListView_Intern.UseCompatibleStateImageBehavior = False
        ListView_Intern.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader23
        '
        ColumnHeader23.Text = "Art"
        ColumnHeader23.Width = 100
        '
        'ColumnHeader24
        '
        ColumnHeader24.Text = "Texteintrag"
        ColumnHeader24.Width = 350
        '
        'Panel3
        '
        Panel3.Controls.Add(TreeView_Intern)
        Panel3.Controls.Add(Label_InternID)
        Panel3.Controls.Add(Label4)
        Panel3.Controls.Add(TextBox_InternText)
        Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Panel3.Location = New System.Drawing.Point(3, 30)
        Panel3.Name = "Panel3"
        Panel3.Size = New System.Drawing.Size(472, 193)
        Panel3.TabIndex = 0
        '
        'TreeView_Intern
        '
        TreeView_Intern.ContextMenuStrip = ContextMenuStrip_TreeView
        TreeView_Intern.Dock = System.Windows.Forms.DockStyle.Left
        TreeView_Intern.HideSelection = False
        TreeView_Intern.ImageIndex = 0
        TreeView_Intern.ImageList = ImageList_Check
        TreeView_Intern.Location = New System.Drawing.Point(0, 0)
        TreeView_Intern.Name = "TreeView_Intern"
        TreeView_Intern.SelectedImageIndex = 0
        TreeView_Intern.Size = New System.Drawing.Size(178, 193)
        TreeView_Intern.TabIndex = 60
        '
        'Label_InternID
        '
        Label_InternID.AutoSize = True
        Label_InternID.Location = New System.Drawing.Point(267, 9)
        Label_InternID.Name = "Label_InternID"
        Label_InternID.Size = New System.Drawing.Size(16, 13)
        Label_InternID.TabIndex = 56
        Label_InternID.Text = "---"
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(196, 9)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(45, 13)
        Label4.TabIndex = 55
        Label4.Text = "InternID"
        '
        'TextBox_InternText
        '
        TextBox_InternText.AcceptsReturn = True
        TextBox_InternText.AcceptsTab = True
        TextBox_InternText.Enabled = False
        TextBox_InternText.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox_InternText.Location = New System.Drawing.Point(199, 40)
        TextBox_InternText.Multiline = True
        TextBox_InternText.Name = "TextBox_InternText"
        TextBox_InternText.Size = New System.Drawing.Size(258, 122)
        TextBox_InternText.TabIndex = 1
        TextBox_InternText.Tag = "1"
        '
        'MenuStrip_Intern
        '
        MenuStrip_Intern.AllowMerge = False
        MenuStrip_Intern.AutoSize = False
        MenuStrip_Intern.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        MenuStrip_Intern.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        MenuStrip_Intern.ImageScalingSize = New System.Drawing.Size(20, 20)
        MenuStrip_Intern.Items.AddRange(New System.Windows.Forms.ToolStripItem() {InternHinzufügenToolStripMenuItem, InternÄndernToolStripMenuItem, InternLöschenToolStripMenuItem, InternAbbruchToolStripMenuItem})
        MenuStrip_Intern.Location = New System.Drawing.Point(3, 3)
        MenuStrip_Intern.Name = "MenuStrip_Intern"
        MenuStrip_Intern.Padding = New System.Windows.Forms.Padding(3, 1, 0, 1)
        MenuStrip_Intern.Size = New System.Drawing.Size(472, 27)
        MenuStrip_Intern.TabIndex = 34
        MenuStrip_Intern.Text = "MenuStrip4"
        '
        'InternHinzufügenToolStripMenuItem
        '
        InternHinzufügenToolStripMenuItem.Enabled = False
        InternHinzufügenToolStripMenuItem.Image = My.Resources.Resources.plus_circle
        InternHinzufügenToolStripMenuItem.Name = "InternHinzufügenToolStripMenuItem"
        InternHinzufügenToolStripMenuItem.Size = New System.Drawing.Size(122, 25)
        InternHinzufügenToolStripMenuItem.Text = "Hinzufügen"
        '
        'InternÄndernToolStripMenuItem
        '
        InternÄndernToolStripMenuItem.Enabled = False
        InternÄndernToolStripMenuItem.Image = My.Resources.Resources.pen
        InternÄndernToolStripMenuItem.Name = "InternÄndernToolStripMenuItem"
        InternÄndernToolStripMenuItem.Size = New System.Drawing.Size(93, 25)
        InternÄndernToolStripMenuItem.Text = "Ändern"
        '
        'InternLöschenToolStripMenuItem
        '
        InternLöschenToolStripMenuItem.Enabled = False
        InternLöschenToolStripMenuItem.Image = My.Resources.Resources.sign_stop
        InternLöschenToolStripMenuItem.Name = "InternLöschenToolStripMenuItem"
        InternLöschenToolStripMenuItem.Size = New System.Drawing.Size(99, 25)
        InternLöschenToolStripMenuItem.Text = "Löschen"
        '
        'InternAbbruchToolStripMenuItem
        '
        InternAbbruchToolStripMenuItem.Image = My.Resources.Resources.sign_stop
        InternAbbruchToolStripMenuItem.Name = "InternAbbruchToolStripMenuItem"
        InternAbbruchToolStripMenuItem.Size = New System.Drawing.Size(101, 25)
        InternAbbruchToolStripMenuItem.Text = "Abbruch"
        '
        'Panel_Sonstige
        '
        Panel_Sonstige.Controls.Add(TabControl_Remarks)
        Panel_Sonstige.Dock = System.Windows.Forms.DockStyle.Left
        Panel_Sonstige.Location = New System.Drawing.Point(3, 77)
        Panel_Sonstige.Name = "Panel_Sonstige"
        Panel_Sonstige.Size = New System.Drawing.Size(486, 478)
        Panel_Sonstige.TabIndex = 5
        '
        'TabControl_Remarks
        '
        TabControl_Remarks.Controls.Add(TabPage_Remarks)
        TabControl_Remarks.Dock = System.Windows.Forms.DockStyle.Fill
        TabControl_Remarks.Location = New System.Drawing.Point(0, 0)
        TabControl_Remarks.Name = "TabControl_Remarks"
        TabControl_Remarks.SelectedIndex = 0
        TabControl_Remarks.Size = New System.Drawing.Size(486, 478)
        TabControl_Remarks.TabIndex = 3
        '
        'TabPage_Remarks
        '
        TabPage_Remarks.Controls.Add(ListView_Remarks)
        TabPage_Remarks.Controls.Add(Panel1)
        TabPage_Remarks.Controls.Add(MenuStrip_Remarks)
        TabPage_Remarks.Location = New System.Drawing.Point(4, 22)
        TabPage_Remarks.Name = "TabPage_Remarks"
        TabPage_Remarks.Padding = New System.Windows.Forms.Padding(3)
        TabPage_Remarks.Size = New System.Drawing.Size(478, 452)
        TabPage_Remarks.TabIndex = 0
        TabPage_Remarks.Text = "Sonstige Einträge im BTB"
        TabPage_Remarks.UseVisualStyleBackColor = True
        '
        'ListView_Remarks
        '
        ListView_Remarks.AllowDrop = True
        ListView_Remarks.CheckBoxes = True
        ListView_Remarks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader19, ColumnHeader20})
        ListView_Remarks.Dock = System.Windows.Forms.DockStyle.Fill
        ListView_Remarks.FullRowSelect = True
        ListView_Remarks.HideSelection = False
        ListView_Remarks.Location = New System.Drawing.Point(3, 222)
        ListView_Remarks.MultiSelect = False
        ListView_Remarks.Name = "ListView_Remarks"
        ListView_Remarks.Size = New System.Drawing.Size(472, 227)
        ListView_Remarks.SmallImageList = ImageList_Check
        ListView_Remarks.TabIndex = 35
        ListView_Remarks.UseCompatibleStateImageBehavior = False
        ListView_Remarks.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader19
        '
        ColumnHeader19.Text = "Art"
        ColumnHeader19.Width = 100
        '
        'ColumnHeader20
        '
        ColumnHeader20.Text = "Texteintrag"
        ColumnHeader20.Width = 350
        '
        'Panel1
        '
        Panel1.Controls.Add(TreeView_Remarks)
        Panel1.Controls.Add(Label_RemarksID)
        Panel1.Controls.Add(Label3)
        Panel1.Controls.Add(TextBox_RemarksText)
        Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Panel1.Location = New System.Drawing.Point(3, 30)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(472, 192)
        Panel1.TabIndex = 0
        '
        'TreeView_Remarks
        '
        TreeView_Remarks.ContextMenuStrip = ContextMenuStrip_TreeView
        TreeView_Remarks.Dock = System.Windows.Forms.DockStyle.Left
        TreeView_Remarks.HideSelection = False
        TreeView_Remarks.ImageIndex = 0
        TreeView_Remarks.ImageList = ImageList_Check
        TreeView_Remarks.Location = New System.Drawing.Point(0, 0)
        TreeView_Remarks.Name = "TreeView_Remarks"
        TreeView_Remarks.SelectedImageIndex = 0
        TreeView_Remarks.Size = New System.Drawing.Size(178, 192)
        TreeView_Remarks.TabIndex = 60
        '
        'Label_RemarksID
        '
        Label_RemarksID.AutoSize = True
        Label_RemarksID.Location = New System.Drawing.Point(267, 9)
        Label_RemarksID.Name = "Label_RemarksID"
        Label_RemarksID.Size = New System.Drawing.Size(16, 13)
        Label_RemarksID.TabIndex = 56
        Label_RemarksID.Text = "---"
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(196, 9)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(64, 13)
        Label3.TabIndex = 55
        Label3.Text = "SonstigesID"
        '
        'TextBox_RemarksText
        '
        TextBox_RemarksText.AcceptsReturn = True
        TextBox_RemarksText.AcceptsTab = True
        TextBox_RemarksText.Enabled = False
        TextBox_RemarksText.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox_RemarksText.Location = New System.Drawing.Point(199, 40)
        TextBox_RemarksText.Multiline = True
        TextBox_RemarksText.Name = "TextBox_RemarksText"
        TextBox_RemarksText.Size = New System.Drawing.Size(258, 122)
        TextBox_RemarksText.TabIndex = 1
        TextBox_RemarksText.Tag = "1"
        '
        'MenuStrip_Remarks
        '
        MenuStrip_Remarks.AllowMerge = False
        MenuStrip_Remarks.AutoSize = False
        MenuStrip_Remarks.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        MenuStrip_Remarks.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        MenuStrip_Remarks.ImageScalingSize = New System.Drawing.Size(20, 20)
        MenuStrip_Remarks.Items.AddRange(New System.Windows.Forms.ToolStripItem() {RemarksHinzufügenToolStripMenuItem, RemarksÄndernToolStripMenuItem, RemarksLöschenToolStripMenuItem, RemarksAbbruchToolStripMenuItem})
        MenuStrip_Remarks.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        MenuStrip_Remarks.Location = New System.Drawing.Point(3, 3)
        MenuStrip_Remarks.Name = "MenuStrip_Remarks"
        MenuStrip_Remarks.Padding = New System.Windows.Forms.Padding(3, 1, 0, 1)
        MenuStrip_Remarks.Size = New System.Drawing.Size(472, 27)
        MenuStrip_Remarks.TabIndex = 34
        MenuStrip_Remarks.Text = "MenuStrip3"
        '
        'RemarksHinzufügenToolStripMenuItem
        '
        RemarksHinzufügenToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        RemarksHinzufügenToolStripMenuItem.Enabled = False
        RemarksHinzufügenToolStripMenuItem.Image = My.Resources.Resources.plus_circle
        RemarksHinzufügenToolStripMenuItem.Name = "RemarksHinzufügenToolStripMenuItem"
        RemarksHinzufügenToolStripMenuItem.Size = New System.Drawing.Size(122, 25)
        RemarksHinzufügenToolStripMenuItem.Text = "Hinzufügen"
        '
        'RemarksÄndernToolStripMenuItem
        '
        RemarksÄndernToolStripMenuItem.Enabled = False
        RemarksÄndernToolStripMenuItem.Image = My.Resources.Resources.pen
        RemarksÄndernToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        RemarksÄndernToolStripMenuItem.Name = "RemarksÄndernToolStripMenuItem"
        RemarksÄndernToolStripMenuItem.Size = New System.Drawing.Size(93, 25)
        RemarksÄndernToolStripMenuItem.Text = "Ändern"
        '
        'RemarksLöschenToolStripMenuItem
        '
        RemarksLöschenToolStripMenuItem.Enabled = False
        RemarksLöschenToolStripMenuItem.Image = My.Resources.Resources.trash3
        RemarksLöschenToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        RemarksLöschenToolStripMenuItem.Name = "RemarksLöschenToolStripMenuItem"
        RemarksLöschenToolStripMenuItem.Size = New System.Drawing.Size(99, 25)
        RemarksLöschenToolStripMenuItem.Text = "Löschen"
        '
        'RemarksAbbruchToolStripMenuItem
        '
        RemarksAbbruchToolStripMenuItem.Image = CType(resources.GetObject("RemarksAbbruchToolStripMenuItem.Image"), System.Drawing.Image)
        RemarksAbbruchToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        RemarksAbbruchToolStripMenuItem.Name = "RemarksAbbruchToolStripMenuItem"
        RemarksAbbruchToolStripMenuItem.Size = New System.Drawing.Size(101, 25)
        RemarksAbbruchToolStripMenuItem.Text = "Abbruch"
        '
        'TabControl_Witterung
        '
        TabControl_Witterung.Controls.Add(TabPage_Witterung)
        TabControl_Witterung.Dock = System.Windows.Forms.DockStyle.Top
        TabControl_Witterung.Location = New System.Drawing.Point(3, 3)
        TabControl_Witterung.Name = "TabControl_Witterung"
        TabControl_Witterung.SelectedIndex = 0
        TabControl_Witterung.Size = New System.Drawing.Size(1729, 74)
        TabControl_Witterung.TabIndex = 9
        '
        'TabPage_Witterung
        '
        TabPage_Witterung.Controls.Add(CheckBox_Regen)
        TabPage_Witterung.Controls.Add(ComboBox_WindV)
        TabPage_Witterung.Controls.Add(ComboBox_TempBauteil)
        TabPage_Witterung.Controls.Add(ComboBox_TempMax)
        TabPage_Witterung.Controls.Add(ComboBox_TempMin)
        TabPage_Witterung.Controls.Add(ComboBox_SonstWitterung)
        TabPage_Witterung.Controls.Add(Label40)
        TabPage_Witterung.Controls.Add(CheckBox_Schnee)
        TabPage_Witterung.Controls.Add(CheckBox_Frost)
        TabPage_Witterung.Controls.Add(CheckBox_Wind)
        TabPage_Witterung.Controls.Add(CheckBox_Sonne)
        TabPage_Witterung.Controls.Add(ComboBox_WinE)
        TabPage_Witterung.Controls.Add(Label27)
        TabPage_Witterung.Controls.Add(Label29)
        TabPage_Witterung.Controls.Add(Label31)
        TabPage_Witterung.Controls.Add(Label32)
        TabPage_Witterung.Location = New System.Drawing.Point(4, 22)
        TabPage_Witterung.Name = "TabPage_Witterung"
        TabPage_Witterung.Padding = New System.Windows.Forms.Padding(3)
        TabPage_Witterung.Size = New System.Drawing.Size(1721, 48)
        TabPage_Witterung.TabIndex = 0
        TabPage_Witterung.Text = "Witterung"
        TabPage_Witterung.UseVisualStyleBackColor = True
        '
        'CheckBox_Regen
        '
        CheckBox_Regen.ImageIndex = 2
        CheckBox_Regen.ImageList = ImageList_Wetter
        CheckBox_Regen.Location = New System.Drawing.Point(547, 23)
        CheckBox_Regen.Name = "CheckBox_Regen"
        CheckBox_Regen.Size = New System.Drawing.Size(40, 28)
        CheckBox_Regen.TabIndex = 45
        CheckBox_Regen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        CheckBox_Regen.UseVisualStyleBackColor = True
        '
        'ImageList_Wetter
        '
        ImageList_Wetter.ImageStream = CType(resources.GetObject("ImageList_Wetter.ImageStream"), System.Windows.Forms.ImageListStreamer)
        ImageList_Wetter.TransparentColor = System.Drawing.Color.Transparent
    End Sub

End Class
