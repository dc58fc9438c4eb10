<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_SelectFromTreeview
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_SelectFromTreeview))
        Me.TreeView_BAP = New System.Windows.Forms.TreeView()
        Me.ContextMenuStrip_TreeView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Expand = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Collapse = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_AlleMarkieren = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_KeineMarkieren = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_CheckAll = New System.Windows.Forms.Button()
        Me.Button_ExpandAll = New System.Windows.Forms.Button()
        Me.Button_CollapsAll = New System.Windows.Forms.Button()
        Me.Button_UncheckAll = New System.Windows.Forms.Button()
        Me.Panel_Menu = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ContextMenuStrip_TreeView.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel_Menu.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeView_BAP
        '
        Me.TreeView_BAP.BackColor = System.Drawing.Color.White
        Me.TreeView_BAP.CheckBoxes = True
        Me.TreeView_BAP.ContextMenuStrip = Me.ContextMenuStrip_TreeView
        Me.TreeView_BAP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_BAP.Location = New System.Drawing.Point(28, 74)
        Me.TreeView_BAP.Name = "TreeView_BAP"
        Me.TreeView_BAP.Size = New System.Drawing.Size(538, 267)
        Me.TreeView_BAP.TabIndex = 0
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
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.Button_CheckAll)
        Me.Panel2.Controls.Add(Me.Button_ExpandAll)
        Me.Panel2.Controls.Add(Me.Button_CollapsAll)
        Me.Panel2.Controls.Add(Me.Button_UncheckAll)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 74)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(28, 267)
        Me.Panel2.TabIndex = 2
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
        'Panel_Menu
        '
        Me.Panel_Menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel_Menu.Controls.Add(Me.Button1)
        Me.Panel_Menu.Controls.Add(Me.Panel7)
        Me.Panel_Menu.Controls.Add(Me.Button2)
        Me.Panel_Menu.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Menu.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Menu.Name = "Panel_Menu"
        Me.Panel_Menu.Size = New System.Drawing.Size(566, 74)
        Me.Panel_Menu.TabIndex = 44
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
        Me.Button1.Location = New System.Drawing.Point(481, 0)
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
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Image = My.Resources.Resources.check_circle_big
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button2.Location = New System.Drawing.Point(0, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(85, 74)
        Me.Button2.TabIndex = 34
        Me.Button2.Text = "Übernehmen"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button2.UseVisualStyleBackColor = False
        '
        'dlg_SelectFromTreeview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(566, 341)
        Me.ControlBox = False
        Me.Controls.Add(Me.TreeView_BAP)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel_Menu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlg_SelectFromTreeview"
        Me.Text = "Auswahl Vorgänge"
        Me.ContextMenuStrip_TreeView.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel_Menu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TreeView_BAP As TreeView
    Friend WithEvents ContextMenuStrip_TreeView As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Expand As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Collapse As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_AlleMarkieren As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_KeineMarkieren As ToolStripMenuItem
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button_UncheckAll As Button
    Friend WithEvents Button_CheckAll As Button
    Friend WithEvents Button_ExpandAll As Button
    Friend WithEvents Button_CollapsAll As Button
    Friend WithEvents Panel_Menu As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Button2 As Button
End Class
