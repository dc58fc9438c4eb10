<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_EditBAP
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_EditBAP))
        Me.OpenFileDialog_MSP = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip_Status = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_Progress = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar_Progress = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.OpenFileDialog_Excel = New System.Windows.Forms.OpenFileDialog()
        Me.Timer_EditBAP = New System.Windows.Forms.Timer(Me.components)
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button_SaveActiveVrg = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button_LoadActiv = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Button_LoadAll = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.CheckBox_OnlyActive = New System.Windows.Forms.CheckBox()
        Me.Button_CheckAll = New System.Windows.Forms.Button()
        Me.Button_ExpandAll = New System.Windows.Forms.Button()
        Me.Button_CollapsAll = New System.Windows.Forms.Button()
        Me.Button_UncheckAll = New System.Windows.Forms.Button()
        Me.TreeView_BAP = New System.Windows.Forms.TreeView()
        Me.StatusStrip_Status.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog_MSP
        '
        Me.OpenFileDialog_MSP.Filter = "MSP-Dateien|*.mpp"
        Me.OpenFileDialog_MSP.FilterIndex = 0
        '
        'StatusStrip_Status
        '
        Me.StatusStrip_Status.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip_Status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_Progress, Me.ToolStripProgressBar_Progress, Me.ToolStripStatusLabel6})
        Me.StatusStrip_Status.Location = New System.Drawing.Point(0, 654)
        Me.StatusStrip_Status.Name = "StatusStrip_Status"
        Me.StatusStrip_Status.ShowItemToolTips = True
        Me.StatusStrip_Status.Size = New System.Drawing.Size(1409, 22)
        Me.StatusStrip_Status.TabIndex = 38
        Me.StatusStrip_Status.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel_Progress
        '
        Me.ToolStripStatusLabel_Progress.Image = Global.Qualevo.My.Resources.Resources.hourglass_bottom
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
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.Enabled = False
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(0, 17)
        '
        'OpenFileDialog_Excel
        '
        Me.OpenFileDialog_Excel.Filter = "Excel-Dateien|*.xls;*.xlsx"
        Me.OpenFileDialog_Excel.FilterIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Button_Close)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Button_SaveActiveVrg)
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Controls.Add(Me.Button_LoadActiv)
        Me.Panel2.Controls.Add(Me.Panel7)
        Me.Panel2.Controls.Add(Me.Button_LoadAll)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1409, 74)
        Me.Panel2.TabIndex = 39
        '
        'Button_Close
        '
        Me.Button_Close.BackColor = System.Drawing.Color.White
        Me.Button_Close.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Close.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button_Close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Close.Image = Global.Qualevo.My.Resources.Resources.box_arrow_right_big
        Me.Button_Close.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Close.Location = New System.Drawing.Point(1324, 0)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(85, 74)
        Me.Button_Close.TabIndex = 33
        Me.Button_Close.Text = "Schließen"
        Me.Button_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(275, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(10, 74)
        Me.Panel3.TabIndex = 16
        '
        'Button_SaveActiveVrg
        '
        Me.Button_SaveActiveVrg.BackColor = System.Drawing.Color.White
        Me.Button_SaveActiveVrg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_SaveActiveVrg.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_SaveActiveVrg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SaveActiveVrg.Image = Global.Qualevo.My.Resources.Resources.floppy_big
        Me.Button_SaveActiveVrg.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_SaveActiveVrg.Location = New System.Drawing.Point(190, 0)
        Me.Button_SaveActiveVrg.Name = "Button_SaveActiveVrg"
        Me.Button_SaveActiveVrg.Size = New System.Drawing.Size(85, 74)
        Me.Button_SaveActiveVrg.TabIndex = 18
        Me.Button_SaveActiveVrg.Text = "Speichern"
        Me.Button_SaveActiveVrg.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_SaveActiveVrg.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel6.Location = New System.Drawing.Point(180, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(10, 74)
        Me.Panel6.TabIndex = 34
        Me.Panel6.Visible = False
        '
        'Button_LoadActiv
        '
        Me.Button_LoadActiv.BackColor = System.Drawing.Color.White
        Me.Button_LoadActiv.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_LoadActiv.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_LoadActiv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_LoadActiv.Image = Global.Qualevo.My.Resources.Resources.bar_chart_steps_green_big
        Me.Button_LoadActiv.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_LoadActiv.Location = New System.Drawing.Point(95, 0)
        Me.Button_LoadActiv.Name = "Button_LoadActiv"
        Me.Button_LoadActiv.Size = New System.Drawing.Size(85, 74)
        Me.Button_LoadActiv.TabIndex = 36
        Me.Button_LoadActiv.Text = "Aktive laden"
        Me.Button_LoadActiv.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_LoadActiv.UseVisualStyleBackColor = False
        Me.Button_LoadActiv.Visible = False
        '
        'Panel7
        '
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel7.Location = New System.Drawing.Point(85, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(10, 74)
        Me.Panel7.TabIndex = 37
        Me.Panel7.Visible = False
        '
        'Button_LoadAll
        '
        Me.Button_LoadAll.BackColor = System.Drawing.Color.White
        Me.Button_LoadAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_LoadAll.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_LoadAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_LoadAll.Image = Global.Qualevo.My.Resources.Resources.bar_chart_steps_big
        Me.Button_LoadAll.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_LoadAll.Location = New System.Drawing.Point(0, 0)
        Me.Button_LoadAll.Name = "Button_LoadAll"
        Me.Button_LoadAll.Size = New System.Drawing.Size(85, 74)
        Me.Button_LoadAll.TabIndex = 35
        Me.Button_LoadAll.Text = "Alle laden"
        Me.Button_LoadAll.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_LoadAll.UseVisualStyleBackColor = False
        Me.Button_LoadAll.Visible = False
        '
        'Panel4
        '
        Me.Panel4.AutoSize = True
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.CheckBox_OnlyActive)
        Me.Panel4.Controls.Add(Me.Button_CheckAll)
        Me.Panel4.Controls.Add(Me.Button_ExpandAll)
        Me.Panel4.Controls.Add(Me.Button_CollapsAll)
        Me.Panel4.Controls.Add(Me.Button_UncheckAll)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 74)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(40, 580)
        Me.Panel4.TabIndex = 40
        '
        'CheckBox_OnlyActive
        '
        Me.CheckBox_OnlyActive.Checked = True
        Me.CheckBox_OnlyActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_OnlyActive.Image = Global.Qualevo.My.Resources.Resources.eye_fill
        Me.CheckBox_OnlyActive.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_OnlyActive.Location = New System.Drawing.Point(1, 126)
        Me.CheckBox_OnlyActive.Name = "CheckBox_OnlyActive"
        Me.CheckBox_OnlyActive.Size = New System.Drawing.Size(36, 23)
        Me.CheckBox_OnlyActive.TabIndex = 78
        Me.CheckBox_OnlyActive.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CheckBox_OnlyActive.UseVisualStyleBackColor = True
        '
        'Button_CheckAll
        '
        Me.Button_CheckAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_CheckAll.Image = Global.Qualevo.My.Resources.Resources.check_square
        Me.Button_CheckAll.Location = New System.Drawing.Point(1, 6)
        Me.Button_CheckAll.Name = "Button_CheckAll"
        Me.Button_CheckAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_CheckAll.TabIndex = 77
        Me.Button_CheckAll.UseVisualStyleBackColor = False
        '
        'Button_ExpandAll
        '
        Me.Button_ExpandAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_ExpandAll.Image = Global.Qualevo.My.Resources.Resources.node_plus
        Me.Button_ExpandAll.Location = New System.Drawing.Point(1, 96)
        Me.Button_ExpandAll.Name = "Button_ExpandAll"
        Me.Button_ExpandAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_ExpandAll.TabIndex = 76
        Me.Button_ExpandAll.UseVisualStyleBackColor = False
        '
        'Button_CollapsAll
        '
        Me.Button_CollapsAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_CollapsAll.Image = Global.Qualevo.My.Resources.Resources.node_minus
        Me.Button_CollapsAll.Location = New System.Drawing.Point(1, 66)
        Me.Button_CollapsAll.Name = "Button_CollapsAll"
        Me.Button_CollapsAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_CollapsAll.TabIndex = 75
        Me.Button_CollapsAll.UseVisualStyleBackColor = False
        '
        'Button_UncheckAll
        '
        Me.Button_UncheckAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_UncheckAll.Image = Global.Qualevo.My.Resources.Resources.square
        Me.Button_UncheckAll.Location = New System.Drawing.Point(1, 36)
        Me.Button_UncheckAll.Name = "Button_UncheckAll"
        Me.Button_UncheckAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_UncheckAll.TabIndex = 74
        Me.Button_UncheckAll.UseVisualStyleBackColor = False
        '
        'TreeView_BAP
        '
        Me.TreeView_BAP.BackColor = System.Drawing.Color.White
        Me.TreeView_BAP.CheckBoxes = True
        Me.TreeView_BAP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_BAP.Location = New System.Drawing.Point(40, 74)
        Me.TreeView_BAP.Name = "TreeView_BAP"
        Me.TreeView_BAP.Size = New System.Drawing.Size(1369, 580)
        Me.TreeView_BAP.TabIndex = 41
        '
        'dlg_EditBAP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1409, 676)
        Me.Controls.Add(Me.TreeView_BAP)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip_Status)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_EditBAP"
        Me.Text = "Bauablaufplan"
        Me.StatusStrip_Status.ResumeLayout(False)
        Me.StatusStrip_Status.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenFileDialog_MSP As OpenFileDialog
    Friend WithEvents StatusStrip_Status As StatusStrip
    Friend WithEvents ToolStripStatusLabel_Progress As ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar_Progress As ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel6 As ToolStripStatusLabel
    Friend WithEvents OpenFileDialog_Excel As OpenFileDialog
    Friend WithEvents Timer_EditBAP As Timer
    Friend WithEvents PageSetupDialog1 As PageSetupDialog
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button_Close As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Button_SaveActiveVrg As Button
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Button_LoadActiv As Button
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Button_LoadAll As Button
    Friend WithEvents Panel4 As Panel
    Friend WithEvents CheckBox_OnlyActive As CheckBox
    Friend WithEvents Button_CheckAll As Button
    Friend WithEvents Button_ExpandAll As Button
    Friend WithEvents Button_CollapsAll As Button
    Friend WithEvents Button_UncheckAll As Button
    Friend WithEvents TreeView_BAP As TreeView
End Class
