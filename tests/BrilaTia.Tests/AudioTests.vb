Imports System.Linq
Imports System.Text
Imports BrilaTia

''' <summary>Jobs 3, 4, 7 and 8: ringtone from a file, the ringtone part, microphone recording, the advanced editor.</summary>
Public Class AudioTests
    ''' <summary>
    ''' The tests below treat a sound made here as 8000 samples a second, so a 5 s file holds 40000
    ''' samples.
    ''' </summary>
    Private Function MakeWav(ByVal name As String, ByVal seconds As Double, Optional ByVal hz As Integer = 440) As String
        Return WriteWav(Path.Combine(Path.GetTempPath(), name), seconds, hz)
    End Function

    ''' <summary>An MP3 of silent MPEG-1 layer III frames (mono, 44.1 kHz, 32 kbps) behind an ID3v2.3 tag.</summary>
    Private Function MakeMp3(ByVal name As String, ByVal seconds As Double, ByVal title As String, ByVal artist As String) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), name)
        Dim frames As New MemoryStream()
        ' Each text frame is a 4-letter ID, a 4-byte size, two flag bytes, an encoding byte 0 and
        ' then the text. The size is therefore the text length plus 1: "Summer Nights" gives 14
        ' and a 24-byte frame. Texts must stay under 255 characters for CByte.
        For Each t As String() In {New String() {"TIT2", title}, New String() {"TPE1", artist}}
            Dim text As Byte() = Encoding.ASCII.GetBytes(t(1))
            frames.Write(Encoding.ASCII.GetBytes(t(0)), 0, 4)
            frames.Write(New Byte() {0, 0, 0, CByte(text.Length + 1), 0, 0, 0}, 0, 7)
            frames.Write(text, 0, text.Length)
        Next
        Using w As New BinaryWriter(System.IO.File.Create(file))
            ' The tag size is syncsafe, seven bits per byte, and only its last two bytes are
            ' filled, so the frames together must stay under 16384 bytes.
            w.Write(Encoding.ASCII.GetBytes("ID3")) : w.Write(New Byte() {3, 0, 0, 0, 0, CByte(frames.Length >> 7), CByte(frames.Length And 127)})
            w.Write(frames.ToArray())
            ' Each frame holds 1152 samples, so 40 s gives CInt(1531.25) = 1531 frames, about
            ' 39.99 s. At 32 kbps and 44.1 kHz a frame is 144*32000/44100 = 104 bytes: the 4-byte
            ' header plus 100 zero bytes.
            For i As Integer = 1 To CInt(seconds * 44100 / 1152)
                w.Write(New Byte() {&HFF, &HFB, &H10, &HC0}) : w.Write(New Byte(99) {})
            Next
        End Using
        Return file
    End Function

    ''' <summary>Answers the open dialog with the given file; the dialog keeps its window, so it may be answered again.</summary>
    Private Function Pick(ByVal f As MainForm, ByVal file As String) As Action(Of Form)
        Return Sub(d)
                   f.OpenFileDlg.FileName = file
                   ' Setting DialogResult on a modal dialog closes it with that result.
                   d.DialogResult = DialogResult.OK
                   d.Tag = Nothing
               End Sub
    End Function

    ''' <summary>Answers an input box with the given text.</summary>
    Private Function Type(ByVal text As String) As Action(Of Form)
        Return Sub(d)
                   ' Walks the dialog's controls depth first with a stack, so every TextBox,
                   ' nested or not, gets the same text. The dialog must have an AcceptButton, or
                   ' the click fails on Nothing.
                   Dim boxes As New Stack(Of Control)(New Control() {d})
                   While boxes.Count > 0
                       Dim c As Control = boxes.Pop()
                       If TypeOf c Is TextBox Then c.Text = text
                       For Each k As Control In c.Controls : boxes.Push(k) : Next
                   End While
                   d.AcceptButton.PerformClick()
               End Sub
    End Function

    ''' <summary>A mouse drag across a control from x1 to x2, as the user makes it.</summary>
    Private Sub Drag(ByVal c As Control, ByVal x1 As Integer, ByVal x2 As Integer)
        ' Only one move event is sent, straight to x2, with y fixed at 10 and the left button
        ' held. Passing x1 = x2 marks a point without a selected range, which the merge test
        ' relies on.
        Run(c, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x1, 10, 0))
        Run(c, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, x2, 10, 0))
        Run(c, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, x2, 10, 0))
    End Sub

    ''' <summary>The samples of the editor's whole sound, as its Save writes them.</summary>
    Private Function Samples(ByVal f As MainForm) As Byte()
        ' Saving to one fixed file and skipping the 44-byte WAV header leaves the 16-bit samples,
        ' which Peak and the mix test read in pairs.
        Dim file As String = Path.Combine(Path.GetTempPath(), "audiotests-saved.wav")
        f.AudioEditor21.Save(file, False)
        Return System.IO.File.ReadAllBytes(file).Skip(44).ToArray()
    End Function

    <Fact>
    Public Sub RingtoneFromAnMp3File()
        Dim f As MainForm = NewMainForm()
        Dim song As String = MakeMp3("Summer Nights Live Acoustic Version.mp3", 40, "Summer Nights", "The Band")
        ' The reply is set up before the click because the open dialog appears inside
        ' btnAudioFile_Click.
        Answer(Pick(f, song))
        Run(f, "btnAudioFile_Click", f.btnAudioFile, EventArgs.Empty)
        ' The expected name is not the tag's title "Summer Nights" but the first three words of
        ' the file name.
        Assert.Equal("Summer Nights Live", f.txtRingtoneName.Text)
        Assert.Equal("Summer Nights|The Band", f.ID3.Title & "|" & f.ID3.Artist)
        With f.AudioEditor21.Position
            ' The file's 1531 frames come to about 39.99 s, inside the range. The part expected is
            ' the first 30 s, which is 1323000 samples.
            Assert.InRange(.TotalSamples, 39 * 44100, 41 * 44100)
            Assert.True(.Selected)
            Assert.Equal(0, .StartSelect)
            Assert.Equal(30 * 44100, .EndSelect)
        End With
        Assert.True(GetField(f, "isPlaying"))
    End Sub

    <Fact>
    Public Sub ChoosingTheRingtonePart()
        Dim f As MainForm = NewMainForm()
        f.OpenAudioFromFile(MakeWav("part.wav", 60))
        Dim pos As MibeLix.AudioEditor2Position = f.AudioEditor21.Position
        ' The slider moves 50 px.
        Run(f.Canvas1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 40, 40, 0))
        Run(f.Canvas1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 90, 40, 0))
        Run(f.Canvas1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 90, 40, 0))
        ' The 50 px drag is scaled by the slider's pixel width over the 60 s sound: if scaleWidth
        ' were 600, the part would start at 5 s, sample 40000.
        Dim start As Double = 50 * 60 / GetField(f, "scaleWidth")
        Assert.InRange(pos.StartSelect / 8000, start - 0.001, start + 0.001)
        Assert.InRange(pos.EndSelect - pos.StartSelect, 30 * 8000 - 1, 30 * 8000 + 1)
        ' Right, Right, Left leaves one net step, which the check expects to be 0.1 s.
        Run(f, "MainForm_KeyDown", f, New KeyEventArgs(Keys.Right))
        Run(f, "MainForm_KeyDown", f, New KeyEventArgs(Keys.Right))
        Run(f, "MainForm_KeyDown", f, New KeyEventArgs(Keys.Left))
        Assert.InRange(pos.StartSelect / 8000, start + 0.099, start + 0.101)
        Assert.True(GetField(f, "isPlaying"))
        Run(f, "MainForm_KeyDown", f, New KeyEventArgs(Keys.Space))
        Assert.False(GetField(f, "isPlaying"))
        f.cmbRingtoneLength.SelectedIndex = 1
        Assert.InRange(pos.EndSelect - pos.StartSelect, 12 * 8000 - 1, 12 * 8000 + 1)
        ' The input box opens inside the SelectedIndex setter, so its answer is queued first. 7.5
        ' s gives 60000 samples, and the typed length is expected to become item 5, pushing
        ' "other" to item 6.
        Answer(Type("7.5"))
        f.cmbRingtoneLength.SelectedIndex = 5
        Assert.InRange(pos.EndSelect - pos.StartSelect, 7.5 * 8000 - 1, 7.5 * 8000 + 1)
        Assert.Equal("7.5 seconds|other", f.cmbRingtoneLength.Items(5) & "|" & f.cmbRingtoneLength.Items(6))
    End Sub

    <Fact>
    Public Sub TheSliderIsOnScreen()
        Dim f As MainForm = NewMainForm()
        Answer(Pick(f, MakeWav("onscreen.wav", 45)))
        Run(f, "btnAudioFile_Click", f.btnAudioFile, EventArgs.Empty)
        ' About 200 ms of pumped messages gives the form time to paint before the screen is read.
        For i As Integer = 1 To 20 : Application.DoEvents() : Threading.Thread.Sleep(10) : Next
        ' The scale's orange line (crossed by the play cursor), read back from the screen where Canvas1 is.
        Dim scaleX As Integer = GetField(f, "scaleX")
        Dim screen As New Bitmap(f.Canvas1.Width, f.Canvas1.Height)
        ' CopyFromScreen reads what is really on the display, so the window must be shown and
        ' uncovered.
        Graphics.FromImage(screen).CopyFromScreen(f.Canvas1.PointToScreen(Point.Empty), Point.Empty, screen.Size)
        Dim orange As Integer = 0
        For x As Integer = scaleX To f.Canvas1.Width - scaleX - 1
            If screen.GetPixel(x, 21).ToArgb() = Color.Orange.ToArgb() Then orange += 1
        Next
        ' The 10% slack leaves room for the play cursor and other marks crossing the orange line,
        ' where only exact Orange pixels on row 21 count.
        Assert.InRange(orange, (f.Canvas1.Width - 2 * scaleX) * 0.9, f.Canvas1.Width)
    End Sub

    ''' <summary>A real key press (xdotool) sent to the form's window.</summary>
    Private Sub SendKey(ByVal f As Form, ByVal key As String)
        ' UseShellExecute must be False for RedirectStandardError to be allowed, and WaitForExit
        ' lets xdotool finish before the next tick. This needs xdotool on the path and an X
        ' display.
        Process.Start(New ProcessStartInfo("xdotool", "key --window " & f.Handle.ToInt64() & " " & key) With {.UseShellExecute = False, .RedirectStandardError = True}).WaitForExit()
    End Sub

    <Fact>
    Public Sub ArrowKeysOnTheSliderKeepMovingTheSelection()
        Dim f As MainForm = NewMainForm()
        f.OpenAudioFromFile(MakeWav("keys.wav", 45))
        ' A move with no button held puts the pointer over the slider before any key is sent.
        Run(f.Canvas1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 40, 40, 0))
        ' Real keys, one a tick, through the form's own message loop (its key preprocessing).
        Dim keys As New Queue(Of String)({"Right", "Right", "Left", "space"})
        Dim seen As New List(Of String)
        Dim messageLoop As New ApplicationContext()
        Dim t As New Timer() : t.Interval = 300
        ' Each tick records the state left by the previous key, then sends the next. seen.Count <
        ' 4 - keys.Count is false only on tick 1, which just sends Right. Ticks 2 to 4 record and
        ' send, and tick 5 records the fourth entry, then stops the timer and ends the loop.
        AddHandler t.Tick, Sub()
                               If seen.Count < 4 - keys.Count Then seen.Add(Math.Round(f.AudioEditor21.Position.StartSelect / 8000, 2) & " " & GetField(f, "isPlaying"))
                               If keys.Count = 0 Then t.Stop() : messageLoop.ExitThread() : Return
                               SendKey(f, keys.Dequeue())
                           End Sub
        t.Start()
        ' Application.Run pumps real messages until ExitThread, so the keys go through the form's
        ' own key preprocessing rather than a direct handler call.
        Application.Run(messageLoop)
        ' The part starts at 0 here, so the steps read 0.1, 0.2 and 0.1, and space stops playback.
        Assert.Equal({"0.1 True", "0.2 True", "0.1 True", "0.1 False"}, seen)
    End Sub

    <Fact>
    Public Sub ALengthTypedIntoTheBoxSetsThePart()
        Dim f As MainForm = NewMainForm()
        f.OpenAudioFromFile(MakeWav("typed.wav", 45))
        ' A real key through the form's own message loop, once the box has the focus and its text is selected.
        Dim messageLoop As New ApplicationContext()
        Dim ticks As Integer = 0
        Dim t As New Timer() : t.Interval = 300
        AddHandler t.Tick, Sub()
                               ticks += 1
                               ' Selecting all first makes the typed key replace the whole text
                               ' rather than add to it.
                               If ticks = 1 Then f.cmbRingtoneLength.Focus() : f.cmbRingtoneLength.SelectAll()
                               If ticks = 2 Then SendKey(f, "8")
                               If ticks = 3 Then t.Stop() : messageLoop.ExitThread()
                           End Sub
        t.Start()
        Application.Run(messageLoop)
        Assert.Equal("8", f.cmbRingtoneLength.Text)
        ' 8 s at 8000 samples a second is exactly 64000.
        Assert.Equal(8 * 8000, f.AudioEditor21.Position.EndSelect - f.AudioEditor21.Position.StartSelect)
    End Sub

    <Fact>
    Public Sub OtherLengthOutOfRangeFallsBackToThePreset()
        Dim f As MainForm = NewMainForm()
        f.OpenAudioFromFile(MakeWav("other.wav", 60))
        f.cmbRingtoneLength.SelectedIndex = 0
        ' 50 is expected to be refused, so the box falls back to item 0, "30 seconds", and no
        ' entry is added: six items, unlike the 7.5 case.
        Answer(Type("50"))
        f.cmbRingtoneLength.SelectedIndex = 5
        Assert.Equal("30 seconds", f.cmbRingtoneLength.Text)
        Assert.Equal(30 * 8000, f.AudioEditor21.Position.EndSelect - f.AudioEditor21.Position.StartSelect)
        Assert.Equal(6, f.cmbRingtoneLength.Items.Count)
    End Sub

    <Fact>
    Public Sub AFileTheEditorCannotOpenIsReported()
        Dim f As MainForm = NewMainForm()
        ' The first report is expected from btnGoRec once rec.wav is gone from the program's
        ' folder.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        System.IO.File.Delete("rec.wav")
        Dim text As String = Path.Combine(Path.GetTempPath(), "text.wav")
        System.IO.File.WriteAllText(text, "not a sound")
        Dim shown As New List(Of String)
        Dim ok As Action(Of Form) = Sub(d)
                                        shown.Add(BoxText(d))
                                        d.DialogResult = DialogResult.OK
                                    End Sub
        ' The three answers match the dialogs in the order they appear: the first report, the open
        ' dialog, then the report for the text file.
        Answer(ok, Pick(f, text), ok)
        Run(f, "btnGoRec_Click", f.btnGoRec, EventArgs.Empty)
        Run(f, "btnAudioFile_Click", f.btnAudioFile, EventArgs.Empty)
        Assert.Equal(2, shown.Count)
        Assert.All(shown, Sub(m) Assert.StartsWith("Failed to open the song.", m))
        Assert.False(GetField(f, "isSongOpen"))
    End Sub

    <Fact>
    Public Sub RecordingWithTheMicrophone()
        Dim f As MainForm = NewMainForm()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        ' The button toggles, so the same handler runs twice and its caption is checked after each
        ' run.
        Run(f, "btnStartRecording_Click", f.btnRec, EventArgs.Empty)
        Assert.Equal("Stop", f.btnRec.Text)
        Threading.Thread.Sleep(500)
        Run(f, "btnStartRecording_Click", f.btnRec, EventArgs.Empty)
        Assert.Equal("Record", f.btnRec.Text)
        Run(f, "btnRecPlay_Click", f.btnRecPlay, EventArgs.Empty)
        Assert.Equal("Stop", f.btnRecPlay.Text)
        Run(f, "btnRecPlay_Click", f.btnRecPlay, EventArgs.Empty)
        Assert.Equal("Preview", f.btnRecPlay.Text)
        Run(f, "btnGoRec_Click", f.btnGoRec, EventArgs.Empty)
        Assert.Equal("my recording", f.txtRingtoneName.Text)
        ' About 500 ms of recording is allowed to measure anywhere from 0.4 to 3 s at 44100
        ' samples a second.
        Assert.InRange(f.AudioEditor21.Position.TotalSamples, 44100 * 0.4, 44100 * 3)
    End Sub

    <Fact>
    Public Sub EditingInTheAdvancedView()
        Dim f As MainForm = NewMainForm()
        f.OpenAudioFromFile(MakeWav("edit.wav", 5))
        f.cmbViewType.SelectedIndex = 1
        Assert.False(GetField(f, "show_slider"))
        Run(f, "ImgEditorZoomIn_Click", f.ImgEditorZoomIn, EventArgs.Empty)
        Assert.Equal(2, GetField(f.AudioEditor21.GetOcx(), "zoom"))
        Run(f, "ImgEditorZoomOut_Click", f.ImgEditorZoomOut, EventArgs.Empty)
        ' Once zoomed back out, a 500 px editor over 40000 samples gives 80 samples a pixel, so a
        ' 100 px drag selects 8000. Cut leaves 32000, undo restores 40000, and pasting at the
        ' point set by the 300-to-300 drag gives 48000.
        f.AudioEditor21.Width = 500
        Drag(f.AudioEditor21, 100, 200)
        Run(f, "ImgEditorCut_Click", f.ImgEditorCut, EventArgs.Empty)
        Assert.Equal(32000, f.AudioEditor21.Position.TotalSamples)
        Run(f, "ImgEditorUndo_Click", f.ImgEditorUndo, EventArgs.Empty)
        Assert.Equal(40000, f.AudioEditor21.Position.TotalSamples)
        Drag(f.AudioEditor21, 100, 200)
        Run(f, "ImgEditorCopy_Click", f.ImgEditorCopy, EventArgs.Empty)
        Drag(f.AudioEditor21, 300, 300)
        Run(f, "ImgEditorPaste_Click", f.ImgEditorPaste, EventArgs.Empty)
        Assert.Equal(48000, f.AudioEditor21.Position.TotalSamples)
    End Sub

    <Fact>
    Public Sub RecordingIntoTheEditorMixesTheRecording()
        Dim f As MainForm = NewMainForm()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        f.OpenAudioFromFile(MakeWav("mix.wav", 5))
        Dim before As Byte() = Samples(f)
        Run(f, "ImgEditorRec_Click", f.ImgEditorRec, EventArgs.Empty)
        Assert.True(f.RecTimer.Enabled)
        Threading.Thread.Sleep(500)
        Run(f, "ImgEditorStop_Click", f.ImgEditorStop, EventArgs.Empty)
        Assert.False(f.RecTimer.Enabled)
        Dim after As Byte() = Samples(f)
        ' The silent recording is mixed in at half the level over its length.
        Assert.Equal(BitConverter.ToInt16(before, 2) \ 2, BitConverter.ToInt16(after, 2))
        Assert.Equal(40000, f.AudioEditor21.Position.TotalSamples)
    End Sub

    <Fact>
    Public Sub EachEffectChangesTheSamples()
        Dim f As MainForm = NewMainForm()
        f.OpenAudioFromFile(MakeWav("effects.wav", 2))
        Dim last As Byte() = Samples(f)
        ' Silence comes last because after it every sample is 0. Effects such as Invert or Reverse
        ' would then leave the zeros unchanged and fail the comparison.
        For Each item As ToolStripMenuItem In New ToolStripMenuItem() {f.Amplify10ToolStripMenuItem, f.ReduceNoiseToolStripMenuItem, f.InvertToolStripMenuItem, f.ReverseToolStripMenuItem, f.VolumeFadeINToolStripMenuItem, f.VolumeFadeOutToolStripMenuItem, f.ApplyFilterAToolStripMenuItem, f.ApplyFilterBToolStripMenuItem, f.ApplyFilterCToolStripMenuItem, f.SilenceToolStripMenuItem}
            ' Only Amplify prompts in this loop, so its answer is queued just before that one
            ' click.
            If item Is f.Amplify10ToolStripMenuItem Then Answer(Type("-2"))
            item.PerformClick()
            Dim now As Byte() = Samples(f)
            Assert.False(now.SequenceEqual(last), item.Text)
            last = now
        Next
        Assert.True(last.All(Function(b) b = 0))
    End Sub

    ''' <summary>The largest sample of the editor's whole sound.</summary>
    Private Function Peak(ByVal f As MainForm) As Integer
        Dim b As Byte() = Samples(f)
        ' Each pair of bytes is one sample. CInt comes before Math.Abs because Math.Abs of Int16
        ' -32768 throws an OverflowException.
        Return Enumerable.Range(0, b.Length \ 2).Max(Function(i) Math.Abs(CInt(BitConverter.ToInt16(b, 2 * i))))
    End Function

    <Fact>
    Public Sub FiltersBAndCSoftenTheBandTheyCut()
        Dim f As MainForm = NewMainForm()
        f.OpenAudioFromFile(MakeWav("low.wav", 1, 440))
        Dim before As Integer = Peak(f)
        f.ApplyFilterBToolStripMenuItem.PerformClick()
        ' The 440 Hz tone's peak may drop by at most 30% under filter B and must not grow; the
        ' 3000 Hz tone is held to the same bounds under C.
        Assert.InRange(Peak(f), before * 0.7, before)
        f.OpenAudioFromFile(MakeWav("high.wav", 1, 3000))
        before = Peak(f)
        f.ApplyFilterCToolStripMenuItem.PerformClick()
        Assert.InRange(Peak(f), before * 0.7, before)
    End Sub

    <Fact>
    Public Sub CancelledPromptsLeaveTheSoundAsItIs()
        Dim f As MainForm = NewMainForm()
        f.OpenAudioFromFile(MakeWav("prompts.wav", 1))
        f.AudioEditor21.Position.Selected = False
        Dim before As Byte() = Samples(f)
        ' The three answers go to the three clicks in order: both prompts are cancelled, then a
        ' non-number is given to Amplify. The samples must stay byte for byte the same.
        Answer(Reply(DialogResult.Cancel), Reply(DialogResult.Cancel), Type("loud"))
        f.Amplify10ToolStripMenuItem.PerformClick()
        f.SilenceToolStripMenuItem.PerformClick()
        f.Amplify10ToolStripMenuItem.PerformClick()
        Assert.Equal(before, Samples(f))
    End Sub

    <Fact>
    Public Sub MergingMusicInsertsOrBlendsThePartCopied()
        Dim f As MainForm = NewMainForm()
        f.OpenAudioFromFile(MakeWav("merge.wav", 5))
        f.AudioEditor21.Width = 500
        Dim song As String = MakeWav("tune.wav", 2, 300)
        Dim copied As Integer
        ' Runs inside AddMusicDlg: one manual Timer1_Tick, then a drag over the middle half of its
        ' editor, whose length is kept in copied before OK. A 2 s tune gives about 8000 samples.
        Dim addMusic As Action(Of Form) = Sub(d)
                                              Dim dlg As AddMusicDlg = d
                                              Assert.True(dlg.ClientRectangle.Contains(dlg.OK_Button.Bounds), "OK is inside the dialog")
                                              Run(dlg, "Timer1_Tick", dlg.Timer1, EventArgs.Empty)
                                              Drag(dlg.AudioEditor22, dlg.AudioEditor22.Width \ 4, dlg.AudioEditor22.Width * 3 \ 4)
                                              copied = dlg.AudioEditor22.Position.EndSelect - dlg.AudioEditor22.Position.StartSelect
                                              dlg.OK_Button.PerformClick()
                                          End Sub
        ' A drag that starts and ends at 100 marks a point, so the item offers insertion; the
        ' later 100 px range switches it to blending.
        Drag(f.AudioEditor21, 100, 100)
        Assert.Equal("Insert music clip", f.InsertMusicToolStripMenuItem.Text)
        Answer(Pick(f, song), addMusic)
        f.InsertMusicToolStripMenuItem.PerformClick()
        Assert.InRange(copied, 7000, 9000)
        ' Inserting lengthens the sound by exactly the copied samples.
        Assert.Equal(40000 + copied, f.AudioEditor21.Position.TotalSamples)
        Answer(Pick(f, song), Sub(d) CType(d, AddMusicDlg).Cancel_Button.PerformClick())
        f.InsertMusicToolStripMenuItem.PerformClick()
        Assert.Equal(40000 + copied, f.AudioEditor21.Position.TotalSamples)
        Drag(f.AudioEditor21, 100, 200)
        Assert.Equal("Music blend (merge/mix)", f.InsertMusicToolStripMenuItem.Text)
        Dim before As Byte() = Samples(f)
        Answer(Pick(f, song), addMusic)
        f.InsertMusicToolStripMenuItem.PerformClick()
        ' Blending over the selection keeps the length but changes the samples.
        Assert.Equal(40000 + copied, f.AudioEditor21.Position.TotalSamples)
        Assert.False(before.SequenceEqual(Samples(f)))
    End Sub
End Class
