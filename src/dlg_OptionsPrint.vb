''' <summary>
''' Edits the print settings held in the shared OptionsBTB.PrintBTB, OptionsBTB.PrintBHA and
''' OptionsBTB.PrintFotoDoku groups, plus the output folder in ProjectData.PrintPath. Init copies
''' each stored value into its control on the default form instance and then shows that form
''' modally. Button_Apply_Click copies the controls back into the same fields and calls
''' DataBaseCenter.SavePrintOptions. Button1 closes the form without copying anything back. The
''' folder button is separate from Apply and writes ProjectData.PrintPath as soon as a folder is
''' picked. The Load handler is empty, so only Init fills the controls; a form opened any other way
''' shows designer defaults.
''' </summary>
Public Class dlg_OptionsPrint
    ''' <summary>
    ''' Sets the controls through the VB default instance, so the form that ShowDialog later opens
    ''' is the one that holds these values. Each assignment here must have a mirror in
    ''' Button_Apply_Click. If a field is added in only one place, it is either never shown or never
    ''' saved.
    ''' </summary>
    Public Shared Sub Init()
        dlg_OptionsPrint.CheckBox_Personal.Checked = OptionsBTB.PrintBTB.Personal
        dlg_OptionsPrint.CheckBox_PersFirma.Checked = OptionsBTB.PrintBTB.PersFirma
        dlg_OptionsPrint.CheckBox_PersKat.Checked = OptionsBTB.PrintBTB.PersKat
        dlg_OptionsPrint.CheckBox_PersName.Checked = OptionsBTB.PrintBTB.PersName
        dlg_OptionsPrint.CheckBox_PersZeit.Checked = OptionsBTB.PrintBTB.PersZeit

        dlg_OptionsPrint.CheckBox_Gerate.Checked = OptionsBTB.PrintBTB.Gerate
        dlg_OptionsPrint.CheckBox_GerFirma.Checked = OptionsBTB.PrintBTB.GerFirma
        dlg_OptionsPrint.CheckBox_GerKat.Checked = OptionsBTB.PrintBTB.GerKat
        dlg_OptionsPrint.CheckBox_GerName.Checked = OptionsBTB.PrintBTB.GerName
        dlg_OptionsPrint.CheckBox_GerZeit.Checked = OptionsBTB.PrintBTB.GerZeit

        dlg_OptionsPrint.CheckBox_Bauleistung.Checked = OptionsBTB.PrintBTB.Bauleistung
        ' These two fields are free text, unlike the Boolean flags around them. Their strings go
        ' into the text boxes unchanged, and Apply reads them back unchanged.
        dlg_OptionsPrint.TextBox_LstBezVertrag.Text = OptionsBTB.PrintBTB.LstBezVertrag
        dlg_OptionsPrint.TextBox_LstBezNachtrag.Text = OptionsBTB.PrintBTB.LstBezNachtrag
        dlg_OptionsPrint.CheckBox_LstBAP.Checked = OptionsBTB.PrintBTB.LstBAP
        dlg_OptionsPrint.CheckBox_LstBAPPfad.Checked = OptionsBTB.PrintBTB.Lst_BAPPfad

        dlg_OptionsPrint.CheckBox_BHA.Checked = OptionsBTB.PrintBTB.BHA
        dlg_OptionsPrint.CheckBox_BHABez.Checked = OptionsBTB.PrintBTB.BHABez
        dlg_OptionsPrint.CheckBox_BHAUrsAusw.Checked = OptionsBTB.PrintBTB.BHAUrsAusw
        dlg_OptionsPrint.CheckBox_BHARess.Checked = OptionsBTB.PrintBTB.BHARess

        dlg_OptionsPrint.CheckBox_Remarks.Checked = OptionsBTB.PrintBTB.Remarks
        dlg_OptionsPrint.CheckBox_Fotos.Checked = OptionsBTB.PrintBTB.Fotos
        dlg_OptionsPrint.CheckBox_FotoAttr.Checked = OptionsBTB.PrintBTB.Fotos_Attr
        dlg_OptionsPrint.CheckBox_FotoProps.Checked = OptionsBTB.PrintBTB.Fotos_Prop
        dlg_OptionsPrint.CheckBox_FotoTxt.Checked = OptionsBTB.PrintBTB.Fotos_Txt
        dlg_OptionsPrint.TextBox_BTBStaticText.Text = OptionsBTB.PrintBTB.StaticText
        dlg_OptionsPrint.CheckBox_LstFirma.Checked = OptionsBTB.PrintBTB.LstFirma


        ' The BHA group reuses several field names from PrintBTB, such as Personal and PersKat,
        ' but stores them separately. CheckBox_BHA_Pers_Qual maps to PersKat here and again in
        ' Apply.
        dlg_OptionsPrint.CheckBox_BHA_Pers.Checked = OptionsBTB.PrintBHA.Personal
        dlg_OptionsPrint.CheckBox_BHA_Pers_Firma.Checked = OptionsBTB.PrintBHA.PersFirma
        dlg_OptionsPrint.CheckBox_BHA_Pers_Qual.Checked = OptionsBTB.PrintBHA.PersKat
        dlg_OptionsPrint.CheckBox_BHA_Pers_Name.Checked = OptionsBTB.PrintBHA.PersName
        dlg_OptionsPrint.CheckBox_BHA_Pers_Zeit.Checked = OptionsBTB.PrintBHA.PersZeit

        dlg_OptionsPrint.CheckBox_BHA_Ger.Checked = OptionsBTB.PrintBHA.Gerate
        dlg_OptionsPrint.CheckCheckBox_BHA_Ger_Firma.Checked = OptionsBTB.PrintBHA.GerFirma
        dlg_OptionsPrint.CheckBox_BHA_Ger_Kat.Checked = OptionsBTB.PrintBHA.GerKat
        dlg_OptionsPrint.CheckBox_BHA_Ger_Typ.Checked = OptionsBTB.PrintBHA.GerTyp
        dlg_OptionsPrint.CheckBox_BHA_Ger_Zeit.Checked = OptionsBTB.PrintBHA.GerZeit

        dlg_OptionsPrint.CheckBox_BHA_Lst.Checked = OptionsBTB.PrintBHA.Leistungen

        dlg_OptionsPrint.CheckBox_BHA_Fotos.Checked = OptionsBTB.PrintBHA.Fotos
        dlg_OptionsPrint.CheckBox_BHA_FotosAttr.Checked = OptionsBTB.PrintBHA.Fotos_Attr
        dlg_OptionsPrint.CheckBox_BHA_FotosProp.Checked = OptionsBTB.PrintBHA.Fotos_Prop
        dlg_OptionsPrint.CheckBox_BHA_FotosTxt.Checked = OptionsBTB.PrintBHA.Fotos_Txt

        ' The photo documentation group has only these three flags, with no master Fotos switch
        ' like the other two groups.
        dlg_OptionsPrint.CheckBox_FotoDokuText.Checked = OptionsBTB.PrintFotoDoku.Fotos_Txt
        dlg_OptionsPrint.CheckBox_FotoDokuAttr.Checked = OptionsBTB.PrintFotoDoku.Fotos_Attr
        dlg_OptionsPrint.CheckBox_FotoDokuProps.Checked = OptionsBTB.PrintFotoDoku.Fotos_Prop

        ' Shows the current output folder. Only Button_SelectTrgDir_Click changes it later.
        dlg_OptionsPrint.Label_Dir.Text = ProjectData.PrintPath

        ' Modal, so Init returns only after the user closes the form.
        dlg_OptionsPrint.ShowDialog()
    End Sub

    Private Sub dlg_OptionsPrint_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Copies every control back into the field that Init read it from, in the same group order.
    ''' Nothing is saved unless the user clicks this button.
    ''' </summary>
    Private Sub Button_Apply_Click(sender As Object, e As EventArgs) Handles Button_Apply.Click
        Dim OptB As OptionsBTB = Nothing
        ' No statement inside the With block uses OptB. Each assignment names OptionsBTB's shared
        ' groups directly.
        With OptB
            OptionsBTB.PrintBTB.Personal = CheckBox_Personal.Checked
            OptionsBTB.PrintBTB.PersFirma = CheckBox_PersFirma.Checked
            OptionsBTB.PrintBTB.PersKat = CheckBox_PersKat.Checked
            OptionsBTB.PrintBTB.PersName = CheckBox_PersName.Checked
            OptionsBTB.PrintBTB.PersZeit = CheckBox_PersZeit.Checked
            OptionsBTB.PrintBTB.Gerate = CheckBox_Gerate.Checked
            OptionsBTB.PrintBTB.GerFirma = CheckBox_GerFirma.Checked
            OptionsBTB.PrintBTB.GerKat = CheckBox_GerKat.Checked
            OptionsBTB.PrintBTB.GerName = CheckBox_GerName.Checked
            OptionsBTB.PrintBTB.GerZeit = CheckBox_GerZeit.Checked

            OptionsBTB.PrintBTB.Bauleistung = CheckBox_Bauleistung.Checked
            OptionsBTB.PrintBTB.LstBezVertrag = TextBox_LstBezVertrag.Text
            OptionsBTB.PrintBTB.LstBezNachtrag = TextBox_LstBezNachtrag.Text
            OptionsBTB.PrintBTB.LstBAP = CheckBox_LstBAP.Checked
            OptionsBTB.PrintBTB.Lst_BAPPfad = CheckBox_LstBAPPfad.Checked

            OptionsBTB.PrintBTB.BHA = CheckBox_BHA.Checked
            OptionsBTB.PrintBTB.BHABez = CheckBox_BHABez.Checked
            OptionsBTB.PrintBTB.BHAUrsAusw = CheckBox_BHAUrsAusw.Checked
            OptionsBTB.PrintBTB.BHARess = CheckBox_BHARess.Checked

            OptionsBTB.PrintBTB.Remarks = CheckBox_Remarks.Checked
            OptionsBTB.PrintBTB.Fotos = CheckBox_Fotos.Checked
            OptionsBTB.PrintBTB.Fotos_Attr = CheckBox_FotoAttr.Checked
            OptionsBTB.PrintBTB.Fotos_Prop = CheckBox_FotoProps.Checked
            OptionsBTB.PrintBTB.Fotos_Txt = CheckBox_FotoTxt.Checked
            ' The static text box contents are stored as typed, with no trimming and no check for
            ' length or emptiness.
            OptionsBTB.PrintBTB.StaticText = TextBox_BTBStaticText.Text
            OptionsBTB.PrintBTB.LstFirma = CheckBox_LstFirma.Checked


            OptionsBTB.PrintBHA.Personal = CheckBox_BHA_Pers.Checked
            OptionsBTB.PrintBHA.PersFirma = CheckBox_BHA_Pers_Firma.Checked
            OptionsBTB.PrintBHA.PersKat = CheckBox_BHA_Pers_Qual.Checked
            OptionsBTB.PrintBHA.PersName = CheckBox_BHA_Pers_Name.Checked
            OptionsBTB.PrintBHA.PersZeit = CheckBox_BHA_Pers_Zeit.Checked

            OptionsBTB.PrintBHA.Gerate = CheckBox_BHA_Ger.Checked
            OptionsBTB.PrintBHA.GerFirma = CheckCheckBox_BHA_Ger_Firma.Checked
            OptionsBTB.PrintBHA.GerKat = CheckBox_BHA_Ger_Kat.Checked
            OptionsBTB.PrintBHA.GerTyp = CheckBox_BHA_Ger_Typ.Checked
            OptionsBTB.PrintBHA.GerZeit = CheckBox_BHA_Ger_Zeit.Checked

            OptionsBTB.PrintBHA.Leistungen = CheckBox_BHA_Lst.Checked

            OptionsBTB.PrintBHA.Fotos = CheckBox_BHA_Fotos.Checked
            OptionsBTB.PrintBHA.Fotos_Attr = CheckBox_BHA_FotosAttr.Checked
            OptionsBTB.PrintBHA.Fotos_Prop = CheckBox_BHA_FotosProp.Checked
            OptionsBTB.PrintBHA.Fotos_Txt = CheckBox_BHA_FotosTxt.Checked

            OptionsBTB.PrintFotoDoku.Fotos_Txt = CheckBox_FotoDokuText.Checked
            OptionsBTB.PrintFotoDoku.Fotos_Attr = CheckBox_FotoDokuAttr.Checked
            OptionsBTB.PrintFotoDoku.Fotos_Prop = CheckBox_FotoDokuProps.Checked

        End With
        ' Runs after all fields are updated, so the save sees the values that were just applied.
        DataBaseCenter.SavePrintOptions(OptB)
    End Sub


    ''' <summary>
    ''' Closes without copying anything back. Changes made since Init are lost unless Apply was
    ''' clicked first.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button_SelectTrgDir_Click(sender As Object, e As EventArgs) Handles Button_SelectTrgDir.Click
        ' On Cancel, the stored path and the label stay as they were. On OK, both change at once,
        ' with no Apply needed.
        If FolderBrowserDialog_Druck.ShowDialog() = DialogResult.OK Then
            ProjectData.PrintPath = FolderBrowserDialog_Druck.SelectedPath
            Label_Dir.Text = ProjectData.PrintPath
        End If
    End Sub
End Class
