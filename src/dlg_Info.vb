' Shows the software version, serial number and dongle state from CentralDataStore.SoftwareStatus,
' and lets the user change the serial number. Clicking the change button saves the current serial
' and unlocks the text box. Clicking apply locks it again, checks the entry and asks for
' confirmation. Only after a Yes does it write the new serial to the shared status and call
' RegistryOperations.SetSerialNumber.
Imports System.Text

Public Class dlg_Info
    Private OldSerialnumber As String
    ''' <summary>
    ''' Opens the default form instance as a modal dialog.
    ''' </summary>
    Public Shared Sub Init()

        dlg_Info.ShowDialog()
    End Sub
    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PictureBox_Logo.Image = My.Resources.logo_md.ToBitmap
        Label_Version.Text = CentralDataStore.SoftwareStatus.Version
        TextBox_SerialNumber.Text = CentralDataStore.SoftwareStatus.SerialNumberString
        If CentralDataStore.SoftwareStatus.FoundDongle = True Then
            Label_StatusDongle.Image = My.Resources.usb_drive_fill
            Label_StatusDongle.Text = "Dongle verbunden."
        Else
            Label_StatusDongle.Image = My.Resources.usb_drive
            Label_StatusDongle.Text = "Dongle nicht verbunden."
        End If

    End Sub


    Private Sub Button_ChangeSerialNumber_Click(sender As Object, e As EventArgs) Handles Button_ChangeSerialNumber.Click
        ' Saves the serial before any edit. The apply handler needs it to build the confirmation
        ' text and to restore the serial on No. The apply button is only visible after this runs.
        OldSerialnumber = CentralDataStore.SoftwareStatus.SerialNumberString
        Button_Apply.Visible = True
        Panel1.Visible = True
        TextBox_SerialNumber.ReadOnly = False
        TextBox_SerialNumber.ForeColor = Color.Red

    End Sub

    Private Sub Button_Apply_Click(sender As Object, e As EventArgs) Handles Button_Apply.Click
        Panel1.Visible = False
        Button_Apply.Visible = False
        TextBox_SerialNumber.ReadOnly = True
        TextBox_SerialNumber.ForeColor = SystemColors.WindowText
        Dim NewSerialNumber As String = TextBox_SerialNumber.Text
        ' The message is built before validation but shown only in the confirmation branch.
        Dim Message As String = "Sind Sie sicher, dass die vorhandene Seriennummer " + vbCrLf + OldSerialnumber + vbCrLf + " durch die neue Seriennummer " + vbCrLf + NewSerialNumber + vbCrLf + "ersetzt werden soll?"
        ' A valid entry needs 19 characters, for example four groups of four characters joined by
        ' three dashes. It must also pass ValidateSerialNumber.
        If NewSerialNumber.Length <> 19 Or Not SoftwareStatus.ValidateSerialNumber(NewSerialNumber) Then
            MessageBox.Show("Ungültige Seriennummer!", "Seriennummer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf OldSerialnumber <> "0000-0000-0000-0000" And NewSerialNumber = "0000-0000-0000-0000" Then
            MessageBox.Show("Eine gültige Seriennummer kann nicht in eine Demo-Version geändert werden!", "Seriennummer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If MessageBox.Show(Message, "Warnung!", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                CentralDataStore.SoftwareStatus.SerialNumberString = NewSerialNumber
                ' Keeps the byte form in step with the string, using Encoding.Default.
                CentralDataStore.SoftwareStatus.SerialNumberHex = Encoding.Default.GetBytes(CentralDataStore.SoftwareStatus.SerialNumberString)
                RegistryOperations.SetSerialNumber()
            Else
                CentralDataStore.SoftwareStatus.SerialNumberString = OldSerialnumber
                CentralDataStore.SoftwareStatus.SerialNumberHex = Encoding.Default.GetBytes(CentralDataStore.SoftwareStatus.SerialNumberString)
            End If
        End If
        ' Shows the stored value again, so a rejected or declined entry disappears from the box.
        TextBox_SerialNumber.Text = CentralDataStore.SoftwareStatus.SerialNumberString
    End Sub
End Class
