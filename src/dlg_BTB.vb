' Fills the dlg_BTB form from the given record. The record is stored in the shared BTB, and its
' scalar fields are written into labels, combo boxes and check boxes. The seven Load calls then
' fill the remaining sections. LoadDataFirst stays True for the whole fill, and the dialog opens
' modally only if it is not already visible.
Imports System.ComponentModel
Partial Public Class dlg_BTB
    Inherits System.Windows.Forms.Form

    Public Shared Sub InitEditBTB(SelectedBTB As CentralDataStore.BautagesberichtStruktur)

        dlg_BTB.LoadDataFirst = True
        dlg_BTB.Panel_Header.Visible = True

        ' In VB, (1000) {} is an upper bound, so this gives 1001 slots, indexed 0 to 1000.
        BTB.Personal = New CentralDataStore.PersonalStruktur(1000) {}
        dlg_BTB.TreeView_BHABAP.Parent = dlg_BTB.TabPage4
        CentralOperations.CopyTreeView(CentralDataStore.Bauablauf.TreeViewBAPAll, dlg_BTB.TreeView_BHABAP)
        dlg_BTB.SetDefaults()
        ' Assigned after SetDefaults, so every control assignment below reads the selected record.
        BTB = SelectedBTB
        dlg_BTB.Label_ID.Text = BTB.ID
        dlg_BTB.Label_Nr.Text = BTB.Nr
        dlg_BTB.Label_Datum.Text = BTB.Datum.ToString("ddd dd.MM.yy")
        dlg_BTB.ComboBox_Bearbeiter.Items.Clear()
        dlg_BTB.ComboBox_Bearbeiter.Items.AddRange(BTB.BearbeiterList.ToArray)
        ' Writing the fallback into BTB keeps the project's BTBAuthor on the record itself, not
        ' only in the combo box.
        If BTB.Bearbeiter = "" Then BTB.Bearbeiter = CentralDataStore.ProjectData.BTBAuthor

        ' FindStringExact matches the first item equal to the text, ignoring case, and returns
        ' -1 if none does.
        dlg_BTB.ComboBox_Bearbeiter.SelectedIndex = dlg_BTB.ComboBox_Bearbeiter.FindStringExact(BTB.Bearbeiter)

        ' When no list entry matches, the name is still shown as free text.
        If dlg_BTB.ComboBox_Bearbeiter.SelectedIndex = -1 Then dlg_BTB.ComboBox_Bearbeiter.Text = BTB.Bearbeiter

        dlg_BTB.Baustellenbesetzungzeit()
        ' Text may be a value that is not a list item; an empty field clears the selection
        ' instead.
        If BTB.Temp_min <> "" Then dlg_BTB.ComboBox_TempMin.Text = BTB.Temp_min Else dlg_BTB.ComboBox_TempMin.SelectedIndex = -1
        If BTB.Temp_max <> "" Then dlg_BTB.ComboBox_TempMax.Text = BTB.Temp_max Else dlg_BTB.ComboBox_TempMax.SelectedIndex = -1
        If BTB.TempBauteil <> "" Then dlg_BTB.ComboBox_TempBauteil.Text = BTB.TempBauteil Else dlg_BTB.ComboBox_TempBauteil.SelectedIndex = -1
        If BTB.WindV <> "" Then dlg_BTB.ComboBox_WindV.Text = BTB.WindV Else dlg_BTB.ComboBox_WindV.SelectedIndex = -1
        ' Mono keeps typed text that is no list item when SelectedIndex is set to -1 (.NET clears it).
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            If BTB.Temp_min = "" Then dlg_BTB.ComboBox_TempMin.Text = ""
            If BTB.Temp_max = "" Then dlg_BTB.ComboBox_TempMax.Text = ""
            If BTB.TempBauteil = "" Then dlg_BTB.ComboBox_TempBauteil.Text = ""
            If BTB.WindV = "" Then dlg_BTB.ComboBox_WindV.Text = ""
        End If
        ' FindString matches by case-insensitive prefix, so "N" selects the first item starting
        ' with "N"; no match gives -1, meaning no selection.
        dlg_BTB.ComboBox_WinE.SelectedIndex = dlg_BTB.ComboBox_WinE.FindString(BTB.WindE)
        dlg_BTB.CheckBox_Sonne.Checked = BTB.FlagSonne
        dlg_BTB.CheckBox_Regen.Checked = BTB.FlagRegen
        dlg_BTB.CheckBox_Wind.Checked = BTB.FlagWind
        dlg_BTB.CheckBox_Frost.Checked = BTB.FlagFrost
        dlg_BTB.CheckBox_Schnee.Checked = BTB.FlagSchnee
        dlg_BTB.ComboBox_SonstWitterung.Items.Clear()
        dlg_BTB.ComboBox_SonstWitterung.Items.AddRange(BTB.SonstWittKats.ToArray)
        dlg_BTB.ComboBox_SonstWitterung.Text = BTB.SonstWitt

        dlg_BTB.LoadPersonal()
        dlg_BTB.LoadGerate()
        dlg_BTB.LoadLeistungen()
        dlg_BTB.LoadRemarks()
        dlg_BTB.LoadIntern()
        dlg_BTB.LoadFotosBTB()
        dlg_BTB.LoadBehinderungen()

        ' Cleared only after every Load call has finished.
        dlg_BTB.LoadDataFirst = False

        ' An already visible dialog is just refilled, with no second modal loop.
        If Not dlg_BTB.Visible Then dlg_BTB.ShowDialog()

    End Sub

End Class
