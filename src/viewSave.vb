Imports System.IO
Imports System.Windows.Forms
Imports System.Net.NetworkInformation

Public Class viewSave

#Region "Declarations"

    'Can be close/cancel this window?
    Dim canClose As Boolean = True

    'Result of the last host ping
    Dim hostPingResult As IPStatus

#End Region

#Region "Close"
    Private Sub closeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeButton.Click
        'Close the form
        Me.Close()
    End Sub

    Private Sub viewSave_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Stop closing if we cannot close!
        If canClose = False Then
            ' While a download runs canClose is False, so every close request, including the
            ' window's own close box, is cancelled here until revertDefault resets it.
            e.Cancel = True
        End If
    End Sub

#End Region

#Region "View"
    ''' <summary>
    ''' configs.cursavegame is used as the index into both savesBank and the rows of
    ''' MainWin.SaveDataGridView, so both must hold the saves in the same order.
    ''' </summary>
    Private Sub viewSave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Show all the data
        titleLabel.Text = configs.savesBank(configs.cursavegame).saveName
        postedonLabel.Text = configs.savesBank(configs.cursavegame).savePostedOn
        authorLabel.Text = configs.savesBank(configs.cursavegame).saveAuthor
        descriptionLabel.Text = configs.savesBank(configs.cursavegame).saveDescription
        downloadsLabel.Text = configs.savesBank(configs.cursavegame).saveDownloads

        'Get the flag image
        flagPictureBox.Image = MainWin.SaveDataGridView.Rows(configs.cursavegame).Cells(4).Value

        'Hide the loading animation
        loadingPictureBox.Visible = False
    End Sub

#End Region

#Region "Download"
    Private Sub downloadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles downloadButton.Click
        'Cancel?
        Dim donotdownload As Boolean = False

        'Disable canClose
        canClose = False

        'Disable the buttons
        downloadButton.Enabled = False
        ' Both buttons stay disabled until revertDefault, so a second download cannot start while
        ' one is running.
        closeButton.Enabled = False

        'Edit the button text
        downloadButton.Text = "Preparing..."
        ' The work below runs on the UI thread and blocks it, so the form is repainted by hand to
        ' show the new button text first.
        Me.Refresh()

        'If a file already exists... prompt the user
        If File.Exists(configs.cursavefile) = True Then
            'Prompt the user
            If MessageBox.Show("Downloading this savegame will overwrite your current savegame on the SD card. Do you want to continue?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                ' Answering No leaves the existing file untouched; with no file on the card there
                ' is no prompt at all.
                donotdownload = True
            End If
        End If

        '----------------------------------------------------------------------------------------

        'Do somethign depending on donotdownload variable
        If donotdownload = True Then
            'Revert Back to defaults
            revertDefault()

            'Close the form
            Me.Close()
        Else
            'I's OK, Download the game
            loadingPictureBox.Visible = True
            downloadButton.Text = "Connecting..."
            Me.Refresh()

            'Ping the host
            'Connect to the server
            hostPingResult = pingStatus(hostPing, "garlenor.example")

            'Check if its OK
            If hostPingResult = IPStatus.Success Then

                'We are connected to the internet...Download the file
                downloadButton.Text = "Downloading..."
                Me.Refresh()
                Try
                    ' The URL is SavesDownload followed by the save's ID, and the file overwrites
                    ' cursavefile only once the whole download has arrived, so a failed transfer
                    ' keeps the save on the card.
                    File.WriteAllBytes(configs.cursavefile, configs.webinterface.DownloadData(configs.SavesDownload & configs.cursavegameID))
                Catch ex As Exception
                    ' Reusing donotdownload marks the failure so the success block below is
                    ' skipped; the form stays open for another try.
                    donotdownload = True
                    downloadButton.Text = "Transfer Error"
                    MessageBox.Show("Transfer Error: The file could not be download. It is no longer available for download or does not exist.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    'Revert Back to defaults
                    revertDefault()
                End Try

                '-------------------------------------------------------------------

                'Check if the download was completed
                If donotdownload = False Then
                    'Complete!
                    downloadButton.Text = "Complete"
                    MessageBox.Show("The savegame has been downloaded to your SD Card successfully and is now ready to use.", "Download Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    'Revert Back to defaults
                    revertDefault()

                    'Reload content
                    MainWin.loadGameContent()

                    'Close the form
                    Me.Close()
                End If

            Else
                'Failed to connect
                MessageBox.Show("Could not connect to GarleNor server! Check that you are connected to the Internet and adjust your network settings.", "Connection Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)

                'Revert Back to defaults
                revertDefault()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Every exit path calls this before Me.Close, because Close while canClose is still False
    ''' would be cancelled by FormClosing.
    ''' </summary>
    Sub revertDefault()
        'Revert back to defaults.
        downloadButton.Text = "Download"
        downloadButton.Enabled = True
        closeButton.Enabled = True
        loadingPictureBox.Visible = False
        canClose = True
    End Sub

#End Region

End Class
