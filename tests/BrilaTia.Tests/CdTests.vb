Imports BrilaTia

''' <summary>Job 6: the audio CD. The disc is a folder of WAV tracks named by BRILATIA_CD_DIR.</summary>
Public Class CdTests
    ''' <summary>A new disc folder holding a WAV track (8 kHz mono 16-bit) of the given seconds for each name.</summary>
    Private Sub NewDisc(ByVal ParamArray tracks() As Object)
        ' NewDisc takes name/seconds pairs, so tracks must hold an even count. Any earlier disc
        ' folder is deleted first so that only this test's tracks are listed.
        Dim dir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "disc")
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        For i As Integer = 0 To tracks.Length - 1 Step 2
            ' Passing hz 0 writes silence. The seconds give the sample count at 8000 Hz, so 2
            ' seconds gives 16000 samples.
            WriteWav(Path.Combine(dir, tracks(i) & ".wav"), tracks(i + 1), 0)
        Next
        ' The program finds the disc folder through this environment variable, not through a real
        ' drive.
        Environment.SetEnvironmentVariable("BRILATIA_CD_DIR", dir)
        ' The current directory is set to the program's folder so that relative paths such as
        ' "scrapbook/..." used in the asserts resolve there.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Directory.CreateDirectory("scrapbook")
    End Sub

    ''' <summary>An answer that keeps the message box's text and presses OK.</summary>
    Private Function Keep(ByVal shown As List(Of String)) As Action(Of Form)
        ' The box text is recorded before DialogResult is set, because setting DialogResult closes
        ' the modal box.
        Return Sub(d)
                   shown.Add(BoxText(d))
                   d.DialogResult = DialogResult.OK
               End Sub
    End Function

    <Fact>
    Public Sub ListsPlaysAndRipsATrackIntoTheEditor()
        ' Two tracks of 2 and 3 seconds. Their lengths are expected back in the list as 00:02 and
        ' 00:03.
        NewDisc("01 Intro", 2, "02 Summer Song", 3)
        Dim f As MainForm = NewMainForm()
        Run(f, "btnAudioCD_Click", f.btnAudioCD, EventArgs.Empty)
        Assert.Equal("D: CD-ROM drive", f.CDList.Text)
        Dim rows As New List(Of String)
        For Each it As ListViewItem In f.TrackList.Items
            rows.Add(it.Text & "|" & it.SubItems(1).Text & "|" & it.SubItems(2).Text)
        Next
        Assert.Equal({"1|01 Intro|00:02", "2|02 Summer Song|00:03"}, rows)

        f.TrackList.Handle.ToInt64() ' the list keeps a selection only once its window exists
        f.TrackList.Items(1).Selected = True
        ' Pause, play and stop are run in that order on the selected second track. The CD alias
        ' read afterwards must still be "cd1".
        Run(f, "ImgPause_MouseUp", f.ImgPause, Nothing)
        Run(f, "ImgPlay_MouseUp", f.ImgPlay, Nothing)
        Run(f, "ImgStop_MouseUp", f.ImgStop, Nothing)
        Assert.Equal("cd1", GetField(f, "CDAlias"))
        Run(f, "ImgDown_Click", f.ImgDown, EventArgs.Empty)
        Assert.Equal(2, f.TrackList.Items.Count)

        f.TrackList.Items(1).Selected = True
        Run(f, "btnCDGo_Click", f.btnCDGo, EventArgs.Empty)
        ' Going with the second track selected loads it into the editor: 3 seconds × 8000 Hz =
        ' 24000 samples.
        Assert.Equal(24000, f.AudioEditor21.Position.TotalSamples)
        Assert.Same(f.PanelEditAudio, GetField(f, "ActivePanel"))
        Assert.Equal("02 Summer Song", f.txtRingtoneName.Text)
        ' The ripped file lands in the scrapbook folder under the track's title, relative to the
        ' directory set in NewDisc.
        Assert.True(File.Exists("scrapbook/02 Summer Song.wav"))
    End Sub

    <Fact>
    Public Sub TheLastTrackPlaysAndGoWithNoTrackDoesNothing()
        NewDisc("01 Intro", 2, "02 Summer Song", 3)
        Dim f As MainForm = NewMainForm()
        Run(f, "btnAudioCD_Click", f.btnAudioCD, EventArgs.Empty)
        ' With no track selected, Go leaves the CD track panel active instead of switching to the
        ' editor.
        Run(f, "btnCDGo_Click", f.btnCDGo, EventArgs.Empty)
        Assert.Same(f.PanelCDTrack, GetField(f, "ActivePanel"))
        ' Playback is stopped first, so a "playing" mode afterwards can only come from selecting
        ' the last track.
        MainForm.mciSendString("stop cd1", Nothing, 0, 0)
        f.TrackList.Handle.ToInt64()
        f.TrackList.Items(1).Selected = True
        ' The StringBuilder's capacity of 32 is passed as the buffer length that the status reply
        ' may fill.
        Dim mode As New Text.StringBuilder(32)
        MainForm.mciSendString("status cd1 mode", mode, mode.Capacity, 0)
        Assert.Equal("playing", mode.ToString())
    End Sub

    <Fact>
    Public Sub FromCdTrackMenuCancelledDoesNothingAndWithNoDiscSaysSo()
        ' No pairs gives an empty disc folder, which has no tracks.
        NewDisc()
        Dim f As MainForm = NewMainForm()
        Dim shown As New List(Of String)
        ' The first click is answered with Cancel, so no drive is listed.
        Answer(Reply(DialogResult.Cancel))
        f.FromCDTrackToolStripMenuItem.PerformClick()
        Assert.Equal(0, f.CDList.Items.Count)
        ' The second click must raise exactly two boxes in order: the insert-a-CD prompt, then a
        ' message reporting a count of zero.
        Answer(Keep(shown), Keep(shown))
        f.FromCDTrackToolStripMenuItem.PerformClick()
        Assert.Equal("D: CD-ROM drive", f.CDList.Text)
        Assert.Equal(0, f.TrackList.Items.Count)
        Assert.Equal(2, shown.Count)
        Assert.StartsWith("Please insert an audio CD", shown(0))
        Assert.Contains("(n=0)", shown(1))
    End Sub

    <Fact>
    Public Sub TrackTitlesFromTheTenthOnAreCutAfterTheLongerPrefix()
        ' Eleven tracks T01 to T11 are built, each 0 seconds long, so every WAV has an empty data
        ' chunk.
        NewDisc(Linq.Enumerable.Range(1, 11).SelectMany(Function(i) New Object() {"T" & i.ToString("00"), 0}).ToArray())
        Dim f As MainForm = NewMainForm()
        Run(f, "btnAudioCD_Click", f.btnAudioCD, EventArgs.Empty)
        ' Items 8 to 10 are tracks 9 to 11. Their titles must come out whole on both sides of the
        ' change from one-digit to two-digit track numbers.
        Assert.Equal("T09|T10|T11", f.TrackList.Items(8).SubItems(1).Text & "|" & f.TrackList.Items(9).SubItems(1).Text & "|" & f.TrackList.Items(10).SubItems(1).Text)
    End Sub
End Class
