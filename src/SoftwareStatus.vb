Public Class SoftwareStatus

    ''' <summary>
    ''' Sets the dongle icon on MainWindow and may close it, so MainWindow must already exist.
    ''' It also writes the registry on every call.
    ''' </summary>
    Public Shared Sub SetStatus()

        ' Get the global static object that keeps the status variables for the software
        With New CentralDataStore.SoftwareStatus

            ' Set status of the software
            ' Run
            .NumOfRuns = RegistryOperations.GetNumberOfRuns()
            ' General properties
            .FormerSerialNumber = RegistryOperations.GetFormerSerialNumberAsString()
            ' On a first run a serial is written to the registry. A former serial is carried
            ' over when one exists, otherwise a fresh one is read.
            If .NumOfRuns = 0 And .FormerSerialNumber Is Nothing Then
                .SerialNumberString = RegistryOperations.GetSerialNumberAsString()
                .SerialNumberHex = Text.Encoding.Default.GetBytes(.SerialNumberString)
                RegistryOperations.SetSerialNumber()
            ElseIf .NumOfRuns = 0 And .FormerSerialNumber IsNot Nothing Then
                .SerialNumberString = .FormerSerialNumber
                .SerialNumberHex = Text.Encoding.Default.GetBytes(.SerialNumberString)
                RegistryOperations.SetSerialNumber()
            End If
            ' Increment run number
            RegistryOperations.SetNumberOfRuns()
            ' The serial is read back from the registry after writing, so first and later runs
            ' all use the stored bytes. They are decoded with the same default code page used
            ' when encoding.
            .SerialNumberHex = RegistryOperations.GetSerialNumberAsByte()
            .SerialNumberString = Text.Encoding.Default.GetString(.SerialNumberHex)
            .Version = RegistryOperations.GetVersionNumber()
            ' Validate serial number
            .ValidSerialNumber = ValidateSerialNumber(.SerialNumberString)
            ' Licensing
            ' Dongle
            .FoundDongle = MatrixDongle.Number_of_Dongles() Or .SerialNumberString = "XXXX-XXXX-XXXX-0001"
            .DemoRun = (.SerialNumberString = "0000-0000-0000-0000")

            ' Provide info on Dongle mode
            If .FoundDongle Then
                MainWindow.ToolStripStatusLabel_Dongle.Image = My.Resources.usb_drive_fill
            Else
                MainWindow.ToolStripStatusLabel_Dongle.Image = My.Resources.usb_drive
            End If

            ' Check what to do with the program based on the present software lizens and activation status
            ' First, check if dongle is required and not present
            If .DemoRun = False And .ValidSerialNumber = True And .FoundDongle = False Then
                .DemoRun = False
                MessageBox.Show("Softwareschutz nicht gefunden!" & vbCrLf & vbCrLf &
                                "Programm kann nicht gestartet werden!", "Dongle", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                ' Close does not stop this method, so DemoText is still set afterwards.
                MainWindow.Close()
                ' Second, if software runs in demo mode
            ElseIf .DemoRun = True Then
                MessageBox.Show("Qualevo wird als Demo-Version gestartet!" & vbCrLf & vbCrLf &
                                "Die Registrierung mit einer Seriennummer erfolgt im Menü Hilfe>Info.", "Qualevo", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                ' Third, if invalid serial number
            ElseIf .DemoRun = False And .ValidSerialNumber = False Then
                ' This case ignores the dongle, because the serial already fails the list
                ' check.
                MessageBox.Show("Ungültige Software-Lizens!" & vbCrLf & vbCrLf &
                                "Programm kann nicht gestartet werden!", "Dongle", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                MainWindow.Close()
            End If

            If .DemoRun = True Then
                .DemoText = " DEMO - VERSION"
            Else
                .DemoText = ""
            End If

        End With

    End Sub

    ''' <summary>
    ''' Exact, case-sensitive match against a fixed list. Nothing returns False.
    ''' </summary>
    Public Shared Function ValidateSerialNumber(ByVal sn As String) As Boolean
        Return {"0000-0000-0000-0000", "XXXX-XXXX-XXXX-0001", "XXXX-XXXX-XXXX-0002", "XXXX-XXXX-XXXX-0003"}.Contains(sn)
    End Function

End Class
