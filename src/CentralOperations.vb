Imports System.IO
Imports Microsoft.Office.Interop

Public Class CentralOperations
    ''' <summary>
    ''' Structure to store the information about a treenode and its associated index 
    ''' </summary>
    Public Structure NodeAndAbsoluteIndex
        Dim tn As TreeNode
        Dim AbsoluteIndex As Integer
    End Structure

    ''' <summary>
    ''' Copies the source TreeView into the target TreeView.
    ''' </summary>
    ''' <param name="TreeViewSrc"></param>
    ''' <param name="TreeViewTrg"></param>
    Public Shared Sub CopyTreeView(ByVal TreeViewSrc As TreeView, ByVal TreeViewTrg As TreeView)
        ' The target is always cleared. A Nothing source leaves it empty.
        TreeViewTrg.Nodes.Clear()
        If TreeViewSrc IsNot Nothing Then
            For i As Integer = 0 To TreeViewSrc.Nodes.Count - 1
                ' TreeNode.Clone copies the node together with its whole subtree, so the target
                ' shares no nodes with the source.
                TreeViewTrg.Nodes.Add(TreeViewSrc.Nodes(i).Clone)
            Next
        End If
    End Sub

    Public Shared Function SaveTempReportFile(Optional Rpt As Microsoft.Office.Interop.Word.Document = Nothing, Optional FileName As String = "temp", Optional DeleteReport As Boolean = False) As String
        Dim RetStr As String = ""
        ' The result is the directory of the project file followed directly by FileName. The same
        ' path is used for both saving and deleting.
        RetStr = IO.Path.GetDirectoryName(CentralDataStore.ProjectData.FilePath) & FileName
        If DeleteReport = False Then
            ' Rpt must be set when DeleteReport is False. The file is written as PDF whatever
            ' FileName says.
            Rpt.SaveAs2(RetStr, Word.WdSaveFormat.wdFormatPDF)
        Else
            Try
                ' Deletion errors are ignored, including a file that does not exist.
                Kill(RetStr)
            Catch
            End Try
        End If

        Return RetStr
    End Function

    Public Shared Function SaveTempPictureFile(Optional Img As Image = Nothing, Optional DeleteImg As Boolean = False) As String
        Dim RetStr As String = ""
        ' Every call uses the same file name, so a save overwrites the previous temporary picture.
        RetStr = IO.Path.GetDirectoryName(CentralDataStore.ProjectData.PrintPath) & "tmppic.jpg"
        If DeleteImg = False And Img IsNot Nothing Then
            Img.Save(RetStr, Imaging.ImageFormat.Jpeg)
        ElseIf IO.File.Exists(RetStr) Then
            Kill(RetStr)
        End If

        Return RetStr
    End Function

    ''' <summary>
    ''' Set the status of an CheckListbox box
    ''' </summary>
    ''' <param name="status">(Dis)allow the CheckListbox to be checked</param>
    ''' <remarks></remarks>
    Public Shared Sub SetCheckStatusInCheckedListBox(ByVal status As Boolean, ByVal clb As CheckedListBox, ByVal Settings As String)
        'Empty to clean boxes
        For i = 0 To clb.Items.Count - 1
            clb.SetItemChecked(i, False)
        Next

        If Settings = "All" Then
            For i = 0 To clb.Items.Count - 1
                clb.SetItemChecked(i, status)
            Next
        ElseIf Settings <> "" Then
            ' Settings is "All", "" or 0-based item indices separated by ";" as produced by
            ' GetCheckStatusInCheckedListBox, for example "0;2;5". A non-numeric entry or an index
            ' beyond the list throws.
            Dim loc As String() = Split(Settings, ";")
            For i = 0 To UBound(loc)
                clb.SetItemChecked(CInt(loc(i)), status)
            Next
        End If
    End Sub

    Public Shared Function GetCheckStatusInCheckedListBox(ByVal clb As CheckedListBox) As String
        Dim RetString As String = ""

        For i = 0 To clb.Items.Count - 1
            If clb.GetItemChecked(i) Then
                RetString = RetString & i.ToString & ";"
            End If
        Next
        If RetString.Length > 0 Then
            ' This removes the trailing ";". Nothing checked gives "".
            RetString = RetString.Substring(0, RetString.Length - 1)
        End If

        Return RetString
    End Function

    Public Shared Function GetCheckTextInCheckedListBox(ByVal clb As CheckedListBox) As String
        Dim RetString As String = ""

        For i = 0 To clb.Items.Count - 1
            If clb.GetItemChecked(i) Then
                RetString = RetString & clb.Items(i).ToString & ", "
            End If
        Next
        If RetString.Length > 0 Then
            ' This removes the trailing ", " (two characters).
            RetString = RetString.Substring(0, RetString.Length - 2)
        End If

        Return RetString
    End Function

    ''' <summary>
    ''' Creates a report text for BHAs
    ''' </summary>
    ''' <param name="BHA">BHA Struktur</param>
    ''' <returns>Report text</returns>
    ''' <remarks></remarks>
    Public Shared Function CreateBHATextUrsAusw(ByVal BHA As CentralDataStore.BehinderungenBasisStruktur) As String
        Dim RetStr As String = ""

        ' Only the first cause group that has any text is written, checked in the order Witterung,
        ' Vorleistung, Planung, Anordnung. Later groups are ignored even if filled.
        If (BHA.Urs_Witt_listtxt <> "" Or BHA.Urs_Witt_txt <> "" Or BHA.Urs_witt_memo <> "") And CentralDataStore.OptionsBTB.PrintBTB.BHAUrsAusw Then
            'Witterung
            RetStr = "Ursache Witterung: "
            ' Within a group, list text, free text and memo are joined with ", ", and a part that
            ' comes first gets no leading comma. For example, list "Regen" with memo "Starkregen"
            ' gives "Regen, Starkregen".
            If BHA.Urs_Witt_listtxt <> "" Then
                RetStr = RetStr & BHA.Urs_Witt_listtxt
            End If
            If BHA.Urs_Witt_txt <> "" And BHA.Urs_Witt_listtxt = "" Then
                RetStr = RetStr & BHA.Urs_Witt_txt
            ElseIf BHA.Urs_Witt_txt <> "" Then
                RetStr = RetStr & ", " & BHA.Urs_Witt_txt
            End If
            If BHA.Urs_witt_memo <> "" And BHA.Urs_Witt_txt = "" And BHA.Urs_Witt_listtxt = "" Then
                RetStr = RetStr & BHA.Urs_witt_memo
            ElseIf BHA.Urs_witt_memo <> "" Then
                RetStr = RetStr & ", " & BHA.Urs_witt_memo
            End If
        ElseIf (BHA.Urs_Vorl_Verus_listtxt <> "" Or BHA.Urs_Vorl_Grund_txt <> "" Or BHA.Urs_Vorl_memo <> "") And CentralDataStore.OptionsBTB.PrintBTB.BHAUrsAusw Then
            'Vorleistung
            RetStr = "Ursache Vorleistung: "
            If BHA.Urs_Vorl_Verus_listtxt <> "" Then
                RetStr = RetStr & BHA.Urs_Vorl_Verus_listtxt
            End If
            If BHA.Urs_Vorl_Grund_txt <> "" And BHA.Urs_Vorl_Verus_listtxt = "" Then
                RetStr = RetStr & BHA.Urs_Vorl_Grund_txt
            ElseIf BHA.Urs_Vorl_Grund_txt <> "" Then
                RetStr = RetStr & ", " & BHA.Urs_Vorl_Grund_txt
            End If
            If BHA.Urs_Vorl_memo <> "" And BHA.Urs_Vorl_Grund_txt = "" And BHA.Urs_Vorl_Verus_listtxt = "" Then
                RetStr = RetStr & BHA.Urs_Vorl_memo
            ElseIf BHA.Urs_Vorl_memo <> "" Then
                RetStr = RetStr & ", " & BHA.Urs_Vorl_memo
            End If
        ElseIf (BHA.Urs_Plan_Grund_listtxt <> "" Or BHA.Urs_Plan_Grund_txt <> "" Or BHA.Urs_Plan_memo <> "") And CentralDataStore.OptionsBTB.PrintBTB.BHAUrsAusw Then
            'Planung
            RetStr = "Ursache Planung: "
            If BHA.Urs_Plan_Grund_listtxt <> "" Then
                RetStr = RetStr & BHA.Urs_Plan_Grund_listtxt
            End If
            If BHA.Urs_Plan_Grund_txt <> "" And BHA.Urs_Plan_Grund_listtxt = "" Then
                RetStr = RetStr & BHA.Urs_Plan_Grund_txt
            ElseIf BHA.Urs_Plan_Grund_txt <> "" Then
                RetStr = RetStr & ", " & BHA.Urs_Plan_Grund_txt
            End If
            If BHA.Urs_Plan_memo <> "" And BHA.Urs_Plan_Grund_txt = "" And BHA.Urs_Plan_Grund_listtxt = "" And CentralDataStore.OptionsBTB.PrintBTB.BHAUrsAusw Then
                RetStr = RetStr & BHA.Urs_Plan_memo
            ElseIf BHA.Urs_Plan_memo <> "" Then
                RetStr = RetStr & ", " & BHA.Urs_Plan_memo
            End If
        ElseIf (BHA.Urs_Anord_Grund_listtxt <> "" Or BHA.Urs_Anord_Grund_txt <> "" Or BHA.Urs_Anord_memo <> "") And CentralDataStore.OptionsBTB.PrintBTB.BHAUrsAusw Then
            'Anordnung
            RetStr = "Ursache Anordung: "
            If BHA.Urs_Anord_Grund_listtxt <> "" Then
                RetStr = RetStr & BHA.Urs_Anord_Grund_listtxt
            End If
            If BHA.Urs_Anord_Grund_txt <> "" And BHA.Urs_Anord_Grund_listtxt = "" Then
                RetStr = RetStr & BHA.Urs_Anord_Grund_txt
            ElseIf BHA.Urs_Anord_Grund_txt <> "" Then
                RetStr = RetStr & ", " & BHA.Urs_Anord_Grund_txt
            End If
            If BHA.Urs_Anord_memo <> "" And BHA.Urs_Anord_Grund_txt = "" And BHA.Urs_Anord_Grund_listtxt = "" Then
                RetStr = RetStr & BHA.Urs_Anord_memo
            ElseIf BHA.Urs_Anord_memo <> "" Then
                RetStr = RetStr & ", " & BHA.Urs_Anord_memo
            End If
        End If

        'Auswirkung
        If (BHA.Ausw_listtxt <> "" Or BHA.Ausw_txt <> "" Or BHA.Ausw_memo <> "") And CentralDataStore.OptionsBTB.PrintBTB.BHAUrsAusw Then
            ' This is prefixed with a line break even when no cause was written, so the text can
            ' start with a line break.
            RetStr = RetStr & vbCrLf & "Auswirkungen: "
            If BHA.Ausw_listtxt <> "" Then
                RetStr = RetStr & BHA.Ausw_listtxt
            End If
            If BHA.Ausw_txt <> "" And BHA.Ausw_listtxt = "" Then
                RetStr = RetStr & BHA.Ausw_txt
            ElseIf BHA.Ausw_txt <> "" Then
                RetStr = RetStr & ", " & BHA.Ausw_txt
            End If
            If BHA.Ausw_memo <> "" And BHA.Ausw_txt = "" And BHA.Ausw_listtxt = "" Then
                RetStr = RetStr & BHA.Ausw_memo
            ElseIf BHA.Ausw_memo <> "" Then
                RetStr = RetStr & ", " & BHA.Ausw_memo
            End If
        End If

        'Ressourcen
        If BHA.AnzahlBTB > 0 And CentralDataStore.OptionsBTB.PrintBTB.BHARess Then
            If BHA.BTB(1).PersonalCount > 0 Then
                RetStr = RetStr & vbCrLf
                For j = 1 To BHA.BTB(1).PersonalCount
                    ' Each resource line ends with a line break, for example "2x Firma - Polier
                    ' 07:00 - 16:00 = 17h".
                    RetStr = RetStr & BHA.BTB(1).Personal(j).Count.ToString & "x " & BHA.BTB(1).Personal(j).kat & " - " &
                             BHA.BTB(1).Personal(j).bez & " " & BHA.BTB(1).Personal(j).ZeitVon & " - " & BHA.BTB(1).Personal(j).ZeitBis & " = " & BHA.BTB(1).Personal(j).ZeitDauerTTL & "h" & vbCrLf
                Next
            End If
            If BHA.BTB(1).GerateCount > 0 Then
                ' The separating line break is added only when no Personal lines came before.
                If BHA.BTB(1).PersonalCount = 0 Then
                    RetStr = RetStr & vbCrLf
                End If
                For j = 1 To BHA.BTB(1).GerateCount
                    RetStr = RetStr & BHA.BTB(1).Gerate(j).Count.ToString & "x " & BHA.BTB(1).Gerate(j).kat & " - " &
                             BHA.BTB(1).Gerate(j).typ & " " & BHA.BTB(1).Gerate(j).ZeitVon & " - " & BHA.BTB(1).Gerate(j).ZeitBis & " = " & BHA.BTB(1).Gerate(j).ZeitDauerTTL & "h" & vbCrLf
                Next
            End If
        End If

        Return RetStr
    End Function

    ''' <summary>
    ''' Returns the smaller value of both variables. If both variables have the same value, the first value will be returned.
    ''' </summary>
    ''' <param name="value1">First variable</param>
    ''' <param name="value2">Second variable</param>
    ''' <returns>Smaller variable or first value if the values are equal.</returns>
    ''' <remarks></remarks>
    Public Shared Function GetMinValue(ByVal value1 As VariantType, ByVal value2 As VariantType) As VariantType
        ' VariantType is an enum, so the comparison uses its underlying integer values.
        If value1 <= value2 Then
            Return value1
        Else
            Return value2
        End If
    End Function

    ''' <summary>
    ''' Returns the higher value of both variables. If both variables have the same value, the second value will be returned.
    ''' </summary>
    ''' <param name="value1">First variable</param>
    ''' <param name="value2">Second variable</param>
    ''' <returns>Higher variable or second value if the values are equal.</returns>
    ''' <remarks></remarks>
    Public Shared Function GetMaxValue(ByVal value1 As VariantType, ByVal value2 As VariantType) As VariantType
        If value1 <= value2 Then
            Return value2
        Else
            Return value1
        End If
    End Function

    ''' <summary>
    ''' Return a constant value or a different value if the primary value is Nothing
    ''' </summary>
    ''' <param name="Value">The primary String</param>
    ''' <param name="DefaultValue">The default String</param>
    ''' <returns>Value if Value is not Nothing, elsewise DefaultValue</returns>
    ''' <remarks></remarks>
    Public Shared Function SetValueOrDefaultValue(ByVal Value As String, ByVal DefaultValue As String) As String
        ' For Strings, VB's = Nothing is also true for "", so an empty Value returns DefaultValue
        ' too.
        If Value = Nothing Then
            Return DefaultValue
        Else
            Return Value
        End If
    End Function

    ''' <summary>
    ''' Gets the duration of a timerange. If the end lies in the next day, the end date is adjusted. The break time is substracted from the result.
    ''' </summary>
    ''' <param name="TimeRessource">Ressourcen structure</param>
    ''' <returns>Adjusted ressource strucutre</returns>
    ''' <remarks></remarks>
    Public Shared Function GetTimeDuration(ByVal TimeRessource As CentralDataStore.RessourcenTimeStruktur) As CentralDataStore.RessourcenTimeStruktur
        Dim TimeDiff As TimeSpan
        Dim TTL As Double

        'If the end time is < start time, the end time is extended by 24 hours
        If TimeRessource.ZeitBis < TimeRessource.ZeitVon Then
            TimeRessource.ZeitBis = TimeRessource.ZeitBis.AddDays(1)
        End If
        ' Pause hours and minutes are added to the start rather than subtracted from the end,
        ' which gives the same span. For example, 07:00 to 16:00 with a 00:30 pause gives 8.5 h,
        ' and with Anzahl = 3 the TTL is 25.5 h.
        TimeDiff = TimeRessource.ZeitBis - TimeRessource.ZeitVon.AddHours(CDbl(TimeRessource.ZeitPause.Hour)).AddMinutes(CDbl(TimeRessource.ZeitPause.Minute))
        TTL = TimeDiff.TotalHours * TimeRessource.Anzahl

        ' A pause longer than the range makes the span negative. Duration and TTL are then zeroed,
        ' and ZeitDauerSGL keeps whatever value it had before.
        If TimeDiff.TotalHours >= 0 Then
            TimeRessource.ZeitDauerSGL = TimeDiff.TotalHours
            ' TimeSpan.ToString yields "hh:mm:ss", for example "08:30:00".
            TimeRessource.ZeitDauer = TimeDiff.ToString
            TimeRessource.ZeitDauerTTL = TTL
        Else
            TimeRessource.ZeitDauer = "00:00"
            TimeRessource.ZeitDauerTTL = 0.0
        End If

        Return TimeRessource
    End Function

    Public Shared Function GetResizedImagesByFileName(ByVal FileName As String, ByVal BTBID As Integer, ByVal SourceTyp As Long) As CentralDataStore.PictureStrukture
        Dim ImageLoc As New Bitmap(FileName)
        Dim Info As New CentralDataStore.PictureStrukture

        Info.ref_BTB = BTBID
        ' ResizeFoto always builds a new Bitmap, so Info.Image stays usable after ImageLoc is
        ' disposed below.
        Info.Image = ResizeFoto(ImageLoc, False)
        Info.FileName = IO.Path.GetFileName(FileName)
        Info.DateImage = IO.File.GetCreationTime(FileName)
        Info.Source = SourceTyp
        Info.Text = ""
        Try
            ' TIFF/EXIF tag 306 is the DateTime property, stored as ASCII "YYYY:MM:DD HH:MM:SS"
            ' followed by a NUL byte. A missing tag throws and lands in the Catch below.
            Dim propItem As System.Drawing.Imaging.PropertyItem = ImageLoc.GetPropertyItem(306)
            Dim Datum As String = propItem.ToString
            ' Len - 1 drops the trailing NUL so CDate does not see it.
            Datum = System.Text.Encoding.ASCII.GetString(propItem.Value, 0, propItem.Len - 1)
            ' Only the date part gets its colons replaced with slashes. Substring(10, 9) keeps the
            ' leading space plus "HH:MM:SS", giving "YYYY/MM/DD HH:MM:SS".
            Datum = Datum.Substring(0, 10).Replace(":", "/") & Datum.Substring(10, 9)
            Info.DateExif = CDate(Datum)
        Catch
            ' Any failure here (no tag, short value, unparsable date) falls back to the file's
            ' creation time.
            Info.DateExif = Info.DateImage
        End Try
        ' A Bitmap created from a file keeps that file open until it is disposed.
        ImageLoc.Dispose()

        Return Info
    End Function

    Public Shared Function ResizeFoto(ByVal Foto As Bitmap, Optional ByVal Logo As Boolean = False) As Bitmap
        Dim Size As System.Drawing.Size
        Dim ImgRatio As Double
        Dim ImgType As String = CentralDataStore.OptionsBTB.UserInput.ImageResolution
        Dim RetBmp As Bitmap
        Dim Pixel As Double

        If Logo Then
            ' The Integer 6 is converted to the string "6", which selects the logo size below.
            ImgType = 6
        End If

        Pixel = Foto.Width * Foto.Height

        ' ImgType must be one of "0" to "6". Any other value leaves Size at 0x0.
        If ImgType = "0" Then       '768x576
            Size.Width = 768
            Size.Height = 576
        ElseIf ImgType = "1" Then   '960x540
            Size.Width = 960
            Size.Height = 540
        ElseIf ImgType = "2" Then   'HD 1280x720
            Size.Width = 1280
            Size.Height = 720
        ElseIf ImgType = "3" Then   'FHD 1920x1080
            Size.Width = 1920
            Size.Height = 1080
        ElseIf ImgType = "4" Then   '2160x1440
            Size.Width = 2160
            Size.Height = 1440
        ElseIf ImgType = "5" Then   'ultra HD 3840x2160
            Size.Width = 3840
            Size.Height = 2160
        ElseIf ImgType = "6" Then   'Logo
            Size.Width = 240
            Size.Height = 60
        End If

        ImgRatio = 1

        ' Landscape images fit their width to the target width. Portrait and square images fit
        ' their height to the target height. The other side follows the aspect ratio and is not
        ' limited. For example, 4000x3000 at "2" gives a ratio of 0.32 and a result of 1280x960,
        ' and 3000x4000 at "2" gives 540x720.
        If Foto.Width > Foto.Height Then
            ImgRatio = Size.Width / Foto.Width
        Else
            ImgRatio = Size.Height / Foto.Height
        End If

        ' Images never get enlarged. A ratio of 1 or more returns a same-size copy, so the caller
        ' always owns a new Bitmap.
        If ImgRatio < 1 Then
            RetBmp = New Bitmap(Foto, New Size(CInt(Foto.Width * ImgRatio), CInt(Foto.Height * ImgRatio)))
        Else
            RetBmp = New Bitmap(Foto, New Size(Foto.Width, Foto.Height))
        End If

        Return RetBmp
    End Function

    Public Shared Function GetImageFromClipboard(ByVal ID As Integer, ByVal SourceTyp As Long) As CentralDataStore.PictureStrukture
        Dim Foto As New CentralDataStore.PictureStrukture
        Dim DataImg As IDataObject = Clipboard.GetDataObject()

        ' Without bitmap data on the clipboard, the structure comes back with default values.
        If DataImg.GetDataPresent(DataFormats.Bitmap) Or DataImg.GetDataPresent(DataFormats.Dib) Then
            Using Img = CType(DataImg.GetData("Bitmap", False), Image)
                ' The Using block disposes the clipboard image, which is only possible because a
                ' new Bitmap is built from it before resizing.
                Foto.Image = ResizeFoto(New Bitmap(Img))
            End Using
            Foto.ref_BTB = ID
            Foto.FileName = "Aus Zwischenablage eingefügt"
            Foto.DateImage = Now
            ' Clipboard pictures carry no metadata, so both dates are the time of pasting.
            Foto.DateExif = Now
            Foto.Source = SourceTyp
            Foto.Text = ""
        End If

        Return Foto
    End Function

    Public Shared Sub CreateFotoDataGridView(ByVal Fotos() As CentralDataStore.PictureStrukture, ByVal FotosCount As Integer, ByRef DGV As DataGridView, Optional ByVal SelectCheckBoxes As Boolean = False, Optional ByVal SmallRows As Boolean = False, Optional ByVal PrintCheckBox As Boolean = False, Optional PrintTyp As Integer = 0)
        Dim TMPDT As New DataTable
        Dim boolPrint As Boolean

        'Output fotos in datagrid
        DGV.DataSource = Nothing
        DGV.Rows.Clear()
        DGV.Columns.Clear()

        TMPDT.Columns.Clear()
        TMPDT.Columns.Add("ID", GetType(System.String))
        TMPDT.Columns.Add("Auswahl", GetType(System.Boolean))
        TMPDT.Columns.Add("Drucken", GetType(System.Boolean))
        TMPDT.Columns.Add("Bild", GetType(System.Drawing.Bitmap))
        TMPDT.Columns.Add("Bilddatum", GetType(System.DateTime))
        TMPDT.Columns.Add("Bildtext", GetType(System.String))
        TMPDT.Columns.Add("Bautagebuch", GetType(System.String))
        TMPDT.Columns.Add("Bauablauf", GetType(System.String))
        TMPDT.Columns.Add("Bauleistung", GetType(System.String))
        TMPDT.Columns.Add("Störung", GetType(System.String))

        ' Fotos is 1-based, and indices 1 to FotosCount are read.
        For i = 1 To FotosCount
            Dim ID As String = Fotos(i).ID
            Dim ThumbImg As Image = Fotos(i).Thumb
            Dim DateFoto As DateTime = Fotos(i).DateImage
            Dim BeschrFoto As String = Fotos(i).Text
            Dim BTB As Integer
            Dim BTB_ID As Integer
            Dim BTB_Datum As DateTime
            Dim LST As String = ""
            Dim BA As String = ""
            Dim BHA As String = ""
            Dim BA_Ind As Integer
            Dim LST_Ind As Integer
            Dim BHA_Ind As Integer

            BTB = Fotos(i).ref_BTB
            ' Every photo's ref_BTB must match a diary entry ID. A missing one gives -1 and the
            ' next line fails.
            BTB_ID = Array.FindIndex(CentralDataStore.Bautagesberichte.BTB, Function(f) f.ID = BTB)
            BTB_Datum = CentralDataStore.Bautagesberichte.BTB(BTB_ID).Datum

            For j = 1 To Fotos(i).CountAttributes
                Dim Typ As Integer = Fotos(i).Attributes(j).Typ
                Dim AttributeRefID As Integer = Fotos(i).Attributes(j).RefTyp
                ' Attribute type 1 refers to a Bauablauf Vorgang by UID, type 2 to a Bauleistung
                ' of this diary entry by ID, and type 3 to a Behinderung by Nr.
                Select Case Typ
                    Case 1
                        BA_Ind = Array.FindIndex(CentralDataStore.Bauablauf.Vorgange, Function(f) f.UID = AttributeRefID)
                        If BA_Ind <> -1 Then BA = BA & "- " & CentralDataStore.Bauablauf.Vorgange(BA_Ind).FullPath & vbCrLf
                    Case 2
                        LST_Ind = Array.FindIndex(CentralDataStore.Bautagesberichte.BTB(BTB_ID).Bauleistung, Function(f) f.ID = AttributeRefID)
                        If LST_Ind <> -1 Then LST = LST & "- " & CentralDataStore.Bautagesberichte.BTB(BTB_ID).Bauleistung(LST_Ind).Leistungstext & vbCrLf
                    Case 3
                        BHA_Ind = Array.FindIndex(CentralDataStore.Behinderungen.BehinderungenDaten, Function(f) f.Nr = AttributeRefID)
                        ' Unlike the other two lists, Behinderung entries get no line break, so
                        ' several of them run together on one line.
                        BHA = BHA & "- " & CentralDataStore.Behinderungen.BehinderungenDaten(BHA_Ind).LfdNr.ToString & " " & CentralDataStore.Behinderungen.BehinderungenDaten(BHA_Ind).BezKurz
                End Select
            Next

            ' And binds tighter than Or, so this reads (BTB flag and PrintTyp 1) or (BHA flag and
            ' PrintTyp 2). Any other PrintTyp gives False.
            boolPrint = Fotos(i).Print.BTB And PrintTyp = 1 Or Fotos(i).Print.BHA And PrintTyp = 2

            TMPDT.Rows.Add(ID,
                           False,
                           boolPrint,
                           ThumbImg,
                           DateFoto,
                           BeschrFoto,
                           BTB.ToString & " - " & BTB_Datum,
                           BA,
                           LST,
                           BHA)

            ' Columns are created by this binding, so the row just added is the last row and
            ' receives the photo ID as its Tag.
            DGV.DataSource = TMPDT
            DGV.Rows(DGV.Rows.Count - 1).Tag = ID
        Next

        ' With no photos the grid was never bound and none of the named columns exist, so the
        ' layout is skipped.
        If FotosCount > 0 Then
            If SmallRows = False Then
                DGV.Columns("Bild").Width = 200
            ElseIf SmallRows = True Then
                DGV.Columns("Bild").Width = 100
            End If
            DGV.Columns("Auswahl").Width = 50
            DGV.Columns("Drucken").Width = 60
            CType(DGV.Columns("Bild"), DataGridViewImageColumn).ImageLayout = DataGridViewImageCellLayout.Zoom

            DGV.Columns("ID").ReadOnly = True
            DGV.Columns("ID").Visible = False
            DGV.Columns("Auswahl").Visible = SelectCheckBoxes
            DGV.Columns("Drucken").Visible = PrintCheckBox
            DGV.Columns("Bild").ReadOnly = True
            DGV.Columns("Bilddatum").ReadOnly = True
            DGV.Columns("Bildtext").ReadOnly = True
            DGV.Columns("Bautagebuch").ReadOnly = True
            DGV.Columns("Bauleistung").ReadOnly = True
            DGV.Columns("Bauablauf").ReadOnly = True
            DGV.Columns("Störung").ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' Sets the value for all checkboxes within a tree
    ''' </summary>
    ''' <param name="tndc">TreeNodeCollection to disable</param>
    ''' <param name="Status">Boolean value for the checkboxes</param>
    ''' <remarks>Sets the values but fires no event. Therefor the seperate visibility call.</remarks>
    Public Shared Sub SetAllCheckBoxesInTreeView(ByVal tndc As TreeNodeCollection, ByVal Status As Boolean, ByVal tv As TreeView)
        ' Checking walks every node recursively. Unchecking instead toggles CheckBoxes off and on,
        ' and tndc is not used in that branch.
        If Status Then
            For Each tn As TreeNode In tndc
                tn.Checked = Status
                If tn.Nodes.Count > 0 Then
                    SetAllCheckBoxesInTreeView(tn.Nodes, Status, tv)
                End If
            Next
        ElseIf Not Status Then
            tv.CheckBoxes = False
            tv.CheckBoxes = True
        End If
    End Sub

    Public Shared Function GetCheckedNodeNumbersBAPFromTreeview(ByVal tv As TreeView) As String
        Dim RetStr As String = ""

        For i = 1 To CentralDataStore.Bauablauf.AnzahlVorgange
            Dim UID As String = CStr(CentralDataStore.Bauablauf.Vorgange(CInt(i)).UID)
            tv.SelectedNode = Nothing
            ' Nodes are found by their Name key, which must hold the Vorgang UID as text. Only the
            ' first match is used.
            Dim tns As TreeNode() = tv.Nodes.Find(UID, True)
            If tns.Length > 0 Then
                ' Only checked leaf nodes are collected. The output follows the order of
                ' Bauablauf.Vorgange rather than tree order, for example "12;15".
                If RetStr = "" And tns(0).Checked And tns(0).Nodes.Count = 0 Then
                    RetStr = CentralDataStore.Bauablauf.Vorgange(CInt(i)).UID.ToString
                ElseIf tns(0).Checked And tns(0).Nodes.Count = 0 Then
                    RetStr = RetStr & ";" & CentralDataStore.Bauablauf.Vorgange(CInt(i)).UID.ToString
                End If
            End If
        Next

        Return RetStr
    End Function

    Public Shared Function GetCheckedNodeNamesBAPFromTreeview(ByVal tv As TreeView) As String
        Dim RetStr As String = ""

        For i = 1 To CentralDataStore.Bauablauf.AnzahlVorgange
            Dim UID As String = CStr(CentralDataStore.Bauablauf.Vorgange(CInt(i)).UID)
            tv.SelectedNode = Nothing
            Dim tns As TreeNode() = tv.Nodes.Find(UID, True)
            If tns.Length > 0 Then
                ' Names are joined with ";" in the order of Bauablauf.Vorgange.
                If RetStr = "" And tns(0).Checked And tns(0).Nodes.Count = 0 Then
                    RetStr = CentralDataStore.Bauablauf.Vorgange(CInt(i)).Name
                ElseIf tns(0).Checked And tns(0).Nodes.Count = 0 Then
                    RetStr = RetStr & ";" & CentralDataStore.Bauablauf.Vorgange(CInt(i)).Name
                End If
            End If
        Next

        Return RetStr
    End Function

    Public Shared Sub SetCheck1stLevelNodesInTreeViewByTag(ByVal tv As TreeView, ByVal tvTag As Integer)
        For i = 0 To tv.Nodes.Count - 1
            If tv.Nodes(i).Tag = tvTag Then
                tv.Nodes(i).Checked = True
            End If
        Next
    End Sub

    Public Shared Function GetStringValueWithUnit(ByVal Value As String, ByVal Unit As String)
        Dim RetStr As String = ""

        ' An empty Value gives "" rather than the unit alone. For example, ("5", "m") gives "5 m".
        If Value <> "" Then
            RetStr = Value & " " & Unit
        End If

        Return RetStr
    End Function

    ''' <summary>
    ''' Gives back the listbox content as a simple String. The Strings are seperated by commas.
    ''' </summary>
    ''' <param name="lb">Listbox to read the items</param>
    ''' <param name="StringLimiterLeft">("String to set before the line value.)</param>
    ''' <param name="StringLimiterRight">(String to set after the line value.)</param>
    ''' <returns>String with the listbox values seperated by commas.</returns>
    ''' <remarks></remarks>
    Public Shared Function GetListBoxItemsAsString(ByVal lb As ListBox, Optional ByVal StringLimiterLeft As String = "", Optional ByVal StringLimiterRight As String = "") As String
        Dim ReturnString As String = ""

        For i = 0 To lb.Items.Count - 1
            ' Limiters are applied only when both are non-empty. For example, "'" and "'" give
            ' "'a','b'".
            If StringLimiterLeft <> "" And StringLimiterRight <> "" Then
                ReturnString = ReturnString & StringLimiterLeft & lb.Items(i).ToString & StringLimiterRight & ","
            Else
                ReturnString = ReturnString & lb.Items(i).ToString & ","
            End If
        Next
        If ReturnString.Length > 0 Then
            ReturnString = ReturnString.Substring(0, ReturnString.Length - 1)
        End If

        Return ReturnString
    End Function

    ''' <summary>
    ''' Checks if equally checked nodes are existing in the tree view from top to bottom. 
    ''' </summary>
    ''' <param name="tv">TreeView to checked</param>
    ''' <returns>Seperated String with the checked nodes concatinated and the real text</returns>
    ''' <remarks>Only if all nodes are positive checked, the node will be taken into the returnstring</remarks>
    Public Shared Function GetCheckedNodeFromTreeview(ByVal tv As TreeView) As CentralDataStore.CheckedTreeViewData_Struktur
        Dim CheckedTreeViewData As CentralDataStore.CheckedTreeViewData_Struktur
        CheckedTreeViewData.CheckedNumbers = ""
        CheckedTreeViewData.CheckedNames = ""

        For i = 0 To tv.Nodes.Count - 1
            Dim NeueNodeStruk As CentralDataStore.CheckedTreeViewData_Struktur = GetCheckedNodeFromChildsTreeview(tv.Nodes(i))
            ' Results of the root nodes are joined with ";" in tree order, and roots without
            ' checked nodes add nothing.
            If CheckedTreeViewData.CheckedNumbers = "" And NeueNodeStruk.CheckedNumbers <> "" Then
                CheckedTreeViewData = NeueNodeStruk
            ElseIf NeueNodeStruk.CheckedNumbers <> "" Then
                CheckedTreeViewData.CheckedNumbers = CheckedTreeViewData.CheckedNumbers & ";" & NeueNodeStruk.CheckedNumbers
                CheckedTreeViewData.CheckedNames = CheckedTreeViewData.CheckedNames & ";" & NeueNodeStruk.CheckedNames
            End If
        Next

        Return CheckedTreeViewData
    End Function

    ''' <summary>
    ''' Recursive method to check nodes from bottom to top
    ''' </summary>
    ''' <param name="tn">Node to start the recursive search</param>
    ''' <returns>Structure with the strings with the checked nodes of all children concat seperated by semikolon (full)</returns>
    ''' <remarks></remarks>
    Public Shared Function GetCheckedNodeFromChildsTreeview(ByVal tn As TreeNode) As CentralDataStore.CheckedTreeViewData_Struktur
        Dim RetStr As String = ""
        Dim Tmp_Alle2Nodes As CentralDataStore.CheckedTreeViewData_Struktur
        Tmp_Alle2Nodes.CheckedNumbers = ""
        Tmp_Alle2Nodes.CheckedNames = ""

        If tn.Nodes.Count > 0 Then
            If tn.Checked Then
                ' A checked parent with a Tag contributes its own entry before its children's.
                ' Nodes without a Tag are skipped, but their children are still visited.
                If RetStr = "" And tn.Tag <> Nothing Then
                    Tmp_Alle2Nodes.CheckedNumbers = tn.Tag.ToString
                    Tmp_Alle2Nodes.CheckedNames = tn.Text
                ElseIf tn.Tag <> Nothing Then
                    Tmp_Alle2Nodes.CheckedNumbers = Tmp_Alle2Nodes.CheckedNumbers & ";" & tn.Tag.ToString
                    Tmp_Alle2Nodes.CheckedNames = Tmp_Alle2Nodes.CheckedNames & ";" & tn.Text
                End If
            End If
            For i = 0 To tn.Nodes.Count - 1
                'Seperate ; call for loop, using selected node. To avoid overwrite.
                Dim tmp As String = ""
                ' Numbers and names are always appended together, so both lists keep the same
                ' count and order. For example, a checked root (Tag 1) with a checked child A (Tag
                ' 2) and an unchecked child B gives "1;2" and "Root;A".
                Dim Tmp_Alle2Nodes_Tmp As CentralDataStore.CheckedTreeViewData_Struktur = GetCheckedNodeFromChildsTreeview(tn.Nodes(i))
                If Tmp_Alle2Nodes.CheckedNumbers = "" And Tmp_Alle2Nodes_Tmp.CheckedNumbers <> "" Then
                    RetStr = tmp
                    Tmp_Alle2Nodes = Tmp_Alle2Nodes_Tmp
                ElseIf Tmp_Alle2Nodes_Tmp.CheckedNumbers <> "" Then
                    Tmp_Alle2Nodes.CheckedNumbers = Tmp_Alle2Nodes.CheckedNumbers & ";" & Tmp_Alle2Nodes_Tmp.CheckedNumbers
                    Tmp_Alle2Nodes.CheckedNames = Tmp_Alle2Nodes.CheckedNames & ";" & Tmp_Alle2Nodes_Tmp.CheckedNames
                End If
            Next
        ElseIf tn.Checked Then
            If RetStr = "" And tn.Tag <> Nothing Then
                Tmp_Alle2Nodes.CheckedNumbers = tn.Tag.ToString
                Tmp_Alle2Nodes.CheckedNames = tn.Text
            ElseIf tn.Tag <> Nothing Then
                Tmp_Alle2Nodes.CheckedNumbers = Tmp_Alle2Nodes.CheckedNumbers & ";" & tn.Tag.ToString
                Tmp_Alle2Nodes.CheckedNames = Tmp_Alle2Nodes.CheckedNames & ";" & tn.Text
            End If
        End If

        Return Tmp_Alle2Nodes
    End Function

    Public Shared Sub SetCheckedNodesByTagInTreeview(ByVal tv As TreeView, ByVal SelectedTags As String)
        ' The String comparison treats "" like Nothing, so an empty list changes nothing,
        ' including no unchecking.
        If SelectedTags <> Nothing Then
            tv.CollapseAll()
            SetAllCheckBoxesInTreeView(tv.Nodes, False, tv)
            tv.SelectedNode = Nothing
            ' Tags use the same ";" format that GetCheckedNodeFromTreeview produces, for example
            ' "3;7".
            Dim tags As String() = Split(SelectedTags, ";")
            For i = 0 To UBound(tags)
                For j = 0 To tv.Nodes.Count - 1
                    Dim acttn As New TreeNode
                    ' Each root is searched separately, so a tag can be checked once in each root
                    ' tree.
                    acttn = FindTreeNodeByTagValue(tv.Nodes(j), tags(i))
                    If acttn IsNot Nothing Then
                        acttn.Checked = True
                        ' This expands the parents again after the CollapseAll above, so every
                        ' checked node is shown.
                        acttn.EnsureVisible()
                    End If
                Next
            Next
        End If
    End Sub

    Public Shared Function FindTreeNodeInTreeViewByTagValue(ByVal tv As TreeView, ByVal TagValue As String) As NodeAndAbsoluteIndex
        Dim RetVal As NodeAndAbsoluteIndex = Nothing

        Dim abs As Integer = 0
        For i = 0 To tv.Nodes.Count - 1
            abs += 1
            ' Tag is compared late-bound with a string. For example, with roots R1(a, b) and R2,
            ' searching for R2 gives AbsoluteIndex 4 and searching for b gives 3.
            If tv.Nodes(i).Tag = TagValue Then
                RetVal.tn = tv.Nodes(i)
            ElseIf tv.Nodes(i).Nodes.Count > 0 Then
                RetVal = TrackTreeViewSubnodesByTagValue(tv.Nodes(i), TagValue)
                abs += RetVal.AbsoluteIndex
            End If
            ' When nothing matches, tn is Nothing and AbsoluteIndex does not hold a position.
            If RetVal.tn IsNot Nothing Then
                RetVal.AbsoluteIndex = abs
                Exit For
            End If
        Next

        Return RetVal
    End Function

    Public Shared Function TrackTreeViewSubnodesByTagValue(ByVal tn As TreeNode, ByVal TagValue As String) As NodeAndAbsoluteIndex
        Dim RetVal As NodeAndAbsoluteIndex = Nothing
        Dim abs As Integer = 0

        For i = 0 To tn.Nodes.Count - 1
            abs += 1
            If tn.Nodes(i).Tag = TagValue Then
                RetVal.tn = tn.Nodes(i)
            ElseIf tn.Nodes(i).Nodes.Count > 0 Then
                RetVal = TrackTreeViewSubnodesByTagValue(tn.Nodes(i), TagValue)
                abs += RetVal.AbsoluteIndex
            End If
            If RetVal.tn IsNot Nothing Then
                Exit For
            End If
        Next
        ' This returns how many subtree nodes were passed up to and including the match, or the
        ' whole subtree size if nothing matched.
        RetVal.AbsoluteIndex = abs

        Return RetVal
    End Function


    Public Shared Function FindTreeNodeByTagValue(ByVal tn As TreeNode, ByVal TagValue As String) As TreeNode
        Dim RetTN As TreeNode = Nothing

        If tn.Nodes.Count > 0 Then
            For i = 0 To tn.Nodes.Count - 1
                RetTN = FindTreeNodeByTagValue(tn.Nodes(i), TagValue)
                If RetTN IsNot Nothing Then
                    If RetTN.Tag = TagValue Then
                        Exit For
                    End If
                End If
            Next
        End If
        ' This is checked after the children, so when a node and one of its descendants share a
        ' tag, the outermost node is returned.
        If tn.Tag = TagValue Then
            RetTN = tn
        End If

        Return RetTN
    End Function
    Public Shared Function CheckNodeForChilds(ByRef tn As TreeNode) As Boolean
        Dim RetVal As Boolean = False

        RetVal = tn.Text.Contains("[")
        RetVal = RetVal And tn.Nodes.Count > 0
        If RetVal Then
            ' The loop runs backwards, so removing a child does not shift the indices still to be
            ' visited.
            For i = tn.Nodes.Count - 1 To 0 Step -1
                Dim child As TreeNode = tn.Nodes(i)
                Dim retTmp As Boolean = CheckNodeForChilds(child)
                If i < tn.Nodes.Count - 1 Then
                    RetVal = RetVal Or retTmp
                Else
                    RetVal = RetVal And retTmp
                End If
                If Not RetVal Then
                    child.Remove()
                End If
            Next
        ElseIf Not RetVal And tn.Text.Contains("[") Then
            ' A leaf whose text contains "[" removes itself from its parent.
            tn.Remove()
        End If

        Return RetVal
    End Function

    Public Shared Sub SetCheckForChildsInTreeView(ByRef e As System.Windows.Forms.TreeViewEventArgs)
        If e.Node.Nodes.Count > 0 Then
            For i = 0 To e.Node.Nodes.Count - 1
                ' Setting Checked raises AfterCheck for each child, so when this is called from
                ' that handler the change spreads through the whole subtree.
                e.Node.Nodes(i).Checked = e.Node.Checked
            Next
        End If
    End Sub

    ''' <summary>
    ''' Checks if the group exists in an actual listview
    ''' </summary>
    ''' <param name="lv">Listview to check</param>
    ''' <param name="GroupName">Group to check</param>
    ''' <returns>-1 = Group doesn't exist or >= 0 with the groupindex for the listview</returns>
    ''' <remarks></remarks>
    Public Shared Function ExistGroupInListView(ByVal lv As ListView, ByVal GroupName As String) As Integer
        Dim RetVal As Integer = -1

        For i = 0 To lv.Groups.Count - 1
            ' ListViewGroup.ToString returns the Header, so this matches the displayed header, not
            ' the group Name.
            If lv.Groups(i).ToString = GroupName Then
                RetVal = i
                Exit For
            End If
        Next

        Return RetVal
    End Function

    Public Shared Function AddZeroToString(ByVal str As String, ByVal count As Integer) As String
        'For any string enter the number of requested zerous in count
        Do While str.Length < count
            str = "0" & str
        Loop

        Return str
    End Function

    ''' <summary>
    ''' Liest die Eigenschaften einer PersonalStruktur-Variable aus
    ''' </summary>
    ''' <param name="PersUID">UID Personal</param>
    ''' <returns>PersonalStruktur</returns>
    ''' <remarks></remarks>
    Public Shared Function GetPersonalProperties(ByVal PersUID As Integer) As CentralDataStore.PersonalStruktur
        ' PersUID must exist. An unknown UID gives index -1 and the array access throws.
        Return CentralDataStore.Ressources.Personal(GetPersIndexByUID(PersUID))
    End Function

    ''' <summary>
    ''' Gives back the index of the actual person in the personal list by the UID
    ''' </summary>
    ''' <param name="PersUID">Personal UID</param>
    ''' <returns>Index of the person in personal or -1 if not exist</returns>
    ''' <remarks></remarks>
    Public Shared Function GetPersIndexByUID(ByVal PersUID As Object) As Integer
        Return Array.FindIndex(CentralDataStore.Ressources.Personal, Function(f) f.id = PersUID)
    End Function
    ''' <summary>
    ''' Gives back the UID of the actual person in the personal list by the Name
    ''' </summary>
    ''' <param name="Firma">Firmenname</param>
    ''' <param name="Bez">Persbezeichnung</param>
    ''' <param name="PersName">Personalname</param>
    ''' <returns>UID of the person in personal or -1 if not exist</returns>
    ''' <remarks></remarks>
    Public Shared Function GetPersUIDByName(ByVal Firma As String, ByVal Bez As String, ByVal PersName As String) As Integer
        Dim Index As Integer = -1
        ' Company, designation and name must all match exactly.
        Index = Array.FindIndex(CentralDataStore.Ressources.Personal, Function(f) f.kat = Firma And f.bez = Bez And f.pers_name = PersName)
        Dim RetVal As Integer = -1
        If Index <> -1 Then
            RetVal = CentralDataStore.Ressources.Personal(Index).id
        End If
        Return RetVal
    End Function
    ''' <summary>
    ''' Gives back the UID of the actual Gerät in the list by the Name
    ''' </summary>
    ''' <param name="Firma">Firmenname</param>
    ''' <param name="Art">Geräteart</param>
    ''' <param name="Typ">Gerätetyp</param>
    ''' <returns>UID of the Gerät or -1 if not exist</returns>
    ''' <remarks></remarks>
    Public Shared Function GetGerUIDByName(ByVal Firma As String, ByVal Art As String, ByVal Typ As String) As Integer
        Dim Index As Integer = -1
        Index = Array.FindIndex(CentralDataStore.Ressources.Gerate, Function(f) f.kat = Firma And f.art = Art And f.typ = Typ)
        Dim RetVal As Integer = -1
        If Index <> -1 Then
            RetVal = CentralDataStore.Ressources.Gerate(Index).id
        End If
        Return RetVal
    End Function

    ''' <summary>
    ''' Gives back in the output if the actual Personal-UID already exists in the ressources of the actual Bautagebuch
    ''' </summary>
    ''' <param name="BTBIndex">BTB Index to check</param>
    ''' <param name="PersUID">Personal UID to check</param>
    ''' <returns>True if the UID exists or false if not</returns>
    ''' <remarks></remarks>
    Public Shared Function CheckPersInBTBByUID(ByVal BTBIndex As Integer, ByVal PersUID As Integer) As Boolean
        Return Array.FindIndex(CentralDataStore.Bautagesberichte.BTB(BTBIndex).Personal, Function(f) f.id = PersUID) <> -1
    End Function

    ''' <summary>
    ''' Gives back in the output if the actual Geräte-UID already exists in the ressources of the actual Bautagebuch
    ''' </summary>
    ''' <param name="BTBIndex">BTB Index to check</param>
    ''' <param name="GerUID">Geräte UID to check</param>
    ''' <returns>True if the UID exists or false if not</returns>
    ''' <remarks></remarks>
    Public Shared Function CheckGerInBTBByUID(ByVal BTBIndex As Integer, ByVal GerUID As Integer) As Boolean
        Return Array.FindIndex(CentralDataStore.Bautagesberichte.BTB(BTBIndex).Gerate, Function(f) f.id = GerUID) <> -1
    End Function

    ''' <summary>
    ''' Checks if the remark already exists in the taken BTB
    ''' </summary>
    ''' <param name="BTBIndex">Nr of the BTB</param>
    ''' <param name="RemarkUID">UID of the Remark to check</param>
    ''' <param name="RemarkText">Text to check</param>
    ''' <returns>T/F</returns>
    ''' <remarks></remarks>
    Public Shared Function CheckRemarkInBTBByUIDBez(ByVal BTBIndex As Integer, ByVal RemarkUID As Integer, ByVal RemarkText As String) As Boolean
        Return Array.FindIndex(CentralDataStore.Bautagesberichte.BTB(BTBIndex).Remarks, Function(f) f.RefKat = RemarkUID And f.Text = RemarkText) <> -1
    End Function

    ''' <summary>
    ''' Gives back the UID of the remark list
    ''' </summary>
    ''' <param name="RemarkName">Remark Name to check</param>
    ''' <returns>index (UID)</returns>
    ''' <remarks></remarks>
    Public Shared Function GetRemarksUIDByName(ByVal RemarkName As String) As Integer
        ' This returns the array index in RemarksList, not a stored ID. An unknown name gives -1.
        Return Array.FindIndex(CentralDataStore.OptionsBTB.RemarksIntern.RemarksList, Function(f) f.Kat = RemarkName)
    End Function

    ''' <summary>
    ''' Gives back the max allowed number of one personal by taking the UID of one row
    ''' </summary>
    ''' <param name="PersUID">Personal ID (UID)</param>
    ''' <returns>Maximum allowed entries for this person in this BTB.</returns>
    ''' <remarks></remarks>
    Public Shared Function GetPersMaxCountByUID(ByVal PersUID As Object) As Integer
        Dim Ret As Integer = 1
        Dim pers_index As Integer = GetPersIndexByUID(PersUID)
        If pers_index <> -1 Then
            ' Unknown persons default to a maximum of 1.
            Ret = CentralDataStore.Ressources.Personal(pers_index).MaxCount
        End If
        Return Ret
    End Function

    ''' <summary>
    ''' Gives back the index of one BHM within the BHA-list by taking the  UID
    ''' </summary>
    ''' <param name="UID">Behinderung ID (UID)</param>
    ''' <returns>Index of BHA</returns>
    ''' <remarks></remarks>
    Public Shared Function GetBHAIndexByID(ByVal UID As Integer, ByVal BHA As CentralDataStore.BehinderungenStruktur) As Integer
        Return Array.FindIndex(BHA.BehinderungenDaten, Function(f) f.ID = UID)
    End Function

    ''' <summary>
    ''' Gives back the index of one BHM within the BHA-list by taking the  Name
    ''' </summary>
    ''' <param name="Name">Behinderung Kurzbezeichnung</param>
    ''' <returns>Index of BHA</returns>
    ''' <remarks></remarks>
    Public Shared Function GetBHAIndexByName(ByVal Name As String, ByVal BHA As CentralDataStore.BehinderungenStruktur) As Integer
        Return Array.FindIndex(BHA.BehinderungenDaten, Function(f) f.BezKurz = Name)
    End Function

    ''' <summary>
    ''' Checks if a specific Leistungstext already exists in a BTB
    ''' </summary>
    ''' <param name="BTBNr">Nr of the BTB</param>
    ''' <param name="LstText">Text to check</param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Shared Function CheckLeistungExistsByLstTxt(ByVal BTBNr As Integer, ByVal LstText As String, ByVal BTB As CentralDataStore.BautagesberichteStruktur) As Boolean
        Dim RetVar As Boolean = False
        ' Bauleistung is 1-based. The loop scans all entries without stopping at the first match.
        For i = 1 To BTB.BTB(BTBNr).BauleistungCount
            RetVar = RetVar Or (BTB.BTB(BTBNr).Bauleistung(i).Leistungstext = LstText)
        Next

        Return RetVar
    End Function

    ''' <summary>
    ''' Gets the index of the actual bautagebuch by entering a date
    ''' </summary>
    ''' <param name="Datum">Datum to search for</param>
    ''' <returns>index</returns>
    ''' <remarks></remarks>
    Public Shared Function GetBTBIndexByDatum(ByVal Datum As DateTime, ByVal BTB As CentralDataStore.BautagesberichteStruktur) As Integer
        Dim Index As Integer = -1
        If Not BTB.BTB Is Nothing Then
            ' Date and time must match exactly. Without any diary entries the result is -1.
            Index = Array.FindIndex(BTB.BTB, Function(f) f.Datum = Datum)
        End If
        Return Index
    End Function

    ''' <summary>
    ''' Marks all lv-items checked or unchecked
    ''' </summary>
    ''' <param name="lv">Listview where to check</param>
    ''' <param name="Checked">True or false to enable/disable</param>
    ''' <remarks></remarks>
    Public Shared Sub SetCheckBoxesInListView(ByRef lv As ListView, ByVal Checked As Boolean)
        For i = 0 To lv.Items.Count - 1
            lv.Items(i).Checked = Checked
        Next
    End Sub

    Public Shared Sub KillWordTaskAfterPrint(ByVal ReportName As String)
        Dim allPro() As Process = System.Diagnostics.Process.GetProcesses()
        For Each procObj As Process In allPro
            ' Only the first matching process is ended, and later matches keep running.
            If procObj.MainWindowTitle.Contains(ReportName) Or procObj.MainWindowTitle.Contains("Dokument1") Or procObj.ProcessName.Contains("WINWORD") Then
                procObj.Kill()
                Exit For
            End If
        Next
    End Sub

    Public Shared Function GetFirmaIDByName(ByVal Firma As String) As Integer
        ' This returns the array index in Firmen, or -1 if the name is not found.
        Return Array.FindIndex(CentralDataStore.Ressources.Firmen, Function(f) f.Name = Firma)
    End Function

End Class
