' Stand-in for DAO (Microsoft.Office.Interop.Access.Dao): DBEngine.CreateDatabase makes a new, empty project file,
' which here is an SQLite file (the OleDb stand-in in stubs/OleDb reads and writes it).
Imports Mono.Data.Sqlite

Namespace Global.Microsoft.Office.Interop.Access.Dao

    Public Class DBEngine
        ' Locale (";LANGID=...;CP=...;COUNTRY=...") only matters to Jet; SQLite stores text as UTF-8.
        Public Function CreateDatabase(Name As String, Locale As String, Optional Options As Object = Nothing) As Database
            If IO.File.Exists(Name) Then Throw New IO.IOException("Database already exists: " & Name)
            Dim con As New SqliteConnection("Data Source=" & Name)
            con.Open()
            Dim cmd = con.CreateCommand()
            cmd.CommandText = "PRAGMA user_version=0"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            Return New Database(con)
        End Function
    End Class

    Public Class Database
        Private con As SqliteConnection

        Friend Sub New(c As SqliteConnection)
            con = c
        End Sub

        Public Sub Close()
            If con IsNot Nothing Then con.Close() : con.Dispose() : con = Nothing
        End Sub
    End Class

End Namespace
