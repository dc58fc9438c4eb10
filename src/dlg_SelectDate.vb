Public Class dlg_SelectDate

    ''' <summary>
    ''' Uses the default form instance, so the last selection carries over between calls.
    ''' </summary>
    Public Shared Function Init() As DateTime
        dlg_SelectDate.MonthCalendar1.TodayDate = Now
        ' Mono draws no day numbers in a MonthCalendar below an 11 pt font, and its AutoSize does not
        ' grow the dialog to the larger months.
        dlg_SelectDate.MonthCalendar1.Font = New Font(dlg_SelectDate.MonthCalendar1.Font.FontFamily, 11)
        dlg_SelectDate.ClientSize = New Size(dlg_SelectDate.MonthCalendar1.PreferredSize.Width, dlg_SelectDate.Panel_Menu.Height + dlg_SelectDate.MonthCalendar1.PreferredSize.Height)

        dlg_SelectDate.ShowDialog()

        ' Only Button_Apply sets OK; Schließen and the title-bar close return MinValue.
        If dlg_SelectDate.DialogResult = DialogResult.OK Then
            Return dlg_SelectDate.MonthCalendar1.SelectionStart
        Else
            Return DateTime.MinValue
        End If

    End Function


    Private Sub dlg_SelectDate_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
