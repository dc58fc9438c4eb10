''' <summary>
''' Shows one photo enlarged in the form's default instance: Init stores the photo, fills the image,
''' status texts and attribute icons, then shows the form without blocking. ReadImageProperties
''' reads only CurrFoto, so CurrFoto must be set before it runs.
''' </summary>
Public Class dlg_ZoomBild


    Private CurrFoto As PictureStrukture
    Private CurrBTB As BautagesberichtStruktur
    Private CurrBB As BehinderungenStruktur

    ''' <summary>
    ''' Bild anzeigen
    ''' </summary>
    ''' <param name="Foto"></param>
    Public Shared Sub Init(ByVal Foto As PictureStrukture)
        dlg_ZoomBild.CurrFoto = Foto

        dlg_ZoomBild.ReadImageProperties()
        dlg_ZoomBild.Show()
    End Sub

    ''' <summary>
    ''' Bild und Eigenschaften anzeigen
    ''' </summary>
    Private Sub ReadImageProperties()
        ' Loads the full-size picture by ID only when no image is held yet, so the size label
        ' below has an image to read.
        If CurrFoto.Image Is Nothing Then CurrFoto.Image = LoadFullSizePicture(CInt(CurrFoto.ID))

        PictureBox_Foto.Image = CurrFoto.Image
        ToolStripStatusLabel_Size.Text = "Größe: " & CurrFoto.Image.Width.ToString & " x " & CurrFoto.Image.Height.ToString
        ToolStripStatusLabel_Name.Text = "Name: " & CurrFoto.FileName
        ToolStripStatusLabel_DatumFile.Text = "Datei: " & CurrFoto.DateImage.ToString
        ToolStripStatusLabel_DatumExif.Text = "Cam: " & CurrFoto.DateExif.ToString
        Label_ImageTxt.Text = CurrFoto.Text

        ' Resets all three icons to their default look first, so green icons from a photo shown
        ' earlier in the reused instance do not remain.
        PictureBox_AttrLst.Image = My.Resources.brick2
        PictureBox_AttrBAP.Image = My.Resources.bar_chart_steps
        PictureBox_AttrBB.Image = My.Resources.sign_stop
        ' Attributes are read from index 1 up to CountAttributes; types 1 and 3, for example, turn
        ' the BAP and BB icons green and leave Lst unchanged, while other types are ignored.
        For I As Integer = 1 To CurrFoto.CountAttributes
            Select Case CurrFoto.Attributes(I).Typ
                Case 1
                    PictureBox_AttrBAP.Image = My.Resources.bar_chart_steps_green
                Case 2
                    PictureBox_AttrLst.Image = My.Resources.brick2_green
                Case 3
                    PictureBox_AttrBB.Image = My.Resources.sign_stop_green
            End Select
        Next
    End Sub

    Private Sub dlg_ZoomBild_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub
End Class
