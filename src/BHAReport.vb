' Builds a PDF report for one obstruction record by driving Word through COM interop. Init stores
' the record and the demo text in shared fields, opens a Word instance with a blank document, then
' calls the section writers in a fixed order before saving as PDF and quitting Word. The body
' writers append at the end of the shared document and find their place through its last
' paragraph, so the call order in Init is the order on the page. Header and Footer fill the
' primary page header and footer of each section instead. All writers read BHAToPrint, DemoText
' and the print options in CentralDataStore, so Init must set the shared fields before any of them
' runs.
Imports Microsoft.Office.Interop.Word
Imports Word = Microsoft.Office.Interop.Word
''' <summary>
''' All members are Shared, so the class holds one report at a time: a second Init call overwrites
''' the record and document fields of the first.
''' </summary>
Public Class BHAReport
    ''' <summary>
    ''' Document being built; Init assigns it, and the section writers receive it as their Rpt
    ''' argument.
    ''' </summary>
    Public Shared BHARpt As Word.Document
    ''' <summary>
    ''' Record being printed; every section writer reads its flags, lists and texts from here
    ''' instead of taking it as a parameter.
    ''' </summary>
    Public Shared BHAToPrint As CentralDataStore.BehinderungenBasisStruktur
    ''' <summary>
    ''' Appended to headings, cell texts and the photo captions, so it appears throughout the report
    ''' whenever it is not empty.
    ''' </summary>
    Public Shared DemoText As String

    ''' <summary>
    ''' Writes one obstruction into a new document, saves it as PDF in DirPathPDF and returns the file
    ''' name without the folder, which the batch print records as the obstruction's print name.
    ''' </summary>
    Public Shared Function Init(BHA As CentralDataStore.BehinderungenBasisStruktur, DirPathPDF As String) As String
        ' Set before any section writer runs, because they read this field rather than a
        ' parameter.
        BHAToPrint = BHA
        ' Concatenating with "" turns a Nothing value into an empty string, so the later .Trim and
        ' string joins work on a real string.
        DemoText = CentralDataStore.SoftwareStatus.DemoText & ""

        ' A separate Word instance is started for each report and shut down again at the end of
        ' this function.
        Dim WordApp As New Word.Application
        BHARpt = WordApp.Documents.Add()
        ' Each section checks its own flags and print options.
        BHAReport.Header(BHARpt)
        ' The body sections append to the end of the document, so this sequence is the printed
        ' order: weather, prior work, planning, instructions, effects, resources, photos.
        BHAReport.UrsachenWitterung(BHARpt)
        BHAReport.UrsachenVorleistungen(BHARpt)
        BHAReport.UrsachenPlanung(BHARpt)
        BHAReport.UrsachenAnordnung(BHARpt)
        BHAReport.Auswirkungen(BHARpt)
        BHAReport.Ressourcen(BHARpt)
        BHAReport.Fotos(BHARpt)
        ' Footer runs last so that it walks whatever sections the document has once the body is
        ' complete.
        BHAReport.Footer(BHARpt)

        ' Nr is padded to at least four digits and Datum is written as year-month-day. For
        ' example, Nr 7 gives "BHA_0007_" followed by the date and ".pdf", and Nr 12345 keeps all
        ' five digits.
        Dim PDFName As String = "BHA_" & BHAToPrint.Nr.ToString("0000") & "_" & BHAToPrint.Datum.ToString("yyyy-MM-dd") & ".pdf"
        ' WdFormatPDF makes SaveAs2 export the document as PDF into DirPathPDF rather than saving
        ' a Word file.
        BHARpt.SaveAs2(IO.Path.Combine(DirPathPDF, PDFName), WdSaveFormat.wdFormatPDF)
        ' The document is closed before Word is quit; only the bare file name is returned, not the
        ' combined path.
        BHARpt.Close()
        WordApp.Quit()
        Return PDFName
    End Function


    ''' <summary>
    ''' Writes the photo section: a two-column table with the picture on the left and its caption on
    ''' the right, for each photo whose Print.BHA flag is set.
    ''' </summary>
    Public Shared Sub Fotos(ByVal Rpt As Word.Document)
        ' VB's And evaluates both sides; the section is written only when the record has photos
        ' and the photo print option is on.
        If BHAToPrint.FotosCount > 0 And CentralDataStore.OptionsBTB.PrintBHA.Fotos = True Then

            'Counter 
            Dim Counter As Integer = 0
            ' The first pass only counts the photos marked for printing, because the table has to
            ' be created with its final row count before any cell is filled.
            For lv = 1 To BHAToPrint.FotosCount
                If BHAToPrint.Fotos(lv).Print.BHA = True Then Counter += 1
            Next

            ' The horizontal line is added to the current last paragraph, above the heading that
            ' follows.
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.InlineShapes.AddHorizontalLineStandard()

            Rpt.Range.InsertParagraphAfter()
            'Überschrift
            Rpt.Range.InsertAfter("Fotodokumentation")
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Bold = 1
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Underline = Word.WdUnderline.wdUnderlineSingle
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Size = 14

            ' Two new paragraphs inherit the heading's bold, underlined 14 pt format, so the last
            ' one is reset to plain 10 pt before the table is placed in it.
            Rpt.Range.InsertParagraphAfter()
            Rpt.Range.InsertParagraphAfter()
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Bold = 0
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Underline = Word.WdUnderline.wdUnderlineNone
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Size = 10
            'Tabelle 
            'Add
            Dim objTable As Word.Table = Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Tables.Add(Rpt.Paragraphs(Rpt.Paragraphs.Count).Range, 2 * Counter + 1, 2)
            ' Lets the table split across pages. Unlike the other tables in this report, no
            ' borders are switched on here.
            objTable.AllowPageBreaks = True


            ' Widths are in points. 56.7 points is 20 mm, as the resource table notes, so each
            ' column is 226.8 points and the pair is 453.6, the same total as the other body
            ' tables.
            Dim ColWith1 As Single = 4 * 56.7
            Dim ColWith2 As Single = 4 * 56.7
            objTable.Columns(1).Width = ColWith2
            objTable.Columns(2).Width = ColWith1

            ' Row counts only the printed photos, so skipped photos leave no gap in the table.
            Dim Row As Integer = 0
            For i = 1 To BHAToPrint.FotosCount

                If BHAToPrint.Fotos(i).Print.BHA = True Then
                    ' The cell row 1 + Row + Row - 1 equals 2 * Row, so the first printed photo
                    ' goes to row 2, the second to row 4, and the odd rows stay empty.
                    Row += 1

                    ' When the full-size picture is not loaded yet, it is fetched by ID and kept
                    ' in the photo entry, so later reads of Image, such as its width and height
                    ' below, use it.
                    If BHAToPrint.Fotos(i).Image Is Nothing Then BHAToPrint.Fotos(i).Image = DataBaseCenter.LoadFullSizePicture(BHAToPrint.Fotos(i).ID)
                    'Bild 
                    objTable.Cell(1 + Row + Row - 1, 1).Range.InlineShapes.AddPicture(CentralOperations.SaveTempPictureFile(BHAToPrint.Fotos(i).Image, False))
                    ' The temp-file call with Nothing and True comes only after AddPicture has
                    ' already placed the picture from the returned file path.
                    CentralOperations.SaveTempPictureFile(Nothing, True)

                    ' The caption is assembled with "#" as a line marker and converted to line
                    ' breaks at the end. It always starts with the trimmed demo text and one
                    ' break, even when the demo text is empty.
                    Dim txt As String = DemoText.Trim + "#"
                    ' The photo text is followed by "##", which gives a blank line after it. Any
                    ' "#" typed into the text itself also becomes a line break later on.
                    If CentralDataStore.OptionsBTB.PrintBHA.Fotos_Txt = True And BHAToPrint.Fotos(i).Text <> "" Then txt += BHAToPrint.Fotos(i).Text & "##"
                    'Attribute 
                    If CentralDataStore.OptionsBTB.PrintBHA.Fotos_Attr = True And BHAToPrint.Fotos(i).CountAttributes > 0 Then
                        ' Attribute type 1 looks up a Vorgang by UID in the schedule and prints
                        ' its FullPath. Type 2 looks up a Bauleistung inside the Bautagesbericht
                        ' that the photo refers to and prints its Leistungstext.
                        For u = 1 To BHAToPrint.Fotos(i).CountAttributes
                            Dim NR As Integer = BHAToPrint.Fotos(i).Attributes(u).Typ
                            Dim ID As Integer = BHAToPrint.Fotos(i).Attributes(u).RefTyp
                            If NR = 1 Then
                                Dim idx As Integer = CInt("-1")
                                ' FindIndex returns -1 when no Vorgang has this UID; such an
                                ' attribute adds no text. Type values other than 1 and 2 add no
                                ' text.
                                idx = Array.FindIndex(Of CentralDataStore.BauablaufVorgangeStruktur)(CentralDataStore.Bauablauf.Vorgange, Function(f As CentralDataStore.BauablaufVorgangeStruktur) f.UID = ID)
                                If idx <> -1 Then txt += CentralDataStore.Bauablauf.Vorgange(idx).FullPath & "#"
                            ElseIf NR = 2 Then
                                Dim idx1 As Integer = CInt("-1")
                                Dim idx2 As Integer = CInt("-1")
                                ' The photo's ref_BTB must match a Bautagesbericht, otherwise an
                                ' index of -1 throws. A Bauleistung that is gone adds no text.
                                idx1 = Array.FindIndex(Of CentralDataStore.BautagesberichtStruktur)(CentralDataStore.Bautagesberichte.BTB, Function(f As CentralDataStore.BautagesberichtStruktur) f.ID = BHAToPrint.Fotos(i).ref_BTB)
                                idx2 = Array.FindIndex(Of CentralDataStore.BauleistungStruktur)(CentralDataStore.Bautagesberichte.BTB(idx1).Bauleistung, Function(f As CentralDataStore.BauleistungStruktur) f.ID = ID)
                                If idx2 <> -1 Then txt += CentralDataStore.Bautagesberichte.BTB(idx1).Bauleistung(idx2).Leistungstext & "#"
                            End If
                            ' After the last attribute one extra "#" is added, which leaves a
                            ' blank line before the properties line.
                            If u = BHAToPrint.Fotos(i).CountAttributes Then
                                txt += "#"
                            End If
                        Next
                    End If
                    'Eigenschaften 
                    If CentralDataStore.OptionsBTB.PrintBHA.Fotos_Prop = True Then txt += "Name: " & BHAToPrint.Fotos(i).FileName & " | Datei: " & BHAToPrint.Fotos(i).DateImage.ToString & " | Cam: " & BHAToPrint.Fotos(i).DateExif.ToString & " | Größe: " & BHAToPrint.Fotos(i).Image.Width.ToString & " x " & BHAToPrint.Fotos(i).Image.Height.ToString
                    ' Example: with empty demo text, text "X" and one resolved attribute "A", the
                    ' caption reads "#X##A##" before the properties. That becomes an empty line,
                    ' X, a blank line, A, a blank line, then the properties.
                    txt = txt.Replace("#", vbNewLine)
                    ' The caption goes into column 2 of the same row as its picture.
                    objTable.Cell(1 + Row + Row - 1, 2).Range.Text = txt


                End If

            Next

            ' Releases this method's reference to the table object.
            objTable = Nothing


        End If
    End Sub

    ''' <summary>
    ''' Always writes the main "Ursachen" heading, even when no cause is used. The weather block
    ''' that follows is added only when Urs_Witt_Used is set.
    ''' </summary>
    Public Shared Sub UrsachenWitterung(ByVal Rpt As Word.Document)

        ' Widths are in points: 1.5 * 56.7 = 85.05 and 6.5 * 56.7 = 368.55, which add up to 453.6.
        Dim Col1 As Single = 1.5 * 56.7 'in Worten!!
        Dim Col2 As Single = 6.5 * 56.7 'in Worten!!
        'überschrift
        Rpt.Range.InsertAfter("Ursachen" & DemoText)
        ' Rpt.Range.InsertAfter puts the text at the end of the document, so the heading format is
        ' applied to the last paragraph that now holds it.
        Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Bold = 1
        Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Underline = Word.WdUnderline.wdUnderlineSingle
        Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Size = 14
        ' The paragraphs added after a heading carry its format over, so the last one is set back
        ' to plain 10 pt before anything else goes into it.
        Rpt.Range.InsertParagraphAfter()
        Rpt.Range.InsertParagraphAfter()
        Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Bold = 0
        Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Underline = Word.WdUnderline.wdUnderlineNone
        Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Size = 10
        'Witterung 
        If BHAToPrint.Urs_Witt_Used = True Then
            'überschrift
            Rpt.Range.InsertAfter("Witterung")
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Bold = 1
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Underline = Word.WdUnderline.wdUnderlineNone
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Size = 12
            Rpt.Range.InsertParagraphAfter()
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Bold = 0
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Underline = Word.WdUnderline.wdUnderlineNone
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Size = 10
            'Tabelle 
            Dim objTable As Word.Table = Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Tables.Add(Rpt.Paragraphs(Rpt.Paragraphs.Count).Range, 1, 2)
            ' A single row: the selected weather kinds plus the free text go to cell (1,1), and
            ' the memo goes to cell (1,2).
            objTable.Range.Borders.Enable = True
            objTable.Range.Cells.Borders.Enable = True
            With objTable
                .AllowPageBreaks = True
                .Columns(1).Width = Col1
                .Columns(2).Width = Col2
                .AllowPageBreaks = True
                Dim list() As String = Split(BHAToPrint.Urs_Witt_list, ";")
                'Hitze 
                Dim hilfe() As String
                ' The trailing ";" gives a sixth, empty element, which the loop 0 To 4 never
                ' reaches. InStr matches a name anywhere inside Urs_Witt_listtxt, and a match
                ' returns a position of 1 or more.
                hilfe = Split("Hitze;Regen;Sturm;Schnee;Frost;", ";")
                For i = 0 To 4
                    If InStr(1, BHAToPrint.Urs_Witt_listtxt, hilfe(i)) > 0 Then
                        .Cell(1, 1).Range.InsertAfter(hilfe(i) & vbNewLine)
                    End If
                Next

                ' The free text Urs_Witt_txt is appended only when it is not empty.
                If BHAToPrint.Urs_Witt_txt <> "" Then
                    .Cell(1, 1).Range.InsertAfter(BHAToPrint.Urs_Witt_txt)
                End If
                ' The memo is inserted even when it is empty.
                .Cell(1, 2).Range.InsertAfter(BHAToPrint.Urs_witt_memo)


            End With
            'Tabelle 
            'Variablen 
            Dim osWitt As Single = 1.25 * 56.7


            ' Adds a new last paragraph after the weather table; the per-day table is created in
            ' it.
            Rpt.Range.InsertParagraphAfter()

            'Add
            Dim objTable1 As Word.Table = Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Tables.Add(Rpt.Paragraphs(Rpt.Paragraphs.Count).Range, BHAToPrint.AnzahlBTB + 1, 5)

            'Border
            objTable1.Range.Borders.Enable = True
            ' The per-day table has one header row plus one row for each of the record's BTB
            ' entries, with five columns.
            objTable1.Range.Cells.Borders.Enable = True


            'Date
            With objTable1
                ' Each column is 1.25 * 56.7 = 70.875 points, so the five columns add up to
                ' 354.375.
                .Columns(1).Width = osWitt
                .Columns(2).Width = osWitt
                .Columns(3).Width = osWitt
                .Columns(4).Width = osWitt
                .Columns(5).Width = osWitt
            End With
            Dim Anfang As DateTime = BHAToPrint.Anfang
            Dim Ende As DateTime = BHAToPrint.Ende
            objTable1.Cell(1, 1).Range.InsertAfter("Datum")
            objTable1.Cell(1, 2).Range.InsertAfter("Tmin")
            objTable1.Cell(1, 3).Range.InsertAfter("Tmax")
            objTable1.Cell(1, 4).Range.InsertAfter("TBTB")
            objTable1.Cell(1, 5).Range.InsertAfter("Wind")
            ' In Word's COM interface -1 is True, which makes row 1 repeat at the top of every
            ' page the table spans.
            objTable1.Rows(1).HeadingFormat = -1
            ' Comparing a DateTime with Nothing compares it with the default DateTime value. If
            ' either Anfang or Ende is unset, the day rows are created but stay empty.
            If Anfang <> Nothing And Ende <> Nothing Then

                ' The BTB entries are read from index 1 to AnzahlBTB, and entry i fills table row
                ' 1 + i.
                For i = 1 To BHAToPrint.AnzahlBTB
                    objTable1.Cell(1 + i, 1).Range.InsertAfter(BHAToPrint.BTB(i).Datum.ToShortDateString)
                    objTable1.Cell(1 + i, 2).Range.InsertAfter(CentralOperations.SetValueOrDefaultValue(BHAToPrint.BTB(i).Temp_min, "-") & " °C")
                    objTable1.Cell(1 + i, 3).Range.InsertAfter(CentralOperations.SetValueOrDefaultValue(BHAToPrint.BTB(i).Temp_max, "-") & " °C")
                    objTable1.Cell(1 + i, 4).Range.InsertAfter(CentralOperations.SetValueOrDefaultValue(BHAToPrint.BTB(i).TempBauteil, "-") & " °C")
                    ' The wind value is passed through SetValueOrDefaultValue with "-", and WindE
                    ' is appended after a space.
                    objTable1.Cell(1 + i, 5).Range.InsertAfter(CentralOperations.SetValueOrDefaultValue(BHAToPrint.BTB(i).WindV, "-") & " " & BHAToPrint.BTB(i).WindE)

                Next
            End If


            objTable1 = Nothing

        End If


    End Sub
    ''' <summary>
    ''' Written only when Urs_Vorl_Used is set. It produces a heading and a two-row table of causes,
    ''' parties responsible and a description.
    ''' </summary>
    Public Shared Sub UrsachenVorleistungen(ByVal Rpt As Word.Document)

        Dim Col1 As Single = 1.5 * 56.7 'in Worten!!
        If BHAToPrint.Urs_Vorl_Used = True Then
            'Vorleistungen 
            Rpt.Range.InsertParagraphAfter()

            ' The subheading is 12 pt bold without underline, one level below the 14 pt "Ursachen"
            ' heading.
            Rpt.Range.InsertAfter("Vorleistungen" & DemoText)
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Bold = 1
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Underline = Word.WdUnderline.wdUnderlineNone
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Size = 12
            Rpt.Range.InsertParagraphAfter()
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Bold = 0
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Underline = Word.WdUnderline.wdUnderlineNone
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Size = 10
            'Tabelle
            Dim ObTable As Word.Table = Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Tables.Add(Rpt.Paragraphs(Rpt.Paragraphs.Count).Range, 2, 3)

            'Border
            ObTable.Range.Borders.Enable = True
            ' Two rows and three columns: row 1 holds the column titles, and row 2 holds the
            ' selected entries and the memo.
            ObTable.Range.Cells.Borders.Enable = True
            'Data
            With ObTable
                .Cell(1, 1).Range.InsertAfter("Ursache")
                .Cell(1, 2).Range.InsertAfter("Verursacher")
                .Cell(1, 3).Range.InsertAfter("Beschreibung")

                ' 85.05 + 85.05 + 283.5 = 453.6 points; 283.5 is 5 * 56.7.
                .Columns(1).Width = Col1
                .Columns(2).Width = Col1
                .Columns(3).Width = 283.5
                Dim list() As String = Split(BHAToPrint.Urs_Vorl_Grund_list, ";")
                Dim list1() As String = Split(BHAToPrint.Urs_Vorl_Verus_list, ";")
                Dim hG As String

                ' The trailing ";" makes Split return four elements, the fourth being "". The loop
                ' below uses index 3 as the slot for the free text, so this list must keep its
                ' trailing separator.
                hG = "Keine Baufreiheit;Mangelhafte Vorleistung;Sonstiges;"
                Dim BCreak() As String = Split(hG, ";")


                hG = "Bauherr;Dritter;Sonstiger;"
                Dim VCreak() As String = Split(hG, ";")

                Dim ain As Integer = 0
                Dim bin As Integer = 0
                ' And binds tighter than Or, so an entry is printed when it is one of the first
                ' three and found in the list text, or when it is index 3 and the free text is not
                ' empty. Example: list text "Sonstiges" with free text "X" puts "Sonstiges", then
                ' "X", then a line break in cell (2,1).
                For i = 0 To 3
                    ' At index 3 the free text is inserted first. Printing the empty fourth
                    ' element then adds only the line break after it.
                    If i = 3 Then .Cell(2, 1).Range.InsertAfter(BHAToPrint.Urs_Vorl_Grund_txt)
                    If InStr(1, BHAToPrint.Urs_Vorl_Grund_listtxt, BCreak(i)) > 0 And i < 3 Or i = 3 And BHAToPrint.Urs_Vorl_Grund_txt <> "" Then
                        .Cell(2, 1).Range.InsertAfter(BCreak(i) & vbNewLine)
                        ain = ain + 1
                    End If
                    If i = 3 Then .Cell(2, 2).Range.InsertAfter(BHAToPrint.Urs_Vorl_Verurs_txt)
                    If InStr(1, BHAToPrint.Urs_Vorl_Verus_listtxt, VCreak(i)) > 0 And i < 3 Or i = 3 And BHAToPrint.Urs_Vorl_Verurs_txt <> "" Then
                        .Cell(2, 2).Range.InsertAfter(VCreak(i) & vbNewLine)
                        bin = bin + 1
                    End If
                Next


                ' The description memo fills cell (2,3) unconditionally.
                .Cell(2, 3).Range.InsertAfter(BHAToPrint.Urs_Vorl_memo)

                .Rows(1).HeadingFormat = -1
            End With

        End If


    End Sub
    ''' <summary>
    ''' Same layout and loop as UrsachenVorleistungen, using the Urs_Plan fields and its own names
    ''' for causes and parties.
    ''' </summary>
    Public Shared Sub UrsachenPlanung(ByVal Rpt As Word.Document)

        Dim Col1 As Single = 1.5 * 56.7 'in Worten!!
        If BHAToPrint.Urs_Plan_Used = True Then
            'Planung 
            Rpt.Range.InsertParagraphAfter()

            Rpt.Range.InsertAfter("Planung" & DemoText)
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Bold = 1
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Underline = Word.WdUnderline.wdUnderlineNone
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Size = 12
            Rpt.Range.InsertParagraphAfter()
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Bold = 0
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Underline = Word.WdUnderline.wdUnderlineNone
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Size = 10
            'Tabelle
            Dim ObTable As Word.Table = Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Tables.Add(Rpt.Paragraphs(Rpt.Paragraphs.Count).Range, 2, 3)

            'Border
            ObTable.Range.Borders.Enable = True
            ObTable.Range.Cells.Borders.Enable = True
            'Data
            With ObTable
                .Cell(1, 1).Range.InsertAfter("Ursache")
                .Cell(1, 2).Range.InsertAfter("Verursacher")
                .Cell(1, 3).Range.InsertAfter("Beschreibung")

                .Columns(1).Width = Col1
                .Columns(2).Width = Col1
                .Columns(3).Width = 283.5
                Dim list() As String = Split(BHAToPrint.Urs_Plan_Grund_list, ";")
                Dim list1() As String = Split(BHAToPrint.Urs_Plan_Verus_list, ";")
                Dim hG As String

                ' Three cause names plus the empty fourth element from the trailing ";", which
                ' serves as the free-text slot at index 3.
                hG = "Fehlerhafte/ unvollständige Planung;Fehlerhafte/ verspätete Planung;Keine Freigabe/ Prüfung;"
                Dim BCreak() As String = Split(hG, ";")


                hG = "Bauherr;Planer;Sonstiger;"
                Dim VCreak() As String = Split(hG, ";")

                Dim ain As Integer = 0
                Dim bin As Integer = 0
                ' Same precedence as in the prior-work section: the named entries at indices 0 to
                ' 2 are matched by InStr, and index 3 prints the free text when it is not empty.
                For i = 0 To 3
                    If i = 3 Then .Cell(2, 1).Range.InsertAfter(BHAToPrint.Urs_Plan_Grund_txt)
                    If InStr(1, BHAToPrint.Urs_Plan_Grund_listtxt, BCreak(i)) > 0 And i < 3 Or i = 3 And BHAToPrint.Urs_Plan_Grund_txt <> "" Then
                        .Cell(2, 1).Range.InsertAfter(BCreak(i) & vbNewLine)
                        ain = ain + 1
                    End If
                    If i = 3 Then .Cell(2, 2).Range.InsertAfter(BHAToPrint.Urs_Plan_Verurs_txt)
                    If InStr(1, BHAToPrint.Urs_Plan_Verus_listtxt, VCreak(i)) > 0 And i < 3 Or i = 3 And BHAToPrint.Urs_Plan_Verurs_txt <> "" Then
                        .Cell(2, 2).Range.InsertAfter(VCreak(i) & vbNewLine)
                        bin = bin + 1
                    End If
                Next
                .Cell(2, 3).Range.InsertAfter(BHAToPrint.Urs_Plan_memo)

                .Rows(1).HeadingFormat = -1
            End With

        End If


    End Sub

    ''' <summary>
    ''' Written only when Urs_Anord_Used is set. The table has four columns: cause, party
    ''' responsible, kind of instruction, and description.
    ''' </summary>
    Public Shared Sub UrsachenAnordnung(ByVal Rpt As Word.Document)

        Dim Col1 As Single = 1.5 * 56.7 'in Worten!!
        If BHAToPrint.Urs_Anord_Used = True Then
            'Anordnung 
            Rpt.Range.InsertParagraphAfter()

            Rpt.Range.InsertAfter("Anordnung" & DemoText)
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Bold = 1
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Underline = Word.WdUnderline.wdUnderlineNone
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Size = 12
            Rpt.Range.InsertParagraphAfter()

            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Bold = 0
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Underline = Word.WdUnderline.wdUnderlineNone
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Size = 10
            'Tabelle
            Dim ObTable As Word.Table = Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Tables.Add(Rpt.Paragraphs(Rpt.Paragraphs.Count).Range, 2, 4)

            'Border
            ObTable.Range.Borders.Enable = True
            ' Two rows and four columns; the header of column 3 is left empty, and that column
            ' lists the kinds of instruction in row 2.
            ObTable.Range.Cells.Borders.Enable = True
            'Data
            With ObTable
                .Cell(1, 1).Range.InsertAfter("Ursache")
                .Cell(1, 2).Range.InsertAfter("Verursacher")
                .Cell(1, 3).Range.InsertAfter("")
                .Cell(1, 4).Range.InsertAfter("Beschreibung")
                .Columns(1).Width = Col1
                .Columns(2).Width = Col1
                .Columns(3).Width = Col1
                ' Three columns of 85.05 plus 198.45 (3.5 * 56.7) give 453.6 points, the same as
                ' the other tables.
                .Columns(4).Width = 198.45
                Dim list() As String = Split(BHAToPrint.Urs_Anord_Grund_listtxt, ";")
                Dim list1() As String = Split(BHAToPrint.Urs_Anord_Verus_listtxt, ";")
                Dim Art() As String = Split(BHAToPrint.Urs_Anord_Art_listtxt, ";")

                'Kennzeichnung
                Dim hG As String

                ' Five cause names plus the trailing empty element, so index 5 is the free-text
                ' slot for the loop 0 To 5.
                hG = "Geänderte Leistungen;Zusätzliche Leistungen;Geänderte Pläne;Geänderte Mengen;Beschleunigung;"
                Dim BCreak() As String = Split(hG, ";")


                hG = "Bauherr;Bauüberwachung;Planer;Sonstiger;"
                Dim VCreak() As String = Split(hG, ";")
                'Art 
                hG = "Telefonat;Mündlich;Schriftlich;"
                Dim ACreak() As String = Split(hG, ";")
                Dim ain As Integer = 0
                Dim bin As Integer = 0
                Dim cin As Integer = 0
                ' Index 5 gets Urs_Anord_Grund_txt followed by a line break, but only when that
                ' text is not empty.
                For i = 0 To 5
                    If i = 5 Then .Cell(2, 1).Range.InsertAfter(BHAToPrint.Urs_Anord_Grund_txt)
                    If InStr(1, BHAToPrint.Urs_Anord_Grund_listtxt, BCreak(i)) > 0 And i < 5 Or i = 5 And BHAToPrint.Urs_Anord_Grund_txt <> "" Then
                        .Cell(2, 1).Range.InsertAfter(BCreak(i) & vbNewLine)
                        ain = ain + 1
                    End If


                Next
                ' VCreak has four names plus "", so index 4 is the free-text slot for
                ' Urs_Anord_Verurs_txt.
                For i = 0 To 4
                    If i = 4 Then .Cell(2, 2).Range.InsertAfter(BHAToPrint.Urs_Anord_Verurs_txt)
                    If InStr(1, BHAToPrint.Urs_Anord_Verus_listtxt, VCreak(i)) > 0 And i < 4 Or i = 4 And BHAToPrint.Urs_Anord_Verurs_txt <> "" Then
                        .Cell(2, 2).Range.InsertAfter(VCreak(i) & vbNewLine)
                        bin = bin + 1
                    End If

                Next

                .Cell(2, 4).Range.InsertAfter(BHAToPrint.Urs_Anord_memo)
                ' The kinds of instruction have no free-text slot, so only indices 0 to 2 are
                ' checked and the empty element at index 3 is never used.
                For i = 0 To 2
                    If InStr(1, BHAToPrint.Urs_Anord_Art_listtxt, ACreak(i)) > 0 Then

                        .Cell(2, 3).Range.InsertAfter(ACreak(i) & vbNewLine)

                    End If

                Next


                .Rows(1).HeadingFormat = -1
            End With

        End If


    End Sub

    ''' <summary>
    ''' Written only when Ausw_Used is set: a horizontal line, a 14 pt heading, and a two-row table
    ''' of effects and a description.
    ''' </summary>
    Public Shared Sub Auswirkungen(ByVal Rpt As Word.Document)

        Dim Col1 As Single = 1.5 * 56.7 'in Worten!!
        Dim Col2 As Single = 6.5 * 56.7 'in Worten!!
        If BHAToPrint.Ausw_Used = True Then
            'vor linie 
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.InlineShapes.AddHorizontalLineStandard()
            'überschrift
            Rpt.Range.InsertAfter("Auswirkungen" & DemoText)
            ' The "Auswirkungen" heading gets the same 14 pt bold underlined format as "Ursachen".
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Bold = 1
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Underline = Word.WdUnderline.wdUnderlineSingle
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Size = 14
            Rpt.Range.InsertParagraphAfter()
            Rpt.Range.InsertParagraphAfter()
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Bold = 0
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Underline = Word.WdUnderline.wdUnderlineNone
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Size = 10
            'Tabelle
            Dim ObTable As Word.Table = Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Tables.Add(Rpt.Paragraphs(Rpt.Paragraphs.Count).Range, 2, 2)

            'Border
            ObTable.Range.Borders.Enable = True
            ObTable.Range.Cells.Borders.Enable = True
            'Data
            With ObTable
                .Cell(1, 1).Range.InsertAfter("Auswirkung")
                .Cell(1, 2).Range.InsertAfter("Beschreibung")


                .Columns(1).Width = Col1
                .Columns(2).Width = Col2
                Dim hG As String
                ' Seven effect names plus the trailing empty element, which gives index 7 as the
                ' free-text slot.
                hG = "Stillstand;Unproduktive Ausführung;Zusätzliches Personal/ Geräte;Zusätzliches Material;Umstellungen der Leistungen;Zusätzliche Leistungen;Einstellen der Leistungen;"
                Dim BCreak() As String = Split(hG, ";")


                ' Indices 0 to 6 print the matched names, and index 7 prints Ausw_txt with a
                ' trailing break when it is not empty.
                For i = 0 To 7
                    If i = 7 Then .Cell(2, 1).Range.InsertAfter(BHAToPrint.Ausw_txt)
                    If InStr(1, BHAToPrint.Ausw_listtxt, BCreak(i)) > 0 And i < 7 Or i = 7 And BHAToPrint.Ausw_txt <> "" Then
                        .Cell(2, 1).Range.InsertAfter(BCreak(i) & vbNewLine)

                    End If


                Next


                .Cell(2, 2).Range.InsertAfter(BHAToPrint.Ausw_memo)
                .Rows(1).HeadingFormat = -1
            End With


        End If


    End Sub

    ''' <summary>
    ''' Runs in two passes over the BTB entries. The first pass queries personnel, equipment and
    ''' work items only to count rows; the second queries them again to fill the table created with
    ''' that count.
    ''' </summary>
    Public Shared Sub Ressourcen(ByVal Rpt As Word.Document)
        Dim Pers() As CentralDataStore.PersonalStruktur
        Dim Ger() As CentralDataStore.GerateStruktur
        Dim Counter As Integer = 0

        'Counter 
        For i = 1 To BHAToPrint.AnzahlBTB
            ' Cleared for each day so that an option switched off leaves no array from an earlier
            ' day.
            Pers = Nothing
            Ger = Nothing
            If CentralDataStore.OptionsBTB.PrintBHA.Personal = True Then
                Pers = DataBaseCenter.GetPersToPrint(BHAToPrint.BTB(i), CentralDataStore.OptionsBTB.PrintBHA.PersFirma, CentralDataStore.OptionsBTB.PrintBHA.PersKat, CentralDataStore.OptionsBTB.PrintBHA.PersName, CentralDataStore.OptionsBTB.PrintBHA.PersZeit)
                ' Entry 0 of the returned array is not printed, so each day contributes Length - 1
                ' rows. The second argument is VariantType.Empty, whose numeric value is 0.
                Counter += CentralOperations.GetMaxValue(Pers.Length - 1, Microsoft.VisualBasic.VariantType.Empty)
            End If
            If CentralDataStore.OptionsBTB.PrintBHA.Gerate = True Then
                Ger = DataBaseCenter.GetGerToPrint(BHAToPrint.BTB(i), CentralDataStore.OptionsBTB.PrintBHA.GerFirma, CentralDataStore.OptionsBTB.PrintBHA.GerKat, CentralDataStore.OptionsBTB.PrintBHA.GerTyp, CentralDataStore.OptionsBTB.PrintBHA.GerZeit)
                Counter += CentralOperations.GetMaxValue(Ger.Length - 1, Microsoft.VisualBasic.VariantType.Empty)
            End If
            If CentralDataStore.OptionsBTB.PrintBHA.Leistungen = True Then
                ' Each work item of the day takes one row when work items are being printed.
                Counter += BHAToPrint.BTB(i).BauleistungCount
            End If
        Next

        ' When the count is zero, no line, heading or table is written at all.
        If Counter > 0 Then
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.InlineShapes.AddHorizontalLineStandard()

            ' One 56.7-point unit is 20 mm. The eight columns add up to 1 + 0.5 + 0.5 + 3 + 4 *
            ' 0.75 = 8 units, or 453.6 points.
            Dim a1 As Single = 1 * 56.7 '20 mm
            Dim a2 As Single = 0.5 * 56.7 '10 mm
            Dim a3 As Single = 3 * 56.7 '6 cm 
            Dim a4 As Single = 0.75 * 56.7 '15 mm
            'Überschrift
            Rpt.Range.InsertAfter("Betroffene Ressourcen & Leistungen" & DemoText)
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Bold = 1
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Underline = Word.WdUnderline.wdUnderlineSingle
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Size = 14

            Rpt.Range.InsertParagraphAfter()
            Rpt.Range.InsertParagraphAfter()
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Bold = 0
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Underline = Word.WdUnderline.wdUnderlineNone
            Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Font.Size = 10
            'Tabelle 
            'Add
            Dim objTable As Word.Table = Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Tables.Add(Rpt.Paragraphs(Rpt.Paragraphs.Count).Range, Counter + 1, 8)

            'Border
            objTable.Range.Borders.Enable = True
            ' Counter + 1 rows and eight columns. Example: day 1 with personnel length 3,
            ' equipment length 1 and one work item, and day 2 with nothing, gives Counter 3 and
            ' four rows, filled in rows 2 and 3 with personnel and row 4 with the work item.
            objTable.Range.Cells.Borders.Enable = True

            'Data
            With objTable
                .Cell(1, 1).Range.InsertAfter("Datum")
                .Cell(1, 2).Range.InsertAfter("Typ")
                .Cell(1, 3).Range.InsertAfter("Anz.")
                .Cell(1, 4).Range.InsertAfter("Bezeichnung")
                .Cell(1, 5).Range.InsertAfter("von")
                .Cell(1, 6).Range.InsertAfter("bis")
                .Cell(1, 7).Range.InsertAfter("Dauer")
                .Cell(1, 8).Range.InsertAfter("Gesamt")
                .Columns(1).Width = a1
                .Columns(2).Width = a2
                .Columns(3).Width = a2
                .Columns(4).Width = a3
                .Columns(5).Width = a4
                .Columns(6).Width = a4
                .Columns(7).Width = a4
                .Columns(8).Width = a4
            End With

            ' Wert is the running data row across all days and kinds; each record is written to
            ' table row 1 + Wert, so data starts at row 2.
            Dim Wert As Integer = 1
            For j = 1 To BHAToPrint.AnzahlBTB
                If CentralDataStore.OptionsBTB.PrintBHA.Personal = True Then
                    ' The query is repeated with the same arguments; its length has to match the
                    ' first pass, or the rows no longer fit the table.
                    Pers = DataBaseCenter.GetPersToPrint(BHAToPrint.BTB(j), CentralDataStore.OptionsBTB.PrintBHA.PersFirma, CentralDataStore.OptionsBTB.PrintBHA.PersKat, CentralDataStore.OptionsBTB.PrintBHA.PersName, CentralDataStore.OptionsBTB.PrintBHA.PersZeit)
                    ' The loop starts at 1, skipping entry 0 just as the count did.
                    For i = 1 To Pers.Length - 1
                        'DATA 
                        'DD,MM,YY
                        objTable.Cell(1 + Wert, 1).Range.InsertAfter(BHAToPrint.BTB(j).Datum.ToShortDateString)
                        objTable.Cell(1 + Wert, 2).Range.InsertAfter("AK")

                        objTable.Cell(1 + Wert, 3).Range.InsertAfter(Pers(i).Count)
                        Dim Creak As String
                        Creak = ""
                        If CentralDataStore.OptionsBTB.PrintBHA.PersFirma = True Then Creak = Pers(i).kat
                        ' The description is built from the selected parts joined by " - ", with
                        ' no separator before the first non-empty part. Example: PersFirma off,
                        ' PersKat and PersName on gives "bez - pers_name".
                        If CentralDataStore.OptionsBTB.PrintBHA.PersKat = True And Creak <> "" Then Creak += " - " & Pers(i).bez Else If CentralDataStore.OptionsBTB.PrintBHA.PersKat = True Then Creak = Pers(i).bez
                        If CentralDataStore.OptionsBTB.PrintBHA.PersName = True And Creak <> "" Then Creak += " - " & Pers(i).pers_name Else If CentralDataStore.OptionsBTB.PrintBHA.PersName = True Then Creak = Pers(i).pers_name
                        objTable.Cell(1 + Wert, 4).Range.InsertAfter(Creak & DemoText)
                        ' Only the first five characters are kept, for example "07:30:00" becomes
                        ' "07:30"; Substring throws if the string is shorter than five characters.
                        objTable.Cell(1 + Wert, 5).Range.InsertAfter(Pers(i).ZeitVon.Substring(0, 5))
                        objTable.Cell(1 + Wert, 6).Range.InsertAfter(Pers(i).ZeitBis.Substring(0, 5))
                        objTable.Cell(1 + Wert, 7).Range.InsertAfter(Pers(i).ZeitDauer)
                        objTable.Cell(1 + Wert, 8).Range.InsertAfter(Pers(i).ZeitDauerTTL)

                        Wert += 1
                    Next
                End If
                If CentralDataStore.OptionsBTB.PrintBHA.Gerate = True Then
                    Ger = DataBaseCenter.GetGerToPrint(BHAToPrint.BTB(j), CentralDataStore.OptionsBTB.PrintBHA.GerFirma, CentralDataStore.OptionsBTB.PrintBHA.GerKat, CentralDataStore.OptionsBTB.PrintBHA.GerTyp, CentralDataStore.OptionsBTB.PrintBHA.GerZeit)
                    For i = 1 To Ger.Length - 1
                        'DATA 
                        'DD,MM,YY
                        objTable.Cell(1 + Wert, 1).Range.InsertAfter(BHAToPrint.BTB(j).Datum.ToShortDateString)
                        ' Equipment rows are marked "G", personnel rows "AK", and work-item rows
                        ' "L".
                        objTable.Cell(1 + Wert, 2).Range.InsertAfter("G")
                        objTable.Cell(1 + Wert, 3).Range.InsertAfter(Ger(i).Count)
                        Dim Creak As String
                        Creak = ""
                        If CentralDataStore.OptionsBTB.PrintBHA.GerFirma = True Then Creak = Ger(i).kat
                        If CentralDataStore.OptionsBTB.PrintBHA.GerKat = True And Creak <> "" Then Creak += " - " & Ger(i).art Else If CentralDataStore.OptionsBTB.PrintBHA.GerKat = True Then Creak = Ger(i).art
                        ' Same joining rule as for personnel, using the kat, art and typ fields.
                        If CentralDataStore.OptionsBTB.PrintBHA.GerTyp = True And Creak <> "" Then Creak += " - " & Ger(i).typ Else If CentralDataStore.OptionsBTB.PrintBHA.GerTyp = True Then Creak = Ger(i).typ
                        objTable.Cell(1 + Wert, 4).Range.InsertAfter(Creak & DemoText)
                        objTable.Cell(1 + Wert, 5).Range.InsertAfter(Ger(i).ZeitVon.Substring(0, 5))
                        objTable.Cell(1 + Wert, 6).Range.InsertAfter(Ger(i).ZeitBis.Substring(0, 5))
                        objTable.Cell(1 + Wert, 7).Range.InsertAfter(Ger(i).ZeitDauer)
                        objTable.Cell(1 + Wert, 8).Range.InsertAfter(Ger(i).ZeitDauerTTL)

                        Wert += 1
                    Next
                End If
                'LEISTUNG
                If CentralDataStore.OptionsBTB.PrintBHA.Leistungen = True Then
                    ' Work items are read from index 1 to BauleistungCount for each day.
                    For i = 1 To BHAToPrint.BTB(j).BauleistungCount
                        'DATA 
                        'DD,MM,YY
                        objTable.Cell(1 + Wert, 1).Range.InsertAfter(BHAToPrint.BTB(j).Datum.ToShortDateString)
                        Dim creak As String = ""
                        ' The first flag that is set wins, in the order Vertrag, Nachtrag, Regie.
                        ' With none set the label is empty and the cell starts with ": ".
                        If BHAToPrint.BTB(j).Bauleistung(i).Vertrag = True Then
                            creak = "Vertrag"
                        ElseIf BHAToPrint.BTB(j).Bauleistung(i).Nachtrag = True Then
                            creak = "Außervertragliche Leistung"
                        ElseIf BHAToPrint.BTB(j).Bauleistung(i).Regie = True Then
                            creak = "Regie"
                        End If


                        ' Work-item rows fill only the date, type and description columns; count
                        ' and time columns stay empty.
                        objTable.Cell(1 + Wert, 2).Range.InsertAfter("L")
                        objTable.Cell(1 + Wert, 4).Range.InsertAfter(creak & ": " & BHAToPrint.BTB(j).Bauleistung(i).Leistungstext & DemoText)

                        Wert += 1
                    Next
                End If
            Next

            ' Sets row 1 to repeat on each page only after every row has been filled.
            objTable.Rows(1).HeadingFormat = -1
            objTable = Nothing


        End If


    End Sub

    ''' <summary>
    ''' For each section the primary footer gets, from top to bottom, a horizontal line, a small
    ''' centered notice, and a right-aligned page number.
    ''' </summary>
    Public Shared Sub Footer(ByVal Rpt As Word.Document)

        'ProjektName
        'PageCounter
        For Each section As Section In Rpt.Sections
            Dim footerRange As Word.Range = section.Footers(WdHeaderFooterIndex.wdHeaderFooterPrimary).Range
            ' Adds a PAGE field, which Word updates to show the current page number.
            footerRange.Fields.Add(footerRange, WdFieldType.wdFieldPage)
            footerRange.Paragraphs(1).Alignment = WdParagraphAlignment.wdAlignParagraphRight
            ' The new paragraph goes in before the page number, so Paragraphs(1) refers to it from
            ' here on.
            footerRange.InsertParagraphBefore()

            footerRange.Paragraphs(1).Range.Font.Size = 6
            ' Replacing the paragraph's whole range also replaces its mark; the vbNewLine at the
            ' end keeps the notice as its own paragraph above the page number.
            footerRange.Paragraphs(1).Range.Text = "Qualevo (C) Musterfirma" & vbNewLine

            footerRange.Paragraphs(1).Alignment = WdParagraphAlignment.wdAlignParagraphCenter
            ' A further empty paragraph is added on top to hold the horizontal line.
            footerRange.InsertParagraphBefore()
            Dim objTable As Word.Range = footerRange.Paragraphs(1).Range
            objTable.InlineShapes.AddHorizontalLineStandard()

        Next section

    End Sub

    ''' <summary>
    ''' Fills the primary header of each section: an optional logo, the report type in large bold, a
    ''' project table, a record table, and a closing line.
    ''' </summary>
    Public Shared Sub Header(ByVal Rpt As Word.Document)

        For Each section As Word.Section In Rpt.Sections
            Dim headerRange As Word.Range = section.Headers(WdHeaderFooterIndex.wdHeaderFooterPrimary).Range
            Dim il As Word.InlineShapes = headerRange.Paragraphs(1).Range.InlineShapes
            Dim p As Word.Paragraph
            ' Without a project logo, paragraph 1 stays empty but is still right-aligned.
            If CentralDataStore.ProjectData.Logo IsNot Nothing Then
                il.AddPicture(CentralOperations.SaveTempPictureFile(CentralDataStore.ProjectData.Logo, False))
                CentralOperations.SaveTempPictureFile(Nothing, True)
            End If
            headerRange.Paragraphs(1).Alignment = WdParagraphAlignment.wdAlignParagraphRight
            headerRange.InsertParagraphAfter()
            'Text 
            headerRange.Paragraphs(2).Range.Text = BHAToPrint.Typ & DemoText
            ' Paragraph 2 holds the record's Typ plus the demo text, formatted as 22 pt bold and
            ' left-aligned.
            headerRange.Paragraphs(2).Range.Font.Bold = 1
            headerRange.Paragraphs(2).Range.Font.Size = 22
            headerRange.Paragraphs(2).Alignment = WdParagraphAlignment.wdAlignParagraphLeft
            headerRange.InsertParagraphAfter()

            'Tabelle 
            p = headerRange.Paragraphs(headerRange.Paragraphs.Count)
            ' The new last paragraph inherits the 22 pt bold, so it is reset to 10 pt before the
            ' table is created in it.
            p.Range.Font.Bold = 0
            p.Range.Font.Size = 10
            ' Three rows of label and value: project name, client (AG) and contractor (AN).
            Dim objTable As Word.Table = headerRange.Tables.Add(p.Range, 3, 2)
            Dim Col1 As Single = 1.5 * 56.7 'in Worten!!
            Dim Col2 As Single = 6.5 * 56.7 'in Worten!!
            objTable.Columns(1).Width = Col1
            objTable.Columns(2).Width = Col2
            objTable.Cell(1, 1).Range.InsertAfter("Projektname:")
            objTable.Cell(1, 2).Range.InsertAfter(CentralDataStore.ProjectData.ProjectName)
            objTable.Cell(2, 1).Range.InsertAfter("Auftraggeber:")
            objTable.Cell(2, 2).Range.InsertAfter(CentralDataStore.ProjectData.AG)
            objTable.Cell(3, 1).Range.InsertAfter("Auftragnehmer:")
            objTable.Cell(3, 2).Range.InsertAfter(CentralDataStore.ProjectData.AN)
            headerRange.InsertParagraphAfter()
            p = headerRange.Paragraphs(headerRange.Paragraphs.Count)
            ' Two rows of three label/value pairs: date and running number, start and end, editor
            ' and short name.
            objTable = headerRange.Tables.Add(p.Range, 2, 6)
            ' Widths in 56.7-point units are 0.9, 1, 1, 1, 1.35 and 3, which add up to 8.25 units,
            ' slightly wider than the 8-unit body tables.
            Col1 = 0.9 * 56.7 'in Worten!!
            Col2 = 1 * 56.7 'in Worten!!
            objTable.Columns(1).Width = Col1
            objTable.Columns(2).Width = Col2
            objTable.Cell(1, 1).Range.InsertAfter("Datum:")
            objTable.Cell(1, 2).Range.InsertAfter(BHAToPrint.Datum.ToShortDateString)

            objTable.Cell(2, 1).Range.InsertAfter("Lfd. Nr.:")
            objTable.Cell(2, 2).Range.InsertAfter(BHAToPrint.LfdNr)

            Col1 = 1 * 56.7 'in Worten!!
            Col2 = 1 * 56.7 'in Worten!!
            objTable.Columns(3).Width = Col1
            objTable.Columns(4).Width = Col2
            objTable.Cell(1, 3).Range.InsertAfter("Beginn:")
            ' Anfang and Ende are printed with DateTime.ToString, which includes the time, unlike
            ' the short date used for Datum.
            objTable.Cell(1, 4).Range.InsertAfter(BHAToPrint.Anfang.ToString)
            objTable.Cell(2, 3).Range.InsertAfter("Ende:")
            objTable.Cell(2, 4).Range.InsertAfter(BHAToPrint.Ende.ToString)

            Col1 = 1.35 * 56.7 'in Worten!!
            Col2 = 3 * 56.7 'in Worten!!
            objTable.Columns(5).Width = Col1
            objTable.Columns(6).Width = Col2
            objTable.Cell(1, 5).Range.InsertAfter("Bearbeiter:")
            objTable.Cell(1, 6).Range.InsertAfter(BHAToPrint.Bearbeiter)
            objTable.Cell(2, 5).Range.InsertAfter("Bezeichnung:")
            objTable.Cell(2, 6).Range.InsertAfter(BHAToPrint.BezKurz)

            headerRange.InsertParagraphAfter()
            ' The closing line is added to the last header paragraph, below the record table.
            headerRange.Paragraphs(headerRange.Paragraphs.Count).Range.InlineShapes.AddHorizontalLineStandard()
        Next section
    End Sub
End Class
