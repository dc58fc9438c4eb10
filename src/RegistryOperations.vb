''' <summary>
''' Stores the last project's file path, print path and name, a run counter and serial-number values
''' as named values under one fixed HKEY_CURRENT_USER subkey. Every reader first asks ExistKeyValue,
''' so a missing value leaves the reader's default in place instead of reaching a conversion.
''' Writers call SetValue directly, and the project writer first seeds missing values with empty
''' strings.
''' </summary>
Public Class RegistryOperations
    Public Shared Sub WriteLastProjectFilePathToRegistry(ProjRegData As ProjectRegistryData)
        ' check the keys here to avoid exception from Microsoft.Win32.Registry
        If ExistKeyValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "printpath") = False Then
            ' CreateKey stores an empty string. A later GetLastProjectFilePath therefore returns
            ' "" rather than Nothing for any value seeded here but not filled.
            CreateKey("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "printpath")
        End If
        If ExistKeyValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "dir2") = False Then
            CreateKey("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "dir2")
        End If
        If ExistKeyValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "project") = False Then
            CreateKey("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "project")
        End If
        ' VB string comparison treats Nothing as equal to "", so a Nothing or empty path skips all
        ' three writes and leaves the earlier values in place.
        If Not ProjRegData.ProjectFilePath = "" Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "dir2", ProjRegData.ProjectFilePath)
            ' These Nothing comparisons also match empty strings, so an empty print path or name
            ' never overwrites a stored one.
            If Not ProjRegData.ProjectPrintPath = Nothing Then
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "printpath", ProjRegData.ProjectPrintPath)
            End If
            If Not ProjRegData.ProjectName = Nothing Then
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "project", ProjRegData.ProjectName)
            End If
        End If
    End Sub

    Public Shared Function GetLastProjectFilePath() As ProjectRegistryData
        ' Any field whose registry value is missing stays Nothing in the returned structure.
        Dim ProjReg As New ProjectRegistryData

        If ExistKeyValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "printpath") Then
            ProjReg.ProjectPrintPath = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "printpath", Nothing))
        End If
        If ExistKeyValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "dir2") Then
            ProjReg.ProjectFilePath = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "dir2", Nothing))
        End If
        If ExistKeyValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "project") Then
            ProjReg.ProjectName = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "project", Nothing))
        End If
        Return ProjReg
    End Function

    Public Shared Function ExistKeyValue(RegPath As String, Key As String) As Boolean
        Dim ExistKey As Boolean = True

        ' With Nothing as the default, an absent subkey and an absent value both read as Nothing
        ' and count as missing; a stored empty string counts as present.
        If My.Computer.Registry.GetValue(RegPath, Key, Nothing) Is Nothing Then
            ExistKey = False
        End If
        Return ExistKey
    End Function

    Private Shared Sub CreateKey(RegPath As String, Key As String)
        My.Computer.Registry.SetValue(RegPath, Key, "")
    End Sub

    Public Shared Sub SetNumberOfRuns()
        ' The in-memory count always grows, but val1 is only rewritten when it already exists;
        ' this method never creates it.
        CentralDataStore.SoftwareStatus.NumOfRuns = CentralDataStore.SoftwareStatus.NumOfRuns + 1
        If ExistKeyValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "val1") Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "val1", CentralDataStore.SoftwareStatus.NumOfRuns)
        End If
    End Sub

    Public Shared Function GetNumberOfRuns() As Integer
        Dim n As Integer = 0
        If ExistKeyValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "val1") Then
            ' When val1 is absent, n stays 0; otherwise the stored value goes through CInt.
            n = CInt(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "val1", Nothing))
        End If
        Return n
    End Function

    Public Shared Function GetSerialNumberAsByte() As Byte()
        Dim SerialNumberByte() As Byte = Nothing
        If ExistKeyValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "val2") Then
            ' DirectCast succeeds only if val2 holds a Byte array, as a binary registry value
            ' reads back; any other stored type throws InvalidCastException.
            SerialNumberByte = DirectCast(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "val2", Nothing), Byte())
        End If
        Return SerialNumberByte
    End Function

    Public Shared Function GetFormerSerialNumberAsString() As String
        Dim SerialNumber As String = Nothing

        If ExistKeyValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "sn") Then
            SerialNumber = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "sn", Nothing))
        End If
        Return SerialNumber
    End Function

    Public Shared Function GetSerialNumberAsString() As String
        ' This placeholder is returned unchanged when val2 is absent.
        Dim SerialNumber As String = "0000-0000-0000-0000"

        If ExistKeyValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "val2") Then
            SerialNumber = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "val2", Nothing))
        End If
        Return SerialNumber
    End Function

    Public Shared Function GetVersionNumber() As String
        Dim VersionNumber As String = ""

        If ExistKeyValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "version") Then
            VersionNumber = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "version", Nothing))
        End If
        Return VersionNumber
    End Function

    Public Shared Sub SetSerialNumber()
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "val2", CentralDataStore.SoftwareStatus.SerialNumberHex)
        ' GetFormerSerialNumberAsString reads back the value written to sn.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "sn", CentralDataStore.SoftwareStatus.SerialNumberString)
    End Sub

    ''' <summary>
    ''' ProjectFilePath maps to dir2, ProjectName to project, and ProjectPrintPath to printpath.
    ''' </summary>
    Public Structure ProjectRegistryData
        Public ProjectFilePath As String
        Public ProjectName As String
        Public ProjectPrintPath As String
    End Structure

End Class
