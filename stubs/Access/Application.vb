' Stand-in for Microsoft Access' COM automation (Microsoft.Office.Interop.Access.Application / _Application).
' The project file is an SQLite file here, which Access cannot compact: CompactRepair leaves the file as it is
' and answers False, so DataBaseCenter.CompactAndRepairDataBase keeps the original.
Namespace Global.Microsoft.Office.Interop.Access

    Public Interface _Application
        Function CompactRepair(SourceFile As String, DestinationFile As String, Optional LogFile As Boolean = False) As Boolean
        Sub CloseCurrentDatabase()
        Sub Quit()
    End Interface

    Public Class Application
        Implements _Application

        Public Function CompactRepair(SourceFile As String, DestinationFile As String, Optional LogFile As Boolean = False) As Boolean Implements _Application.CompactRepair
            Return False
        End Function

        Public Sub CloseCurrentDatabase() Implements _Application.CloseCurrentDatabase
        End Sub

        Public Sub Quit() Implements _Application.Quit
        End Sub
    End Class

End Namespace
