' Drives the ringtone editor and the photo panels of the main form. A selector drawn on Canvas1
' and the selection held by AudioEditor21 are kept in step through the shared fields
' ringtoneSelectionStart, ringtoneSelectionEnd, ringtoneLength, selectorWidth and
' selectionPosition. Mouse drags, arrow keys, the length combo box and the editor's mouse events
' update these fields before the canvas is redrawn. Sending a ringtone saves the selected clip to
' a file, uploads it with HttpPost and then asks a conversion server for a request ID. The photo
' side loads a picture from a file, a screen capture or a thumbnail, lays the thumbnails out in a
' grid and works out the rectangle the picture is drawn in.
Imports BrilaTia
Imports System.Web
Namespace Global.BrilaTia
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Focusing the canvas on hover lets its PreviewKeyDown handler receive arrow keys and Space.
    ''' While a drag is active, playback stops and the selector moves by the horizontal distance
    ''' since the last event. mouseOldX is updated after the move so the next event measures only
    ''' new movement.
    ''' </summary>
    Private Sub Canvas1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Canvas1.MouseMove
        If Canvas1.Focused = False Then Canvas1.Focus()
        If isDragging Then
            If isPlaying Then StopPlay()
            captureSelectionPos(e.X)
            mouseOldX = e.X
            Canvas1.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Starts a drag. Playback stops at once and the press point is recorded, so the first
    ''' MouseMove measures movement from there.
    ''' </summary>
    Private Sub Canvas1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Canvas1.MouseDown
        StopPlay()
        keyPressed = False
        isDragging = True
        mouseOldX = e.X : mouseOldY = e.Y
    End Sub
    ''' <summary>
    ''' On release after a drag, the editor's selection is set from ringtoneSelectionStart and
    ''' ringtoneSelectionEnd, and the chosen clip is played. The seconds are multiplied by 1000
    ''' because SecToSamples is given milliseconds throughout this code. isDragging is cleared
    ''' whether or not a drag was active.
    ''' </summary>
    Private Sub Canvas1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Canvas1.MouseUp

        If isDragging = True Then
            AudioEditor21.Position.StartSelect = AudioEditor21.Position.SecToSamples(ringtoneSelectionStart * 1000)
            AudioEditor21.Position.EndSelect = AudioEditor21.Position.SecToSamples(ringtoneSelectionEnd * 1000)
            AudioEditor21.Position.Selected = True
            Play()
            isPlaying = True
        End If
        isDragging = False
    End Sub
    ''' <summary>
    ''' StopPlay and Play keep isPlaying in step with the editor. Other handlers read the flag to
    ''' decide whether to refresh the canvas or toggle playback.
    ''' </summary>
    Private Sub StopPlay()
        AudioEditor21.Stop()
        isPlaying = False
    End Sub
    Private Sub Play()
        AudioEditor21.Play()
        isPlaying = True
    End Sub
    ''' <summary>
    ''' Moves the selector by the mouse delta and clamps it inside the scale. For example, with
    ''' scaleX 10, scaleWidth 500 and selectorWidth 100, dragging right by 30 from 400 gives 430.
    ''' That is clamped back to 410, so the selector's right edge stays at 510.
    ''' </summary>
    Public Sub captureSelectionPos(ByVal x As Integer)
        selectionPosition = selectionPosition + (x - mouseOldX)
        If selectionPosition < scaleX Then selectionPosition = scaleX
        If selectionPosition + selectorWidth > (scaleX + scaleWidth) Then selectionPosition = scaleX + scaleWidth - selectorWidth
    End Sub
    ''' <summary>
    ''' Shared key handler for the form, the combo boxes, the panel and the canvas. Left and Right
    ''' shift the selection by 0.1 s and keep its length fixed, and Space toggles playback. The
    ''' result is True for these three keys and False for any other key, including Up, Down, PageUp,
    ''' PageDown, Home and End, whose empty cases leave the function result at its default.
    ''' </summary>
    Public Function processKeyDown(ByVal key As System.Windows.Forms.Keys) As Boolean

        Select Case key
            Case Keys.Left
                keyPressed = True
                ' movement on timeline
                If ringtoneSelectionStart > 0.05 Then
                    ringtoneSelectionStart -= 0.1
                    ringtoneSelectionEnd = ringtoneSelectionStart + ringtoneLength
                    ' The selector's pixel position is derived from seconds. With scaleX 10 and
                    ' pixelsPerSecond 20, a start of 3.0 s moved left to 2.9 s places the selector
                    ' at 10 + 58 = 68.
                    selectionPosition = scaleX + ringtoneSelectionStart * pixelsPerSecond
                    AudioEditor21.Position.StartSelect = AudioEditor21.Position.SecToSamples(ringtoneSelectionStart * 1000)
                    AudioEditor21.Position.EndSelect = AudioEditor21.Position.SecToSamples(ringtoneSelectionEnd * 1000)
                    AudioEditor21.Position.Selected = True
                End If
                processKeyDown = True

            Case Keys.Right
                keyPressed = True

                ' Moving right is allowed only while the current end, start plus ringtoneLength,
                ' is still before songLength.
                If (ringtoneSelectionStart + ringtoneLength) < songLength Then
                    ringtoneSelectionStart += 0.1
                    ringtoneSelectionEnd = ringtoneSelectionStart + ringtoneLength
                    selectionPosition = scaleX + ringtoneSelectionStart * pixelsPerSecond
                    AudioEditor21.Position.StartSelect = AudioEditor21.Position.SecToSamples(ringtoneSelectionStart * 1000)
                    AudioEditor21.Position.EndSelect = AudioEditor21.Position.SecToSamples(ringtoneSelectionEnd * 1000)
                    AudioEditor21.Position.Selected = True
                End If
                processKeyDown = True

            Case Keys.Space
                If isPlaying Then StopPlay() Else Play()
                processKeyDown = True

            Case Keys.Up
            Case Keys.Down
            Case Keys.PageUp
            Case Keys.PageDown
            Case Keys.Home
            Case Keys.End
            Case Else
                processKeyDown = False

        End Select
        ' While playing, the canvas is left to the ChangePlayPosition handler, which refreshes it
        ' on each position change.
        If isPlaying = False Then Canvas1.Refresh()
    End Function
    ''' <summary>
    ''' The result is ignored here, while the canvas and the KeyDown handlers use it to mark the key
    ''' as used.
    ''' </summary>
    Private Sub PanelEditAudio_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles PanelEditAudio.PreviewKeyDown
        processKeyDown(e.KeyCode)
    End Sub
    Private Sub MainForm_KeyDown(ByVal sender As System.Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        e.Handled = processKeyDown(e.KeyCode)
    End Sub
    Private Sub cmbViewType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbViewType.KeyDown
        e.Handled = processKeyDown(e.KeyCode)
    End Sub
   
    Private Sub Canvas1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Canvas1.PreviewKeyDown
        ' Mono: a key processKeyDown handles is an input key, so Mono doesn't move the focus with it.
        e.IsInputKey = processKeyDown(e.KeyCode)
    End Sub

    Private Sub cmbRingtoneType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbRingtoneType.KeyDown
        e.Handled = processKeyDown(e.KeyCode)
    End Sub
    ''' <summary>
    ''' Converts the editor's current position to seconds by dividing the millisecond value by 1000,
    ''' so the canvas can draw the play position.
    ''' </summary>
    Private Sub AudioEditor21_ChangePlayPosition(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AudioEditor21.ChangePlayPosition
        currentPlayPosition = AudioEditor21.Position.SamplesToSec(AudioEditor21.Position.CurrentPosition) / 1000
        Canvas1.Refresh()
    End Sub

    Private Sub AudioEditor21_ChangePosition(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AudioEditor21.ChangePosition
    End Sub

    ''' <summary>
    ''' Reports progress of long editor operations, such as the Save in Button1_Click_1. When
    ''' flag_cancelRingtone is set, the editor's operations are ended and the status and title are
    ''' cleared instead of showing progress. DoEvents processes pending window messages, so a click
    ''' on the cancel button can be handled while the operation runs.
    ''' </summary>
    Private Sub AudioEditor21_BlockOperation(ByVal sender As System.Object, ByVal e As AxMibeLix._IAudioEditor2Events_BlockOperationEvent) Handles AudioEditor21.BlockOperation
        If flag_cancelRingtone Then
            AudioEditor21.EndOperations()
            BlockOpStatus("")
            setTitle("")
            DoEvents()
            Exit Sub
        End If
        BlockOpStatus("loading: " & e.percent & "%")
        setTitle("processing " & e.percent & "% complete")
        ' At 100 percent the status and title are cleared, so no stale progress text remains.
        If e.percent >= 100 Then
            BlockOpStatus("")
            setTitle("")
        End If
        DoEvents()
    End Sub
    ''' <summary>
    ''' A press inside the editor starts a drag. The editor's MouseMove and MouseUp events then show
    ''' and apply the new selection.
    ''' </summary>
    Private Sub AudioEditor21_MouseDownEvent(ByVal sender As System.Object, ByVal e As AxMibeLix._IAudioEditor2Events_MouseDownEvent) Handles AudioEditor21.MouseDownEvent
        isDragging = True
    End Sub
    Private Sub AudioEditor21_MouseMoveEvent(ByVal sender As System.Object, ByVal e As AxMibeLix._IAudioEditor2Events_MouseMoveEvent) Handles AudioEditor21.MouseMoveEvent
        If isDragging Then
            With AudioEditor21
                ' Shows the live selection length rounded to 0.1 s with a point decimal. For
                ' example, a selection from 10000 to 12740 ms shows as 2.7 seconds.
                cmbRingtoneLength.Text = Math.Round((.Position.SamplesToSec(.Position.EndSelect) - .Position.SamplesToSec(.Position.StartSelect)) / 1000, 1).ToString(System.Globalization.CultureInfo.InvariantCulture) & " seconds"
            End With
        End If
    End Sub

    ''' <summary>
    ''' Copies the selection made in the editor into the canvas state. Length, selector width,
    ''' start, end, play position and selector position are all recomputed from it, so the canvas
    ''' selector and the editor selection describe the same range.
    ''' </summary>
    Private Sub AudioEditor21_MouseUpEvent(ByVal sender As System.Object, ByVal e As AxMibeLix._IAudioEditor2Events_MouseUpEvent) Handles AudioEditor21.MouseUpEvent
        isDragging = False
        Dim startMs As Integer, endMs As Integer
        With AudioEditor21
            ' startMs and endMs are Integer, so the millisecond values are rounded to whole milliseconds.
            startMs = .Position.SamplesToSec(.Position.StartSelect)
            endMs = .Position.SamplesToSec(.Position.EndSelect)
            cmbRingtoneLength.Text = Math.Round((endMs - startMs) / 1000, 1).ToString(System.Globalization.CultureInfo.InvariantCulture) & " seconds"
            ' Val reads the leading number of "2.5 seconds", written with a point whatever the
            ' locale. With the rounding above, 2534 ms becomes a length of 2.5.
            ringtoneLength = Val(cmbRingtoneLength.Text)
            ' selectorWidth and selectionPosition use the same pixelsPerSecond scale. With 20
            ' pixels per second, a 2.5 s clip starting at 4 s is 50 pixels wide and sits at scaleX
            ' + 80.
            selectorWidth = ringtoneLength * pixelsPerSecond
            ringtoneSelectionStart = startMs / 1000
            ringtoneSelectionEnd = endMs / 1000
            currentPlayPosition = AudioEditor21.Position.SamplesToSec(AudioEditor21.Position.CurrentPosition) / 1000
            selectionPosition = scaleX + ringtoneSelectionStart * pixelsPerSecond
            Canvas1.Refresh()
            ' The first menu item's label depends on whether the editor now holds a selection.
            If .Position.Selected Then
                AudioMenuStrip1.Items(0).Text = "Music blend (merge/mix)"
            Else
                AudioMenuStrip1.Items(0).Text = "Insert music clip"
            End If
        End With
        keyPressed = False
    End Sub

    ''' <summary>
    ''' Applies a newly chosen ringtone length. Choosing the last item, other, asks for a custom
    ''' number of seconds.
    ''' </summary>
    Private Sub cmbRingtoneLength_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRingtoneLength.SelectedIndexChanged
        If cmbRingtoneLength.Text.Equals("other") Then
            ' ask user for explicit value
            Dim sVal As String = InputBox("Please enter custom length in seconds" & vbCrLf & "Use values between 1.0 and 30.0", "Custom ringtone length", "2.0")
            Dim seconds As Double = 0.0
            If IsNumeric(sVal) Then
                ' user value is valid number
                seconds = CDbl(sVal)
                If seconds >= 1 And seconds <= 40 Then
                    ' value picked good, modify "other" to new value
                    cmbRingtoneLength.Items.RemoveAt(cmbRingtoneLength.Items.Count - 1)
                    cmbRingtoneLength.Items.Add(sVal & " seconds")
                    cmbRingtoneLength.Items.Add("other")
                    cmbRingtoneLength.Text = sVal & " seconds"
                Else
                    ' Input outside the accepted range falls back to the item at index 4.
                    cmbRingtoneLength.SelectedIndex = 4
                End If
            Else
                ' user value doesn't make sense, revert to a preset length
                cmbRingtoneLength.SelectedIndex = 4
            End If
        End If
        ' The start is kept and the end moves. With the selection starting at 12.0 s and 3.5
        ' seconds chosen, the end becomes 15.5 s and the editor's selection is set to that range.
        ringtoneLength = Val(cmbRingtoneLength.Text)
        selectorWidth = ringtoneLength * pixelsPerSecond
        ringtoneSelectionEnd = ringtoneSelectionStart + ringtoneLength
        AudioEditor21.Position.StartSelect = AudioEditor21.Position.SecToSamples(ringtoneSelectionStart * 1000)
        AudioEditor21.Position.EndSelect = AudioEditor21.Position.SecToSamples(ringtoneSelectionEnd * 1000)
        AudioEditor21.Position.Selected = True

        Canvas1.BackgroundImage = Nothing
    End Sub

    Private Sub cmbRingtoneLength_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbRingtoneLength.KeyDown
        e.Handled = processKeyDown(e.KeyCode)
    End Sub

    ''' <summary>
    ''' Follows typing in the length box. Val returns 0 for text that does not start with a number,
    ''' so partial or empty input is ignored until a positive value is typed. Invalidate only
    ''' schedules a repaint, and it is skipped while playing.
    ''' </summary>
    Private Sub cmbRingtoneLength_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRingtoneLength.TextUpdate
        Dim seconds As Double = Val(cmbRingtoneLength.Text)
        If seconds > 0 Then
            ringtoneLength = seconds
            selectorWidth = ringtoneLength * pixelsPerSecond
            ringtoneSelectionEnd = ringtoneSelectionStart + seconds
            AudioEditor21.Position.StartSelect = AudioEditor21.Position.SecToSamples(ringtoneSelectionStart * 1000)
            AudioEditor21.Position.EndSelect = AudioEditor21.Position.SecToSamples(ringtoneSelectionEnd * 1000)
            AudioEditor21.Position.Selected = True
            If Not isPlaying Then Canvas1.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Creates and sends a ringtone. After the user check and the prompts for a name and a
    ''' recipient, the selected clip is saved as an .ogg file in the scrapbook folder under App_Path
    ''' and uploaded with HttpPost. A request to the conversion server on port 5050 then returns the
    ''' request ID shown to the user. The cleanup at the end runs only when no earlier Exit Sub is
    ''' taken.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Not UserAuth() Then Exit Sub
        If txtRingtoneName.Text.Trim.Equals("") = True Then
            ' ask for name
            txtRingtoneName.Text = InputBox("Please enter a name for your ringtone ...", "Ringtone title?")
            ' An empty reply from InputBox, which is also what pressing Cancel returns, beeps and
            ' aborts.
            If txtRingtoneName.Text.Equals("") Then
                Beep()
                Exit Sub
            End If
        End If
        If cmbSendTo.Text.Trim.Equals("") = True Then
            ' ask for phone nr
            cmbSendTo.Text = InputBox("Please enter phone number or mobile email addres to send ringtone to...", "Send to?")
            If cmbSendTo.Text.Equals("") Then
                Beep()
                Exit Sub
            End If
        End If
        If Not userData(cmbSendTo.Text) Then Exit Sub
        Me.Cursor = Cursors.AppStarting
        If AudioEditor21.Position.Selected Then
            Dim tmpFilePath As String = App_Path() & "scrapbook\" & txtRingtoneName.Text & ".ogg"
            ' Names longer than 36 characters may be cut short for the file name after the user
            ' confirms. Answering No restores the cursor and aborts.
            If txtRingtoneName.Text.Length > 36 Then
                ' title too long
                Dim repl As MsgBoxResult = MsgBox("The name chosen for a ringtone is too long." & vbCrLf & _
                                                  "Is it OK to truncate it to" & vbCrLf & vbCrLf & txtRingtoneName.Text.Substring(0, 36) & " (?)", _
                                                  MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                If repl = MsgBoxResult.Yes Then
                    tmpFilePath = App_Path() & "scrapbook\" & txtRingtoneName.Text.Substring(0, 36) & ".ogg"
                Else
                    UseWaitCursor = False
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
            ' The cancel button is shown and the send button disabled while the clip is saved and
            ' uploaded.
            btnCancelRingtone.Visible = True
            Button1.Enabled = False

            setTitle("extracting audio clip ...")
            AudioEditor21.Save(tmpFilePath, True)
            ' The Save can be stopped through the BlockOperation handler, so the cancel flag is
            ' checked right after it. The controls are restored and the flag reset before leaving.
            If flag_cancelRingtone Then
                ' user cancel ringtone creation
                btnCancelRingtone.Visible = False
                Button1.Enabled = True
                flag_cancelRingtone = False
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            setTitle("sending data ...")
            If HttpPost(s_LockerServer, tmpFilePath, "application/ogg", "1") Then
                ' ringtone extracted properly & uploaded
                setTitle("creating ringtone ...")
                Dim hp_args, request As String
                ' hp_args is a comma-separated list of settings, passed as one URL-encoded HP
                ' parameter. The attach option is added both inside it and as a separate A
                ' parameter.
                hp_args = "newfileupload=yes,d4=" & cmbSendTo.Text & ",max_file_size=10485760,userfile=" & txtRingtoneName.Text & ",up_username=" & s_username & ",agent=ringtoneserver-upload-to-locker"
                If chkAttach.Checked Then hp_args = hp_args & ",A=yes"
                request = "/?"
                ' s_username must be non-empty for Substring(0, 1). The S parameter is a path
                ' built from the user name, with the first letter forming the first folder: for
                ' user1 and the title Tune it is _u/user1/_temp/Tune.ogg.
                request = request & "S=_" & s_username.Substring(0, 1) & "/" & System.Web.HttpUtility.UrlEncode(s_username) & "/_temp/" & System.Web.HttpUtility.UrlEncode(txtRingtoneName.Text) & ".ogg" & "&VID=mpfmedia&FM=" & HttpUtility.UrlEncode(cmbRingtoneType.Text) & "&TO=" & HttpUtility.UrlEncode(cmbSendTo.Text) & "&HP=" & HttpUtility.UrlEncode(hp_args)
                If chkAttach.Checked Then request = request & "&A=yes"
                ' Each ID3 tag is sent only when it is non-empty.
                If Not ID3.Genre = "" Then request = request & "&ID3G=" & HttpUtility.UrlEncode(ID3.Genre)
                If Not ID3.Artist = "" Then request = request & "&ID3A=" & HttpUtility.UrlEncode(ID3.Artist)
                If Not ID3.Album = "" Then request = request & "&ID3B=" & HttpUtility.UrlEncode(ID3.Album)
                If Not ID3.Title = "" Then request = request & "&ID3T=" & HttpUtility.UrlEncode(ID3.Title)
                If Not ID3.Year = "" Then request = request & "&ID3Y=" & HttpUtility.UrlEncode(ID3.Year)

                ' GetURL_raw's reply replaces request, and an empty string is treated as the
                ' server not being reached.
                request = GetURL_raw("conversion-server.example", 5050, request)
                If Not request.Equals("") Then
                    ' The ID is the text after the last ID%3D, the URL-encoded form of ID=. A
                    ' reply ending in ID%3D4711 yields 4711.
                    request = request.Substring(request.LastIndexOf("ID%3D") + 5, (request.Length - request.LastIndexOf("ID%3D")) - 5)
                    logToFile("SEND RINGTONE, request ID: " & request & ", TYPE: " & cmbRingtoneType.Text & ", TITLE: " & txtRingtoneName.Text & ", TO: " & cmbSendTo.Text & ", RANGE: " & ringtoneSelectionStart & "-" & ringtoneSelectionEnd)
                    MsgBox("Ringtone ID number: " & request & vbCrLf & "Your ringtone will be placed in your online locker.", MsgBoxStyle.Information)
                Else
                    ' error with ACS server
                    logToFile("ERROR SEND RINGTONE (conversion server not be reached), request ID: " & request & ", TYPE: " & cmbRingtoneType.Text & ", TITLE: " & txtRingtoneName.Text & ", TO: " & cmbSendTo.Text & ", RANGE: " & ringtoneSelectionStart & "-" & ringtoneSelectionEnd)
                    MsgBox("Error while sending ringtone. Conversion server (ACS) could not be reached." & vbCrLf & "Please notify tech support and try again later.", MsgBoxStyle.Information)
                End If
            End If
        Else
            ' Without a selection nothing is saved or sent, but the cleanup below still runs.
            MsgBox("Ringtone part not select. Please select a ringtone part and try again", MsgBoxStyle.Critical, "SolbeZo & Media")
        End If
        btnCancelRingtone.Visible = False
        Button1.Enabled = True
        Me.Cursor = Cursors.Default
        flag_cancelRingtone = False
        ' The recipient is recorded whenever the method reaches this point, whatever the outcome
        ' of sending.
        AddPhone(cmbSendTo.Text)
        setTitle("")
    End Sub

    ''' <summary>
    ''' Hides the form so it does not appear in the capture and lets ScreenshotWnd pick a rectangle.
    ''' That screen area is then copied into a new bitmap of the same size, starting at its origin.
    ''' The form is shown again whether or not the capture was cancelled, and the dialog is disposed
    ''' afterwards.
    ''' </summary>
    Private Sub btnPicScreenshot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPicScreenshot.Click
        Dim frm_ss As New ScreenshotWnd
        Dim bmp_finalpicture As Bitmap

        Me.Visible = False
        frm_ss.ShowDialog()
        If Not frm_ss.isCancelled Then
            bmp_finalpicture = New Bitmap(frm_ss.CaptureRect.Width, frm_ss.CaptureRect.Height)
            Dim g As Graphics = Graphics.FromImage(bmp_finalpicture)
            Dim s As Size = New Size(frm_ss.CaptureRect.Width, frm_ss.CaptureRect.Height)
            g.CopyFromScreen(frm_ss.CaptureRect.X, frm_ss.CaptureRect.Y, 0, 0, s, CopyPixelOperation.SourceCopy)
            Pic.Image = bmp_finalpicture
            SwitchPanels(PhotoPanel)
            Me.Visible = True
            g.Dispose()
            ' The bitmap is now shown by Pic, so only the local reference is dropped and the
            ' bitmap is not disposed here.
            bmp_finalpicture = Nothing
            s_PicName = "screenshot"
            link1PicOpen.Visible = True
        Else
            Me.Visible = True
        End If
        frm_ss.Dispose()
    End Sub

    Private Sub PhotoPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PhotoPanel.Paint

    End Sub

    ''' <summary>
    ''' Keeps the photo controls at fixed distances from the bottom edge: the number box and both
    ''' buttons sit 42 pixels up, and the scale checkbox 62.
    ''' </summary>
    Private Sub PhotoPanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PhotoPanel.Resize
        cmbPhotoNum.Top = PhotoPanel.Height - 42
        btnPhotoSend.Top = cmbPhotoNum.Top
        btnPostToLocker.Top = cmbPhotoNum.Top
        chkScaleToFit.Top = PhotoPanel.Height - 62
    End Sub

    Private Sub btnPicBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPicBrowse.Click
        With OpenFileDlg
            .Title = "Open an image (My Phone Media Studio)"
            .Filter = "All supported picture types|*.jpg;*.gif;*.bmp;*.png;*.tif|" & _
                       "JPEG pictures|*.jpg|GIF files|*.gif|Bitmap images|*.bmp|PNG photos|*.png"
            .FileName = ""
            .ShowDialog()
            ' An empty FileName after ShowDialog means the dialog was cancelled, because FileName
            ' was cleared before showing it.
            If Not .FileName = "" Then
                OpenImageFromFile(.FileName)
            End If
            .Dispose()
        End With

    End Sub
    ''' <summary>
    ''' Zoom stretches Pic over the whole of Panel2 and fits the image inside, while AutoSize sizes
    ''' Pic to the image. Either way the drawing rectangle is recomputed afterwards.
    ''' </summary>
    Private Sub chkScaleToFit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkScaleToFit.CheckedChanged
        If chkScaleToFit.Checked Then
            With Pic
                .Left = 0 : .Top = 0
                .Width = SplitPhotoPanel.Panel2.Width : .Height = SplitPhotoPanel.Panel2.Height
            End With
            Pic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom

        Else
            Pic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        End If
        recalcZoomSize()
    End Sub

    ''' <summary>
    ''' On every resize, Pic is reset to fill Panel2 from its origin, and the zoom rectangle is
    ''' recomputed for the new size.
    ''' </summary>
    Private Sub SplitPhotoPanel_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SplitPhotoPanel.Resize
        With Pic
            .Left = 0 : .Top = 0
            .Width = SplitPhotoPanel.Panel2.Width : .Height = SplitPhotoPanel.Panel2.Height
        End With
        recalcZoomSize()
    End Sub
    ''' <summary>
    ''' Lays the thumbnails out in a grid, taking each slot as 82 pixels high and 93 wide. A panel
    ''' 250 high and 300 wide gives 3 rows and 3 columns, and with 7 thumbnails ceil(7 / 3) is 3, so
    ''' the columns stay at 3.
    ''' </summary>
    Private Sub SplitPhotoPanel_Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitPhotoPanel.Panel1.Resize
        ' align thumbnails in panel 1
        SplitPhotoPanel_Resize(sender, e)
        With SplitPhotoPanel.Panel1
            ' The scroll position is reset first, so the positions below are set in unscrolled
            ' coordinates.
            .AutoScrollPosition = New Point(0, 0)
            Dim rows, columns, neededColumns As Integer : rows = Math.Floor(SplitPhotoPanel.Panel1.Height / (64 + 16 + 2 * 1)) ' number of thumbnails vertically
            If rows < 1 Then rows = 1

            columns = Math.Floor(SplitPhotoPanel.Panel1.Width / (85 + 4 + 2 * 2))        ' number of thumbnails horizontally
            ' This is the number of columns needed to hold every control in that many rows. For example,
            ' 10 thumbnails in 4 rows need 3 columns, and columns is raised to that.
            neededColumns = Math.Ceiling(SplitPhotoPanel.Panel1.Controls.Count / rows)
            If neededColumns > columns Then columns = neededColumns

            Dim xpos As Integer = 8, ypos As Integer = 8
            Dim ctr As Integer = 0
            Dim p As PictureBox
            ' Every control in Panel1 must be a PictureBox for this loop. Thumbnails are placed
            ' left to right with 8-pixel gaps. After each full row, the next row starts 8 pixels
            ' below the last thumbnail placed, so the row height comes from the thumbnails rather
            ' than the 82-pixel slot.
            For Each p In SplitPhotoPanel.Panel1.Controls
                p.Left = xpos : p.Top = ypos

                xpos = p.Width + p.Left + 8
                ctr = ctr + 1
                If ctr >= columns Then
                    xpos = 8 : ypos = p.Height + p.Top + 8 : ctr = 0
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Resets the scroll position of Panel2 before Pic is resized to fill it.
    ''' </summary>
    Private Sub SplitPhotoPanel_Panel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitPhotoPanel.Panel2.Resize
        SplitPhotoPanel.Panel2.AutoScrollPosition = New Point(0, 0)
        SplitPhotoPanel_Resize(sender, e)
    End Sub

    ''' <summary>
    ''' Computes zoomX, zoomY, zoomWidth and zoomHeight, the rectangle the picture occupies inside
    ''' Pic. In Zoom mode the image first fills Pic's height, takes its width from the aspect ratio
    ''' and is centred horizontally. With no image, the previous values are kept.
    ''' </summary>
    Public Sub recalcZoomSize()
        If Pic.Image Is Nothing Then Exit Sub
        Dim pic_ratio As Double = Pic.Image.Height / Pic.Image.Width
        Dim screen_ratio As Double = Pic.Height / Pic.Image.Height
        If Pic.SizeMode = PictureBoxSizeMode.Zoom Then
            zoomHeight = Pic.Height
            zoomWidth = CInt(zoomHeight / pic_ratio)
            zoomX = CInt(Pic.Width / 2 - zoomWidth / 2)
            zoomY = 0
            ' A wider image fills the width instead and is centred vertically.
            If zoomWidth > Pic.Width Then
                ' For an 800 x 600 image in a 400 x 400 box, pic_ratio is 0.75 and the first width
                ' is 533. That is too wide, so the result is 400 x 300 at (0, 50).
                zoomWidth = Pic.Width : zoomHeight = CInt(zoomWidth * pic_ratio)
                zoomX = 0 : zoomY = CInt(Pic.Height / 2 - zoomHeight / 2)
            End If
        ElseIf Pic.SizeMode = PictureBoxSizeMode.AutoSize Then
            ' AutoSize shows the image at its own size from the top-left corner.
            zoomX = 0
            zoomY = 0
            zoomWidth = Pic.Image.Width
            zoomHeight = Pic.Image.Height
        End If
    End Sub
    ''' <summary>
    ''' Shows the clicked thumbnail in Pic. Invalidating Panel1 repaints it, which removes the hover
    ''' outline drawn by Thumbnail_MouseEnter.
    ''' </summary>
    Public Sub Thumbnail_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim thumb As PictureBox = sender
        SplitPhotoPanel.Panel1.Invalidate()
        Me.Pic.Image = thumb.Image
        Me.Pic.Tag = thumb.Tag
        ' Tag must be a String holding a file path; the name is the part after the last slash or backslash.
        s_PicName = thumb.Tag.Substring(thumb.Tag.LastIndexOfAny("\/".ToCharArray()) + 1)
        ' For a Tag of C:\pics\beach.jpg the name becomes beach.jpg and is shown as the title.
        setTitle(s_PicName)
    End Sub
    Public Sub Thumbnail_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Thumbnail_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Draws a dashed light gray outline 3 pixels outside the thumbnail, directly on Panel1's
    ''' surface. The outline is not part of the panel's paint, so any repaint erases it, such as the
    ''' one Thumbnail_MouseLeave requests.
    ''' </summary>
    Public Sub Thumbnail_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim sel_pic As PictureBox = sender
        Dim p1 As Pen = New Pen(Color.LightGray, 2)
        p1.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Dim gr1 As Graphics
        With SplitPhotoPanel.Panel1
            gr1 = .CreateGraphics
            Dim r1 As New Rectangle(sel_pic.Location, sel_pic.Size)
            r1.Inflate(3, 3)
            gr1.DrawRectangle(p1, r1)
            gr1.Dispose() : p1.Dispose()
        End With
    End Sub
    Public Sub Thumbnail_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        SplitPhotoPanel.Panel1.Invalidate()
    End Sub
    ''' <summary>
    ''' Starts the ringtone wizard. Playback is stopped, the editor closed and hidden, and the
    ''' loaded-song link hidden before the audio source panel is shown. Only isRingtoneWizard is
    ''' true, so the borders of Panel2 and Panel3 are cleared and Panel1 keeps its border.
    ''' </summary>
    Private Sub linkMakeRingtone_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkMakeRingtone.LinkClicked
        isRingtoneWizard = True : isPhotoWizard = False : isVideoWizard = False
        Canvas1.Visible = False
        StopPlay()
        AudioEditor21.Visible = False
        AudioEditor21.Close()
        isSongOpen = False
        linkSongLoaded.Visible = False
        If Not isRingtoneWizard Then Panel1.BorderStyle = BorderStyle.None
        If Not isPhotoWizard Then Panel2.BorderStyle = BorderStyle.None
        If Not isVideoWizard Then Panel3.BorderStyle = BorderStyle.None
        SwitchPanels(PanelGetAudio)
        setTitle("")
    End Sub
    ''' <summary>
    ''' Starts the photo wizard in the same way for the picture panels. The borders of Panel1 and
    ''' Panel3 are cleared, along with the existing thumbnails.
    ''' </summary>
    Private Sub linkMobilePic_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkMobilePic.LinkClicked
        isPhotoWizard = True : isRingtoneWizard = False : isVideoWizard = False
        If Not isRingtoneWizard Then Panel1.BorderStyle = BorderStyle.None
        If Not isPhotoWizard Then Panel2.BorderStyle = BorderStyle.None
        If Not isVideoWizard Then Panel3.BorderStyle = BorderStyle.None
        SwitchPanels(PanelPics)
        setTitle("")
        link1PicOpen.Visible = False
        clearThumbnails()
    End Sub
    ''' <summary>
    ''' Returns to the audio editing panel for the song already loaded, with the ringtone name as
    ''' the title.
    ''' </summary>
    Private Sub linkSongLoaded_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkSongLoaded.LinkClicked
        SwitchPanels(PanelEditAudio)
        setTitle(txtRingtoneName.Text)
    End Sub
    ''' <summary>
    ''' Clears the displayed picture and hides link1PicOpen.
    ''' </summary>
    Private Sub btnPicSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        link1PicOpen.Visible = False
        Pic.Image = Nothing
    End Sub
End Class
End Namespace
