Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LogoutExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.FromCDTrackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BrowseFoldersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RecordWithMicrophoneToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.SearchForMusicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SendPictureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BrowsePicturesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CaptureScreenshotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.SearchMyComputerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MobileVideoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenAVideoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WebcamCaptureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.SearchMyComputerToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsAndExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MyOnlineLockerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SolbeZocomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LookUpRequestIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutMediaStudioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDlg = New System.Windows.Forms.OpenFileDialog
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.linkSongLoaded = New System.Windows.Forms.LinkLabel
        Me.linkMakeRingtone = New System.Windows.Forms.LinkLabel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.linkPicSaveAs = New System.Windows.Forms.LinkLabel
        Me.linkPicFix = New System.Windows.Forms.LinkLabel
        Me.linkPicEmail = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.link1PicOpen = New System.Windows.Forms.LinkLabel
        Me.linkMobilePic = New System.Windows.Forms.LinkLabel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Link1VideoOpen = New System.Windows.Forms.LinkLabel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.PanelB = New System.Windows.Forms.Panel
        Me.LinkLabel13 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel12 = New System.Windows.Forms.LinkLabel
        Me.PanelA = New System.Windows.Forms.Panel
        Me.LinkLabel11 = New System.Windows.Forms.LinkLabel
        Me.linkSaveVideoFrame = New System.Windows.Forms.LinkLabel
        Me.PanelCDTrack = New System.Windows.Forms.Panel
        Me.lblRipStatus = New System.Windows.Forms.Label
        Me.ImgDown = New System.Windows.Forms.PictureBox
        Me.ImgStop = New System.Windows.Forms.PictureBox
        Me.ImgPause = New System.Windows.Forms.PictureBox
        Me.ImgPlay = New System.Windows.Forms.PictureBox
        Me.TrackList = New System.Windows.Forms.ListView
        Me.HdrTrackNo = New System.Windows.Forms.ColumnHeader
        Me.HdrTrack = New System.Windows.Forms.ColumnHeader
        Me.HdrTrackTime = New System.Windows.Forms.ColumnHeader
        Me.btnCDGo = New System.Windows.Forms.Button
        Me.CDList = New System.Windows.Forms.ComboBox
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel
        Me.LabelCDTitle = New System.Windows.Forms.Label
        Me.PanelEditAudio = New System.Windows.Forms.Panel
        Me.AdvBtnPanel = New System.Windows.Forms.Panel
        Me.ImgEditorRec = New System.Windows.Forms.PictureBox
        Me.ImgEditorCut = New System.Windows.Forms.PictureBox
        Me.ImgEditorCopy = New System.Windows.Forms.PictureBox
        Me.cmbViewType = New System.Windows.Forms.ComboBox
        Me.ImgEditorPaste = New System.Windows.Forms.PictureBox
        Me.ImgEditorStop = New System.Windows.Forms.PictureBox
        Me.ImgEditorTunes = New System.Windows.Forms.PictureBox
        Me.ImgEditorPlay = New System.Windows.Forms.PictureBox
        Me.ImgEditorUndo = New System.Windows.Forms.PictureBox
        Me.ImgEditorZoomIn = New System.Windows.Forms.PictureBox
        Me.ImgEditorZoomOut = New System.Windows.Forms.PictureBox
        Me.MakePanel = New System.Windows.Forms.Panel
        Me.btnCancelRingtone = New System.Windows.Forms.Button
        Me.Label30 = New System.Windows.Forms.Label
        Me.cmbRingtoneLength = New System.Windows.Forms.ComboBox
        Me.txtRingtoneName = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.chkAttach = New System.Windows.Forms.CheckBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.cmbSendTo = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.cmbRingtoneType = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Canvas1 = New System.Windows.Forms.PictureBox
        Me.AudioEditor21 = New AxMibeLix.AxAudioEditor2
        Me.lblBlockOpStatus = New System.Windows.Forms.Label
        Me.Process1 = New System.Diagnostics.Process
        Me.TimerCDSPin = New System.Windows.Forms.Timer(Me.components)
        Me.AsyncProcess = New System.Diagnostics.Process
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelRecord = New System.Windows.Forms.Panel
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.btnGoRec = New System.Windows.Forms.Button
        Me.btnRecPlay = New System.Windows.Forms.Button
        Me.btnRec = New System.Windows.Forms.Button
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel
        Me.Label25 = New System.Windows.Forms.Label
        Me.Solbezo1 = New AxIxviNex.AxSolbezo
        Me.PhotoPanel = New System.Windows.Forms.Panel
        Me.Progress1 = New System.Windows.Forms.ProgressBar
        Me.chkScaleToFit = New System.Windows.Forms.CheckBox
        Me.btnPostToLocker = New System.Windows.Forms.Button
        Me.Label20 = New System.Windows.Forms.Label
        Me.cmbPhotoNum = New System.Windows.Forms.ComboBox
        Me.btnPhotoSend = New System.Windows.Forms.Button
        Me.SplitPhotoPanel = New System.Windows.Forms.SplitContainer
        Me.Pic = New System.Windows.Forms.PictureBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.PanelVideo = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.buttonVideoWebCam = New System.Windows.Forms.Button
        Me.buttonOpenVideo = New System.Windows.Forms.Button
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel
        Me.Label6 = New System.Windows.Forms.Label
        Me.PanelVideoPreview = New System.Windows.Forms.Panel
        Me.TimelinePanel = New System.Windows.Forms.Panel
        Me.VcrBtnPanel = New System.Windows.Forms.Panel
        Me.btnPlaySegment = New System.Windows.Forms.Button
        Me.btnVideoRewind = New System.Windows.Forms.Button
        Me.btnVideoPause = New System.Windows.Forms.Button
        Me.btnVideoFwd = New System.Windows.Forms.Button
        Me.btnFastFwd = New System.Windows.Forms.Button
        Me.btnVideoStop = New System.Windows.Forms.Button
        Me.btnFastRwn = New System.Windows.Forms.Button
        Me.btnVideoPlay = New System.Windows.Forms.Button
        Me.lblClipEnd = New System.Windows.Forms.Label
        Me.lblClipStart = New System.Windows.Forms.Label
        Me.VideoProgressBar = New System.Windows.Forms.ProgressBar
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.VideoPlayer1 = New AxSelnoBex.AxVideoPlayer
        Me.RadioOriginal = New System.Windows.Forms.RadioButton
        Me.RadioFit = New System.Windows.Forms.RadioButton
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.btnVideoCancel = New System.Windows.Forms.Button
        Me.cmbVideoNum = New System.Windows.Forms.ComboBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel
        Me.Label9 = New System.Windows.Forms.Label
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.WebcamPanel = New System.Windows.Forms.Panel
        Me.lblCaptureStatus = New System.Windows.Forms.Label
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.btnVidCapture_Start = New System.Windows.Forms.Button
        Me.btnVidCapture_Stop = New System.Windows.Forms.Button
        Me.btnVidCapture_Pause = New System.Windows.Forms.Button
        Me.chkWebcamOn = New System.Windows.Forms.CheckBox
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.VideoDxCapture1 = New AxJalviZa.AxVideoDxCapture
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.LinkLabel10 = New System.Windows.Forms.LinkLabel
        Me.Label17 = New System.Windows.Forms.Label
        Me.RecTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PanelFront = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.AudioMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.InsertMusicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.Amplify10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SilenceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReduceNoiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InvertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReverseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VolumeFadeINToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VolumeFadeOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.ApplyFilterAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ApplyFilterBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ApplyFilterCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PhoneMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.PanelPics = New System.Windows.Forms.Panel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.btnPicScreenshot = New System.Windows.Forms.Button
        Me.btnPicBrowse = New System.Windows.Forms.Button
        Me.PanelGetAudio = New System.Windows.Forms.Panel
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnAudioRecord = New System.Windows.Forms.Button
        Me.btnAudioFile = New System.Windows.Forms.Button
        Me.btnAudioCD = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.StartTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.PanelCDTrack.SuspendLayout()
        CType(Me.ImgDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPause, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPlay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEditAudio.SuspendLayout()
        Me.AdvBtnPanel.SuspendLayout()
        CType(Me.ImgEditorRec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgEditorCut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgEditorCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgEditorPaste, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgEditorStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgEditorTunes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgEditorPlay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgEditorUndo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgEditorZoomIn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgEditorZoomOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MakePanel.SuspendLayout()
        CType(Me.Canvas1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AudioEditor21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelRecord.SuspendLayout()
        CType(Me.Solbezo1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PhotoPanel.SuspendLayout()
        Me.SplitPhotoPanel.Panel2.SuspendLayout()
        Me.SplitPhotoPanel.SuspendLayout()
        CType(Me.Pic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.PanelVideo.SuspendLayout()
        Me.PanelVideoPreview.SuspendLayout()
        Me.TimelinePanel.SuspendLayout()
        Me.VcrBtnPanel.SuspendLayout()
        Me.Panel12.SuspendLayout()
        CType(Me.VideoPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        Me.WebcamPanel.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        CType(Me.VideoDxCapture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelFront.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AudioMenuStrip1.SuspendLayout()
        Me.PhoneMenuStrip.SuspendLayout()
        Me.PanelPics.SuspendLayout()
        Me.PanelGetAudio.SuspendLayout()
        Me.SuspendLayout()
        'MenuStrip1
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolStripMenuItem1, Me.SendPictureToolStripMenuItem, Me.MobileVideoToolStripMenuItem, Me.ToolsAndExtrasToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(691, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        'FileToolStripMenuItem
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.FindToolStripMenuItem, Me.ToolStripMenuItem3, Me.ExitToolStripMenuItem, Me.LogoutExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        'OpenToolStripMenuItem
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.OpenToolStripMenuItem.Text = "&Open"
        'FindToolStripMenuItem
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.FindToolStripMenuItem.Text = "&Find"
        Me.FindToolStripMenuItem.Visible = False
        'ToolStripMenuItem3
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(135, 6)
        'ExitToolStripMenuItem
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        'LogoutExitToolStripMenuItem
        Me.LogoutExitToolStripMenuItem.Name = "LogoutExitToolStripMenuItem"
        Me.LogoutExitToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.LogoutExitToolStripMenuItem.Text = "&Logout && Exit"
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FromCDTrackToolStripMenuItem, Me.BrowseFoldersToolStripMenuItem, Me.RecordWithMicrophoneToolStripMenuItem1, Me.ToolStripMenuItem4, Me.SearchForMusicToolStripMenuItem})
        Me.ToolStripMenuItem1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(96, 20)
        Me.ToolStripMenuItem1.Text = "&Make a ringtone"
        'FromCDTrackToolStripMenuItem
        Me.FromCDTrackToolStripMenuItem.Name = "FromCDTrackToolStripMenuItem"
        Me.FromCDTrackToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.FromCDTrackToolStripMenuItem.Text = "From &CD track"
        'BrowseFoldersToolStripMenuItem
        Me.BrowseFoldersToolStripMenuItem.Name = "BrowseFoldersToolStripMenuItem"
        Me.BrowseFoldersToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.BrowseFoldersToolStripMenuItem.Text = "From &audio file (MP3, etc.)"
        'RecordWithMicrophoneToolStripMenuItem1
        Me.RecordWithMicrophoneToolStripMenuItem1.Name = "RecordWithMicrophoneToolStripMenuItem1"
        Me.RecordWithMicrophoneToolStripMenuItem1.Size = New System.Drawing.Size(201, 22)
        Me.RecordWithMicrophoneToolStripMenuItem1.Text = "&Record with microphone"
        'ToolStripMenuItem4
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(198, 6)
        Me.ToolStripMenuItem4.Visible = False
        'SearchForMusicToolStripMenuItem
        Me.SearchForMusicToolStripMenuItem.Name = "SearchForMusicToolStripMenuItem"
        Me.SearchForMusicToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.SearchForMusicToolStripMenuItem.Text = "Search for music ..."
        Me.SearchForMusicToolStripMenuItem.Visible = False
        'SendPictureToolStripMenuItem
        Me.SendPictureToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BrowsePicturesToolStripMenuItem, Me.CaptureScreenshotToolStripMenuItem, Me.ToolStripMenuItem5, Me.SearchMyComputerToolStripMenuItem1})
        Me.SendPictureToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SendPictureToolStripMenuItem.Name = "SendPictureToolStripMenuItem"
        Me.SendPictureToolStripMenuItem.Size = New System.Drawing.Size(143, 20)
        Me.SendPictureToolStripMenuItem.Text = "&Send a picture to a phone"
        'BrowsePicturesToolStripMenuItem
        Me.BrowsePicturesToolStripMenuItem.Name = "BrowsePicturesToolStripMenuItem"
        Me.BrowsePicturesToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.BrowsePicturesToolStripMenuItem.Text = "&Browse files ..."
        'CaptureScreenshotToolStripMenuItem
        Me.CaptureScreenshotToolStripMenuItem.Name = "CaptureScreenshotToolStripMenuItem"
        Me.CaptureScreenshotToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.CaptureScreenshotToolStripMenuItem.Text = "&Capture screenshot"
        'ToolStripMenuItem5
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(184, 6)
        Me.ToolStripMenuItem5.Visible = False
        'SearchMyComputerToolStripMenuItem1
        Me.SearchMyComputerToolStripMenuItem1.Name = "SearchMyComputerToolStripMenuItem1"
        Me.SearchMyComputerToolStripMenuItem1.Size = New System.Drawing.Size(187, 22)
        Me.SearchMyComputerToolStripMenuItem1.Text = "Search my computer ..."
        Me.SearchMyComputerToolStripMenuItem1.Visible = False
        'MobileVideoToolStripMenuItem
        Me.MobileVideoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenAVideoToolStripMenuItem, Me.WebcamCaptureToolStripMenuItem, Me.ToolStripMenuItem6, Me.SearchMyComputerToolStripMenuItem2})
        Me.MobileVideoToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MobileVideoToolStripMenuItem.Name = "MobileVideoToolStripMenuItem"
        Me.MobileVideoToolStripMenuItem.Size = New System.Drawing.Size(78, 20)
        Me.MobileVideoToolStripMenuItem.Text = "Mobile video"
        'OpenAVideoToolStripMenuItem
        Me.OpenAVideoToolStripMenuItem.Name = "OpenAVideoToolStripMenuItem"
        Me.OpenAVideoToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.OpenAVideoToolStripMenuItem.Text = "Open a video clip"
        'WebcamCaptureToolStripMenuItem
        Me.WebcamCaptureToolStripMenuItem.Name = "WebcamCaptureToolStripMenuItem"
        Me.WebcamCaptureToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.WebcamCaptureToolStripMenuItem.Text = "Capture from webcam"
        'ToolStripMenuItem6
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(184, 6)
        Me.ToolStripMenuItem6.Visible = False
        'SearchMyComputerToolStripMenuItem2
        Me.SearchMyComputerToolStripMenuItem2.Name = "SearchMyComputerToolStripMenuItem2"
        Me.SearchMyComputerToolStripMenuItem2.Size = New System.Drawing.Size(187, 22)
        Me.SearchMyComputerToolStripMenuItem2.Text = "Search my computer ..."
        Me.SearchMyComputerToolStripMenuItem2.Visible = False
        'ToolsAndExtrasToolStripMenuItem
        Me.ToolsAndExtrasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MyOnlineLockerToolStripMenuItem, Me.SolbeZocomToolStripMenuItem, Me.ToolStripMenuItem9, Me.CheckForUpdatesToolStripMenuItem, Me.LookUpRequestIDToolStripMenuItem, Me.ToolStripMenuItem2, Me.AboutMediaStudioToolStripMenuItem})
        Me.ToolsAndExtrasToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolsAndExtrasToolStripMenuItem.Name = "ToolsAndExtrasToolStripMenuItem"
        Me.ToolsAndExtrasToolStripMenuItem.Size = New System.Drawing.Size(99, 20)
        Me.ToolsAndExtrasToolStripMenuItem.Text = "&Tools and extras"
        'MyOnlineLockerToolStripMenuItem
        Me.MyOnlineLockerToolStripMenuItem.Name = "MyOnlineLockerToolStripMenuItem"
        Me.MyOnlineLockerToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.MyOnlineLockerToolStripMenuItem.Text = "&My on-line locker"
        'SolbeZocomToolStripMenuItem
        Me.SolbeZocomToolStripMenuItem.Name = "SolbeZocomToolStripMenuItem"
        Me.SolbeZocomToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.SolbeZocomToolStripMenuItem.Text = "SelreLio&Files.com"
        'ToolStripMenuItem9
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(242, 6)
        'CheckForUpdatesToolStripMenuItem
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for updates ..."
        'LookUpRequestIDToolStripMenuItem
        Me.LookUpRequestIDToolStripMenuItem.Name = "LookUpRequestIDToolStripMenuItem"
        Me.LookUpRequestIDToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.LookUpRequestIDToolStripMenuItem.Text = "Look up ID number"
        'ToolStripMenuItem2
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(242, 6)
        'AboutMediaStudioToolStripMenuItem
        Me.AboutMediaStudioToolStripMenuItem.Name = "AboutMediaStudioToolStripMenuItem"
        Me.AboutMediaStudioToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.AboutMediaStudioToolStripMenuItem.Text = "&About SolbeZo && Media Shop"
        'OpenFileDlg
        Me.OpenFileDlg.FileName = "OpenFileDialog1"
        'Panel1
        Me.Panel1.BackColor = System.Drawing.Color.Snow
        Me.Panel1.CausesValidation = False
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.linkSongLoaded)
        Me.Panel1.Controls.Add(Me.linkMakeRingtone)
        Me.Panel1.Location = New System.Drawing.Point(12, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(185, 100)
        Me.Panel1.TabIndex = 1
        'Label1
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(74, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 14)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "(choose a song)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        'linkSongLoaded
        Me.linkSongLoaded.Cursor = System.Windows.Forms.Cursors.Hand
        Me.linkSongLoaded.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkSongLoaded.Location = New System.Drawing.Point(50, 68)
        Me.linkSongLoaded.Name = "linkSongLoaded"
        Me.linkSongLoaded.Size = New System.Drawing.Size(110, 13)
        Me.linkSongLoaded.TabIndex = 4
        Me.linkSongLoaded.TabStop = True
        Me.linkSongLoaded.Text = "1 song loaded"
        Me.linkSongLoaded.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.linkSongLoaded.Visible = False
        'linkMakeRingtone
        Me.linkMakeRingtone.Cursor = System.Windows.Forms.Cursors.Hand
        Me.linkMakeRingtone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkMakeRingtone.Image = CType(resources.GetObject("linkMakeRingtone.Image"), System.Drawing.Image)
        Me.linkMakeRingtone.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.linkMakeRingtone.Location = New System.Drawing.Point(18, 8)
        Me.linkMakeRingtone.Name = "linkMakeRingtone"
        Me.linkMakeRingtone.Size = New System.Drawing.Size(146, 37)
        Me.linkMakeRingtone.TabIndex = 3
        Me.linkMakeRingtone.TabStop = True
        Me.linkMakeRingtone.Text = "Click here to begin"
        Me.linkMakeRingtone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Panel2
        Me.Panel2.BackColor = System.Drawing.Color.Snow
        Me.Panel2.Controls.Add(Me.linkPicSaveAs)
        Me.Panel2.Controls.Add(Me.linkPicFix)
        Me.Panel2.Controls.Add(Me.linkPicEmail)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.link1PicOpen)
        Me.Panel2.Controls.Add(Me.linkMobilePic)
        Me.Panel2.Location = New System.Drawing.Point(12, 165)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(185, 100)
        Me.Panel2.TabIndex = 2
        'linkPicSaveAs
        Me.linkPicSaveAs.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkPicSaveAs.Image = CType(resources.GetObject("linkPicSaveAs.Image"), System.Drawing.Image)
        Me.linkPicSaveAs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.linkPicSaveAs.Location = New System.Drawing.Point(36, 100)
        Me.linkPicSaveAs.Name = "linkPicSaveAs"
        Me.linkPicSaveAs.Size = New System.Drawing.Size(82, 14)
        Me.linkPicSaveAs.TabIndex = 12
        Me.linkPicSaveAs.TabStop = True
        Me.linkPicSaveAs.Text = "Save As ..."
        Me.linkPicSaveAs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'linkPicFix
        Me.linkPicFix.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkPicFix.Image = CType(resources.GetObject("linkPicFix.Image"), System.Drawing.Image)
        Me.linkPicFix.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.linkPicFix.Location = New System.Drawing.Point(35, 115)
        Me.linkPicFix.Name = "linkPicFix"
        Me.linkPicFix.Size = New System.Drawing.Size(102, 25)
        Me.linkPicFix.TabIndex = 11
        Me.linkPicFix.TabStop = True
        Me.linkPicFix.Text = "Photo touch up"
        Me.linkPicFix.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'linkPicEmail
        Me.linkPicEmail.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkPicEmail.Image = CType(resources.GetObject("linkPicEmail.Image"), System.Drawing.Image)
        Me.linkPicEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.linkPicEmail.Location = New System.Drawing.Point(37, 138)
        Me.linkPicEmail.Name = "linkPicEmail"
        Me.linkPicEmail.Size = New System.Drawing.Size(130, 21)
        Me.linkPicEmail.TabIndex = 10
        Me.linkPicEmail.TabStop = True
        Me.linkPicEmail.Text = "New e-mail message"
        Me.linkPicEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label2
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(74, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 14)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "(select a picture)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        'link1PicOpen
        Me.link1PicOpen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.link1PicOpen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.link1PicOpen.Location = New System.Drawing.Point(50, 68)
        Me.link1PicOpen.Name = "link1PicOpen"
        Me.link1PicOpen.Size = New System.Drawing.Size(110, 13)
        Me.link1PicOpen.TabIndex = 8
        Me.link1PicOpen.TabStop = True
        Me.link1PicOpen.Text = "1 picture opened"
        Me.link1PicOpen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.link1PicOpen.Visible = False
        'linkMobilePic
        Me.linkMobilePic.Cursor = System.Windows.Forms.Cursors.Hand
        Me.linkMobilePic.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkMobilePic.Image = CType(resources.GetObject("linkMobilePic.Image"), System.Drawing.Image)
        Me.linkMobilePic.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.linkMobilePic.Location = New System.Drawing.Point(18, 8)
        Me.linkMobilePic.Name = "linkMobilePic"
        Me.linkMobilePic.Size = New System.Drawing.Size(146, 37)
        Me.linkMobilePic.TabIndex = 7
        Me.linkMobilePic.TabStop = True
        Me.linkMobilePic.Text = "Click here to begin"
        Me.linkMobilePic.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Panel3
        Me.Panel3.BackColor = System.Drawing.Color.Snow
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Link1VideoOpen)
        Me.Panel3.Controls.Add(Me.LinkLabel3)
        Me.Panel3.Controls.Add(Me.PanelB)
        Me.Panel3.Controls.Add(Me.PanelA)
        Me.Panel3.Location = New System.Drawing.Point(12, 299)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(185, 100)
        Me.Panel3.TabIndex = 3
        'Label7
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(74, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 14)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "(load a video)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        'Link1VideoOpen
        Me.Link1VideoOpen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Link1VideoOpen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Link1VideoOpen.Location = New System.Drawing.Point(50, 68)
        Me.Link1VideoOpen.Name = "Link1VideoOpen"
        Me.Link1VideoOpen.Size = New System.Drawing.Size(110, 13)
        Me.Link1VideoOpen.TabIndex = 11
        Me.Link1VideoOpen.TabStop = True
        Me.Link1VideoOpen.Text = "1 video loaded"
        Me.Link1VideoOpen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Link1VideoOpen.Visible = False
        'LinkLabel3
        Me.LinkLabel3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.Image = CType(resources.GetObject("LinkLabel3.Image"), System.Drawing.Image)
        Me.LinkLabel3.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.LinkLabel3.Location = New System.Drawing.Point(18, 8)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(146, 37)
        Me.LinkLabel3.TabIndex = 10
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Click here to begin"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'PanelB
        Me.PanelB.Controls.Add(Me.LinkLabel13)
        Me.PanelB.Controls.Add(Me.LinkLabel12)
        Me.PanelB.Location = New System.Drawing.Point(21, 95)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(146, 45)
        Me.PanelB.TabIndex = 18
        Me.PanelB.Visible = False
        'LinkLabel13
        Me.LinkLabel13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel13.Image = My.Resources.Resources.too2
        Me.LinkLabel13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel13.Location = New System.Drawing.Point(9, 24)
        Me.LinkLabel13.Name = "LinkLabel13"
        Me.LinkLabel13.Size = New System.Drawing.Size(101, 20)
        Me.LinkLabel13.TabIndex = 13
        Me.LinkLabel13.TabStop = True
        Me.LinkLabel13.Text = "Video settings"
        Me.LinkLabel13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'LinkLabel12
        Me.LinkLabel12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel12.Image = My.Resources.Resources.too2
        Me.LinkLabel12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel12.Location = New System.Drawing.Point(9, 3)
        Me.LinkLabel12.Name = "LinkLabel12"
        Me.LinkLabel12.Size = New System.Drawing.Size(102, 22)
        Me.LinkLabel12.TabIndex = 14
        Me.LinkLabel12.TabStop = True
        Me.LinkLabel12.Text = "Audio settings"
        Me.LinkLabel12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'PanelA
        Me.PanelA.Controls.Add(Me.LinkLabel11)
        Me.PanelA.Controls.Add(Me.linkSaveVideoFrame)
        Me.PanelA.Location = New System.Drawing.Point(21, 95)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(146, 45)
        Me.PanelA.TabIndex = 17
        Me.PanelA.Visible = False
        'LinkLabel11
        Me.LinkLabel11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel11.Image = My.Resources.Resources.envelope
        Me.LinkLabel11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel11.Location = New System.Drawing.Point(10, 23)
        Me.LinkLabel11.Name = "LinkLabel11"
        Me.LinkLabel11.Size = New System.Drawing.Size(115, 14)
        Me.LinkLabel11.TabIndex = 16
        Me.LinkLabel11.TabStop = True
        Me.LinkLabel11.Text = "Send video e-mail"
        Me.LinkLabel11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'linkSaveVideoFrame
        Me.linkSaveVideoFrame.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkSaveVideoFrame.Image = CType(resources.GetObject("linkSaveVideoFrame.Image"), System.Drawing.Image)
        Me.linkSaveVideoFrame.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.linkSaveVideoFrame.Location = New System.Drawing.Point(10, 4)
        Me.linkSaveVideoFrame.Name = "linkSaveVideoFrame"
        Me.linkSaveVideoFrame.Size = New System.Drawing.Size(115, 14)
        Me.linkSaveVideoFrame.TabIndex = 15
        Me.linkSaveVideoFrame.TabStop = True
        Me.linkSaveVideoFrame.Text = "Save frame as ..."
        Me.linkSaveVideoFrame.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'PanelCDTrack
        Me.PanelCDTrack.BackColor = System.Drawing.Color.Linen
        Me.PanelCDTrack.Controls.Add(Me.lblRipStatus)
        Me.PanelCDTrack.Controls.Add(Me.ImgDown)
        Me.PanelCDTrack.Controls.Add(Me.ImgStop)
        Me.PanelCDTrack.Controls.Add(Me.ImgPause)
        Me.PanelCDTrack.Controls.Add(Me.ImgPlay)
        Me.PanelCDTrack.Controls.Add(Me.TrackList)
        Me.PanelCDTrack.Controls.Add(Me.btnCDGo)
        Me.PanelCDTrack.Controls.Add(Me.CDList)
        Me.PanelCDTrack.Controls.Add(Me.LinkLabel6)
        Me.PanelCDTrack.Controls.Add(Me.LabelCDTitle)
        Me.PanelCDTrack.Location = New System.Drawing.Point(214, 25)
        Me.PanelCDTrack.Name = "PanelCDTrack"
        Me.PanelCDTrack.Size = New System.Drawing.Size(469, 383)
        Me.PanelCDTrack.TabIndex = 7
        Me.PanelCDTrack.Visible = False
        'lblRipStatus
        Me.lblRipStatus.AutoSize = True
        Me.lblRipStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRipStatus.Location = New System.Drawing.Point(178, 287)
        Me.lblRipStatus.Name = "lblRipStatus"
        Me.lblRipStatus.Size = New System.Drawing.Size(99, 13)
        Me.lblRipStatus.TabIndex = 27
        Me.lblRipStatus.Text = "Ripping: 20% done"
        Me.lblRipStatus.Visible = False
        'ImgDown
        Me.ImgDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImgDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgDown.Image = My.Resources.Resources.down_grey
        Me.ImgDown.Location = New System.Drawing.Point(95, 95)
        Me.ImgDown.Name = "ImgDown"
        Me.ImgDown.Size = New System.Drawing.Size(12, 14)
        Me.ImgDown.TabIndex = 26
        Me.ImgDown.TabStop = False
        'ImgStop
        Me.ImgStop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImgStop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgStop.Image = My.Resources.Resources.stop_grey
        Me.ImgStop.Location = New System.Drawing.Point(80, 95)
        Me.ImgStop.Name = "ImgStop"
        Me.ImgStop.Size = New System.Drawing.Size(12, 14)
        Me.ImgStop.TabIndex = 25
        Me.ImgStop.TabStop = False
        'ImgPause
        Me.ImgPause.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImgPause.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgPause.Image = My.Resources.Resources.pause_grey
        Me.ImgPause.Location = New System.Drawing.Point(65, 95)
        Me.ImgPause.Name = "ImgPause"
        Me.ImgPause.Size = New System.Drawing.Size(12, 14)
        Me.ImgPause.TabIndex = 24
        Me.ImgPause.TabStop = False
        'ImgPlay
        Me.ImgPlay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImgPlay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgPlay.Image = My.Resources.Resources.play_grey
        Me.ImgPlay.Location = New System.Drawing.Point(50, 95)
        Me.ImgPlay.Name = "ImgPlay"
        Me.ImgPlay.Size = New System.Drawing.Size(12, 14)
        Me.ImgPlay.TabIndex = 23
        Me.ImgPlay.TabStop = False
        'TrackList
        Me.TrackList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TrackList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.HdrTrackNo, Me.HdrTrack, Me.HdrTrackTime})
        Me.TrackList.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrackList.FullRowSelect = True
        Me.TrackList.GridLines = True
        Me.TrackList.Location = New System.Drawing.Point(47, 114)
        Me.TrackList.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.TrackList.MultiSelect = False
        Me.TrackList.Name = "TrackList"
        Me.TrackList.ShowItemToolTips = True
        Me.TrackList.Size = New System.Drawing.Size(346, 156)
        Me.TrackList.TabIndex = 22
        Me.TrackList.UseCompatibleStateImageBehavior = False
        Me.TrackList.View = System.Windows.Forms.View.Details
        'HdrTrackNo
        Me.HdrTrackNo.Text = "No."
        Me.HdrTrackNo.Width = 83
        'HdrTrack
        Me.HdrTrack.Text = "Track"
        Me.HdrTrack.Width = 84
        'HdrTrackTime
        Me.HdrTrackTime.Text = "Time"
        Me.HdrTrackTime.Width = 111
        'btnCDGo
        Me.btnCDGo.Location = New System.Drawing.Point(50, 282)
        Me.btnCDGo.Name = "btnCDGo"
        Me.btnCDGo.Size = New System.Drawing.Size(75, 23)
        Me.btnCDGo.TabIndex = 21
        Me.btnCDGo.Text = "Ok, go >>"
        Me.btnCDGo.UseVisualStyleBackColor = True
        'CDList
        Me.CDList.BackColor = System.Drawing.Color.Linen
        Me.CDList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CDList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CDList.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CDList.FormattingEnabled = True
        Me.CDList.Location = New System.Drawing.Point(203, 89)
        Me.CDList.Name = "CDList"
        Me.CDList.Size = New System.Drawing.Size(190, 21)
        Me.CDList.TabIndex = 16
        'LinkLabel6
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel6.Location = New System.Drawing.Point(44, 51)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(48, 13)
        Me.LinkLabel6.TabIndex = 14
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "<< back"
        'LabelCDTitle
        Me.LabelCDTitle.AutoSize = True
        Me.LabelCDTitle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCDTitle.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.LabelCDTitle.Location = New System.Drawing.Point(44, 32)
        Me.LabelCDTitle.Name = "LabelCDTitle"
        Me.LabelCDTitle.Size = New System.Drawing.Size(105, 16)
        Me.LabelCDTitle.TabIndex = 3
        Me.LabelCDTitle.Text = "Audio CD Track"
        'PanelEditAudio
        Me.PanelEditAudio.BackColor = System.Drawing.Color.White
        Me.PanelEditAudio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PanelEditAudio.Controls.Add(Me.AdvBtnPanel)
        Me.PanelEditAudio.Controls.Add(Me.MakePanel)
        Me.PanelEditAudio.Controls.Add(Me.Canvas1)
        Me.PanelEditAudio.Controls.Add(Me.AudioEditor21)
        Me.PanelEditAudio.Controls.Add(Me.lblBlockOpStatus)
        Me.PanelEditAudio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.PanelEditAudio.Location = New System.Drawing.Point(215, 25)
        Me.PanelEditAudio.Name = "PanelEditAudio"
        Me.PanelEditAudio.Size = New System.Drawing.Size(469, 383)
        Me.PanelEditAudio.TabIndex = 8
        Me.PanelEditAudio.Visible = False
        'AdvBtnPanel
        Me.AdvBtnPanel.Controls.Add(Me.ImgEditorRec)
        Me.AdvBtnPanel.Controls.Add(Me.ImgEditorCut)
        Me.AdvBtnPanel.Controls.Add(Me.ImgEditorCopy)
        Me.AdvBtnPanel.Controls.Add(Me.cmbViewType)
        Me.AdvBtnPanel.Controls.Add(Me.ImgEditorPaste)
        Me.AdvBtnPanel.Controls.Add(Me.ImgEditorStop)
        Me.AdvBtnPanel.Controls.Add(Me.ImgEditorTunes)
        Me.AdvBtnPanel.Controls.Add(Me.ImgEditorPlay)
        Me.AdvBtnPanel.Controls.Add(Me.ImgEditorUndo)
        Me.AdvBtnPanel.Controls.Add(Me.ImgEditorZoomIn)
        Me.AdvBtnPanel.Controls.Add(Me.ImgEditorZoomOut)
        Me.AdvBtnPanel.Location = New System.Drawing.Point(92, 41)
        Me.AdvBtnPanel.Name = "AdvBtnPanel"
        Me.AdvBtnPanel.Size = New System.Drawing.Size(301, 30)
        Me.AdvBtnPanel.TabIndex = 53
        'ImgEditorRec
        Me.ImgEditorRec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImgEditorRec.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgEditorRec.Image = My.Resources.Resources.btn_record0
        Me.ImgEditorRec.Location = New System.Drawing.Point(133, 4)
        Me.ImgEditorRec.Name = "ImgEditorRec"
        Me.ImgEditorRec.Size = New System.Drawing.Size(16, 17)
        Me.ImgEditorRec.TabIndex = 29
        Me.ImgEditorRec.TabStop = False
        Me.ImgEditorRec.Visible = False
        'ImgEditorCut
        Me.ImgEditorCut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImgEditorCut.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgEditorCut.Image = My.Resources.Resources.btn_cut0
        Me.ImgEditorCut.Location = New System.Drawing.Point(157, 4)
        Me.ImgEditorCut.Name = "ImgEditorCut"
        Me.ImgEditorCut.Size = New System.Drawing.Size(16, 17)
        Me.ImgEditorCut.TabIndex = 30
        Me.ImgEditorCut.TabStop = False
        Me.ImgEditorCut.Visible = False
        'ImgEditorCopy
        Me.ImgEditorCopy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImgEditorCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgEditorCopy.Image = My.Resources.Resources.btn_copy0
        Me.ImgEditorCopy.Location = New System.Drawing.Point(175, 4)
        Me.ImgEditorCopy.Name = "ImgEditorCopy"
        Me.ImgEditorCopy.Size = New System.Drawing.Size(16, 17)
        Me.ImgEditorCopy.TabIndex = 31
        Me.ImgEditorCopy.TabStop = False
        Me.ImgEditorCopy.Visible = False
        'cmbViewType
        Me.cmbViewType.BackColor = System.Drawing.Color.Khaki
        Me.cmbViewType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbViewType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbViewType.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbViewType.FormattingEnabled = True
        Me.cmbViewType.Items.AddRange(New Object() {"Simple View", "Advanced"})
        Me.cmbViewType.Location = New System.Drawing.Point(6, 2)
        Me.cmbViewType.Name = "cmbViewType"
        Me.cmbViewType.Size = New System.Drawing.Size(82, 20)
        Me.cmbViewType.TabIndex = 47
        Me.cmbViewType.TabStop = False
        'ImgEditorPaste
        Me.ImgEditorPaste.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImgEditorPaste.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgEditorPaste.Image = My.Resources.Resources.btn_paste0
        Me.ImgEditorPaste.Location = New System.Drawing.Point(193, 4)
        Me.ImgEditorPaste.Name = "ImgEditorPaste"
        Me.ImgEditorPaste.Size = New System.Drawing.Size(16, 17)
        Me.ImgEditorPaste.TabIndex = 32
        Me.ImgEditorPaste.TabStop = False
        Me.ImgEditorPaste.Visible = False
        'ImgEditorStop
        Me.ImgEditorStop.BackColor = System.Drawing.Color.White
        Me.ImgEditorStop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImgEditorStop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgEditorStop.Image = My.Resources.Resources.btn_stop0
        Me.ImgEditorStop.Location = New System.Drawing.Point(111, 4)
        Me.ImgEditorStop.Name = "ImgEditorStop"
        Me.ImgEditorStop.Size = New System.Drawing.Size(16, 17)
        Me.ImgEditorStop.TabIndex = 28
        Me.ImgEditorStop.TabStop = False
        'ImgEditorTunes
        Me.ImgEditorTunes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImgEditorTunes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgEditorTunes.Image = My.Resources.Resources.btn_tunes0
        Me.ImgEditorTunes.Location = New System.Drawing.Point(278, 5)
        Me.ImgEditorTunes.Name = "ImgEditorTunes"
        Me.ImgEditorTunes.Size = New System.Drawing.Size(16, 17)
        Me.ImgEditorTunes.TabIndex = 34
        Me.ImgEditorTunes.TabStop = False
        Me.ImgEditorTunes.Visible = False
        'ImgEditorPlay
        Me.ImgEditorPlay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImgEditorPlay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgEditorPlay.Image = My.Resources.Resources.btn_play0
        Me.ImgEditorPlay.Location = New System.Drawing.Point(93, 4)
        Me.ImgEditorPlay.Name = "ImgEditorPlay"
        Me.ImgEditorPlay.Size = New System.Drawing.Size(16, 17)
        Me.ImgEditorPlay.TabIndex = 27
        Me.ImgEditorPlay.TabStop = False
        'ImgEditorUndo
        Me.ImgEditorUndo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImgEditorUndo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgEditorUndo.Image = My.Resources.Resources.btn_undo0
        Me.ImgEditorUndo.Location = New System.Drawing.Point(212, 4)
        Me.ImgEditorUndo.Name = "ImgEditorUndo"
        Me.ImgEditorUndo.Size = New System.Drawing.Size(16, 17)
        Me.ImgEditorUndo.TabIndex = 37
        Me.ImgEditorUndo.TabStop = False
        Me.ImgEditorUndo.Visible = False
        'ImgEditorZoomIn
        Me.ImgEditorZoomIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImgEditorZoomIn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgEditorZoomIn.Image = My.Resources.Resources.btn_zoom_in0
        Me.ImgEditorZoomIn.Location = New System.Drawing.Point(237, 4)
        Me.ImgEditorZoomIn.Name = "ImgEditorZoomIn"
        Me.ImgEditorZoomIn.Size = New System.Drawing.Size(16, 17)
        Me.ImgEditorZoomIn.TabIndex = 35
        Me.ImgEditorZoomIn.TabStop = False
        Me.ImgEditorZoomIn.Visible = False
        'ImgEditorZoomOut
        Me.ImgEditorZoomOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ImgEditorZoomOut.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgEditorZoomOut.Image = My.Resources.Resources.btn_zoom_out0
        Me.ImgEditorZoomOut.Location = New System.Drawing.Point(254, 4)
        Me.ImgEditorZoomOut.Name = "ImgEditorZoomOut"
        Me.ImgEditorZoomOut.Size = New System.Drawing.Size(16, 17)
        Me.ImgEditorZoomOut.TabIndex = 36
        Me.ImgEditorZoomOut.TabStop = False
        Me.ImgEditorZoomOut.Visible = False
        'MakePanel
        Me.MakePanel.BackColor = System.Drawing.Color.Transparent
        Me.MakePanel.Controls.Add(Me.btnCancelRingtone)
        Me.MakePanel.Controls.Add(Me.Label30)
        Me.MakePanel.Controls.Add(Me.cmbRingtoneLength)
        Me.MakePanel.Controls.Add(Me.txtRingtoneName)
        Me.MakePanel.Controls.Add(Me.Label29)
        Me.MakePanel.Controls.Add(Me.chkAttach)
        Me.MakePanel.Controls.Add(Me.Label28)
        Me.MakePanel.Controls.Add(Me.cmbSendTo)
        Me.MakePanel.Controls.Add(Me.Label27)
        Me.MakePanel.Controls.Add(Me.cmbRingtoneType)
        Me.MakePanel.Controls.Add(Me.Button1)
        Me.MakePanel.Location = New System.Drawing.Point(32, 198)
        Me.MakePanel.Name = "MakePanel"
        Me.MakePanel.Size = New System.Drawing.Size(381, 134)
        Me.MakePanel.TabIndex = 52
        'btnCancelRingtone
        Me.btnCancelRingtone.BackColor = System.Drawing.Color.Transparent
        Me.btnCancelRingtone.CausesValidation = False
        Me.btnCancelRingtone.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelRingtone.Location = New System.Drawing.Point(180, 103)
        Me.btnCancelRingtone.Name = "btnCancelRingtone"
        Me.btnCancelRingtone.Size = New System.Drawing.Size(64, 23)
        Me.btnCancelRingtone.TabIndex = 61
        Me.btnCancelRingtone.Text = "Cancel"
        Me.btnCancelRingtone.UseVisualStyleBackColor = False
        Me.btnCancelRingtone.Visible = False
        'Label30
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(46, 25)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(46, 14)
        Me.Label30.TabIndex = 60
        Me.Label30.Text = "Length"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cmbRingtoneLength
        Me.cmbRingtoneLength.BackColor = System.Drawing.Color.Khaki
        Me.cmbRingtoneLength.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbRingtoneLength.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbRingtoneLength.FormattingEnabled = True
        Me.cmbRingtoneLength.Items.AddRange(New Object() {"5 seconds", "12 seconds", "15 seconds", "20 seconds", "30 seconds", "other"})
        Me.cmbRingtoneLength.Location = New System.Drawing.Point(100, 22)
        Me.cmbRingtoneLength.Name = "cmbRingtoneLength"
        Me.cmbRingtoneLength.Size = New System.Drawing.Size(87, 21)
        Me.cmbRingtoneLength.TabIndex = 59
        Me.cmbRingtoneLength.TabStop = False
        'txtRingtoneName
        Me.txtRingtoneName.BackColor = System.Drawing.Color.Khaki
        Me.txtRingtoneName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRingtoneName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtRingtoneName.Location = New System.Drawing.Point(101, 4)
        Me.txtRingtoneName.MinimumSize = New System.Drawing.Size(0, 18)
        Me.txtRingtoneName.Name = "txtRingtoneName"
        Me.txtRingtoneName.Size = New System.Drawing.Size(251, 14)
        Me.txtRingtoneName.TabIndex = 58
        Me.txtRingtoneName.TabStop = False
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(3, 6)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(90, 14)
        Me.Label29.TabIndex = 57
        Me.Label29.Text = "Ringtone name"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'chkAttach
        Me.chkAttach.AutoSize = True
        Me.chkAttach.BackColor = System.Drawing.Color.Transparent
        Me.chkAttach.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAttach.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkAttach.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAttach.Location = New System.Drawing.Point(15, 82)
        Me.chkAttach.Name = "chkAttach"
        Me.chkAttach.Size = New System.Drawing.Size(97, 18)
        Me.chkAttach.TabIndex = 56
        Me.chkAttach.Text = "Attach audio  "
        Me.chkAttach.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAttach.UseVisualStyleBackColor = False
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(42, 64)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(49, 14)
        Me.Label28.TabIndex = 55
        Me.Label28.Text = "Send to"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cmbSendTo
        Me.cmbSendTo.BackColor = System.Drawing.Color.Khaki
        Me.cmbSendTo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbSendTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbSendTo.FormattingEnabled = True
        Me.cmbSendTo.Location = New System.Drawing.Point(100, 61)
        Me.cmbSendTo.Name = "cmbSendTo"
        Me.cmbSendTo.Size = New System.Drawing.Size(254, 21)
        Me.cmbSendTo.TabIndex = 54
        Me.cmbSendTo.TabStop = False
        'Label27
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(9, 44)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(83, 14)
        Me.Label27.TabIndex = 53
        Me.Label27.Text = "Ringtone type"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cmbRingtoneType
        Me.cmbRingtoneType.BackColor = System.Drawing.Color.Khaki
        Me.cmbRingtoneType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRingtoneType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbRingtoneType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbRingtoneType.FormattingEnabled = True
        Me.cmbRingtoneType.Items.AddRange(New Object() {"MP3", "AAC", "WAV", "QCP", "AMR", "MMF"})
        Me.cmbRingtoneType.Location = New System.Drawing.Point(100, 42)
        Me.cmbRingtoneType.Name = "cmbRingtoneType"
        Me.cmbRingtoneType.Size = New System.Drawing.Size(87, 21)
        Me.cmbRingtoneType.TabIndex = 52
        Me.cmbRingtoneType.TabStop = False
        'Button1
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.CausesValidation = False
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(249, 103)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(111, 23)
        Me.Button1.TabIndex = 51
        Me.Button1.Text = "Create ringtone"
        Me.Button1.UseVisualStyleBackColor = False
        'Canvas1
        Me.Canvas1.AccessibleRole = System.Windows.Forms.AccessibleRole.Graphic
        Me.Canvas1.Cursor = System.Windows.Forms.Cursors.NoMoveHoriz
        Me.Canvas1.Location = New System.Drawing.Point(0, 77)
        Me.Canvas1.Name = "Canvas1"
        Me.Canvas1.Size = New System.Drawing.Size(430, 72)
        Me.Canvas1.TabIndex = 51
        Me.Canvas1.TabStop = False
        Me.Canvas1.Visible = False
        'AudioEditor21
        Me.AudioEditor21.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AudioEditor21.Enabled = True
        Me.AudioEditor21.Location = New System.Drawing.Point(17, 100)
        Me.AudioEditor21.Name = "AudioEditor21"
        Me.AudioEditor21.OcxState = CType(resources.GetObject("AudioEditor21.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AudioEditor21.Size = New System.Drawing.Size(443, 75)
        Me.AudioEditor21.TabIndex = 15
        'lblBlockOpStatus
        Me.lblBlockOpStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblBlockOpStatus.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBlockOpStatus.Location = New System.Drawing.Point(-1, 152)
        Me.lblBlockOpStatus.Name = "lblBlockOpStatus"
        Me.lblBlockOpStatus.Size = New System.Drawing.Size(434, 18)
        Me.lblBlockOpStatus.TabIndex = 48
        Me.lblBlockOpStatus.Text = "preparing display 100%"
        Me.lblBlockOpStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBlockOpStatus.Visible = False
        'Process1
        Me.Process1.StartInfo.Domain = ""
        Me.Process1.StartInfo.LoadUserProfile = False
        Me.Process1.StartInfo.Password = Nothing
        Me.Process1.StartInfo.StandardErrorEncoding = Nothing
        Me.Process1.StartInfo.StandardOutputEncoding = Nothing
        Me.Process1.StartInfo.UserName = ""
        Me.Process1.SynchronizingObject = Me
        'TimerCDSPin
        Me.TimerCDSPin.Interval = 20000
        'AsyncProcess
        Me.AsyncProcess.EnableRaisingEvents = True
        Me.AsyncProcess.StartInfo.CreateNoWindow = True
        Me.AsyncProcess.StartInfo.Domain = ""
        Me.AsyncProcess.StartInfo.LoadUserProfile = False
        Me.AsyncProcess.StartInfo.Password = Nothing
        Me.AsyncProcess.StartInfo.RedirectStandardError = True
        Me.AsyncProcess.StartInfo.RedirectStandardInput = True
        Me.AsyncProcess.StartInfo.RedirectStandardOutput = True
        Me.AsyncProcess.StartInfo.StandardErrorEncoding = Nothing
        Me.AsyncProcess.StartInfo.StandardOutputEncoding = Nothing
        Me.AsyncProcess.StartInfo.UserName = ""
        Me.AsyncProcess.StartInfo.UseShellExecute = False
        Me.AsyncProcess.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Hidden
        Me.AsyncProcess.SynchronizingObject = Me
        'ImageList1
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "play_0.gif")
        Me.ImageList1.Images.SetKeyName(1, "play_grey.gif")
        Me.ImageList1.Images.SetKeyName(2, "pause_0.gif")
        Me.ImageList1.Images.SetKeyName(3, "pause_grey.gif")
        Me.ImageList1.Images.SetKeyName(4, "stop_0.gif")
        Me.ImageList1.Images.SetKeyName(5, "stop_grey.gif")
        Me.ImageList1.Images.SetKeyName(6, "rec_0.gif")
        Me.ImageList1.Images.SetKeyName(7, "rec_grey.gif")
        Me.ImageList1.Images.SetKeyName(8, "down_0.gif")
        Me.ImageList1.Images.SetKeyName(9, "down_grey.gif")
        Me.ImageList1.Images.SetKeyName(10, "btn_slider0.gif")
        Me.ImageList1.Images.SetKeyName(11, "btn_waveform0.gif")
        'PanelRecord
        Me.PanelRecord.BackColor = System.Drawing.Color.SeaShell
        Me.PanelRecord.Controls.Add(Me.Label26)
        Me.PanelRecord.Controls.Add(Me.Label23)
        Me.PanelRecord.Controls.Add(Me.btnGoRec)
        Me.PanelRecord.Controls.Add(Me.btnRecPlay)
        Me.PanelRecord.Controls.Add(Me.btnRec)
        Me.PanelRecord.Controls.Add(Me.LinkLabel8)
        Me.PanelRecord.Controls.Add(Me.Label25)
        Me.PanelRecord.Location = New System.Drawing.Point(215, 25)
        Me.PanelRecord.Name = "PanelRecord"
        Me.PanelRecord.Size = New System.Drawing.Size(469, 383)
        Me.PanelRecord.TabIndex = 10
        Me.PanelRecord.Visible = False
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(160, 179)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(200, 28)
        Me.Label26.TabIndex = 24
        Me.Label26.Text = "Preview recording. You may record" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "as many times as needed."
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(160, 114)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(200, 28)
        Me.Label23.TabIndex = 23
        Me.Label23.Text = "Press Record when ready to begin," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and press again to stop re" & _
            "cording. "
        'btnGoRec
        Me.btnGoRec.Location = New System.Drawing.Point(301, 268)
        Me.btnGoRec.Name = "btnGoRec"
        Me.btnGoRec.Size = New System.Drawing.Size(75, 23)
        Me.btnGoRec.TabIndex = 22
        Me.btnGoRec.Text = "Ok, go>>"
        Me.btnGoRec.UseVisualStyleBackColor = True
        'btnRecPlay
        Me.btnRecPlay.Image = My.Resources.Resources.play_grey1
        Me.btnRecPlay.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnRecPlay.Location = New System.Drawing.Point(67, 171)
        Me.btnRecPlay.Name = "btnRecPlay"
        Me.btnRecPlay.Size = New System.Drawing.Size(69, 50)
        Me.btnRecPlay.TabIndex = 16
        Me.btnRecPlay.Text = "Preview"
        Me.btnRecPlay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRecPlay.UseVisualStyleBackColor = True
        'btnRec
        Me.btnRec.Image = My.Resources.Resources.rec_grey
        Me.btnRec.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnRec.Location = New System.Drawing.Point(67, 105)
        Me.btnRec.Name = "btnRec"
        Me.btnRec.Size = New System.Drawing.Size(69, 50)
        Me.btnRec.TabIndex = 15
        Me.btnRec.Text = "Record"
        Me.btnRec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRec.UseVisualStyleBackColor = True
        'LinkLabel8
        Me.LinkLabel8.AutoSize = True
        Me.LinkLabel8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel8.Location = New System.Drawing.Point(44, 51)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Size = New System.Drawing.Size(48, 13)
        Me.LinkLabel8.TabIndex = 14
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = "<< back"
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label25.Location = New System.Drawing.Point(44, 32)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(125, 16)
        Me.Label25.TabIndex = 3
        Me.Label25.Text = "Record a ringtone"
        'Solbezo1
        Me.Solbezo1.Enabled = True
        Me.Solbezo1.Location = New System.Drawing.Point(427, 422)
        Me.Solbezo1.Name = "Solbezo1"
        Me.Solbezo1.OcxState = CType(resources.GetObject("Solbezo1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Solbezo1.Size = New System.Drawing.Size(139, 18)
        Me.Solbezo1.TabIndex = 11
        'PhotoPanel
        Me.PhotoPanel.AllowDrop = True
        Me.PhotoPanel.BackColor = System.Drawing.Color.DarkKhaki
        Me.PhotoPanel.Controls.Add(Me.Progress1)
        Me.PhotoPanel.Controls.Add(Me.chkScaleToFit)
        Me.PhotoPanel.Controls.Add(Me.btnPostToLocker)
        Me.PhotoPanel.Controls.Add(Me.Label20)
        Me.PhotoPanel.Controls.Add(Me.cmbPhotoNum)
        Me.PhotoPanel.Controls.Add(Me.btnPhotoSend)
        Me.PhotoPanel.Controls.Add(Me.SplitPhotoPanel)
        Me.PhotoPanel.Location = New System.Drawing.Point(215, 25)
        Me.PhotoPanel.Name = "PhotoPanel"
        Me.PhotoPanel.Size = New System.Drawing.Size(469, 383)
        Me.PhotoPanel.TabIndex = 12
        Me.PhotoPanel.Visible = False
        'Progress1
        Me.Progress1.BackColor = System.Drawing.Color.Khaki
        Me.Progress1.ForeColor = System.Drawing.Color.SlateBlue
        Me.Progress1.Location = New System.Drawing.Point(19, 302)
        Me.Progress1.Name = "Progress1"
        Me.Progress1.Size = New System.Drawing.Size(422, 10)
        Me.Progress1.TabIndex = 61
        Me.Progress1.Visible = False
        'chkScaleToFit
        Me.chkScaleToFit.AutoSize = True
        Me.chkScaleToFit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkScaleToFit.Location = New System.Drawing.Point(20, 316)
        Me.chkScaleToFit.Name = "chkScaleToFit"
        Me.chkScaleToFit.Size = New System.Drawing.Size(90, 17)
        Me.chkScaleToFit.TabIndex = 60
        Me.chkScaleToFit.Text = "Fit to window"
        Me.chkScaleToFit.UseVisualStyleBackColor = True
        'btnPostToLocker
        Me.btnPostToLocker.BackColor = System.Drawing.Color.Transparent
        Me.btnPostToLocker.CausesValidation = False
        Me.btnPostToLocker.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPostToLocker.Location = New System.Drawing.Point(335, 338)
        Me.btnPostToLocker.Name = "btnPostToLocker"
        Me.btnPostToLocker.Size = New System.Drawing.Size(94, 23)
        Me.btnPostToLocker.TabIndex = 59
        Me.btnPostToLocker.Text = "Upload to locker"
        Me.btnPostToLocker.UseVisualStyleBackColor = False
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(28, 260)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(0, 14)
        Me.Label20.TabIndex = 58
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cmbPhotoNum
        Me.cmbPhotoNum.BackColor = System.Drawing.Color.Khaki
        Me.cmbPhotoNum.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbPhotoNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbPhotoNum.FormattingEnabled = True
        Me.cmbPhotoNum.Location = New System.Drawing.Point(20, 339)
        Me.cmbPhotoNum.Name = "cmbPhotoNum"
        Me.cmbPhotoNum.Size = New System.Drawing.Size(214, 21)
        Me.cmbPhotoNum.TabIndex = 57
        Me.cmbPhotoNum.TabStop = False
        Me.cmbPhotoNum.Text = "[phone number or mobile email address]"
        'btnPhotoSend
        Me.btnPhotoSend.BackColor = System.Drawing.Color.Transparent
        Me.btnPhotoSend.CausesValidation = False
        Me.btnPhotoSend.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPhotoSend.Location = New System.Drawing.Point(242, 338)
        Me.btnPhotoSend.Name = "btnPhotoSend"
        Me.btnPhotoSend.Size = New System.Drawing.Size(90, 23)
        Me.btnPhotoSend.TabIndex = 56
        Me.btnPhotoSend.Text = "Send to phone"
        Me.btnPhotoSend.UseVisualStyleBackColor = False
        'SplitPhotoPanel
        Me.SplitPhotoPanel.AllowDrop = True
        Me.SplitPhotoPanel.BackColor = System.Drawing.Color.Wheat
        Me.SplitPhotoPanel.Location = New System.Drawing.Point(19, 15)
        Me.SplitPhotoPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitPhotoPanel.Name = "SplitPhotoPanel"
        Me.SplitPhotoPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        'SplitPhotoPanel.Panel1
        Me.SplitPhotoPanel.Panel1.AllowDrop = True
        Me.SplitPhotoPanel.Panel1.AutoScroll = True
        Me.SplitPhotoPanel.Panel1.BackColor = System.Drawing.Color.White
        'SplitPhotoPanel.Panel2
        Me.SplitPhotoPanel.Panel2.AllowDrop = True
        Me.SplitPhotoPanel.Panel2.AutoScroll = True
        Me.SplitPhotoPanel.Panel2.Controls.Add(Me.Pic)
        Me.SplitPhotoPanel.Size = New System.Drawing.Size(424, 284)
        Me.SplitPhotoPanel.SplitterDistance = 94
        Me.SplitPhotoPanel.TabIndex = 1
        'Pic
        Me.Pic.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Pic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic.Location = New System.Drawing.Point(1, 0)
        Me.Pic.Name = "Pic"
        Me.Pic.Size = New System.Drawing.Size(214, 128)
        Me.Pic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Pic.TabIndex = 0
        Me.Pic.TabStop = False
        'Panel8
        Me.Panel8.BackColor = System.Drawing.Color.Azure
        Me.Panel8.Controls.Add(Me.LinkLabel2)
        Me.Panel8.Location = New System.Drawing.Point(232, 445)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(185, 108)
        Me.Panel8.TabIndex = 16
        Me.Panel8.Visible = False
        'LinkLabel2
        Me.LinkLabel2.Font = New System.Drawing.Font("Trebuchet MS", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.Image = CType(resources.GetObject("LinkLabel2.Image"), System.Drawing.Image)
        Me.LinkLabel2.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.LinkLabel2.Location = New System.Drawing.Point(19, 9)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(148, 37)
        Me.LinkLabel2.TabIndex = 10
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Manage my blog"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Panel10
        Me.Panel10.AutoScroll = True
        Me.Panel10.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel10.Controls.Add(Me.Panel2)
        Me.Panel10.Controls.Add(Me.Panel3)
        Me.Panel10.Controls.Add(Me.Panel4)
        Me.Panel10.Controls.Add(Me.Panel1)
        Me.Panel10.Controls.Add(Me.Panel5)
        Me.Panel10.Controls.Add(Me.Panel6)
        Me.Panel10.Location = New System.Drawing.Point(0, 25)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(215, 415)
        Me.Panel10.TabIndex = 18
        'Panel4
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.Location = New System.Drawing.Point(12, 11)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(185, 23)
        Me.Panel4.TabIndex = 13
        'Panel5
        Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Me.Panel5.Location = New System.Drawing.Point(12, 143)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(185, 23)
        Me.Panel5.TabIndex = 14
        'Panel6
        Me.Panel6.BackgroundImage = CType(resources.GetObject("Panel6.BackgroundImage"), System.Drawing.Image)
        Me.Panel6.Location = New System.Drawing.Point(12, 277)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(185, 23)
        Me.Panel6.TabIndex = 15
        'PanelVideo
        Me.PanelVideo.BackColor = System.Drawing.Color.SeaShell
        Me.PanelVideo.BackgroundImage = CType(resources.GetObject("PanelVideo.BackgroundImage"), System.Drawing.Image)
        Me.PanelVideo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PanelVideo.Controls.Add(Me.Label3)
        Me.PanelVideo.Controls.Add(Me.Label4)
        Me.PanelVideo.Controls.Add(Me.buttonVideoWebCam)
        Me.PanelVideo.Controls.Add(Me.buttonOpenVideo)
        Me.PanelVideo.Controls.Add(Me.LinkLabel7)
        Me.PanelVideo.Controls.Add(Me.Label6)
        Me.PanelVideo.Location = New System.Drawing.Point(215, 25)
        Me.PanelVideo.Name = "PanelVideo"
        Me.PanelVideo.Size = New System.Drawing.Size(469, 383)
        Me.PanelVideo.TabIndex = 19
        Me.PanelVideo.Visible = False
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(160, 179)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(165, 39)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Start your webcam." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Capure your own video to a file, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Send vide" & _
            "o e-mail, and more..."
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(160, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(153, 39)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Choose this option if the video" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "is a file on your computer. " & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(.avi, .wmv, .mpg, or .mov)"
        'buttonVideoWebCam
        Me.buttonVideoWebCam.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonVideoWebCam.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.buttonVideoWebCam.Location = New System.Drawing.Point(67, 171)
        Me.buttonVideoWebCam.Name = "buttonVideoWebCam"
        Me.buttonVideoWebCam.Size = New System.Drawing.Size(80, 50)
        Me.buttonVideoWebCam.TabIndex = 16
        Me.buttonVideoWebCam.Text = "Webcam"
        Me.buttonVideoWebCam.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonVideoWebCam.UseVisualStyleBackColor = True
        'buttonOpenVideo
        Me.buttonOpenVideo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonOpenVideo.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.buttonOpenVideo.Location = New System.Drawing.Point(67, 105)
        Me.buttonOpenVideo.Name = "buttonOpenVideo"
        Me.buttonOpenVideo.Size = New System.Drawing.Size(81, 50)
        Me.buttonOpenVideo.TabIndex = 15
        Me.buttonOpenVideo.Text = "Open Video from file"
        Me.buttonOpenVideo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonOpenVideo.UseVisualStyleBackColor = True
        'LinkLabel7
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel7.Location = New System.Drawing.Point(44, 51)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(48, 13)
        Me.LinkLabel7.TabIndex = 14
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "<< back"
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label6.Location = New System.Drawing.Point(44, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(134, 16)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Chose video source"
        'PanelVideoPreview
        Me.PanelVideoPreview.BackColor = System.Drawing.Color.BurlyWood
        Me.PanelVideoPreview.Controls.Add(Me.TimelinePanel)
        Me.PanelVideoPreview.Controls.Add(Me.VideoProgressBar)
        Me.PanelVideoPreview.Controls.Add(Me.Panel12)
        Me.PanelVideoPreview.Controls.Add(Me.RadioOriginal)
        Me.PanelVideoPreview.Controls.Add(Me.RadioFit)
        Me.PanelVideoPreview.Controls.Add(Me.Panel11)
        Me.PanelVideoPreview.Controls.Add(Me.LinkLabel9)
        Me.PanelVideoPreview.Controls.Add(Me.Label9)
        Me.PanelVideoPreview.Location = New System.Drawing.Point(215, 25)
        Me.PanelVideoPreview.Name = "PanelVideoPreview"
        Me.PanelVideoPreview.Size = New System.Drawing.Size(469, 383)
        Me.PanelVideoPreview.TabIndex = 20
        Me.PanelVideoPreview.Visible = False
        'TimelinePanel
        Me.TimelinePanel.BackColor = System.Drawing.Color.BurlyWood
        Me.TimelinePanel.Controls.Add(Me.VcrBtnPanel)
        Me.TimelinePanel.Controls.Add(Me.lblClipEnd)
        Me.TimelinePanel.Controls.Add(Me.lblClipStart)
        Me.TimelinePanel.Location = New System.Drawing.Point(0, 240)
        Me.TimelinePanel.Name = "TimelinePanel"
        Me.TimelinePanel.Size = New System.Drawing.Size(463, 93)
        Me.TimelinePanel.TabIndex = 63
        'VcrBtnPanel
        Me.VcrBtnPanel.Controls.Add(Me.btnPlaySegment)
        Me.VcrBtnPanel.Controls.Add(Me.btnVideoRewind)
        Me.VcrBtnPanel.Controls.Add(Me.btnVideoPause)
        Me.VcrBtnPanel.Controls.Add(Me.btnVideoFwd)
        Me.VcrBtnPanel.Controls.Add(Me.btnFastFwd)
        Me.VcrBtnPanel.Controls.Add(Me.btnVideoStop)
        Me.VcrBtnPanel.Controls.Add(Me.btnFastRwn)
        Me.VcrBtnPanel.Controls.Add(Me.btnVideoPlay)
        Me.VcrBtnPanel.Location = New System.Drawing.Point(120, 7)
        Me.VcrBtnPanel.Name = "VcrBtnPanel"
        Me.VcrBtnPanel.Size = New System.Drawing.Size(169, 25)
        Me.VcrBtnPanel.TabIndex = 26
        'btnPlaySegment
        Me.btnPlaySegment.BackColor = System.Drawing.Color.BurlyWood
        Me.btnPlaySegment.BackgroundImage = My.Resources.Resources.vcr_playsegment2_tan
        Me.btnPlaySegment.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPlaySegment.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPlaySegment.FlatAppearance.BorderSize = 0
        Me.btnPlaySegment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlaySegment.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlaySegment.Location = New System.Drawing.Point(2, 2)
        Me.btnPlaySegment.Name = "btnPlaySegment"
        Me.btnPlaySegment.Size = New System.Drawing.Size(20, 20)
        Me.btnPlaySegment.TabIndex = 23
        Me.btnPlaySegment.UseVisualStyleBackColor = False
        'btnVideoRewind
        Me.btnVideoRewind.BackColor = System.Drawing.Color.BurlyWood
        Me.btnVideoRewind.BackgroundImage = My.Resources.Resources.vcr_frameleft_tan
        Me.btnVideoRewind.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnVideoRewind.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVideoRewind.FlatAppearance.BorderSize = 0
        Me.btnVideoRewind.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVideoRewind.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVideoRewind.Location = New System.Drawing.Point(82, 2)
        Me.btnVideoRewind.Name = "btnVideoRewind"
        Me.btnVideoRewind.Size = New System.Drawing.Size(20, 20)
        Me.btnVideoRewind.TabIndex = 20
        Me.btnVideoRewind.UseVisualStyleBackColor = False
        'btnVideoPause
        Me.btnVideoPause.BackColor = System.Drawing.Color.BurlyWood
        Me.btnVideoPause.BackgroundImage = My.Resources.Resources.vcr_pause_tan
        Me.btnVideoPause.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnVideoPause.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVideoPause.FlatAppearance.BorderSize = 0
        Me.btnVideoPause.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVideoPause.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVideoPause.Location = New System.Drawing.Point(42, 2)
        Me.btnVideoPause.Name = "btnVideoPause"
        Me.btnVideoPause.Size = New System.Drawing.Size(20, 20)
        Me.btnVideoPause.TabIndex = 17
        Me.btnVideoPause.UseVisualStyleBackColor = False
        'btnVideoFwd
        Me.btnVideoFwd.BackColor = System.Drawing.Color.BurlyWood
        Me.btnVideoFwd.BackgroundImage = My.Resources.Resources.vcr_frameright_tan
        Me.btnVideoFwd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnVideoFwd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVideoFwd.FlatAppearance.BorderSize = 0
        Me.btnVideoFwd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVideoFwd.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVideoFwd.Location = New System.Drawing.Point(102, 2)
        Me.btnVideoFwd.Name = "btnVideoFwd"
        Me.btnVideoFwd.Size = New System.Drawing.Size(20, 20)
        Me.btnVideoFwd.TabIndex = 19
        Me.btnVideoFwd.UseVisualStyleBackColor = False
        'btnFastFwd
        Me.btnFastFwd.BackColor = System.Drawing.Color.BurlyWood
        Me.btnFastFwd.BackgroundImage = My.Resources.Resources.vcr_ffwd_tan
        Me.btnFastFwd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFastFwd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFastFwd.FlatAppearance.BorderSize = 0
        Me.btnFastFwd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFastFwd.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFastFwd.Location = New System.Drawing.Point(142, 2)
        Me.btnFastFwd.Name = "btnFastFwd"
        Me.btnFastFwd.Size = New System.Drawing.Size(20, 20)
        Me.btnFastFwd.TabIndex = 21
        Me.btnFastFwd.UseVisualStyleBackColor = False
        'btnVideoStop
        Me.btnVideoStop.BackColor = System.Drawing.Color.BurlyWood
        Me.btnVideoStop.BackgroundImage = My.Resources.Resources.vcr_stop_tan
        Me.btnVideoStop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnVideoStop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVideoStop.FlatAppearance.BorderSize = 0
        Me.btnVideoStop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVideoStop.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVideoStop.Location = New System.Drawing.Point(62, 2)
        Me.btnVideoStop.Name = "btnVideoStop"
        Me.btnVideoStop.Size = New System.Drawing.Size(20, 20)
        Me.btnVideoStop.TabIndex = 18
        Me.btnVideoStop.UseVisualStyleBackColor = False
        'btnFastRwn
        Me.btnFastRwn.BackColor = System.Drawing.Color.BurlyWood
        Me.btnFastRwn.BackgroundImage = My.Resources.Resources.vcr_frev_tan
        Me.btnFastRwn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFastRwn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFastRwn.FlatAppearance.BorderSize = 0
        Me.btnFastRwn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFastRwn.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFastRwn.Location = New System.Drawing.Point(122, 2)
        Me.btnFastRwn.Name = "btnFastRwn"
        Me.btnFastRwn.Size = New System.Drawing.Size(20, 20)
        Me.btnFastRwn.TabIndex = 22
        Me.btnFastRwn.UseVisualStyleBackColor = False
        'btnVideoPlay
        Me.btnVideoPlay.BackColor = System.Drawing.Color.BurlyWood
        Me.btnVideoPlay.BackgroundImage = My.Resources.Resources.vcr_play_tan
        Me.btnVideoPlay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnVideoPlay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVideoPlay.FlatAppearance.BorderSize = 0
        Me.btnVideoPlay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVideoPlay.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVideoPlay.Location = New System.Drawing.Point(22, 2)
        Me.btnVideoPlay.Name = "btnVideoPlay"
        Me.btnVideoPlay.Size = New System.Drawing.Size(20, 20)
        Me.btnVideoPlay.TabIndex = 16
        Me.btnVideoPlay.UseVisualStyleBackColor = False
        'lblClipEnd
        Me.lblClipEnd.BackColor = System.Drawing.Color.Tan
        Me.lblClipEnd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblClipEnd.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClipEnd.Image = My.Resources.Resources.downmarker_tan
        Me.lblClipEnd.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblClipEnd.Location = New System.Drawing.Point(55, 35)
        Me.lblClipEnd.Margin = New System.Windows.Forms.Padding(0)
        Me.lblClipEnd.Name = "lblClipEnd"
        Me.lblClipEnd.Size = New System.Drawing.Size(25, 22)
        Me.lblClipEnd.TabIndex = 25
        Me.lblClipEnd.Text = "end"
        Me.lblClipEnd.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblClipEnd.Visible = False
        'lblClipStart
        Me.lblClipStart.BackColor = System.Drawing.Color.Tan
        Me.lblClipStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblClipStart.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClipStart.Image = My.Resources.Resources.downmarker_tan
        Me.lblClipStart.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblClipStart.Location = New System.Drawing.Point(25, 35)
        Me.lblClipStart.Name = "lblClipStart"
        Me.lblClipStart.Size = New System.Drawing.Size(29, 22)
        Me.lblClipStart.TabIndex = 24
        Me.lblClipStart.Text = "start"
        Me.lblClipStart.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblClipStart.Visible = False
        'VideoProgressBar
        Me.VideoProgressBar.Location = New System.Drawing.Point(0, 239)
        Me.VideoProgressBar.Name = "VideoProgressBar"
        Me.VideoProgressBar.Size = New System.Drawing.Size(468, 10)
        Me.VideoProgressBar.TabIndex = 62
        Me.VideoProgressBar.Visible = False
        'Panel12
        Me.Panel12.BackColor = System.Drawing.Color.Black
        Me.Panel12.Controls.Add(Me.VideoPlayer1)
        Me.Panel12.Location = New System.Drawing.Point(0, 77)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(467, 160)
        Me.Panel12.TabIndex = 61
        'VideoPlayer1
        Me.VideoPlayer1.Enabled = True
        Me.VideoPlayer1.Location = New System.Drawing.Point(0, 1)
        Me.VideoPlayer1.Name = "VideoPlayer1"
        Me.VideoPlayer1.OcxState = CType(resources.GetObject("VideoPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.VideoPlayer1.Size = New System.Drawing.Size(415, 129)
        Me.VideoPlayer1.TabIndex = 0
        'RadioOriginal
        Me.RadioOriginal.AutoSize = True
        Me.RadioOriginal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioOriginal.Location = New System.Drawing.Point(369, 47)
        Me.RadioOriginal.Name = "RadioOriginal"
        Me.RadioOriginal.Size = New System.Drawing.Size(82, 17)
        Me.RadioOriginal.TabIndex = 60
        Me.RadioOriginal.Text = "Original size"
        Me.RadioOriginal.UseVisualStyleBackColor = True
        'RadioFit
        Me.RadioFit.AutoSize = True
        Me.RadioFit.Checked = True
        Me.RadioFit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioFit.Location = New System.Drawing.Point(369, 32)
        Me.RadioFit.Name = "RadioFit"
        Me.RadioFit.Size = New System.Drawing.Size(89, 17)
        Me.RadioFit.TabIndex = 59
        Me.RadioFit.TabStop = True
        Me.RadioFit.Text = "Fit to window"
        Me.RadioFit.UseVisualStyleBackColor = True
        'Panel11
        Me.Panel11.Controls.Add(Me.btnVideoCancel)
        Me.Panel11.Controls.Add(Me.cmbVideoNum)
        Me.Panel11.Controls.Add(Me.Button2)
        Me.Panel11.Location = New System.Drawing.Point(35, 346)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(406, 32)
        Me.Panel11.TabIndex = 58
        'btnVideoCancel
        Me.btnVideoCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnVideoCancel.CausesValidation = False
        Me.btnVideoCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVideoCancel.Location = New System.Drawing.Point(302, 4)
        Me.btnVideoCancel.Name = "btnVideoCancel"
        Me.btnVideoCancel.Size = New System.Drawing.Size(59, 22)
        Me.btnVideoCancel.TabIndex = 63
        Me.btnVideoCancel.Text = "Cancel"
        Me.btnVideoCancel.UseVisualStyleBackColor = False
        Me.btnVideoCancel.Visible = False
        'cmbVideoNum
        Me.cmbVideoNum.BackColor = System.Drawing.Color.Khaki
        Me.cmbVideoNum.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbVideoNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmbVideoNum.FormattingEnabled = True
        Me.cmbVideoNum.Location = New System.Drawing.Point(4, 4)
        Me.cmbVideoNum.Name = "cmbVideoNum"
        Me.cmbVideoNum.Size = New System.Drawing.Size(201, 21)
        Me.cmbVideoNum.TabIndex = 63
        Me.cmbVideoNum.TabStop = False
        Me.cmbVideoNum.Text = "[replace with phone number or mobile email address]"
        'Button2
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.CausesValidation = False
        Me.Button2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(209, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 22)
        Me.Button2.TabIndex = 57
        Me.Button2.Text = "Send to phone"
        Me.Button2.UseVisualStyleBackColor = False
        'LinkLabel9
        Me.LinkLabel9.AutoSize = True
        Me.LinkLabel9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel9.Location = New System.Drawing.Point(44, 51)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Size = New System.Drawing.Size(48, 13)
        Me.LinkLabel9.TabIndex = 14
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Text = "<< back"
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label9.Location = New System.Drawing.Point(44, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 16)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Video preview"
        'ImageList2
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "downmarker.bmp")
        'WebcamPanel
        Me.WebcamPanel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.WebcamPanel.Controls.Add(Me.lblCaptureStatus)
        Me.WebcamPanel.Controls.Add(Me.Panel14)
        Me.WebcamPanel.Controls.Add(Me.chkWebcamOn)
        Me.WebcamPanel.Controls.Add(Me.Panel15)
        Me.WebcamPanel.Controls.Add(Me.Panel16)
        Me.WebcamPanel.Controls.Add(Me.LinkLabel10)
        Me.WebcamPanel.Controls.Add(Me.Label17)
        Me.WebcamPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebcamPanel.Location = New System.Drawing.Point(215, 25)
        Me.WebcamPanel.Name = "WebcamPanel"
        Me.WebcamPanel.Size = New System.Drawing.Size(469, 383)
        Me.WebcamPanel.TabIndex = 21
        Me.WebcamPanel.Visible = False
        'lblCaptureStatus
        Me.lblCaptureStatus.AutoSize = True
        Me.lblCaptureStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaptureStatus.ForeColor = System.Drawing.Color.Brown
        Me.lblCaptureStatus.Location = New System.Drawing.Point(6, 244)
        Me.lblCaptureStatus.Name = "lblCaptureStatus"
        Me.lblCaptureStatus.Size = New System.Drawing.Size(0, 13)
        Me.lblCaptureStatus.TabIndex = 66
        'Panel14
        Me.Panel14.BackColor = System.Drawing.Color.White
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Label8)
        Me.Panel14.Controls.Add(Me.Button3)
        Me.Panel14.Controls.Add(Me.btnVidCapture_Start)
        Me.Panel14.Controls.Add(Me.btnVidCapture_Stop)
        Me.Panel14.Controls.Add(Me.btnVidCapture_Pause)
        Me.Panel14.Location = New System.Drawing.Point(83, 243)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(219, 67)
        Me.Panel14.TabIndex = 63
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(10, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(195, 13)
        Me.Label8.TabIndex = 66
        Me.Label8.Text = "Record video, press NEXT when ready."
        'Button3
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.CausesValidation = False
        Me.Button3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(120, 35)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(90, 22)
        Me.Button3.TabIndex = 58
        Me.Button3.Text = "Ok, next >>"
        Me.Button3.UseVisualStyleBackColor = False
        'btnVidCapture_Start
        Me.btnVidCapture_Start.BackColor = System.Drawing.Color.Transparent
        Me.btnVidCapture_Start.BackgroundImage = My.Resources.Resources.vcr_record
        Me.btnVidCapture_Start.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnVidCapture_Start.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVidCapture_Start.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnVidCapture_Start.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVidCapture_Start.Location = New System.Drawing.Point(12, 37)
        Me.btnVidCapture_Start.Name = "btnVidCapture_Start"
        Me.btnVidCapture_Start.Size = New System.Drawing.Size(28, 20)
        Me.btnVidCapture_Start.TabIndex = 26
        Me.btnVidCapture_Start.UseVisualStyleBackColor = False
        'btnVidCapture_Stop
        Me.btnVidCapture_Stop.BackColor = System.Drawing.Color.Transparent
        Me.btnVidCapture_Stop.BackgroundImage = My.Resources.Resources.vcr_stop
        Me.btnVidCapture_Stop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnVidCapture_Stop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVidCapture_Stop.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnVidCapture_Stop.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVidCapture_Stop.Location = New System.Drawing.Point(80, 37)
        Me.btnVidCapture_Stop.Name = "btnVidCapture_Stop"
        Me.btnVidCapture_Stop.Size = New System.Drawing.Size(29, 20)
        Me.btnVidCapture_Stop.TabIndex = 18
        Me.btnVidCapture_Stop.UseVisualStyleBackColor = False
        'btnVidCapture_Pause
        Me.btnVidCapture_Pause.BackColor = System.Drawing.Color.Transparent
        Me.btnVidCapture_Pause.BackgroundImage = My.Resources.Resources.vcr_pause
        Me.btnVidCapture_Pause.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnVidCapture_Pause.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVidCapture_Pause.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnVidCapture_Pause.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVidCapture_Pause.Location = New System.Drawing.Point(46, 37)
        Me.btnVidCapture_Pause.Name = "btnVidCapture_Pause"
        Me.btnVidCapture_Pause.Size = New System.Drawing.Size(28, 20)
        Me.btnVidCapture_Pause.TabIndex = 17
        Me.btnVidCapture_Pause.UseVisualStyleBackColor = False
        'chkWebcamOn
        Me.chkWebcamOn.AutoSize = True
        Me.chkWebcamOn.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkWebcamOn.Checked = True
        Me.chkWebcamOn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWebcamOn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWebcamOn.Location = New System.Drawing.Point(362, 54)
        Me.chkWebcamOn.Name = "chkWebcamOn"
        Me.chkWebcamOn.Size = New System.Drawing.Size(101, 17)
        Me.chkWebcamOn.TabIndex = 65
        Me.chkWebcamOn.Text = "Preview On/Off"
        Me.chkWebcamOn.UseVisualStyleBackColor = True
        'Panel15
        Me.Panel15.BackColor = System.Drawing.Color.Black
        Me.Panel15.Controls.Add(Me.VideoDxCapture1)
        Me.Panel15.Location = New System.Drawing.Point(0, 77)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(467, 160)
        Me.Panel15.TabIndex = 61
        'VideoDxCapture1
        Me.VideoDxCapture1.Enabled = True
        Me.VideoDxCapture1.Location = New System.Drawing.Point(3, 3)
        Me.VideoDxCapture1.Name = "VideoDxCapture1"
        Me.VideoDxCapture1.OcxState = CType(resources.GetObject("VideoDxCapture1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.VideoDxCapture1.Size = New System.Drawing.Size(324, 154)
        Me.VideoDxCapture1.TabIndex = 0
        'Panel16
        Me.Panel16.Location = New System.Drawing.Point(94, 343)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(299, 31)
        Me.Panel16.TabIndex = 58
        'LinkLabel10
        Me.LinkLabel10.AutoSize = True
        Me.LinkLabel10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel10.Location = New System.Drawing.Point(44, 51)
        Me.LinkLabel10.Name = "LinkLabel10"
        Me.LinkLabel10.Size = New System.Drawing.Size(48, 13)
        Me.LinkLabel10.TabIndex = 14
        Me.LinkLabel10.TabStop = True
        Me.LinkLabel10.Text = "<< back"
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label17.Location = New System.Drawing.Point(44, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(185, 16)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "My Webcam: video capture"
        'RecTimer
        Me.RecTimer.Interval = 500
        'PanelFront
        Me.PanelFront.BackColor = System.Drawing.Color.White
        Me.PanelFront.BackgroundImage = CType(resources.GetObject("PanelFront.BackgroundImage"), System.Drawing.Image)
        Me.PanelFront.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelFront.Controls.Add(Me.Label11)
        Me.PanelFront.Controls.Add(Me.PictureBox1)
        Me.PanelFront.Controls.Add(Me.Panel9)
        Me.PanelFront.Controls.Add(Me.LinkLabel5)
        Me.PanelFront.Controls.Add(Me.Label5)
        Me.PanelFront.Controls.Add(Me.Label10)
        Me.PanelFront.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelFront.Location = New System.Drawing.Point(215, 25)
        Me.PanelFront.Name = "PanelFront"
        Me.PanelFront.Size = New System.Drawing.Size(469, 383)
        Me.PanelFront.TabIndex = 4
        'Label11
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Location = New System.Drawing.Point(80, 140)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(214, 33)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Voicetones, ringtones, photos, and video for your mobile phone."
        'PictureBox1
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(81, 57)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 50)
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        'Panel9
        Me.Panel9.BackColor = System.Drawing.Color.Transparent
        Me.Panel9.BackgroundImage = CType(resources.GetObject("Panel9.BackgroundImage"), System.Drawing.Image)
        Me.Panel9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel9.Location = New System.Drawing.Point(83, 188)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(34, 33)
        Me.Panel9.TabIndex = 7
        'LinkLabel5
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel5.Location = New System.Drawing.Point(120, 203)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(108, 15)
        Me.LinkLabel5.TabIndex = 6
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Click here to log in"
        'Label5
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(120, 187)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(234, 33)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "You are not logged in."
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Impact", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.SaddleBrown
        Me.Label10.Location = New System.Drawing.Point(79, 117)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(235, 23)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "SolbeZo && Media Shop"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'AudioMenuStrip1
        Me.AudioMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertMusicToolStripMenuItem, Me.ToolStripMenuItem7, Me.Amplify10ToolStripMenuItem, Me.SilenceToolStripMenuItem, Me.ReduceNoiseToolStripMenuItem, Me.InvertToolStripMenuItem, Me.ReverseToolStripMenuItem, Me.VolumeFadeINToolStripMenuItem, Me.VolumeFadeOutToolStripMenuItem, Me.ToolStripMenuItem8, Me.ApplyFilterAToolStripMenuItem, Me.ApplyFilterBToolStripMenuItem, Me.ApplyFilterCToolStripMenuItem})
        Me.AudioMenuStrip1.Name = "AudioMenuStrip1"
        Me.AudioMenuStrip1.Size = New System.Drawing.Size(184, 258)
        'InsertMusicToolStripMenuItem
        Me.InsertMusicToolStripMenuItem.Name = "InsertMusicToolStripMenuItem"
        Me.InsertMusicToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.InsertMusicToolStripMenuItem.Text = "Merge/mix music"
        'ToolStripMenuItem7
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(180, 6)
        'Amplify10ToolStripMenuItem
        Me.Amplify10ToolStripMenuItem.Name = "Amplify10ToolStripMenuItem"
        Me.Amplify10ToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.Amplify10ToolStripMenuItem.Text = "Amplify"
        'SilenceToolStripMenuItem
        Me.SilenceToolStripMenuItem.Name = "SilenceToolStripMenuItem"
        Me.SilenceToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.SilenceToolStripMenuItem.Text = "Silence"
        'ReduceNoiseToolStripMenuItem
        Me.ReduceNoiseToolStripMenuItem.Name = "ReduceNoiseToolStripMenuItem"
        Me.ReduceNoiseToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ReduceNoiseToolStripMenuItem.Text = "Echo"
        'InvertToolStripMenuItem
        Me.InvertToolStripMenuItem.Name = "InvertToolStripMenuItem"
        Me.InvertToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.InvertToolStripMenuItem.Text = "Invert"
        'ReverseToolStripMenuItem
        Me.ReverseToolStripMenuItem.Name = "ReverseToolStripMenuItem"
        Me.ReverseToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ReverseToolStripMenuItem.Text = "Reverse"
        'VolumeFadeINToolStripMenuItem
        Me.VolumeFadeINToolStripMenuItem.Name = "VolumeFadeINToolStripMenuItem"
        Me.VolumeFadeINToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.VolumeFadeINToolStripMenuItem.Text = "Volume Fade in"
        'VolumeFadeOutToolStripMenuItem
        Me.VolumeFadeOutToolStripMenuItem.Name = "VolumeFadeOutToolStripMenuItem"
        Me.VolumeFadeOutToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.VolumeFadeOutToolStripMenuItem.Text = "Volume fade out"
        'ToolStripMenuItem8
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(180, 6)
        'ApplyFilterAToolStripMenuItem
        Me.ApplyFilterAToolStripMenuItem.Name = "ApplyFilterAToolStripMenuItem"
        Me.ApplyFilterAToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ApplyFilterAToolStripMenuItem.Text = "Apply EQ Band filter A"
        'ApplyFilterBToolStripMenuItem
        Me.ApplyFilterBToolStripMenuItem.Name = "ApplyFilterBToolStripMenuItem"
        Me.ApplyFilterBToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ApplyFilterBToolStripMenuItem.Text = "Apply EQ Band filter B"
        'ApplyFilterCToolStripMenuItem
        Me.ApplyFilterCToolStripMenuItem.Name = "ApplyFilterCToolStripMenuItem"
        Me.ApplyFilterCToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ApplyFilterCToolStripMenuItem.Text = "Apply EQ Band filter C"
        'PhoneMenuStrip
        Me.PhoneMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveToolStripMenuItem})
        Me.PhoneMenuStrip.Name = "PhoneMenuStrip"
        Me.PhoneMenuStrip.Size = New System.Drawing.Size(111, 26)
        'RemoveToolStripMenuItem
        Me.RemoveToolStripMenuItem.Name = "RemoveToolStripMenuItem"
        Me.RemoveToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.RemoveToolStripMenuItem.Text = "Remove"
        'Panel7
        Me.Panel7.BackgroundImage = CType(resources.GetObject("Panel7.BackgroundImage"), System.Drawing.Image)
        Me.Panel7.Location = New System.Drawing.Point(232, 423)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(185, 23)
        Me.Panel7.TabIndex = 17
        Me.Panel7.Visible = False
        'PanelPics
        Me.PanelPics.BackColor = System.Drawing.Color.White
        Me.PanelPics.BackgroundImage = CType(resources.GetObject("PanelPics.BackgroundImage"), System.Drawing.Image)
        Me.PanelPics.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PanelPics.Controls.Add(Me.LinkLabel1)
        Me.PanelPics.Controls.Add(Me.Label16)
        Me.PanelPics.Controls.Add(Me.Label18)
        Me.PanelPics.Controls.Add(Me.Label19)
        Me.PanelPics.Controls.Add(Me.btnPicScreenshot)
        Me.PanelPics.Controls.Add(Me.btnPicBrowse)
        Me.PanelPics.Location = New System.Drawing.Point(215, 25)
        Me.PanelPics.Name = "PanelPics"
        Me.PanelPics.Size = New System.Drawing.Size(469, 383)
        Me.PanelPics.TabIndex = 6
        Me.PanelPics.Visible = False
        'LinkLabel1
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(45, 50)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(48, 13)
        Me.LinkLabel1.TabIndex = 14
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "<< back"
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(160, 183)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(222, 26)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Desktop image capture. The picture I want is" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "displayed o" & _
            "n the screen on my desktop."
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(160, 118)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(202, 26)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Open file. The picture is located on the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "computer and I know exactly" & _
            " where it is."
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(44, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(201, 14)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "Pictures for your mobile phone "
        'btnPicScreenshot
        Me.btnPicScreenshot.Location = New System.Drawing.Point(47, 175)
        Me.btnPicScreenshot.Name = "btnPicScreenshot"
        Me.btnPicScreenshot.Size = New System.Drawing.Size(89, 44)
        Me.btnPicScreenshot.TabIndex = 2
        Me.btnPicScreenshot.Text = "Screenshot"
        Me.btnPicScreenshot.UseVisualStyleBackColor = True
        'btnPicBrowse
        Me.btnPicBrowse.Location = New System.Drawing.Point(47, 110)
        Me.btnPicBrowse.Name = "btnPicBrowse"
        Me.btnPicBrowse.Size = New System.Drawing.Size(89, 44)
        Me.btnPicBrowse.TabIndex = 0
        Me.btnPicBrowse.Text = "Open..."
        Me.btnPicBrowse.UseVisualStyleBackColor = True
        'PanelGetAudio
        Me.PanelGetAudio.BackColor = System.Drawing.Color.Azure
        Me.PanelGetAudio.BackgroundImage = CType(resources.GetObject("PanelGetAudio.BackgroundImage"), System.Drawing.Image)
        Me.PanelGetAudio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PanelGetAudio.Controls.Add(Me.LinkLabel4)
        Me.PanelGetAudio.Controls.Add(Me.Label15)
        Me.PanelGetAudio.Controls.Add(Me.Label14)
        Me.PanelGetAudio.Controls.Add(Me.Label13)
        Me.PanelGetAudio.Controls.Add(Me.btnAudioRecord)
        Me.PanelGetAudio.Controls.Add(Me.btnAudioFile)
        Me.PanelGetAudio.Controls.Add(Me.btnAudioCD)
        Me.PanelGetAudio.Controls.Add(Me.Label12)
        Me.PanelGetAudio.Location = New System.Drawing.Point(215, 25)
        Me.PanelGetAudio.Name = "PanelGetAudio"
        Me.PanelGetAudio.Size = New System.Drawing.Size(469, 383)
        Me.PanelGetAudio.TabIndex = 5
        Me.PanelGetAudio.Visible = False
        'LinkLabel4
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.Location = New System.Drawing.Point(44, 51)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(48, 13)
        Me.LinkLabel4.TabIndex = 13
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "<< back"
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(153, 244)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(217, 26)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "Please check that a microphone is attached" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to your computer and proceed w" & _
            "hen ready."
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(153, 183)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(223, 26)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "Make a ringtone out of an audio file." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Supported formats are MP3, WAV, A" & _
            "AC, etc."
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(153, 114)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(181, 26)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Click here to make a ringtone out of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a regular audio CD track."
        'btnAudioRecord
        Me.btnAudioRecord.Location = New System.Drawing.Point(47, 238)
        Me.btnAudioRecord.Name = "btnAudioRecord"
        Me.btnAudioRecord.Size = New System.Drawing.Size(89, 44)
        Me.btnAudioRecord.TabIndex = 9
        Me.btnAudioRecord.Text = "Record"
        Me.btnAudioRecord.UseVisualStyleBackColor = True
        'btnAudioFile
        Me.btnAudioFile.Location = New System.Drawing.Point(47, 174)
        Me.btnAudioFile.Name = "btnAudioFile"
        Me.btnAudioFile.Size = New System.Drawing.Size(89, 44)
        Me.btnAudioFile.TabIndex = 8
        Me.btnAudioFile.Text = "Open File"
        Me.btnAudioFile.UseVisualStyleBackColor = True
        'btnAudioCD
        Me.btnAudioCD.Location = New System.Drawing.Point(47, 109)
        Me.btnAudioCD.Name = "btnAudioCD"
        Me.btnAudioCD.Size = New System.Drawing.Size(89, 44)
        Me.btnAudioCD.TabIndex = 7
        Me.btnAudioCD.Text = "Audio CD Track"
        Me.btnAudioCD.UseVisualStyleBackColor = True
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(44, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(283, 14)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Choose a song for a ringtone (audio source)."
        'StartTimer
        Me.StartTimer.Interval = 875
        'MainForm
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(691, 431)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Solbezo1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.PanelEditAudio)
        Me.Controls.Add(Me.PanelRecord)
        Me.Controls.Add(Me.PanelCDTrack)
        Me.Controls.Add(Me.PanelPics)
        Me.Controls.Add(Me.PanelGetAudio)
        Me.Controls.Add(Me.WebcamPanel)
        Me.Controls.Add(Me.PanelVideoPreview)
        Me.Controls.Add(Me.PanelVideo)
        Me.Controls.Add(Me.PhotoPanel)
        Me.Controls.Add(Me.PanelFront)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(661, 369)
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SolbeZo & Media Shop"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.PanelCDTrack.ResumeLayout(False)
        Me.PanelCDTrack.PerformLayout()
        CType(Me.ImgDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPause, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPlay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEditAudio.ResumeLayout(False)
        Me.AdvBtnPanel.ResumeLayout(False)
        CType(Me.ImgEditorRec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgEditorCut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgEditorCopy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgEditorPaste, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgEditorStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgEditorTunes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgEditorPlay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgEditorUndo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgEditorZoomIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgEditorZoomOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MakePanel.ResumeLayout(False)
        Me.MakePanel.PerformLayout()
        CType(Me.Canvas1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AudioEditor21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelRecord.ResumeLayout(False)
        Me.PanelRecord.PerformLayout()
        CType(Me.Solbezo1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PhotoPanel.ResumeLayout(False)
        Me.PhotoPanel.PerformLayout()
        Me.SplitPhotoPanel.Panel2.ResumeLayout(False)
        Me.SplitPhotoPanel.Panel2.PerformLayout()
        Me.SplitPhotoPanel.ResumeLayout(False)
        CType(Me.Pic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.PanelVideo.ResumeLayout(False)
        Me.PanelVideo.PerformLayout()
        Me.PanelVideoPreview.ResumeLayout(False)
        Me.PanelVideoPreview.PerformLayout()
        Me.TimelinePanel.ResumeLayout(False)
        Me.VcrBtnPanel.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        CType(Me.VideoPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.WebcamPanel.ResumeLayout(False)
        Me.WebcamPanel.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        CType(Me.VideoDxCapture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelFront.ResumeLayout(False)
        Me.PanelFront.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AudioMenuStrip1.ResumeLayout(False)
        Me.PhoneMenuStrip.ResumeLayout(False)
        Me.PanelPics.ResumeLayout(False)
        Me.PanelPics.PerformLayout()
        Me.PanelGetAudio.ResumeLayout(False)
        Me.PanelGetAudio.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
