' Part of the stand-in for System.Data.OleDb (see OleDbConnection.vb): a command runs its Jet SQL, translated
' by JetSql, on the connection's SQLite file.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbCommand
        Inherits DbCommand

        Private _connection As OleDbConnection
        Private ReadOnly _parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            _connection = connection
        End Sub

        Public Overrides Property CommandText As String = ""
        ''' <summary>
        ''' CommandTimeout is kept but never applied, unlike OleDb, which stops a command after that
        ''' many seconds.
        ''' </summary>
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource
        ''' <summary>
        ''' The transaction set here is stored but never read, unlike OleDb, which runs the command
        ''' in it.
        ''' </summary>
        Protected Overrides Property DbTransaction As DbTransaction

        Public Shadows Property Connection As OleDbConnection
            Get
                Return _connection
            End Get
            Set(value As OleDbConnection)
                _connection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
            Set(value As DbConnection)
                _connection = CType(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        ''' <summary>
        ''' Cancel and Prepare do nothing, unlike OleDb, whose Cancel tries to stop a running
        ''' command and whose Prepare compiles it on the data source.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function

        Private Function Translate(what As String) As List(Of JetStatement)
            If _connection Is Nothing Then Throw New InvalidOperationException(what & ": Connection property has not been initialized.")
            If _connection.State <> ConnectionState.Open Then Throw New InvalidOperationException(what & " requires an open and available Connection. The connection's current state is closed.")
            Return JetSql.Translate(CommandText, _parameters.Items, _connection.Schema)
        End Function

        Private Function ToSqlite(statement As JetStatement) As SqliteCommand
            Dim cmd = _connection.Inner.CreateCommand()
            cmd.CommandText = statement.Text
            For i = 0 To statement.Values.Count - 1
                cmd.Parameters.Add(New SqliteParameter("@p" & (i + 1).ToString(), statement.Values(i)))
            Next
            Return cmd
        End Function

        ''' <summary>Runs all statements (several only for a split ALTER TABLE ... ADD, which is all or nothing as in Jet).</summary>
        Private Function RunAll(statements As List(Of JetStatement)) As Integer
            Dim n As Integer = 0
            Dim tr As SqliteTransaction = If(statements.Count > 1, _connection.Inner.BeginTransaction(), Nothing)
            Try
                For Each st In statements
                    Using cmd = ToSqlite(st)
                        n += cmd.ExecuteNonQuery()
                    End Using
                Next
                If tr IsNot Nothing Then tr.Commit()
            Finally
                If tr IsNot Nothing Then tr.Dispose()
                If statements.Any(Function(st) JetSql.IsDdl(st.Text)) Then _connection.Schema.Clear()
            End Try
            Return n
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Return RunAll(Translate("ExecuteNonQuery"))
        End Function

        ''' <summary>A query gives its rows; any other statement is run (the program sends DDL and DML through Fill).</summary>
        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            ' The behavior flags are ignored, unlike OleDb, which honours ones such as
            ' CloseConnection.
            Dim statements = Translate("ExecuteReader")
            If statements.Count = 1 AndAlso JetSql.IsQuery(statements(0).Text) Then
                Dim cmd = ToSqlite(statements(0))
                Return New OleDbDataReader(cmd.ExecuteReader(), cmd)
            End If
            Return New OleDbDataReader(RunAll(statements))
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using r = ExecuteDbDataReader(CommandBehavior.Default)
                If r.FieldCount > 0 AndAlso r.Read() Then Return r.GetValue(0)
            End Using
            Return Nothing
        End Function
    End Class

End Namespace
