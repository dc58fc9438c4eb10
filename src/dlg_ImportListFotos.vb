''' <summary>
''' Lets the user pick image files, lists each one with a thumbnail, its capture date and a status
''' against the daily reports held in CentralDataStore.Bautagesberichte.BTB, and then imports the
''' checked rows into the database. Button_Ausw_BauLst_Click fills the grid and
''' Button_ImportFotos_Click reads it back, so the grid columns Auswahl, Bilddatum, Datei, Status
''' and Bem are the state the two share. The import runs the same date and file-name lookup again
''' rather than trusting the status set while loading. The remaining handlers only flip the Auswahl
''' checkboxes.
''' </summary>
Public Class dlg_ImportListFotos
    ''' <summary>
    ''' Shows the form's default instance modally, so the call returns only after the dialog is
    ''' closed.
    ''' </summary>
    Public Shared Sub Init()
        dlg_ImportListFotos.ShowDialog()
    End Sub
    Private Sub Button_Ausw_BauLst_Click(sender As Object, e As EventArgs) Handles Button_Ausw_BauLst.Click
        If (OpenFileDialog_Fotos.ShowDialog() = DialogResult.OK) Then
            ' Any earlier selection is discarded; the grid stays hidden while rows are added and
            ' is shown again at the end.
            DataGridView_Fotos.Rows.Clear()
            DataGridView_Fotos.Visible = False


            'progress bar settings
            ProgressWindow.ProgressBarSettings(True, OpenFileDialog_Fotos.FileNames.Count, "Bildervorschau laden...", Me.StatusStrip_BTB, ToolStripProgressBar_BTB, ToolStripStatusLabel_BTB)
            ' One-based position of the file in the selection, written as a four-digit row number,
            ' e.g. 7 becomes "0007".
            Dim i As Integer = 0
            '''''''''''''
            '   Run    '
            '''''''''''''
            For Each file As String In OpenFileDialog_Fotos.FileNames
                i += 1

                Dim bmp As New Bitmap(file)
                ' The file's creation time is the fallback date when no embedded date can be read.
                Dim Bilddatum As Date = IO.File.GetCreationTime(file)

                Dim orgdate As New DateTime
                Dim noOrgDate As Boolean = False
                ' Any failure here, whether the property is missing or the text cannot be
                ' converted to a Date, lands in the Catch and marks the image as having no
                ' embedded date.
                Try
                    Dim _item As Imaging.PropertyItem = bmp.GetPropertyItem(&H132)
                    Dim _val As String = _item.ToString
                    ' The last byte of the property value is left out before decoding it as ASCII.
                    _val = System.Text.Encoding.ASCII.GetString(_item.Value, 0, _item.Len - 1)
                    ' Turns text shaped "YYYY:MM:DD hh:mm:ss" into "YYYY/MM/DD hh:mm:ss", so only
                    ' the colons of the date part are replaced and the time part keeps its colons.
                    _val = _val.Substring(0, 10).Replace(":", "/") + _val.Substring(10, 9)

                    orgdate = _val
                Catch ex As Exception
                    orgdate = Bilddatum
                    noOrgDate = True
                End Try

                ' The thumbnail keeps the aspect ratio at 100 pixels wide, e.g. 4000x3000 gives
                ' scale 0.75 and a 100x75 thumbnail.
                Dim scale As Double = bmp.Height / bmp.Width
                Dim thumb As Bitmap = bmp.GetThumbnailImage(100, 100 * scale, Nothing, IntPtr.Zero)
                ' The full bitmap is released once the thumbnail exists; only the thumbnail goes
                ' into the grid.
                bmp.Dispose()
                Dim idx As Integer = -1
                Dim dt As Date
                ' Formatting and converting back drops the time of day, so the lookup below
                ' compares whole days against each report's Datum.
                dt = orgdate.ToString("dd.MM.yyyy")
                ' FindIndex returns the first report for that day, or -1 when there is none.
                idx = Array.FindIndex(CentralDataStore.Bautagesberichte.BTB, Function(f) f.Datum = dt)
                Dim idxpic As Integer = -1
                Dim pictitle As String = System.IO.Path.GetFileName(file)
                If idx <> -1 Then
                    ' A photo counts as already present when a photo of that report has the same
                    ' file name; the folder is not compared.
                    idxpic = Array.FindIndex(CentralDataStore.Bautagesberichte.BTB(idx).Fotos, Function(f) f.FileName = pictitle)
                End If

                ' Every row starts checked whatever its status; the import repeats the report and
                ' duplicate checks on its own.
                If Not noOrgDate And Not idx = -1 And idxpic = -1 Then
                        DataGridView_Fotos.Rows.Add(i.ToString("0000"),
                                                True,
                                                thumb,
                                                orgdate.ToString("dd.MM.yyyy HH:mm:ss"),
                                                file,
                                                My.Resources.hourglass_split_red,
                                                "Bereit zum importieren."
                                                )
                ElseIf Not idxpic = -1 And Not noOrgDate Then
                    DataGridView_Fotos.Rows.Add(i.ToString("0000"),
                                                True,
                                                thumb,
                                                orgdate.ToString("dd.MM.yyyy HH:mm:ss"),
                                                file,
                                                My.Resources.exclamation_triangle_yellow,
                                                "Bild bereits vorhanden!"
                                                )
                ElseIf idx = -1 And idxpic = -1 And Not noOrgDate Then
                    DataGridView_Fotos.Rows.Add(i.ToString("0000"),
                                                True,
                                                thumb,
                                                orgdate.ToString("dd.MM.yyyy HH:mm:ss"),
                                                file,
                                                My.Resources.exclamation_triangle_yellow,
                                                "Kein zugehöriger BTB gefunden!"
                                                )
                Else
                    noOrgDate = True
                    ' This branch is reached only when no embedded date was read, so the row shows
                    ' the file creation time.
                    DataGridView_Fotos.Rows.Add(i.ToString("0000"),
                                                True,
                                                thumb,
                                                orgdate.ToString("dd.MM.yyyy HH:mm:ss"),
                                                file,
                                                My.Resources.exclamation_triangle_red,
                                                "Bildatum nicht gefunden!"
                                                )
                End If


                'reset progress
                ProgressWindow.ProgressBarRun(1, Me.StatusStrip_BTB, Me.ToolStripProgressBar_BTB, ToolStripStatusLabel_BTB, "Bildervorschau laden...(" & i.ToString & "/" & OpenFileDialog_Fotos.FileNames.Count.ToString & ")")
            Next
        End If
        ' Runs also when the file dialog was cancelled, so the grid is shown in every case.
        DataGridView_Fotos.Visible = True
    End Sub

    Private Sub Button_ImportFotos_Click(sender As Object, e As EventArgs) Handles Button_ImportFotos.Click

        ' The progress maximum is the total row count, but only checked rows advance it.
        ProgressWindow.ProgressBarSettings(True, DataGridView_Fotos.Rows.Count, "Bilder importieren...", Me.StatusStrip_BTB, ToolStripProgressBar_BTB, ToolStripStatusLabel_BTB)
        Dim i As Integer = 0
        Dim imported As Integer = 0
        DataGridView_Fotos.Visible = False
        For Each dr As DataGridViewRow In DataGridView_Fotos.Rows

            If dr.Cells("Auswahl").Value = True Then

                ' The cell holds the text written while loading ("dd.MM.yyyy HH:mm:ss") and is
                ' converted back to a Date here.
                Dim dt As Date = dr.Cells("Bilddatum").Value
                Dim dtstr As String = dt.ToShortDateString
                Dim file As String = dr.Cells("Datei").Value
                Dim bzfile As String = System.IO.Path.GetFileName(dr.Cells("Datei").Value)
                ' These round trips through short-date and "dd.MM.yyyy" text strip the time,
                ' matching how the report was found while loading.
                dt = dtstr
                Dim idx As Integer = -1
                Dim dstr As String = dt.ToString("dd.MM.yyyy")
                Dim nt As Date = dstr
                idx = Array.FindIndex(CentralDataStore.Bautagesberichte.BTB, Function(f) f.Datum = nt)

                Dim idxpic As Integer = -1
                If idx <> -1 Then
                    idxpic = Array.FindIndex(CentralDataStore.Bautagesberichte.BTB(idx).Fotos, Function(f) f.FileName = bzfile)
                End If

                ' Only a row whose day has a report and whose file name is not yet among its
                ' photos is saved; checked rows marked duplicate or without a report are passed
                ' over with no change to their status.
                If Not idx = -1 And idxpic = -1 Then
                    DataBaseCenter.SaveImageinDB(CentralOperations.GetResizedImagesByFileName(file, CentralDataStore.Bautagesberichte.BTB(idx).ID, 1))
                    ' The stored report gets its photos back, so the editor shows them and a repeated import finds them.
                    CentralDataStore.Bautagesberichte.BTB(idx).Fotos = CentralDataStore.GetPictureForBTB(CentralDataStore.Bautagesberichte.BTB(idx).ID)
                    CentralDataStore.Bautagesberichte.BTB(idx).FotosCount = CentralDataStore.Bautagesberichte.BTB(idx).Fotos(0).Count
                    dr.Cells("Status").Value = My.Resources.check2_all_green
                    ' The status text names the report number and date the image went into.
                    dr.Cells("Bem").Value = "In BTB-Nr.: " & CentralDataStore.Bautagesberichte.BTB(idx).Nr.ToString & " / Datum: " & CentralDataStore.Bautagesberichte.BTB(idx).Datum.ToShortDateString & " gespeichert."
                    imported += 1
                End If

                ' Every checked row is counted here for the progress bar, including rows the
                ' check above skipped; the final message shows only the saved images.
                i += 1
                'reset progress
                ProgressWindow.ProgressBarRun(1, Me.StatusStrip_BTB, Me.ToolStripProgressBar_BTB, ToolStripStatusLabel_BTB, "Bilder importieren...(" & i.ToString & "/" & DataGridView_Fotos.Rows.Count.ToString & ")")
            End If
        Next

        ' The count covers only images actually saved, not every checked row.
        MessageBox.Show(imported.ToString & " Bilder importiert.", "Vorgangsdaten", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DataGridView_Fotos.Visible = True



    End Sub

    Private Sub DataGridView_Fotos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Fotos.CellClick
        ' Clicks on the header row or header column give index -1 and are ignored; only the
        ' Auswahl column is toggled, by negating its current value.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso DataGridView_Fotos.Columns(e.ColumnIndex).HeaderText = "Auswahl" Then
            DataGridView_Fotos.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Not DataGridView_Fotos.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        End If
    End Sub

    Private Sub Button_CheckAll_Click(sender As Object, e As EventArgs) Handles Button_CheckAll.Click
        ' Sets every row's checkbox, which also decides which rows the import button handles.
        For Each dgvr As DataGridViewRow In DataGridView_Fotos.Rows
            dgvr.Cells("Auswahl").Value = True
        Next
    End Sub

    Private Sub Button_UncheckAll_Click(sender As Object, e As EventArgs) Handles Button_UncheckAll.Click
        ' Clearing all boxes means a following import saves nothing and reports 0 images.
        For Each dgvr As DataGridViewRow In DataGridView_Fotos.Rows
            dgvr.Cells("Auswahl").Value = False
        Next
    End Sub
End Class
