Imports System.Reflection

'One test a job, through the program's own forms as the user drives them.
Public Class JobTests

    <Fact>
    Public Sub StartShowsMainWinDownloadsAndReadsDefinitionsAndScansTheCard()
        OnUi(Sub()
            File.Delete(configs.DefFile)
            ' The startup flow opens the drive dialog, and PickCard answers it with the card; any
            ' other modal dialog would be recorded as unexpected and hidden.
            Answering(Sub() MyProject.Forms.startup.Show(), PickCard())

            Assert.True(MainWindow.Visible)
            Assert.NotNull(MainWindow.adPictureBox.Image)
            Assert.True(File.Exists(configs.DefFile))
            ' Slot 0 of gamesBank holds no game (RuleTests expects it inactive), so the first four
            ' definitions in file order start at index 1.
            Assert.Equal({"Star Courier", "Marble Climb", "Harbor Racers", "Lantern Quest"}, configs.gamesBank.Skip(1).Take(4).Select(Function(g) g.gameName))
            ' Index 3 is the third definition, Harbor Racers. Its code RHR plus a region letter
            ' names its folder on the card.
            Assert.Equal("RHR", configs.gamesBank(3).gameCode)

            'Offline, the footer stays blank and the main window loads all the same.
            Offline(Sub() GetType(MainWin).GetMethod("MainWin_Load", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(MainWindow, {MainWindow, EventArgs.Empty}), "www.garlenor.com")
        End Sub)
    End Sub

    <Fact>
    Public Sub LoadSDCardListsEachSaveWithItsRegion()
        OnUi(Sub()
            Started()
            ' Started has already scanned once. Clicking the button reopens the drive dialog, so a
            ' second PickCard answer is needed.
            Answering(Sub() MainWindow.loadSDCardButton.PerformClick(), PickCard())

            ' The rows are sorted because their order in the list box is not what this test
            ' checks. A row reads as region, " - ", then the name. Lantern Quest shows "???"
            ' because getRegion maps any region letter other than E, P or J to "???". A folder
            ' whose code matches no definition is named "Unknown Game (ZZZ)".
            Assert.Equal({"??? - Lantern Quest", "??? - Unknown Game (ZZZ)", "JAP - Harbor Racers", "PAL - Marble Climb", "USA - Star Courier"},
                         MainWindow.gameListBox.Items.Cast(Of String)().OrderBy(Function(row) row))
            ' The drive is recorded as the card's root with a trailing slash, not as the title
            ' folder below it.
            Assert.Equal("/media/wiisd/", configs.selectedDrive)
        End Sub)
    End Sub

    <Fact>
    Public Sub SelectingAGameShowsItsInfoAndSaveCount()
        OnUi(Sub()
            Started()
            ' SelectGame settles the message loop and clears the selection first, so the change
            ' events fire even if the game was already selected.
            SelectGame("Star Courier")
            Assert.Equal({"Star Courier", "Northwind Studio", "Bluebell Games", "ACTION", "1 Savegame Found"},
                         {MainWindow.gameNameLabel.Text, MainWindow.gameDevLabel.Text, MainWindow.gamePubLabel.Text, MainWindow.gameTypeLabel.Text, MainWindow.savecountLabel.Text})
            Assert.True(MainWindow.commsaveGroupBox.Visible)
            Assert.StartsWith("Last Updated: ", MainWindow.lastupdateLabel.Text)
            ' The box-art address is built from the definition's key. The server answers any key
            ' listed in games.def with boxart.jpg, so the picture box has something to load.
            Assert.Equal("http://www.garlenor.com/images/boxarts/starcourier_small.jpg", MainWindow.boxartPictureBox.ImageLocation)

            SelectGame("Harbor Racers")
            Assert.Equal("No Savegame Found", MainWindow.savecountLabel.Text)
            Assert.False(MainWindow.uploadButton.Enabled)

            ' The selection runs as Answering's job, so the message box it raises is answered. The
            ' one-entry result shows that no other dialog opened.
            Dim said = Answering(Sub() SelectGame("Unknown Game (ZZZ)"), Press("OK"))
            Assert.Equal({"This game cannot be identified. No information can be displayed."}, said)
            Assert.False(MainWindow.ginfoGroupBox.Visible)
        End Sub)
    End Sub

    <Fact>
    Public Sub BackupCopiesTheCardsSaveToTheChosenFile()
        OnUi(Sub()
            Started()
            SelectGame("Marble Climb")
            Dim target = Path.Combine(Path.GetTempPath(), "wsm-backup.bin")
            File.Delete(target)
            ' The file dialog has no msgbox_text field, so its caption "Backup Savegame" is
            ' recorded; then the message box text is recorded.
            Dim said = Answering(Sub() MainWindow.backupButton.PerformClick(), PickFile(target), Press("OK"))

            Assert.Equal({"Backup Savegame", "The savegame was backup successfully!"}, said)
            ' Folder RMCP is code RMC plus region letter P (PAL), which is the Marble Climb row
            ' selected above.
            Assert.Equal(File.ReadAllBytes(Card & "RMCP/data.bin"), File.ReadAllBytes(target))

            File.WriteAllBytes(target, {0})
            said = Answering(Sub() MainWindow.backupButton.PerformClick(), PickFile(target), Press("OK"), Press("OK"))
            Assert.Equal({"Backup Savegame", """" & target & """ already exists. Do you want to overwrite it?", "The savegame was backup successfully!"}, said)
            Assert.Equal(File.ReadAllBytes(Card & "RMCP/data.bin"), File.ReadAllBytes(target))
        End Sub)
    End Sub

    <Fact>
    Public Sub RestoreAsksThenCopiesTheChosenFileOntoTheCard()
        OnUi(Sub()
            Started()
            SelectGame("Marble Climb")
            Dim source = Path.Combine(Path.GetTempPath(), "wsm-restore.bin")
            File.WriteAllBytes(source, {1, 2, 3, 4})
            ' The answers come in dialog order: Yes to the existing-save question, the file to
            ' restore, then OK to the result.
            Dim said = Answering(Sub() MainWindow.RestoreASavegameToolStripMenuItem.PerformClick(), Press("Yes"), PickFile(source), Press("OK"))

            Assert.StartsWith("A savegame already exist", said(0))
            Assert.Equal("The savegame was restored successfully!", said.Last())
            ' The bytes are converted to Integer so that they compare equal to the Integer array
            ' literal.
            Assert.Equal({1, 2, 3, 4}, File.ReadAllBytes(Card & "RMCP/data.bin").Select(Function(b) CInt(b)))
        End Sub)
    End Sub

    <Fact>
    Public Sub LoginAndLogoutToggleTheMenu()
        OnUi(Sub()
            Started()
            ' A saveKey of "0" means nobody is logged in (see
            ' CheckLoginAsksOnlyWhenNobodyIsLoggedIn). The menu item is enabled by hand because an
            ' earlier test may have left it disabled.
            configs.saveKey = "0"
            MainWindow.LoginAsToolStripMenuItem.Enabled = True
            ' said(0) is the login screen's caption and said(1) is the welcome box.
            Dim said = Answering(Sub() MainWindow.LoginAsToolStripMenuItem.PerformClick(), LoginAs("alice", "wonderland"), Press("OK"))
            Assert.Equal("Welcome back alice", said(1))
            ' The server creates the session key with Guid format "N", which is 32 hex digits. It
            ' sends the key after a leading "1", and the client is expected to keep only the key.
            Assert.Equal(32, configs.saveKey.Length)
            Assert.Equal("alice", configs.loginName)
            Assert.False(MainWindow.LoginAsToolStripMenuItem.Enabled)

            said = Answering(Sub() MainWindow.LogoutToolStripMenuItem.PerformClick(), Press("OK"))
            Assert.Equal({"You've been logged out."}, said)
            Assert.Equal("0", configs.saveKey)
            Assert.True(MainWindow.LoginAsToolStripMenuItem.Enabled)
            Assert.False(MainWindow.LogoutToolStripMenuItem.Enabled)
        End Sub)
    End Sub

    <Fact>
    Public Sub UploadSendsTheSaveAndReloadsTheList()
        OnUi(Sub()
            Started()
            SelectGame("Marble Climb")
            Dim before = MainWindow.SaveDataGridView.Rows.Count
            ' The "&" in the title checks the client's escaping. The server reads the title with
            ' ParseQueryString, so an unescaped "&" would end the title at "Marble Climb ".
            Dim said = UploadSelected("Marble Climb & gold cups")

            Assert.StartsWith("Your savegame has been uploaded successfully.", said.Last())
            ' The server lists saves in the order they were stored, so the new save is appended as
            ' row index before.
            Assert.Equal(before + 1, MainWindow.SaveDataGridView.Rows.Count)
            Dim row = MainWindow.SaveDataGridView.Rows(before)
            ' The author is bob although the form never sends a name: the server takes it from the
            ' session that the uid key maps to.
            Assert.Equal({"Marble Climb & gold cups", "bob"}, {row.Cells(2).Value, row.Cells(3).Value})
        End Sub)
    End Sub

    <Fact>
    Public Sub ViewingACommunitySaveShowsItAndDownloadsItOntoTheCard()
        OnUi(Sub()
            Started()
            Dim uploaded As Byte() = {5, 6, 7}
            File.WriteAllBytes(Card & "RSCE/data.bin", uploaded)
            SelectGame("Star Courier")
            UploadSelected("Star Courier all planets")
            File.WriteAllBytes(Card & "RSCE/data.bin", {9})
            Dim shown As String() = Nothing
            ' ClickView targets the last row, which is the save uploaded just above. After the
            ' viewSave form come a Yes (to overwrite the card) and the result box.
            Dim said = Answering(Sub() ClickView(MainWindow.SaveDataGridView.Rows.Count - 1),
                                 Reply(Of viewSave)(Sub(f)
                                                        shown = {f.titleLabel.Text, f.authorLabel.Text, f.descriptionLabel.Text, f.downloadsLabel.Text}
                                                        f.downloadButton.PerformClick()
                                                    End Sub),
                                 Press("Yes"), Press("OK"))

            ' Downloads reads "0" because the form is read before its button is clicked. The
            ' server raises the count only when it serves the file.
            Assert.Equal({"Star Courier all planets", "bob", "Uploaded by the tests", "0"}, shown)
            Assert.StartsWith("The savegame has been downloaded", said.Last())
            ' The server keeps the upload as Latin-1 text and converts it back with Latin-1, so
            ' every byte value, 5, 6 and 7 included, returns unchanged.
            Assert.Equal(uploaded, File.ReadAllBytes(Card & "RSCE/data.bin"))
        End Sub)
    End Sub

    <Fact>
    Public Sub RefreshFetchesTheCommunityListAgain()
        OnUi(Sub()
            Started()
            SelectGame("Star Courier")
            Dim rows = MainWindow.SaveDataGridView.Rows.Count
            ' The rows and the label are blanked so that only the refresh can restore them. Settle
            ' lets pending picture loads finish first.
            MainWindow.SaveDataGridView.Rows.Clear()
            MainWindow.lastupdateLabel.Text = ""
            Settle()
            MainWindow.refreshButton.PerformClick()
            Assert.Equal(rows, MainWindow.SaveDataGridView.Rows.Count)
            Assert.StartsWith("Last Updated: ", MainWindow.lastupdateLabel.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub DownloadLatestDefinitionsDownloadsReadsAndRescans()
        OnUi(Sub()
            Started()
            File.Delete(configs.DefFile)
            Dim said As List(Of String) = Nothing
            ' Even when the download fails, a rescan follows, hence PickCard after the error box.
            Offline(Sub() said = Answering(Sub() MainWindow.DownloadLatestDefinitionsToolStripMenuItem.PerformClick(), Press("OK"), PickCard()), "savehost.example")
            Assert.StartsWith("Could not connect to GarleNor server!", said(0))
            ' The list is cleared so that its count of 5 can only come from the rescan after the
            ' second download.
            MainWindow.gameListBox.Items.Clear()
            Answering(Sub() MainWindow.DownloadLatestDefinitionsToolStripMenuItem.PerformClick(), PickCard())
            Assert.True(File.Exists(configs.DefFile))
            Assert.Equal(5, MainWindow.gameListBox.Items.Count)

            'A failed download keeps the definitions already there.
            Dim address = configs.DefURL
            configs.DefURL &= ".missing"
            said = Answering(Sub() MainWindow.DownloadLatestDefinitionsToolStripMenuItem.PerformClick(), Press("OK"), PickCard())
            ' The address is restored before asserting, so later tests download from the right
            ' place even if an assert fails.
            configs.DefURL = address
            Assert.Equal("Could not download the Latest Game Definitions: The remote server returned an error: (404) Not Found.", said(0))
            ' The count is still 5: the failed download left the earlier definitions in use.
            Assert.Equal(5, MainWindow.gameListBox.Items.Count)
        End Sub)
    End Sub

    'My.Application.Info reads the entry assembly, which is the test runner here, at version 2.9.3.0.
    <Fact>
    Public Sub CheckForLatestVersionComparesWithTheServer()
        OnUi(Sub()
            Started()
            ' The expected text names the version the server keeps in latestversion.txt.
            Dim said = Answering(Sub() MainWindow.CheckForLatestVersionToolStripMenuItem.PerformClick(), Press("OK"))
            Assert.Equal({"Your software is outdated. Please download version 1.0.0.0 from www.savegames.example"}, said)

            'Offline, and with the host up but its site down.
            Offline(Sub() said = Answering(Sub() MainWindow.CheckForLatestVersionToolStripMenuItem.PerformClick(), Press("OK")), "savegames.example")
            Dim address = configs.VersionURL
            configs.VersionURL &= ".missing"
            said.AddRange(Answering(Sub() MainWindow.CheckForLatestVersionToolStripMenuItem.PerformClick(), Press("OK")))
            configs.VersionURL = address
            ' Being offline and getting a 404 are each expected to produce the same single
            ' message, so together they give two identical entries.
            Assert.Equal(Enumerable.Repeat("Could not connect to the server. Check that you are connected to the internet.", 2), said)
        End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheAssemblysInformation()
        OnUi(Sub()
            Started()
            Dim shown As String() = Nothing
            Answering(Sub() MainWindow.AboutToolStripMenuItem.PerformClick(),
                      Reply(Of AboutBox)(Sub(f)
                                             shown = {f.Text, f.LabelProductName.Text, f.LabelVersion.Text, f.LabelCopyright.Text, f.LabelCompanyName.Text}
                                             f.OKButton.PerformClick()
                                         End Sub))
            Dim runner As New ApplicationServices.AssemblyInfo(Assembly.GetEntryAssembly())
            Assert.Equal({"About " & runner.Title, runner.ProductName, "Version " & runner.Version.ToString(), runner.Copyright, runner.CompanyName}, shown)
            ' The program's own assembly attributes are pinned separately, since the About box
            ' shows the runner's.
            Dim own As New ApplicationServices.AssemblyInfo(GetType(MainWin).Assembly)
            Assert.Equal({"GarleNor Savegame Manager", "GarleNor Savegame Manager", "1.0.0.0", "Copyright 2007", "GarleNor"},
                         {own.Title, own.ProductName, own.Version.ToString(), own.Copyright, own.CompanyName})
        End Sub)
    End Sub

    <Fact>
    Public Sub WebPagesAreHandedToTheBrowser()
        OnUi(Sub()
            Started()
            'The browser makes a folder named by the address, so the address can be read back.
            Environment.SetEnvironmentVariable("BROWSER", "mkdir -p")
            ' mkdir -p creates folders relative to the current directory. The tree left by an
            ' earlier run is removed so that stale folders cannot satisfy the check.
            If Directory.Exists("http:") Then Directory.Delete("http:", True)
            SelectGame("Star Courier")
            MainWindow.GarleNorWebsiteToolStripMenuItem.PerformClick()
            MainWindow.helpButton.PerformClick()
            ' PictureBox has no PerformClick, so its protected OnClick is called through
            ' reflection to act as the click on the footer ad.
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(MainWindow.adPictureBox, {EventArgs.Empty})
            ' The register and forgot-password buttons are clicked inside the modal login screen,
            ' which is then cancelled.
            Answering(Sub() MyProject.Forms.LoginScreen.ShowDialog(), Reply(Of LoginScreen)(Sub(f)
                                                                                              f.registerButton.PerformClick()
                                                                                              f.forgotPassButton.PerformClick()
                                                                                              f.cancelButton.PerformClick()
                                                                                          End Sub))
            Dim addresses = {"http:/www.garlenor.com", "http:/www.support-forum.example/forums/index.php?showtopic=4859",
                             "http:/www.garlenor.com/wsm/go_footer.php", "http:/www.idportal.example/auth/register", "http:/www.idportal.example/auth/recover"}
            Dim waited = Stopwatch.StartNew()
            ' Each browser start is its own process, so the folders appear some time later; the
            ' test polls every 100 ms for up to 10 s.
            While waited.ElapsedMilliseconds < 10000 AndAlso Not addresses.All(AddressOf Directory.Exists)
                Threading.Thread.Sleep(100)
            End While
            ' Passing the address as the message makes a failure name the missing folder.
            Assert.All(addresses, Sub(address) Assert.True(Directory.Exists(address), address))
        End Sub)
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgram()
        ' Run as a program, the test assembly executes ExitProbe, whose Main returns 1 unless the
        ' Exit click ends the process first.
        Dim program = Process.Start(New ProcessStartInfo("mono", "WSMA.Tests.exe") With {.UseShellExecute = False})
        Assert.True(program.WaitForExit(60000))
        ' Exit code 0 can only come from the Exit menu item, since Main itself would return 1.
        Assert.Equal(0, program.ExitCode)
    End Sub

    Private Sub ClickView(row As Integer)
        ' The grid has no public way to click a cell, so its protected OnCellContentClick is
        ' raised for column 1 of the given row, which opens viewSave.
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(MainWindow.SaveDataGridView, {New DataGridViewCellEventArgs(1, row)})
    End Sub

End Class
