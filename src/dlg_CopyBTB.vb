Public Class dlg_CopyBTB
    Private TrgBTBID As Integer
    Private TrgBTBDate As Date

    ''' <summary>
    ''' Shows the dialog modally on a new instance. BTB_ID is the report that receives the rows;
    ''' the callers reload its five lists from the store afterwards.
    ''' </summary>
    Public Shared Sub Init(BTB_ID As Integer, BTBDate As Date)
        Using dlg As New dlg_CopyBTB
            dlg.TrgBTBID = BTB_ID
            dlg.TrgBTBDate = BTBDate
            dlg.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Copies the chosen parts of report SrcBTBID into report TrgBTBID: each row is read with the
    ''' store's loaders and written with the save functions' insert branch (DB id -1), so the
    ''' source rows stay as they are. Returns the number of rows written.
    ''' </summary>
    Public Shared Function CopyBTBData(SrcBTBID As Integer, TrgBTBID As Integer, Pers As Boolean, Ger As Boolean, Lst As Boolean, Remarks As Boolean, Intern As Boolean) As Integer
        Dim Count As Integer = 0
        If Pers Then
            Dim Personal = CentralDataStore.GetPersonalForBTB(SrcBTBID)
            For i = 1 To Personal(0).Count
                DataBaseCenter.SavePersToBTB(TrgBTBID, Personal(i), -1)
                Count += 1
            Next
        End If
        If Ger Then
            Dim Gerate = CentralDataStore.GetGerateForBTB(SrcBTBID)
            For i = 1 To Gerate(0).Count
                DataBaseCenter.SaveGerToBTB(TrgBTBID, Gerate(i), -1)
                Count += 1
            Next
        End If
        If Lst Then
            Dim Bauleistung = CentralDataStore.GetBauleistungForBTB(SrcBTBID)
            For i = 1 To Bauleistung(0).Count
                DataBaseCenter.SaveLeistungToBTB(TrgBTBID, Bauleistung(i), -1)
                Count += 1
            Next
        End If
        ' Remarks and internal notes share one loader and one saver; the table name tells them
        ' apart.
        For Each TableName As String In {"remarks", "Intern"}
            If (TableName = "remarks" And Remarks) Or (TableName = "Intern" And Intern) Then
                Dim Notes = CentralDataStore.GetRemarksInternForBTB(SrcBTBID, TableName)
                For i = 1 To Notes(0).Count
                    DataBaseCenter.SaveRemarkInternToBTB(TrgBTBID, Notes(i), TableName, -1)
                    Count += 1
                Next
            End If
        Next
        Return Count
    End Function

    ''' <summary>
    ''' Lists every other report, newest first, and selects the last one before the target date.
    ''' </summary>
    Private Sub dlg_CopyBTB_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Label_Ziel.Text = "Übernehmen in den Bautagesbericht vom " & TrgBTBDate.ToShortDateString
        ListView_BTB.Items.Clear()
        Dim PreSelect As ListViewItem = Nothing
        Dim PreSelectDate As Date = Date.MinValue
        For i = 1 To CentralDataStore.Bautagesberichte.AnzahlBTB
            Dim BTB = CentralDataStore.Bautagesberichte.BTB(i)
            If BTB.ID <> TrgBTBID Then
                Dim Item = ListView_BTB.Items.Add(BTB.Nr.ToString("0000"))
                Item.SubItems.Add(BTB.Datum.ToShortDateString)
                Item.Tag = BTB.ID
                If BTB.Datum < TrgBTBDate And BTB.Datum > PreSelectDate Then
                    PreSelect = Item
                    PreSelectDate = BTB.Datum
                End If
            End If
        Next
        ListView_BTB.Sorting = SortOrder.Descending
        ListView_BTB.Sort()
        If PreSelect Is Nothing And ListView_BTB.Items.Count > 0 Then PreSelect = ListView_BTB.Items(0)
        If PreSelect IsNot Nothing Then
            PreSelect.Selected = True
            PreSelect.EnsureVisible()
        End If
    End Sub

    ''' <summary>
    ''' Shows how many rows of each part the selected report holds.
    ''' </summary>
    Private Sub ListView_BTB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_BTB.SelectedIndexChanged
        If ListView_BTB.SelectedItems.Count = 0 Then Exit Sub
        Dim SrcID As Integer = CInt(ListView_BTB.SelectedItems(0).Tag)
        CheckBox_Personal.Text = "Personal (" & CentralDataStore.GetPersonalForBTB(SrcID)(0).Count & ")"
        CheckBox_Gerate.Text = "Geräte (" & CentralDataStore.GetGerateForBTB(SrcID)(0).Count & ")"
        CheckBox_Leistung.Text = "Bauleistungen (" & CentralDataStore.GetBauleistungForBTB(SrcID)(0).Count & ")"
        CheckBox_Remarks.Text = "Eintragungen (" & CentralDataStore.GetRemarksInternForBTB(SrcID, "remarks")(0).Count & ")"
        CheckBox_Intern.Text = "Interne Notizen (" & CentralDataStore.GetRemarksInternForBTB(SrcID, "Intern")(0).Count & ")"
    End Sub

    Private Sub Button_Apply_Click(sender As Object, e As EventArgs) Handles Button_Apply.Click
        If ListView_BTB.SelectedItems.Count = 0 Then
            MessageBox.Show("Kein Bautagesbericht ausgewählt.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        CopyBTBData(CInt(ListView_BTB.SelectedItems(0).Tag), TrgBTBID, CheckBox_Personal.Checked, CheckBox_Gerate.Checked, CheckBox_Leistung.Checked, CheckBox_Remarks.Checked, CheckBox_Intern.Checked)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

End Class
