Imports System.IO
Public Class SDDriveSelect

    ''' <summary>
    ''' The entry's drive name is taken as the root, ending with a directory separator, so
    ''' "E:\ SDCARD" gives "E:\" and "/media/sd /media/sd" gives "/media/sd/"; a selected entry is required.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'Return the selected drive
        configs.selectedDrive = driveselectComboBox.Text.Split(" "c)(0).TrimEnd("\"c, "/"c) & IO.Path.DirectorySeparatorChar
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        'Cancel window
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SDDriveSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        loadDriveList()
    End Sub

    Private Sub refreshlistButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles refreshlistButton.Click
        loadDriveList()
    End Sub

    Private Sub loadDriveList()
        driveselectComboBox.Items.Clear()
        driveselectComboBox.ResetText()
        'Load drives
        Dim drive As System.IO.DriveInfo
        For Each drive In System.IO.DriveInfo.GetDrives
            ' Only fixed and removable drives are listed, and A:\ is skipped.
            If (drive.DriveType = DriveType.Fixed Or drive.DriveType = DriveType.Removable) And _
                Not drive.Name = "A:\" Then
                ' VolumeLabel is read only on ready drives, since it throws on a drive that is not
                ' ready.
                If drive.IsReady Then
                    driveselectComboBox.Items.Add(drive.Name & " " & drive.VolumeLabel)
                Else
                    driveselectComboBox.Items.Add(drive.Name)
                End If
            End If
        Next
        ' The list is sorted, so this picks the alphabetically first drive; an empty list makes it
        ' throw.
        driveselectComboBox.SelectedIndex = 0
    End Sub
End Class
