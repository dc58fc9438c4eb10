' Stand-in for Microsoft Word's COM automation (Microsoft.Office.Interop.Word): ranges, paragraphs, tables,
' fields and inline shapes. A story (the body, a header, a footer, a table cell) is a list of paragraphs; a
' paragraph holds what was written into it in order: text, tables, pictures (kept as their file name) and
' horizontal lines. Fonts, borders and alignment are kept but don't show in the saved text.
Namespace Global.Microsoft.Office.Interop.Word

    Friend Class Story
        Friend ReadOnly Paras As New List(Of Paragraph)

        Friend Sub New()
            Paras.Add(New Paragraph(Me))
        End Sub

        Friend Function Render() As String
            Dim sb As New System.Text.StringBuilder
            For i = 0 To Paras.Count - 1
                If i > 0 AndAlso Not sb.ToString.EndsWith(vbLf) Then sb.Append(vbCrLf)
                sb.Append(Paras(i).Render)
            Next
            Return sb.ToString
        End Function
    End Class

    ' Text put in through the clipboard (Range.Paste) stands on lines of its own.
    Friend Class PastedText
        Friend Text As String
    End Class

    Public Class Paragraph
        Friend ReadOnly Story As Story
        Friend ReadOnly Parts As New List(Of Object)
        Public Property Alignment As WdParagraphAlignment

        Friend Sub New(Owner As Story)
            Story = Owner
        End Sub

        Public ReadOnly Property Range As Range
            Get
                Return New Range(Story, Me)
            End Get
        End Property

        Friend Function Render() As String
            Dim sb As New System.Text.StringBuilder
            For Each p As Object In Parts
                Dim block As String = Nothing
                If TypeOf p Is Table Then
                    block = DirectCast(p, Table).Render
                ElseIf TypeOf p Is PastedText Then
                    block = DirectCast(p, PastedText).Text.TrimEnd(vbCr(0), vbLf(0))
                ElseIf TypeOf p Is InlineShape AndAlso DirectCast(p, InlineShape).FileName Is Nothing Then
                    block = New String("_"c, 60)
                ElseIf TypeOf p Is InlineShape Then
                    sb.Append("[Bild: " & IO.Path.GetFileName(DirectCast(p, InlineShape).FileName) & "]")
                Else
                    sb.Append(CStr(p))
                End If
                If block IsNot Nothing Then
                    If sb.Length > 0 AndAlso Not sb.ToString.EndsWith(vbLf) Then sb.Append(vbCrLf)
                    sb.Append(block & vbCrLf)
                End If
            Next
            Return sb.ToString
        End Function
    End Class

    Public Class Paragraphs
        Private ReadOnly List As List(Of Paragraph)

        Friend Sub New(Paras As List(Of Paragraph))
            List = Paras
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Paragraph
            Get
                Return List(Index - 1)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A whole story (Para Nothing) or one paragraph of it. A table's own Range holds formatting only.
    ''' </summary>
    Public Class Range
        Friend ReadOnly Story As Story
        Friend ReadOnly Para As Paragraph
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Borders As New Borders
        Public ReadOnly Property Cells As New Cells
        Public ReadOnly Property ParagraphFormat As New ParagraphFormat

        Friend Sub New(Owner As Story, Paragraph As Paragraph)
            Story = Owner
            Para = Paragraph
        End Sub

        ' The paragraph that text written at the end of this range goes into.
        Friend Function Last() As Paragraph
            If Para IsNot Nothing Then Return Para
            Return Story.Paras(Story.Paras.Count - 1)
        End Function

        ' Replaces what the range holds with one part.
        Friend Sub Replace(Part As Object)
            If Para Is Nothing Then
                Story.Paras.Clear()
                Story.Paras.Add(New Paragraph(Story))
            End If
            Last.Parts.Clear()
            Last.Parts.Add(Part)
        End Sub

        Public Property Text As String
            Get
                If Para IsNot Nothing Then Return Para.Render & Chr(13)
                ' The paragraphs of a whole story are joined with CR LF here, whereas Word
                ' separates them with a single carriage return.
                Return Story.Render
            End Get
            Set(value As String)
                ' Assigned text stays one part of one paragraph, so carriage returns in it do not
                ' start new paragraphs as they would in Word.
                Replace(value)
            End Set
        End Property

        Public Sub InsertAfter(Text As String)
            ' Text goes at the end of the last paragraph's content, and carriage returns in it
            ' start no new paragraph, unlike Word.
            Last.Parts.Add(Text)
        End Sub

        Public Sub InsertParagraphAfter()
            Story.Paras.Insert(Story.Paras.IndexOf(Last) + 1, New Paragraph(Story))
        End Sub

        Public Sub InsertParagraphBefore()
            If Para Is Nothing Then
                Story.Paras.Insert(0, New Paragraph(Story))
            Else
                Story.Paras.Insert(Story.Paras.IndexOf(Para), New Paragraph(Story))
            End If
        End Sub

        Public ReadOnly Property Paragraphs As Paragraphs
            Get
                If Para IsNot Nothing Then Return New Paragraphs(New List(Of Paragraph) From {Para})
                Return New Paragraphs(Story.Paras)
            End Get
        End Property

        ''' <summary>
        ''' Each Range gets its own empty Tables and Fields; they can only add and do not list what
        ''' the range holds, unlike Word's collections.
        ''' </summary>
        Public ReadOnly Property Tables As New Tables
        Public ReadOnly Property Fields As New Fields

        Public ReadOnly Property InlineShapes As InlineShapes
            Get
                Return New InlineShapes(Me)
            End Get
        End Property

        ' Puts in the clipboard's text, which is what RichTextBox.Copy left there.
        Public Sub Paste()
            ' Only the clipboard's plain text is taken, with line ends made CR LF; Word would
            ' paste the rich text with its formatting.
            Last.Parts.Add(New PastedText With {.Text = System.Windows.Forms.Clipboard.GetText().Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)})
        End Sub
    End Class

    Public Class Font
        Public Property Bold As Integer
        Public Property Underline As Integer
        Public Property Size As Single
    End Class

    Public Class ParagraphFormat
        Public Property Alignment As WdParagraphAlignment
    End Class

    Public Class Border
        Public Property LineStyle As WdLineStyle
    End Class

    Public Class Borders
        Private ReadOnly Sides As New Dictionary(Of WdBorderType, Border)
        Public Property Enable As Boolean

        Default Public ReadOnly Property Item(Index As WdBorderType) As Border
            Get
                If Not Sides.ContainsKey(Index) Then Sides(Index) = New Border
                Return Sides(Index)
            End Get
        End Property
    End Class

    Public Class Cells
        Public ReadOnly Property Borders As New Borders
    End Class

    Public Class Fields
        ' The field replaces the range and shows its result; the saved text is one page long.
        Public Sub Add(Range As Range, Type As WdFieldType, Optional Text As Object = Nothing, Optional PreserveFormatting As Object = Nothing)
            ' Text and PreserveFormatting are ignored, and a field of any type would show 1 as
            ' well.
            Range.Replace("1")
        End Sub
    End Class

    Public Class Tables
        ' The table goes after the range's (last) paragraph and is followed by a new empty paragraph.
        Public Function Add(Range As Range, NumRows As Integer, NumColumns As Integer) As Table
            Dim t As New Table(NumRows, NumColumns)
            Dim story As Story = Range.Story
            Dim at As Integer = story.Paras.IndexOf(Range.Last) + 1
            Dim p As New Paragraph(story)
            p.Parts.Add(t)
            story.Paras.Insert(at, p)
            story.Paras.Insert(at + 1, New Paragraph(story))
            Return t
        End Function
    End Class

    Public Class Column
        Public Property Width As Single
    End Class

    Public Class Row
        Public Property HeadingFormat As Integer
    End Class

    Public Class Cell
        Friend ReadOnly Content As New Story
        ' Set on a cell that was merged into another one; it is then not shown.
        Friend MergedInto As Cell

        Public ReadOnly Property Range As Range
            Get
                Return New Range(Content, Nothing)
            End Get
        End Property

        ''' <summary>
        ''' Only MergeTo is hidden. Word would merge every cell in the rectangle between the two
        ''' cells and keep each merged cell's text as its own paragraph, instead of running it into
        ''' this cell's last paragraph.
        ''' </summary>
        Public Sub Merge(MergeTo As Cell)
            For Each p As Paragraph In MergeTo.Content.Paras
                Content.Paras.Last.Parts.AddRange(p.Parts)
            Next
            MergeTo.MergedInto = Me
        End Sub
    End Class

    Public Class Table
        Private ReadOnly Grid(,) As Cell
        Private ReadOnly ColumnList As New List(Of Column)
        Private ReadOnly RowList As New List(Of Row)
        Public Property AllowPageBreaks As Boolean
        Public ReadOnly Property Range As New Range(Nothing, Nothing)

        Friend Sub New(NumRows As Integer, NumColumns As Integer)
            ReDim Grid(NumRows - 1, NumColumns - 1)
            For r = 0 To NumRows - 1
                RowList.Add(New Row)
                For c = 0 To NumColumns - 1
                    Grid(r, c) = New Cell
                Next
            Next
            For c = 0 To NumColumns - 1
                ColumnList.Add(New Column)
            Next
        End Sub

        Public Function Cell(Row As Integer, Column As Integer) As Cell
            Return Grid(Row - 1, Column - 1)
        End Function

        Public ReadOnly Property Columns(Index As Integer) As Column
            Get
                Return ColumnList(Index - 1)
            End Get
        End Property

        Public ReadOnly Property Rows(Index As Integer) As Row
            Get
                Return RowList(Index - 1)
            End Get
        End Property

        ' One line per row, cells separated by " | ".
        Friend Function Render() As String
            Dim lines As New List(Of String)
            For r = 0 To Grid.GetLength(0) - 1
                Dim cells As New List(Of String)
                For c = 0 To Grid.GetLength(1) - 1
                    If Grid(r, c).MergedInto Is Nothing Then cells.Add(Grid(r, c).Content.Render.TrimEnd(vbCr(0), vbLf(0)))
                Next
                lines.Add(String.Join(" | ", cells))
            Next
            Return String.Join(vbCrLf, lines)
        End Function
    End Class

    Public Class InlineShape
        ' Nothing for a horizontal line.
        Friend FileName As String
        Friend BaseWidth, BaseHeight As Single
        Public Property ScaleWidth As Single = 100
        Public Property ScaleHeight As Single = 100

        ' Points, shrinking with the scale in percent.
        Public ReadOnly Property Width As Single
            Get
                Return BaseWidth * ScaleWidth / 100
            End Get
        End Property

        Public ReadOnly Property Height As Single
            Get
                Return BaseHeight * ScaleHeight / 100
            End Get
        End Property
    End Class

    Public Class InlineShapes
        Private ReadOnly Target As Range

        Friend Sub New(Owner As Range)
            Target = Owner
        End Sub

        ' Reads the picture file at once (the callers delete it right after), its size in points.
        Public Function AddPicture(FileName As String) As InlineShape
            Dim shape As New InlineShape With {.FileName = FileName}
            Using ms As New IO.MemoryStream(IO.File.ReadAllBytes(FileName)), img As System.Drawing.Image = System.Drawing.Image.FromStream(ms)
                shape.BaseWidth = img.Width * 72 / img.HorizontalResolution
                shape.BaseHeight = img.Height * 72 / img.VerticalResolution
            End Using
            Target.Last.Parts.Add(shape)
            Return shape
        End Function

        Public Function AddHorizontalLineStandard() As InlineShape
            Dim shape As New InlineShape
            Target.Last.Parts.Add(shape)
            Return shape
        End Function
    End Class

End Namespace
