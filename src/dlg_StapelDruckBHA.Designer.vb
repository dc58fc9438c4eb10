<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlg_StapelDruckBHA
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
        Me.components = New System.ComponentModel.Container()
        Me.ListView_BHA = New System.Windows.Forms.ListView()
        Me.ColumnHeader26 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader29 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList_Status = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel_Menu = New System.Windows.Forms.Panel()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Button_DruckenBHA = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog_Druck = New System.Windows.Forms.FolderBrowserDialog()
        Me.StatusStrip_MainWindow = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_Main = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar_Main = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button_CheckAll = New System.Windows.Forms.Button()
        Me.Button_UncheckAll = New System.Windows.Forms.Button()
        Me.Panel_Dir = New System.Windows.Forms.Panel()
        Me.Label_Dir = New System.Windows.Forms.Label()
        Me.Button_SelectTrgDir = New System.Windows.Forms.Button()
        Me.Panel_Menu.SuspendLayout()
        Me.StatusStrip_MainWindow.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel_Dir.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView_BHA
        '
        Me.ListView_BHA.AllowDrop = True
        Me.ListView_BHA.CheckBoxes = True
        Me.ListView_BHA.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader26, Me.ColumnHeader29, Me.ColumnHeader2, Me.ColumnHeader1})
        Me.ListView_BHA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_BHA.FullRowSelect = True
        Me.ListView_BHA.GridLines = True
        Me.ListView_BHA.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView_BHA.HideSelection = False
        Me.ListView_BHA.Location = New System.Drawing.Point(30, 74)
        Me.ListView_BHA.MultiSelect = False
        Me.ListView_BHA.Name = "ListView_BHA"
        Me.ListView_BHA.Size = New System.Drawing.Size(770, 326)
        Me.ListView_BHA.SmallImageList = Me.ImageList_Status
        Me.ListView_BHA.TabIndex = 36
        Me.ListView_BHA.UseCompatibleStateImageBehavior = False
        Me.ListView_BHA.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "Nr."
        Me.ColumnHeader26.Width = 80
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "Bezeichnung"
        Me.ColumnHeader29.Width = 200
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Druckdatum"
        Me.ColumnHeader2.Width = 75
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Verzeichnis"
        Me.ColumnHeader1.Width = 400
        '
        'ImageList_Status
        '
        Me.ImageList_Status.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList_Status.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList_Status.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel_Menu
        '
        Me.Panel_Menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel_Menu.Controls.Add(Me.Button_Close)
        Me.Panel_Menu.Controls.Add(Me.Panel14)
        Me.Panel_Menu.Controls.Add(Me.Button_DruckenBHA)
        Me.Panel_Menu.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Menu.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Menu.Name = "Panel_Menu"
        Me.Panel_Menu.Size = New System.Drawing.Size(800, 74)
        Me.Panel_Menu.TabIndex = 37
        '
        'Button_Close
        '
        Me.Button_Close.BackColor = System.Drawing.Color.White
        Me.Button_Close.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Close.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button_Close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Close.Image = My.Resources.Resources.box_arrow_right_big
        Me.Button_Close.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Close.Location = New System.Drawing.Point(715, 0)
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
        Me.Panel14.Location = New System.Drawing.Point(85, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(10, 74)
        Me.Panel14.TabIndex = 31
        '
        'Button_DruckenBHA
        '
        Me.Button_DruckenBHA.BackColor = System.Drawing.Color.White
        Me.Button_DruckenBHA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_DruckenBHA.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_DruckenBHA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_DruckenBHA.Image = My.Resources.Resources.printer_big
        Me.Button_DruckenBHA.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_DruckenBHA.Location = New System.Drawing.Point(0, 0)
        Me.Button_DruckenBHA.Name = "Button_DruckenBHA"
        Me.Button_DruckenBHA.Size = New System.Drawing.Size(85, 74)
        Me.Button_DruckenBHA.TabIndex = 57
        Me.Button_DruckenBHA.Text = "PDF Druck"
        Me.Button_DruckenBHA.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_DruckenBHA.UseVisualStyleBackColor = False
        '
        'StatusStrip_MainWindow
        '
        Me.StatusStrip_MainWindow.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip_MainWindow.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_Main, Me.ToolStripProgressBar_Main, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel1})
        Me.StatusStrip_MainWindow.Location = New System.Drawing.Point(0, 428)
        Me.StatusStrip_MainWindow.Name = "StatusStrip_MainWindow"
        Me.StatusStrip_MainWindow.ShowItemToolTips = True
        Me.StatusStrip_MainWindow.Size = New System.Drawing.Size(800, 22)
        Me.StatusStrip_MainWindow.TabIndex = 38
        Me.StatusStrip_MainWindow.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel_Main
        '
        Me.ToolStripStatusLabel_Main.Image = My.Resources.Resources.hourglass_bottom
        Me.ToolStripStatusLabel_Main.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel_Main.Name = "ToolStripStatusLabel_Main"
        Me.ToolStripStatusLabel_Main.Size = New System.Drawing.Size(62, 17)
        Me.ToolStripStatusLabel_Main.Text = "Bereit..."
        '
        'ToolStripProgressBar_Main
        '
        Me.ToolStripProgressBar_Main.Name = "ToolStripProgressBar_Main"
        Me.ToolStripProgressBar_Main.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar_Main.Step = 1
        Me.ToolStripProgressBar_Main.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'Panel5
        '
        Me.Panel5.AutoSize = True
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.Controls.Add(Me.Button_CheckAll)
        Me.Panel5.Controls.Add(Me.Button_UncheckAll)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 74)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(30, 354)
        Me.Panel5.TabIndex = 45
        '
        'Button_CheckAll
        '
        Me.Button_CheckAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_CheckAll.Image = My.Resources.Resources.check_square
        Me.Button_CheckAll.Location = New System.Drawing.Point(3, 20)
        Me.Button_CheckAll.Name = "Button_CheckAll"
        Me.Button_CheckAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_CheckAll.TabIndex = 77
        Me.Button_CheckAll.UseVisualStyleBackColor = False
        '
        'Button_UncheckAll
        '
        Me.Button_UncheckAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_UncheckAll.Image = My.Resources.Resources.square
        Me.Button_UncheckAll.Location = New System.Drawing.Point(3, 50)
        Me.Button_UncheckAll.Name = "Button_UncheckAll"
        Me.Button_UncheckAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_UncheckAll.TabIndex = 74
        Me.Button_UncheckAll.UseVisualStyleBackColor = False
        '
        'Panel_Dir
        '
        Me.Panel_Dir.BackColor = System.Drawing.Color.White
        Me.Panel_Dir.Controls.Add(Me.Label_Dir)
        Me.Panel_Dir.Controls.Add(Me.Button_SelectTrgDir)
        Me.Panel_Dir.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_Dir.Location = New System.Drawing.Point(30, 400)
        Me.Panel_Dir.Name = "Panel_Dir"
        Me.Panel_Dir.Size = New System.Drawing.Size(770, 28)
        Me.Panel_Dir.TabIndex = 46
        '
        'Label_Dir
        '
        Me.Label_Dir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Dir.Location = New System.Drawing.Point(24, 0)
        Me.Label_Dir.Name = "Label_Dir"
        Me.Label_Dir.Size = New System.Drawing.Size(746, 28)
        Me.Label_Dir.TabIndex = 76
        Me.Label_Dir.Text = "---"
        Me.Label_Dir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_SelectTrgDir
        '
        Me.Button_SelectTrgDir.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_SelectTrgDir.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_SelectTrgDir.Image = My.Resources.Resources.device_hdd
        Me.Button_SelectTrgDir.Location = New System.Drawing.Point(0, 0)
        Me.Button_SelectTrgDir.Name = "Button_SelectTrgDir"
        Me.Button_SelectTrgDir.Size = New System.Drawing.Size(24, 28)
        Me.Button_SelectTrgDir.TabIndex = 75
        Me.Button_SelectTrgDir.UseVisualStyleBackColor = False
        '
        'dlg_StapelDruckBHA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.ListView_BHA)
        Me.Controls.Add(Me.Panel_Dir)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.StatusStrip_MainWindow)
        Me.Controls.Add(Me.Panel_Menu)
        Me.Icon = My.Resources.Resources.logo_md
        Me.Name = "dlg_StapelDruckBHA"
        Me.Text = "Drucken Behinderungen"
        Me.Panel_Menu.ResumeLayout(False)
        Me.Panel_Menu.PerformLayout()
        Me.StatusStrip_MainWindow.ResumeLayout(False)
        Me.StatusStrip_MainWindow.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel_Dir.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ListView_BHA As ListView
    Friend WithEvents ColumnHeader26 As ColumnHeader
    Friend WithEvents ColumnHeader29 As ColumnHeader
    Friend WithEvents Panel_Menu As Panel
    Friend WithEvents Button_Close As Button
    Friend WithEvents Panel14 As Panel
    Friend WithEvents Button_DruckenBHA As Button
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents FolderBrowserDialog_Druck As FolderBrowserDialog
    Friend WithEvents StatusStrip_MainWindow As StatusStrip
    Friend WithEvents ToolStripStatusLabel_Main As ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar_Main As ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Button_CheckAll As Button
    Friend WithEvents Button_UncheckAll As Button
    Friend WithEvents Panel_Dir As Panel
    Friend WithEvents Label_Dir As Label
    Friend WithEvents Button_SelectTrgDir As Button
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ImageList_Status As ImageList
End Class
