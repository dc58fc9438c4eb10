' Builds the obstruction grid and handles the menu buttons for daily construction reports
' (Bautagesberichte) and obstructions (Behinderungen) in the main window. Data lives in
' CentralDataStore, in arrays that the loops here walk from index 1. Changes go through
' DataBaseCenter and the dialogs, and then the in-memory lists are reloaded or the grid is
' rebuilt. Selection is shared state: the SetSelection methods record the selected ID and index in
' the store, and the menu handlers read them. MakeBHATable can reorder the obstruction array, so
' the edit and lock handlers reselect by ID after each rebuild, not by the old index.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar

Imports Excel = Microsoft.Office.Interop.Excel
Imports XCEL = Microsoft.Office.Interop.Excel

Imports WORD = Microsoft.Office.Interop.Word
Imports OL = Microsoft.Office.Interop.Outlook

Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

#Region "Allg"
    ''' <summary>
    ''' Fills the grid with one header row per checked type, each followed by that type's
    ''' obstructions whose status matches a checked status box. Because BHA is ByRef, the sort
    ''' replaces the store's array itself, so list indices held elsewhere can point at other entries
    ''' afterwards.
    ''' </summary>
    Private Sub MakeBHATable(ByVal dgv As DataGridView, ByRef BHA As CentralDataStore.BehinderungenStruktur, ByVal SortByLfdNr As Boolean, ByVal SortByDatum As Boolean)
        dgv.Rows.Clear()
        ' Sorting by number wins when both flags are set; with neither flag, the array keeps its
        ' current order.
        If SortByLfdNr Then
            BHA.BehinderungenDaten = BHA.BehinderungenDaten.OrderBy(Function(f) f.LfdNr).ToArray
        ElseIf SortByDatum Then
            BHA.BehinderungenDaten = BHA.BehinderungenDaten.OrderBy(Function(f) f.Anfang).ToArray
        End If

        Dim bhacount As Integer = 0
        ' The maximum is obstructions times checked types, because the inner loop steps the bar
        ' once per pair. For example, 20 obstructions and 3 types give 60 steps.
        ProgressWindow.ProgressBarSettings(True, BHA.AnzahlBehinderungen * CheckedListBox_BHATypes.CheckedItems.Count, "Erstelle Störungsliste...",
                                           StatusStrip_MainWindow, ToolStripProgressBar_Main, ToolStripStatusLabel_Main)
        ' Each header row has Tag set to the type text and an empty cell 2, which is how
        ' SetBHASelection tells it apart from obstruction rows.
        For i As Integer = 0 To CheckedListBox_BHATypes.CheckedItems.Count - 1
            Dim BHAType As String = CheckedListBox_BHATypes.CheckedItems(i).ToString
            dgv.Rows.Add()
            dgv.Rows(dgv.Rows.Count - 1).Tag = BHAType
            dgv.Rows(dgv.Rows.Count - 1).Cells(0).Value = My.Resources.blank
            dgv.Rows(dgv.Rows.Count - 1).Cells(1).Value = My.Resources.blank
            dgv.Rows(dgv.Rows.Count - 1).Cells(2).Value = ""
            dgv.Rows(dgv.Rows.Count - 1).Cells(3).Value = ""
            dgv.Rows(dgv.Rows.Count - 1).Cells(4).Value = ""
            dgv.Rows(dgv.Rows.Count - 1).Cells(5).Value = ""
            dgv.Rows(dgv.Rows.Count - 1).Cells(6).Value = My.Resources.blank
            dgv.Rows(dgv.Rows.Count - 1).Cells(7).Value = My.Resources.blank
            dgv.Rows(dgv.Rows.Count - 1).Cells(8).Value = My.Resources.blank
            dgv.Rows(dgv.Rows.Count - 1).Cells(9).Value = My.Resources.blank
            dgv.Rows(dgv.Rows.Count - 1).Cells(10).Value = My.Resources.blank

            ' The whole list is scanned once per checked type, so an obstruction appears under its
            ' own type's header.
            For j As Integer = 1 To BHA.AnzahlBehinderungen
                If BHA.BehinderungenDaten(j).Typ = BHAType Then
                    ' An unset Date compares equal to Nothing. Start set with no end means
                    ' running, both set means finished, and both unset means incomplete. An entry
                    ' with only an end date fits none of these and is never listed.
                    Dim ListBHAIsActive As Boolean = (BHA.BehinderungenDaten(j).Anfang <> Nothing And BHA.BehinderungenDaten(j).Ende = Nothing) And CheckBox_BHALaufende.Checked
                    Dim ListBHAIsFinish As Boolean = (BHA.BehinderungenDaten(j).Anfang <> Nothing And BHA.BehinderungenDaten(j).Ende <> Nothing) And CheckBox_BHAAbgeschlossen.Checked
                    Dim ListBHAIsToBeDone As Boolean = (BHA.BehinderungenDaten(j).Anfang = Nothing And BHA.BehinderungenDaten(j).Ende = Nothing) And CheckBox_BHAUnvollständig.Checked

                    ' The status flags already include their check boxes, so one flag per entry at
                    ' most decides both whether it is shown and which icon cell 1 gets.
                    If ListBHAIsActive Or ListBHAIsFinish Or ListBHAIsToBeDone Then
                        dgv.Rows.Add()
                        ' The Tag is the ID as text. SetBHASelection hands it to
                        ' SetSelectionInBHATable, where it is converted to Integer and compared
                        ' against ID.
                        dgv.Rows(dgv.Rows.Count - 1).Tag = BHA.BehinderungenDaten(j).ID.ToString
                        If BHA.BehinderungenDaten(j).Locked = False Then
                            dgv.Rows(dgv.Rows.Count - 1).Cells(0).Value = My.Resources.unlock_green
                        Else
                            dgv.Rows(dgv.Rows.Count - 1).Cells(0).Value = My.Resources.lock_red
                        End If
                        If ListBHAIsActive Then
                            dgv.Rows(dgv.Rows.Count - 1).Cells(1).Value = My.Resources.hourglass_split_red
                        ElseIf ListBHAIsFinish Then
                            dgv.Rows(dgv.Rows.Count - 1).Cells(1).Value = My.Resources.hourglass_bottom
                        ElseIf ListBHAIsToBeDone Then
                            dgv.Rows(dgv.Rows.Count - 1).Cells(1).Value = My.Resources.rulers
                        End If
                        dgv.Rows(dgv.Rows.Count - 1).Cells(2).Value = "[" & BHA.BehinderungenDaten(j).Nr.ToString & "] Lfd. Nr " & BHA.BehinderungenDaten(j).LfdNr.ToString
                        ' A date still at Date's default shows " - " instead of a range. For
                        ' example, a start of 03.05 with no end gives " - ", not "Sat 03.05.yyyy -
                        ' Mon 01.01.0001".
                        If BHA.BehinderungenDaten(j).Anfang = "01.01.0001 00:00" Or BHA.BehinderungenDaten(j).Ende = "01.01.0001 00:00" Then
                            dgv.Rows(dgv.Rows.Count - 1).Cells(3).Value = " - "
                        Else
                            dgv.Rows(dgv.Rows.Count - 1).Cells(3).Value = BHA.BehinderungenDaten(j).Anfang.ToString("ddd dd.MM.yyyy") & " - " & BHA.BehinderungenDaten(j).Ende.ToString("ddd dd.MM.yyyy")
                        End If
                        dgv.Rows(dgv.Rows.Count - 1).Cells(4).Value = BHA.BehinderungenDaten(j).BezKurz

                        Dim Urs As String = ""
                        ' Only one cause is shown, chosen in the order weather, prior work
                        ' (Vorleistung), planning, order (Anordnung). A list value or a free text
                        ' either counts as present.
                        If BHA.BehinderungenDaten(j).Urs_Witt_list <> "" Or BHA.BehinderungenDaten(j).Urs_Witt_txt <> "" Then
                            Urs = "Witterung"
                        ElseIf BHA.BehinderungenDaten(j).Urs_Vorl_Grund_list <> "" Or BHA.BehinderungenDaten(j).Urs_Vorl_Grund_txt <> "" Then
                            Urs = "Vorleistung"
                        ElseIf BHA.BehinderungenDaten(j).Urs_Plan_Grund_list <> "" Or BHA.BehinderungenDaten(j).Urs_Plan_Grund_txt <> "" Then
                            Urs = "Planung"
                        ElseIf BHA.BehinderungenDaten(j).Urs_Anord_Grund_list <> "" Or BHA.BehinderungenDaten(j).Urs_Anord_Grund_txt <> "" Then
                            Urs = "Anordnung"
                        End If
                        dgv.Rows(dgv.Rows.Count - 1).Cells(5).Value = Urs

                        Dim LB, LG, BL As Integer
                        LB = 0 : LG = 0 : BL = 0
                        ' The personnel, equipment and work counts are summed over the
                        ' obstruction's daily report entries from index 1. A total above zero
                        ' lights the matching green icon.
                        For k As Integer = 1 To BHA.BehinderungenDaten(j).AnzahlBTB
                            LB += BHA.BehinderungenDaten(j).BTB(k).PersonalCount
                            LG += BHA.BehinderungenDaten(j).BTB(k).GerateCount
                            BL += BHA.BehinderungenDaten(j).BTB(k).BauleistungCount
                        Next

                        If LB > 0 Then
                            dgv.Rows(dgv.Rows.Count - 1).Cells(6).Value = My.Resources.people_green
                        Else
                            dgv.Rows(dgv.Rows.Count - 1).Cells(6).Value = My.Resources.people_gray
                        End If
                        If LG > 0 Then
                            dgv.Rows(dgv.Rows.Count - 1).Cells(7).Value = My.Resources.truck_green
                        Else
                            dgv.Rows(dgv.Rows.Count - 1).Cells(7).Value = My.Resources.truck_gray
                        End If
                        If BL > 0 Then
                            dgv.Rows(dgv.Rows.Count - 1).Cells(8).Value = My.Resources.building_green
                        Else
                            dgv.Rows(dgv.Rows.Count - 1).Cells(8).Value = My.Resources.building_gray
                        End If
                        ' A green icon means at least one schedule step (Vorgang) exists, and a
                        ' green printer means a print file name is stored.
                        If BHA.BehinderungenDaten(j).BAP.AnzahlVorgange > 0 Then
                            dgv.Rows(dgv.Rows.Count - 1).Cells(9).Value = My.Resources.bar_chart_steps_green
                        Else
                            dgv.Rows(dgv.Rows.Count - 1).Cells(9).Value = My.Resources.bar_chart_steps_gray
                        End If

                        If BHA.BehinderungenDaten(j).DruckName <> "" Then
                            dgv.Rows(dgv.Rows.Count - 1).Cells(10).Value = My.Resources.printer_green
                        Else
                            dgv.Rows(dgv.Rows.Count - 1).Cells(10).Value = My.Resources.printer
                        End If
                    End If
                    ' SetSelectionInBHATable reads this index to pick the grid row. It is set to
                    ' the last row present at this point.
                    BHA.BehinderungenDaten(j).DGVIndex = dgv.Rows.Count - 1
                    ' This counts every obstruction of a checked type, including those hidden by
                    ' the status boxes, and becomes the first number of the label below.
                    bhacount += 1
                End If
                ProgressWindow.ProgressBarRun(1, StatusStrip_MainWindow, ToolStripProgressBar_Main, ToolStripStatusLabel_Main, "")
            Next
        Next
        Label_ListBHACountShow.Text = bhacount.ToString & " / " & BHA.AnzahlBehinderungen.ToString & " Störungen"
    End Sub

    Private Sub DataGridView_BHA_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_BHA.CellClick
        SetBHASelection(e.RowIndex)
    End Sub
    ''' <summary>
    ''' Clicks on the column header (row -1) and on type header rows (empty cell 2) are ignored.
    ''' Otherwise the menu switches to tab 2 and the obstruction is selected by the ID stored in the
    ''' row's Tag.
    ''' </summary>
    Private Sub SetBHASelection(ByVal RowIndex As Integer)
        If RowIndex >= 0 AndAlso DataGridView_BHA.Rows(RowIndex).Cells(2).Value <> "" Then
            TabControl_Menu.SelectedIndex = 2
            SetSelectionInBHATable(DataGridView_BHA.Rows(RowIndex).Tag, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Selecting first sets SelectedByListIndex, which the edit handler reads. The handler does not
    ''' use its EventArgs, so Nothing is passed.
    ''' </summary>
    Private Sub DataGridView_BHA_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_BHA.CellDoubleClick
        SetBHASelection(e.RowIndex)
        Button_MenuÄndernBHA_Click(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Records the selection in the store and syncs the calendar, the grid row and the button
    ''' states. When no obstruction has the ID, only SelectedByID and SelectedByTag change, and the
    ''' list index, grid row and buttons keep their earlier state.
    ''' </summary>
    Private Sub SetSelectionInBHATable(ByVal BHAID As Integer, ByVal Datum As Date)
        CentralDataStore.Behinderungen.SelectedByID = BHAID
        CentralDataStore.Behinderungen.SelectedByTag = -1
        Dim indexBHAm As Integer = -1
        ' FindIndex searches by ID, so the result stays right after MakeBHATable has reordered the
        ' array.
        indexBHAm = Array.FindIndex(Of CentralDataStore.BehinderungenBasisStruktur)(CentralDataStore.Behinderungen.BehinderungenDaten, Function(f) f.ID = BHAID)
        If indexBHAm <> -1 Then
            CentralDataStore.Behinderungen.SelectedByListIndex = indexBHAm
            SetDateInBHACalender(CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex).Anfang,
                                 CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex).Ende)
            CentralDataStore.Behinderungen.SelectedByDGVIndex = CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex).DGVIndex

            ' The row is only set when it is not already the selected one, so a click on that row
            ' leaves the grid's selection alone.
            If DataGridView_BHA.SelectedRows.Count = 0 OrElse DataGridView_BHA.SelectedRows(0).Index <> CentralDataStore.Behinderungen.SelectedByDGVIndex Then
                DataGridView_BHA.Rows(CentralDataStore.Behinderungen.SelectedByDGVIndex).Selected = True
            End If

            ' A locked obstruction can't be edited, deleted or printed. The lock button stays
            ' enabled so that it can be unlocked.
            If CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex).Locked = True Then
                Button_MenuÄndernBHA.Enabled = False
                Button_MenuLöschenBHA.Enabled = False
                Button_MenuSperrenBHA.Enabled = True
                Button_MenuDruckenBHA.Enabled = False
            Else
                Button_MenuÄndernBHA.Enabled = True
                Button_MenuLöschenBHA.Enabled = True
                Button_MenuSperrenBHA.Enabled = True
                Button_MenuDruckenBHA.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the days from start to end in the calendar control.
    ''' </summary>
    Private Sub SetDateInBHACalender(ByVal BHAStart As Date, ByVal BHAEnde As Date)
        Kalender.MarkSelectedDay(BHAStart, BHAEnde)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid with the current sort choice. With no obstructions, the grid is left as it
    ''' is.
    ''' </summary>
    Private Sub RadioButton_BHAAlle_Click(sender As Object, e As EventArgs)
        If CentralDataStore.Behinderungen.AnzahlBehinderungen > 0 Then
            MakeBHATable(DataGridView_BHA, CentralDataStore.Behinderungen, RadioButton_ListBHA_SortByLfdNr.Checked, RadioButton_ListBHA_SortByDatum.Checked)
        End If
    End Sub
#End Region
#Region "Bautagesbericht"

    ''' <summary>
    ''' With no report selected (index -1), nothing happens. A locked report can't be edited, but
    ''' its stored PDF can be opened from the project print folder when a print name exists.
    ''' </summary>
    Private Sub Button_MenuÄndernBTB_Click(sender As Object, e As EventArgs) Handles Button_MenuÄndernBTB.Click
        If CentralDataStore.Bautagesberichte.SelectedByIndex <> -1 Then
            If CentralDataStore.Bautagesberichte.BTB(CentralDataStore.Bautagesberichte.SelectedByIndex).Locked = False Then
                dlg_BTB.InitEditBTB(CentralDataStore.Bautagesberichte.BTB(CentralDataStore.Bautagesberichte.SelectedByIndex))
                ' The table is rebuilt after the dialog and the report is reselected by ID, so the
                ' grid row matches the edited entry again.
                MakeBTBTable(CentralDataStore.Bautagesberichte, DataGridView_BTB)
                SetSelectionInBTBTable(CentralDataStore.Bautagesberichte.SelectedByID, Nothing)
                SetDateInBTBCalender(CentralDataStore.Bautagesberichte.BTB(CentralDataStore.Bautagesberichte.SelectedByIndex).Datum)
            ElseIf CentralDataStore.Bautagesberichte.BTB(CentralDataStore.Bautagesberichte.SelectedByIndex).DruckName <> "" Then
                If MessageBox.Show("Bearbeitung des Bautagesbericht nicht möglich, da dieser gesperrt ist! Soll der vorhandene PDF-Ausdruck angezeigt werden?",
                        "Hinweis", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    dlg_StapelDruck.OpenPDFPrintByFileName(CentralDataStore.ProjectData.PrintPath & "\" & CentralDataStore.Bautagesberichte.BTB(CentralDataStore.Bautagesberichte.SelectedByIndex).DruckName)
                End If
            Else
                MessageBox.Show("Bearbeitung des Bautagesbericht nicht möglich, da dieser gesperrt ist! Es liegt auch kein PDF vor.",
                         "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The date comes from the calendar's selected day or, when no day is selected, from a date
    ''' dialog. A default Date from either source ends the handler without creating anything.
    ''' </summary>
    Public Sub Button_MenuNeuBTB_Click(sender As Object, e As EventArgs) Handles Button_MenuNeuBTB.Click
        Dim BTBDate As Date
        If Kalender.SelectedDate <> Nothing Then
            BTBDate = Kalender.SelectedDate
        Else
            BTBDate = dlg_SelectDate.Init()
        End If

        If BTBDate <> Nothing Then
            If MessageBox.Show("Soll ein neuer Bautagebricht für den " & BTBDate.ToShortDateString & " angelegt werden?",
                               "Neuer Bautagesbericht", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                ' The report is added in memory and in the database, which returns its ID. The
                ' reports are then reloaded at that date, so the array holds the database's
                ' version.
                CentralDataOperations.AddNewBTB(BTBDate)
                Dim BTB_ID = DataBaseCenter.CreateNewBTB(BTBDate)
                OpenBautagesberichte(BTBDate)
                ' The calendar is created only once, when its panel is still empty. After that,
                ' every report day is marked again, including the new one.
                If FlowLayoutPanel_Calender.Controls.Count = 0 Then
                    Kalender.CreateCalender(CentralDataStore.ProjectData.BTB_MinDate, CentralDataStore.ProjectData.BTB_MaxDate, FlowLayoutPanel_Calender)
                End If

                Kalender.MarkAllBTBDay(CentralDataStore.Bautagesberichte)

                ' The report's array index is looked up by the returned ID, because the reload can
                ' place it anywhere.
                Dim IndexBtb As Integer = CInt("-1")
                IndexBtb = Array.FindIndex(Of CentralDataStore.BautagesberichtStruktur)(CentralDataStore.Bautagesberichte.BTB, Function(f) f.ID = BTB_ID)
                SetSelectionInBTBTable(CentralDataStore.Bautagesberichte.BTB(IndexBtb).ID, Nothing)

                ' Copying is offered only when another report exists (count above 1). After the
                ' copy dialog, the slot is reloaded from the database so that memory holds the
                ' copied data.
                If CentralDataStore.Bautagesberichte.AnzahlBTB > 1 AndAlso
                MessageBox.Show("Daten aus vorherigen Bautagesberichten übernehmen?",
                                 "Neuer Bautagesbericht", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    dlg_CopyBTB.Init(BTB_ID, BTBDate)
                    CentralDataStore.Bautagesberichte.BTB(IndexBtb) = DataBaseCenter.LoadBTB(CentralDataStore.Bautagesberichte.BTB(IndexBtb).ID, CentralDataStore.Bautagesberichte.BTB(IndexBtb).Nr, True)
                End If

                ' Opens the edit dialog for the report that was just selected.
                Button_MenuÄndernBTB_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only an unlocked report can be deleted. Its dependent rows are removed first, then the
    ''' report row, whose ID sits in column nr, and last the in-memory lists.
    ''' </summary>
    Private Sub Button_MenüLöschenBTB_Click(sender As Object, e As EventArgs) Handles Button_MenüLöschenBTB.Click
        Dim Datum As String
        Dim BTBID As Integer
        If CentralDataStore.Bautagesberichte.BTB(CentralDataStore.Bautagesberichte.SelectedByIndex).Locked = False Then

            Datum = CentralDataStore.Bautagesberichte.BTB(CentralDataStore.Bautagesberichte.SelectedByIndex).Datum
            BTBID = CentralDataStore.Bautagesberichte.BTB(CentralDataStore.Bautagesberichte.SelectedByIndex).ID
            If MessageBox.Show("Soll der Bautagesbericht vom " & Datum & " gelöscht werden?", "Bautagesbericht löschen",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.Yes Then

                ' Each of these tables points to the report through ref_btb. The empty fourth
                ' argument and False are passed the same way for each table.
                DataBaseCenter.DeleteDataByKey("leistungen_ref", "ref_btb", BTBID.ToString, "", False)
                DataBaseCenter.DeleteDataByKey("ressourcen_personal_ref", "ref_btb", BTBID.ToString, "", False)
                DataBaseCenter.DeleteDataByKey("ressourcen_gerat_ref", "ref_btb", BTBID.ToString, "", False)

                DataBaseCenter.DeleteDataByKey("remarks", "ref_btb", BTBID.ToString, "", False)
                DataBaseCenter.DeleteDataByKey("intern", "ref_btb", BTBID.ToString, "", False)
                DataBaseCenter.DeleteDataByKey("behinderungen_btb", "ref_btb", BTBID.ToString, "", False)
                ' Only the report's own photos (typ 1): an obstruction's photos (typ 2) hold its ID in ref_btb.
                Using da As New System.Data.OleDb.OleDbDataAdapter("delete from bilder where typ=1 and ref_btb=?", DataBaseCenter.dbcon)
                    da.SelectCommand.Parameters.AddWithValue("@key", BTBID)
                    da.Fill(New DataTable)
                End Using
                DataBaseCenter.DeleteDataByKey("bautagesbericht", "nr", BTBID.ToString, "", False)
                ' The report is removed from memory by date, then the reports are reopened at that
                ' date, and the obstructions, which hold its photos and work items, are reopened.
                CentralDataOperations.DeleteBTB(Datum)
                OpenBautagesberichte(Datum)
                OpenBehinderungen()
                ' As at the start, the last report is selected; the deleted one's ID must not stay selected.
                If CentralDataStore.Bautagesberichte.AnzahlBTB > 0 Then SetSelectionInBTBTable(CentralDataStore.Bautagesberichte.BTB(CentralDataStore.Bautagesberichte.AnzahlBTB).ID, Nothing)
            End If
        Else
            MessageBox.Show("Löschen nicht möglich, da der Bautagesbericht gesperrt ist!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Flips the lock flag of the selected report after a confirmation. The question shows the
    ''' current state: "entsperrt" (unlock) when locked, "gesperrt" (lock) when not.
    ''' </summary>
    Private Sub Button_MenuSperrenBTB_Click(sender As Object, e As EventArgs) Handles Button_MenuSperrenBTB.Click
        Dim Message As String
        Dim LockBTB As Boolean = CentralDataStore.Bautagesberichte.BTB(CentralDataStore.Bautagesberichte.SelectedByIndex).Locked
        If LockBTB Then
            Message = "Soll der Bautagesbericht vom " & (CentralDataStore.Bautagesberichte.BTB(CentralDataStore.Bautagesberichte.SelectedByIndex).Datum.ToShortDateString & " entsperrt werden?")
        Else
            Message = "Soll der Bautagesbericht vom " & (CentralDataStore.Bautagesberichte.BTB(CentralDataStore.Bautagesberichte.SelectedByIndex).Datum.ToShortDateString & " gesperrt werden?")
        End If

        If MessageBox.Show(Message, "Bautagesbericht sperren/ entsperren", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.Yes Then
            LockBTB = Not LockBTB
            ' The flag is stored as Boolean text ("True" or "False") in the row where nr equals
            ' the report's ID. The database is written before the in-memory copy and the grid are
            ' updated.
            DataBaseCenter.ExecuteSQLUpdate("bautagesbericht", "flag_lock", LockBTB.ToString, "nr", CentralDataStore.Bautagesberichte.BTB(CentralDataStore.Bautagesberichte.SelectedByIndex).ID, False)
            CentralDataStore.Bautagesberichte.BTB(CentralDataStore.Bautagesberichte.SelectedByIndex).Locked = LockBTB
            MakeBTBTable(CentralDataStore.Bautagesberichte, DataGridView_BTB)
            SetSelectionInBTBTable(CentralDataStore.Bautagesberichte.BTB(CentralDataStore.Bautagesberichte.SelectedByIndex).ID, Nothing)
            SetDateInBTBCalender(CentralDataStore.Bautagesberichte.BTB(CentralDataStore.Bautagesberichte.SelectedByIndex).Datum)
        End If
    End Sub
#End Region

#Region "Behinderungen"
    ''' <summary>
    ''' The dialog is opened without an existing obstruction or report list. The obstructions are
    ''' then reloaded so that the new one has a list index and a grid row before it is searched by
    ''' ID and selected.
    ''' </summary>
    Private Sub Button_MenuNeuBHA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_MenuNeuBHA.Click
        Dim BehDatenNew As CentralDataStore.BehinderungenBasisStruktur

        BehDatenNew = dlg_Storung.Init(Nothing, Nothing)

        OpenBehinderungen()
        For i As Integer = 1 To CentralDataStore.Behinderungen.AnzahlBehinderungen
            If CentralDataStore.Behinderungen.BehinderungenDaten(i).ID = BehDatenNew.ID Then
                SetSelectionInBHATable(CentralDataStore.Behinderungen.BehinderungenDaten(i).ID, Nothing)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs only with a selected list index. An unlocked obstruction is replaced in its slot by the
    ''' dialog's result. A locked one can only show its stored PDF, opened through the obstruction
    ''' print dialog.
    ''' </summary>
    Private Sub Button_MenuÄndernBHA_Click(sender As Object, e As EventArgs) Handles Button_MenuÄndernBHA.Click
        If CentralDataStore.Behinderungen.SelectedByListIndex <> -1 Then
            If CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex).Locked = False Then
                ' The dialog also gets the daily reports so it can work with them while editing.
                CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex) =
                        dlg_Storung.Init(CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex), CentralDataStore.Bautagesberichte)
                CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex) = CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex)

                ' The rebuild can re-sort the array, so the selection is then recomputed from
                ' SelectedByID instead of reusing the list index.
                MakeBHATable(DataGridView_BHA, CentralDataStore.Behinderungen, RadioButton_ListBHA_SortByLfdNr.Checked, RadioButton_ListBHA_SortByDatum.Checked)
                SetSelectionInBHATable(CentralDataStore.Behinderungen.SelectedByID, Nothing)
            ElseIf CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex).DruckName <> "" Then
                If MessageBox.Show("Bearbeitung der Störung nicht möglich, da diese gesperrt ist! Soll der vorhandene PDF-Ausdruck angezeigt werden?",
                                   "Hinweis", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    dlg_StapelDruckBHA.OpenPDFPrintByFileName(CentralDataStore.ProjectData.PrintPath & "\" & CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex).DruckName)
                End If
            Else
                MessageBox.Show("Bearbeitung der Störung nicht möglich, da diese gesperrt ist! Es liegt auch kein PDF vor.",
                         "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected obstruction through DataBaseCenter after a confirmation naming its type
    ''' and running number, then reloads the list.
    ''' </summary>
    Private Sub Button_MenuLöschenBHA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_MenuLöschenBHA.Click
        If MessageBox.Show("Soll " & CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex).Typ & " Nr. " & CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex).LfdNr.ToString & " gelöscht werden?",
                           "Störung löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.Yes Then
            DataBaseCenter.DeleteBHA(CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex))
            OpenBehinderungen()
        End If
    End Sub

    ''' <summary>
    ''' Runs only when obstructions exist. It toggles the lock flag like the report handler, but the
    ''' database row is matched by the obstruction's Nr in column bb_nr, not by its ID.
    ''' </summary>
    Private Sub Button_MenuSperrenBHA_Click(sender As Object, e As EventArgs) Handles Button_MenuSperrenBHA.Click
        If CentralDataStore.Behinderungen.AnzahlBehinderungen > 0 Then
            Dim Message As String
            Dim Locking As Boolean = CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex).Locked
            If Locking = True Then
                Message = "Soll " & CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex).Typ & " Nr. " & CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex).LfdNr.ToString & " entsperrt werden?"
            Else
                Message = "Soll " & CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex).Typ & " Nr. " & CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex).LfdNr.ToString & " gesperrt werden?"
            End If
            If MessageBox.Show(Message, "Störung sperren/ entsperren", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.Yes Then
                Locking = Not Locking
                DataBaseCenter.ExecuteSQLUpdate("behinderungen_daten", "flag_lock", Locking.ToString, "bb_nr", CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex).Nr.ToString, False)
                CentralDataStore.Behinderungen.BehinderungenDaten(CentralDataStore.Behinderungen.SelectedByListIndex).Locked = Locking
                ' The grid is rebuilt so that the lock icon in cell 0 changes, and reselecting by
                ' ID updates the button states for the new lock state.
                MakeBHATable(DataGridView_BHA, CentralDataStore.Behinderungen, RadioButton_ListBHA_SortByLfdNr.Checked, RadioButton_ListBHA_SortByDatum.Checked)
                SetSelectionInBHATable(CentralDataStore.Behinderungen.SelectedByID, Nothing)
            End If
        End If
    End Sub

#End Region

    'Drucken
    Private Sub Button_MenuDruckenBTB_Click(sender As Object, e As EventArgs) Handles Button_MenuDruckenBTB.Click
        ' The user is asked to close open Word documents before batch printing starts.
        Dim result = MessageBox.Show("Bitte schließen Sie alle offenen Word Dokumente, bevor Sie fortfahren!", "Hinweis",
                                 MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
        ' vbOK has the same value as DialogResult.OK, so Cancel or closing the box skips the print
        ' dialog.
        If result = vbOK Then
            dlg_StapelDruck.Init(CentralDataStore.Bautagesberichte)
        End If
    End Sub
End Class
