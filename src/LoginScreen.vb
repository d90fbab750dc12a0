''' <summary>
''' Checks that the username is 3 to 15 characters and the password 3 to 32, then posts both to
''' SavesLogin and reads the first character of the reply as a status flag. A reply starting with
''' "0" carries an error message and resets saveKey to "0". Any other first character means success:
''' the rest of the reply becomes saveKey, the trimmed name becomes loginName, and the main window's
''' login and logout menu items are swapped. canClose gates FormClosing, so the form closes only
''' after a successful login or Cancel.
''' </summary>
Public Class LoginScreen

    Private canClose As Boolean = False

    Private Sub loginButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loginButton.Click
        If UsernameTextBox.Text.Length < 3 Or UsernameTextBox.Text.Length > 15 Then
            MessageBox.Show("Username is missing or is invalid.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf PasswordTextBox.Text.Length < 3 Or PasswordTextBox.Text.Length > 32 Then
            MessageBox.Show("Password is missing or is invalid.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            'Send request
            loginProgressBar.Visible = True
            loginButton.Enabled = False
            cancelButton.Enabled = False
            registerButton.Enabled = False
            forgotPassButton.Enabled = False
            UsernameTextBox.ReadOnly = True
            PasswordTextBox.ReadOnly = True
            Dim svLogin As String
            Try
                ' The user name and password go in the body of a form post, out of the address that
                ' servers and proxies log.
                webinterface.Headers(Net.HttpRequestHeader.ContentType) = "application/x-www-form-urlencoded"
                svLogin = webinterface.UploadString(SavesLogin, "user=" & URLEncode(UsernameTextBox.Text.Trim, False) & "&pass=" & URLEncode(PasswordTextBox.Text.Trim, False))
            Catch ex As Net.WebException
                ' The "0" prefix sends a failed request through the error branch below.
                svLogin = "0" & ex.Message
            End Try
            ' An empty reply would make Chars(0) throw, so it is turned into an error reply that
            ' the next check catches.
            If svLogin = "" Then svLogin = "0The server gave no answer."
            ' For example, "1abc" stores "abc" as saveKey, while "0Bad password" shows "Could not
            ' login: Bad password".
            If svLogin.Chars(0).ToString = "0" Then

                'Error
                MessageBox.Show("Could not login: " & svLogin.Substring(1), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                saveKey = "0"
            Else
                'Success
                saveKey = svLogin.Substring(1)
                loginName = UsernameTextBox.Text.Trim
                MainWin.LoginAsToolStripMenuItem.Enabled = False
                MainWin.LogoutToolStripMenuItem.Enabled = True
                MessageBox.Show("Welcome back " & UsernameTextBox.Text.Trim, "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' canClose must be set before Close, or FormClosing cancels the close.
                canClose = True
                Close()
            End If
            loginProgressBar.Visible = False
            loginButton.Enabled = True
            cancelButton.Enabled = True
            registerButton.Enabled = True
            forgotPassButton.Enabled = True
            UsernameTextBox.ReadOnly = False
            PasswordTextBox.ReadOnly = False
        End If
    End Sub

    Private Sub cancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelButton.Click
        canClose = True
        Close()
    End Sub

    Private Sub LoginScreen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any other close, such as the title bar's close box, is cancelled while canClose is
        ' False.
        If canClose = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub registerButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles registerButton.Click
        openBrowser("http://www.idportal.example/auth/register/")
    End Sub

    Private Sub forgotPassButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles forgotPassButton.Click
        openBrowser("http://www.idportal.example/auth/recover/")
    End Sub
End Class
