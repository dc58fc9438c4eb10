<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_AuswRessourcenFilter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_AuswRessourcenFilter))
        Me.GroupBox_Sort = New System.Windows.Forms.GroupBox()
        Me.ListBox_Sort = New System.Windows.Forms.ListBox()
        Me.CheckBox_Sort = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button_SortDown = New System.Windows.Forms.Button()
        Me.Button_SortUp = New System.Windows.Forms.Button()
        Me.GroupBox_Filter = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Datum = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker_bis = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_von = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox_TreeView = New System.Windows.Forms.GroupBox()
        Me.TreeView_Ressourcen = New System.Windows.Forms.TreeView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_CheckAll = New System.Windows.Forms.Button()
        Me.Button_ExpandAll = New System.Windows.Forms.Button()
        Me.Button_CollapsAll = New System.Windows.Forms.Button()
        Me.Button_UncheckAll = New System.Windows.Forms.Button()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.StatusStrip_Lst = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_Progress = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar_Progress = New System.Windows.Forms.ToolStripProgressBar()
        Me.Panel_Menu = New System.Windows.Forms.Panel()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Button_Apply = New System.Windows.Forms.Button()
        Me.GroupBox_Sort.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox_Filter.SuspendLayout()
        Me.GroupBox_TreeView.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip_Lst.SuspendLayout()
        Me.Panel_Menu.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox_Sort
        '
        Me.GroupBox_Sort.Controls.Add(Me.ListBox_Sort)
        Me.GroupBox_Sort.Controls.Add(Me.CheckBox_Sort)
        Me.GroupBox_Sort.Controls.Add(Me.Panel4)
        Me.GroupBox_Sort.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox_Sort.Location = New System.Drawing.Point(823, 126)
        Me.GroupBox_Sort.Name = "GroupBox_Sort"
        Me.GroupBox_Sort.Size = New System.Drawing.Size(149, 447)
        Me.GroupBox_Sort.TabIndex = 19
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
        Me.ListBox_Sort.Size = New System.Drawing.Size(112, 399)
        Me.ListBox_Sort.TabIndex = 80
        '
        'CheckBox_Sort
        '
        Me.CheckBox_Sort.BackColor = System.Drawing.Color.White
        Me.CheckBox_Sort.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CheckBox_Sort.Image = My.Resources.Resources.sort_down
        Me.CheckBox_Sort.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_Sort.Location = New System.Drawing.Point(34, 415)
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
        Me.Panel4.Size = New System.Drawing.Size(31, 428)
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
        'GroupBox_Filter
        '
        Me.GroupBox_Filter.BackColor = System.Drawing.Color.White
        Me.GroupBox_Filter.Controls.Add(Me.CheckBox_Datum)
        Me.GroupBox_Filter.Controls.Add(Me.DateTimePicker_bis)
        Me.GroupBox_Filter.Controls.Add(Me.DateTimePicker_von)
        Me.GroupBox_Filter.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox_Filter.Location = New System.Drawing.Point(0, 74)
        Me.GroupBox_Filter.Name = "GroupBox_Filter"
        Me.GroupBox_Filter.Size = New System.Drawing.Size(972, 52)
        Me.GroupBox_Filter.TabIndex = 21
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
        'GroupBox_TreeView
        '
        Me.GroupBox_TreeView.Controls.Add(Me.TreeView_Ressourcen)
        Me.GroupBox_TreeView.Controls.Add(Me.Panel2)
        Me.GroupBox_TreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_TreeView.Location = New System.Drawing.Point(0, 126)
        Me.GroupBox_TreeView.Name = "GroupBox_TreeView"
        Me.GroupBox_TreeView.Size = New System.Drawing.Size(823, 447)
        Me.GroupBox_TreeView.TabIndex = 22
        Me.GroupBox_TreeView.TabStop = False
        Me.GroupBox_TreeView.Text = "Ressourcen"
        '
        'TreeView_Ressourcen
        '
        Me.TreeView_Ressourcen.BackColor = System.Drawing.Color.White
        Me.TreeView_Ressourcen.CheckBoxes = True
        Me.TreeView_Ressourcen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_Ressourcen.Location = New System.Drawing.Point(31, 16)
        Me.TreeView_Ressourcen.Name = "TreeView_Ressourcen"
        Me.TreeView_Ressourcen.Size = New System.Drawing.Size(789, 428)
        Me.TreeView_Ressourcen.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.Button_CheckAll)
        Me.Panel2.Controls.Add(Me.Button_ExpandAll)
        Me.Panel2.Controls.Add(Me.Button_CollapsAll)
        Me.Panel2.Controls.Add(Me.Button_UncheckAll)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(3, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(28, 428)
        Me.Panel2.TabIndex = 3
        '
        'Button_CheckAll
        '
        Me.Button_CheckAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_CheckAll.Image = My.Resources.Resources.check_square
        Me.Button_CheckAll.Location = New System.Drawing.Point(1, 6)
        Me.Button_CheckAll.Name = "Button_CheckAll"
        Me.Button_CheckAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_CheckAll.TabIndex = 77
        Me.Button_CheckAll.UseVisualStyleBackColor = False
        '
        'Button_ExpandAll
        '
        Me.Button_ExpandAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_ExpandAll.Image = My.Resources.Resources.node_plus
        Me.Button_ExpandAll.Location = New System.Drawing.Point(1, 96)
        Me.Button_ExpandAll.Name = "Button_ExpandAll"
        Me.Button_ExpandAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_ExpandAll.TabIndex = 76
        Me.Button_ExpandAll.UseVisualStyleBackColor = False
        '
        'Button_CollapsAll
        '
        Me.Button_CollapsAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_CollapsAll.Image = My.Resources.Resources.node_minus
        Me.Button_CollapsAll.Location = New System.Drawing.Point(1, 66)
        Me.Button_CollapsAll.Name = "Button_CollapsAll"
        Me.Button_CollapsAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_CollapsAll.TabIndex = 75
        Me.Button_CollapsAll.UseVisualStyleBackColor = False
        '
        'Button_UncheckAll
        '
        Me.Button_UncheckAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_UncheckAll.Image = My.Resources.Resources.square
        Me.Button_UncheckAll.Location = New System.Drawing.Point(1, 36)
        Me.Button_UncheckAll.Name = "Button_UncheckAll"
        Me.Button_UncheckAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_UncheckAll.TabIndex = 74
        Me.Button_UncheckAll.UseVisualStyleBackColor = False
        '
        'StatusStrip_Lst
        '
        Me.StatusStrip_Lst.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip_Lst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_Progress, Me.ToolStripProgressBar_Progress})
        Me.StatusStrip_Lst.Location = New System.Drawing.Point(0, 573)
        Me.StatusStrip_Lst.Name = "StatusStrip_Lst"
        Me.StatusStrip_Lst.ShowItemToolTips = True
        Me.StatusStrip_Lst.Size = New System.Drawing.Size(972, 22)
        Me.StatusStrip_Lst.TabIndex = 38
        Me.StatusStrip_Lst.Text = "StatusStrip1"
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
        'Panel_Menu
        '
        Me.Panel_Menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel_Menu.Controls.Add(Me.Button_Close)
        Me.Panel_Menu.Controls.Add(Me.Panel7)
        Me.Panel_Menu.Controls.Add(Me.Button_Apply)
        Me.Panel_Menu.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Menu.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Menu.Name = "Panel_Menu"
        Me.Panel_Menu.Size = New System.Drawing.Size(972, 74)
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
        Me.Button_Close.Location = New System.Drawing.Point(887, 0)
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
        'dlg_AuswRessourcenFilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(972, 595)
        Me.Controls.Add(Me.GroupBox_TreeView)
        Me.Controls.Add(Me.GroupBox_Sort)
        Me.Controls.Add(Me.GroupBox_Filter)
        Me.Controls.Add(Me.StatusStrip_Lst)
        Me.Controls.Add(Me.Panel_Menu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_AuswRessourcenFilter"
        Me.Text = "Auswahl Filter und Sortierung"
        Me.GroupBox_Sort.ResumeLayout(False)
        Me.GroupBox_Sort.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox_Filter.ResumeLayout(False)
        Me.GroupBox_TreeView.ResumeLayout(False)
        Me.GroupBox_TreeView.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.StatusStrip_Lst.ResumeLayout(False)
        Me.StatusStrip_Lst.PerformLayout()
        Me.Panel_Menu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox_Sort As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_Filter As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_Datum As System.Windows.Forms.CheckBox
    Friend WithEvents DateTimePicker_bis As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker_von As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox_TreeView As System.Windows.Forms.GroupBox
    Friend WithEvents TreeView_Ressourcen As System.Windows.Forms.TreeView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button_CheckAll As System.Windows.Forms.Button
    Friend WithEvents Button_ExpandAll As System.Windows.Forms.Button
    Friend WithEvents Button_CollapsAll As System.Windows.Forms.Button
    Friend WithEvents Button_UncheckAll As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Sort As System.Windows.Forms.CheckBox
    Friend WithEvents ListBox_Sort As System.Windows.Forms.ListBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Button_SortDown As System.Windows.Forms.Button
    Friend WithEvents Button_SortUp As System.Windows.Forms.Button
    Friend WithEvents StatusStrip_Lst As StatusStrip
    Friend WithEvents ToolStripStatusLabel_Progress As ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar_Progress As ToolStripProgressBar
    Friend WithEvents Panel_Menu As Panel
    Friend WithEvents Button_Close As Button
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Button_Apply As Button
End Class
