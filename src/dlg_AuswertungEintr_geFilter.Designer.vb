<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlg_AuswertungEinträgeFilter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_AuswertungEinträgeFilter))
        Me.Panel_Menu = New System.Windows.Forms.Panel()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button_Apply = New System.Windows.Forms.Button()
        Me.GroupBox_Filter = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Datum = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker_bis = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_von = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TreeView_Intern = New System.Windows.Forms.TreeView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_CheckAll = New System.Windows.Forms.Button()
        Me.Button_UncheckAll = New System.Windows.Forms.Button()
        Me.GroupBox_Firma = New System.Windows.Forms.GroupBox()
        Me.TreeView_Remarks = New System.Windows.Forms.TreeView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Panel_Menu.SuspendLayout()
        Me.GroupBox_Filter.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox_Firma.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_Menu
        '
        Me.Panel_Menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel_Menu.Controls.Add(Me.Button_Close)
        Me.Panel_Menu.Controls.Add(Me.Panel6)
        Me.Panel_Menu.Controls.Add(Me.Button_Apply)
        Me.Panel_Menu.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Menu.ForeColor = System.Drawing.Color.Black
        Me.Panel_Menu.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Menu.Name = "Panel_Menu"
        Me.Panel_Menu.Size = New System.Drawing.Size(800, 74)
        Me.Panel_Menu.TabIndex = 19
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
        Me.Button_Close.Location = New System.Drawing.Point(715, 0)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(85, 74)
        Me.Button_Close.TabIndex = 32
        Me.Button_Close.Text = "Schließen"
        Me.Button_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel6.Location = New System.Drawing.Point(85, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(10, 74)
        Me.Panel6.TabIndex = 33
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
        'GroupBox_Filter
        '
        Me.GroupBox_Filter.BackColor = System.Drawing.Color.White
        Me.GroupBox_Filter.Controls.Add(Me.CheckBox_Datum)
        Me.GroupBox_Filter.Controls.Add(Me.DateTimePicker_bis)
        Me.GroupBox_Filter.Controls.Add(Me.DateTimePicker_von)
        Me.GroupBox_Filter.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox_Filter.ForeColor = System.Drawing.Color.Black
        Me.GroupBox_Filter.Location = New System.Drawing.Point(0, 74)
        Me.GroupBox_Filter.Name = "GroupBox_Filter"
        Me.GroupBox_Filter.Size = New System.Drawing.Size(800, 52)
        Me.GroupBox_Filter.TabIndex = 41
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TreeView_Intern)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(395, 126)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(405, 324)
        Me.GroupBox1.TabIndex = 46
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Interne Einträge"
        '
        'TreeView_Intern
        '
        Me.TreeView_Intern.BackColor = System.Drawing.Color.White
        Me.TreeView_Intern.CheckBoxes = True
        Me.TreeView_Intern.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_Intern.Location = New System.Drawing.Point(31, 16)
        Me.TreeView_Intern.Name = "TreeView_Intern"
        Me.TreeView_Intern.Size = New System.Drawing.Size(371, 305)
        Me.TreeView_Intern.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.Button_CheckAll)
        Me.Panel2.Controls.Add(Me.Button_UncheckAll)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(3, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(28, 305)
        Me.Panel2.TabIndex = 4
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
        'Button_UncheckAll
        '
        Me.Button_UncheckAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button_UncheckAll.Image = My.Resources.Resources.square
        Me.Button_UncheckAll.Location = New System.Drawing.Point(1, 33)
        Me.Button_UncheckAll.Name = "Button_UncheckAll"
        Me.Button_UncheckAll.Size = New System.Drawing.Size(24, 24)
        Me.Button_UncheckAll.TabIndex = 74
        Me.Button_UncheckAll.UseVisualStyleBackColor = False
        '
        'GroupBox_Firma
        '
        Me.GroupBox_Firma.Controls.Add(Me.TreeView_Remarks)
        Me.GroupBox_Firma.Controls.Add(Me.Panel3)
        Me.GroupBox_Firma.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox_Firma.Location = New System.Drawing.Point(0, 126)
        Me.GroupBox_Firma.Name = "GroupBox_Firma"
        Me.GroupBox_Firma.Size = New System.Drawing.Size(395, 324)
        Me.GroupBox_Firma.TabIndex = 45
        Me.GroupBox_Firma.TabStop = False
        Me.GroupBox_Firma.Text = "Sonstige Einträge"
        '
        'TreeView_Remarks
        '
        Me.TreeView_Remarks.BackColor = System.Drawing.Color.White
        Me.TreeView_Remarks.CheckBoxes = True
        Me.TreeView_Remarks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_Remarks.Location = New System.Drawing.Point(31, 16)
        Me.TreeView_Remarks.Name = "TreeView_Remarks"
        Me.TreeView_Remarks.Size = New System.Drawing.Size(361, 305)
        Me.TreeView_Remarks.TabIndex = 80
        '
        'Panel3
        '
        Me.Panel3.AutoSize = True
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.Button8)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(3, 16)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(28, 305)
        Me.Panel3.TabIndex = 81
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button5.Image = My.Resources.Resources.check_square
        Me.Button5.Location = New System.Drawing.Point(1, 6)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(24, 24)
        Me.Button5.TabIndex = 77
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Button8.Image = My.Resources.Resources.square
        Me.Button8.Location = New System.Drawing.Point(1, 32)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(24, 24)
        Me.Button8.TabIndex = 74
        Me.Button8.UseVisualStyleBackColor = False
        '
        'dlg_AuswertungEinträgeFilter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox_Firma)
        Me.Controls.Add(Me.GroupBox_Filter)
        Me.Controls.Add(Me.Panel_Menu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_AuswertungEinträgeFilter"
        Me.Text = "Auswahl Filter"
        Me.Panel_Menu.ResumeLayout(False)
        Me.GroupBox_Filter.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox_Firma.ResumeLayout(False)
        Me.GroupBox_Firma.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel_Menu As Panel
    Friend WithEvents Button_Close As Button
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Button_Apply As Button
    Friend WithEvents GroupBox_Filter As GroupBox
    Friend WithEvents CheckBox_Datum As CheckBox
    Friend WithEvents DateTimePicker_bis As DateTimePicker
    Friend WithEvents DateTimePicker_von As DateTimePicker
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TreeView_Intern As TreeView
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button_CheckAll As Button
    Friend WithEvents Button_UncheckAll As Button
    Friend WithEvents GroupBox_Firma As GroupBox
    Friend WithEvents TreeView_Remarks As TreeView
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Button5 As Button
    Friend WithEvents Button8 As Button
End Class
