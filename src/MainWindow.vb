' Main Windows Forms window; its constructor builds the form's controls and it exposes one public
' Boolean flag.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts False; nothing shown in this class reads or changes it.
    ''' </summary>
    Public RemoteByBauSIM As Boolean = False

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The constructor calls InitializeComponent so that the controls exist before the form is
    ''' used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
