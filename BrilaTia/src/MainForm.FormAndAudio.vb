Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Threading

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the song in AudioEditor21 and sets up the slider geometry: the length in seconds,
    ''' pixels per second and a default selection from 0 to the chosen ringtone length. The editor
    ''' gets the same selection, and the title shows the file name. Only ApplicationException is
    ''' caught here; other exceptions reach the caller.
    ''' </summary>
    Public Sub loadSong(ByVal songName As String)

        Try
            AudioEditor21.Open(songName)

            ' The position values here are in milliseconds, as the division by 1000 here and the
            ' multiplication by 1000 passed to SecToSamples below show. songLength ends up in
            ' seconds.
            songLength = AudioEditor21.Position.SamplesToSec(AudioEditor21.Position.TotalSamples) / 1000
            ' scaleWidth is the canvas width minus a margin of scaleX on each side. For example, a
            ' 516-pixel scale over a 172-second song gives 3 pixels per second.
            pixelsPerSecond = scaleWidth / songLength

            ' Val reads the leading number of the combo text, so an entry such as "30 sec" gives
            ' 30.
            ringtoneLength = Val(cmbRingtoneLength.Text)
            ringtoneSelectionStart = 0
            ringtoneSelectionEnd = ringtoneLength

            selectionPosition = scaleX
            ' Selector width in pixels; at 3 pixels per second a 30-second ringtone gives 90.
            selectorWidth = ringtoneLength * pixelsPerSecond

            AudioEditor21.Position.Selected = True
            AudioEditor21.Position.StartSelect() = 0
            ' The editor's selection is kept equal to the slider's range: from sample 0 to the
            ' ringtone length converted to samples.
            AudioEditor21.Position.EndSelect() = AudioEditor21.Position().SecToSamples(ringtoneLength * 1000)

            setTitle(songName.Substring(songName.LastIndexOfAny("\/".ToCharArray()) + 1))

            isSongOpen = True
            keyPressed = False

            ' Only the simple view shows the canvas; the Advanced view clears show_slider and
            ' shows the editor instead.
            If show_slider = True Then
                Canvas1.Visible = True
            End If

            linkSongLoaded.Visible = True

        Catch E As ApplicationException
            MsgBox("Failed to open the song." & vbCrLf & vbCrLf & E.ToString, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Gives every content panel the same size, filling the form right and down from PanelFront's
    ''' top-left corner and leaving 8 pixels on the right and 25 at the bottom. For example, an
    ''' 800-wide form with PanelFront.Left at 150 gives panels 642 wide.
    ''' </summary>
    Private Sub ResizePanels()
        Dim sz As System.Drawing.Size

        sz.Width = Me.Width - PanelFront.Left - 8
        sz.Height = Me.Height - PanelFront.Top - 25

        ' Stops instead of applying a zero or negative size when the form is too small.
        If sz.Width <= 0 Or sz.Height <= 0 Then
            Exit Sub
        End If

        PanelFront.Size = sz
        PanelGetAudio.Size = sz
        PanelPics.Size = sz
        PanelCDTrack.Size = sz
        PanelEditAudio.Size = sz
        PanelRecord.Size = sz
        PhotoPanel.Size = sz
        PanelVideo.Size = sz
        PanelVideoPreview.Size = sz
        WebcamPanel.Size = sz

        Panel10.Height = Me.Height - 50
    End Sub

    ''' <summary>
    ''' Lays out the panels, the ringtone canvas, the audio editor, the CD track list and the photo
    ''' panel for the current form size. It also recreates the canvas drawing surfaces and, if a
    ''' song is open, recomputes the slider geometry. The Resize and ResizeEnd handlers call it.
    ''' </summary>
    Public Sub ResizeAll()
        ResizePanels()

        ' A canvas of zero width or height would make the Bitmap constructor below throw.
        If Canvas1.Width = 0 Or Canvas1.Height = 0 Then
            Exit Sub
        End If

        Canvas1.Left = 0
        ' Uses the canvas height from before the next lines change it; with a 400-high panel and a
        ' 67-high canvas the top is 400 / 2 - 67 - 20 = 113.
        Canvas1.Top = (PanelEditAudio.Height / 2) - Canvas1.Height - 20
        Canvas1.Width = PanelEditAudio.Width - 2
        Canvas1.Height = 67

        ' The old bitmap is left to Canvas1, which may still show it as its background.
        If sliderGfx IsNot Nothing Then sliderGfx.Dispose() : Viewable.Dispose()
        ' sliderGfx draws into the off-screen bitmap and Viewable draws straight onto the canvas.
        ' Both are rebuilt so they match the canvas's new size.
        backBuffer = New Bitmap(Canvas1.Width, Canvas1.Height)
        sliderGfx = Graphics.FromImage(backBuffer)
        Viewable = Canvas1.CreateGraphics()

        ' The side margin is 7 % of the canvas width, so a 600-pixel canvas gives 42. Assigning
        ' the result to the Integer rounds it.
        scaleX = Canvas1.Width * 0.07

        ' The slider values all depend on the scale, so they are recomputed only when a song
        ' exists to measure against.
        If isSongOpen Then
            pixelsPerSecond = scaleWidth / songLength

            ringtoneLength = Val(cmbRingtoneLength.Text)

            If selectionPosition < scaleX Then
                selectionPosition = scaleX
            End If

            selectorWidth = ringtoneLength * pixelsPerSecond
            ' The position is derived from the selection start in seconds, so the selection keeps
            ' its time when the scale changes. With a start of 10 s, 3 pixels per second and
            ' scaleX 42, the position is 42 + 30 = 72.
            selectionPosition = scaleX + (ringtoneSelectionStart * pixelsPerSecond)

            AudioEditor21.Channels.Num() = 1
            AudioEditor21.Channels.Visible = (AudioEditor21.Height > 105)
        End If

        ' MakePanel sits 16 pixels above the bottom of the edit panel and is centred horizontally.
        ' The editor then fills the space from top 77 down to 10 pixels above it: with
        ' MakePanel.Top at 300, its height is 300 - 77 - 10 = 213.
        MakePanel.Top = PanelEditAudio.Height - MakePanel.Height - 16
        MakePanel.Left = PanelEditAudio.Width / 2 - (MakePanel.Width / 2)
        AdvBtnPanel.Left = MakePanel.Left + 30

        AudioEditor21.Left = 0
        AudioEditor21.Top = 77
        AudioEditor21.Width = PanelEditAudio.Width
        AudioEditor21.Height = MakePanel.Top - AudioEditor21.Top - 10

        lblBlockOpStatus.Width = PanelEditAudio.Width
        lblBlockOpStatus.Top = Canvas1.Top + (Canvas1.Height / 2)

        ' The CD controls are placed relative to the panel's bottom and right edges. Column 1 of
        ' the track list takes 65 % of the list's width.
        btnCDGo.Top = PanelCDTrack.Height - 55
        lblRipStatus.Top = PanelCDTrack.Height - 50
        TrackList.Width = PanelCDTrack.Width - TrackList.Left - 40

        TrackList.Columns.Item(0).Width = 35
        TrackList.Columns.Item(1).Width = TrackList.Width * 0.65

        TrackList.Height = PanelCDTrack.Height - TrackList.Top - 75

        CDList.Left = PanelCDTrack.Width - 40 - CDList.Width

        With SplitPhotoPanel
            .Left = 0
            .Top = 0
            .Width = PhotoPanel.Width
            .Height = PhotoPanel.Height - 75
        End With

        ' Restores the split position that MainForm_Resize saved in thumbPanelHeight before
        ' calling here, so the user's splitter setting survives a resize.
        SplitPhotoPanel.SplitterDistance = thumbPanelHeight

        ' The progress bar sits one pixel below the split panel and is as wide as it.
        With Progress1
            .Left = SplitPhotoPanel.Left
            .Top = SplitPhotoPanel.Height + 1
            .Width = SplitPhotoPanel.Width
        End With
    End Sub

    ''' <summary>
    ''' Closes the CD and saves settings, and sets flagCancelled if vfin or vfout exists. End then
    ''' stops the process without the normal closing events, so the settings are saved here first.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        CloseCD()
        saveRegistrySettings(True)

        If (Not vfin Is Nothing) Or (Not vfout Is Nothing) Then flagCancelled = True
        End

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub Panel1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.MouseEnter

    End Sub

    Private Sub Panel2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel2.MouseEnter
    End Sub

    Private Sub Panel3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel3.MouseEnter

    End Sub

    ''' <summary>
    ''' Ends the program once a fixed expiry date has passed. Otherwise it sets the default flags
    ''' and combo choices, styles the audio editor, registers the media controls, and loads the
    ''' saved username, password and phone numbers from the registry. Saved credentials are checked
    ''' against the locker server and cleared if they are not accepted. It then makes sure the
    ''' scrapbook folder exists, creates the slider's drawing surfaces and starts StartTimer.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim phone_index As Integer
        Dim this_phone As String
        Dim thisKey As Microsoft.Win32.RegistryKey
        Dim thisSubKey As Microsoft.Win32.RegistryKey
        Dim iSolbeZo_w As Integer
        Dim iSolbeZo_h As Integer

        Dim beginningDate As Date = New Date(2006, 6, 15)
        If Now > beginningDate Then
            MsgBox("This Beta Test version of the software is outdated and has expired." & vbCrLf & "Please visit " & s_LockerServer & " to download most recent version of the software.", MsgBoxStyle.Information)
            End
        End If

        iResizeRatio = 109 / Me.Height

        isRingtoneWizard = False
        isPhotoWizard = False
        isVideoWizard = False
        is_recording = False
        is_preview_playing = False
        show_slider = True
        cmbViewType.SelectedIndex = 0
        cmbRingtoneType.SelectedIndex = 0
        ' Index 4 selects the default ringtone length, which is read into ringtoneLength further
        ' down.
        cmbRingtoneLength.SelectedIndex = 4

        downMarkerImg = ImageList2.Images.Item(0)
        ' The 5 is only an initial capacity; the list grows as more numbers are added.
        phones = New ArrayList(5)

        Try
            With AudioEditor21
                .Register("LICENSEE_NAME", "LICENSE_KEY")

                ' ToWin32 converts each Color into the integer colour value that the editor's
                ' colour properties take.
                .Colors.Background = System.Drawing.ColorTranslator.ToWin32(System.Drawing.Color.White)
                .Colors.Grid = System.Drawing.ColorTranslator.ToWin32(System.Drawing.Color.FromArgb(&HFFAAAAAA))
                .Colors.AnalogWaveform = System.Drawing.ColorTranslator.ToWin32(System.Drawing.Color.FromArgb(&HFF9B9BD7))
                .Colors.DigitalWaveform = System.Drawing.ColorTranslator.ToWin32(System.Drawing.Color.FromArgb(&HFF9B9BD7))
                .Colors.SelectBackground = System.Drawing.ColorTranslator.ToWin32(System.Drawing.Color.FromArgb(&HFFEBE1AA))
                .Colors.SelectAnalogWaveform = System.Drawing.ColorTranslator.ToWin32(System.Drawing.Color.FromArgb(&HFF00004B))
                .Colors.SelectDigitalWaveform = System.Drawing.ColorTranslator.ToWin32(System.Drawing.Color.FromArgb(&HFF00004B))
                .Colors.SelectCenterLine = System.Drawing.ColorTranslator.ToWin32(System.Drawing.Color.FromArgb(&HFF000000))
                .Colors.Cursor = System.Drawing.ColorTranslator.ToWin32(System.Drawing.Color.FromArgb(&HFFAA0000))
                .Colors.CueMarker = System.Drawing.ColorTranslator.ToWin32(System.Drawing.Color.FromArgb(&HFF000000))
                .Colors.PlayCursor = System.Drawing.ColorTranslator.ToWin32(System.Drawing.Color.FromArgb(&HFF910000))

                .ScaleX.Type() = 2
                .ScaleX.Visible() = False
                .ScaleY.Visible() = False

                .RecordVisualizationType() = 2
                Canvas1.Width = .Width
            End With
            VideoPlayer1.Register("Sample Licensee", "LICENSE_KEY")
            VideoDxCapture1.Register("Sample Licensee", "LICENSE_KEY")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        TrackList.Columns(0).Width = 32
        ' Column 1 gets the list width minus 115 pixels, so a 500-wide list gives 385. ResizeAll
        ' sets these widths again on every layout.
        TrackList.Columns(1).Width = TrackList.Width - 80 - 35
        TrackList.Columns(2).Width = 60

        songLength = 0
        pixelsPerSecond = 0
        selectionPosition = scaleX
        ringtoneLength = Val(cmbRingtoneLength.Text)
        selectorWidth = 0
        isPlaying = False

        ' With mouse capture, Canvas1 also receives mouse events that happen outside its bounds.
        Canvas1.Capture = True

        thisKey = Microsoft.Win32.Registry.CurrentUser
        ' OpenSubKey returns Nothing when the key is missing, for example on a first run; nothing
        ' is then loaded from the registry.
        thisSubKey = thisKey.OpenSubKey("Software\SolbeZo.com")

        If (Not thisSubKey Is Nothing) Then
            ' Concatenating with "" turns missing values into empty text. The stored password
            ' passes through UnprotectPassword before use.
            s_username = "" & thisSubKey.GetValue("user")
            s_password = UnprotectPassword("" & thisSubKey.GetValue("pass"))
            ' With Option Strict Off, a missing value (Nothing) becomes 0 in these integers.
            iSolbeZo_w = thisSubKey.GetValue("mf_w")
            iSolbeZo_h = thisSubKey.GetValue("mf_h")


            ' Tries the values phone0 to phone25, 26 slots in all, and skips missing or empty
            ' ones, so a gap does not end the scan. Each number found goes into phones and into
            ' all three combos, and each combo selects its first entry.
            For phone_index = 0 To 25
                this_phone = "phone" & phone_index
                this_phone = thisSubKey.GetValue(this_phone)
                If (Not this_phone Is Nothing) Then
                    If this_phone <> "" Then
                        phones.Add(this_phone)
                        cmbVideoNum.Items.Add(this_phone)
                        cmbVideoNum.SelectedIndex = 0
                        cmbSendTo.Items.Add(this_phone)
                        cmbSendTo.SelectedIndex = 0
                        cmbPhotoNum.Items.Add(this_phone)
                        cmbPhotoNum.SelectedIndex = 0
                    End If
                End If
            Next

            thisSubKey.Close()
            thisKey.Close()
        End If

        ' Any reply that does not start with OK, including an empty reply when the server cannot
        ' be reached, clears the stored credentials. UserAuth will then ask for them through the
        ' dialog.
        isAuthenticated = False

        If Not s_username.Equals("") And Not s_password.Equals("") Then
            Dim sResponse As String
            sResponse = GetURL("http://" & s_LockerServer & "/mediastudio/usercheck.php?user=" & Uri.EscapeDataString(s_username) & "&pass=" & Uri.EscapeDataString(s_password), "")

            If sResponse.StartsWith("OK") Then
                Label5.Text = "You are logged in as " & s_username
                LinkLabel5.Text = "Click here to change."
                ' As in UserAuth, a reply of "OK 3 12" gives plan 3 and free count 12.
                iUserPlan = Val(sResponse.Substring(3, 1))
                iFreeCount = Val(sResponse.Substring(sResponse.LastIndexOf(" ") + 1))

                isAuthenticated = True
            Else
                s_username = ""
                s_password = ""
            End If
        End If

        ' The scrapbook folder receives ripped CD tracks, and FormClosing removes its old files.
        If Not Directory.Exists(App_Path() & "\\scrapbook") Then
            Directory.CreateDirectory(App_Path() & "\\scrapbook")
        End If

        ' The drawing surfaces for the ringtone slider are created once here; ResizeAll rebuilds
        ' them after each layout.
        backBuffer = New Bitmap(Canvas1.Width, Canvas1.Height)
        sliderGfx = Graphics.FromImage(backBuffer)
        Viewable = Canvas1.CreateGraphics()

        StartTimer.Enabled = True
    End Sub


    Private Sub MainForm_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
    End Sub

    Private Sub MainForm_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
    End Sub

    ''' <summary>
    ''' The current splitter distance is saved into thumbPanelHeight before ResizeAll runs, because
    ''' ResizeAll sets the splitter from it.
    ''' </summary>
    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Mono: no fitting before the form has its window (MainForm_Shown fits it once shown).
        If Not IsHandleCreated Then Exit Sub
        Canvas1.BackgroundImage = Nothing
        thumbPanelHeight = SplitPhotoPanel.SplitterDistance
        ResizeAll()
    End Sub

    ''' <summary>
    ''' Lays out everything once more when an interactive resize ends.
    ''' </summary>
    Private Sub MainForm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ResizeAll()
    End Sub

    ''' <summary>
    ''' Saves settings, then deletes scrapbook files created more than three days before closing.
    ''' Closing at noon removes files created before noon three days earlier. DoEvents after each
    ''' file keeps the window responsive during a long cleanup.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        saveRegistrySettings(True)
        Dim file As String
        Dim cutoff As Date = Now.AddDays(-3)

        For Each file In Directory.GetFiles(App_Path & "scrapbook")
            Dim fi As New IO.FileInfo(file)

            If fi.CreationTime < cutoff And fi.Exists Then
                fi.Delete()
            End If

            DoEvents()
        Next

    End Sub

    ''' <summary>
    ''' End stops the whole process once the main form has closed.
    ''' </summary>
    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub


    ''' <summary>
    ''' Shows LoginDlg with relabelled text and, if OK was pressed, checks the typed credentials.
    ''' Only credentials the server accepts replace the stored ones and update the plan and free
    ''' count. An empty reply gets the connection message; any other reply gets the invalid-login
    ''' message.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Dim loginInfo As LoginDlg = New LoginDlg

        loginInfo.Label3.Text = "Change login information."
        loginInfo.Label4.Text = "Enter your username and the password."

        loginInfo.ShowDialog()

        If loginInfo.cancelled = False Then
            Dim sResponse As String
            sResponse = GetURL("http://" & s_LockerServer & "/mediastudio/usercheck.php?user=" & Uri.EscapeDataString(loginInfo.txtUsername.Text) & "&pass=" & Uri.EscapeDataString(loginInfo.txtPassword.Text), "")

            If sResponse.StartsWith("OK") Then
                s_username = loginInfo.txtUsername.Text
                s_password = loginInfo.txtPassword.Text
                saveRegistrySettings(True)

                Label5.Text = "You are logged in as " & s_username
                LinkLabel5.Text = "Click here to change."
                iUserPlan = Val(sResponse.Substring(3, 1))
                iFreeCount = Val(sResponse.Substring(sResponse.LastIndexOf(" ") + 1))


                isAuthenticated = True
            ElseIf sResponse.Equals("") Then
                MsgBox("Internet connection not available or otherwise unable to verify locker login information." & vbCrLf & "Please verify that the application is not prevented from accessing the internet (i.e. firewall, etc.).", MsgBoxStyle.Critical)
            Else
                MsgBox("Invalid user name or password.", MsgBoxStyle.Critical)
            End If
        End If

        loginInfo.Dispose()
    End Sub

    Private Sub buttonStart_R_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub buttonStart_R_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("VIDEO: Start Video send Process. Ask for source of video")
        ' The three wizard flags are set so that only the video wizard is marked active.
        isVideoWizard = True
        isPhotoWizard = False
        isRingtoneWizard = False

    End Sub

    ''' <summary>
    ''' The wait cursor and title message cover the time spent switching panels and listing drives.
    ''' </summary>
    Private Sub btnAudioCD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAudioCD.Click
        setTitle("retrieving CD and track information...")
        Me.UseWaitCursor = True

        SwitchPanels(PanelCDTrack)
        EnumerateDrives()

        Me.UseWaitCursor = False
        setTitle("")
    End Sub

    ''' <summary>
    ''' Opens the chosen audio file, and for MP3 files also reads its tags into ID3.
    ''' </summary>
    Private Sub btnAudioFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAudioFile.Click
        With OpenFileDlg
            .Title = "Open file (My Phone Media Studio)"
            .Filter = "MP3 files|*.mp3|CD audio tracks|*.cda|Wave files (.wav)|*.wav|All known music types|*.mp3;*.wav;*.wma;*.au;*.cda"
            .FileName = ""
            .ShowDialog()

            If .FileName <> "" Then
                OpenAudioFromFile(.FileName)
                If .FileName.ToLower.EndsWith(".mp3") Then
                    GetID3Tag(.FileName, Nothing)
                End If
            End If

            .Dispose()
        End With

    End Sub

    Private Sub btnAudioRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAudioRecord.Click
        SwitchPanels(PanelRecord)
    End Sub


    ''' <summary>
    ''' The drive's position in CDList is passed as its index.
    ''' </summary>
    Private Sub CDList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CDList.SelectedIndexChanged
        EnumerateTracks(CDList.SelectedIndex)
    End Sub

    Private Sub TrackList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackList.SelectedIndexChanged
        DoEvents()
        If TrackList.SelectedItems.Count > 0 Then
            ' The first column of the selected row holds the track number passed to PlayCD.
            PlayCD(TrackList.SelectedItems(0).SubItems(0).Text)
        End If
    End Sub

    ''' <summary>
    ''' Rips the selected track to a wav file in scrapbook by running mpfcd.exe without a window and
    ''' reading its standard output line by line for progress. When the output ends, handleProcInput
    ''' opens the file in the editor. DoEvents inside the loop keeps the window responsive, since
    ''' the reading happens on the UI thread.
    ''' </summary>
    Private Sub btnCDGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCDGo.Click
        Dim si As New System.Diagnostics.ProcessStartInfo
        Dim outputLine As String

        If TrackList.SelectedItems.Count = 0 Then Exit Sub
        proc = New Process
        Dim CDTrackName As String = TrackList.SelectedItems(0).SubItems(1).Text
        ' Keeps the text after the last "/" and adds ".wav", so "Artist/Song" gives "Song.wav".
        sCDTrackName = CDTrackName.Substring(CDTrackName.LastIndexOf("/") + 1) & ".wav"

        With si
            .WindowStyle = ProcessWindowStyle.Hidden
            .FileName = "mpfcd.exe"
            ' For drive 0 and listed track 3 the arguments are: -extract 0 2 "scrapbook\Song.wav".
            ' The tool gets the track number minus one, and quotes are stripped from the name so
            ' it stays a single quoted argument.
            .Arguments = "-extract " & CDList.SelectedIndex & " " & (Val(TrackList.SelectedItems(0).SubItems(0).Text) - 1) & " ""scrapbook\" & sCDTrackName.Replace("""", "") & """"
            .UseShellExecute = False
            .CreateNoWindow = True
            .RedirectStandardOutput = True
        End With

        ' Stops CD playback before the tool starts reading the disc.
        mciSendString("stop " & CDAlias & "", Nothing, 0, 0)

        With proc
            .StartInfo = si
            .EnableRaisingEvents = True
            .Start()
        End With

        ' The first line is handled before the loop. handleProcInput returns False at the end of
        ' the output, after it has loaded the result, and that ends the loop.
        outputLine = proc.StandardOutput.ReadLine()
        handleProcInput(outputLine)
        Do Until outputLine = Nothing
            outputLine = proc.StandardOutput.ReadLine()
            If handleProcInput(outputLine) = False Then
                Exit Do
            End If

            DoEvents()
        Loop

        setTitle("")
    End Sub

    ''' <summary>
    ''' A "SECTORS TOTAL=n" line sets the total. For other lines, the number after the last colon is
    ''' taken as what remains, and the progress is 100 minus remaining over total times 100; 1500
    ''' remaining of 6000 shows "75.00". A Nothing line marks the end: it hides the status, opens
    ''' the ripped wav in the editor, names the ringtone, plays it and releases the process.
    ''' </summary>
    Private Function handleProcInput(ByVal outputLine As String) As Boolean

        If Not outputLine Is Nothing Then
            tmpStr = outputLine
            If tmpStr.StartsWith("SECTORS TOTAL=") Then
                iTotalSectors = Val(tmpStr.Substring(14))
            Else
                tmpStr = tmpStr.Substring(tmpStr.LastIndexOf(":") + 1)
            End If
            lblRipStatus.Visible = True
            Dim percentComplete As String = String.Format("{0:f}", 100 - (Val(tmpStr) / iTotalSectors * 100))
            lblRipStatus.Text = "CD ripping in progress: " & percentComplete & "%"
            setTitle("ripping CD: " & percentComplete & "% done")
            Return True
        Else
            lblRipStatus.Visible = False
            lblRipStatus.Text = ""
            SwitchPanels(PanelEditAudio)
            loadSong("scrapbook\" & sCDTrackName)
            setRingtoneName(sCDTrackName)
            Play()
            proc.Close()
            proc.Dispose()
            Return False
        End If
    End Function

    Private Sub ImgPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPlay.Click

    End Sub

    Private Sub ImgPlay_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImgPlay.MouseUp
        ' These handlers send MCI command strings to the CD device opened under CDAlias.
        mciSendString("play " & CDAlias, Nothing, 0, 0)
    End Sub

    Private Sub ImgPause_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImgPause.MouseUp
        mciSendString("pause " & CDAlias, Nothing, 0, 0)
    End Sub

    Private Sub ImgStop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImgStop.MouseUp
        Dim sCmd As String

        ' Stops playback, then seeks back to the start of the selected track.
        mciSendString("stop " & CDAlias, Nothing, 0, 0)

        If TrackList.SelectedItems.Count > 0 Then
            sCmd = "seek " & CDAlias & " to " & TrackList.SelectedItems(0).SubItems(0).Text & ":0:0:0"
            mciSendString(sCmd, Nothing, 0, 0)
        End If
    End Sub


    ''' <summary>
    ''' Toggles recording. Before a new recording, any old rec.wav in the application folder is
    ''' deleted. The button's text and image change to show which action a click will take next.
    ''' </summary>
    Private Sub btnStartRecording_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRec.Click
        If Not is_recording Then
            Dim rec_test As System.IO.FileInfo = New System.IO.FileInfo(App_Path() & "rec.wav")

            If rec_test.Exists Then
                rec_test.Delete()
            End If
            Solbezo1.StartRecording()
            btnRec.Text = "Stop"
            btnRec.Image = ImageList1.Images.Item(4)
            is_recording = True
        Else
            Solbezo1.StopRecording()
            btnRec.Text = "Record"
            btnRec.Image = ImageList1.Images.Item(6)
            is_recording = False
        End If
    End Sub


    ''' <summary>
    ''' Opens rec.wav in the editor and plays it, then shows either the slider canvas or the editor
    ''' to match the current view.
    ''' </summary>
    Private Sub btnGoRec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGoRec.Click
        SwitchPanels(PanelEditAudio)
        loadSong(("rec.wav"))
        setRingtoneName("my recording.wav")
        setTitle("my recording")
        Play()

        If isSongOpen Then
            If show_slider = False Then
                Canvas1.Visible = False
                AudioEditor21.Visible = True
            Else
                AudioEditor21.Visible = False
                Canvas1.Visible = True
                PanelEditAudio.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles the recording preview; the flag flips after either branch so the next click does the
    ''' opposite.
    ''' </summary>
    Private Sub btnRecPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecPlay.Click
        If Not is_preview_playing Then
            Solbezo1.Play()
            btnRecPlay.Text = "Stop"
            btnRecPlay.Image = ImageList1.Images.Item(2)
        Else
            Solbezo1.StopPlay()
            btnRecPlay.Text = "Preview"
            btnRecPlay.Image = ImageList1.Images.Item(0)
        End If

        is_preview_playing = Not is_preview_playing
    End Sub


    ''' <summary>
    ''' Rebuilds the drive list and the track list for the selected drive.
    ''' </summary>
    Private Sub ImgDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgDown.Click
        Beep()
        CDList.Items.Clear()
        EnumerateDrives()
        TrackList.Items.Clear()
        EnumerateTracks(CDList.SelectedIndex)
    End Sub

    Private Sub ImgPlay_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImgPlay.MouseEnter
        ImgPlay.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub ImgPlay_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImgPlay.MouseLeave
        ImgPlay.BackColor = System.Drawing.Color.Linen
    End Sub

    Private Sub ImgPause_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImgPause.MouseEnter
        ImgPause.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub ImgPause_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImgPause.MouseLeave
        ImgPause.BackColor = System.Drawing.Color.Linen
    End Sub

    Private Sub ImgStop_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImgStop.MouseEnter
        ImgStop.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub ImgStop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImgStop.MouseLeave
        ImgStop.BackColor = System.Drawing.Color.Linen
    End Sub

    Private Sub ImgDown_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImgDown.MouseEnter
        ImgDown.BackColor = System.Drawing.Color.Red
    End Sub

    Private Sub ImgDown_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImgDown.MouseLeave
        ImgDown.BackColor = System.Drawing.Color.Linen
    End Sub


    ''' <summary>
    ''' Any playback in progress is stopped first, so Play always starts from a stopped state.
    ''' </summary>
    Private Sub ImgEditorPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgEditorPlay.Click
        If isPlaying Then
            StopPlay()
        End If

        Play()
    End Sub

    ''' <summary>
    ''' Returns False only when the file exists and opening it for reading throws IOException, for
    ''' example while another program still holds it. A missing file counts as ready.
    ''' </summary>
    Function fileIsReady(ByVal fileName As String) As Boolean
        Try
            Dim fi As FileInfo = New FileInfo(fileName)
            If fi.Exists Then
                Dim fs As Stream = fi.OpenRead()
                fs.Close()
            End If
            Return True
        Catch ex As IOException
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Stops playback. If an editor recording is running, it stops the recording and RecTimer, then
    ''' polls every 40 ms, pumping messages, until rec.wav can be opened. Only then is the recording
    ''' mixed into the editor.
    ''' </summary>
    Private Sub ImgEditorStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgEditorStop.Click

        StopPlay()

        If is_editor_recording Then
            Solbezo1.StopRecording()
            Me.UseWaitCursor = True
            RecTimer.Enabled = False
            ImgEditorStop.BackColor = System.Drawing.Color.White

            While Not fileIsReady("rec.wav")
                Application.DoEvents()
                Thread.Sleep(40)
            End While

            is_editor_recording = False

            AudioEditor21.MixFromFile(50, "rec.wav", 135)
            Me.UseWaitCursor = False
        End If
    End Sub

    Private Sub ImgEditorZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgEditorZoomIn.Click
        AudioEditor21.ZoomIn()
    End Sub

    Private Sub ImgEditorZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgEditorZoomOut.Click
        AudioEditor21.ZoomOut()
    End Sub

    Private Sub ImgEditorCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgEditorCut.Click
        AudioEditor21.Cut()
    End Sub

    Private Sub ImgEditorCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgEditorCopy.Click
        AudioEditor21.Copy()
    End Sub

    Private Sub ImgEditorPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgEditorPaste.Click
        AudioEditor21.Paste()
    End Sub

    Private Sub ImgEditorUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgEditorUndo.Click
        AudioEditor21.Undo()
    End Sub

    ''' <summary>
    ''' "Advanced" shows the editing tools and AudioEditor21. Any other choice shows the slider
    ''' canvas instead. show_slider records the choice for loadSong and btnGoRec_Click.
    ''' </summary>
    Private Sub cmbViewType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbViewType.SelectedIndexChanged
        Dim selected As String = cmbViewType.Text

        If selected.Equals("Advanced") Then
            show_slider = False
            ImgEditorRec.Visible = True
            ImgEditorCut.Visible = True
            ImgEditorCopy.Visible = True
            ImgEditorPaste.Visible = True
            ImgEditorUndo.Visible = True
            ImgEditorZoomIn.Visible = True
            ImgEditorZoomOut.Visible = True
            ImgEditorTunes.Visible = True
            AudioEditor21.Visible = True

            If isSongOpen Then
                Canvas1.Visible = False
            End If

            Canvas1.BackgroundImage = Nothing
        Else
            show_slider = True
            ImgEditorRec.Visible = False
            ImgEditorCut.Visible = False
            ImgEditorCopy.Visible = False
            ImgEditorPaste.Visible = False
            ImgEditorUndo.Visible = False
            ImgEditorZoomIn.Visible = False
            ImgEditorZoomOut.Visible = False
            ImgEditorTunes.Visible = False
            AudioEditor21.Visible = False

            If isSongOpen Then
                Canvas1.Visible = True
            End If
        End If
    End Sub


    Private Sub PanelEditAudio_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelEditAudio.Paint
    End Sub

    ''' <summary>
    ''' Draws the slider only after loadSong has set the geometry it depends on.
    ''' </summary>
    Private Sub Canvas1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Canvas1.Paint
        If isSongOpen Then
            drawSlider(Nothing)
        End If

    End Sub

    Private Sub Canvas1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Canvas1.SizeChanged
        ' With a 600-pixel canvas and scaleX 42, scaleWidth is 600 - 84 = 516. loadSong and
        ' ResizeAll derive pixels per second from this value.
        scaleWidth = Canvas1.Width - scaleX - scaleX
    End Sub

End Class
