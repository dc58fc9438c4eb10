''' <summary>
''' Shared helpers drive a progress bar supplied by the caller. ProgressBarSettings arms the bar or
''' resets it, ProgressBarRun advances it, and AbbortBarRun resets it at once. A Maximum of zero
''' marks the idle state, so ProgressBarRun has no effect until the bar has been armed with start
''' true and a positive max.
''' </summary>
Public Class ProgressWindow


    Public Shared Sub ProgressBarSettings(start As Boolean, max As Long, msg As String, ProgStrip As StatusStrip, ProgBar As ToolStripProgressBar, ProgLabel As ToolStripStatusLabel)

        ' If start is true but max is zero or less, neither branch runs and the bar keeps its
        ' current state.
        If start And max > 0 Then

            ProgBar.Value = 0
            ProgBar.Maximum = CInt(max)
            ProgLabel.Text = msg
            My.Application.DoEvents()

        ElseIf start = False Then

            ProgBar.Value = 0
            ProgBar.Maximum = 0
            ProgLabel.Text = "Bereit..."
            My.Application.DoEvents()

        End If

    End Sub

    Public Shared Sub ProgressBarRun(Inkrement As Long, ProgStrip As StatusStrip, ProgBar As ToolStripProgressBar, ProgLabel As ToolStripStatusLabel, Optional msg As String = "")

        If ProgBar.Maximum > 0 Then

            ' The value is clamped to Maximum. For example, Value 95 plus Inkrement 10 with
            ' Maximum 100 gives 100, which triggers the reset below.
            ProgBar.Value = CInt(Math.Min(ProgBar.Value + Inkrement, ProgBar.Maximum))
            If msg <> "" Then ProgLabel.Text = msg
            ProgStrip.Update()
            ProgStrip.Refresh()
            ProgStrip.Show()
            If ProgBar.Value = ProgBar.Maximum Then ProgressBarSettings(False, 0, "", ProgStrip, ProgBar, ProgLabel)

        End If

    End Sub


    Private Sub ProgressWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = My.Resources.logo_md


    End Sub

    Public Shared Sub AbbortBarRun(ProgStrip As StatusStrip, ProgBar As ToolStripProgressBar, ProgLabel As ToolStripStatusLabel)

        ProgBar.Value = 0
        ProgBar.Maximum = 0
        ProgLabel.Text = "Bereit..."
        ProgStrip.Update()
        ProgStrip.Refresh()

    End Sub
End Class
