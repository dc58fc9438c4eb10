Imports Microsoft.Win32

''' <summary>The program's start (MainWindow_Load) and its licence check (SoftwareStatus.SetStatus).</summary>
Public Class StartTests

    ''' <summary>
    ''' Deletes the whole licence key under the current user. The False argument means no error is
    ''' raised when the key is already absent, so each test starts with no stored licence.
    ''' </summary>
    Private Shared Sub ClearLicenceRegistry()
        Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\Qualevo", False)
    End Sub

    <Fact>
    Public Sub StartShowsDemoMessageAndMainWindow()
        ClearLicenceRegistry()
        ' While the window loads, AnswerDialogs closes each message box with OK and collects its
        ' text, so the demo notice can be checked.
        Dim messages = AnswerDialogs(DialogResult.OK, Sub() Main.Show())
        Try
            Assert.Contains(messages, Function(m) m.Contains("Demo-Version"))
            Assert.True(Main.Visible)
            Assert.True(CentralDataStore.SoftwareStatus.DemoRun)
            Assert.Equal(" DEMO - VERSION", CentralDataStore.SoftwareStatus.DemoText)
            ' The first run stores the default serial.
            Assert.Equal("0000-0000-0000-0000", Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "sn", Nothing))
        Finally
            ' Closing in Finally keeps the shared default MainWindow from staying open when an
            ' assertion fails.
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UnknownSerialIsRefused()
        ClearLicenceRegistry()
        ' val2 holds the serial as bytes in the default encoding and sn holds the same serial as
        ' text, yet the licence check is expected to refuse it.
        Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "val2", Text.Encoding.Default.GetBytes("1234-5678-9012-3456"))
        Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Qualevo\Data", "sn", "1234-5678-9012-3456")
        Try
            Dim messages = AnswerDialogs(DialogResult.OK, Sub() SoftwareStatus.SetStatus())
            Assert.Contains(messages, Function(m) m.Contains("Ungültige Software-Lizens!"))
            Assert.False(CentralDataStore.SoftwareStatus.DemoRun)
            Assert.False(CentralDataStore.SoftwareStatus.FoundDongle)
            Assert.Equal("", CentralDataStore.SoftwareStatus.DemoText)
        Finally
            ' Removes the refused serial so later tests do not read it.
            ClearLicenceRegistry()
        End Try
    End Sub

End Class
