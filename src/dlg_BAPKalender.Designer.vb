<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_BAPKalender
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_BAPKalender))
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Button_DeleteKalender = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Button_SpeichernKalenderFreieTage = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button_SpeichernKalender = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button_KalenderAbbruch = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel_KalenderName = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_NeuKalendername = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_NeuerKalender = New System.Windows.Forms.Button()
        Me.GroupBox_AT = New System.Windows.Forms.GroupBox()
        Me.CheckBox_So = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Sa = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Fr = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Do = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Mi = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Di = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Mo = New System.Windows.Forms.CheckBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.GroupBox_FreieTage = New System.Windows.Forms.GroupBox()
        Me.DataGridView_BAPKalender = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox_Kalender = New System.Windows.Forms.GroupBox()
        Me.ComboBox_Kalender = New System.Windows.Forms.ComboBox()
        Me.Panel9.SuspendLayout()
        Me.Panel_KalenderName.SuspendLayout()
        Me.GroupBox_AT.SuspendLayout()
        Me.GroupBox_FreieTage.SuspendLayout()
        CType(Me.DataGridView_BAPKalender, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Kalender.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel9.Controls.Add(Me.Button_Close)
        Me.Panel9.Controls.Add(Me.Panel15)
        Me.Panel9.Controls.Add(Me.Button_DeleteKalender)
        Me.Panel9.Controls.Add(Me.Panel8)
        Me.Panel9.Controls.Add(Me.Button_SpeichernKalenderFreieTage)
        Me.Panel9.Controls.Add(Me.Panel6)
        Me.Panel9.Controls.Add(Me.Button_SpeichernKalender)
        Me.Panel9.Controls.Add(Me.Panel5)
        Me.Panel9.Controls.Add(Me.Button_KalenderAbbruch)
        Me.Panel9.Controls.Add(Me.Panel4)
        Me.Panel9.Controls.Add(Me.Panel_KalenderName)
        Me.Panel9.Controls.Add(Me.Panel2)
        Me.Panel9.Controls.Add(Me.Button_NeuerKalender)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(937, 74)
        Me.Panel9.TabIndex = 6
        '
        'Button_Close
        '
        Me.Button_Close.BackColor = System.Drawing.Color.White
        Me.Button_Close.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Close.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button_Close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Close.Image = My.Resources.Resources.box_arrow_right_big
        Me.Button_Close.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Close.Location = New System.Drawing.Point(845, 0)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(92, 74)
        Me.Button_Close.TabIndex = 72
        Me.Button_Close.Text = "Schließen"
        Me.Button_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'Panel15
        '
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel15.Location = New System.Drawing.Point(726, 0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(10, 74)
        Me.Panel15.TabIndex = 73
        '
        'Button_DeleteKalender
        '
        Me.Button_DeleteKalender.BackColor = System.Drawing.Color.White
        Me.Button_DeleteKalender.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_DeleteKalender.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_DeleteKalender.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_DeleteKalender.Image = My.Resources.Resources.trash3_big
        Me.Button_DeleteKalender.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_DeleteKalender.Location = New System.Drawing.Point(634, 0)
        Me.Button_DeleteKalender.Name = "Button_DeleteKalender"
        Me.Button_DeleteKalender.Size = New System.Drawing.Size(92, 74)
        Me.Button_DeleteKalender.TabIndex = 48
        Me.Button_DeleteKalender.Text = "Löschen"
        Me.Button_DeleteKalender.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_DeleteKalender.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel8.Location = New System.Drawing.Point(624, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(10, 74)
        Me.Panel8.TabIndex = 37
        '
        'Button_SpeichernKalenderFreieTage
        '
        Me.Button_SpeichernKalenderFreieTage.BackColor = System.Drawing.Color.White
        Me.Button_SpeichernKalenderFreieTage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_SpeichernKalenderFreieTage.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_SpeichernKalenderFreieTage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SpeichernKalenderFreieTage.Image = My.Resources.Resources.floppy_big
        Me.Button_SpeichernKalenderFreieTage.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_SpeichernKalenderFreieTage.Location = New System.Drawing.Point(532, 0)
        Me.Button_SpeichernKalenderFreieTage.Name = "Button_SpeichernKalenderFreieTage"
        Me.Button_SpeichernKalenderFreieTage.Size = New System.Drawing.Size(92, 74)
        Me.Button_SpeichernKalenderFreieTage.TabIndex = 18
        Me.Button_SpeichernKalenderFreieTage.Text = "Speichern"
        Me.Button_SpeichernKalenderFreieTage.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_SpeichernKalenderFreieTage.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel6.Location = New System.Drawing.Point(522, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(10, 74)
        Me.Panel6.TabIndex = 47
        '
        'Button_SpeichernKalender
        '
        Me.Button_SpeichernKalender.BackColor = System.Drawing.Color.White
        Me.Button_SpeichernKalender.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_SpeichernKalender.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_SpeichernKalender.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SpeichernKalender.Image = My.Resources.Resources.floppy_big
        Me.Button_SpeichernKalender.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_SpeichernKalender.Location = New System.Drawing.Point(430, 0)
        Me.Button_SpeichernKalender.Name = "Button_SpeichernKalender"
        Me.Button_SpeichernKalender.Size = New System.Drawing.Size(92, 74)
        Me.Button_SpeichernKalender.TabIndex = 46
        Me.Button_SpeichernKalender.Text = "Speichern"
        Me.Button_SpeichernKalender.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_SpeichernKalender.UseVisualStyleBackColor = False
        Me.Button_SpeichernKalender.Visible = False
        '
        'Panel5
        '
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(420, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(10, 74)
        Me.Panel5.TabIndex = 45
        Me.Panel5.Visible = False
        '
        'Button_KalenderAbbruch
        '
        Me.Button_KalenderAbbruch.BackColor = System.Drawing.Color.White
        Me.Button_KalenderAbbruch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_KalenderAbbruch.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_KalenderAbbruch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_KalenderAbbruch.Image = My.Resources.Resources.x_circle_big
        Me.Button_KalenderAbbruch.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_KalenderAbbruch.Location = New System.Drawing.Point(328, 0)
        Me.Button_KalenderAbbruch.Name = "Button_KalenderAbbruch"
        Me.Button_KalenderAbbruch.Size = New System.Drawing.Size(92, 74)
        Me.Button_KalenderAbbruch.TabIndex = 43
        Me.Button_KalenderAbbruch.Text = "Abbrechen"
        Me.Button_KalenderAbbruch.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_KalenderAbbruch.UseVisualStyleBackColor = False
        Me.Button_KalenderAbbruch.Visible = False
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(318, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(10, 74)
        Me.Panel4.TabIndex = 44
        Me.Panel4.Visible = False
        '
        'Panel_KalenderName
        '
        Me.Panel_KalenderName.Controls.Add(Me.Label1)
        Me.Panel_KalenderName.Controls.Add(Me.TextBox_NeuKalendername)
        Me.Panel_KalenderName.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel_KalenderName.Location = New System.Drawing.Point(102, 0)
        Me.Panel_KalenderName.Name = "Panel_KalenderName"
        Me.Panel_KalenderName.Size = New System.Drawing.Size(216, 74)
        Me.Panel_KalenderName.TabIndex = 42
        Me.Panel_KalenderName.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Kalendername"
        '
        'TextBox_NeuKalendername
        '
        Me.TextBox_NeuKalendername.Location = New System.Drawing.Point(6, 28)
        Me.TextBox_NeuKalendername.Name = "TextBox_NeuKalendername"
        Me.TextBox_NeuKalendername.Size = New System.Drawing.Size(204, 20)
        Me.TextBox_NeuKalendername.TabIndex = 43
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(92, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(10, 74)
        Me.Panel2.TabIndex = 40
        Me.Panel2.Visible = False
        '
        'Button_NeuerKalender
        '
        Me.Button_NeuerKalender.BackColor = System.Drawing.Color.White
        Me.Button_NeuerKalender.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_NeuerKalender.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_NeuerKalender.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_NeuerKalender.Image = My.Resources.Resources.check_circle_big
        Me.Button_NeuerKalender.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_NeuerKalender.Location = New System.Drawing.Point(0, 0)
        Me.Button_NeuerKalender.Name = "Button_NeuerKalender"
        Me.Button_NeuerKalender.Size = New System.Drawing.Size(92, 74)
        Me.Button_NeuerKalender.TabIndex = 38
        Me.Button_NeuerKalender.Text = "Neuer Kalender"
        Me.Button_NeuerKalender.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_NeuerKalender.UseVisualStyleBackColor = False
        '
        'GroupBox_AT
        '
        Me.GroupBox_AT.Controls.Add(Me.CheckBox_So)
        Me.GroupBox_AT.Controls.Add(Me.CheckBox_Sa)
        Me.GroupBox_AT.Controls.Add(Me.CheckBox_Fr)
        Me.GroupBox_AT.Controls.Add(Me.CheckBox_Do)
        Me.GroupBox_AT.Controls.Add(Me.CheckBox_Mi)
        Me.GroupBox_AT.Controls.Add(Me.CheckBox_Di)
        Me.GroupBox_AT.Controls.Add(Me.CheckBox_Mo)
        Me.GroupBox_AT.Location = New System.Drawing.Point(0, 142)
        Me.GroupBox_AT.Name = "GroupBox_AT"
        Me.GroupBox_AT.Size = New System.Drawing.Size(92, 308)
        Me.GroupBox_AT.TabIndex = 11
        Me.GroupBox_AT.TabStop = False
        Me.GroupBox_AT.Text = "Arbeitstage"
        '
        'CheckBox_So
        '
        Me.CheckBox_So.Location = New System.Drawing.Point(6, 169)
        Me.CheckBox_So.Name = "CheckBox_So"
        Me.CheckBox_So.Size = New System.Drawing.Size(81, 21)
        Me.CheckBox_So.TabIndex = 7
        Me.CheckBox_So.Text = "Sonntag"
        Me.CheckBox_So.UseVisualStyleBackColor = True
        '
        'CheckBox_Sa
        '
        Me.CheckBox_Sa.Location = New System.Drawing.Point(6, 144)
        Me.CheckBox_Sa.Name = "CheckBox_Sa"
        Me.CheckBox_Sa.Size = New System.Drawing.Size(81, 21)
        Me.CheckBox_Sa.TabIndex = 6
        Me.CheckBox_Sa.Text = "Samstag"
        Me.CheckBox_Sa.UseVisualStyleBackColor = True
        '
        'CheckBox_Fr
        '
        Me.CheckBox_Fr.Checked = True
        Me.CheckBox_Fr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Fr.Location = New System.Drawing.Point(6, 119)
        Me.CheckBox_Fr.Name = "CheckBox_Fr"
        Me.CheckBox_Fr.Size = New System.Drawing.Size(81, 21)
        Me.CheckBox_Fr.TabIndex = 5
        Me.CheckBox_Fr.Text = "Freitag"
        Me.CheckBox_Fr.UseVisualStyleBackColor = True
        '
        'CheckBox_Do
        '
        Me.CheckBox_Do.Checked = True
        Me.CheckBox_Do.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Do.Location = New System.Drawing.Point(6, 94)
        Me.CheckBox_Do.Name = "CheckBox_Do"
        Me.CheckBox_Do.Size = New System.Drawing.Size(81, 21)
        Me.CheckBox_Do.TabIndex = 4
        Me.CheckBox_Do.Text = "Donnerstag"
        Me.CheckBox_Do.UseVisualStyleBackColor = True
        '
        'CheckBox_Mi
        '
        Me.CheckBox_Mi.Checked = True
        Me.CheckBox_Mi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Mi.Location = New System.Drawing.Point(6, 69)
        Me.CheckBox_Mi.Name = "CheckBox_Mi"
        Me.CheckBox_Mi.Size = New System.Drawing.Size(81, 21)
        Me.CheckBox_Mi.TabIndex = 3
        Me.CheckBox_Mi.Text = "Mittwoch"
        Me.CheckBox_Mi.UseVisualStyleBackColor = True
        '
        'CheckBox_Di
        '
        Me.CheckBox_Di.Checked = True
        Me.CheckBox_Di.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Di.Location = New System.Drawing.Point(6, 44)
        Me.CheckBox_Di.Name = "CheckBox_Di"
        Me.CheckBox_Di.Size = New System.Drawing.Size(81, 21)
        Me.CheckBox_Di.TabIndex = 2
        Me.CheckBox_Di.Text = "Dienstag"
        Me.CheckBox_Di.UseVisualStyleBackColor = True
        '
        'CheckBox_Mo
        '
        Me.CheckBox_Mo.Checked = True
        Me.CheckBox_Mo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Mo.Location = New System.Drawing.Point(6, 19)
        Me.CheckBox_Mo.Name = "CheckBox_Mo"
        Me.CheckBox_Mo.Size = New System.Drawing.Size(81, 21)
        Me.CheckBox_Mo.TabIndex = 1
        Me.CheckBox_Mo.Text = "Montag"
        Me.CheckBox_Mo.UseVisualStyleBackColor = True
        '
        'BackgroundWorker1
        '
        '
        'GroupBox_FreieTage
        '
        Me.GroupBox_FreieTage.Controls.Add(Me.DataGridView_BAPKalender)
        Me.GroupBox_FreieTage.Location = New System.Drawing.Point(92, 142)
        Me.GroupBox_FreieTage.Name = "GroupBox_FreieTage"
        Me.GroupBox_FreieTage.Size = New System.Drawing.Size(708, 308)
        Me.GroupBox_FreieTage.TabIndex = 12
        Me.GroupBox_FreieTage.TabStop = False
        Me.GroupBox_FreieTage.Text = "Ausnahmen"
        '
        'DataGridView_BAPKalender
        '
        Me.DataGridView_BAPKalender.AllowUserToResizeRows = False
        Me.DataGridView_BAPKalender.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_BAPKalender.ColumnHeadersHeight = 25
        Me.DataGridView_BAPKalender.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView_BAPKalender.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.DataGridView_BAPKalender.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_BAPKalender.Location = New System.Drawing.Point(3, 16)
        Me.DataGridView_BAPKalender.MultiSelect = False
        Me.DataGridView_BAPKalender.Name = "DataGridView_BAPKalender"
        Me.DataGridView_BAPKalender.RowHeadersVisible = False
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        Me.DataGridView_BAPKalender.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView_BAPKalender.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_BAPKalender.Size = New System.Drawing.Size(702, 289)
        Me.DataGridView_BAPKalender.TabIndex = 11
        '
        'Column1
        '
        Me.Column1.HeaderText = "Bezeichnung"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 250
        '
        'Column2
        '
        Me.Column2.HeaderText = "von"
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        Me.Column3.HeaderText = "bis"
        Me.Column3.Name = "Column3"
        '
        'GroupBox_Kalender
        '
        Me.GroupBox_Kalender.Controls.Add(Me.ComboBox_Kalender)
        Me.GroupBox_Kalender.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox_Kalender.Location = New System.Drawing.Point(0, 74)
        Me.GroupBox_Kalender.Name = "GroupBox_Kalender"
        Me.GroupBox_Kalender.Size = New System.Drawing.Size(937, 50)
        Me.GroupBox_Kalender.TabIndex = 13
        Me.GroupBox_Kalender.TabStop = False
        Me.GroupBox_Kalender.Text = "Kalender"
        '
        'ComboBox_Kalender
        '
        Me.ComboBox_Kalender.FormattingEnabled = True
        Me.ComboBox_Kalender.Location = New System.Drawing.Point(12, 19)
        Me.ComboBox_Kalender.Name = "ComboBox_Kalender"
        Me.ComboBox_Kalender.Size = New System.Drawing.Size(248, 21)
        Me.ComboBox_Kalender.TabIndex = 8
        '
        'dlg_BAPKalender
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(937, 450)
        Me.Controls.Add(Me.GroupBox_Kalender)
        Me.Controls.Add(Me.GroupBox_FreieTage)
        Me.Controls.Add(Me.GroupBox_AT)
        Me.Controls.Add(Me.Panel9)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_BAPKalender"
        Me.Text = "Kalendereinstellungen"
        Me.Panel9.ResumeLayout(False)
        Me.Panel_KalenderName.ResumeLayout(False)
        Me.Panel_KalenderName.PerformLayout()
        Me.GroupBox_AT.ResumeLayout(False)
        Me.GroupBox_FreieTage.ResumeLayout(False)
        CType(Me.DataGridView_BAPKalender, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Kalender.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Button_SpeichernKalenderFreieTage As System.Windows.Forms.Button
    Friend WithEvents GroupBox_AT As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_So As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Sa As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Fr As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Do As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Mi As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Di As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Mo As System.Windows.Forms.CheckBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents GroupBox_FreieTage As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_BAPKalender As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button_NeuerKalender As System.Windows.Forms.Button
    Friend WithEvents Button_KalenderAbbruch As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel_KalenderName As System.Windows.Forms.Panel
    Friend WithEvents TextBox_NeuKalendername As System.Windows.Forms.TextBox
    Friend WithEvents Button_SpeichernKalender As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Kalender As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_Kalender As System.Windows.Forms.ComboBox
    Friend WithEvents Button_DeleteKalender As System.Windows.Forms.Button
    Friend WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
End Class
