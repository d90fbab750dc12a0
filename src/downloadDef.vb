Imports System.Net.NetworkInformation

''' <summary>
''' Each actionTimer tick advances one step: announce, ping the host, download the definitions into
''' DefFile, mark completion, then close with DialogResult OK.
''' </summary>
Public Class downloadDef

    Private connectStat As Boolean
    ''' <summary>
    ''' Reset to 0 on load; ticks 1 to 5 select the cases below, and the timer is stopped before the
    ''' counter can go past 5.
    ''' </summary>
    Private intAction As Byte = 0
    Private canClose As Boolean = False


    Private Sub actionTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles actionTimer.Tick
        intAction += 1

        Select Case intAction
            Case 1 ' --=== Check connection
                statusLabel.Text = "Looking for GarleNor Host..."

            Case 2 ' --=== Ping host
                Dim pinging = pingStatus(hostPing, "savehost.example")
                ' Any status other than Success is shown by name and ends the dialog at once with
                ' OK, with no download.
                If pinging = IPStatus.Success Then
                    statusLabel.Text = "Host found"
                    connectStat = True
                Else
                    statusLabel.Text = pinging.ToString
                    System.Windows.Forms.MessageBox.Show("Could not connect to GarleNor server! Check that you are connected to the Internet and adjust your network settings." & vbCrLf & vbCrLf & "Latest Game Definitions will not be downloaded.", "Connection Failed", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                    actionTimer.Enabled = False
                    canClose = True
                    ' Setting DialogResult closes a dialog shown with ShowDialog, so canClose is
                    ' set first to get past FormClosing.
                    DialogResult = DialogResult.OK
                End If
            Case 3 ' --=== Downloading
                If connectStat = True Then
                    statusLabel.Text = "Downloading latest savegame definitions..."
                    dlnProgressBar.Value = 20
                    dlnProgressBar.Style = ProgressBarStyle.Blocks
                    statusLabel.Refresh()
                    dlnProgressBar.Refresh()
                    ' The timer is paused for the download and restarted afterwards, on success or
                    ' failure, so steps 4 and 5 still follow.
                    actionTimer.Enabled = False
                    Try
                        ' The file is written only once the whole download has arrived, so a failed
                        ' download keeps the definitions already there.
                        IO.File.WriteAllBytes(DefFile, webinterface.DownloadData(DefURL))
                    Catch ex As Net.WebException
                        ' Without a download, step 4 is skipped and step 5 closes the dialog.
                        statusLabel.Text = ex.Message
                        connectStat = False
                        canClose = True
                        System.Windows.Forms.MessageBox.Show("Could not download the Latest Game Definitions: " & ex.Message, "Download Failed", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                    End Try
                    actionTimer.Enabled = True
                End If
            Case 4 ' --=== Completed
                ' After a failed download connectStat is False, so this step does nothing and
                ' canClose stays True from the catch.
                If connectStat = True Then
                    dlnProgressBar.Value = 100
                    statusLabel.Text = "Completed"
                    canClose = True
                End If
            Case 5
                actionTimer.Enabled = False
                DialogResult = DialogResult.OK
        End Select
    End Sub

    Private Sub downloadDef_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stopping the timer and clearing connectStat keeps a late tick from running a download or
        ' completion step on a closing form.
        If canClose = True Then
            actionTimer.Enabled = False
            connectStat = False
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub downloadDef_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dlnProgressBar.Style = ProgressBarStyle.Marquee
        intAction = 0
        connectStat = False
        actionTimer.Enabled = True
        statusLabel.Text = "Please Wait..."
        ' With definitions already on disk the dialog can be skipped or closed at any step.
        ' Without them the skip button is disabled, and closing is refused until the sequence sets
        ' canClose.
        If IO.File.Exists(DefFile) = True Then
            canClose = True
        Else
            skipButton.Enabled = False
        End If
    End Sub

    Private Sub skipButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles skipButton.Click
        ' Close still goes through FormClosing, so it takes effect only when canClose is True.
        Close()
    End Sub
End Class
