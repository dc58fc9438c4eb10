Imports Microsoft.Office.Interop
Imports System.Text
Public Class DruckenBTB
    Public Shared BTBRpt As Word.Document
    Public Shared BTBToPrint As CentralDataStore.BautagesberichtStruktur
    Public Shared DemoText As String
    Public Shared LV_Pers As ListView
    Public Shared LV_Ger As ListView
    Public Shared LV_Lst As ListView
End Class

Public Class CentralDataOperations
    ''' <summary>
    ''' Increments the count first, so the new entry lands at index AnzahlBTB and the loop below
    ''' numbers indices 1 to AnzahlBTB. Index 0 gets no Nr here.
    ''' </summary>
    Public Shared Sub AddNewBTB(ByVal Datum As DateTime)
        CentralDataStore.Bautagesberichte.AnzahlBTB += 1
        ' MaxUID is seeded from the highest existing ID only while it is still 0. For example, if
        ' the existing IDs go up to 7, MaxUID becomes 7 and the new entry gets ID 8. After that,
        ' each call simply counts up.
        If CentralDataStore.Bautagesberichte.MaxUID = 0 And CentralDataStore.Bautagesberichte.AnzahlBTB > 0 Then
            CentralDataStore.Bautagesberichte.MaxUID = CentralDataStore.Bautagesberichte.BTB.Max(Function(f) f.ID)
        End If
        CentralDataStore.Bautagesberichte.MaxUID += 1
        ' Grows the array so its upper bound equals the new count, keeping the existing entries.
        ReDim Preserve CentralDataStore.Bautagesberichte.BTB(CentralDataStore.Bautagesberichte.AnzahlBTB)
        CentralDataStore.Bautagesberichte.BTB(CentralDataStore.Bautagesberichte.AnzahlBTB).Datum = Datum
        CentralDataStore.Bautagesberichte.BTB(CentralDataStore.Bautagesberichte.AnzahlBTB).ID = CentralDataStore.Bautagesberichte.MaxUID
        ' Sorting by date can move the new entry anywhere in the array, so Nr is reassigned for
        ' every entry afterwards.
        CentralDataStore.Bautagesberichte.BTB = CentralDataStore.Bautagesberichte.BTB.OrderBy(Function(f) f.Datum).ToArray
        For x = 1 To CentralDataStore.Bautagesberichte.AnzahlBTB
            CentralDataStore.Bautagesberichte.BTB(x).Nr = x
        Next
    End Sub

    Public Shared Sub DeleteBTB(ByVal Datum As DateTime)
        ' All entries with this date are removed, and the count follows the remaining entries.
        CentralDataStore.Bautagesberichte.BTB = CentralDataStore.Bautagesberichte.BTB.Where(Function(f) f.Datum <> Datum).ToArray
        ' The count follows the same rule as in AddNewBTB: it is one less than the array length.
        ' So with 4 elements left, AnzahlBTB is 3.
        CentralDataStore.Bautagesberichte.AnzahlBTB = CentralDataStore.Bautagesberichte.BTB.Length - 1
        ' Re-sorts the array and renumbers from 1, so Nr stays consecutive after entries are
        ' removed.
        CentralDataStore.Bautagesberichte.BTB = CentralDataStore.Bautagesberichte.BTB.OrderBy(Function(f) f.Datum).ToArray
        For x = 1 To CentralDataStore.Bautagesberichte.AnzahlBTB
            CentralDataStore.Bautagesberichte.BTB(x).Nr = x
        Next
    End Sub

End Class

Public Class RemarksReport
    Public Shared Rpt As Word.Document
    Public Shared DemoText As String
    Public Shared TableDGV As DataGridView

    ''' <summary>
    ''' Prints the entries as the grid shows them: saves the list as PDF beside the project file, says
    ''' where and returns its path.
    ''' </summary>
    Public Shared Function Init(dgv As DataGridView) As String
        TableDGV = dgv
        ' Appending an empty string turns a Nothing DemoText into a string, so the title line in
        ' Header can be joined safely.
        DemoText = CentralDataStore.SoftwareStatus.DemoText & ""

        Dim WordApp As New Word.Application
        Rpt = WordApp.Documents.Add()
        RemarksReport.Header(Rpt)
        RemarksReport.Tabelle(Rpt)
        RemarksReport.Footer(Rpt)

        ' The document is closed and Word quits only after the file has been written, because
        ' saving needs the open document.
        Dim PDFPath As String = CentralOperations.SaveTempReportFile(Rpt, IO.Path.DirectorySeparatorChar & "Eintraege.pdf")
        Rpt.Close()
        WordApp.Quit()
        MessageBox.Show("Bericht wurde unter" & vbNewLine & vbNewLine & PDFPath & vbNewLine & vbNewLine & "gespeichert!", "Bericht gespeichert.", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Return PDFPath
    End Function

    Public Shared Sub Tabelle(ByVal Rpt As Word.Document)
        Dim sb As New StringBuilder
        Dim rtb As New RichTextBox

        ' Builds a one-row-per-grid-row RTF table. The \cellx values are right cell edges in
        ' twips, so the column widths are 800, 400, 1000, 1000, 2000 and 4300.
        sb.Append("{\rtf1")                                                             'Vor der Tabelle
        sb.Append("\trowd")

        sb.Append("\clbrdrt\brdrw15\brdrs\clbrdrl\brdrw15\brdrs\clbrdrb\brdrw15\brdrs\clbrdrr\brdrw15\brdrs")
        sb.Append("\cellx800")  'Lfd Nr.                            'BTB-Rahmen
        sb.Append("\clbrdrt\brdrw15\brdrs\clbrdrl\brdrw15\brdrs\clbrdrb\brdrw15\brdrs\clbrdrr\brdrw15\brdrs")
        sb.Append("\cellx1200")  'Kalenderwoche
        sb.Append("\clbrdrt\brdrw15\brdrs\clbrdrl\brdrw15\brdrs\clbrdrb\brdrw15\brdrs\clbrdrr\brdrw15\brdrs")
        sb.Append("\cellx2200")  'Datum
        sb.Append("\clbrdrt\brdrw15\brdrs\clbrdrl\brdrw15\brdrs\clbrdrb\brdrw15\brdrs\clbrdrr\brdrw15\brdrs")
        sb.Append("\cellx3200")  'Typ
        sb.Append("\clbrdrt\brdrw15\brdrs\clbrdrl\brdrw15\brdrs\clbrdrb\brdrw15\brdrs\clbrdrr\brdrw15\brdrs")
        sb.Append("\cellx5200")  'Kategorie
        sb.Append("\clbrdrt\brdrw15\brdrs\clbrdrl\brdrw15\brdrs\clbrdrb\brdrw15\brdrs\clbrdrr\brdrw15\brdrs")
        sb.Append("\cellx9500")  'Eintrag

        Dim KopfInhalt As String = Nothing
        KopfInhalt = "\intbl BTB-Nr."
        KopfInhalt = KopfInhalt & "\cell KW"
        KopfInhalt = KopfInhalt & "\cell Datum"
        KopfInhalt = KopfInhalt & "\cell Typ"
        KopfInhalt = KopfInhalt & "\cell Kategorie"
        KopfInhalt = KopfInhalt & "\cell Eintrag"
        KopfInhalt = KopfInhalt & "\cell\row"
        sb.Append(KopfInhalt)                                                           'Gemeinsamer Kopf

        Dim Zeilen As String = Nothing
        ' Each grid row must have values in cells 0 to 5, because ToString is called on every one
        ' of them. Cell text is escaped so that backslashes and braces cannot break the RTF.
        For x = 0 To TableDGV.Rows.Count - 1
            Zeilen = Zeilen & "\intbl " & RtfText(TableDGV.Rows(x).Cells(0).Value.ToString)
            Zeilen = Zeilen & "\cell " & RtfText(TableDGV.Rows(x).Cells(1).Value.ToString)
            Zeilen = Zeilen & "\cell " & RtfText(TableDGV.Rows(x).Cells(2).Value.ToString)
            Zeilen = Zeilen & "\cell " & RtfText(TableDGV.Rows(x).Cells(3).Value.ToString)
            Zeilen = Zeilen & "\cell " & RtfText(TableDGV.Rows(x).Cells(4).Value.ToString)
            Zeilen = Zeilen & "\cell " & RtfText(TableDGV.Rows(x).Cells(5).Value.ToString)
            Zeilen = Zeilen & "\cell\row"
        Next
        sb.Append(Zeilen)                                                               'Dynamische Zeilen
        sb.Append("\pard")
        sb.Append("}")
        ' The RichTextBox turns the RTF into formatted content. It is copied through the clipboard
        ' into the last paragraph of the Word document, which replaces whatever the clipboard held
        ' before.
        rtb.SelectedRtf = BTBReport.RtfForRichTextBox(sb.ToString())

        rtb.SelectAll()
        rtb.Copy()
        Rpt.Paragraphs(Rpt.Paragraphs.Count).Range.Paste()
        rtb.Dispose()
    End Sub

    Private Shared Function RtfText(ByVal s As String) As String
        ' Backslashes are escaped first so the backslashes added for braces are not doubled. For
        ' example, "a{b" becomes "a\{b".
        Return s.Replace("\", "\\").Replace("{", "\{").Replace("}", "\}")
    End Function

    Public Shared Sub Header(ByVal Rpt As Word.Document)
        Dim Range As Word.Range
        ' Every section's primary header gets the same content: the logo, right aligned, in
        ' paragraph 1, and the title in paragraph 2, created by InsertParagraphAfter.
        For Each Section As Word.Section In Rpt.Sections
            Range = Section.Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range

            If CentralDataStore.ProjectData.Logo IsNot Nothing Then
                Range.Paragraphs(1).Range.InlineShapes.AddPicture(CentralOperations.SaveTempPictureFile(CentralDataStore.ProjectData.Logo, False))
                CentralOperations.SaveTempPictureFile(Nothing, True)
            End If

            Range.Paragraphs(1).Alignment = Word.WdParagraphAlignment.wdAlignParagraphRight
            Range.InsertParagraphAfter()

            Dim CategOptions As New List(Of String)
            ' Collects the distinct values of column 3 in order of first appearance. For example,
            ' the values A, B, A give the title "A Einträge und B Einträge".
            For x = 0 To TableDGV.Rows.Count - 1
                Dim Cat As String = TableDGV.Rows(x).Cells(3).Value
                If Not CategOptions.Contains(Cat) Then CategOptions.Add(Cat)
            Next
            Dim KopfTitel As String = Nothing
            For x = 0 To CategOptions.Count - 1
                If x = 0 Then KopfTitel = CategOptions(x) & " Einträge" Else KopfTitel = KopfTitel & " und " & CategOptions(x) & " Einträge"
            Next

            Range.Paragraphs(2).Range.Text = KopfTitel & RemarksReport.DemoText
            Range.Paragraphs(2).Range.Font.Bold = 1
            Range.Paragraphs(2).Range.Font.Size = 22
            Range.Paragraphs(2).Alignment = Word.WdParagraphAlignment.wdAlignParagraphLeft
            Range.InsertParagraphAfter()
        Next
    End Sub

    Public Shared Sub Footer(ByVal Rpt As Word.Document)
        Dim Range As Word.Range
        For Each Section As Word.Section In Rpt.Sections
            Range = Section.Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range
            ' The page field is inserted first. Each InsertParagraphBefore then pushes it down, so
            ' the footer ends up, from top to bottom, as the horizontal line, the centred small
            ' notice line, and the right-aligned page number.
            Range.Fields.Add(Range, Word.WdFieldType.wdFieldPage)                                        'Aktuelle Seitenzahl einfügen
            Range.Paragraphs(1).Alignment = Word.WdParagraphAlignment.wdAlignParagraphRight
            Range.InsertParagraphBefore()

            Range.Paragraphs(1).Range.Font.Size = 6
            Range.Paragraphs(1).Range.Text = "Qualevo (C) Beispielplanung GmbH" & vbCrLf
            Range.Paragraphs(1).Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
            Range.InsertParagraphBefore()

            Range.Paragraphs(1).Range.InlineShapes.AddHorizontalLineStandard()                          'Abschlussstrich
        Next
    End Sub
End Class
