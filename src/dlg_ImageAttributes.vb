''' <summary>
''' Lets the user link a photo to entries of a daily construction report and edit its caption. Init
''' fills two checkbox tree views from the report: one for processes and one for work items. It then
''' ticks the nodes already referenced by the photo's attributes and shows the form modally. Button2
''' writes the ticked nodes and the caption back to the database and to the photo structure. Button1
''' closes the form.
''' </summary>
Public Class dlg_ImageAttributes

    Private CurrFoto As PictureStrukture
    Private CurrBTB As BautagesberichtStruktur
    Private CurrBB As BehinderungenStruktur

    ''' <summary>
    ''' Works through the form's default instance. The trees must be filled before
    ''' ReadImageProperties runs, because ticking finds nodes by their tags.
    ''' </summary>
    Public Shared Sub Init(Foto As PictureStrukture, BTB As BautagesberichtStruktur, BB As BehinderungenStruktur)

        dlg_ImageAttributes.CurrBTB = BTB
        dlg_ImageAttributes.CurrBB = BB
        dlg_ImageAttributes.CurrFoto = Foto

        Call dlg_ImageAttributes.ReadPropertiesByDate(dlg_ImageAttributes.CurrBTB, dlg_ImageAttributes.CurrBB)
        Call dlg_ImageAttributes.ReadImageProperties()

        dlg_ImageAttributes.ShowDialog()

    End Sub

    ''' <summary>
    ''' The report's arrays are read from index 1. Each work item adds its text tagged with its ID
    ''' to TreeView_Lst. Each of its processes adds its full path tagged with its UID to
    ''' TreeView_BAP.
    ''' </summary>
    Private Sub ReadPropertiesByDate(BTB As BautagesberichtStruktur, BB As BehinderungenStruktur)


        TreeView_BAP.Nodes.Clear()
        TreeView_Lst.Nodes.Clear()

        ' Without a report date both trees stay empty, so no existing attribute can be ticked.
        If BTB.Datum <> Nothing Then

            For i As Integer = 1 To BTB.BauleistungCount
                TreeView_Lst.Nodes.Add(BTB.Bauleistung(i).Leistungstext).Tag = BTB.Bauleistung(i).ID
                For a As Integer = 1 To BTB.Bauleistung(i).BAP.AnzahlVorgange
                    TreeView_BAP.Nodes.Add(BTB.Bauleistung(i).BAP.Vorgange(a).FullPath).Tag = BTB.Bauleistung(i).BAP.Vorgange(a).UID
                Next
            Next

        End If

    End Sub

    Private Sub ReadImageProperties()


        PictureBox_Foto.Image = CurrFoto.Thumb
        ToolStripStatusLabel_Name.Text = "Name: " & CurrFoto.FileName
        ToolStripStatusLabel_DatumFile.Text = "Datei: " & CurrFoto.DateImage.ToLongDateString
        ToolStripStatusLabel_DatumExif.Text = "Cam: " & CurrFoto.DateExif.ToLongDateString

        TextBox_ImageTxt.Text = CurrFoto.Text

        If CurrFoto.CountAttributes > 0 Then

            For i As Integer = 1 To CurrFoto.CountAttributes

                Dim Typ As Integer = CurrFoto.Attributes(i).Typ
                Dim RefTyp As Integer = CurrFoto.Attributes(i).RefTyp

                ' Typ 1 matches a BAP node and Typ 2 a work-item node, by RefTyp against the
                ' top-level tags. Other Typ values are skipped.
                If Typ = 1 Then
                    CentralOperations.SetCheck1stLevelNodesInTreeViewByTag(TreeView_BAP, RefTyp)
                ElseIf Typ = 2 Then
                    CentralOperations.SetCheck1stLevelNodesInTreeViewByTag(TreeView_Lst, RefTyp)
                End If

            Next

        End If
    End Sub

    Private Sub dlg_ImageAttributes_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim BildID As String = CurrFoto.ID
        ' All stored links of the photo are removed first. The inserts below then make the table
        ' mirror the current ticks exactly.
        ExecuteSQLString("delete from bilder_ref where ref_bild=" & BildID)

        ReDim CurrFoto.Attributes(1000)
        Dim Co As Integer = 0

        For i As Integer = 0 To TreeView_BAP.Nodes.Count - 1

            If TreeView_BAP.Nodes.Item(i).Checked = True Then

                ExecuteSQLString("insert into bilder_ref " & _
                                 "(ref_bild,typ,ref_typ) " & _
                                 "Values" & _
                                 "(" & BildID & "," & _
                                 "1," & _
                                 TreeView_BAP.Nodes.Item(i).Tag.ToString & _
                                 ")")

                ' Co numbers attributes from 1 across both trees. With two BAP nodes and one work
                ' item ticked, slots 1 to 3 are filled and Co ends at 3.
                Co += 1
                CurrFoto.Attributes(Co).Typ = 1
                CurrFoto.Attributes(Co).RefTyp = TreeView_BAP.Nodes.Item(i).Tag

            End If

        Next

        For i As Integer = 0 To TreeView_Lst.Nodes.Count - 1

            If TreeView_Lst.Nodes.Item(i).Checked = True Then

                ExecuteSQLString("insert into bilder_ref " & _
                                 "(ref_bild,typ,ref_typ) " & _
                                 "Values" & _
                                 "(" & BildID & "," & _
                                 "2," & _
                                 TreeView_Lst.Nodes.Item(i).Tag.ToString & _
                                 ")")

                Co += 1
                CurrFoto.Attributes(Co).Typ = 2
                CurrFoto.Attributes(Co).RefTyp = TreeView_Lst.Nodes.Item(i).Tag

            End If

        Next

        ' Doubling apostrophes keeps the caption inside the SQL string literal.
        ExecuteSQLString("update bilder set txt='" & Replace(TextBox_ImageTxt.Text, "'", "''") & "' where id=" & BildID)
        CurrFoto.Text = TextBox_ImageTxt.Text

        ' Shrinks the array to Co. Slot 0 stays unused, so with nothing ticked one empty slot
        ' remains and the count is 0.
        ReDim Preserve CurrFoto.Attributes(Co)
        CurrFoto.CountAttributes = Co

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
