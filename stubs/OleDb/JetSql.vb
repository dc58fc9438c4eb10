' Part of the stand-in for System.Data.OleDb with the Microsoft.ACE.OLEDB.12.0 provider (see OleDbConnection.vb):
' translates the Jet SQL that the program sends into SQLite's dialect, outside quoted literals.
Imports System.Globalization
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>One SQLite statement and the values for its markers @p1, @p2, ...</summary>
    Friend Class JetStatement
        Public Text As String
        Public Values As New List(Of Object)
    End Class

    ''' <summary>Column types of the open file (PRAGMA table_info), read on demand and dropped after DDL.</summary>
    Friend Class JetSchema
        Private ReadOnly con As SqliteConnection
        Private names As HashSet(Of String)
        Private ReadOnly columns As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)

        Public Sub New(c As SqliteConnection)
            con = c
        End Sub

        Public Sub Clear()
            names = Nothing
            columns.Clear()
        End Sub

        Public Function IsTable(name As String) As Boolean
            If names Is Nothing Then
                names = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                Using cmd = con.CreateCommand()
                    cmd.CommandText = "select name from sqlite_master where type='table'"
                    Using r = cmd.ExecuteReader()
                        While r.Read() : names.Add(r.GetString(0)) : End While
                    End Using
                End Using
            End If
            Return names.Contains(name)
        End Function

        Public Function ColumnType(table As String, column As String) As String
            Dim cols As Dictionary(Of String, String) = Nothing
            If Not columns.TryGetValue(table, cols) Then
                cols = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                Using cmd = con.CreateCommand()
                    cmd.CommandText = "PRAGMA table_info([" & table & "])"
                    Using r = cmd.ExecuteReader()
                        While r.Read() : cols(r.GetString(1)) = r.GetString(2).ToUpperInvariant() : End While
                    End Using
                End Using
                columns(table) = cols
            End If
            Dim t As String = Nothing
            cols.TryGetValue(column, t)
            Return t
        End Function
    End Class

    Friend Class JetSql

        Private Enum K
            Space
            Word
            Num
            Str
            Ident
            Param
            Punct
        End Enum

        Private Class Tok
            Public Kind As K
            Public Text As String
            Public Sub New(kind As K, text As String)
                Me.Kind = kind : Me.Text = text
            End Sub
            Public ReadOnly Property Upper As String
                Get
                    Return Text.ToUpperInvariant()
                End Get
            End Property
            Public ReadOnly Property Name As String
                Get
                    Return If(Kind = K.Ident, Text.Substring(1, Text.Length - 2), Text)
                End Get
            End Property
        End Class

        Private Shared ReadOnly Comparisons As String() = {"=", "<", ">", "<=", ">=", "<>", "!="}

        Private Shared Function Tokenize(sql As String) As List(Of Tok)
            Dim list As New List(Of Tok)
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                Dim j As Integer = i + 1
                Dim kind As K
                If Char.IsWhiteSpace(c) Then
                    While j < sql.Length AndAlso Char.IsWhiteSpace(sql(j)) : j += 1 : End While
                    kind = K.Space
                ElseIf c = "'"c Then
                    ' '' inside a literal is a quote, not its end
                    While j < sql.Length AndAlso Not (sql(j) = "'"c AndAlso Not (j + 1 < sql.Length AndAlso sql(j + 1) = "'"c))
                        j += If(sql(j) = "'"c, 2, 1)
                    End While
                    j = Math.Min(j + 1, sql.Length)
                    kind = K.Str
                ElseIf c = "["c Then
                    j = sql.IndexOf("]"c, i) + 1
                    If j = 0 Then j = sql.Length
                    kind = K.Ident
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso j < sql.Length AndAlso Char.IsDigit(sql(j))) Then
                    While j < sql.Length AndAlso (Char.IsDigit(sql(j)) OrElse sql(j) = "."c) : j += 1 : End While
                    If j + 1 < sql.Length AndAlso (sql(j) = "e"c OrElse sql(j) = "E"c) AndAlso (Char.IsDigit(sql(j + 1)) OrElse ((sql(j + 1) = "+"c OrElse sql(j + 1) = "-"c) AndAlso j + 2 < sql.Length AndAlso Char.IsDigit(sql(j + 2)))) Then
                        j += 2
                        While j < sql.Length AndAlso Char.IsDigit(sql(j)) : j += 1 : End While
                    End If
                    kind = K.Num
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c) : j += 1 : End While
                    kind = K.Word
                ElseIf c = "?"c Then
                    kind = K.Param
                ElseIf c = "@"c Then
                    While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c) : j += 1 : End While
                    kind = K.Param
                Else
                    If j < sql.Length AndAlso Comparisons.Contains(sql.Substring(i, 2)) Then j += 1
                    kind = K.Punct
                End If
                list.Add(New Tok(kind, sql.Substring(i, j - i)))
                i = j
            End While
            Return list
        End Function

        ' Rule 7: a number glued to a keyword ("=7and") gets its space.
        Private Shared Function Join(toks As IList(Of Tok)) As String
            Dim sb As New Text.StringBuilder
            For i = 0 To toks.Count - 1
                sb.Append(toks(i).Text)
                If toks(i).Kind = K.Num AndAlso i + 1 < toks.Count AndAlso toks(i + 1).Kind = K.Word Then sb.Append(" ")
            Next
            Return sb.ToString()
        End Function

        Private Shared Function Significant(toks As IList(Of Tok)) As List(Of Integer)
            Dim s As New List(Of Integer)
            For i = 0 To toks.Count - 1
                If toks(i).Kind <> K.Space Then s.Add(i)
            Next
            Return s
        End Function

        ''' <summary>The tokens of toks(first..last) between its top-level commas.</summary>
        Private Shared Function SplitTop(toks As IList(Of Tok), first As Integer, last As Integer) As List(Of List(Of Tok))
            Dim parts As New List(Of List(Of Tok))
            Dim cur As New List(Of Tok)
            Dim depth As Integer = 0
            For i = first To last
                Dim t = toks(i)
                If t.Kind = K.Punct AndAlso t.Text = "(" Then depth += 1
                If t.Kind = K.Punct AndAlso t.Text = ")" Then depth -= 1
                If depth = 0 AndAlso t.Kind = K.Punct AndAlso t.Text = "," Then
                    parts.Add(cur) : cur = New List(Of Tok)
                Else
                    cur.Add(t)
                End If
            Next
            parts.Add(cur)
            Return parts
        End Function

        Private Shared Function Matching(toks As IList(Of Tok), open As Integer) As Integer
            Dim depth As Integer = 0
            For i = open To toks.Count - 1
                If toks(i).Kind = K.Punct AndAlso toks(i).Text = "(" Then depth += 1
                If toks(i).Kind = K.Punct AndAlso toks(i).Text = ")" Then
                    depth -= 1
                    If depth = 0 Then Return i
                End If
            Next
            Return toks.Count - 1
        End Function

        ''' <summary>Rule 1 for one column definition (CREATE TABLE and ALTER TABLE ... ADD).</summary>
        Private Shared Function ColumnDef(def As List(Of Tok)) As String
            Dim s = Significant(def)
            If s.Count < 2 OrElse {"CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK"}.Contains(def(s(0)).Upper) Then Return Join(def).Trim()
            Dim words = s.Select(Function(i) def(i).Upper).ToList()
            Dim auto = words.FindIndex(Function(w) w = "AUTOINCREMENT" OrElse w = "COUNTER")
            If auto >= 0 Then
                If words.Contains("PRIMARY") Then Return def(s(0)).Text & " INTEGER PRIMARY KEY AUTOINCREMENT"
                ' A counter column that is not the primary key becomes a plain INTEGER that SQLite
                ' does not number, unlike Jet, where an AutoNumber column fills itself whether or
                ' not it is the key.
                def(s(auto)).Text = "INTEGER"
                Return Join(def).Trim()
            End If
            Dim after = s(1)
            If s.Count > 2 AndAlso def(s(2)).Text = "(" Then after = Matching(def, s(2))
            Select Case words(1)
                Case "BIT", "YESNO", "LOGICAL", "BOOLEAN"
                    def.Insert(after + 1, New Tok(K.Space, " NOT NULL DEFAULT 0"))
                Case "TEXT", "LONGTEXT", "MEMO", "VARCHAR", "CHAR", "NVARCHAR", "NCHAR", "STRING", "NTEXT"
                    def.Insert(after + 1, New Tok(K.Space, " COLLATE NOCASE"))
            End Select
            Return Join(def).Trim()
        End Function

        Friend Shared Function IsDdl(text As String) As Boolean
            Dim w = text.TrimStart().Split(" "c, vbTab, vbCr, vbLf)(0).ToUpperInvariant()
            Return w = "CREATE" OrElse w = "ALTER" OrElse w = "DROP"
        End Function

        Friend Shared Function IsQuery(text As String) As Boolean
            Dim w = text.TrimStart(" "c, "("c, vbTab, vbCr, vbLf).Split(" "c, vbTab, vbCr, vbLf)(0).ToUpperInvariant()
            Return w = "SELECT" OrElse w = "PRAGMA" OrElse w = "WITH"
        End Function

        Friend Shared Function Translate(sql As String, pars As IList(Of OleDbParameter), schema As JetSchema) As List(Of JetStatement)
            Dim toks = Tokenize(sql)
            Dim s = Significant(toks)
            Dim w As Func(Of Integer, String) = Function(n) If(n < s.Count, toks(s(n)).Upper, "")
            Dim result As New List(Of JetStatement)

            If w(0) = "CREATE" AndAlso w(1) = "TABLE" Then
                Dim open = s.First(Function(i) toks(i).Text = "(")
                Dim close = Matching(toks, open)
                Dim defs = SplitTop(toks, open + 1, close - 1).Select(Function(d) ColumnDef(d))
                result.Add(New JetStatement With {.Text = Join(toks.Take(open + 1).ToList()) & String.Join(", ", defs) & Join(toks.Skip(close).ToList())})
                Return result
            End If

            If w(0) = "CREATE" AndAlso (w(1) = "INDEX" OrElse w(2) = "INDEX") Then
                ' Rule 2: SQLite keeps tables and indexes in one namespace.
                Dim n = If(w(1) = "INDEX", 2, 3)
                If n + 2 < s.Count AndAlso w(n + 1) = "ON" AndAlso String.Equals(toks(s(n)).Name, toks(s(n + 2)).Name, StringComparison.OrdinalIgnoreCase) Then
                    ' The index is stored as ix_ plus its name, unlike Access, where an index may
                    ' share its table's name and keeps the name it was given.
                    toks(s(n)).Text = "ix_" & toks(s(n)).Name
                End If
                result.Add(New JetStatement With {.Text = Join(toks)})
                Return result
            End If

            ' An ALTER COLUMN below returns no statement, so nothing runs and no error is raised,
            ' unlike Jet, which changes the column's type or size.
            If w(0) = "ALTER" AndAlso w(1) = "TABLE" Then
                ' Rule 3: ALTER COLUMN does nothing; ADD a x, b y becomes one ADD COLUMN each.
                If w(3) = "ALTER" Then Return result
                If w(3) = "ADD" AndAlso w(4) <> "CONSTRAINT" AndAlso w(4) <> "PRIMARY" Then
                    Dim first = If(w(4) = "COLUMN", s(4), s(3)) + 1
                    For Each d In SplitTop(toks, first, toks.Count - 1)
                        Dim ds = Significant(d)
                        If ds.Count > 0 AndAlso d(ds(0)).Upper = "COLUMN" Then d.RemoveRange(0, ds(0) + 1)
                        result.Add(New JetStatement With {.Text = "ALTER TABLE " & toks(s(2)).Text & " ADD COLUMN " & ColumnDef(d)})
                    Next
                    Return result
                End If
            End If

            ' Everything else: rules 4, 5 and 6.
            Dim tables = toks.Where(Function(t) (t.Kind = K.Word OrElse t.Kind = K.Ident) AndAlso schema.IsTable(t.Name)).Select(Function(t) t.Name).Distinct(StringComparer.OrdinalIgnoreCase).ToList()
            Dim insertCols = InsertColumns(toks, s)
            Dim st As New JetStatement
            Dim inSet As Boolean = False
            For i = 0 To toks.Count - 1
                Dim t = toks(i)
                Select Case t.Kind
                    Case K.Word
                        If t.Upper = "TRUE" Then t.Text = "-1"
                        If t.Upper = "FALSE" Then t.Text = "0"
                        If t.Upper = "SET" AndAlso w(0) = "UPDATE" Then inSet = True
                        If t.Upper = "WHERE" Then inSet = False
                    Case K.Str
                        If IsDate(TargetType(toks, s, i, insertCols, tables, schema)) Then
                            Dim d As DateTime
                            If DateTime.TryParse(t.Text.Substring(1, t.Text.Length - 2).Replace("''", "'"), CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then t.Text = "'" & IsoDate(d) & "'"
                        End If
                    Case K.Num
                        ' A Yes/No column stores every number but 0 as -1 (True), as Jet does.
                        Dim p = s.IndexOf(i), n As Double
                        If (insertCols.ContainsKey(i) OrElse (inSet AndAlso toks(s(p - 1)).Text = "=")) AndAlso IsBit(TargetType(toks, s, i, insertCols, tables, schema)) AndAlso
                           Double.TryParse(t.Text, NumberStyles.Float, CultureInfo.InvariantCulture, n) AndAlso n <> 0 Then t.Text = "-1"
                    Case K.Param
                        If st.Values.Count >= pars.Count Then Throw New InvalidOperationException("No value given for one or more required parameters.")
                        st.Values.Add(ParamValue(pars(st.Values.Count), TargetType(toks, s, i, insertCols, tables, schema)))
                        t.Text = "@p" & st.Values.Count.ToString()
                End Select
            Next
            st.Text = Join(toks)
            result.Add(st)
            Return result
        End Function

        ''' <summary>
        ''' Dates reach the file as text of this form, so they sort and compare as strings, unlike
        ''' Jet, which keeps a Date/Time value as a number.
        ''' </summary>
        Private Shared Function IsoDate(d As DateTime) As String
            Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        Private Shared Function IsDate(type As String) As Boolean
            Return type IsNot Nothing AndAlso (type.StartsWith("DATE") OrElse type.StartsWith("TIME"))
        End Function

        Private Shared Function IsBit(type As String) As Boolean
            Return type = "BIT" OrElse type = "YESNO" OrElse type = "LOGICAL" OrElse type = "BOOLEAN"
        End Function

        ''' <summary>Rule 5: the value bound to a marker, in the form the Jet column (of type target) stores.</summary>
        Private Shared Function ParamValue(p As OleDbParameter, target As String) As Object
            Dim v = p.Value
            If v Is Nothing OrElse v Is DBNull.Value Then Return DBNull.Value
            If p.TypeSet Then
                Select Case p.OleDbType
                    Case OleDbType.Double : v = Convert.ToDouble(v, CultureInfo.CurrentCulture)
                    Case OleDbType.Integer : v = Convert.ToInt32(v, CultureInfo.CurrentCulture)
                    Case OleDbType.Boolean : v = Convert.ToBoolean(v, CultureInfo.CurrentCulture)
                    Case OleDbType.Date : v = Convert.ToDateTime(v, CultureInfo.CurrentCulture)
                    Case OleDbType.VarWChar, OleDbType.LongVarWChar : v = Convert.ToString(v, CultureInfo.CurrentCulture)
                End Select
            End If
            If TypeOf v Is Boolean Then Return If(CBool(v), -1, 0)
            If TypeOf v Is DateTime Then Return IsoDate(CDate(v))
            Dim d As DateTime, n As Double
            If IsDate(target) AndAlso TypeOf v Is String AndAlso DateTime.TryParse(CStr(v), CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return IsoDate(d)
            If IsBit(target) AndAlso Double.TryParse(Convert.ToString(v, CultureInfo.InvariantCulture), NumberStyles.Float, CultureInfo.InvariantCulture, n) Then Return If(n <> 0, -1, 0)
            Return v
        End Function

        ''' <summary>INSERT INTO t (a, b) VALUES (x, y): the column each single-token value goes to, by token index.</summary>
        Private Shared Function InsertColumns(toks As List(Of Tok), s As List(Of Integer)) As Dictionary(Of Integer, Tok)
            Dim map As New Dictionary(Of Integer, Tok)
            If s.Count < 4 OrElse toks(s(0)).Upper <> "INSERT" OrElse toks(s(1)).Upper <> "INTO" OrElse toks(s(3)).Text <> "(" Then Return map
            Dim colClose = Matching(toks, s(3))
            Dim cols = SplitTop(toks, s(3) + 1, colClose - 1)
            Dim v = s.FindIndex(Function(i) i > colClose)
            If v < 0 OrElse v + 1 >= s.Count OrElse toks(s(v)).Upper <> "VALUES" OrElse toks(s(v + 1)).Text <> "(" Then Return map
            Dim valClose = Matching(toks, s(v + 1))
            Dim n As Integer = 0
            Dim one As Integer = -1, count As Integer = 0
            For i = s(v + 1) + 1 To valClose
                Dim t = toks(i)
                If i = valClose OrElse (t.Kind = K.Punct AndAlso t.Text = ",") Then
                    If count = 1 AndAlso n < cols.Count Then
                        Dim c = cols(n).Where(Function(x) x.Kind <> K.Space).ToList()
                        If c.Count > 0 Then map(one) = c.Last()
                    End If
                    n += 1 : count = 0
                ElseIf t.Kind <> K.Space Then
                    count += 1 : one = i
                End If
            Next
            Return map
        End Function

        ''' <summary>Rule 6: the declared type of the column that the literal or marker at toks(i) goes to or is compared with, or Nothing.</summary>
        Private Shared Function TargetType(toks As List(Of Tok), s As List(Of Integer), i As Integer, insertCols As Dictionary(Of Integer, Tok), tables As List(Of String), schema As JetSchema) As String
            Dim p = s.IndexOf(i)
            Dim col As Tok = Nothing, qual As Tok = Nothing
            If insertCols.ContainsKey(i) Then
                col = insertCols(i)
                If tables.Count > 0 Then qual = toks(s(2))
            ElseIf p >= 2 AndAlso Comparisons.Contains(toks(s(p - 1)).Text) Then
                col = toks(s(p - 2))
                If p >= 4 AndAlso toks(s(p - 3)).Text = "." Then qual = toks(s(p - 4))
            ElseIf p + 2 < s.Count AndAlso Comparisons.Contains(toks(s(p + 1)).Text) Then
                col = toks(s(p + 2))
                If p + 4 < s.Count AndAlso toks(s(p + 3)).Text = "." Then qual = col : col = toks(s(p + 4))
            End If
            If col Is Nothing OrElse (col.Kind <> K.Word AndAlso col.Kind <> K.Ident) Then Return Nothing
            For Each t In tables
                If qual IsNot Nothing AndAlso Not String.Equals(qual.Name, t, StringComparison.OrdinalIgnoreCase) Then Continue For
                Dim type = schema.ColumnType(t, col.Name)
                If type IsNot Nothing Then Return type
            Next
            Return Nothing
        End Function

    End Class

End Namespace
