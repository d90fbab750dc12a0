<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class downloadDef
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.dlnProgressBar = New System.Windows.Forms.ProgressBar
        Me.statusLabel = New System.Windows.Forms.Label
        Me.actionTimer = New System.Windows.Forms.Timer(Me.components)
        Me.hostPing = New System.Net.NetworkInformation.Ping
        Me.skipButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'dlnProgressBar
        '
        Me.dlnProgressBar.Location = New System.Drawing.Point(12, 12)
        Me.dlnProgressBar.Name = "dlnProgressBar"
        Me.dlnProgressBar.Size = New System.Drawing.Size(411, 22)
        Me.dlnProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.dlnProgressBar.TabIndex = 0
        '
        'statusLabel
        '
        Me.statusLabel.AutoSize = True
        Me.statusLabel.Location = New System.Drawing.Point(12, 46)
        Me.statusLabel.Name = "statusLabel"
        Me.statusLabel.Size = New System.Drawing.Size(73, 13)
        Me.statusLabel.TabIndex = 1
        Me.statusLabel.Text = "Please Wait..."
        '
        'actionTimer
        '
        Me.actionTimer.Enabled = True
        Me.actionTimer.Interval = 1000
        '
        'skipButton
        '
        Me.skipButton.Location = New System.Drawing.Point(309, 40)
        Me.skipButton.Name = "skipButton"
        Me.skipButton.Size = New System.Drawing.Size(114, 25)
        Me.skipButton.TabIndex = 2
        Me.skipButton.Text = "Skip >>>"
        Me.skipButton.UseVisualStyleBackColor = True
        '
        'downloadDef
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 76)
        Me.Controls.Add(Me.skipButton)
        Me.Controls.Add(Me.statusLabel)
        Me.Controls.Add(Me.dlnProgressBar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "downloadDef"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Savegame Definitions Update"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dlnProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents statusLabel As System.Windows.Forms.Label
    Friend WithEvents actionTimer As System.Windows.Forms.Timer
    Friend WithEvents hostPing As System.Net.NetworkInformation.Ping
    Friend WithEvents skipButton As System.Windows.Forms.Button
End Class
