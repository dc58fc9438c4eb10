Public Class dlg_PrintPreview
    ''' <summary>
    ''' Zeigt die angegebene Datei in der Druckvorschau an
    ''' </summary>
    ''' <param name="FileName"></param>
    Public Shared Sub Init(FileName As String)
        My.Forms.dlg_PrintPreview.WebBrowser1.Navigate(FileName)
        My.Forms.dlg_PrintPreview.ShowDialog()
    End Sub
    Private Sub dlg_PrintPreview_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        WebBrowser1.Navigate("")
    End Sub
    Private Sub dlg_PrintPreview_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = My.Resources.logo_md
    End Sub
End Class
