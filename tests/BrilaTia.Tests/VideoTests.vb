Imports System.Diagnostics
Imports System.Drawing.Imaging
Imports System.Linq
Imports BrilaTia

''' <summary>Jobs 11, 12, 13 (the cut) and 15: the video panel, saving a frame, cutting the marked clip, the webcam.</summary>
Public Class VideoTests
    ''' <summary>
    ''' One folder with forward slashes is shared by all video tests; files with the same name are
    ''' overwritten on each run.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "brilatia-video").Replace("\", "/")

    ' A 160x120, 10 fps AVI with 22050 Hz mono sound; frame i is one colour whose blue is i * 16 mod 256.
    Private Function MakeAvi(ByVal name As String, ByVal frames As Integer) As String
        Directory.CreateDirectory(dir)
        Dim file As String = dir & "/" & name
        ' 40 header bytes, then 160x120 pixels at three bytes each, which is 57,600 bytes.
        Dim dib(40 + 160 * 3 * 120 - 1) As Byte
        VideoStandIns.AviReader.Header(dib, 160, 120)
        Using avi As New VideoStandIns.AviWriter(file, 160, 120, 10, 22050, 1)
            For i As Integer = 0 To frames - 1
                ' Pixel bytes run blue, green, red, so each frame is red 200, green 50, blue i*16
                ' mod 256; for example, frame 12 gives blue 192.
                For p As Integer = 40 To dib.Length - 1 Step 3
                    dib(p) = CByte(i * 16 Mod 256) : dib(p + 1) = 50 : dib(p + 2) = 200
                Next
                avi.Video(dib)
                ' 4410 zero bytes per 100 ms frame: 2205 samples at 22050 Hz, two bytes each, as
                ' the length check on the cut clip assumes.
                avi.Audio(New Byte(4409) {})
            Next
        End Using
        Return file
    End Function

    Private Sub Pump(ByVal ms As Integer)
        Dim t As Stopwatch = Stopwatch.StartNew()
        ' Keeps the message loop turning for at least ms milliseconds, so timers and playback
        ' advance while the test waits.
        While t.ElapsedMilliseconds < ms
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ' Answers a file dialog as a user would: picks the file type, types the name, presses Open/Save.
    ' The pauses let the dialog's thumbnail thread end first: it fails when the dialog has closed.
    Private Function Pick(ByVal file As String, Optional ByVal type As Integer = 1) As Action(Of Form)
        Return Sub(d)
                   ' The query is lazy, so each First below reads the controls again. Matching the
                   ' exact type leaves out subclasses.
                   Dim boxes = d.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox))
                   Pump(300)
                   ' The DropDownList box is the file-type list, and type counts from 1.
                   boxes.First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDownList).SelectedIndex = type - 1
                   Pump(300)
                   ' The editable box is the name field, and the AcceptButton is Open or Save.
                   boxes.First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = file
                   CType(d.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    ' A click as the user makes it; PerformClick does nothing on a window not shown.
    Private Sub Click(ByVal c As Control)
        ' OnClick is protected, so reflection calls it to raise Click on controls whose window is
        ' not shown.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Function Link(ByVal l As LinkLabel) As LinkLabelLinkClickedEventArgs
        Return New LinkLabelLinkClickedEventArgs(l.Links(0))
    End Function

    Private Function Mouse(ByVal x As Integer) As MouseEventArgs
        ' A left-button click at x on row 5.
        Return New MouseEventArgs(MouseButtons.Left, 1, x, 5, 0)
    End Function

    <Fact>
    Public Sub VideoPanelOpensPlaysMarksAndGoesBack()
        Dim f As MainForm = NewMainForm()
        Dim clip As String = MakeAvi("clip.avi", 30)
        Answer(Pick(clip))
        Click(f.buttonOpenVideo)
        Assert.Equal("clip", f.Label9.Text)
        ' 30 frames at 10 fps make 3000 ms.
        Assert.Equal(3000, f.VideoPlayer1.videoDuration)
        Assert.Equal(1000L, GetField(f, "videoClipEnd"))
        Pump(400)
        ' After 400 ms of playback the range 300 to 900 leaves room for timer jitter.
        Assert.InRange(f.VideoPlayer1.videoCurrentTime, 300, 900)
        Click(f.btnVideoPause)
        Dim t As Integer = f.VideoPlayer1.videoCurrentTime
        Pump(300)
        Assert.Equal(t, f.VideoPlayer1.videoCurrentTime)
        Click(f.btnVideoStop)
        Assert.Equal(0, f.VideoPlayer1.videoCurrentTime)

        ' Steps of 100 ms, fast moves of a second.
        Click(f.btnFastFwd)
        ' From 0: fast forward +1000, two steps +200, one back -100, giving 1100; fast rewind then
        ' gives 100.
        Click(f.btnVideoFwd)
        Click(f.btnVideoFwd)
        Click(f.btnVideoRewind)
        Assert.Equal(1100, f.VideoPlayer1.videoCurrentTime)
        Click(f.btnFastRwn)
        Assert.Equal(100, f.VideoPlayer1.videoCurrentTime)

        ' The timeline: the bar and its ticks stay inside the panel's margins; each marker sits over its time.
        Dim w As Integer = f.TimelinePanel.Width
        Run(f, "TimelinePanel_Paint", f.TimelinePanel, New PaintEventArgs(f.TimelinePanel.CreateGraphics(), f.TimelinePanel.ClientRectangle))
        ' The bar runs from x 25 to w-25, so 1000 of 3000 ms falls at 25+(w-50)\3. The marker's
        ' point sits 12 px inside its Left, and the range allows 1 px of rounding.
        Assert.InRange(f.lblClipEnd.Left + 12, 25 + (w - 50) \ 3 - 1, 25 + (w - 50) \ 3 + 1)
        Dim bmp As New Bitmap(w, f.TimelinePanel.Height)
        f.drawVideoSlider(Graphics.FromImage(bmp))
        ' Any column holding a pure red pixel counts as a tick. The first must be at x 25 and the
        ' last no further right than w-25.
        Dim ticks = Enumerable.Range(0, w).Where(Function(x) Enumerable.Range(0, bmp.Height).Any(Function(y) bmp.GetPixel(x, y).ToArgb() = Color.Red.ToArgb())).ToList()
        Assert.True(ticks.Count > 2)
        Assert.Equal(25, ticks.First())
        Assert.InRange(ticks.Last(), w - 40, w - 25)

        ' Drag the end marker right, then move it by steps: the player follows it.
        Dim endLeft As Integer = f.lblClipEnd.Left
        ' Grabbing at x 12 and moving by (w-50)\3 drags the marker a third of the bar, about 1000
        ' ms, so the end goes from 1000 to about 2000; 1800 to 2100 allows for pixel rounding.
        Run(f, "lblClipEnd_MouseDown", f.lblClipEnd, Mouse(12))
        Run(f, "lblClipEnd_MouseMove", f.lblClipEnd, Mouse(12 + (w - 50) \ 3))
        Run(f, "lblClipEnd_MouseUp", f.lblClipEnd, Mouse(12 + (w - 50) \ 3))
        Dim clipEnd As Long = GetField(f, "videoClipEnd")
        Assert.InRange(clipEnd, 1800L, 2100L)
        Assert.Equal(CInt(clipEnd), f.VideoPlayer1.videoCurrentTime)
        ' With the end marker selected, a step moves it by 100 ms.
        Click(f.btnVideoFwd)
        clipEnd += 100
        Assert.Equal(clipEnd, GetField(f, "videoClipEnd"))
        Run(f, "TimelinePanel_Paint", f.TimelinePanel, New PaintEventArgs(f.TimelinePanel.CreateGraphics(), f.TimelinePanel.ClientRectangle))
        Assert.True(f.lblClipEnd.Left > endLeft)
        Run(f, "lblClipStart_MouseDown", f.lblClipStart, Mouse(14))
        Run(f, "lblClipStart_MouseUp", f.lblClipStart, Mouse(14))
        ' Once clicked, the start marker is the one that moves: a second forward to 1001 ms.
        Click(f.btnFastFwd)
        Assert.Equal(1001L, GetField(f, "videoClipStart"))

        ' Play the segment: it stops at the clip end.
        Click(f.btnPlaySegment)
        Pump(150)
        Assert.InRange(f.VideoPlayer1.videoCurrentTime, 1001, CInt(clipEnd))
        ' Waits the segment's length plus 300 ms; the time must stop within 400 ms past the end
        ' and then stay there.
        Pump(CInt(clipEnd) - 1001 + 300)
        t = f.VideoPlayer1.videoCurrentTime
        Assert.InRange(t, CInt(clipEnd), CInt(clipEnd) + 400)
        Pump(200)
        Assert.Equal(t, f.VideoPlayer1.videoCurrentTime)
        Assert.False(GetField(f, "isPlaySegment"))

        ' Original size and fit to window.
        f.RadioOriginal.Checked = True
        ' playerPreviewType is 1 for original size and -1 for fit.
        Assert.Equal(1, f.VideoPlayer1.playerPreviewType)
        f.RadioFit.Checked = True
        Assert.Equal(-1, f.VideoPlayer1.playerPreviewType)

        ' Rename the clip.
        Answer(Sub(d)
                   d.Controls.OfType(Of TextBox)().First().Text = "beach walk"
                   CType(d.AcceptButton, Button).PerformClick()
               End Sub)
        Run(f, "Label9_Click", f.Label9, EventArgs.Empty)
        Assert.Equal("beach walk", f.Label9.Text)
        Assert.Equal("beach walk", GetField(f, "clipName"))

        ' Drop another file on the player.
        Dim other As String = MakeAvi("other.avi", 20)
        Dim onDrop As Reflection.MethodInfo = GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        ' OnDragDrop is invoked on the player itself; the 20 frames give 2000 ms.
        onDrop.Invoke(f.VideoPlayer1, {New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {other}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
        Assert.Equal("other", f.Label9.Text)
        Assert.Equal(2000, f.VideoPlayer1.videoDuration)
        Assert.Equal(other, GetField(f, "s_VideoFilepath"))

        ' Back, and return to the open video.
        Run(f, "LinkLabel9_LinkClicked", f.LinkLabel9, Link(f.LinkLabel9))
        ' LinkLabel9 leads back to PanelVideo, and Link1VideoOpen returns to the preview panel.
        Assert.Same(f.PanelVideo, GetField(f, "ActivePanel"))
        Run(f, "Link1VideoOpen_LinkClicked", f.Link1VideoOpen, Link(f.Link1VideoOpen))
        Assert.Same(f.PanelVideoPreview, GetField(f, "ActivePanel"))
    End Sub

    <Fact>
    Public Sub FrameOnShowIsSavedAsJpegGifBmpAndPng()
        Dim f As MainForm = NewMainForm()
        Answer(Pick(MakeAvi("frames.avi", 30)))
        Click(f.buttonOpenVideo)
        Click(f.btnVideoStop)
        Click(f.btnFastFwd)
        Click(f.btnVideoFwd)
        Click(f.btnVideoFwd)
        ' Stop, one fast forward and two steps give 1200 ms, which is frame 12 at 10 fps.
        Dim formats() As ImageFormat = {ImageFormat.Jpeg, ImageFormat.Gif, ImageFormat.Bmp, ImageFormat.Png}
        For i As Integer = 1 To 4
            ' i picks both the extension and the 1-based type index, in the same order as formats.
            Dim file As String = dir & "/frame" & i & "." & {"jpg", "gif", "bmp", "png"}(i - 1)
            ' Deleted first so that the file checked is the one written by this save.
            If IO.File.Exists(file) Then IO.File.Delete(file)
            Answer(Pick(file, i))
            Run(f, "linkSaveVideoFrame_LinkClicked", f.linkSaveVideoFrame, Link(f.linkSaveVideoFrame))
            Using img As New Bitmap(file)
                ' Formats are compared by Guid rather than as objects.
                Assert.Equal(formats(i - 1).Guid, img.RawFormat.Guid)
                Assert.Equal(New Size(160, 120), img.Size)
                ' Frame 12 is on show: blue 192.
                If i >= 3 Then Assert.Equal(Color.FromArgb(200, 50, 192).ToArgb(), img.GetPixel(80, 60).ToArgb())
                If i = 1 Then Assert.InRange(CInt(img.GetPixel(80, 60).B), 184, 200)
            End Using
            ' No pictures left where the next file dialog opens: its thumbnail thread would start.
            IO.File.Delete(file)
        Next
    End Sub

    <Fact>
    Public Sub MarkedClipIsCutIntoTheScrapbook()
        Dim f As MainForm = NewMainForm()
        ' 60 frames make 6000 ms.
        Answer(Pick(MakeAvi("cut.avi", 60)))
        Click(f.buttonOpenVideo)
        Click(f.btnVideoPause)
        ' Marks 1001 to 3000: the start marker a second on, the end marker (2000) a second on.
        Run(f, "lblClipStart_MouseDown", f.lblClipStart, Mouse(14))
        Run(f, "lblClipStart_MouseUp", f.lblClipStart, Mouse(14))
        Click(f.btnFastFwd)
        Run(f, "lblClipEnd_MouseDown", f.lblClipEnd, Mouse(12))
        Run(f, "lblClipEnd_MouseUp", f.lblClipEnd, Mouse(12))
        Click(f.btnFastFwd)
        Dim file As String = AppDomain.CurrentDomain.BaseDirectory & "scrapbook/cut.wmv"
        If IO.File.Exists(file) Then IO.File.Delete(file)
        ' Run returns what prep_WMV_clip returns, the name of the cut file in the scrapbook.
        Assert.Equal("cut.wmv", Run(f, "prep_WMV_clip"))
        Using avi As New VideoStandIns.AviReader(file)
            ' Frames 10 (1000 ms) to 30 (3000 ms), and as much sound.
            Assert.Equal(21, avi.Frames)
            ' Byte 40 is the first blue byte: frame 10 gives 160, and frame 30 gives 480 mod 256,
            ' which is 224.
            Assert.Equal(160, avi.Frame(0)(40))
            Assert.Equal(CByte(30 * 16 Mod 256), avi.Frame(20)(40))
            ' Bytes divided by 2 give samples, and samples divided by 22.05 give milliseconds.
            Assert.InRange(avi.Audio.Length / 2 / 22.05, 2000, 2200)
        End Using
        Assert.Equal(2100L, GetField(f, "videoClipLength"))
    End Sub

    <Fact>
    Public Sub WebcamCapturesAndTheCaptureOpensInTheVideoPanel()
        Dim f As MainForm = NewMainForm()
        Click(f.buttonVideoWebCam)
        Assert.Same(f.WebcamPanel, GetField(f, "ActivePanel"))
        Assert.Equal("Webcam is active.", f.Link1VideoOpen.Text)
        ' Unchecking must stop the preview and checking must restart it.
        f.chkWebcamOn.Checked = False
        Assert.False(f.VideoDxCapture1.videoPreview)
        f.chkWebcamOn.Checked = True
        Assert.True(f.VideoDxCapture1.videoPreview)
        Run(f, "LinkLabel12_LinkClicked", f.LinkLabel12, Link(f.LinkLabel12))
        Run(f, "LinkLabel13_LinkClicked", f.LinkLabel13, Link(f.LinkLabel13))

        Click(f.btnVidCapture_Start)
        ' Device status reads 1 while recording, 2 while paused and 0 once stopped.
        Assert.Equal(1, f.VideoDxCapture1.GetDeviceStatus())
        Assert.Equal("recording...", f.lblCaptureStatus.Text)
        Pump(500)
        Click(f.btnVidCapture_Pause)
        Assert.Equal(2, f.VideoDxCapture1.GetDeviceStatus())
        Assert.Equal("recording PAUSED ...", f.lblCaptureStatus.Text)
        ' About 1000 ms are recorded in all; the paused second must be left out, hence the 1000 to
        ' 1800 ms range below.
        Pump(1000)
        Click(f.btnVidCapture_Start)
        Assert.Equal(1, f.VideoDxCapture1.GetDeviceStatus())
        Pump(500)
        Click(f.btnVidCapture_Stop)
        Assert.Equal(0, f.VideoDxCapture1.GetDeviceStatus())
        Assert.Equal("", f.lblCaptureStatus.Text)

        ' Use the captured video: it opens in the video panel, without the paused second.
        Click(f.Button3)
        Assert.Same(f.PanelVideoPreview, GetField(f, "ActivePanel"))
        Assert.Equal("1 video opened.", f.Link1VideoOpen.Text)
        Assert.Equal("webcam_video", f.Label9.Text)
        Assert.Equal(160, f.VideoPlayer1.videoWidth)
        Assert.InRange(f.VideoPlayer1.videoDuration, 1000, 1800)
    End Sub
End Class
