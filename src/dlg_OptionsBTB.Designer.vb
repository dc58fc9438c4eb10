<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_OptionsBTB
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_OptionsBTB))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox_BTBNr = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox_FotoResolution = New System.Windows.Forms.ComboBox()
        Me.CheckBox_FotoDoku = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Intern = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Remarks = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Storung = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Bauleistung = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Gerate = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Personal = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox_AZMax = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MaskedTextBox_AZPause = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MaskedTextBox_AZBis = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MaskedTextBox_AZVon = New System.Windows.Forms.MaskedTextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_LstArt = New System.Windows.Forms.CheckBox()
        Me.CheckBox_LstRess = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TXTBAP = New System.Windows.Forms.CheckBox()
        Me.CheckBox_LstBAP = New System.Windows.Forms.CheckBox()
        Me.CheckBox_LstTyp = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer_Remarks = New System.Windows.Forms.SplitContainer()
        Me.TreeView_Remarks = New System.Windows.Forms.TreeView()
        Me.Button_Abort_Remarks = New System.Windows.Forms.Button()
        Me.Button_SpeichernRemarks = New System.Windows.Forms.Button()
        Me.CheckBox_RemarksUsed = New System.Windows.Forms.CheckBox()
        Me.Label_RemarksID = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_RemarksKat = New System.Windows.Forms.TextBox()
        Me.MenuStrip_Remarks = New System.Windows.Forms.MenuStrip()
        Me.RemarksHinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemarksÄndernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemarksLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeView_Intern = New System.Windows.Forms.TreeView()
        Me.Label_InternID = New System.Windows.Forms.Label()
        Me.CheckBox_InternUsed = New System.Windows.Forms.CheckBox()
        Me.TextBox_InternKat = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button_Abort_Intern = New System.Windows.Forms.Button()
        Me.Button_SpeichernIntern = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.InterHinzufügenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InternÄndernToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InternLöschenToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Menu = New System.Windows.Forms.Panel()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Button_Apply = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.SplitContainer_Remarks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer_Remarks.Panel1.SuspendLayout()
        Me.SplitContainer_Remarks.Panel2.SuspendLayout()
        Me.SplitContainer_Remarks.SuspendLayout()
        Me.MenuStrip_Remarks.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel_Menu.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.TextBox_BTBNr)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.ComboBox_FotoResolution)
        Me.GroupBox1.Controls.Add(Me.CheckBox_FotoDoku)
        Me.GroupBox1.Controls.Add(Me.CheckBox_Intern)
        Me.GroupBox1.Controls.Add(Me.CheckBox_Remarks)
        Me.GroupBox1.Controls.Add(Me.CheckBox_Storung)
        Me.GroupBox1.Controls.Add(Me.CheckBox_Bauleistung)
        Me.GroupBox1.Controls.Add(Me.CheckBox_Gerate)
        Me.GroupBox1.Controls.Add(Me.CheckBox_Personal)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 74)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(580, 95)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Eingabekategorien "
        '
        'TextBox_BTBNr
        '
        Me.TextBox_BTBNr.Location = New System.Drawing.Point(485, 42)
        Me.TextBox_BTBNr.Name = "TextBox_BTBNr"
        Me.TextBox_BTBNr.Size = New System.Drawing.Size(44, 20)
        Me.TextBox_BTBNr.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(482, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Start-Nr."
        '
        'ComboBox_FotoResolution
        '
        Me.ComboBox_FotoResolution.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox_FotoResolution.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox_FotoResolution.FormattingEnabled = True
        Me.ComboBox_FotoResolution.Items.AddRange(New Object() {"SD", "qHD", "HD ready", "Full HD", "Full HD+", "UHD"})
        Me.ComboBox_FotoResolution.Location = New System.Drawing.Point(362, 45)
        Me.ComboBox_FotoResolution.Name = "ComboBox_FotoResolution"
        Me.ComboBox_FotoResolution.Size = New System.Drawing.Size(97, 21)
        Me.ComboBox_FotoResolution.TabIndex = 14
        '
        'CheckBox_FotoDoku
        '
        Me.CheckBox_FotoDoku.Image = My.Resources.Resources.camera_gray
        Me.CheckBox_FotoDoku.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_FotoDoku.Location = New System.Drawing.Point(344, 19)
        Me.CheckBox_FotoDoku.Name = "CheckBox_FotoDoku"
        Me.CheckBox_FotoDoku.Size = New System.Drawing.Size(135, 26)
        Me.CheckBox_FotoDoku.TabIndex = 13
        Me.CheckBox_FotoDoku.Text = "Fotodokumentation"
        Me.CheckBox_FotoDoku.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_FotoDoku.UseVisualStyleBackColor = True
        '
        'CheckBox_Intern
        '
        Me.CheckBox_Intern.Image = My.Resources.Resources.patch_exclamation_gray
        Me.CheckBox_Intern.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_Intern.Location = New System.Drawing.Point(176, 42)
        Me.CheckBox_Intern.Name = "CheckBox_Intern"
        Me.CheckBox_Intern.Size = New System.Drawing.Size(133, 26)
        Me.CheckBox_Intern.TabIndex = 12
        Me.CheckBox_Intern.Text = "Interne Einträge"
        Me.CheckBox_Intern.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_Intern.UseVisualStyleBackColor = True
        '
        'CheckBox_Remarks
        '
        Me.CheckBox_Remarks.Image = My.Resources.Resources.patch_check_gray
        Me.CheckBox_Remarks.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_Remarks.Location = New System.Drawing.Point(176, 19)
        Me.CheckBox_Remarks.Name = "CheckBox_Remarks"
        Me.CheckBox_Remarks.Size = New System.Drawing.Size(133, 26)
        Me.CheckBox_Remarks.TabIndex = 11
        Me.CheckBox_Remarks.Text = "Sonstige Einträge"
        Me.CheckBox_Remarks.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_Remarks.UseVisualStyleBackColor = True
        '
        'CheckBox_Storung
        '
        Me.CheckBox_Storung.BackColor = System.Drawing.Color.White
        Me.CheckBox_Storung.Image = My.Resources.Resources.exclamation_triangle_gray
        Me.CheckBox_Storung.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_Storung.Location = New System.Drawing.Point(176, 65)
        Me.CheckBox_Storung.Name = "CheckBox_Storung"
        Me.CheckBox_Storung.Size = New System.Drawing.Size(98, 26)
        Me.CheckBox_Storung.TabIndex = 10
        Me.CheckBox_Storung.Text = "Störungen"
        Me.CheckBox_Storung.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_Storung.UseVisualStyleBackColor = False
        '
        'CheckBox_Bauleistung
        '
        Me.CheckBox_Bauleistung.Image = My.Resources.Resources.building
        Me.CheckBox_Bauleistung.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_Bauleistung.Location = New System.Drawing.Point(12, 65)
        Me.CheckBox_Bauleistung.Name = "CheckBox_Bauleistung"
        Me.CheckBox_Bauleistung.Size = New System.Drawing.Size(107, 26)
        Me.CheckBox_Bauleistung.TabIndex = 9
        Me.CheckBox_Bauleistung.Text = "Bauleistung"
        Me.CheckBox_Bauleistung.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_Bauleistung.UseVisualStyleBackColor = True
        '
        'CheckBox_Gerate
        '
        Me.CheckBox_Gerate.Image = My.Resources.Resources.truck
        Me.CheckBox_Gerate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_Gerate.Location = New System.Drawing.Point(12, 42)
        Me.CheckBox_Gerate.Name = "CheckBox_Gerate"
        Me.CheckBox_Gerate.Size = New System.Drawing.Size(85, 26)
        Me.CheckBox_Gerate.TabIndex = 8
        Me.CheckBox_Gerate.Text = "Geräte"
        Me.CheckBox_Gerate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_Gerate.UseVisualStyleBackColor = True
        '
        'CheckBox_Personal
        '
        Me.CheckBox_Personal.Image = My.Resources.Resources.people
        Me.CheckBox_Personal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_Personal.Location = New System.Drawing.Point(12, 19)
        Me.CheckBox_Personal.Name = "CheckBox_Personal"
        Me.CheckBox_Personal.Size = New System.Drawing.Size(85, 26)
        Me.CheckBox_Personal.TabIndex = 7
        Me.CheckBox_Personal.Text = "Personal"
        Me.CheckBox_Personal.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_Personal.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.White
        Me.GroupBox2.Controls.Add(Me.TextBox_AZMax)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.MaskedTextBox_AZPause)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.MaskedTextBox_AZBis)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.MaskedTextBox_AZVon)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 169)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(580, 73)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Standardarbeitszeit "
        '
        'TextBox_AZMax
        '
        Me.TextBox_AZMax.Location = New System.Drawing.Point(174, 42)
        Me.TextBox_AZMax.Name = "TextBox_AZMax"
        Me.TextBox_AZMax.Size = New System.Drawing.Size(44, 20)
        Me.TextBox_AZMax.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(171, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Max. Arbeitszeit"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(118, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Pause"
        '
        'MaskedTextBox_AZPause
        '
        Me.MaskedTextBox_AZPause.Location = New System.Drawing.Point(121, 42)
        Me.MaskedTextBox_AZPause.Mask = "90:00"
        Me.MaskedTextBox_AZPause.Name = "MaskedTextBox_AZPause"
        Me.MaskedTextBox_AZPause.Size = New System.Drawing.Size(40, 20)
        Me.MaskedTextBox_AZPause.TabIndex = 4
        Me.MaskedTextBox_AZPause.ValidatingType = GetType(Date)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(65, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Ende"
        '
        'MaskedTextBox_AZBis
        '
        Me.MaskedTextBox_AZBis.Location = New System.Drawing.Point(68, 42)
        Me.MaskedTextBox_AZBis.Mask = "90:00"
        Me.MaskedTextBox_AZBis.Name = "MaskedTextBox_AZBis"
        Me.MaskedTextBox_AZBis.Size = New System.Drawing.Size(40, 20)
        Me.MaskedTextBox_AZBis.TabIndex = 2
        Me.MaskedTextBox_AZBis.ValidatingType = GetType(Date)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Beginn"
        '
        'MaskedTextBox_AZVon
        '
        Me.MaskedTextBox_AZVon.Location = New System.Drawing.Point(15, 42)
        Me.MaskedTextBox_AZVon.Mask = "90:00"
        Me.MaskedTextBox_AZVon.Name = "MaskedTextBox_AZVon"
        Me.MaskedTextBox_AZVon.Size = New System.Drawing.Size(40, 20)
        Me.MaskedTextBox_AZVon.TabIndex = 0
        Me.MaskedTextBox_AZVon.ValidatingType = GetType(Date)
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.White
        Me.GroupBox3.Controls.Add(Me.CheckBox_LstArt)
        Me.GroupBox3.Controls.Add(Me.CheckBox_LstRess)
        Me.GroupBox3.Controls.Add(Me.CheckBox_TXTBAP)
        Me.GroupBox3.Controls.Add(Me.CheckBox_LstBAP)
        Me.GroupBox3.Controls.Add(Me.CheckBox_LstTyp)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.Location = New System.Drawing.Point(0, 242)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(580, 65)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " Leistungseinträge"
        '
        'CheckBox_LstArt
        '
        Me.CheckBox_LstArt.AutoSize = True
        Me.CheckBox_LstArt.BackColor = System.Drawing.Color.Red
        Me.CheckBox_LstArt.Location = New System.Drawing.Point(344, 31)
        Me.CheckBox_LstArt.Name = "CheckBox_LstArt"
        Me.CheckBox_LstArt.Size = New System.Drawing.Size(182, 17)
        Me.CheckBox_LstArt.TabIndex = 17
        Me.CheckBox_LstArt.Text = "Vertrag/Nachtrag/Regie/Mangel"
        Me.CheckBox_LstArt.UseVisualStyleBackColor = False
        Me.CheckBox_LstArt.Visible = False
        '
        'CheckBox_LstRess
        '
        Me.CheckBox_LstRess.AutoSize = True
        Me.CheckBox_LstRess.BackColor = System.Drawing.Color.Red
        Me.CheckBox_LstRess.Location = New System.Drawing.Point(344, 42)
        Me.CheckBox_LstRess.Name = "CheckBox_LstRess"
        Me.CheckBox_LstRess.Size = New System.Drawing.Size(133, 17)
        Me.CheckBox_LstRess.TabIndex = 16
        Me.CheckBox_LstRess.Text = "Ressourcenzuordnung"
        Me.CheckBox_LstRess.UseVisualStyleBackColor = False
        Me.CheckBox_LstRess.Visible = False
        '
        'CheckBox_TXTBAP
        '
        Me.CheckBox_TXTBAP.Image = My.Resources.Resources.body_text
        Me.CheckBox_TXTBAP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_TXTBAP.Location = New System.Drawing.Point(204, 19)
        Me.CheckBox_TXTBAP.Name = "CheckBox_TXTBAP"
        Me.CheckBox_TXTBAP.Size = New System.Drawing.Size(115, 29)
        Me.CheckBox_TXTBAP.TabIndex = 15
        Me.CheckBox_TXTBAP.Text = "Textvorschläge"
        Me.CheckBox_TXTBAP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_TXTBAP.UseVisualStyleBackColor = True
        '
        'CheckBox_LstBAP
        '
        Me.CheckBox_LstBAP.Image = My.Resources.Resources.bar_chart_steps
        Me.CheckBox_LstBAP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_LstBAP.Location = New System.Drawing.Point(12, 19)
        Me.CheckBox_LstBAP.Name = "CheckBox_LstBAP"
        Me.CheckBox_LstBAP.Size = New System.Drawing.Size(173, 29)
        Me.CheckBox_LstBAP.TabIndex = 14
        Me.CheckBox_LstBAP.Text = "Bauablaufzuordnung"
        Me.CheckBox_LstBAP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_LstBAP.UseVisualStyleBackColor = True
        '
        'CheckBox_LstTyp
        '
        Me.CheckBox_LstTyp.AutoSize = True
        Me.CheckBox_LstTyp.BackColor = System.Drawing.Color.Red
        Me.CheckBox_LstTyp.Location = New System.Drawing.Point(397, 19)
        Me.CheckBox_LstTyp.Name = "CheckBox_LstTyp"
        Me.CheckBox_LstTyp.Size = New System.Drawing.Size(129, 17)
        Me.CheckBox_LstTyp.TabIndex = 12
        Me.CheckBox_LstTyp.Text = "Eigen-/ Fremdleistung"
        Me.CheckBox_LstTyp.UseVisualStyleBackColor = False
        Me.CheckBox_LstTyp.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TabControl1)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(0, 307)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(580, 358)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Weitere Einträge"
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(574, 339)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SplitContainer_Remarks)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(566, 310)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Sonstige Einträge"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SplitContainer_Remarks
        '
        Me.SplitContainer_Remarks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_Remarks.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer_Remarks.Name = "SplitContainer_Remarks"
        '
        'SplitContainer_Remarks.Panel1
        '
        Me.SplitContainer_Remarks.Panel1.Controls.Add(Me.TreeView_Remarks)
        '
        'SplitContainer_Remarks.Panel2
        '
        Me.SplitContainer_Remarks.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer_Remarks.Panel2.Controls.Add(Me.Button_Abort_Remarks)
        Me.SplitContainer_Remarks.Panel2.Controls.Add(Me.Button_SpeichernRemarks)
        Me.SplitContainer_Remarks.Panel2.Controls.Add(Me.CheckBox_RemarksUsed)
        Me.SplitContainer_Remarks.Panel2.Controls.Add(Me.Label_RemarksID)
        Me.SplitContainer_Remarks.Panel2.Controls.Add(Me.Label5)
        Me.SplitContainer_Remarks.Panel2.Controls.Add(Me.TextBox_RemarksKat)
        Me.SplitContainer_Remarks.Panel2.Controls.Add(Me.MenuStrip_Remarks)
        Me.SplitContainer_Remarks.Size = New System.Drawing.Size(560, 304)
        Me.SplitContainer_Remarks.SplitterDistance = 219
        Me.SplitContainer_Remarks.TabIndex = 0
        '
        'TreeView_Remarks
        '
        Me.TreeView_Remarks.BackColor = System.Drawing.Color.White
        Me.TreeView_Remarks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_Remarks.Location = New System.Drawing.Point(0, 0)
        Me.TreeView_Remarks.Name = "TreeView_Remarks"
        Me.TreeView_Remarks.Size = New System.Drawing.Size(219, 304)
        Me.TreeView_Remarks.TabIndex = 36
        '
        'Button_Abort_Remarks
        '
        Me.Button_Abort_Remarks.Enabled = False
        Me.Button_Abort_Remarks.Location = New System.Drawing.Point(200, 131)
        Me.Button_Abort_Remarks.Name = "Button_Abort_Remarks"
        Me.Button_Abort_Remarks.Size = New System.Drawing.Size(75, 23)
        Me.Button_Abort_Remarks.TabIndex = 47
        Me.Button_Abort_Remarks.Text = "Abbruch"
        Me.Button_Abort_Remarks.UseVisualStyleBackColor = True
        '
        'Button_SpeichernRemarks
        '
        Me.Button_SpeichernRemarks.Enabled = False
        Me.Button_SpeichernRemarks.Location = New System.Drawing.Point(16, 131)
        Me.Button_SpeichernRemarks.Name = "Button_SpeichernRemarks"
        Me.Button_SpeichernRemarks.Size = New System.Drawing.Size(75, 23)
        Me.Button_SpeichernRemarks.TabIndex = 46
        Me.Button_SpeichernRemarks.Text = "Speichern"
        Me.Button_SpeichernRemarks.UseVisualStyleBackColor = True
        '
        'CheckBox_RemarksUsed
        '
        Me.CheckBox_RemarksUsed.AutoSize = True
        Me.CheckBox_RemarksUsed.Enabled = False
        Me.CheckBox_RemarksUsed.Location = New System.Drawing.Point(129, 100)
        Me.CheckBox_RemarksUsed.Name = "CheckBox_RemarksUsed"
        Me.CheckBox_RemarksUsed.Size = New System.Drawing.Size(146, 17)
        Me.CheckBox_RemarksUsed.TabIndex = 45
        Me.CheckBox_RemarksUsed.TabStop = False
        Me.CheckBox_RemarksUsed.Text = "Kategorie wird verwendet"
        Me.CheckBox_RemarksUsed.UseVisualStyleBackColor = True
        '
        'Label_RemarksID
        '
        Me.Label_RemarksID.AutoSize = True
        Me.Label_RemarksID.Location = New System.Drawing.Point(75, 58)
        Me.Label_RemarksID.Name = "Label_RemarksID"
        Me.Label_RemarksID.Size = New System.Drawing.Size(16, 13)
        Me.Label_RemarksID.TabIndex = 44
        Me.Label_RemarksID.Text = "---"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 13)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "KategorieID"
        '
        'TextBox_RemarksKat
        '
        Me.TextBox_RemarksKat.Enabled = False
        Me.TextBox_RemarksKat.Location = New System.Drawing.Point(16, 74)
        Me.TextBox_RemarksKat.Name = "TextBox_RemarksKat"
        Me.TextBox_RemarksKat.Size = New System.Drawing.Size(259, 20)
        Me.TextBox_RemarksKat.TabIndex = 40
        '
        'MenuStrip_Remarks
        '
        Me.MenuStrip_Remarks.BackColor = System.Drawing.SystemColors.Window
        Me.MenuStrip_Remarks.Font = New System.Drawing.Font("Segoe UI", 8.5!)
        Me.MenuStrip_Remarks.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemarksHinzufügenToolStripMenuItem, Me.RemarksÄndernToolStripMenuItem, Me.RemarksLöschenToolStripMenuItem})
        Me.MenuStrip_Remarks.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip_Remarks.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip_Remarks.Name = "MenuStrip_Remarks"
        Me.MenuStrip_Remarks.Size = New System.Drawing.Size(337, 24)
        Me.MenuStrip_Remarks.TabIndex = 36
        Me.MenuStrip_Remarks.Text = "MenuStrip2"
        '
        'RemarksHinzufügenToolStripMenuItem
        '
        Me.RemarksHinzufügenToolStripMenuItem.Image = My.Resources.Resources.check_circle
        Me.RemarksHinzufügenToolStripMenuItem.Name = "RemarksHinzufügenToolStripMenuItem"
        Me.RemarksHinzufügenToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.RemarksHinzufügenToolStripMenuItem.Text = "Neu"
        '
        'RemarksÄndernToolStripMenuItem
        '
        Me.RemarksÄndernToolStripMenuItem.Image = My.Resources.Resources.pen
        Me.RemarksÄndernToolStripMenuItem.Name = "RemarksÄndernToolStripMenuItem"
        Me.RemarksÄndernToolStripMenuItem.Size = New System.Drawing.Size(74, 20)
        Me.RemarksÄndernToolStripMenuItem.Text = "Ändern"
        '
        'RemarksLöschenToolStripMenuItem
        '
        Me.RemarksLöschenToolStripMenuItem.Image = My.Resources.Resources.trash3
        Me.RemarksLöschenToolStripMenuItem.Name = "RemarksLöschenToolStripMenuItem"
        Me.RemarksLöschenToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
        Me.RemarksLöschenToolStripMenuItem.Text = "Löschen"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.SplitContainer1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(566, 310)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Interne Einträge"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView_Intern)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_InternID)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CheckBox_InternUsed)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TextBox_InternKat)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label7)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button_Abort_Intern)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button_SpeichernIntern)
        Me.SplitContainer1.Panel2.Controls.Add(Me.MenuStrip1)
        Me.SplitContainer1.Size = New System.Drawing.Size(560, 304)
        Me.SplitContainer1.SplitterDistance = 219
        Me.SplitContainer1.TabIndex = 1
        '
        'TreeView_Intern
        '
        Me.TreeView_Intern.BackColor = System.Drawing.Color.White
        Me.TreeView_Intern.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_Intern.Location = New System.Drawing.Point(0, 0)
        Me.TreeView_Intern.Name = "TreeView_Intern"
        Me.TreeView_Intern.Size = New System.Drawing.Size(219, 304)
        Me.TreeView_Intern.TabIndex = 35
        '
        'Label_InternID
        '
        Me.Label_InternID.AutoSize = True
        Me.Label_InternID.Location = New System.Drawing.Point(75, 58)
        Me.Label_InternID.Name = "Label_InternID"
        Me.Label_InternID.Size = New System.Drawing.Size(16, 13)
        Me.Label_InternID.TabIndex = 42
        Me.Label_InternID.Text = "---"
        '
        'CheckBox_InternUsed
        '
        Me.CheckBox_InternUsed.AutoSize = True
        Me.CheckBox_InternUsed.Enabled = False
        Me.CheckBox_InternUsed.Location = New System.Drawing.Point(129, 100)
        Me.CheckBox_InternUsed.Name = "CheckBox_InternUsed"
        Me.CheckBox_InternUsed.Size = New System.Drawing.Size(146, 17)
        Me.CheckBox_InternUsed.TabIndex = 40
        Me.CheckBox_InternUsed.TabStop = False
        Me.CheckBox_InternUsed.Text = "Kategorie wird verwendet"
        Me.CheckBox_InternUsed.UseVisualStyleBackColor = True
        '
        'TextBox_InternKat
        '
        Me.TextBox_InternKat.Enabled = False
        Me.TextBox_InternKat.Location = New System.Drawing.Point(16, 74)
        Me.TextBox_InternKat.Name = "TextBox_InternKat"
        Me.TextBox_InternKat.Size = New System.Drawing.Size(259, 20)
        Me.TextBox_InternKat.TabIndex = 39
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 58)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 13)
        Me.Label7.TabIndex = 38
        Me.Label7.Text = "KategorieID"
        '
        'Button_Abort_Intern
        '
        Me.Button_Abort_Intern.Enabled = False
        Me.Button_Abort_Intern.Location = New System.Drawing.Point(200, 131)
        Me.Button_Abort_Intern.Name = "Button_Abort_Intern"
        Me.Button_Abort_Intern.Size = New System.Drawing.Size(75, 23)
        Me.Button_Abort_Intern.TabIndex = 37
        Me.Button_Abort_Intern.Text = "Abbruch"
        Me.Button_Abort_Intern.UseVisualStyleBackColor = True
        '
        'Button_SpeichernIntern
        '
        Me.Button_SpeichernIntern.Enabled = False
        Me.Button_SpeichernIntern.Location = New System.Drawing.Point(16, 131)
        Me.Button_SpeichernIntern.Name = "Button_SpeichernIntern"
        Me.Button_SpeichernIntern.Size = New System.Drawing.Size(75, 23)
        Me.Button_SpeichernIntern.TabIndex = 36
        Me.Button_SpeichernIntern.Text = "Speichern"
        Me.Button_SpeichernIntern.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Window
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 8.5!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InterHinzufügenToolStripMenuItem1, Me.InternÄndernToolStripMenuItem2, Me.InternLöschenToolStripMenuItem3})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(337, 24)
        Me.MenuStrip1.TabIndex = 35
        Me.MenuStrip1.Text = "MenuStrip2"
        '
        'InterHinzufügenToolStripMenuItem1
        '
        Me.InterHinzufügenToolStripMenuItem1.Image = My.Resources.Resources.check_circle
        Me.InterHinzufügenToolStripMenuItem1.Name = "InterHinzufügenToolStripMenuItem1"
        Me.InterHinzufügenToolStripMenuItem1.Size = New System.Drawing.Size(57, 20)
        Me.InterHinzufügenToolStripMenuItem1.Text = "Neu"
        '
        'InternÄndernToolStripMenuItem2
        '
        Me.InternÄndernToolStripMenuItem2.Image = My.Resources.Resources.pen
        Me.InternÄndernToolStripMenuItem2.Name = "InternÄndernToolStripMenuItem2"
        Me.InternÄndernToolStripMenuItem2.Size = New System.Drawing.Size(74, 20)
        Me.InternÄndernToolStripMenuItem2.Text = "Ändern"
        '
        'InternLöschenToolStripMenuItem3
        '
        Me.InternLöschenToolStripMenuItem3.Image = My.Resources.Resources.trash3
        Me.InternLöschenToolStripMenuItem3.Name = "InternLöschenToolStripMenuItem3"
        Me.InternLöschenToolStripMenuItem3.Size = New System.Drawing.Size(79, 20)
        Me.InternLöschenToolStripMenuItem3.Text = "Löschen"
        '
        'Panel_Menu
        '
        Me.Panel_Menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel_Menu.Controls.Add(Me.Button_Close)
        Me.Panel_Menu.Controls.Add(Me.Panel7)
        Me.Panel_Menu.Controls.Add(Me.Button_Apply)
        Me.Panel_Menu.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Menu.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Menu.Name = "Panel_Menu"
        Me.Panel_Menu.Size = New System.Drawing.Size(580, 74)
        Me.Panel_Menu.TabIndex = 42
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
        Me.Button_Close.Location = New System.Drawing.Point(495, 0)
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
        'Button_Apply
        '
        Me.Button_Apply.BackColor = System.Drawing.Color.White
        Me.Button_Apply.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Apply.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_Apply.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Apply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Apply.Image = My.Resources.Resources.floppy_big
        Me.Button_Apply.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Apply.Location = New System.Drawing.Point(0, 0)
        Me.Button_Apply.Name = "Button_Apply"
        Me.Button_Apply.Size = New System.Drawing.Size(85, 74)
        Me.Button_Apply.TabIndex = 34
        Me.Button_Apply.Text = "Speichern"
        Me.Button_Apply.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Apply.UseVisualStyleBackColor = False
        '
        'dlg_OptionsBTB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(580, 665)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel_Menu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_OptionsBTB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Einstellungen Bautagesbericht"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.SplitContainer_Remarks.Panel1.ResumeLayout(False)
        Me.SplitContainer_Remarks.Panel2.ResumeLayout(False)
        Me.SplitContainer_Remarks.Panel2.PerformLayout()
        CType(Me.SplitContainer_Remarks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Remarks.ResumeLayout(False)
        Me.MenuStrip_Remarks.ResumeLayout(False)
        Me.MenuStrip_Remarks.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel_Menu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents CheckBox_FotoDoku As CheckBox
    Friend WithEvents CheckBox_Intern As CheckBox
    Friend WithEvents CheckBox_Remarks As CheckBox
    Friend WithEvents CheckBox_Storung As CheckBox
    Friend WithEvents CheckBox_Bauleistung As CheckBox
    Friend WithEvents CheckBox_Gerate As CheckBox
    Friend WithEvents CheckBox_Personal As CheckBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents TextBox_AZMax As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents MaskedTextBox_AZPause As MaskedTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents MaskedTextBox_AZBis As MaskedTextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents MaskedTextBox_AZVon As MaskedTextBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents CheckBox_LstRess As CheckBox
    Friend WithEvents CheckBox_TXTBAP As CheckBox
    Friend WithEvents CheckBox_LstBAP As CheckBox
    Friend WithEvents CheckBox_LstTyp As CheckBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents CheckBox_LstArt As CheckBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents SplitContainer_Remarks As SplitContainer
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents TreeView_Intern As TreeView
    Friend WithEvents Label_InternID As Label
    Friend WithEvents CheckBox_InternUsed As CheckBox
    Friend WithEvents TextBox_InternKat As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Button_Abort_Intern As Button
    Friend WithEvents Button_SpeichernIntern As Button
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents InterHinzufügenToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents InternÄndernToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents InternLöschenToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents TreeView_Remarks As TreeView
    Friend WithEvents Button_Abort_Remarks As Button
    Friend WithEvents Button_SpeichernRemarks As Button
    Friend WithEvents CheckBox_RemarksUsed As CheckBox
    Friend WithEvents Label_RemarksID As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox_RemarksKat As TextBox
    Friend WithEvents MenuStrip_Remarks As MenuStrip
    Friend WithEvents RemarksHinzufügenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RemarksÄndernToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RemarksLöschenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ComboBox_FotoResolution As ComboBox
    Friend WithEvents Panel_Menu As Panel
    Friend WithEvents Button_Close As Button
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Button_Apply As Button
    Friend WithEvents TextBox_BTBNr As TextBox
    Friend WithEvents Label6 As Label
End Class
