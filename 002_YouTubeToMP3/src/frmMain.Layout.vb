Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports GarvoVia
Imports System.Object
Imports Microsoft.DirectX.AudioVideoPlayback
Imports System.ComponentModel

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ImageList_Download = New System.Windows.Forms.ImageList(Me.components)
        Me.CMS_Download = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddLocalFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.StartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Play_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_Search = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddToDownloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_Help = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.HomePageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommunityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.CMS_Notify = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_MyMusic = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PlayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenFolderToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList_Search = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel_Main = New System.Windows.Forms.Panel()
        Me.Panel_Volume = New System.Windows.Forms.Panel()
        Me.btnVolumeDown = New System.Windows.Forms.PictureBox()
        Me.btnVolumeUp = New System.Windows.Forms.PictureBox()
        Me.tbVolume = New System.Windows.Forms.TrackBar()
        Me.llAdv = New System.Windows.Forms.LinkLabel()
        Me.lblExampleUrl = New System.Windows.Forms.Label()
        Me.Panel_Info = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblInfo = New System.Windows.Forms.LinkLabel()
        Me.btnInfoClose = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel_Download = New System.Windows.Forms.Panel()
        Me.lbl_tab_search = New System.Windows.Forms.Label()
        Me.lbl_tab_music = New System.Windows.Forms.Label()
        Me.lbl_tab_download = New System.Windows.Forms.Label()
        Me.Panel_Music_Info = New System.Windows.Forms.Panel()
        Me.btnSearchLocal = New System.Windows.Forms.PictureBox()
        Me.txtSearchLocal = New System.Windows.Forms.TextBox()
        Me.lblTotalSize = New System.Windows.Forms.Label()
        Me.lblTotalCount = New System.Windows.Forms.Label()
        Me.PictureBox_Start = New System.Windows.Forms.PictureBox()
        Me.Panel_Search = New System.Windows.Forms.Panel()
        Me.btnSearch = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.picSearchLoading = New System.Windows.Forms.PictureBox()
        Me.txtSearchKey = New System.Windows.Forms.TextBox()
        Me.Panel_DownloadOperate = New System.Windows.Forms.Panel()
        Me.llRemove = New System.Windows.Forms.LinkLabel()
        Me.llAddLocalFile = New System.Windows.Forms.LinkLabel()
        Me.btnOpenConvertFolder = New System.Windows.Forms.LinkLabel()
        Me.btnRemove = New System.Windows.Forms.PictureBox()
        Me.btnAdd = New System.Windows.Forms.PictureBox()
        Me.tabSearch = New System.Windows.Forms.PictureBox()
        Me.tabMyMusic = New System.Windows.Forms.PictureBox()
        Me.tabDownload = New System.Windows.Forms.PictureBox()
        Me.Panel_URL = New System.Windows.Forms.Panel()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.Panel_Bottom = New System.Windows.Forms.Panel()
        Me.Panel_Top = New System.Windows.Forms.Panel()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.btnHelp = New System.Windows.Forms.PictureBox()
        Me.btnOptions = New System.Windows.Forms.PictureBox()
        Me.btnClose = New System.Windows.Forms.PictureBox()
        Me.btnMin = New System.Windows.Forms.PictureBox()
        Me.CMS_Options = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnStart = New UC_Start_Button()
        Me.MyPlayer1 = New MyPlayer()
        Me.ListView_Search = New MyListView()
        Me.ListView_MyMusic = New MyListView()
        Me.ListView_Download = New MyListView()
        Me.CMS_Download.SuspendLayout()
        Me.CMS_Search.SuspendLayout()
        Me.CMS_Help.SuspendLayout()
        Me.CMS_Notify.SuspendLayout()
        Me.CMS_MyMusic.SuspendLayout()
        Me.Panel_Main.SuspendLayout()
        Me.Panel_Volume.SuspendLayout()
        CType(Me.btnVolumeDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnVolumeUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Info.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.btnInfoClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Download.SuspendLayout()
        Me.Panel_Music_Info.SuspendLayout()
        CType(Me.btnSearchLocal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Start, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Search.SuspendLayout()
        CType(Me.btnSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.picSearchLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_DownloadOperate.SuspendLayout()
        CType(Me.btnRemove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabMyMusic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabDownload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_URL.SuspendLayout()
        Me.Panel_Top.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_Options.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList_Download
        '
        Me.ImageList_Download.ImageStream = CType(resources.GetObject("ImageList_Download.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Download.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Download.Images.SetKeyName(0, "Download_Requesting.png")
        Me.ImageList_Download.Images.SetKeyName(1, "Download_Downloading.png")
        Me.ImageList_Download.Images.SetKeyName(2, "Download_Complete.png")
        Me.ImageList_Download.Images.SetKeyName(3, "Download_Pause.png")
        Me.ImageList_Download.Images.SetKeyName(4, "Download_Error.png")
        Me.ImageList_Download.Images.SetKeyName(5, "Download_waiting.png")
        Me.ImageList_Download.Images.SetKeyName(6, "Download_convert.png")
        '
        'CMS_Download
        '
        Me.CMS_Download.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CMS_Download.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddLocalFilesToolStripMenuItem, Me.ToolStripSeparator1, Me.StartToolStripMenuItem, Me.StopToolStripMenuItem, Me.Play_ToolStripMenuItem, Me.RemoveToolStripMenuItem, Me.ToolStripMenuItem3, Me.ShowLogToolStripMenuItem, Me.OpenFolderToolStripMenuItem})
        Me.CMS_Download.Name = "CMS_Download"
        Me.CMS_Download.ShowImageMargin = False
        Me.CMS_Download.Size = New System.Drawing.Size(127, 170)
        '
        'AddLocalFilesToolStripMenuItem
        '
        Me.AddLocalFilesToolStripMenuItem.Name = "AddLocalFilesToolStripMenuItem"
        Me.AddLocalFilesToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.AddLocalFilesToolStripMenuItem.Text = "Add local files..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(123, 6)
        '
        'StartToolStripMenuItem
        '
        Me.StartToolStripMenuItem.Name = "StartToolStripMenuItem"
        Me.StartToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.StartToolStripMenuItem.Text = "Start"
        '
        'StopToolStripMenuItem
        '
        Me.StopToolStripMenuItem.Name = "StopToolStripMenuItem"
        Me.StopToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.StopToolStripMenuItem.Text = "Stop"
        '
        'Play_ToolStripMenuItem
        '
        Me.Play_ToolStripMenuItem.Enabled = False
        Me.Play_ToolStripMenuItem.Name = "Play_ToolStripMenuItem"
        Me.Play_ToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.Play_ToolStripMenuItem.Text = "Play"
        '
        'RemoveToolStripMenuItem
        '
        Me.RemoveToolStripMenuItem.Enabled = False
        Me.RemoveToolStripMenuItem.Name = "RemoveToolStripMenuItem"
        Me.RemoveToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.RemoveToolStripMenuItem.Text = "Remove"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(123, 6)
        '
        'ShowLogToolStripMenuItem
        '
        Me.ShowLogToolStripMenuItem.Enabled = False
        Me.ShowLogToolStripMenuItem.Name = "ShowLogToolStripMenuItem"
        Me.ShowLogToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.ShowLogToolStripMenuItem.Text = "Show log..."
        '
        'OpenFolderToolStripMenuItem
        '
        Me.OpenFolderToolStripMenuItem.Name = "OpenFolderToolStripMenuItem"
        Me.OpenFolderToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.OpenFolderToolStripMenuItem.Text = "Open folder"
        '
        'CMS_Search
        '
        Me.CMS_Search.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CMS_Search.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToDownloadToolStripMenuItem, Me.OpenToolStripMenuItem1})
        Me.CMS_Search.Name = "CMS_Search"
        Me.CMS_Search.ShowImageMargin = False
        Me.CMS_Search.Size = New System.Drawing.Size(131, 48)
        '
        'AddToDownloadToolStripMenuItem
        '
        Me.AddToDownloadToolStripMenuItem.Name = "AddToDownloadToolStripMenuItem"
        Me.AddToDownloadToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.AddToDownloadToolStripMenuItem.Text = "Add to download"
        '
        'OpenToolStripMenuItem1
        '
        Me.OpenToolStripMenuItem1.Name = "OpenToolStripMenuItem1"
        Me.OpenToolStripMenuItem1.Size = New System.Drawing.Size(130, 22)
        Me.OpenToolStripMenuItem1.Text = "Open..."
        '
        'CMS_Help
        '
        Me.CMS_Help.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.CMS_Help.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CMS_Help.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegisterToolStripMenuItem, Me.ToolStripMenuItem1, Me.HomePageToolStripMenuItem, Me.CommunityToolStripMenuItem, Me.UpdateToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.CMS_Help.Name = "CMS_Help"
        Me.CMS_Help.ShowImageMargin = False
        Me.CMS_Help.Size = New System.Drawing.Size(104, 120)
        '
        'RegisterToolStripMenuItem
        '
        Me.RegisterToolStripMenuItem.Name = "RegisterToolStripMenuItem"
        Me.RegisterToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.RegisterToolStripMenuItem.Text = "Register..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(100, 6)
        '
        'HomePageToolStripMenuItem
        '
        Me.HomePageToolStripMenuItem.Name = "HomePageToolStripMenuItem"
        Me.HomePageToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.HomePageToolStripMenuItem.Text = "Home Page"
        '
        'CommunityToolStripMenuItem
        '
        Me.CommunityToolStripMenuItem.Name = "CommunityToolStripMenuItem"
        Me.CommunityToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.CommunityToolStripMenuItem.Text = "Support"
        '
        'UpdateToolStripMenuItem
        '
        Me.UpdateToolStripMenuItem.Name = "UpdateToolStripMenuItem"
        Me.UpdateToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.UpdateToolStripMenuItem.Text = "Update..."
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.AboutToolStripMenuItem.Text = "About..."
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.CMS_Notify
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'CMS_Notify
        '
        Me.CMS_Notify.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CMS_Notify.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.ToolStripMenuItem2, Me.AboutToolStripMenuItem1, Me.ExitToolStripMenuItem})
        Me.CMS_Notify.Name = "CMS_Notify"
        Me.CMS_Notify.ShowImageMargin = False
        Me.CMS_Notify.Size = New System.Drawing.Size(157, 76)
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.OpenToolStripMenuItem.Text = "Show Main Window"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(153, 6)
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(156, 22)
        Me.AboutToolStripMenuItem1.Text = "About..."
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'CMS_MyMusic
        '
        Me.CMS_MyMusic.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CMS_MyMusic.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlayToolStripMenuItem, Me.ToolStripMenuItem4, Me.DeleteToolStripMenuItem, Me.RenameToolStripMenuItem, Me.ToolStripMenuItem5, Me.OpenFolderToolStripMenuItem1})
        Me.CMS_MyMusic.Name = "CMS_MyMusic"
        Me.CMS_MyMusic.ShowImageMargin = False
        Me.CMS_MyMusic.Size = New System.Drawing.Size(119, 104)
        '
        'PlayToolStripMenuItem
        '
        Me.PlayToolStripMenuItem.Enabled = False
        Me.PlayToolStripMenuItem.Name = "PlayToolStripMenuItem"
        Me.PlayToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.PlayToolStripMenuItem.Text = "Play"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(115, 6)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Enabled = False
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'RenameToolStripMenuItem
        '
        Me.RenameToolStripMenuItem.Enabled = False
        Me.RenameToolStripMenuItem.Name = "RenameToolStripMenuItem"
        Me.RenameToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.RenameToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.RenameToolStripMenuItem.Text = "Rename"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(115, 6)
        '
        'OpenFolderToolStripMenuItem1
        '
        Me.OpenFolderToolStripMenuItem1.Name = "OpenFolderToolStripMenuItem1"
        Me.OpenFolderToolStripMenuItem1.Size = New System.Drawing.Size(118, 22)
        Me.OpenFolderToolStripMenuItem1.Text = "Open folder"
        '
        'ImageList_Search
        '
        Me.ImageList_Search.ImageStream = CType(resources.GetObject("ImageList_Search.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Search.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Search.Images.SetKeyName(0, "music_ico1.png")
        Me.ImageList_Search.Images.SetKeyName(1, "music_ico2.png")
        '
        'Panel_Main
        '
        Me.Panel_Main.BackgroundImage = My.Resources.main_bg
        Me.Panel_Main.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_Main.Controls.Add(Me.btnStart)
        Me.Panel_Main.Controls.Add(Me.Panel_Volume)
        Me.Panel_Main.Controls.Add(Me.llAdv)
        Me.Panel_Main.Controls.Add(Me.MyPlayer1)
        Me.Panel_Main.Controls.Add(Me.lblExampleUrl)
        Me.Panel_Main.Controls.Add(Me.Panel_Info)
        Me.Panel_Main.Controls.Add(Me.Panel_Download)
        Me.Panel_Main.Controls.Add(Me.Panel_URL)
        Me.Panel_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Main.Location = New System.Drawing.Point(0, 59)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(452, 427)
        Me.Panel_Main.TabIndex = 2
        '
        'Panel_Volume
        '
        Me.Panel_Volume.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Volume.BackgroundImage = CType(resources.GetObject("Panel_Volume.BackgroundImage"), System.Drawing.Image)
        Me.Panel_Volume.Controls.Add(Me.btnVolumeDown)
        Me.Panel_Volume.Controls.Add(Me.btnVolumeUp)
        Me.Panel_Volume.Controls.Add(Me.tbVolume)
        Me.Panel_Volume.Location = New System.Drawing.Point(415, 214)
        Me.Panel_Volume.Name = "Panel_Volume"
        Me.Panel_Volume.Size = New System.Drawing.Size(24, 109)
        Me.Panel_Volume.TabIndex = 97
        Me.Panel_Volume.Visible = False
        '
        'btnVolumeDown
        '
        Me.btnVolumeDown.Image = CType(resources.GetObject("btnVolumeDown.Image"), System.Drawing.Image)
        Me.btnVolumeDown.Location = New System.Drawing.Point(2, 91)
        Me.btnVolumeDown.Name = "btnVolumeDown"
        Me.btnVolumeDown.Size = New System.Drawing.Size(20, 16)
        Me.btnVolumeDown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnVolumeDown.TabIndex = 97
        Me.btnVolumeDown.TabStop = False
        '
        'btnVolumeUp
        '
        Me.btnVolumeUp.Image = CType(resources.GetObject("btnVolumeUp.Image"), System.Drawing.Image)
        Me.btnVolumeUp.Location = New System.Drawing.Point(2, 1)
        Me.btnVolumeUp.Name = "btnVolumeUp"
        Me.btnVolumeUp.Size = New System.Drawing.Size(20, 16)
        Me.btnVolumeUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnVolumeUp.TabIndex = 17
        Me.btnVolumeUp.TabStop = False
        '
        'tbVolume
        '
        Me.tbVolume.AutoSize = False
        Me.tbVolume.BackColor = System.Drawing.Color.FromArgb(CType(CType(213, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.tbVolume.Location = New System.Drawing.Point(3, 19)
        Me.tbVolume.Maximum = 100
        Me.tbVolume.Name = "tbVolume"
        Me.tbVolume.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbVolume.Size = New System.Drawing.Size(20, 75)
        Me.tbVolume.TabIndex = 96
        Me.tbVolume.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbVolume.Value = 100
        '
        'llAdv
        '
        Me.llAdv.AutoSize = True
        Me.llAdv.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.llAdv.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.llAdv.LinkColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.llAdv.Location = New System.Drawing.Point(364, 41)
        Me.llAdv.Name = "llAdv"
        Me.llAdv.Size = New System.Drawing.Size(63, 13)
        Me.llAdv.TabIndex = 12
        Me.llAdv.TabStop = True
        Me.llAdv.Text = "Advanced"
        '
        'lblExampleUrl
        '
        Me.lblExampleUrl.AutoEllipsis = True
        Me.lblExampleUrl.BackColor = System.Drawing.Color.Transparent
        Me.lblExampleUrl.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.lblExampleUrl.ForeColor = System.Drawing.Color.Gray
        Me.lblExampleUrl.Location = New System.Drawing.Point(20, 40)
        Me.lblExampleUrl.Name = "lblExampleUrl"
        Me.lblExampleUrl.Size = New System.Drawing.Size(317, 13)
        Me.lblExampleUrl.TabIndex = 9
        Me.lblExampleUrl.Text = "Example: http://www.youtube.com/watch?v=985gQXDNO5g"
        '
        'Panel_Info
        '
        Me.Panel_Info.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Info.Controls.Add(Me.Panel4)
        Me.Panel_Info.Controls.Add(Me.Panel3)
        Me.Panel_Info.Controls.Add(Me.Panel1)
        Me.Panel_Info.Location = New System.Drawing.Point(21, 365)
        Me.Panel_Info.Name = "Panel_Info"
        Me.Panel_Info.Size = New System.Drawing.Size(408, 55)
        Me.Panel_Info.TabIndex = 8
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.Controls.Add(Me.lblInfo)
        Me.Panel4.Controls.Add(Me.btnInfoClose)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(408, 49)
        Me.Panel4.TabIndex = 2
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(14, 11)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(365, 29)
        Me.lblInfo.TabIndex = 1
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnInfoClose
        '
        Me.btnInfoClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInfoClose.Image = CType(resources.GetObject("btnInfoClose.Image"), System.Drawing.Image)
        Me.btnInfoClose.Location = New System.Drawing.Point(391, 2)
        Me.btnInfoClose.Name = "btnInfoClose"
        Me.btnInfoClose.Size = New System.Drawing.Size(10, 9)
        Me.btnInfoClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnInfoClose.TabIndex = 0
        Me.btnInfoClose.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 52)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(408, 3)
        Me.Panel3.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(408, 3)
        Me.Panel1.TabIndex = 0
        '
        'Panel_Download
        '
        Me.Panel_Download.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Download.BackgroundImage = CType(resources.GetObject("Panel_Download.BackgroundImage"), System.Drawing.Image)
        Me.Panel_Download.Controls.Add(Me.lbl_tab_search)
        Me.Panel_Download.Controls.Add(Me.lbl_tab_music)
        Me.Panel_Download.Controls.Add(Me.lbl_tab_download)
        Me.Panel_Download.Controls.Add(Me.Panel_Music_Info)
        Me.Panel_Download.Controls.Add(Me.PictureBox_Start)
        Me.Panel_Download.Controls.Add(Me.Panel_Search)
        Me.Panel_Download.Controls.Add(Me.ListView_Search)
        Me.Panel_Download.Controls.Add(Me.ListView_MyMusic)
        Me.Panel_Download.Controls.Add(Me.Panel_DownloadOperate)
        Me.Panel_Download.Controls.Add(Me.tabSearch)
        Me.Panel_Download.Controls.Add(Me.tabMyMusic)
        Me.Panel_Download.Controls.Add(Me.tabDownload)
        Me.Panel_Download.Controls.Add(Me.ListView_Download)
        Me.Panel_Download.Location = New System.Drawing.Point(11, 63)
        Me.Panel_Download.Name = "Panel_Download"
        Me.Panel_Download.Size = New System.Drawing.Size(430, 244)
        Me.Panel_Download.TabIndex = 7
        '
        'lbl_tab_search
        '
        Me.lbl_tab_search.AutoEllipsis = True
        Me.lbl_tab_search.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_tab_search.ForeColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.lbl_tab_search.Location = New System.Drawing.Point(338, 76)
        Me.lbl_tab_search.Name = "lbl_tab_search"
        Me.lbl_tab_search.Size = New System.Drawing.Size(84, 13)
        Me.lbl_tab_search.TabIndex = 19
        Me.lbl_tab_search.Text = "Search"
        '
        'lbl_tab_music
        '
        Me.lbl_tab_music.AutoEllipsis = True
        Me.lbl_tab_music.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_tab_music.ForeColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.lbl_tab_music.Location = New System.Drawing.Point(338, 44)
        Me.lbl_tab_music.Name = "lbl_tab_music"
        Me.lbl_tab_music.Size = New System.Drawing.Size(84, 13)
        Me.lbl_tab_music.TabIndex = 18
        Me.lbl_tab_music.Text = "My music"
        '
        'lbl_tab_download
        '
        Me.lbl_tab_download.AutoEllipsis = True
        Me.lbl_tab_download.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_tab_download.ForeColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(118, Byte), Integer))
        Me.lbl_tab_download.Location = New System.Drawing.Point(338, 12)
        Me.lbl_tab_download.Name = "lbl_tab_download"
        Me.lbl_tab_download.Size = New System.Drawing.Size(84, 13)
        Me.lbl_tab_download.TabIndex = 17
        Me.lbl_tab_download.Text = "Download"
        '
        'Panel_Music_Info
        '
        Me.Panel_Music_Info.Controls.Add(Me.btnSearchLocal)
        Me.Panel_Music_Info.Controls.Add(Me.txtSearchLocal)
        Me.Panel_Music_Info.Controls.Add(Me.lblTotalSize)
        Me.Panel_Music_Info.Controls.Add(Me.lblTotalCount)
        Me.Panel_Music_Info.Location = New System.Drawing.Point(9, 155)
        Me.Panel_Music_Info.Name = "Panel_Music_Info"
        Me.Panel_Music_Info.Size = New System.Drawing.Size(324, 31)
        Me.Panel_Music_Info.TabIndex = 16
        Me.Panel_Music_Info.Visible = False
        '
        'btnSearchLocal
        '
        Me.btnSearchLocal.BackColor = System.Drawing.Color.White
        Me.btnSearchLocal.Image = CType(resources.GetObject("btnSearchLocal.Image"), System.Drawing.Image)
        Me.btnSearchLocal.Location = New System.Drawing.Point(300, 6)
        Me.btnSearchLocal.Name = "btnSearchLocal"
        Me.btnSearchLocal.Size = New System.Drawing.Size(19, 19)
        Me.btnSearchLocal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnSearchLocal.TabIndex = 5
        Me.btnSearchLocal.TabStop = False
        '
        'txtSearchLocal
        '
        Me.txtSearchLocal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearchLocal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearchLocal.Location = New System.Drawing.Point(248, 5)
        Me.txtSearchLocal.Name = "txtSearchLocal"
        Me.txtSearchLocal.Size = New System.Drawing.Size(72, 21)
        Me.txtSearchLocal.TabIndex = 2
        '
        'lblTotalSize
        '
        Me.lblTotalSize.AutoSize = True
        Me.lblTotalSize.Location = New System.Drawing.Point(105, 10)
        Me.lblTotalSize.Name = "lblTotalSize"
        Me.lblTotalSize.Size = New System.Drawing.Size(57, 13)
        Me.lblTotalSize.TabIndex = 1
        Me.lblTotalSize.Text = "Total Size:"
        '
        'lblTotalCount
        '
        Me.lblTotalCount.AutoSize = True
        Me.lblTotalCount.Location = New System.Drawing.Point(5, 10)
        Me.lblTotalCount.Name = "lblTotalCount"
        Me.lblTotalCount.Size = New System.Drawing.Size(67, 13)
        Me.lblTotalCount.TabIndex = 0
        Me.lblTotalCount.Text = "Total Count:"
        '
        'PictureBox_Start
        '
        Me.PictureBox_Start.Location = New System.Drawing.Point(2, 2)
        Me.PictureBox_Start.Name = "PictureBox_Start"
        Me.PictureBox_Start.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox_Start.TabIndex = 15
        Me.PictureBox_Start.TabStop = False
        '
        'Panel_Search
        '
        Me.Panel_Search.Controls.Add(Me.btnSearch)
        Me.Panel_Search.Controls.Add(Me.Panel2)
        Me.Panel_Search.Location = New System.Drawing.Point(9, 117)
        Me.Panel_Search.Name = "Panel_Search"
        Me.Panel_Search.Size = New System.Drawing.Size(324, 31)
        Me.Panel_Search.TabIndex = 12
        Me.Panel_Search.Visible = False
        '
        'btnSearch
        '
        Me.btnSearch.Image = CType(resources.GetObject("btnSearch.Image"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(249, 2)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(28, 27)
        Me.btnSearch.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnSearch.TabIndex = 4
        Me.btnSearch.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.Controls.Add(Me.picSearchLoading)
        Me.Panel2.Controls.Add(Me.txtSearchKey)
        Me.Panel2.Location = New System.Drawing.Point(19, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(218, 23)
        Me.Panel2.TabIndex = 0
        '
        'picSearchLoading
        '
        Me.picSearchLoading.Image = CType(resources.GetObject("picSearchLoading.Image"), System.Drawing.Image)
        Me.picSearchLoading.Location = New System.Drawing.Point(194, 1)
        Me.picSearchLoading.Name = "picSearchLoading"
        Me.picSearchLoading.Size = New System.Drawing.Size(22, 21)
        Me.picSearchLoading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSearchLoading.TabIndex = 5
        Me.picSearchLoading.TabStop = False
        Me.picSearchLoading.Visible = False
        '
        'txtSearchKey
        '
        Me.txtSearchKey.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.txtSearchKey.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSearchKey.Location = New System.Drawing.Point(7, 6)
        Me.txtSearchKey.Name = "txtSearchKey"
        Me.txtSearchKey.Size = New System.Drawing.Size(205, 13)
        Me.txtSearchKey.TabIndex = 0
        '
        'Panel_DownloadOperate
        '
        Me.Panel_DownloadOperate.Controls.Add(Me.llRemove)
        Me.Panel_DownloadOperate.Controls.Add(Me.llAddLocalFile)
        Me.Panel_DownloadOperate.Controls.Add(Me.btnOpenConvertFolder)
        Me.Panel_DownloadOperate.Controls.Add(Me.btnRemove)
        Me.Panel_DownloadOperate.Controls.Add(Me.btnAdd)
        Me.Panel_DownloadOperate.Location = New System.Drawing.Point(3, 213)
        Me.Panel_DownloadOperate.Name = "Panel_DownloadOperate"
        Me.Panel_DownloadOperate.Size = New System.Drawing.Size(324, 31)
        Me.Panel_DownloadOperate.TabIndex = 11
        '
        'llRemove
        '
        Me.llRemove.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.llRemove.AutoEllipsis = True
        Me.llRemove.AutoSize = True
        Me.llRemove.DisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.llRemove.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.llRemove.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.llRemove.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.llRemove.LinkColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.llRemove.Location = New System.Drawing.Point(125, 8)
        Me.llRemove.Name = "llRemove"
        Me.llRemove.Size = New System.Drawing.Size(54, 13)
        Me.llRemove.TabIndex = 12
        Me.llRemove.TabStop = True
        Me.llRemove.Text = "Remove"
        '
        'llAddLocalFile
        '
        Me.llAddLocalFile.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.llAddLocalFile.AutoEllipsis = True
        Me.llAddLocalFile.AutoSize = True
        Me.llAddLocalFile.DisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.llAddLocalFile.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.llAddLocalFile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.llAddLocalFile.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.llAddLocalFile.LinkColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.llAddLocalFile.Location = New System.Drawing.Point(24, 8)
        Me.llAddLocalFile.Name = "llAddLocalFile"
        Me.llAddLocalFile.Size = New System.Drawing.Size(78, 13)
        Me.llAddLocalFile.TabIndex = 11
        Me.llAddLocalFile.TabStop = True
        Me.llAddLocalFile.Text = "Add local file"
        '
        'btnOpenConvertFolder
        '
        Me.btnOpenConvertFolder.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.btnOpenConvertFolder.AutoEllipsis = True
        Me.btnOpenConvertFolder.AutoSize = True
        Me.btnOpenConvertFolder.DisabledLinkColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.btnOpenConvertFolder.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btnOpenConvertFolder.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.btnOpenConvertFolder.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.btnOpenConvertFolder.LinkColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(117, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.btnOpenConvertFolder.Location = New System.Drawing.Point(241, 8)
        Me.btnOpenConvertFolder.Name = "btnOpenConvertFolder"
        Me.btnOpenConvertFolder.Size = New System.Drawing.Size(74, 13)
        Me.btnOpenConvertFolder.TabIndex = 10
        Me.btnOpenConvertFolder.TabStop = True
        Me.btnOpenConvertFolder.Text = "Open Folder"
        '
        'btnRemove
        '
        Me.btnRemove.Image = My.Resources.main_list_remove1
        Me.btnRemove.Location = New System.Drawing.Point(106, 8)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(16, 14)
        Me.btnRemove.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnRemove.TabIndex = 9
        Me.btnRemove.TabStop = False
        '
        'btnAdd
        '
        Me.btnAdd.Image = My.Resources.main_list_add1
        Me.btnAdd.Location = New System.Drawing.Point(5, 8)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(16, 14)
        Me.btnAdd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnAdd.TabIndex = 8
        Me.btnAdd.TabStop = False
        '
        'tabSearch
        '
        Me.tabSearch.Image = My.Resources.main_list_search1
        Me.tabSearch.Location = New System.Drawing.Point(328, 67)
        Me.tabSearch.Name = "tabSearch"
        Me.tabSearch.Size = New System.Drawing.Size(99, 32)
        Me.tabSearch.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.tabSearch.TabIndex = 7
        Me.tabSearch.TabStop = False
        '
        'tabMyMusic
        '
        Me.tabMyMusic.Image = My.Resources.main_list_mymusic1
        Me.tabMyMusic.Location = New System.Drawing.Point(328, 35)
        Me.tabMyMusic.Name = "tabMyMusic"
        Me.tabMyMusic.Size = New System.Drawing.Size(99, 32)
        Me.tabMyMusic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.tabMyMusic.TabIndex = 6
        Me.tabMyMusic.TabStop = False
        '
        'tabDownload
        '
        Me.tabDownload.Image = My.Resources.main_list_download3
        Me.tabDownload.Location = New System.Drawing.Point(328, 3)
        Me.tabDownload.Name = "tabDownload"
        Me.tabDownload.Size = New System.Drawing.Size(99, 32)
        Me.tabDownload.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.tabDownload.TabIndex = 5
        Me.tabDownload.TabStop = False
        '
        'Panel_URL
        '
        Me.Panel_URL.BackColor = System.Drawing.Color.Transparent
        Me.Panel_URL.BackgroundImage = CType(resources.GetObject("Panel_URL.BackgroundImage"), System.Drawing.Image)
        Me.Panel_URL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_URL.Controls.Add(Me.txtURL)
        Me.Panel_URL.Location = New System.Drawing.Point(21, 8)
        Me.Panel_URL.Name = "Panel_URL"
        Me.Panel_URL.Size = New System.Drawing.Size(317, 28)
        Me.Panel_URL.TabIndex = 3
        '
        'txtURL
        '
        Me.txtURL.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtURL.BackColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.txtURL.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtURL.Location = New System.Drawing.Point(7, 8)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(305, 13)
        Me.txtURL.TabIndex = 1
        '
        'Panel_Bottom
        '
        Me.Panel_Bottom.BackgroundImage = CType(resources.GetObject("Panel_Bottom.BackgroundImage"), System.Drawing.Image)
        Me.Panel_Bottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_Bottom.Location = New System.Drawing.Point(0, 486)
        Me.Panel_Bottom.Name = "Panel_Bottom"
        Me.Panel_Bottom.Size = New System.Drawing.Size(452, 14)
        Me.Panel_Bottom.TabIndex = 1
        '
        'Panel_Top
        '
        Me.Panel_Top.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Top.BackgroundImage = My.Resources.main_top
        Me.Panel_Top.Controls.Add(Me.picLogo)
        Me.Panel_Top.Controls.Add(Me.btnHelp)
        Me.Panel_Top.Controls.Add(Me.btnOptions)
        Me.Panel_Top.Controls.Add(Me.btnClose)
        Me.Panel_Top.Controls.Add(Me.btnMin)
        Me.Panel_Top.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_Top.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Top.Name = "Panel_Top"
        Me.Panel_Top.Size = New System.Drawing.Size(452, 59)
        Me.Panel_Top.TabIndex = 0
        '
        'picLogo
        '
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLogo.Image = My.Resources.logo1
        Me.picLogo.Location = New System.Drawing.Point(9, 0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(69, 56)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogo.TabIndex = 0
        Me.picLogo.TabStop = False
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.Image = CType(resources.GetObject("btnHelp.Image"), System.Drawing.Image)
        Me.btnHelp.Location = New System.Drawing.Point(322, 0)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 24)
        Me.btnHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnHelp.TabIndex = 3
        Me.btnHelp.TabStop = False
        '
        'btnOptions
        '
        Me.btnOptions.BackColor = System.Drawing.Color.Transparent
        Me.btnOptions.Image = CType(resources.GetObject("btnOptions.Image"), System.Drawing.Image)
        Me.btnOptions.Location = New System.Drawing.Point(279, 0)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(42, 24)
        Me.btnOptions.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnOptions.TabIndex = 2
        Me.btnOptions.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(413, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(39, 24)
        Me.btnClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnClose.TabIndex = 1
        Me.btnClose.TabStop = False
        '
        'btnMin
        '
        Me.btnMin.BackColor = System.Drawing.Color.Transparent
        Me.btnMin.Image = CType(resources.GetObject("btnMin.Image"), System.Drawing.Image)
        Me.btnMin.Location = New System.Drawing.Point(370, 0)
        Me.btnMin.Name = "btnMin"
        Me.btnMin.Size = New System.Drawing.Size(42, 24)
        Me.btnMin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnMin.TabIndex = 0
        Me.btnMin.TabStop = False
        '
        'CMS_Options
        '
        Me.CMS_Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.CMS_Options.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CMS_Options.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem, Me.LanguageToolStripMenuItem})
        Me.CMS_Options.Name = "CMS_Options"
        Me.CMS_Options.ShowImageMargin = False
        Me.CMS_Options.Size = New System.Drawing.Size(97, 48)
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(96, 22)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'LanguageToolStripMenuItem
        '
        Me.LanguageToolStripMenuItem.Name = "LanguageToolStripMenuItem"
        Me.LanguageToolStripMenuItem.Size = New System.Drawing.Size(96, 22)
        Me.LanguageToolStripMenuItem.Text = "Language"
        '
        'btnStart
        '
        Me.btnStart.BackColor = System.Drawing.Color.Transparent
        Me.btnStart.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.btnStart.Location = New System.Drawing.Point(355, 8)
        Me.btnStart.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(80, 28)
        Me.btnStart.TabIndex = 2
        Me.btnStart.Title = "Start"
        '
        'MyPlayer1
        '
        Me.MyPlayer1.BackColor = System.Drawing.Color.Transparent
        Me.MyPlayer1.Location = New System.Drawing.Point(16, 315)
        Me.MyPlayer1.Name = "MyPlayer1"
        Me.MyPlayer1.Size = New System.Drawing.Size(420, 44)
        Me.MyPlayer1.TabIndex = 11
        '
        'ListView_Search
        '
        Me.ListView_Search.AllowDrop = True
        Me.ListView_Search.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ListView_Search.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView_Search.ContextMenuStrip = Me.CMS_Search
        Me.ListView_Search.FullRowSelect = True
        Me.ListView_Search.Location = New System.Drawing.Point(3, 5)
        Me.ListView_Search.MultiSelect = False
        Me.ListView_Search.Name = "ListView_Search"
        Me.ListView_Search.Size = New System.Drawing.Size(323, 207)
        Me.ListView_Search.SmallImageList = Me.ImageList_Search
        Me.ListView_Search.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView_Search.TabIndex = 14
        Me.ListView_Search.UseCompatibleStateImageBehavior = False
        Me.ListView_Search.View = System.Windows.Forms.View.Details
        '
        'ListView_MyMusic
        '
        Me.ListView_MyMusic.AllowDrop = True
        Me.ListView_MyMusic.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListView_MyMusic.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView_MyMusic.ContextMenuStrip = Me.CMS_MyMusic
        Me.ListView_MyMusic.FullRowSelect = True
        Me.ListView_MyMusic.LabelEdit = True
        Me.ListView_MyMusic.Location = New System.Drawing.Point(5, 3)
        Me.ListView_MyMusic.Name = "ListView_MyMusic"
        Me.ListView_MyMusic.ShowItemToolTips = True
        Me.ListView_MyMusic.Size = New System.Drawing.Size(323, 207)
        Me.ListView_MyMusic.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView_MyMusic.TabIndex = 13
        Me.ListView_MyMusic.UseCompatibleStateImageBehavior = False
        Me.ListView_MyMusic.View = System.Windows.Forms.View.Details
        '
        'ListView_Download
        '
        Me.ListView_Download.AllowDrop = True
        Me.ListView_Download.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListView_Download.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView_Download.ContextMenuStrip = Me.CMS_Download
        Me.ListView_Download.FullRowSelect = True
        Me.ListView_Download.Location = New System.Drawing.Point(4, 4)
        Me.ListView_Download.Name = "ListView_Download"
        Me.ListView_Download.Size = New System.Drawing.Size(323, 207)
        Me.ListView_Download.SmallImageList = Me.ImageList_Download
        Me.ListView_Download.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView_Download.TabIndex = 4
        Me.ListView_Download.UseCompatibleStateImageBehavior = False
        Me.ListView_Download.View = System.Windows.Forms.View.Details
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(12, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(452, 500)
        Me.Controls.Add(Me.Panel_Main)
        Me.Controls.Add(Me.Panel_Bottom)
        Me.Controls.Add(Me.Panel_Top)
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "YouTube To MP3"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(12, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.CMS_Download.ResumeLayout(False)
        Me.CMS_Search.ResumeLayout(False)
        Me.CMS_Help.ResumeLayout(False)
        Me.CMS_Notify.ResumeLayout(False)
        Me.CMS_MyMusic.ResumeLayout(False)
        Me.Panel_Main.ResumeLayout(False)
        Me.Panel_Main.PerformLayout()
        Me.Panel_Volume.ResumeLayout(False)
        Me.Panel_Volume.PerformLayout()
        CType(Me.btnVolumeDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnVolumeUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Info.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.btnInfoClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Download.ResumeLayout(False)
        Me.Panel_Download.PerformLayout()
        Me.Panel_Music_Info.ResumeLayout(False)
        Me.Panel_Music_Info.PerformLayout()
        CType(Me.btnSearchLocal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Start, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Search.ResumeLayout(False)
        Me.Panel_Search.PerformLayout()
        CType(Me.btnSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.picSearchLoading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_DownloadOperate.ResumeLayout(False)
        Me.Panel_DownloadOperate.PerformLayout()
        CType(Me.btnRemove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabMyMusic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabDownload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_URL.ResumeLayout(False)
        Me.Panel_URL.PerformLayout()
        Me.Panel_Top.ResumeLayout(False)
        Me.Panel_Top.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_Options.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
