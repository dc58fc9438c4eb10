''' <summary>
''' A modal dialog that lets the user build a filter and sort order over the construction daily
''' reports and one kind of resource (personnel or equipment), chosen by a mode number. Init stores
''' the reports, the mode and the previous filter, then opens the dialog. The Shown handler fills
''' the date pickers, the sort list and the resource tree, and only then reapplies the previous
''' filter so it overrides those defaults. When the user confirms, Init reads the controls back into
''' a new FilterRessourcen; otherwise it returns one with FilterActive set to False.
''' </summary>
Public Class dlg_AuswRessourcenFilter
    Public Structure FilterRessourcen
        Public FilterActive As Boolean

        Public FilterDateAktiv As Boolean
        Public FilterDateMin As Date
        Public FilterDateMax As Date

        Public FilterRessourceActiv As Boolean
        Public FilterRessourceSelection As CentralDataStore.CheckedTreeViewData_Struktur

        Public SortDataActiv As Boolean
        Public SortDataString As String

        Public FilterTextAktiv As Boolean
        Public FilterText As String
    End Structure
    Private Bautagesberichte As CentralDataStore.BautagesberichteStruktur
    Private ActivFilter As FilterRessourcen
    Private SrcMode As Integer
    ''' <summary>
    ''' Blocks until the dialog closes and returns a new structure, never the passed-in Filter.
    ''' FilterText and FilterTextAktiv are not read back, so they stay at their defaults. On OK,
    ''' FilterActive is True if the date filter, the resource filter or the sort flag is set.
    ''' </summary>
    Public Function Init(ByVal BTB As CentralDataStore.BautagesberichteStruktur,
                         ByVal Src As Integer,
                         ByVal Filter As FilterRessourcen) As FilterRessourcen

        Bautagesberichte = BTB
        SrcMode = Src
        '0 ->> Alle Ressourcen
        '1 ->> nur Personal
        '2 ->> nur Gerät
        ActivFilter = Filter

        Me.ShowDialog()

        Dim retvalue As New FilterRessourcen

        If Me.DialogResult = DialogResult.OK Then
            retvalue.FilterDateAktiv = CheckBox_Datum.Checked
            retvalue.FilterDateMin = DateTimePicker_von.Value
            retvalue.FilterDateMax = DateTimePicker_bis.Value
            retvalue.FilterRessourceSelection = GetCheckedNodeFromTreeview(TreeView_Ressourcen)
            ' The resource filter counts as active only if the tree reports at least one checked
            ' name, so confirming with nothing checked turns it off.
            retvalue.FilterRessourceActiv = (retvalue.FilterRessourceSelection.CheckedNames <> "")
            retvalue.SortDataActiv = CheckBox_Sort.Checked
            retvalue.SortDataString = GetListBoxItemsAsString(ListBox_Sort, "[", "]")
            retvalue.FilterActive = (retvalue.FilterDateAktiv Or
                                     retvalue.FilterRessourceActiv Or
                                     retvalue.SortDataActiv)
        Else
            retvalue.FilterActive = False
        End If

        Return retvalue
    End Function

    ''' <summary>
    ''' The order matters: the data-driven date range and default sort entries are set first, the
    ''' resource tree is loaded for modes 1 and 2 only (mode 0 leaves it empty), and SetActiveFilter
    ''' runs last so saved values replace the defaults.
    ''' </summary>
    Private Sub dlg_AuswRessourcenFilter_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Daten setzen
        Call SetAvaiableTimePeriod()
        ListBox_Sort.Items.Clear()
        ListBox_Sort.Items.Add("BTB-Nr.")
        ListBox_Sort.Items.Add("Datum")
        ListBox_Sort.Items.Add("Firma")
        ' 0 ->> Alle Ressourcen
        ' 1 ->> nur Personal
        ' 2 ->> nur Gerät

        If SrcMode = 0 Then

        ElseIf SrcMode = 1 Then
            Call GetAvaiablePersonal()
            ListBox_Sort.Items.Add("Qualifikation")
            ListBox_Sort.Items.Add("Name")
            GroupBox_TreeView.Text = "Personal"
        ElseIf SrcMode = 2 Then
            Call GetAvaiableGerate()
            ListBox_Sort.Items.Add("Bezeichnung")
            ListBox_Sort.Items.Add("Typ")
            GroupBox_TreeView.Text = "Geräte"
        End If


        Call SetActiveFilter(ActivFilter)
    End Sub

    ''' <summary>
    ''' Applies a previously returned filter to the controls. Both pickers are first reset to the
    ''' widest range, so a later MinDate or MaxDate assignment cannot collide with bounds left over
    ''' from an earlier state.
    ''' </summary>
    Private Sub SetActiveFilter(ByVal Filter As FilterRessourcen)
        DateTimePicker_von.MinDate = "01.01.1753"
        DateTimePicker_von.MaxDate = "31.12.9998"
        DateTimePicker_bis.MinDate = "01.01.1753"
        DateTimePicker_bis.MaxDate = "31.12.9998"

        ' The picker range is narrowed to the incoming filter's dates even when FilterDateAktiv is
        ' False, as long as both dates lie within the range the picker supports.
        If Filter.FilterDateMin >= DateTimePicker.MinimumDateTime And
           Filter.FilterDateMax >= DateTimePicker.MinimumDateTime Then
            DateTimePicker_von.MinDate = Filter.FilterDateMin
            DateTimePicker_von.MaxDate = Filter.FilterDateMax
            DateTimePicker_bis.MinDate = Filter.FilterDateMin
            DateTimePicker_bis.MaxDate = Filter.FilterDateMax
        End If
        ' Values are assigned after the bounds are set, so they lie inside the new range when the
        ' range came from this same filter.
        If Filter.FilterDateAktiv Then
            DateTimePicker_von.Value = Filter.FilterDateMin
            DateTimePicker_bis.Value = Filter.FilterDateMax
        End If

        ' Checks are restored by the stored numbers, matched against node tags, rather than by the
        ' displayed names.
        If Filter.FilterRessourceActiv Then
            Call SetCheckedNodesByTagInTreeview(TreeView_Ressourcen,
                                               Filter.FilterRessourceSelection.CheckedNumbers)
        End If

        ' A saved sort order replaces the whole default list. It is parsed as comma-separated
        ' entries with brackets removed, so "[Datum],[Firma]" yields Datum followed by Firma.
        ' Entries for the other mode are kept as they stand.
        If Filter.SortDataActiv Then
            ListBox_Sort.Items.Clear()

            Dim SortData As String() = Split(Filter.SortDataString, ",")
            For SortIndex As Integer = 0 To UBound(SortData)
                Dim temp As String = SortData(SortIndex)
                temp = temp.Replace("[", "").Replace("]", "")
                ListBox_Sort.Items.Add(temp)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Finds the earliest and latest report dates. The seeds are chosen so that the first report
    ''' replaces both; for reports dated 5.3. and 2.3. the pickers end up at 2.3. and 5.3.
    ''' </summary>
    Private Sub SetAvaiableTimePeriod()
        Dim MinDate As Date = "31.12.3000"
        Dim MaxDate As Date = "01.01.1900"

        ' Reports are indexed from 1 to AnzahlBTB. With no reports the loop is skipped and the
        ' "from" picker receives 31.12.3000, later than the "to" picker's 01.01.1900.
        For i As Integer = 1 To Bautagesberichte.AnzahlBTB

            If MinDate > Bautagesberichte.BTB(i).Datum Then MinDate = Bautagesberichte.BTB(i).Datum
            If MaxDate < Bautagesberichte.BTB(i).Datum Then MaxDate = Bautagesberichte.BTB(i).Datum
        Next

        DateTimePicker_von.Value = MinDate
        DateTimePicker_bis.Value = MaxDate
    End Sub
    ''' <summary>
    ''' The progress bar gets AnzahlPers + 1 steps: one per person in the loop and one more after
    ''' the tree has been built.
    ''' </summary>
    Private Sub GetAvaiablePersonal()
        Call ProgressWindow.ProgressBarSettings(True,
                                 CentralDataStore.Ressources.AnzahlPers + 1,
                                 "Lade Personal...",
                                 StatusStrip_Lst,
                                 ToolStripProgressBar_Progress,
                                 ToolStripStatusLabel_Progress)
        '.. erst alles hidden setzen
        For PersIndex As Integer = 1 To CentralDataStore.Ressources.AnzahlPers
            If CentralDataStore.Ressources.Personal(PersIndex).filtered = True Then

                ' For each person flagged as filtered in the central store, the database row gets
                ' show=-1 before the tree is read from the same table.
                DataBaseCenter.ExecuteSQLString("update ressourcen_personal set show=-1 where id=" & CentralDataStore.Ressources.Personal(PersIndex).id.ToString)
            End If
            Call ProgressWindow.ProgressBarRun(1,
                                StatusStrip_Lst,
                                ToolStripProgressBar_Progress,
                                ToolStripStatusLabel_Progress,
                                "")
        Next
        '---
        Call CopyTreeView(DataBaseCenter.GetRessourcesToTreeView("ressourcen_personal", "kat", "bez", "pers_name", "art", False, True), TreeView_Ressourcen)
        '.. fertig
        Call ProgressWindow.ProgressBarRun(1,
                                StatusStrip_Lst,
                                ToolStripProgressBar_Progress,
                                ToolStripStatusLabel_Progress,
                                "")
    End Sub
    ''' <summary>
    ''' Same sequence as GetAvaiablePersonal, but for the equipment table, the equipment count and
    ''' different tree columns.
    ''' </summary>
    Private Sub GetAvaiableGerate()
        Dim MinDate As Date = DateTimePicker_von.Value
        Dim MaxDate As Date = DateTimePicker_bis.Value

        Call ProgressWindow.ProgressBarSettings(True,
                                 CentralDataStore.Ressources.AnzahlGer + 1,
                                 "Lade Geräte...",
                                 StatusStrip_Lst,
                                 ToolStripProgressBar_Progress,
                                 ToolStripStatusLabel_Progress)
        '.. erst alles hidden setzen
        For GerIndex As Integer = 1 To CentralDataStore.Ressources.AnzahlGer
            If CentralDataStore.Ressources.Gerate(GerIndex).filtered = True Then
                DataBaseCenter.ExecuteSQLString("update ressourcen_gerat set show=-1 where id=" & CentralDataStore.Ressources.Gerate(GerIndex).id.ToString)
            End If
            Call ProgressWindow.ProgressBarRun(1,
                                StatusStrip_Lst,
                                ToolStripProgressBar_Progress,
                                ToolStripStatusLabel_Progress,
                                "")
        Next
        '---
        Call CopyTreeView(DataBaseCenter.GetRessourcesToTreeView("ressourcen_gerat",
                                                                 "kat",
                                                                 "art",
                                                                 "typ_bez",
                                                                 "art",
                                                                 False, True),
                          TreeView_Ressourcen)
        '.. fertig
        Call ProgressWindow.ProgressBarRun(1,
                            StatusStrip_Lst,
                            ToolStripProgressBar_Progress,
                            ToolStripStatusLabel_Progress,
                            "")
    End Sub

    Private Sub Button_CheckAll_Click(sender As Object, e As EventArgs) Handles Button_CheckAll.Click
        Call SetAllCheckBoxesInTreeView(TreeView_Ressourcen.Nodes, True, TreeView_Ressourcen)
    End Sub

    Private Sub Button_UncheckAll_Click(sender As Object, e As EventArgs) Handles Button_UncheckAll.Click
        Call SetAllCheckBoxesInTreeView(TreeView_Ressourcen.Nodes, False, TreeView_Ressourcen)
    End Sub

    Private Sub Button_CollapsAll_Click(sender As Object, e As EventArgs) Handles Button_CollapsAll.Click
        Call TreeView_Ressourcen.CollapseAll()
    End Sub

    Private Sub Button_ExpandAll_Click(sender As Object, e As EventArgs) Handles Button_ExpandAll.Click
        Call TreeView_Ressourcen.ExpandAll()
    End Sub

    ''' <summary>
    ''' Passes the node's children and its new check state on, so checking or unchecking a group
    ''' node applies the same state to the nodes below it.
    ''' </summary>
    Private Sub TreeView_Ressourcen_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView_Ressourcen.AfterCheck
        Call SetAllCheckBoxesInTreeView(e.Node.Nodes,
                                        e.Node.Checked,
                                        TreeView_Ressourcen)
    End Sub

    Private Sub Button_SortUp_Click(sender As Object, e As EventArgs)
        Call MoveCLBItem(-1)
    End Sub
    ''' <summary>
    ''' Moves the selected sort entry by Direction (-1 up, +1 down). NewPos is computed before
    ''' removal. For A,B,C with B selected and Direction -1, NewPos is 0: removing gives A,C and
    ''' inserting gives B,A,C. Moving the last entry down gives NewPos equal to Count, so nothing
    ''' happens.
    ''' </summary>
    Private Sub MoveCLBItem(ByVal Direction As Integer)
        If ListBox_Sort.SelectedItems.Count > 0 Then
            Dim NewPos As Integer = ListBox_Sort.SelectedIndex + Direction
            If NewPos >= 0 And NewPos < ListBox_Sort.Items.Count Then
                Dim t As Object = ListBox_Sort.SelectedItem
                ListBox_Sort.Items.Remove(t)
                ListBox_Sort.Items.Insert(NewPos, t)
                ' Reselecting the moved entry lets repeated clicks keep moving the same item.
                ListBox_Sort.SetSelected(NewPos, True)
            End If
        End If
    End Sub
    Private Sub Button_SortDown_Click(sender As Object, e As EventArgs)
        Call MoveCLBItem(1)
    End Sub

    Private Sub dlg_AuswRessourcenFilter_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
