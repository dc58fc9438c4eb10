' Opens the disruption dialog for one record and returns that record after the user closes it.
' Init stores the record and the daily reports in shared fields, loads the form, marks unnumbered
' records as new, fills the report list and shows the form modally. LoadBautagesberichte lists
' only reports dated inside the record's period and gives each an icon by its link state.
Imports CentralDataStore

Partial Public Class dlg_Storung
    Inherits System.Windows.Forms.Form

    Public Shared Function Init(ByVal BHA As BehinderungenBasisStruktur, ByVal BTBs As BautagesberichteStruktur) As BehinderungenBasisStruktur
        ' LoadBautagesberichte reads BB and BTB, so both must be set before the load calls.
        BB = BHA
        BTB = BTBs
        'Laden der Behinderung
        My.Forms.dlg_Storung.LoadBehinderung()

        'Ist eine neue Behinderung
        If BHA.Nr = 0 Then
            ' Nr 0 means the record has no number yet.
            My.Forms.dlg_Storung.Label_BHANr.Text = "Neu"
        End If

        My.Forms.dlg_Storung.LoadBautagesberichte()

        'Anzeigen
        My.Forms.dlg_Storung.ShowDialog()

        'NACH dem ShowDialog hier zu finden
        'UserData auf BehinderungenBasis übertragen
        Return BB
    End Function

    Sub LoadBautagesberichte()
        Me.ListView_BTB.Items.Clear()
        ' Indices run from 1 to AnzahlBTB, so with zero reports the list stays empty.
        For i = 1 To BTB.AnzahlBTB
            Dim a As Integer
            a = BTB.BTB(i).Nr.ToString
            ' The round trip through ToShortDateString drops the time of day, so the dates are
            ' compared by calendar day only.
            Dim DMin As Date = BB.Anfang.ToShortDateString
            Dim DMax As Date = BB.Ende.ToShortDateString
            ' A record without an end date takes every report from Anfang up to
            ' ProjectData.BTB_MaxDate.
            If DMax = Nothing Then DMax = ProjectData.BTB_MaxDate.ToShortDateString
            Dim aktD As Date = BTB.BTB(i).Datum.ToShortDateString
            If aktD >= DMin And aktD <= DMax Then
                Me.ListView_BTB.Items.Add(a)
                Me.ListView_BTB.Items(Me.ListView_BTB.Items.Count - 1).SubItems.Add(BTB.BTB(i).Datum)
                Dim b As Integer = -1
                ' This finds the record's own entry for this report number, and -1 means the
                ' report is not linked to the record.
                b = Array.FindIndex(BB.BTB, Function(p) p.Nr = a)
                If b <> -1 Then
                    If BB.BTB(b).PersonalCount > 0 Or BB.BTB(b).GerateCount > 0 Then
                        ' Icon 19 marks a linked entry with people or equipment, 1 marks a linked
                        ' entry with both counts zero, and 0 marks an unlinked report.
                        Me.ListView_BTB.Items(Me.ListView_BTB.Items.Count - 1).ImageIndex = 19
                    Else
                        Me.ListView_BTB.Items(Me.ListView_BTB.Items.Count - 1).ImageIndex = 1
                    End If
                Else
                    Me.ListView_BTB.Items(Me.ListView_BTB.Items.Count - 1).ImageIndex = 0
                End If
                Me.ListView_BTB.Items(Me.ListView_BTB.Items.Count - 1).Tag = BTB.BTB(i).ID
            End If
        Next
    End Sub

End Class
