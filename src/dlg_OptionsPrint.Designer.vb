<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_OptionsPrint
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_OptionsPrint))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.CheckBox_BHA_Lst = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BHA_FotosAttr = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BHA_FotosTxt = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BHA_FotosProp = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BHA_Fotos = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BHA_Ger_Zeit = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BHA_Ger_Typ = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BHA_Ger_Kat = New System.Windows.Forms.CheckBox()
        Me.CheckCheckBox_BHA_Ger_Firma = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BHA_Pers_Zeit = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BHA_Pers_Name = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BHA_Pers_Qual = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BHA_Pers_Firma = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BHA_Ger = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BHA_Pers = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.CheckBox_FotoDokuAttr = New System.Windows.Forms.CheckBox()
        Me.CheckBox_FotoDokuText = New System.Windows.Forms.CheckBox()
        Me.CheckBox_FotoDokuProps = New System.Windows.Forms.CheckBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.CheckBox_LstFirma = New System.Windows.Forms.CheckBox()
        Me.TextBox_BTBStaticText = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CheckBox_FotoAttr = New System.Windows.Forms.CheckBox()
        Me.CheckBox_FotoTxt = New System.Windows.Forms.CheckBox()
        Me.CheckBox_FotoProps = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Fotos = New System.Windows.Forms.CheckBox()
        Me.CheckBox_LstBAP = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BHAUrsAusw = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BHABez = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BHARess = New System.Windows.Forms.CheckBox()
        Me.TextBox_LstBezNachtrag = New System.Windows.Forms.TextBox()
        Me.TextBox_LstBezVertrag = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBox_Remarks = New System.Windows.Forms.CheckBox()
        Me.CheckBox_BHA = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Bauleistung = New System.Windows.Forms.CheckBox()
        Me.CheckBox_GerZeit = New System.Windows.Forms.CheckBox()
        Me.CheckBox_GerName = New System.Windows.Forms.CheckBox()
        Me.CheckBox_GerKat = New System.Windows.Forms.CheckBox()
        Me.CheckBox_GerFirma = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PersZeit = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PersName = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PersKat = New System.Windows.Forms.CheckBox()
        Me.CheckBox_PersFirma = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Gerate = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Personal = New System.Windows.Forms.CheckBox()
        Me.Panel_Menu = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Button_Apply = New System.Windows.Forms.Button()
        Me.GroupBox_DirPDF = New System.Windows.Forms.GroupBox()
        Me.Label_Dir = New System.Windows.Forms.Label()
        Me.Button_SelectTrgDir = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog_Druck = New System.Windows.Forms.FolderBrowserDialog()
        Me.CheckBox_LstBAPPfad = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel_Menu.SuspendLayout()
        Me.GroupBox_DirPDF.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 119)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(424, 501)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.CheckBox_BHA_Lst)
        Me.TabPage2.Controls.Add(Me.CheckBox_BHA_FotosAttr)
        Me.TabPage2.Controls.Add(Me.CheckBox_BHA_FotosTxt)
        Me.TabPage2.Controls.Add(Me.CheckBox_BHA_FotosProp)
        Me.TabPage2.Controls.Add(Me.CheckBox_BHA_Fotos)
        Me.TabPage2.Controls.Add(Me.CheckBox_BHA_Ger_Zeit)
        Me.TabPage2.Controls.Add(Me.CheckBox_BHA_Ger_Typ)
        Me.TabPage2.Controls.Add(Me.CheckBox_BHA_Ger_Kat)
        Me.TabPage2.Controls.Add(Me.CheckCheckBox_BHA_Ger_Firma)
        Me.TabPage2.Controls.Add(Me.CheckBox_BHA_Pers_Zeit)
        Me.TabPage2.Controls.Add(Me.CheckBox_BHA_Pers_Name)
        Me.TabPage2.Controls.Add(Me.CheckBox_BHA_Pers_Qual)
        Me.TabPage2.Controls.Add(Me.CheckBox_BHA_Pers_Firma)
        Me.TabPage2.Controls.Add(Me.CheckBox_BHA_Ger)
        Me.TabPage2.Controls.Add(Me.CheckBox_BHA_Pers)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(416, 475)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Behinderungen & Störungen"
        '
        'CheckBox_BHA_Lst
        '
        Me.CheckBox_BHA_Lst.AutoSize = True
        Me.CheckBox_BHA_Lst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_BHA_Lst.Location = New System.Drawing.Point(267, 16)
        Me.CheckBox_BHA_Lst.Name = "CheckBox_BHA_Lst"
        Me.CheckBox_BHA_Lst.Size = New System.Drawing.Size(88, 17)
        Me.CheckBox_BHA_Lst.TabIndex = 48
        Me.CheckBox_BHA_Lst.Text = "Leistungen"
        Me.CheckBox_BHA_Lst.UseVisualStyleBackColor = True
        '
        'CheckBox_BHA_FotosAttr
        '
        Me.CheckBox_BHA_FotosAttr.AutoSize = True
        Me.CheckBox_BHA_FotosAttr.Location = New System.Drawing.Point(26, 194)
        Me.CheckBox_BHA_FotosAttr.Name = "CheckBox_BHA_FotosAttr"
        Me.CheckBox_BHA_FotosAttr.Size = New System.Drawing.Size(90, 17)
        Me.CheckBox_BHA_FotosAttr.TabIndex = 47
        Me.CheckBox_BHA_FotosAttr.Text = "Zuordnungen"
        Me.CheckBox_BHA_FotosAttr.UseVisualStyleBackColor = True
        '
        'CheckBox_BHA_FotosTxt
        '
        Me.CheckBox_BHA_FotosTxt.AutoSize = True
        Me.CheckBox_BHA_FotosTxt.Location = New System.Drawing.Point(26, 171)
        Me.CheckBox_BHA_FotosTxt.Name = "CheckBox_BHA_FotosTxt"
        Me.CheckBox_BHA_FotosTxt.Size = New System.Drawing.Size(60, 17)
        Me.CheckBox_BHA_FotosTxt.TabIndex = 46
        Me.CheckBox_BHA_FotosTxt.Text = "Bildtext"
        Me.CheckBox_BHA_FotosTxt.UseVisualStyleBackColor = True
        '
        'CheckBox_BHA_FotosProp
        '
        Me.CheckBox_BHA_FotosProp.AutoSize = True
        Me.CheckBox_BHA_FotosProp.Location = New System.Drawing.Point(26, 218)
        Me.CheckBox_BHA_FotosProp.Name = "CheckBox_BHA_FotosProp"
        Me.CheckBox_BHA_FotosProp.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox_BHA_FotosProp.TabIndex = 45
        Me.CheckBox_BHA_FotosProp.Text = "Bildeigenschaften"
        Me.CheckBox_BHA_FotosProp.UseVisualStyleBackColor = True
        '
        'CheckBox_BHA_Fotos
        '
        Me.CheckBox_BHA_Fotos.AutoSize = True
        Me.CheckBox_BHA_Fotos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_BHA_Fotos.Location = New System.Drawing.Point(8, 148)
        Me.CheckBox_BHA_Fotos.Name = "CheckBox_BHA_Fotos"
        Me.CheckBox_BHA_Fotos.Size = New System.Drawing.Size(57, 17)
        Me.CheckBox_BHA_Fotos.TabIndex = 44
        Me.CheckBox_BHA_Fotos.Text = "Fotos"
        Me.CheckBox_BHA_Fotos.UseVisualStyleBackColor = True
        '
        'CheckBox_BHA_Ger_Zeit
        '
        Me.CheckBox_BHA_Ger_Zeit.AutoSize = True
        Me.CheckBox_BHA_Ger_Zeit.Location = New System.Drawing.Point(156, 108)
        Me.CheckBox_BHA_Ger_Zeit.Name = "CheckBox_BHA_Ger_Zeit"
        Me.CheckBox_BHA_Ger_Zeit.Size = New System.Drawing.Size(61, 17)
        Me.CheckBox_BHA_Ger_Zeit.TabIndex = 39
        Me.CheckBox_BHA_Ger_Zeit.Text = "Störzeit"
        Me.CheckBox_BHA_Ger_Zeit.UseVisualStyleBackColor = True
        '
        'CheckBox_BHA_Ger_Typ
        '
        Me.CheckBox_BHA_Ger_Typ.AutoSize = True
        Me.CheckBox_BHA_Ger_Typ.Location = New System.Drawing.Point(156, 85)
        Me.CheckBox_BHA_Ger_Typ.Name = "CheckBox_BHA_Ger_Typ"
        Me.CheckBox_BHA_Ger_Typ.Size = New System.Drawing.Size(44, 17)
        Me.CheckBox_BHA_Ger_Typ.TabIndex = 38
        Me.CheckBox_BHA_Ger_Typ.Text = "Typ"
        Me.CheckBox_BHA_Ger_Typ.UseVisualStyleBackColor = True
        '
        'CheckBox_BHA_Ger_Kat
        '
        Me.CheckBox_BHA_Ger_Kat.AllowDrop = True
        Me.CheckBox_BHA_Ger_Kat.AutoSize = True
        Me.CheckBox_BHA_Ger_Kat.Location = New System.Drawing.Point(156, 62)
        Me.CheckBox_BHA_Ger_Kat.Name = "CheckBox_BHA_Ger_Kat"
        Me.CheckBox_BHA_Ger_Kat.Size = New System.Drawing.Size(88, 17)
        Me.CheckBox_BHA_Ger_Kat.TabIndex = 37
        Me.CheckBox_BHA_Ger_Kat.Text = "Bezeichnung"
        Me.CheckBox_BHA_Ger_Kat.UseVisualStyleBackColor = True
        '
        'CheckCheckBox_BHA_Ger_Firma
        '
        Me.CheckCheckBox_BHA_Ger_Firma.AutoSize = True
        Me.CheckCheckBox_BHA_Ger_Firma.Location = New System.Drawing.Point(156, 39)
        Me.CheckCheckBox_BHA_Ger_Firma.Name = "CheckCheckBox_BHA_Ger_Firma"
        Me.CheckCheckBox_BHA_Ger_Firma.Size = New System.Drawing.Size(51, 17)
        Me.CheckCheckBox_BHA_Ger_Firma.TabIndex = 36
        Me.CheckCheckBox_BHA_Ger_Firma.Text = "Firma"
        Me.CheckCheckBox_BHA_Ger_Firma.UseVisualStyleBackColor = True
        '
        'CheckBox_BHA_Pers_Zeit
        '
        Me.CheckBox_BHA_Pers_Zeit.AutoSize = True
        Me.CheckBox_BHA_Pers_Zeit.Location = New System.Drawing.Point(25, 108)
        Me.CheckBox_BHA_Pers_Zeit.Name = "CheckBox_BHA_Pers_Zeit"
        Me.CheckBox_BHA_Pers_Zeit.Size = New System.Drawing.Size(61, 17)
        Me.CheckBox_BHA_Pers_Zeit.TabIndex = 35
        Me.CheckBox_BHA_Pers_Zeit.Text = "Störzeit"
        Me.CheckBox_BHA_Pers_Zeit.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox_BHA_Pers_Zeit.UseVisualStyleBackColor = True
        '
        'CheckBox_BHA_Pers_Name
        '
        Me.CheckBox_BHA_Pers_Name.AutoSize = True
        Me.CheckBox_BHA_Pers_Name.Location = New System.Drawing.Point(25, 85)
        Me.CheckBox_BHA_Pers_Name.Name = "CheckBox_BHA_Pers_Name"
        Me.CheckBox_BHA_Pers_Name.Size = New System.Drawing.Size(54, 17)
        Me.CheckBox_BHA_Pers_Name.TabIndex = 34
        Me.CheckBox_BHA_Pers_Name.Text = "Name"
        Me.CheckBox_BHA_Pers_Name.UseVisualStyleBackColor = True
        '
        'CheckBox_BHA_Pers_Qual
        '
        Me.CheckBox_BHA_Pers_Qual.AutoSize = True
        Me.CheckBox_BHA_Pers_Qual.Location = New System.Drawing.Point(25, 62)
        Me.CheckBox_BHA_Pers_Qual.Name = "CheckBox_BHA_Pers_Qual"
        Me.CheckBox_BHA_Pers_Qual.Size = New System.Drawing.Size(84, 17)
        Me.CheckBox_BHA_Pers_Qual.TabIndex = 33
        Me.CheckBox_BHA_Pers_Qual.Text = "Qualifikation"
        Me.CheckBox_BHA_Pers_Qual.UseVisualStyleBackColor = True
        '
        'CheckBox_BHA_Pers_Firma
        '
        Me.CheckBox_BHA_Pers_Firma.AutoSize = True
        Me.CheckBox_BHA_Pers_Firma.Location = New System.Drawing.Point(25, 39)
        Me.CheckBox_BHA_Pers_Firma.Name = "CheckBox_BHA_Pers_Firma"
        Me.CheckBox_BHA_Pers_Firma.Size = New System.Drawing.Size(51, 17)
        Me.CheckBox_BHA_Pers_Firma.TabIndex = 32
        Me.CheckBox_BHA_Pers_Firma.Text = "Firma"
        Me.CheckBox_BHA_Pers_Firma.UseVisualStyleBackColor = True
        '
        'CheckBox_BHA_Ger
        '
        Me.CheckBox_BHA_Ger.AutoSize = True
        Me.CheckBox_BHA_Ger.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_BHA_Ger.Location = New System.Drawing.Point(138, 16)
        Me.CheckBox_BHA_Ger.Name = "CheckBox_BHA_Ger"
        Me.CheckBox_BHA_Ger.Size = New System.Drawing.Size(64, 17)
        Me.CheckBox_BHA_Ger.TabIndex = 31
        Me.CheckBox_BHA_Ger.Text = "Geräte"
        Me.CheckBox_BHA_Ger.UseVisualStyleBackColor = True
        '
        'CheckBox_BHA_Pers
        '
        Me.CheckBox_BHA_Pers.AutoSize = True
        Me.CheckBox_BHA_Pers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_BHA_Pers.Location = New System.Drawing.Point(8, 16)
        Me.CheckBox_BHA_Pers.Name = "CheckBox_BHA_Pers"
        Me.CheckBox_BHA_Pers.Size = New System.Drawing.Size(75, 17)
        Me.CheckBox_BHA_Pers.TabIndex = 30
        Me.CheckBox_BHA_Pers.Text = "Personal"
        Me.CheckBox_BHA_Pers.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.CheckBox_FotoDokuAttr)
        Me.TabPage3.Controls.Add(Me.CheckBox_FotoDokuText)
        Me.TabPage3.Controls.Add(Me.CheckBox_FotoDokuProps)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(416, 475)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Fotodokumentation"
        '
        'CheckBox_FotoDokuAttr
        '
        Me.CheckBox_FotoDokuAttr.AutoSize = True
        Me.CheckBox_FotoDokuAttr.Location = New System.Drawing.Point(8, 37)
        Me.CheckBox_FotoDokuAttr.Name = "CheckBox_FotoDokuAttr"
        Me.CheckBox_FotoDokuAttr.Size = New System.Drawing.Size(90, 17)
        Me.CheckBox_FotoDokuAttr.TabIndex = 51
        Me.CheckBox_FotoDokuAttr.Text = "Zuordnungen"
        Me.CheckBox_FotoDokuAttr.UseVisualStyleBackColor = True
        '
        'CheckBox_FotoDokuText
        '
        Me.CheckBox_FotoDokuText.AutoSize = True
        Me.CheckBox_FotoDokuText.Location = New System.Drawing.Point(8, 14)
        Me.CheckBox_FotoDokuText.Name = "CheckBox_FotoDokuText"
        Me.CheckBox_FotoDokuText.Size = New System.Drawing.Size(60, 17)
        Me.CheckBox_FotoDokuText.TabIndex = 50
        Me.CheckBox_FotoDokuText.Text = "Bildtext"
        Me.CheckBox_FotoDokuText.UseVisualStyleBackColor = True
        '
        'CheckBox_FotoDokuProps
        '
        Me.CheckBox_FotoDokuProps.AutoSize = True
        Me.CheckBox_FotoDokuProps.Location = New System.Drawing.Point(8, 61)
        Me.CheckBox_FotoDokuProps.Name = "CheckBox_FotoDokuProps"
        Me.CheckBox_FotoDokuProps.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox_FotoDokuProps.TabIndex = 49
        Me.CheckBox_FotoDokuProps.Text = "Bildeigenschaften"
        Me.CheckBox_FotoDokuProps.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.CheckBox_LstBAPPfad)
        Me.TabPage1.Controls.Add(Me.CheckBox_LstFirma)
        Me.TabPage1.Controls.Add(Me.TextBox_BTBStaticText)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.CheckBox_FotoAttr)
        Me.TabPage1.Controls.Add(Me.CheckBox_FotoTxt)
        Me.TabPage1.Controls.Add(Me.CheckBox_FotoProps)
        Me.TabPage1.Controls.Add(Me.CheckBox_Fotos)
        Me.TabPage1.Controls.Add(Me.CheckBox_LstBAP)
        Me.TabPage1.Controls.Add(Me.CheckBox_BHAUrsAusw)
        Me.TabPage1.Controls.Add(Me.CheckBox_BHABez)
        Me.TabPage1.Controls.Add(Me.CheckBox_BHARess)
        Me.TabPage1.Controls.Add(Me.TextBox_LstBezNachtrag)
        Me.TabPage1.Controls.Add(Me.TextBox_LstBezVertrag)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.CheckBox_Remarks)
        Me.TabPage1.Controls.Add(Me.CheckBox_BHA)
        Me.TabPage1.Controls.Add(Me.CheckBox_Bauleistung)
        Me.TabPage1.Controls.Add(Me.CheckBox_GerZeit)
        Me.TabPage1.Controls.Add(Me.CheckBox_GerName)
        Me.TabPage1.Controls.Add(Me.CheckBox_GerKat)
        Me.TabPage1.Controls.Add(Me.CheckBox_GerFirma)
        Me.TabPage1.Controls.Add(Me.CheckBox_PersZeit)
        Me.TabPage1.Controls.Add(Me.CheckBox_PersName)
        Me.TabPage1.Controls.Add(Me.CheckBox_PersKat)
        Me.TabPage1.Controls.Add(Me.CheckBox_PersFirma)
        Me.TabPage1.Controls.Add(Me.CheckBox_Gerate)
        Me.TabPage1.Controls.Add(Me.CheckBox_Personal)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(416, 475)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Bautagesbericht"
        '
        'CheckBox_LstFirma
        '
        Me.CheckBox_LstFirma.AutoSize = True
        Me.CheckBox_LstFirma.Location = New System.Drawing.Point(23, 219)
        Me.CheckBox_LstFirma.Name = "CheckBox_LstFirma"
        Me.CheckBox_LstFirma.Size = New System.Drawing.Size(51, 17)
        Me.CheckBox_LstFirma.TabIndex = 46
        Me.CheckBox_LstFirma.Text = "Firma"
        Me.CheckBox_LstFirma.UseVisualStyleBackColor = True
        '
        'TextBox_BTBStaticText
        '
        Me.TextBox_BTBStaticText.Location = New System.Drawing.Point(159, 424)
        Me.TextBox_BTBStaticText.Name = "TextBox_BTBStaticText"
        Me.TextBox_BTBStaticText.Size = New System.Drawing.Size(244, 20)
        Me.TextBox_BTBStaticText.TabIndex = 45
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 427)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 13)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "Fix-Text Ende Bautagesbericht"
        '
        'CheckBox_FotoAttr
        '
        Me.CheckBox_FotoAttr.AutoSize = True
        Me.CheckBox_FotoAttr.Location = New System.Drawing.Point(237, 344)
        Me.CheckBox_FotoAttr.Name = "CheckBox_FotoAttr"
        Me.CheckBox_FotoAttr.Size = New System.Drawing.Size(90, 17)
        Me.CheckBox_FotoAttr.TabIndex = 43
        Me.CheckBox_FotoAttr.Text = "Zuordnungen"
        Me.CheckBox_FotoAttr.UseVisualStyleBackColor = True
        '
        'CheckBox_FotoTxt
        '
        Me.CheckBox_FotoTxt.AutoSize = True
        Me.CheckBox_FotoTxt.Location = New System.Drawing.Point(237, 321)
        Me.CheckBox_FotoTxt.Name = "CheckBox_FotoTxt"
        Me.CheckBox_FotoTxt.Size = New System.Drawing.Size(60, 17)
        Me.CheckBox_FotoTxt.TabIndex = 42
        Me.CheckBox_FotoTxt.Text = "Bildtext"
        Me.CheckBox_FotoTxt.UseVisualStyleBackColor = True
        '
        'CheckBox_FotoProps
        '
        Me.CheckBox_FotoProps.AutoSize = True
        Me.CheckBox_FotoProps.Location = New System.Drawing.Point(237, 368)
        Me.CheckBox_FotoProps.Name = "CheckBox_FotoProps"
        Me.CheckBox_FotoProps.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox_FotoProps.TabIndex = 41
        Me.CheckBox_FotoProps.Text = "Bildeigenschaften"
        Me.CheckBox_FotoProps.UseVisualStyleBackColor = True
        '
        'CheckBox_Fotos
        '
        Me.CheckBox_Fotos.AutoSize = True
        Me.CheckBox_Fotos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Fotos.Location = New System.Drawing.Point(219, 298)
        Me.CheckBox_Fotos.Name = "CheckBox_Fotos"
        Me.CheckBox_Fotos.Size = New System.Drawing.Size(57, 17)
        Me.CheckBox_Fotos.TabIndex = 40
        Me.CheckBox_Fotos.Text = "Fotos"
        Me.CheckBox_Fotos.UseVisualStyleBackColor = True
        '
        'CheckBox_LstBAP
        '
        Me.CheckBox_LstBAP.AutoSize = True
        Me.CheckBox_LstBAP.Location = New System.Drawing.Point(23, 242)
        Me.CheckBox_LstBAP.Name = "CheckBox_LstBAP"
        Me.CheckBox_LstBAP.Size = New System.Drawing.Size(239, 17)
        Me.CheckBox_LstBAP.TabIndex = 39
        Me.CheckBox_LstBAP.Text = "Leistungen gruppiert nach Bauablaufvorgang"
        Me.CheckBox_LstBAP.UseVisualStyleBackColor = True
        '
        'CheckBox_BHAUrsAusw
        '
        Me.CheckBox_BHAUrsAusw.AutoSize = True
        Me.CheckBox_BHAUrsAusw.Location = New System.Drawing.Point(23, 344)
        Me.CheckBox_BHAUrsAusw.Name = "CheckBox_BHAUrsAusw"
        Me.CheckBox_BHAUrsAusw.Size = New System.Drawing.Size(151, 17)
        Me.CheckBox_BHAUrsAusw.TabIndex = 38
        Me.CheckBox_BHAUrsAusw.Text = "Ursachen && Auswirkungen"
        Me.CheckBox_BHAUrsAusw.UseVisualStyleBackColor = True
        '
        'CheckBox_BHABez
        '
        Me.CheckBox_BHABez.AutoSize = True
        Me.CheckBox_BHABez.Location = New System.Drawing.Point(23, 321)
        Me.CheckBox_BHABez.Name = "CheckBox_BHABez"
        Me.CheckBox_BHABez.Size = New System.Drawing.Size(108, 17)
        Me.CheckBox_BHABez.TabIndex = 37
        Me.CheckBox_BHABez.Text = "Kurzbezeichnung"
        Me.CheckBox_BHABez.UseVisualStyleBackColor = True
        '
        'CheckBox_BHARess
        '
        Me.CheckBox_BHARess.AutoSize = True
        Me.CheckBox_BHARess.Location = New System.Drawing.Point(23, 368)
        Me.CheckBox_BHARess.Name = "CheckBox_BHARess"
        Me.CheckBox_BHARess.Size = New System.Drawing.Size(141, 17)
        Me.CheckBox_BHARess.TabIndex = 36
        Me.CheckBox_BHARess.Text = "Zugeornete Ressourcen"
        Me.CheckBox_BHARess.UseVisualStyleBackColor = True
        '
        'TextBox_LstBezNachtrag
        '
        Me.TextBox_LstBezNachtrag.Location = New System.Drawing.Point(159, 193)
        Me.TextBox_LstBezNachtrag.Name = "TextBox_LstBezNachtrag"
        Me.TextBox_LstBezNachtrag.Size = New System.Drawing.Size(244, 20)
        Me.TextBox_LstBezNachtrag.TabIndex = 35
        '
        'TextBox_LstBezVertrag
        '
        Me.TextBox_LstBezVertrag.Location = New System.Drawing.Point(159, 164)
        Me.TextBox_LstBezVertrag.Name = "TextBox_LstBezVertrag"
        Me.TextBox_LstBezVertrag.Size = New System.Drawing.Size(244, 20)
        Me.TextBox_LstBezVertrag.TabIndex = 34
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 193)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 13)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Bez. f. Nachtragsleistungen"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 167)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 13)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Bez. f. Vertragsleistungen"
        '
        'CheckBox_Remarks
        '
        Me.CheckBox_Remarks.AutoSize = True
        Me.CheckBox_Remarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Remarks.Location = New System.Drawing.Point(6, 391)
        Me.CheckBox_Remarks.Name = "CheckBox_Remarks"
        Me.CheckBox_Remarks.Size = New System.Drawing.Size(126, 17)
        Me.CheckBox_Remarks.TabIndex = 31
        Me.CheckBox_Remarks.Text = "Sonstige Einträge"
        Me.CheckBox_Remarks.UseVisualStyleBackColor = True
        '
        'CheckBox_BHA
        '
        Me.CheckBox_BHA.AutoSize = True
        Me.CheckBox_BHA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_BHA.Location = New System.Drawing.Point(6, 298)
        Me.CheckBox_BHA.Name = "CheckBox_BHA"
        Me.CheckBox_BHA.Size = New System.Drawing.Size(184, 17)
        Me.CheckBox_BHA.TabIndex = 30
        Me.CheckBox_BHA.Text = "Behinderungen && Störungen"
        Me.CheckBox_BHA.UseVisualStyleBackColor = True
        '
        'CheckBox_Bauleistung
        '
        Me.CheckBox_Bauleistung.AutoSize = True
        Me.CheckBox_Bauleistung.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Bauleistung.Location = New System.Drawing.Point(6, 147)
        Me.CheckBox_Bauleistung.Name = "CheckBox_Bauleistung"
        Me.CheckBox_Bauleistung.Size = New System.Drawing.Size(106, 17)
        Me.CheckBox_Bauleistung.TabIndex = 21
        Me.CheckBox_Bauleistung.Text = "Bauleistungen"
        Me.CheckBox_Bauleistung.UseVisualStyleBackColor = True
        '
        'CheckBox_GerZeit
        '
        Me.CheckBox_GerZeit.AutoSize = True
        Me.CheckBox_GerZeit.Location = New System.Drawing.Point(237, 107)
        Me.CheckBox_GerZeit.Name = "CheckBox_GerZeit"
        Me.CheckBox_GerZeit.Size = New System.Drawing.Size(76, 17)
        Me.CheckBox_GerZeit.TabIndex = 29
        Me.CheckBox_GerZeit.Text = "Einsatzzeit"
        Me.CheckBox_GerZeit.UseVisualStyleBackColor = True
        '
        'CheckBox_GerName
        '
        Me.CheckBox_GerName.AutoSize = True
        Me.CheckBox_GerName.Location = New System.Drawing.Point(237, 84)
        Me.CheckBox_GerName.Name = "CheckBox_GerName"
        Me.CheckBox_GerName.Size = New System.Drawing.Size(44, 17)
        Me.CheckBox_GerName.TabIndex = 28
        Me.CheckBox_GerName.Text = "Typ"
        Me.CheckBox_GerName.UseVisualStyleBackColor = True
        '
        'CheckBox_GerKat
        '
        Me.CheckBox_GerKat.AutoSize = True
        Me.CheckBox_GerKat.Location = New System.Drawing.Point(237, 61)
        Me.CheckBox_GerKat.Name = "CheckBox_GerKat"
        Me.CheckBox_GerKat.Size = New System.Drawing.Size(88, 17)
        Me.CheckBox_GerKat.TabIndex = 27
        Me.CheckBox_GerKat.Text = "Bezeichnung"
        Me.CheckBox_GerKat.UseVisualStyleBackColor = True
        '
        'CheckBox_GerFirma
        '
        Me.CheckBox_GerFirma.AutoSize = True
        Me.CheckBox_GerFirma.Location = New System.Drawing.Point(237, 38)
        Me.CheckBox_GerFirma.Name = "CheckBox_GerFirma"
        Me.CheckBox_GerFirma.Size = New System.Drawing.Size(51, 17)
        Me.CheckBox_GerFirma.TabIndex = 26
        Me.CheckBox_GerFirma.Text = "Firma"
        Me.CheckBox_GerFirma.UseVisualStyleBackColor = True
        '
        'CheckBox_PersZeit
        '
        Me.CheckBox_PersZeit.AutoSize = True
        Me.CheckBox_PersZeit.Location = New System.Drawing.Point(23, 107)
        Me.CheckBox_PersZeit.Name = "CheckBox_PersZeit"
        Me.CheckBox_PersZeit.Size = New System.Drawing.Size(76, 17)
        Me.CheckBox_PersZeit.TabIndex = 25
        Me.CheckBox_PersZeit.Text = "Einsatzzeit"
        Me.CheckBox_PersZeit.UseVisualStyleBackColor = True
        '
        'CheckBox_PersName
        '
        Me.CheckBox_PersName.AutoSize = True
        Me.CheckBox_PersName.Location = New System.Drawing.Point(23, 84)
        Me.CheckBox_PersName.Name = "CheckBox_PersName"
        Me.CheckBox_PersName.Size = New System.Drawing.Size(54, 17)
        Me.CheckBox_PersName.TabIndex = 24
        Me.CheckBox_PersName.Text = "Name"
        Me.CheckBox_PersName.UseVisualStyleBackColor = True
        '
        'CheckBox_PersKat
        '
        Me.CheckBox_PersKat.AutoSize = True
        Me.CheckBox_PersKat.Location = New System.Drawing.Point(23, 61)
        Me.CheckBox_PersKat.Name = "CheckBox_PersKat"
        Me.CheckBox_PersKat.Size = New System.Drawing.Size(84, 17)
        Me.CheckBox_PersKat.TabIndex = 23
        Me.CheckBox_PersKat.Text = "Qualifikation"
        Me.CheckBox_PersKat.UseVisualStyleBackColor = True
        '
        'CheckBox_PersFirma
        '
        Me.CheckBox_PersFirma.AutoSize = True
        Me.CheckBox_PersFirma.Location = New System.Drawing.Point(23, 38)
        Me.CheckBox_PersFirma.Name = "CheckBox_PersFirma"
        Me.CheckBox_PersFirma.Size = New System.Drawing.Size(51, 17)
        Me.CheckBox_PersFirma.TabIndex = 22
        Me.CheckBox_PersFirma.Text = "Firma"
        Me.CheckBox_PersFirma.UseVisualStyleBackColor = True
        '
        'CheckBox_Gerate
        '
        Me.CheckBox_Gerate.AutoSize = True
        Me.CheckBox_Gerate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Gerate.Location = New System.Drawing.Point(219, 15)
        Me.CheckBox_Gerate.Name = "CheckBox_Gerate"
        Me.CheckBox_Gerate.Size = New System.Drawing.Size(64, 17)
        Me.CheckBox_Gerate.TabIndex = 20
        Me.CheckBox_Gerate.Text = "Geräte"
        Me.CheckBox_Gerate.UseVisualStyleBackColor = True
        '
        'CheckBox_Personal
        '
        Me.CheckBox_Personal.AutoSize = True
        Me.CheckBox_Personal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Personal.Location = New System.Drawing.Point(6, 15)
        Me.CheckBox_Personal.Name = "CheckBox_Personal"
        Me.CheckBox_Personal.Size = New System.Drawing.Size(75, 17)
        Me.CheckBox_Personal.TabIndex = 19
        Me.CheckBox_Personal.Text = "Personal"
        Me.CheckBox_Personal.UseVisualStyleBackColor = True
        '
        'Panel_Menu
        '
        Me.Panel_Menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel_Menu.Controls.Add(Me.Button1)
        Me.Panel_Menu.Controls.Add(Me.Panel7)
        Me.Panel_Menu.Controls.Add(Me.Button_Apply)
        Me.Panel_Menu.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Menu.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Menu.Name = "Panel_Menu"
        Me.Panel_Menu.Size = New System.Drawing.Size(424, 74)
        Me.Panel_Menu.TabIndex = 42
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = My.Resources.Resources.box_arrow_right_big
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.Location = New System.Drawing.Point(339, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 74)
        Me.Button1.TabIndex = 32
        Me.Button1.Text = "Schließen"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button1.UseVisualStyleBackColor = False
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
        'GroupBox_DirPDF
        '
        Me.GroupBox_DirPDF.Controls.Add(Me.Label_Dir)
        Me.GroupBox_DirPDF.Controls.Add(Me.Button_SelectTrgDir)
        Me.GroupBox_DirPDF.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox_DirPDF.Location = New System.Drawing.Point(0, 74)
        Me.GroupBox_DirPDF.Name = "GroupBox_DirPDF"
        Me.GroupBox_DirPDF.Size = New System.Drawing.Size(424, 45)
        Me.GroupBox_DirPDF.TabIndex = 43
        Me.GroupBox_DirPDF.TabStop = False
        Me.GroupBox_DirPDF.Text = "Ausgabeverzeichnis PDF"
        '
        'Label_Dir
        '
        Me.Label_Dir.BackColor = System.Drawing.Color.White
        Me.Label_Dir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Dir.Location = New System.Drawing.Point(27, 16)
        Me.Label_Dir.Name = "Label_Dir"
        Me.Label_Dir.Size = New System.Drawing.Size(394, 26)
        Me.Label_Dir.TabIndex = 80
        Me.Label_Dir.Text = "---"
        Me.Label_Dir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_SelectTrgDir
        '
        Me.Button_SelectTrgDir.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_SelectTrgDir.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_SelectTrgDir.Image = My.Resources.Resources.device_hdd
        Me.Button_SelectTrgDir.Location = New System.Drawing.Point(3, 16)
        Me.Button_SelectTrgDir.Name = "Button_SelectTrgDir"
        Me.Button_SelectTrgDir.Size = New System.Drawing.Size(24, 26)
        Me.Button_SelectTrgDir.TabIndex = 79
        Me.Button_SelectTrgDir.UseVisualStyleBackColor = False
        '
        'FolderBrowserDialog_Druck
        '
        '
        'CheckBox_LstBAPPfad
        '
        Me.CheckBox_LstBAPPfad.AutoSize = True
        Me.CheckBox_LstBAPPfad.Location = New System.Drawing.Point(42, 259)
        Me.CheckBox_LstBAPPfad.Name = "CheckBox_LstBAPPfad"
        Me.CheckBox_LstBAPPfad.Size = New System.Drawing.Size(155, 17)
        Me.CheckBox_LstBAPPfad.TabIndex = 47
        Me.CheckBox_LstBAPPfad.Text = "Vollständiger Vorgangspfad"
        Me.CheckBox_LstBAPPfad.UseVisualStyleBackColor = True
        '
        'dlg_OptionsPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(424, 620)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox_DirPDF)
        Me.Controls.Add(Me.Panel_Menu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_OptionsPrint"
        Me.Text = "Einstellungen Drucken"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel_Menu.ResumeLayout(False)
        Me.GroupBox_DirPDF.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents CheckBox_BHAUrsAusw As CheckBox
    Friend WithEvents CheckBox_BHABez As CheckBox
    Friend WithEvents CheckBox_BHARess As CheckBox
    Friend WithEvents TextBox_LstBezNachtrag As TextBox
    Friend WithEvents TextBox_LstBezVertrag As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents CheckBox_Remarks As CheckBox
    Friend WithEvents CheckBox_BHA As CheckBox
    Friend WithEvents CheckBox_Bauleistung As CheckBox
    Friend WithEvents CheckBox_GerZeit As CheckBox
    Friend WithEvents CheckBox_GerName As CheckBox
    Friend WithEvents CheckBox_GerKat As CheckBox
    Friend WithEvents CheckBox_GerFirma As CheckBox
    Friend WithEvents CheckBox_PersZeit As CheckBox
    Friend WithEvents CheckBox_PersName As CheckBox
    Friend WithEvents CheckBox_PersKat As CheckBox
    Friend WithEvents CheckBox_PersFirma As CheckBox
    Friend WithEvents CheckBox_Gerate As CheckBox
    Friend WithEvents CheckBox_Personal As CheckBox
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents CheckBox_LstBAP As CheckBox
    Friend WithEvents CheckBox_Fotos As CheckBox
    Friend WithEvents CheckBox_FotoAttr As CheckBox
    Friend WithEvents CheckBox_FotoTxt As CheckBox
    Friend WithEvents CheckBox_FotoProps As CheckBox
    Friend WithEvents CheckBox_BHA_Ger_Zeit As CheckBox
    Friend WithEvents CheckBox_BHA_Ger_Typ As CheckBox
    Friend WithEvents CheckBox_BHA_Ger_Kat As CheckBox
    Friend WithEvents CheckCheckBox_BHA_Ger_Firma As CheckBox
    Friend WithEvents CheckBox_BHA_Pers_Zeit As CheckBox
    Friend WithEvents CheckBox_BHA_Pers_Name As CheckBox
    Friend WithEvents CheckBox_BHA_Pers_Qual As CheckBox
    Friend WithEvents CheckBox_BHA_Pers_Firma As CheckBox
    Friend WithEvents CheckBox_BHA_Ger As CheckBox
    Friend WithEvents CheckBox_BHA_Pers As CheckBox
    Friend WithEvents CheckBox_BHA_FotosAttr As CheckBox
    Friend WithEvents CheckBox_BHA_FotosTxt As CheckBox
    Friend WithEvents CheckBox_BHA_FotosProp As CheckBox
    Friend WithEvents CheckBox_BHA_Fotos As CheckBox
    Friend WithEvents CheckBox_BHA_Lst As CheckBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents CheckBox_FotoDokuAttr As CheckBox
    Friend WithEvents CheckBox_FotoDokuText As CheckBox
    Friend WithEvents CheckBox_FotoDokuProps As CheckBox
    Friend WithEvents Panel_Menu As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Button_Apply As Button
    Friend WithEvents TextBox_BTBStaticText As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents CheckBox_LstFirma As CheckBox
    Friend WithEvents GroupBox_DirPDF As GroupBox
    Friend WithEvents Button_SelectTrgDir As Button
    Friend WithEvents Label_Dir As Label
    Friend WithEvents FolderBrowserDialog_Druck As FolderBrowserDialog
    Friend WithEvents CheckBox_LstBAPPfad As CheckBox
End Class
