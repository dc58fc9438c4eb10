''' <summary>
''' Lets the user pick one entry from a copy of a given list box's items in a modal dialog, and
''' returns that entry's text, or an empty string when the dialog is closed without a choice.
''' </summary>
Public Class dlg_SelectMSPKalender
    Private SelectedKalender As String

    Public Shared Function Init(LB As ListBox) As String
        ' The shared default form instance keeps this field between calls, so it is cleared before
        ' each showing.
        My.Forms.dlg_SelectMSPKalender.SelectedKalender = ""
        My.Forms.dlg_SelectMSPKalender.ListBox_MSPKalender.Items.Clear()

        For i As Integer = 0 To LB.Items.Count - 1
            My.Forms.dlg_SelectMSPKalender.ListBox_MSPKalender.Items.Add(LB.Items.Item(i))
        Next

        My.Forms.dlg_SelectMSPKalender.ShowDialog()

        Return My.Forms.dlg_SelectMSPKalender.SelectedKalender
    End Function

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        SelectedKalender = ""
        Close()
    End Sub

    Private Sub ListBox_MSPKalender_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox_MSPKalender.SelectedIndexChanged
    End Sub

    Private Sub dlg_SelectMSPKalender_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub Button_Ok_Click(sender As Object, e As EventArgs) Handles Button_Ok.Click
        ' With nothing selected, OK leaves the dialog open.
        If ListBox_MSPKalender.SelectedItems.Count = 0 Then Exit Sub
        SelectedKalender = ListBox_MSPKalender.SelectedItems.Item(0).ToString()
        Close()
    End Sub
End Class
