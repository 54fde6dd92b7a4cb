Partial Public Class MainForm

    Private Sub MainForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        SwitchPanels(PanelFront)
        MainForm_Resize(Me, e)
    End Sub

    ''' <summary>
    ''' Mono: the hidden PanelEditAudio gets its window with the form's, so that Load's
    ''' Canvas1.CreateGraphics makes the slider's window inside it and not apart from it.
    ''' </summary>
    Private Sub MainForm_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        PanelEditAudio.Handle.ToString()
    End Sub

    ''' <summary>
    ''' One tick after the start: asks for the locker login unless the saved one was accepted.
    ''' </summary>
    Private Sub StartTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartTimer.Tick
        StartTimer.Enabled = False
        UserAuth()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        With OpenFileDlg
            .Title = "Open file (My Phone Media Studio)"
            .Filter = "Songs, pictures and videos|*.mp3;*.wav;*.wma;*.au;*.cda;*.jpg;*.gif;*.bmp;*.png;*.tif;*.avi;*.wmv;*.asf;*.mpg;*.mpe;*.mpeg;*.mov"
            .FileName = ""
            .ShowDialog()
            Select Case IO.Path.GetExtension(.FileName).ToLower
                Case ".mp3", ".wav", ".wma", ".au", ".cda"
                    OpenAudioFromFile(.FileName)
                    If .FileName.ToLower.EndsWith(".mp3") Then GetID3Tag(.FileName, Nothing)
                Case ".jpg", ".gif", ".bmp", ".png", ".tif"
                    OpenImageFromFile(.FileName)
                Case ".avi", ".wmv", ".asf", ".mpg", ".mpe", ".mpeg", ".mov"
                    SwitchPanels(PanelVideoPreview)
                    Link1VideoOpen.Visible = openVideoFile(.FileName)
                    Link1VideoOpen.Text = "1 video opened."
                    TimelinePanel.Invalidate()
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Asks the locker for the latest version and offers its download page when it is newer.
    ''' </summary>
    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        Dim sLatest As String = GetURL("http://" & s_LockerServer & "/mediastudio/version.php")
        If sLatest.Equals("") Then
            MsgBox("Unable to reach " & s_LockerServer & ". Please check the Internet connection and try again.", MsgBoxStyle.Critical)
        ElseIf Val(sLatest) > Val(strVersion) Then
            If MsgBox("A new version (" & sLatest & ") is available. Would you like to download it now?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then OpenURL("http://" & s_LockerServer)
        Else
            MsgBox("You have the most recent version (" & strVersion & ").", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Opens the locker's page of a request ID number given with a ringtone or a video.
    ''' </summary>
    Private Sub LookUpRequestIDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LookUpRequestIDToolStripMenuItem.Click
        Dim sID As String = InputBox("Please enter the request ID number", "Look up ID number").Trim
        If sID <> "" Then OpenURL("http://" & s_LockerServer & "/mediastudio/requestid.php?id=" & Uri.EscapeDataString(sID))
    End Sub

    ''' <summary>
    ''' PhoneComboID keeps which number list the PhoneMenuStrip was opened on.
    ''' </summary>
    Private Sub PhoneCombo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmbSendTo.MouseDown, cmbPhotoNum.MouseDown, cmbVideoNum.MouseDown
        PhoneComboID = If(sender Is cmbSendTo, MENUITEM_RINGTONES, If(sender Is cmbPhotoNum, MENUITEM_PICTURES, MENUITEM_VIDEO))
    End Sub

    Private Sub PhoneCombo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmbSendTo.MouseUp, cmbPhotoNum.MouseUp, cmbVideoNum.MouseUp
        If e.Button = MouseButtons.Right Then PhoneMenuStrip.Show(sender, e.Location)
    End Sub

    Private Sub RemoveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveToolStripMenuItem.Click
        Dim sPhone As String = If(PhoneComboID = MENUITEM_RINGTONES, cmbSendTo, If(PhoneComboID = MENUITEM_PICTURES, cmbPhotoNum, cmbVideoNum)).Text
        phones.Remove(sPhone)
        cmbSendTo.Items.Remove(sPhone) : cmbPhotoNum.Items.Remove(sPhone) : cmbVideoNum.Items.Remove(sPhone)
    End Sub

    Private Sub btnPhotoSend_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnPhotoSend.KeyPress
        If e.KeyChar = vbCr Then btnPhotoSend_Click(sender, e)
    End Sub
End Class
