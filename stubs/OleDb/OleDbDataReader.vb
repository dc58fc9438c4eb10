' Part of the stand-in for System.Data.OleDb (see OleDbConnection.vb): the reader gives values in the types the
' ACE provider gives: INTEGER as Integer, BIT as Boolean, FLOAT as Double, OLEOBJECT as Byte(), DATETIME as
' DateTime, text as String. OleDbEnumerator lists the one provider this stand-in replaces.
Imports System.Data.Common
Imports System.Globalization

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbDataReader
        Inherits DbDataReader

        Private ReadOnly _inner As DbDataReader
        Private ReadOnly _command As IDisposable
        Private ReadOnly _jet As Boolean
        Private ReadOnly _affected As Integer
        Private _kinds As Char()
        Private _closed As Boolean

        ''' <summary>Rows of an SQLite query, typed as Jet types them.</summary>
        Friend Sub New(inner As DbDataReader, command As IDisposable)
            _inner = inner
            _command = command
            _jet = True
        End Sub

        ''' <summary>Rows as they are (the provider list).</summary>
        Friend Sub New(inner As DbDataReader)
            _inner = inner
        End Sub

        ''' <summary>No rows: a statement that was not a query.</summary>
        Friend Sub New(recordsAffected As Integer)
            _affected = recordsAffected
        End Sub

        Private Function Kind(i As Integer) As Char
            If Not _jet Then Return "R"c
            If _kinds Is Nothing Then
                ReDim _kinds(_inner.FieldCount - 1)
                For c = 0 To _kinds.Length - 1
                    Select Case _inner.GetDataTypeName(c).ToUpperInvariant().Split("("c, " "c)(0)
                        ' SMALLINT is read as Integer here, whereas the ACE provider gives it as
                        ' Int16.
                        Case "INTEGER", "INT", "LONG", "SMALLINT", "COUNTER", "AUTOINCREMENT" : _kinds(c) = "I"c
                        Case "BIT", "YESNO", "LOGICAL", "BOOLEAN" : _kinds(c) = "B"c
                        ' REAL and SINGLE are read as Double here, whereas the ACE provider gives
                        ' them as Single.
                        Case "FLOAT", "DOUBLE", "REAL", "SINGLE" : _kinds(c) = "D"c
                        Case "OLEOBJECT", "LONGBINARY", "BLOB", "BINARY", "VARBINARY", "IMAGE" : _kinds(c) = "O"c
                        Case "DATETIME", "DATE", "TIME", "TIMESTAMP" : _kinds(c) = "T"c
                        Case "TEXT", "LONGTEXT", "MEMO", "VARCHAR", "CHAR", "NVARCHAR", "NCHAR", "STRING", "NTEXT" : _kinds(c) = "S"c
                        ' Declared types outside these lists come back as SQLite gives them, not
                        ' converted to the ACE provider's types.
                        Case Else : _kinds(c) = "R"c
                    End Select
                Next
            End If
            Return _kinds(i)
        End Function

        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Select Case Kind(ordinal)
                Case "I"c : Return GetType(Integer)
                Case "B"c : Return GetType(Boolean)
                Case "D"c : Return GetType(Double)
                Case "O"c : Return GetType(Byte())
                Case "T"c : Return GetType(DateTime)
                Case "S"c : Return GetType(String)
            End Select
            Return _inner.GetFieldType(ordinal)
        End Function

        Public Overrides Function GetValue(ordinal As Integer) As Object
            Dim k = Kind(ordinal)
            If k = "R"c Then Return _inner.GetValue(ordinal)
            If _inner.IsDBNull(ordinal) Then Return DBNull.Value
            If k = "T"c Then
                ' Stored as yyyy-MM-dd HH:mm:ss; anything else is read as current-culture text.
                Dim d As DateTime
                If DateTime.TryParseExact(_inner.GetString(ordinal), {"yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d) OrElse
                   DateTime.TryParse(_inner.GetString(ordinal), CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
                ' Date text that parses in neither format reads as DBNull, so IsDBNull also
                ' reports True for it.
                Return DBNull.Value
            End If
            Dim v = _inner.GetValue(ordinal)
            Select Case k
                Case "I"c : Return Convert.ToInt32(v, CultureInfo.InvariantCulture)
                Case "B"c
                    Dim n As Double
                    If TypeOf v Is String AndAlso Double.TryParse(CStr(v), NumberStyles.Float, CultureInfo.InvariantCulture, n) Then Return n <> 0
                    Return Convert.ToBoolean(v, CultureInfo.InvariantCulture)
                Case "D"c : Return Convert.ToDouble(v, CultureInfo.InvariantCulture)
                Case "S"c : Return Convert.ToString(v, CultureInfo.InvariantCulture)
            End Select
            Return v
        End Function

        Public Overrides Function GetValues(values() As Object) As Integer
            Dim n = Math.Min(values.Length, FieldCount)
            For i = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return If(_inner Is Nothing, 0, _inner.FieldCount)
            End Get
        End Property

        Public Overrides Function Read() As Boolean
            Return _inner IsNot Nothing AndAlso _inner.Read()
        End Function

        Public Overrides Function NextResult() As Boolean
            ' Always False, even if the inner SQLite reader holds a further result set; the real
            ' reader would move on to it.
            Return False
        End Function

        Public Overrides Function GetName(ordinal As Integer) As String
            Return _inner.GetName(ordinal)
        End Function

        Public Overrides Function GetOrdinal(name As String) As Integer
            For i = 0 To FieldCount - 1
                If String.Equals(GetName(i), name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Throw New IndexOutOfRangeException(name)
        End Function

        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return _inner.GetDataTypeName(ordinal)
        End Function

        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return GetValue(ordinal) Is DBNull.Value
        End Function

        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return _inner IsNot Nothing AndAlso _inner.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _closed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return If(_inner Is Nothing, _affected, _inner.RecordsAffected)
            End Get
        End Property

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides Sub Close()
            If _closed Then Return
            _closed = True
            If _inner IsNot Nothing Then _inner.Close()
            ' Closing also disposes the command the reader came from, which the real
            ' OleDbDataReader does not do.
            If _command IsNot Nothing Then _command.Dispose()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Function GetSchemaTable() As DataTable
            ' The real reader returns a table that describes each column; this stub throws
            ' instead.
            Throw New NotSupportedException()
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function

        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return CBool(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return CByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
            Dim b = CType(GetValue(ordinal), Byte())
            If buffer Is Nothing Then Return b.Length
            Dim n = CInt(Math.Max(0, Math.Min(length, b.Length - dataOffset)))
            Array.Copy(b, dataOffset, buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return CStr(GetValue(ordinal))(0)
        End Function

        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer() As Char, bufferOffset As Integer, length As Integer) As Long
            Dim s = CStr(GetValue(ordinal))
            If buffer Is Nothing Then Return s.Length
            Dim n = CInt(Math.Max(0, Math.Min(length, s.Length - dataOffset)))
            s.CopyTo(CInt(dataOffset), buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetDateTime(ordinal As Integer) As Date
            Return CDate(GetValue(ordinal))
        End Function

        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return CDec(GetValue(ordinal))
        End Function

        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return CDbl(GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return CSng(GetValue(ordinal))
        End Function

        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return CType(GetValue(ordinal), Guid)
        End Function

        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return CShort(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return CInt(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return CLng(GetValue(ordinal))
        End Function

        Public Overrides Function GetString(ordinal As Integer) As String
            Return CStr(GetValue(ordinal))
        End Function
    End Class

    Public NotInheritable Class OleDbEnumerator
        ''' <summary>The installed OLE DB providers: column 0 (SOURCES_NAME) holds each provider's name.</summary>
        Public Shared Function GetRootEnumerator() As OleDbDataReader
            ' Gives one fixed row with two columns, whereas the real enumerator lists every
            ' installed provider with further columns such as SOURCES_PARSENAME and SOURCES_TYPE.
            Dim t As New DataTable()
            t.Columns.Add("SOURCES_NAME", GetType(String))
            t.Columns.Add("SOURCES_DESCRIPTION", GetType(String))
            t.Rows.Add("Microsoft.ACE.OLEDB.12.0", "Project files as SQLite files (stubs/OleDb)")
            Return New OleDbDataReader(t.CreateDataReader())
        End Function
    End Class

End Namespace
