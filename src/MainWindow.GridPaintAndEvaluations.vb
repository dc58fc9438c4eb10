' Handles the main window's own events. Grid rows in the obstruction (BHA) and daily-report (BTB)
' tables are painted either as beige separator bands labelled with the row's Tag or as outlined
' data rows. Selecting a daily-report row enables or disables its edit, delete and print buttons
' according to the report's Locked flag. Most evaluation buttons pass the shared Bautagesberichte
' and Behinderungen collections to a dialog's Init. Projects are created or opened through
' StartProject, and an opened project's path and name are then stored in the registry.
Imports Qualevo.LDSUID
Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.

    Private Sub MainWindow_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' On close, PDF and JPG files are deleted from the application's base directory. Each Kill
        ' has its own Try, because Kill raises an error when no file matches, and a missing PDF
        ' must not stop the JPG cleanup.
        Dim pfad As String = System.AppDomain.CurrentDomain.BaseDirectory
        Try
            Kill(pfad & "\*.pdf")
        Catch
        End Try
        Try
            Kill(pfad & "\*.jpg")
        Catch
        End Try
    End Sub

#Region "Export_List"

#End Region

#Region "Menü"


    Private Sub Button_Menu_PropPrint_Click(sender As Object, e As EventArgs) Handles Button_Menu_PropPrint.Click
        dlg_OptionsPrint.Init()
    End Sub

#End Region

#Region "BHA"

    ''' <summary>
    ''' Paints over each row after the grid has drawn it. A row whose third cell is empty counts as
    ''' a separator: it is filled beige, and its Tag is drawn as a label. Any other row only gets a
    ''' black outline.
    ''' </summary>
    Private Sub DataGridView_BHA_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles DataGridView_BHA.RowPostPaint
        If e.RowIndex = -1 Then Exit Sub

        Dim FarbLagen As New SolidBrush(Color.Beige)
        Dim TextLine As New Pen(Color.Black)
        ' The rectangle's width is the sum of every cell width in the row, so the band or outline
        ' spans all columns.
        Dim abszissenbreite As Integer = 0
        For count As Integer = 0 To DataGridView_BHA.ColumnCount - 1
            abszissenbreite += DataGridView_BHA.Rows(e.RowIndex).Cells(count).Size.Width
        Next
        ' Band height is the cell height minus 10. For example, a 32 px row gives a 22 px band
        ' drawn from the row's top edge.
        Dim ordinatenbreite As Integer = DataGridView_BHA.Rows(e.RowIndex).Cells(0).Size.Height - 10
        ' Centres the text vertically, taking 8.25 × 1.5 = 12.375 px as the text height. With a 22
        ' px band, (22 − 12.375) / 2 = 4.8125, which rounds to 5, so the label starts 5 px below
        ' the row top.
        Dim topbias As Integer = e.RowBounds.Top + (ordinatenbreite - (8.25 * 1.5)) / 2
        If DataGridView_BHA.Rows(e.RowIndex).Cells(2).Value = "" Then
            e.Graphics.FillRectangle(FarbLagen, New Rectangle(e.RowBounds.Left, e.RowBounds.Top, abszissenbreite, ordinatenbreite))
            Using TextFont As New Font("Microsoft Sans Serif", 8.25!), TextBrush As New SolidBrush(Color.Black)
                e.Graphics.DrawString(CStr(DataGridView_BHA.Rows(e.RowIndex).Tag), TextFont, TextBrush, e.RowBounds.Left, topbias)
            End Using
        Else
            e.Graphics.DrawRectangle(TextLine, New Rectangle(e.RowBounds.Left, e.RowBounds.Top, abszissenbreite, ordinatenbreite))
        End If
        FarbLagen.Dispose()
        TextLine.Dispose()
    End Sub

    ''' <summary>
    ''' Works like the BHA painter, except the width is summed from cells 0 through 12 only, and the
    ''' separator test uses the second cell.
    ''' </summary>
    Private Sub DataGridView_BTB_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles DataGridView_BTB.RowPostPaint
        If e.RowIndex = -1 Then Exit Sub

        Dim FarbLagen As New SolidBrush(Color.Beige)
        Dim TextLine As New Pen(Color.Black)
        Dim abszissenbreite As Integer = 0
        For count As Integer = 0 To 12
            abszissenbreite += DataGridView_BTB.Rows(e.RowIndex).Cells(count).Size.Width
        Next
        Dim ordinatenbreite As Integer
        ordinatenbreite = DataGridView_BTB.Rows(e.RowIndex).Cells(0).Size.Height - 10
        Dim topbias As Integer = e.RowBounds.Top + (ordinatenbreite - (8.25 * 1.5)) / 2
        If DataGridView_BTB.Rows(e.RowIndex).Cells(1).Value = "" Then
            e.Graphics.FillRectangle(FarbLagen, New Rectangle(e.RowBounds.Left, e.RowBounds.Top, abszissenbreite, ordinatenbreite))
            Using TextFont As New Font("Microsoft Sans Serif", 8.25!), TextBrush As New SolidBrush(Color.Black)
                e.Graphics.DrawString(CStr(DataGridView_BTB.Rows(e.RowIndex).Tag), TextFont, TextBrush, e.RowBounds.Left, topbias)
            End Using
        Else
            e.Graphics.DrawRectangle(TextLine, New Rectangle(e.RowBounds.Left, e.RowBounds.Top, abszissenbreite, ordinatenbreite))
        End If
        FarbLagen.Dispose()
        TextLine.Dispose()
    End Sub

    Private Sub DataGridView_BTB_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_BTB.CellClick
        ' A header click has RowIndex −1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        SetBTBSelection(e.RowIndex)
    End Sub

    ''' <summary>
    ''' For a data row (second cell not empty), the row Tag is the report index passed to
    ''' SetSelectionInBTBTable, and the calendar moves to that report's date. For a separator row
    ''' neither call runs, so the button states below come from whichever report was already
    ''' selected.
    ''' </summary>
    Private Sub SetBTBSelection(ByVal RowIndex As Integer)
        If DataGridView_BTB.Rows(RowIndex).Cells(1).Value <> "" Then
            SetSelectionInBTBTable(CInt(DataGridView_BTB.Rows(RowIndex).Tag), Nothing)
            SetDateInBTBCalender(Bautagesberichte.BTB(Bautagesberichte.SelectedByIndex).Datum)
        End If
        ' A locked report disables change, delete and print; an unlocked one enables all three.
        If Bautagesberichte.BTB(Bautagesberichte.SelectedByIndex).Locked = True Then
            Button_MenuÄndernBTB.Enabled = False
            Button_MenüLöschenBTB.Enabled = False
            Button_MenuDruckenBTB.Enabled = False
        Else
            Button_MenuÄndernBTB.Enabled = True
            Button_MenüLöschenBTB.Enabled = True
            Button_MenuDruckenBTB.Enabled = True
        End If
    End Sub

    Private Sub DataGridView_BTB_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView_BTB.CellMouseDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' The selection is set first so that the change handler works on the double-clicked row.
        SetBTBSelection(e.RowIndex)
        Button_MenuÄndernBTB_Click(sender, Nothing)
    End Sub

    Private Sub Button_Ausw_BauLst_Click(sender As Object, e As EventArgs) Handles Button_Ausw_BauLst.Click
        ' Init returns a collection that replaces the form's Bautagesberichte, so edits made in
        ' the dialog persist afterwards.
        Bautagesberichte = dlg_AuswBauleistung.Init(Bautagesberichte, Behinderungen)
    End Sub

    Private Sub Button_Ausw_BAP_Click(sender As Object, e As EventArgs) Handles Button_Ausw_BAP.Click
        dlg_BAP.Init(Bautagesberichte, Behinderungen)
    End Sub

    ''' <summary>
    ''' One handler serves the type list, the status check boxes and the sort-by-number option. The
    ''' table is rebuilt only when at least one obstruction exists.
    ''' </summary>
    Private Sub CheckBox_BHALaufende_Click(sender As Object, e As EventArgs) Handles CheckedListBox_BHATypes.MouseUp, CheckedListBox_BHATypes.Click, CheckBox_BHAUnvollständig.Click, CheckBox_BHAAbgeschlossen.Click, CheckBox_BHALaufende.Click, RadioButton_ListBHA_SortByLfdNr.Click
        If Behinderungen.AnzahlBehinderungen > 0 Then
            MakeBHATable(DataGridView_BHA, Behinderungen, RadioButton_ListBHA_SortByLfdNr.Checked, RadioButton_ListBHA_SortByDatum.Checked)
        End If
    End Sub

    ''' <summary>
    ''' Builds the CSV text, with one line for each pair of obstruction and linked activity; an
    ''' obstruction without activities adds no line. Both loops start at 1. The progress bar
    ''' advances once per obstruction.
    ''' </summary>
    Private Sub Button_BHAExportBauSim_Click(sender As Object, e As EventArgs) Handles Button_BHAExportBauSim.Click
        Dim TextStr As String = "ref;name;von;bis;typ;bem;lst;ml;storid"
        Call ProgressWindow.ProgressBarSettings(True, Behinderungen.AnzahlBehinderungen, "Exportiere Störungen...", StatusStrip_MainWindow, ToolStripProgressBar_Main, ToolStripStatusLabel_Main)
        For id As Integer = 1 To Behinderungen.AnzahlBehinderungen
            Call ProgressWindow.ProgressBarRun(1, StatusStrip_MainWindow, ToolStripProgressBar_Main, ToolStripStatusLabel_Main, "")
            Dim vartyp As String = Behinderungen.BehinderungenDaten(id).Typ
            ' A Typ of exactly "Behinderung" becomes "BHA"; any other value becomes
            ' "Leistungsänderung".
            If vartyp = "Behinderung" Then
                vartyp = "BHA"
            Else
                vartyp = "Leistungsänderung"
            End If
            Dim varbem As String = Behinderungen.BehinderungenDaten(id).BezKurz
            Dim vartxt As String = Behinderungen.BehinderungenDaten(id).Anfang
            Dim varnach As String = Behinderungen.BehinderungenDaten(id).Ende
            Dim varnummer As String = Behinderungen.BehinderungenDaten(id).Nr

            For vorgangsid As Integer = 1 To Behinderungen.BehinderungenDaten(id).BAP.AnzahlVorgange
                Dim varref As String = Behinderungen.BehinderungenDaten(id).BAP.Vorgange(vorgangsid).UID
                Dim varname As String = Behinderungen.BehinderungenDaten(id).BAP.Vorgange(vorgangsid).Name
                ' Example: obstruction Nr 7 with Typ "Behinderung", BezKurz "Frost" and two
                ' activities produces two lines. Each has typ "BHA - Frost", bem "Frost", lst and
                ' ml 0, and ends in ";7".
                TextStr += vbNewLine & varref & ";" & varname & ";" & vartxt & ";" & varnach & ";" & vartyp & " - " & varbem & ";" & varbem & ";" & 0 & ";" & 0 & ";" & varnummer
            Next
        Next
        ' The text is built before the dialog opens, so cancelling discards it without writing
        ' anything.
        If SaveFileDialog_CSV.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim txtMultiLine As New TextBox() With {
                .Multiline = True,
                .Text = TextStr
            }
            ' Overwrites the file (append False) using the system's default encoding.
            My.Computer.FileSystem.WriteAllText(SaveFileDialog_CSV.FileName, txtMultiLine.Text, False, System.Text.Encoding.Default)
        End If
    End Sub

#End Region

#Region "Bau-Arbeits-Programm"

    Private Sub Button_Menu_PropBAP_Click(sender As Object, e As EventArgs) Handles Button_Menu_PropBAP.Click
        dlg_EditBAP.Init()
    End Sub

#End Region

    ''' <summary>
    ''' Shared entry point that drives the default MainWindow instance. It sets RemoteByBauSIM,
    ''' shows the window and loads the last project. If no database file name is set afterwards, it
    ''' asks the user to open one. It then reveals the export button and the sections button in
    ''' dlg_BAP, and returns ProjectData.FilePath.
    ''' </summary>
    Public Shared Function StartByBauSim() As String
        MainWindow.RemoteByBauSIM = True
        MainWindow.Show()
        MainWindow.LoadLastProject()
        If MainWindow.OpenFileDialog_DBFile.FileName = "" Then
            MainWindow.Button_MenuOpenProject_Click(Nothing, Nothing)
        End If
        MainWindow.Button_BHAExportBauSim.Visible = True
        dlg_BAP.Button_Abschnitte.Visible = True
        Return ProjectData.FilePath
    End Function

    Private Sub ButtonAuswPersonal_Click(sender As Object, e As EventArgs) Handles ButtonAuswPersonal.Click
        dlg_AuswPersonal.Init(Bautagesberichte, Behinderungen)
    End Sub

    Private Sub Button_AuswGerate_Click(sender As Object, e As EventArgs) Handles Button_AuswGerate.Click
        dlg_AuswertungGerate.Init(Bautagesberichte, Behinderungen)
    End Sub

    Private Sub Button_AuswBilder_Click(sender As Object, e As EventArgs) Handles Button_AuswBilder.Click
        dlg_AuswBilder.Init(Bautagesberichte, Behinderungen)
    End Sub

    Private Sub Button_MenuNeuProject_Click(sender As Object, e As EventArgs) Handles Button_MenuNeuProject.Click
        ' After creation, the file dialog's FileName is set to the new file so it serves as the
        ' current database name, as it does after opening. This path writes nothing to the
        ' registry.
        If SaveFileDialogMDB.ShowDialog = DialogResult.OK Then
            CreatNewProject(SaveFileDialogMDB.FileName)
            OpenFileDialog_DBFile.FileName = SaveFileDialogMDB.FileName
            StartProject()
        End If
    End Sub

    Private Sub Button_MenuDruckenBHA_Click(sender As Object, e As EventArgs) Handles Button_MenuDruckenBHA.Click
        dlg_StapelDruckBHA.Init(Behinderungen)
    End Sub

    Private Sub Button_MenuOpenProject_Click(sender As Object, e As EventArgs) Handles Button_MenuOpenProject.Click
        If OpenFileDialog_DBFile.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            StartProject()
            ' The registry entry is built after StartProject, so it holds the path and name of the
            ' project just loaded.
            Dim MyRegistry As New RegistryOperations.ProjectRegistryData With {
                .ProjectFilePath = ProjectData.FilePath,
                .ProjectName = ProjectData.ProjectName
            }
            Call RegistryOperations.WriteLastProjectFilePathToRegistry(MyRegistry)
        End If
    End Sub

    Private Sub Button_ImportListFoto_Click(sender As Object, e As EventArgs) Handles Button_MenuImportListFotoBTB.Click
        dlg_ImportListFotos.Init()
    End Sub

    Private Sub CheckBox_BHALaufende_Click(sender As Object, e As MouseEventArgs)

    End Sub

    Private Sub Timer_Dongle_Tick(sender As Object, e As EventArgs) Handles Timer_Dongle.Tick

    End Sub

    Private Sub Button_MenuSoftwareInfo_Click(sender As Object, e As EventArgs) Handles Button_MenuSoftwareInfo.Click
        dlg_Info.Init()
    End Sub

    Private Sub Button_MenuEditorBAP_Click(sender As Object, e As EventArgs) Handles Button_MenuEditorBAP.Click
        dlg_BAPEditor.Init()
    End Sub

    Private Sub MainWindow_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Each activation brings the window in front of other windows.
        BringToFront()
    End Sub

    Private Sub Button_AuswRemarks_Click(sender As Object, e As EventArgs) Handles Button_AuswRemarks.Click
        dlg_AuswertungEinträge.Init()
    End Sub

    ''' <summary>
    ''' Rebuilds the obstruction table when either sort option is clicked, passing both Checked
    ''' states; it is skipped when the list is empty.
    ''' </summary>
    Private Sub RadioButton_ListBHA_SortByLfdNr_Click(sender As Object, e As EventArgs) Handles RadioButton_ListBHA_SortByLfdNr.Click, RadioButton_ListBHA_SortByDatum.Click
        If Behinderungen.AnzahlBehinderungen > 0 Then
            MakeBHATable(DataGridView_BHA, Behinderungen, RadioButton_ListBHA_SortByLfdNr.Checked, RadioButton_ListBHA_SortByDatum.Checked)
        End If
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Disposes the designer's component container before the base form releases its own
            ' resources; the Finally block ensures the base call runs even if that fails.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
