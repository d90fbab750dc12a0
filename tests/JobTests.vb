Imports System.Reflection

'One test a job, through the program's own forms as the user drives them.
Public Class JobTests

    Private ReadOnly Main As MainWin = MyProject.Forms.MainWin

    <Fact>
    Public Sub StartShowsMainWinDownloadsAndReadsDefinitionsAndScansTheCard()
        File.Delete(configs.DefFile)
        Answering(Sub() MyProject.Forms.startup.Show(), PickCard())

        Assert.True(Main.Visible)
        Assert.NotNull(Main.adPictureBox.Image)
        Assert.True(File.Exists(configs.DefFile))
        Assert.Equal({"Star Courier", "Marble Climb", "Harbor Racers", "Lantern Quest"}, configs.gamesBank.Skip(1).Take(4).Select(Function(g) g.gameName))
        Assert.Equal("RHR", configs.gamesBank(3).gameCode)
    End Sub

    <Fact>
    Public Sub LoadSDCardListsEachSaveWithItsRegion()
        Started()
        Answering(Sub() Main.loadSDCardButton.PerformClick(), PickCard())

        Assert.Equal({"??? - Lantern Quest", "??? - Unknown Game (ZZZ)", "JAP - Harbor Racers", "PAL - Marble Climb", "USA - Star Courier"},
                     Main.gameListBox.Items.Cast(Of String)().OrderBy(Function(row) row))
        Assert.Equal("/media/wiisd/", configs.selectedDrive)
    End Sub

    <Fact>
    Public Sub SelectingAGameShowsItsInfoAndSaveCount()
        Started()
        SelectGame("Star Courier")
        Assert.Equal({"Star Courier", "Northwind Studio", "Bluebell Games", "ACTION", "1 Savegame Found"},
                     {Main.gameNameLabel.Text, Main.gameDevLabel.Text, Main.gamePubLabel.Text, Main.gameTypeLabel.Text, Main.savecountLabel.Text})
        Assert.True(Main.commsaveGroupBox.Visible)
        Assert.StartsWith("Last Updated: ", Main.lastupdateLabel.Text)
        Assert.Equal("http://www.garlenor.com/images/boxarts/starcourier_small.jpg", Main.boxartPictureBox.ImageLocation)

        SelectGame("Harbor Racers")
        Assert.Equal("No Savegame Found", Main.savecountLabel.Text)
        Assert.False(Main.uploadButton.Enabled)

        Dim said = Answering(Sub() SelectGame("Unknown Game (ZZZ)"), Press("OK"))
        Assert.Equal({"This game cannot be identified. No information can be displayed."}, said)
        Assert.False(Main.ginfoGroupBox.Visible)
    End Sub

    <Fact>
    Public Sub BackupCopiesTheCardsSaveToTheChosenFile()
        Started()
        SelectGame("Marble Climb")
        Dim target = Path.Combine(Path.GetTempPath(), "wsm-backup.bin")
        File.Delete(target)
        Dim said = Answering(Sub() Main.backupButton.PerformClick(), PickFile(target), Press("OK"))

        Assert.Equal({"Backup Savegame", "The savegame was backup successfully!"}, said)
        Assert.Equal(File.ReadAllBytes(Card & "RMCP/data.bin"), File.ReadAllBytes(target))
    End Sub

    <Fact>
    Public Sub RestoreAsksThenCopiesTheChosenFileOntoTheCard()
        Started()
        SelectGame("Marble Climb")
        Dim source = Path.Combine(Path.GetTempPath(), "wsm-restore.bin")
        File.WriteAllBytes(source, {1, 2, 3, 4})
        Dim said = Answering(Sub() Main.RestoreASavegameToolStripMenuItem.PerformClick(), Press("Yes"), PickFile(source), Press("OK"))

        Assert.StartsWith("A savegame already exist", said(0))
        Assert.Equal("The savegame was restored successfully!", said.Last())
        Assert.Equal({1, 2, 3, 4}, File.ReadAllBytes(Card & "RMCP/data.bin").Select(Function(b) CInt(b)))
    End Sub

    <Fact>
    Public Sub LoginAndLogoutToggleTheMenu()
        Started()
        configs.saveKey = "0"
        Main.LoginAsToolStripMenuItem.Enabled = True
        Dim said = Answering(Sub() Main.LoginAsToolStripMenuItem.PerformClick(), LoginAs("alice", "wonderland"), Press("OK"))
        Assert.Equal("Welcome back alice", said(1))
        Assert.Equal(32, configs.saveKey.Length)
        Assert.Equal("alice", configs.loginName)
        Assert.False(Main.LoginAsToolStripMenuItem.Enabled)

        said = Answering(Sub() Main.LogoutToolStripMenuItem.PerformClick(), Press("OK"))
        Assert.Equal({"You've been logged out."}, said)
        Assert.Equal("0", configs.saveKey)
        Assert.True(Main.LoginAsToolStripMenuItem.Enabled)
        Assert.False(Main.LogoutToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub UploadSendsTheSaveAndReloadsTheList()
        Started()
        SelectGame("Marble Climb")
        Dim before = Main.SaveDataGridView.Rows.Count
        Dim said = UploadSelected("Marble Climb & gold cups")

        Assert.StartsWith("Your savegame has been uploaded successfully.", said.Last())
        Assert.Equal(before + 1, Main.SaveDataGridView.Rows.Count)
        Dim row = Main.SaveDataGridView.Rows(before)
        Assert.Equal({"Marble Climb & gold cups", "bob"}, {row.Cells(2).Value, row.Cells(3).Value})
    End Sub

    <Fact>
    Public Sub ViewingACommunitySaveShowsItAndDownloadsItOntoTheCard()
        Started()
        SelectGame("Star Courier")
        Dim uploaded = File.ReadAllBytes(Card & "RSCE/data.bin")
        UploadSelected("Star Courier all planets")
        File.WriteAllBytes(Card & "RSCE/data.bin", {9})
        Dim shown As String() = Nothing
        Dim said = Answering(Sub() ClickView(Main.SaveDataGridView.Rows.Count - 1),
                             Reply(Of viewSave)(Sub(f)
                                                    shown = {f.titleLabel.Text, f.authorLabel.Text, f.descriptionLabel.Text, f.downloadsLabel.Text}
                                                    f.downloadButton.PerformClick()
                                                End Sub),
                             Press("Yes"), Press("OK"))

        Assert.Equal({"Star Courier all planets", "bob", "Uploaded by the tests", "0"}, shown)
        Assert.StartsWith("The savegame has been downloaded", said.Last())
        Assert.Equal(uploaded, File.ReadAllBytes(Card & "RSCE/data.bin"))
    End Sub

    <Fact>
    Public Sub RefreshFetchesTheCommunityListAgain()
        Started()
        SelectGame("Star Courier")
        Dim rows = Main.SaveDataGridView.Rows.Count
        Main.SaveDataGridView.Rows.Clear()
        Main.lastupdateLabel.Text = ""
        Main.refreshButton.PerformClick()
        Assert.Equal(rows, Main.SaveDataGridView.Rows.Count)
        Assert.StartsWith("Last Updated: ", Main.lastupdateLabel.Text)
    End Sub

    <Fact>
    Public Sub DownloadLatestDefinitionsDownloadsReadsAndRescans()
        Started()
        File.Delete(configs.DefFile)
        Main.gameListBox.Items.Clear()
        Answering(Sub() Main.DownloadLatestDefinitionsToolStripMenuItem.PerformClick(), PickCard())
        Assert.True(File.Exists(configs.DefFile))
        Assert.Equal(5, Main.gameListBox.Items.Count)
    End Sub

    'My.Application.Info reads the entry assembly, which is the test runner here, at version 2.9.3.0.
    <Fact>
    Public Sub CheckForLatestVersionComparesWithTheServer()
        Started()
        Dim said = Answering(Sub() Main.CheckForLatestVersionToolStripMenuItem.PerformClick(), Press("OK"))
        Assert.Equal({"Your software is outdated. Please download version 1.0.0.0 from www.savegames.example"}, said)
    End Sub

    <Fact>
    Public Sub AboutShowsTheAssemblysInformation()
        Started()
        Dim shown As String() = Nothing
        Answering(Sub() Main.AboutToolStripMenuItem.PerformClick(),
                  Reply(Of AboutBox)(Sub(f)
                                         shown = {f.Text, f.LabelProductName.Text, f.LabelVersion.Text, f.LabelCopyright.Text, f.LabelCompanyName.Text}
                                         f.OKButton.PerformClick()
                                     End Sub))
        Dim runner As New ApplicationServices.AssemblyInfo(Assembly.GetEntryAssembly())
        Assert.Equal({"About " & runner.Title, runner.ProductName, "Version " & runner.Version.ToString(), runner.Copyright, runner.CompanyName}, shown)
        Dim own As New ApplicationServices.AssemblyInfo(GetType(MainWin).Assembly)
        Assert.Equal({"GarleNor Savegame Manager", "GarleNor Savegame Manager", "1.0.0.0", "Copyright 2007", "GarleNor"},
                     {own.Title, own.ProductName, own.Version.ToString(), own.Copyright, own.CompanyName})
    End Sub

    <Fact>
    Public Sub WebPagesAreHandedToTheBrowser()
        Started()
        'The browser makes a folder named by the address, so the address can be read back.
        Environment.SetEnvironmentVariable("BROWSER", "mkdir -p")
        If Directory.Exists("http:") Then Directory.Delete("http:", True)
        SelectGame("Star Courier")
        Main.GarleNorWebsiteToolStripMenuItem.PerformClick()
        Main.helpButton.PerformClick()
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main.adPictureBox, {EventArgs.Empty})
        Answering(Sub() MyProject.Forms.LoginScreen.ShowDialog(), Reply(Of LoginScreen)(Sub(f)
                                                                                          f.registerButton.PerformClick()
                                                                                          f.forgotPassButton.PerformClick()
                                                                                          f.cancelButton.PerformClick()
                                                                                      End Sub))
        Dim addresses = {"http:/www.garlenor.com", "http:/www.support-forum.example/forums/index.php?showtopic=4859",
                         "http:/www.garlenor.com/wsm/go_footer.php", "http:/www.idportal.example/auth/register", "http:/www.idportal.example/auth/recover"}
        Dim waited = Stopwatch.StartNew()
        While waited.ElapsedMilliseconds < 10000 AndAlso Not addresses.All(AddressOf Directory.Exists)
            Threading.Thread.Sleep(100)
        End While
        Assert.All(addresses, Sub(address) Assert.True(Directory.Exists(address), address))
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgram()
        Dim program = Process.Start(New ProcessStartInfo("mono", "WSMA.Tests.exe") With {.UseShellExecute = False})
        Assert.True(program.WaitForExit(60000))
        Assert.Equal(0, program.ExitCode)
    End Sub

    Private Sub ClickView(row As Integer)
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main.SaveDataGridView, {New DataGridViewCellEventArgs(1, row)})
    End Sub

End Class
