''' <summary>
''' Lets the user pick pictures from a list and returns them. The shared Init loads the pictures
''' into the form's default instance and shows it modally. The double-click handler opens a zoom
''' view of one picture. The Apply handler gathers the pictures matching the selected cells. The
''' handlers and Init share the fields LocalFotos, SelectedFotos and AddSelectedFotos through that
''' default instance; Init returns SelectedFotos only when the Apply handler set AddSelectedFotos,
''' and otherwise returns Nothing.
''' </summary>
Public Class dlg_SelectFoto

    Private LocalFotos() As CentralDataStore.PictureStrukture
    Private SelectedFotos() As CentralDataStore.PictureStrukture
    Private AddSelectedFotos As Boolean
    Public Shared Function Init(Fotos() As CentralDataStore.PictureStrukture, FotosCount As Integer) As CentralDataStore.PictureStrukture()
        ' The default instance keeps this flag between calls, so it is reset here; otherwise a
        ' call with no pictures could return an earlier selection.
        My.Forms.dlg_SelectFoto.AddSelectedFotos = False
        If FotosCount > 0 Then
            ReDim My.Forms.dlg_SelectFoto.LocalFotos(1000)
            My.Forms.dlg_SelectFoto.LocalFotos = Fotos
            ' ReDim Preserve keeps indices 0 to FotosCount, so a FotosCount of 3 leaves four
            ' slots.
            ReDim Preserve My.Forms.dlg_SelectFoto.LocalFotos(FotosCount)
            My.Forms.dlg_SelectFoto.ShowDialog()
        Else
            MessageBox.Show("Keine Bilder vorhanden!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        If My.Forms.dlg_SelectFoto.AddSelectedFotos = True Then
            Return My.Forms.dlg_SelectFoto.SelectedFotos
        Else
            Return Nothing
        End If
    End Function
    Private Sub DataGridView_Fotos_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles DataGridView_Fotos.MouseDoubleClick
        ' Each cell's Tag holds a picture ID, which is matched against LocalFotos by ID.
        Dim SelectedID As Integer = DataGridView_Fotos.Rows(DataGridView_Fotos.CurrentCell.RowIndex).Cells(DataGridView_Fotos.CurrentCell.ColumnIndex).Tag
        Dim PictureID As Integer = -1
        PictureID = Array.FindIndex(LocalFotos, Function(x) x.ID = SelectedID)
        If PictureID > -1 Then
            dlg_ZoomBild.Init(LocalFotos(PictureID))
        End If
    End Sub
    Private Sub dlg_SelectFoto_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button_Apply_Click(sender As Object, e As EventArgs) Handles Button_Apply.Click
        AddSelectedFotos = True
        ReDim SelectedFotos(1000)
        Dim SelectedFotoCount As Integer = 0
        If DataGridView_Fotos.SelectedCells.Count > 0 Then
            For x As Integer = 0 To DataGridView_Fotos.SelectedCells.Count - 1
                Dim SelectedID As Integer = DataGridView_Fotos.Rows(DataGridView_Fotos.SelectedCells(x).RowIndex).Cells(DataGridView_Fotos.SelectedCells(x).ColumnIndex).Tag
                Dim PictureID As Integer = -1
                PictureID = Array.FindIndex(LocalFotos, Function(y) y.ID = SelectedID)
                If PictureID > -1 Then
                    SelectedFotoCount += 1
                    SelectedFotos(SelectedFotoCount) = LocalFotos(PictureID)
                End If
            Next x
        End If
        ReDim Preserve SelectedFotos(SelectedFotoCount)
        Close()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Closing without Apply leaves the flag False, so Init returns Nothing.
        AddSelectedFotos = False
        Close()
    End Sub
End Class
