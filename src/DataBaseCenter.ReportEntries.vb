' Reads and writes the construction-report data for one report number through the shared OleDb
' connection dbcon. Each loader fills a DataTable from a SQL string, copies row n into element n
' of a fixed-size structure array, and stores the row total in the Count field of element 0, which
' holds no row data. Text and numeric saves build INSERT or UPDATE strings and pass them to
' ExecuteSQLString. Image saves instead send the bytes as OleDb parameters and open and close
' dbcon themselves. LoadPictures runs GetImageAttributes once per picture, and
' LoadBauleistungForBTB matches stored step IDs against whatever Bauablauf.Vorgange holds when it
' is called.
Imports System.IO
Imports System.Data.OleDb

Partial Public Class DataBaseCenter
    ''' <summary>
    ''' Passes one shared list to GetSingleWordsFromTableField for each listed table and column, so
    ''' the words from every source end up in a single list, which is then sorted and returned.
    ''' </summary>
    Public Shared Function LoadLeistungsWords() As List(Of String)
        Dim SingleSearchwords As New List(Of String)
        SingleSearchwords.Clear()
        GetSingleWordsFromTableField(SingleSearchwords, "leistungen_ref", "bez")
        GetSingleWordsFromTableField(SingleSearchwords, "remarks", "txt")
        GetSingleWordsFromTableField(SingleSearchwords, "intern", "txt")
        GetSingleWordsFromTableField(SingleSearchwords, "behinderungen_daten", "txt_situation")
        GetSingleWordsFromTableField(SingleSearchwords, "behinderungen_daten", "Urs_witt_memo")
        GetSingleWordsFromTableField(SingleSearchwords, "behinderungen_daten", "Urs_Vorl_memo")
        GetSingleWordsFromTableField(SingleSearchwords, "behinderungen_daten", "Urs_Plan_memo")
        GetSingleWordsFromTableField(SingleSearchwords, "behinderungen_daten", "Urs_Anord_memo")
        GetSingleWordsFromTableField(SingleSearchwords, "behinderungen_daten", "Ausw_memo")
        GetSingleWordsFromTableField(SingleSearchwords, "behinderungen_daten", "Urs_witt_memo")
        ' Sort uses the default string comparer, so the order follows the current culture rather
        ' than raw character codes.
        SingleSearchwords.Sort()
        Return SingleSearchwords
    End Function
    ''' <summary>
    ''' Returns elements 0 to 100, with rows in 1 to Count. A 101st row would index past the end and
    ''' raise IndexOutOfRangeException. Only firma and ref_vrg are checked for DBNull; a null in any
    ''' other copied column fails on assignment.
    ''' </summary>
    Public Shared Function LoadBauleistungForBTB(ByVal BTBID As Integer) As CentralDataStore.BauleistungStruktur()
        Dim BTB(100) As CentralDataStore.BauleistungStruktur
        Dim cmdstr As String
        Dim ds As New DataSet
        Dim BauleistungTable As New DataTable
        Dim BauleistungDataAdapter As New OleDbDataAdapter

        cmdstr = "select * from leistungen_ref where ref_btb=" + BTBID.ToString + " order by firma"
        ds.Tables.Add(BauleistungTable)
        BauleistungDataAdapter = New OleDbDataAdapter(cmdstr, dbcon)
        BauleistungDataAdapter.Fill(BauleistungTable)
        Dim anz As Integer = 0
        For Each R As DataRow In BauleistungTable.Rows
            anz = anz + 1
            ' The first row goes to index 1 because anz is incremented before use, which leaves
            ' index 0 free for the count.
            BTB(anz).ID = R.Item("id")
            If Not System.DBNull.Value.Equals(R("firma")) Then
                BTB(anz).Baufirma = R("firma")
            Else
                BTB(anz).Baufirma = ""
            End If
            BTB(anz).Leistungstext = R.Item("bez")
            BTB(anz).Vertrag = R.Item("vertrag")
            BTB(anz).Nachtrag = R.Item("nachtrag")
            BTB(anz).Regie = R.Item("regie")
            BTB(anz).Mangel = R.Item("mangel")
            BTB(anz).Leistungsfaktor = R.Item("lstfaktor")
            ' ref_vrg holds step UIDs separated by semicolons. For "A1;B2", bap is {"A1","B2"},
            ' AnzahlVorgange is 2, and Vorgange is sized 0..2 with matches stored at 1 and 2.
            If Not R.IsNull("ref_vrg") Then
                If R("ref_vrg").ToString <> "" Then
                    BTB(anz).BAPVorgang = R("ref_vrg")
                    Dim bap() As String
                    bap = Split(BTB(anz).BAPVorgang, ";")
                    BTB(anz).BAP.AnzahlVorgange = UBound(bap) + 1
                    ReDim BTB(anz).BAP.Vorgange(UBound(bap) + 1)
                    If BTB(anz).BAPVorgang <> "" Then
                        For iz = 0 To UBound(bap)
                            ' Linear search by UID. A UID with no match returns -1 and leaves that
                            ' slot at its default value, so Vorgange can contain empty entries
                            ' even when AnzahlVorgange counts them.
                            Dim Index As Integer = Array.FindIndex(Bauablauf.Vorgange, Function(x As CentralDataStore.BauablaufVorgangeStruktur) x.UID = bap(iz))
                            If Index <> -1 Then BTB(anz).BAP.Vorgange(iz + 1) = Bauablauf.Vorgange(Index)
                        Next
                    End If
                End If
            End If
        Next

        ' Callers read the number of rows from element 0, not from the array length, which always
        ' stays 101.
        BTB(0).Count = anz
        BauleistungDataAdapter.Dispose()
        ds.Dispose()
        BauleistungTable.Dispose()
        Return BTB
    End Function
    ''' <summary>
    ''' The same loader serves any table that has id, ref_kat, txt and ref_btb columns, chosen by
    ''' TableName. Rows are ordered by category, and the capacity and index-0 count follow
    ''' LoadBauleistungForBTB.
    ''' </summary>
    Public Shared Function LoadRemarksInternForBTB(ByVal BTBID As Integer, ByVal TableName As String) As CentralDataStore.RemarksInternStruktur()
        Dim BTB(100) As CentralDataStore.RemarksInternStruktur
        Dim cmdstr As String
        Dim ds As New DataSet
        Dim BauleistungTable As New DataTable
        Dim BauleistungDataAdapter As New OleDbDataAdapter

        ' TableName is inserted into the SQL as given, so it must be an exact table name.
        cmdstr = "select * from " + TableName + " where ref_btb=" + BTBID.ToString + " order by ref_kat"
        ds.Tables.Add(BauleistungTable)
        BauleistungDataAdapter = New OleDbDataAdapter(cmdstr, dbcon)
        BauleistungDataAdapter.Fill(BauleistungTable)
        Dim anz As Integer = 0
        For Each R As DataRow In BauleistungTable.Rows
            anz = anz + 1
            BTB(anz).ID = R.Item("id")
            BTB(anz).RefKat = R.Item("ref_kat")
            BTB(anz).Text = R.Item("txt")
        Next
        BTB(0).Count = anz
        BauleistungDataAdapter.Dispose()
        ds.Dispose()
        BauleistungTable.Dispose()
        Return BTB
    End Function

    ''' <summary>
    ''' A NoticeDBID of -1 inserts a new row. Any other value updates the row with that id, and all
    ''' three columns are rewritten.
    ''' </summary>
    Public Shared Sub SaveRemarkInternToBTB(ByVal BTBID As Integer, ByVal Notice As CentralDataStore.RemarksInternStruktur, ByVal TableName As String, ByVal NoticeDBID As Integer)
        Dim sqlstring As String
        If NoticeDBID = -1 Then
            ' Single quotes in the text are doubled so the SQL literal stays intact: it's becomes
            ' 'it''s'.
            sqlstring = "insert into " + TableName + "(ref_btb,ref_kat,txt) values(" + BTBID.ToString + "," & Notice.RefKat.ToString & "," & "'" & Replace(Notice.Text, "'", "''") & "')"
            ExecuteSQLString(sqlstring)
            Exit Sub
        End If

        If NoticeDBID <> -1 Then
            sqlstring = "update " + TableName + " set "
            sqlstring = sqlstring + "ref_btb=" + BTBID.ToString + ","
            sqlstring = sqlstring + "ref_kat=" & Notice.RefKat.ToString & ","
            sqlstring = sqlstring + "txt='" & Replace(Notice.Text, "'", "''") & "' "
            sqlstring = sqlstring + "where id=" + NoticeDBID.ToString
            ExecuteSQLString(sqlstring)
        End If
    End Sub

    ''' <summary>
    ''' Builds one UPDATE for report row nr=BTBID. Each optional numeric clause is added only when
    ''' its text is non-empty and parses as a number, so a blank or unreadable value leaves the
    ''' stored column unchanged. Every clause ends with a comma except the last, ende_arbeiten, so
    ''' the SET list stays valid whichever clauses are left out.
    ''' </summary>
    Public Shared Sub SaveGeneralDataToBTB(ByVal BTBID As Integer, ByVal BTB As CentralDataStore.BautagesberichtStruktur)
        Dim SQLCommand As String
        SQLCommand = "update bautagesbericht set "

        SQLCommand = SQLCommand + "verfasser='" & Replace(BTB.Bearbeiter, "'", "''") & "',"

        Dim NumberText As String = ""

        ' NumberText is reused for every field. Each successful call overwrites it before it is
        ' appended.
        If BTB.Temp_min <> "" AndAlso TryFormatSqlNumber(BTB.Temp_min, NumberText) Then
            SQLCommand = SQLCommand + "mintemp=" & NumberText & ","
        End If

        If BTB.Temp_max <> "" AndAlso TryFormatSqlNumber(BTB.Temp_max, NumberText) Then
            SQLCommand = SQLCommand + "maxtemp=" & NumberText & ","
        End If

        If BTB.TempBauteil <> "" AndAlso TryFormatSqlNumber(BTB.TempBauteil, NumberText) Then
            SQLCommand = SQLCommand + "bauteiltemp=" & NumberText & ","
        End If
        SQLCommand = SQLCommand + "witterung='" & Replace(BTB.SonstWitt, "'", "''") & "',"
        If BTB.WindV <> "" AndAlso TryFormatSqlNumber(BTB.WindV, NumberText) Then
            SQLCommand = SQLCommand + "windgeschw=" & NumberText & ","
        End If
        SQLCommand = SQLCommand + "windeinheit='" & Replace(BTB.WindE, "'", "''") & "',"

        ' The flag values are written through ToString without quotes, so their text must be
        ' something the database accepts as a literal.
        SQLCommand = SQLCommand + "sonne=" & BTB.FlagSonne.ToString + ","
        SQLCommand = SQLCommand + "wind=" & BTB.FlagWind.ToString + ","
        SQLCommand = SQLCommand + "regen=" & BTB.FlagRegen.ToString + ","
        SQLCommand = SQLCommand + "schnee=" & BTB.FlagSchnee.ToString + ","
        SQLCommand = SQLCommand + "frost=" & BTB.FlagFrost.ToString + ","
        SQLCommand = SQLCommand + "flag_personal=" & BTB.FlagPersonal.ToString + ","
        SQLCommand = SQLCommand + "flag_gerat=" & BTB.FlagGerate.ToString + ","
        SQLCommand = SQLCommand + "flag_bauleistung=" & BTB.FlagLeistung.ToString + ","

        ' Times are written as current-culture short time strings inside quotes, so the database
        ' must be able to read that format.
        SQLCommand = SQLCommand + "beginn_arbeiten='" & BTB.BstZeitVon.ToShortTimeString + "',"
        SQLCommand = SQLCommand + "ende_arbeiten='" & BTB.BstZeitBis.ToShortTimeString + "'"
        SQLCommand = SQLCommand + " where nr=" + BTBID.ToString
        ExecuteSQLString(SQLCommand)
    End Sub

    ''' <summary>
    ''' Treats a comma as the decimal mark by turning it into a dot, then parses and prints with the
    ''' invariant culture, so the SQL always gets a dot. "12,5" gives "12.5". "1.000,5" becomes
    ''' "1.000.5", which fails, so Result is "" and the method returns False.
    ''' </summary>
    Private Shared Function TryFormatSqlNumber(ByVal Value As String, ByRef Result As String) As Boolean
        Dim Number As Double
        If Double.TryParse(Value.Replace(",", "."), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Number) Then
            Result = Number.ToString(Globalization.CultureInfo.InvariantCulture)
            Return True
        End If
        Result = ""
        Return False
    End Function

    ''' <summary>
    ''' The new report number is the highest existing nr plus one (41 gives 42), with "0" passed as
    ''' the third argument of the lookup. The insert sets only nr and datum, and the date goes in as
    ''' a current-culture short date string.
    ''' </summary>
    Public Shared Function CreateNewBTB(ByVal datum As Date) As Integer
        Dim NewBTBID As Integer
        Dim cmdstr As String
        NewBTBID = CInt(GetSingleDBFieldValue("select max(nr) as maxnr from bautagesbericht", "maxnr", "0")) + 1

        cmdstr = "insert into bautagesbericht (nr,datum) values(" + NewBTBID.ToString + ","
        cmdstr = cmdstr + "'" & datum.ToShortDateString & "')"

        ExecuteSQLString(cmdstr)
        Return NewBTBID
    End Function

    ''' <summary>
    ''' Returns Nothing when there is no row or when bild is null or empty. If several rows matched,
    ''' the last one with image bytes would win.
    ''' </summary>
    Public Shared Function LoadFullSizePicture(ByVal ImgID As Integer) As System.Drawing.Bitmap
        Dim bld As System.Drawing.Bitmap
        bld = Nothing
        Dim ds As New DataSet
        Dim cmdstr As String
        Dim BLDTable As New DataTable
        Dim BLDDataAdapter As New OleDbDataAdapter

        cmdstr = "select * from bilder where id=" + ImgID.ToString

        ds.Tables.Add(BLDTable)
        BLDDataAdapter = New OleDbDataAdapter(cmdstr, dbcon)
        BLDDataAdapter.Fill(BLDTable)
        Dim PBox As New System.Windows.Forms.PictureBox
        For Each R As DataRow In BLDTable.Rows
            If Not System.DBNull.Value.Equals(R("bild")) Then
                Dim BilderBin() As Byte = R("bild") 'Bild laden
                If BilderBin.Length > 0 Then
                    Dim imageConverter As New System.Drawing.ImageConverter
                    ' ImageConverter turns the stored bytes back into an image, and the result is
                    ' assigned to the Bitmap variable.
                    bld = imageConverter.ConvertFrom(BilderBin)
                End If
            End If
        Next

        Return bld
    End Function
    ''' <summary>
    ''' Typ 1 selects pictures linked directly by ref_btb. Typ 3 selects pictures that have a
    ''' bilder_ref row with typ 3 and ref_typ equal to BTBID. Any other Typ leaves the query text
    ''' empty.
    ''' </summary>
    Public Shared Function LoadPictures(ByVal BTBID As Integer, ByVal Typ As Integer, Optional ByVal LoadFullSize As Boolean = False) As CentralDataStore.PictureStrukture()
        ' Starts with room for 10000 entries and is trimmed to Count+1 after the loop, so element
        ' 0 again carries only the count.
        Dim bilder(10000) As CentralDataStore.PictureStrukture
        Dim cmdstr As String
        cmdstr = ""
        Dim ds As New DataSet

        Dim BLDTable As New DataTable
        Dim BLDDataAdapter As New OleDbDataAdapter

        If Typ = 1 Then
            cmdstr = "select * from bilder where ref_btb=" + BTBID.ToString + " and typ=" + Typ.ToString
        ElseIf Typ = 3 Then
            cmdstr = "SELECT bilder.id, bilder.ref_btb, bilder.typ, bilder.txt, bilder.bild, bilder.file, bilder.datum_bild, bilder.datum_exif, bilder.show, bilder.thumb, bilder.selected, bilder.print_btb, bilder.print_bb, bilder.print_global, bilder_ref.ref_bild, bilder_ref.typ, bilder_ref.ref_typ "
            cmdstr = cmdstr & "FROM bilder Left JOIN bilder_ref ON bilder.id = bilder_ref.ref_bild "
            cmdstr = cmdstr + "where bilder_ref.typ=3 and bilder_ref.ref_typ=" + BTBID.ToString
        End If

        ds.Tables.Add(BLDTable)
        BLDDataAdapter = New OleDbDataAdapter(cmdstr, dbcon)
        BLDDataAdapter.Fill(BLDTable)
        Dim PBox As New System.Windows.Forms.PictureBox
        Dim Zaehler As Integer = 0
        For Each R As DataRow In BLDTable.Rows
            Zaehler = Zaehler + 1
            bilder(Zaehler).ID = R("id") 'Bild-ID
            bilder(Zaehler).ref_BTB = R("ref_btb")
            bilder(Zaehler).DateImage = R("datum_bild")
            bilder(Zaehler).DateExif = R("datum_exif") 'ExifDatum
            bilder(Zaehler).FileName = R("file") 'Originaler Dateiname
            If Not System.DBNull.Value.Equals(R("txt")) Then
                bilder(Zaehler).Text = R("txt")
            End If
            bilder(Zaehler).Print.BTB = R("print_btb") 'Druckfelder belegen
            bilder(Zaehler).Print.BHA = R("print_bb")
            bilder(Zaehler).Print.Auswertung = R("print_global")
            bilder(Zaehler).ImageTyp = Typ

            ' The full image is decoded only on request, while the thumbnail below is always
            ' decoded, which keeps list loads lighter.
            If LoadFullSize = True And Not System.DBNull.Value.Equals(R("bild")) Then
                Dim BilderBin() As Byte = R("bild") 'Bild laden
                If BilderBin.Length > 0 Then
                    Dim imageConverter As New System.Drawing.ImageConverter
                    bilder(Zaehler).Image = imageConverter.ConvertFrom(BilderBin)
                    imageConverter = Nothing
                End If
            End If
            Dim BilderBinThumb() As Byte = R("thumb") 'Bild laden
            If BilderBinThumb.Length > 0 Then
                Dim imageConverterThumb As New System.Drawing.ImageConverter
                bilder(Zaehler).Thumb = imageConverterThumb.ConvertFrom(BilderBinThumb)
                imageConverterThumb = Nothing
            End If
            ' Runs one extra query per picture. Because attribute arrays leave index 0 unused,
            ' Length - 1 equals the number of attribute rows.
            bilder(Zaehler).Attributes = GetImageAttributes(bilder(Zaehler).ID) 'Zusatz-Info zum Bild laden
            bilder(Zaehler).CountAttributes = bilder(Zaehler).Attributes.Length - 1
        Next
        bilder(0).Count = Zaehler
        ' ReDim Preserve keeps elements 0..Zaehler and drops the unused capacity.
        ReDim Preserve bilder(Zaehler)
        BLDDataAdapter.Dispose()
        ds.Dispose()
        BLDTable.Dispose()

        Return bilder
    End Function

    ''' <summary>
    ''' ImageID is concatenated into the SQL as text. Rows fill indexes 1 to Zeile, and the array is
    ''' then trimmed, so no matching rows gives an array of length 1. More than 1000 rows would
    ''' overflow the initial array.
    ''' </summary>
    Public Shared Function GetImageAttributes(ByVal ImageID As String) As CentralDataStore.PictureAttributesStruktur()
        Dim Attributes(1000) As CentralDataStore.PictureAttributesStruktur
        Dim ds As New DataSet
        Dim ImageTable As New DataTable
        Dim ImageDapter As New OleDbDataAdapter()
        Dim Zeile As Integer

        Dim cmdstr As String = "Select * from bilder_ref where ref_bild=" + ImageID
        ds.Tables.Add(ImageTable)
        ImageDapter = New OleDbDataAdapter(cmdstr, dbcon)
        ImageDapter.Fill(ImageTable)

        Zeile = 0
        For Each R As DataRow In ImageTable.Rows
            Zeile = Zeile + 1
            Attributes(Zeile).Typ = R.Item("typ")
            Attributes(Zeile).RefTyp = R.Item("ref_typ")
        Next
        ReDim Preserve Attributes(Zeile)

        ImageDapter.Dispose()
        ds.Dispose()
        ImageTable.Dispose()
        Return Attributes

    End Function
    ''' <summary>
    ''' The UPDATE has no WHERE clause, so the logo is written to every row of projekt. The
    ''' connection is opened here and closed in Finally, so dbcon is expected to be closed on entry.
    ''' </summary>
    Public Shared Sub SaveLogoInDB(ByVal Img As Image)
        Dim cmd As String = ""
        cmd = "update projekt set logo=@bild"
        Dim imageConverter As New System.Drawing.ImageConverter
        Dim Bild() As Byte = imageConverter.ConvertTo(Img, GetType(Byte()))
        Dim dbcmd As New System.Data.OleDb.OleDbCommand(cmd, dbcon)
        dbcmd.Connection.Open()
        Try
            dbcmd.Parameters.Add("@bild", System.Data.OleDb.OleDbType.LongVarBinary).Value = Bild
            dbcmd.ExecuteNonQuery()
        Finally
            dbcmd.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The thumbnail is 300 pixels wide, with its height scaled by the aspect ratio: 1200x800 gives
    ''' 300x200. Bild is a structure passed ByVal, so assigning Bild.Thumb changes only this copy
    ''' and the caller does not see it.
    ''' </summary>
    Public Shared Sub SaveImageinDB(ByVal Bild As CentralDataStore.PictureStrukture)
        Dim ThumbHeight As Double = Bild.Image.Height / Bild.Image.Width
        Bild.Thumb = Bild.Image.GetThumbnailImage(300, 300 * ThumbHeight, Nothing, Nothing)
        Dim cmd As String = "insert into bilder (ref_btb, Typ, txt, datum_bild, datum_exif, File, bild,thumb) values("
        cmd = cmd + Bild.ref_BTB.ToString + ","
        ' Source is the value stored in the Typ column. The dates below are written as
        ' current-culture ToString text.
        cmd = cmd + Bild.Source.ToString + ","
        cmd = cmd + "'" & Replace(Bild.Text, "'", "''") & "',"
        cmd = cmd + "'" + Bild.DateImage.ToString + "',"
        cmd = cmd + "'" + Bild.DateExif.ToString + "',"
        cmd = cmd + "'" & Replace(Bild.FileName, "'", "''") & "',"
        ' OleDb binds parameters by position, not by name, so the two Add calls must stay in the
        ' same order as @bild and @thumb here.
        cmd = cmd + "@bild,@thumb)"
        Dim imageConverter As New System.Drawing.ImageConverter
        Dim BildbinFull() As Byte = imageConverter.ConvertTo(Bild.Image, GetType(Byte()))
        Dim BildbinThumb() As Byte = imageConverter.ConvertTo(Bild.Thumb, GetType(Byte()))

        Dim dbcmd As New System.Data.OleDb.OleDbCommand(cmd, dbcon)
        dbcmd.Connection.Open()
        Try
            dbcmd.Parameters.Add("@bild", System.Data.OleDb.OleDbType.LongVarBinary).Value = BildbinFull
            dbcmd.Parameters.Add("@thumb", System.Data.OleDb.OleDbType.LongVarBinary).Value = BildbinThumb
            dbcmd.ExecuteNonQuery()
        Finally
            dbcmd.Connection.Close()
        End Try
    End Sub


End Class
