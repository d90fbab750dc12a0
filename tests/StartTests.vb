Public Class StartTests

    <Fact>
    Public Sub StartShowsMainWinDownloadsAndReadsDefinitionsAndScansTheCard()
        File.Delete(configs.DefFile)
        Dim said = Answering(Sub() MyProject.Forms.startup.Show(), PickCard())

        Assert.True(MyProject.Forms.MainWin.Visible)
        Assert.NotNull(MyProject.Forms.MainWin.adPictureBox.Image)
        Assert.True(File.Exists(configs.DefFile))
        Assert.Equal({"Star Courier", "Marble Climb", "Harbor Racers", "Lantern Quest"}, configs.gamesBank.Skip(1).Select(Function(g) g.gameName))
        Assert.Equal("RHR", configs.gamesBank(3).gameCode)
        Assert.Equal(5, MyProject.Forms.MainWin.gameListBox.Items.Count)
    End Sub

End Class
