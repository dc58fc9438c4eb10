' Builds a photo report in Word through COM interop and saves it as PDF. Init copies the ticked
' rows' source view into FotosToPrint, takes their count and date range, then starts Word and
' calls Header, Fotos and Footer on a new document before saving it and quitting Word. Header,
' Fotos and Footer read the shared fields Init fills (FotosToPrint, DemoText, MinDatum, MaxDatum),
' so they depend on Init running first. Header and Footer go over every section, while Fotos
' appends one borderless picture-and-text table per ticked row to the body.
Imports Word = Microsoft.Office.Interop.Word

Public Class FotoReport

    ''' <summary>
    ''' Snapshot of the evaluation's view, shared between Init and Fotos, so both loops see the same
    ''' rows in the same order.
    ''' </summary>
    Public Shared FotosToPrint As New DataTable

    Public Shared FotoRpt As Word.Document
    Public Shared DataFilter As dlg_AuswBilderFilter.FilterBilder_Struktur
    ''' <summary>
    ''' Number of ticked rows, passed to the progress bar setup.
    ''' </summary>
    Public Shared CountPics As Integer
    Public Shared MinDatum As Date
    Public Shared MaxDatum As Date
    Public Shared DemoText As String

    ''' <summary>
    ''' Prints the rows the evaluation shows (its filter and sort) whose "Drucken" is ticked: saves the
    ''' photo documentation as PDF beside the project file, says where and returns its path.
    ''' </summary>
    Public Shared Function Init(FotoTable As DataTable) As String
        ' ToTable on DefaultView keeps only the rows the view shows, in its sort order, as a new
        ' table.
        FotosToPrint = FotoTable.DefaultView.ToTable()
        ' Concatenating with "" turns a Nothing status text into an empty string, so the Trim in
        ' Fotos and the header title always get a string.
        DemoText = CentralDataStore.SoftwareStatus.DemoText & ""
        ' The date range of the printed photos goes into the header.
        CountPics = 0
        For Each Row As DataRow In FotosToPrint.Rows
            If Row.Item("Drucken") = True Then
                CountPics += 1
                ' CountPics = 1 seeds both bounds from the first ticked row, and later rows only
                ' widen them. Example: ticked dates in order day 5, day 1, day 9 give Min day 5
                ' then day 1, and Max day 5 then day 9.
                If CountPics = 1 Or Row.Item("Datum") < MinDatum Then MinDatum = Row.Item("Datum")
                If CountPics = 1 Or Row.Item("Datum") > MaxDatum Then MaxDatum = Row.Item("Datum")
            End If
        Next
        ' CountPics is passed so the bar lines up with the single ProgressBarRun step Fotos makes
        ' for each ticked row.
        ProgressWindow.ProgressBarSettings(True, CountPics, "Erstelle Bericht...", dlg_AuswBilder.StatusStrip_Status, dlg_AuswBilder.ToolStripProgressBar_Progress, dlg_AuswBilder.ToolStripStatusLabel_Progress)

        ' A new Word instance is started for every report and quit once the PDF is saved.
        Dim WordApp As New Word.Application
        FotoRpt = WordApp.Documents.Add()
        ' Header and Footer fill the section headers and footers; Fotos fills the body between
        ' them.
        FotoReport.Header(FotoRpt)
        FotoReport.Fotos(FotoRpt)
        FotoReport.Footer(FotoRpt)

        Dim PDFPath As String = CentralOperations.SaveTempReportFile(FotoRpt, IO.Path.DirectorySeparatorChar & "Fotodokumentation.pdf")
        ' The document is closed before Quit, after SaveTempReportFile has produced the PDF path.
        FotoRpt.Close()
        WordApp.Quit()
        MessageBox.Show("Bericht wurde unter" & vbNewLine & vbNewLine & PDFPath & vbNewLine & vbNewLine & "gespeichert!", "Bericht gespeichert.", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Return PDFPath
    End Function

    Public Shared Sub Fotos(ByVal FotoRpt As Word.Document)

        ' Opens a fresh last paragraph; the font set on it carries into the tables added there.
        FotoRpt.Range.InsertParagraphAfter()

        FotoRpt.Paragraphs(FotoRpt.Paragraphs.Count).Range.Font.Bold = 0
        FotoRpt.Paragraphs(FotoRpt.Paragraphs.Count).Range.Font.Underline = Word.WdUnderline.wdUnderlineNone
        FotoRpt.Paragraphs(FotoRpt.Paragraphs.Count).Range.Font.Size = 10


        For Row As Integer = 0 To FotosToPrint.Rows.Count - 1
            If FotosToPrint.Rows(Row).Item("Drucken") = True Then

                ' Each table is anchored at the document's last paragraph, with one row and two
                ' cells: picture left, text right.
                Dim FotoTable As Word.Table = FotoRpt.Paragraphs(FotoRpt.Paragraphs.Count).Range.Tables.Add(FotoRpt.Paragraphs(FotoRpt.Paragraphs.Count).Range,
                                                                                                         1, 2)

                Dim AktBild As Image = DataBaseCenter.LoadFullSizePicture(FotosToPrint.Rows(Row).Item("ID"))
                ' AddPicture needs a file path, so the image goes through a temp file first; the
                ' Image is disposed afterwards since Word holds its own copy.
                FotoTable.Cell(1, 1).Range.InlineShapes.AddPicture(CentralOperations.SaveTempPictureFile(AktBild, False))
                CentralOperations.SaveTempPictureFile(Nothing, True)
                AktBild.Dispose()


                ' "#" marks line breaks until the Replace below. Example: with no demo text, a
                ' date and Bildtext "Nordwand", the cell reads an empty line, "Datum: …", then
                ' "Nordwand".
                Dim row_Inhalt As String = DemoText.Trim + "#"
                row_Inhalt += "Datum: " + FotosToPrint.Rows(Row).Item("Datum") + "#"
                ' Each optional block is added only when its print option is on and the field is
                ' not empty.
                If CentralDataStore.OptionsBTB.PrintFotoDoku.Fotos_Txt And FotosToPrint.Rows(Row).Item("Bildtext") <> "" Then
                    row_Inhalt += FotosToPrint.Rows(Row).Item("Bildtext") + "#"
                End If
                If CentralDataStore.OptionsBTB.PrintFotoDoku.Fotos_Attr And FotosToPrint.Rows(Row).Item("Bauablauf") <> "" Then
                    row_Inhalt += "Bauablauf:" + vbNewLine + FotosToPrint.Rows(Row).Item("Bauablauf") + "#"
                End If
                If CentralDataStore.OptionsBTB.PrintFotoDoku.Fotos_Attr And FotosToPrint.Rows(Row).Item("Bauleistung") <> "" Then
                    row_Inhalt += "Bauleistung:" + vbNewLine + FotosToPrint.Rows(Row).Item("Bauleistung") + "#"
                End If
                If CentralDataStore.OptionsBTB.PrintFotoDoku.Fotos_Attr And FotosToPrint.Rows(Row).Item("Störung") <> "" Then
                    row_Inhalt += "Störung:" + vbNewLine + FotosToPrint.Rows(Row).Item("Störung") + "#"
                End If
                If CentralDataStore.OptionsBTB.PrintFotoDoku.Fotos_Prop And FotosToPrint.Rows(Row).Item("Eigenschaften") <> "" Then
                    ' No trailing "#" here, unlike the other blocks.
                    row_Inhalt += "Bildeigenschaften:" + vbNewLine + FotosToPrint.Rows(Row).Item("Eigenschaften")
                End If
                row_Inhalt = row_Inhalt.Replace("#", vbNewLine)
                FotoTable.Cell(1, 2).Range.Text = row_Inhalt

                ' Borders off, so the table only lays out picture and text side by side.
                FotoTable.Cell(1, 1).Range.Borders.Enable = False
                FotoTable.Cell(1, 2).Range.Borders.Enable = False

                ' The new paragraph after the table holds the separator line and becomes the
                ' anchor for the next row's table.
                FotoRpt.Range.InsertParagraphAfter()

                FotoRpt.Paragraphs(FotoRpt.Paragraphs.Count).Range.InlineShapes.AddHorizontalLineStandard()

                ' One step per printed photo; the label shows the zero-based index in
                ' FotosToPrint, which also counts unticked rows.
                ProgressWindow.ProgressBarRun(1, dlg_AuswBilder.StatusStrip_Status, dlg_AuswBilder.ToolStripProgressBar_Progress, dlg_AuswBilder.ToolStripStatusLabel_Progress, "Erstelle Bericht...(Bild " & Row.ToString & ")")
            End If

        Next
    End Sub

    Public Shared Sub Header(ByVal FotoRpt As Word.Document)
        ' Every section gets the same primary header: optional right-aligned logo, title, project
        ' table, date table, then a line.
        For Each HDRSection As Word.Section In FotoRpt.Sections
            Dim headerRange As Word.Range = HDRSection.Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range
            If Not (CentralDataStore.ProjectData.Logo Is Nothing) Then
                headerRange.Paragraphs(1).Range.InlineShapes.AddPicture(CentralOperations.SaveTempPictureFile(CentralDataStore.ProjectData.Logo, False))
                CentralOperations.SaveTempPictureFile(Nothing, True)
                headerRange.Paragraphs(1).Alignment = Word.WdParagraphAlignment.wdAlignParagraphRight
            End If

            headerRange.InsertParagraphAfter()
            ' DemoText is appended, so a demo run titles the report "Fotodokumentation DEMO -
            ' VERSION".
            headerRange.Paragraphs(2).Range.Text = "Fotodokumentation" + DemoText
            headerRange.Paragraphs(2).Range.Font.Bold = 1
            headerRange.Paragraphs(2).Range.Font.Size = 22
            headerRange.Paragraphs(2).Alignment = Word.WdParagraphAlignment.wdAlignParagraphLeft

            headerRange.InsertParagraphAfter()

            With headerRange.Paragraphs(headerRange.Paragraphs.Count)
                .Range.Font.Bold = 0
                .Range.Font.Size = 10
                ' The table sits on the header's last paragraph, which was just set to normal
                ' weight and size 10.
                Dim InfoTable As Word.Table = headerRange.Tables.Add(.Range, 3, 2)
                ' Word widths are in points; 85.05 + 368.55 = 453.6 points, 16 cm at 28.35 points
                ' per cm.
                Dim col1 As Single = 85.05
                Dim col2 As Single = 368.55
                InfoTable.Columns(1).Width = col1
                InfoTable.Columns(2).Width = col2
                InfoTable.Cell(1, 1).Range.InsertAfter("Projektname:")
                InfoTable.Cell(1, 2).Range.InsertAfter(CentralDataStore.ProjectData.ProjectName)
                InfoTable.Cell(2, 1).Range.InsertAfter("Auftraggeber:")
                InfoTable.Cell(2, 2).Range.InsertAfter(CentralDataStore.ProjectData.AG)
                InfoTable.Cell(3, 1).Range.InsertAfter("Auftragnehmer:")
                InfoTable.Cell(3, 2).Range.InsertAfter(CentralDataStore.ProjectData.AN)
            End With
            headerRange.InsertParagraphAfter()

            With headerRange.Paragraphs(headerRange.Paragraphs.Count)

                ' Row 1 holds today's date and the first photo date; row 2 holds the last photo
                ' date.
                Dim InfoTable As Word.Table = headerRange.Tables.Add(.Range, 2, 6)

                Dim col1 As Single = 51.03
                Dim col2 As Single = 56.7
                InfoTable.Columns(1).Width = col1
                InfoTable.Columns(2).Width = col2
                InfoTable.Cell(1, 1).Range.InsertAfter("Datum:")
                InfoTable.Cell(1, 2).Range.InsertAfter(Now.ToShortDateString)

                Dim col3 As Single = 51.03
                Dim col4 As Single = 51.03

                InfoTable.Columns(3).Width = col3
                InfoTable.Columns(4).Width = col4
                InfoTable.Cell(1, 3).Range.InsertAfter("Von:")
                ' dd.MM.yy prints a two-digit day, month and year, whatever the system's short
                ' date format.
                InfoTable.Cell(1, 4).Range.InsertAfter(MinDatum.ToString("dd.MM.yy"))
                InfoTable.Cell(2, 3).Range.InsertAfter("Bis:")
                InfoTable.Cell(2, 4).Range.InsertAfter(MaxDatum.ToString("dd.MM.yy"))

            End With
            headerRange.InsertParagraphAfter()

            ' The trailing line separates the header from the body.
            headerRange.Paragraphs(headerRange.Paragraphs.Count).Range.InlineShapes.AddHorizontalLineStandard()

        Next
    End Sub

    Public Shared Sub Footer(ByVal FotoRpt As Word.Document)
        For Each FTRSection As Word.Section In FotoRpt.Sections
            Dim footerRange As Word.Range = FTRSection.Footers(Microsoft.Office.Interop.Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range
            ' The page number field goes in first; the two InsertParagraphBefore calls below each
            ' add a new first paragraph above it, so the line ends on top and the page number
            ' stays last.
            footerRange.Fields.Add(footerRange, Word.WdFieldType.wdFieldPage)
            footerRange.Paragraphs(1).Alignment = Word.WdParagraphAlignment.wdAlignParagraphRight
            footerRange.InsertParagraphBefore()
            ' Size 6 and centering apply to the notice paragraph only, not to the page number.
            footerRange.Paragraphs(1).Range.Font.Size = 6
            footerRange.Paragraphs(1).Range.Text = "Qualevo (C) Sample Engineering Ltd" & vbNewLine
            footerRange.Paragraphs(1).Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
            footerRange.InsertParagraphBefore()
            footerRange.Paragraphs(1).Range.InlineShapes.AddHorizontalLineStandard()
        Next
    End Sub

End Class
