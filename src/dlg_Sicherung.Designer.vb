<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_Sicherung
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
        Me.CheckBox_Aktiv = New System.Windows.Forms.CheckBox()
        Me.ComboBox_Intervall = New System.Windows.Forms.ComboBox()
        Me.ComboBox_DelByDate = New System.Windows.Forms.ComboBox()
        Me.CheckBox_Msg = New System.Windows.Forms.CheckBox()
        Me.CheckBox_DeleteBkp = New System.Windows.Forms.CheckBox()
        Me.TextBox_Directory = New System.Windows.Forms.TextBox()
        Me.Button_SelectDir = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListView_Backups = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.Button_OpenBkpInExplorer = New System.Windows.Forms.Button()
        Me.Panel_Menu = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Button_Apply = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel_Menu.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckBox_Aktiv
        '
        Me.CheckBox_Aktiv.AutoSize = True
        Me.CheckBox_Aktiv.Location = New System.Drawing.Point(27, 6)
        Me.CheckBox_Aktiv.Name = "CheckBox_Aktiv"
        Me.CheckBox_Aktiv.Size = New System.Drawing.Size(123, 17)
        Me.CheckBox_Aktiv.TabIndex = 0
        Me.CheckBox_Aktiv.Text = "Sicherung aktivieren"
        Me.CheckBox_Aktiv.UseVisualStyleBackColor = True
        '
        'ComboBox_Intervall
        '
        Me.ComboBox_Intervall.FormattingEnabled = True
        Me.ComboBox_Intervall.Items.AddRange(New Object() {"täglich", "wöchentlich", "monatlich"})
        Me.ComboBox_Intervall.Location = New System.Drawing.Point(42, 109)
        Me.ComboBox_Intervall.Name = "ComboBox_Intervall"
        Me.ComboBox_Intervall.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox_Intervall.TabIndex = 1
        '
        'ComboBox_DelByDate
        '
        Me.ComboBox_DelByDate.FormattingEnabled = True
        Me.ComboBox_DelByDate.Items.AddRange(New Object() {"1 Woche", "2 Wochen", "3 Wochen", "4 Wochen", "8 Wochen", "12 Wochen"})
        Me.ComboBox_DelByDate.Location = New System.Drawing.Point(60, 192)
        Me.ComboBox_DelByDate.Name = "ComboBox_DelByDate"
        Me.ComboBox_DelByDate.Size = New System.Drawing.Size(147, 21)
        Me.ComboBox_DelByDate.TabIndex = 2
        '
        'CheckBox_Msg
        '
        Me.CheckBox_Msg.AutoSize = True
        Me.CheckBox_Msg.Location = New System.Drawing.Point(42, 146)
        Me.CheckBox_Msg.Name = "CheckBox_Msg"
        Me.CheckBox_Msg.Size = New System.Drawing.Size(109, 17)
        Me.CheckBox_Msg.TabIndex = 3
        Me.CheckBox_Msg.Text = "Benachrichtigung"
        Me.CheckBox_Msg.UseVisualStyleBackColor = True
        '
        'CheckBox_DeleteBkp
        '
        Me.CheckBox_DeleteBkp.AutoSize = True
        Me.CheckBox_DeleteBkp.Location = New System.Drawing.Point(42, 169)
        Me.CheckBox_DeleteBkp.Name = "CheckBox_DeleteBkp"
        Me.CheckBox_DeleteBkp.Size = New System.Drawing.Size(165, 17)
        Me.CheckBox_DeleteBkp.TabIndex = 4
        Me.CheckBox_DeleteBkp.Text = "Sicherungen löschen alter als"
        Me.CheckBox_DeleteBkp.UseVisualStyleBackColor = True
        '
        'TextBox_Directory
        '
        Me.TextBox_Directory.Location = New System.Drawing.Point(42, 58)
        Me.TextBox_Directory.Name = "TextBox_Directory"
        Me.TextBox_Directory.ReadOnly = True
        Me.TextBox_Directory.Size = New System.Drawing.Size(258, 20)
        Me.TextBox_Directory.TabIndex = 5
        '
        'Button_SelectDir
        '
        Me.Button_SelectDir.Location = New System.Drawing.Point(42, 29)
        Me.Button_SelectDir.Name = "Button_SelectDir"
        Me.Button_SelectDir.Size = New System.Drawing.Size(108, 23)
        Me.Button_SelectDir.TabIndex = 6
        Me.Button_SelectDir.Text = "Verzeichnis wählen"
        Me.Button_SelectDir.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(39, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Intervall"
        '
        'ListView_Backups
        '
        Me.ListView_Backups.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView_Backups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_Backups.FullRowSelect = True
        Me.ListView_Backups.HideSelection = False
        Me.ListView_Backups.Location = New System.Drawing.Point(0, 0)
        Me.ListView_Backups.MultiSelect = False
        Me.ListView_Backups.Name = "ListView_Backups"
        Me.ListView_Backups.Size = New System.Drawing.Size(324, 190)
        Me.ListView_Backups.TabIndex = 8
        Me.ListView_Backups.UseCompatibleStateImageBehavior = False
        Me.ListView_Backups.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Datum"
        Me.ColumnHeader1.Width = 80
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Datei"
        Me.ColumnHeader2.Width = 200
        '
        'Button_OpenBkpInExplorer
        '
        Me.Button_OpenBkpInExplorer.AutoSize = True
        Me.Button_OpenBkpInExplorer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button_OpenBkpInExplorer.Location = New System.Drawing.Point(0, 167)
        Me.Button_OpenBkpInExplorer.Name = "Button_OpenBkpInExplorer"
        Me.Button_OpenBkpInExplorer.Size = New System.Drawing.Size(324, 23)
        Me.Button_OpenBkpInExplorer.TabIndex = 11
        Me.Button_OpenBkpInExplorer.Text = "Backup im Explorer öffen"
        Me.Button_OpenBkpInExplorer.UseVisualStyleBackColor = True
        '
        'Panel_Menu
        '
        Me.Panel_Menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel_Menu.Controls.Add(Me.Button1)
        Me.Panel_Menu.Controls.Add(Me.Panel7)
        Me.Panel_Menu.Controls.Add(Me.Button_Apply)
        Me.Panel_Menu.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Menu.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Menu.Name = "Panel_Menu"
        Me.Panel_Menu.Size = New System.Drawing.Size(324, 74)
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
        Me.Button1.Location = New System.Drawing.Point(239, 0)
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
        'Button_Apply
        '
        Me.Button_Apply.BackColor = System.Drawing.Color.White
        Me.Button_Apply.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Apply.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_Apply.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Apply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Apply.Image = My.Resources.Resources.floppy_big
        Me.Button_Apply.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Apply.Location = New System.Drawing.Point(0, 0)
        Me.Button_Apply.Name = "Button_Apply"
        Me.Button_Apply.Size = New System.Drawing.Size(85, 74)
        Me.Button_Apply.TabIndex = 34
        Me.Button_Apply.Text = "Speichern"
        Me.Button_Apply.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Apply.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button_OpenBkpInExplorer)
        Me.Panel1.Controls.Add(Me.ListView_Backups)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 296)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(324, 190)
        Me.Panel1.TabIndex = 45
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.CheckBox_Aktiv)
        Me.Panel2.Controls.Add(Me.ComboBox_Intervall)
        Me.Panel2.Controls.Add(Me.ComboBox_DelByDate)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.CheckBox_Msg)
        Me.Panel2.Controls.Add(Me.Button_SelectDir)
        Me.Panel2.Controls.Add(Me.CheckBox_DeleteBkp)
        Me.Panel2.Controls.Add(Me.TextBox_Directory)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 74)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(324, 222)
        Me.Panel2.TabIndex = 46
        '
        'dlg_Sicherung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(324, 486)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel_Menu)
        Me.Name = "dlg_Sicherung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Einstellungen Sicherung"
        Me.Panel_Menu.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CheckBox_Aktiv As CheckBox
    Friend WithEvents ComboBox_Intervall As ComboBox
    Friend WithEvents ComboBox_DelByDate As ComboBox
    Friend WithEvents CheckBox_Msg As CheckBox
    Friend WithEvents CheckBox_DeleteBkp As CheckBox
    Friend WithEvents TextBox_Directory As TextBox
    Friend WithEvents Button_SelectDir As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents ListView_Backups As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents FolderBrowserDialog As FolderBrowserDialog
    Friend WithEvents Button_OpenBkpInExplorer As Button
    Friend WithEvents Panel_Menu As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Button_Apply As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
End Class
