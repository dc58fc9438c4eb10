Public Class dlg_AuswBauleistungFilter

    ''' <summary>
    ''' Value type: Init works on a copy, and the caller takes the returned value. Read by
    ''' dlg_AuswBauleistung.CheckFilterBauleistung and dlg_BAP.
    ''' </summary>
    Public Structure FilterBauleistungen
        Dim FilterBBActive As Boolean
        Dim FilterBAPActiv As Boolean
        Dim FilterFirmaActiv As Boolean
        Dim FilterLstActive As Boolean
        Dim FilterLstArtVertrag As Boolean
        Dim FilterLstArtNachtrag As Boolean
        Dim FilterLstArtRegie As Boolean
        Dim FilterLstArtMangel As Boolean
        Dim FilterLstArtNone As Boolean
        Dim FilterFirmaNone As Boolean
        Dim FilterBAPNone As Boolean
        Dim FilterBBNone As Boolean
        Dim FilterTextAktiv As Boolean
        Dim FilterTextMode As String
        Dim FilterText As String
        Dim FilterTextLowerUpperCase As Boolean
        Dim FilterDateAktiv As Boolean
        Dim FilterDateMin As Date
        Dim FilterDateMax As Date
        Dim SortDataActiv As Boolean
        Dim FilterFirmaList As String
        Dim FilterFirmaSelection As CentralDataStore.CheckedTreeViewData_Struktur
        Dim FilterBAPSelection As CentralDataStore.CheckedTreeViewData_Struktur
        Dim FilterBBSelection As CentralDataStore.CheckedTreeViewData_Struktur
    End Structure

    Private Filter As FilterBauleistungen

    ''' <summary>
    ''' Shows the dialog modally on a new instance, so every call starts from the given filter.
    ''' On anything but OK the given filter comes back unchanged.
    ''' </summary>
    Public Shared Function Init(f As FilterBauleistungen) As FilterBauleistungen
        Using dlg As New dlg_AuswBauleistungFilter
            dlg.Filter = f
            If dlg.ShowDialog() = DialogResult.OK Then
                Return dlg.GetFilter()
            End If
        End Using
        Return f
    End Function

    ''' <summary>
    ''' Reads the controls into a copy of the given filter; FilterFirmaList stays as given.
    ''' </summary>
    Private Function GetFilter() As FilterBauleistungen
        Dim ret As FilterBauleistungen = Filter

        ret.FilterDateAktiv = CheckBox_Datum.Checked
        ret.FilterDateMin = DateTimePicker_von.Value.Date
        ret.FilterDateMax = DateTimePicker_bis.Value.Date

        ret.FilterLstArtVertrag = CheckBox_Vertrag.Checked
        ret.FilterLstArtNachtrag = CheckBox_Nachtrag.Checked
        ret.FilterLstArtRegie = CheckBox_Regie.Checked
        ret.FilterLstArtMangel = CheckBox_Mangel.Checked
        ret.FilterLstArtNone = CheckBox_LstOhne.Checked
        ' The kind filter lets every entry pass only when all four kinds and "ohne Art" are
        ' ticked; otherwise an entry must carry one of the ticked kinds.
        ret.FilterLstActive = Not (ret.FilterLstArtVertrag And ret.FilterLstArtNachtrag And ret.FilterLstArtRegie And ret.FilterLstArtMangel And ret.FilterLstArtNone)

        ' The tree filters count as active only when at least one node is checked.
        ret.FilterFirmaSelection = GetCheckedNodeFromTreeview(TreeView_Firma)
        ret.FilterFirmaActiv = ret.FilterFirmaSelection.CheckedNames <> ""
        ret.FilterFirmaNone = CheckBox_FirmaOhne.Checked

        ret.FilterBAPSelection = GetCheckedNodeFromTreeview(TreeView_BAP)
        ret.FilterBAPActiv = ret.FilterBAPSelection.CheckedNumbers <> ""
        ret.FilterBAPNone = CheckBox_BAPOhne.Checked

        ret.FilterBBSelection = GetCheckedNodeFromTreeview(TreeView_BHA)
        ret.FilterBBActive = ret.FilterBBSelection.CheckedNumbers <> ""
        ret.FilterBBNone = CheckBox_BHAOhne.Checked

        ret.FilterText = TextBox_FilterText.Text.Trim
        ret.FilterTextAktiv = CheckBox_Text.Checked And ret.FilterText <> ""
        If RadioButton_TextModeAnd.Checked Then
            ret.FilterTextMode = "UND"
        Else
            ret.FilterTextMode = "ODER"
        End If
        ret.FilterTextLowerUpperCase = CheckBox_LowerUpperCase.Checked

        ret.SortDataActiv = CheckBox_Sort.Checked

        Return ret
    End Function

    ''' <summary>
    ''' The trees are filled before the checks are set from the filter.
    ''' </summary>
    Private Sub dlg_AuswBauleistungFilter_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        GetAvaiableData()
        SetActiveFilter()
    End Sub

    Private Sub GetAvaiableData()
        ' Firms: those of the caller's list, then any other firm of the reports in the store.
        TreeView_Firma.Nodes.Clear()
        Dim Firmen As New List(Of String)
        If Filter.FilterFirmaList <> "" Then Firmen.AddRange(Split(Filter.FilterFirmaList, ";"))
        For i = 1 To CentralDataStore.Bautagesberichte.AnzahlBTB
            For j = 1 To CentralDataStore.Bautagesberichte.BTB(i).BauleistungCount
                Firmen.Add(CentralDataStore.Bautagesberichte.BTB(i).Bauleistung(j).Baufirma)
            Next
        Next
        For Each Firma As String In Firmen
            If Firma <> "" AndAlso Not TreeView_Firma.Nodes.ContainsKey(Firma) Then
                ' The Tag holds the name, so SetCheckedNodesByTagInTreeview finds it again.
                TreeView_Firma.Nodes.Add(Firma, Firma).Tag = Firma
            End If
        Next

        CopyTreeView(CentralDataStore.LoadBauablaufplanToTreeViewForShowOrActive(False, True), TreeView_BAP)

        TreeView_BHA.Nodes.Clear()
        For i = 1 To CentralDataStore.Behinderungen.AnzahlBehinderungen
            TreeView_BHA.Nodes.Add(CentralDataStore.Behinderungen.BehinderungenDaten(i).LfdNr.ToString & " - " & CentralDataStore.Behinderungen.BehinderungenDaten(i).BezKurz)
            TreeView_BHA.Nodes(TreeView_BHA.Nodes.Count - 1).Tag = CentralDataStore.Behinderungen.BehinderungenDaten(i).ID
        Next
    End Sub

    ''' <summary>
    ''' The pickers span the project's report dates and the filter's own range. A date before
    ''' 1753 (not set) is not a valid picker bound and is replaced by today.
    ''' </summary>
    Private Sub SetActiveFilter()
        Dim MinDate As Date = Filter.FilterDateMin
        Dim MaxDate As Date = Filter.FilterDateMax
        If MinDate < DateTimePicker.MinimumDateTime Then MinDate = Today
        If MaxDate < DateTimePicker.MinimumDateTime Then MaxDate = Today
        If CentralDataStore.ProjectData.BTB_MinDate >= DateTimePicker.MinimumDateTime And CentralDataStore.ProjectData.BTB_MinDate < MinDate Then MinDate = CentralDataStore.ProjectData.BTB_MinDate
        If CentralDataStore.ProjectData.BTB_MaxDate > MaxDate Then MaxDate = CentralDataStore.ProjectData.BTB_MaxDate
        If MaxDate < MinDate Then MaxDate = MinDate

        DateTimePicker_von.MinDate = MinDate.Date
        DateTimePicker_von.MaxDate = MaxDate.Date
        DateTimePicker_bis.MinDate = MinDate.Date
        DateTimePicker_bis.MaxDate = MaxDate.Date
        DateTimePicker_von.Value = MinDate.Date
        DateTimePicker_bis.Value = MaxDate.Date
        If Filter.FilterDateMin >= MinDate Then DateTimePicker_von.Value = Filter.FilterDateMin.Date
        If Filter.FilterDateMax >= MinDate And Filter.FilterDateMax <= MaxDate Then DateTimePicker_bis.Value = Filter.FilterDateMax.Date
        CheckBox_Datum.Checked = Filter.FilterDateAktiv

        CheckBox_Vertrag.Checked = Filter.FilterLstArtVertrag
        CheckBox_Nachtrag.Checked = Filter.FilterLstArtNachtrag
        CheckBox_Regie.Checked = Filter.FilterLstArtRegie
        CheckBox_Mangel.Checked = Filter.FilterLstArtMangel
        CheckBox_LstOhne.Checked = Filter.FilterLstArtNone

        If Filter.FilterFirmaActiv Then SetCheckedNodesByTagInTreeview(TreeView_Firma, Filter.FilterFirmaSelection.CheckedNumbers)
        If Filter.FilterBAPActiv Then SetCheckedNodesByTagInTreeview(TreeView_BAP, Filter.FilterBAPSelection.CheckedNumbers)
        If Filter.FilterBBActive Then SetCheckedNodesByTagInTreeview(TreeView_BHA, Filter.FilterBBSelection.CheckedNumbers)
        CheckBox_FirmaOhne.Checked = Filter.FilterFirmaNone
        CheckBox_BAPOhne.Checked = Filter.FilterBAPNone
        CheckBox_BHAOhne.Checked = Filter.FilterBBNone

        CheckBox_Text.Checked = Filter.FilterTextAktiv
        TextBox_FilterText.Text = Filter.FilterText
        RadioButton_TextModeAnd.Checked = (Filter.FilterTextMode = "UND")
        RadioButton_TextModeOr.Checked = Not RadioButton_TextModeAnd.Checked
        CheckBox_LowerUpperCase.Checked = Filter.FilterTextLowerUpperCase

        CheckBox_Sort.Checked = Filter.SortDataActiv
    End Sub

    Private Sub Button_FirmaCheckAll_Click(sender As Object, e As EventArgs) Handles Button_FirmaCheckAll.Click
        SetAllCheckBoxesInTreeView(TreeView_Firma.Nodes, True, TreeView_Firma)
    End Sub

    Private Sub Button_FirmaUncheckAll_Click(sender As Object, e As EventArgs) Handles Button_FirmaUncheckAll.Click
        SetAllCheckBoxesInTreeView(TreeView_Firma.Nodes, False, TreeView_Firma)
    End Sub

    Private Sub Button_BAPCheckAll_Click(sender As Object, e As EventArgs) Handles Button_BAPCheckAll.Click
        SetAllCheckBoxesInTreeView(TreeView_BAP.Nodes, True, TreeView_BAP)
    End Sub

    Private Sub Button_BAPUncheckAll_Click(sender As Object, e As EventArgs) Handles Button_BAPUncheckAll.Click
        SetAllCheckBoxesInTreeView(TreeView_BAP.Nodes, False, TreeView_BAP)
    End Sub

    Private Sub Button_BAPCollapsAll_Click(sender As Object, e As EventArgs) Handles Button_BAPCollapsAll.Click
        TreeView_BAP.CollapseAll()
    End Sub

    Private Sub Button_BAPExpandAll_Click(sender As Object, e As EventArgs) Handles Button_BAPExpandAll.Click
        TreeView_BAP.ExpandAll()
    End Sub

    Private Sub Button_BBCheckAll_Click(sender As Object, e As EventArgs) Handles Button_BBCheckAll.Click
        SetAllCheckBoxesInTreeView(TreeView_BHA.Nodes, True, TreeView_BHA)
    End Sub

    Private Sub Button_BBUncheckAll_Click(sender As Object, e As EventArgs) Handles Button_BBUncheckAll.Click
        SetAllCheckBoxesInTreeView(TreeView_BHA.Nodes, False, TreeView_BHA)
    End Sub

    ''' <summary>
    ''' A tick on a plan node cascades to the nodes below it; each child's own AfterCheck carries it
    ''' further down.
    ''' </summary>
    Private Sub TreeView_BAP_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView_BAP.AfterCheck
        For Each tn As TreeNode In e.Node.Nodes
            tn.Checked = e.Node.Checked
        Next
    End Sub

End Class
