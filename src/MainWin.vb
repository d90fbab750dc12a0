' Runs the main window of a save manager: the list of games, a detail panel for the selected game,
' and the backup, restore, upload and community-save actions. A selection maps its list position
' through gamesBankRel to an entry in the shared gamesBank table. loadGameContent then fills the
' panel from that entry, checks for the local save file on the selected drive, and downloads an
' XML list of community saves into configs.savesBank and the grid. Backup and restore copy the
' single data.bin file between the drive and a file the user picks. Shared state such as the
' drive, current save path, region, game ID and chosen community save is kept in configs, and menu
' items mostly forward to the button handlers.
Imports System.Xml

Public Class MainWin

#Region "Designer"

Private Sub loadSDCardButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loadSDCardButton.Click
core.WiiGameRefresh()
End Sub


Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
    AboutBox.ShowDialog()
End Sub


Private Sub DownloadLatestDefinitionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadLatestDefinitionsToolStripMenuItem.Click
    ' Each dialog is modal, so ShowDialog blocks until it closes and the steps run strictly one
    ' after another; the list is emptied here before core rebuilds it.
    downloadDef.ShowDialog()
    readDef.ShowDialog()
    gameListBox.Items.Clear()
    core.WiiGameRefresh()
End Sub

Private Sub CheckForLatestVersionToolStripMenuItem_Click( _
ByVal sender As System.Object, _
ByVal e As System.EventArgs) _
Handles CheckForLatestVersionToolStripMenuItem.Click
    core.checkLatestVersion()
End Sub


'End of Program
Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
    End
End Sub

''' <summary>
''' Any change of selection reloads the panel, and loadGameContent handles an index of -1 by
''' clearing the panel instead.
''' </summary>
Private Sub gameListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gameListBox.SelectedIndexChanged
    loadGameContent()
End Sub

Private Sub backupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles backupButton.Click
    ' List positions start at 0 but gamesBankRel is keyed from 1, so the first list item looks up
    ' key 1; a result of -1 marks a game with no gamesBank entry.
    Dim bank As Integer = gamesBankRel(gameListBox.SelectedIndex + 1)
    If bank = -1 Then
        MessageBox.Show("This file cannot be backup.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub
    End If
    ' The path to the game's one save file is the drive, the fixed title folder, then the game
    ' code and region joined with no separator, then data.bin.
    Dim savefile As String = configs.selectedDrive & "private\wii\title\" & configs.gamesBank(bank).gameCode & configs.gamesBank(bank).userRegion.ToString & "\data.bin"
    'Try to load the savegame locally
    If System.IO.File.Exists(savefile) = True Then
        'Backup the Savegame if it's found
        BackupSaveDialog.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
        BackupSaveDialog.Filter = "Wii Savegame File (*.bin)|*.bin"
        ' The suggested name is the game key plus the date as year-month-day without zero padding,
        ' so month 3 and day 7 give 3-7 rather than 03-07; the filter supplies the .bin extension.
        BackupSaveDialog.FileName = gamesBank(bank).gameKey & " - " & Year(Now) & "-" & Month(Now) & "-" & Now.Day
        If BackupSaveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The dialog has already asked before an existing file is replaced.
            System.IO.File.Copy(savefile, BackupSaveDialog.FileName, True)
            MessageBox.Show("The savegame was backup successfully!", "Backup Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("The savegame was not backup.", "Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    Else
        MessageBox.Show("Could not find a savegame for this game! It was either moved or cannot be accessed on the SD card", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End If

End Sub

Private Sub SaveDataGridView_CellContentClick( _
ByVal sender As System.Object, _
ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
Handles SaveDataGridView.CellContentClick
    ' Column 1 holds the View text in every row that loadGameContent adds, and RowIndex is -1 for
    ' the header, so only a click on a row's View cell opens a save.
    If e.ColumnIndex = 1 And e.RowIndex >= 0 Then
        'Open savegame info screen
        configs.cursavegameID = SaveDataGridView.Rows(e.RowIndex).Cells(0).Value
        Dim i As Integer = 0
        ' -1 means not found. The loop scans every entry without stopping, so if two entries share
        ' an ID, the last one wins.
        configs.cursavegame = -1
        For Each savegameinfo As savesStruct In savesBank
            If savegameinfo.saveID = configs.cursavegameID Then
                configs.cursavegame = i
            End If
            i = i + 1
        Next savegameinfo

        'load form
        If configs.cursavegame >= 0 Then
            ' Only reached with a valid index into savesBank stored in configs.cursavegame.
            viewSave.ShowDialog()

        Else
            MessageBox.Show("Error, could not load requested savegame.", "Internal Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End If
End Sub

Private Sub GarleNorWebsiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GarleNorWebsiteToolStripMenuItem.Click
    openBrowser("http://www.garlenor.com")
End Sub

Private Sub restoreButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles restoreButton.Click
    Dim savefile As String, asksave As Boolean = False, savealreadyexists As Boolean = False
    ' Same mapping as in backupButton_Click: list position plus one, with -1 for an unknown game.
    Dim bank As Integer = gamesBankRel(gameListBox.SelectedIndex + 1)

    If bank = -1 Then
        MessageBox.Show("This game cannot be accept savegames", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub
    End If

    'Get some info from Games DB
    savefile = configs.selectedDrive & "private\wii\title\" & gamesBank(bank).gameCode & gamesBank(bank).userRegion.ToString & "\data.bin"

    'Verify if a savegame already exist
    If System.IO.File.Exists(savefile) = True Then
        ' Answering No sets asksave, which skips the rest without any further message. Answering
        ' Yes sets savealreadyexists, so the old file is removed just before the copy.
        If MessageBox.Show("A savegame already exist on your SD Card for this game. Do you want to overwrite it?" & vbNewLine & vbNewLine & _
                           "WARNING: THIS ACTION CANNOT BE UNDO!", "Savegame Exists", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            asksave = True
        Else
            savealreadyexists = True
        End If
    End If

    If asksave = False Then

        'Restore a Savegame
        RestoreSaveDialog.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
        RestoreSaveDialog.Filter = "Wii Savegame File (*.bin)|*.bin"
        RestoreSaveDialog.FileName = ""
        If RestoreSaveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            If savealreadyexists = True Then
                ' File.Copy without the overwrite flag throws if the target exists, so the old
                ' save is deleted first. The delete happens only after a file has been chosen, so
                ' cancelling the dialog leaves the old save in place.
                System.IO.File.Delete(savefile)
            End If
            System.IO.File.Copy(RestoreSaveDialog.FileName, savefile)
            MessageBox.Show("The savegame was restored successfully!", "Restore Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("The savegame was not restored.", "Cancelled", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End If

End Sub

Private Sub uploadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uploadButton.Click
    ' The upload dialog opens only when checkLogin returns True. Afterwards the panel is reloaded,
    ' so the community list is fetched again.
    If checkLogin() = True Then
        'upload the savegame
        UploadSave.ShowDialog()
        loadGameContent()
    End If
End Sub

Private Sub LoginAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoginAsToolStripMenuItem.Click
    LoginScreen.ShowDialog()
End Sub

Private Sub LogoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoutToolStripMenuItem.Click
    ' Clears the stored key and swaps which of the login and logout items is enabled.
    configs.saveKey = "0"
    LoginAsToolStripMenuItem.Enabled = True
    LogoutToolStripMenuItem.Enabled = False
    MessageBox.Show("You've been logged out.", "Logout", MessageBoxButtons.OK, MessageBoxIcon.Information)
End Sub

Private Sub refreshButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles refreshButton.Click
    loadGameContent()
End Sub

Private Sub helpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles helpButton.Click
    Try
        ' Failures in openBrowser are caught and shown as a message rather than ending the
        ' program.
        openBrowser("http://www.support-forum.example/forums/index.php?showtopic=4859")
    Catch ex As Exception
        MessageBox.Show("An error occured while trying to open the default web browser.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try

End Sub
#End Region

#Region "Functions and subs"
    'Must be called every time a new game is selected
    Public Sub loadGameContent()
        ' Fills the right-hand panel for the selected game, or clears it when nothing is selected
        ' or the game has no gamesBank entry. The steps run in order: labels and menu items, the
        ' local save check, the community list download and parse, the grid, the status text, and
        ' the box art.
        Dim bank As Integer
        If gameListBox.SelectedIndex >= 0 Then
            bank = gamesBankRel(gameListBox.SelectedIndex + 1)
            If bank = -1 Then
                MessageBox.Show("This game cannot be identified. No information can be displayed.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                UnloadRightBox()
            Else
                BackupCurrentSavegameToolStripMenuItem.Enabled = True
                RestoreASavegameToolStripMenuItem.Enabled = True
                UploadThisSavegameToolStripMenuItem.Enabled = True
                RefreshCommunitySavegamesListToolStripMenuItem.Enabled = True
                gameNameLabel.Text = configs.gamesBank(bank).gameName
                gameDevLabel.Text = configs.gamesBank(bank).gameDeveloper
                gamePubLabel.Text = configs.gamesBank(bank).gamePublisher
                gameTypeLabel.Text = configs.gamesBank(bank).gameType.ToUpper
                ginfoGroupBox.Visible = True
                cursaveGroupBox.Visible = True

                'Define local savegame location
                configs.cursavefile = configs.selectedDrive & "private\wii\title\" & configs.gamesBank(bank).gameCode & configs.gamesBank(bank).userRegion.ToString & "\data.bin"
                ' Path, region and game ID are stored in configs rather than in locals, so they
                ' outlast this call.
                configs.curgamereg = configs.gamesBank(bank).userRegion
                configs.curgameid = configs.gamesBank(bank).gameID

                'Verify if savegame exists
                If System.IO.File.Exists(configs.cursavefile) = True Then
                    ' Each game has at most one local save, at that fixed path, so the count is
                    ' either 1 or none; backup and upload are enabled only when that file exists.
                    savecountLabel.Text = "1 Savegame Found"
                    backupButton.Enabled = True
                    uploadButton.Enabled = True
                Else
                    savecountLabel.Text = "No Savegame Found"
                    backupButton.Enabled = False
                    uploadButton.Enabled = False
                End If

                'Fetch saves list from WM Website
                commsaveGroupBox.Visible = True
                ' Rows are cleared before the new list is added, so a reload does not show entries
                ' twice.
                SaveDataGridView.Rows.Clear() 'Clear loaded saves

                'XML Stuff here
                Dim XmlRead As XmlTextReader = New XmlTextReader(configs.SavesURL & configs.gamesBank(bank).gameID)
                ' A DOCTYPE in the response is skipped rather than processed or rejected.
                XmlRead.DtdProcessing = DtdProcessing.Ignore
                Dim sCurrentTag As String = ""
                Dim bInSaveDataType As Boolean = False
                Dim i As Integer = 0
                Try
                    While XmlRead.Read()
                        Select Case XmlRead.NodeType
                            Case XmlNodeType.Element
                                ' Parsing works as a small state machine. A save element starts a
                                ' record and resizes savesBank to upper bound i, keeping earlier
                                ' entries. Each text node goes to the field named by the latest
                                ' element, and the closing save tag advances i. For example, a
                                ' save holding id 7 and region E leaves savesBank(0) with saveID 7
                                ' and saveRegion E, and i at 1.
                                If XmlRead.Name = "save" And bInSaveDataType = False Then
                                    'Start of Save Tag
                                    bInSaveDataType = True 'Easy way of making sure we already created the array index we need to populate
                                    ReDim Preserve configs.savesBank(i)
                                End If
                                ' This is recorded for every element, not only save fields, so
                                ' text inside an unknown tag matches no case and is dropped; text
                                ' outside a save record is ignored through the flag.
                                sCurrentTag = XmlRead.Name

                            Case XmlNodeType.Text
                                If bInSaveDataType = True Then
                                    Select Case sCurrentTag
                                        Case "id"
                                            configs.savesBank(i).saveID = XmlRead.Value
                                        Case "name"
                                            configs.savesBank(i).saveName = XmlRead.Value
                                        Case "author"
                                            configs.savesBank(i).saveAuthor = XmlRead.Value
                                        Case "description"
                                            configs.savesBank(i).saveDescription = XmlRead.Value
                                        Case "posted"
                                            configs.savesBank(i).savePostedOn = XmlRead.Value
                                        Case "downloads"
                                            configs.savesBank(i).saveDownloads = XmlRead.Value
                                        Case "region"
                                            configs.savesBank(i).saveRegion = XmlRead.Value
                                    End Select
                                End If
                            Case XmlNodeType.EndElement
                                'close tag
                                If XmlRead.Name = "save" And bInSaveDataType = True Then
                                    'Close Save Tag
                                    bInSaveDataType = False
                                    i = i + 1
                                End If
                        End Select
                    End While

                    'Load region flags and fill the DG
                    Dim usFlag As Bitmap = New Bitmap("us.gif")
                    Dim euFlag As Bitmap = New Bitmap("eu.gif")
                    Dim jpFlag As Bitmap = New Bitmap("jp.gif")

                    If i > 0 Then
                        Dim savegameinfo As savesStruct
                        For Each savegameinfo In savesBank
                            'Display info in DG
                            Select Case savegameinfo.saveRegion
                                ' Region codes E, P and J get the US, EU and JP flags. An entry
                                ' with any other region adds no row but is still counted in i.
                                Case "E"
                                    SaveDataGridView.Rows.Add(savegameinfo.saveID, "View", savegameinfo.saveName, savegameinfo.saveAuthor, usFlag)
                                Case "P"
                                    SaveDataGridView.Rows.Add(savegameinfo.saveID, "View", savegameinfo.saveName, savegameinfo.saveAuthor, euFlag)
                                Case "J"
                                    SaveDataGridView.Rows.Add(savegameinfo.saveID, "View", savegameinfo.saveName, savegameinfo.saveAuthor, jpFlag)
                            End Select
                        Next
                    End If
                    ' i is the number of closed save records, so two records give Total: 2.
                    ToolStripStatusLabel.Text = "This game has " & i & " community savegames"
                    totalLabel.Text = "Total: " & i
                Catch ex As XmlException
                    ' A malformed or empty response, which raises XmlException, is shown as no
                    ' community saves.
                    ToolStripStatusLabel.Text = "This game has no community savegames"
                    totalLabel.Text = "Total: 0"
                Catch ex As Net.WebException
                    ' The list could not be fetched, as when offline or the site is down.
                    ToolStripStatusLabel.Text = "Could not connect to the server. Check that you are connected to the internet."
                    totalLabel.Text = "Total: 0"
                End Try
                ' Closing the reader hands its connection back; Mono keeps it held until then.
                XmlRead.Close()

                ' TimeOfDay gives only the current time, without a date.
                lastupdateLabel.Text = "Last Updated: " & TimeOfDay

                'Load boxart
                boxartPictureBox.ImageLocation = "http://www.garlenor.com/images/boxarts/" & configs.gamesBank(bank).gameKey & "_small.jpg"
                If System.IO.File.Exists(boxartPictureBox.ImageLocation) Then
                    boxartPictureBox.Load()
                End If

            End If
        Else
            UnloadRightBox()

        End If

    End Sub

    ''' <summary>
    ''' Returns the panel to its no-selection state, the opposite of the filled branch in
    ''' loadGameContent: the groups are hidden, the box art is reset to its initial image, and the
    ''' four game menu items are disabled.
    ''' </summary>
    Public Sub UnloadRightBox()
        ginfoGroupBox.Visible = False
        cursaveGroupBox.Visible = False
        commsaveGroupBox.Visible = False
        boxartPictureBox.Image = boxartPictureBox.InitialImage
        ToolStripStatusLabel.Text = "Select a game on the left"
        BackupCurrentSavegameToolStripMenuItem.Enabled = False
        RestoreASavegameToolStripMenuItem.Enabled = False
        UploadThisSavegameToolStripMenuItem.Enabled = False
        RefreshCommunitySavegamesListToolStripMenuItem.Enabled = False
    End Sub
#End Region

    Private Sub BackupCurrentSavegameToolStripMenuItem_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles BackupCurrentSavegameToolStripMenuItem.Click
        ' These menu items reuse the button handlers and pass on the same sender and event args,
        ' so both paths run the same checks and messages.
        backupButton_Click(sender, e)
    End Sub

    Private Sub RestoreASavegameToolStripMenuItem_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles RestoreASavegameToolStripMenuItem.Click
        restoreButton_Click(sender, e)
    End Sub

    Private Sub UploadThisSavegameToolStripMenuItem_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles UploadThisSavegameToolStripMenuItem.Click
        uploadButton_Click(sender, e)
    End Sub

    Private Sub RefreshCommunitySavegamesListToolStripMenuItem_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles RefreshCommunitySavegamesListToolStripMenuItem.Click
        ' Reloads the whole panel, which fetches the community list again along with the local
        ' save check.
        loadGameContent()
    End Sub

    Private Sub HelpAboutCommunitySavegamesToolStripMenuItem_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles HelpAboutCommunitySavegamesToolStripMenuItem.Click
        ' Shares the help button's action and its error message.
        helpButton_Click(sender, e)
    End Sub

    Private Sub OnlineHelpToolStripMenuItem_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles OnlineHelpToolStripMenuItem.Click
        ' Same link and the same error handling as helpButton_Click.
        Try
            openBrowser("http://www.support-forum.example/forums/index.php?showtopic=4859")
        Catch ex As Exception
            MessageBox.Show("An error occured while trying to open the default web browser.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub MainWin_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'Load ad
        ' Offline, the footer stays blank and the program starts all the same.
        Try
            adPictureBox.ImageLocation = "http://www.garlenor.com/wsm/get_footer.php"
            ' Load fetches the image synchronously, so the window waits for the download while it
            ' loads; only WebException is caught.
            adPictureBox.Load()
        Catch ex As Net.WebException
        End Try

    End Sub

    Private Sub adPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles adPictureBox.Click
        Try
            ' Opening the browser can fail on any exception, so all of them are caught and
            ' reported the same way.
            openBrowser("http://www.garlenor.com/wsm/go_footer.php")
        Catch ex As Exception
            MessageBox.Show("An error occured while trying to open the default web browser.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
