<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainWin
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainWin))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.loadSDCardButton = New System.Windows.Forms.Button()
        Me.gameListBox = New System.Windows.Forms.ListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.commsaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.totalLabel = New System.Windows.Forms.Label()
        Me.lastupdateLabel = New System.Windows.Forms.Label()
        Me.helpButton = New System.Windows.Forms.Button()
        Me.refreshButton = New System.Windows.Forms.Button()
        Me.SaveDataGridView = New System.Windows.Forms.DataGridView()
        Me.idcolumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SelectColumn = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.SavegameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AuthorColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.regioncolumn = New System.Windows.Forms.DataGridViewImageColumn()
        Me.cursaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.restoreButton = New System.Windows.Forms.Button()
        Me.uploadButton = New System.Windows.Forms.Button()
        Me.backupButton = New System.Windows.Forms.Button()
        Me.savecountLabel = New System.Windows.Forms.Label()
        Me.ginfoGroupBox = New System.Windows.Forms.GroupBox()
        Me.gameTypeLabel = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.gamePubLabel = New System.Windows.Forms.Label()
        Me.gameDevLabel = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gameNameLabel = New System.Windows.Forms.Label()
        Me.boxartPictureBox = New System.Windows.Forms.PictureBox()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statusProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoginAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupCurrentSavegameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreASavegameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UploadThisSavegameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshCommunitySavegamesListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpAboutCommunitySavegamesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinitionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadLatestDefinitionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlineHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForLatestVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.GarleNorWebsiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.hostPing = New System.Net.NetworkInformation.Ping()
        Me.adPictureBox = New System.Windows.Forms.PictureBox()
        Me.BackupSaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.RestoreSaveDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.commsaveGroupBox.SuspendLayout()
        CType(Me.SaveDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cursaveGroupBox.SuspendLayout()
        Me.ginfoGroupBox.SuspendLayout()
        CType(Me.boxartPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.adPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'loadSDCardButton
        '
        Me.loadSDCardButton.Location = New System.Drawing.Point(12, 12)
        Me.loadSDCardButton.Name = "loadSDCardButton"
        Me.loadSDCardButton.Size = New System.Drawing.Size(225, 30)
        Me.loadSDCardButton.TabIndex = 0
        Me.loadSDCardButton.Text = "Load SD Card"
        Me.loadSDCardButton.UseVisualStyleBackColor = True
        '
        'gameListBox
        '
        Me.gameListBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gameListBox.FormattingEnabled = True
        Me.gameListBox.Location = New System.Drawing.Point(12, 90)
        Me.gameListBox.Name = "gameListBox"
        Me.gameListBox.Size = New System.Drawing.Size(225, 418)
        Me.gameListBox.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(115, Byte), Integer))
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.Controls.Add(Me.commsaveGroupBox)
        Me.Panel1.Controls.Add(Me.cursaveGroupBox)
        Me.Panel1.Controls.Add(Me.ginfoGroupBox)
        Me.Panel1.Controls.Add(Me.boxartPictureBox)
        Me.Panel1.Controls.Add(Me.StatusStrip)
        Me.Panel1.Controls.Add(Me.MenuStrip1)
        Me.Panel1.Location = New System.Drawing.Point(263, 15)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(522, 495)
        Me.Panel1.TabIndex = 4
        '
        'commsaveGroupBox
        '
        Me.commsaveGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.commsaveGroupBox.Controls.Add(Me.totalLabel)
        Me.commsaveGroupBox.Controls.Add(Me.lastupdateLabel)
        Me.commsaveGroupBox.Controls.Add(Me.helpButton)
        Me.commsaveGroupBox.Controls.Add(Me.refreshButton)
        Me.commsaveGroupBox.Controls.Add(Me.SaveDataGridView)
        Me.commsaveGroupBox.ForeColor = System.Drawing.Color.White
        Me.commsaveGroupBox.Location = New System.Drawing.Point(13, 216)
        Me.commsaveGroupBox.Name = "commsaveGroupBox"
        Me.commsaveGroupBox.Size = New System.Drawing.Size(494, 244)
        Me.commsaveGroupBox.TabIndex = 8
        Me.commsaveGroupBox.TabStop = False
        Me.commsaveGroupBox.Text = "Community Savegames"
        Me.commsaveGroupBox.Visible = False
        '
        'totalLabel
        '
        Me.totalLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totalLabel.Location = New System.Drawing.Point(71, 220)
        Me.totalLabel.Name = "totalLabel"
        Me.totalLabel.Size = New System.Drawing.Size(83, 18)
        Me.totalLabel.TabIndex = 5
        Me.totalLabel.Text = "Total: "
        '
        'lastupdateLabel
        '
        Me.lastupdateLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lastupdateLabel.Location = New System.Drawing.Point(172, 220)
        Me.lastupdateLabel.Name = "lastupdateLabel"
        Me.lastupdateLabel.Size = New System.Drawing.Size(185, 18)
        Me.lastupdateLabel.TabIndex = 4
        Me.lastupdateLabel.Text = "Last Updated: "
        Me.lastupdateLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'helpButton
        '
        Me.helpButton.ForeColor = System.Drawing.Color.Black
        Me.helpButton.Location = New System.Drawing.Point(12, 215)
        Me.helpButton.Name = "helpButton"
        Me.helpButton.Size = New System.Drawing.Size(53, 23)
        Me.helpButton.TabIndex = 4
        Me.helpButton.Text = "Help"
        Me.helpButton.UseVisualStyleBackColor = True
        '
        'refreshButton
        '
        Me.refreshButton.ForeColor = System.Drawing.Color.Black
        Me.refreshButton.Location = New System.Drawing.Point(363, 215)
        Me.refreshButton.Name = "refreshButton"
        Me.refreshButton.Size = New System.Drawing.Size(119, 23)
        Me.refreshButton.TabIndex = 3
        Me.refreshButton.Text = "Refresh List"
        Me.refreshButton.UseVisualStyleBackColor = True
        '
        'SaveDataGridView
        '
        Me.SaveDataGridView.AllowUserToAddRows = False
        Me.SaveDataGridView.AllowUserToDeleteRows = False
        Me.SaveDataGridView.AllowUserToResizeColumns = False
        Me.SaveDataGridView.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(249, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SaveDataGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.SaveDataGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SaveDataGridView.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.SaveDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SaveDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idcolumn, Me.SelectColumn, Me.SavegameColumn, Me.AuthorColumn, Me.regioncolumn})
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SaveDataGridView.DefaultCellStyle = DataGridViewCellStyle22
        Me.SaveDataGridView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.SaveDataGridView.Location = New System.Drawing.Point(12, 22)
        Me.SaveDataGridView.MultiSelect = False
        Me.SaveDataGridView.Name = "SaveDataGridView"
        Me.SaveDataGridView.RowHeadersVisible = False
        Me.SaveDataGridView.ShowEditingIcon = False
        Me.SaveDataGridView.Size = New System.Drawing.Size(470, 190)
        Me.SaveDataGridView.TabIndex = 2
        '
        'idcolumn
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.idcolumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.idcolumn.HeaderText = "id"
        Me.idcolumn.Name = "idcolumn"
        Me.idcolumn.Visible = False
        '
        'SelectColumn
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SelectColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.SelectColumn.FillWeight = 45.68528!
        Me.SelectColumn.HeaderText = "Download"
        Me.SelectColumn.Name = "SelectColumn"
        Me.SelectColumn.Width = 65
        '
        'SavegameColumn
        '
        Me.SavegameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.SavegameColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.SavegameColumn.FillWeight = 127.1574!
        Me.SavegameColumn.HeaderText = "Title"
        Me.SavegameColumn.Name = "SavegameColumn"
        Me.SavegameColumn.ReadOnly = True
        '
        'AuthorColumn
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.AuthorColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.AuthorColumn.FillWeight = 127.1574!
        Me.AuthorColumn.HeaderText = "Author"
        Me.AuthorColumn.Name = "AuthorColumn"
        Me.AuthorColumn.ReadOnly = True
        Me.AuthorColumn.Width = 125
        '
        'regioncolumn
        '
        Me.regioncolumn.HeaderText = "Region"
        Me.regioncolumn.Name = "regioncolumn"
        Me.regioncolumn.ReadOnly = True
        Me.regioncolumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.regioncolumn.Width = 50
        '
        'cursaveGroupBox
        '
        Me.cursaveGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.cursaveGroupBox.Controls.Add(Me.restoreButton)
        Me.cursaveGroupBox.Controls.Add(Me.uploadButton)
        Me.cursaveGroupBox.Controls.Add(Me.backupButton)
        Me.cursaveGroupBox.Controls.Add(Me.savecountLabel)
        Me.cursaveGroupBox.ForeColor = System.Drawing.Color.White
        Me.cursaveGroupBox.Location = New System.Drawing.Point(13, 151)
        Me.cursaveGroupBox.Name = "cursaveGroupBox"
        Me.cursaveGroupBox.Size = New System.Drawing.Size(362, 59)
        Me.cursaveGroupBox.TabIndex = 7
        Me.cursaveGroupBox.TabStop = False
        Me.cursaveGroupBox.Text = "Current Savegame"
        Me.cursaveGroupBox.Visible = False
        '
        'restoreButton
        '
        Me.restoreButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.restoreButton.Location = New System.Drawing.Point(216, 18)
        Me.restoreButton.Name = "restoreButton"
        Me.restoreButton.Size = New System.Drawing.Size(63, 30)
        Me.restoreButton.TabIndex = 3
        Me.restoreButton.Text = "Restore"
        Me.restoreButton.UseVisualStyleBackColor = True
        '
        'uploadButton
        '
        Me.uploadButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.uploadButton.Location = New System.Drawing.Point(285, 18)
        Me.uploadButton.Name = "uploadButton"
        Me.uploadButton.Size = New System.Drawing.Size(62, 30)
        Me.uploadButton.TabIndex = 2
        Me.uploadButton.Text = "Upload"
        Me.uploadButton.UseVisualStyleBackColor = True
        '
        'backupButton
        '
        Me.backupButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.backupButton.Location = New System.Drawing.Point(147, 18)
        Me.backupButton.Name = "backupButton"
        Me.backupButton.Size = New System.Drawing.Size(63, 30)
        Me.backupButton.TabIndex = 1
        Me.backupButton.Text = "Backup"
        Me.backupButton.UseVisualStyleBackColor = True
        '
        'savecountLabel
        '
        Me.savecountLabel.AutoSize = True
        Me.savecountLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.savecountLabel.Location = New System.Drawing.Point(6, 27)
        Me.savecountLabel.Name = "savecountLabel"
        Me.savecountLabel.Size = New System.Drawing.Size(116, 13)
        Me.savecountLabel.TabIndex = 0
        Me.savecountLabel.Text = "1 Savegame Found"
        '
        'ginfoGroupBox
        '
        Me.ginfoGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.ginfoGroupBox.Controls.Add(Me.gameTypeLabel)
        Me.ginfoGroupBox.Controls.Add(Me.Label6)
        Me.ginfoGroupBox.Controls.Add(Me.gamePubLabel)
        Me.ginfoGroupBox.Controls.Add(Me.gameDevLabel)
        Me.ginfoGroupBox.Controls.Add(Me.Label3)
        Me.ginfoGroupBox.Controls.Add(Me.Label2)
        Me.ginfoGroupBox.Controls.Add(Me.gameNameLabel)
        Me.ginfoGroupBox.ForeColor = System.Drawing.Color.White
        Me.ginfoGroupBox.Location = New System.Drawing.Point(13, 36)
        Me.ginfoGroupBox.Name = "ginfoGroupBox"
        Me.ginfoGroupBox.Size = New System.Drawing.Size(362, 95)
        Me.ginfoGroupBox.TabIndex = 3
        Me.ginfoGroupBox.TabStop = False
        Me.ginfoGroupBox.Text = "Game Info"
        Me.ginfoGroupBox.Visible = False
        '
        'gameTypeLabel
        '
        Me.gameTypeLabel.AutoSize = True
        Me.gameTypeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gameTypeLabel.Location = New System.Drawing.Point(322, 66)
        Me.gameTypeLabel.Name = "gameTypeLabel"
        Me.gameTypeLabel.Size = New System.Drawing.Size(25, 13)
        Me.gameTypeLabel.TabIndex = 6
        Me.gameTypeLabel.Text = "Wii"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(268, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Platform:"
        '
        'gamePubLabel
        '
        Me.gamePubLabel.AutoSize = True
        Me.gamePubLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gamePubLabel.Location = New System.Drawing.Point(71, 66)
        Me.gamePubLabel.Name = "gamePubLabel"
        Me.gamePubLabel.Size = New System.Drawing.Size(122, 13)
        Me.gamePubLabel.TabIndex = 4
        Me.gamePubLabel.Text = "Nintendo of America"
        '
        'gameDevLabel
        '
        Me.gameDevLabel.AutoSize = True
        Me.gameDevLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gameDevLabel.Location = New System.Drawing.Point(71, 50)
        Me.gameDevLabel.Name = "gameDevLabel"
        Me.gameDevLabel.Size = New System.Drawing.Size(111, 13)
        Me.gameDevLabel.TabIndex = 3
        Me.gameDevLabel.Text = "Nintendo of Japan"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Publisher:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Developer:"
        '
        'gameNameLabel
        '
        Me.gameNameLabel.AutoSize = True
        Me.gameNameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gameNameLabel.Location = New System.Drawing.Point(6, 25)
        Me.gameNameLabel.Name = "gameNameLabel"
        Me.gameNameLabel.Size = New System.Drawing.Size(204, 13)
        Me.gameNameLabel.TabIndex = 0
        Me.gameNameLabel.Text = "Legend of Zelda: Twilight Princess"
        '
        'boxartPictureBox
        '
        Me.boxartPictureBox.Location = New System.Drawing.Point(389, 39)
        Me.boxartPictureBox.Name = "boxartPictureBox"
        Me.boxartPictureBox.Size = New System.Drawing.Size(118, 166)
        Me.boxartPictureBox.TabIndex = 2
        Me.boxartPictureBox.TabStop = False
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel, Me.statusProgressBar})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 473)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(522, 22)
        Me.StatusStrip.SizingGrip = False
        Me.StatusStrip.TabIndex = 0
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(405, 17)
        Me.ToolStripStatusLabel.Spring = True
        Me.ToolStripStatusLabel.Text = "No Game Selected"
        Me.ToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'statusProgressBar
        '
        Me.statusProgressBar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.statusProgressBar.Name = "statusProgressBar"
        Me.statusProgressBar.Size = New System.Drawing.Size(100, 16)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ManageToolStripMenuItem, Me.DefinitionsToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(522, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoginAsToolStripMenuItem, Me.LogoutToolStripMenuItem, Me.ToolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'LoginAsToolStripMenuItem
        '
        Me.LoginAsToolStripMenuItem.Image = CType(resources.GetObject("LoginAsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LoginAsToolStripMenuItem.Name = "LoginAsToolStripMenuItem"
        Me.LoginAsToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.LoginAsToolStripMenuItem.Text = "Login As..."
        '
        'LogoutToolStripMenuItem
        '
        Me.LogoutToolStripMenuItem.Enabled = False
        Me.LogoutToolStripMenuItem.Image = CType(resources.GetObject("LogoutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LogoutToolStripMenuItem.Name = "LogoutToolStripMenuItem"
        Me.LogoutToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.LogoutToolStripMenuItem.Text = "Logout"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(126, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ManageToolStripMenuItem
        '
        Me.ManageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BackupCurrentSavegameToolStripMenuItem, Me.RestoreASavegameToolStripMenuItem, Me.UploadThisSavegameToolStripMenuItem, Me.ToolStripSeparator3, Me.RefreshCommunitySavegamesListToolStripMenuItem, Me.HelpAboutCommunitySavegamesToolStripMenuItem})
        Me.ManageToolStripMenuItem.Name = "ManageToolStripMenuItem"
        Me.ManageToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.ManageToolStripMenuItem.Text = "Manage"
        '
        'BackupCurrentSavegameToolStripMenuItem
        '
        Me.BackupCurrentSavegameToolStripMenuItem.Enabled = False
        Me.BackupCurrentSavegameToolStripMenuItem.Image = CType(resources.GetObject("BackupCurrentSavegameToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BackupCurrentSavegameToolStripMenuItem.Name = "BackupCurrentSavegameToolStripMenuItem"
        Me.BackupCurrentSavegameToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.BackupCurrentSavegameToolStripMenuItem.Text = "Backup Current Savegame"
        '
        'RestoreASavegameToolStripMenuItem
        '
        Me.RestoreASavegameToolStripMenuItem.Enabled = False
        Me.RestoreASavegameToolStripMenuItem.Image = CType(resources.GetObject("RestoreASavegameToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RestoreASavegameToolStripMenuItem.Name = "RestoreASavegameToolStripMenuItem"
        Me.RestoreASavegameToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.RestoreASavegameToolStripMenuItem.Text = "Restore a Savegame (Overwrite Current)"
        '
        'UploadThisSavegameToolStripMenuItem
        '
        Me.UploadThisSavegameToolStripMenuItem.Enabled = False
        Me.UploadThisSavegameToolStripMenuItem.Image = CType(resources.GetObject("UploadThisSavegameToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UploadThisSavegameToolStripMenuItem.Name = "UploadThisSavegameToolStripMenuItem"
        Me.UploadThisSavegameToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.UploadThisSavegameToolStripMenuItem.Text = "Upload this Savegame"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(281, 6)
        '
        'RefreshCommunitySavegamesListToolStripMenuItem
        '
        Me.RefreshCommunitySavegamesListToolStripMenuItem.Enabled = False
        Me.RefreshCommunitySavegamesListToolStripMenuItem.Image = CType(resources.GetObject("RefreshCommunitySavegamesListToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RefreshCommunitySavegamesListToolStripMenuItem.Name = "RefreshCommunitySavegamesListToolStripMenuItem"
        Me.RefreshCommunitySavegamesListToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.RefreshCommunitySavegamesListToolStripMenuItem.Text = "Refresh Community Savegames List"
        '
        'HelpAboutCommunitySavegamesToolStripMenuItem
        '
        Me.HelpAboutCommunitySavegamesToolStripMenuItem.Image = CType(resources.GetObject("HelpAboutCommunitySavegamesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HelpAboutCommunitySavegamesToolStripMenuItem.Name = "HelpAboutCommunitySavegamesToolStripMenuItem"
        Me.HelpAboutCommunitySavegamesToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.HelpAboutCommunitySavegamesToolStripMenuItem.Text = "Help about Community Savegames"
        '
        'DefinitionsToolStripMenuItem
        '
        Me.DefinitionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DownloadLatestDefinitionsToolStripMenuItem})
        Me.DefinitionsToolStripMenuItem.Name = "DefinitionsToolStripMenuItem"
        Me.DefinitionsToolStripMenuItem.Size = New System.Drawing.Size(76, 20)
        Me.DefinitionsToolStripMenuItem.Text = "Definitions"
        '
        'DownloadLatestDefinitionsToolStripMenuItem
        '
        Me.DownloadLatestDefinitionsToolStripMenuItem.Image = CType(resources.GetObject("DownloadLatestDefinitionsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DownloadLatestDefinitionsToolStripMenuItem.Name = "DownloadLatestDefinitionsToolStripMenuItem"
        Me.DownloadLatestDefinitionsToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.DownloadLatestDefinitionsToolStripMenuItem.Text = "Download Latest Definitions"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnlineHelpToolStripMenuItem, Me.CheckForLatestVersionToolStripMenuItem, Me.ToolStripSeparator1, Me.GarleNorWebsiteToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripMenuItem1.Text = "?"
        '
        'OnlineHelpToolStripMenuItem
        '
        Me.OnlineHelpToolStripMenuItem.Image = CType(resources.GetObject("OnlineHelpToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OnlineHelpToolStripMenuItem.Name = "OnlineHelpToolStripMenuItem"
        Me.OnlineHelpToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.OnlineHelpToolStripMenuItem.Text = "Online Help"
        '
        'CheckForLatestVersionToolStripMenuItem
        '
        Me.CheckForLatestVersionToolStripMenuItem.Image = CType(resources.GetObject("CheckForLatestVersionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CheckForLatestVersionToolStripMenuItem.Name = "CheckForLatestVersionToolStripMenuItem"
        Me.CheckForLatestVersionToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.CheckForLatestVersionToolStripMenuItem.Text = "Check for Latest Version"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(198, 6)
        '
        'GarleNorWebsiteToolStripMenuItem
        '
        Me.GarleNorWebsiteToolStripMenuItem.Image = CType(resources.GetObject("GarleNorWebsiteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GarleNorWebsiteToolStripMenuItem.Name = "GarleNorWebsiteToolStripMenuItem"
        Me.GarleNorWebsiteToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.GarleNorWebsiteToolStripMenuItem.Text = "GarleNor Website"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Image = CType(resources.GetObject("AboutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'adPictureBox
        '
        Me.adPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.adPictureBox.Location = New System.Drawing.Point(12, 542)
        Me.adPictureBox.Name = "adPictureBox"
        Me.adPictureBox.Size = New System.Drawing.Size(775, 65)
        Me.adPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.adPictureBox.TabIndex = 5
        Me.adPictureBox.TabStop = False
        Me.adPictureBox.WaitOnLoad = True
        '
        'BackupSaveDialog
        '
        Me.BackupSaveDialog.DefaultExt = "bin"
        Me.BackupSaveDialog.Title = "Backup Savegame"
        '
        'RestoreSaveDialog
        '
        Me.RestoreSaveDialog.DefaultExt = "bin"
        Me.RestoreSaveDialog.FileName = "OpenFileDialog1"
        Me.RestoreSaveDialog.Title = "Restore a Savegame"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(225, 33)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Once the SD card is loaded, select a game in the list below:"
        '
        'MainWin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(187, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(799, 621)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.adPictureBox)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.gameListBox)
        Me.Controls.Add(Me.loadSDCardButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "MainWin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GarleNor Savegame Manager 1.0"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.commsaveGroupBox.ResumeLayout(False)
        CType(Me.SaveDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cursaveGroupBox.ResumeLayout(False)
        Me.cursaveGroupBox.PerformLayout()
        Me.ginfoGroupBox.ResumeLayout(False)
        Me.ginfoGroupBox.PerformLayout()
        CType(Me.boxartPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.adPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents loadSDCardButton As System.Windows.Forms.Button
    Friend WithEvents gameListBox As System.Windows.Forms.ListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefinitionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlineHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForLatestVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadLatestDefinitionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents hostPing As System.Net.NetworkInformation.Ping
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents boxartPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ginfoGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents gameNameLabel As System.Windows.Forms.Label
    Friend WithEvents gamePubLabel As System.Windows.Forms.Label
    Friend WithEvents gameDevLabel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gameTypeLabel As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cursaveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents uploadButton As System.Windows.Forms.Button
    Friend WithEvents backupButton As System.Windows.Forms.Button
    Friend WithEvents savecountLabel As System.Windows.Forms.Label
    Friend WithEvents commsaveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents adPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents BackupCurrentSavegameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestoreASavegameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UploadThisSavegameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshCommunitySavegamesListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents statusProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents SaveDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents GarleNorWebsiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents restoreButton As System.Windows.Forms.Button
    Friend WithEvents BackupSaveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents RestoreSaveDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LoginAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents helpButton As System.Windows.Forms.Button
    Friend WithEvents refreshButton As System.Windows.Forms.Button
    Friend WithEvents lastupdateLabel As System.Windows.Forms.Label
    Friend WithEvents totalLabel As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpAboutCommunitySavegamesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents idcolumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SelectColumn As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents SavegameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AuthorColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents regioncolumn As System.Windows.Forms.DataGridViewImageColumn

End Class
