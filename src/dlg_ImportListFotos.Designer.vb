<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_ImportListFotos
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_ImportListFotos))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_ImportFotos = New System.Windows.Forms.Button()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Button_Ausw_BauLst = New System.Windows.Forms.Button()
        Me.StatusStrip_BTB = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_BTB = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar_BTB = New System.Windows.Forms.ToolStripProgressBar()
        Me.DataGridView_Fotos = New System.Windows.Forms.DataGridView()
        Me.No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Auswahl = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Bild = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Bilddatum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Datei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Status = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Bem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OpenFileDialog_Fotos = New System.Windows.Forms.OpenFileDialog()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button_CheckAll = New System.Windows.Forms.Button()
        Me.Button_UncheckAll = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.StatusStrip_BTB.SuspendLayout()
        CType(Me.DataGridView_Fotos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Button_Close)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Button_ImportFotos)
        Me.Panel1.Controls.Add(Me.Panel18)
        Me.Panel1.Controls.Add(Me.Button_Ausw_BauLst)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1702, 74)
        Me.Panel1.TabIndex = 1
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
        Me.Button_Close.Location = New System.Drawing.Point(1617, 0)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(85, 74)
        Me.Button_Close.TabIndex = 33
        Me.Button_Close.Text = "Schließen"
        Me.Button_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(180, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(10, 74)
        Me.Panel2.TabIndex = 34
        '
        'Button_ImportFotos
        '
        Me.Button_ImportFotos.BackColor = System.Drawing.Color.White
        Me.Button_ImportFotos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_ImportFotos.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_ImportFotos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ImportFotos.Image = My.Resources.Resources.floppy_big
        Me.Button_ImportFotos.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_ImportFotos.Location = New System.Drawing.Point(95, 0)
        Me.Button_ImportFotos.Name = "Button_ImportFotos"
        Me.Button_ImportFotos.Size = New System.Drawing.Size(85, 74)
        Me.Button_ImportFotos.TabIndex = 21
        Me.Button_ImportFotos.Text = "Speichern"
        Me.Button_ImportFotos.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_ImportFotos.UseVisualStyleBackColor = False
        '
        'Panel18
        '
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel18.Location = New System.Drawing.Point(85, 0)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(10, 74)
        Me.Panel18.TabIndex = 13
        Me.Panel18.Visible = False
        '
        'Button_Ausw_BauLst
        '
        Me.Button_Ausw_BauLst.BackColor = System.Drawing.Color.White
        Me.Button_Ausw_BauLst.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Ausw_BauLst.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Ausw_BauLst.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Ausw_BauLst.Image = My.Resources.Resources.images_big1
        Me.Button_Ausw_BauLst.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Ausw_BauLst.Location = New System.Drawing.Point(0, 0)
        Me.Button_Ausw_BauLst.Name = "Button_Ausw_BauLst"
        Me.Button_Ausw_BauLst.Size = New System.Drawing.Size(85, 74)
        Me.Button_Ausw_BauLst.TabIndex = 12
        Me.Button_Ausw_BauLst.Text = "Importieren"
        Me.Button_Ausw_BauLst.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Ausw_BauLst.UseVisualStyleBackColor = False
        '
        'StatusStrip_BTB
        '
        Me.StatusStrip_BTB.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip_BTB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_BTB, Me.ToolStripProgressBar_BTB})
        Me.StatusStrip_BTB.Location = New System.Drawing.Point(0, 491)
        Me.StatusStrip_BTB.Name = "StatusStrip_BTB"
        Me.StatusStrip_BTB.ShowItemToolTips = True
        Me.StatusStrip_BTB.Size = New System.Drawing.Size(1702, 22)
        Me.StatusStrip_BTB.TabIndex = 19
        Me.StatusStrip_BTB.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel_BTB
        '
        Me.ToolStripStatusLabel_BTB.Image = My.Resources.Resources.hourglass_bottom
        Me.ToolStripStatusLabel_BTB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel_BTB.Name = "ToolStripStatusLabel_BTB"
        Me.ToolStripStatusLabel_BTB.Size = New System.Drawing.Size(62, 17)
        Me.ToolStripStatusLabel_BTB.Text = "Bereit..."
        '
        'ToolStripProgressBar_BTB
        '
        Me.ToolStripProgressBar_BTB.Name = "ToolStripProgressBar_BTB"
        Me.ToolStripProgressBar_BTB.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar_BTB.Step = 1
        Me.ToolStripProgressBar_BTB.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'DataGridView_Fotos
        '
        Me.DataGridView_Fotos.AllowUserToAddRows = False
        Me.DataGridView_Fotos.AllowUserToDeleteRows = False
        Me.DataGridView_Fotos.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Fotos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_Fotos.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Fotos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_Fotos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView_Fotos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.No, Me.Auswahl, Me.Bild, Me.Bilddatum, Me.Datei, Me.Status, Me.Bem})
        Me.DataGridView_Fotos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Fotos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView_Fotos.Location = New System.Drawing.Point(28, 74)
        Me.DataGridView_Fotos.Name = "DataGridView_Fotos"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Fotos.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Fotos.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView_Fotos.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView_Fotos.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Fotos.RowTemplate.Height = 150
        Me.DataGridView_Fotos.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Fotos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Fotos.Size = New System.Drawing.Size(1674, 417)
        Me.DataGridView_Fotos.TabIndex = 43
        '
        'No
        '
        Me.No.HeaderText = "Nr."
        Me.No.Name = "No"
        Me.No.ReadOnly = True
        Me.No.Width = 50
        '
        'Auswahl
        '
        Me.Auswahl.HeaderText = "Auswahl"
        Me.Auswahl.Name = "Auswahl"
        Me.Auswahl.Width = 20
        '
        'Bild
        '
        Me.Bild.HeaderText = "Bild"
        Me.Bild.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Bild.Name = "Bild"
        Me.Bild.ReadOnly = True
        Me.Bild.Width = 150
        '
        'Bilddatum
        '
        Me.Bilddatum.HeaderText = "Bilddatum"
        Me.Bilddatum.Name = "Bilddatum"
        Me.Bilddatum.ReadOnly = True
        Me.Bilddatum.Width = 150
        '
        'Datei
        '
        Me.Datei.HeaderText = "Datei"
        Me.Datei.Name = "Datei"
        Me.Datei.ReadOnly = True
        Me.Datei.Width = 500
        '
        'Status
        '
        Me.Status.HeaderText = "Status"
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        Me.Status.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Status.Width = 80
        '
        'Bem
        '
        Me.Bem.HeaderText = "Bemerkung"
        Me.Bem.Name = "Bem"
        Me.Bem.ReadOnly = True
        Me.Bem.Width = 400
        '
        'OpenFileDialog_Fotos
        '
        Me.OpenFileDialog_Fotos.Filter = "Fotos |*.jpg"
        Me.OpenFileDialog_Fotos.Multiselect = True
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
        Me.Panel5.Size = New System.Drawing.Size(28, 417)
        Me.Panel5.TabIndex = 44
        '
        'Button_CheckAll
        '
        Me.Button_CheckAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_CheckAll.Image = My.Resources.Resources.check_square
        Me.Button_CheckAll.Location = New System.Drawing.Point(1, 25)
        Me.Button_CheckAll.Name = "Button_CheckAll"
        Me.Button_CheckAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_CheckAll.TabIndex = 77
        Me.Button_CheckAll.UseVisualStyleBackColor = False
        '
        'Button_UncheckAll
        '
        Me.Button_UncheckAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_UncheckAll.Image = My.Resources.Resources.square
        Me.Button_UncheckAll.Location = New System.Drawing.Point(1, 55)
        Me.Button_UncheckAll.Name = "Button_UncheckAll"
        Me.Button_UncheckAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_UncheckAll.TabIndex = 74
        Me.Button_UncheckAll.UseVisualStyleBackColor = False
        '
        'dlg_ImportListFotos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1702, 513)
        Me.Controls.Add(Me.DataGridView_Fotos)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.StatusStrip_BTB)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_ImportListFotos"
        Me.Text = "Stapelimport Fotos"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.StatusStrip_BTB.ResumeLayout(False)
        Me.StatusStrip_BTB.PerformLayout()
        CType(Me.DataGridView_Fotos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button_ImportFotos As System.Windows.Forms.Button
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Button_Ausw_BauLst As System.Windows.Forms.Button
    Friend WithEvents StatusStrip_BTB As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel_BTB As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar_BTB As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents DataGridView_Fotos As System.Windows.Forms.DataGridView
    Friend WithEvents OpenFileDialog_Fotos As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Button_CheckAll As System.Windows.Forms.Button
    Friend WithEvents Button_UncheckAll As System.Windows.Forms.Button
    Friend WithEvents No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Auswahl As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Bild As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Bilddatum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Datei As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Status As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Bem As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
