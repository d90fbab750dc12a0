<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewSave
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewSave))
        Me.downloadButton = New System.Windows.Forms.Button()
        Me.closeButton = New System.Windows.Forms.Button()
        Me.titleLabel = New System.Windows.Forms.Label()
        Me.authorLabel = New System.Windows.Forms.Label()
        Me.postedonLabel = New System.Windows.Forms.Label()
        Me.downloadsLabel = New System.Windows.Forms.Label()
        Me.descriptionLabel = New System.Windows.Forms.Label()
        Me.flagPictureBox = New System.Windows.Forms.PictureBox()
        Me.loadingPictureBox = New System.Windows.Forms.PictureBox()
        Me.hostPing = New System.Net.NetworkInformation.Ping()
        CType(Me.flagPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.loadingPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'downloadButton
        '
        Me.downloadButton.Location = New System.Drawing.Point(109, 216)
        Me.downloadButton.Name = "downloadButton"
        Me.downloadButton.Size = New System.Drawing.Size(114, 26)
        Me.downloadButton.TabIndex = 0
        Me.downloadButton.Text = "Download"
        Me.downloadButton.UseVisualStyleBackColor = True
        '
        'closeButton
        '
        Me.closeButton.Location = New System.Drawing.Point(229, 216)
        Me.closeButton.Name = "closeButton"
        Me.closeButton.Size = New System.Drawing.Size(114, 26)
        Me.closeButton.TabIndex = 1
        Me.closeButton.Text = "Cancel"
        Me.closeButton.UseVisualStyleBackColor = True
        '
        'titleLabel
        '
        Me.titleLabel.BackColor = System.Drawing.Color.Transparent
        Me.titleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.titleLabel.ForeColor = System.Drawing.Color.White
        Me.titleLabel.Location = New System.Drawing.Point(12, 13)
        Me.titleLabel.Name = "titleLabel"
        Me.titleLabel.Size = New System.Drawing.Size(373, 22)
        Me.titleLabel.TabIndex = 2
        Me.titleLabel.Text = "Title"
        '
        'authorLabel
        '
        Me.authorLabel.BackColor = System.Drawing.Color.Transparent
        Me.authorLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.authorLabel.ForeColor = System.Drawing.Color.White
        Me.authorLabel.Location = New System.Drawing.Point(120, 56)
        Me.authorLabel.Name = "authorLabel"
        Me.authorLabel.Size = New System.Drawing.Size(196, 22)
        Me.authorLabel.TabIndex = 3
        Me.authorLabel.Text = "User"
        '
        'postedonLabel
        '
        Me.postedonLabel.BackColor = System.Drawing.Color.Transparent
        Me.postedonLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.postedonLabel.ForeColor = System.Drawing.Color.White
        Me.postedonLabel.Location = New System.Drawing.Point(120, 95)
        Me.postedonLabel.Name = "postedonLabel"
        Me.postedonLabel.Size = New System.Drawing.Size(278, 22)
        Me.postedonLabel.TabIndex = 4
        Me.postedonLabel.Text = "Jan 1st, 2008 at 12:00 PM"
        '
        'downloadsLabel
        '
        Me.downloadsLabel.BackColor = System.Drawing.Color.Transparent
        Me.downloadsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.downloadsLabel.ForeColor = System.Drawing.Color.White
        Me.downloadsLabel.Location = New System.Drawing.Point(371, 56)
        Me.downloadsLabel.Name = "downloadsLabel"
        Me.downloadsLabel.Size = New System.Drawing.Size(67, 22)
        Me.downloadsLabel.TabIndex = 5
        Me.downloadsLabel.Text = "0"
        Me.downloadsLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'descriptionLabel
        '
        Me.descriptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.descriptionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.descriptionLabel.ForeColor = System.Drawing.Color.White
        Me.descriptionLabel.Location = New System.Drawing.Point(120, 138)
        Me.descriptionLabel.Name = "descriptionLabel"
        Me.descriptionLabel.Size = New System.Drawing.Size(305, 49)
        Me.descriptionLabel.TabIndex = 6
        Me.descriptionLabel.Text = "Description"
        '
        'flagPictureBox
        '
        Me.flagPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.flagPictureBox.Location = New System.Drawing.Point(413, 8)
        Me.flagPictureBox.Name = "flagPictureBox"
        Me.flagPictureBox.Size = New System.Drawing.Size(20, 20)
        Me.flagPictureBox.TabIndex = 7
        Me.flagPictureBox.TabStop = False
        '
        'loadingPictureBox
        '
        Me.loadingPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.loadingPictureBox.Image = CType(resources.GetObject("loadingPictureBox.Image"), System.Drawing.Image)
        Me.loadingPictureBox.Location = New System.Drawing.Point(32, 224)
        Me.loadingPictureBox.Name = "loadingPictureBox"
        Me.loadingPictureBox.Size = New System.Drawing.Size(43, 11)
        Me.loadingPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.loadingPictureBox.TabIndex = 8
        Me.loadingPictureBox.TabStop = False
        Me.loadingPictureBox.Visible = False
        '
        'viewSave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(450, 250)
        Me.Controls.Add(Me.loadingPictureBox)
        Me.Controls.Add(Me.flagPictureBox)
        Me.Controls.Add(Me.descriptionLabel)
        Me.Controls.Add(Me.downloadsLabel)
        Me.Controls.Add(Me.postedonLabel)
        Me.Controls.Add(Me.authorLabel)
        Me.Controls.Add(Me.titleLabel)
        Me.Controls.Add(Me.closeButton)
        Me.Controls.Add(Me.downloadButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "viewSave"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "View Savegame"
        CType(Me.flagPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.loadingPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents downloadButton As System.Windows.Forms.Button
    Friend WithEvents closeButton As System.Windows.Forms.Button
    Friend WithEvents titleLabel As System.Windows.Forms.Label
    Friend WithEvents authorLabel As System.Windows.Forms.Label
    Friend WithEvents postedonLabel As System.Windows.Forms.Label
    Friend WithEvents downloadsLabel As System.Windows.Forms.Label
    Friend WithEvents descriptionLabel As System.Windows.Forms.Label
    Friend WithEvents flagPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents loadingPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents hostPing As System.Net.NetworkInformation.Ping
End Class
