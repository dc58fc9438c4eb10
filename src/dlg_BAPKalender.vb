''' <summary>
''' Lets the user view, create, change and delete the calendars of a BauablaufplanStruktur. Init
''' puts the plan in TmpBAP, fills the calendar combo box through LoadKalender, shows the form
''' modally, then hands TmpBAP back and returns NeedToSave. Choosing a calendar fills the weekday
''' checkboxes and the free-day grid through LoadKalenderFreieTage. Saving, creating and deleting
''' each call a routine outside this class, set NeedToSave, reload the calendars into TmpBAP with
''' GetBauablaufplanKalender and rebuild the combo box. A new-calendar mode swaps the visible panels
''' and buttons and locks the editing group boxes until it is saved or cancelled.
''' </summary>
Public Class dlg_BAPKalender

    Private TmpBAP As BauablaufplanStruktur 'Anzeige- und Arbeitsvariable
    ''' <summary>
    ''' Init resets it to False, and only the save, new-calendar and delete handlers set it to True,
    ''' so Init returns True only if one of them ran.
    ''' </summary>
    Private NeedToSave As Boolean 'Beinhaltet, ob die Ansicht manuell gefüllter Elemente gespeichert werden soll

    Public Shared Function Init(ByRef BAP As BauablaufplanStruktur) As Boolean

        dlg_BAPKalender.NeedToSave = False
        dlg_BAPKalender.TmpBAP = BAP

        dlg_BAPKalender.LoadKalender()

        ' ShowDialog blocks until the form closes, so the lines after it see every edit made while
        ' it was open.
        dlg_BAPKalender.ShowDialog()
        ' The caller's plan takes the calendars as now stored, so that saving it keeps them.
        BAP = dlg_BAPKalender.TmpBAP

        Return dlg_BAPKalender.NeedToSave

    End Function

#Region "Kalender laden"
    Private Sub LoadKalender()
        Dim i As Integer

        'Aktuelle Kalenderkonstellationen in die Listbox eintragen
        ComboBox_Kalender.Items.Clear()
        ' Calendars are numbered from 1, so combo entry k stands for Kalender(k + 1) right after
        ' loading; this is why the call below adds 1.
        For i = 1 To TmpBAP.AnzahlKalender 'For alle Kalender
            ComboBox_Kalender.Items.Add(TmpBAP.Kalender(i).Name)
        Next

        'Selektion erstellen
        If ComboBox_Kalender.Items.Count > 0 Then
            ComboBox_Kalender.SelectedItem = ComboBox_Kalender.Items(0)
            LoadKalenderFreieTage(ComboBox_Kalender.SelectedIndex + 1)
        End If

    End Sub
    Private Sub LoadKalenderFreieTage(KalenderIndex As Integer)
        Dim j As Integer

        ' The argument is overwritten by a lookup of the selected name, so the calendar shown
        ' depends only on the combo text; callers that pass SelectedIndex or SelectedIndex + 1 get
        ' the same calendar.
        KalenderIndex = GetKalenderIndexByName(ComboBox_Kalender.SelectedItem.ToString, TmpBAP)

        'Infos auslesen und füllen
        'Arbeitstage
        CheckBox_Mo.Checked = TmpBAP.Kalender(KalenderIndex).Mon
        CheckBox_Di.Checked = TmpBAP.Kalender(KalenderIndex).Die
        CheckBox_Mi.Checked = TmpBAP.Kalender(KalenderIndex).Mit
        CheckBox_Do.Checked = TmpBAP.Kalender(KalenderIndex).Don
        CheckBox_Fr.Checked = TmpBAP.Kalender(KalenderIndex).Fre
        CheckBox_Sa.Checked = TmpBAP.Kalender(KalenderIndex).Sam
        CheckBox_So.Checked = TmpBAP.Kalender(KalenderIndex).Son

        'Freie Tage
        DataGridView_BAPKalender.Rows.Clear()
        ' Free days are also numbered from 1. Von and bis go into columns 1 and 2 as short date
        ' strings, and the save handler reads them back from those columns.
        For j = 1 To TmpBAP.Kalender(KalenderIndex).AnzahlFeiertage 'For alle Freien Tage
            DataGridView_BAPKalender.Rows.Add(New Object() {TmpBAP.Kalender(KalenderIndex).FreieTage(j).Bez, TmpBAP.Kalender(KalenderIndex).FreieTage(j).von.ToShortDateString, TmpBAP.Kalender(KalenderIndex).FreieTage(j).bis.ToShortDateString})
        Next
    End Sub
#End Region

#Region "Kalender speichern"
    Private Sub Button_SaveBAPKalender_Click(sender As Object, e As EventArgs) Handles Button_SpeichernKalenderFreieTage.Click
        Dim Frage As Integer
        Dim KalenderIndex As Integer
        Dim KalenderName As String
        Dim i As Integer

        If ComboBox_Kalender.SelectedItem Is Nothing Then Exit Sub

        Frage = MessageBox.Show("Kalender speichern?", "Speichern Kalender", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If Frage = DialogResult.No Then Exit Sub 'Aktion wurde nicht bestätigt

        ' The name is kept so that the same calendar can be selected again after the combo box is
        ' rebuilt below.
        KalenderName = ComboBox_Kalender.SelectedItem.ToString
        KalenderIndex = GetKalenderIndexByName(ComboBox_Kalender.SelectedItem.ToString, TmpBAP)

        ' All rows are checked before TmpBAP is touched, so one bad date leaves the calendar
        ' unchanged. The last grid row is left out as the blank entry row, and an empty cell
        ' passes because IstDatum accepts Nothing.
        For i = 0 To DataGridView_BAPKalender.Rows.Count - 2
            If Not IstDatum(DataGridView_BAPKalender.Rows(i).Cells(1).Value) OrElse Not IstDatum(DataGridView_BAPKalender.Rows(i).Cells(2).Value) Then
                MessageBox.Show("Ungültiges Datum in Zeile " & (i + 1).ToString, "Speichern Kalender", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Next

        'Kalenderdaten setzen
        'Ausnahmen
        TmpBAP.Kalender(KalenderIndex).AnzahlFeiertage = 0
        ' The list is rebuilt from scratch with slot 0 left unused. For example, a grid with three
        ' filled rows and the blank row has Rows.Count = 4, so i runs 0 to 2, FreieTage ends at
        ' index 3 and AnzahlFeiertage is 3.
        ReDim TmpBAP.Kalender(KalenderIndex).FreieTage(0)
        For i = 0 To DataGridView_BAPKalender.Rows.Count - 2
            ReDim Preserve TmpBAP.Kalender(KalenderIndex).FreieTage(i + 1)
            TmpBAP.Kalender(KalenderIndex).AnzahlFeiertage = i + 1
            TmpBAP.Kalender(KalenderIndex).FreieTage(i + 1).Bez = DataGridView_BAPKalender.Rows(i).Cells(0).Value
            TmpBAP.Kalender(KalenderIndex).FreieTage(i + 1).von = DataGridView_BAPKalender.Rows(i).Cells(1).Value
            TmpBAP.Kalender(KalenderIndex).FreieTage(i + 1).bis = DataGridView_BAPKalender.Rows(i).Cells(2).Value
        Next

        'Arbeitstage
        TmpBAP.Kalender(KalenderIndex).Mon = CheckBox_Mo.Checked
        TmpBAP.Kalender(KalenderIndex).Die = CheckBox_Di.Checked
        TmpBAP.Kalender(KalenderIndex).Mit = CheckBox_Mi.Checked
        TmpBAP.Kalender(KalenderIndex).Don = CheckBox_Do.Checked
        TmpBAP.Kalender(KalenderIndex).Fre = CheckBox_Fr.Checked
        TmpBAP.Kalender(KalenderIndex).Sam = CheckBox_Sa.Checked
        TmpBAP.Kalender(KalenderIndex).Son = CheckBox_So.Checked

        'Kalender speichern
        Call SaveKalenderOptions(TmpBAP.Kalender(KalenderIndex))
        ' Marks that a change was stored, so Init returns True.
        NeedToSave = True

        'Daten aus Datenbank aktuallisieren und Ansicht updaten
        Call GetBauablaufplanKalender(TmpBAP) 'Daten aus der DB lesen und in globale Variable schreiben
        ' LoadKalender selects the first entry again, so the line below is needed to return to the
        ' calendar that was just saved.
        LoadKalender()
        ' FindStringExact matches the first entry equal to the text, ignoring case, and gives
        ' -1 if none does; changing the index reloads the grid through SelectedIndexChanged.
        ComboBox_Kalender.SelectedIndex = ComboBox_Kalender.FindStringExact(KalenderName)
        Me.TextBox_NeuKalendername.Text = "" 'Kalendername zurücksetzen

    End Sub

    Private Sub Button_Close_Click(sender As Object, e As EventArgs)
        'Fenster schließen
        Me.Close()
    End Sub

    Private Sub ComboBox_Kalender_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Kalender.SelectedIndexChanged
        ' The passed index is replaced by the name lookup inside LoadKalenderFreieTage. The guard
        ' skips the -1 that arrives while the combo box is cleared.
        If ComboBox_Kalender.SelectedIndex <> -1 Then LoadKalenderFreieTage(ComboBox_Kalender.SelectedIndex)
    End Sub

    Private Sub Button_NeuerKalender_Click(sender As Object, e As EventArgs) Handles Button_NeuerKalender.Click
        ' Enters new-calendar mode by showing the name entry and its save and cancel buttons and
        ' hiding the normal save button.
        Button_SpeichernKalender.Visible = True
        Panel5.Visible = True
        Button_KalenderAbbruch.Visible = True
        Panel4.Visible = True
        Panel_KalenderName.Visible = True
        Panel2.Visible = True
        Panel6.Visible = False
        Button_SpeichernKalenderFreieTage.Visible = False

        ' Locks the existing calendar's controls while a new one is being named.
        Me.GroupBox_Kalender.Enabled = False
        Me.GroupBox_AT.Enabled = False
        Me.GroupBox_FreieTage.Enabled = False

        ' Blanking the checkboxes and grid changes only the display, because TmpBAP is written
        ' only by the save handler.
        Me.CheckBox_Mo.Checked = False
        Me.CheckBox_Di.Checked = False
        Me.CheckBox_Mi.Checked = False
        Me.CheckBox_Do.Checked = False
        Me.CheckBox_Fr.Checked = False
        Me.CheckBox_Sa.Checked = False
        Me.CheckBox_So.Checked = False

        Me.DataGridView_BAPKalender.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Undoes each visibility and enabled change made by Button_NeuerKalender_Click.
    ''' </summary>
    Private Sub Button_KalenderAbbruch_Click(sender As Object, e As EventArgs) Handles Button_KalenderAbbruch.Click
        Panel_KalenderName.Visible = False
        Panel2.Visible = False
        Panel4.Visible = False
        Button_KalenderAbbruch.Visible = False
        Panel5.Visible = False
        Button_SpeichernKalender.Visible = False
        Panel6.Visible = True
        Button_SpeichernKalenderFreieTage.Visible = True

        Me.GroupBox_Kalender.Enabled = True
        Me.GroupBox_AT.Enabled = True
        Me.GroupBox_FreieTage.Enabled = True

        'Aktuelle Kalenderdaten laden
        If ComboBox_Kalender.SelectedIndex <> -1 Then LoadKalenderFreieTage(ComboBox_Kalender.SelectedIndex + 1)

        Exit Sub

    End Sub

    Private Sub Button_SpeichernKalender_Click(sender As Object, e As EventArgs) Handles Button_SpeichernKalender.Click
        'Neuen Kalender speichern
        SaveNewKalenderToDB(Me.TextBox_NeuKalendername.Text)
        ' Set as soon as the new calendar is stored, so Init returns True even if nothing else
        ' changes.
        NeedToSave = True

        'Daten aus Datenbank aktuallisieren und Ansicht updaten
        Call GetBauablaufplanKalender(TmpBAP) 'Daten aus der DB lesen und in globale Variable schreiben
        ' Reuses the cancel handler to restore the normal layout before the list is rebuilt.
        Call Button_KalenderAbbruch_Click(Nothing, Nothing)

        LoadKalender()
        ' The text box is read here, before the next line clears it, so that the new calendar
        ' becomes the selected entry.
        ComboBox_Kalender.SelectedIndex = ComboBox_Kalender.FindStringExact(Me.TextBox_NeuKalendername.Text)
        Me.TextBox_NeuKalendername.Text = "" 'Kalendername zurücksetzen
    End Sub

    Private Sub Button_DeleteKalender_Click(sender As Object, e As EventArgs) Handles Button_DeleteKalender.Click
        Dim UID As Double

        If ComboBox_Kalender.SelectedItem Is Nothing Then Exit Sub

        'Rückfrage zum Löschen des Kalenders
        If (MessageBox.Show("Das Löschen eines Kalenders wirkt sich auch die Ablaufplanberechnung aus!" + vbNewLine + vbNewLine +
                            "Soll der Kalender " & ComboBox_Kalender.SelectedItem.ToString & " gelöscht werden?", "Löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes) _
            Then

            ' The calendar is deleted by its UID, which is looked up through the name shown in the
            ' combo box.
            UID = GetKalenderUIDByName(ComboBox_Kalender.SelectedItem.ToString, TmpBAP)

            Call DeleteKalender(UID)
            NeedToSave = True
            Call GetBauablaufplanKalender(TmpBAP)
            ' After the reload, LoadKalender selects the first remaining calendar if any are left.
            LoadKalender()

        End If

    End Sub

    Private Sub Button_Close_Click_1(sender As Object, e As EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

    Private Shared Function IstDatum(Wert As Object) As Boolean
        ' Nothing counts as valid so that blank cells pass; IsDate accepts Date values and strings
        ' that parse as dates.
        Return Wert Is Nothing OrElse IsDate(Wert)
    End Function

#End Region

End Class
