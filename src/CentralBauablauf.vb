Public Class CentralBauablauf

#Region "Struktur"
    ''' <summary>
    ''' Netto counts working days only, Brutto counts every calendar day walked. The Vektor fields
    ''' carry the direction sign and are not clamped to 1.
    ''' </summary>
    Public Structure CalculatedDauerStruktur
        Dim BruttoDauer As Double
        Dim NettoDauer As Double
        Dim VektorBruttoDauer As Double
        Dim VektorNettoDauer As Double
    End Structure
    ''' <summary>
    ''' Anfang is the anchor date. With Direction -1 the anchor is the task's end and the duration
    ''' runs backwards from it.
    ''' </summary>
    Public Structure CalculatedVorganger
        Dim Calculated As Boolean
        Dim Anfang As Date
        Dim Direction As Integer
    End Structure
    ''' <summary>
    ''' Vrg holds the task UID as text, Typ holds the upper case code or "", and Offset holds the
    ''' day count as text.
    ''' </summary>
    Public Structure LinkType
        Dim Vrg As String
        Dim Typ As String
        Dim Offset As String
        Dim Direction As Integer
    End Structure
    ''' <summary>
    ''' Datum MinValue and YAxisValue -1 mean the target task was not found.
    ''' </summary>
    Public Structure PropertiesNachfolger
        Dim Datum As Date
        Dim YAxisValue As Double
    End Structure
#End Region

    Public Shared Sub DrawLinksOfVisibleVrg(ByVal BAP As BauablaufplanStruktur, ByVal Chart_BAP As DataVisualization.Charting.Chart)
        For i As Integer = 1 To BAP.AnzahlVorgange
            Dim FromAnfang As DateTime = BAP.Vorgange(i).Anfang
            Dim FromEnde As DateTime = BAP.Vorgange(i).Ende
            Dim FromY As Double = BAP.Vorgange(i).AktuelleChartYAchseReferenz
            Dim LinksNachfolger As String = BAP.Vorgange(i).NachfolgerUID
            'Nur, wenn der Vorgang aktuell sichtbar ist und Links hat
            If FromY <> -1 And LinksNachfolger <> "" Then
                Dim LinkArray() As String = Split(LinksNachfolger, ";")
                Dim LinkArrayVRGUID(100) As String
                Dim FromTypTo As PropertiesNachfolger

                FromTypTo.Datum = Date.MinValue 'Anfang des anzuzeigendend Vorgangs
                FromTypTo.YAxisValue = -1

                Dim FromTypString As String = ""
                Dim ToTypString As String = ""

                ' Offsets are ignored when drawing. Only the anchor ends (start or end) of each
                ' link are used.
                If LinkArray.Length > 1 Then
                    'Mehrere Pfade
                    For a = 0 To UBound(LinkArray)
                        LinkArrayVRGUID(a + 1) = LinkArray(a)
                        FromTypTo = CentralBauablauf.GetVrgYAxisValueFromNachfolgerCode(BAP, LinkArray(a))
                        FromTypString = GetLinkTypForDrawing(LinkArray(a))
                        ToTypString = GetLinkTypForDrawing(LinkArray(a), False)
                        'Achtung >> ToY und FromY sind vertauscht, da die Skalierung der Y-Achse vom oberen groesseren Y-Wert startet
                        If FromTypString = "E" Then
                            'Es wird nicht vom Anfang des Vorgangs zu seinem Nachfolger gezeichnet, sondern vom Ende
                            DrawLink(FromEnde, FromY, FromTypTo.Datum, FromTypTo.YAxisValue, Chart_BAP, FromTypString, ToTypString)
                        Else
                            'Vom Anfang zum Anfang oder Ende des Nachfolgers
                            DrawLink(FromAnfang, FromY, FromTypTo.Datum, FromTypTo.YAxisValue, Chart_BAP, FromTypString, ToTypString)
                        End If

                    Next
                Else
                    'Der mögliche Offset bleibt vorerst unberücksichtigt!
                    LinkArrayVRGUID(1) = LinksNachfolger
                    FromTypTo = CentralBauablauf.GetVrgYAxisValueFromNachfolgerCode(BAP, LinkArrayVRGUID(1))
                    FromTypString = GetLinkTypForDrawing(LinkArrayVRGUID(1))
                    ToTypString = GetLinkTypForDrawing(LinkArrayVRGUID(1), False)
                    'Achtung >> ToY und FromY sind vertauscht, da die Skalierung der Y-Achse vom oberen groesseren Y-Wert startet
                    If FromTypString = "E" Then
                        'Es wird nicht vom Anfang des Vorgangs zu seinem Nachfolger gezeichnet, sondern vom Ende
                        DrawLink(FromEnde, FromY, FromTypTo.Datum, FromTypTo.YAxisValue, Chart_BAP, FromTypString, ToTypString)
                    Else
                        'Vom Anfang zum Anfang oder Ende des Nachfolgers
                        DrawLink(FromAnfang, FromY, FromTypTo.Datum, FromTypTo.YAxisValue, Chart_BAP, FromTypString, ToTypString)
                    End If

                End If
            End If
        Next
    End Sub

    Private Shared Sub DrawLink(ByVal FromDatum As Date, ByVal FromY As Double, ByVal ToDatum As Date, ToY As Double, Chart_BAP As DataVisualization.Charting.Chart, TypFrom As String, TypTo As String)
        ' -1 marks a task that is not currently shown on the chart, and for the target it also
        ' marks a UID that was not found. No line is drawn in either case.
        If FromY <> -1 And ToY <> -1 Then
            'Zuerst neue Series vorbereiten
            Dim Series As New DataVisualization.Charting.Series
            Dim Farbe As Color = System.Drawing.Color.Black

            Series.Color = Farbe
            Series.BorderColor = Farbe
            Series.BorderWidth = 1
            Series.MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            Series.MarkerSize = 2
            Series.MarkerBorderWidth = 0
            Series.ChartType = DataVisualization.Charting.SeriesChartType.Line
            Series.Name = "Link_" & FromY.ToString & "-" & ToY.ToString
            ' Inserting at position 0 puts the link ahead of the bar series in the collection, so
            ' the bars are drawn over it.
            Chart_BAP.Series.Insert(0, Series)

            Dim TimeSpanErmitteln As TimeSpan = ToDatum - FromDatum
            Dim OffsetX As Double = 12.5
            Dim Offset = 0
            Dim Offset0 = 0
            Dim RueckaufIstNoetig As Boolean = True

            ' TimeSpan.Days counts whole days only. When no branch matches, for example E to A
            ' exactly two days apart, both offsets stay 0 and the detour has no side stubs.
            If TypFrom = "E" And TypTo = "A" And TimeSpanErmitteln.Days > 2 Then
                Offset = 1
                Offset0 = -1
                RueckaufIstNoetig = False
            ElseIf TypFrom = "E" And TypTo = "E" And TimeSpanErmitteln.Days = 0 Then
                Offset = 1
                Offset0 = 1
                RueckaufIstNoetig = False
            ElseIf TypFrom = "A" And TypTo = "E" And TimeSpanErmitteln.Days = 0 Then
                Offset = -1
                Offset0 = 1
                RueckaufIstNoetig = True
            ElseIf TypFrom = "E" And TimeSpanErmitteln.Days < 2 Then
                Offset = 1
                Offset0 = -1
                RueckaufIstNoetig = True
            ElseIf TypFrom = "A" And FromDatum < ToDatum Then
                Offset = -1
                Offset0 = 1
            ElseIf TypFrom = "A" And FromDatum = ToDatum Then
                Offset = -1
                Offset0 = -1
            End If
            'OffsetX, to not overwrite the line of the upper vrg
            If FromY > ToY Then OffsetX = -12.5

            ' The line is orthogonal: a one-day stub out of the source bar, then vertical and
            ' horizontal legs into the target. Example for E to A five days apart: points (From,
            ' FromY), (From+1, FromY), (From+1, ToY), (To, ToY).
            Chart_BAP.Series(Series.Name).Points.AddXY(FromDatum, {FromY})
            Chart_BAP.Series(Series.Name).Points.AddXY(FromDatum.AddDays(Offset), {FromY})

            ' With a detour, the line runs along that intermediate row to one day beside the
            ' target date and then enters the target row. Without one, it drops straight from the
            ' stub to the target row.
            If RueckaufIstNoetig Then
                Chart_BAP.Series(Series.Name).Points.AddXY(FromDatum.AddDays(Offset), {ToY - OffsetX})
                Chart_BAP.Series(Series.Name).Points.AddXY(ToDatum.AddDays(Offset0), {ToY - OffsetX})
                Chart_BAP.Series(Series.Name).Points.AddXY(ToDatum.AddDays(Offset0), {ToY})
            Else
                Chart_BAP.Series(Series.Name).Points.AddXY(FromDatum.AddDays(Offset), {ToY})
            End If

            Chart_BAP.Series(Series.Name).Points.AddXY(ToDatum, {ToY})

        End If
    End Sub

    Private Shared Function GetVrgYAxisValueFromNachfolgerCode(ByVal BAP As BauablaufplanStruktur, ByVal Nachfolger As String) As PropertiesNachfolger
        Dim tempRoadToVrgY As Integer = -1
        Dim tempReturnValue As PropertiesNachfolger
        Dim tempNachfolgerDatePoint As String = ""

        tempReturnValue.Datum = Date.MinValue
        tempReturnValue.YAxisValue = -1
        tempNachfolgerDatePoint = GetLinkTypForDrawing(Nachfolger, False)

        'Zuerst den Vorgang anhand des Codes herausfiltern (ausser Offset)
        If InStr(Nachfolger, "EA") > 0 Then
            Nachfolger = Left$(Nachfolger, InStr(Nachfolger, "EA") - 1)
        ElseIf InStr(Nachfolger, "AA") Then
            Nachfolger = Left$(Nachfolger, InStr(Nachfolger, "AA") - 1)
        ElseIf InStr(Nachfolger, "AE") Then
            Nachfolger = Left$(Nachfolger, InStr(Nachfolger, "AE") - 1)
        ElseIf InStr(Nachfolger, "EE") Then
            Nachfolger = Left$(Nachfolger, InStr(Nachfolger, "EE") - 1)
        End If
        ' Only the UID must be left at this point. A code carrying an offset but no type letters
        ' cannot be converted.
        tempRoadToVrgY = CInt(Nachfolger)

        'VorgangsIndex ermitteln
        Dim tempIndexNachfolgerVrg As Integer = -1
        ' If the UID is not found, Y stays -1 and Datum stays MinValue, and the link is then
        ' skipped when drawn.
        tempIndexNachfolgerVrg = Array.FindIndex(BAP.Vorgange, Function(f As BauablaufVorgangeStruktur) f.UID = tempRoadToVrgY)

        'Datum des Ziels der x-Achse ermitteln (Referenz)
        If tempIndexNachfolgerVrg <> -1 Then
            tempReturnValue.YAxisValue = BAP.Vorgange(tempIndexNachfolgerVrg).AktuelleChartYAchseReferenz
            If tempNachfolgerDatePoint = "A" Then
                tempReturnValue.Datum = BAP.Vorgange(tempIndexNachfolgerVrg).Anfang
            Else
                tempReturnValue.Datum = BAP.Vorgange(tempIndexNachfolgerVrg).Ende
            End If
        End If

        Return tempReturnValue

    End Function

    ''' <summary>
    ''' The first letter of the code is the anchor on the source task and the second the anchor on
    ''' the target. A code without a type is drawn from end to start.
    ''' </summary>
    Private Shared Function GetLinkTypForDrawing(ByVal Nachfolger As String, Optional ByVal TrackFirst As Boolean = True) As String

        Dim LinkTyp As String = ""

        If TrackFirst Then
            'Relevant for drawing >> FROM-VRG
            If InStr(Nachfolger, "EA") > 0 Then
                LinkTyp = "E"
            ElseIf InStr(Nachfolger, "AA") Then
                LinkTyp = "A"
            ElseIf InStr(Nachfolger, "AE") Then
                LinkTyp = "A"
            ElseIf InStr(Nachfolger, "EE") Then
                LinkTyp = "E"
            Else
                LinkTyp = "E"
            End If

        Else
            'Relevant for drawing >> TO-VRG
            If InStr(Nachfolger, "EA") > 0 Then
                LinkTyp = "A"
            ElseIf InStr(Nachfolger, "AA") Then
                LinkTyp = "A"
            ElseIf InStr(Nachfolger, "AE") Then
                LinkTyp = "E"
            ElseIf InStr(Nachfolger, "EE") Then
                LinkTyp = "E"
            Else
                LinkTyp = "A"
            End If

        End If

        Return LinkTyp

    End Function

    ''' <summary>
    ''' Aktualisiert Anfang, Ende und Dauer der Sammelvorgänge anhand ihrer untergeordneten Vorgänge
    ''' </summary>
    Public Shared Function UpdateSammelVorgang(ByVal BAP As BauablaufplanStruktur) As BauablaufplanStruktur
        Dim AnfangAlt, AnfangNeu, EndeAlt, EndeNeu As Date

        For i As Integer = 1 To BAP.AnzahlVorgange
            If BAP.Vorgange(i).Sammel Then
                AnfangAlt = BAP.Vorgange(i).Anfang
                EndeAlt = BAP.Vorgange(i).Ende
                ' These dates are sentinels for the minimum and the maximum. A summary without
                ' children keeps its previous dates.
                AnfangNeu = CDate("01.01.3000")
                EndeNeu = CDate("01.01.1949")
                Dim SammelPSPNr As String = BAP.Vorgange(i).PSPNr
                Dim Zeitraum As TimeSpan

                For j As Integer = 1 To BAP.AnzahlVorgange
                    'Nur die untergeordneten Vorgänge des Sammlers
                    If InStr(BAP.Vorgange(j).PSPNr, SammelPSPNr) = 1 AndAlso BAP.Vorgange(j).PSPNr <> SammelPSPNr AndAlso Not Char.IsDigit(BAP.Vorgange(j).PSPNr(SammelPSPNr.Length)) Then
                        If BAP.Vorgange(j).Anfang < AnfangNeu Then
                            AnfangNeu = BAP.Vorgange(j).Anfang
                        End If
                        If BAP.Vorgange(j).Ende > EndeNeu Then
                            EndeNeu = BAP.Vorgange(j).Ende
                        End If
                    End If
                Next

                If AnfangNeu > EndeNeu Then
                    AnfangNeu = AnfangAlt
                    EndeNeu = EndeAlt
                End If

                BAP.Vorgange(i).Anfang = AnfangNeu
                BAP.Vorgange(i).Ende = EndeNeu
                Zeitraum = EndeNeu - AnfangNeu
                ' The working days from the new start to the new end are counted, both days
                ' included. Monday to Friday with a Monday to Friday calendar yields NettoDauer 5.
                BAP.Vorgange(i).Dauer = CalcDauerByDatumVonBis(AnfangNeu, EndeNeu, BAP, BAP.Vorgange(i).UID).NettoDauer.ToString
                ' The saved flag survives only if it was already set and neither date moved.
                BAP.Vorgange(i).SaveStatus = (AnfangNeu = AnfangAlt And EndeNeu = EndeAlt) And BAP.Vorgange(i).SaveStatus
            End If
        Next

        Return BAP

    End Function

    ''' <summary>
    ''' Baut nach einer Eingabe die Nachfolger aus den Vorgängern bzw. die Vorgänger aus den Nachfolgern neu auf
    ''' </summary>
    Public Shared Function UpdateVorgangerAndNachfolgerAfterInput(ByVal BAP As BauablaufplanStruktur, ByVal VorgangerChange As Boolean, ByVal NachfolgerChange As Boolean) As BauablaufplanStruktur

        ' Only the side that was edited is trusted. The opposite lists are cleared and rebuilt
        ' completely from it. If both or neither changed, the plan is returned untouched.
        If VorgangerChange And Not NachfolgerChange Then
            For i As Integer = 1 To BAP.AnzahlVorgange
                BAP.Vorgange(i).NachfolgerUID = ""
            Next
            For i As Integer = 1 To BAP.AnzahlVorgange
                Dim LinksVorganger As String = BAP.Vorgange(i).VorgangerUID
                Dim TempLink As New LinkType
                Dim LinkArray() As String = Split(LinksVorganger, ";")
                If LinkArray.Length > 1 Then
                    'Mehrere Pfade
                    For a = 0 To UBound(LinkArray)
                        TempLink = GetLinkTyp(LinkArray(a))
                        ' The mirrored entry keeps the same type and offset. Example: "12EA3" in
                        ' task 15's predecessors becomes "15EA3" in task 12's successors.
                        UpdateLinkedNachfolger(BAP.Vorgange(i).UID, TempLink, BAP)
                    Next
                ElseIf LinksVorganger <> "" Then
                    TempLink = GetLinkTyp(LinksVorganger)
                    UpdateLinkedNachfolger(BAP.Vorgange(i).UID, TempLink, BAP)
                End If
            Next
        End If

        If Not VorgangerChange And NachfolgerChange Then
            For i As Integer = 1 To BAP.AnzahlVorgange
                BAP.Vorgange(i).VorgangerUID = ""
            Next
            For i As Integer = 1 To BAP.AnzahlVorgange
                Dim LinksNachfolger As String = BAP.Vorgange(i).NachfolgerUID
                Dim TempLink As New LinkType
                Dim LinkArray() As String = Split(LinksNachfolger, ";")
                If LinkArray.Length > 1 Then
                    'Mehrere Pfade
                    For a = 0 To UBound(LinkArray)
                        TempLink = GetLinkTyp(LinkArray(a))
                        UpdateLinkedVorganger(BAP.Vorgange(i).UID, TempLink, BAP)
                    Next
                ElseIf LinksNachfolger <> "" Then
                    TempLink = GetLinkTyp(LinksNachfolger)
                    UpdateLinkedVorganger(BAP.Vorgange(i).UID, TempLink, BAP)
                End If
            Next
        End If

        Return BAP

    End Function

    ''' <summary>
    ''' Trägt den Vorgang mit der UID als Vorgänger im verknüpften Vorgang ein
    ''' </summary>
    Public Shared Sub UpdateLinkedVorganger(ByVal UID As Integer, ByVal Link As LinkType, ByRef BAP As BauablaufplanStruktur)
        Dim VrgIndex As Integer = GetVrgIndexByUID(CInt(Link.Vrg), BAP)
        Dim NeueLinks As String = ""

        If VrgIndex <> -1 Then
            Dim AlteLinks As String = BAP.Vorgange(VrgIndex).VorgangerUID
            Dim Gefunden As Boolean = False
            Dim LinkArray() As String = Split(AlteLinks, ";")

            If LinkArray.Length > 1 Then
                'Mehrere Pfade
                For a = 0 To UBound(LinkArray)
                    ' An existing entry for the same task is replaced in place, so repeated
                    ' updates never duplicate a link. Otherwise the entry is appended below.
                    If GetLinkTyp(LinkArray(a)).Vrg = UID.ToString Then
                        NeueLinks &= UID.ToString & Link.Typ & Link.Offset & ";"
                        Gefunden = True
                    Else
                        NeueLinks &= LinkArray(a) & ";"
                    End If
                Next
            ElseIf GetLinkTyp(AlteLinks).Vrg = UID.ToString Then
                If Link.Offset <> "" Then
                    NeueLinks &= UID.ToString & Link.Typ & Link.Offset & ";"
                    Gefunden = True
                ElseIf AlteLinks <> "" Then
                    NeueLinks &= UID.ToString & Link.Typ & ";"
                    Gefunden = True
                End If
            ElseIf AlteLinks <> "" Then
                NeueLinks &= AlteLinks & ";"
            End If

            If Not Gefunden Then
                NeueLinks &= UID.ToString & Link.Typ & Link.Offset & ";"
            End If

            ' At least one entry ending in ";" is always added above, so dropping the last
            ' character is always possible and removes only the trailing separator.
            NeueLinks = NeueLinks.Remove(NeueLinks.Length - 1, 1)
            BAP.Vorgange(VrgIndex).VorgangerUID = NeueLinks
            ' Any change to the linked task marks it as unsaved.
            BAP.Vorgange(VrgIndex).SaveStatus = False
        End If
    End Sub

    ''' <summary>
    ''' Trägt den Vorgang mit der UID als Nachfolger im verknüpften Vorgang ein
    ''' </summary>
    Public Shared Sub UpdateLinkedNachfolger(ByVal UID As Integer, ByVal Link As LinkType, ByRef BAP As BauablaufplanStruktur)
        Dim VrgIndex As Integer = GetVrgIndexByUID(CInt(Link.Vrg), BAP)
        Dim NeueLinks As String = ""

        If VrgIndex <> -1 Then
            Dim AlteLinks As String = BAP.Vorgange(VrgIndex).NachfolgerUID
            Dim Gefunden As Boolean = False
            Dim LinkArray() As String = Split(AlteLinks, ";")

            If LinkArray.Length > 1 Then
                'Mehrere Pfade
                For a = 0 To UBound(LinkArray)
                    ' An existing entry for the same task is replaced in place, so repeated
                    ' updates never duplicate a link. Otherwise the entry is appended below.
                    If GetLinkTyp(LinkArray(a)).Vrg = UID.ToString Then
                        NeueLinks &= UID.ToString & Link.Typ & Link.Offset & ";"
                        Gefunden = True
                    Else
                        NeueLinks &= LinkArray(a) & ";"
                    End If
                Next
            ElseIf GetLinkTyp(AlteLinks).Vrg = UID.ToString Then
                If Link.Offset <> "" Then
                    NeueLinks &= UID.ToString & Link.Typ & Link.Offset & ";"
                    Gefunden = True
                ElseIf AlteLinks <> "" Then
                    NeueLinks &= UID.ToString & Link.Typ & ";"
                    Gefunden = True
                End If
            ElseIf AlteLinks <> "" Then
                NeueLinks &= AlteLinks & ";"
            End If

            If Not Gefunden Then
                NeueLinks &= UID.ToString & Link.Typ & Link.Offset & ";"
            End If

            ' At least one entry ending in ";" is always added above, so dropping the last
            ' character removes only the trailing separator.
            NeueLinks = NeueLinks.Remove(NeueLinks.Length - 1, 1)
            BAP.Vorgange(VrgIndex).NachfolgerUID = NeueLinks
            BAP.Vorgange(VrgIndex).SaveStatus = False
        End If
    End Sub

    ''' <summary>
    ''' Liefert den Index des Vorgangs anhand der UID im BAP Struktur
    ''' </summary>
    Public Shared Function GetVrgIndexByUID(ByVal UID As Integer, ByVal BAP As BauablaufplanStruktur) As Integer
        ' Returns the position in the array, or -1 if no task has that UID.
        Return Array.FindIndex(BAP.Vorgange, Function(f As BauablaufVorgangeStruktur) f.UID = UID)
    End Function

    ''' <summary>
    ''' Zerlegt einen Link-String in Vorgang, Verknüpfungstyp, Offset und Richtung
    ''' </summary>
    Public Shared Function GetLinkTyp(ByVal Link As String) As LinkType
        Dim TempLink As New LinkType
        Dim Position As Integer = 0

        ' Both upper and lower case codes are searched, and the position of the code that occurs
        ' furthest right is used. Everything to its left is the task UID.
        Position = CentralOperations.GetMaxValue(Position, InStr(Link, "EA"))
        Position = CentralOperations.GetMaxValue(Position, InStr(Link, "ea"))
        Position = CentralOperations.GetMaxValue(Position, InStr(Link, "AA"))
        Position = CentralOperations.GetMaxValue(Position, InStr(Link, "aa"))
        Position = CentralOperations.GetMaxValue(Position, InStr(Link, "AE"))
        Position = CentralOperations.GetMaxValue(Position, InStr(Link, "ae"))
        Position = CentralOperations.GetMaxValue(Position, InStr(Link, "EE"))
        Position = CentralOperations.GetMaxValue(Position, InStr(Link, "ee"))

        If Position > 0 Then
            TempLink.Vrg = Left$(Link, Position - 1)
            ' The type is stored in upper case, so later comparisons against "EA", "EE" and the
            ' others match. The offset is everything after the two code letters.
            TempLink.Typ = Mid$(Link, Position, 2).ToUpper
            TempLink.Offset = Mid$(Link, Position + 2, Link.Length)
            ' "Tage" must be removed before "Tag", otherwise a trailing "e" would be left in the
            ' offset. Example: "12EA 3 Tage" becomes Vrg "12", Typ "EA", Offset "3".
            TempLink.Offset = TempLink.Offset.Replace("Tage", "").Replace("Tag", "")
            TempLink.Offset = TempLink.Offset.Trim
        Else
            ' Without a type code the whole string is taken as the UID, so it must then be a plain
            ' number for the CInt calls that use it.
            TempLink.Vrg = Link
            TempLink.Typ = ""
            TempLink.Offset = ""
        End If

        ' Links that end on the successor's finish (AE, EE) get Direction -1. The computed date is
        ' then the successor's end, and its duration is laid out backwards from there.
        TempLink.Direction = 1
        If InStr(Link, "EE") > 0 Or InStr(Link, "ee") > 0 Or InStr(Link, "ae") > 0 Or InStr(Link, "AE") > 0 Then
            TempLink.Direction = -1
        End If

        Return TempLink

    End Function

    ''' <summary>
    ''' Berechnet den gesamten Bauablaufplan komplett/neu
    ''' </summary>
    Public Shared Sub CalcCompleteBAP(ByRef BAP As BauablaufplanStruktur)

        Dim MyBAP = BAP
        Dim Calculating As Boolean
        Dim iVrg As Integer
        Dim CalculatedVorganger As CalculatedVorganger

        'Reset (neu berechnen)
        For iVrg = 1 To MyBAP.AnzahlVorgange
            ' All flags are cleared first, otherwise stale results from an earlier run would count
            ' as finished predecessors.
            MyBAP.Vorgange(iVrg).Calculated = False
        Next

        'Anfangswert setzen
        Calculating = True

        Qualevo.ProgressWindow.ProgressBarSettings(True, MyBAP.AnzahlVorgange, "Berechne Bauablaufplan...",
                                                  dlg_BAPEditor.StatusStrip_Status,
                                                  dlg_BAPEditor.ToolStripProgressBar_Progress,
                                                  dlg_BAPEditor.ToolStripStatusLabel_Progress)

        Dim iCalculated As Integer = 0
        Dim iCalculating As Integer = 0
        While Calculating
            Calculating = False
            iCalculating += 1
            For iVrg = 1 To MyBAP.AnzahlVorgange

                ' Each pass only computes tasks whose predecessors were all computed in earlier
                ' passes or earlier in this pass. Passes repeat until one pass finds nothing
                ' pending. Summary tasks are skipped here because their dates come from
                ' UpdateSammelVorgang.
                If Not MyBAP.Vorgange(iVrg).Calculated And Not MyBAP.Vorgange(iVrg).Sammel And iCalculating <= MyBAP.AnzahlVorgange * 10 Then
                    'den Anfang und den direction Faktor in CalculatedVorganger ermitteln, sofern calculated wurde!
                    'Calculating darf nicht wieder auf True gesetzt werden (wenn einmal auf false, dann endgültig false!)
                    CalculatedVorganger = CalculateVorgang(MyBAP.Vorgange(iVrg), MyBAP)
                    If CalculatedVorganger.Calculated Then
                        'CalculatedVorganger.Anfang hat die Anfangs- oder Enddaten, aber kein Dauer und kein Ende
                        'Das muss jetzt berechnet werden
                        MyBAP.Vorgange(iVrg).Anfang = CalculatedVorganger.Anfang
                        ' The working-day count is walked forward from the anchor and then
                        ' multiplied by Direction. With Direction -1 the same number of calendar
                        ' days is applied backwards from an anchor that is the task's end.
                        ' Example: Anfang Friday, Dauer 3, weekend off gives VektorBruttoDauer 4
                        ' and Ende Tuesday.
                        MyBAP.Vorgange(iVrg).Ende = MyBAP.Vorgange(iVrg).Anfang.AddDays(CalcDauerWithFreeDays(MyBAP.Vorgange(iVrg).Anfang, CDbl(MyBAP.Vorgange(iVrg).Dauer), MyBAP, MyBAP.Vorgange(iVrg).UID).VektorBruttoDauer * CalculatedVorganger.Direction)
                        'Sicher gehen, dass das Ende größer als der Anfang ist, denn sonst gibt es keinen X-Achsen-Bereich
                        If MyBAP.Vorgange(iVrg).Anfang > MyBAP.Vorgange(iVrg).Ende Then
                            'Anfang und Ende tauschen
                            MyBAP.Vorgange(iVrg).Anfang = MyBAP.Vorgange(iVrg).Ende
                            ' After the swap Ende holds the original anchor date, so Anfang is
                            ' never later than Ende.
                            MyBAP.Vorgange(iVrg).Ende = CalculatedVorganger.Anfang
                        End If

                        MyBAP.Vorgange(iVrg).Calculated = True
                        Qualevo.ProgressWindow.ProgressBarRun(1, dlg_BAPEditor.StatusStrip_Status,
                                                                 dlg_BAPEditor.ToolStripProgressBar_Progress,
                                                                 dlg_BAPEditor.ToolStripStatusLabel_Progress, "")
                        iCalculated += 1
                    Else
                        Calculating = True
                    End If
                ElseIf MyBAP.Vorgange(iVrg).Sammel Then
                    Qualevo.ProgressWindow.ProgressBarRun(1, dlg_BAPEditor.StatusStrip_Status,
                                                                 dlg_BAPEditor.ToolStripProgressBar_Progress,
                                                                 dlg_BAPEditor.ToolStripStatusLabel_Progress, "")

                    iCalculated += 1
                ElseIf iCalculating > MyBAP.AnzahlVorgange * 10 Then
                    'Wenn eine zirkuläre Referenz vorliegt oder 3 Fehler und mehr, kann die Schleife auch ewig weiterbetrieben
                    'werden, ohne das ein Abbruch ausgelöst wird (Anzahl Vrg * Anzahl Rechenläufe...)
                    'Falls es über 10 Schleifendurchgänge gehen sollte, hier abbrechen
                    MessageBox.Show("Die Berechnung kann nicht abgeschlossen werden und wird abgeborchen!" & vbNewLine & vbNewLine &
                                    "Überprüfen Sie die Verknüpfungen! Sammlern sollten keine Verknüpfungen zugewiesen werden!" & vbNewLine & vbNewLine &
                                    "Die Berechnung wird deaktiviert!", "Berechnung", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dlg_BAPEditor.SwitchOffCalcBAP()
                    Exit Sub
                End If

            Next

        End While

    End Sub

#Region "Calculation"
    Public Shared Function CalcDauerWithFreeDays(ByVal Start As Date, ByVal Dauer As Double, ByVal BAP As BauablaufplanStruktur, ByVal VrgUID As Integer) As CalculatedDauerStruktur

        Dim CalculationDate As Date
        Dim NettoCounted As Integer
        Dim BruttoCounted As Integer
        Dim Direction As Integer
        Dim Returnvalue As CalculatedDauerStruktur

        CalculationDate = Start
        NettoCounted = 0
        BruttoCounted = 0
        Direction = 1

        'Nur damit pos. und neg Dauer berechnet werden können
        If Dauer < 0 Then
            Direction = -1
            Dauer = -Dauer
        End If

        If Dauer > 0 Then
            ' The start day itself counts as the first day and is never checked against the
            ' calendar, so only Dauer - 1 further working days are walked. Example with Saturday
            ' and Sunday off: start Friday, Dauer 3 walks Sat, Sun, Mon, Tue, giving NettoCounted
            ' 2 and BruttoCounted 4, so an end date four calendar days later on Tuesday.
            Dauer -= 1
            While NettoCounted < Dauer
                CalculationDate = CalculationDate.AddDays(Direction)
                If CheckDatumIsAT(CalculationDate, BAP, VrgUID) AndAlso Not CheckDatumIsFeiertag(CalculationDate, BAP, VrgUID) Then
                    NettoCounted += 1
                    BruttoCounted += 1
                Else
                    'Hier dürfen dann keine Feiertage drin gezählt werden
                    BruttoCounted += 1
                End If
            End While

        End If

        ' Netto and Brutto are clamped to at least 1 for display, while the Vektor values stay
        ' signed and unclamped. A Dauer of 0, 1 or -1 never enters the loop and gives Vektor 0,
        ' which means the end equals the start.
        Returnvalue.NettoDauer = Math.Max(NettoCounted, 1)
        Returnvalue.BruttoDauer = Math.Max(BruttoCounted, 1)
        Returnvalue.VektorNettoDauer = NettoCounted * Direction
        Returnvalue.VektorBruttoDauer = BruttoCounted * Direction

        Return Returnvalue

    End Function

    Public Shared Function CheckDatumIsAT(ByVal Datum As Date, ByVal BAP As BauablaufplanStruktur, ByVal VrgUID As Integer) As Boolean
        'Bestimmter Wochentag oder freier Tag
        Dim Kalendername As String = BAP.Vorgange(GetVrgIndexByUID(VrgUID, BAP)).KalenderUID
        Dim KalenderIndex As Integer = GetKalenderIndexByUID(CInt(Kalendername), BAP)
        Dim Returnvalue As Boolean = True

        ' "-1" as calendar UID means no calendar, and every day then counts as a working day.
        If Kalendername <> -1 Then

            'Bestimmter Wochentag oder freier Tag
            If Datum.DayOfWeek = DayOfWeek.Monday And Not BAP.Kalender(KalenderIndex).Mon Then
                Returnvalue = False
            ElseIf Datum.DayOfWeek = DayOfWeek.Tuesday And Not BAP.Kalender(KalenderIndex).Die Then
                Returnvalue = False
            ElseIf Datum.DayOfWeek = DayOfWeek.Wednesday And Not BAP.Kalender(KalenderIndex).Mit Then
                Returnvalue = False
            ElseIf Datum.DayOfWeek = DayOfWeek.Thursday And Not BAP.Kalender(KalenderIndex).Don Then
                Returnvalue = False
            ElseIf Datum.DayOfWeek = DayOfWeek.Friday And Not BAP.Kalender(KalenderIndex).Fre Then
                Returnvalue = False
            ElseIf Datum.DayOfWeek = DayOfWeek.Saturday And Not BAP.Kalender(KalenderIndex).Sam Then
                Returnvalue = False
            ElseIf Datum.DayOfWeek = DayOfWeek.Sunday And Not BAP.Kalender(KalenderIndex).Son Then
                Returnvalue = False
            End If

        End If

        Return Returnvalue

    End Function

    Public Shared Function CalcDauerByDatumVonBis(ByVal Anfang As Date, ByVal Ende As Date, ByVal BAP As BauablaufplanStruktur, ByVal VrgUID As Integer) As CalculatedDauerStruktur

        Dim CalculationDate As Date
        Dim NettoCounted As Integer
        Dim BruttoCounted As Integer
        Dim Returnvalue As CalculatedDauerStruktur

        CalculationDate = Anfang
        NettoCounted = 0
        BruttoCounted = 0

        ' Both ends are counted. Monday to Sunday with the weekend off gives Brutto 7 and Netto 5.
        ' If Anfang is after Ende, the Vektor values are 0 and the others are 1.
        While CalculationDate <= Ende
            'if buchstäblich wegen Feiertage berücksichtigen
            Dim IsAT As Boolean
            Dim IsFeiertag As Boolean
            IsAT = CheckDatumIsAT(CalculationDate, BAP, VrgUID)
            IsFeiertag = CheckDatumIsFeiertag(CalculationDate, BAP, VrgUID)
            'if buchstäblich wegen Feiertage berücksichtigen
            If IsAT And Not IsFeiertag Then
                NettoCounted += 1
                BruttoCounted += 1

            Else
                BruttoCounted += 1

            End If

            CalculationDate = CalculationDate.AddDays(1)

        End While

        Returnvalue.NettoDauer = Math.Max(NettoCounted, 1)
        Returnvalue.BruttoDauer = Math.Max(BruttoCounted, 1)
        Returnvalue.VektorNettoDauer = NettoCounted
        Returnvalue.VektorBruttoDauer = BruttoCounted

        Return Returnvalue

    End Function

    Public Shared Function CheckDatumIsFeiertag(ByVal Datum As Date, ByVal BAP As BauablaufplanStruktur, ByVal VrgUID As Integer) As Boolean
        'Bestimmter Wochentag oder freier Tag
        Dim Kalendername As String = BAP.Vorgange(GetVrgIndexByUID(VrgUID, BAP)).KalenderUID
        Dim KalenderIndex As Integer = GetKalenderIndexByUID(CInt(Kalendername), BAP)
        Dim Returnvalue As Boolean = False

        'if buchstäblich wegen Feiertage berücksichtigen
        Datum = CDate(Datum.ToShortDateString)

        ' "-1" means no calendar, and no day is then a holiday.
        If Kalendername <> -1 Then
            'Bestimmter Wochentag oder freier Tag
            For i = 1 To BAP.Kalender(KalenderIndex).AnzahlFeiertage
                Dim tempVonDatum As Date
                Dim tempBisDatum As Date
                tempVonDatum = BAP.Kalender(KalenderIndex).FreieTage(i).von 'Hier gibt es dann einen Laufzeitfehler, wenn der Bereich nicht bekannt ist
                tempVonDatum = CDate(tempVonDatum.ToShortDateString)
                tempBisDatum = BAP.Kalender(KalenderIndex).FreieTage(i).bis 'Hier gibt es dann einen Laufzeitfehler, wenn der Bereich nicht bekannt ist
                tempBisDatum = CStr(tempBisDatum)
                ' Both range ends are inclusive. A range 24.12 to 26.12 marks three days.
                If Datum >= tempVonDatum And Datum <= tempBisDatum Then
                    Returnvalue = True
                    Exit For
                End If
            Next
        End If

        Return Returnvalue

    End Function

#Region "Calculate one Vrg"
    Public Shared Function CalculateVorgang(ByRef Vrg As BauablaufVorgangeStruktur, ByVal BAP As BauablaufplanStruktur) As CalculatedVorganger

        'Nach der Berechnung ist in Calculated die Info zu finden, ob der Vorgang berechnet werden konnte,
        'im Anfang das Datum und im Direction, ob positiv oder negativ gerechnet werden muss!

        Dim ReturnValue As New CalculatedVorganger
        Dim LinksVorganger As String = Vrg.VorgangerUID

        'Erstmal als berechnet markieren, wenn es keine Vorgänger vorliegen, sind wenigstens die Anfangsdaten relevant
        ReturnValue.Calculated = True
        ' This date is only a floor for the maximum. If no predecessor yields a later date,
        ' Direction stays 0 and the caller sets Ende equal to Anfang.
        ReturnValue.Anfang = CDate("01.01.1945")

        If LinksVorganger <> "" Then
            Dim LinkArray() As String = Split(LinksVorganger, ";")
            Dim iVrgIndex As Integer = -1
            Dim tempLinkTyp As LinkType
            Dim tempVrgDate As Date

            If LinkArray.Length > 1 Then
                'Mehrere Pfade
                For a = 0 To UBound(LinkArray)
                    tempLinkTyp = CentralBauablauf.GetLinkTyp(LinkArray(a))
                    'Jeder der Vorgänger muss bereits calculated sein. Hier wird geprüft, ob einer von ihnen false ist. Das Ergebnis nach der Prüfung entscheidet, wenn
                    'es false ist, ob der Vorgang berechnet werden kann
                    iVrgIndex = CentralBauablauf.GetVrgIndexByUID(CInt(tempLinkTyp.Vrg), BAP)
                    ' The flags are ANDed, so one uncalculated predecessor makes the whole result
                    ' unusable. A date is still computed, but the caller discards it and retries
                    ' in a later pass.
                    ReturnValue.Calculated = ReturnValue.Calculated And BAP.Vorgange(iVrgIndex).Calculated
                    tempVrgDate = CentralBauablauf.GetConnectionDate(tempLinkTyp, BAP.Vorgange(iVrgIndex), Vrg, BAP)
                    'tempVrgDate soll dann größer als das Ergebnis sein, denn der letzte Vorgänger bestimmt den Arbeitsstart
                    If tempVrgDate > ReturnValue.Anfang Then
                        ReturnValue.Anfang = tempVrgDate
                        ReturnValue.Direction = tempLinkTyp.Direction
                    End If
                Next
            Else
                'Der mögliche Offset bleibt vorerst unberücksichtigt!
                tempLinkTyp = CentralBauablauf.GetLinkTyp(LinksVorganger)
                iVrgIndex = CentralBauablauf.GetVrgIndexByUID(CInt(tempLinkTyp.Vrg), BAP)
                ReturnValue.Calculated = ReturnValue.Calculated And BAP.Vorgange(iVrgIndex).Calculated
                tempVrgDate = CentralBauablauf.GetConnectionDate(tempLinkTyp, BAP.Vorgange(iVrgIndex), Vrg, BAP)
                If tempVrgDate > ReturnValue.Anfang Then
                    ReturnValue.Anfang = tempVrgDate
                    ReturnValue.Direction = tempLinkTyp.Direction
                End If
            End If
        Else
            'Vorgang ohne Vorgänger, also Start, Ende kann nur anhand Start und Dauer berechnet werden
            ReturnValue.Calculated = True
            ' Without predecessors the task keeps its own entered start and always runs forward.
            ReturnValue.Anfang = Vrg.Anfang
            ReturnValue.Direction = 1
        End If

        Return ReturnValue

    End Function

    ''' <summary>
    ''' Liefert das Verknüpfungsdatum zurück, abhängig vom Link (EA, EE, ...) aufgrund der Vorgängerdaten
    ''' </summary>
    ''' <param name="LinkTyp"></param>
    ''' <param name="Vorganger"></param>
    ''' <returns></returns>
    Public Shared Function GetConnectionDate(ByVal LinkTyp As LinkType, ByVal Vorganger As BauablaufVorgangeStruktur,
                                             ByVal CurrVrg As BauablaufVorgangeStruktur, ByVal BAP As BauablaufplanStruktur) As Date

        Dim Returnvalue As Date

        'Zuerst das Ende odder Anfang holen
        If LinkTyp.Typ = "EA" Or LinkTyp.Typ = "EE" Or LinkTyp.Typ = "" Then
            Returnvalue = Vorganger.Ende
        Else
            Returnvalue = Vorganger.Anfang
        End If

        'Je nachdem, ob Offset vorliegt
        If LinkTyp.Offset <> "" Then
            'Offset mindestens immer 1 ergeben, zur info, bei negatives Offset wird jedoch genau das -1 gerechnet, also mögliches Manko
            Returnvalue = Returnvalue.AddDays(CalcDauerWithFreeDays(Returnvalue, CDbl(LinkTyp.Offset), BAP, CurrVrg.UID).VektorBruttoDauer)
        ElseIf LinkTyp.Typ = "" And Vorganger.Dauer <> "0" And CurrVrg.Dauer <> "0" Then
            ' A link without a type and without an offset moves to the next working day after the
            ' predecessor's end. That happens only when neither duration is "0". Example:
            ' predecessor ends Friday, so the successor starts Monday.
            Returnvalue = Returnvalue.AddDays(CalcDauerWithFreeDays(Returnvalue, 2, BAP, CurrVrg.UID).VektorBruttoDauer)
        End If

        If Vorganger.Dauer = "0" Then
            'Solange keine Dauer im Vorgänger eingetragen ist, kann auch noch nicht vom Ende gerechnet werden!
        End If

        Return Returnvalue

    End Function
#End Region

#End Region

    ''' <summary>
    ''' Ersetzt in einem Link-String die Nummer des Vorgangers in die BAPID, so dass am Ende auf die Liste in der
    ''' TreeView gesprungen werden kann und die Verknüpfung in VRG - NRE 001 - Verknüpfung - auch auf ein Element zeigt
    ''' </summary>
    Public Shared Sub TranslateLinksUIDToLinksID(ByRef BAP As BauablaufplanStruktur)
        For i As Integer = 1 To BAP.AnzahlVorgange
            ' Only the UID fields are read; the ID fields are derived from them for display and
            ' are overwritten on every call.
            If BAP.Vorgange(i).VorgangerUID <> "" Then
                BAP.Vorgange(i).VorgangerID = ReplaceLinkID(BAP.Vorgange(i).VorgangerUID, True, BAP)
            Else
                BAP.Vorgange(i).VorgangerID = ""
            End If
            If BAP.Vorgange(i).NachfolgerUID <> "" Then
                BAP.Vorgange(i).NachfolgerID = ReplaceLinkID(BAP.Vorgange(i).NachfolgerUID, True, BAP)
            Else
                BAP.Vorgange(i).NachfolgerID = ""
            End If
        Next
    End Sub

    Public Shared Function ReplaceLinkID(ByVal LinkString As String, ByVal UIDtoID As Boolean, ByVal BAP As BauablaufplanStruktur) As String
        Dim TempLink As New LinkType
        Dim LinkArray() As String = Split(LinkString, ";")
        Dim ReturnStr As String = Nothing

        If LinkArray.Length > 1 Then
            'Mehrere Pfade
            For a = 0 To UBound(LinkArray)
                ' Type and offset are written back from the parsed form. Example: "12EA 3 Tage"
                ' becomes "4EA3" when task 12 has Index 4.
                TempLink = GetLinkTyp(LinkArray(a))
                If UIDtoID Then
                    ' A UID or ID that cannot be found is written as -1.
                    TempLink.Vrg = GetVrgIDByVrgUID(CInt(TempLink.Vrg), BAP)
                Else
                    TempLink.Vrg = GetVrgUIDByVrgID(CInt(TempLink.Vrg), BAP)
                End If
                ReturnStr &= CStr(TempLink.Vrg) & CStr(TempLink.Typ) & CStr(TempLink.Offset) & ";"
            Next
        Else
            TempLink = GetLinkTyp(LinkString)
            If UIDtoID Then
                TempLink.Vrg = GetVrgIDByVrgUID(CInt(TempLink.Vrg), BAP)
            Else
                TempLink.Vrg = GetVrgUIDByVrgID(CInt(TempLink.Vrg), BAP)
            End If
            ReturnStr &= CStr(TempLink.Vrg) & CStr(TempLink.Typ) & CStr(TempLink.Offset) & ";"
        End If
        ' Every entry ends with ";", so only the trailing separator is removed.
        ReturnStr = ReturnStr.Remove(ReturnStr.Length - 1, 1)

        Return ReturnStr

    End Function

    ''' <summary>
    ''' Liefert den VRG Index anhand der VRG UID im BAP Struktur
    ''' </summary>
    ''' <param name="VrgUID"></param>
    ''' <param name="BAP"></param>
    ''' <returns></returns>
    Public Shared Function GetVrgIDByVrgUID(ByVal VrgUID As Integer, ByVal BAP As BauablaufplanStruktur) As Integer
        Dim Returnvalue As Integer = -1
        Dim Index As Integer = "-1"
        ' Returns the task's Index field, not its position in the array, or -1 if no task has that
        ' UID.
        Index = Array.FindIndex(BAP.Vorgange, Function(f As BauablaufVorgangeStruktur) f.UID = VrgUID)
        If Index <> -1 Then
            Returnvalue = BAP.Vorgange(Index).Index
        End If
        Return Returnvalue
    End Function

    ''' <summary>
    ''' Liefert die VRG UID anhand der VRG ID im BAP Struktur
    ''' </summary>
    ''' <param name="VrgID"></param>
    ''' <param name="BAP"></param>
    ''' <returns></returns>
    Public Shared Function GetVrgUIDByVrgID(ByVal VrgID As Integer, ByVal BAP As BauablaufplanStruktur) As Integer
        Dim Returnvalue As Integer = -1
        Dim Index As Integer = "-1"
        ' -1 if no task has this Index value.
        Index = Array.FindIndex(BAP.Vorgange, Function(f As BauablaufVorgangeStruktur) f.Index = VrgID)
        If Index <> -1 Then
            Returnvalue = BAP.Vorgange(Index).UID
        End If
        Return Returnvalue
    End Function

    ''' <summary>
    ''' Liefert den Kalender UID anhand des Kalendernamens im Bauablaufplan
    ''' </summary>
    ''' <param name="KalenderName"></param>
    ''' <param name="BAP"></param>
    ''' <returns></returns>
    Public Shared Function GetKalenderUIDByName(ByVal KalenderName As String, ByVal BAP As BauablaufplanStruktur) As Integer
        Dim Returnvalue As Integer = -1
        Dim Index As Integer = -1
        Index = Array.FindIndex(BAP.Kalender, Function(f As BauablaufKalenderStruktur) f.Name = KalenderName)
        If Index <> -1 Then
            Returnvalue = BAP.Kalender(Index).UID
        End If
        Return Returnvalue
    End Function

    ''' <summary>
    ''' Liefert den Kalender Index anhand des Kalendernamens im Bauablaufplan
    ''' </summary>
    ''' <param name="KalenderName"></param>
    ''' <param name="BAP"></param>
    ''' <returns></returns>
    Public Shared Function GetKalenderIndexByName(ByVal KalenderName As String, ByVal BAP As BauablaufplanStruktur) As Integer
        Dim Result As Integer = -1
        ' -1 when there are no calendars or no calendar has that name.
        If BAP.Kalender IsNot Nothing Then Result = Array.FindIndex(BAP.Kalender, Function(f As BauablaufKalenderStruktur) f.Name = KalenderName)
        Return Result
    End Function

    ''' <summary>
    ''' Bestimmt für jeden Vorgang den Kalender, der berücksichtigt werden soll.
    ''' </summary>
    ''' <param name="KalenderUID"></param>
    ''' <param name="BAP"></param>
    ''' <returns></returns>
    Public Shared Function GetKalenderIndexByUID(ByVal KalenderUID As Integer, ByVal BAP As BauablaufplanStruktur) As Integer
        Dim Result As Integer = -1
        ' -1 when there are no calendars or no calendar has that UID.
        If BAP.Kalender IsNot Nothing Then Result = Array.FindIndex(BAP.Kalender, Function(f As BauablaufKalenderStruktur) f.UID = KalenderUID)
        Return Result
    End Function

    Public Shared Function GetKalenderNamebyUID(ByVal KalenderUID As Integer, ByVal BAP As BauablaufplanStruktur) As String
        Dim Index As Integer = -1
        Dim Returnvalue As String = ""
        If BAP.Kalender IsNot Nothing Then
            Index = Array.FindIndex(BAP.Kalender, Function(f As BauablaufKalenderStruktur) f.UID = KalenderUID)
            If Index <> -1 Then Returnvalue = BAP.Kalender(Index).Name
        End If
        Return Returnvalue
    End Function

    Public Shared Sub ChangeKalenderInVorgang(ByVal UID As Integer, ByVal Kalendername As String, ByRef BAP As BauablaufplanStruktur)
        Dim KalenderUID As Integer = GetKalenderUIDByName(Kalendername, BAP)
        ' The task's Index value is used directly as its array position, so it must match that
        ' slot.
        Dim VrgIndex As Integer = GetVrgIDByVrgUID(UID, BAP)
        BAP.Vorgange(VrgIndex).KalenderName = Kalendername
        BAP.Vorgange(VrgIndex).KalenderUID = KalenderUID
    End Sub

    Public Shared Function CheckKalenderDatumIsAT(ByVal Datum As Date, ByVal BAP As BauablaufplanStruktur, ByVal KalenderUID As Integer) As Boolean
        'Bestimmter Wochentag oder freier Tag
        Dim KalenderIndex As Integer = GetKalenderIndexByUID(CInt(KalenderUID), BAP)
        Dim Returnvalue As Boolean = True

        ' -1 means no calendar, and every day then counts as a working day.
        If KalenderUID <> -1 Then
            'Bestimmter Wochentag oder freier Tag
            If Datum.DayOfWeek = DayOfWeek.Monday And Not BAP.Kalender(KalenderIndex).Mon Then
                Returnvalue = False
            ElseIf Datum.DayOfWeek = DayOfWeek.Tuesday And Not BAP.Kalender(KalenderIndex).Die Then
                Returnvalue = False
            ElseIf Datum.DayOfWeek = DayOfWeek.Wednesday And Not BAP.Kalender(KalenderIndex).Mit Then
                Returnvalue = False
            ElseIf Datum.DayOfWeek = DayOfWeek.Thursday And Not BAP.Kalender(KalenderIndex).Don Then
                Returnvalue = False
            ElseIf Datum.DayOfWeek = DayOfWeek.Friday And Not BAP.Kalender(KalenderIndex).Fre Then
                Returnvalue = False
            ElseIf Datum.DayOfWeek = DayOfWeek.Saturday And Not BAP.Kalender(KalenderIndex).Sam Then
                Returnvalue = False
            ElseIf Datum.DayOfWeek = DayOfWeek.Sunday And Not BAP.Kalender(KalenderIndex).Son Then
                Returnvalue = False
            End If
        End If
        Return Returnvalue
    End Function

    Public Shared Function CheckKalenderDatumIsFeiertag(ByVal Datum As Date, ByVal BAP As BauablaufplanStruktur, ByVal KalenderUID As Integer) As Boolean
        'Bestimmter Wochentag oder freier Tag
        Dim KalenderIndex As Integer = GetKalenderIndexByUID(CInt(KalenderUID), BAP)
        Dim Returnvalue As Boolean = False

        'if buchstäblich wegen Feiertage berücksichtigen
        Datum = CDate(Datum.ToShortDateString)

        ' -1 means no calendar, and no day is then a holiday. Range ends are inclusive.
        If KalenderUID <> -1 Then
            'Bestimmter Wochentag oder freier Tag
            For i = 1 To BAP.Kalender(KalenderIndex).AnzahlFeiertage
                Dim tempVonDatum As Date
                Dim tempBisDatum As Date
                tempVonDatum = BAP.Kalender(KalenderIndex).FreieTage(i).von 'Hier gibt es dann einen Laufzeitfehler, wenn der Bereich nicht bekannt ist
                tempVonDatum = CDate(tempVonDatum.ToShortDateString)
                tempBisDatum = BAP.Kalender(KalenderIndex).FreieTage(i).bis 'Hier gibt es dann einen Laufzeitfehler, wenn der Bereich nicht bekannt ist
                tempBisDatum = CStr(tempBisDatum)
                If Datum >= tempVonDatum And Datum <= tempBisDatum Then
                    Returnvalue = True
                    Exit For
                End If
            Next
        End If

        Return Returnvalue

    End Function
End Class
