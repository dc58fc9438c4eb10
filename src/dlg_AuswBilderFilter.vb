''' <summary>
''' Modal dialog for filtering pictures. Init stores the construction reports, obstructions and
''' current filter, then shows the form. On OK it turns the control states back into a filter value
''' and returns it; on cancel the filter comes back as passed in. When the form is shown, the stored
''' date bounds are applied first. The three trees are then filled from the photos of the reports
''' and obstructions, and only after that are the saved selections checked. The Filter field is the
''' state shared by all of these steps.
''' </summary>
Public Class dlg_AuswBilderFilter

    Private Bautagesberichte As CentralDataStore.BautagesberichteStruktur
    Private Behinderungen As CentralDataStore.BehinderungenStruktur

    ''' <summary>
    ''' Filter settings passed into and returned by Init. Each criterion has an on-flag next to its
    ''' data, and the three tree selections keep both checked names and checked numbers.
    ''' </summary>
    Structure FilterBilder_Struktur
        Dim FilterActive As Boolean
        Dim FilterDateAktiv As Boolean
        Dim FilterDateMin As Date
        Dim FilterDateMax As Date
        Dim FilterBAPActiv As Boolean
        Dim FilterBAPSelection As CentralDataStore.CheckedTreeViewData_Struktur
        Dim FilterBBActive As Boolean
        Dim FilterBBSelection As CentralDataStore.CheckedTreeViewData_Struktur
        Dim FilterLstActive As Boolean
        Dim FilterLstSelection As CentralDataStore.CheckedTreeViewData_Struktur

        Dim SortDataActiv As Boolean
        ''' <summary>
        ''' Bracketed list-box items as built by GetListBoxItemsAsString; SetActiveFilter splits the
        ''' string on commas and strips the brackets again.
        ''' </summary>
        Dim SortDataString As String

        Dim FilterTextAktiv As Boolean
        ''' <summary>
        ''' Search words joined by semicolons; FilterTextMode holds " or " or " and ", spaces
        ''' included.
        ''' </summary>
        Dim FilterText As String
        Dim FilterTextMode As String

    End Structure

    Private Filter As FilterBilder_Struktur

    ''' <summary>
    ''' ShowDialog blocks until the form closes. Because the structure is copied on assignment, the
    ''' caller sees the result only through the return value.
    ''' </summary>
    Public Function Init(BTB As CentralDataStore.BautagesberichteStruktur, BB As CentralDataStore.BehinderungenStruktur, ActivFilter As FilterBilder_Struktur) As FilterBilder_Struktur
        Bautagesberichte = BTB
        Behinderungen = BB
        Filter = ActivFilter
        Me.ShowDialog()

        If DialogResult = Windows.Forms.DialogResult.OK Then
            Filter.FilterDateAktiv = CheckBox_Datum.Checked
            ' The dates double as the pickers' bounds, so they change only with the date filter on.
            If CheckBox_Datum.Checked Then
                Filter.FilterDateMin = DateTimePicker_von.Value
                Filter.FilterDateMax = DateTimePicker_bis.Value
            End If
            Filter.FilterBAPSelection = GetCheckedNodeFromTreeview(TreeView_BAP)
            ' The BAP and BB trees count as active when any name is checked, while the list tree
            ' is judged by its checked numbers.
            Filter.FilterBAPActiv = Filter.FilterBAPSelection.CheckedNames <> ""

            Filter.FilterBBSelection = GetCheckedNodeFromTreeview(TreeView_BHA)
            Filter.FilterBBActive = Filter.FilterBBSelection.CheckedNames <> ""
            Filter.FilterLstSelection = GetCheckedNodeFromTreeview(TreeView_Lst)
            Filter.FilterLstActive = Filter.FilterLstSelection.CheckedNumbers <> ""

            Filter.FilterTextAktiv = CheckBox_Text.Checked
            Filter.FilterText = TextBox_FilterText.Text
            ' Line breaks become spaces, then every space becomes a semicolon, so "wall roof" plus
            ' a new line and "crack" is stored as "wall;roof;crack".
            Filter.FilterText = Filter.FilterText.Replace(vbCrLf, " ")
            Filter.FilterText = Filter.FilterText.Replace(" ", ";")

            If RadioButton_TextModeOr.Checked Then
                Filter.FilterTextMode = " or "
            Else
                Filter.FilterTextMode = " and "
            End If

            Filter.SortDataActiv = CheckBox_Sort.Checked
            Filter.SortDataString = GetListBoxItemsAsString(ListBox_Sort, "[", "]")

            ' Sorting does not count toward FilterActive. The text filter counts whenever its box
            ' is checked, even with empty text.
            Filter.FilterActive = CheckBox_Datum.Checked Or Filter.FilterBAPActiv Or Filter.FilterBBActive Or Filter.FilterLstActive Or CheckBox_Text.Checked
        End If

        Return Filter
    End Function

    Private Sub dlg_AuswBilderFilter_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Order matters: GetAvaiableData reads the bounds set first, and SetActiveFilter can only
        ' check nodes once the trees are filled.
        SetAvaiableTimePeriod()
        GetAvaiableData()
        SetActiveFilter()
    End Sub

    Private Sub GetAvaiableData()
        ' Clears the show flag on every plan row. Each type-1 photo attribute below then sets it
        ' to -1 on the row it references, all before the plan tree is loaded further down.
        ExecuteSQLString("update ablauf_struktur set show=0")

        ' These bounds come from SetAvaiableTimePeriod, so only reports dated inside the stored
        ' filter range contribute entries.
        Dim MinDate As DateTime = DateTimePicker_von.MinDate
        Dim MaxDate As DateTime = DateTimePicker_bis.MaxDate

        ' The bar's total is the report count plus the obstruction count, and each pass of the two
        ' loops below advances it by one; for example, 20 reports and 5 obstructions give 25
        ' steps.
        ProgressWindow.ProgressBarSettings(True, Bautagesberichte.AnzahlBTB + Behinderungen.AnzahlBehinderungen, "Lade Eigenschaften...", StatusStrip_Lst, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress)

        TreeView_Lst.Nodes.Clear()
        ' The report, photo and attribute arrays are walked from index 1 up to their counts.
        For i = 1 To Bautagesberichte.AnzahlBTB
            ProgressWindow.ProgressBarRun(1, StatusStrip_Lst, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "")
            If Bautagesberichte.BTB(i).Datum >= MinDate And Bautagesberichte.BTB(i).Datum <= MaxDate Then
                For j = 1 To Bautagesberichte.BTB(i).FotosCount
                    For k = 1 To Bautagesberichte.BTB(i).Fotos(j).CountAttributes
                        Dim RefTyp As Integer = Bautagesberichte.BTB(i).Fotos(j).Attributes(k).RefTyp
                        Select Case Bautagesberichte.BTB(i).Fotos(j).Attributes(k).Typ
                            Case 1
                                ExecuteSQLString("update ablauf_struktur set show=-1 where id=" & RefTyp.ToString)
                            Case 2
                                Dim Index As Integer = -1
                                Index = Array.FindIndex(Bautagesberichte.BTB(i).Bauleistung, Function(f) f.ID = RefTyp)
                                ' One node is added per matching photo attribute, so the same work
                                ' item can appear more than once. A work item that is gone adds none.
                                If Index = -1 Then Continue For
                                TreeView_Lst.Nodes.Add(Bautagesberichte.BTB(i).Bauleistung(Index).Leistungstext)
                                TreeView_Lst.Nodes(TreeView_Lst.Nodes.Count - 1).Tag = RefTyp
                        End Select
                    Next
                Next
            End If
        Next

        Dim _BAP As TreeView = CentralDataStore.LoadBauablaufplanToTreeViewForShowOrActive(True, False)
        CopyTreeView(_BAP, TreeView_BAP)

        TreeView_BHA.Nodes.Clear()
        For i = 1 To Behinderungen.AnzahlBehinderungen
            ProgressWindow.ProgressBarRun(1, StatusStrip_Lst, ToolStripProgressBar_Progress, ToolStripStatusLabel_Progress, "")

            ' Only obstructions with at least one photo appear. The node text is the running
            ' number and short name, such as "7 - " followed by the name, and the Tag holds the
            ' ID.
            If Behinderungen.BehinderungenDaten(i).FotosCount > 0 Then
                TreeView_BHA.Nodes.Add(Behinderungen.BehinderungenDaten(i).LfdNr.ToString & " - " & Behinderungen.BehinderungenDaten(i).BezKurz)
                TreeView_BHA.Nodes(TreeView_BHA.Nodes.Count - 1).Tag = Behinderungen.BehinderungenDaten(i).ID
            End If
        Next
    End Sub

    Private Sub SetAvaiableTimePeriod()
        ' Only these two bounds are set here, which is all GetAvaiableData reads; SetActiveFilter
        ' later applies the full range to both pickers.
        DateTimePicker_von.MinDate = Filter.FilterDateMin
        DateTimePicker_bis.MaxDate = Filter.FilterDateMax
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

    Private Sub Button_LstCheckAll_Click(sender As Object, e As EventArgs) Handles Button_LstCheckAll.Click
        SetAllCheckBoxesInTreeView(TreeView_Lst.Nodes, True, TreeView_Lst)
    End Sub

    Private Sub Button_LstUncheckAll_Click(sender As Object, e As EventArgs) Handles Button_LstUncheckAll.Click
        SetAllCheckBoxesInTreeView(TreeView_Lst.Nodes, False, TreeView_Lst)
    End Sub

    Private Sub SetActiveFilter()
        ' Both pickers are first widened to a broad range. Otherwise the following assignments
        ' could set a MinDate above the current MaxDate, which DateTimePicker rejects with an
        ' exception.
        DateTimePicker_von.MinDate = CDate("01.01.1900")
        DateTimePicker_von.MaxDate = CDate("31.12.3000")

        DateTimePicker_bis.MinDate = CDate("01.01.1900")
        DateTimePicker_bis.MaxDate = CDate("31.12.3000")

        DateTimePicker_von.MinDate = Filter.FilterDateMin
        DateTimePicker_von.MaxDate = Filter.FilterDateMax

        DateTimePicker_bis.MinDate = Filter.FilterDateMin
        DateTimePicker_bis.MaxDate = Filter.FilterDateMax

        CheckBox_Datum.Checked = Filter.FilterDateAktiv
        If Filter.FilterDateAktiv Then
            DateTimePicker_von.Value = Filter.FilterDateMin
            DateTimePicker_bis.Value = Filter.FilterDateMax
        End If
        ' Selections are restored from the stored checked numbers only for criteria that were
        ' active, and only after GetAvaiableData has filled the trees.
        If Filter.FilterBAPActiv Then SetCheckedNodesByTagInTreeview(TreeView_BAP, Filter.FilterBAPSelection.CheckedNumbers)
        If Filter.FilterBBActive Then SetCheckedNodesByTagInTreeview(TreeView_BHA, Filter.FilterBBSelection.CheckedNumbers)
        If Filter.FilterLstActive Then SetCheckedNodesByTagInTreeview(TreeView_Lst, Filter.FilterLstSelection.CheckedNumbers)

        CheckBox_Text.Checked = Filter.FilterTextAktiv
        If Filter.FilterTextAktiv Then
            ' Semicolons turn back into spaces for display; line breaks from the original input
            ' are not brought back.
            Dim Text As String = Filter.FilterText.Replace(";", " ")
            TextBox_FilterText.Text = Text
        End If

        If Filter.SortDataActiv Then
            ListBox_Sort.Items.Clear()
            ' Without an active sort the list box keeps its current items. Each comma-separated
            ' entry loses its brackets, so "[Datum],[Ort]" becomes the two items Datum and Ort.
            Dim SortArrayString() As String = Split(Filter.SortDataString, ",")
            For i = 0 To UBound(SortArrayString)
                Dim Value As String = SortArrayString(i).Replace("[", "").Replace("]", "")
                ListBox_Sort.Items.Add(Value)
            Next
        End If
    End Sub

    Private Sub dlg_AuswBilderFilter_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub Splitter1_SplitterMoved(sender As Object, e As SplitterEventArgs)

    End Sub
End Class
