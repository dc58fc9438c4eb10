Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlg_ZoomBild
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_ZoomBild))
        Me.StatusStrip_Image = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_Name = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_DatumFile = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_DatumExif = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_Size = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel_ImageAttr = New System.Windows.Forms.Panel()
        Me.Label_ImageTxt = New System.Windows.Forms.Label()
        Me.PictureBox_AttrBB = New System.Windows.Forms.PictureBox()
        Me.PictureBox_AttrBAP = New System.Windows.Forms.PictureBox()
        Me.PictureBox_AttrLst = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Foto = New System.Windows.Forms.PictureBox()
        Me.Panel_Menu = New System.Windows.Forms.Panel()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.StatusStrip_Image.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel_ImageAttr.SuspendLayout()
        CType(Me.PictureBox_AttrBB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_AttrBAP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_AttrLst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Foto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Menu.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip_Image
        '
        Me.StatusStrip_Image.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip_Image.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_Name, Me.ToolStripStatusLabel_DatumFile, Me.ToolStripStatusLabel_DatumExif, Me.ToolStripStatusLabel_Size})
        Me.StatusStrip_Image.Location = New System.Drawing.Point(0, 509)
        Me.StatusStrip_Image.Name = "StatusStrip_Image"
        Me.StatusStrip_Image.Size = New System.Drawing.Size(856, 22)
        Me.StatusStrip_Image.TabIndex = 1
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
        'ToolStripStatusLabel_Size
        '
        Me.ToolStripStatusLabel_Size.Name = "ToolStripStatusLabel_Size"
        Me.ToolStripStatusLabel_Size.Size = New System.Drawing.Size(27, 17)
        Me.ToolStripStatusLabel_Size.Text = "Size"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel_ImageAttr)
        Me.Panel2.Controls.Add(Me.PictureBox_AttrBB)
        Me.Panel2.Controls.Add(Me.PictureBox_AttrBAP)
        Me.Panel2.Controls.Add(Me.PictureBox_AttrLst)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 461)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(856, 48)
        Me.Panel2.TabIndex = 4
        '
        'Panel_ImageAttr
        '
        Me.Panel_ImageAttr.BackColor = System.Drawing.Color.White
        Me.Panel_ImageAttr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_ImageAttr.Controls.Add(Me.Label_ImageTxt)
        Me.Panel_ImageAttr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_ImageAttr.Location = New System.Drawing.Point(87, 0)
        Me.Panel_ImageAttr.Name = "Panel_ImageAttr"
        Me.Panel_ImageAttr.Size = New System.Drawing.Size(769, 48)
        Me.Panel_ImageAttr.TabIndex = 88
        '
        'Label_ImageTxt
        '
        Me.Label_ImageTxt.AutoSize = True
        Me.Label_ImageTxt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_ImageTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ImageTxt.Location = New System.Drawing.Point(0, 0)
        Me.Label_ImageTxt.Name = "Label_ImageTxt"
        Me.Label_ImageTxt.Size = New System.Drawing.Size(13, 17)
        Me.Label_ImageTxt.TabIndex = 86
        Me.Label_ImageTxt.Text = "-"
        '
        'PictureBox_AttrBB
        '
        Me.PictureBox_AttrBB.BackColor = System.Drawing.Color.White
        Me.PictureBox_AttrBB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_AttrBB.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox_AttrBB.Image = My.Resources.Resources.sign_stop
        Me.PictureBox_AttrBB.Location = New System.Drawing.Point(58, 0)
        Me.PictureBox_AttrBB.Name = "PictureBox_AttrBB"
        Me.PictureBox_AttrBB.Size = New System.Drawing.Size(29, 48)
        Me.PictureBox_AttrBB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_AttrBB.TabIndex = 2
        Me.PictureBox_AttrBB.TabStop = False
        '
        'PictureBox_AttrBAP
        '
        Me.PictureBox_AttrBAP.BackColor = System.Drawing.Color.White
        Me.PictureBox_AttrBAP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_AttrBAP.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox_AttrBAP.Image = My.Resources.Resources.bar_chart_steps
        Me.PictureBox_AttrBAP.Location = New System.Drawing.Point(29, 0)
        Me.PictureBox_AttrBAP.Name = "PictureBox_AttrBAP"
        Me.PictureBox_AttrBAP.Size = New System.Drawing.Size(29, 48)
        Me.PictureBox_AttrBAP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_AttrBAP.TabIndex = 1
        Me.PictureBox_AttrBAP.TabStop = False
        '
        'PictureBox_AttrLst
        '
        Me.PictureBox_AttrLst.BackColor = System.Drawing.Color.White
        Me.PictureBox_AttrLst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_AttrLst.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox_AttrLst.Image = My.Resources.Resources.brick2
        Me.PictureBox_AttrLst.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_AttrLst.Name = "PictureBox_AttrLst"
        Me.PictureBox_AttrLst.Size = New System.Drawing.Size(29, 48)
        Me.PictureBox_AttrLst.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_AttrLst.TabIndex = 0
        Me.PictureBox_AttrLst.TabStop = False
        '
        'PictureBox_Foto
        '
        Me.PictureBox_Foto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox_Foto.Location = New System.Drawing.Point(0, 74)
        Me.PictureBox_Foto.Name = "PictureBox_Foto"
        Me.PictureBox_Foto.Size = New System.Drawing.Size(856, 387)
        Me.PictureBox_Foto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Foto.TabIndex = 0
        Me.PictureBox_Foto.TabStop = False
        '
        'Panel_Menu
        '
        Me.Panel_Menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel_Menu.Controls.Add(Me.Button_Close)
        Me.Panel_Menu.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Menu.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Menu.Name = "Panel_Menu"
        Me.Panel_Menu.Size = New System.Drawing.Size(856, 74)
        Me.Panel_Menu.TabIndex = 44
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
        Me.Button_Close.Location = New System.Drawing.Point(771, 0)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(85, 74)
        Me.Button_Close.TabIndex = 32
        Me.Button_Close.Text = "Schließen"
        Me.Button_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'dlg_ZoomBild
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(856, 531)
        Me.Controls.Add(Me.PictureBox_Foto)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip_Image)
        Me.Controls.Add(Me.Panel_Menu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_ZoomBild"
        Me.Text = "Bild"
        Me.StatusStrip_Image.ResumeLayout(False)
        Me.StatusStrip_Image.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel_ImageAttr.ResumeLayout(False)
        Me.Panel_ImageAttr.PerformLayout()
        CType(Me.PictureBox_AttrBB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_AttrBAP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_AttrLst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Foto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Menu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox_Foto As PictureBox
    Friend WithEvents StatusStrip_Image As StatusStrip
    Friend WithEvents ToolStripStatusLabel_Size As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_Name As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_DatumFile As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_DatumExif As ToolStripStatusLabel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents PictureBox_AttrBB As PictureBox
    Friend WithEvents PictureBox_AttrBAP As PictureBox
    Friend WithEvents PictureBox_AttrLst As PictureBox
    Friend WithEvents Panel_ImageAttr As Panel
    Friend WithEvents Label_ImageTxt As Label
    Friend WithEvents Panel_Menu As Panel
    Friend WithEvents Button_Close As Button
End Class
