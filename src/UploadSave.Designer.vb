<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UploadSave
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UploadSave))
        Me.boxartPictureBox = New System.Windows.Forms.PictureBox
        Me.loginasLabel = New System.Windows.Forms.Label
        Me.gametitleLabel = New System.Windows.Forms.Label
        Me.uploadButton = New System.Windows.Forms.Button
        Me.uploadProgressBar = New System.Windows.Forms.ProgressBar
        Me.titleTextBox = New System.Windows.Forms.TextBox
        Me.descTextBox = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.statusLabel = New System.Windows.Forms.Label
        Me.hostPing = New System.Net.NetworkInformation.Ping
        Me.closeButton = New System.Windows.Forms.Button
        CType(Me.boxartPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'boxartPictureBox
        '
        Me.boxartPictureBox.Location = New System.Drawing.Point(307, 64)
        Me.boxartPictureBox.Name = "boxartPictureBox"
        Me.boxartPictureBox.Size = New System.Drawing.Size(118, 166)
        Me.boxartPictureBox.TabIndex = 3
        Me.boxartPictureBox.TabStop = False
        Me.boxartPictureBox.WaitOnLoad = True
        '
        'loginasLabel
        '
        Me.loginasLabel.AutoSize = True
        Me.loginasLabel.BackColor = System.Drawing.Color.Transparent
        Me.loginasLabel.ForeColor = System.Drawing.Color.White
        Me.loginasLabel.Location = New System.Drawing.Point(326, 11)
        Me.loginasLabel.Name = "loginasLabel"
        Me.loginasLabel.Size = New System.Drawing.Size(99, 13)
        Me.loginasLabel.TabIndex = 4
        Me.loginasLabel.Text = "Logged in as Guest"
        Me.loginasLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'gametitleLabel
        '
        Me.gametitleLabel.AutoSize = True
        Me.gametitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.gametitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gametitleLabel.ForeColor = System.Drawing.Color.White
        Me.gametitleLabel.Location = New System.Drawing.Point(36, 73)
        Me.gametitleLabel.Name = "gametitleLabel"
        Me.gametitleLabel.Size = New System.Drawing.Size(68, 13)
        Me.gametitleLabel.TabIndex = 5
        Me.gametitleLabel.Text = "Game Title"
        Me.gametitleLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'uploadButton
        '
        Me.uploadButton.Location = New System.Drawing.Point(307, 455)
        Me.uploadButton.Name = "uploadButton"
        Me.uploadButton.Size = New System.Drawing.Size(129, 29)
        Me.uploadButton.TabIndex = 6
        Me.uploadButton.Text = "Save and Upload"
        Me.uploadButton.UseVisualStyleBackColor = True
        '
        'uploadProgressBar
        '
        Me.uploadProgressBar.BackColor = System.Drawing.SystemColors.Highlight
        Me.uploadProgressBar.Location = New System.Drawing.Point(13, 457)
        Me.uploadProgressBar.Name = "uploadProgressBar"
        Me.uploadProgressBar.Size = New System.Drawing.Size(194, 26)
        Me.uploadProgressBar.TabIndex = 7
        '
        'titleTextBox
        '
        Me.titleTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.titleTextBox.CausesValidation = False
        Me.titleTextBox.Location = New System.Drawing.Point(25, 261)
        Me.titleTextBox.MaxLength = 175
        Me.titleTextBox.Name = "titleTextBox"
        Me.titleTextBox.Size = New System.Drawing.Size(400, 20)
        Me.titleTextBox.TabIndex = 8
        '
        'descTextBox
        '
        Me.descTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.descTextBox.CausesValidation = False
        Me.descTextBox.Location = New System.Drawing.Point(25, 311)
        Me.descTextBox.MaxLength = 175
        Me.descTextBox.Multiline = True
        Me.descTextBox.Name = "descTextBox"
        Me.descTextBox.Size = New System.Drawing.Size(400, 101)
        Me.descTextBox.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(22, 245)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Savegame Title:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(22, 295)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Savegame Description:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(22, 114)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(279, 131)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'statusLabel
        '
        Me.statusLabel.AutoSize = True
        Me.statusLabel.BackColor = System.Drawing.Color.Transparent
        Me.statusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.statusLabel.ForeColor = System.Drawing.Color.White
        Me.statusLabel.Location = New System.Drawing.Point(22, 11)
        Me.statusLabel.Name = "statusLabel"
        Me.statusLabel.Size = New System.Drawing.Size(19, 13)
        Me.statusLabel.TabIndex = 13
        Me.statusLabel.Text = "---"
        Me.statusLabel.Visible = False
        '
        'closeButton
        '
        Me.closeButton.Location = New System.Drawing.Point(213, 455)
        Me.closeButton.Name = "closeButton"
        Me.closeButton.Size = New System.Drawing.Size(88, 29)
        Me.closeButton.TabIndex = 14
        Me.closeButton.Text = "Cancel"
        Me.closeButton.UseVisualStyleBackColor = True
        '
        'UploadSave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(451, 494)
        Me.Controls.Add(Me.closeButton)
        Me.Controls.Add(Me.statusLabel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.descTextBox)
        Me.Controls.Add(Me.titleTextBox)
        Me.Controls.Add(Me.uploadProgressBar)
        Me.Controls.Add(Me.uploadButton)
        Me.Controls.Add(Me.gametitleLabel)
        Me.Controls.Add(Me.loginasLabel)
        Me.Controls.Add(Me.boxartPictureBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UploadSave"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Upload a Savegame"
        CType(Me.boxartPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents boxartPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents loginasLabel As System.Windows.Forms.Label
    Friend WithEvents gametitleLabel As System.Windows.Forms.Label
    Friend WithEvents uploadButton As System.Windows.Forms.Button
    Friend WithEvents uploadProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents titleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents descTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents statusLabel As System.Windows.Forms.Label
    Friend WithEvents hostPing As System.Net.NetworkInformation.Ping
    Friend WithEvents closeButton As System.Windows.Forms.Button
End Class
