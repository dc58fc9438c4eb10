<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlg_AuswBauleistungFilter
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
        Me.Panel_Menu = New System.Windows.Forms.Panel()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Button_Apply = New System.Windows.Forms.Button()
        Me.GroupBox_Filter = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Sort = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker_bis = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_von = New System.Windows.Forms.DateTimePicker()
        Me.CheckBox_Datum = New System.Windows.Forms.CheckBox()
        Me.GroupBox_Art = New System.Windows.Forms.GroupBox()
        Me.CheckBox_LstOhne = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Mangel = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Regie = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Nachtrag = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Vertrag = New System.Windows.Forms.CheckBox()
        Me.GroupBox_Text = New System.Windows.Forms.GroupBox()
        Me.TextBox_FilterText = New System.Windows.Forms.TextBox()
        Me.CheckBox_LowerUpperCase = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Text = New System.Windows.Forms.CheckBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.RadioButton_TextModeAnd = New System.Windows.Forms.RadioButton()
        Me.RadioButton_TextModeOr = New System.Windows.Forms.RadioButton()
        Me.GroupBox_Firma = New System.Windows.Forms.GroupBox()
        Me.TreeView_Firma = New System.Windows.Forms.TreeView()
        Me.CheckBox_FirmaOhne = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_FirmaCheckAll = New System.Windows.Forms.Button()
        Me.Button_FirmaUncheckAll = New System.Windows.Forms.Button()
        Me.GroupBox_TreeViewBAP = New System.Windows.Forms.GroupBox()
        Me.TreeView_BAP = New System.Windows.Forms.TreeView()
        Me.CheckBox_BAPOhne = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_BAPCheckAll = New System.Windows.Forms.Button()
        Me.Button_BAPExpandAll = New System.Windows.Forms.Button()
        Me.Button_BAPCollapsAll = New System.Windows.Forms.Button()
        Me.Button_BAPUncheckAll = New System.Windows.Forms.Button()
        Me.GroupBox_BHA = New System.Windows.Forms.GroupBox()
        Me.TreeView_BHA = New System.Windows.Forms.TreeView()
        Me.CheckBox_BHAOhne = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button_BBCheckAll = New System.Windows.Forms.Button()
        Me.Button_BBUncheckAll = New System.Windows.Forms.Button()
        Me.Panel_Menu.SuspendLayout()
        Me.GroupBox_Filter.SuspendLayout()
        Me.GroupBox_Art.SuspendLayout()
        Me.GroupBox_Text.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox_Firma.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox_TreeViewBAP.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox_BHA.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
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
        Me.Panel_Menu.Size = New System.Drawing.Size(1000, 74)
        Me.Panel_Menu.TabIndex = 42
        '
        'Button_Close
        '
        Me.Button_Close.BackColor = System.Drawing.Color.White
        Me.Button_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Close.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button_Close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Close.Image = My.Resources.Resources.box_arrow_right_big
        Me.Button_Close.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Close.Location = New System.Drawing.Point(915, 0)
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
        Me.Button_Apply.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_Apply.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Apply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Apply.Image = My.Resources.Resources.check_circle_big
        Me.Button_Apply.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Apply.Location = New System.Drawing.Point(0, 0)
        Me.Button_Apply.Name = "Button_Apply"
        Me.Button_Apply.Size = New System.Drawing.Size(85, 74)
        Me.Button_Apply.TabIndex = 34
        Me.Button_Apply.Text = "Übernehmen"
        Me.Button_Apply.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Apply.UseVisualStyleBackColor = False
        '
        'GroupBox_Filter
        '
        Me.GroupBox_Filter.BackColor = System.Drawing.Color.White
        Me.GroupBox_Filter.Controls.Add(Me.CheckBox_Sort)
        Me.GroupBox_Filter.Controls.Add(Me.DateTimePicker_bis)
        Me.GroupBox_Filter.Controls.Add(Me.DateTimePicker_von)
        Me.GroupBox_Filter.Controls.Add(Me.CheckBox_Datum)
        Me.GroupBox_Filter.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox_Filter.Location = New System.Drawing.Point(0, 74)
        Me.GroupBox_Filter.Name = "GroupBox_Filter"
        Me.GroupBox_Filter.Size = New System.Drawing.Size(1000, 52)
        Me.GroupBox_Filter.TabIndex = 21
        Me.GroupBox_Filter.TabStop = False
        Me.GroupBox_Filter.Text = " Zeitraum"
        '
        'CheckBox_Sort
        '
        Me.CheckBox_Sort.Image = My.Resources.Resources.sort_down
        Me.CheckBox_Sort.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_Sort.Location = New System.Drawing.Point(380, 16)
        Me.CheckBox_Sort.Name = "CheckBox_Sort"
        Me.CheckBox_Sort.Size = New System.Drawing.Size(180, 33)
        Me.CheckBox_Sort.TabIndex = 78
        Me.CheckBox_Sort.Text = "Sortierung verwenden"
        Me.CheckBox_Sort.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_Sort.UseVisualStyleBackColor = True
        '
        'DateTimePicker_bis
        '
        Me.DateTimePicker_bis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_bis.Location = New System.Drawing.Point(248, 19)
        Me.DateTimePicker_bis.Name = "DateTimePicker_bis"
        Me.DateTimePicker_bis.Size = New System.Drawing.Size(91, 20)
        Me.DateTimePicker_bis.TabIndex = 76
        '
        'DateTimePicker_von
        '
        Me.DateTimePicker_von.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_von.Location = New System.Drawing.Point(151, 19)
        Me.DateTimePicker_von.Name = "DateTimePicker_von"
        Me.DateTimePicker_von.Size = New System.Drawing.Size(91, 20)
        Me.DateTimePicker_von.TabIndex = 75
        '
        'CheckBox_Datum
        '
        Me.CheckBox_Datum.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckBox_Datum.Image = My.Resources.Resources.calendar_x
        Me.CheckBox_Datum.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_Datum.Location = New System.Drawing.Point(3, 16)
        Me.CheckBox_Datum.Name = "CheckBox_Datum"
        Me.CheckBox_Datum.Size = New System.Drawing.Size(142, 33)
        Me.CheckBox_Datum.TabIndex = 77
        Me.CheckBox_Datum.Text = "Zeitraum verwenden"
        Me.CheckBox_Datum.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_Datum.UseVisualStyleBackColor = True
        '
        'GroupBox_Art
        '
        Me.GroupBox_Art.BackColor = System.Drawing.Color.White
        Me.GroupBox_Art.Controls.Add(Me.CheckBox_LstOhne)
        Me.GroupBox_Art.Controls.Add(Me.CheckBox_Mangel)
        Me.GroupBox_Art.Controls.Add(Me.CheckBox_Regie)
        Me.GroupBox_Art.Controls.Add(Me.CheckBox_Nachtrag)
        Me.GroupBox_Art.Controls.Add(Me.CheckBox_Vertrag)
        Me.GroupBox_Art.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox_Art.Location = New System.Drawing.Point(0, 126)
        Me.GroupBox_Art.Name = "GroupBox_Art"
        Me.GroupBox_Art.Size = New System.Drawing.Size(1000, 45)
        Me.GroupBox_Art.TabIndex = 22
        Me.GroupBox_Art.TabStop = False
        Me.GroupBox_Art.Text = " Art der Leistung"
        '
        'CheckBox_LstOhne
        '
        Me.CheckBox_LstOhne.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckBox_LstOhne.Location = New System.Drawing.Point(403, 16)
        Me.CheckBox_LstOhne.Name = "CheckBox_LstOhne"
        Me.CheckBox_LstOhne.Size = New System.Drawing.Size(100, 26)
        Me.CheckBox_LstOhne.TabIndex = 4
        Me.CheckBox_LstOhne.Text = "ohne Art"
        Me.CheckBox_LstOhne.UseVisualStyleBackColor = True
        '
        'CheckBox_Mangel
        '
        Me.CheckBox_Mangel.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckBox_Mangel.Location = New System.Drawing.Point(303, 16)
        Me.CheckBox_Mangel.Name = "CheckBox_Mangel"
        Me.CheckBox_Mangel.Size = New System.Drawing.Size(100, 26)
        Me.CheckBox_Mangel.TabIndex = 3
        Me.CheckBox_Mangel.Text = "Mangel"
        Me.CheckBox_Mangel.UseVisualStyleBackColor = True
        '
        'CheckBox_Regie
        '
        Me.CheckBox_Regie.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckBox_Regie.Location = New System.Drawing.Point(203, 16)
        Me.CheckBox_Regie.Name = "CheckBox_Regie"
        Me.CheckBox_Regie.Size = New System.Drawing.Size(100, 26)
        Me.CheckBox_Regie.TabIndex = 2
        Me.CheckBox_Regie.Text = "Regie"
        Me.CheckBox_Regie.UseVisualStyleBackColor = True
        '
        'CheckBox_Nachtrag
        '
        Me.CheckBox_Nachtrag.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckBox_Nachtrag.Location = New System.Drawing.Point(103, 16)
        Me.CheckBox_Nachtrag.Name = "CheckBox_Nachtrag"
        Me.CheckBox_Nachtrag.Size = New System.Drawing.Size(100, 26)
        Me.CheckBox_Nachtrag.TabIndex = 1
        Me.CheckBox_Nachtrag.Text = "Nachtrag"
        Me.CheckBox_Nachtrag.UseVisualStyleBackColor = True
        '
        'CheckBox_Vertrag
        '
        Me.CheckBox_Vertrag.Dock = System.Windows.Forms.DockStyle.Left
        Me.CheckBox_Vertrag.Location = New System.Drawing.Point(3, 16)
        Me.CheckBox_Vertrag.Name = "CheckBox_Vertrag"
        Me.CheckBox_Vertrag.Size = New System.Drawing.Size(100, 26)
        Me.CheckBox_Vertrag.TabIndex = 0
        Me.CheckBox_Vertrag.Text = "Vertrag"
        Me.CheckBox_Vertrag.UseVisualStyleBackColor = True
        '
        'GroupBox_Text
        '
        Me.GroupBox_Text.BackColor = System.Drawing.Color.White
        Me.GroupBox_Text.Controls.Add(Me.TextBox_FilterText)
        Me.GroupBox_Text.Controls.Add(Me.CheckBox_LowerUpperCase)
        Me.GroupBox_Text.Controls.Add(Me.CheckBox_Text)
        Me.GroupBox_Text.Controls.Add(Me.Panel5)
        Me.GroupBox_Text.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox_Text.Location = New System.Drawing.Point(770, 171)
        Me.GroupBox_Text.Name = "GroupBox_Text"
        Me.GroupBox_Text.Size = New System.Drawing.Size(230, 429)
        Me.GroupBox_Text.TabIndex = 27
        Me.GroupBox_Text.TabStop = False
        Me.GroupBox_Text.Text = "Schlagwörter"
        '
        'TextBox_FilterText
        '
        Me.TextBox_FilterText.BackColor = System.Drawing.Color.White
        Me.TextBox_FilterText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_FilterText.Location = New System.Drawing.Point(3, 16)
        Me.TextBox_FilterText.Multiline = True
        Me.TextBox_FilterText.Name = "TextBox_FilterText"
        Me.TextBox_FilterText.Size = New System.Drawing.Size(224, 319)
        Me.TextBox_FilterText.TabIndex = 0
        '
        'CheckBox_LowerUpperCase
        '
        Me.CheckBox_LowerUpperCase.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CheckBox_LowerUpperCase.Location = New System.Drawing.Point(3, 335)
        Me.CheckBox_LowerUpperCase.Name = "CheckBox_LowerUpperCase"
        Me.CheckBox_LowerUpperCase.Size = New System.Drawing.Size(224, 29)
        Me.CheckBox_LowerUpperCase.TabIndex = 80
        Me.CheckBox_LowerUpperCase.Text = "Groß-/Kleinschreibung beachten"
        Me.CheckBox_LowerUpperCase.UseVisualStyleBackColor = True
        '
        'CheckBox_Text
        '
        Me.CheckBox_Text.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CheckBox_Text.Image = My.Resources.Resources.chat_square_text
        Me.CheckBox_Text.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_Text.Location = New System.Drawing.Point(3, 364)
        Me.CheckBox_Text.Name = "CheckBox_Text"
        Me.CheckBox_Text.Size = New System.Drawing.Size(224, 29)
        Me.CheckBox_Text.TabIndex = 79
        Me.CheckBox_Text.Text = "Schlagwörter verwenden"
        Me.CheckBox_Text.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_Text.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.RadioButton_TextModeAnd)
        Me.Panel5.Controls.Add(Me.RadioButton_TextModeOr)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(3, 393)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(224, 33)
        Me.Panel5.TabIndex = 4
        '
        'RadioButton_TextModeAnd
        '
        Me.RadioButton_TextModeAnd.AutoSize = True
        Me.RadioButton_TextModeAnd.Location = New System.Drawing.Point(122, 9)
        Me.RadioButton_TextModeAnd.Name = "RadioButton_TextModeAnd"
        Me.RadioButton_TextModeAnd.Size = New System.Drawing.Size(74, 17)
        Me.RadioButton_TextModeAnd.TabIndex = 1
        Me.RadioButton_TextModeAnd.Text = "Alle Worte"
        '
        'RadioButton_TextModeOr
        '
        Me.RadioButton_TextModeOr.AutoSize = True
        Me.RadioButton_TextModeOr.Checked = True
        Me.RadioButton_TextModeOr.Location = New System.Drawing.Point(6, 9)
        Me.RadioButton_TextModeOr.Name = "RadioButton_TextModeOr"
        Me.RadioButton_TextModeOr.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton_TextModeOr.TabIndex = 0
        Me.RadioButton_TextModeOr.TabStop = True
        Me.RadioButton_TextModeOr.Text = "Ein Wort"
        '
        'GroupBox_Firma
        '
        Me.GroupBox_Firma.Controls.Add(Me.TreeView_Firma)
        Me.GroupBox_Firma.Controls.Add(Me.CheckBox_FirmaOhne)
        Me.GroupBox_Firma.Controls.Add(Me.Panel1)
        Me.GroupBox_Firma.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox_Firma.Location = New System.Drawing.Point(0, 171)
        Me.GroupBox_Firma.Name = "GroupBox_Firma"
        Me.GroupBox_Firma.Size = New System.Drawing.Size(220, 429)
        Me.GroupBox_Firma.TabIndex = 23
        Me.GroupBox_Firma.TabStop = False
        Me.GroupBox_Firma.Text = "Firmen"
        '
        'TreeView_Firma
        '
        Me.TreeView_Firma.CheckBoxes = True
        Me.TreeView_Firma.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_Firma.Location = New System.Drawing.Point(31, 16)
        Me.TreeView_Firma.Name = "TreeView_Firma"
        Me.TreeView_Firma.Size = New System.Drawing.Size(186, 381)
        Me.TreeView_Firma.TabIndex = 0
        '
        'CheckBox_FirmaOhne
        '
        Me.CheckBox_FirmaOhne.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CheckBox_FirmaOhne.Location = New System.Drawing.Point(31, 397)
        Me.CheckBox_FirmaOhne.Name = "CheckBox_FirmaOhne"
        Me.CheckBox_FirmaOhne.Size = New System.Drawing.Size(186, 29)
        Me.CheckBox_FirmaOhne.TabIndex = 1
        Me.CheckBox_FirmaOhne.Text = "ohne Firma"
        Me.CheckBox_FirmaOhne.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button_FirmaCheckAll)
        Me.Panel1.Controls.Add(Me.Button_FirmaUncheckAll)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(28, 410)
        Me.Panel1.TabIndex = 3
        '
        'Button_FirmaCheckAll
        '
        Me.Button_FirmaCheckAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_FirmaCheckAll.Image = My.Resources.Resources.check_square
        Me.Button_FirmaCheckAll.Location = New System.Drawing.Point(1, 6)
        Me.Button_FirmaCheckAll.Name = "Button_FirmaCheckAll"
        Me.Button_FirmaCheckAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_FirmaCheckAll.TabIndex = 77
        Me.Button_FirmaCheckAll.UseVisualStyleBackColor = False
        '
        'Button_FirmaUncheckAll
        '
        Me.Button_FirmaUncheckAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_FirmaUncheckAll.Image = My.Resources.Resources.square
        Me.Button_FirmaUncheckAll.Location = New System.Drawing.Point(1, 36)
        Me.Button_FirmaUncheckAll.Name = "Button_FirmaUncheckAll"
        Me.Button_FirmaUncheckAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_FirmaUncheckAll.TabIndex = 74
        Me.Button_FirmaUncheckAll.UseVisualStyleBackColor = False
        '
        'GroupBox_TreeViewBAP
        '
        Me.GroupBox_TreeViewBAP.Controls.Add(Me.TreeView_BAP)
        Me.GroupBox_TreeViewBAP.Controls.Add(Me.CheckBox_BAPOhne)
        Me.GroupBox_TreeViewBAP.Controls.Add(Me.Panel2)
        Me.GroupBox_TreeViewBAP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_TreeViewBAP.Location = New System.Drawing.Point(220, 171)
        Me.GroupBox_TreeViewBAP.Name = "GroupBox_TreeViewBAP"
        Me.GroupBox_TreeViewBAP.Size = New System.Drawing.Size(330, 429)
        Me.GroupBox_TreeViewBAP.TabIndex = 24
        Me.GroupBox_TreeViewBAP.TabStop = False
        Me.GroupBox_TreeViewBAP.Text = "Bauablaufplan"
        '
        'TreeView_BAP
        '
        Me.TreeView_BAP.CheckBoxes = True
        Me.TreeView_BAP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_BAP.Location = New System.Drawing.Point(31, 16)
        Me.TreeView_BAP.Name = "TreeView_BAP"
        Me.TreeView_BAP.Size = New System.Drawing.Size(296, 381)
        Me.TreeView_BAP.TabIndex = 0
        '
        'CheckBox_BAPOhne
        '
        Me.CheckBox_BAPOhne.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CheckBox_BAPOhne.Location = New System.Drawing.Point(31, 397)
        Me.CheckBox_BAPOhne.Name = "CheckBox_BAPOhne"
        Me.CheckBox_BAPOhne.Size = New System.Drawing.Size(296, 29)
        Me.CheckBox_BAPOhne.TabIndex = 1
        Me.CheckBox_BAPOhne.Text = "nur ohne Vorgang"
        Me.CheckBox_BAPOhne.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Button_BAPCheckAll)
        Me.Panel2.Controls.Add(Me.Button_BAPExpandAll)
        Me.Panel2.Controls.Add(Me.Button_BAPCollapsAll)
        Me.Panel2.Controls.Add(Me.Button_BAPUncheckAll)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(3, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(28, 410)
        Me.Panel2.TabIndex = 3
        '
        'Button_BAPCheckAll
        '
        Me.Button_BAPCheckAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_BAPCheckAll.Image = My.Resources.Resources.check_square
        Me.Button_BAPCheckAll.Location = New System.Drawing.Point(1, 6)
        Me.Button_BAPCheckAll.Name = "Button_BAPCheckAll"
        Me.Button_BAPCheckAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_BAPCheckAll.TabIndex = 77
        Me.Button_BAPCheckAll.UseVisualStyleBackColor = False
        '
        'Button_BAPExpandAll
        '
        Me.Button_BAPExpandAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_BAPExpandAll.Image = My.Resources.Resources.node_plus
        Me.Button_BAPExpandAll.Location = New System.Drawing.Point(1, 96)
        Me.Button_BAPExpandAll.Name = "Button_BAPExpandAll"
        Me.Button_BAPExpandAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_BAPExpandAll.TabIndex = 76
        Me.Button_BAPExpandAll.UseVisualStyleBackColor = False
        '
        'Button_BAPCollapsAll
        '
        Me.Button_BAPCollapsAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_BAPCollapsAll.Image = My.Resources.Resources.node_minus
        Me.Button_BAPCollapsAll.Location = New System.Drawing.Point(1, 66)
        Me.Button_BAPCollapsAll.Name = "Button_BAPCollapsAll"
        Me.Button_BAPCollapsAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_BAPCollapsAll.TabIndex = 75
        Me.Button_BAPCollapsAll.UseVisualStyleBackColor = False
        '
        'Button_BAPUncheckAll
        '
        Me.Button_BAPUncheckAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_BAPUncheckAll.Image = My.Resources.Resources.square
        Me.Button_BAPUncheckAll.Location = New System.Drawing.Point(1, 36)
        Me.Button_BAPUncheckAll.Name = "Button_BAPUncheckAll"
        Me.Button_BAPUncheckAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_BAPUncheckAll.TabIndex = 74
        Me.Button_BAPUncheckAll.UseVisualStyleBackColor = False
        '
        'GroupBox_BHA
        '
        Me.GroupBox_BHA.Controls.Add(Me.TreeView_BHA)
        Me.GroupBox_BHA.Controls.Add(Me.CheckBox_BHAOhne)
        Me.GroupBox_BHA.Controls.Add(Me.Panel3)
        Me.GroupBox_BHA.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox_BHA.Location = New System.Drawing.Point(550, 171)
        Me.GroupBox_BHA.Name = "GroupBox_BHA"
        Me.GroupBox_BHA.Size = New System.Drawing.Size(220, 429)
        Me.GroupBox_BHA.TabIndex = 25
        Me.GroupBox_BHA.TabStop = False
        Me.GroupBox_BHA.Text = "Behinderungen"
        '
        'TreeView_BHA
        '
        Me.TreeView_BHA.CheckBoxes = True
        Me.TreeView_BHA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_BHA.Location = New System.Drawing.Point(31, 16)
        Me.TreeView_BHA.Name = "TreeView_BHA"
        Me.TreeView_BHA.Size = New System.Drawing.Size(186, 381)
        Me.TreeView_BHA.TabIndex = 0
        '
        'CheckBox_BHAOhne
        '
        Me.CheckBox_BHAOhne.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CheckBox_BHAOhne.Location = New System.Drawing.Point(31, 397)
        Me.CheckBox_BHAOhne.Name = "CheckBox_BHAOhne"
        Me.CheckBox_BHAOhne.Size = New System.Drawing.Size(186, 29)
        Me.CheckBox_BHAOhne.TabIndex = 1
        Me.CheckBox_BHAOhne.Text = "ohne Behinderung"
        Me.CheckBox_BHAOhne.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button_BBCheckAll)
        Me.Panel3.Controls.Add(Me.Button_BBUncheckAll)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(3, 16)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(28, 410)
        Me.Panel3.TabIndex = 3
        '
        'Button_BBCheckAll
        '
        Me.Button_BBCheckAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_BBCheckAll.Image = My.Resources.Resources.check_square
        Me.Button_BBCheckAll.Location = New System.Drawing.Point(1, 6)
        Me.Button_BBCheckAll.Name = "Button_BBCheckAll"
        Me.Button_BBCheckAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_BBCheckAll.TabIndex = 77
        Me.Button_BBCheckAll.UseVisualStyleBackColor = False
        '
        'Button_BBUncheckAll
        '
        Me.Button_BBUncheckAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_BBUncheckAll.Image = My.Resources.Resources.square
        Me.Button_BBUncheckAll.Location = New System.Drawing.Point(1, 36)
        Me.Button_BBUncheckAll.Name = "Button_BBUncheckAll"
        Me.Button_BBUncheckAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_BBUncheckAll.TabIndex = 74
        Me.Button_BBUncheckAll.UseVisualStyleBackColor = False
        '
        'dlg_AuswBauleistungFilter
        '
        Me.AcceptButton = Me.Button_Apply
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.Button_Close
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Controls.Add(Me.GroupBox_TreeViewBAP)
        Me.Controls.Add(Me.GroupBox_BHA)
        Me.Controls.Add(Me.GroupBox_Firma)
        Me.Controls.Add(Me.GroupBox_Text)
        Me.Controls.Add(Me.GroupBox_Art)
        Me.Controls.Add(Me.GroupBox_Filter)
        Me.Controls.Add(Me.Panel_Menu)
        Me.Icon = My.Resources.Resources.logo_md
        Me.Name = "dlg_AuswBauleistungFilter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bauleistungen: Filter und Sortierung"
        Me.Panel_Menu.ResumeLayout(False)
        Me.GroupBox_Filter.ResumeLayout(False)
        Me.GroupBox_Art.ResumeLayout(False)
        Me.GroupBox_Text.ResumeLayout(False)
        Me.GroupBox_Text.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.GroupBox_Firma.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox_TreeViewBAP.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox_BHA.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel_Menu As Panel
    Friend WithEvents Button_Close As Button
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Button_Apply As Button
    Friend WithEvents GroupBox_Filter As GroupBox
    Friend WithEvents CheckBox_Sort As CheckBox
    Friend WithEvents DateTimePicker_bis As DateTimePicker
    Friend WithEvents DateTimePicker_von As DateTimePicker
    Friend WithEvents CheckBox_Datum As CheckBox
    Friend WithEvents GroupBox_Art As GroupBox
    Friend WithEvents CheckBox_LstOhne As CheckBox
    Friend WithEvents CheckBox_Mangel As CheckBox
    Friend WithEvents CheckBox_Regie As CheckBox
    Friend WithEvents CheckBox_Nachtrag As CheckBox
    Friend WithEvents CheckBox_Vertrag As CheckBox
    Friend WithEvents GroupBox_Text As GroupBox
    Friend WithEvents TextBox_FilterText As TextBox
    Friend WithEvents CheckBox_LowerUpperCase As CheckBox
    Friend WithEvents CheckBox_Text As CheckBox
    Friend WithEvents Panel5 As Panel
    Friend WithEvents RadioButton_TextModeAnd As RadioButton
    Friend WithEvents RadioButton_TextModeOr As RadioButton
    Friend WithEvents GroupBox_Firma As GroupBox
    Friend WithEvents TreeView_Firma As TreeView
    Friend WithEvents CheckBox_FirmaOhne As CheckBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Button_FirmaCheckAll As Button
    Friend WithEvents Button_FirmaUncheckAll As Button
    Friend WithEvents GroupBox_TreeViewBAP As GroupBox
    Friend WithEvents TreeView_BAP As TreeView
    Friend WithEvents CheckBox_BAPOhne As CheckBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button_BAPCheckAll As Button
    Friend WithEvents Button_BAPExpandAll As Button
    Friend WithEvents Button_BAPCollapsAll As Button
    Friend WithEvents Button_BAPUncheckAll As Button
    Friend WithEvents GroupBox_BHA As GroupBox
    Friend WithEvents TreeView_BHA As TreeView
    Friend WithEvents CheckBox_BHAOhne As CheckBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Button_BBCheckAll As Button
    Friend WithEvents Button_BBUncheckAll As Button
End Class
