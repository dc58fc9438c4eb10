<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_AuswBilderFilter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_AuswBilderFilter))
        Me.GroupBox_Filter = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Datum = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker_bis = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_von = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox_Sort = New System.Windows.Forms.GroupBox()
        Me.ListBox_Sort = New System.Windows.Forms.ListBox()
        Me.CheckBox_Sort = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button_SortDown = New System.Windows.Forms.Button()
        Me.Button_SortUp = New System.Windows.Forms.Button()
        Me.GroupBox_TreeViewBAP = New System.Windows.Forms.GroupBox()
        Me.TreeView_BAP = New System.Windows.Forms.TreeView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_BAPCheckAll = New System.Windows.Forms.Button()
        Me.Button_BAPExpandAll = New System.Windows.Forms.Button()
        Me.Button_BAPCollapsAll = New System.Windows.Forms.Button()
        Me.Button_BAPUncheckAll = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TreeView_BHA = New System.Windows.Forms.TreeView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button_BBCheckAll = New System.Windows.Forms.Button()
        Me.Button_BBUncheckAll = New System.Windows.Forms.Button()
        Me.GroupBox_Text = New System.Windows.Forms.GroupBox()
        Me.TextBox_FilterText = New System.Windows.Forms.TextBox()
        Me.CheckBox_Text = New System.Windows.Forms.CheckBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.RadioButton_TextModeAnd = New System.Windows.Forms.RadioButton()
        Me.RadioButton_TextModeOr = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TreeView_Lst = New System.Windows.Forms.TreeView()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button_LstCheckAll = New System.Windows.Forms.Button()
        Me.Button_LstUncheckAll = New System.Windows.Forms.Button()
        Me.Panel_Menu = New System.Windows.Forms.Panel()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Button_Apply = New System.Windows.Forms.Button()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.Splitter4 = New System.Windows.Forms.Splitter()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.ToolStripStatusLabel_Progress = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar_Progress = New System.Windows.Forms.ToolStripProgressBar()
        Me.StatusStrip_Lst = New System.Windows.Forms.StatusStrip()
        Me.GroupBox_Filter.SuspendLayout()
        Me.GroupBox_Sort.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox_TreeViewBAP.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox_Text.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel_Menu.SuspendLayout()
        Me.StatusStrip_Lst.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox_Filter
        '
        Me.GroupBox_Filter.BackColor = System.Drawing.Color.White
        Me.GroupBox_Filter.Controls.Add(Me.CheckBox_Datum)
        Me.GroupBox_Filter.Controls.Add(Me.DateTimePicker_bis)
        Me.GroupBox_Filter.Controls.Add(Me.DateTimePicker_von)
        Me.GroupBox_Filter.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox_Filter.Location = New System.Drawing.Point(0, 74)
        Me.GroupBox_Filter.Name = "GroupBox_Filter"
        Me.GroupBox_Filter.Size = New System.Drawing.Size(1223, 52)
        Me.GroupBox_Filter.TabIndex = 22
        Me.GroupBox_Filter.TabStop = False
        Me.GroupBox_Filter.Text = " Zeitraum"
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
        'DateTimePicker_bis
        '
        Me.DateTimePicker_bis.CustomFormat = ""
        Me.DateTimePicker_bis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_bis.Location = New System.Drawing.Point(248, 19)
        Me.DateTimePicker_bis.Name = "DateTimePicker_bis"
        Me.DateTimePicker_bis.Size = New System.Drawing.Size(91, 20)
        Me.DateTimePicker_bis.TabIndex = 76
        '
        'DateTimePicker_von
        '
        Me.DateTimePicker_von.CustomFormat = ""
        Me.DateTimePicker_von.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker_von.Location = New System.Drawing.Point(151, 19)
        Me.DateTimePicker_von.Name = "DateTimePicker_von"
        Me.DateTimePicker_von.Size = New System.Drawing.Size(91, 20)
        Me.DateTimePicker_von.TabIndex = 75
        '
        'GroupBox_Sort
        '
        Me.GroupBox_Sort.Controls.Add(Me.ListBox_Sort)
        Me.GroupBox_Sort.Controls.Add(Me.CheckBox_Sort)
        Me.GroupBox_Sort.Controls.Add(Me.Panel4)
        Me.GroupBox_Sort.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox_Sort.Location = New System.Drawing.Point(1074, 126)
        Me.GroupBox_Sort.Name = "GroupBox_Sort"
        Me.GroupBox_Sort.Size = New System.Drawing.Size(149, 519)
        Me.GroupBox_Sort.TabIndex = 23
        Me.GroupBox_Sort.TabStop = False
        Me.GroupBox_Sort.Text = " Sortierung "
        '
        'ListBox_Sort
        '
        Me.ListBox_Sort.BackColor = System.Drawing.Color.White
        Me.ListBox_Sort.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox_Sort.FormattingEnabled = True
        Me.ListBox_Sort.Items.AddRange(New Object() {"BTB-Nr.", "Datum", "Firma", "Qualifikation", "Name"})
        Me.ListBox_Sort.Location = New System.Drawing.Point(34, 16)
        Me.ListBox_Sort.Name = "ListBox_Sort"
        Me.ListBox_Sort.Size = New System.Drawing.Size(112, 471)
        Me.ListBox_Sort.TabIndex = 80
        '
        'CheckBox_Sort
        '
        Me.CheckBox_Sort.BackColor = System.Drawing.Color.White
        Me.CheckBox_Sort.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CheckBox_Sort.Image = My.Resources.Resources.sort_down
        Me.CheckBox_Sort.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_Sort.Location = New System.Drawing.Point(34, 487)
        Me.CheckBox_Sort.Name = "CheckBox_Sort"
        Me.CheckBox_Sort.Size = New System.Drawing.Size(112, 29)
        Me.CheckBox_Sort.TabIndex = 79
        Me.CheckBox_Sort.Text = "Sortierung verwenden"
        Me.CheckBox_Sort.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_Sort.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.AutoSize = True
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.Button_SortDown)
        Me.Panel4.Controls.Add(Me.Button_SortUp)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(3, 16)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(31, 500)
        Me.Panel4.TabIndex = 81
        '
        'Button_SortDown
        '
        Me.Button_SortDown.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_SortDown.Image = My.Resources.Resources.arrow_bar_down
        Me.Button_SortDown.Location = New System.Drawing.Point(1, 36)
        Me.Button_SortDown.Name = "Button_SortDown"
        Me.Button_SortDown.Size = New System.Drawing.Size(27, 23)
        Me.Button_SortDown.TabIndex = 20
        Me.Button_SortDown.UseVisualStyleBackColor = False
        '
        'Button_SortUp
        '
        Me.Button_SortUp.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_SortUp.Image = My.Resources.Resources.arrow_bar_up
        Me.Button_SortUp.Location = New System.Drawing.Point(1, 7)
        Me.Button_SortUp.Name = "Button_SortUp"
        Me.Button_SortUp.Size = New System.Drawing.Size(27, 23)
        Me.Button_SortUp.TabIndex = 19
        Me.Button_SortUp.UseVisualStyleBackColor = False
        '
        'GroupBox_TreeViewBAP
        '
        Me.GroupBox_TreeViewBAP.Controls.Add(Me.TreeView_BAP)
        Me.GroupBox_TreeViewBAP.Controls.Add(Me.Panel2)
        Me.GroupBox_TreeViewBAP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_TreeViewBAP.Location = New System.Drawing.Point(777, 126)
        Me.GroupBox_TreeViewBAP.Name = "GroupBox_TreeViewBAP"
        Me.GroupBox_TreeViewBAP.Size = New System.Drawing.Size(297, 519)
        Me.GroupBox_TreeViewBAP.TabIndex = 24
        Me.GroupBox_TreeViewBAP.TabStop = False
        Me.GroupBox_TreeViewBAP.Text = "Bauablauf"
        '
        'TreeView_BAP
        '
        Me.TreeView_BAP.BackColor = System.Drawing.Color.White
        Me.TreeView_BAP.CheckBoxes = True
        Me.TreeView_BAP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_BAP.Location = New System.Drawing.Point(31, 16)
        Me.TreeView_BAP.Name = "TreeView_BAP"
        Me.TreeView_BAP.Size = New System.Drawing.Size(263, 500)
        Me.TreeView_BAP.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.Button_BAPCheckAll)
        Me.Panel2.Controls.Add(Me.Button_BAPExpandAll)
        Me.Panel2.Controls.Add(Me.Button_BAPCollapsAll)
        Me.Panel2.Controls.Add(Me.Button_BAPUncheckAll)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(3, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(28, 500)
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TreeView_BHA)
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.Location = New System.Drawing.Point(0, 126)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(266, 519)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Störungen"
        '
        'TreeView_BHA
        '
        Me.TreeView_BHA.BackColor = System.Drawing.Color.White
        Me.TreeView_BHA.CheckBoxes = True
        Me.TreeView_BHA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_BHA.Location = New System.Drawing.Point(31, 16)
        Me.TreeView_BHA.Name = "TreeView_BHA"
        Me.TreeView_BHA.Size = New System.Drawing.Size(232, 500)
        Me.TreeView_BHA.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.AutoSize = True
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.Button_BBCheckAll)
        Me.Panel3.Controls.Add(Me.Button_BBUncheckAll)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(3, 16)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(28, 500)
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
        'GroupBox_Text
        '
        Me.GroupBox_Text.Controls.Add(Me.TextBox_FilterText)
        Me.GroupBox_Text.Controls.Add(Me.CheckBox_Text)
        Me.GroupBox_Text.Controls.Add(Me.Panel5)
        Me.GroupBox_Text.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox_Text.Location = New System.Drawing.Point(542, 126)
        Me.GroupBox_Text.Name = "GroupBox_Text"
        Me.GroupBox_Text.Size = New System.Drawing.Size(230, 519)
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
        Me.TextBox_FilterText.Size = New System.Drawing.Size(224, 438)
        Me.TextBox_FilterText.TabIndex = 0
        '
        'CheckBox_Text
        '
        Me.CheckBox_Text.BackColor = System.Drawing.Color.White
        Me.CheckBox_Text.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CheckBox_Text.Image = My.Resources.Resources.chat_square_text
        Me.CheckBox_Text.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_Text.Location = New System.Drawing.Point(3, 454)
        Me.CheckBox_Text.Name = "CheckBox_Text"
        Me.CheckBox_Text.Size = New System.Drawing.Size(224, 29)
        Me.CheckBox_Text.TabIndex = 79
        Me.CheckBox_Text.Text = "Schlagwörter verwenden"
        Me.CheckBox_Text.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_Text.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.Controls.Add(Me.RadioButton_TextModeAnd)
        Me.Panel5.Controls.Add(Me.RadioButton_TextModeOr)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(3, 483)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(224, 33)
        Me.Panel5.TabIndex = 4
        '
        'RadioButton_TextModeAnd
        '
        Me.RadioButton_TextModeAnd.AutoSize = True
        Me.RadioButton_TextModeAnd.BackColor = System.Drawing.Color.White
        Me.RadioButton_TextModeAnd.Location = New System.Drawing.Point(122, 9)
        Me.RadioButton_TextModeAnd.Name = "RadioButton_TextModeAnd"
        Me.RadioButton_TextModeAnd.Size = New System.Drawing.Size(74, 17)
        Me.RadioButton_TextModeAnd.TabIndex = 1
        Me.RadioButton_TextModeAnd.TabStop = True
        Me.RadioButton_TextModeAnd.Tag = "And"
        Me.RadioButton_TextModeAnd.Text = "Alle Worte"
        Me.RadioButton_TextModeAnd.UseVisualStyleBackColor = False
        '
        'RadioButton_TextModeOr
        '
        Me.RadioButton_TextModeOr.AutoSize = True
        Me.RadioButton_TextModeOr.Location = New System.Drawing.Point(13, 9)
        Me.RadioButton_TextModeOr.Name = "RadioButton_TextModeOr"
        Me.RadioButton_TextModeOr.Size = New System.Drawing.Size(82, 17)
        Me.RadioButton_TextModeOr.TabIndex = 0
        Me.RadioButton_TextModeOr.TabStop = True
        Me.RadioButton_TextModeOr.Tag = "Or"
        Me.RadioButton_TextModeOr.Text = "Einzelwörter"
        Me.RadioButton_TextModeOr.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TreeView_Lst)
        Me.GroupBox2.Controls.Add(Me.Panel6)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox2.Location = New System.Drawing.Point(271, 126)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(266, 519)
        Me.GroupBox2.TabIndex = 40
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Bauleistungen"
        '
        'TreeView_Lst
        '
        Me.TreeView_Lst.BackColor = System.Drawing.Color.White
        Me.TreeView_Lst.CheckBoxes = True
        Me.TreeView_Lst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_Lst.Location = New System.Drawing.Point(31, 16)
        Me.TreeView_Lst.Name = "TreeView_Lst"
        Me.TreeView_Lst.Size = New System.Drawing.Size(232, 500)
        Me.TreeView_Lst.TabIndex = 80
        '
        'Panel6
        '
        Me.Panel6.AutoSize = True
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.Controls.Add(Me.Button_LstCheckAll)
        Me.Panel6.Controls.Add(Me.Button_LstUncheckAll)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel6.Location = New System.Drawing.Point(3, 16)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(28, 500)
        Me.Panel6.TabIndex = 4
        '
        'Button_LstCheckAll
        '
        Me.Button_LstCheckAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_LstCheckAll.Image = My.Resources.Resources.check_square
        Me.Button_LstCheckAll.Location = New System.Drawing.Point(1, 6)
        Me.Button_LstCheckAll.Name = "Button_LstCheckAll"
        Me.Button_LstCheckAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_LstCheckAll.TabIndex = 79
        Me.Button_LstCheckAll.UseVisualStyleBackColor = False
        '
        'Button_LstUncheckAll
        '
        Me.Button_LstUncheckAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_LstUncheckAll.Image = My.Resources.Resources.square
        Me.Button_LstUncheckAll.Location = New System.Drawing.Point(1, 36)
        Me.Button_LstUncheckAll.Name = "Button_LstUncheckAll"
        Me.Button_LstUncheckAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_LstUncheckAll.TabIndex = 78
        Me.Button_LstUncheckAll.UseVisualStyleBackColor = False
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
        Me.Panel_Menu.Size = New System.Drawing.Size(1223, 74)
        Me.Panel_Menu.TabIndex = 41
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
        Me.Button_Close.Location = New System.Drawing.Point(1138, 0)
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
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(266, 126)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(5, 519)
        Me.Splitter2.TabIndex = 43
        Me.Splitter2.TabStop = False
        '
        'Splitter3
        '
        Me.Splitter3.Location = New System.Drawing.Point(537, 126)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(5, 519)
        Me.Splitter3.TabIndex = 44
        Me.Splitter3.TabStop = False
        '
        'Splitter4
        '
        Me.Splitter4.Location = New System.Drawing.Point(772, 126)
        Me.Splitter4.Name = "Splitter4"
        Me.Splitter4.Size = New System.Drawing.Size(5, 519)
        Me.Splitter4.TabIndex = 45
        Me.Splitter4.TabStop = False
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter1.Location = New System.Drawing.Point(1069, 126)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(5, 519)
        Me.Splitter1.TabIndex = 46
        Me.Splitter1.TabStop = False
        '
        'ToolStripStatusLabel_Progress
        '
        Me.ToolStripStatusLabel_Progress.Image = My.Resources.Resources.hourglass_bottom
        Me.ToolStripStatusLabel_Progress.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel_Progress.Name = "ToolStripStatusLabel_Progress"
        Me.ToolStripStatusLabel_Progress.Size = New System.Drawing.Size(62, 17)
        Me.ToolStripStatusLabel_Progress.Text = "Bereit..."
        '
        'ToolStripProgressBar_Progress
        '
        Me.ToolStripProgressBar_Progress.Name = "ToolStripProgressBar_Progress"
        Me.ToolStripProgressBar_Progress.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar_Progress.Step = 1
        Me.ToolStripProgressBar_Progress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'StatusStrip_Lst
        '
        Me.StatusStrip_Lst.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip_Lst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_Progress, Me.ToolStripProgressBar_Progress})
        Me.StatusStrip_Lst.Location = New System.Drawing.Point(0, 645)
        Me.StatusStrip_Lst.Name = "StatusStrip_Lst"
        Me.StatusStrip_Lst.ShowItemToolTips = True
        Me.StatusStrip_Lst.Size = New System.Drawing.Size(1223, 22)
        Me.StatusStrip_Lst.TabIndex = 39
        Me.StatusStrip_Lst.Text = "StatusStrip1"
        '
        'dlg_AuswBilderFilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1223, 667)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.GroupBox_TreeViewBAP)
        Me.Controls.Add(Me.GroupBox_Sort)
        Me.Controls.Add(Me.Splitter4)
        Me.Controls.Add(Me.GroupBox_Text)
        Me.Controls.Add(Me.Splitter3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox_Filter)
        Me.Controls.Add(Me.Panel_Menu)
        Me.Controls.Add(Me.StatusStrip_Lst)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_AuswBilderFilter"
        Me.Text = "Auswahl Filter und Sortierung"
        Me.GroupBox_Filter.ResumeLayout(False)
        Me.GroupBox_Sort.ResumeLayout(False)
        Me.GroupBox_Sort.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox_TreeViewBAP.ResumeLayout(False)
        Me.GroupBox_TreeViewBAP.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox_Text.ResumeLayout(False)
        Me.GroupBox_Text.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel_Menu.ResumeLayout(False)
        Me.StatusStrip_Lst.ResumeLayout(False)
        Me.StatusStrip_Lst.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox_Filter As GroupBox
    Friend WithEvents CheckBox_Datum As CheckBox
    Friend WithEvents DateTimePicker_bis As DateTimePicker
    Friend WithEvents DateTimePicker_von As DateTimePicker
    Friend WithEvents GroupBox_Sort As GroupBox
    Friend WithEvents ListBox_Sort As ListBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Button_SortDown As Button
    Friend WithEvents Button_SortUp As Button
    Friend WithEvents CheckBox_Sort As CheckBox
    Friend WithEvents GroupBox_TreeViewBAP As GroupBox
    Friend WithEvents TreeView_BAP As TreeView
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button_BAPCheckAll As Button
    Friend WithEvents Button_BAPExpandAll As Button
    Friend WithEvents Button_BAPCollapsAll As Button
    Friend WithEvents Button_BAPUncheckAll As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TreeView_BHA As TreeView
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Button_BBCheckAll As Button
    Friend WithEvents Button_BBUncheckAll As Button
    Friend WithEvents GroupBox_Text As GroupBox
    Friend WithEvents TextBox_FilterText As TextBox
    Friend WithEvents CheckBox_Text As CheckBox
    Friend WithEvents Panel5 As Panel
    Friend WithEvents RadioButton_TextModeAnd As RadioButton
    Friend WithEvents RadioButton_TextModeOr As RadioButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents TreeView_Lst As TreeView
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Button_LstCheckAll As Button
    Friend WithEvents Button_LstUncheckAll As Button
    Friend WithEvents Panel_Menu As Panel
    Friend WithEvents Button_Close As Button
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Button_Apply As Button
    Friend WithEvents Splitter2 As Splitter
    Friend WithEvents Splitter3 As Splitter
    Friend WithEvents Splitter4 As Splitter
    Friend WithEvents Splitter1 As Splitter
    Friend WithEvents ToolStripStatusLabel_Progress As ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar_Progress As ToolStripProgressBar
    Friend WithEvents StatusStrip_Lst As StatusStrip
End Class
