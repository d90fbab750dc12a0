''' <summary>
''' Shows the main window, runs the downloadDef then readDef dialogs modally under a marquee
''' progress bar, calls WiiGameRefresh, then closes.
''' </summary>
Public Class startup

    'Show up the main window
    Private Sub startup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        MainWin.Show()
        MainWin.statusProgressBar.Style = ProgressBarStyle.Marquee
        downloadDef.ShowDialog()
        readDef.ShowDialog()
        WiiGameRefresh()
        MainWin.statusProgressBar.Style = ProgressBarStyle.Blocks
        Me.Close()
    End Sub
End Class
