<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_AnalyseAbschnitte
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_AnalyseAbschnitte))
        Me.Panel_Menu = New System.Windows.Forms.Panel()
        Me.Button_SaveAbschnitte = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_SaveEreignisse = New System.Windows.Forms.Button()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Button_Abschnitte = New System.Windows.Forms.Button()
        Me.DataGridView_Abschnitte = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.von = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Bezeichnung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AnzahlStorungen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AnzahlVrg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Zvon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ZBis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView_Ereignisse = New System.Windows.Forms.DataGridView()
        Me.Z = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SammlerUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VrgUID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Txt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaveFileDialog_CSV = New System.Windows.Forms.SaveFileDialog()
        Me.Panel_Menu.SuspendLayout()
        CType(Me.DataGridView_Abschnitte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView_Ereignisse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_Menu
        '
        Me.Panel_Menu.Controls.Add(Me.Button_SaveAbschnitte)
        Me.Panel_Menu.Controls.Add(Me.Panel1)
        Me.Panel_Menu.Controls.Add(Me.Button_SaveEreignisse)
        Me.Panel_Menu.Controls.Add(Me.Panel18)
        Me.Panel_Menu.Controls.Add(Me.Button_Abschnitte)
        Me.Panel_Menu.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Menu.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Menu.Name = "Panel_Menu"
        Me.Panel_Menu.Size = New System.Drawing.Size(1797, 51)
        Me.Panel_Menu.TabIndex = 0
        '
        'Button_SaveAbschnitte
        '
        Me.Button_SaveAbschnitte.BackColor = System.Drawing.Color.White
        Me.Button_SaveAbschnitte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_SaveAbschnitte.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_SaveAbschnitte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SaveAbschnitte.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_SaveAbschnitte.ImageIndex = 0
        Me.Button_SaveAbschnitte.Location = New System.Drawing.Point(190, 0)
        Me.Button_SaveAbschnitte.Name = "Button_SaveAbschnitte"
        Me.Button_SaveAbschnitte.Size = New System.Drawing.Size(85, 51)
        Me.Button_SaveAbschnitte.TabIndex = 20
        Me.Button_SaveAbschnitte.Text = "Speichern Abschnitte"
        Me.Button_SaveAbschnitte.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_SaveAbschnitte.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(180, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(10, 51)
        Me.Panel1.TabIndex = 19
        '
        'Button_SaveEreignisse
        '
        Me.Button_SaveEreignisse.BackColor = System.Drawing.Color.White
        Me.Button_SaveEreignisse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_SaveEreignisse.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_SaveEreignisse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SaveEreignisse.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_SaveEreignisse.ImageIndex = 0
        Me.Button_SaveEreignisse.Location = New System.Drawing.Point(95, 0)
        Me.Button_SaveEreignisse.Name = "Button_SaveEreignisse"
        Me.Button_SaveEreignisse.Size = New System.Drawing.Size(85, 51)
        Me.Button_SaveEreignisse.TabIndex = 18
        Me.Button_SaveEreignisse.Text = "Speichern Ereignisse"
        Me.Button_SaveEreignisse.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_SaveEreignisse.UseVisualStyleBackColor = False
        '
        'Panel18
        '
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel18.Location = New System.Drawing.Point(85, 0)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(10, 51)
        Me.Panel18.TabIndex = 17
        '
        'Button_Abschnitte
        '
        Me.Button_Abschnitte.BackColor = System.Drawing.Color.White
        Me.Button_Abschnitte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Abschnitte.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Abschnitte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Abschnitte.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Abschnitte.ImageIndex = 0
        Me.Button_Abschnitte.Location = New System.Drawing.Point(0, 0)
        Me.Button_Abschnitte.Name = "Button_Abschnitte"
        Me.Button_Abschnitte.Size = New System.Drawing.Size(85, 51)
        Me.Button_Abschnitte.TabIndex = 16
        Me.Button_Abschnitte.Text = "Abschnitte"
        Me.Button_Abschnitte.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Abschnitte.UseVisualStyleBackColor = False
        '
        'DataGridView_Abschnitte
        '
        Me.DataGridView_Abschnitte.AllowUserToAddRows = False
        Me.DataGridView_Abschnitte.AllowUserToDeleteRows = False
        Me.DataGridView_Abschnitte.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Abschnitte.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_Abschnitte.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Abschnitte.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Abschnitte.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_Abschnitte.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Abschnitte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.von, Me.Bis, Me.Bezeichnung, Me.AnzahlStorungen, Me.AnzahlVrg, Me.Zvon, Me.ZBis})
        Me.DataGridView_Abschnitte.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGridView_Abschnitte.Location = New System.Drawing.Point(0, 51)
        Me.DataGridView_Abschnitte.MultiSelect = False
        Me.DataGridView_Abschnitte.Name = "DataGridView_Abschnitte"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Abschnitte.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Abschnitte.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView_Abschnitte.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView_Abschnitte.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Abschnitte.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Abschnitte.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Abschnitte.Size = New System.Drawing.Size(962, 658)
        Me.DataGridView_Abschnitte.TabIndex = 2
        '
        'Column1
        '
        Me.Column1.HeaderText = "Nr."
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 60
        '
        'von
        '
        DataGridViewCellStyle5.Format = "d"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.von.DefaultCellStyle = DataGridViewCellStyle5
        Me.von.HeaderText = "Von"
        Me.von.Name = "von"
        Me.von.ReadOnly = True
        '
        'Bis
        '
        DataGridViewCellStyle6.Format = "d"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.Bis.DefaultCellStyle = DataGridViewCellStyle6
        Me.Bis.HeaderText = "Bis"
        Me.Bis.Name = "Bis"
        Me.Bis.ReadOnly = True
        '
        'Bezeichnung
        '
        Me.Bezeichnung.HeaderText = "Bezeichnung"
        Me.Bezeichnung.Name = "Bezeichnung"
        Me.Bezeichnung.ReadOnly = True
        Me.Bezeichnung.Width = 350
        '
        'AnzahlStorungen
        '
        Me.AnzahlStorungen.HeaderText = "Anzahl Störungen"
        Me.AnzahlStorungen.Name = "AnzahlStorungen"
        Me.AnzahlStorungen.ReadOnly = True
        '
        'AnzahlVrg
        '
        Me.AnzahlVrg.HeaderText = "Anzahl Vrg"
        Me.AnzahlVrg.Name = "AnzahlVrg"
        '
        'Zvon
        '
        Me.Zvon.HeaderText = "ZVon"
        Me.Zvon.Name = "Zvon"
        Me.Zvon.Width = 50
        '
        'ZBis
        '
        Me.ZBis.HeaderText = "ZBis"
        Me.ZBis.Name = "ZBis"
        Me.ZBis.Width = 50
        '
        'DataGridView_Ereignisse
        '
        Me.DataGridView_Ereignisse.AllowUserToAddRows = False
        Me.DataGridView_Ereignisse.AllowUserToDeleteRows = False
        Me.DataGridView_Ereignisse.AllowUserToOrderColumns = True
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Ereignisse.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView_Ereignisse.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Ereignisse.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Ereignisse.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView_Ereignisse.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Ereignisse.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Z, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.SammlerUID, Me.VrgUID, Me.DataGridViewTextBoxColumn4, Me.Txt})
        Me.DataGridView_Ereignisse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Ereignisse.Location = New System.Drawing.Point(962, 51)
        Me.DataGridView_Ereignisse.MultiSelect = False
        Me.DataGridView_Ereignisse.Name = "DataGridView_Ereignisse"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Ereignisse.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Ereignisse.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridView_Ereignisse.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView_Ereignisse.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Ereignisse.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Ereignisse.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Ereignisse.Size = New System.Drawing.Size(835, 658)
        Me.DataGridView_Ereignisse.TabIndex = 3
        '
        'Z
        '
        Me.Z.HeaderText = "Z"
        Me.Z.Name = "Z"
        Me.Z.Width = 50
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Nr."
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle11.Format = "d"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn2.HeaderText = "Von"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle12.Format = "d"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn3.HeaderText = "Bis"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'SammlerUID
        '
        Me.SammlerUID.HeaderText = "Sammler-UID"
        Me.SammlerUID.Name = "SammlerUID"
        '
        'VrgUID
        '
        Me.VrgUID.HeaderText = "Vrg-UID"
        Me.VrgUID.Name = "VrgUID"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Bezeichnung"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 200
        '
        'Txt
        '
        Me.Txt.HeaderText = "Txt"
        Me.Txt.Name = "Txt"
        '
        'SaveFileDialog_CSV
        '
        Me.SaveFileDialog_CSV.Filter = "CSV-Datei|*.csv"
        '
        'dlg_AnalyseAbschnitte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1797, 709)
        Me.Controls.Add(Me.DataGridView_Ereignisse)
        Me.Controls.Add(Me.DataGridView_Abschnitte)
        Me.Controls.Add(Me.Panel_Menu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_AnalyseAbschnitte"
        Me.Text = "Analysebaschnitte"
        Me.Panel_Menu.ResumeLayout(False)
        CType(Me.DataGridView_Abschnitte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView_Ereignisse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel_Menu As Panel
    Friend WithEvents Button_Abschnitte As Button
    Friend WithEvents DataGridView_Abschnitte As DataGridView
    Friend WithEvents DataGridView_Ereignisse As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents von As DataGridViewTextBoxColumn
    Friend WithEvents Bis As DataGridViewTextBoxColumn
    Friend WithEvents Bezeichnung As DataGridViewTextBoxColumn
    Friend WithEvents AnzahlStorungen As DataGridViewTextBoxColumn
    Friend WithEvents AnzahlVrg As DataGridViewTextBoxColumn
    Friend WithEvents Zvon As DataGridViewTextBoxColumn
    Friend WithEvents ZBis As DataGridViewTextBoxColumn
    Friend WithEvents Z As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents SammlerUID As DataGridViewTextBoxColumn
    Friend WithEvents VrgUID As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents Txt As DataGridViewTextBoxColumn
    Friend WithEvents Button_SaveAbschnitte As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Button_SaveEreignisse As Button
    Friend WithEvents Panel18 As Panel
    Friend WithEvents SaveFileDialog_CSV As SaveFileDialog
End Class
