<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_ImageAttributes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_ImageAttributes))
        Me.StatusStrip_Image = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_Name = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_DatumFile = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_DatumExif = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox_ImageTxt = New System.Windows.Forms.GroupBox()
        Me.TextBox_ImageTxt = New System.Windows.Forms.TextBox()
        Me.PictureBox_Foto = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TreeView_BAP = New System.Windows.Forms.TreeView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TreeView_Lst = New System.Windows.Forms.TreeView()
        Me.Panel_Menu = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.StatusStrip_Image.SuspendLayout()
        Me.GroupBox_ImageTxt.SuspendLayout()
        CType(Me.PictureBox_Foto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel_Menu.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip_Image
        '
        Me.StatusStrip_Image.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip_Image.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_Name, Me.ToolStripStatusLabel_DatumFile, Me.ToolStripStatusLabel_DatumExif})
        Me.StatusStrip_Image.Location = New System.Drawing.Point(0, 74)
        Me.StatusStrip_Image.Name = "StatusStrip_Image"
        Me.StatusStrip_Image.Size = New System.Drawing.Size(906, 22)
        Me.StatusStrip_Image.TabIndex = 2
        Me.StatusStrip_Image.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel_Name
        '
        Me.ToolStripStatusLabel_Name.Name = "ToolStripStatusLabel_Name"
        Me.ToolStripStatusLabel_Name.Size = New System.Drawing.Size(39, 17)
        Me.ToolStripStatusLabel_Name.Text = "Name"
        Me.ToolStripStatusLabel_Name.ToolTipText = "Dateiname"
        '
        'ToolStripStatusLabel_DatumFile
        '
        Me.ToolStripStatusLabel_DatumFile.Name = "ToolStripStatusLabel_DatumFile"
        Me.ToolStripStatusLabel_DatumFile.Size = New System.Drawing.Size(43, 17)
        Me.ToolStripStatusLabel_DatumFile.Text = "Datum"
        Me.ToolStripStatusLabel_DatumFile.ToolTipText = "Datum Datei"
        '
        'ToolStripStatusLabel_DatumExif
        '
        Me.ToolStripStatusLabel_DatumExif.Name = "ToolStripStatusLabel_DatumExif"
        Me.ToolStripStatusLabel_DatumExif.Size = New System.Drawing.Size(43, 17)
        Me.ToolStripStatusLabel_DatumExif.Text = "Datum"
        Me.ToolStripStatusLabel_DatumExif.ToolTipText = "Datum Aufnahme"
        '
        'GroupBox_ImageTxt
        '
        Me.GroupBox_ImageTxt.Controls.Add(Me.TextBox_ImageTxt)
        Me.GroupBox_ImageTxt.Controls.Add(Me.PictureBox_Foto)
        Me.GroupBox_ImageTxt.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox_ImageTxt.Location = New System.Drawing.Point(0, 96)
        Me.GroupBox_ImageTxt.Name = "GroupBox_ImageTxt"
        Me.GroupBox_ImageTxt.Size = New System.Drawing.Size(906, 113)
        Me.GroupBox_ImageTxt.TabIndex = 4
        Me.GroupBox_ImageTxt.TabStop = False
        Me.GroupBox_ImageTxt.Text = "Beschriftung"
        '
        'TextBox_ImageTxt
        '
        Me.TextBox_ImageTxt.BackColor = System.Drawing.Color.White
        Me.TextBox_ImageTxt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_ImageTxt.Location = New System.Drawing.Point(130, 16)
        Me.TextBox_ImageTxt.Multiline = True
        Me.TextBox_ImageTxt.Name = "TextBox_ImageTxt"
        Me.TextBox_ImageTxt.Size = New System.Drawing.Size(773, 94)
        Me.TextBox_ImageTxt.TabIndex = 0
        '
        'PictureBox_Foto
        '
        Me.PictureBox_Foto.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox_Foto.Location = New System.Drawing.Point(3, 16)
        Me.PictureBox_Foto.Name = "PictureBox_Foto"
        Me.PictureBox_Foto.Size = New System.Drawing.Size(127, 94)
        Me.PictureBox_Foto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Foto.TabIndex = 1
        Me.PictureBox_Foto.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TreeView_BAP)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 209)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(541, 342)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Bauablauf"
        '
        'TreeView_BAP
        '
        Me.TreeView_BAP.BackColor = System.Drawing.Color.White
        Me.TreeView_BAP.CheckBoxes = True
        Me.TreeView_BAP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_BAP.Location = New System.Drawing.Point(3, 16)
        Me.TreeView_BAP.Name = "TreeView_BAP"
        Me.TreeView_BAP.Size = New System.Drawing.Size(535, 323)
        Me.TreeView_BAP.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TreeView_Lst)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox2.Location = New System.Drawing.Point(544, 209)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(362, 342)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Bauleistung"
        '
        'TreeView_Lst
        '
        Me.TreeView_Lst.BackColor = System.Drawing.Color.White
        Me.TreeView_Lst.CheckBoxes = True
        Me.TreeView_Lst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_Lst.Location = New System.Drawing.Point(3, 16)
        Me.TreeView_Lst.Name = "TreeView_Lst"
        Me.TreeView_Lst.Size = New System.Drawing.Size(356, 323)
        Me.TreeView_Lst.TabIndex = 1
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
        Me.Panel_Menu.Size = New System.Drawing.Size(906, 74)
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
        Me.Button1.Location = New System.Drawing.Point(821, 0)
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
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter1.Location = New System.Drawing.Point(541, 209)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 342)
        Me.Splitter1.TabIndex = 43
        Me.Splitter1.TabStop = False
        '
        'dlg_ImageAttributes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(906, 551)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox_ImageTxt)
        Me.Controls.Add(Me.StatusStrip_Image)
        Me.Controls.Add(Me.Panel_Menu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_ImageAttributes"
        Me.Text = "Erweiterte Bildeigenschaften"
        Me.StatusStrip_Image.ResumeLayout(False)
        Me.StatusStrip_Image.PerformLayout()
        Me.GroupBox_ImageTxt.ResumeLayout(False)
        Me.GroupBox_ImageTxt.PerformLayout()
        CType(Me.PictureBox_Foto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel_Menu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip_Image As StatusStrip
    Friend WithEvents ToolStripStatusLabel_Name As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_DatumFile As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_DatumExif As ToolStripStatusLabel
    Friend WithEvents GroupBox_ImageTxt As GroupBox
    Friend WithEvents TextBox_ImageTxt As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents TreeView_BAP As TreeView
    Friend WithEvents TreeView_Lst As TreeView
    Friend WithEvents PictureBox_Foto As PictureBox
    Friend WithEvents Panel_Menu As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Button2 As Button
    Friend WithEvents Splitter1 As Splitter
End Class
