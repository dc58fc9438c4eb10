Partial Class dlg_BTB
    Inherits System.Windows.Forms.Form

    'Windows Form-Designer benötigt diese Prozedur.
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_BTB))
        Me.MaskedTextBox_BHADatum.Size = New System.Drawing.Size(65, 20)
        Me.MaskedTextBox_BHADatum.TabIndex = 85
        Me.MaskedTextBox_BHADatum.ValidatingType = GetType(Date)
        Me.ComboBox_BHABearbeiter.FormattingEnabled = True
        Me.ComboBox_BHABearbeiter.Items.AddRange(New Object() {"Behinderung", "Störbericht"})
        Me.ComboBox_BHABearbeiter.Location = New System.Drawing.Point(81, 60)
        Me.ComboBox_BHABearbeiter.Name = "ComboBox_BHABearbeiter"
        Me.ComboBox_BHABearbeiter.Size = New System.Drawing.Size(428, 21)
        Me.ComboBox_BHABearbeiter.TabIndex = 84
        Me.ComboBox_BHATyp.FormattingEnabled = True
        Me.ComboBox_BHATyp.Items.AddRange(New Object() {"Behinderung", "Störbericht"})
        Me.ComboBox_BHATyp.Location = New System.Drawing.Point(81, 32)
        Me.ComboBox_BHATyp.Name = "ComboBox_BHATyp"
        Me.ComboBox_BHATyp.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox_BHATyp.TabIndex = 83
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(16, 63)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(55, 13)
        Me.Label18.TabIndex = 82
        Me.Label18.Text = "Bearbeiter"
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(16, 10)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(21, 13)
        Me.Label19.TabIndex = 81
        Me.Label19.Text = "Nr."
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(16, 36)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(25, 13)
        Me.Label20.TabIndex = 80
        Me.Label20.Text = "Typ"
        Me.MenuStrip_BHA.AllowMerge = False
        Me.MenuStrip_BHA.AutoSize = False
        Me.MenuStrip_BHA.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.MenuStrip_BHA.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.MenuStrip_BHA.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.MenuStrip_BHA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BHANeuToolStripMenuItem, Me.BHAÄndernToolStripMenuItem, Me.BHASpeichernToolStripMenuItem, Me.BHALöschenToolStripMenuItem, Me.AbbruchToolStripMenuItem})
        Me.MenuStrip_BHA.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip_BHA.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip_BHA.Name = "MenuStrip_BHA"
        Me.MenuStrip_BHA.Padding = New System.Windows.Forms.Padding(3, 1, 0, 1)
        Me.MenuStrip_BHA.Size = New System.Drawing.Size(1065, 25)
        Me.MenuStrip_BHA.TabIndex = 40
        Me.MenuStrip_BHA.Text = "MenuStrip2"
        Me.MenuStrip_BHA.Visible = False
        '
        'BHANeuToolStripMenuItem
        '
        Me.BHANeuToolStripMenuItem.Enabled = False
        Me.BHANeuToolStripMenuItem.Image = My.Resources.Resources.check_circle
        Me.BHANeuToolStripMenuItem.Name = "BHANeuToolStripMenuItem"
        Me.BHANeuToolStripMenuItem.Size = New System.Drawing.Size(83, 36)
        Me.BHANeuToolStripMenuItem.Text = "Neu"
        '
        'BHAÄndernToolStripMenuItem
        '
        Me.BHAÄndernToolStripMenuItem.Enabled = False
        Me.BHAÄndernToolStripMenuItem.Image = My.Resources.Resources.pen
        Me.BHAÄndernToolStripMenuItem.Name = "BHAÄndernToolStripMenuItem"
        Me.BHAÄndernToolStripMenuItem.Size = New System.Drawing.Size(105, 36)
        Me.BHAÄndernToolStripMenuItem.Text = "Ändern"
        '
        'BHASpeichernToolStripMenuItem
        '
        Me.BHASpeichernToolStripMenuItem.Image = My.Resources.Resources.device_hdd
        Me.BHASpeichernToolStripMenuItem.Name = "BHASpeichernToolStripMenuItem"
        Me.BHASpeichernToolStripMenuItem.Size = New System.Drawing.Size(123, 36)
        Me.BHASpeichernToolStripMenuItem.Text = "Speichern"
        '
        'BHALöschenToolStripMenuItem
        '
        Me.BHALöschenToolStripMenuItem.Enabled = False
        Me.BHALöschenToolStripMenuItem.Image = My.Resources.Resources.trash3
        Me.BHALöschenToolStripMenuItem.Name = "BHALöschenToolStripMenuItem"
        Me.BHALöschenToolStripMenuItem.Size = New System.Drawing.Size(111, 36)
        Me.BHALöschenToolStripMenuItem.Text = "Löschen"
        Me.BHALöschenToolStripMenuItem.Visible = False
        '
        'AbbruchToolStripMenuItem
        '
        Me.AbbruchToolStripMenuItem.Image = My.Resources.Resources.sign_stop
        Me.AbbruchToolStripMenuItem.Name = "AbbruchToolStripMenuItem"
        Me.AbbruchToolStripMenuItem.Size = New System.Drawing.Size(113, 36)
        Me.AbbruchToolStripMenuItem.Text = "Abbruch"
        '
        'Panel_BHAÜbersicht
        '
        Me.Panel_BHAÜbersicht.Controls.Add(Me.Panel_BHA_BTB_Time)
        Me.Panel_BHAÜbersicht.Controls.Add(Me.ListView_BTB_Ress_Verfügbar)
        Me.Panel_BHAÜbersicht.Controls.Add(Me.TabControl_BHA)
        Me.Panel_BHAÜbersicht.Controls.Add(Me.MenuStrip1)
        Me.Panel_BHAÜbersicht.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel_BHAÜbersicht.Location = New System.Drawing.Point(0, 0)
        Me.Panel_BHAÜbersicht.Name = "Panel_BHAÜbersicht"
        Me.Panel_BHAÜbersicht.Size = New System.Drawing.Size(664, 552)
        Me.Panel_BHAÜbersicht.TabIndex = 38
        '
        'Panel_BHA_BTB_Time
        '
        Me.Panel_BHA_BTB_Time.BackColor = System.Drawing.SystemColors.Window
        Me.Panel_BHA_BTB_Time.Controls.Add(Me.TextBox_BHARessDauerGes)
        Me.Panel_BHA_BTB_Time.Controls.Add(Me.MaskedTextBox_BHARessDauer)
        Me.Panel_BHA_BTB_Time.Controls.Add(Me.Label6)
        Me.Panel_BHA_BTB_Time.Controls.Add(Me.Label11)
        Me.Panel_BHA_BTB_Time.Controls.Add(Me.MaskedTextBox_BHARessPause)
        Me.Panel_BHA_BTB_Time.Controls.Add(Me.MaskedTextBox_BHARessBis)
        Me.Panel_BHA_BTB_Time.Controls.Add(Me.MaskedTextBox_BHARessVon)
        Me.Panel_BHA_BTB_Time.Controls.Add(Me.Label13)
        Me.Panel_BHA_BTB_Time.Controls.Add(Me.Label14)
        Me.Panel_BHA_BTB_Time.Controls.Add(Me.Label21)
        Me.Panel_BHA_BTB_Time.Controls.Add(Me.Label22)
        Me.Panel_BHA_BTB_Time.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_BHA_BTB_Time.Location = New System.Drawing.Point(0, 358)
        Me.Panel_BHA_BTB_Time.Name = "Panel_BHA_BTB_Time"
        Me.Panel_BHA_BTB_Time.Size = New System.Drawing.Size(664, 58)
        Me.Panel_BHA_BTB_Time.TabIndex = 44
        Me.Panel_BHA_BTB_Time.Visible = False
        '
        'TextBox_BHARessDauerGes
        '
        Me.TextBox_BHARessDauerGes.Location = New System.Drawing.Point(279, 28)
        Me.TextBox_BHARessDauerGes.Name = "TextBox_BHARessDauerGes"
        Me.TextBox_BHARessDauerGes.ReadOnly = True
        Me.TextBox_BHARessDauerGes.Size = New System.Drawing.Size(40, 20)
        Me.TextBox_BHARessDauerGes.TabIndex = 56
        '
        'MaskedTextBox_BHARessDauer
        '
        Me.MaskedTextBox_BHARessDauer.Location = New System.Drawing.Point(233, 28)
        Me.MaskedTextBox_BHARessDauer.Mask = "90:00"
        Me.MaskedTextBox_BHARessDauer.Name = "MaskedTextBox_BHARessDauer"
        Me.MaskedTextBox_BHARessDauer.ReadOnly = True
        Me.MaskedTextBox_BHARessDauer.Size = New System.Drawing.Size(40, 20)
        Me.MaskedTextBox_BHARessDauer.TabIndex = 55
        Me.MaskedTextBox_BHARessDauer.ValidatingType = GetType(Date)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(135, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 13)
        Me.Label6.TabIndex = 54
        Me.Label6.Text = "bis"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(89, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(25, 13)
        Me.Label11.TabIndex = 53
        Me.Label11.Text = "von"
        '
        'MaskedTextBox_BHARessPause
        '
        Me.MaskedTextBox_BHARessPause.Location = New System.Drawing.Point(185, 28)
        Me.MaskedTextBox_BHARessPause.Mask = "90:00"
        Me.MaskedTextBox_BHARessPause.Name = "MaskedTextBox_BHARessPause"
        Me.MaskedTextBox_BHARessPause.Size = New System.Drawing.Size(40, 20)
        Me.MaskedTextBox_BHARessPause.TabIndex = 52
        Me.MaskedTextBox_BHARessPause.ValidatingType = GetType(Date)
        '
        'MaskedTextBox_BHARessBis
        '
        Me.MaskedTextBox_BHARessBis.Location = New System.Drawing.Point(139, 28)
        Me.MaskedTextBox_BHARessBis.Mask = "90:00"
        Me.MaskedTextBox_BHARessBis.Name = "MaskedTextBox_BHARessBis"
        Me.MaskedTextBox_BHARessBis.Size = New System.Drawing.Size(40, 20)
        Me.MaskedTextBox_BHARessBis.TabIndex = 51
        Me.MaskedTextBox_BHARessBis.ValidatingType = GetType(Date)
        '
        'MaskedTextBox_BHARessVon
        '
        Me.MaskedTextBox_BHARessVon.Location = New System.Drawing.Point(93, 28)
        Me.MaskedTextBox_BHARessVon.Mask = "90:00"
        Me.MaskedTextBox_BHARessVon.Name = "MaskedTextBox_BHARessVon"
        Me.MaskedTextBox_BHARessVon.Size = New System.Drawing.Size(40, 20)
        Me.MaskedTextBox_BHARessVon.TabIndex = 50
        Me.MaskedTextBox_BHARessVon.ValidatingType = GetType(Date)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(275, 12)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 13)
        Me.Label13.TabIndex = 49
        Me.Label13.Text = "Dauer g."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(230, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 13)
        Me.Label14.TabIndex = 48
        Me.Label14.Text = "Dauer"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(181, 12)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(37, 13)
        Me.Label21.TabIndex = 47
        Me.Label21.Text = "Pause"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(18, 32)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(65, 13)
        Me.Label22.TabIndex = 46
        Me.Label22.Text = "Störungszeit"
        '
        'ListView_BTB_Ress_Verfügbar
        '
        Me.ListView_BTB_Ress_Verfügbar.AllowDrop = True
        Me.ListView_BTB_Ress_Verfügbar.CheckBoxes = True
        Me.ListView_BTB_Ress_Verfügbar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader47, Me.ColumnHeader38, Me.ColumnHeader39})
        Me.ListView_BTB_Ress_Verfügbar.ContextMenuStrip = Me.ContextMenuStrip_RessChange
        Me.ListView_BTB_Ress_Verfügbar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ListView_BTB_Ress_Verfügbar.FullRowSelect = True
        Me.ListView_BTB_Ress_Verfügbar.GridLines = True
        Me.ListView_BTB_Ress_Verfügbar.HideSelection = False
        Me.ListView_BTB_Ress_Verfügbar.Location = New System.Drawing.Point(0, 416)
        Me.ListView_BTB_Ress_Verfügbar.MultiSelect = False
        Me.ListView_BTB_Ress_Verfügbar.Name = "ListView_BTB_Ress_Verfügbar"
        Me.ListView_BTB_Ress_Verfügbar.Size = New System.Drawing.Size(664, 136)
        Me.ListView_BTB_Ress_Verfügbar.SmallImageList = Me.ImageList_Check
        Me.ListView_BTB_Ress_Verfügbar.TabIndex = 42
        Me.ListView_BTB_Ress_Verfügbar.UseCompatibleStateImageBehavior = False
        Me.ListView_BTB_Ress_Verfügbar.View = System.Windows.Forms.View.Details
        Me.ListView_BTB_Ress_Verfügbar.Visible = False
        '
        'ColumnHeader47
        '
        Me.ColumnHeader47.Text = ""
        '
        'ColumnHeader38
        '
        Me.ColumnHeader38.Text = "Anzahl"
        '
        'ColumnHeader39
        '
        Me.ColumnHeader39.Text = "Ressource"
        Me.ColumnHeader39.Width = 200
        '
        'TabControl_BHA
        '
        Me.TabControl_BHA.Controls.Add(Me.TabPage_BHA)
        Me.TabControl_BHA.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl_BHA.Location = New System.Drawing.Point(0, 27)
        Me.TabControl_BHA.Name = "TabControl_BHA"
        Me.TabControl_BHA.SelectedIndex = 0
        Me.TabControl_BHA.Size = New System.Drawing.Size(664, 333)
        Me.TabControl_BHA.TabIndex = 41
        '
        'TabPage_BHA
        '
        Me.TabPage_BHA.Controls.Add(Me.ListView_Behinderungen)
        Me.TabPage_BHA.Controls.Add(Me.Panel4)
        Me.TabPage_BHA.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_BHA.Name = "TabPage_BHA"
        Me.TabPage_BHA.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_BHA.Size = New System.Drawing.Size(656, 307)
        Me.TabPage_BHA.TabIndex = 0
        Me.TabPage_BHA.Text = "Übersicht Behinderungen & Störungen"
        Me.TabPage_BHA.UseVisualStyleBackColor = True
        '
        'ListView_Behinderungen
        '
        Me.ListView_Behinderungen.AllowDrop = True
        Me.ListView_Behinderungen.CheckBoxes = True
        Me.ListView_Behinderungen.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader26, Me.ColumnHeader29, Me.ColumnHeader25, Me.ColumnHeader30, Me.ColumnHeader36, Me.ColumnHeader37, Me.ColumnHeader27})
        Me.ListView_Behinderungen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_Behinderungen.FullRowSelect = True
        Me.ListView_Behinderungen.HideSelection = False
        Me.ListView_Behinderungen.Location = New System.Drawing.Point(31, 3)
        Me.ListView_Behinderungen.MultiSelect = False
        Me.ListView_Behinderungen.Name = "ListView_Behinderungen"
        Me.ListView_Behinderungen.Size = New System.Drawing.Size(622, 301)
        Me.ListView_Behinderungen.SmallImageList = Me.ImageList_Check
        Me.ListView_Behinderungen.TabIndex = 35
        Me.ListView_Behinderungen.UseCompatibleStateImageBehavior = False
        Me.ListView_Behinderungen.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "Status"
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "Typ"
        Me.ColumnHeader29.Width = 35
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "Nr."
        Me.ColumnHeader25.Width = 40
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "Anzeige"
        Me.ColumnHeader30.Width = 74
        '
        'ColumnHeader36
        '
        Me.ColumnHeader36.Text = "von-bis"
        Me.ColumnHeader36.Width = 106
        '
        'ColumnHeader37
        '
        Me.ColumnHeader37.Text = "Bezeichnung"
        Me.ColumnHeader37.Width = 133
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "Abmeldung"
        '
        'Panel4
        '
        Me.Panel4.AutoSize = True
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.Button_CheckALLBHA)
        Me.Panel4.Controls.Add(Me.Button_UnCheckALLBHA)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(28, 301)
        Me.Panel4.TabIndex = 47
        '
        'Button_CheckALLBHA
        '
        Me.Button_CheckALLBHA.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_CheckALLBHA.Image = My.Resources.Resources.check_square
        Me.Button_CheckALLBHA.Location = New System.Drawing.Point(1, 6)
        Me.Button_CheckALLBHA.Name = "Button_CheckALLBHA"
        Me.Button_CheckALLBHA.Size = New System.Drawing.Size(24, 24)
        Me.Button_CheckALLBHA.TabIndex = 77
        Me.Button_CheckALLBHA.UseVisualStyleBackColor = False
        '
        'Button_UnCheckALLBHA
        '
        Me.Button_UnCheckALLBHA.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_UnCheckALLBHA.Image = My.Resources.Resources.square
        Me.Button_UnCheckALLBHA.Location = New System.Drawing.Point(1, 36)
        Me.Button_UnCheckALLBHA.Name = "Button_UnCheckALLBHA"
        Me.Button_UnCheckALLBHA.Size = New System.Drawing.Size(24, 24)
        Me.Button_UnCheckALLBHA.TabIndex = 74
        Me.Button_UnCheckALLBHA.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AllowMerge = False
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BTBBHA_Hinzufügen_ToolStripMenuItem, Me.BTBBHA_Lösen_ToolStripMenuItem})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(3, 1, 0, 1)
        Me.MenuStrip1.Size = New System.Drawing.Size(664, 27)
        Me.MenuStrip1.TabIndex = 58
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'BTBBHA_Hinzufügen_ToolStripMenuItem
        '
        Me.BTBBHA_Hinzufügen_ToolStripMenuItem.Image = My.Resources.Resources.calendar_check
        Me.BTBBHA_Hinzufügen_ToolStripMenuItem.Name = "BTBBHA_Hinzufügen_ToolStripMenuItem"
        Me.BTBBHA_Hinzufügen_ToolStripMenuItem.Size = New System.Drawing.Size(135, 25)
        Me.BTBBHA_Hinzufügen_ToolStripMenuItem.Text = "BTB Zuordnen"
        '
        'BTBBHA_Lösen_ToolStripMenuItem
        '
        Me.BTBBHA_Lösen_ToolStripMenuItem.Image = My.Resources.Resources.calendar_x
        Me.BTBBHA_Lösen_ToolStripMenuItem.Name = "BTBBHA_Lösen_ToolStripMenuItem"
        Me.BTBBHA_Lösen_ToolStripMenuItem.Size = New System.Drawing.Size(108, 25)
        Me.BTBBHA_Lösen_ToolStripMenuItem.Text = "BTB Lösen"
        '
        'Panel_Header
        '
        Me.Panel_Header.BackColor = System.Drawing.Color.White
        Me.Panel_Header.Controls.Add(Me.Label_Autotext)
        Me.Panel_Header.Controls.Add(Me.ComboBox_Bearbeiter)
        Me.Panel_Header.Controls.Add(Me.Label_BstVon)
        Me.Panel_Header.Controls.Add(Me.Label_Datum)
        Me.Panel_Header.Controls.Add(Me.Label_Nr)
        Me.Panel_Header.Controls.Add(Me.Label_ID)
        Me.Panel_Header.Controls.Add(Me.Label35)
        Me.Panel_Header.Controls.Add(Me.Label36)
        Me.Panel_Header.Controls.Add(Me.Label37)
        Me.Panel_Header.Controls.Add(Me.Label38)
        Me.Panel_Header.Controls.Add(Me.Label39)
        Me.Panel_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Header.Location = New System.Drawing.Point(0, 74)
        Me.Panel_Header.Name = "Panel_Header"
        Me.Panel_Header.Size = New System.Drawing.Size(1743, 40)
        Me.Panel_Header.TabIndex = 16
        '
        'Label_Autotext
        '
        Me.Label_Autotext.AutoSize = True
        Me.Label_Autotext.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label_Autotext.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label_Autotext.Location = New System.Drawing.Point(777, 12)
        Me.Label_Autotext.Name = "Label_Autotext"
        Me.Label_Autotext.Size = New System.Drawing.Size(77, 13)
        Me.Label_Autotext.TabIndex = 55
        Me.Label_Autotext.Text = "Textvorschlag:"
        Me.Label_Autotext.Visible = False
        '
        'ComboBox_Bearbeiter
        '
        Me.ComboBox_Bearbeiter.FormattingEnabled = True
        Me.ComboBox_Bearbeiter.Location = New System.Drawing.Point(446, 12)
        Me.ComboBox_Bearbeiter.Name = "ComboBox_Bearbeiter"
        Me.ComboBox_Bearbeiter.Size = New System.Drawing.Size(106, 21)
        Me.ComboBox_Bearbeiter.TabIndex = 28
        '
        'Label_BstVon
        '
        Me.Label_BstVon.AutoSize = True
        Me.Label_BstVon.Location = New System.Drawing.Point(651, 15)
        Me.Label_BstVon.Name = "Label_BstVon"
        Me.Label_BstVon.Size = New System.Drawing.Size(25, 13)
        Me.Label_BstVon.TabIndex = 27
        Me.Label_BstVon.Text = "von"
        '
        'Label_Datum
        '
        Me.Label_Datum.AutoSize = True
        Me.Label_Datum.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Datum.Location = New System.Drawing.Point(253, 10)
        Me.Label_Datum.Name = "Label_Datum"
        Me.Label_Datum.Size = New System.Drawing.Size(99, 20)
        Me.Label_Datum.TabIndex = 25
        Me.Label_Datum.Text = "22.12.2222"
        '
        'Label_Nr
        '
        Me.Label_Nr.AutoSize = True
        Me.Label_Nr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Nr.Location = New System.Drawing.Point(142, 10)
        Me.Label_Nr.Name = "Label_Nr"
        Me.Label_Nr.Size = New System.Drawing.Size(49, 20)
        Me.Label_Nr.TabIndex = 24
        Me.Label_Nr.Text = "9999"
        '
        'Label_ID
        '
        Me.Label_ID.AutoSize = True
        Me.Label_ID.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ID.Location = New System.Drawing.Point(35, 10)
        Me.Label_ID.Name = "Label_ID"
        Me.Label_ID.Size = New System.Drawing.Size(45, 20)
        Me.Label_ID.TabIndex = 23
        Me.Label_ID.Text = "9999"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(558, 15)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(87, 13)
        Me.Label35.TabIndex = 4
        Me.Label35.Text = "Baustelle besetzt"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(385, 15)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(55, 13)
        Me.Label36.TabIndex = 3
        Me.Label36.Text = "Bearbeiter"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(191, 10)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(67, 20)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "Datum:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(80, 10)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(73, 20)
        Me.Label38.TabIndex = 1
        Me.Label38.Text = "Lfd. Nr.:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(9, 10)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(26, 20)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "ID"
        '
        'OpenFileDialog_Fotos
        '
        Me.OpenFileDialog_Fotos.Filter = "Bilder JPG|*.jpg"
        Me.OpenFileDialog_Fotos.Multiselect = True
        '
        'ImageList_Menu
        '
        Me.ImageList_Menu.ImageStream = CType(resources.GetObject("ImageList_Menu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Menu.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Menu.Images.SetKeyName(0, "plus-circle.png")
        Me.ImageList_Menu.Images.SetKeyName(1, "pen.png")
        Me.ImageList_Menu.Images.SetKeyName(2, "trash3.png")
        Me.ImageList_Menu.Images.SetKeyName(3, "sign-stop.png")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'Panel_Menu
        '
        Me.Panel_Menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel_Menu.Controls.Add(Me.Button_Close)
        Me.Panel_Menu.Controls.Add(Me.Panel14)
        Me.Panel_Menu.Controls.Add(Me.Button_CopyFromBTB)
        Me.Panel_Menu.Controls.Add(Me.Panel8)
        Me.Panel_Menu.Controls.Add(Me.Button_OptionsRessourcen)
        Me.Panel_Menu.Controls.Add(Me.Panel15)
        Me.Panel_Menu.Controls.Add(Me.Button_OptionsBTB)
        Me.Panel_Menu.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Menu.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Menu.Name = "Panel_Menu"
        Me.Panel_Menu.Size = New System.Drawing.Size(1743, 74)
        Me.Panel_Menu.TabIndex = 17
        '
        'Button_Close
        '
        Me.Button_Close.BackColor = System.Drawing.Color.White
        Me.Button_Close.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Close.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button_Close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Close.Image = My.Resources.Resources.box_arrow_right_big
        Me.Button_Close.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Close.Location = New System.Drawing.Point(1658, 0)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(85, 74)
        Me.Button_Close.TabIndex = 32
        Me.Button_Close.Text = "Schließen"
        Me.Button_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'Panel14
        '
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel14.Location = New System.Drawing.Point(275, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(10, 74)
        Me.Panel14.TabIndex = 31
        '
        'Button_CopyFromBTB
        '
        Me.Button_CopyFromBTB.BackColor = System.Drawing.Color.White
        Me.Button_CopyFromBTB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_CopyFromBTB.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_CopyFromBTB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_CopyFromBTB.Image = My.Resources.Resources.files_big
        Me.Button_CopyFromBTB.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_CopyFromBTB.Location = New System.Drawing.Point(190, 0)
        Me.Button_CopyFromBTB.Name = "Button_CopyFromBTB"
        Me.Button_CopyFromBTB.Size = New System.Drawing.Size(85, 74)
        Me.Button_CopyFromBTB.TabIndex = 30
        Me.Button_CopyFromBTB.Text = "Kopieren"
        Me.Button_CopyFromBTB.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_CopyFromBTB.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel8.Location = New System.Drawing.Point(180, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(10, 74)
        Me.Panel8.TabIndex = 29
        '
        'Button_OptionsRessourcen
        '
        Me.Button_OptionsRessourcen.BackColor = System.Drawing.Color.White
        Me.Button_OptionsRessourcen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_OptionsRessourcen.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_OptionsRessourcen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_OptionsRessourcen.Image = My.Resources.Resources.Ressourcen_options
        Me.Button_OptionsRessourcen.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_OptionsRessourcen.Location = New System.Drawing.Point(95, 0)
        Me.Button_OptionsRessourcen.Name = "Button_OptionsRessourcen"
        Me.Button_OptionsRessourcen.Size = New System.Drawing.Size(85, 74)
        Me.Button_OptionsRessourcen.TabIndex = 28
        Me.Button_OptionsRessourcen.Text = "Ressourcen"
        Me.Button_OptionsRessourcen.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_OptionsRessourcen.UseVisualStyleBackColor = False
        '
        'Panel15
        '
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel15.Location = New System.Drawing.Point(85, 0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(10, 74)
        Me.Panel15.TabIndex = 27
        '
        'Button_OptionsBTB
        '
        Me.Button_OptionsBTB.BackColor = System.Drawing.Color.White
        Me.Button_OptionsBTB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_OptionsBTB.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_OptionsBTB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_OptionsBTB.Image = My.Resources.Resources.book_options
        Me.Button_OptionsBTB.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_OptionsBTB.Location = New System.Drawing.Point(0, 0)
        Me.Button_OptionsBTB.Name = "Button_OptionsBTB"
        Me.Button_OptionsBTB.Size = New System.Drawing.Size(85, 74)
        Me.Button_OptionsBTB.TabIndex = 26
        Me.Button_OptionsBTB.Text = "BTB"
        Me.Button_OptionsBTB.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_OptionsBTB.UseVisualStyleBackColor = False
        '
        'miniToolStrip
        '
        Me.miniToolStrip.AccessibleName = "Neue Elementauswahl"
        Me.miniToolStrip.AccessibleRole = System.Windows.Forms.AccessibleRole.ButtonDropDown
        Me.miniToolStrip.AutoSize = False
        Me.miniToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.miniToolStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.miniToolStrip.Location = New System.Drawing.Point(156, 1)
        Me.miniToolStrip.Name = "miniToolStrip"
        Me.miniToolStrip.ShowItemToolTips = True
        Me.miniToolStrip.Size = New System.Drawing.Size(1831, 22)
        Me.miniToolStrip.TabIndex = 33
        '
        'StatusStrip_BTB
        '
        Me.StatusStrip_BTB.AutoSize = False
        Me.StatusStrip_BTB.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip_BTB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_Progress, Me.ToolStripProgressBar_BTB})
        Me.StatusStrip_BTB.Location = New System.Drawing.Point(0, 720)
        Me.StatusStrip_BTB.Name = "StatusStrip_BTB"
        Me.StatusStrip_BTB.ShowItemToolTips = True
        Me.StatusStrip_BTB.Size = New System.Drawing.Size(1743, 22)
        Me.StatusStrip_BTB.TabIndex = 18
        Me.StatusStrip_BTB.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel_Progress
        '
        Me.ToolStripStatusLabel_Progress.Image = My.Resources.Resources.hourglass_bottom
        Me.ToolStripStatusLabel_Progress.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel_Progress.Name = "ToolStripStatusLabel_Progress"
        Me.ToolStripStatusLabel_Progress.Size = New System.Drawing.Size(62, 17)
        Me.ToolStripStatusLabel_Progress.Text = "Bereit..."
        '
        'ToolStripProgressBar_BTB
        '
        Me.ToolStripProgressBar_BTB.Name = "ToolStripProgressBar_BTB"
        Me.ToolStripProgressBar_BTB.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar_BTB.Step = 1
        Me.ToolStripProgressBar_BTB.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ContextMenuStrip2.Name = "ContextMenuStrip_BHACountRess"
        Me.ContextMenuStrip2.ShowImageMargin = False
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(36, 4)
        '
        'dlg_BTB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1743, 742)
        Me.Controls.Add(Me.TabControl_Main)
        Me.Controls.Add(Me.StatusStrip_BTB)
        Me.Controls.Add(Me.Panel_Header)
        Me.Controls.Add(Me.Panel_Menu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_BTB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bautagesbericht"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabControl_Main.ResumeLayout(False)
        Me.TabPage_LstRess.ResumeLayout(False)
        Me.TabPage_LstRess.PerformLayout()
        Me.TabControl_Leistung.ResumeLayout(False)
        Me.TabPage_Leistung.ResumeLayout(False)
        Me.TabPage_Leistung.PerformLayout()
        Me.Panel_Leistung.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel_Leistungsdaten.ResumeLayout(False)
        Me.Panel_Leistungsdaten.PerformLayout()
        Me.Panel_Leistungsart.ResumeLayout(False)
        Me.Panel_Leistungsart.PerformLayout()
        Me.Panel_BAP.ResumeLayout(False)
        Me.Panel_BAP.PerformLayout()
        Me.MenuStrip_Leistungen.ResumeLayout(False)
        Me.MenuStrip_Leistungen.PerformLayout()
        Me.TabControl_Pers.ResumeLayout(False)
        Me.TabPage_Personal.ResumeLayout(False)
        Me.TabPage_Personal.PerformLayout()
        Me.Panel_Personal.ResumeLayout(False)
        Me.Panel_Personal.PerformLayout()
        Me.ContextMenuStrip_TreeView.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.NumericUpDown_PersCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.MenuStrip_Pers.ResumeLayout(False)
        Me.MenuStrip_Pers.PerformLayout()
        Me.TabControl_Ger.ResumeLayout(False)
        Me.TabPage_Ger.ResumeLayout(False)
        Me.TabPage_Ger.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.NumericUpDown_GerCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.MenuStrip_Gerate.ResumeLayout(False)
        Me.MenuStrip_Gerate.PerformLayout()
        Me.ToolStrip_Firma.ResumeLayout(False)
        Me.ToolStrip_Firma.PerformLayout()
        Me.TabPage_Eintrage.ResumeLayout(False)
        Me.TabControl_Fotos.ResumeLayout(False)
        Me.TabPage_Fotos.ResumeLayout(False)
        CType(Me.DataGridView_FotosBTB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip_Fotos.ResumeLayout(False)
        Me.MenuStrip_Fotos.PerformLayout()
        Me.Panel_Intern.ResumeLayout(False)
        Me.TabControl_Intern.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.MenuStrip_Intern.ResumeLayout(False)
        Me.MenuStrip_Intern.PerformLayout()
        Me.Panel_Sonstige.ResumeLayout(False)
        Me.TabControl_Remarks.ResumeLayout(False)
        Me.TabPage_Remarks.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MenuStrip_Remarks.ResumeLayout(False)
        Me.MenuStrip_Remarks.PerformLayout()
        Me.TabControl_Witterung.ResumeLayout(False)
        Me.TabPage_Witterung.ResumeLayout(False)
        Me.TabPage_Witterung.PerformLayout()
        Me.TabPage_StorBHA.ResumeLayout(False)
        Me.PanelBHA.ResumeLayout(False)
        Me.Panel_BHADaten.ResumeLayout(False)
        Me.TabControl_BHAÜbersicht.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabControl_BHA_Aus_Ress.ResumeLayout(False)
        Me.TabPage_BHA_Aus_Ress.ResumeLayout(False)
        Me.TabControl_BHA_Aus_Beschreibung.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.TabControl_BHA_Aus_Foto.ResumeLayout(False)
        Me.TabPage_BHA_Aus_Foto.ResumeLayout(False)
        Me.TabControl_BHAProps.ResumeLayout(False)
        Me.TabPage_BHA_Urs_Witterung.ResumeLayout(False)
        Me.Panel_Ursache_Witterung.ResumeLayout(False)
        Me.GroupBox_BHAWitterungTXT.ResumeLayout(False)
        Me.GroupBox_BHAWitterungTXT.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage_BHA_Urs_Vorleistungen.ResumeLayout(False)
        Me.Panel_BHAVorleistung.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage_BHA_Urs_Planung.ResumeLayout(False)
        Me.Panel_BHAPlanung.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPage_BHA_Urs_Anordnung.ResumeLayout(False)
        Me.Panel_BHAAnordnung.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.Panel_BHA_Allgemein.ResumeLayout(False)
        Me.GroupBox_BHA_BTB.ResumeLayout(False)
        CType(Me.DataGridView_BHAFotos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.MenuStrip3.ResumeLayout(False)
        Me.MenuStrip3.PerformLayout()
        Me.Panel_BHA_Allg.ResumeLayout(False)
        Me.Panel_BHA_Allg.PerformLayout()
        Me.MenuStrip_BHA.ResumeLayout(False)
        Me.MenuStrip_BHA.PerformLayout()
        Me.Panel_BHAÜbersicht.ResumeLayout(False)
        Me.Panel_BHAÜbersicht.PerformLayout()
        Me.Panel_BHA_BTB_Time.ResumeLayout(False)
        Me.Panel_BHA_BTB_Time.PerformLayout()
        Me.TabControl_BHA.ResumeLayout(False)
        Me.TabPage_BHA.ResumeLayout(False)
        Me.TabPage_BHA.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel_Header.ResumeLayout(False)
        Me.Panel_Header.PerformLayout()
        Me.Panel_Menu.ResumeLayout(False)
        Me.StatusStrip_BTB.ResumeLayout(False)
        Me.StatusStrip_BTB.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
