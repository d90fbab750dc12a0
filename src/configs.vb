''' <summary>
''' Holds the program-wide state that the other modules share: game definitions, the savegames
''' listed for one game, the current selection, server addresses, two shared web clients and the
''' login state. checkLogin treats a saveKey of "0" as not logged in.
''' </summary>
Module configs

    'Structure
    Structure gamesStruct
        Public gameActive As Boolean
        Public gameID As Integer
        Public gameKey As String
        Public gameName As String
        Public gameCode As String
        Public gameType As String
        Public gameDeveloper As String
        Public gamePublisher As String
        ''' <summary>
        ''' Set from the SD card folder name during a refresh, not from the definitions.
        ''' </summary>
        Public userRegion As Char
    End Structure

    Structure savesStruct
        Public saveID As Integer
        Public saveName As String
        Public saveAuthor As String
        Public saveDescription As String
        Public savePostedOn As String
        Public saveDownloads As String
        Public saveRegion As String
    End Structure

    'Vars
    Public selectedDrive As String
    Public gamesBank() As gamesStruct
    ''' <summary>
    ''' Index 0 stays unused. Entry k+1 holds the gamesBank index for list item k, or -1 when no
    ''' definition matched.
    ''' </summary>
    Public gamesBankRel() As Integer
    Public savesBank() As savesStruct
    Public cursavegame As Integer
    Public cursavegameID As Integer

    Public cursavefile As String = ""
    Public curgameid As Integer = 0
    Public curgamereg As Char = vbNullChar


    'Const
    Public DefURL As String = "http://www.savegames.example/wsm/games.def"
    Public DefFile As String = System.Environment.CurrentDirectory & "\games.def"
    Public VersionURL As String = "http://www.savegames.example/wsm/latestversion.txt"
    Public SavesURL As String = "http://www.savegames.example/wsm/get_savegames.php?gid="
    Public SavesUpload As String = "http://www.savegames.example/wsm/upload_savegame.php?uid="
    Public SavesDownload As String = "http://www.savegames.example/wsm/download_savegame.php?fid="
    Public SavesLogin As String = "http://www.accounts.example/remote/sys_wsm.php"

    'URL
    Public webinterface As New System.Net.WebClient
    Public webupload As New System.Net.WebClient

    'Login vars
    Public saveKey As String = "0"
    Public loginName As String = "Guest"

End Module
