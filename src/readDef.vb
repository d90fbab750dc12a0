''' <summary>
''' Loads game entries from configs.DefFile into configs.gamesBank while the form shows a wait
''' status, using actionTimer ticks as a short sequence. Each tick advances intAction: tick 1 parses
''' the file, tick 2 shows the completed text, and tick 3 stops the timer and sets the OK result.
''' The closing handler refuses to close the form until parsing is done, and Load resets all fields
''' so each showing starts over.
''' </summary>
Public Class readDef
    Private xmlIsDone As Boolean
    Private intAction As Byte = 0
    Private reader As Xml.XmlTextReader
    Private parentNode As Boolean
    Private childNode As String
    ''' <summary>
    ''' Next gamesBank index to fill; starting at 1 leaves index 0 untouched here.
    ''' </summary>
    Private gameCount As Integer = 1

    Private Sub readDef_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is blocked until step 1 finishes; the flag is then cleared so the next showing
        ' is blocked again.
        If xmlIsDone = False Then
            e.Cancel = True
        Else
            xmlIsDone = False
        End If
    End Sub

    Private Sub actionTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles actionTimer.Tick

        reader = New Xml.XmlTextReader(configs.DefFile)
        reader.XmlResolver = Nothing
        intAction += 1
        Select Case intAction
            Case 1

                'Read Data
                ' With no file, as on a first start offline, no definitions are read.
                Try
                Do While reader.Read
                    Select Case reader.NodeType

                        Case Xml.XmlNodeType.Element
                            ' Only an outer game element opens an entry; a nested game start while
                            ' one is open is handled like any child name.
                            If reader.Name = "game" And Not parentNode Then
                                parentNode = True
                                ' Keeps earlier entries while making room for this index: two
                                ' games fill indexes 1 and 2, leaving an upper bound of 2.
                                ReDim Preserve configs.gamesBank(gameCount)
                                configs.gamesBank(gameCount).gameActive = True

                            End If
                            ' The latest element name decides which field the next text node goes
                            ' into; unmatched names are ignored.
                            childNode = reader.Name

                        Case Xml.XmlNodeType.Text
                            If parentNode Then
                                Select Case childNode
                                    Case "id"
                                        configs.gamesBank(gameCount).gameID = CInt(reader.Value)
                                    Case "key"
                                        configs.gamesBank(gameCount).gameKey = reader.Value
                                    Case "name"
                                        configs.gamesBank(gameCount).gameName = reader.Value
                                    Case "gamecode"
                                        configs.gamesBank(gameCount).gameCode = reader.Value
                                    Case "type"
                                        configs.gamesBank(gameCount).gameType = reader.Value
                                    Case "developer"
                                        configs.gamesBank(gameCount).gameDeveloper = reader.Value
                                    Case "publisher"
                                        configs.gamesBank(gameCount).gamePublisher = reader.Value

                                End Select
                            End If

                        Case Xml.XmlNodeType.EndElement
                            If reader.Name = "game" And parentNode Then
                                parentNode = False
                                gameCount += 1
                            End If
                    End Select
                Loop
                Catch ex As IO.IOException
                End Try
                ' Set even when reading failed, so the form can still close.
                xmlIsDone = True
            Case 2
                statusLabel.Text = "Completed"
            Case 3
                actionTimer.Enabled = False
                Me.DialogResult = Windows.Forms.DialogResult.OK
        End Select
        ' Each tick opens its own reader, so each closes it and the file is not held.
        reader.Close()

    End Sub

    Private Sub readDef_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        xmlIsDone = False
        intAction = 0
        parentNode = False
        childNode = ""
        gameCount = 1
        statusLabel.Text = "Please Wait..."
        actionTimer.Enabled = True
    End Sub
End Class
