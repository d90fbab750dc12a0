Imports System.Reflection

'The rules that the jobs rest on, related cases grouped.
Public Class RuleTests

    ''' <summary>
    ''' The file path and the bank are swapped for a temp file and an empty bank, then put back in
    ''' Finally, so other tests keep the real definitions.
    ''' </summary>
    Private Function ReadDefinitions(definitions As String) As configs.gamesStruct()
        Dim defFile = configs.DefFile
        Dim bank = configs.gamesBank
        Try
            configs.DefFile = Path.GetTempFileName()
            File.WriteAllText(configs.DefFile, definitions)
            ' The bank is cleared so that the result can only come from this file.
            configs.gamesBank = Nothing
            Using reader As New readDef()
                ' The readDef form is never shown; its timer handler is invoked directly. An
                ' exception it throws therefore reaches the caller wrapped in
                ' TargetInvocationException.
                GetType(readDef).GetMethod("actionTimer_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(reader, {Nothing, EventArgs.Empty})
            End Using
            Return configs.gamesBank
        Finally
            configs.DefFile = defFile
            configs.gamesBank = bank
        End Try
    End Function

    'The address of a save with no data, which the site answers with an empty body.
    Private Function EmptyAnswer() As String
        ' An empty card file makes the upload body's part between the boundaries zero bytes long,
        ' and the server stores exactly that.
        File.WriteAllBytes(Card & "RSCE/data.bin", {})
        SelectGame("Star Courier")
        UploadSelected("Star Courier empty save")
        ' Cell 0 holds the save's id, and the last row is the newest upload. The server finds that
        ' id and sends its zero bytes with ContentLength64 0.
        Return configs.SavesDownload & MainWindow.SaveDataGridView.Rows(MainWindow.SaveDataGridView.Rows.Count - 1).Cells(0).Value
    End Function

    <Fact>
    Public Sub ReadDefBuildsARecordPerGameFromSlotOne()
        OnUi(Sub()
            ' The outer game has id 7, then a nested game with id 8, then a late name; a third
            ' game has only id 9.
            Dim bank = ReadDefinitions("<games><game><id>7</id><key>k</key><name>Outer</name><gamecode>ABC</gamecode><type>t</type><developer>d</developer><publisher>p</publisher>" &
                                       "<game><id>8</id></game><name>Late</name></game><game><id>9</id></game></games>")
            ' Three records means slot 0 plus two games: the nested game does not start a record
            ' of its own.
            Assert.Equal(3, bank.Length)
            Assert.False(bank(0).gameActive)
            ' The first record shows that the nested id 8 replaced 7 while the late "Late" did not
            ' replace "Outer". "9" followed by six spaces is six empty fields joined by spaces.
            Assert.Equal({"8 k Outer ABC t d p", "9      "}, bank.Skip(1).Select(Function(g) String.Join(" ", g.gameID, g.gameKey, g.gameName, g.gameCode, g.gameType, g.gameDeveloper, g.gamePublisher)))
            ' A non-numeric id is expected to fail with InvalidCastException, which reflection
            ' wraps.
            Dim failure = Assert.Throws(Of TargetInvocationException)(Sub() ReadDefinitions("<games><game><id>seven</id></game></games>"))
            Assert.IsType(Of InvalidCastException)(failure.InnerException)
        End Sub)
    End Sub

    <Fact>
    Public Sub WiiGameRefreshMapsRowsToDefinitions()
        OnUi(Sub()
            Started()
            Dim bank = configs.gamesBank
            Try
                ' Two definitions share code RSC and one has RMC, so the card's RSCE folder should
                ' match twice and RMCP once.
                configs.gamesBank = {Nothing, New configs.gamesStruct With {.gameCode = "RSC", .gameName = "A"},
                                     New configs.gamesStruct With {.gameCode = "RSC", .gameName = "B"}, New configs.gamesStruct With {.gameCode = "RMC", .gameName = "C"}}
                Answering(AddressOf core.WiiGameRefresh, PickCard())
                ' gamesBankRel is read from index 1 for row 0, so each row's definition index is
                ' at its row number plus one. -1 marks a folder with no definition.
                Dim rows = MainWindow.gameListBox.Items.Cast(Of String)().Select(Function(row, i) row & " " & configs.gamesBankRel(i + 1))
                ' Worked: RSCE gives "USA - A" with index 1 and "USA - B" with index 2, and RMCP
                ' gives "PAL - C" with index 3, giving six rows from five folders.
                Assert.Equal({"??? - Unknown Game (RHR) -1", "??? - Unknown Game (RLQ) -1", "??? - Unknown Game (ZZZ) -1", "PAL - C 3", "USA - A 1", "USA - B 2"}, rows.OrderBy(Function(row) row))
                ' The region letter taken from the folder name (E, E, P) is written into the
                ' matching definitions.
                Assert.Equal("EEP", configs.gamesBank(1).userRegion & configs.gamesBank(2).userRegion & configs.gamesBank(3).userRegion)
            Finally
                configs.gamesBank = bank
                ' The real bank is rescanned so the list matches it again for the tests that
                ' follow.
                Answering(AddressOf core.WiiGameRefresh, PickCard())
            End Try
        End Sub)
    End Sub

    <Fact>
    Public Sub WiiGameRefreshWarnsOfEachBadCard()
        OnUi(Sub()
            Started()
            ' The pick helper adds the drive to the combo box when it is not listed, so arbitrary
            ' paths can be chosen.
            Dim pick = Function(drive As String) Reply(Of SDDriveSelect)(
                Sub(f)
                    If f.driveselectComboBox.FindStringExact(drive) < 0 Then f.driveselectComboBox.Items.Add(drive)
                    f.driveselectComboBox.SelectedIndex = f.driveselectComboBox.FindStringExact(drive)
                    f.OK_Button.PerformClick()
                End Sub)
            Dim said = Answering(AddressOf core.WiiGameRefresh, pick("/ /"), Press("OK"))
            said.AddRange(Answering(AddressOf core.WiiGameRefresh, pick("/missing"), Press("OK")))
            ' With this folder present, the third pick of "/ /" finds an empty save folder instead
            ' of no folder.
            Directory.CreateDirectory("/private/wii/title")
            Try
                said.AddRange(Answering(AddressOf core.WiiGameRefresh, pick("/ /"), Press("OK")))
            Finally
                Directory.Delete("/private", True)
            End Try
            Dim bank = configs.gamesBank
            ' With no definitions loaded, even the real card only yields the definitions warning.
            configs.gamesBank = Nothing
            said.AddRange(Answering(AddressOf core.WiiGameRefresh, PickCard(), Press("OK")))
            configs.gamesBank = bank
            ' Each run records the drive dialog's caption and then the warning, so the odd entries
            ' are the four warnings in order.
            Assert.Equal({"The Wii Savegame folder could not be found on this drive! Be sure to select the correct drive.", "Selected Drive is missing or is invalid!",
                          "There is no Wii Savegame on the selected SD Card!", "The savegame definitions could not be loaded or are empty!"},
                         said.Where(Function(text, i) i Mod 2 = 1))
            ' A rescan of the real card leaves the game list in its usual state for later tests.
            Answering(AddressOf core.WiiGameRefresh, PickCard())
        End Sub)
    End Sub

    <Fact>
    Public Sub GetRegionNamesThreeRegionsAndNoOther()
        OnUi(Sub()
            ' Only E, P and J have names; K and the null character both give "???".
            Assert.Equal({"USA", "PAL", "JAP", "???", "???"}, {"E"c, "P"c, "J"c, "K"c, vbNullChar}.Select(Function(region) core.getRegion(region)))
        End Sub)
    End Sub

    <Fact>
    Public Sub URLEncodeKeepsLettersAndDigitsAndEscapesTheRest()
        OnUi(Sub()
            ' Letters and digits pass through. Other characters become "%" and two uppercase hex
            ' digits: space %20, "/" %2F, "~" %7E, tab %09.
            Assert.Equal("aZ09%20b%2F%7E%09", core.URLEncode("aZ09 b/~" & vbTab))
            ' With the second argument True, a space becomes "+" while "&" is still escaped.
            Assert.Equal("a+b%26", core.URLEncode("a b&", True))
        End Sub)
    End Sub

    <Fact>
    Public Sub LoginChecksTheFieldsThenTheServersAnswer()
        OnUi(Sub()
            Started()
            Dim login = configs.SavesLogin
            ' The ".missing" address gets a 404 from the server, and EmptyAnswer's address gets an
            ' empty body; these are the last two expected errors.
            Dim addresses = {login & ".missing", EmptyAnswer()}
            configs.saveKey = "0"
            ' The attempts are a 2-character name, a 16-character name, a 2-character password, a
            ' 33-character password, and then a valid pair with the wrong password. The test
            ' expects "alice" with "wonderland" to pass the field checks.
            Dim attempts = {({"ab", "wonderland"}), ({"abcdefghijklmnop", "wonderland"}), ({"alice", "ab"}), ({"alice", New String("x"c, 33)}), ({"alice", "wrongpass"})}
            ' All seven attempts happen inside one modal login screen, each ending in one message
            ' box, so there are seven OK answers.
            Dim said = Answering(Sub() MyProject.Forms.LoginScreen.ShowDialog(),
                                 Reply(Of LoginScreen)(Sub(f)
                                                           For Each attempt In attempts
                                                               f.UsernameTextBox.Text = attempt(0)
                                                               f.PasswordTextBox.Text = attempt(1)
                                                               f.loginButton.PerformClick()
                                                           Next
                                                           For Each address In addresses
                                                               configs.SavesLogin = address
                                                               f.loginButton.PerformClick()
                                                           Next
                                                           configs.SavesLogin = login
                                                           f.cancelButton.PerformClick()
                                                       End Sub),
                                 Press("OK"), Press("OK"), Press("OK"), Press("OK"), Press("OK"), Press("OK"), Press("OK"))
            ' Skip(1) drops the login screen's caption, which is recorded first.
            Assert.Equal({"Username is missing or is invalid.", "Username is missing or is invalid.", "Password is missing or is invalid.",
                          "Password is missing or is invalid.", "Could not login: Wrong username or password.",
                          "Could not login: The remote server returned an error: (404) Not Found.", "Could not login: The server gave no answer."}, said.Skip(1))
            ' No attempt succeeded, so the key is still "0".
            Assert.Equal("0", configs.saveKey)
        End Sub)
    End Sub

    <Fact>
    Public Sub CheckLoginAsksOnlyWhenNobodyIsLoggedIn()
        OnUi(Sub()
            Started()
            configs.saveKey = "0"
            Dim result As Boolean
            ' With key "0", checkLogin opens the login screen; cancelling it is expected to give
            ' False, and the screen is the only dialog recorded.
            Dim said = Answering(Sub() result = core.checkLogin(), Reply(Of LoginScreen)(Sub(f) f.cancelButton.PerformClick()))
            Assert.Equal({False, True}, {result, said.Count = 1})
            configs.saveKey = "key"
            ' With any other key, no dialog may open and the result is True.
            said = Answering(Sub() result = core.checkLogin())
            Assert.Equal({True, True}, {result, said.Count = 0})
            configs.saveKey = "0"
        End Sub)
    End Sub

    <Fact>
    Public Sub UploadChecksTheFieldsTheFileAndTheServersAnswer()
        OnUi(Sub()
            Started()
            Dim uploadAddress = configs.SavesUpload
            Dim empty = EmptyAnswer() & "&uid="
            SelectGame("Marble Climb")
            Dim big = Path.GetTempFileName()
            ' A VB array bound of 2048000 gives 2048001 bytes, which the upload form is expected
            ' to refuse as too big.
            File.WriteAllBytes(big, New Byte(2048000) {})
            ' check points the upload at a file, fills the form, and returns the last message
            ' shown.
            Dim check = Function(file As String, title As String, description As String)
                            configs.cursavefile = file
                            Return Answering(Sub() MyProject.Forms.UploadSave.ShowDialog(), Upload(title, description), Press("OK")).Last()
                        End Function
            ' "unknown" is not a session the server holds, so its Upload answers "0You are not
            ' logged in…". The test expects the text after the leading 0.
            configs.saveKey = "unknown"
            Dim onCard = Card & "RMCP/data.bin"
            ' The titles and descriptions pin the length limits: a 14-character title and a
            ' 9-character description are refused, while 15 and 10 characters pass.
            Assert.Equal({"The title is missing or too short.", "The description is missing or too short.",
                          "The savegame for this game cannot be accessed. Make sure the SD Card is properly inserted and that you didn't move the file.",
                          "The savegame size is too big and is unlikely to be a valid savegame.", "You are not logged in or your session has expired."},
                         {check(onCard, "Fourteen chars", "Ten chars!"), check(onCard, "Fifteen chars!!", "Nine char"), check("/missing.bin", "Fifteen chars!!", "Ten chars!"),
                          check(big, "Fifteen chars!!", "Ten chars!"), check(onCard, "Fifteen chars!!", "Ten chars!")})
            Dim unreachable As String = Nothing
            Offline(Sub() unreachable = check(onCard, "Fifteen chars!!", "Ten chars!"), "garlenor.com", "www.garlenor.com")
            ' The upload address is pointed at the empty save's download, so the upload gets an
            ' empty answer.
            configs.SavesUpload = empty
            Dim unanswered = check(onCard, "Fifteen chars!!", "Ten chars!")
            configs.SavesUpload = uploadAddress
            Assert.Equal({"Could not connect to GarleNor server! Check that you are connected to the Internet and adjust your network settings.", "The server gave no answer."}, {unreachable, unanswered})
            ' The key is reset to "0" so later tests start logged out.
            configs.saveKey = "0"
        End Sub)
    End Sub

    <Fact>
    Public Sub CommunityListShowsOnlyTheSelectedGamesSavesWithKnownRegions()
        OnUi(Sub()
            Started()
            SelectGame("Star Courier")
            ' Every upload stays in the server's memory, so the lists below also hold saves from
            ' other tests.
            UploadSelected("Star Courier first save")
            UploadSelected("Star Courier second save")
            SelectGame("Lantern Quest")
            UploadSelected("Lantern Quest Korean save")
            ' Switching away and back makes the client fetch Lantern Quest's list again after the
            ' upload.
            SelectGame("Star Courier")
            SelectGame("Lantern Quest")
            ' The server filters by gid, so only Lantern Quest's save is counted. No row is shown
            ' because the save's region maps to "???".
            Assert.Equal({"This game has 1 community savegames", "Total: 1", "0"}, {MainWindow.ToolStripStatusLabel.Text, MainWindow.totalLabel.Text, MainWindow.SaveDataGridView.Rows.Count.ToString()})
            SelectGame("Harbor Racers")
            Assert.Equal({"This game has 0 community savegames", "Total: 0", "0"}, {MainWindow.ToolStripStatusLabel.Text, MainWindow.totalLabel.Text, MainWindow.SaveDataGridView.Rows.Count.ToString()})

            'The list can't be fetched, as when the site is down.
            Dim address = configs.SavesURL
            ' The renamed path falls into the server's 404 branch, as when the site is down.
            configs.SavesURL = address.Replace("get_savegames", "missing")
            SelectGame("Star Courier")
            configs.SavesURL = address
            Assert.Equal({"Could not connect to the server. Check that you are connected to the internet.", "Total: 0", "0"}, {MainWindow.ToolStripStatusLabel.Text, MainWindow.totalLabel.Text, MainWindow.SaveDataGridView.Rows.Count.ToString()})
        End Sub)
    End Sub

    <Fact>
    Public Sub ViewSaveReportsAFailedTransfer()
        OnUi(Sub()
            Started()
            File.WriteAllBytes(Card & "RSCE/data.bin", {1})
            SelectGame("Star Courier")
            UploadSelected("Star Courier gone save")
            ' Both the bank entry and the grid cell are set to 999. The server finds no save with
            ' that id and answers 404.
            configs.savesBank(0).saveID = 999
            MainWindow.SaveDataGridView.Rows(0).Cells(0).Value = 999
            Dim said = Answering(Sub() GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(MainWindow.SaveDataGridView, {New DataGridViewCellEventArgs(1, 0)}),
                                 Reply(Of viewSave)(Sub(f)
                                                        ' The first download gets Yes and then a
                                                        ' transfer-error box. The second is made with that
                                                        ' name removed from the hosts file, and gets Yes and
                                                        ' the connection error.
                                                        f.downloadButton.PerformClick()
                                                        Offline(AddressOf f.downloadButton.PerformClick, "garlenor.example")
                                                        If f.Visible Then f.closeButton.PerformClick()
                                                    End Sub),
                                 Press("Yes"), Press("OK"), Press("Yes"), Press("OK"))
            ' said(0) is the viewSave caption and said(1) the overwrite question, so said(2) is
            ' the first download's error.
            Assert.StartsWith("Transfer Error: ", said(2))
            ' The card still holds {1}: a failed download must leave the save untouched.
            Assert.Equal({1}, File.ReadAllBytes(Card & "RSCE/data.bin").Select(Function(b) CInt(b)))
            Assert.StartsWith("Could not connect to GarleNor server!", said.Last())
        End Sub)
    End Sub

End Class
