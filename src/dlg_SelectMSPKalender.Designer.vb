<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_SelectMSPKalender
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_SelectMSPKalender))
        Me.ListBox_MSPKalender = New System.Windows.Forms.ListBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Button_Ok = New System.Windows.Forms.Button()
        Me.Panel9.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBox_MSPKalender
        '
        Me.ListBox_MSPKalender.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox_MSPKalender.FormattingEnabled = True
        Me.ListBox_MSPKalender.Location = New System.Drawing.Point(0, 74)
        Me.ListBox_MSPKalender.Name = "ListBox_MSPKalender"
        Me.ListBox_MSPKalender.Size = New System.Drawing.Size(369, 160)
        Me.ListBox_MSPKalender.Sorted = True
        Me.ListBox_MSPKalender.TabIndex = 0
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel9.Controls.Add(Me.Button_Close)
        Me.Panel9.Controls.Add(Me.Panel8)
        Me.Panel9.Controls.Add(Me.Button_Ok)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(369, 74)
        Me.Panel9.TabIndex = 7
        '
        'Button_Close
        '
        Me.Button_Close.BackColor = System.Drawing.Color.White
        Me.Button_Close.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Close.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button_Close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Close.Image = My.Resources.Resources.box_arrow_right_big
        Me.Button_Close.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Close.Location = New System.Drawing.Point(277, 0)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(92, 74)
        Me.Button_Close.TabIndex = 33
        Me.Button_Close.Text = "Schließen"
        Me.Button_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel8.Location = New System.Drawing.Point(92, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(10, 74)
        Me.Panel8.TabIndex = 37
        '
        'Button_Ok
        '
        Me.Button_Ok.BackColor = System.Drawing.Color.White
        Me.Button_Ok.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Ok.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Ok.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Ok.Image = My.Resources.Resources.floppy_big
        Me.Button_Ok.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Ok.Location = New System.Drawing.Point(0, 0)
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.Size = New System.Drawing.Size(92, 74)
        Me.Button_Ok.TabIndex = 18
        Me.Button_Ok.Text = "Übernehmen"
        Me.Button_Ok.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Ok.UseVisualStyleBackColor = False
        '
        'dlg_SelectMSPKalender
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(369, 234)
        Me.Controls.Add(Me.ListBox_MSPKalender)
        Me.Controls.Add(Me.Panel9)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_SelectMSPKalender"
        Me.Text = "Kalender wählen"
        Me.Panel9.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ListBox_MSPKalender As ListBox
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Button_Close As Button
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Button_Ok As Button
End Class
