''' <summary>
''' Sets the shared software status from MatrixDongle.Number_of_Dongles: DemoRun is the negation of
''' FoundDongle, and DemoText gets the demo label only in a demo run, else it is emptied.
''' </summary>
Public Class Dongle

    Public Shared Sub CheckForDongle()
        CentralDataStore.SoftwareStatus.FoundDongle = MatrixDongle.Number_of_Dongles
        CentralDataStore.SoftwareStatus.DemoRun = Not (CentralDataStore.SoftwareStatus.FoundDongle)
        If CentralDataStore.SoftwareStatus.DemoRun Then
            CentralDataStore.SoftwareStatus.DemoText = " DEMO - VERSION"
        Else
            CentralDataStore.SoftwareStatus.DemoText = ""
        End If
    End Sub

End Class
