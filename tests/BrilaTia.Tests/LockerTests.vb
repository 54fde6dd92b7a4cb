Imports System.Linq
Imports System.Net
Imports BrilaTia

''' <summary>Jobs 2, 5, 10, 13, 14 and the locker menu items of 16, against the locker stand-in (demo: unpaid, tester: made paid).</summary>
Public Class LockerTests
    Implements IDisposable
    ''' <summary>
    ''' Root folder holding each user's stored files and the server's logs. The tests read it
    ''' directly to see what was stored or requested.
    ''' </summary>
    Private Const Locker As String = "/tmp/brilatia-locker/"
    ''' <summary>
    ''' The file named by this variable gains one line for each address handed to the browser.
    ''' Opened counts and reads those lines.
    ''' </summary>
    Private ReadOnly OpenLog As String = Environment.GetEnvironmentVariable("XDG_OPEN_LOG")

    ''' <summary>Drops answers a failed test left, so they don't answer the next test's dialogs.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The answers queue is private to Harness, so it is reached through reflection. xunit
        ' disposes the class after each test, which clears the queue between tests.
        CType(GetType(Harness).GetField("answers", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing), Queue(Of Action(Of Form))).Clear()
    End Sub

    Private Function SignedIn(ByVal user As String, ByVal pass As String) As MainForm
        ' Only "tester" is first marked as paid through a web request. "demo" keeps its unpaid
        ' state.
        If user = "tester" Then Call New WebClient().DownloadString("http://www.locker-server.example/stand-in/setpaid?u=tester")
        Dim f As MainForm = NewMainForm()
        ' Credentials are set straight into the form's fields, so UserAuth signs in without the
        ' login dialog. The test requires that sign-in to succeed.
        SetField(f, "s_username", user)
        SetField(f, "s_password", pass)
        Assert.True(f.UserAuth())
        Return f
    End Function

    Private Function Opened() As Integer
        ' Zero when nothing has been opened yet, so it can serve as the "before" count.
        Return If(File.Exists(OpenLog), File.ReadAllLines(OpenLog).Length, 0)
    End Function

    ''' <summary>The next address given to the browser stand-in after the first <paramref name="before"/> ones.</summary>
    Private Function Opened(ByVal before As Integer) As String
        ' Polls up to 100 times, 100 ms apart, which is about 10 seconds. It returns line number
        ' before, meaning the first address opened after the count was taken. It returns "" on
        ' timeout so the following assert fails.
        For i As Integer = 1 To 100
            If Opened() > before Then Return File.ReadAllLines(OpenLog)(before)
            Threading.Thread.Sleep(100)
        Next
        Return ""
    End Function

    Private Function Requests() As String
        ' An empty string when the log does not exist. Comparing the value before and after an
        ' action shows whether any conversion request was made.
        Return If(File.Exists(Locker & "conversion.log"), File.ReadAllText(Locker & "conversion.log"), "")
    End Function

    Private Function LockerFile(ByVal user As String, ByVal name As String) As String
        Dim p As String = Locker & user & "/" & name
        ' Any earlier copy is deleted, so a later File.Exists proves that this test's run stored
        ' the file.
        If File.Exists(p) Then File.Delete(p)
        Return p
    End Function

    <Fact>
    Public Sub SignInAsksForTheLoginAndSavesIt()
        Dim f As MainForm = NewMainForm()
        ' The answer fills the login dialog and presses its OK button from inside the dialog's own
        ' message loop.
        Answer(Sub(d)
                   CType(d, LoginDlg).txtUsername.Text = "demo"
                   CType(d, LoginDlg).txtPassword.Text = "demo123"
                   CType(d, LoginDlg).OK_Button.PerformClick()
               End Sub)
        Assert.True(f.UserAuth())
        Assert.Equal("You are signed in as demo", f.Label5.Text)
        ' A successful sign-in saves the user name under a key in the current user's registry.
        Assert.Equal("demo", Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\SolbeZo.com").GetValue("user"))
    End Sub

    <Fact>
    Public Sub WrongPasswordOffersTheSignUpPage()
        Dim f As MainForm = NewMainForm()
        Dim before As Integer = Opened()
        ' Two answers are used in order: the login dialog with a wrong password, then Yes to the
        ' follow-up question. The Yes leads to the sign-up page being opened.
        Answer(Sub(d)
                   CType(d, LoginDlg).txtUsername.Text = "demo"
                   CType(d, LoginDlg).txtPassword.Text = "wrong"
                   CType(d, LoginDlg).OK_Button.PerformClick()
               End Sub, Reply(DialogResult.Yes))
        Assert.False(f.UserAuth())
        Assert.Equal("http://www.locker-server.example/signup.php", Opened(before))
    End Sub

    <Fact>
    Public Sub ChangeLoginThroughLinkLabel5()
        Dim f As MainForm = SignedIn("demo", "demo123")
        Answer(Sub(d)
                   CType(d, LoginDlg).txtUsername.Text = "tester"
                   CType(d, LoginDlg).txtPassword.Text = "tester123"
                   CType(d, LoginDlg).OK_Button.PerformClick()
               End Sub)
        ' Handlers are called with a LinkLabelLinkClickedEventArgs whose link is Nothing. Only the
        ' click itself matters here.
        Run(f, "LinkLabel5_LinkClicked", f.LinkLabel5, New LinkLabelLinkClickedEventArgs(Nothing))
        ' This path reports "logged in", while the first sign-in reports "signed in".
        Assert.Equal("You are logged in as tester", f.Label5.Text)
        Assert.Equal("tester", GetField(f, "s_username"))
    End Sub

    <Fact>
    Public Sub SavedLoginSignsInWithoutTheDialog()
        Dim f As MainForm = SignedIn("demo", "demo123")
        Assert.Equal("You are signed in as demo", f.Label5.Text)
        Assert.Equal("Click here to change it.", f.LinkLabel5.Text)
    End Sub

    Private Function RingtoneReady(ByVal f As MainForm, ByVal title As String) As String
        ' 40 seconds of a 127 Hz tone gives 320000 samples. It is loaded as the song the ringtone
        ' is cut from.
        WriteWav(f.App_Path() & "scrapbook/song.wav", 40, 127)
        f.loadSong(f.App_Path() & "scrapbook/song.wav")
        f.txtRingtoneName.Text = title
        f.cmbSendTo.Text = "5551234567"
        ' Returns the locker path for the title's .ogg after deleting any old copy.
        Return LockerFile(GetField(f, "s_username"), title & ".ogg")
    End Function

    <Fact>
    Public Sub UnpaidAccountStopsAtTheFreeEditionCheck()
        Dim f As MainForm = SignedIn("demo", "demo123")
        ' "demo" is never marked paid, so making a ringtone must stop before anything is stored.
        Dim stored As String = RingtoneReady(f, "Unpaid Tone")
        Dim before As Integer = Opened()
        Dim shown As String = ""
        Answer(Sub(d)
                   shown = BoxText(d)
                   d.DialogResult = DialogResult.OK
               End Sub)
        Run(f, "Button1_Click_1", f.Button1, EventArgs.Empty)
        Assert.StartsWith("We hope you enjoyed the evaluation", shown)
        Assert.Equal("http://www.locker-server.example/orderform_app.php?user=demo", Opened(before))
        Assert.False(File.Exists(stored))
    End Sub

    <Fact>
    Public Sub RingtoneIsMadeAndSent()
        Dim f As MainForm = SignedIn("tester", "tester123")
        Dim stored As String = RingtoneReady(f, "Rock & Roll")
        ' With the number cleared, the program asks for one in a dialog holding a single TextBox.
        ' The first answer fills it and presses the dialog's accept button, and the second answer
        ' keeps the result box's text.
        f.cmbSendTo.Text = ""
        Dim shown As String = ""
        Answer(Sub(d)
                   d.Controls.OfType(Of TextBox)().Single().Text = "5551234567"
                   CType(d.AcceptButton, Button).PerformClick()
               End Sub, Sub(d)
                            shown = BoxText(d)
                            d.DialogResult = DialogResult.OK
                        End Sub)
        Run(f, "Button1_Click_1", f.Button1, EventArgs.Empty)
        ' The stored file must match the local .ogg byte for byte.
        Assert.Equal(File.ReadAllBytes(f.App_Path() & "scrapbook/Rock & Roll.ogg"), File.ReadAllBytes(stored))
        Assert.Matches("^Ringtone ID number: \d+\r\n", shown)
        ' "Ringtone ID number: " is 20 characters long. For a reply starting "Ringtone ID number:
        ' 42" followed by a carriage return, IndexOf(vbCr) is 22, so the length is 2 and the
        ' result is "42".
        Dim id As String = shown.Substring(20, shown.IndexOf(vbCr) - 20)
        Assert.Contains("[user:tester] SEND RINGTONE, request ID: " & id & ", TYPE: ", File.ReadAllText(f.App_Path() & "send.log"))
        ' Each conversion log line begins with its request ID and a space.
        Dim request As String = File.ReadAllLines(Locker & "conversion.log").Single(Function(l) l.StartsWith(id & " "))
        ' The "&" in the title is encoded as %26 and its spaces as "+", so it cannot split the
        ' query.
        Assert.StartsWith(id & " /?S=_t/tester/_temp/Rock+%26+Roll.ogg&VID=mpfmedia&FM=", request)
        ' The title's "&" stays inside its values: the request has just its own parameters.
        Assert.Equal({"S", "VID", "FM", "TO", "HP"}, request.Split("?"c)(1).Split("&"c).Select(Function(p) p.Split("="c)(0)).ToArray())
        ' The HP value starts 4 characters after "&HP=". The "+" signs are turned back into spaces
        ' before unescaping, and the result must carry the title as typed.
        Assert.Contains(",userfile=Rock & Roll,", Uri.UnescapeDataString(request.Substring(request.IndexOf("&HP=") + 4).Replace("+", " ")))
        ' A number that was used is added to the send-to list.
        Assert.Contains("5551234567", f.cmbSendTo.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub CancelStopsTheRingtone()
        Dim f As MainForm = SignedIn("tester", "tester123")
        Dim stored As String = RingtoneReady(f, "Cancelled Tone")
        ' The editor's BlockOperation event fires while the ringtone is being processed. Clicking
        ' Cancel there stops the ringtone mid-run.
        AddHandler f.AudioEditor21.BlockOperation, Sub(s, e) Run(f, "btnCancelRingtone_Click", f.btnCancelRingtone, EventArgs.Empty)
        Run(f, "Button1_Click_1", f.Button1, EventArgs.Empty)
        Assert.False(File.Exists(stored))
        ' After the cancel, the make button is enabled again.
        Assert.True(f.Button1.Enabled)
    End Sub

    <Fact>
    Public Sub CancelDuringTheUploadStopsIt()
        Dim f As MainForm = SignedIn("tester", "tester123")
        Dim stored As String = RingtoneReady(f, "Upload Cancelled")
        Dim before As String = Requests()
        ' Cancel is clicked once the window title reports uploading. An unchanged conversion log
        ' proves no request was sent.
        AddHandler f.TextChanged, Sub(s, e)
                                      If f.Text.Contains("uploading") Then Run(f, "btnCancelRingtone_Click", f.btnCancelRingtone, EventArgs.Empty)
                                  End Sub
        Run(f, "Button1_Click_1", f.Button1, EventArgs.Empty)
        Assert.False(File.Exists(stored))
        Assert.Equal(before, Requests())
    End Sub

    Private Sub PictureOpen(ByVal f As MainForm)
        ' A 40×30 picture whose top-left 20×15 area is red, so pixel (5,5) is red. Its name is set
        ' as if beach.jpg had been opened.
        Dim b As New Bitmap(40, 30)
        Graphics.FromImage(b).FillRectangle(Brushes.Red, 0, 0, 20, 15)
        f.Pic.Image = b
        SetField(f, "s_PicName", "beach.jpg")
    End Sub

    <Fact>
    Public Sub PictureGoesToTheLocker()
        Dim f As MainForm = SignedIn("demo", "demo123")
        PictureOpen(f)
        ' Posting to the locker stores the picture as the name plus ".png".
        Dim stored As String = LockerFile("demo", "beach.jpg.png")
        Dim shown As String = ""
        Answer(Sub(d)
                   shown = BoxText(d)
                   d.DialogResult = DialogResult.OK
               End Sub)
        Run(f, "btnPostToLocker_Click", f.btnPostToLocker, EventArgs.Empty)
        Assert.Equal("Image stored successfully in your on-line locker at www.locker-server.example", shown)
        ' Reading back pixel (5,5) shows the picture content survived the upload.
        Assert.Equal(Color.Red.ToArgb(), New Bitmap(stored).GetPixel(5, 5).ToArgb())
    End Sub

    <Fact>
    Public Sub PictureGoesToAPhone()
        Dim f As MainForm = SignedIn("tester", "tester123")
        PictureOpen(f)
        f.cmbPhotoNum.Text = "5557654321"
        ' Sending to a phone stores the picture under its name with ".png" in place of the
        ' extension.
        Dim stored As String = LockerFile("tester", "beach.png")
        Dim shown As String = ""
        Answer(Sub(d)
                   shown = BoxText(d)
                   d.DialogResult = DialogResult.OK
               End Sub)
        Run(f, "btnPhotoSend_Click", f.btnPhotoSend, EventArgs.Empty)
        Assert.True(File.Exists(stored))
        Assert.Equal("Text message sent: picture beach.jpg sent to 5557654321", shown)
        ' The last line of the send-to-phone log names the user, the number and the file.
        Assert.EndsWith("tester 5557654321 beach.jpg", File.ReadAllLines(Locker & "sendtophone.log").Last())
        Assert.Contains("SEND IMAGE, TO: 5557654321, FILE: beach.jpg", File.ReadAllText(f.App_Path() & "send.log"))
        Assert.Contains("5557654321", f.cmbPhotoNum.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub PictureByEmail()
        Dim f As MainForm = SignedIn("demo", "demo123")
        PictureOpen(f)
        Dim stored As String = LockerFile("demo", "beach.png")
        Dim before As Integer = Opened()
        Run(f, "linkPicEmail_LinkClicked", f.linkPicEmail, New LinkLabelLinkClickedEventArgs(Nothing))
        ' The mail address carries the locker link in the body and the local PNG path, in quotes,
        ' as the attachment.
        Assert.Equal("mailto:?subject=message%20from%20demo&body=[enter your message here]%0a%0d%0a%0dhttp://www.locker-server.example/u/_d/demo/_mypictures/beach.jpg&attachment=""" & f.App_Path() & "scrapbook/beach.png""", Opened(before))
        Assert.True(File.Exists(stored))
    End Sub

    Private Function ClipReady(ByVal f As MainForm) As String
        ' A video is written through a COM object created by late binding: 32×24 frames at 10 fps
        ' and no audio.
        Dim v As Object = CreateObject("VelriVan.VideoFile")
        v.SetVideoArrayFormat(32, 24, 10.0)
        v.hasAudio = False
        v.CreateFile(f.App_Path() & "scrapbook/holiday.avi", 1)
        ' 30 frames at 10 fps gives a 3-second clip. Each frame is 32×24×3 = 2304 zero bytes.
        For i As Integer = 1 To 30
            Dim frame As Array = New Byte(32 * 24 * 3 - 1) {}
            v.WriteVideo(frame)
        Next
        v.CloseFile()
        ' openVideoFile sets up the clip start and end that the later tests read or change.
        Run(f, "openVideoFile", f.App_Path() & "scrapbook/holiday.avi")
        f.cmbVideoNum.Text = "5550001111"
        Return LockerFile("tester", "holiday.wmv")
    End Function

    <Fact>
    Public Sub VideoClipGoesToAPhone()
        Dim f As MainForm = SignedIn("tester", "tester123")
        Dim stored As String = ClipReady(f)
        Dim shown As String = ""
        Answer(Sub(d)
                   shown = BoxText(d)
                   d.DialogResult = DialogResult.OK
               End Sub)
        Run(f, "Button2_Click_1", f.Button2, EventArgs.Empty)
        Assert.Equal(File.ReadAllBytes(f.App_Path() & "scrapbook/holiday.wmv"), File.ReadAllBytes(stored))
        Assert.Matches("^Video request number: \d+$", shown)
        ' "Video request number: " is 22 characters long, so the rest of the text is the ID.
        Dim id As String = shown.Substring(22)
        Assert.Contains("SEND VIDEO, request ID: " & id & ", TITLE: holiday.wmv, TO: 5550001111, RANGE: 1-1000", File.ReadAllText(f.App_Path() & "send.log"))
        ' The conversion request points at the user's files with a start time of 0.
        Assert.Contains(id & " /?S=_t/tester/_myfiles/holiday.wmv&ST=0&ET=", File.ReadAllText(Locker & "conversion.log"))
    End Sub

    <Fact>
    Public Sub CancelStopsTheVideoClipAndTheNextOneGoes()
        Dim f As MainForm = SignedIn("tester", "tester123")
        Dim stored As String = ClipReady(f)
        Dim cancelled As Boolean = False
        ' The flag makes the handler act only on the first "processing" title. The Yes answer is
        ' queued before stopping, so it answers the stop's confirmation dialog.
        AddHandler f.TextChanged, Sub(s, e)
                                      If cancelled OrElse Not f.Text.Contains("processing") Then Return
                                      cancelled = True
                                      Answer(Reply(DialogResult.Yes))
                                      Run(f, "btnVideoStopConv_Click", f.btnVideoCancel, EventArgs.Empty)
                                  End Sub
        Run(f, "Button2_Click_1", f.Button2, EventArgs.Empty)
        Assert.True(cancelled)
        Assert.False(File.Exists(stored))
        ' A second send, answered OK, must store the clip, which shows that a cancel does not
        ' block the next clip.
        Answer(Reply(DialogResult.OK))
        Run(f, "Button2_Click_1", f.Button2, EventArgs.Empty)
        Assert.Equal(File.ReadAllBytes(f.App_Path() & "scrapbook/holiday.wmv"), File.ReadAllBytes(stored))
    End Sub

    <Fact>
    Public Sub AClipThatCannotBeCutIsNotSent()
        Dim f As MainForm = SignedIn("tester", "tester123")
        Dim stored As String = ClipReady(f)
        ' An end equal to the start gives an empty clip. Exactly one box must appear, and no file
        ' or request may follow.
        SetField(f, "videoClipEnd", GetField(f, "videoClipStart"))
        Dim before As String = Requests()
        Dim shown As New List(Of String)
        Answer(Sub(d)
                   shown.Add(BoxText(d))
                   d.DialogResult = DialogResult.OK
               End Sub)
        Run(f, "Button2_Click_1", f.Button2, EventArgs.Empty)
        Assert.Single(shown)
        Assert.False(File.Exists(stored))
        Assert.Equal(before, Requests())
    End Sub

    <Fact>
    Public Sub VideoClipByEmail()
        Dim f As MainForm = SignedIn("demo", "demo123")
        ' The path and range are set directly without opening the file. The range shows up in the
        ' mail body as "from 1 to 1000 ms".
        SetField(f, "s_VideoFilepath", f.App_Path() & "scrapbook/holiday.avi")
        SetField(f, "videoClipStart", 1L)
        SetField(f, "videoClipEnd", 1000L)
        Dim before As Integer = Opened()
        Run(f, "LinkLabel11_LinkClicked", f.LinkLabel11, New LinkLabelLinkClickedEventArgs(Nothing))
        ' The send-mail dialog is still open after the handler returns, so the test fills it
        ' directly instead of through Answer.
        Dim dlg As SendMailDlg = Application.OpenForms.OfType(Of SendMailDlg)().Single()
        dlg.txtEmail.Text = "friend@example.org"
        dlg.OK_Button.PerformClick()
        Assert.Equal("mailto:friend@example.org?subject=video%20from%20demo&body=[enter your message here]%0a%0d%0a%0dVideo clip from 1 to 1000 ms.&attachment=""" & f.App_Path() & "scrapbook/holiday.avi""", Opened(before))
    End Sub

    <Fact>
    Public Sub MyOnlineLockerOpensTheLockerSignedIn()
        Dim f As MainForm = SignedIn("demo", "demo123")
        Dim before As Integer = Opened()
        f.MyOnlineLockerToolStripMenuItem.PerformClick()
        ' The opened address carries the signed-in user name and password as query parameters.
        Assert.Equal("http://www.locker-server.example/login.php?username=demo&password=demo123", Opened(before))
    End Sub

    <Fact>
    Public Sub WebSiteMenuOpensTheSite()
        ' No sign-in is needed to open the web site.
        Dim f As MainForm = NewMainForm()
        Dim before As Integer = Opened()
        f.SolbeZocomToolStripMenuItem.PerformClick()
        Assert.Equal("http://www.locker-server.example", Opened(before))
    End Sub
End Class
