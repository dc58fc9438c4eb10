<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlg_CopyBTB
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
        Me.Panel_Menu = New System.Windows.Forms.Panel()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Button_Apply = New System.Windows.Forms.Button()
        Me.Label_Ziel = New System.Windows.Forms.Label()
        Me.ListView_BTB = New System.Windows.Forms.ListView()
        Me.ColumnHeader_Nr = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader_Datum = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox_Daten = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Intern = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Remarks = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Leistung = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Gerate = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Personal = New System.Windows.Forms.CheckBox()
        Me.Panel_Menu.SuspendLayout()
        Me.GroupBox_Daten.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_Menu
        '
        Me.Panel_Menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel_Menu.Controls.Add(Me.Button_Close)
        Me.Panel_Menu.Controls.Add(Me.Panel14)
        Me.Panel_Menu.Controls.Add(Me.Button_Apply)
        Me.Panel_Menu.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Menu.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Menu.Name = "Panel_Menu"
        Me.Panel_Menu.Size = New System.Drawing.Size(520, 74)
        Me.Panel_Menu.TabIndex = 37
        '
        'Button_Close
        '
        Me.Button_Close.BackColor = System.Drawing.Color.White
        Me.Button_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Close.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button_Close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Close.Image = My.Resources.Resources.box_arrow_right_big
        Me.Button_Close.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Close.Location = New System.Drawing.Point(435, 0)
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
        'Button_Apply
        '
        Me.Button_Apply.BackColor = System.Drawing.Color.White
        Me.Button_Apply.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Apply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Apply.Image = My.Resources.Resources.files_big
        Me.Button_Apply.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Apply.Location = New System.Drawing.Point(0, 0)
        Me.Button_Apply.Name = "Button_Apply"
        Me.Button_Apply.Size = New System.Drawing.Size(85, 74)
        Me.Button_Apply.TabIndex = 30
        Me.Button_Apply.Text = "Übernehmen"
        Me.Button_Apply.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Apply.UseVisualStyleBackColor = False
        '
        'Label_Ziel
        '
        Me.Label_Ziel.BackColor = System.Drawing.Color.White
        Me.Label_Ziel.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Ziel.Location = New System.Drawing.Point(0, 74)
        Me.Label_Ziel.Name = "Label_Ziel"
        Me.Label_Ziel.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.Label_Ziel.Size = New System.Drawing.Size(520, 26)
        Me.Label_Ziel.TabIndex = 38
        Me.Label_Ziel.Text = "---"
        Me.Label_Ziel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ListView_BTB
        '
        Me.ListView_BTB.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader_Nr, Me.ColumnHeader_Datum})
        Me.ListView_BTB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_BTB.FullRowSelect = True
        Me.ListView_BTB.GridLines = True
        Me.ListView_BTB.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView_BTB.HideSelection = False
        Me.ListView_BTB.Location = New System.Drawing.Point(0, 100)
        Me.ListView_BTB.MultiSelect = False
        Me.ListView_BTB.Name = "ListView_BTB"
        Me.ListView_BTB.Size = New System.Drawing.Size(300, 250)
        Me.ListView_BTB.TabIndex = 36
        Me.ListView_BTB.UseCompatibleStateImageBehavior = False
        Me.ListView_BTB.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader_Nr
        '
        Me.ColumnHeader_Nr.Text = "Nr."
        Me.ColumnHeader_Nr.Width = 80
        '
        'ColumnHeader_Datum
        '
        Me.ColumnHeader_Datum.Text = "Datum"
        Me.ColumnHeader_Datum.Width = 120
        '
        'GroupBox_Daten
        '
        Me.GroupBox_Daten.BackColor = System.Drawing.Color.White
        Me.GroupBox_Daten.Controls.Add(Me.CheckBox_Intern)
        Me.GroupBox_Daten.Controls.Add(Me.CheckBox_Remarks)
        Me.GroupBox_Daten.Controls.Add(Me.CheckBox_Leistung)
        Me.GroupBox_Daten.Controls.Add(Me.CheckBox_Gerate)
        Me.GroupBox_Daten.Controls.Add(Me.CheckBox_Personal)
        Me.GroupBox_Daten.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox_Daten.Location = New System.Drawing.Point(300, 100)
        Me.GroupBox_Daten.Name = "GroupBox_Daten"
        Me.GroupBox_Daten.Size = New System.Drawing.Size(220, 250)
        Me.GroupBox_Daten.TabIndex = 39
        Me.GroupBox_Daten.TabStop = False
        Me.GroupBox_Daten.Text = " Übernehmen "
        '
        'CheckBox_Intern
        '
        Me.CheckBox_Intern.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox_Intern.Image = My.Resources.Resources.journal_check_green
        Me.CheckBox_Intern.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_Intern.Location = New System.Drawing.Point(3, 148)
        Me.CheckBox_Intern.Name = "CheckBox_Intern"
        Me.CheckBox_Intern.Size = New System.Drawing.Size(214, 33)
        Me.CheckBox_Intern.TabIndex = 4
        Me.CheckBox_Intern.Text = "Interne Notizen"
        Me.CheckBox_Intern.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_Intern.UseVisualStyleBackColor = True
        '
        'CheckBox_Remarks
        '
        Me.CheckBox_Remarks.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox_Remarks.Image = My.Resources.Resources.chat_square_text
        Me.CheckBox_Remarks.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_Remarks.Location = New System.Drawing.Point(3, 115)
        Me.CheckBox_Remarks.Name = "CheckBox_Remarks"
        Me.CheckBox_Remarks.Size = New System.Drawing.Size(214, 33)
        Me.CheckBox_Remarks.TabIndex = 3
        Me.CheckBox_Remarks.Text = "Eintragungen"
        Me.CheckBox_Remarks.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_Remarks.UseVisualStyleBackColor = True
        '
        'CheckBox_Leistung
        '
        Me.CheckBox_Leistung.Checked = True
        Me.CheckBox_Leistung.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Leistung.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox_Leistung.Image = My.Resources.Resources.brick2
        Me.CheckBox_Leistung.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_Leistung.Location = New System.Drawing.Point(3, 82)
        Me.CheckBox_Leistung.Name = "CheckBox_Leistung"
        Me.CheckBox_Leistung.Size = New System.Drawing.Size(214, 33)
        Me.CheckBox_Leistung.TabIndex = 2
        Me.CheckBox_Leistung.Text = "Bauleistungen"
        Me.CheckBox_Leistung.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_Leistung.UseVisualStyleBackColor = True
        '
        'CheckBox_Gerate
        '
        Me.CheckBox_Gerate.Checked = True
        Me.CheckBox_Gerate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Gerate.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox_Gerate.Image = My.Resources.Resources.truck
        Me.CheckBox_Gerate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_Gerate.Location = New System.Drawing.Point(3, 49)
        Me.CheckBox_Gerate.Name = "CheckBox_Gerate"
        Me.CheckBox_Gerate.Size = New System.Drawing.Size(214, 33)
        Me.CheckBox_Gerate.TabIndex = 1
        Me.CheckBox_Gerate.Text = "Geräte"
        Me.CheckBox_Gerate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_Gerate.UseVisualStyleBackColor = True
        '
        'CheckBox_Personal
        '
        Me.CheckBox_Personal.Checked = True
        Me.CheckBox_Personal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Personal.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox_Personal.Image = My.Resources.Resources.people
        Me.CheckBox_Personal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox_Personal.Location = New System.Drawing.Point(3, 16)
        Me.CheckBox_Personal.Name = "CheckBox_Personal"
        Me.CheckBox_Personal.Size = New System.Drawing.Size(214, 33)
        Me.CheckBox_Personal.TabIndex = 0
        Me.CheckBox_Personal.Text = "Personal"
        Me.CheckBox_Personal.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBox_Personal.UseVisualStyleBackColor = True
        '
        'dlg_CopyBTB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Close
        Me.ClientSize = New System.Drawing.Size(520, 350)
        Me.Controls.Add(Me.ListView_BTB)
        Me.Controls.Add(Me.GroupBox_Daten)
        Me.Controls.Add(Me.Label_Ziel)
        Me.Controls.Add(Me.Panel_Menu)
        Me.Icon = My.Resources.Resources.logo_md
        Me.Name = "dlg_CopyBTB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Daten aus Bautagesbericht übernehmen"
        Me.Panel_Menu.ResumeLayout(False)
        Me.GroupBox_Daten.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel_Menu As Panel
    Friend WithEvents Button_Close As Button
    Friend WithEvents Panel14 As Panel
    Friend WithEvents Button_Apply As Button
    Friend WithEvents Label_Ziel As Label
    Friend WithEvents ListView_BTB As ListView
    Friend WithEvents ColumnHeader_Nr As ColumnHeader
    Friend WithEvents ColumnHeader_Datum As ColumnHeader
    Friend WithEvents GroupBox_Daten As GroupBox
    Friend WithEvents CheckBox_Intern As CheckBox
    Friend WithEvents CheckBox_Remarks As CheckBox
    Friend WithEvents CheckBox_Leistung As CheckBox
    Friend WithEvents CheckBox_Gerate As CheckBox
    Friend WithEvents CheckBox_Personal As CheckBox
End Class
