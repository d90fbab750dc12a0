' A form that uploads the current save file to a web server with a title and description typed by
' the user. On load it fills its labels and box art from the main window and the shared configs.
' On upload it checks the inputs, locks the controls with disableButtons, pings the host, sends
' the file, and reads the reply by its first character. The canClose flag is False while controls
' are locked, and it blocks closing the form. Each handled outcome calls enableButtons to unlock
' the controls again.
Imports System.Text
Public Class UploadSave
    ''' <summary>
    ''' While False, the FormClosing handler cancels every close request, including Close() calls
    ''' made in code.
    ''' </summary>
    Dim canClose As Boolean = True

    Private Sub UploadSave_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not canClose Then e.Cancel = True
    End Sub

    Private Sub UploadSave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        loginasLabel.Text = "Logged in as " & configs.loginName
        gametitleLabel.Text = MainWin.gameNameLabel.Text
        ' Offline, or with no box art on the site, the picture stays blank and the form opens.
        Try
            boxartPictureBox.ImageLocation = MainWin.boxartPictureBox.ImageLocation
            boxartPictureBox.Load()
        Catch ex As Net.WebException
        End Try
        titleTextBox.Text = ""
        descTextBox.Text = ""
    End Sub


    Private Sub uploadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uploadButton.Click
        Static pingReply As Net.NetworkInformation.IPStatus
        ' The server's reply bytes are decoded with the platform default encoding.
        Dim enc As Encoding = Encoding.[Default]
        ' Length is measured on the untrimmed text, while the upload sends the trimmed text.
        If titleTextBox.Text.Length < 15 Then
            MessageBox.Show("The title is missing or too short.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If descTextBox.Text.Length < 10 Then
            MessageBox.Show("The description is missing or too short.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Not System.IO.File.Exists(configs.cursavefile) Then
            MessageBox.Show("The savegame for this game cannot be accessed. Make sure the SD Card is properly inserted and that you didn't move the file.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim file As New System.IO.FileInfo(configs.cursavefile)
        ' The / operator gives a Double based on 1000 bytes per unit. So 2,048,000 bytes gives
        ' exactly 2048 and passes, while 2,048,001 bytes is rejected.
        Dim fileKb = file.Length / 1000
        If fileKb > 2048 Then
            MessageBox.Show("The savegame size is too big and is unlikely to be a valid savegame.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'connection check
        disableButtons()
        uploadProgressBar.Value = 20
        statusLabel.Text = "Connecting..."
        ' The upload runs synchronously on the UI thread, so Refresh repaints the progress and
        ' status before each blocking step.
        Refresh()
        ' Only a Success status leads to the upload. Any other status goes to the Else branch.
        pingReply = pingStatus(hostPing, "garlenor.com")
        If pingReply = Net.NetworkInformation.IPStatus.Success Then


            uploadProgressBar.Value = 40
            statusLabel.Text = "Uploading..."
            Refresh()

            Dim retcode As String = ""
            Dim respBytes() As Byte

            Try
                ' The title and description are trimmed and URL-encoded, then appended to the
                ' query string after the configured upload address and key.
                respBytes = configs.webupload.UploadFile(configs.SavesUpload & configs.saveKey & "&gid=" & configs.curgameid.ToString() & "&srg=" & configs.curgamereg.ToString() & "&st=" & Web.HttpUtility.UrlEncode(titleTextBox.Text.Trim()) & "&sd=" & Web.HttpUtility.UrlEncode(descTextBox.Text.Trim()), configs.cursavefile)
                uploadProgressBar.Value = 90
                statusLabel.Text = "Verifying..."
                Refresh()
                retcode = enc.GetString(respBytes)
                ' An empty reply becomes an error code here, so retcode(0) below always has a
                ' character to read.
                If retcode = "" Then retcode = "0The server gave no answer."
                uploadProgressBar.Value = 100
            Catch ex As Net.WebException
                ' The "0" prefix sends transfer failures through the same error branch as errors
                ' reported by the server.
                retcode = "0Transfer Error: " & ex.ToString
            End Try

            ' The reply follows a simple format: a leading "0" means failure and the rest of the
            ' string is the message. For example, "0Bad key" shows "Bad key". Any other first
            ' character counts as success.
            If retcode(0) = "0" Then
                'ERROR
                MessageBox.Show(retcode.Substring(1), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                enableButtons()
            Else
                'SUCCESS
                MessageBox.Show("Your savegame has been uploaded successfully." & vbNewLine & vbNewLine & "It is now available for download by other users." & vbNewLine & "Thank You.", "Complete!", MessageBoxButtons.OK, MessageBoxIcon.Information)

                titleTextBox.Text = ""
                descTextBox.Text = ""
                ' This must run before Close, because canClose would otherwise still be False and
                ' the close would be cancelled.
                enableButtons()
                Close()
            End If

            
        Else
            ' The status label shows the IPStatus name, for example TimedOut.
            statusLabel.Text = pingReply.ToString()
            MessageBox.Show("Could not connect to GarleNor server! Check that you are connected to the Internet and adjust your network settings.", "Connection Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            enableButtons()

        End If

    End Sub

    Public Sub enableButtons()
        canClose = True
        ' The progress bar is reset here only. disableButtons leaves it unchanged, and the upload
        ' handler sets its value.
        uploadProgressBar.Value = 0
        titleTextBox.Enabled = True
        descTextBox.Enabled = True
        uploadButton.Enabled = True
        closeButton.Enabled = True
        statusLabel.Visible = False
    End Sub

    Public Sub disableButtons()
        canClose = False
        titleTextBox.Enabled = False
        descTextBox.Enabled = False
        uploadButton.Enabled = False
        closeButton.Enabled = False
        statusLabel.Visible = True
    End Sub

    Private Sub closeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeButton.Click
        Close()
    End Sub
End Class
