' Tracks whether each cause and effect category of this dialog holds any input, and adds a marker
' icon to that category's tab when it does. SetKategorieUsedStatus derives every flag on BB from
' the current control contents, so any handler can call it again at any time. The MouseUp and
' TextChanged handlers re-run it after edits to the lists and text boxes they are wired to. The
' menu handler stores the newly checked plan nodes, saves, then reloads the disturbance. The
' button copies a date range from the sorted BTB entries into the from and to fields.
Partial Public Class dlg_Storung
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each flag is True when any of its checked lists has at least one checked item or any of its
    ''' text boxes is non-empty; VB's Or evaluates every operand, without short-circuiting.
    ''' ImageIndex 1 shows the tab's icon and -1 shows none. For example, with no weather items
    ''' checked, an empty weather text box and a memo reading "Sturm", Urs_Witt_Used is True and the
    ''' weather tab gets image 1.
    ''' </summary>
    Private Sub SetKategorieUsedStatus()

        BB.Urs_Witt_Used = CheckedListBox_BHA_Urs_Witterung.CheckedItems.Count > 0 Or TextBox_BHA_Urs_Witt_txt.Text <> "" Or TextBox_BHA_Urs_Witt_Memo.Text <> ""
        If BB.Urs_Witt_Used = True Then
            TabPage_BHA_Urs_Witterung.ImageIndex = 1
        Else
            TabPage_BHA_Urs_Witterung.ImageIndex = -1
        End If
        BB.Urs_Vorl_Used = CheckedListBox_BHA_Urs_Vorl.CheckedItems.Count > 0 Or
                      CheckedListBox_BHA_Urs_Vorl_Verur.CheckedItems.Count > 0 Or TextBox_BHA_Urs_Vorl_txt.Text <> "" Or
                      TextBox_BHA_Urs_Vorl_Verus_txt.Text <> "" Or TextBox_BHA_Urs_Vorl_memo.Text <> ""
        If BB.Urs_Vorl_Used = True Then
            TabPage_BHA_Urs_Vorleistungen.ImageIndex = 1
        Else
            TabPage_BHA_Urs_Vorleistungen.ImageIndex = -1
        End If
        BB.Urs_Plan_Used = CheckedListBox_BHA_Urs_Plan_Grund_list.CheckedItems.Count > 0 Or
                      CheckedListBox_BHA_Urs_Plan_Verus_list.CheckedItems.Count > 0 Or TextBox_BHA_Urs_Plan_Grund_txt.Text <> "" Or
                      TextBox_BHA_Urs_Plan_Verurs_txt.Text <> "" Or TextBox_BHA_Urs_Plan_memo.Text <> ""
        If BB.Urs_Plan_Used = True Then
            TabPage_BHA_Urs_Planung.ImageIndex = 1
        Else
            TabPage_BHA_Urs_Planung.ImageIndex = -1
        End If
        BB.Urs_Anord_Used = CheckedListBox_BHA_Urs_Anord_Grund_list.CheckedItems.Count > 0 Or
                      CheckedList_BHA_Box_Urs_Anord_Verus_list.CheckedItems.Count > 0 Or CheckedListBox_BHA_Urs_Anord_Art_list.CheckedItems.Count > 0 Or
                      TextBox_BHA_Urs_Anord_Grund_txt.Text <> "" Or
                      TextBox_BHA_Urs_Anord_Verurs_txt.Text <> "" Or TextBox_BHA_Urs_Anord_memo.Text <> ""
        If BB.Urs_Anord_Used = True Then
            TabPage_BHA_Urs_Anordnung.ImageIndex = 1
        Else
            TabPage_BHA_Urs_Anordnung.ImageIndex = -1
        End If
        BB.Ausw_Used = CheckedListBox_BHA_Ausw_list.CheckedItems.Count > 0 Or TextBox_BHA_Ausw_txt.Text <> "" Or TextBox_BHA_Ausw_memo.Text <> ""
        If BB.Ausw_Used = True Then
            TabPage_Asuwirkungen.ImageIndex = 1
        Else
            TabPage_Asuwirkungen.ImageIndex = -1
        End If
    End Sub
    ''' <summary>
    ''' One handler serves several lists, so sender is ignored and all five categories are
    ''' re-evaluated together.
    ''' </summary>
    Private Sub CheckedListBox_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckedListBox_BHA_Urs_Plan_Grund_list.MouseUp, CheckedListBox_BHA_Urs_Anord_Art_list.MouseUp, CheckedList_BHA_Box_Urs_Anord_Verus_list.MouseUp, CheckedListBox_BHA_Urs_Anord_Grund_list.MouseUp, CheckedListBox_BHA_Ausw_list.MouseUp
        SetKategorieUsedStatus()
    End Sub

    Private Sub TextBox_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox_BHA_Urs_Plan_Grund_txt.TextChanged, TextBox_BHA_Urs_Anord_memo.TextChanged, TextBox_BHA_Urs_Anord_Verurs_txt.TextChanged, TextBox_BHA_Urs_Anord_Grund_txt.TextChanged, TextBox_BHA_Ausw_memo.TextChanged, TextBox_BHA_Ausw_txt.TextChanged
        SetKategorieUsedStatus()
    End Sub

    ''' <summary>
    ''' The checked nodes go into CheckedTreeViewDataBAP before SaveData and LoadBehinderung run.
    ''' Both of those later calls can therefore see the new selection.
    ''' </summary>
    Private Sub Menu_SelectBAP_Click(sender As Object, e As EventArgs) Handles Menu_SelectBAP.Click
        'Checken, welche Einträge in der TreeView durch den Nutzer "geckeckt" worden..
        CheckedTreeViewDataBAP = dlg_SelectFromTreeview.GetCheckedCheckedNodes(CentralDataStore.LoadBauablaufplanToTreeViewForShowOrActive(False, True), CheckedTreeViewDataBAP, True)

        'Daten speichern..
        SaveData(False)

        'BAPs verarbeiten..
        LoadBehinderung()
    End Sub
    Private Sub Button_ZeitAusBTB_Click(sender As Object, e As EventArgs) Handles Button_ZeitAusBTB.Click
        ' An unset BTB array leaves both fields unchanged. Otherwise the entries are sorted by
        ' Datum in ascending order, so higher indices hold later dates. Each field gets its
        ' entry's date text with "00:00" appended: the from field uses index 1 and the to field
        ' uses index AnzahlBTB.
        If BB.BTB IsNot Nothing Then
            '--> Sortiere Sammel-Array-Behinderung nach Datum
            BB.BTB = BB.BTB.OrderBy(Function(f) f.Datum).ToArray
            'Die zeit aus den Datum auslesen.._
            MaskedTextBox_BHAVon.Text = CStr(BB.BTB(1).Datum) & "00:00"
            MaskedTextBox_BHABis.Text = CStr(BB.BTB(BB.AnzahlBTB).Datum) & "00:00"
        End If
    End Sub
End Class
