''' <summary>
''' Lists a set of obstructions for batch printing, showing each one's last print date and whether
''' its printed file still exists in the project print folder, and prints the checked rows to PDF.
''' Init hands over the set and builds the rows through CreatePrintTable. The print button calls
''' PrintBHA for each checked row, which writes the report, records date and file name in memory and
''' in the database, and then rebuilds the list. ProjectData.PrintPath is shared state; when it is
''' empty, printing first asks for a folder and then retries itself.
''' </summary>
Public Class dlg_StapelDruckBHA
    ''' <summary>
    ''' Set by Init; each row's Tag is a 1-based index into its BehinderungenDaten, matching the 1
    ''' To AnzahlBehinderungen loop in CreatePrintTable.
    ''' </summary>
    Public BehinderungenToPrint As CentralDataStore.BehinderungenStruktur

    ''' <summary>
    ''' Obstruction twin of dlg_StapelDruck. Uses the default form instance, so calling Init while
    ''' the dialog is open only refreshes its list.
    ''' </summary>
    Public Shared Sub Init(BHA As CentralDataStore.BehinderungenStruktur)
        My.Forms.dlg_StapelDruckBHA.BehinderungenToPrint = BHA
        My.Forms.dlg_StapelDruckBHA.Label_Dir.Text = CentralDataStore.ProjectData.PrintPath
        My.Forms.dlg_StapelDruckBHA.CreatePrintTable()
        If My.Forms.dlg_StapelDruckBHA.Visible = False Then
            My.Forms.dlg_StapelDruckBHA.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' One row per obstruction; the Tag holds its index in BehinderungenDaten. Column 3 holds the
    ''' full path of the printed file.
    ''' </summary>
    Private Sub CreatePrintTable()
        ListView_BHA.Items.Clear()
        ' The images are re-added in a fixed order, so ImageIndex 0 means file found (green) and 1
        ' means file missing (red).
        ImageList_Status.Images.Clear()
        ImageList_Status.Images.Add(My.Resources.printer_green)
        ImageList_Status.Images.Add(My.Resources.printer_red)
        For iii = 1 To BehinderungenToPrint.AnzahlBehinderungen
            Dim BHA = BehinderungenToPrint.BehinderungenDaten(iii)
            Dim Item = ListView_BHA.Items.Add(BHA.LfdNr.ToString("0000"))
            Item.Tag = iii
            Item.SubItems.Add(BHA.BezKurz)
            ' A print date up to 01.01.2000 counts as never printed.
            If BHA.DruckDatum > CDate("01.01.2000") Then
                Item.SubItems.Add(BHA.DruckDatum.ToShortDateString)
                ' The path is rebuilt from the current PrintPath. A file moved away, or a print
                ' folder changed since printing, therefore shows a red row with the message in
                ' column 3 instead of a path.
                If System.IO.File.Exists(CentralDataStore.ProjectData.PrintPath + "\" + BHA.DruckName) Then
                    Item.SubItems.Add(CentralDataStore.ProjectData.PrintPath + "\" + BHA.DruckName)
                    Item.ImageIndex = 0
                Else
                    Item.SubItems.Add("Datei konnte nicht gefunden werden! Druckverzeichnis prüfen!")
                    Item.ImageIndex = 1
                End If
            Else
                Item.SubItems.Add("")
                Item.SubItems.Add("")
                ' An ImageIndex of -1 leaves never-printed rows without an icon.
                Item.ImageIndex = -1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the obstruction report into DirPathPDF through BHAReport and records the print date
    ''' and file name on the obstruction, in the project file and in BHA. Returns the file name.
    ''' </summary>
    Public Shared Function PrintBHA(ByRef BHA As CentralDataStore.BehinderungenBasisStruktur, DirPathPDF As String) As String
        Dim PDFName = BHAReport.Init(BHA, DirPathPDF)
        BHA.DruckDatum = Now
        BHA.DruckName = PDFName
        ' The database receives only the short date string, so the time of day kept in
        ' BHA.DruckDatum is lost there. Both updates are keyed by the obstruction's id.
        DataBaseCenter.ExecuteSQLUpdate("behinderungen_daten", "print_date", Now.ToShortDateString, "id", CStr(BHA.ID), True)
        DataBaseCenter.ExecuteSQLUpdate("behinderungen_daten", "print_path", PDFName, "id", CStr(BHA.ID), True)
        Return PDFName
    End Function

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

    Private Sub Button_DruckenBHA_Click(sender As Object, e As EventArgs) Handles Button_DruckenBHA.Click
        ' There are three cases: a folder is set and rows are checked, so print them; nothing is
        ' checked, so warn; or rows are checked but no folder is set, so ask for one.
        If CentralDataStore.ProjectData.PrintPath <> "" And ListView_BHA.CheckedItems.Count > 0 Then
            For i As Integer = 0 To ListView_BHA.Items.Count - 1
                If ListView_BHA.Items(i).Checked Then
                    ListView_BHA.Items(i).Selected = True
                    PrintBHA(BehinderungenToPrint.BehinderungenDaten(CInt(ListView_BHA.Items(i).Tag)), CentralDataStore.ProjectData.PrintPath)
                    ' The row is unchecked after printing, so a retry would not print it twice.
                    ListView_BHA.Items(i).Checked = False
                End If
            Next
        ElseIf ListView_BHA.CheckedItems.Count = 0 Then
            MessageBox.Show("Keine Behinderungen zum Drucken ausgewählt.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Choosing a folder rebuilds the list through CreatePrintTable, which drops the check
            ' marks. The checked rows are therefore remembered by their number text and restored
            ' afterwards.
            Dim CheckedNr As New List(Of String)
            For Each CheckedItem As ListViewItem In ListView_BHA.CheckedItems
                CheckedNr.Add(CheckedItem.Text)
            Next
            Button_SelectTrgDir_Click(sender, e)
            For Each RowItem As ListViewItem In ListView_BHA.Items
                RowItem.Checked = CheckedNr.Contains(RowItem.Text)
            Next
            If CentralDataStore.ProjectData.PrintPath <> "" Then
                ' With a folder now set, the recursive call takes the printing branch. If the
                ' dialog was cancelled, the path stays empty and nothing is printed.
                Button_DruckenBHA_Click(sender, e)
            End If
        End If
        ' The list is rebuilt to show the new dates and file status.
        CreatePrintTable()
    End Sub

    Private Sub ListView_BHA_DoubleClick(sender As Object, e As EventArgs) Handles ListView_BHA.DoubleClick
        ' Column 2 is empty for rows never printed. Column 3 may hold the not-found message
        ' instead of a path, which then ends in the error box below.
        If ListView_BHA.SelectedItems.Count > 0 AndAlso ListView_BHA.SelectedItems(0).SubItems(2).Text <> "" Then
            OpenPDFPrintByFileName(ListView_BHA.SelectedItems(0).SubItems(3).Text)
        End If
    End Sub

    Public Shared Sub OpenPDFPrintByFileName(FileName As String)
        If System.IO.File.Exists(FileName) Then
            Process.Start(FileName)
        Else
            MessageBox.Show("Die Datei " + vbCrLf + vbCrLf + FileName + vbCrLf + vbCrLf + "konnte nicht gefunden werden! Überprüfen Sie das Ausgabeverzeichnis!", "Bericht öffnen", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub Button_CheckAll_Click(sender As Object, e As EventArgs) Handles Button_CheckAll.Click
        For iii As Integer = 0 To ListView_BHA.Items.Count - 1
            ListView_BHA.Items(iii).Checked = True
        Next
    End Sub

    Private Sub Button_UncheckAll_Click(sender As Object, e As EventArgs) Handles Button_UncheckAll.Click
        For iii As Integer = 0 To ListView_BHA.Items.Count - 1
            ListView_BHA.Items(iii).Checked = False
        Next
    End Sub

    Private Sub Button_SelectTrgDir_Click(sender As Object, e As EventArgs) Handles Button_SelectTrgDir.Click
        If FolderBrowserDialog_Druck.ShowDialog() = DialogResult.OK Then
            ' The choice changes the project-wide print folder, and the rebuilt list checks every
            ' file against the new folder.
            CentralDataStore.ProjectData.PrintPath = FolderBrowserDialog_Druck.SelectedPath
            Label_Dir.Text = CentralDataStore.ProjectData.PrintPath
            CreatePrintTable()
        End If
    End Sub

End Class
