<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_Info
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlg_Info))
        Me.Panel_Menu = New System.Windows.Forms.Panel()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Button_Apply = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_ChangeSerialNumber = New System.Windows.Forms.Button()
        Me.PictureBox_Logo = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label_Version = New System.Windows.Forms.Label()
        Me.Label_Seriennummer = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_SerialNumber = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label_StatusDongle = New System.Windows.Forms.Label()
        Me.Panel_Menu.SuspendLayout()
        CType(Me.PictureBox_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_Menu
        '
        Me.Panel_Menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel_Menu.Controls.Add(Me.Button_Close)
        Me.Panel_Menu.Controls.Add(Me.Panel7)
        Me.Panel_Menu.Controls.Add(Me.Button_Apply)
        Me.Panel_Menu.Controls.Add(Me.Panel1)
        Me.Panel_Menu.Controls.Add(Me.Button_ChangeSerialNumber)
        Me.Panel_Menu.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Menu.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Menu.Name = "Panel_Menu"
        Me.Panel_Menu.Size = New System.Drawing.Size(374, 74)
        Me.Panel_Menu.TabIndex = 43
        '
        'Button_Close
        '
        Me.Button_Close.BackColor = System.Drawing.Color.White
        Me.Button_Close.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Close.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button_Close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Close.Image = Global.Qualevo.My.Resources.Resources.box_arrow_right_big
        Me.Button_Close.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Close.Location = New System.Drawing.Point(289, 0)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(85, 74)
        Me.Button_Close.TabIndex = 32
        Me.Button_Close.Text = "Schließen"
        Me.Button_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel7.Location = New System.Drawing.Point(180, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(10, 74)
        Me.Panel7.TabIndex = 33
        '
        'Button_Apply
        '
        Me.Button_Apply.BackColor = System.Drawing.Color.White
        Me.Button_Apply.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Apply.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_Apply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Apply.Image = Global.Qualevo.My.Resources.Resources.check_circle_big
        Me.Button_Apply.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Apply.Location = New System.Drawing.Point(95, 0)
        Me.Button_Apply.Name = "Button_Apply"
        Me.Button_Apply.Size = New System.Drawing.Size(85, 74)
        Me.Button_Apply.TabIndex = 36
        Me.Button_Apply.Text = "Übernehmen"
        Me.Button_Apply.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Apply.UseVisualStyleBackColor = False
        Me.Button_Apply.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(85, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(10, 74)
        Me.Panel1.TabIndex = 35
        Me.Panel1.Visible = False
        '
        'Button_ChangeSerialNumber
        '
        Me.Button_ChangeSerialNumber.BackColor = System.Drawing.Color.White
        Me.Button_ChangeSerialNumber.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_ChangeSerialNumber.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_ChangeSerialNumber.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ChangeSerialNumber.Image = Global.Qualevo.My.Resources.Resources.key
        Me.Button_ChangeSerialNumber.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_ChangeSerialNumber.Location = New System.Drawing.Point(0, 0)
        Me.Button_ChangeSerialNumber.Name = "Button_ChangeSerialNumber"
        Me.Button_ChangeSerialNumber.Size = New System.Drawing.Size(85, 74)
        Me.Button_ChangeSerialNumber.TabIndex = 34
        Me.Button_ChangeSerialNumber.Text = "Seriennummer ändern"
        Me.Button_ChangeSerialNumber.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_ChangeSerialNumber.UseVisualStyleBackColor = False
        '
        'PictureBox_Logo
        '
        Me.PictureBox_Logo.Location = New System.Drawing.Point(12, 99)
        Me.PictureBox_Logo.Name = "PictureBox_Logo"
        Me.PictureBox_Logo.Size = New System.Drawing.Size(112, 87)
        Me.PictureBox_Logo.TabIndex = 44
        Me.PictureBox_Logo.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(141, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "Qualevo"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(141, 127)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(214, 17)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Elektronisches Bautagebuch"
        '
        'Label_Version
        '
        Me.Label_Version.AutoSize = True
        Me.Label_Version.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Version.Location = New System.Drawing.Point(214, 153)
        Me.Label_Version.Name = "Label_Version"
        Me.Label_Version.Size = New System.Drawing.Size(45, 13)
        Me.Label_Version.TabIndex = 47
        Me.Label_Version.Text = "Version:"
        '
        'Label_Seriennummer
        '
        Me.Label_Seriennummer.AutoSize = True
        Me.Label_Seriennummer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Seriennummer.Location = New System.Drawing.Point(142, 183)
        Me.Label_Seriennummer.Name = "Label_Seriennummer"
        Me.Label_Seriennummer.Size = New System.Drawing.Size(77, 13)
        Me.Label_Seriennummer.TabIndex = 48
        Me.Label_Seriennummer.Text = "Seriennummer:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(142, 237)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(196, 13)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = "(C) 2010 - 2024 Muster Software GmbH"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(141, 250)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 13)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "www.muster-software.example"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(141, 263)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(177, 13)
        Me.Label4.TabIndex = 53
        Me.Label4.Text = "qualevo@muster-software.example"
        '
        'TextBox_SerialNumber
        '
        Me.TextBox_SerialNumber.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_SerialNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_SerialNumber.Location = New System.Drawing.Point(217, 180)
        Me.TextBox_SerialNumber.Name = "TextBox_SerialNumber"
        Me.TextBox_SerialNumber.ReadOnly = True
        Me.TextBox_SerialNumber.Size = New System.Drawing.Size(138, 20)
        Me.TextBox_SerialNumber.TabIndex = 54
        Me.TextBox_SerialNumber.Text = "????"
        Me.TextBox_SerialNumber.WordWrap = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(141, 214)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 13)
        Me.Label6.TabIndex = 55
        Me.Label6.Text = "Donglestatus:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(145, 153)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 56
        Me.Label7.Text = "Version:"
        '
        'Label_StatusDongle
        '
        Me.Label_StatusDongle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_StatusDongle.Image = Global.Qualevo.My.Resources.Resources.usb_drive
        Me.Label_StatusDongle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_StatusDongle.Location = New System.Drawing.Point(209, 209)
        Me.Label_StatusDongle.Name = "Label_StatusDongle"
        Me.Label_StatusDongle.Size = New System.Drawing.Size(146, 23)
        Me.Label_StatusDongle.TabIndex = 57
        Me.Label_StatusDongle.Text = "Dongle nicht verbunden."
        Me.Label_StatusDongle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dlg_Info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(374, 282)
        Me.Controls.Add(Me.Label_StatusDongle)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox_SerialNumber)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label_Seriennummer)
        Me.Controls.Add(Me.Label_Version)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox_Logo)
        Me.Controls.Add(Me.Panel_Menu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlg_Info"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Info"
        Me.Panel_Menu.ResumeLayout(False)
        CType(Me.PictureBox_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel_Menu As Panel
    Friend WithEvents Button_Close As Button
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Button_ChangeSerialNumber As Button
    Friend WithEvents PictureBox_Logo As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label_Version As Label
    Friend WithEvents Label_Seriennummer As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Button_Apply As Button
    Friend WithEvents TextBox_SerialNumber As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label_StatusDongle As Label
End Class
