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
        label1.Text = If(running, "Backup running", "Waiting for the next backup")
        label2.Text = "Daily backup time: " + BackupTime.ToShortTimeString
        label3.Text = "Last error: " + ErrorMsg
    End Sub

    Private Sub timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer1.Tick
        ShowStatus()
    End Sub

    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click
        RunBackup = True
    End Sub

    Private Sub BackupForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        AppOpen = False
    End Sub
End Class
