' Runs the form's photo and video panels: navigation links switch panels, and dragging a marquee
' over the photo crops the image. Photo actions save the image under the scrapbook folder, post it
' to the locker server, email it, save it in a chosen format, or pass it through the clipboard to
' an edit dialog. Video actions open a file into the player and step the playhead or clip markers
' by 100. Sending copies videoClipStart..videoClipEnd into a WMV clip, uploads it and requests
' conversion. isSelecting, lastMousePos and the selection rectangles tie the mouse handlers
' together, and flagCancelled links the cancel button to the copy loop and the sender.
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.IO
Imports UltraID3Lib

Imports System.Net
Imports System.Threading
Imports System.Data
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Web


Partial Public Class MainForm
Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Without a Handles clause this runs only if attached by AddHandler; LinkLabel7 clicks reach
    ''' LinkLabel7_LinkClicked_1, which performs the same switch.
    ''' </summary>
    Private Sub LinkLabel7_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        SwitchPanels(PanelFront)
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        SwitchPanels(PanelFront)
    End Sub

    Private Sub LinkLabel8_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        SwitchPanels(PanelGetAudio)

    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        SwitchPanels(PanelGetAudio)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        SwitchPanels(PanelFront)
    End Sub

    ''' <summary>
    ''' The title shows the current picture name, so it matches the image on the photo panel.
    ''' </summary>
    Private Sub link1PicOpen_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles link1PicOpen.LinkClicked
        SwitchPanels(PhotoPanel)
        setTitle(s_PicName)
    End Sub

    ''' <summary>
    ''' Focusing and selecting all on hover lets the user type over the old number without clicking;
    ''' MouseLeave drops the highlight with Select(0, 0).
    ''' </summary>
    Private Sub cmbPhotoNum_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPhotoNum.MouseEnter
        Me.cmbPhotoNum.Focus()
        Me.cmbPhotoNum.SelectAll()
    End Sub

    Private Sub cmbPhotoNum_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPhotoNum.MouseLeave
        Me.cmbPhotoNum.Select(0, 0)
    End Sub

    ''' <summary>
    ''' Selection starts only in AutoSize mode, where the box is sized to the image, so mouse
    ''' coordinates match the image's pixel coordinates that the crop later draws with
    ''' GraphicsUnit.Pixel.
    ''' </summary>
    Private Sub Pic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic.MouseDown
        If Pic.SizeMode = PictureBoxSizeMode.AutoSize Then 'ready to make selections

            lastMousePos.X = e.X
            lastMousePos.Y = e.Y
            isSelecting = True
        End If
    End Sub

    ''' <summary>
    ''' A plain click leaves width or height at zero, so the flag is reset and the image is left
    ''' untouched.
    ''' </summary>
    Private Sub Pic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic.MouseUp
        If selectionRect.Width = 0 Or selectionRect.Height = 0 Then
            isSelecting = False
            Exit Sub
        End If

        If isSelecting Then 'hide the marquee on MouseUp
            Dim g As Graphics = Pic.CreateGraphics

            ' The marquee is a pen outline on the rectangle's edge; repainting the image over a
            ' rectangle 2 pixels larger covers the outline, and the -2 restores the true bounds
            ' before cropping.
            selectionRect.Inflate(2, 2)
            g.DrawImage(Pic.Image, selectionRect, selectionRect, GraphicsUnit.Pixel)
            g.Dispose()

            selectionRect.Inflate(-2, -2)

            ' Selections of 128 square pixels or less are ignored as accidental drags: 10x12 = 120
            ' is skipped, 12x12 = 144 is cropped.
            If selectionRect.Width * selectionRect.Height > 128 Then
                'crop image and put it in the buffer

                Dim my_bmp As New Bitmap(selectionRect.Width, selectionRect.Height)
                Dim g2 As Graphics = Graphics.FromImage(my_bmp)
                ' dRect keeps the selection's size but starts at 0,0, so the selected area lands
                ' at the bitmap's top-left corner.
                Dim dRect As Rectangle = selectionRect
                dRect.X = 0
                dRect.Y = 0

                g2.DrawImage(Pic.Image, dRect, selectionRect, GraphicsUnit.Pixel)

                ' The new Pic image comes from Clipboard.GetImage rather than my_bmp, which is
                ' disposed a few lines later; the clipboard is then emptied.
                Clipboard.SetImage(my_bmp)

                Pic.Image = Clipboard.GetImage
                Clipboard.Clear()

                my_bmp.Dispose()
                g2.Dispose()
            End If

            isSelecting = False
            selectionRect = Rectangle.Empty
        End If
    End Sub

    ''' <summary>
    ''' The rectangle is normalised from the drag start and the current point. Start (50,40) with
    ''' the mouse at (20,70) gives dx 30 and dy -30, so x0 is 20, y0 is 40, and the size is 30x30.
    ''' </summary>
    Private Sub Pic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic.MouseMove

        If isSelecting Then 'monitor mouse movements and draw the marquee if button is down
            Dim dx As Integer = lastMousePos.X - e.X
            Dim dy As Integer = lastMousePos.Y - e.Y
            Dim x0 As Integer
            Dim y0 As Integer

            If lastMousePos.X < e.X Then x0 = lastMousePos.X Else x0 = e.X
            If lastMousePos.Y < e.Y Then y0 = lastMousePos.Y Else y0 = e.Y

            selectionRect.X = x0
            selectionRect.Y = y0
            selectionRect.Width = Math.Abs(dx)
            selectionRect.Height = Math.Abs(dy)

            ' selectionEraseRect grows into the union of every marquee drawn in this drag, plus a
            ' 2-pixel margin each move. Repainting it from Pic.Image therefore wipes earlier
            ' outlines even after the selection shrinks.
            selectionEraseRect = Rectangle.Union(selectionRect, selectionEraseRect)
            selectionEraseRect.Inflate(2, 2)

            Dim g As Graphics = Pic.CreateGraphics

            g.DrawImage(Pic.Image, selectionEraseRect, selectionEraseRect, GraphicsUnit.Pixel) 'erase previous marquee
            g.DrawRectangle(Pens.Red, selectionRect) 'draw new marquee

            ' The size label is drawn twice: black 1 pixel lower-right as a shadow, then tan on
            ' top. It is drawn only when both sides exceed 8 pixels.
            If selectionRect.Width > 8 And selectionRect.Height > 8 Then 'draw text, if there is enough space to draw it in the selection area
                Dim dFont As New Font("Arial", 8, FontStyle.Regular) 'draw text (on dropdown shadow)
                g.DrawString("" & selectionRect.Width & "x" & selectionRect.Height, dFont, Brushes.Black, selectionRect.X + 2, selectionRect.Y + 2)
                g.DrawString("" & selectionRect.Width & "x" & selectionRect.Height, dFont, Brushes.Tan, selectionRect.X + 1, selectionRect.Y + 1)
                dFont.Dispose()
            End If

            g.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The picture is written as a PNG under the scrapbook folder before upload; a message appears
    ''' only when HttpPost returns True.
    ''' </summary>
    Private Sub btnPostToLocker_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPostToLocker.Click
        Dim s_picFilepath As String = App_Path() & "scrapbook/" & s_PicName & ".png"
        Me.Pic.Image.Save(s_picFilepath)

        If HttpPost(s_LockerServer, s_picFilepath, "image/png", "1") Then
            MsgBox("Image stored successfully in your on-line locker at " & s_LockerServer, MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub btnPhotoSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPhotoSend.Click

        ' Drops the last four characters, e.g. "beach.jpg" becomes "beach". A name shorter than
        ' four characters makes Substring throw.
        Dim sPicBaseName As String = s_PicName.Substring(0, s_PicName.Length - 4)

        Dim sFilePath As String = App_Path() & "scrapbook/" & sPicBaseName & ".png"


        ' Both checks come before anything is saved, so a failed login or number check leaves no
        ' file and sends nothing.
        If Not UserAuth() Then Exit Sub
        If Not userData(Me.cmbPhotoNum.Text) Then Exit Sub

        Me.Pic.Image.Save(sFilePath)

        ' The text-message request is made only after the upload succeeds. Its query values are
        ' URL-encoded, with ".jpg" appended after the encoded base name.
        If HttpPost(s_LockerServer, sFilePath, "image/png", "1") Then
            setTitle("sending text message...")
            Try
                Dim request As System.Net.HttpWebRequest = WebRequest.Create("http://" & s_LockerServer & "/mediastudio/sendtophone_pic.php?user=" & HttpUtility.UrlEncode(s_username) & "&phone=" & HttpUtility.UrlEncode(Me.cmbPhotoNum.Text) & "&file=" & HttpUtility.UrlEncode(sPicBaseName) & ".jpg")
                request.Method = "GET"

                ' The whole reply text is shown to the user; any exception from the request or the
                ' read is caught and reported instead.
                Dim resp As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
                Dim objReader As New StreamReader(resp.GetResponseStream)

                Dim serverResponse As String = objReader.ReadToEnd

                objReader.Close()

                logToFile("SEND IMAGE, TO: " & Me.cmbPhotoNum.Text & ", FILE: " & s_PicName)
                MsgBox("Text message sent: " & serverResponse, MsgBoxStyle.Information)
            Catch ex1 As Exception
                MsgBox("Error while sending a picture: " & ex1.Message & vbCrLf & "Please check your settings and try again.", MsgBoxStyle.Exclamation)
            End Try
        End If

        ' The title is reset and the number is remembered whether or not the upload or the message
        ' succeeded.
        setTitle("")

        'add phone num to memory
        AddPhone(Me.cmbPhotoNum.Text)
    End Sub

    Private Sub linkPicEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkPicEmail.LinkClicked
        If UserAuth() = False Then Exit Sub

        ' Replaces the last three characters with "png", e.g. "beach.jpg" becomes "beach.png".
        Dim s_picFilepath As String = App_Path() & "scrapbook/" & s_PicName.Substring(0, s_PicName.Length - 3) & "png"               'save into file
        Me.Pic.Image.Save(s_picFilepath)

        Dim s_mailto As String = ""

        ' s_mailto is empty, so the mail client opens with no recipient. The body links to the
        ' picture's locker folder, built from the username's first letter and the username, and
        ' the attachment parameter quotes the local path.
        Dim s_mailurl As String = "mailto:" & s_mailto & "?subject=message%20from%20" & s_username & "&body=[enter your message here]%0a%0d%0a%0dhttp://" & _
                                                                    s_LockerServer & "/u/_" & s_username.Substring(0, 1) & "/" & s_username & _
                                                                    "/_mypictures/" & s_PicName & "&attachment=""" & _
                                                                    s_picFilepath & """"
        OpenURL(s_mailurl)

        ' The upload happens after the mail client is opened, and its result is not checked.
        HttpPost(s_LockerServer, s_picFilepath, "image/png", "1")
    End Sub

    Private Sub linkPicSaveAs_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkPicSaveAs.LinkClicked
        ' The ShowDialog result is not used; a cancelled dialog leaves FileName empty, which the
        ' check below treats as "do nothing".
        Dim oSave As New SaveFileDialog()
        Dim format As ImageFormat = ImageFormat.Jpeg

        With oSave
            .DefaultExt = "png"
            .Filter = "JPEG|*.jpg|GIF|*.gif|Bitmap (BMP)|*.bmp|PNG|*.png|Windows Icon|*.ico"
            .ShowDialog()

            If .FileName <> "" Then
                ' FilterIndex is 1-based and follows the order of the Filter pairs, so picking
                ' "PNG", the fourth pair, gives 4 and ImageFormat.Png.
                Select Case .FilterIndex
                    Case 1
                        format = ImageFormat.Jpeg
                    Case 2
                        format = ImageFormat.Gif
                    Case 3
                        format = ImageFormat.Bmp
                    Case 4
                        format = ImageFormat.Png
                    Case 5
                        format = ImageFormat.Icon
                End Select

                Me.Pic.Image.Save(.FileName, format)
                clearThumbnails()
                ' Thumbnails reload from the saved file's folder: the path up to the last slash or
                ' backslash, e.g. "C:\pics\a.png" gives "C:\pics".
                loadThumbnails(.FileName.Substring(0, .FileName.LastIndexOfAny("\/".ToCharArray())))
            End If

            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' The image reaches the edit dialog and returns from it through the clipboard; Pic is replaced
    ''' only when the dialog was not cancelled.
    ''' </summary>
    Private Sub linkPicFix_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkPicFix.LinkClicked
        Dim dlgPhotoEdit As New PhotoEditDlg

        Clipboard.SetImage(Me.Pic.Image)
        dlgPhotoEdit.ShowDialog()

        If Not dlgPhotoEdit.cancelled Then
            Me.Pic.Image = Clipboard.GetImage
            Clipboard.Clear()
        End If
        dlgPhotoEdit.Dispose()
    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click

    End Sub

    ''' <summary>
    ''' FileName is cleared first so that cancelling leaves it empty and the check below skips
    ''' opening.
    ''' </summary>
    Private Sub buttonOpenVideo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonOpenVideo.Click

        With Me.OpenFileDlg

            .Title = "Open a video file (My Phone Media Studio)"
            .Filter = "All supported video types|*.avi;*.wmv;*.asf;*.mpg;*.mpe;*.mpeg;*.mov|AVI (DivX, XviD, MS MPEG4, Uncompressed, Cinepak and other)|*.avi|WMV (Windows Media Video)|*.wmv|MPG (MPEG-1 and MPEG-2 Video)|*.mpg;*.mpeg;*.mpe|Windows ASF|*.asf|MOV (Apple QuickTime)|*.mov"
            .FileName = ""
            .ShowDialog()

            If .FileName <> "" Then 'x file was selected
                SwitchPanels(PanelVideoPreview)
                Try
                    ' Playback starts and the clip labels appear only when openVideoFile returns
                    ' True; the timeline is repainted in every case.
                    If openVideoFile(.FileName) = True Then
                        Me.Link1VideoOpen.Visible = True
                        Me.Link1VideoOpen.Text = "1 video opened."
                        Me.lblClipStart.Visible = True
                        Me.lblClipEnd.Visible = True

                        Me.VideoPlayer1.Play()

                        isPlaySegment = False
                        isVideoPlaying = True
                    End If
                Catch ex1 As Exception
                    MsgBox("Possible problem while attempting to open this video." & vbCrLf & ex1.Message, MsgBoxStyle.Information)
                End Try
                Me.TimelinePanel.Invalidate()
            End If

        End With

    End Sub

    ''' <summary>
    ''' Leaving the preview stops and closes the player, hides the clip labels and turns off capture
    ''' preview; any exception is shown as a message.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        SwitchPanels(PanelVideo)
        Try
            VideoPlayer1.Stop()
            VideoPlayer1.CloseFile()

            Me.Link1VideoOpen.Visible = False
            Me.lblClipStart.Visible = False
            Me.lblClipEnd.Visible = False

            setTitle("")

            Me.VideoDxCapture1.videoPreview = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnVideoPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVideoPlay.Click
        Try
            isPlaySegment = False
            isVideoPlaying = True
            Me.VideoPlayer1.Play()
        Catch ex As Exception
            MsgBox("Possible problems with playing this video." & vbCrLf & ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


    ''' <summary>
    ''' Playback starts at the clip's start marker with isPlaySegment set; isVideoPlaying is left as
    ''' it was.
    ''' </summary>
    Private Sub btnPlaySegment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlaySegment.Click
        Me.VideoPlayer1.Seek(videoClipStart)
        isPlaySegment = True
        Me.VideoPlayer1.Play()
    End Sub

    Private Sub btnVideoPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVideoPause.Click
        Me.VideoPlayer1.Pause()
        isVideoPlaying = False
        isPlaySegment = False
    End Sub

    Private Sub btnVideoStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVideoStop.Click
        Me.VideoPlayer1.Stop()
        isPlaySegment = False
        isVideoPlaying = False
    End Sub

    ''' <summary>
    ''' lastVideoMarker selects what moves: 0 the playhead, 1 the start marker, 2 the end marker.
    ''' Each press moves it back 100 and seeks there, e.g. videoClipStart 5000 becomes 4900 and the
    ''' preview shows that point. Other values only refresh.
    ''' </summary>
    Private Sub btnVideoRewind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVideoRewind.Click
        Select Case lastVideoMarker
            Case 0: Me.VideoPlayer1.Seek(Me.VideoPlayer1.videoCurrentTime - 100)
            Case 1: videoClipStart -= 100
                Me.VideoPlayer1.Seek(videoClipStart)
            Case 2: videoClipEnd -= 100
                Me.VideoPlayer1.Seek(videoClipEnd)
        End Select

        Me.VideoPlayer1.Refresh()
        Me.TimelinePanel.Invalidate()
    End Sub

    ''' <summary>
    ''' Mirrors the rewind button: the selected playhead or marker moves forward by 100, and the
    ''' player seeks to it.
    ''' </summary>
    Private Sub btnVideoFwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVideoFwd.Click
        Select Case lastVideoMarker
            Case 0: Me.VideoPlayer1.Seek(Me.VideoPlayer1.videoCurrentTime + 100)
            Case 1: videoClipStart += 100
                Me.VideoPlayer1.Seek(videoClipStart)
            Case 2: videoClipEnd += 100
                Me.VideoPlayer1.Seek(videoClipEnd)
        End Select

        Me.VideoPlayer1.Refresh()
        Me.TimelinePanel.Invalidate()
    End Sub

    Private Sub LinkLabel9_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        SwitchPanels(PanelVideo)
    End Sub

    Private Sub LinkLabel7_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        SwitchPanels(PanelFront)
    End Sub

    ''' <summary>
    ''' After a stop the player seeks to frame 1 and refreshes, so a frame stays on screen.
    ''' </summary>
    Private Sub VideoPlayer1_OnStop(ByVal sender As Object, ByVal e As System.EventArgs) Handles VideoPlayer1.OnStop
        Me.VideoPlayer1.SeekToFrame(1)
        Me.VideoPlayer1.Refresh()
    End Sub

    ''' <summary>
    ''' The extension test is case-insensitive through ToLower, so "CLIP.AVI" is accepted.
    ''' </summary>
    Private Sub VideoPlayer1_OnDropFiles(ByVal sender As System.Object, ByVal e As AxSelnoBex._IVideoPlayerEvents_OnDropFilesEvent) Handles VideoPlayer1.OnDropFiles

        If e.fileName.ToLower.EndsWith(".mpg") Or e.fileName.ToLower.EndsWith(".mpe") Or e.fileName.ToLower.EndsWith(".mpeg") Or e.fileName.ToLower.EndsWith(".asf") Or e.fileName.ToLower.EndsWith(".wmv") Or _
                e.fileName.ToLower.EndsWith(".mov") Or e.fileName.ToLower.EndsWith(".avi") Or e.fileName.ToLower.EndsWith(".") Then

            Me.VideoPlayer1.OpenFile(e.fileName)
            Me.VideoPlayer1.SeekToFrame(0)
            Me.VideoPlayer1.Refresh()

            ' When the previous clip length exceeds the new file's duration, the clip becomes a
            ' third of it and the end marker moves there: duration 9000 gives 3000. videoClipStart
            ' is not changed.
            If videoClipLength > VideoPlayer1.videoDuration Then
                videoClipLength = CType(VideoPlayer1.videoDuration / 3, Long)
                videoClipEnd = videoClipLength
            End If

            s_VideoFilepath = e.fileName
            Dim currentFile As New System.IO.FileInfo(e.fileName)
            ' clipName is the file name without its last extension, e.g. "trip.mov" gives "trip";
            ' prep_WMV_clip later names the WMV clip from it.
            clipName = currentFile.Name.Substring(0, currentFile.Name.LastIndexOf("."))
            Me.Label9.Text = clipName
            Me.Link1VideoOpen.Visible = True
            Me.TimelinePanel.Invalidate()
        Else
            MsgBox("Not a video file.", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' The player fills the top half, with the progress bar below it and the timeline below that.
    ''' The timeline moves down by the bar's height while the bar is visible. Panel11 sits 142 left
    ''' of centre and 37 above the bottom.
    ''' </summary>
    Private Sub PanelVideoPreview_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelVideoPreview.Resize
        With Me.PanelVideoPreview

            Me.RadioOriginal.Left = .Width - 100
            Me.RadioFit.Left = Me.RadioOriginal.Left

            Me.Panel12.Size = New Size(.Width, .Height / 2)

            Me.VideoPlayer1.Height = Me.Panel12.Height - 2
            Me.VideoPlayer1.Width = Me.Panel12.Width

            Me.VideoProgressBar.Top = Me.Panel12.Top + Me.Panel12.Height
            Me.VideoProgressBar.Width = Me.Panel12.Width

            Me.TimelinePanel.Top = Me.VideoProgressBar.Top + 1
            If Me.VideoProgressBar.Visible Then Me.TimelinePanel.Top += Me.VideoProgressBar.Height

            Me.TimelinePanel.Width = Me.Panel12.Width

            Me.Panel11.Left = .Width / 2 - 142
            Me.Panel11.Top = .Height - 37
        End With
    End Sub

    ''' <summary>
    ''' Switching radios raises CheckedChanged on both buttons, so fixVideoSize runs once for each.
    ''' </summary>
    Private Sub RadioOriginal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioOriginal.CheckedChanged
        Call fixVideoSize()
    End Sub

    Private Sub RadioFit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioFit.CheckedChanged
        Call fixVideoSize()
    End Sub

    ''' <summary>
    ''' Copies s_VideoFilepath from videoClipStart to videoClipEnd into scrapbook\clipName.wmv by
    ''' reading raw frames and audio chunks from one object and writing them to another. Returns the
    ''' clip's file name, or Nothing after an exception, in which case flagCancelled is also set.
    ''' </summary>
    Private Function prep_WMV_clip() As String
        Dim s_clipName As String = clipName & ".wmv"
        Dim s_clipPath As String = ""
        Dim startTime As Integer
        Dim finishTime As Integer
        Dim isAudioOver As Boolean = False
        Dim isVideoOver As Boolean = False
        Dim isEndOfFile As Boolean = False

        Dim sourceVideo As VelriVan.VideoFile = CreateObject("VelriVan.VideoFile")
        Dim clipVideo As VelriVan.VideoFile = CreateObject("VelriVan.VideoFile")

        sourceVideo.Register("Sample Licensee", "YOUR_LICENSE_KEY")
        clipVideo.Register("Sample Licensee", "YOUR_LICENSE_KEY")

        sourceVideo.OpenFile(s_VideoFilepath)

        ' videoClipLength first holds the full source duration; after the copy it is replaced by
        ' the clip's own duration, which Button2_Click_1 sends as ET.
        videoClipLength = sourceVideo.videoDuration
        clipVideo.hasAudio = sourceVideo.hasAudio
        clipVideo.hasVideo = sourceVideo.hasVideo

        Dim i_profile As Integer = 1

        ' Exit For leaves i_profile at the first profile whose name contains "256 Kbps". If a full
        ' pass finds no match, i_profile ends at GetWMVProfileCount + 1, one past the last
        ' profile, and the first profile is used.
        For i_profile = 1 To clipVideo.GetWMVProfileCount
            clipVideo.SetWMVProfileNum(i_profile)
            Dim s_name As String

            s_name = clipVideo.GetWMVProfileName

            If s_name.Contains("256 Kbps") Then Exit For
        Next
        If i_profile > clipVideo.GetWMVProfileCount Then i_profile = 1
        clipVideo.SetWMVProfileNum(i_profile)

        ' A source with no audio frequency gives a video-only clip, and audio counts as finished
        ' from the start, so the loop reads only video.
        If sourceVideo.audioFrequency > 0 Then
            clipVideo.SetAudioArrayFormat(sourceVideo.audioFrequency, sourceVideo.audioChannels)
        Else
            clipVideo.hasAudio = False
            isAudioOver = True
        End If

        ' The clip keeps the source's width, height and frame rate.
        clipVideo.SetVideoArrayFormat(sourceVideo.videoWidth, sourceVideo.videoHeight, sourceVideo.videoFrameRate)

        s_clipPath = App_Path() & "scrapbook\" & s_clipName

        ' Progress is measured from startTime, and the source is positioned there before the first
        ' read.
        startTime = videoClipStart
        sourceVideo.Seek(videoClipStart)
        finishTime = videoClipEnd

        Try
            clipVideo.CreateFile(s_clipPath, VelriVan.FileTypes.ftVideo)

            Me.VideoProgressBar.Visible = True
            Dim currentProgress As Integer

            ' flagCancelled is checked on each pass, and the Application.DoEvents call at the
            ' bottom lets a click on the cancel button be handled during the copy.
            While Not isEndOfFile And Not flagCancelled
                If sourceVideo.videoCurrentTime > finishTime Then isVideoOver = True
                If sourceVideo.audioCurrentTime > finishTime Then isAudioOver = True

                ' Video is read while its time is not ahead of audio, or once audio is finished. A
                ' stream counts as over when its time passes finishTime, when a read returns
                ' Nothing, or when it returns an empty array.
                If (sourceVideo.videoCurrentTime <= sourceVideo.audioCurrentTime Or isAudioOver) And isVideoOver = False Then
                    Dim im() As Byte

                    im = Nothing
                    im = sourceVideo.ReadVideo
                    If im Is Nothing Then
                        isVideoOver = True
                    End If
                    If Not isVideoOver Then
                        If im.GetLength(0) < 1 Then isVideoOver = True : Beep()
                    End If

                    If Not isVideoOver Then clipVideo.WriteVideo(im)
                End If

                If (sourceVideo.videoCurrentTime > sourceVideo.audioCurrentTime Or isVideoOver) And isAudioOver = False Then
                    Dim au() As Byte

                    au = Nothing
                    au = sourceVideo.ReadAudio(2308)
                    If au Is Nothing Then
                        isAudioOver = True
                    End If

                    If Not isAudioOver Then
                        If au.GetLength(0) < 1 Then isAudioOver = True
                    End If
                    If Not isAudioOver Then clipVideo.WriteAudio(au)
                End If

                ' Progress is the share of the trimmed range already read. For example, with
                ' startTime 2000, finishTime 12000 and a current time of 7000, it reports 50.
                ' finishTime must differ from startTime, or the quotient is not finite and the
                ' Integer conversion throws into the Catch below. The Min caps the bar at 100,
                ' because reading continues until a time passes finishTime.
                currentProgress = 100 * (sourceVideo.videoCurrentTime - startTime) / (finishTime - startTime)
                Me.VideoProgressBar.Value = Math.Min(100, currentProgress)
                ' The title shows the unclamped value, so it can read above 100 on the last
                ' passes.
                setTitle("send video to phone, processing: " & currentProgress & "%")

                If isVideoOver And isAudioOver Then
                    Exit While
                End If
                Application.DoEvents()
            End While

            setTitle("")
            Me.VideoProgressBar.Visible = False

            ' Both objects are closed only after the clip's duration is read, and the name is
            ' returned for the upload.
            videoClipLength = clipVideo.videoDuration

            clipVideo.CloseFile()
            sourceVideo.CloseFile()
            Return s_clipName
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ' No clip was made, so the send is cancelled as if by btnVideoCancel.
            flagCancelled = True
            clipVideo.CloseFile()
            sourceVideo.CloseFile()

        End Try
    End Function

    ''' <summary>
    ''' Authenticates and checks the number, then disables this button and shows the cancel button
    ''' while the clip is built. The upload and conversion request are skipped when the build was
    ''' cancelled or failed.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim s_clipName As String
        Dim s_clipPath As String

        If UserAuth() = False Then Exit Sub
        If userData(Me.cmbVideoNum.Text) = False Then Exit Sub

        Me.btnVideoCancel.Visible = True
        Me.Button2.Enabled = False

        s_clipName = prep_WMV_clip()
        s_clipPath = App_Path() & "scrapbook\" & s_clipName

        If Not flagCancelled AndAlso HttpPost(s_LockerServer, s_clipPath, "video/x-ms-wmv", "1") Then 'file has been placed on the server

            Dim hp_args As String
            Dim specs As String
            Dim s_requestID As String
            Dim server As String = "convert.mediaserver.example"
            Dim port As Integer = 5050

            ' hp_args is a comma-separated key=value list that is URL-encoded as a whole into the
            ' HP parameter.
            hp_args = "newfileupload=yes,d4=" & Me.cmbVideoNum.Text & _
                         ",max_file_size=10485760,userfile=" & _
                         s_clipName & _
                         ",up_username=" & _
                         s_username & _
                         ",agent=ringtoneserver-upload-to-locker"
            specs = "/?"
            ' S points at the uploaded clip in the locker's _myfiles folder. ST is 0 and ET is the
            ' clip length because the uploaded clip is already trimmed and starts at zero.
            specs &= "S=_" & s_username.Substring(0, 1) & "/" & _
                       HttpUtility.UrlEncode(s_username) & "/_myfiles/" & HttpUtility.UrlEncode(s_clipName) & _
                       "&ST=0&ET=" & videoClipLength & _
                       "&VID=YOUR_VENDOR_ID&FM=3gp&TO=" & HttpUtility.UrlEncode(Me.cmbVideoNum.Text) & _
                       "&HP=" & HttpUtility.UrlEncode(hp_args)

            ' For example, a reply ending "...ID%3D7731" yields "7731". Without that marker
            ' LastIndexOf gives -1, and the result is the reply from its fifth character on.
            s_requestID = GetURL_raw(server, port, specs)
            ' The request ID is the text after the last "ID%3D", which is the URL-encoded form of
            ' "ID=", to the end of the reply.
            s_requestID = s_requestID.Substring(s_requestID.LastIndexOf("ID%3D") + 5, s_requestID.Length - s_requestID.LastIndexOf("ID%3D") - 5)

            Me.logToFile("SEND VIDEO, request ID: " & s_requestID & ", TITLE: " & s_clipName & ", TO: " & Me.cmbVideoNum.Text & ", RANGE: " & videoClipStart & "-" & videoClipEnd)
            MsgBox("Video request number: " & s_requestID, MsgBoxStyle.Information)
        End If

        ' This runs whether or not anything was sent. It restores the buttons and clears
        ' flagCancelled so the next send starts fresh; the number is remembered even after a
        ' cancel.
        setTitle("")
        Me.btnVideoCancel.Visible = False
        Me.Button2.Enabled = True
        flagCancelled = False

        'add phone num to memory
        AddPhone(Me.cmbVideoNum.Text)
    End Sub

    ''' <summary>
    ''' Only sets flagCancelled and restores the buttons. The copy loop stops on its next pass, and
    ''' Button2_Click_1 then skips the upload and restores the buttons again.
    ''' </summary>
    Private Sub btnVideoStopConv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVideoCancel.Click
        If MsgBox("Converting a video can be a lengthy process." & vbCrLf & vbCrLf & _
                  "Are you sure you want to cancel?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            flagCancelled = True

            setTitle("")
            Me.btnVideoCancel.Visible = False
            Me.Button2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' A link whose text starts with "Webcam" returns to the webcam panel; any other text returns
    ''' to the file preview.
    ''' </summary>
    Private Sub Link1VideoOpen_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Link1VideoOpen.LinkClicked
        If Me.Link1VideoOpen.Text.StartsWith("Webcam") Then
            SwitchPanels(WebcamPanel)
        Else
            SwitchPanels(PanelVideoPreview)
        End If
        setTitle("")
    End Sub

    ''' <summary>
    ''' Same hover behaviour as the photo number box: focus and select all, so a new number can be
    ''' typed straight over the old one.
    ''' </summary>
    Private Sub cmbVideoNum_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVideoNum.MouseEnter
        Me.cmbVideoNum.Focus()
        Me.cmbVideoNum.SelectAll()
    End Sub

    Private Sub cmbVideoNum_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVideoNum.MouseLeave
        Me.cmbVideoNum.Select(0, 0)
    End Sub


#Region " Windows Form Designer generated code "

#End Region


End Class
