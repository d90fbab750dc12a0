<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoginScreen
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
    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents UsernameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents loginButton As System.Windows.Forms.Button
    Friend WithEvents cancelButton As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoginScreen))
        Me.UsernameLabel = New System.Windows.Forms.Label
        Me.PasswordLabel = New System.Windows.Forms.Label
        Me.UsernameTextBox = New System.Windows.Forms.TextBox
        Me.PasswordTextBox = New System.Windows.Forms.TextBox
        Me.loginButton = New System.Windows.Forms.Button
        Me.cancelButton = New System.Windows.Forms.Button
        Me.registerButton = New System.Windows.Forms.Button
        Me.forgotPassButton = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.loginProgressBar = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'UsernameLabel
        '
        Me.UsernameLabel.BackColor = System.Drawing.Color.White
        Me.UsernameLabel.Location = New System.Drawing.Point(42, 252)
        Me.UsernameLabel.Name = "UsernameLabel"
        Me.UsernameLabel.Size = New System.Drawing.Size(220, 23)
        Me.UsernameLabel.TabIndex = 0
        Me.UsernameLabel.Text = "&Username"
        Me.UsernameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PasswordLabel
        '
        Me.PasswordLabel.BackColor = System.Drawing.Color.White
        Me.PasswordLabel.Location = New System.Drawing.Point(42, 309)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(220, 23)
        Me.PasswordLabel.TabIndex = 2
        Me.PasswordLabel.Text = "&Password"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UsernameTextBox
        '
        Me.UsernameTextBox.Location = New System.Drawing.Point(44, 272)
        Me.UsernameTextBox.Name = "UsernameTextBox"
        Me.UsernameTextBox.Size = New System.Drawing.Size(220, 20)
        Me.UsernameTextBox.TabIndex = 1
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Location = New System.Drawing.Point(44, 329)
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTextBox.Size = New System.Drawing.Size(220, 20)
        Me.PasswordTextBox.TabIndex = 3
        '
        'loginButton
        '
        Me.loginButton.Location = New System.Drawing.Point(144, 377)
        Me.loginButton.Name = "loginButton"
        Me.loginButton.Size = New System.Drawing.Size(120, 23)
        Me.loginButton.TabIndex = 4
        Me.loginButton.Text = "&Login"
        '
        'cancelButton
        '
        Me.cancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancelButton.Location = New System.Drawing.Point(44, 377)
        Me.cancelButton.Name = "cancelButton"
        Me.cancelButton.Size = New System.Drawing.Size(94, 23)
        Me.cancelButton.TabIndex = 5
        Me.cancelButton.Text = "&Cancel"
        '
        'registerButton
        '
        Me.registerButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.registerButton.Location = New System.Drawing.Point(293, 270)
        Me.registerButton.Name = "registerButton"
        Me.registerButton.Size = New System.Drawing.Size(155, 23)
        Me.registerButton.TabIndex = 6
        Me.registerButton.Text = "&Register New Account"
        '
        'forgotPassButton
        '
        Me.forgotPassButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.forgotPassButton.Location = New System.Drawing.Point(293, 329)
        Me.forgotPassButton.Name = "forgotPassButton"
        Me.forgotPassButton.Size = New System.Drawing.Size(155, 23)
        Me.forgotPassButton.TabIndex = 7
        Me.forgotPassButton.Text = "&Forgot My Password"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(41, 154)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(407, 79)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'loginProgressBar
        '
        Me.loginProgressBar.Location = New System.Drawing.Point(293, 377)
        Me.loginProgressBar.Name = "loginProgressBar"
        Me.loginProgressBar.Size = New System.Drawing.Size(154, 22)
        Me.loginProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.loginProgressBar.TabIndex = 9
        Me.loginProgressBar.Visible = False
        '
        'LoginScreen
        '
        Me.AcceptButton = Me.loginButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(500, 474)
        Me.Controls.Add(Me.loginProgressBar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.forgotPassButton)
        Me.Controls.Add(Me.registerButton)
        Me.Controls.Add(Me.cancelButton)
        Me.Controls.Add(Me.loginButton)
        Me.Controls.Add(Me.PasswordTextBox)
        Me.Controls.Add(Me.UsernameTextBox)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.UsernameLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LoginScreen"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "BravaRex ID - Login As..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents registerButton As System.Windows.Forms.Button
    Friend WithEvents forgotPassButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents loginProgressBar As System.Windows.Forms.ProgressBar
End Class
