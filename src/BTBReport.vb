''' <summary>
''' Builds a daily construction report as a Word document through Office interop and exports it as
''' PDF. Init stores the report and the demo text in shared fields and fills hidden ListViews that
''' group personnel, equipment and work entries. It then calls the section writers in page order,
''' and each writer appends at the document's last paragraph. Tabular sections are written as RTF,
''' loaded into a RichTextBox, copied to the clipboard and pasted into Word. The section writers
''' read the shared fields, not parameters, so Init must set them first, and LV_Lst must be rebuilt
''' before each work table.
''' </summary>
Public Class BTBReport

    'Eigenschaften
    Public Shared BTBRpt As Microsoft.Office.Interop.Word.Document
    ''' <summary>
    ''' The report being printed. Init sets it, and the section writers read it from here instead of
    ''' taking it as a parameter.
    ''' </summary>
    Public Shared BTBToPrint As CentralDataStore.BautagesberichtStruktur
    ''' <summary>
    ''' Appended to most printed texts. Init concatenates the source with an empty string, so a
    ''' Nothing value becomes an empty string.
    ''' </summary>
    Public Shared DemoText As String
    'Listviews
    '------
    Public Shared LV_Pers As System.Windows.Forms.ListView
    ''' <summary>
    ''' These ListViews are never shown. They only group and sort rows before the rows are turned
    ''' into RTF, and Init replaces them with new instances for each report.
    ''' </summary>
    Public Shared LV_Ger As System.Windows.Forms.ListView
    ''' <summary>
    ''' LV_Lst serves both the contract table and the supplementary work table, so its content
    ''' depends on which filter built it last.
    ''' </summary>
    Public Shared LV_Lst As System.Windows.Forms.ListView
    ''' <summary>
    ''' Filled inside Remarks itself, not in Init.
    ''' </summary>
    Public Shared LV_Remarks As System.Windows.Forms.ListView

    'Init
    '---------
    ''' <summary>
    ''' Writes the report of one day into a new document, saves it as PDF in DirPathPDF and returns the
    ''' file name without the folder, which dlg_StapelDruck records as the report's print name.
    ''' </summary>
    Public Shared Function Init(BTB As CentralDataStore.BautagesberichtStruktur, DirPathPDF As String) As String
        ' The section writers below read the report from this shared field, so it must be assigned
        ' before any of them runs.
        BTBToPrint = BTB
        DemoText = CentralDataStore.SoftwareStatus.DemoText & ""
        LV_Pers = New System.Windows.Forms.ListView
        LV_Ger = New System.Windows.Forms.ListView
        LV_Lst = New System.Windows.Forms.ListView
        LV_Remarks = New System.Windows.Forms.ListView
        ' The personnel and equipment views are filled even when their sections are switched off.
        ' The work view is filled later, once for each work table.
        CreatePersListView(BTBToPrint)
        CreateGerListView(BTBToPrint)

        Dim WordApp As New Microsoft.Office.Interop.Word.Application
        BTBRpt = WordApp.Documents.Add()
        ' Call order is page order, because every writer adds its content after the current last
        ' paragraph of the document.
        BTBReport.Header(BTBRpt)
        BTBReport.Weather(BTBRpt)
        If OptionsBTB.PrintBTB.Personal = True Then BTBReport.Personal(BTBRpt)
        If OptionsBTB.PrintBTB.Gerate = True Then BTBReport.Gerate(BTBRpt)
        If OptionsBTB.PrintBTB.Bauleistung = True Then
            ' Both work tables print whatever LV_Lst holds. It is therefore rebuilt with the
            ' contract filter just before the contract table, and with the supplementary filter
            ' just before that table. Reordering these calls would print the wrong entries under
            ' each heading.
            CreateLstListView(BTBToPrint, True)
            BTBReport.Vertragsleistungen(BTBRpt)
            CreateLstListView(BTBToPrint, False)
            BTBReport.Nachtragsleistungen(BTBRpt)
        End If
        If OptionsBTB.PrintBTB.Remarks = True Then BTBReport.Remarks(BTBRpt)
        If OptionsBTB.PrintBTB.BHA = True Then BTBReport.BHA(BTBRpt)
        ' Fotos checks its print option itself.
        BTBReport.Fotos(BTBRpt)
        BTBReport.Unterschriften(BTBRpt)
        ' Footer runs last, so the page total it reads and stores as plain text covers all body
        ' content.
        BTBReport.Footer(BTBRpt)

        ' The number is zero-padded to four digits and the date is written in year-month-day
        ' order, so number 7 gives a name starting with BTB_0007_. The same name is returned to
        ' the caller.
        Dim PDFName As String = "BTB_" & BTBToPrint.Nr.ToString("0000") & "_" & BTBToPrint.Datum.ToString("yyyy-MM-dd") & ".pdf"
        ' Only the PDF export is written to disk here; the Word document is not saved under its
        ' own format.
        BTBRpt.SaveAs2(IO.Path.Combine(DirPathPDF, PDFName), Microsoft.Office.Interop.Word.WdSaveFormat.wdFormatPDF)
        BTBRpt.Close()
        WordApp.Quit()
        Return PDFName
    End Function

    ''' <summary>
    ''' Mono's RichTextBox reads RTF as ASCII and drops cell borders: other characters are written as
    ''' \uN? escapes and each \cell gets a tab before it, so the copied text keeps umlauts and columns.
    ''' </summary>
    Public Shared Function RtfForRichTextBox(Rtf As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each ch As Char In Rtf
            If ch > ChrW(127) Then sb.Append("\u" & AscW(ch).ToString & "?") Else sb.Append(ch)
        Next
        ' The lookahead leaves \cellx width definitions alone, so \cellx800 stays as it is, while
        ' "Anzahl\cell Bezeichnung" becomes "Anzahl\tab\cell Bezeichnung". In .NET replacement
        ' strings a backslash is literal; only $ is special.
        Return System.Text.RegularExpressions.Regex.Replace(sb.ToString, "\\cell(?![a-z])", "\tab\cell")
    End Function

    'Unterschriften
    '---------
    Public Shared Sub Unterschriften(BTBRpt As Microsoft.Office.Interop.Word.Document)
        ' Optional fixed text from the options is set as normal 10-point text before the signature
        ' block. When the option is empty, nothing is added.
        If OptionsBTB.PrintBTB.StaticText <> "" Then
            BTBRpt.Range.InsertAfter(OptionsBTB.PrintBTB.StaticText)
            BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Bold = 0
            BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Underline = False
            BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Size = 10
            BTBRpt.Range.InsertParagraphAfter()
        End If
        'Leerzeile
        BTBRpt.Range.InsertParagraphAfter()
        BTBRpt.Range.InsertParagraphAfter()
        BTBRpt.Range.InsertParagraphAfter()
        'Text
        Dim unterschrt As Microsoft.Office.Interop.Word.Table = BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Tables.Add(BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range, 1, 5)
        unterschrt.AllowPageBreaks = True
        unterschrt.Range.ParagraphFormat.Alignment = Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphCenter

        ' Narrow outer and middle columns separate two 184.275-point signature fields. The five
        ' widths add up to 453.6 points.
        unterschrt.Columns(1).Width = 28.35
        unterschrt.Columns(2).Width = 184.275
        unterschrt.Columns(3).Width = 28.35
        unterschrt.Columns(4).Width = 184.275
        unterschrt.Columns(5).Width = 28.35


        ' Only cells 2 and 4 get a top border, which forms the line to sign on above each caption.
        ' The spacer cells stay without borders.
        unterschrt.Cell(1, 2).Range.InsertAfter("Datum/ Unterschrift Auftraggeber")
        unterschrt.Cell(1, 2).Range.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderTop).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleSingle
        unterschrt.Cell(1, 4).Range.InsertAfter("Datum/ Unterschrift Auftragnehmer")
        unterschrt.Cell(1, 4).Range.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderTop).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleSingle

    End Sub
    'Fotos
    '--------
    Public Shared Sub Fotos(BTBRpt As Microsoft.Office.Interop.Word.Document)

        ' When either condition fails, nothing is written, not even the heading. Photo indexes run
        ' from 1 to FotosCount.
        If BTBToPrint.FotosCount > 0 And OptionsBTB.PrintBTB.Fotos = True Then
            ' Only photos flagged for this report are counted. The table gets two rows per printed
            ' photo plus the heading row, so 3 flagged photos give 7 rows.
            Dim TotalFotos As Integer = 0
            For i = 1 To BTBToPrint.FotosCount
                If BTBToPrint.Fotos(i).Print.BTB = True Then TotalFotos += 1
            Next
            Dim fototxt As Microsoft.Office.Interop.Word.Table = BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Tables.Add(BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range, 2 * TotalFotos + 1, 2)

            fototxt.AllowPageBreaks = True

            Dim BreiteW, BreiteT As Single
            ' Both columns are 8 * 28.35 = 226.8 points wide, with the picture on the left and the
            ' caption on the right.
            BreiteW = 8 * 28.35

            BreiteT = 8 * 28.35

            fototxt.Columns(1).Width = BreiteW
            fototxt.Columns(2).Width = BreiteT
            fototxt.Cell(1, 1).Range.InsertAfter("Fotodokumentation")
            fototxt.Cell(1, 1).Range.Font.Bold = 1
            fototxt.Cell(1, 1).Range.Font.Underline = False
            fototxt.Cell(1, 1).Range.Font.Size = 10

            Dim Row As Integer = 0
            For b = 1 To BTBToPrint.FotosCount
                If BTBToPrint.Fotos(b).Print.BTB = True Then
                    Row += 1
                    ' The full-size image is loaded on demand and kept on the photo entry. The
                    ' properties line below reads its Width and Height, so this load has to happen
                    ' first.
                    If BTBToPrint.Fotos(b).Image Is Nothing Then BTBToPrint.Fotos(b).Image = DataBaseCenter.LoadFullSizePicture(BTBToPrint.Fotos(b).ID)
                    ' The Row-th printed photo goes into row 2 * Row, so Row = 3 gives row 6. Row 1
                    ' holds the heading, and the odd rows in between are not written.
                    fototxt.Cell(1 + Row + Row - 1, 1).Range.InlineShapes.AddPicture(CentralOperations.SaveTempPictureFile(BTBToPrint.Fotos(b).Image))
                    CentralOperations.SaveTempPictureFile(Nothing, True)
                    ' '#' marks line breaks while the caption is built and becomes CR LF at the
                    ' end. A doubled '#' leaves an empty line between blocks.
                    Dim txtBTBothoType As String = DemoText.Trim & "#"
                    If OptionsBTB.PrintBTB.Fotos_Txt = True And BTBToPrint.Fotos(b).Text <> "" Then txtBTBothoType += BTBToPrint.Fotos(b).Text & "##"
                    ' Each attribute adds one line. A process attribute looks up the process by
                    ' UID, and a work attribute looks up the day's work entry by ID; an attribute
                    ' whose reference is not found adds nothing.
                    If OptionsBTB.PrintBTB.Fotos_Attr = True And BTBToPrint.Fotos(b).CountAttributes > 0 Then

                        For c = 1 To BTBToPrint.Fotos(b).CountAttributes
                            Dim AttBTBotoID As Integer = BTBToPrint.Fotos(b).Attributes(c).Typ
                            Dim AttBTBotoUID As Integer = BTBToPrint.Fotos(b).Attributes(c).RefTyp

                            Select Case AttBTBotoID
                                Case MasterFactory.Foto_Attribute.Ablauf
                                    Dim fd As Integer = "-1"
                                    fd = Array.FindIndex(Bauablauf.Vorgange, Function(f) f.UID = AttBTBotoUID)
                                    If fd <> -1 Then txtBTBothoType += Bauablauf.Vorgange(fd).FullPath & "#"

                                Case MasterFactory.Foto_Attribute.Leistung
                                    Dim fd As Integer = "-1"
                                    fd = Array.FindIndex(BTBToPrint.Bauleistung, Function(f) f.ID = AttBTBotoUID)
                                    If fd <> -1 Then txtBTBothoType += BTBToPrint.Bauleistung(fd).Leistungstext & "#"
                            End Select

                            ' After the last attribute an extra '#' closes the block with an empty
                            ' line. With caption text Riss and one process path A/B, the part
                            ' after the demo text is '#Riss##A/B##', which prints Riss and A/B
                            ' each followed by an empty line.
                            If c = BTBToPrint.Fotos(b).CountAttributes Then txtBTBothoType += "#"
                        Next
                    End If
                    ' File name, the two stored dates and the pixel size go on one line, separated
                    ' by ' | '.
                    If OptionsBTB.PrintBTB.Fotos_Prop = True Then
                        txtBTBothoType += "Name: " & BTBToPrint.Fotos(b).FileName & " | " &
                                     "Datei: " & BTBToPrint.Fotos(b).DateImage.ToString & " | " &
                                     "Cam: " & BTBToPrint.Fotos(b).DateExif.ToString & " | " &
                                     "Größe: " & BTBToPrint.Fotos(b).Image.Width.ToString & " x " & BTBToPrint.Fotos(b).Image.Height.ToString
                    End If
                    txtBTBothoType = txtBTBothoType.Replace("#", Chr(13) + Chr(10))
                    ' Setting Range.Text replaces the cell's content instead of appending to it.
                    fototxt.Cell(1 + Row + Row - 1, 2).Range.Text = txtBTBothoType
                    ' Each photo row gets only a bottom border on both cells, so a single line
                    ' separates consecutive photos.
                    fototxt.Cell(1 + Row + Row - 1, 1).Range.Borders.Enable = True
                    fototxt.Cell(1 + Row + Row - 1, 1).Range.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderBottom).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleSingle
                    fototxt.Cell(1 + Row + Row - 1, 1).Range.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderTop).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
                    fototxt.Cell(1 + Row + Row - 1, 1).Range.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderLeft).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
                    fototxt.Cell(1 + Row + Row - 1, 1).Range.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderRight).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone


                    fototxt.Cell(1 + Row + Row - 1, 2).Range.Borders.Enable = True
                    fototxt.Cell(1 + Row + Row - 1, 2).Range.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderBottom).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleSingle
                    fototxt.Cell(1 + Row + Row - 1, 2).Range.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderTop).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
                    fototxt.Cell(1 + Row + Row - 1, 2).Range.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderLeft).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
                    fototxt.Cell(1 + Row + Row - 1, 2).Range.Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderRight).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone

                End If
            Next

            fototxt = Nothing

        End If
    End Sub
    'Behinderungen
    '----------
    Public Shared Sub BHA(BTBRpt As Microsoft.Office.Interop.Word.Document)
        Dim BHARpt() As CentralDataStore.BehinderungenBasisStruktur = Nothing
        ReDim BHARpt(10000)
        ' The array returned by GetBHAForBTB replaces the one allocated above. A Nothing result
        ' skips the table, but the heading and the closing line are still written.
        BHARpt = CentralDataStore.GetBHAForBTB(BTBToPrint.ID)
        BTBRpt.Range.InsertAfter("Behinderung & Störungen")
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Bold = 1
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Underline = False
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Size = 10
        BTBRpt.Range.InsertParagraphAfter()
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Bold = 0
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Underline = False
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Size = 10
        If Not BHARpt Is Nothing Then
            ' The row count equals the array length. Entries from index 1 upward fill the row with
            ' the same number.
            Dim behtable As Microsoft.Office.Interop.Word.Table = BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Tables.Add(BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range, 1 + BHARpt.Length - 1, 2)
            behtable.AllowPageBreaks = True


            Dim BreiteW, BreiteT As Single

            ' The columns are 85.05 and 368.55 points wide, the same split as in Weather and
            ' Remarks.
            BreiteW = 3 * 28.35
            BreiteT = 13 * 28.35

            behtable.Columns(1).Width = BreiteW
            behtable.Columns(2).Width = BreiteT
            For i = 1 To BHARpt.Length - 1
                behtable.Cell(i, 1).Range.Font.Size = 10
                behtable.Cell(i, 2).Range.Font.Size = 10
                behtable.Cell(i, 1).Range.Text = BHARpt(i).Typ & " Nr.:" & BHARpt(i).LfdNr.ToString
                Dim txt As String = ""
                ' The second cell holds the short description with the demo text, then the start
                ' date, then the text built by CreateBHATextUrsAusw, each separated by CR LF.
                txt += BHARpt(i).BezKurz & DemoText & Chr(13) + Chr(10)
                txt += "Behinderung seit: " & BHARpt(i).Anfang.ToShortDateString & Chr(13) + Chr(10)
                txt += CentralOperations.CreateBHATextUrsAusw(BHARpt(i))
                behtable.Cell(i, 2).Range.Text = txt & Chr(13) + Chr(10)
            Next
            behtable = Nothing
        End If
        ' The closing line is added whether or not any entries were found.
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.InlineShapes.AddHorizontalLineStandard()
    End Sub


    'Seitenfuss
    '-----------
    Public Shared Sub Footer(BTBRpt As Microsoft.Office.Interop.Word.Document)
        ' Every section of the document gets the same primary footer. First-page and even-page
        ' footers are not touched.
        For Each abschnitt As Microsoft.Office.Interop.Word.Section In BTBRpt.Sections
            Dim fussbereich As Microsoft.Office.Interop.Word.Range = abschnitt.Footers(Microsoft.Office.Interop.Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range
            With fussbereich

                'Seite x von y
                fussbereich.Fields.Add(fussbereich, Microsoft.Office.Interop.Word.WdFieldType.wdFieldNumPages, False)
                ' The displayed result of the NUMPAGES field is read as plain text, so the total
                ' is frozen at the value Word shows when Footer runs. The PAGE field added next
                ' stays live on each page.
                Dim sFooterText As String = fussbereich.Paragraphs(1).Range.Text
                fussbereich.Fields.Add(fussbereich, Microsoft.Office.Interop.Word.WdFieldType.wdFieldPage, False)
                fussbereich.Paragraphs(1).Range.Text.Replace(Chr(13), "")
                ' Paragraph marks are removed so the total sits on the same line as the page
                ' number, giving a right-aligned text like 2 / 5.
                sFooterText = sFooterText.Replace(Chr(13), "")
                fussbereich.Paragraphs(1).Range.InsertAfter(" / " & sFooterText)
                fussbereich.Paragraphs(1).Alignment = Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphRight

                'WW LOGO
                '-----
                fussbereich.InsertParagraphBefore()
                ' InsertParagraphBefore pushes the page number down. The new first paragraph takes
                ' the 6-point centred credit line.
                fussbereich.Paragraphs(1).Range.Font.Size = 6
                fussbereich.Paragraphs(1).Range.Text = "Qualevo (C) Example Engineering Services" + Chr(13) + Chr(10)
                fussbereich.Paragraphs(1).Alignment = Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphCenter

                'Kopflinie
                '---------
                fussbereich.InsertParagraphBefore()
                ' Another paragraph inserted before puts a horizontal line at the very top of the
                ' footer, above the credit line and the page number.
                fussbereich.Paragraphs(1).Range.InlineShapes.AddHorizontalLineStandard()
            End With
        Next

    End Sub
    'Header
    '---------
    Public Shared Sub Header(BTBRpt As Microsoft.Office.Interop.Word.Document)
        'Kopfbereich
        For Each abschnitt As Microsoft.Office.Interop.Word.Section In BTBRpt.Sections
            Dim kopfBereich As Microsoft.Office.Interop.Word.Range = abschnitt.Headers(Microsoft.Office.Interop.Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range
            With kopfBereich
                'Bild
                '----
                If CentralDataStore.ProjectData.Logo IsNot Nothing Then
                    ' The logo is written to a temporary picture file and inserted into the
                    ' header's first paragraph.
                    Dim LogoRpt As Microsoft.Office.Interop.Word.InlineShape = kopfBereich.Paragraphs.Item(1).Range.InlineShapes.AddPicture(CentralOperations.SaveTempPictureFile(CentralDataStore.ProjectData.Logo))
                    ' Scaling steps down one percent at a time on both axes, so the aspect ratio
                    ' is kept. Wide logos shrink until they are at most 240 points wide, tall ones
                    ' until they are at most 60 points high. A 300-point-wide logo needs 20 steps
                    ' to reach 240 points.
                    If LogoRpt.Width >= LogoRpt.Height Then
                        Do While LogoRpt.Width > 240
                            LogoRpt.ScaleHeight -= 1
                            LogoRpt.ScaleWidth -= 1
                        Loop
                    Else
                        Do While LogoRpt.Height > 60
                            LogoRpt.ScaleHeight -= 1
                            LogoRpt.ScaleWidth -= 1
                        Loop
                    End If
                    CentralOperations.SaveTempPictureFile(Nothing, True)
                    kopfBereich.Paragraphs(1).Alignment = Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphRight
                End If

                'Intro
                '--------
                kopfBereich.InsertParagraphAfter()
                ' Paragraph indexes 2 and 3 rely on paragraph 1 holding the logo or the empty
                ' start, with each InsertParagraphAfter adding the next paragraph.
                kopfBereich.Paragraphs.Item(2).Range.Text = "Bautagesbericht" & DemoText
                kopfBereich.Paragraphs.Item(2).Range.Font.Bold = 1
                kopfBereich.Paragraphs.Item(2).Range.Font.Size = 22
                kopfBereich.Paragraphs.Item(2).Alignment = Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft
                kopfBereich.InsertParagraphAfter()
                kopfBereich.Paragraphs.Item(3).Range.Text = CentralDataStore.ProjectData.ProjectName
                kopfBereich.Paragraphs.Item(3).Range.Font.Bold = 1
                kopfBereich.Paragraphs.Item(3).Range.Font.Underline = Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineSingle
                kopfBereich.Paragraphs.Item(3).Alignment = Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphCenter
                kopfBereich.Paragraphs.Item(3).Range.Font.Size = 16
                kopfBereich.InsertParagraphAfter()

                'Tabelle oben rechts
                '------------------
                Dim obenre As Microsoft.Office.Interop.Word.Paragraph = kopfBereich.Paragraphs.Item(kopfBereich.Paragraphs.Count)
                obenre.Alignment = Microsoft.Office.Interop.Word.WdParagraphAlignment.wdAlignParagraphLeft
                obenre.Range.Font.Bold = 0
                obenre.Range.Font.Underline = False
                obenre.Range.Font.Size = 10

                ' A two-row, three-column table: client in column 1, contractor in column 3, and a
                ' 56.7-point spacer column between them.
                Dim AGAN As Microsoft.Office.Interop.Word.Table = kopfBereich.Tables.Add(obenre.Range, 2, 3)
                Dim BreitenSplatte1, BreitenSplatte2, BreitenSplatte3 As Single
                BreitenSplatte1 = 6 * 28.35
                BreitenSplatte2 = 2 * 28.35
                BreitenSplatte3 = 8 * 28.35
                AGAN.Columns(1).Width = BreitenSplatte1
                AGAN.Columns(2).Width = BreitenSplatte2
                AGAN.Columns(3).Width = BreitenSplatte3
                AGAN.Cell(1, 1).Range.InsertAfter("Auftraggeber:")
                AGAN.Cell(2, 1).Range.InsertAfter(CentralDataStore.ProjectData.AG)
                AGAN.Cell(1, 3).Range.InsertAfter("Auftragnehmer:")
                AGAN.Cell(2, 3).Range.InsertAfter(CentralDataStore.ProjectData.AN)

                'Tabelle oben rechts 2
                '--------------------
                kopfBereich.InsertParagraphAfter()
                Dim ObenLi As Microsoft.Office.Interop.Word.Paragraph = kopfBereich.Paragraphs.Item(kopfBereich.Paragraphs.Count)

                ' The second table pairs labels and values in three column pairs: date and number,
                ' start and end time, editor and project leader. Its widths total 16.1 * 28.35 =
                ' 456.435 points.
                Dim BTBDatum As Microsoft.Office.Interop.Word.Table = kopfBereich.Tables.Add(ObenLi.Range, 2, 6)
                Dim BreitenSplatte21, BreitenSplatte22 As Single
                BreitenSplatte21 = 1.8 * 28.35
                BreitenSplatte22 = 2 * 28.35
                BTBDatum.Columns(1).Width = BreitenSplatte21
                BTBDatum.Columns(2).Width = BreitenSplatte22
                BTBDatum.Cell(1, 1).Range.InsertAfter("Datum:")
                BTBDatum.Cell(1, 2).Range.InsertAfter(BTBToPrint.Datum.ToShortDateString)
                BTBDatum.Cell(2, 1).Range.InsertAfter("Lfd. Nr.:")
                ' Nr is converted to text implicitly here, without the four-digit padding used in
                ' the PDF name.
                BTBDatum.Cell(2, 2).Range.InsertAfter(BTBToPrint.Nr)


                Dim BreitenSplatte23, BreitenSplatte24 As Single
                BreitenSplatte23 = 1.8 * 28.35
                BreitenSplatte24 = 1.8 * 28.35
                BTBDatum.Columns(3).Width = BreitenSplatte23
                BTBDatum.Columns(4).Width = BreitenSplatte24
                BTBDatum.Cell(1, 3).Range.InsertAfter("Beginn:")
                BTBDatum.Cell(1, 4).Range.InsertAfter(BTBToPrint.BstZeitVon.ToShortTimeString)
                BTBDatum.Cell(2, 3).Range.InsertAfter("Ende:")
                BTBDatum.Cell(2, 4).Range.InsertAfter(BTBToPrint.BstZeitBis.ToShortTimeString)

                Dim BreitenSplatte25, BreitenSplatte26 As Single
                BreitenSplatte25 = 2.7 * 28.35
                BreitenSplatte26 = 6 * 28.35
                BTBDatum.Columns(5).Width = BreitenSplatte25
                BTBDatum.Columns(6).Width = BreitenSplatte26
                BTBDatum.Cell(1, 5).Range.InsertAfter("Bearbeiter:")
                BTBDatum.Cell(1, 6).Range.InsertAfter(BTBToPrint.Bearbeiter)
                BTBDatum.Cell(2, 5).Range.InsertAfter("Projektleiter:")
                BTBDatum.Cell(2, 6).Range.InsertAfter(CentralDataStore.ProjectData.ProjectLeader)
                'Kopflinie
                '---------
                kopfBereich.Paragraphs.Item(kopfBereich.Paragraphs.Count).Range.InlineShapes.AddHorizontalLineStandard()
            End With
        Next
    End Sub

    'Remarks
    '---------
    Public Shared Sub Remarks(BTBRpt As Microsoft.Office.Interop.Word.Document)

        ' Without remarks the whole section is left out, including its heading and closing line.
        If BTBToPrint.RemarksCount > 0 Then
            LV_Remarks.Items.Clear()
            LV_Remarks.Groups.Clear()
            ' Each remark becomes an item in LV_Remarks, grouped by the name of its category,
            ' which is looked up by RefKat in the options' remarks list. katname stays empty
            ' unless that lookup supplies a name, so such remarks share one untitled group.
            For i = 1 To BTBToPrint.RemarksCount
                LV_Remarks.Items.Add(BTBToPrint.Remarks(i).Text)
                Dim findex As Integer = "-1"
                Dim katname As String = ""
                findex = Array.FindIndex(OptionsBTB.RemarksIntern.RemarksList, Function(f) f.ID = BTBToPrint.Remarks(i).RefKat)
                If findex > 0 Then katname = OptionsBTB.RemarksIntern.RemarksList(findex).Kat
                ' ExistGroupInListView is treated as returning -1 for a missing group and the
                ' group's index otherwise. A new group is appended, so it is addressed as the last
                ' group.
                Dim GroupID As Integer = CentralOperations.ExistGroupInListView(LV_Remarks, katname)
                If GroupID = -1 Then
                    LV_Remarks.Groups.Add(New System.Windows.Forms.ListViewGroup(katname))
                    LV_Remarks.Items(LV_Remarks.Items.Count - 1).Group = LV_Remarks.Groups(LV_Remarks.Groups.Count - 1)
                Else
                    LV_Remarks.Items(LV_Remarks.Items.Count - 1).Group = LV_Remarks.Groups(GroupID)
                End If
            Next


            BTBRpt.Range.InsertAfter("Sonstige Eintragungen")
            BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Bold = 1
            BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Underline = False
            BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Size = 10
            BTBRpt.Range.InsertParagraphAfter()
            BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Bold = 0
            BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Underline = False
            BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Size = 10
            ' Rows are sized by the number of remarks, but one row is written per category. With 3
            ' remarks in 2 categories, rows 1 and 2 of 4 are filled.
            Dim BAusg As Microsoft.Office.Interop.Word.Table = BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Tables.Add(BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range, BTBToPrint.RemarksCount + 1, 2)
            BAusg.AllowPageBreaks = True


            Dim BreiteW, BreiteT As Single

            BreiteW = 3 * 28.35
            BreiteT = 13 * 28.35

            BAusg.Columns(1).Width = BreiteW
            BAusg.Columns(2).Width = BreiteT
            BAusg.Cell(2, 1).Range.Font.Size = 10
            BAusg.Cell(2, 2).Range.Font.Size = 10

            ' Column 1 gets the category name. Column 2 gets all texts of that category, one per
            ' line, in the order they were added.
            For i = 0 To LV_Remarks.Groups.Count - 1
                Dim grpname As String = LV_Remarks.Groups(i).Header
                BAusg.Cell(1 + i, 1).Range.Text = grpname
                Dim txt As String = Nothing

                For j = 0 To LV_Remarks.Groups(i).Items.Count - 1
                    txt &= LV_Remarks.Groups(i).Items(j).Text & Chr(13) + Chr(10)
                Next

                BAusg.Cell(1 + i, 2).Range.Font.Size = 10
                BAusg.Cell(1 + i, 2).Range.Text = txt & DemoText
            Next

            BAusg = Nothing

            BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.InlineShapes.AddHorizontalLineStandard()
        End If
    End Sub


    'Leistung
    '----------
    'Nachtrag
    '-----------
    Public Shared Sub CreateLstListView(BTB As CentralDataStore.BautagesberichtStruktur, Vertrag As Boolean)
        ' Items and groups are cleared because LV_Lst is reused for the contract pass and the
        ' supplementary pass.
        LV_Lst.Items.Clear()
        LV_Lst.Groups.Clear()
        LV_Lst.Columns.Add("Firma")
        LV_Lst.Columns.Add("Leistung")

        For BLiter As Integer = 1 To BTB.BauleistungCount
            ' With Vertrag set to True, contract and defect entries are selected; with False,
            ' supplementary and time-and-material entries are selected. An entry flagged for both
            ' kinds appears in both tables.
            Dim lstflag As Boolean = ((Vertrag And (BTB.Bauleistung(BLiter).Vertrag Or BTB.Bauleistung(BLiter).Mangel)) Or (Not Vertrag And (BTB.Bauleistung(BLiter).Nachtrag Or BTB.Bauleistung(BLiter).Regie)))
            Dim tag As String = ""
            ' The tag is set only in the supplementary pass, and Nachtrag wins over Regie when
            ' both are set. Leistung always starts with the tag followed by a space.
            If (Not Vertrag And BTB.Bauleistung(BLiter).Nachtrag) Then
                tag = " (Nachtrag) "
            ElseIf (Not Vertrag And BTB.Bauleistung(BLiter).Regie) Then
                tag = " (Regie) "
            End If
            'Leistung als gesamtes
            '------------------------
            Dim Leistung As String = ""
            If BTB.Bauleistung(BLiter).Leistungstext.Contains(Chr(13) + Chr(10)) Then
                Leistung = tag & " " & BTB.Bauleistung(BLiter).Leistungstext

            Else
                Leistung = tag & " " & BTB.Bauleistung(BLiter).Leistungstext

            End If




            Dim GroupName As String = ""
            If lstflag = True Then
                ' With LstBAP, one item is added per linked process, grouped by process name or
                ' full path, so a work entry linked to two processes is listed twice. Otherwise
                ' items are grouped by company when LstFirma is set, or all placed in one untitled
                ' group.
                If OptionsBTB.PrintBTB.LstBAP Then
                    For i As Integer = 1 To BTB.Bauleistung(BLiter).BAP.AnzahlVorgange
                        LV_Lst.Items.Add(BTB.Bauleistung(BLiter).Baufirma)
                        If OptionsBTB.PrintBTB.LstFirma = True Then
                            ' With the company option, the company is prefixed to the text as
                            ' "company - text".
                            LV_Lst.Items(LV_Lst.Items.Count - 1).SubItems.Add(BTB.Bauleistung(BLiter).Baufirma & " - " & Leistung & DemoText)
                        Else
                            LV_Lst.Items(LV_Lst.Items.Count - 1).SubItems.Add(Leistung & DemoText)
                        End If

                        GroupName = BTB.Bauleistung(BLiter).BAP.Vorgange(i).Name
                        If OptionsBTB.PrintBTB.Lst_BAPPfad = True Then GroupName = BTB.Bauleistung(BLiter).BAP.Vorgange(i).FullPath
                        Dim GroupID As Integer = CentralOperations.ExistGroupInListView(LV_Lst, GroupName)
                        If GroupID = -1 Then
                            LV_Lst.Groups.Add(New System.Windows.Forms.ListViewGroup(GroupName))
                            LV_Lst.Items(LV_Lst.Items.Count - 1).Group = LV_Lst.Groups(LV_Lst.Groups.Count - 1)
                        Else
                            LV_Lst.Items(LV_Lst.Items.Count - 1).Group = LV_Lst.Groups(GroupID)
                        End If
                    Next
                ElseIf OptionsBTB.PrintBTB.LstFirma Then
                    LV_Lst.Items.Add(BTB.Bauleistung(BLiter).Baufirma)
                    LV_Lst.Items(LV_Lst.Items.Count - 1).SubItems.Add(Leistung & DemoText)
                    GroupName = BTB.Bauleistung(BLiter).Baufirma
                    Dim GroupID As Integer = CentralOperations.ExistGroupInListView(LV_Lst, GroupName)
                    If GroupID = -1 Then
                        LV_Lst.Groups.Add(New System.Windows.Forms.ListViewGroup(GroupName))
                        LV_Lst.Items(LV_Lst.Items.Count - 1).Group = LV_Lst.Groups(LV_Lst.Groups.Count - 1)
                    Else
                        LV_Lst.Items(LV_Lst.Items.Count - 1).Group = LV_Lst.Groups(GroupID)
                    End If
                Else
                    ' GroupName is still empty here, so every entry lands in a single group
                    ' without a title.
                    LV_Lst.Items.Add("")
                    LV_Lst.Items(LV_Lst.Items.Count - 1).SubItems.Add(Leistung & DemoText)
                    Dim GroupID As Integer = CentralOperations.ExistGroupInListView(LV_Lst, GroupName)
                    If GroupID = -1 Then
                        LV_Lst.Groups.Add(New System.Windows.Forms.ListViewGroup(GroupName))
                        LV_Lst.Items(LV_Lst.Items.Count - 1).Group = LV_Lst.Groups(LV_Lst.Groups.Count - 1)
                    Else
                        LV_Lst.Items(LV_Lst.Items.Count - 1).Group = LV_Lst.Groups(GroupID)
                    End If
                End If
            End If
        Next
        ' Sorting orders items by their first-column text, which is the company or an empty
        ' string. Groups keep their creation order, which is also the order the table is written
        ' in.
        LV_Lst.Columns(1).ListView.Sorting = SortOrder.Ascending
        LV_Lst.Columns(1).ListView.Sort()
    End Sub

    ''' <summary>
    ''' Prints whatever LV_Lst holds at call time under the heading configured for supplementary
    ''' work, between the bold heading and a closing line.
    ''' </summary>
    Public Shared Sub Nachtragsleistungen(BTBRpt As Microsoft.Office.Interop.Word.Document)
        BTBRpt.Range.InsertAfter(OptionsBTB.PrintBTB.LstBezNachtrag)
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Bold = 1
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Underline = False
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Size = 10
        BTBRpt.Range.InsertParagraphAfter()
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Bold = 0
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Underline = False
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Size = 10
        BTBReport.CreateRTFLeistungTable(BTBRpt, BTBReport.LV_Lst)

        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.InlineShapes.AddHorizontalLineStandard()
    End Sub
    ''' <summary>
    ''' Each ListView group becomes one three-cell RTF row: the group header, an empty gap cell, and
    ''' all work texts of the group joined by paragraph breaks.
    ''' </summary>
    Public Shared Sub CreateRTFLeistungTable(Rpt As Microsoft.Office.Interop.Word.Document, SRCLV As System.Windows.Forms.ListView)
        Dim RTFCode As New System.Text.StringBuilder
        Dim RTF As New System.Windows.Forms.RichTextBox

        RTFCode.Append("{\rtf1")
        RTFCode.Append("\trowd")

        ' Cell right edges in twips: the group column ends at 1500, a 300-wide gap cell follows,
        ' and the text cell runs up to 8500.
        RTFCode.Append("\cellx1500")
        RTFCode.Append("\cellx1800")
        RTFCode.Append("\cellx8500")
        Dim itemstring As String = Nothing


        For i = 0 To SRCLV.Groups.Count - 1
            Dim LeistungString As String = ""
            itemstring &= "\intbl " & LV_Lst.Groups(i).Header & "\par"
            itemstring += "\cell "
            For c = 0 To SRCLV.Groups(i).Items.Count - 1
                If LeistungString.Length = 0 Then
                    ' Line breaks inside a text become RTF paragraphs, so multi-line work texts
                    ' keep their lines in the cell.
                    LeistungString = SRCLV.Groups(i).Items(c).SubItems(1).Text.Replace(Chr(13) & Chr(10), " \par ")

                Else
                    LeistungString &= " \par " & SRCLV.Groups(i).Items(c).SubItems(1).Text.Replace(Chr(13) & Chr(10), " \par ")


                End If
            Next
            itemstring &= "\cell " & LeistungString & " \par "
            itemstring += "\row"
        Next

        RTFCode.Append(itemstring)
        RTFCode.Append("\pard")
        RTFCode.Append("}")
        ' With no groups nothing is pasted, and the section keeps only its heading and closing
        ' line.
        If SRCLV.Groups.Count > 0 Then
            ' Setting SelectedRtf loads the table into a RichTextBox that is never shown. Copy
            ' puts it on the system clipboard, replacing the previous content, and Paste inserts
            ' it at the end of the Word document.
            RTF.SelectedRtf = BTBReport.RtfForRichTextBox(RTFCode.ToString())
            RTF.SelectAll()
            RTF.Copy()
            Rpt.Paragraphs.Item(Rpt.Paragraphs.Count).Range.Paste()
        End If
    End Sub
    'Vertrag
    '-----------

    Public Shared Sub Vertragsleistungen(BTBRpt As Microsoft.Office.Interop.Word.Document)
        ' The heading text comes from the options. The contract table uses the same layout as
        ' Nachtragsleistungen and depends on LV_Lst having been built with the contract filter.
        BTBRpt.Range.InsertAfter(OptionsBTB.PrintBTB.LstBezVertrag)
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Bold = 1
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Underline = False
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Size = 10
        BTBRpt.Range.InsertParagraphAfter()
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Bold = 0
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Underline = False
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Size = 10
        BTBReport.CreateRTFLeistungTable(BTBRpt, BTBReport.LV_Lst)

        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.InlineShapes.AddHorizontalLineStandard()
    End Sub

    ''' <summary>
    ''' Fills LV_Ger with one item per equipment entry, grouped by category, with sub-items in the
    ''' column order that CreateRTFRessTable reads.
    ''' </summary>
    Public Shared Sub CreateGerListView(BTB As CentralDataStore.BautagesberichtStruktur)
        LV_Ger.Items.Clear()
        LV_Ger.Groups.Clear()
        LV_Ger.Columns.Add("Anzahl")
        LV_Ger.Columns.Add("Bezeichnung")
        LV_Ger.Columns.Add("von")
        LV_Ger.Columns.Add("bis")
        LV_Ger.Columns.Add("Ges.")

        For BPerso As Integer = 1 To BTB.GerateCount
            Dim locGruppe As String = BTB.Gerate(BPerso).kat
            Dim locBez As String = ""
            ' The description is built from optional parts joined by ' - ': category, then kind,
            ' then type. With GerFirma and GerName on and GerKat off, category K and type T give
            ' "K - T"; with all three off, only the demo text remains.
            If OptionsBTB.PrintBTB.GerFirma = True Then locBez = BTB.Gerate(BPerso).kat
            If OptionsBTB.PrintBTB.GerKat = True And locBez <> "" Then
                locBez = locBez & " - " & BTB.Gerate(BPerso).art
            ElseIf OptionsBTB.PrintBTB.GerKat = True Then
                locBez = BTB.Gerate(BPerso).art
            End If
            If OptionsBTB.PrintBTB.GerName = True And locBez <> "" Then
                locBez = locBez & " - " & BTB.Gerate(BPerso).typ
            ElseIf OptionsBTB.PrintBTB.GerName = True Then
                locBez = BTB.Gerate(BPerso).typ
            End If
            locBez = locBez & DemoText
            ' The sub-item order (count, description, from, to, total with ' h') matches the
            ' indexes 0 to 4 that CreateRTFRessTable reads.
            LV_Ger.Items.Add(BTB.Gerate(BPerso).Count.ToString)
            LV_Ger.Items(LV_Ger.Items.Count - 1).SubItems.Add(locBez)
            LV_Ger.Items(LV_Ger.Items.Count - 1).SubItems.Add(BTB.Gerate(BPerso).ZeitVon)
            LV_Ger.Items(LV_Ger.Items.Count - 1).SubItems.Add(BTB.Gerate(BPerso).ZeitBis)
            LV_Ger.Items(LV_Ger.Items.Count - 1).SubItems.Add(BTB.Gerate(BPerso).ZeitDauerTTL & " h")

            ' Items are grouped by category even when the category is not printed, so the table
            ' lists them category by category.
            Dim GroupID As Integer = CentralOperations.ExistGroupInListView(LV_Ger, locGruppe)
            If GroupID = -1 Then
                LV_Ger.Groups.Add(New System.Windows.Forms.ListViewGroup(locGruppe))
                LV_Ger.Items(LV_Ger.Items.Count - 1).Group = LV_Ger.Groups(LV_Ger.Groups.Count - 1)
            Else
                LV_Ger.Items(LV_Ger.Items.Count - 1).Group = LV_Ger.Groups(GroupID)
            End If

        Next
        LV_Ger.Columns(1).ListView.Sorting = SortOrder.Ascending
        LV_Ger.Columns(1).ListView.Sort()

    End Sub
    Public Shared Sub Gerate(BTBRpt As Microsoft.Office.Interop.Word.Document)
        BTBRpt.Range.InsertAfter("Geräte")
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Bold = 1
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Underline = False
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Size = 10
        BTBRpt.Range.InsertParagraphAfter()
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Bold = 0
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Underline = False
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Size = 10
        ' GerZeit decides whether the from, to and total columns are printed.
        BTBReport.CreateRTFRessTable(BTBRpt, BTBReport.LV_Ger, OptionsBTB.PrintBTB.GerZeit)

        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.InlineShapes.AddHorizontalLineStandard()
    End Sub

    ''' <summary>
    ''' Same structure as CreateGerListView, but for personnel, with name parts taken from category,
    ''' designation and person name.
    ''' </summary>
    Public Shared Sub CreatePersListView(BTB As CentralDataStore.BautagesberichtStruktur)
        LV_Pers.Items.Clear()
        LV_Pers.Groups.Clear()
        LV_Pers.Columns.Add("Anzahl")
        LV_Pers.Columns.Add("Bezeichnung")
        LV_Pers.Columns.Add("von")
        LV_Pers.Columns.Add("bis")
        LV_Pers.Columns.Add("Ges.")

        For BPerso As Integer = 1 To BTB.PersonalCount
            Dim locGruppe As String = BTB.Personal(BPerso).kat
            Dim locBez As String = ""
            ' With PersFirma and PersName on and PersKat off, category K and name N give "K - N".
            ' Grouping always uses the category, whichever options are set.
            If OptionsBTB.PrintBTB.PersFirma = True Then locBez = BTB.Personal(BPerso).kat
            If OptionsBTB.PrintBTB.PersKat = True And locBez <> "" Then
                locBez = locBez & " - " & BTB.Personal(BPerso).bez
            ElseIf OptionsBTB.PrintBTB.PersKat = True Then
                locBez = BTB.Personal(BPerso).bez
            End If
            If OptionsBTB.PrintBTB.PersName = True And locBez <> "" Then
                locBez = locBez & " - " & BTB.Personal(BPerso).pers_name
            ElseIf OptionsBTB.PrintBTB.PersName = True Then
                locBez = BTB.Personal(BPerso).pers_name
            End If
            locBez = locBez & DemoText
            LV_Pers.Items.Add(BTB.Personal(BPerso).Count.ToString)
            LV_Pers.Items(LV_Pers.Items.Count - 1).SubItems.Add(locBez)
            LV_Pers.Items(LV_Pers.Items.Count - 1).SubItems.Add(BTB.Personal(BPerso).ZeitVon)
            LV_Pers.Items(LV_Pers.Items.Count - 1).SubItems.Add(BTB.Personal(BPerso).ZeitBis)
            LV_Pers.Items(LV_Pers.Items.Count - 1).SubItems.Add(BTB.Personal(BPerso).ZeitDauerTTL & " h")

            Dim GroupID As Integer = CentralOperations.ExistGroupInListView(LV_Pers, locGruppe)
            If GroupID = -1 Then
                LV_Pers.Groups.Add(New System.Windows.Forms.ListViewGroup(locGruppe))
                LV_Pers.Items(LV_Pers.Items.Count - 1).Group = LV_Pers.Groups(LV_Pers.Groups.Count - 1)
            Else
                LV_Pers.Items(LV_Pers.Items.Count - 1).Group = LV_Pers.Groups(GroupID)
            End If

        Next
        LV_Pers.Columns(1).ListView.Sorting = SortOrder.Ascending
        LV_Pers.Columns(1).ListView.Sort()

    End Sub

    ''' <summary>
    ''' Writes a header row and then one row per ListView item in group order. With PrintTime off,
    ''' only the count and description columns are output.
    ''' </summary>
    Public Shared Sub CreateRTFRessTable(Rpt As Microsoft.Office.Interop.Word.Document, SRCLV As System.Windows.Forms.ListView, PrintTime As Boolean)

        Dim RTFCode As New System.Text.StringBuilder
        Dim RTF As New System.Windows.Forms.RichTextBox


        RTFCode.Append("{\rtf1")
        RTFCode.Append("\trowd")
        ' Cell right edges in twips: count up to 800, description up to 6400, and, with times,
        ' three 800-wide columns up to 8800.
        RTFCode.Append("\cellx800")
        RTFCode.Append("\cellx6400")
        If PrintTime Then
            RTFCode.Append("\cellx7200")
            RTFCode.Append("\cellx8000")
            RTFCode.Append("\cellx8800")
        End If
        Dim itemstring As String = Nothing

        'Kopfdaten
        itemstring = "\intbl Anzahl"
        ' The header row's cell count must match the \cellx definitions above, which is why the
        ' time headers are added under the same condition.
        itemstring += "\cell Bezeichnung"
        If PrintTime Then
            itemstring += "\cell von"
            itemstring += "\cell bis"
            itemstring += "\cell Ges."
        End If

        itemstring += "\row"
        RTFCode.Append(itemstring)

        Dim gruppenstring As String = Nothing

        ' Group headers are not printed; groups only decide the row order.
        For i = 0 To SRCLV.Groups.Count - 1
            For c = 0 To SRCLV.Groups(i).Items.Count - 1
                gruppenstring &= "\intbl " & SRCLV.Groups(i).Items(c).SubItems(0).Text
                gruppenstring &= "\cell " & SRCLV.Groups(i).Items(c).SubItems(1).Text
                If PrintTime Then
                    gruppenstring &= "\cell " & SRCLV.Groups(i).Items(c).SubItems(2).Text
                    gruppenstring &= "\cell " & SRCLV.Groups(i).Items(c).SubItems(3).Text
                    gruppenstring &= "\cell " & SRCLV.Groups(i).Items(c).SubItems(4).Text
                End If

                gruppenstring += "\row"
            Next
        Next


        RTFCode.Append(gruppenstring)
        RTFCode.Append("\pard")
        RTFCode.Append("}")

        ' Unlike the work table, this one is always pasted, so an empty list still produces the
        ' header row.
        RTF.SelectedRtf = BTBReport.RtfForRichTextBox(RTFCode.ToString())

        RTF.SelectAll()
        RTF.Copy()
        Rpt.Paragraphs.Item(Rpt.Paragraphs.Count).Range.Paste()

    End Sub


    'Personal
    '----------
    Public Shared Sub Personal(BTBRpt As Microsoft.Office.Interop.Word.Document)
        BTBRpt.Range.InsertAfter("Personal")
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Bold = 1
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Underline = False
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Size = 10
        BTBRpt.Range.InsertParagraphAfter()
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Bold = 0
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Underline = False
        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Font.Size = 10
        ' PersZeit decides whether the from, to and total columns are printed.
        BTBReport.CreateRTFRessTable(BTBRpt, BTBReport.LV_Pers, OptionsBTB.PrintBTB.PersZeit)

        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.InlineShapes.AddHorizontalLineStandard()
    End Sub

    'Weather
    '------------
    Public Shared Sub Weather(BTBRpt As Microsoft.Office.Interop.Word.Document)
        ' A two-by-two table: after the merge below, the label spans both rows. Row 1 holds the
        ' weather flags; row 2 holds temperatures and wind.
        Dim WeatherRpt As Microsoft.Office.Interop.Word.Table = BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.Tables.Add(BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range, 2, 2)
        With WeatherRpt
            Dim BreitenSplatte1, BreitenSplatte2 As Single
            BreitenSplatte1 = 3 * 28.35
            BreitenSplatte2 = 13 * 28.35
            .Columns(1).Width = BreitenSplatte1
            .Columns(2).Width = BreitenSplatte2
            .Cell(1, 1).Range.InsertAfter("Witterung")
            .Cell(1, 1).Range.Font.Bold = 1
            .Cell(1, 1).Range.Font.Size = 10
            .Cell(1, 1).Range.Font.Underline = False
            Dim Whitterung As String = ""
            .Cell(1, 2).Range.Font.Size = 10
            .Cell(2, 2).Range.Font.Size = 10

            ' Each of the five flags prints as a ticked or empty box. With Sonne and Regen set,
            ' the text is "[x] Sonne [ ] Wind [x] Regen [ ] Schnee [ ] Frost".
            If BTBToPrint.FlagSonne = True Then
                Whitterung = "[x] Sonne"
            Else
                Whitterung = "[ ] Sonne"
            End If

            If BTBToPrint.FlagWind = True Then
                Whitterung = Whitterung & " [x] Wind"
            Else
                Whitterung = Whitterung & " [ ] Wind"
            End If

            If BTBToPrint.FlagRegen = True Then
                Whitterung = Whitterung & " [x] Regen"
            Else
                Whitterung = Whitterung & " [ ] Regen"
            End If

            If BTBToPrint.FlagSchnee = True Then
                Whitterung = Whitterung & " [x] Schnee"
            Else
                Whitterung = Whitterung & " [ ] Schnee"
            End If

            If BTBToPrint.FlagFrost = True Then
                Whitterung = Whitterung & " [x] Frost"
            Else
                Whitterung = Whitterung & " [ ] Frost"
            End If

            ' Other weather is added as a ticked entry only when text is present.
            If BTBToPrint.SonstWitt <> "" Then
                Whitterung = Whitterung & " [x] " & BTBToPrint.SonstWitt
            End If

            .Cell(1, 2).Range.InsertAfter(Whitterung)
            Dim TempT As String = ""
            ' Values are concatenated as stored, with °C units, and the wind speed is followed by
            ' its unit after a space.
            TempT = "Luft: " & BTBToPrint.Temp_min & "°C bis " & BTBToPrint.Temp_max & "°C / Bauteil: " & BTBToPrint.TempBauteil & "°C / Wind: " & BTBToPrint.WindV & " " & BTBToPrint.WindE
            .Cell(2, 2).Range.InsertAfter(TempT)

            ' The merge comes last, so the cell addresses used above still refer to the unmerged
            ' two-by-two grid.
            .Cell(1, 1).Merge(WeatherRpt.Cell(2, 1))
        End With


        BTBRpt.Paragraphs.Item(BTBRpt.Paragraphs.Count).Range.InlineShapes.AddHorizontalLineStandard()
    End Sub

End Class
