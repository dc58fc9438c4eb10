' Stand-in for System.Data.OleDb with the Microsoft.ACE.OLEDB.12.0 provider (Mono's System.Data.OleDb is not
' implemented, and the ACE provider is a Windows program). A project file is an SQLite file, read and written
' through Mono.Data.Sqlite. Only the members the program uses. The connection keeps the SQLite file open and
' only switches its logical Open/Closed state, because the program opens and closes around every query.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbConnection
        Inherits DbConnection

        Private _connectionString As String = ""
        Private _source As String = ""
        Private _open As Boolean
        Friend Inner As SqliteConnection
        Friend Schema As JetSchema

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>"Provider=...;Data Source=path"; only Data Source is used.</summary>
        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                If _open Then Throw New InvalidOperationException("Not allowed to change the 'ConnectionString' property. The connection's current state is open.")
                _connectionString = If(value, "")
                Dim source As String = ""
                For Each part In _connectionString.Split(";"c)
                    Dim eq = part.IndexOf("="c)
                    If eq > 0 AndAlso part.Substring(0, eq).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then source = part.Substring(eq + 1).Trim()
                Next
                If source <> _source Then ReleaseFile()
                _source = source
            End Set
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return _source
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return SqliteConnection.SQLiteVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(_open, ConnectionState.Open, ConnectionState.Closed)
            End Get
        End Property

        Public Overrides Sub Open()
            If _open Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            If Inner Is Nothing Then
                If _source = "" Then Throw New InvalidOperationException("The ConnectionString property has not been initialized.")
                ' A missing file raises FileNotFoundException in this stub, whereas the ACE
                ' provider reports it as an OleDbException with this same message.
                If Not IO.File.Exists(_source) Then Throw New IO.FileNotFoundException("Could not find file '" & _source & "'.", _source)
                Dim b As New SqliteConnectionStringBuilder()
                b.DataSource = _source
                Inner = New SqliteConnection(b.ToString())
                Inner.Open()
                Schema = New JetSchema(Inner)
            End If
            _open = True
        End Sub

        Public Overrides Sub Close()
            _open = False
        End Sub

        Private Sub ReleaseFile()
            If Inner IsNot Nothing Then
                Inner.Close()
                Inner.Dispose()
                Inner = Nothing
                Schema = Nothing
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            _open = False
            If disposing Then ReleaseFile()
            MyBase.Dispose(disposing)
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            If Not _open Then Throw New InvalidOperationException("The connection is closed.")
            ' The isolation level is ignored and the transaction returned is SQLite's own;
            ' System.Data.OleDb passes the level to the provider and returns an OleDbTransaction.
            Return Inner.BeginTransaction()
        End Function

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function
    End Class

End Namespace
