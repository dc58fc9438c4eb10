Partial Class dlg_Storung
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_Storung))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PanelBHA = New System.Windows.Forms.Panel()
        Me.Panel_BHADaten = New System.Windows.Forms.Panel()
        Me.TabControl_BHAÜbersicht = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabControl_Fotos = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DataGridView_BHAFotos = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label_FotoBHADatum = New System.Windows.Forms.Label()
        Me.Label_FotoBHAID = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.MenuStrip3 = New System.Windows.Forms.MenuStrip()
        Me.BHAFotoLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl_BHA_Aus_Ress = New System.Windows.Forms.TabControl()
        Me.TabPage_BHA_Aus_Ress = New System.Windows.Forms.TabPage()
        Me.ListView_BHA_Ressourcen = New System.Windows.Forms.ListView()
        Me.ColumnHeader46 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader61 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader62 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader64 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader65 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader66 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader67 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader68 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList_Check = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl_BHA_Aus_Foto = New System.Windows.Forms.TabControl()
        Me.TabPage_BHA_Aus_Foto = New System.Windows.Forms.TabPage()
        Me.ListView_BHA_BTB = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader58 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader57 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader59 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader60 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TabControl_BHAProps = New System.Windows.Forms.TabControl()
        Me.TabPage_BHA_Urs_Witterung = New System.Windows.Forms.TabPage()
        Me.Panel_Ursache_Witterung = New System.Windows.Forms.Panel()
        Me.GroupBox_BHAWitterungTXT = New System.Windows.Forms.GroupBox()
        Me.TextBox_BHA_Urs_Witt_Memo = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ListView_BHAWitterung = New System.Windows.Forms.ListView()
        Me.ColumnHeader31 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader32 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader33 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader34 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader35 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox_BHA_Urs_Witt_txt = New System.Windows.Forms.TextBox()
        Me.CheckedListBox_BHA_Urs_Witterung = New System.Windows.Forms.CheckedListBox()
        Me.TabPage_BHA_Urs_Vorleistungen = New System.Windows.Forms.TabPage()
        Me.Panel_BHAVorleistung = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TextBox_BHA_Urs_Vorl_memo = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TextBox_BHA_Urs_Vorl_Verus_txt = New System.Windows.Forms.TextBox()
        Me.CheckedListBox_BHA_Urs_Vorl_Verur = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.CheckedListBox_BHA_Urs_Vorl = New System.Windows.Forms.CheckedListBox()
        Me.TextBox_BHA_Urs_Vorl_txt = New System.Windows.Forms.TextBox()
        Me.TabPage_BHA_Urs_Planung = New System.Windows.Forms.TabPage()
        Me.Panel_BHAPlanung = New System.Windows.Forms.Panel()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.TextBox_BHA_Urs_Plan_memo = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.CheckedListBox_BHA_Urs_Plan_Verus_list = New System.Windows.Forms.CheckedListBox()
        Me.TextBox_BHA_Urs_Plan_Verurs_txt = New System.Windows.Forms.TextBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.TextBox_BHA_Urs_Plan_Grund_txt = New System.Windows.Forms.TextBox()
        Me.CheckedListBox_BHA_Urs_Plan_Grund_list = New System.Windows.Forms.CheckedListBox()
        Me.TabPage_BHA_Urs_Anordnung = New System.Windows.Forms.TabPage()
        Me.Panel_BHAAnordnung = New System.Windows.Forms.Panel()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.TextBox_BHA_Urs_Anord_memo = New System.Windows.Forms.TextBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.CheckedListBox_BHA_Urs_Anord_Art_list = New System.Windows.Forms.CheckedListBox()
        Me.CheckedList_BHA_Box_Urs_Anord_Verus_list = New System.Windows.Forms.CheckedListBox()
        Me.TextBox_BHA_Urs_Anord_Verurs_txt = New System.Windows.Forms.TextBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.TextBox_BHA_Urs_Anord_Grund_txt = New System.Windows.Forms.TextBox()
        Me.CheckedListBox_BHA_Urs_Anord_Grund_list = New System.Windows.Forms.CheckedListBox()
        Me.TabPage_Asuwirkungen = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBox_BHA_Ausw_memo = New System.Windows.Forms.TextBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.CheckedListBox_BHA_Ausw_list = New System.Windows.Forms.CheckedListBox()
        Me.TextBox_BHA_Ausw_txt = New System.Windows.Forms.TextBox()
        Me.TabPage_BAP = New System.Windows.Forms.TabPage()
        Me.ListView_BAP = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.Menu_SelectBAP = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel_BHA_Allgemein = New System.Windows.Forms.Panel()
        Me.Panel_BHA_Allg = New System.Windows.Forms.Panel()
        Me.ComboBox_BHATyp = New System.Windows.Forms.ComboBox()
        Me.ComboBox_BHABearbeiter = New System.Windows.Forms.ComboBox()
        Me.MaskedTextBox_BHAVon = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox_BHABis = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox_BHADatum = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox_BHAAbmeldung = New System.Windows.Forms.MaskedTextBox()
        Me.TextBox_BHATitel = New System.Windows.Forms.TextBox()
        Me.TextBox_BHAOrt = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label_BHANr = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.MenuStrip_BHA = New System.Windows.Forms.MenuStrip()
        Me.NothingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_BHAÜbersicht = New System.Windows.Forms.Panel()
        Me.TabControl_BHA = New System.Windows.Forms.TabControl()
        Me.TabPage_BHA = New System.Windows.Forms.TabPage()
        Me.ComboBox_EditRessChange = New System.Windows.Forms.ComboBox()
        Me.ListView_BTB_Ress_Verfügbar = New System.Windows.Forms.ListView()
        Me.ColumnHeader47 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader38 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader39 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip_BHACountRess = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.DataGridView_FotoBTB = New System.Windows.Forms.DataGridView()
        Me.Column9 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bild = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ListView_BTB = New System.Windows.Forms.ListView()
        Me.ColumnHeader26 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader29 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel_BHA_BTB_Time = New System.Windows.Forms.Panel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.BTBBHA_Hinzufügen_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BTBBHA_Lösen_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_TreeView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Expand = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Collapse = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_KeineMarkieren = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_AlleMarkieren = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog_Fotos = New System.Windows.Forms.OpenFileDialog()
        Me.Panel_Menu = New System.Windows.Forms.Panel()
        Me.Button_ZeitAusBTB = New System.Windows.Forms.Button()
        Me.Label_Autotext = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Button_BTBZuordnen = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_OptionsBTB = New System.Windows.Forms.Button()
        Me.miniToolStrip = New System.Windows.Forms.StatusStrip()
        Me.PanelBHA.SuspendLayout()
        Me.Panel_BHADaten.SuspendLayout()
        Me.TabControl_BHAÜbersicht.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabControl_Fotos.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridView_BHAFotos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        Me.MenuStrip3.SuspendLayout()
        Me.TabControl_BHA_Aus_Ress.SuspendLayout()
        Me.TabPage_BHA_Aus_Ress.SuspendLayout()
        Me.TabControl_BHA_Aus_Foto.SuspendLayout()
        Me.TabPage_BHA_Aus_Foto.SuspendLayout()
        Me.TabControl_BHAProps.SuspendLayout()
        Me.TabPage_BHA_Urs_Witterung.SuspendLayout()
        Me.Panel_Ursache_Witterung.SuspendLayout()
        Me.GroupBox_BHAWitterungTXT.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage_BHA_Urs_Vorleistungen.SuspendLayout()
        Me.Panel_BHAVorleistung.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage_BHA_Urs_Planung.SuspendLayout()
        Me.Panel_BHAPlanung.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage_BHA_Urs_Anordnung.SuspendLayout()
        Me.Panel_BHAAnordnung.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.TabPage_Asuwirkungen.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.TabPage_BAP.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        Me.Panel_BHA_Allgemein.SuspendLayout()
        Me.Panel_BHA_Allg.SuspendLayout()
        Me.MenuStrip_BHA.SuspendLayout()
        Me.Panel_BHAÜbersicht.SuspendLayout()
        Me.TabControl_BHA.SuspendLayout()
        Me.TabPage_BHA.SuspendLayout()
        CType(Me.DataGridView_FotoBTB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_BHA_BTB_Time.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip_TreeView.SuspendLayout()
        Me.Panel_Menu.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelBHA
        '
        Me.PanelBHA.Controls.Add(Me.Panel_BHADaten)
        Me.PanelBHA.Controls.Add(Me.Panel_BHAÜbersicht)
        Me.PanelBHA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelBHA.Location = New System.Drawing.Point(0, 74)
        Me.PanelBHA.Name = "PanelBHA"
        Me.PanelBHA.Size = New System.Drawing.Size(1812, 765)
        Me.PanelBHA.TabIndex = 7
        '
        'Panel_BHADaten
        '
        Me.Panel_BHADaten.Controls.Add(Me.TabControl_BHAÜbersicht)
        Me.Panel_BHADaten.Controls.Add(Me.MenuStrip_BHA)
        Me.Panel_BHADaten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_BHADaten.Location = New System.Drawing.Point(687, 0)
        Me.Panel_BHADaten.Name = "Panel_BHADaten"
        Me.Panel_BHADaten.Size = New System.Drawing.Size(1125, 765)
        Me.Panel_BHADaten.TabIndex = 39
        '
        'TabControl_BHAÜbersicht
        '
        Me.TabControl_BHAÜbersicht.Controls.Add(Me.TabPage4)
        Me.TabControl_BHAÜbersicht.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_BHAÜbersicht.Location = New System.Drawing.Point(0, 2)
        Me.TabControl_BHAÜbersicht.Name = "TabControl_BHAÜbersicht"
        Me.TabControl_BHAÜbersicht.SelectedIndex = 0
        Me.TabControl_BHAÜbersicht.Size = New System.Drawing.Size(1125, 763)
        Me.TabControl_BHAÜbersicht.TabIndex = 39
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TabControl_Fotos)
        Me.TabPage4.Controls.Add(Me.TabControl_BHA_Aus_Ress)
        Me.TabPage4.Controls.Add(Me.TabControl_BHA_Aus_Foto)
        Me.TabPage4.Controls.Add(Me.Label16)
        Me.TabPage4.Controls.Add(Me.TabControl_BHAProps)
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Controls.Add(Me.Panel_BHA_Allgemein)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(1117, 737)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Angaben Behinderung & Störung"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabControl_Fotos
        '
        Me.TabControl_Fotos.Controls.Add(Me.TabPage2)
        Me.TabControl_Fotos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_Fotos.Location = New System.Drawing.Point(841, 333)
        Me.TabControl_Fotos.Name = "TabControl_Fotos"
        Me.TabControl_Fotos.SelectedIndex = 0
        Me.TabControl_Fotos.Size = New System.Drawing.Size(273, 401)
        Me.TabControl_Fotos.TabIndex = 46
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DataGridView_BHAFotos)
        Me.TabPage2.Controls.Add(Me.Panel10)
        Me.TabPage2.Controls.Add(Me.MenuStrip3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(265, 375)
        Me.TabPage2.TabIndex = 0
        Me.TabPage2.Text = "Fotos"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DataGridView_BHAFotos
        '
        Me.DataGridView_BHAFotos.AllowUserToAddRows = False
        Me.DataGridView_BHAFotos.AllowUserToDeleteRows = False
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_BHAFotos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridView_BHAFotos.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView_BHAFotos.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_BHAFotos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridView_BHAFotos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView_BHAFotos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewImageColumn1, Me.Column5, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.Column3})
        Me.DataGridView_BHAFotos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_BHAFotos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView_BHAFotos.Location = New System.Drawing.Point(3, 50)
        Me.DataGridView_BHAFotos.MultiSelect = False
        Me.DataGridView_BHAFotos.ReadOnly = True
        Me.DataGridView_BHAFotos.Name = "DataGridView_BHAFotos"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_BHAFotos.RowHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridView_BHAFotos.RowHeadersVisible = False
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_BHAFotos.RowsDefaultCellStyle = DataGridViewCellStyle30
        Me.DataGridView_BHAFotos.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView_BHAFotos.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_BHAFotos.RowTemplate.Height = 150
        Me.DataGridView_BHAFotos.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_BHAFotos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_BHAFotos.Size = New System.Drawing.Size(259, 322)
        Me.DataGridView_BHAFotos.TabIndex = 42
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = "Bild"
        Me.DataGridViewImageColumn1.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        '
        'Column5
        '
        Me.Column5.HeaderText = "Bilddatum"
        Me.Column5.Name = "Column5"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Bildtext"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Bautagebuch"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 60
        '
        'Column3
        '
        Me.Column3.HeaderText = "Störung"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 200
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label_FotoBHADatum)
        Me.Panel10.Controls.Add(Me.Label_FotoBHAID)
        Me.Panel10.Controls.Add(Me.Label25)
        Me.Panel10.Controls.Add(Me.Label26)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(3, 30)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(259, 20)
        Me.Panel10.TabIndex = 41
        '
        'Label_FotoBHADatum
        '
        Me.Label_FotoBHADatum.AutoSize = True
        Me.Label_FotoBHADatum.Location = New System.Drawing.Point(160, 3)
        Me.Label_FotoBHADatum.Name = "Label_FotoBHADatum"
        Me.Label_FotoBHADatum.Size = New System.Drawing.Size(56, 13)
        Me.Label_FotoBHADatum.TabIndex = 5
        Me.Label_FotoBHADatum.Text = "Bilddatum:"
        '
        'Label_FotoBHAID
        '
        Me.Label_FotoBHAID.AutoSize = True
        Me.Label_FotoBHAID.Location = New System.Drawing.Point(51, 3)
        Me.Label_FotoBHAID.Name = "Label_FotoBHAID"
        Me.Label_FotoBHAID.Size = New System.Drawing.Size(41, 13)
        Me.Label_FotoBHAID.TabIndex = 4
        Me.Label_FotoBHAID.Text = "Bild ID:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(98, 3)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(56, 13)
        Me.Label25.TabIndex = 1
        Me.Label25.Text = "Bilddatum:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(5, 3)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 13)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Bild ID:"
        '
        'MenuStrip3
        '
        Me.MenuStrip3.AllowMerge = False
        Me.MenuStrip3.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.MenuStrip3.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.MenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BHAFotoLöschenToolStripMenuItem})
        Me.MenuStrip3.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip3.Location = New System.Drawing.Point(3, 3)
        Me.MenuStrip3.Name = "MenuStrip3"
        Me.MenuStrip3.Padding = New System.Windows.Forms.Padding(3, 1, 0, 1)
        Me.MenuStrip3.Size = New System.Drawing.Size(259, 27)
        Me.MenuStrip3.TabIndex = 39
        Me.MenuStrip3.Text = "MenuStrip5"
        '
        'BHAFotoLöschenToolStripMenuItem
        '
        Me.BHAFotoLöschenToolStripMenuItem.Enabled = False
        Me.BHAFotoLöschenToolStripMenuItem.Image = My.Resources.Resources.trash3
        Me.BHAFotoLöschenToolStripMenuItem.Name = "BHAFotoLöschenToolStripMenuItem"
        Me.BHAFotoLöschenToolStripMenuItem.Size = New System.Drawing.Size(95, 25)
        Me.BHAFotoLöschenToolStripMenuItem.Text = "Löschen"
        '
        'TabControl_BHA_Aus_Ress
        '
        Me.TabControl_BHA_Aus_Ress.Controls.Add(Me.TabPage_BHA_Aus_Ress)
        Me.TabControl_BHA_Aus_Ress.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl_BHA_Aus_Ress.Location = New System.Drawing.Point(274, 333)
        Me.TabControl_BHA_Aus_Ress.Name = "TabControl_BHA_Aus_Ress"
        Me.TabControl_BHA_Aus_Ress.SelectedIndex = 0
        Me.TabControl_BHA_Aus_Ress.Size = New System.Drawing.Size(567, 401)
        Me.TabControl_BHA_Aus_Ress.TabIndex = 43
        '
        'TabPage_BHA_Aus_Ress
        '
        Me.TabPage_BHA_Aus_Ress.Controls.Add(Me.ListView_BHA_Ressourcen)
        Me.TabPage_BHA_Aus_Ress.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_BHA_Aus_Ress.Name = "TabPage_BHA_Aus_Ress"
        Me.TabPage_BHA_Aus_Ress.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_BHA_Aus_Ress.Size = New System.Drawing.Size(559, 375)
        Me.TabPage_BHA_Aus_Ress.TabIndex = 1
        Me.TabPage_BHA_Aus_Ress.Text = "Ressourcen"
        Me.TabPage_BHA_Aus_Ress.UseVisualStyleBackColor = True
        '
        'ListView_BHA_Ressourcen
        '
        Me.ListView_BHA_Ressourcen.AllowDrop = True
        Me.ListView_BHA_Ressourcen.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader46, Me.ColumnHeader61, Me.ColumnHeader62, Me.ColumnHeader64, Me.ColumnHeader65, Me.ColumnHeader66, Me.ColumnHeader67, Me.ColumnHeader68})
        Me.ListView_BHA_Ressourcen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_BHA_Ressourcen.FullRowSelect = True
        Me.ListView_BHA_Ressourcen.HideSelection = False
        Me.ListView_BHA_Ressourcen.LabelEdit = True
        Me.ListView_BHA_Ressourcen.Location = New System.Drawing.Point(3, 3)
        Me.ListView_BHA_Ressourcen.Name = "ListView_BHA_Ressourcen"
        Me.ListView_BHA_Ressourcen.Size = New System.Drawing.Size(553, 369)
        Me.ListView_BHA_Ressourcen.SmallImageList = Me.ImageList_Check
        Me.ListView_BHA_Ressourcen.TabIndex = 39
        Me.ListView_BHA_Ressourcen.UseCompatibleStateImageBehavior = False
        Me.ListView_BHA_Ressourcen.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = ""
        '
        'ColumnHeader61
        '
        Me.ColumnHeader61.Text = "Anzahl"
        Me.ColumnHeader61.Width = 45
        '
        'ColumnHeader62
        '
        Me.ColumnHeader62.Text = "Ressource"
        Me.ColumnHeader62.Width = 200
        '
        'ColumnHeader64
        '
        Me.ColumnHeader64.Text = "von"
        Me.ColumnHeader64.Width = 40
        '
        'ColumnHeader65
        '
        Me.ColumnHeader65.Text = "bis"
        Me.ColumnHeader65.Width = 40
        '
        'ColumnHeader66
        '
        Me.ColumnHeader66.Text = "Pause"
        Me.ColumnHeader66.Width = 40
        '
        'ColumnHeader67
        '
        Me.ColumnHeader67.Text = "Dauer"
        Me.ColumnHeader67.Width = 50
        '
        'ColumnHeader68
        '
        Me.ColumnHeader68.Text = "Gesamt"
        Me.ColumnHeader68.Width = 50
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
        Me.ImageList_Check.Images.SetKeyName(19, "check2-all_green.png")
        Me.ImageList_Check.Images.SetKeyName(20, "check-square_green.png")
        Me.ImageList_Check.Images.SetKeyName(21, "exclamation-octagon_red.png")
        '
        'TabControl_BHA_Aus_Foto
        '
        Me.TabControl_BHA_Aus_Foto.Controls.Add(Me.TabPage_BHA_Aus_Foto)
        Me.TabControl_BHA_Aus_Foto.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControl_BHA_Aus_Foto.Location = New System.Drawing.Point(3, 333)
        Me.TabControl_BHA_Aus_Foto.Name = "TabControl_BHA_Aus_Foto"
        Me.TabControl_BHA_Aus_Foto.SelectedIndex = 0
        Me.TabControl_BHA_Aus_Foto.Size = New System.Drawing.Size(271, 401)
        Me.TabControl_BHA_Aus_Foto.TabIndex = 44
        Me.TabControl_BHA_Aus_Foto.Visible = False
        '
        'TabPage_BHA_Aus_Foto
        '
        Me.TabPage_BHA_Aus_Foto.Controls.Add(Me.ListView_BHA_BTB)
        Me.TabPage_BHA_Aus_Foto.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_BHA_Aus_Foto.Name = "TabPage_BHA_Aus_Foto"
        Me.TabPage_BHA_Aus_Foto.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_BHA_Aus_Foto.Size = New System.Drawing.Size(263, 375)
        Me.TabPage_BHA_Aus_Foto.TabIndex = 1
        Me.TabPage_BHA_Aus_Foto.Text = "Zugeornete Bautagesberichte"
        Me.TabPage_BHA_Aus_Foto.UseVisualStyleBackColor = True
        '
        'ListView_BHA_BTB
        '
        Me.ListView_BHA_BTB.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader58, Me.ColumnHeader57, Me.ColumnHeader59, Me.ColumnHeader60})
        Me.ListView_BHA_BTB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_BHA_BTB.FullRowSelect = True
        Me.ListView_BHA_BTB.HideSelection = False
        Me.ListView_BHA_BTB.Location = New System.Drawing.Point(3, 3)
        Me.ListView_BHA_BTB.MultiSelect = False
        Me.ListView_BHA_BTB.Name = "ListView_BHA_BTB"
        Me.ListView_BHA_BTB.Size = New System.Drawing.Size(257, 369)
        Me.ListView_BHA_BTB.SmallImageList = Me.ImageList_Check
        Me.ListView_BHA_BTB.TabIndex = 17
        Me.ListView_BHA_BTB.UseCompatibleStateImageBehavior = False
        Me.ListView_BHA_BTB.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 20
        '
        'ColumnHeader58
        '
        Me.ColumnHeader58.Text = "Nr."
        Me.ColumnHeader58.Width = 30
        '
        'ColumnHeader57
        '
        Me.ColumnHeader57.Text = "Datum"
        Me.ColumnHeader57.Width = 80
        '
        'ColumnHeader59
        '
        Me.ColumnHeader59.Text = "Personal"
        '
        'ColumnHeader60
        '
        Me.ColumnHeader60.Text = "Geräte"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label16.Location = New System.Drawing.Point(3, 320)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(1111, 13)
        Me.Label16.TabIndex = 38
        Me.Label16.Text = "Zuordnungen"
        '
        'TabControl_BHAProps
        '
        Me.TabControl_BHAProps.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl_BHAProps.Controls.Add(Me.TabPage_BHA_Urs_Witterung)
        Me.TabControl_BHAProps.Controls.Add(Me.TabPage_BHA_Urs_Vorleistungen)
        Me.TabControl_BHAProps.Controls.Add(Me.TabPage_BHA_Urs_Planung)
        Me.TabControl_BHAProps.Controls.Add(Me.TabPage_BHA_Urs_Anordnung)
        Me.TabControl_BHAProps.Controls.Add(Me.TabPage_Asuwirkungen)
        Me.TabControl_BHAProps.Controls.Add(Me.TabPage_BAP)
        Me.TabControl_BHAProps.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl_BHAProps.ImageList = Me.ImageList_Check
        Me.TabControl_BHAProps.ItemSize = New System.Drawing.Size(58, 30)
        Me.TabControl_BHAProps.Location = New System.Drawing.Point(3, 81)
        Me.TabControl_BHAProps.Name = "TabControl_BHAProps"
        Me.TabControl_BHAProps.SelectedIndex = 0
        Me.TabControl_BHAProps.Size = New System.Drawing.Size(1111, 239)
        Me.TabControl_BHAProps.TabIndex = 33
        '
        'TabPage_BHA_Urs_Witterung
        '
        Me.TabPage_BHA_Urs_Witterung.BackColor = System.Drawing.SystemColors.Window
        Me.TabPage_BHA_Urs_Witterung.Controls.Add(Me.Panel_Ursache_Witterung)
        Me.TabPage_BHA_Urs_Witterung.Location = New System.Drawing.Point(4, 34)
        Me.TabPage_BHA_Urs_Witterung.Name = "TabPage_BHA_Urs_Witterung"
        Me.TabPage_BHA_Urs_Witterung.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_BHA_Urs_Witterung.Size = New System.Drawing.Size(1103, 201)
        Me.TabPage_BHA_Urs_Witterung.TabIndex = 1
        Me.TabPage_BHA_Urs_Witterung.Text = "Witterung"
        '
        'Panel_Ursache_Witterung
        '
        Me.Panel_Ursache_Witterung.AutoScroll = True
        Me.Panel_Ursache_Witterung.Controls.Add(Me.GroupBox_BHAWitterungTXT)
        Me.Panel_Ursache_Witterung.Controls.Add(Me.GroupBox2)
        Me.Panel_Ursache_Witterung.Controls.Add(Me.GroupBox1)
        Me.Panel_Ursache_Witterung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Ursache_Witterung.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Ursache_Witterung.Name = "Panel_Ursache_Witterung"
        Me.Panel_Ursache_Witterung.Size = New System.Drawing.Size(1097, 195)
        Me.Panel_Ursache_Witterung.TabIndex = 31
        '
        'GroupBox_BHAWitterungTXT
        '
        Me.GroupBox_BHAWitterungTXT.Controls.Add(Me.TextBox_BHA_Urs_Witt_Memo)
        Me.GroupBox_BHAWitterungTXT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_BHAWitterungTXT.Location = New System.Drawing.Point(431, 0)
        Me.GroupBox_BHAWitterungTXT.Name = "GroupBox_BHAWitterungTXT"
        Me.GroupBox_BHAWitterungTXT.Size = New System.Drawing.Size(666, 195)
        Me.GroupBox_BHAWitterungTXT.TabIndex = 18
        Me.GroupBox_BHAWitterungTXT.TabStop = False
        Me.GroupBox_BHAWitterungTXT.Text = "Beschreibung"
        '
        'TextBox_BHA_Urs_Witt_Memo
        '
        Me.TextBox_BHA_Urs_Witt_Memo.AcceptsReturn = True
        Me.TextBox_BHA_Urs_Witt_Memo.AcceptsTab = True
        Me.TextBox_BHA_Urs_Witt_Memo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_BHA_Urs_Witt_Memo.Location = New System.Drawing.Point(3, 16)
        Me.TextBox_BHA_Urs_Witt_Memo.Multiline = True
        Me.TextBox_BHA_Urs_Witt_Memo.Name = "TextBox_BHA_Urs_Witt_Memo"
        Me.TextBox_BHA_Urs_Witt_Memo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_BHA_Urs_Witt_Memo.Size = New System.Drawing.Size(660, 176)
        Me.TextBox_BHA_Urs_Witt_Memo.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ListView_BHAWitterung)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox2.Location = New System.Drawing.Point(94, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(337, 195)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Daten Bautegsberichte"
        '
        'ListView_BHAWitterung
        '
        Me.ListView_BHAWitterung.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader31, Me.ColumnHeader32, Me.ColumnHeader33, Me.ColumnHeader34, Me.ColumnHeader35, Me.ColumnHeader9})
        Me.ListView_BHAWitterung.Dock = System.Windows.Forms.DockStyle.Left
        Me.ListView_BHAWitterung.HideSelection = False
        Me.ListView_BHAWitterung.Location = New System.Drawing.Point(3, 16)
        Me.ListView_BHAWitterung.Name = "ListView_BHAWitterung"
        Me.ListView_BHAWitterung.Size = New System.Drawing.Size(325, 176)
        Me.ListView_BHAWitterung.TabIndex = 16
        Me.ListView_BHAWitterung.UseCompatibleStateImageBehavior = False
        Me.ListView_BHAWitterung.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader31
        '
        Me.ColumnHeader31.Text = "Datum"
        '
        'ColumnHeader32
        '
        Me.ColumnHeader32.Text = "Tmin"
        '
        'ColumnHeader33
        '
        Me.ColumnHeader33.Text = "Tmax"
        '
        'ColumnHeader34
        '
        Me.ColumnHeader34.Text = "BT"
        '
        'ColumnHeader35
        '
        Me.ColumnHeader35.Text = "Wind"
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Sonstiges"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox_BHA_Urs_Witt_txt)
        Me.GroupBox1.Controls.Add(Me.CheckedListBox_BHA_Urs_Witterung)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(94, 195)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ursache"
        '
        'TextBox_BHA_Urs_Witt_txt
        '
        Me.TextBox_BHA_Urs_Witt_txt.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TextBox_BHA_Urs_Witt_txt.Location = New System.Drawing.Point(3, 172)
        Me.TextBox_BHA_Urs_Witt_txt.Name = "TextBox_BHA_Urs_Witt_txt"
        Me.TextBox_BHA_Urs_Witt_txt.Size = New System.Drawing.Size(88, 20)
        Me.TextBox_BHA_Urs_Witt_txt.TabIndex = 16
        '
        'CheckedListBox_BHA_Urs_Witterung
        '
        Me.CheckedListBox_BHA_Urs_Witterung.CheckOnClick = True
        Me.CheckedListBox_BHA_Urs_Witterung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckedListBox_BHA_Urs_Witterung.FormattingEnabled = True
        Me.CheckedListBox_BHA_Urs_Witterung.Items.AddRange(New Object() {"Hitze", "Regen", "Sturm", "Schnee", "Frost"})
        Me.CheckedListBox_BHA_Urs_Witterung.Location = New System.Drawing.Point(3, 16)
        Me.CheckedListBox_BHA_Urs_Witterung.Name = "CheckedListBox_BHA_Urs_Witterung"
        Me.CheckedListBox_BHA_Urs_Witterung.Size = New System.Drawing.Size(88, 176)
        Me.CheckedListBox_BHA_Urs_Witterung.TabIndex = 15
        '
        'TabPage_BHA_Urs_Vorleistungen
        '
        Me.TabPage_BHA_Urs_Vorleistungen.Controls.Add(Me.Panel_BHAVorleistung)
        Me.TabPage_BHA_Urs_Vorleistungen.Location = New System.Drawing.Point(4, 34)
        Me.TabPage_BHA_Urs_Vorleistungen.Name = "TabPage_BHA_Urs_Vorleistungen"
        Me.TabPage_BHA_Urs_Vorleistungen.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_BHA_Urs_Vorleistungen.Size = New System.Drawing.Size(1103, 201)
        Me.TabPage_BHA_Urs_Vorleistungen.TabIndex = 2
        Me.TabPage_BHA_Urs_Vorleistungen.Text = "Vorleistung"
        Me.TabPage_BHA_Urs_Vorleistungen.UseVisualStyleBackColor = True
        '
        'Panel_BHAVorleistung
        '
        Me.Panel_BHAVorleistung.AutoScroll = True
        Me.Panel_BHAVorleistung.Controls.Add(Me.GroupBox3)
        Me.Panel_BHAVorleistung.Controls.Add(Me.GroupBox6)
        Me.Panel_BHAVorleistung.Controls.Add(Me.GroupBox5)
        Me.Panel_BHAVorleistung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_BHAVorleistung.Location = New System.Drawing.Point(3, 3)
        Me.Panel_BHAVorleistung.Name = "Panel_BHAVorleistung"
        Me.Panel_BHAVorleistung.Size = New System.Drawing.Size(1097, 195)
        Me.Panel_BHAVorleistung.TabIndex = 33
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox_BHA_Urs_Vorl_memo)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(293, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(804, 195)
        Me.GroupBox3.TabIndex = 19
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Beschreibung"
        '
        'TextBox_BHA_Urs_Vorl_memo
        '
        Me.TextBox_BHA_Urs_Vorl_memo.AcceptsReturn = True
        Me.TextBox_BHA_Urs_Vorl_memo.AcceptsTab = True
        Me.TextBox_BHA_Urs_Vorl_memo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_BHA_Urs_Vorl_memo.Location = New System.Drawing.Point(3, 16)
        Me.TextBox_BHA_Urs_Vorl_memo.Multiline = True
        Me.TextBox_BHA_Urs_Vorl_memo.Name = "TextBox_BHA_Urs_Vorl_memo"
        Me.TextBox_BHA_Urs_Vorl_memo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_BHA_Urs_Vorl_memo.Size = New System.Drawing.Size(798, 176)
        Me.TextBox_BHA_Urs_Vorl_memo.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TextBox_BHA_Urs_Vorl_Verus_txt)
        Me.GroupBox6.Controls.Add(Me.CheckedListBox_BHA_Urs_Vorl_Verur)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox6.Location = New System.Drawing.Point(186, 0)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(107, 195)
        Me.GroupBox6.TabIndex = 16
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Verursacher"
        '
        'TextBox_BHA_Urs_Vorl_Verus_txt
        '
        Me.TextBox_BHA_Urs_Vorl_Verus_txt.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TextBox_BHA_Urs_Vorl_Verus_txt.Location = New System.Drawing.Point(3, 172)
        Me.TextBox_BHA_Urs_Vorl_Verus_txt.Name = "TextBox_BHA_Urs_Vorl_Verus_txt"
        Me.TextBox_BHA_Urs_Vorl_Verus_txt.Size = New System.Drawing.Size(101, 20)
        Me.TextBox_BHA_Urs_Vorl_Verus_txt.TabIndex = 16
        '
        'CheckedListBox_BHA_Urs_Vorl_Verur
        '
        Me.CheckedListBox_BHA_Urs_Vorl_Verur.CheckOnClick = True
        Me.CheckedListBox_BHA_Urs_Vorl_Verur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckedListBox_BHA_Urs_Vorl_Verur.FormattingEnabled = True
        Me.CheckedListBox_BHA_Urs_Vorl_Verur.Items.AddRange(New Object() {"Bauherr", "Dritter", "Sonstiger"})
        Me.CheckedListBox_BHA_Urs_Vorl_Verur.Location = New System.Drawing.Point(3, 16)
        Me.CheckedListBox_BHA_Urs_Vorl_Verur.Name = "CheckedListBox_BHA_Urs_Vorl_Verur"
        Me.CheckedListBox_BHA_Urs_Vorl_Verur.Size = New System.Drawing.Size(101, 176)
        Me.CheckedListBox_BHA_Urs_Vorl_Verur.TabIndex = 15
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.CheckedListBox_BHA_Urs_Vorl)
        Me.GroupBox5.Controls.Add(Me.TextBox_BHA_Urs_Vorl_txt)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox5.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(186, 195)
        Me.GroupBox5.TabIndex = 17
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Ursache"
        '
        'CheckedListBox_BHA_Urs_Vorl
        '
        Me.CheckedListBox_BHA_Urs_Vorl.CheckOnClick = True
        Me.CheckedListBox_BHA_Urs_Vorl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckedListBox_BHA_Urs_Vorl.FormattingEnabled = True
        Me.CheckedListBox_BHA_Urs_Vorl.Items.AddRange(New Object() {"Keine Baufreiheit", "Mangelhafte Vorleistung", "Sonstige Störung"})
        Me.CheckedListBox_BHA_Urs_Vorl.Location = New System.Drawing.Point(3, 16)
        Me.CheckedListBox_BHA_Urs_Vorl.Name = "CheckedListBox_BHA_Urs_Vorl"
        Me.CheckedListBox_BHA_Urs_Vorl.Size = New System.Drawing.Size(180, 156)
        Me.CheckedListBox_BHA_Urs_Vorl.TabIndex = 18
        '
        'TextBox_BHA_Urs_Vorl_txt
        '
        Me.TextBox_BHA_Urs_Vorl_txt.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TextBox_BHA_Urs_Vorl_txt.Location = New System.Drawing.Point(3, 172)
        Me.TextBox_BHA_Urs_Vorl_txt.Name = "TextBox_BHA_Urs_Vorl_txt"
        Me.TextBox_BHA_Urs_Vorl_txt.Size = New System.Drawing.Size(180, 20)
        Me.TextBox_BHA_Urs_Vorl_txt.TabIndex = 17
        '
        'TabPage_BHA_Urs_Planung
        '
        Me.TabPage_BHA_Urs_Planung.Controls.Add(Me.Panel_BHAPlanung)
        Me.TabPage_BHA_Urs_Planung.Location = New System.Drawing.Point(4, 34)
        Me.TabPage_BHA_Urs_Planung.Name = "TabPage_BHA_Urs_Planung"
        Me.TabPage_BHA_Urs_Planung.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_BHA_Urs_Planung.Size = New System.Drawing.Size(1103, 201)
        Me.TabPage_BHA_Urs_Planung.TabIndex = 3
        Me.TabPage_BHA_Urs_Planung.Text = "Planung"
        Me.TabPage_BHA_Urs_Planung.UseVisualStyleBackColor = True
        '
        'Panel_BHAPlanung
        '
        Me.Panel_BHAPlanung.AutoScroll = True
        Me.Panel_BHAPlanung.Controls.Add(Me.GroupBox7)
        Me.Panel_BHAPlanung.Controls.Add(Me.GroupBox8)
        Me.Panel_BHAPlanung.Controls.Add(Me.GroupBox9)
        Me.Panel_BHAPlanung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_BHAPlanung.Location = New System.Drawing.Point(3, 3)
        Me.Panel_BHAPlanung.Name = "Panel_BHAPlanung"
        Me.Panel_BHAPlanung.Size = New System.Drawing.Size(1097, 195)
        Me.Panel_BHAPlanung.TabIndex = 35
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TextBox_BHA_Urs_Plan_memo)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.Location = New System.Drawing.Point(322, 0)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(775, 195)
        Me.GroupBox7.TabIndex = 18
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Beschreibung"
        '
        'TextBox_BHA_Urs_Plan_memo
        '
        Me.TextBox_BHA_Urs_Plan_memo.AcceptsReturn = True
        Me.TextBox_BHA_Urs_Plan_memo.AcceptsTab = True
        Me.TextBox_BHA_Urs_Plan_memo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_BHA_Urs_Plan_memo.Location = New System.Drawing.Point(3, 16)
        Me.TextBox_BHA_Urs_Plan_memo.Multiline = True
        Me.TextBox_BHA_Urs_Plan_memo.Name = "TextBox_BHA_Urs_Plan_memo"
        Me.TextBox_BHA_Urs_Plan_memo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_BHA_Urs_Plan_memo.Size = New System.Drawing.Size(769, 176)
        Me.TextBox_BHA_Urs_Plan_memo.TabIndex = 0
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.CheckedListBox_BHA_Urs_Plan_Verus_list)
        Me.GroupBox8.Controls.Add(Me.TextBox_BHA_Urs_Plan_Verurs_txt)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox8.Location = New System.Drawing.Point(226, 0)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(96, 195)
        Me.GroupBox8.TabIndex = 17
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Verursacher"
        '
        'CheckedListBox_BHA_Urs_Plan_Verus_list
        '
        Me.CheckedListBox_BHA_Urs_Plan_Verus_list.CheckOnClick = True
        Me.CheckedListBox_BHA_Urs_Plan_Verus_list.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckedListBox_BHA_Urs_Plan_Verus_list.FormattingEnabled = True
        Me.CheckedListBox_BHA_Urs_Plan_Verus_list.Items.AddRange(New Object() {"Bauherr", "Planer", "Sonstiger"})
        Me.CheckedListBox_BHA_Urs_Plan_Verus_list.Location = New System.Drawing.Point(3, 16)
        Me.CheckedListBox_BHA_Urs_Plan_Verus_list.Name = "CheckedListBox_BHA_Urs_Plan_Verus_list"
        Me.CheckedListBox_BHA_Urs_Plan_Verus_list.Size = New System.Drawing.Size(90, 156)
        Me.CheckedListBox_BHA_Urs_Plan_Verus_list.TabIndex = 18
        '
        'TextBox_BHA_Urs_Plan_Verurs_txt
        '
        Me.TextBox_BHA_Urs_Plan_Verurs_txt.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TextBox_BHA_Urs_Plan_Verurs_txt.Location = New System.Drawing.Point(3, 172)
        Me.TextBox_BHA_Urs_Plan_Verurs_txt.Name = "TextBox_BHA_Urs_Plan_Verurs_txt"
        Me.TextBox_BHA_Urs_Plan_Verurs_txt.Size = New System.Drawing.Size(90, 20)
        Me.TextBox_BHA_Urs_Plan_Verurs_txt.TabIndex = 17
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.TextBox_BHA_Urs_Plan_Grund_txt)
        Me.GroupBox9.Controls.Add(Me.CheckedListBox_BHA_Urs_Plan_Grund_list)
        Me.GroupBox9.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox9.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(226, 195)
        Me.GroupBox9.TabIndex = 16
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Ursache"
        '
        'TextBox_BHA_Urs_Plan_Grund_txt
        '
        Me.TextBox_BHA_Urs_Plan_Grund_txt.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TextBox_BHA_Urs_Plan_Grund_txt.Location = New System.Drawing.Point(3, 172)
        Me.TextBox_BHA_Urs_Plan_Grund_txt.Name = "TextBox_BHA_Urs_Plan_Grund_txt"
        Me.TextBox_BHA_Urs_Plan_Grund_txt.Size = New System.Drawing.Size(220, 20)
        Me.TextBox_BHA_Urs_Plan_Grund_txt.TabIndex = 16
        '
        'CheckedListBox_BHA_Urs_Plan_Grund_list
        '
        Me.CheckedListBox_BHA_Urs_Plan_Grund_list.CheckOnClick = True
        Me.CheckedListBox_BHA_Urs_Plan_Grund_list.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckedListBox_BHA_Urs_Plan_Grund_list.FormattingEnabled = True
        Me.CheckedListBox_BHA_Urs_Plan_Grund_list.Items.AddRange(New Object() {"Fehlerhafte/ unvollständige Planung", "Fehlerhafte/ verspätete Planung", "Keine Freigabe/ Prüfung"})
        Me.CheckedListBox_BHA_Urs_Plan_Grund_list.Location = New System.Drawing.Point(3, 16)
        Me.CheckedListBox_BHA_Urs_Plan_Grund_list.Name = "CheckedListBox_BHA_Urs_Plan_Grund_list"
        Me.CheckedListBox_BHA_Urs_Plan_Grund_list.Size = New System.Drawing.Size(220, 176)
        Me.CheckedListBox_BHA_Urs_Plan_Grund_list.TabIndex = 15
        '
        'TabPage_BHA_Urs_Anordnung
        '
        Me.TabPage_BHA_Urs_Anordnung.Controls.Add(Me.Panel_BHAAnordnung)
        Me.TabPage_BHA_Urs_Anordnung.Location = New System.Drawing.Point(4, 34)
        Me.TabPage_BHA_Urs_Anordnung.Name = "TabPage_BHA_Urs_Anordnung"
        Me.TabPage_BHA_Urs_Anordnung.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_BHA_Urs_Anordnung.Size = New System.Drawing.Size(1103, 201)
        Me.TabPage_BHA_Urs_Anordnung.TabIndex = 4
        Me.TabPage_BHA_Urs_Anordnung.Text = "Anordnung"
        Me.TabPage_BHA_Urs_Anordnung.UseVisualStyleBackColor = True
        '
        'Panel_BHAAnordnung
        '
        Me.Panel_BHAAnordnung.AutoScroll = True
        Me.Panel_BHAAnordnung.Controls.Add(Me.GroupBox10)
        Me.Panel_BHAAnordnung.Controls.Add(Me.GroupBox11)
        Me.Panel_BHAAnordnung.Controls.Add(Me.GroupBox12)
        Me.Panel_BHAAnordnung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_BHAAnordnung.Location = New System.Drawing.Point(3, 3)
        Me.Panel_BHAAnordnung.Name = "Panel_BHAAnordnung"
        Me.Panel_BHAAnordnung.Size = New System.Drawing.Size(1097, 195)
        Me.Panel_BHAAnordnung.TabIndex = 37
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.TextBox_BHA_Urs_Anord_memo)
        Me.GroupBox10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox10.Location = New System.Drawing.Point(436, 0)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(661, 195)
        Me.GroupBox10.TabIndex = 18
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Beschreibung"
        '
        'TextBox_BHA_Urs_Anord_memo
        '
        Me.TextBox_BHA_Urs_Anord_memo.AcceptsReturn = True
        Me.TextBox_BHA_Urs_Anord_memo.AcceptsTab = True
        Me.TextBox_BHA_Urs_Anord_memo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_BHA_Urs_Anord_memo.Location = New System.Drawing.Point(3, 16)
        Me.TextBox_BHA_Urs_Anord_memo.Multiline = True
        Me.TextBox_BHA_Urs_Anord_memo.Name = "TextBox_BHA_Urs_Anord_memo"
        Me.TextBox_BHA_Urs_Anord_memo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_BHA_Urs_Anord_memo.Size = New System.Drawing.Size(655, 176)
        Me.TextBox_BHA_Urs_Anord_memo.TabIndex = 0
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.CheckedListBox_BHA_Urs_Anord_Art_list)
        Me.GroupBox11.Controls.Add(Me.CheckedList_BHA_Box_Urs_Anord_Verus_list)
        Me.GroupBox11.Controls.Add(Me.TextBox_BHA_Urs_Anord_Verurs_txt)
        Me.GroupBox11.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox11.Location = New System.Drawing.Point(175, 0)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(261, 195)
        Me.GroupBox11.TabIndex = 17
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Angeordnet durch"
        '
        'CheckedListBox_BHA_Urs_Anord_Art_list
        '
        Me.CheckedListBox_BHA_Urs_Anord_Art_list.CheckOnClick = True
        Me.CheckedListBox_BHA_Urs_Anord_Art_list.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckedListBox_BHA_Urs_Anord_Art_list.FormattingEnabled = True
        Me.CheckedListBox_BHA_Urs_Anord_Art_list.Items.AddRange(New Object() {"Telefonat", "Mündlich", "Schriftlich"})
        Me.CheckedListBox_BHA_Urs_Anord_Art_list.Location = New System.Drawing.Point(159, 16)
        Me.CheckedListBox_BHA_Urs_Anord_Art_list.Name = "CheckedListBox_BHA_Urs_Anord_Art_list"
        Me.CheckedListBox_BHA_Urs_Anord_Art_list.Size = New System.Drawing.Size(99, 156)
        Me.CheckedListBox_BHA_Urs_Anord_Art_list.TabIndex = 19
        '
        'CheckedList_BHA_Box_Urs_Anord_Verus_list
        '
        Me.CheckedList_BHA_Box_Urs_Anord_Verus_list.CheckOnClick = True
        Me.CheckedList_BHA_Box_Urs_Anord_Verus_list.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckedList_BHA_Box_Urs_Anord_Verus_list.FormattingEnabled = True
        Me.CheckedList_BHA_Box_Urs_Anord_Verus_list.Items.AddRange(New Object() {"Bauherr", "Bauüberwachung", "Planer", "Sonstiger"})
        Me.CheckedList_BHA_Box_Urs_Anord_Verus_list.Location = New System.Drawing.Point(3, 16)
        Me.CheckedList_BHA_Box_Urs_Anord_Verus_list.Name = "CheckedList_BHA_Box_Urs_Anord_Verus_list"
        Me.CheckedList_BHA_Box_Urs_Anord_Verus_list.Size = New System.Drawing.Size(156, 156)
        Me.CheckedList_BHA_Box_Urs_Anord_Verus_list.TabIndex = 18
        '
        'TextBox_BHA_Urs_Anord_Verurs_txt
        '
        Me.TextBox_BHA_Urs_Anord_Verurs_txt.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TextBox_BHA_Urs_Anord_Verurs_txt.Location = New System.Drawing.Point(3, 172)
        Me.TextBox_BHA_Urs_Anord_Verurs_txt.Name = "TextBox_BHA_Urs_Anord_Verurs_txt"
        Me.TextBox_BHA_Urs_Anord_Verurs_txt.Size = New System.Drawing.Size(255, 20)
        Me.TextBox_BHA_Urs_Anord_Verurs_txt.TabIndex = 17
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.TextBox_BHA_Urs_Anord_Grund_txt)
        Me.GroupBox12.Controls.Add(Me.CheckedListBox_BHA_Urs_Anord_Grund_list)
        Me.GroupBox12.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox12.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(175, 195)
        Me.GroupBox12.TabIndex = 16
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Ursache"
        '
        'TextBox_BHA_Urs_Anord_Grund_txt
        '
        Me.TextBox_BHA_Urs_Anord_Grund_txt.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TextBox_BHA_Urs_Anord_Grund_txt.Location = New System.Drawing.Point(3, 172)
        Me.TextBox_BHA_Urs_Anord_Grund_txt.Name = "TextBox_BHA_Urs_Anord_Grund_txt"
        Me.TextBox_BHA_Urs_Anord_Grund_txt.Size = New System.Drawing.Size(169, 20)
        Me.TextBox_BHA_Urs_Anord_Grund_txt.TabIndex = 16
        '
        'CheckedListBox_BHA_Urs_Anord_Grund_list
        '
        Me.CheckedListBox_BHA_Urs_Anord_Grund_list.CheckOnClick = True
        Me.CheckedListBox_BHA_Urs_Anord_Grund_list.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckedListBox_BHA_Urs_Anord_Grund_list.FormattingEnabled = True
        Me.CheckedListBox_BHA_Urs_Anord_Grund_list.Items.AddRange(New Object() {"Geänderte Leistungen", "Zusätzliche Leistungen", "Geänderte Pläne", "Geänderte Mengen", "Beschleunigung"})
        Me.CheckedListBox_BHA_Urs_Anord_Grund_list.Location = New System.Drawing.Point(3, 16)
        Me.CheckedListBox_BHA_Urs_Anord_Grund_list.Name = "CheckedListBox_BHA_Urs_Anord_Grund_list"
        Me.CheckedListBox_BHA_Urs_Anord_Grund_list.Size = New System.Drawing.Size(169, 176)
        Me.CheckedListBox_BHA_Urs_Anord_Grund_list.TabIndex = 15
        '
        'TabPage_Asuwirkungen
        '
        Me.TabPage_Asuwirkungen.Controls.Add(Me.GroupBox4)
        Me.TabPage_Asuwirkungen.Controls.Add(Me.GroupBox18)
        Me.TabPage_Asuwirkungen.Location = New System.Drawing.Point(4, 34)
        Me.TabPage_Asuwirkungen.Name = "TabPage_Asuwirkungen"
        Me.TabPage_Asuwirkungen.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Asuwirkungen.Size = New System.Drawing.Size(1103, 201)
        Me.TabPage_Asuwirkungen.TabIndex = 5
        Me.TabPage_Asuwirkungen.Text = "Auswirkung & Beschreibung"
        Me.TabPage_Asuwirkungen.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBox_BHA_Ausw_memo)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(215, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(885, 195)
        Me.GroupBox4.TabIndex = 46
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Beschreibung"
        '
        'TextBox_BHA_Ausw_memo
        '
        Me.TextBox_BHA_Ausw_memo.AcceptsReturn = True
        Me.TextBox_BHA_Ausw_memo.AcceptsTab = True
        Me.TextBox_BHA_Ausw_memo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_BHA_Ausw_memo.Location = New System.Drawing.Point(3, 16)
        Me.TextBox_BHA_Ausw_memo.Multiline = True
        Me.TextBox_BHA_Ausw_memo.Name = "TextBox_BHA_Ausw_memo"
        Me.TextBox_BHA_Ausw_memo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_BHA_Ausw_memo.Size = New System.Drawing.Size(879, 176)
        Me.TextBox_BHA_Ausw_memo.TabIndex = 46
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.CheckedListBox_BHA_Ausw_list)
        Me.GroupBox18.Controls.Add(Me.TextBox_BHA_Ausw_txt)
        Me.GroupBox18.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox18.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(212, 195)
        Me.GroupBox18.TabIndex = 45
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Auswirkung"
        '
        'CheckedListBox_BHA_Ausw_list
        '
        Me.CheckedListBox_BHA_Ausw_list.CheckOnClick = True
        Me.CheckedListBox_BHA_Ausw_list.ColumnWidth = 180
        Me.CheckedListBox_BHA_Ausw_list.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckedListBox_BHA_Ausw_list.FormattingEnabled = True
        Me.CheckedListBox_BHA_Ausw_list.Items.AddRange(New Object() {"Stillstand", "Unproduktive Ausführung", "Zusätzliches Personal/ Geräte", "Zusätzliches Material", "Umstellungen der Leistungen", "Zusätzliche Leistungen", "Einstellen der Leistungen"})
        Me.CheckedListBox_BHA_Ausw_list.Location = New System.Drawing.Point(3, 16)
        Me.CheckedListBox_BHA_Ausw_list.MultiColumn = True
        Me.CheckedListBox_BHA_Ausw_list.Name = "CheckedListBox_BHA_Ausw_list"
        Me.CheckedListBox_BHA_Ausw_list.Size = New System.Drawing.Size(206, 156)
        Me.CheckedListBox_BHA_Ausw_list.TabIndex = 15
        '
        'TextBox_BHA_Ausw_txt
        '
        Me.TextBox_BHA_Ausw_txt.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TextBox_BHA_Ausw_txt.Location = New System.Drawing.Point(3, 172)
        Me.TextBox_BHA_Ausw_txt.Name = "TextBox_BHA_Ausw_txt"
        Me.TextBox_BHA_Ausw_txt.Size = New System.Drawing.Size(206, 20)
        Me.TextBox_BHA_Ausw_txt.TabIndex = 16
        '
        'TabPage_BAP
        '
        Me.TabPage_BAP.Controls.Add(Me.ListView_BAP)
        Me.TabPage_BAP.Controls.Add(Me.MenuStrip2)
        Me.TabPage_BAP.Location = New System.Drawing.Point(4, 34)
        Me.TabPage_BAP.Name = "TabPage_BAP"
        Me.TabPage_BAP.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_BAP.Size = New System.Drawing.Size(1103, 201)
        Me.TabPage_BAP.TabIndex = 6
        Me.TabPage_BAP.Text = "Bauablauf"
        Me.TabPage_BAP.UseVisualStyleBackColor = True
        '
        'ListView_BAP
        '
        Me.ListView_BAP.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.ListView_BAP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_BAP.FullRowSelect = True
        Me.ListView_BAP.HideSelection = False
        Me.ListView_BAP.Location = New System.Drawing.Point(3, 30)
        Me.ListView_BAP.MultiSelect = False
        Me.ListView_BAP.Name = "ListView_BAP"
        Me.ListView_BAP.Size = New System.Drawing.Size(1097, 168)
        Me.ListView_BAP.SmallImageList = Me.ImageList_Check
        Me.ListView_BAP.TabIndex = 78
        Me.ListView_BAP.UseCompatibleStateImageBehavior = False
        Me.ListView_BAP.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "UID"
        Me.ColumnHeader5.Width = 40
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Nr."
        Me.ColumnHeader6.Width = 40
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Vorgangsname"
        Me.ColumnHeader7.Width = 250
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Pfad"
        Me.ColumnHeader8.Width = 500
        '
        'MenuStrip2
        '
        Me.MenuStrip2.AllowMerge = False
        Me.MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.MenuStrip2.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_SelectBAP})
        Me.MenuStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip2.Location = New System.Drawing.Point(3, 3)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Padding = New System.Windows.Forms.Padding(3, 1, 0, 1)
        Me.MenuStrip2.Size = New System.Drawing.Size(1097, 27)
        Me.MenuStrip2.TabIndex = 77
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'Menu_SelectBAP
        '
        Me.Menu_SelectBAP.Image = My.Resources.Resources.bar_chart_steps
        Me.Menu_SelectBAP.Name = "Menu_SelectBAP"
        Me.Menu_SelectBAP.Size = New System.Drawing.Size(105, 25)
        Me.Menu_SelectBAP.Text = "Vorgänge"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label12.Location = New System.Drawing.Point(3, 68)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(1111, 13)
        Me.Label12.TabIndex = 32
        Me.Label12.Text = "Ursachen und Auswirkungen"
        '
        'Panel_BHA_Allgemein
        '
        Me.Panel_BHA_Allgemein.Controls.Add(Me.Panel_BHA_Allg)
        Me.Panel_BHA_Allgemein.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_BHA_Allgemein.Location = New System.Drawing.Point(3, 3)
        Me.Panel_BHA_Allgemein.Name = "Panel_BHA_Allgemein"
        Me.Panel_BHA_Allgemein.Size = New System.Drawing.Size(1111, 65)
        Me.Panel_BHA_Allgemein.TabIndex = 29
        '
        'Panel_BHA_Allg
        '
        Me.Panel_BHA_Allg.Controls.Add(Me.ComboBox_BHATyp)
        Me.Panel_BHA_Allg.Controls.Add(Me.ComboBox_BHABearbeiter)
        Me.Panel_BHA_Allg.Controls.Add(Me.MaskedTextBox_BHAVon)
        Me.Panel_BHA_Allg.Controls.Add(Me.MaskedTextBox_BHABis)
        Me.Panel_BHA_Allg.Controls.Add(Me.MaskedTextBox_BHADatum)
        Me.Panel_BHA_Allg.Controls.Add(Me.MaskedTextBox_BHAAbmeldung)
        Me.Panel_BHA_Allg.Controls.Add(Me.TextBox_BHATitel)
        Me.Panel_BHA_Allg.Controls.Add(Me.TextBox_BHAOrt)
        Me.Panel_BHA_Allg.Controls.Add(Me.Label10)
        Me.Panel_BHA_Allg.Controls.Add(Me.Label9)
        Me.Panel_BHA_Allg.Controls.Add(Me.Label8)
        Me.Panel_BHA_Allg.Controls.Add(Me.Label7)
        Me.Panel_BHA_Allg.Controls.Add(Me.Label_BHANr)
        Me.Panel_BHA_Allg.Controls.Add(Me.Label15)
        Me.Panel_BHA_Allg.Controls.Add(Me.Label17)
        Me.Panel_BHA_Allg.Controls.Add(Me.Label18)
        Me.Panel_BHA_Allg.Controls.Add(Me.Label19)
        Me.Panel_BHA_Allg.Controls.Add(Me.Label20)
        Me.Panel_BHA_Allg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_BHA_Allg.Location = New System.Drawing.Point(0, 0)
        Me.Panel_BHA_Allg.Name = "Panel_BHA_Allg"
        Me.Panel_BHA_Allg.Size = New System.Drawing.Size(1111, 65)
        Me.Panel_BHA_Allg.TabIndex = 45
        '
        'ComboBox_BHATyp
        '
        Me.ComboBox_BHATyp.FormattingEnabled = True
        Me.ComboBox_BHATyp.Items.AddRange(New Object() {"Behinderung", "Störbericht", "Mengenmehrung", "Minderleistung", "Stundenlohnleistung", "Nachtrag"})
        Me.ComboBox_BHATyp.Location = New System.Drawing.Point(126, 8)
        Me.ComboBox_BHATyp.Name = "ComboBox_BHATyp"
        Me.ComboBox_BHATyp.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox_BHATyp.TabIndex = 47
        '
        'ComboBox_BHABearbeiter
        '
        Me.ComboBox_BHABearbeiter.FormattingEnabled = True
        Me.ComboBox_BHABearbeiter.Items.AddRange(New Object() {"Behinderung", "Störbericht"})
        Me.ComboBox_BHABearbeiter.Location = New System.Drawing.Point(126, 36)
        Me.ComboBox_BHABearbeiter.Name = "ComboBox_BHABearbeiter"
        Me.ComboBox_BHABearbeiter.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox_BHABearbeiter.TabIndex = 48
        '
        'MaskedTextBox_BHAVon
        '
        Me.MaskedTextBox_BHAVon.Location = New System.Drawing.Point(305, 5)
        Me.MaskedTextBox_BHAVon.Mask = "00/00/0000 00:00"
        Me.MaskedTextBox_BHAVon.Name = "MaskedTextBox_BHAVon"
        Me.MaskedTextBox_BHAVon.Size = New System.Drawing.Size(100, 20)
        Me.MaskedTextBox_BHAVon.TabIndex = 49
        Me.MaskedTextBox_BHAVon.ValidatingType = GetType(Date)
        '
        'MaskedTextBox_BHABis
        '
        Me.MaskedTextBox_BHABis.Location = New System.Drawing.Point(305, 31)
        Me.MaskedTextBox_BHABis.Mask = "00/00/0000 00:00"
        Me.MaskedTextBox_BHABis.Name = "MaskedTextBox_BHABis"
        Me.MaskedTextBox_BHABis.Size = New System.Drawing.Size(100, 20)
        Me.MaskedTextBox_BHABis.TabIndex = 50
        Me.MaskedTextBox_BHABis.ValidatingType = GetType(Date)
        '
        'MaskedTextBox_BHADatum
        '
        Me.MaskedTextBox_BHADatum.Location = New System.Drawing.Point(506, 5)
        Me.MaskedTextBox_BHADatum.Mask = "00/00/0000"
        Me.MaskedTextBox_BHADatum.Name = "MaskedTextBox_BHADatum"
        Me.MaskedTextBox_BHADatum.Size = New System.Drawing.Size(65, 20)
        Me.MaskedTextBox_BHADatum.TabIndex = 51
        Me.MaskedTextBox_BHADatum.ValidatingType = GetType(Date)
        '
        'MaskedTextBox_BHAAbmeldung
        '
        Me.MaskedTextBox_BHAAbmeldung.Location = New System.Drawing.Point(506, 31)
        Me.MaskedTextBox_BHAAbmeldung.Mask = "00/00/0000"
        Me.MaskedTextBox_BHAAbmeldung.Name = "MaskedTextBox_BHAAbmeldung"
        Me.MaskedTextBox_BHAAbmeldung.Size = New System.Drawing.Size(65, 20)
        Me.MaskedTextBox_BHAAbmeldung.TabIndex = 52
        Me.MaskedTextBox_BHAAbmeldung.ValidatingType = GetType(Date)
        '
        'TextBox_BHATitel
        '
        Me.TextBox_BHATitel.Location = New System.Drawing.Point(650, 2)
        Me.TextBox_BHATitel.Name = "TextBox_BHATitel"
        Me.TextBox_BHATitel.Size = New System.Drawing.Size(427, 20)
        Me.TextBox_BHATitel.TabIndex = 53
        '
        'TextBox_BHAOrt
        '
        Me.TextBox_BHAOrt.Location = New System.Drawing.Point(651, 24)
        Me.TextBox_BHAOrt.Name = "TextBox_BHAOrt"
        Me.TextBox_BHAOrt.Size = New System.Drawing.Size(427, 20)
        Me.TextBox_BHAOrt.TabIndex = 54
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(427, 35)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 13)
        Me.Label10.TabIndex = 61
        Me.Label10.Text = "Abmeldung"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(279, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 13)
        Me.Label9.TabIndex = 60
        Me.Label9.Text = "bis"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(274, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 13)
        Me.Label8.TabIndex = 59
        Me.Label8.Text = "von"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(427, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 58
        Me.Label7.Text = "Anzeige"
        '
        'Label_BHANr
        '
        Me.Label_BHANr.AutoSize = True
        Me.Label_BHANr.Location = New System.Drawing.Point(34, 13)
        Me.Label_BHANr.Name = "Label_BHANr"
        Me.Label_BHANr.Size = New System.Drawing.Size(21, 13)
        Me.Label_BHANr.TabIndex = 57
        Me.Label_BHANr.Text = "Nr."
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(585, 31)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(54, 13)
        Me.Label15.TabIndex = 54
        Me.Label15.Text = "Ortlichkeit"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(585, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(27, 13)
        Me.Label17.TabIndex = 53
        Me.Label17.Text = "Titel"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(61, 39)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(55, 13)
        Me.Label18.TabIndex = 46
        Me.Label18.Text = "Bearbeiter"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(7, 13)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(21, 13)
        Me.Label19.TabIndex = 45
        Me.Label19.Text = "Nr."
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(61, 12)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(25, 13)
        Me.Label20.TabIndex = 44
        Me.Label20.Text = "Typ"
        '
        'MenuStrip_BHA
        '
        Me.MenuStrip_BHA.AllowMerge = False
        Me.MenuStrip_BHA.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.MenuStrip_BHA.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.MenuStrip_BHA.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.MenuStrip_BHA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NothingToolStripMenuItem})
        Me.MenuStrip_BHA.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip_BHA.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip_BHA.Name = "MenuStrip_BHA"
        Me.MenuStrip_BHA.Padding = New System.Windows.Forms.Padding(3, 1, 0, 1)
        Me.MenuStrip_BHA.Size = New System.Drawing.Size(1125, 2)
        Me.MenuStrip_BHA.TabIndex = 40
        Me.MenuStrip_BHA.Text = "MenuStrip2"
        '
        'NothingToolStripMenuItem
        '
        Me.NothingToolStripMenuItem.Name = "NothingToolStripMenuItem"
        Me.NothingToolStripMenuItem.Size = New System.Drawing.Size(79, 25)
        Me.NothingToolStripMenuItem.Text = "Nothing"
        Me.NothingToolStripMenuItem.Visible = False
        '
        'Panel_BHAÜbersicht
        '
        Me.Panel_BHAÜbersicht.Controls.Add(Me.TabControl_BHA)
        Me.Panel_BHAÜbersicht.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel_BHAÜbersicht.Location = New System.Drawing.Point(0, 0)
        Me.Panel_BHAÜbersicht.Name = "Panel_BHAÜbersicht"
        Me.Panel_BHAÜbersicht.Size = New System.Drawing.Size(687, 765)
        Me.Panel_BHAÜbersicht.TabIndex = 38
        Me.Panel_BHAÜbersicht.Visible = False
        '
        'TabControl_BHA
        '
        Me.TabControl_BHA.Controls.Add(Me.TabPage_BHA)
        Me.TabControl_BHA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_BHA.Location = New System.Drawing.Point(0, 0)
        Me.TabControl_BHA.Name = "TabControl_BHA"
        Me.TabControl_BHA.SelectedIndex = 0
        Me.TabControl_BHA.Size = New System.Drawing.Size(687, 765)
        Me.TabControl_BHA.TabIndex = 41
        '
        'TabPage_BHA
        '
        Me.TabPage_BHA.Controls.Add(Me.ComboBox_EditRessChange)
        Me.TabPage_BHA.Controls.Add(Me.ListView_BTB_Ress_Verfügbar)
        Me.TabPage_BHA.Controls.Add(Me.Splitter1)
        Me.TabPage_BHA.Controls.Add(Me.DataGridView_FotoBTB)
        Me.TabPage_BHA.Controls.Add(Me.ListView_BTB)
        Me.TabPage_BHA.Controls.Add(Me.Panel_BHA_BTB_Time)
        Me.TabPage_BHA.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_BHA.Name = "TabPage_BHA"
        Me.TabPage_BHA.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_BHA.Size = New System.Drawing.Size(679, 739)
        Me.TabPage_BHA.TabIndex = 0
        Me.TabPage_BHA.Text = "Übersicht Bautagesberichte im Störungszeitraum"
        Me.TabPage_BHA.UseVisualStyleBackColor = True
        '
        'ComboBox_EditRessChange
        '
        Me.ComboBox_EditRessChange.DropDownHeight = 150
        Me.ComboBox_EditRessChange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_EditRessChange.FormattingEnabled = True
        Me.ComboBox_EditRessChange.IntegralHeight = False
        Me.ComboBox_EditRessChange.Location = New System.Drawing.Point(186, 81)
        Me.ComboBox_EditRessChange.Name = "ComboBox_EditRessChange"
        Me.ComboBox_EditRessChange.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox_EditRessChange.TabIndex = 49
        Me.ComboBox_EditRessChange.Visible = False
        '
        'ListView_BTB_Ress_Verfügbar
        '
        Me.ListView_BTB_Ress_Verfügbar.AllowDrop = True
        Me.ListView_BTB_Ress_Verfügbar.CheckBoxes = True
        Me.ListView_BTB_Ress_Verfügbar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader47, Me.ColumnHeader38, Me.ColumnHeader39, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListView_BTB_Ress_Verfügbar.ContextMenuStrip = Me.ContextMenuStrip_BHACountRess
        Me.ListView_BTB_Ress_Verfügbar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_BTB_Ress_Verfügbar.FullRowSelect = True
        Me.ListView_BTB_Ress_Verfügbar.HideSelection = False
        Me.ListView_BTB_Ress_Verfügbar.Location = New System.Drawing.Point(151, 30)
        Me.ListView_BTB_Ress_Verfügbar.MultiSelect = False
        Me.ListView_BTB_Ress_Verfügbar.Name = "ListView_BTB_Ress_Verfügbar"
        Me.ListView_BTB_Ress_Verfügbar.Size = New System.Drawing.Size(525, 385)
        Me.ListView_BTB_Ress_Verfügbar.SmallImageList = Me.ImageList_Check
        Me.ListView_BTB_Ress_Verfügbar.TabIndex = 46
        Me.ListView_BTB_Ress_Verfügbar.UseCompatibleStateImageBehavior = False
        Me.ListView_BTB_Ress_Verfügbar.View = System.Windows.Forms.View.Details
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
        Me.ColumnHeader39.Text = "Beschreibung"
        Me.ColumnHeader39.Width = 200
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "von"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "bis"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Pause"
        '
        'ContextMenuStrip_BHACountRess
        '
        Me.ContextMenuStrip_BHACountRess.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ContextMenuStrip_BHACountRess.Name = "ContextMenuStrip_BHACountRess"
        Me.ContextMenuStrip_BHACountRess.ShowImageMargin = False
        Me.ContextMenuStrip_BHACountRess.Size = New System.Drawing.Size(36, 4)
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(151, 415)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(525, 3)
        Me.Splitter1.TabIndex = 48
        Me.Splitter1.TabStop = False
        '
        'DataGridView_FotoBTB
        '
        Me.DataGridView_FotoBTB.AllowUserToAddRows = False
        Me.DataGridView_FotoBTB.AllowUserToDeleteRows = False
        Me.DataGridView_FotoBTB.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_FotoBTB.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_FotoBTB.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView_FotoBTB.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_FotoBTB.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_FotoBTB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView_FotoBTB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column9, Me.Column1, Me.Bild, Me.Column4})
        Me.DataGridView_FotoBTB.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DataGridView_FotoBTB.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView_FotoBTB.Location = New System.Drawing.Point(151, 418)
        Me.DataGridView_FotoBTB.MultiSelect = False
        Me.DataGridView_FotoBTB.ReadOnly = True
        Me.DataGridView_FotoBTB.Name = "DataGridView_FotoBTB"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_FotoBTB.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_FotoBTB.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView_FotoBTB.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView_FotoBTB.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_FotoBTB.RowTemplate.Height = 150
        Me.DataGridView_FotoBTB.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_FotoBTB.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_FotoBTB.Size = New System.Drawing.Size(525, 318)
        Me.DataGridView_FotoBTB.TabIndex = 47
        '
        'Column9
        '
        Me.Column9.HeaderText = ""
        Me.Column9.Name = "Column9"
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column9.Width = 30
        '
        'Column1
        '
        Me.Column1.HeaderText = "Datum"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 60
        '
        'Bild
        '
        Me.Bild.HeaderText = "Bild"
        Me.Bild.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Bild.Name = "Bild"
        '
        'Column4
        '
        Me.Column4.HeaderText = "Bildtext"
        Me.Column4.Name = "Column4"
        '
        'ListView_BTB
        '
        Me.ListView_BTB.AllowDrop = True
        Me.ListView_BTB.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader26, Me.ColumnHeader29})
        Me.ListView_BTB.Dock = System.Windows.Forms.DockStyle.Left
        Me.ListView_BTB.FullRowSelect = True
        Me.ListView_BTB.HideSelection = False
        Me.ListView_BTB.Location = New System.Drawing.Point(3, 30)
        Me.ListView_BTB.MultiSelect = False
        Me.ListView_BTB.Name = "ListView_BTB"
        Me.ListView_BTB.Size = New System.Drawing.Size(148, 706)
        Me.ListView_BTB.SmallImageList = Me.ImageList_Check
        Me.ListView_BTB.TabIndex = 35
        Me.ListView_BTB.UseCompatibleStateImageBehavior = False
        Me.ListView_BTB.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "Nr."
        Me.ColumnHeader26.Width = 40
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "Datum"
        Me.ColumnHeader29.Width = 70
        '
        'Panel_BHA_BTB_Time
        '
        Me.Panel_BHA_BTB_Time.AutoSize = True
        Me.Panel_BHA_BTB_Time.BackColor = System.Drawing.SystemColors.Window
        Me.Panel_BHA_BTB_Time.Controls.Add(Me.MenuStrip1)
        Me.Panel_BHA_BTB_Time.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_BHA_BTB_Time.Location = New System.Drawing.Point(3, 3)
        Me.Panel_BHA_BTB_Time.Name = "Panel_BHA_BTB_Time"
        Me.Panel_BHA_BTB_Time.Size = New System.Drawing.Size(673, 27)
        Me.Panel_BHA_BTB_Time.TabIndex = 45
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
        Me.MenuStrip1.Size = New System.Drawing.Size(673, 27)
        Me.MenuStrip1.TabIndex = 57
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'BTBBHA_Hinzufügen_ToolStripMenuItem
        '
        Me.BTBBHA_Hinzufügen_ToolStripMenuItem.Enabled = False
        Me.BTBBHA_Hinzufügen_ToolStripMenuItem.Image = My.Resources.Resources.calendar_check
        Me.BTBBHA_Hinzufügen_ToolStripMenuItem.Name = "BTBBHA_Hinzufügen_ToolStripMenuItem"
        Me.BTBBHA_Hinzufügen_ToolStripMenuItem.Size = New System.Drawing.Size(135, 25)
        Me.BTBBHA_Hinzufügen_ToolStripMenuItem.Text = "BTB Zuordnen"
        '
        'BTBBHA_Lösen_ToolStripMenuItem
        '
        Me.BTBBHA_Lösen_ToolStripMenuItem.Enabled = False
        Me.BTBBHA_Lösen_ToolStripMenuItem.Image = My.Resources.Resources.calendar_x
        Me.BTBBHA_Lösen_ToolStripMenuItem.Name = "BTBBHA_Lösen_ToolStripMenuItem"
        Me.BTBBHA_Lösen_ToolStripMenuItem.Size = New System.Drawing.Size(108, 25)
        Me.BTBBHA_Lösen_ToolStripMenuItem.Text = "BTB Lösen"
        '
        'ContextMenuStrip_TreeView
        '
        Me.ContextMenuStrip_TreeView.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ContextMenuStrip_TreeView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Expand, Me.ToolStripMenuItem_Collapse, Me.ToolStripMenuItem2, Me.ToolStripMenuItem_KeineMarkieren, Me.ToolStripMenuItem_AlleMarkieren})
        Me.ContextMenuStrip_TreeView.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip_TreeView.Size = New System.Drawing.Size(160, 98)
        '
        'ToolStripMenuItem_Expand
        '
        Me.ToolStripMenuItem_Expand.Name = "ToolStripMenuItem_Expand"
        Me.ToolStripMenuItem_Expand.Size = New System.Drawing.Size(159, 22)
        Me.ToolStripMenuItem_Expand.Text = "Alle erweitern"
        '
        'ToolStripMenuItem_Collapse
        '
        Me.ToolStripMenuItem_Collapse.Name = "ToolStripMenuItem_Collapse"
        Me.ToolStripMenuItem_Collapse.Size = New System.Drawing.Size(159, 22)
        Me.ToolStripMenuItem_Collapse.Text = "Alle reduzieren"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(156, 6)
        '
        'ToolStripMenuItem_KeineMarkieren
        '
        Me.ToolStripMenuItem_KeineMarkieren.Name = "ToolStripMenuItem_KeineMarkieren"
        Me.ToolStripMenuItem_KeineMarkieren.Size = New System.Drawing.Size(159, 22)
        Me.ToolStripMenuItem_KeineMarkieren.Text = "Keine markieren"
        '
        'ToolStripMenuItem_AlleMarkieren
        '
        Me.ToolStripMenuItem_AlleMarkieren.Name = "ToolStripMenuItem_AlleMarkieren"
        Me.ToolStripMenuItem_AlleMarkieren.Size = New System.Drawing.Size(159, 22)
        Me.ToolStripMenuItem_AlleMarkieren.Text = "Alle markieren"
        '
        'OpenFileDialog_Fotos
        '
        Me.OpenFileDialog_Fotos.Filter = "Bilder JPG|*.jpg"
        Me.OpenFileDialog_Fotos.Multiselect = True
        '
        'Panel_Menu
        '
        Me.Panel_Menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel_Menu.Controls.Add(Me.Button_ZeitAusBTB)
        Me.Panel_Menu.Controls.Add(Me.Label_Autotext)
        Me.Panel_Menu.Controls.Add(Me.Button1)
        Me.Panel_Menu.Controls.Add(Me.Panel14)
        Me.Panel_Menu.Controls.Add(Me.Button_BTBZuordnen)
        Me.Panel_Menu.Controls.Add(Me.Panel2)
        Me.Panel_Menu.Controls.Add(Me.Button_OptionsBTB)
        Me.Panel_Menu.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Menu.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Menu.Name = "Panel_Menu"
        Me.Panel_Menu.Size = New System.Drawing.Size(1812, 74)
        Me.Panel_Menu.TabIndex = 18
        '
        'Button_ZeitAusBTB
        '
        Me.Button_ZeitAusBTB.BackColor = System.Drawing.Color.White
        Me.Button_ZeitAusBTB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_ZeitAusBTB.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_ZeitAusBTB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ZeitAusBTB.Image = My.Resources.Resources.calendar2_event_big
        Me.Button_ZeitAusBTB.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_ZeitAusBTB.Location = New System.Drawing.Point(190, 0)
        Me.Button_ZeitAusBTB.Name = "Button_ZeitAusBTB"
        Me.Button_ZeitAusBTB.Size = New System.Drawing.Size(85, 74)
        Me.Button_ZeitAusBTB.TabIndex = 60
        Me.Button_ZeitAusBTB.Text = "Zeit aus BTB"
        Me.Button_ZeitAusBTB.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_ZeitAusBTB.UseVisualStyleBackColor = False
        '
        'Label_Autotext
        '
        Me.Label_Autotext.AutoSize = True
        Me.Label_Autotext.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label_Autotext.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label_Autotext.Location = New System.Drawing.Point(1430, 22)
        Me.Label_Autotext.Name = "Label_Autotext"
        Me.Label_Autotext.Size = New System.Drawing.Size(77, 13)
        Me.Label_Autotext.TabIndex = 56
        Me.Label_Autotext.Text = "Textvorschlag:"
        Me.Label_Autotext.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.Location = New System.Drawing.Point(1727, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 74)
        Me.Button1.TabIndex = 32
        Me.Button1.Text = "Schließen"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel14
        '
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel14.Location = New System.Drawing.Point(180, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(10, 74)
        Me.Panel14.TabIndex = 31
        '
        'Button_BTBZuordnen
        '
        Me.Button_BTBZuordnen.BackColor = System.Drawing.Color.White
        Me.Button_BTBZuordnen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_BTBZuordnen.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_BTBZuordnen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_BTBZuordnen.Image = My.Resources.Resources.book_big
        Me.Button_BTBZuordnen.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_BTBZuordnen.Location = New System.Drawing.Point(95, 0)
        Me.Button_BTBZuordnen.Name = "Button_BTBZuordnen"
        Me.Button_BTBZuordnen.Size = New System.Drawing.Size(85, 74)
        Me.Button_BTBZuordnen.TabIndex = 58
        Me.Button_BTBZuordnen.Text = "BTB zuordnen"
        Me.Button_BTBZuordnen.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_BTBZuordnen.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(85, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(10, 74)
        Me.Panel2.TabIndex = 59
        '
        'Button_OptionsBTB
        '
        Me.Button_OptionsBTB.BackColor = System.Drawing.Color.White
        Me.Button_OptionsBTB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_OptionsBTB.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_OptionsBTB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_OptionsBTB.Image = My.Resources.Resources.check_circle_big
        Me.Button_OptionsBTB.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_OptionsBTB.Location = New System.Drawing.Point(0, 0)
        Me.Button_OptionsBTB.Name = "Button_OptionsBTB"
        Me.Button_OptionsBTB.Size = New System.Drawing.Size(85, 74)
        Me.Button_OptionsBTB.TabIndex = 26
        Me.Button_OptionsBTB.Text = "Speichern"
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
        Me.miniToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.miniToolStrip.Name = "miniToolStrip"
        Me.miniToolStrip.ShowItemToolTips = True
        Me.miniToolStrip.Size = New System.Drawing.Size(1812, 22)
        Me.miniToolStrip.TabIndex = 34
        '
        'dlg_Storung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1812, 839)
        Me.Controls.Add(Me.PanelBHA)
        Me.Controls.Add(Me.Panel_Menu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_Storung"
        Me.Text = "Störungen und Behinderungen"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PanelBHA.ResumeLayout(False)
        Me.Panel_BHADaten.ResumeLayout(False)
        Me.Panel_BHADaten.PerformLayout()
        Me.TabControl_BHAÜbersicht.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabControl_Fotos.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.DataGridView_BHAFotos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.MenuStrip3.ResumeLayout(False)
        Me.MenuStrip3.PerformLayout()
        Me.TabControl_BHA_Aus_Ress.ResumeLayout(False)
        Me.TabPage_BHA_Aus_Ress.ResumeLayout(False)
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
        Me.TabPage_Asuwirkungen.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.TabPage_BAP.ResumeLayout(False)
        Me.TabPage_BAP.PerformLayout()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.Panel_BHA_Allgemein.ResumeLayout(False)
        Me.Panel_BHA_Allg.ResumeLayout(False)
        Me.Panel_BHA_Allg.PerformLayout()
        Me.MenuStrip_BHA.ResumeLayout(False)
        Me.MenuStrip_BHA.PerformLayout()
        Me.Panel_BHAÜbersicht.ResumeLayout(False)
        Me.TabControl_BHA.ResumeLayout(False)
        Me.TabPage_BHA.ResumeLayout(False)
        Me.TabPage_BHA.PerformLayout()
        CType(Me.DataGridView_FotoBTB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_BHA_BTB_Time.ResumeLayout(False)
        Me.Panel_BHA_BTB_Time.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip_TreeView.ResumeLayout(False)
        Me.Panel_Menu.ResumeLayout(False)
        Me.Panel_Menu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
