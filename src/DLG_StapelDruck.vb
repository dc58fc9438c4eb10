''' <summary>
''' Batch-print dialog that lists daily reports from a shared structure, shows for each whether its
''' printed PDF exists in the current print directory, and creates PDFs for the checked rows. The
''' shared Init stores the structure, rebuilds the list and shows the form modally if it is not
''' already visible; later actions call Init again to refresh the table. Printing writes the new
''' print date and file name both into the in-memory entries and into the database, keyed by each
''' entry's ID. With no print directory set, the user picks one first, the checked rows are
''' restored, and printing runs again.
''' </summary>
Public Class dlg_StapelDruck
    Public BautagesbrichteToPrint As CentralDataStore.BautagesberichteStruktur

    Public Overloads Shared Sub Init(ByRef BTB As CentralDataStore.BautagesberichteStruktur)
        ' Works on the My.Forms default instance, so every caller and refresh acts on the same
        ' form.
        My.Forms.dlg_StapelDruck.BautagesbrichteToPrint = BTB
        My.Forms.dlg_StapelDruck.Label_Dir.Text = CentralDataStore.ProjectData.PrintPath
        My.Forms.dlg_StapelDruck.CreatePrintTable()
        If My.Forms.dlg_StapelDruck.Visible = False Then
            My.Forms.dlg_StapelDruck.ShowDialog()
        End If
    End Sub

    Private Sub CreatePrintTable()
        ' Sorting is off while filling so each new row stays last and Count - 1 points at it; it
        ' is turned back on at the end.
        ListView_BTB.Columns(0).ListView.Sorting = SortOrder.None
        ListView_BTB.Items.Clear()
        ImageList_Status.Images.Clear()
        ImageList_Status.Images.Add(My.Resources.printer_green)
        ImageList_Status.Images.Add(My.Resources.printer_red)
        ' One-based loop up to AnzahlBTB, so BTB(0) is never listed.
        For iii = 1 To BautagesbrichteToPrint.AnzahlBTB
            ListView_BTB.Items.Add(BautagesbrichteToPrint.BTB(iii).Nr.ToString("0000"))
            ListView_BTB.Items(ListView_BTB.Items.Count - 1).SubItems.Add(BautagesbrichteToPrint.BTB(iii).Datum)

            ' A print date after 1 January 2000 counts as printed; an unset Date falls below it
            ' and gets blank columns.
            If BautagesbrichteToPrint.BTB(iii).DruckDatum > CDate("01.01.2000") Then
                ListView_BTB.Items(ListView_BTB.Items.Count - 1).SubItems.Add(BautagesbrichteToPrint.BTB(iii).DruckDatum)
                ' Each row ends with four columns (number, date, print date, path or message);
                ' image 0 marks an existing file, 1 a missing one, -1 none.
                If System.IO.File.Exists(CentralDataStore.ProjectData.PrintPath + "\" + BautagesbrichteToPrint.BTB(iii).DruckName) Then
                    ListView_BTB.Items(ListView_BTB.Items.Count - 1).SubItems.Add(CentralDataStore.ProjectData.PrintPath + "\" + BautagesbrichteToPrint.BTB(iii).DruckName)
                    ListView_BTB.Items(ListView_BTB.Items.Count - 1).ImageIndex = 0
                Else
                    ListView_BTB.Items(ListView_BTB.Items.Count - 1).SubItems.Add("Datei konnte nicht gefunden werden! Druckverzeichnis prüfen!")
                    ListView_BTB.Items(ListView_BTB.Items.Count - 1).ImageIndex = 1
                End If
            Else
                ' The blank sub-items keep four columns so later code can index SubItems(2) and
                ' SubItems(3).
                ListView_BTB.Items(ListView_BTB.Items.Count - 1).SubItems.Add("")
                ListView_BTB.Items(ListView_BTB.Items.Count - 1).SubItems.Add("")
                ListView_BTB.Items(ListView_BTB.Items.Count - 1).ImageIndex = -1
            End If

        Next
        ListView_BTB.Columns(0).ListView.Sorting = SortOrder.Descending
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

    Private Sub Button_DruckenBTB_Click(sender As Object, e As EventArgs) Handles Button_DruckenBTB.Click
        If CentralDataStore.ProjectData.PrintPath <> "" And ListView_BTB.CheckedItems.Count > 0 Then
            Dim DirPathPDF = CentralDataStore.ProjectData.PrintPath
            For i As Integer = 0 To ListView_BTB.Items.Count - 1
                If ListView_BTB.Items(i).Checked Then
                    ListView_BTB.Items(i).Selected = True
                    ' The row is matched back to its entry by the date column, not the number.
                    Dim BTBIndex = CentralOperations.GetBTBIndexByDatum(CDate(ListView_BTB.Items(i).SubItems(1).Text), BautagesbrichteToPrint)
                    Dim PDFName = BTBReport.Init(BautagesbrichteToPrint.BTB(BTBIndex), DirPathPDF)
                    ListView_BTB.Items(i).SubItems(3).Text = PDFName
                    ListView_BTB.Items(i).SubItems(2).Text = Now.ToShortDateString
                    BautagesbrichteToPrint.BTB(BTBIndex).DruckDatum = Now
                    BautagesbrichteToPrint.BTB(BTBIndex).DruckName = PDFName
                    ' Date and path are stored by two separate updates on the row whose nr equals
                    ' the entry's ID.
                    DataBaseCenter.ExecuteSQLUpdate("bautagesbericht", "print_date", Now.ToShortDateString, "nr", CStr(BautagesbrichteToPrint.BTB(BTBIndex).ID), True)
                    DataBaseCenter.ExecuteSQLUpdate("bautagesbericht", "print_path", PDFName, "nr", CStr(BautagesbrichteToPrint.BTB(BTBIndex).ID), True)
                    ' Unchecking prevents a recursive pass from printing the same row twice.
                    ListView_BTB.Items(i).Checked = False
                End If
            Next
        ElseIf ListView_BTB.CheckedItems.Count = 0 Then
            MessageBox.Show("Keine Berichte zum Drucken ausgewählt.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Checked numbers are saved because picking a folder calls Init, which rebuilds the
            ' list and clears all checks.
            Dim CheckedNr As New List(Of String)
            For Each CheckedItem As ListViewItem In ListView_BTB.CheckedItems
                CheckedNr.Add(CheckedItem.Text)
            Next
            Button_SelectTrgDir_Click(sender, e)
            For Each RowItem As ListViewItem In ListView_BTB.Items
                RowItem.Checked = CheckedNr.Contains(RowItem.Text)
            Next
            ' If the folder dialog was cancelled the path stays empty and the recursion stops
            ' here.
            If CentralDataStore.ProjectData.PrintPath <> "" Then
                Button_DruckenBTB_Click(sender, e)
            End If
        End If
        ' Rebuilds the table from CentralDataStore.Bautagesberichte whichever structure Init was
        ' first given.
        dlg_StapelDruck.Init(CentralDataStore.Bautagesberichte)
    End Sub

    Private Sub ListView_BTB_DoubleClick(sender As Object, e As EventArgs) Handles ListView_BTB.DoubleClick
        ' Only printed rows open; column 3 may hold the missing-file message, which then fails
        ' File.Exists and shows the error box.
        If ListView_BTB.SelectedItems(0).SubItems(2).Text <> "" Then
            Dim FileName = ListView_BTB.SelectedItems(0).SubItems(3).Text
            OpenPDFPrintByFileName(FileName)
        End If
    End Sub

    Public Overloads Sub OpenPDFPrintByFileName(FileName As String)
        If System.IO.File.Exists(FileName) Then
            Process.Start(FileName)
        Else
            MessageBox.Show("Die Datei " + vbCrLf + vbCrLf + FileName + vbCrLf + vbCrLf + "konnte nicht gefunden werden! Überprüfen Sie das Ausgabeverzeichnis!", "Bericht öffnen", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub Button_CheckAll_Click(sender As Object, e As EventArgs) Handles Button_CheckAll.Click
        For iii As Integer = 0 To ListView_BTB.Items.Count - 1
            ListView_BTB.Items(iii).Checked = True
        Next
    End Sub

    Private Sub Button_UncheckAll_Click(sender As Object, e As EventArgs) Handles Button_UncheckAll.Click
        For iii As Integer = 0 To ListView_BTB.Items.Count - 1
            ListView_BTB.Items(iii).Checked = False
        Next
    End Sub

    Private Sub Button_SelectTrgDir_Click(sender As Object, e As EventArgs) Handles Button_SelectTrgDir.Click
        If FolderBrowserDialog_Druck.ShowDialog() = DialogResult.OK Then
            ' The chosen folder goes into shared project data, so later Init calls and printing
            ' use it.
            CentralDataStore.ProjectData.PrintPath = FolderBrowserDialog_Druck.SelectedPath
            Label_Dir.Text = CentralDataStore.ProjectData.PrintPath
            dlg_StapelDruck.Init(CentralDataStore.Bautagesberichte)
        End If
    End Sub

End Class
