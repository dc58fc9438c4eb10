' Button and check handlers for the dialog's list views: one button clears the Behinderungen
' list's checks, while each check change in the personnel or device list toggles that list's
' delete menu entry and hides its edit combo box.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Math


Partial Public Class dlg_BTB
    Inherits System.Windows.Forms.Form

    Private Sub Button_UnCheckALLBHA_Click(sender As Object, e As EventArgs) Handles Button_UnCheckALLBHA.Click

        CentralOperations.SetCheckBoxesInListView(Me.ListView_Behinderungen, False)

    End Sub

    ''' <summary>
    ''' Personalliste wurde per Maus angeklickt; entweder zum löschen oder status ändern
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ListView_Pers_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListView_Pers.ItemChecked

        ' ItemChecked fires after the state changes, so unchecking the last checked item sets this
        ' to False.
        PersLöschenToolStripMenuItem.Enabled = (ListView_Pers.CheckedItems.Count > 0)
        ComboBox_EditPersChange.Visible = False

    End Sub

    Private Sub ListView_Ger_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListView_Ger.ItemChecked

        ' Same rule as the personnel list: delete stays enabled only while at least one item is
        ' checked.
        GerLöschenToolStripMenuItem.Enabled = (ListView_Ger.CheckedItems.Count > 0)
        ComboBox_EditGerChange.Visible = False

    End Sub

End Class
