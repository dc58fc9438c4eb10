''' <summary>
''' Modal dialog that edits the project metadata held in CentralDataStore.ProjectData. Init fills
''' the text boxes and logo preview from the store and then shows the form. Edits stay in the
''' controls until Apply copies them back and calls DataBaseCenter.SaveProjectOptions. Close leaves
''' the store unchanged, and a logo picked from a file only reaches the store on Apply.
''' </summary>
Public Class dlg_OptionsProject

    ''' <summary>
    ''' Works on the default form instance and loads the fields before ShowDialog, so the modal form
    ''' opens with the store's current values.
    ''' </summary>
    Public Shared Sub Init()

        dlg_OptionsProject.LoadProjectProperties()

        dlg_OptionsProject.ShowDialog()

    End Sub

    Public Sub LoadProjectProperties()

        TextBox_ProjektName.Text = CentralDataStore.ProjectData.ProjectName
        TextBox_AG.Text = CentralDataStore.ProjectData.AG
        TextBox_AN.Text = CentralDataStore.ProjectData.AN

        TextBox_Projektnummer.Text = CentralDataStore.ProjectData.ProjectNumber
        TextBox_Kostenstelle.Text = CentralDataStore.ProjectData.CostNumber
        TextBox_Projektleiter.Text = CentralDataStore.ProjectData.ProjectLeader
        TextBox_Polier.Text = CentralDataStore.ProjectData.BTBAuthor

        PictureBox_Logo.Image = CentralDataStore.ProjectData.Logo

    End Sub

    Private Sub dlg_OptionsProject_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button_Apply_Click(sender As Object, e As EventArgs) Handles Button_Apply.Click

        CentralDataStore.ProjectData.ProjectName = TextBox_ProjektName.Text
        CentralDataStore.ProjectData.AG = TextBox_AG.Text
        CentralDataStore.ProjectData.AN = TextBox_AN.Text

        CentralDataStore.ProjectData.ProjectNumber = TextBox_Projektnummer.Text
        CentralDataStore.ProjectData.CostNumber = TextBox_Kostenstelle.Text
        CentralDataStore.ProjectData.ProjectLeader = TextBox_Projektleiter.Text
        CentralDataStore.ProjectData.BTBAuthor = TextBox_Polier.Text

        ' An empty preview never clears the stored logo, so the previous logo is kept.
        If PictureBox_Logo.Image IsNot Nothing Then
            CentralDataStore.ProjectData.Logo = PictureBox_Logo.Image
        End If

        DataBaseCenter.SaveProjectOptions()

    End Sub

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click

        Me.Close()

    End Sub

    Private Sub Button_AddLogo_Click(sender As Object, e As EventArgs) Handles Button_AddLogo.Click

        If OpenFileDialog_Fotos.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Dim newImage As Bitmap
            ' The image is copied into a new Bitmap so that the Using block can release the file,
            ' which a file-backed GDI+ bitmap keeps locked while it is alive.
            Using fileImage As New Bitmap(OpenFileDialog_Fotos.FileName)
                newImage = New Bitmap(fileImage)
            End Using
            Dim oldImage = PictureBox_Logo.Image
            PictureBox_Logo.Image = CType(newImage, Image)
            ' The old preview is disposed only when it is not the stored logo, because the store
            ' still references that image until Apply replaces it.
            If oldImage IsNot Nothing AndAlso oldImage IsNot CentralDataStore.ProjectData.Logo Then
                oldImage.Dispose()
            End If

        End If

    End Sub

End Class
