' Test helper: run as a program, it shows the main window and clicks File > Exit, which must end
' the process with code 0 before Main returns 1.
Module ExitProbe
    Function Main() As Integer
        MyProject.Forms.MainWin.Show()
        MyProject.Forms.MainWin.ExitToolStripMenuItem.PerformClick()
        Return 1
    End Function
End Module
