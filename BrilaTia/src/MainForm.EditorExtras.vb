Partial Public Class MainForm

    ''' <summary>
    ''' True once btnCancelRingtone was clicked; HttpPost and the ringtone save poll it.
    ''' </summary>
    Private Function isCancelPressed() As Boolean
        Return flag_cancelRingtone
    End Function

    ''' <summary>
    ''' This only sets the flag; the running operation must poll isCancelPressed to stop. Nothing in
    ''' this handler clears the flag again.
    ''' </summary>
    Private Sub btnCancelRingtone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelRingtone.Click
        flag_cancelRingtone = True
    End Sub

    ''' <summary>
    ''' Sets is_editor_recording so that ImgEditorStop_Click knows to stop this recording and mix
    ''' rec.wav into the editor.
    ''' </summary>
    Private Sub ImgEditorRec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgEditorRec.Click
        Solbezo1.StartRecording()
        is_editor_recording = True
        RecTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Passes the chosen mp3 or wav file's path and bare name to AddMusicDlg. Unless that dialog is
    ''' cancelled, the editor mixes at 50, 50 over the selected range, or pastes from the clipboard
    ''' when nothing is selected.
    ''' </summary>
    Private Sub InsertMusicToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertMusicToolStripMenuItem.Click
        Dim dlg As New AddMusicDlg
        With OpenFileDlg
            .Title = "Open file (My Phone Media Studio)"
            .Filter = "All known music types|*.mp3;*.wav|MP3 files|*.mp3|Wave files (.wav)|*.wav"
            .FileName = ""
            .ShowDialog()
            If .FileName = "" Then Exit Sub
            dlg.songPath = .FileName
            ' Keeps the text after the last slash or backslash, so "C:\music\song.mp3" gives
            ' "song.mp3". With no separator, LastIndexOfAny returns -1 and the whole name is kept.
            dlg.songTitle = .FileName.Substring(.FileName.LastIndexOfAny("\/".ToCharArray()) + 1)
        End With
        dlg.ShowDialog()
        If dlg.cancelled Then Exit Sub
        If AudioEditor21.Position.Selected Then AudioEditor21.Mix(50, 50) Else AudioEditor21.PasteFromClipboard()
    End Sub
End Class
