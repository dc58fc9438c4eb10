' Stand-in for Microsoft Word's COM automation (Microsoft.Office.Interop.Word): the application, its documents,
' sections with their header and footer, and the enums the report classes use. Word itself can't be had here:
' a document keeps what the code writes into it (see Range.vb) and SaveAs2 writes that content as plain UTF-8
' text to exactly the given path, whatever format is asked for.
Namespace Global.Microsoft.Office.Interop.Word

    Public Enum WdUnderline
        wdUnderlineNone = 0
        wdUnderlineSingle = 1
    End Enum

    Public Enum WdBorderType
        wdBorderTop = -1
        wdBorderLeft = -2
        wdBorderBottom = -3
        wdBorderRight = -4
    End Enum

    Public Enum WdFieldType
        wdFieldNumPages = 26
        wdFieldPage = 33
    End Enum

    Public Enum WdHeaderFooterIndex
        wdHeaderFooterPrimary = 1
    End Enum

    Public Enum WdLineStyle
        wdLineStyleNone = 0
        wdLineStyleSingle = 1
    End Enum

    Public Enum WdParagraphAlignment
        wdAlignParagraphLeft = 0
        wdAlignParagraphCenter = 1
        wdAlignParagraphRight = 2
    End Enum

    Public Enum WdSaveFormat
        wdFormatPDF = 17
    End Enum

    Public Class Application
        Public ReadOnly Property Documents As New Documents

        Public Sub Quit(Optional SaveChanges As Object = Nothing)
        End Sub
    End Class

    Public Class Documents
        Public Function Add() As Document
            Return New Document
        End Function
    End Class

    Public Class Document
        Friend ReadOnly Body As New Story
        ' A new document has one section; the report classes fill its header and footer.
        Public ReadOnly Property Sections As New List(Of Section) From {New Section}

        Public Function Range() As Range
            Return New Range(Body, Nothing)
        End Function

        Public ReadOnly Property Paragraphs As Paragraphs
            Get
                Return New Paragraphs(Body.Paras)
            End Get
        End Property

        ' The text of each section's header, the body, then each section's footer.
        Public Sub SaveAs2(FileName As Object, Optional FileFormat As Object = Nothing)
            Dim sb As New System.Text.StringBuilder
            For Each s As Section In Sections
                sb.Append(s.Header.Range.Text & vbCrLf)
            Next
            sb.Append(Body.Render & vbCrLf)
            For Each s As Section In Sections
                sb.Append(s.Footer.Range.Text & vbCrLf)
            Next
            IO.File.WriteAllText(CStr(FileName), sb.ToString, New System.Text.UTF8Encoding(False))
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing)
        End Sub
    End Class

    Public Class Section
        ' Only the primary header and footer exist here; every index gives them.
        Friend ReadOnly Header As New HeaderFooter
        Friend ReadOnly Footer As New HeaderFooter

        Public ReadOnly Property Headers(Index As WdHeaderFooterIndex) As HeaderFooter
            Get
                Return Header
            End Get
        End Property

        Public ReadOnly Property Footers(Index As WdHeaderFooterIndex) As HeaderFooter
            Get
                Return Footer
            End Get
        End Property
    End Class

    Public Class HeaderFooter
        Private ReadOnly Content As New Story

        Public ReadOnly Property Range As Range
            Get
                Return New Range(Content, Nothing)
            End Get
        End Property
    End Class

End Namespace
