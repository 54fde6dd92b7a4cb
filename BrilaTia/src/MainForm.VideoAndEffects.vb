Imports System.Drawing.Graphics
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient ' sql server stuff
Imports System.Web
Imports System.Web.Mail
Imports System.ComponentModel


Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the video timeline: a background box, a yellow scale line, labelled time ticks, both
    ''' clip markers and, while playing, an orange bar from the playhead onward. It is called from
    ''' TimelinePanel_Paint with the paint Graphics. Without a Graphics argument it uses sliderGfx,
    ''' or a new panel Graphics if that is Nothing. videoScaleX, videoScaleWidth, pixelsPerSecond,
    ''' clip_start_x and clip_end_x are recomputed here on each draw. The marker drag handlers read
    ''' those values.
    ''' </summary>
    Public Sub drawVideoSlider(Optional ByVal destGfx As Graphics = Nothing)
        Dim g As Graphics
        If destGfx Is Nothing Then
            g = sliderGfx
        Else
            g = destGfx
        End If
        If g Is Nothing Then
            g = TimelinePanel.CreateGraphics
        End If
        Try
            ' The box starts 35 pixels down and fills the rest of the panel width. The scale is
            ' inset 25 pixels on each side. For a 600x100 panel: box (0,35,600,67), videoScaleX
            ' 25, videoScaleWidth 550, and yMid 35 + 33.5 rounded to 68.
            videoSliderBoundingBox.X = 0
            videoSliderBoundingBox.Y = 35
            videoSliderBoundingBox.Width = Me.TimelinePanel.Width
            videoSliderBoundingBox.Height = Me.TimelinePanel.Height - 33

            videoScaleX = videoSliderBoundingBox.Left + 25
            Dim yMid As Integer = videoSliderBoundingBox.Top + (videoSliderBoundingBox.Height / 2)
            videoScaleWidth = videoSliderBoundingBox.Width - videoScaleX - videoScaleX

            g.FillRectangle(Brushes.BurlyWood, videoSliderBoundingBox)

            Dim rX As Single = videoScaleX
            Dim rY As Single = yMid
            Dim rHeight As Single = rY
            g.FillRectangle(Brushes.Yellow, New RectangleF(rX, rY - 2, videoScaleWidth, 3))

            Dim secondsPerStep As Double
            Dim tickStep As Double
            Dim videoDurationInSecs As Double = VideoPlayer1.videoDuration / 1000

            ' The tick spacing is a whole number of seconds times pixelsPerSecond, so every label
            ' falls on a whole second. For 550 px and 120 s: pixelsPerSecond 4.58 and
            ' secondsPerStep 6.55, which floors to 6 s. That gives tickStep 27.5 px.
            pixelsPerSecond = (videoScaleWidth / videoDurationInSecs)
            secondsPerStep = 30 / pixelsPerSecond
            If (secondsPerStep > 1) Then
                tickStep = (Math.Floor(secondsPerStep) * 30) / secondsPerStep

                ' Steps under 22 px are retried with a 40-pixel target. With 16 px per second,
                ' 30/16 floors to 1 s (16 px). 40/16 floors to 2 s, giving 32 px.
                If (tickStep < 22) Then
                    secondsPerStep = 40 / pixelsPerSecond
                    tickStep = (Math.Floor(secondsPerStep) * 40) / secondsPerStep
                End If
            Else
                ' At 30 or more pixels per second, this branch places one tick per second.
                tickStep = videoScaleWidth / (VideoPlayer1.videoDuration / 1000)
            End If

            Dim tickX As Double
            Dim tickSeconds As Double
            For tickX = 0 To videoScaleWidth Step tickStep
                ' Converts the pixel offset back to seconds, so at 27.5 px per 6 s the labels read
                ' 0, 6, 12 and so on. Each label is shifted 11 px left to sit roughly centred on
                ' its red tick.
                tickSeconds = tickX * (VideoPlayer1.videoDuration / 1000 / (videoScaleWidth))
                g.DrawString(ToMinutes(tickSeconds, False), Arial7, Brushes.DarkBlue, videoScaleX + tickX - 11, rHeight)
                g.DrawLine(Pens.Red, CInt(videoScaleX + tickX), rHeight - 3, CInt(videoScaleX + tickX), rHeight)
            Next

            ' The marker's pixel position is videoScaleX plus clip start seconds times pixels per
            ' second. For an 18 s start on the 550 px, 120 s scale this is 25 + 82.5, which
            ' converts to 108 because Integer conversion rounds halves to even. The start marker
            ' is then held at least 13 px left of the end label, so the two labels cannot cross.
            clip_start_x = CType(videoScaleX + (videoClipStart / 1000) / (videoDurationInSecs / videoScaleWidth), Integer)
            If clip_start_x + 13 >= Me.lblClipEnd.Left Then
                clip_start_x = Me.lblClipEnd.Left - 13
            End If

            ' The label is offset from the computed x, by 14 px here and 12 px for the end label,
            ' so that the label is placed around its time point. Dragging works by changing the
            ' clip time and letting this redraw move the label.
            lblClipStart.Left = clip_start_x - 14

            clip_end_x = CType(videoScaleX + (videoClipEnd / 1000) / (videoDurationInSecs / videoScaleWidth), Integer)
            lblClipEnd.Left = clip_end_x - 12

            If isVideoPlaying Or isPlaySegment Then
                ' The playhead pixel offset uses the same seconds-to-pixels scale. In segment mode
                ' the orange bar stops at the end marker; otherwise it runs to the end of the
                ' scale. The bar is drawn 8 px above the scale line.
                Dim framePosition As Integer = CType((VideoPlayer1.videoCurrentTime / 1000) / (videoDurationInSecs / videoScaleWidth), Integer)
                If isPlaySegment Then
                    g.FillRectangle(Brushes.DarkOrange, New RectangleF(videoScaleX + framePosition, yMid - 8, clip_end_x - framePosition - videoScaleX, 3))
                Else
                    g.FillRectangle(Brushes.DarkOrange, New RectangleF(videoScaleX + framePosition, yMid - 8, videoScaleWidth - framePosition, 3))
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs on each player timer event. It ends a segment preview once the current time reaches
    ''' videoClipEnd by pausing and clearing both play flags. It then invalidates the timeline, so
    ''' Paint redraws the playhead bar.
    ''' </summary>
    Private Sub VideoPlayer1_OnTimer(ByVal sender As System.Object, ByVal e As AxSelnoBex._IVideoPlayerEvents_OnTimerEvent) Handles VideoPlayer1.OnTimer
        If VideoPlayer1.hasVideo Then
            If isPlaySegment AndAlso VideoPlayer1.videoCurrentTime >= videoClipEnd Then
                VideoPlayer1.Pause()
                isPlaySegment = False
                isVideoPlaying = False
            End If
            TimelinePanel.Invalidate()
        End If
    End Sub

    ' The fast move buttons seek in their Click handlers alone, once a click; these two are not joined to MouseDown.
    Private Sub btnFastFwd_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        VideoPlayer1.Seek(VideoPlayer1.videoCurrentTime + 1000)
        VideoPlayer1.Refresh()
    End Sub

    Private Sub btnFastRwn_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        VideoPlayer1.Seek(VideoPlayer1.videoCurrentTime - 1000)
        VideoPlayer1.Refresh()
    End Sub

    ''' <summary>
    ''' The slider is painted only when a video is loaded, so the duration-based scaling is not run
    ''' for an empty player.
    ''' </summary>
    Private Sub TimelinePanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TimelinePanel.Paint
        If VideoPlayer1.hasVideo Then
            drawVideoSlider(e.Graphics)
        End If
    End Sub

    ''' <summary>
    ''' lastVideoMarker selects what the fast buttons move: 0 is the playhead, 1 is the clip start,
    ''' 2 is the clip end. A press on the bare timeline returns them to moving the playhead.
    ''' </summary>
    Private Sub TimelinePanel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TimelinePanel.MouseDown
        lastVideoMarker = 0
    End Sub

    Private Sub TimelinePanel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TimelinePanel.MouseMove

    End Sub

    Private Sub TimelinePanel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TimelinePanel.MouseUp

    End Sub

    ''' <summary>
    ''' Starts a drag of the start marker and remembers the press x, which is in the label's own
    ''' coordinates. It also makes the fast buttons nudge the clip start.
    ''' </summary>
    Private Sub lblClipStart_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblClipStart.MouseDown
        isVideoDrag = True
        mouseOldX = e.X
        lastVideoMarker = 1
    End Sub

    Private Sub lblClipStart_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblClipStart.MouseMove
        If isVideoDrag Then
            ' The new time is the label's left edge plus the mouse movement, taken as a fraction
            ' of the scale width, times the duration. Example: Left 100, moved 10 px, on a 25/550
            ' scale gives (110-25)/550 = 0.1545 of 120000 ms, about 18545 ms. Times below zero are
            ' held at 0. The label itself moves when the invalidated timeline repaints.
            Dim deltaX As Integer = e.X - mouseOldX
            Dim normalizedX As Double = (lblClipStart.Left + deltaX - videoScaleX) / videoScaleWidth
            videoClipStart = CType(VideoPlayer1.videoDuration * normalizedX, Long)
            If videoClipStart < 0 Then
                videoClipStart = 0
            End If
            TimelinePanel.Invalidate()
        End If
    End Sub

    Private Sub lblClipStart_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblClipStart.MouseUp
        isVideoDrag = False
        ' Seeking on release shows the frame at the chosen clip start.
        VideoPlayer1.Seek(videoClipStart)
    End Sub

    Private Sub lblClipEnd_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblClipEnd.MouseDown
        isVideoDrag = True
        mouseOldX = e.X
        lastVideoMarker = 2
    End Sub

    ''' <summary>
    ''' Works like the start marker drag. Here the time is capped at the video duration, and the
    ''' label's left edge is held at most at videoScaleWidth - 14 px.
    ''' </summary>
    Private Sub lblClipEnd_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblClipEnd.MouseMove
        If isVideoDrag Then
            Dim deltaX As Integer = e.X - mouseOldX
            Dim normalizedX As Double = (lblClipEnd.Left + deltaX - videoScaleX) / videoScaleWidth
            videoClipEnd = CType(VideoPlayer1.videoDuration * normalizedX, Long)
            If videoClipEnd > VideoPlayer1.videoDuration Then
                videoClipEnd = VideoPlayer1.videoDuration
            End If
            If (lblClipEnd.Left + 14) > videoScaleWidth Then
                lblClipEnd.Left = videoScaleWidth - 14
            End If
            TimelinePanel.Invalidate()
        End If
    End Sub
    Private Sub lblClipEnd_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblClipEnd.MouseUp
        isVideoDrag = False
        VideoPlayer1.Seek(videoClipEnd)
    End Sub

    Private Sub btnFastRwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFastRwn.Click
        ' Moves the item chosen by lastVideoMarker back by 1000 ms and seeks the player to it. The
        ' timeline is then invalidated so the markers and ticks are redrawn.
        Select Case lastVideoMarker
            Case 0
                VideoPlayer1.Seek(VideoPlayer1.videoCurrentTime - 1000)
            Case 1
                videoClipStart -= 1000
                VideoPlayer1.Seek(videoClipStart)
            Case 2
                videoClipEnd -= 1000
                VideoPlayer1.Seek(videoClipEnd)
        End Select
        VideoPlayer1.Refresh()
        TimelinePanel.Invalidate()
    End Sub

    Private Sub btnFastFwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFastFwd.Click
        ' Same as rewind but adds 1000 ms to the playhead or to the chosen clip marker.
        Select Case lastVideoMarker
            Case 0
                VideoPlayer1.Seek(VideoPlayer1.videoCurrentTime + 1000)
            Case 1
                videoClipStart += 1000
                VideoPlayer1.Seek(videoClipStart)
            Case 2
                videoClipEnd += 1000
                VideoPlayer1.Seek(videoClipEnd)
        End Select
        VideoPlayer1.Refresh()
        TimelinePanel.Invalidate()
    End Sub

    ''' <summary>
    ''' Shows the webcam panel and turns on preview. It selects video device 0 and audio device 0
    ''' when the capture control reports at least one of each. Any error from the capture control is
    ''' shown as a message box.
    ''' </summary>
    Private Sub buttonVideoWebCam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonVideoWebCam.Click
        Dim i As Integer
        Dim deviceCount As Integer
        SwitchPanels(WebcamPanel)
        Try
            With VideoDxCapture1
                .videoPreview = True

                deviceCount = .GetVideoDeviceCount

                For i = 0 To deviceCount - 1
                Next

                If deviceCount > 0 Then
                    .videoDeviceNum = 0
                    .videoPreview = True
                    Link1VideoOpen.Text = "Webcam is active."
                    Link1VideoOpen.Visible = True
                End If

                deviceCount = .GetAudioDeviceCount

                For i = 0 To deviceCount - 1
                Next

                If deviceCount > 0 Then
                    .audioDeviceNum = 0
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnVidCapture_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVidCapture_Stop.Click
        Try
            ' DoEvents lets the status label repaint before StopCapture runs. Turning off RecTimer
            ' stops the recording blink.
            lblCaptureStatus.Text = "stopping..."
            Application.DoEvents()
            VideoDxCapture1.StopCapture()
            lblCaptureStatus.Text = ""
            RecTimer.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnVidCapture_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVidCapture_Start.Click
        Dim status As Integer
        Try
            status = VideoDxCapture1.GetDeviceStatus
            ' Status 2 is taken as paused, so this path resumes the same recording. Any other
            ' status starts a new capture into scrapbook\webcam_video.avi under App_Path, the same
            ' file Button3 later opens for preview.
            If status = 2 Then
                'paused
                VideoDxCapture1.ContinueCapture()
                lblCaptureStatus.Text = "recording..."
                Application.DoEvents()
            Else
                With VideoDxCapture1
                    .FileName = App_Path() & "scrapbook\webcam_video.avi"
                    .StartCapture()
                    lblCaptureStatus.Text = "recording..."
                    RecTimer.Enabled = True
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub LinkLabel12_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel12.LinkClicked
        Try

            ' The argument picks the settings dialog. By this handler's error message, 1 is the
            ' audio one, and the next handler passes 2 for video.
            VideoDxCapture1.ShowDialog(1)

        Catch ex As Exception
            MsgBox("Unable to show audio settings at this time", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub LinkLabel13_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel13.LinkClicked
        Try

            VideoDxCapture1.ShowDialog(2)

        Catch ex As Exception
            MsgBox("Unable to display video settings at this time.", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub WebcamPanel_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebcamPanel.Resize
        Try
            ' Splits the webcam panel: the preview panel takes the top 60% (300 px of a 500 px
            ' panel). The capture control is inset 6 px inside it. Panel14 is centred 12 px below
            ' the preview, Panel16 is centred 55 px above the bottom, and the status label sits 2
            ' px under the preview.
            Panel15.Width = WebcamPanel.Width
            Panel15.Height = System.Math.Floor(WebcamPanel.Height * 0.6)

            VideoDxCapture1.Width = Panel15.Width - 6
            VideoDxCapture1.Height = Panel15.Height - 6


            Panel14.Top = Panel15.Top + Panel15.Height + 12
            Panel14.Left = (WebcamPanel.Width / 2) - (Panel14.Width / 2)
            Panel16.Top = WebcamPanel.Height - 55
            Panel16.Left = (WebcamPanel.Width / 2) - (Panel16.Width / 2)
            lblCaptureStatus.Top = Panel15.Top + Panel15.Height + 2
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkWebcamOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWebcamOn.CheckedChanged
        Try
            If chkWebcamOn.Checked = True Then
                VideoDxCapture1.videoPreview = True
            Else
                VideoDxCapture1.videoPreview = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub VideoDxCapture1_DeviceStatusEvent(ByVal sender As Object, ByVal e As AxJalviZa._IVideoDxCaptureEvents_DeviceStatusEventEvent) Handles VideoDxCapture1.DeviceStatusEvent
        If e.statusCode = 2304 Then
            'device connected
        End If
        ' Negative status codes are shown to the user along with the device's own description.
        If e.statusCode < 0 Then
            MsgBox("There seems to be a problem with your webcam." & vbCrLf & e.statusDescription & vbCrLf & vbCrLf & "Please refer to webcam manufacturer's manual to rectify the problem.", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub VideoDxCapture1_FpsEvent(ByVal sender As Object, ByVal e As AxJalviZa._IVideoDxCaptureEvents_FpsEventEvent) Handles VideoDxCapture1.FpsEvent

    End Sub

    Private Sub btnVidCapture_Pause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVidCapture_Pause.Click

        Try
            lblCaptureStatus.Text = "pausing..."
            Application.DoEvents()
            ' The label is set before and after PauseCapture. The pause is later detected as
            ' status 2 by the Start button, which resumes recording.
            VideoDxCapture1.PauseCapture()
            lblCaptureStatus.Text = "recording PAUSED ..."
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim status As Integer

        Try

            status = VideoDxCapture1.GetDeviceStatus
            ' A capture in status 1 or 2, which includes the paused state, is stopped first so the
            ' file is complete. The recorded file is then loaded into the video preview, and both
            ' clip markers are shown only if it opens.
            If status = 1 Or status = 2 Then
                lblCaptureStatus.Text = "stopping..."
                Application.DoEvents()
                VideoDxCapture1.StopCapture()
                lblCaptureStatus.Text = ""
                Application.DoEvents()
            End If
            SwitchPanels(PanelVideoPreview)

            setTitle("Loading captured video...")
            If openVideoFile(App_Path() & "scrapbook\webcam_video.avi") Then
                Link1VideoOpen.Visible = True
                Link1VideoOpen.Text = "1 video opened."
                lblClipStart.Visible = True
                lblClipEnd.Visible = True
            End If
            setTitle("")
            TimelinePanel.Invalidate()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click
        Dim newName As String
        ' InputBox returns an empty string on Cancel or empty input. Both keep the current clip
        ' name.
        newName = InputBox("Rename?", "Rename video clip", clipName)
        If newName = "" Then Exit Sub
        Label9.Text = newName
        clipName = newName
    End Sub

    Private Sub LogoutExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoutExitToolStripMenuItem.Click
        ' Closes the CD, saves settings and sets flagCancelled when either video file object
        ' exists. Errors here are ignored, so the End statement always runs. End stops the program
        ' at once without the usual form closing events.
        Try
            CloseCD()
            saveRegistrySettings(False)
            If Not (vfin Is Nothing) Or Not (vfout Is Nothing) Then
                flagCancelled = True
            End If
        Catch ex As Exception
        End Try

        End
    End Sub

    Private Sub RecTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecTimer.Tick
        ' Each tick flips the stop button between red and white, so it blinks while RecTimer is
        ' enabled during recording.
        recToggle = Not recToggle
        If recToggle Then
            ImgEditorStop.BackColor = Color.Red
        Else
            ImgEditorStop.BackColor = Color.White
        End If
        Application.DoEvents()
    End Sub

    Private Sub FromCDTrackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromCDTrackToolStripMenuItem.Click
        Dim msgRet As MsgBoxResult
        ' Anything but OK leaves the current panel unchanged. OK switches to the CD track panel
        ' and lists the drives.
        msgRet = MsgBox("Please insert an audio CD into you CD drive and press OK when ready", MsgBoxStyle.Information Or MsgBoxStyle.OkCancel)
        If (msgRet <> MsgBoxResult.Ok) Then
            Exit Sub
        End If
        SwitchPanels(PanelCDTrack)
        EnumerateDrives()
    End Sub

    Private Sub BrowseFoldersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseFoldersToolStripMenuItem.Click
        btnAudioFile_Click(sender, e)
    End Sub

    Private Sub RecordWithMicrophoneToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecordWithMicrophoneToolStripMenuItem1.Click
        SwitchPanels(PanelRecord)
    End Sub

    Private Sub BrowsePicturesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowsePicturesToolStripMenuItem.Click
        btnPicBrowse_Click(sender, e)
    End Sub

    Private Sub CaptureScreenshotToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaptureScreenshotToolStripMenuItem.Click
        btnPicScreenshot_Click(sender, e)
    End Sub

    Private Sub OpenAVideoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenAVideoToolStripMenuItem.Click
        buttonOpenVideo_Click(sender, e)
    End Sub

    Private Sub WebcamCaptureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebcamCaptureToolStripMenuItem.Click
        buttonVideoWebCam_Click(sender, e)
    End Sub

    Private Sub SolbeZocomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SolbeZocomToolStripMenuItem.Click
        OpenURL("http://" & s_LockerServer)
    End Sub

    Private Sub MyOnlineLockerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyOnlineLockerToolStripMenuItem.Click
        ' The locker page opens only after UserAuth succeeds. The name and password are
        ' URL-encoded so that characters such as spaces or ampersands do not break the query
        ' string.
        If UserAuth() Then
            OpenURL("http://" & s_LockerServer & "/login.php?username=" & HttpUtility.UrlEncode(s_username) & "&password=" & HttpUtility.UrlEncode(s_password))
        End If
    End Sub

    Private Sub AboutMediaStudioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMediaStudioToolStripMenuItem.Click
        Dim frmabout As New AboutBox
        frmabout.ShowDialog()
        frmabout = Nothing
    End Sub

    Private Sub LinkLabel11_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel11.LinkClicked
        ' After a successful UserAuth, the mail dialog receives the current video path, the user
        ' name and the clip bounds in milliseconds. It is shown without blocking the main form.
        If UserAuth() Then
            'use the dialog to send off a clip
            Dim maildlg As New SendMailDlg
            With maildlg
                .s_VideoFilepath = Me.s_VideoFilepath
                .s_username = s_username
                .videoClipStart = videoClipStart
                .videoClipEnd = videoClipEnd
                .Show()
            End With
        End If

    End Sub

    Private Sub linkSaveVideoFrame_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkSaveVideoFrame.LinkClicked
        Dim dlg As New SaveFileDialog
        Dim imgFile As NCTImageFileLib.ImageFile
        Dim imgFormat As System.Drawing.Imaging.ImageFormat = Imaging.ImageFormat.Jpeg
        Dim frameData As Array

        With dlg
            .DefaultExt = "jpg"
            .Filter = "JPEG|*.jpg|GIF|*.gif|Bitmap (BMP)|*.bmp|PNG|*.png"
            .ShowDialog()
            ' An empty file name means the dialog was cancelled, so nothing is opened.
            If Not (.FileName = "") Then
                ' Opens the current video through the shared vfin object and seeks it to the
                ' player's current frame. ReadVideo then supplies that frame to the chosen save
                ' method.
                imgFile = New NCTImageFileLib.ImageFileClass
                imgFile.Register("Sample Licensee", "IMAGEFILE-LICENSE-KEY")
                vfin = CreateObject("VelriVan.VideoFile")
                vfin.Register("Sample Licensee", "VIDEOFILE-LICENSE-KEY")
                vfin.OpenFile(s_VideoFilepath)
                Try
                    vfin.SeekToFrame(VideoPlayer1.videoCurrentFrame)

                    imgFile.JpegQuality = 100
                    ' FilterIndex is 1-based and follows the order of the Filter string: JPEG,
                    ' GIF, BMP, PNG.
                    Select Case dlg.FilterIndex
                        Case 1
                            imgFile.SaveAsJpeg(vfin.ReadVideo, dlg.FileName)
                        Case 2
                            imgFile.SaveAsGif(vfin.ReadVideo, dlg.FileName)
                        Case 3
                            imgFile.SaveAsBmp(vfin.ReadVideo, dlg.FileName)
                        Case 4
                            imgFile.SaveAsPng(vfin.ReadVideo(), dlg.FileName)
                    End Select
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                Finally
                    ' The video file is closed whether the save succeeded or failed.
                    vfin.CloseFile()
                End Try
            End If
            .Dispose()
            dlg = Nothing
        End With
    End Sub

    Private Sub TimelinePanel_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimelinePanel.Resize
        ' Keeps the VCR button panel horizontally centred on the timeline.
        VcrBtnPanel.Left = TimelinePanel.Width / 2 - VcrBtnPanel.Width / 2
    End Sub

    Private Sub PanelEditAudio_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelEditAudio.Resize

    End Sub

    Private Sub ImgEditorTunes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgEditorTunes.Click
        ' Drops the audio effects menu 12 px below the button's top-left corner.
        AudioMenuStrip1.Show(ImgEditorTunes, 0, 12)
    End Sub

    Private Sub Amplify10ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Amplify10ToolStripMenuItem.Click
        Dim db As Integer
        ' Val turns non-numeric input into 0, and 0 ends the handler. Otherwise the level passed
        ' is 100 + 20 x db. For example, 2 gives 140 and -3 gives 40.
        db = Val(InputBox("Please enter amplification level (-10 to +10)", "Amplify", "2"))
        If db = 0 Then Exit Sub

        UseWaitCursor = True
        AudioEditor21.Transform.Amplify(100 + (20 * db))
        UseWaitCursor = False
    End Sub

    Private Sub SilenceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SilenceToolStripMenuItem.Click
        Dim dur As Double
        ' With a selection, that range is silenced. Otherwise the user's seconds are multiplied by
        ' 1000 and inserted, so 2 becomes 2000. Zero or negative input does nothing.
        If AudioEditor21.Position.Selected Then
            AudioEditor21.Transform.Silence()
        Else

            dur = Val(InputBox("Please enter number of seconds", "Insert silence", 2))
            If dur <= 0 Then Exit Sub
            AudioEditor21.Transform.InsertSilence(dur * 1000)
        End If
    End Sub

    Private Sub ReduceNoiseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReduceNoiseToolStripMenuItem.Click
        UseWaitCursor = True
        ' This menu item passes these fixed parameters to Chorus.
        AudioEditor21.Transform.Chorus(0.55, 5, 1, 1.55, 3 / 4, 1 / 4)
        UseWaitCursor = False
    End Sub

    Private Sub InvertToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvertToolStripMenuItem.Click
        UseWaitCursor = True
        AudioEditor21.Transform.Invert()
        UseWaitCursor = False
    End Sub

    Private Sub ReverseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReverseToolStripMenuItem.Click
        UseWaitCursor = True
        AudioEditor21.Transform.Reverse()
        UseWaitCursor = False
    End Sub

    Private Sub VolumeFadeINToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VolumeFadeINToolStripMenuItem.Click
        UseWaitCursor = True
        ' The same two levels are given in rising order here and reversed for fade out.
        AudioEditor21.Transform.Fade(25, 75)
        UseWaitCursor = False
    End Sub

    Private Sub VolumeFadeOutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VolumeFadeOutToolStripMenuItem.Click
        UseWaitCursor = True
        AudioEditor21.Transform.Fade(75, 25)
        UseWaitCursor = False
    End Sub

    Private Sub ApplyFilterAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyFilterAToolStripMenuItem.Click
        UseWaitCursor = True
        ' The high-pass cutoff is the file's sample rate divided by 50, for example 882 for 44100.
        ' The following Amplify(300) is the level the Amplify formula above gives for +10.
        AudioEditor21.Transform.HighPassFilter((AudioEditor21.FileInfo.Frequency) / 50, 100)
        AudioEditor21.Transform.Amplify(300)
        UseWaitCursor = False
    End Sub

    Private Sub ApplyFilterBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyFilterBToolStripMenuItem.Click
        ' Builds a 512-point gain curve starting at 1 everywhere. Points 0 to 100 are lowered
        ' linearly, from 0.75 at point 0 to 1 at point 100 (0.875 at point 50). Points 100 to 511
        ' are raised linearly to 1.25 at point 511 (about 1.125 at point 305). Point 100 is
        ' visited by both loops, but both add 0 there.
        Dim fftFilter(0 To 511) As Single

        UseWaitCursor = True

        Dim fGain As Single = -0.25
        Dim fHighGain As Single = 1 / 4

        For i As Integer = 0 To 511
            fftFilter(i) = 1
        Next

        For i As Integer = 0 To 100
            fftFilter(i) += (1 - (i / 100)) * fGain
        Next
        For i As Integer = 100 To 511
            fftFilter(i) += (i - 100) / (511 - 100) * fHighGain
        Next

        AudioEditor21.Transform.FFTFilter(fftFilter)

        UseWaitCursor = False

    End Sub

    Private Sub ApplyFilterCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyFilterCToolStripMenuItem.Click
        ' Uses the same 512-point curve but lowers both ends. The low part rises from about 0.94
        ' at point 0 to 1 at point 100. The high part falls from 1 at point 100 to 0.75 at point
        ' 511.
        Dim fftFilter(0 To 511) As Single

        UseWaitCursor = True

        Dim fGain As Single = -0.25
        Dim fHighGain As Single = 1 / 4

        For i As Integer = 0 To 511
            fftFilter(i) = 1
        Next

        For i As Integer = 0 To 100
            fftFilter(i) += (i - 100) / (511 - 100) * fHighGain
        Next
        For i As Integer = 100 To 511
            fftFilter(i) += (i - 100) / (511 - 100) * fGain
        Next


        AudioEditor21.Transform.FFTFilter(fftFilter)

        UseWaitCursor = False
    End Sub

    Private Sub PanelVideoPreview_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelVideoPreview.Paint

    End Sub

    Private Sub SplitPhotoPanel_Panel1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SplitPhotoPanel.Panel1.DragDrop
        Dim files As Object
        Dim fileName As String
        Dim path As String

        ' Only the first dropped item is used. Its folder is everything before the last slash or
        ' backslash, for example C:\Pics\a.jpg becomes C:\Pics. The thumbnails are cleared and
        ' then reloaded from that folder.
        files = e.Data.GetData(DataFormats.FileDrop)
        fileName = files(0).ToString()

        'clear the thumbnails
        clearThumbnails()

        path = fileName.Substring(0, fileName.LastIndexOfAny("\/".ToCharArray()))
        loadThumbnails(path)
    End Sub

    Private Sub SplitPhotoPanel_Panel1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SplitPhotoPanel.Panel1.DragEnter
        ' Only file drops get the Copy effect. For any other data the effect is left unset, and
        ' the DragDrop handler is not raised.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

End Class
