''' <summary>
''' Scans an SD card's Wii title folder to fill the main window's game list. It also provides the
''' update check, the login gate, browser launch, ping and URL-encoding helpers. WiiGameRefresh asks
''' for a drive and reads each title folder name. It matches the name's code against gamesBank,
''' records the region in the matching definition, and builds gamesBankRel in step with the list
''' box. checkLatestVersion pings the server through pingStatus before downloading the version text.
''' checkLogin relies on the login dialog changing saveKey.
''' </summary>
Module core

    'Check for Wii folder
    Public Function WiiFolderExists() As Boolean
        ' selectedDrive must end in a directory separator, such as "E:\", because none is added
        ' here.
        WiiFolderExists = IO.Directory.Exists(selectedDrive & "private\wii\title")
    End Function

    'Does stuff
    Public Sub WiiGameRefresh()
        ' Nothing happens unless the drive dialog closes with OK; selectedDrive is read only after
        ' that.
        If SDDriveSelect.ShowDialog() = DialogResult.OK Then
            ' The drive root, such as "E:\", must exist; the folder name is the last path part.
            If IO.Directory.Exists(selectedDrive) Then
                If WiiFolderExists() = True Then
                    ' Each subfolder is one title, and its name is read as a three-character game
                    ' code followed by one region letter.
                    Dim savedirs() As String = System.IO.Directory.GetDirectories(selectedDrive & "private\wii\title")
                    Dim id() As String
                    Dim reg As Char
                    Dim cod As String
                    Dim gamesFound As Integer
                    Dim validrec As Boolean
                    Dim validchk As Integer
                    gamesFound = 0
                    validchk = 0
                    validrec = False
                    ' The list is cleared before the folder and definition checks, so it stays
                    ' empty when either check fails.
                    MainWin.gameListBox.Items.Clear()
                    If savedirs.Length > 0 Then
                        ' With no definitions read, such as on a first start offline, gamesBank is Nothing.
                        If gamesBank IsNot Nothing AndAlso gamesBank.Length > 0 Then
                            For Each folder In savedirs
                                ' For "E:\private\wii\title\ABCE" the last part is ABCE.
                                id = folder.Split("\"c, "/"c)
                                ' For "ABCE", Substring(3) gives "E", and that one letter becomes
                                ' the Char region.
                                reg = id(id.Length - 1).Substring(3)
                                ' Remove(3, 1) drops the region letter, so "ABCE" gives the code
                                ' "ABC" to compare with gameCode.
                                cod = id(id.Length - 1).Remove(3, 1)
                                validchk = 0
                                validrec = False
                                ' Every definition is checked, so a code that appears twice in
                                ' gamesBank adds one list entry per match.
                                For Each gm In gamesBank
                                    If gm.gameCode = cod Then
                                        ' gm is a copy of the structure, so the region is written
                                        ' through the array index that validchk counts. Assigning
                                        ' to gm would leave gamesBank unchanged.
                                        gamesBank(validchk).userRegion = reg
                                        gamesFound = gamesFound + 1
                                        ' gamesFound is raised before the resize, so the first
                                        ' entry lands at index 1 and entry k+1 belongs to list
                                        ' item k.
                                        ReDim Preserve gamesBankRel(gamesFound)
                                        gamesBankRel(gamesFound) = validchk
                                        MainWin.gameListBox.Items.Add(getRegion(reg) & " - " & gm.gameName)
                                        validrec = True
                                    End If
                                    validchk = validchk + 1
                                Next
                                ' An unmatched folder still gets a list item and a -1 entry, so
                                ' list positions and gamesBankRel stay aligned.
                                If validrec = False Then
                                    gamesFound += 1
                                    ReDim Preserve gamesBankRel(gamesFound)
                                    gamesBankRel(gamesFound) = -1
                                    MainWin.gameListBox.Items.Add("??? - Unknown Game (" & cod & ")")
                                End If
                            Next
                        Else
                            MessageBox.Show("The savegame definitions could not be loaded or are empty!", "Savegame Definitions Missing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    Else
                        MessageBox.Show("There is no Wii Savegame on the selected SD Card!", "Not Found", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                Else
                    MessageBox.Show("The Wii Savegame folder could not be found on this drive! Be sure to select the correct drive.")
                End If

            Else
                MessageBox.Show("Selected Drive is missing or is invalid!", "Invalid Drive", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    'Translation 1 to 3 region
    Public Function getRegion(ByVal region As Char) As String
        ' Any letter other than these three gives "???", the same prefix an unknown game shows in
        ' the list.
        Select Case region
            Case "E"c
                getRegion = "USA"
            Case "P"c
                getRegion = "PAL"
            Case "J"c
                getRegion = "JAP"
            Case Else
                getRegion = "???"
        End Select
    End Function

    'Check for updates
    Public Sub checkLatestVersion()
        ' Unless the ping returns Success, the method shows the connection message without
        ' attempting a download.
        Dim hostping As Net.NetworkInformation.IPStatus = pingStatus(MainWin.hostPing, "savegames.example")
        If hostping = System.Net.NetworkInformation.IPStatus.Success Then
            Dim chvar As String
            Try
                chvar = webinterface.DownloadString(VersionURL)
            Catch ex As Net.WebException
                ' The host answers but its site does not, which counts as no connection.
                MessageBox.Show("Could not connect to the server. Check that you are connected to the internet.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            If chvar = My.Application.Info.Version.ToString Then
                MessageBox.Show("Your software is up-to-date!", "Check for Updates", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Your software is outdated. Please download version " & chvar & " from www.savegames.example", "Check for Updates", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            MessageBox.Show("Could not connect to the server. Check that you are connected to the internet.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    'Check login status
    Public Function checkLogin() As Boolean
        ' A saveKey of "0" means no login. The dialog is shown modally, and the result depends
        ' only on whether saveKey changed while it was open.
        If saveKey = "0" Then
            LoginScreen.ShowDialog()
            If saveKey = "0" Then
                Return False
            Else
                Return True
            End If
        Else
            Return True
        End If
    End Function

#Region " Functions "

    'Open an address in the system's browser
    Public Sub openBrowser(ByVal address As String)
        ' Mono's shell execute does not hand an address to xdg-open, so xdg-open is called by name.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' The address is wrapped in quotes so that spaces in it stay one argument.
            Process.Start("xdg-open", """" & address & """")
        Else
            Process.Start(address)
        End If
    End Sub

    'Ping a host for up to 10 seconds
    Public Function pingStatus(ByVal pinger As Net.NetworkInformation.Ping, ByVal host As String) As Net.NetworkInformation.IPStatus
        Try
            ' The timeout is in milliseconds. A reply such as TimedOut comes back as a status
            ' rather than as an exception.
            Return pinger.Send(host, 10000).Status
        Catch ex As Exception When TypeOf ex Is Net.NetworkInformation.PingException Or TypeOf ex Is Net.Sockets.SocketException
            ' A host name that cannot be looked up, as when the machine is offline, throws instead
            ' of giving a reply: PingException on .NET, SocketException on Mono.
            Return Net.NetworkInformation.IPStatus.Unknown
        End Try
    End Function

    ''' <summary>
    ''' Percent-encodes a string one character at a time. For "a b!" it returns "a%20b%21", or
    ''' "a+b%21" when UsePlusRatherThanHexForSpace is True.
    ''' </summary>
    Function URLEncode( _
       ByVal StringToEncode As String, _
       Optional ByVal UsePlusRatherThanHexForSpace As Boolean = False) _
       As String

        Dim TempAns As String
        Dim CurChr As Integer

        TempAns = ""

        ' Mid is one-based, so the loop runs from 1 to the length. An empty string skips the loop
        ' and returns "".
        For CurChr = 1 To Len(StringToEncode)

            Select Case Asc(Mid(StringToEncode, CurChr, 1))

                ' Only the ASCII digits and letters pass through unchanged.
                Case 48 To 57, 65 To 90, 97 To 122
                    TempAns = TempAns & Mid(StringToEncode, CurChr, 1)

                Case 32
                    If UsePlusRatherThanHexForSpace = True Then
                        TempAns = TempAns & "+"
                    Else
                        ' Hex(32) is "20", which gives "%20".
                        TempAns = TempAns & "%" & Hex(32)
                    End If

                Case Else
                    ' Hex adds no leading zero, so the padding turns a tab (9) into "%09", while
                    ' "&" (38) becomes "%26".
                    TempAns = TempAns & "%" & _
                              Hex(Asc(Mid(StringToEncode, _
                              CurChr, 1))).PadLeft(2, "0"c)

            End Select

        Next CurChr

        URLEncode = TempAns

    End Function

#End Region

End Module
