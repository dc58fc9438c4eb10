Partial Class dlg_BTB
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_BTB))
        Me.TabControl_Main = New System.Windows.Forms.TabControl()
        Me.TabPage_LstRess = New System.Windows.Forms.TabPage()
        Me.TabControl_Leistung = New System.Windows.Forms.TabControl()
        Me.TabPage_Leistung = New System.Windows.Forms.TabPage()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.ListView_Leistungen = New System.Windows.Forms.ListView()
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList_Check = New System.Windows.Forms.ImageList(Me.components)
        Me.Label_InfoLst = New System.Windows.Forms.Label()
        Me.Panel_Leistung = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel_Leistungsdaten = New System.Windows.Forms.Panel()
        Me.TextBox_Leistung = New System.Windows.Forms.TextBox()
        Me.Panel_Leistungsart = New System.Windows.Forms.Panel()
        Me.RadioButton_LstMangel = New System.Windows.Forms.RadioButton()
        Me.RadioButton_LstRegie = New System.Windows.Forms.RadioButton()
        Me.RadioButton_LstNachtrag = New System.Windows.Forms.RadioButton()
        Me.RadioButton_LstVertrag = New System.Windows.Forms.RadioButton()
        Me.Label_LeistungsID = New System.Windows.Forms.Label()
        Me.Panel_BAP = New System.Windows.Forms.Panel()
        Me.ListView_BAP = New System.Windows.Forms.ListView()
        Me.ColumnHeader40 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button_SelectBAP = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MenuStrip_Leistungen = New System.Windows.Forms.MenuStrip()
        Me.LeistungenNeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeistungHinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeistungÄndernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeistungLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl_Pers = New System.Windows.Forms.TabControl()
        Me.TabPage_Personal = New System.Windows.Forms.TabPage()
        Me.ComboBox_EditPersChange = New System.Windows.Forms.ComboBox()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.ListView_Pers = New System.Windows.Forms.ListView()
        Me.ColumnHeader_PersAnz = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader_PersVon = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader_PersBis = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader_PersPause = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader28 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip_RessChange = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Label_InfoPers = New System.Windows.Forms.Label()
        Me.Panel_Personal = New System.Windows.Forms.Panel()
        Me.TreeView_Pers = New System.Windows.Forms.TreeView()
        Me.ContextMenuStrip_TreeView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Expand = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Collapse = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_AlleMarkieren = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_KeineMarkieren = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label_PersMsg = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TextBox_PersDauerTTL = New System.Windows.Forms.TextBox()
        Me.Label_PersID = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.MaskedTextBox_PersZeitDauer = New System.Windows.Forms.MaskedTextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.MaskedTextBox_PersZeitPause = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox_PersZeitBis = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox_PersZeitVon = New System.Windows.Forms.MaskedTextBox()
        Me.NumericUpDown_PersCount = New System.Windows.Forms.NumericUpDown()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_CheckAllPers = New System.Windows.Forms.Button()
        Me.Button_ExpandAllPers = New System.Windows.Forms.Button()
        Me.Button_CollapsAllPers = New System.Windows.Forms.Button()
        Me.Button_UncheckAllPers = New System.Windows.Forms.Button()
        Me.MenuStrip_Pers = New System.Windows.Forms.MenuStrip()
        Me.PersHinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PersÄndernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PersLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl_Ger = New System.Windows.Forms.TabControl()
        Me.TabPage_Ger = New System.Windows.Forms.TabPage()
        Me.ComboBox_EditGerChange = New System.Windows.Forms.ComboBox()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.ListView_Ger = New System.Windows.Forms.ListView()
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label_InfoGer = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.TreeView_Ger = New System.Windows.Forms.TreeView()
        Me.Label_GerMsg = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.CheckBox_GerTimeIsPersTime = New System.Windows.Forms.CheckBox()
        Me.TextBox_GerDauerTTL = New System.Windows.Forms.TextBox()
        Me.Label_GerID = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.MaskedTextBox_GerZeitDauer = New System.Windows.Forms.MaskedTextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.MaskedTextBox_GerZeitPause = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox_GerZeitBis = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox_GerZeitVon = New System.Windows.Forms.MaskedTextBox()
        Me.NumericUpDown_GerCount = New System.Windows.Forms.NumericUpDown()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Button_CheckAllGer = New System.Windows.Forms.Button()
        Me.Button_ExpandAllGer = New System.Windows.Forms.Button()
        Me.Button_CollapsAllGer = New System.Windows.Forms.Button()
        Me.Button_UncheckAllGer = New System.Windows.Forms.Button()
        Me.MenuStrip_Gerate = New System.Windows.Forms.MenuStrip()
        Me.GerHinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GerÄndernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GerLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip_Firma = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TabPage_Eintrage = New System.Windows.Forms.TabPage()
        Me.TabControl_Fotos = New System.Windows.Forms.TabControl()
        Me.TabPage_Fotos = New System.Windows.Forms.TabPage()
        Me.DataGridView_FotosBTB = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn4 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip_Fotos = New System.Windows.Forms.MenuStrip()
        Me.FotoBTBHinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BTBFotoDateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BTBFotoClpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FotoBTBLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FotoBTBVollBildToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FotoBTBErweiterteEigenschaftenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Intern = New System.Windows.Forms.Panel()
        Me.TabControl_Intern = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ListView_Intern = New System.Windows.Forms.ListView()
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TreeView_Intern = New System.Windows.Forms.TreeView()
        Me.Label_InternID = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_InternText = New System.Windows.Forms.TextBox()
        Me.MenuStrip_Intern = New System.Windows.Forms.MenuStrip()
        Me.InternHinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InternÄndernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InternLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InternAbbruchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Sonstige = New System.Windows.Forms.Panel()
        Me.TabControl_Remarks = New System.Windows.Forms.TabControl()
        Me.TabPage_Remarks = New System.Windows.Forms.TabPage()
        Me.ListView_Remarks = New System.Windows.Forms.ListView()
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TreeView_Remarks = New System.Windows.Forms.TreeView()
        Me.Label_RemarksID = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_RemarksText = New System.Windows.Forms.TextBox()
        Me.MenuStrip_Remarks = New System.Windows.Forms.MenuStrip()
        Me.RemarksHinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemarksÄndernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemarksLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemarksAbbruchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl_Witterung = New System.Windows.Forms.TabControl()
        Me.TabPage_Witterung = New System.Windows.Forms.TabPage()
        Me.CheckBox_Regen = New System.Windows.Forms.CheckBox()
        Me.ImageList_Wetter = New System.Windows.Forms.ImageList(Me.components)
        Me.ComboBox_WindV = New System.Windows.Forms.ComboBox()
        Me.ComboBox_TempBauteil = New System.Windows.Forms.ComboBox()
        Me.ComboBox_TempMax = New System.Windows.Forms.ComboBox()
        Me.ComboBox_TempMin = New System.Windows.Forms.ComboBox()
        Me.ComboBox_SonstWitterung = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.CheckBox_Schnee = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Frost = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Wind = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Sonne = New System.Windows.Forms.CheckBox()
        Me.ComboBox_WinE = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TabPage_StorBHA = New System.Windows.Forms.TabPage()
        Me.PanelBHA = New System.Windows.Forms.Panel()
        Me.Panel_BHADaten = New System.Windows.Forms.Panel()
        Me.TabControl_BHAÜbersicht = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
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
        Me.TabControl_BHA_Aus_Beschreibung = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TextBox_BHA_Ausw_memo = New System.Windows.Forms.TextBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.TextBox_BHA_Ausw_txt = New System.Windows.Forms.TextBox()
        Me.CheckedListBox_BHA_Ausw_list = New System.Windows.Forms.CheckedListBox()
        Me.TabControl_BHA_Aus_Foto = New System.Windows.Forms.TabControl()
        Me.TabPage_BHA_Aus_Foto = New System.Windows.Forms.TabPage()
        Me.ListView_BHA_BTB = New System.Windows.Forms.ListView()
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
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel_BHA_Allgemein = New System.Windows.Forms.Panel()
        Me.GroupBox_BHA_BTB = New System.Windows.Forms.GroupBox()
        Me.DataGridView_BHAFotos = New System.Windows.Forms.DataGridView()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label_FotoBHADatum = New System.Windows.Forms.Label()
        Me.Label_FotoBHAID = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.MenuStrip3 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BHAFotoDateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FotoBHAZwischenablageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BautagesberichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BHAFotoLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_BHA_Allg = New System.Windows.Forms.Panel()
        Me.TreeView_BHABAP = New System.Windows.Forms.TreeView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label_BHABAP = New System.Windows.Forms.Label()
        Me.ComboBox_BHABAP = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label_BHANr = New System.Windows.Forms.Label()
        Me.TextBox_BHAOrt = New System.Windows.Forms.TextBox()
        Me.TextBox_BHATitel = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.MaskedTextBox_BHAAbmeldung = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox_BHAVon = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox_BHABis = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox_BHADatum = New System.Windows.Forms.MaskedTextBox()
        Me.ComboBox_BHABearbeiter = New System.Windows.Forms.ComboBox()
        Me.ComboBox_BHATyp = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.MenuStrip_BHA = New System.Windows.Forms.MenuStrip()
        Me.BHANeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BHAÄndernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BHASpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BHALöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbbruchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_BHAÜbersicht = New System.Windows.Forms.Panel()
        Me.Panel_BHA_BTB_Time = New System.Windows.Forms.Panel()
        Me.TextBox_BHARessDauerGes = New System.Windows.Forms.TextBox()
        Me.MaskedTextBox_BHARessDauer = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.MaskedTextBox_BHARessPause = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox_BHARessBis = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox_BHARessVon = New System.Windows.Forms.MaskedTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ListView_BTB_Ress_Verfügbar = New System.Windows.Forms.ListView()
        Me.ColumnHeader47 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader38 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader39 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabControl_BHA = New System.Windows.Forms.TabControl()
        Me.TabPage_BHA = New System.Windows.Forms.TabPage()
        Me.ListView_Behinderungen = New System.Windows.Forms.ListView()
        Me.ColumnHeader26 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader29 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader25 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader30 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader36 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader37 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader27 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button_CheckALLBHA = New System.Windows.Forms.Button()
        Me.Button_UnCheckALLBHA = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.BTBBHA_Hinzufügen_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BTBBHA_Lösen_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Header = New System.Windows.Forms.Panel()
        Me.Label_Autotext = New System.Windows.Forms.Label()
        Me.ComboBox_Bearbeiter = New System.Windows.Forms.ComboBox()
        Me.Label_BstVon = New System.Windows.Forms.Label()
        Me.Label_Datum = New System.Windows.Forms.Label()
        Me.Label_Nr = New System.Windows.Forms.Label()
        Me.Label_ID = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.OpenFileDialog_Fotos = New System.Windows.Forms.OpenFileDialog()
        Me.ImageList_Menu = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Panel_Menu = New System.Windows.Forms.Panel()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Button_CopyFromBTB = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Button_OptionsRessourcen = New System.Windows.Forms.Button()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Button_OptionsBTB = New System.Windows.Forms.Button()
        Me.miniToolStrip = New System.Windows.Forms.StatusStrip()
        Me.StatusStrip_BTB = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_Progress = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar_BTB = New System.Windows.Forms.ToolStripProgressBar()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TabControl_Main.SuspendLayout()
        Me.TabPage_LstRess.SuspendLayout()
        Me.TabControl_Leistung.SuspendLayout()
        Me.TabPage_Leistung.SuspendLayout()
        Me.Panel_Leistung.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel_Leistungsdaten.SuspendLayout()
        Me.Panel_Leistungsart.SuspendLayout()
        Me.Panel_BAP.SuspendLayout()
        Me.MenuStrip_Leistungen.SuspendLayout()
        Me.TabControl_Pers.SuspendLayout()
        Me.TabPage_Personal.SuspendLayout()
        Me.Panel_Personal.SuspendLayout()
        Me.ContextMenuStrip_TreeView.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.NumericUpDown_PersCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.MenuStrip_Pers.SuspendLayout()
        Me.TabControl_Ger.SuspendLayout()
        Me.TabPage_Ger.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.NumericUpDown_GerCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        Me.MenuStrip_Gerate.SuspendLayout()
        Me.ToolStrip_Firma.SuspendLayout()
        Me.TabPage_Eintrage.SuspendLayout()
        Me.TabControl_Fotos.SuspendLayout()
        Me.TabPage_Fotos.SuspendLayout()
        CType(Me.DataGridView_FotosBTB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip_Fotos.SuspendLayout()
        Me.Panel_Intern.SuspendLayout()
        Me.TabControl_Intern.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.MenuStrip_Intern.SuspendLayout()
        Me.Panel_Sonstige.SuspendLayout()
        Me.TabControl_Remarks.SuspendLayout()
        Me.TabPage_Remarks.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.MenuStrip_Remarks.SuspendLayout()
        Me.TabControl_Witterung.SuspendLayout()
        Me.TabPage_Witterung.SuspendLayout()
        Me.TabPage_StorBHA.SuspendLayout()
        Me.PanelBHA.SuspendLayout()
        Me.Panel_BHADaten.SuspendLayout()
        Me.TabControl_BHAÜbersicht.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabControl_BHA_Aus_Ress.SuspendLayout()
        Me.TabPage_BHA_Aus_Ress.SuspendLayout()
        Me.TabControl_BHA_Aus_Beschreibung.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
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
        Me.Panel_BHA_Allgemein.SuspendLayout()
        Me.GroupBox_BHA_BTB.SuspendLayout()
        CType(Me.DataGridView_BHAFotos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        Me.MenuStrip3.SuspendLayout()
        Me.Panel_BHA_Allg.SuspendLayout()
        Me.MenuStrip_BHA.SuspendLayout()
        Me.Panel_BHAÜbersicht.SuspendLayout()
        Me.Panel_BHA_BTB_Time.SuspendLayout()
        Me.TabControl_BHA.SuspendLayout()
        Me.TabPage_BHA.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel_Header.SuspendLayout()
        Me.Panel_Menu.SuspendLayout()
        Me.StatusStrip_BTB.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl_Main
        '
        Me.TabControl_Main.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControl_Main.Controls.Add(Me.TabPage_LstRess)
        Me.TabControl_Main.Controls.Add(Me.TabPage_Eintrage)
        Me.TabControl_Main.Controls.Add(Me.TabPage_StorBHA)
        Me.TabControl_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_Main.ItemSize = New System.Drawing.Size(62, 40)
        Me.TabControl_Main.Location = New System.Drawing.Point(0, 114)
        Me.TabControl_Main.Name = "TabControl_Main"
        Me.TabControl_Main.SelectedIndex = 0
        Me.TabControl_Main.Size = New System.Drawing.Size(1743, 606)
        Me.TabControl_Main.TabIndex = 1
        '
        'TabPage_LstRess
        '
        Me.TabPage_LstRess.Controls.Add(Me.TabControl_Leistung)
        Me.TabPage_LstRess.Controls.Add(Me.TabControl_Pers)
        Me.TabPage_LstRess.Controls.Add(Me.TabControl_Ger)
        Me.TabPage_LstRess.Controls.Add(Me.ToolStrip_Firma)
        Me.TabPage_LstRess.Controls.Add(Me.Label24)
        Me.TabPage_LstRess.Location = New System.Drawing.Point(4, 44)
        Me.TabPage_LstRess.Name = "TabPage_LstRess"
        Me.TabPage_LstRess.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_LstRess.Size = New System.Drawing.Size(1735, 558)
        Me.TabPage_LstRess.TabIndex = 0
        Me.TabPage_LstRess.Text = "Bauleistung & Ressourcen"
        Me.TabPage_LstRess.UseVisualStyleBackColor = True
        '
        'TabControl_Leistung
        '
        Me.TabControl_Leistung.Controls.Add(Me.TabPage_Leistung)
        Me.TabControl_Leistung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_Leistung.Location = New System.Drawing.Point(3, 60)
        Me.TabControl_Leistung.Name = "TabControl_Leistung"
        Me.TabControl_Leistung.SelectedIndex = 0
        Me.TabControl_Leistung.Size = New System.Drawing.Size(569, 495)
        Me.TabControl_Leistung.TabIndex = 6
        '
        'TabPage_Leistung
        '
        Me.TabPage_Leistung.Controls.Add(Me.Splitter2)
        Me.TabPage_Leistung.Controls.Add(Me.ListView_Leistungen)
        Me.TabPage_Leistung.Controls.Add(Me.Label_InfoLst)
        Me.TabPage_Leistung.Controls.Add(Me.Panel_Leistung)
        Me.TabPage_Leistung.Controls.Add(Me.MenuStrip_Leistungen)
        Me.TabPage_Leistung.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Leistung.Name = "TabPage_Leistung"
        Me.TabPage_Leistung.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Leistung.Size = New System.Drawing.Size(561, 469)
        Me.TabPage_Leistung.TabIndex = 0
        Me.TabPage_Leistung.Text = "Bauleistung"
        Me.TabPage_Leistung.UseVisualStyleBackColor = True
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(3, 350)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(555, 5)
        Me.Splitter2.TabIndex = 39
        Me.Splitter2.TabStop = False
        '
        'ListView_Leistungen
        '
        Me.ListView_Leistungen.AllowDrop = True
        Me.ListView_Leistungen.BackColor = System.Drawing.Color.White
        Me.ListView_Leistungen.CheckBoxes = True
        Me.ListView_Leistungen.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader12})
        Me.ListView_Leistungen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_Leistungen.FullRowSelect = True
        Me.ListView_Leistungen.HideSelection = False
        Me.ListView_Leistungen.Location = New System.Drawing.Point(3, 350)
        Me.ListView_Leistungen.MultiSelect = False
        Me.ListView_Leistungen.Name = "ListView_Leistungen"
        Me.ListView_Leistungen.Size = New System.Drawing.Size(555, 103)
        Me.ListView_Leistungen.SmallImageList = Me.ImageList_Check
        Me.ListView_Leistungen.TabIndex = 34
        Me.ListView_Leistungen.UseCompatibleStateImageBehavior = False
        Me.ListView_Leistungen.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Art"
        Me.ColumnHeader21.Width = 100
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Leistungsbeschreibung"
        Me.ColumnHeader22.Width = 400
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Bauablauf"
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
        'Label_InfoLst
        '
        Me.Label_InfoLst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_InfoLst.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label_InfoLst.Location = New System.Drawing.Point(3, 453)
        Me.Label_InfoLst.Name = "Label_InfoLst"
        Me.Label_InfoLst.Size = New System.Drawing.Size(555, 13)
        Me.Label_InfoLst.TabIndex = 38
        Me.Label_InfoLst.Text = "Leistungen: 0"
        '
        'Panel_Leistung
        '
        Me.Panel_Leistung.Controls.Add(Me.Panel9)
        Me.Panel_Leistung.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Leistung.Location = New System.Drawing.Point(3, 30)
        Me.Panel_Leistung.Name = "Panel_Leistung"
        Me.Panel_Leistung.Size = New System.Drawing.Size(555, 320)
        Me.Panel_Leistung.TabIndex = 0
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.Window
        Me.Panel9.Controls.Add(Me.Panel_Leistungsdaten)
        Me.Panel9.Controls.Add(Me.Panel_BAP)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(555, 320)
        Me.Panel9.TabIndex = 4
        '
        'Panel_Leistungsdaten
        '
        Me.Panel_Leistungsdaten.Controls.Add(Me.TextBox_Leistung)
        Me.Panel_Leistungsdaten.Controls.Add(Me.Panel_Leistungsart)
        Me.Panel_Leistungsdaten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Leistungsdaten.Location = New System.Drawing.Point(122, 0)
        Me.Panel_Leistungsdaten.Name = "Panel_Leistungsdaten"
        Me.Panel_Leistungsdaten.Size = New System.Drawing.Size(433, 320)
        Me.Panel_Leistungsdaten.TabIndex = 74
        '
        'TextBox_Leistung
        '
        Me.TextBox_Leistung.AcceptsReturn = True
        Me.TextBox_Leistung.AcceptsTab = True
        Me.TextBox_Leistung.AutoCompleteCustomSource.AddRange(New String() {"Baustelle", "Tor", "Ficken"})
        Me.TextBox_Leistung.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.TextBox_Leistung.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TextBox_Leistung.BackColor = System.Drawing.Color.White
        Me.TextBox_Leistung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_Leistung.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Leistung.Location = New System.Drawing.Point(0, 40)
        Me.TextBox_Leistung.Multiline = True
        Me.TextBox_Leistung.Name = "TextBox_Leistung"
        Me.TextBox_Leistung.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_Leistung.Size = New System.Drawing.Size(433, 280)
        Me.TextBox_Leistung.TabIndex = 60
        Me.TextBox_Leistung.Tag = "1"
        '
        'Panel_Leistungsart
        '
        Me.Panel_Leistungsart.Controls.Add(Me.RadioButton_LstMangel)
        Me.Panel_Leistungsart.Controls.Add(Me.RadioButton_LstRegie)
        Me.Panel_Leistungsart.Controls.Add(Me.RadioButton_LstNachtrag)
        Me.Panel_Leistungsart.Controls.Add(Me.RadioButton_LstVertrag)
        Me.Panel_Leistungsart.Controls.Add(Me.Label_LeistungsID)
        Me.Panel_Leistungsart.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Leistungsart.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Leistungsart.Name = "Panel_Leistungsart"
        Me.Panel_Leistungsart.Size = New System.Drawing.Size(433, 40)
        Me.Panel_Leistungsart.TabIndex = 59
        '
        'RadioButton_LstMangel
        '
        Me.RadioButton_LstMangel.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton_LstMangel.BackColor = System.Drawing.Color.White
        Me.RadioButton_LstMangel.Image = My.Resources.Resources.exclamation_octagon_red
        Me.RadioButton_LstMangel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RadioButton_LstMangel.Location = New System.Drawing.Point(249, 3)
        Me.RadioButton_LstMangel.Name = "RadioButton_LstMangel"
        Me.RadioButton_LstMangel.Size = New System.Drawing.Size(75, 35)
        Me.RadioButton_LstMangel.TabIndex = 67
        Me.RadioButton_LstMangel.Text = "Mangel"
        Me.RadioButton_LstMangel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton_LstMangel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadioButton_LstMangel.UseVisualStyleBackColor = False
        '
        'RadioButton_LstRegie
        '
        Me.RadioButton_LstRegie.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton_LstRegie.BackColor = System.Drawing.Color.White
        Me.RadioButton_LstRegie.Image = My.Resources.Resources.clock_blue
        Me.RadioButton_LstRegie.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RadioButton_LstRegie.Location = New System.Drawing.Point(168, 3)
        Me.RadioButton_LstRegie.Name = "RadioButton_LstRegie"
        Me.RadioButton_LstRegie.Size = New System.Drawing.Size(75, 35)
        Me.RadioButton_LstRegie.TabIndex = 66
        Me.RadioButton_LstRegie.Text = "Regie"
        Me.RadioButton_LstRegie.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton_LstRegie.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadioButton_LstRegie.UseVisualStyleBackColor = False
        '
        'RadioButton_LstNachtrag
        '
        Me.RadioButton_LstNachtrag.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton_LstNachtrag.BackColor = System.Drawing.Color.White
        Me.RadioButton_LstNachtrag.Image = My.Resources.Resources.exclamation_triangle_yellow
        Me.RadioButton_LstNachtrag.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RadioButton_LstNachtrag.Location = New System.Drawing.Point(87, 3)
        Me.RadioButton_LstNachtrag.Name = "RadioButton_LstNachtrag"
        Me.RadioButton_LstNachtrag.Size = New System.Drawing.Size(75, 35)
        Me.RadioButton_LstNachtrag.TabIndex = 65
        Me.RadioButton_LstNachtrag.Text = "Nachtrag"
        Me.RadioButton_LstNachtrag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton_LstNachtrag.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadioButton_LstNachtrag.UseVisualStyleBackColor = False
        '
        'RadioButton_LstVertrag
        '
        Me.RadioButton_LstVertrag.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton_LstVertrag.BackColor = System.Drawing.Color.White
        Me.RadioButton_LstVertrag.Image = My.Resources.Resources.check_square_green
        Me.RadioButton_LstVertrag.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RadioButton_LstVertrag.Location = New System.Drawing.Point(5, 3)
        Me.RadioButton_LstVertrag.Name = "RadioButton_LstVertrag"
        Me.RadioButton_LstVertrag.Size = New System.Drawing.Size(75, 35)
        Me.RadioButton_LstVertrag.TabIndex = 64
        Me.RadioButton_LstVertrag.Text = "Vertrag"
        Me.RadioButton_LstVertrag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton_LstVertrag.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RadioButton_LstVertrag.UseVisualStyleBackColor = False
        '
        'Label_LeistungsID
        '
        Me.Label_LeistungsID.AutoSize = True
        Me.Label_LeistungsID.Location = New System.Drawing.Point(330, 4)
        Me.Label_LeistungsID.Name = "Label_LeistungsID"
        Me.Label_LeistungsID.Size = New System.Drawing.Size(95, 13)
        Me.Label_LeistungsID.TabIndex = 63
        Me.Label_LeistungsID.Text = "Label_LeistungsID"
        Me.Label_LeistungsID.Visible = False
        '
        'Panel_BAP
        '
        Me.Panel_BAP.Controls.Add(Me.ListView_BAP)
        Me.Panel_BAP.Controls.Add(Me.Button_SelectBAP)
        Me.Panel_BAP.Controls.Add(Me.Label1)
        Me.Panel_BAP.Controls.Add(Me.Label2)
        Me.Panel_BAP.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel_BAP.Location = New System.Drawing.Point(0, 0)
        Me.Panel_BAP.Name = "Panel_BAP"
        Me.Panel_BAP.Size = New System.Drawing.Size(122, 320)
        Me.Panel_BAP.TabIndex = 73
        '
        'ListView_BAP
        '
        Me.ListView_BAP.AllowDrop = True
        Me.ListView_BAP.BackColor = System.Drawing.Color.White
        Me.ListView_BAP.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader40})
        Me.ListView_BAP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_BAP.FullRowSelect = True
        Me.ListView_BAP.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView_BAP.HideSelection = False
        Me.ListView_BAP.Location = New System.Drawing.Point(0, 0)
        Me.ListView_BAP.MultiSelect = False
        Me.ListView_BAP.Name = "ListView_BAP"
        Me.ListView_BAP.Size = New System.Drawing.Size(122, 295)
        Me.ListView_BAP.TabIndex = 74
        Me.ListView_BAP.UseCompatibleStateImageBehavior = False
        Me.ListView_BAP.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader40
        '
        Me.ColumnHeader40.Width = 120
        '
        'Button_SelectBAP
        '
        Me.Button_SelectBAP.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button_SelectBAP.Image = My.Resources.Resources.bar_chart_steps
        Me.Button_SelectBAP.Location = New System.Drawing.Point(0, 295)
        Me.Button_SelectBAP.Name = "Button_SelectBAP"
        Me.Button_SelectBAP.Size = New System.Drawing.Size(122, 25)
        Me.Button_SelectBAP.TabIndex = 75
        Me.Button_SelectBAP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_SelectBAP.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(385, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 13)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "---"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(263, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "LeistungsID"
        Me.Label2.Visible = False
        '
        'MenuStrip_Leistungen
        '
        Me.MenuStrip_Leistungen.AllowMerge = False
        Me.MenuStrip_Leistungen.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.MenuStrip_Leistungen.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.MenuStrip_Leistungen.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip_Leistungen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LeistungenNeuToolStripMenuItem, Me.LeistungHinzufügenToolStripMenuItem, Me.LeistungÄndernToolStripMenuItem, Me.LeistungLöschenToolStripMenuItem})
        Me.MenuStrip_Leistungen.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip_Leistungen.Location = New System.Drawing.Point(3, 3)
        Me.MenuStrip_Leistungen.Name = "MenuStrip_Leistungen"
        Me.MenuStrip_Leistungen.Padding = New System.Windows.Forms.Padding(3, 1, 0, 1)
        Me.MenuStrip_Leistungen.Size = New System.Drawing.Size(555, 27)
        Me.MenuStrip_Leistungen.TabIndex = 33
        Me.MenuStrip_Leistungen.Text = "MenuStrip2"
        '
        'LeistungenNeuToolStripMenuItem
        '
        Me.LeistungenNeuToolStripMenuItem.Image = My.Resources.Resources.check_circle
        Me.LeistungenNeuToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LeistungenNeuToolStripMenuItem.Name = "LeistungenNeuToolStripMenuItem"
        Me.LeistungenNeuToolStripMenuItem.Size = New System.Drawing.Size(71, 25)
        Me.LeistungenNeuToolStripMenuItem.Text = "Neu"
        '
        'LeistungHinzufügenToolStripMenuItem
        '
        Me.LeistungHinzufügenToolStripMenuItem.Enabled = False
        Me.LeistungHinzufügenToolStripMenuItem.Image = My.Resources.Resources.plus_circle
        Me.LeistungHinzufügenToolStripMenuItem.Name = "LeistungHinzufügenToolStripMenuItem"
        Me.LeistungHinzufügenToolStripMenuItem.Size = New System.Drawing.Size(122, 25)
        Me.LeistungHinzufügenToolStripMenuItem.Text = "Hinzufügen"
        '
        'LeistungÄndernToolStripMenuItem
        '
        Me.LeistungÄndernToolStripMenuItem.Enabled = False
        Me.LeistungÄndernToolStripMenuItem.Image = My.Resources.Resources.pen
        Me.LeistungÄndernToolStripMenuItem.Name = "LeistungÄndernToolStripMenuItem"
        Me.LeistungÄndernToolStripMenuItem.Size = New System.Drawing.Size(93, 25)
        Me.LeistungÄndernToolStripMenuItem.Text = "Ändern"
        '
        'LeistungLöschenToolStripMenuItem
        '
        Me.LeistungLöschenToolStripMenuItem.Enabled = False
        Me.LeistungLöschenToolStripMenuItem.Image = My.Resources.Resources.trash3
        Me.LeistungLöschenToolStripMenuItem.Name = "LeistungLöschenToolStripMenuItem"
        Me.LeistungLöschenToolStripMenuItem.Size = New System.Drawing.Size(99, 25)
        Me.LeistungLöschenToolStripMenuItem.Text = "Löschen"
        '
        'TabControl_Pers
        '
        Me.TabControl_Pers.Controls.Add(Me.TabPage_Personal)
        Me.TabControl_Pers.Dock = System.Windows.Forms.DockStyle.Right
        Me.TabControl_Pers.Location = New System.Drawing.Point(572, 60)
        Me.TabControl_Pers.Name = "TabControl_Pers"
        Me.TabControl_Pers.SelectedIndex = 0
        Me.TabControl_Pers.Size = New System.Drawing.Size(580, 495)
        Me.TabControl_Pers.TabIndex = 5
        '
        'TabPage_Personal
        '
        Me.TabPage_Personal.Controls.Add(Me.ComboBox_EditPersChange)
        Me.TabPage_Personal.Controls.Add(Me.Splitter1)
        Me.TabPage_Personal.Controls.Add(Me.ListView_Pers)
        Me.TabPage_Personal.Controls.Add(Me.Label_InfoPers)
        Me.TabPage_Personal.Controls.Add(Me.Panel_Personal)
        Me.TabPage_Personal.Controls.Add(Me.MenuStrip_Pers)
        Me.TabPage_Personal.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Personal.Name = "TabPage_Personal"
        Me.TabPage_Personal.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Personal.Size = New System.Drawing.Size(572, 469)
        Me.TabPage_Personal.TabIndex = 0
        Me.TabPage_Personal.Text = "Personal"
        Me.TabPage_Personal.UseVisualStyleBackColor = True
        '
        'ComboBox_EditPersChange
        '
        Me.ComboBox_EditPersChange.DropDownHeight = 150
        Me.ComboBox_EditPersChange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_EditPersChange.FormattingEnabled = True
        Me.ComboBox_EditPersChange.IntegralHeight = False
        Me.ComboBox_EditPersChange.Location = New System.Drawing.Point(35, 394)
        Me.ComboBox_EditPersChange.Name = "ComboBox_EditPersChange"
        Me.ComboBox_EditPersChange.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox_EditPersChange.TabIndex = 33
        Me.ComboBox_EditPersChange.Visible = False
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(3, 350)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(566, 5)
        Me.Splitter1.TabIndex = 38
        Me.Splitter1.TabStop = False
        '
        'ListView_Pers
        '
        Me.ListView_Pers.AllowDrop = True
        Me.ListView_Pers.BackColor = System.Drawing.Color.White
        Me.ListView_Pers.CheckBoxes = True
        Me.ListView_Pers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader_PersAnz, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader_PersVon, Me.ColumnHeader_PersBis, Me.ColumnHeader_PersPause, Me.ColumnHeader9, Me.ColumnHeader28, Me.ColumnHeader1})
        Me.ListView_Pers.ContextMenuStrip = Me.ContextMenuStrip_RessChange
        Me.ListView_Pers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_Pers.FullRowSelect = True
        Me.ListView_Pers.HideSelection = False
        Me.ListView_Pers.Location = New System.Drawing.Point(3, 350)
        Me.ListView_Pers.MultiSelect = False
        Me.ListView_Pers.Name = "ListView_Pers"
        Me.ListView_Pers.Size = New System.Drawing.Size(566, 103)
        Me.ListView_Pers.SmallImageList = Me.ImageList_Check
        Me.ListView_Pers.TabIndex = 36
        Me.ListView_Pers.UseCompatibleStateImageBehavior = False
        Me.ListView_Pers.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader_PersAnz
        '
        Me.ColumnHeader_PersAnz.Text = "Anzahl"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Qualifikation"
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Name"
        '
        'ColumnHeader_PersVon
        '
        Me.ColumnHeader_PersVon.Text = "von"
        '
        'ColumnHeader_PersBis
        '
        Me.ColumnHeader_PersBis.Text = "bis"
        '
        'ColumnHeader_PersPause
        '
        Me.ColumnHeader_PersPause.Text = "Pause"
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Dauer"
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "Gesamt"
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "ID"
        '
        'ContextMenuStrip_RessChange
        '
        Me.ContextMenuStrip_RessChange.AutoSize = False
        Me.ContextMenuStrip_RessChange.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ContextMenuStrip_RessChange.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ContextMenuStrip_RessChange.Name = "ContextMenuStrip_BHACountRess"
        Me.ContextMenuStrip_RessChange.ShowImageMargin = False
        Me.ContextMenuStrip_RessChange.Size = New System.Drawing.Size(156, 100)
        '
        'Label_InfoPers
        '
        Me.Label_InfoPers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_InfoPers.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label_InfoPers.Location = New System.Drawing.Point(3, 453)
        Me.Label_InfoPers.Name = "Label_InfoPers"
        Me.Label_InfoPers.Size = New System.Drawing.Size(566, 13)
        Me.Label_InfoPers.TabIndex = 37
        Me.Label_InfoPers.Text = "Personal: 0"
        '
        'Panel_Personal
        '
        Me.Panel_Personal.Controls.Add(Me.TreeView_Pers)
        Me.Panel_Personal.Controls.Add(Me.Label_PersMsg)
        Me.Panel_Personal.Controls.Add(Me.Panel5)
        Me.Panel_Personal.Controls.Add(Me.Panel2)
        Me.Panel_Personal.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Personal.Location = New System.Drawing.Point(3, 30)
        Me.Panel_Personal.Name = "Panel_Personal"
        Me.Panel_Personal.Size = New System.Drawing.Size(566, 320)
        Me.Panel_Personal.TabIndex = 0
        '
        'TreeView_Pers
        '
        Me.TreeView_Pers.BackColor = System.Drawing.Color.White
        Me.TreeView_Pers.CheckBoxes = True
        Me.TreeView_Pers.ContextMenuStrip = Me.ContextMenuStrip_TreeView
        Me.TreeView_Pers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_Pers.HideSelection = False
        Me.TreeView_Pers.ImageIndex = 0
        Me.TreeView_Pers.ImageList = Me.ImageList_Check
        Me.TreeView_Pers.Indent = 19
        Me.TreeView_Pers.LineColor = System.Drawing.Color.Silver
        Me.TreeView_Pers.Location = New System.Drawing.Point(28, 0)
        Me.TreeView_Pers.Name = "TreeView_Pers"
        Me.TreeView_Pers.SelectedImageIndex = 0
        Me.TreeView_Pers.Size = New System.Drawing.Size(538, 263)
        Me.TreeView_Pers.TabIndex = 4
        '
        'ContextMenuStrip_TreeView
        '
        Me.ContextMenuStrip_TreeView.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ContextMenuStrip_TreeView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Expand, Me.ToolStripMenuItem_Collapse, Me.ToolStripMenuItem2, Me.ToolStripMenuItem_AlleMarkieren, Me.ToolStripMenuItem_KeineMarkieren})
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
        'ToolStripMenuItem_AlleMarkieren
        '
        Me.ToolStripMenuItem_AlleMarkieren.Name = "ToolStripMenuItem_AlleMarkieren"
        Me.ToolStripMenuItem_AlleMarkieren.Size = New System.Drawing.Size(159, 22)
        Me.ToolStripMenuItem_AlleMarkieren.Text = "Alle markieren"
        '
        'ToolStripMenuItem_KeineMarkieren
        '
        Me.ToolStripMenuItem_KeineMarkieren.Name = "ToolStripMenuItem_KeineMarkieren"
        Me.ToolStripMenuItem_KeineMarkieren.Size = New System.Drawing.Size(159, 22)
        Me.ToolStripMenuItem_KeineMarkieren.Text = "Keine markieren"
        '
        'Label_PersMsg
        '
        Me.Label_PersMsg.AutoSize = True
        Me.Label_PersMsg.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label_PersMsg.ForeColor = System.Drawing.Color.Red
        Me.Label_PersMsg.Location = New System.Drawing.Point(28, 263)
        Me.Label_PersMsg.Name = "Label_PersMsg"
        Me.Label_PersMsg.Size = New System.Drawing.Size(45, 13)
        Me.Label_PersMsg.TabIndex = 45
        Me.Label_PersMsg.Text = "Label55"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.Controls.Add(Me.TextBox_PersDauerTTL)
        Me.Panel5.Controls.Add(Me.Label_PersID)
        Me.Panel5.Controls.Add(Me.Label54)
        Me.Panel5.Controls.Add(Me.MaskedTextBox_PersZeitDauer)
        Me.Panel5.Controls.Add(Me.Label48)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub
End Class
