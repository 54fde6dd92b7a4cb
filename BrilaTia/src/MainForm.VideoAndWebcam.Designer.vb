Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents RadioOriginal As System.Windows.Forms.RadioButton
    Friend WithEvents RadioFit As System.Windows.Forms.RadioButton
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents VideoProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents cmbVideoNum As System.Windows.Forms.ComboBox
    Friend WithEvents btnVideoCancel As System.Windows.Forms.Button
    Friend WithEvents Link1VideoOpen As System.Windows.Forms.LinkLabel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TimelinePanel As System.Windows.Forms.Panel
    Friend WithEvents btnFastFwd As System.Windows.Forms.Button
    Friend WithEvents btnFastRwn As System.Windows.Forms.Button
    Friend WithEvents VideoPlayer1 As AxSelnoBex.AxVideoPlayer
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SearchForMusicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SearchMyComputerToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MobileVideoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenAVideoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebcamCaptureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SearchMyComputerToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents btnPlaySegment As System.Windows.Forms.Button
    Friend WithEvents lblClipStart As System.Windows.Forms.Label
    Friend WithEvents lblClipEnd As System.Windows.Forms.Label
    Friend WithEvents WebcamPanel As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents btnVidCapture_Stop As System.Windows.Forms.Button
    Friend WithEvents btnVidCapture_Pause As System.Windows.Forms.Button
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel10 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents VideoDxCapture1 As AxJalviZa.AxVideoDxCapture
    Friend WithEvents btnVidCapture_Start As System.Windows.Forms.Button
    Friend WithEvents linkSaveVideoFrame As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel12 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel13 As System.Windows.Forms.LinkLabel
    Friend WithEvents chkWebcamOn As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel11 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
End Class
