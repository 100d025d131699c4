''' <summary>
''' The backup program's window: starts the routine, shows its status and last error, and asks
''' for a backup now. Closing it ends the routine.
''' </summary>
Public Class BackupForm
    Private Sub BackupForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "POS Backup " + Ver
        RunRoutine()
        ShowStatus()
    End Sub

    Private Sub ShowStatus()
        statusLabel.Text = If(running, "Backup running", "Waiting for the next backup")
        backupTimeLabel.Text = "Daily backup time: " + BackupTime.ToShortTimeString
        errorLabel.Text = "Last error: " + ErrorMsg
    End Sub

    Private Sub statusTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles statusTimer.Tick
        ShowStatus()
    End Sub

    Private Sub backupNowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles backupNowButton.Click
        RunBackup = True
    End Sub

    Private Sub BackupForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        AppOpen = False
    End Sub
End Class
