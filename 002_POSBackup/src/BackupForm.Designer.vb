<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BackupForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.statusLabel = New System.Windows.Forms.Label()
        Me.backupTimeLabel = New System.Windows.Forms.Label()
        Me.errorLabel = New System.Windows.Forms.Label()
        Me.backupNowButton = New System.Windows.Forms.Button()
        Me.statusTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'statusLabel
        '
        Me.statusLabel.AutoSize = True
        Me.statusLabel.Location = New System.Drawing.Point(12, 15)
        Me.statusLabel.Name = "statusLabel"
        Me.statusLabel.Size = New System.Drawing.Size(80, 13)
        Me.statusLabel.TabIndex = 0
        '
        'backupTimeLabel
        '
        Me.backupTimeLabel.AutoSize = True
        Me.backupTimeLabel.Location = New System.Drawing.Point(12, 40)
        Me.backupTimeLabel.Name = "backupTimeLabel"
        Me.backupTimeLabel.Size = New System.Drawing.Size(80, 13)
        Me.backupTimeLabel.TabIndex = 1
        '
        'errorLabel
        '
        Me.errorLabel.Location = New System.Drawing.Point(12, 65)
        Me.errorLabel.Name = "errorLabel"
        Me.errorLabel.Size = New System.Drawing.Size(360, 60)
        Me.errorLabel.TabIndex = 2
        '
        'backupNowButton
        '
        Me.backupNowButton.Location = New System.Drawing.Point(272, 130)
        Me.backupNowButton.Name = "backupNowButton"
        Me.backupNowButton.Size = New System.Drawing.Size(100, 28)
        Me.backupNowButton.TabIndex = 3
        Me.backupNowButton.Text = "Backup now"
        Me.backupNowButton.UseVisualStyleBackColor = True
        '
        'statusTimer
        '
        Me.statusTimer.Enabled = True
        Me.statusTimer.Interval = 1000
        '
        'BackupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 170)
        Me.Controls.Add(Me.backupNowButton)
        Me.Controls.Add(Me.errorLabel)
        Me.Controls.Add(Me.backupTimeLabel)
        Me.Controls.Add(Me.statusLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "BackupForm"
        Me.Text = "POS Backup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents statusLabel As System.Windows.Forms.Label
    Friend WithEvents backupTimeLabel As System.Windows.Forms.Label
    Friend WithEvents errorLabel As System.Windows.Forms.Label
    Friend WithEvents backupNowButton As System.Windows.Forms.Button
    Friend WithEvents statusTimer As System.Windows.Forms.Timer
End Class
