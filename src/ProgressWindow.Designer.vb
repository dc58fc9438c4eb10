<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgressWindow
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label_Percent = New System.Windows.Forms.Label()
        Me.Label_ProgressMsg = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ProgressBar_Qualevo = New System.Windows.Forms.ProgressBar()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label_Percent)
        Me.Panel1.Controls.Add(Me.Label_ProgressMsg)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.ProgressBar_Qualevo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(352, 130)
        Me.Panel1.TabIndex = 0
        '
        'Label_Percent
        '
        Me.Label_Percent.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label_Percent.Location = New System.Drawing.Point(0, 92)
        Me.Label_Percent.Name = "Label_Percent"
        Me.Label_Percent.Size = New System.Drawing.Size(350, 13)
        Me.Label_Percent.TabIndex = 6
        Me.Label_Percent.Text = "0%"
        Me.Label_Percent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_ProgressMsg
        '
        Me.Label_ProgressMsg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_ProgressMsg.Location = New System.Drawing.Point(0, 50)
        Me.Label_ProgressMsg.Name = "Label_ProgressMsg"
        Me.Label_ProgressMsg.Size = New System.Drawing.Size(350, 55)
        Me.Label_ProgressMsg.TabIndex = 5
        Me.Label_ProgressMsg.Text = "Msg"
        Me.Label_ProgressMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(350, 50)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "QUALEVO"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgressBar_Qualevo
        '
        Me.ProgressBar_Qualevo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ProgressBar_Qualevo.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.ProgressBar_Qualevo.Location = New System.Drawing.Point(0, 105)
        Me.ProgressBar_Qualevo.Name = "ProgressBar_Qualevo"
        Me.ProgressBar_Qualevo.Size = New System.Drawing.Size(350, 23)
        Me.ProgressBar_Qualevo.Step = 1
        Me.ProgressBar_Qualevo.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar_Qualevo.TabIndex = 3
        Me.ProgressBar_Qualevo.Value = 10
        '
        'ProgressWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(352, 130)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "ProgressWindow"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ProgressWindow"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label_ProgressMsg As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ProgressBar_Qualevo As ProgressBar
    Friend WithEvents Label_Percent As Label
End Class
