' Edits the project's automatic backup settings, makes dated copies of the project file and
' deletes old copies. LoadBackupData fills the controls from CentralDataStore.ProjectData.Backup,
' including its History table of date and path rows. Apply writes the controls to the projekt
' table and then reloads the settings through CentralDataStore.LoadBTBOptions. CheckForBackup
' compares the latest history date with the interval and may call ExecuteBackup, which copies the
' file and records the copy in the autobackup table. It then deletes backup files whose history
' date is older than the chosen retention age.
Imports System.IO

Public Class dlg_Sicherung
    ''' <summary>
    ''' Both calls go to the form's default instance because the method is Shared, so the controls
    ''' are filled before the dialog opens modally.
    ''' </summary>
    Public Shared Sub Init()
        dlg_Sicherung.LoadBackupData()
        dlg_Sicherung.ShowDialog()
    End Sub

    Private Sub LoadBackupData()
        Dim i As Integer

        CheckBox_Aktiv.Checked = CentralDataStore.ProjectData.Backup.Aktiv

        ' FindString matches the first item that begins with the stored text; if no item matches
        ' it returns -1, which leaves nothing selected.
        ComboBox_Intervall.SelectedIndex = ComboBox_Intervall.FindString(CentralDataStore.ProjectData.Backup.Method)
        CheckBox_Msg.Checked = CentralDataStore.ProjectData.Backup.Msg
        CheckBox_DeleteBkp.Checked = CentralDataStore.ProjectData.Backup.DeleteBackup
        ComboBox_DelByDate.SelectedIndex = ComboBox_DelByDate.FindString(CentralDataStore.ProjectData.Backup.DeleteMode)
        TextBox_Directory.Text = CentralDataStore.ProjectData.Backup.Directroy

        ListView_Backups.Items.Clear()
        ' History rows 1 to 100 are scanned (row 0 holds the number of the latest entry), and a row
        ' is listed only when its date cell is non-empty.
        For i = 1 To 100
            If CentralDataStore.ProjectData.Backup.History(i, 0) <> "" Then
                ListView_Backups.Items.Add(CentralDataStore.ProjectData.Backup.History(i, 0))
                ' The second column holds the backup file path, which
                ' Button_OpenBkpInExplorer_Click reads back from SubItems(1).
                ListView_Backups.Items(ListView_Backups.Items.Count - 1).SubItems.Add(CentralDataStore.ProjectData.Backup.History(i, 1))
            End If
        Next
    End Sub

    Private Sub Button_SelectDir_Click(sender As Object, e As EventArgs) Handles Button_SelectDir.Click
        ' Only OK changes the text box; cancelling keeps the directory already shown.
        If FolderBrowserDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox_Directory.Text = FolderBrowserDialog.SelectedPath
        End If
    End Sub

    Public Shared Sub CheckForBackup()
        Dim lastDate As Date
        Dim dayMod As Integer = CInt(CentralDataStore.ProjectData.Backup.History(0, 0))
        Dim DateDiff As Integer

        ' If no latest entry is recorded, lastDate keeps the default Date value, which is earlier
        ' than any cutoff, so a backup is due whenever Aktiv is set.
        If CentralDataStore.ProjectData.Backup.History(0, 0) <> Nothing Then lastDate = CDate(CentralDataStore.ProjectData.Backup.History(dayMod, 0))

        ' The cutoff is today minus DateDiff. For a weekly backup on the 10th the cutoff is the
        ' 3rd, so a last backup on the 2nd triggers a copy and one on the 5th does not. A daily
        ' setting, or an unknown Method that leaves DateDiff at 0, triggers a copy for any backup
        ' dated before today.
        Select Case CentralDataStore.ProjectData.Backup.Method
            Case "täglich"
                DateDiff = 0
            Case "wöchentlich"
                DateDiff = 7
            Case "monatlich"
                DateDiff = 30
        End Select

        If lastDate < Now.Date.AddDays(-DateDiff) And CentralDataStore.ProjectData.Backup.Aktiv = True Then
            dlg_Sicherung.ExecuteBackup(CentralDataStore.ProjectData.FilePath, CentralDataStore.ProjectData.FileName, True)
        End If

        ' The reset keeps the backup interval from leaking into this step; an unknown DeleteMode
        ' gives a cutoff of today.
        DateDiff = 0
        Select Case CentralDataStore.ProjectData.Backup.DeleteMode
            Case "1 Woche"
                DateDiff = 7
            Case "2 Wochen"
                DateDiff = 14
            Case "3 Wochen"
                DateDiff = 21
            Case "4 Wochen"
                DateDiff = 28
            Case "8 Wochen"
                DateDiff = 56
            Case "12 Wochen"
                DateDiff = 84
        End Select

        Dim lastDay As Date
        ' Rows from 1 up to the latest index are checked, and files older than the cutoff are
        ' removed while the history rows stay. The FileExists check skips files that are already
        ' gone.
        For daysCounter As Integer = 1 To CInt(CentralDataStore.ProjectData.Backup.History(0, 0))
            lastDay = CDate(CentralDataStore.ProjectData.Backup.History(daysCounter, 0))
            If lastDay < Now.Date.AddDays(-DateDiff) And CentralDataStore.ProjectData.Backup.DeleteBackup = True Then
                If My.Computer.FileSystem.FileExists(CentralDataStore.ProjectData.Backup.History(daysCounter, 1)) Then
                    My.Computer.FileSystem.DeleteFile(CentralDataStore.ProjectData.Backup.History(daysCounter, 1))
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' With BackupTag the target becomes Directroy\bkp_&lt;short date&gt;_&lt;name&gt;; for
    ''' example, the directory "D:\Bkp" and the name "p.db" give "D:\Bkp\bkp_&lt;date&gt;_p.db". The
    ''' third argument to CopyFile overwrites a copy with the same name from the same day.
    ''' </summary>
    Private Sub ExecuteBackup(FileNameSrc As String, FileNameTrg As String, BackupTag As Boolean)
        Try
            If BackupTag = True Then
                FileNameTrg = CentralDataStore.ProjectData.Backup.Directroy & "\bkp_" & Now.Date.ToShortDateString & "_" & FileNameTrg
            End If

            Dim Message As String = "Backupverzeichnis kann nicht gefunden werden!" & vbNewLine & vbNewLine & "Verzeichnis anlegen?"
            ' OrElse means the question is asked only when the directory is missing, and answering
            ' No skips the copy.
            If Directory.Exists(CentralDataStore.ProjectData.Backup.Directroy) = True OrElse MessageBox.Show(Message, "Backup", MessageBoxButtons.YesNo,
                                               MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                My.Computer.FileSystem.CopyFile(FileNameSrc, FileNameTrg, True)

                ' A history row is written only if the copy exists. Single quotes are doubled so
                ' the path stays inside the SQL literal.
                If My.Computer.FileSystem.FileExists(FileNameTrg) Then
                    DataBaseCenter.ExecuteSQLString("insert into autobackup (datum,dir) values (" & "'" & Now.Date.ToShortDateString & "'," &
                                                    "'" & Replace(FileNameTrg, "'", "''") & "')")
                    MessageBox.Show("Backup wurde erstellt." & vbNewLine & FileNameTrg, "Hinweis", MessageBoxButtons.OK,
                                MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Backup konnte nicht erstellt werden." & vbNewLine & ex.Message, "Backup fehlgeschlagen!",
                            MessageBoxButtons.OK,
                                MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Button_OpenBkpInExplorer_Click(sender As Object, e As EventArgs) Handles Button_OpenBkpInExplorer.Click
        If ListView_Backups.SelectedItems.Count > 0 Then
            Dim selItem As String = ListView_Backups.Items(ListView_Backups.SelectedItems(0).Index).SubItems(1).Text
            ' The /select switch opens the folder with the backup file highlighted.
            System.Diagnostics.Process.Start("explorer.exe", ("/select," & selItem))
        End If
    End Sub

    Private Sub dlg_Sicherung_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.logo_md
    End Sub

    Private Sub Button_Apply_Click(sender As Object, e As EventArgs) Handles Button_Apply.Click
        ' The update has no WHERE clause, so it applies to every row of projekt. Booleans are
        ' written as True or False text.
        DataBaseCenter.ExecuteSQLString("update projekt set " &
                                        "autobackup_aktiv=" & Me.CheckBox_Aktiv.Checked.ToString() & "," &
                                        "autobackup_msg=" & Me.CheckBox_Msg.Checked.ToString() & "," &
                                        "autobackup_mode='" & Replace(Me.ComboBox_Intervall.Text, "'", "''") & "'," &
                                        "delete_backup=" & Me.CheckBox_DeleteBkp.Checked.ToString() & "," &
                                        "delete_backup_alter='" & Replace(Me.ComboBox_DelByDate.Text, "'", "''") & "'," &
                                        "dir_backup='" & Replace(Me.TextBox_Directory.Text, "'", "''") & "'")
        CentralDataStore.LoadBTBOptions()
    End Sub

    ''' <summary>
    ''' Closes the dialog without saving; only Apply stores the settings.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
