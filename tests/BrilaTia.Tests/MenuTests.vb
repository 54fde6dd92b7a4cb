Imports System.Drawing.Imaging
Imports System.Linq
Imports Microsoft.Win32
Imports BrilaTia

''' <summary>Job 16: the menus and the rest.</summary>
Public Class MenuTests
    Private ReadOnly OpenLog As String = Environment.GetEnvironmentVariable("XDG_OPEN_LOG")

    ''' <summary>Waits for the browser stand-in to be given the address.</summary>
    Private Function Opened(ByVal url As String) As Boolean
        ' Polls up to 100 times with 100 ms pauses, so it gives up after about ten seconds. The
        ' address must equal a whole line of the log. If XDG_OPEN_LOG is unset, the path is
        ' Nothing, File.Exists returns False, and the wait runs its full length.
        For i As Integer = 1 To 100
            If File.Exists(OpenLog) AndAlso File.ReadAllLines(OpenLog).Contains(url) Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    ''' <summary>The program's saved settings; clear drops what an earlier run left.</summary>
    Private Function Settings(Optional ByVal clear As Boolean = False) As RegistryKey
        ' Passing False to DeleteSubKeyTree means a missing key raises no error, so a first run
        ' with nothing saved still works. CreateSubKey then opens the key or makes it, and the
        ' caller must close the key it gets back.
        If clear Then Registry.CurrentUser.DeleteSubKeyTree("Software\SolbeZo.com", False)
        Return Registry.CurrentUser.CreateSubKey("Software\SolbeZo.com")
    End Function

    <Fact>
    Public Sub AboutShowsTheProgramsNameAndVersion()
        Dim f As MainForm = NewMainForm()
        Dim shown As String = ""
        Answer(Sub(d)
                   ' The dialog's title and its version label are joined with a bar, so a single
                   ' Assert.Equal checks both and shows both when it fails.
                   shown = d.Text & "|" & CType(d, AboutBox).LabelVersion.Text
                   d.Close()
               End Sub)
        f.AboutMediaStudioToolStripMenuItem.PerformClick()
        Assert.Equal("About BrilaTia|Version 1.0.0.0", shown)
    End Sub

    <Fact>
    Public Sub CheckForUpdatesOffersTheNewerVersion()
        Dim f As MainForm = NewMainForm()
        Dim shown As String = ""
        Answer(Sub(d)
                   ' msgbox_text is a private field read through GetField. Answering Yes is what
                   ' makes the program pass the download address on, which Opened then waits for.
                   shown = GetField(d, "msgbox_text")
                   d.DialogResult = DialogResult.Yes
               End Sub)
        f.CheckForUpdatesToolStripMenuItem.PerformClick()
        Assert.Equal("A new version (1.02) is available. Would you like to download it now?", shown)
        Assert.True(Opened("http://www.locker-server.example"))
    End Sub

    <Fact>
    Public Sub LookUpIdOpensItsPage()
        Dim f As MainForm = NewMainForm()
        Answer(Sub(d)
                   ' The spaces around the ID are typed on purpose. The expected address carries
                   ' 100042 without them, so the lookup has to trim what it is given.
                   d.Controls.OfType(Of TextBox)().Single().Text = " 100042 "
                   ' Pressing the AcceptButton goes through the dialog's own OK path rather than
                   ' setting DialogResult from outside.
                   d.AcceptButton.PerformClick()
               End Sub)
        f.LookUpRequestIDToolStripMenuItem.PerformClick()
        Assert.True(Opened("http://www.locker-server.example/mediastudio/requestid.php?id=100042"))
    End Sub

    <Fact>
    Public Sub FileOpenOpensAPictureAsAPicture()
        ' A GUID name in the temp folder keeps runs from colliding; the file is left in place
        ' afterwards.
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        Using bmp As New Bitmap(30, 20)
            bmp.Save(file, ImageFormat.Png)
        End Using
        Dim f As MainForm = NewMainForm()
        Answer(Sub(d)
                   ' FileName is set on the form's own OpenFileDlg while the dialog is up. OK is
                   ' returned only after that, so the program reads the chosen path.
                   f.OpenFileDlg.FileName = file
                   d.DialogResult = DialogResult.OK
               End Sub)
        f.OpenToolStripMenuItem.PerformClick()
        ' ActivePanel and s_PicName are private fields. The picture must land in the photo panel
        ' at its 30x20 size, and the name must be the bare file name without its folder.
        Assert.Same(f.PhotoPanel, GetField(f, "ActivePanel"))
        Assert.Equal(New Size(30, 20), f.Pic.Image.Size)
        Assert.Equal(Path.GetFileName(file), GetField(f, "s_PicName"))
    End Sub

    <Fact>
    Public Sub RemoveTakesTheNumberOffEveryList()
        Dim f As MainForm = NewMainForm()
        Run(f, "AddPhone", "5550001")
        Run(f, "AddPhone", "5550002")
        ' Index 0 is 5550001, the first number added, so this is the number the menu will remove.
        f.cmbVideoNum.SelectedIndex = 0
        ' A right-button down and then up on the combo is what brings up PhoneMenuStrip. Both
        ' handlers are called directly because there is no real mouse.
        Run(f, "PhoneCombo_MouseDown", f.cmbVideoNum, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        Run(f, "PhoneCombo_MouseUp", f.cmbVideoNum, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        Assert.True(f.PhoneMenuStrip.Visible)
        f.RemoveToolStripMenuItem.PerformClick()
        f.PhoneMenuStrip.Close()
        ' The number was picked in cmbVideoNum, yet phones and all three combo boxes must each
        ' drop it. Removal therefore has to reach every list, not only the one clicked.
        Assert.Equal(New Object() {"5550002"}, f.phones.ToArray())
        For Each list As ComboBox In {f.cmbSendTo, f.cmbPhotoNum, f.cmbVideoNum}
            Assert.Equal(New Object() {"5550002"}, list.Items.Cast(Of Object)().ToArray())
        Next
    End Sub

    ''' <summary>
    ''' Closing keeps the window size, the login and the numbers (only those left) and removes old
    ''' scrapbook files. Exit saves the same and then ends the process (End), so it is not run here.
    ''' </summary>
    <Fact>
    Public Sub ClosingKeepsTheSettingsAndRemovesOldScrapbookFiles()
        Using earlier As RegistryKey = Settings(True)
            ' Four numbers, phone0 to phone3, are left from an earlier run. After closing, only
            ' phone0 may remain, so saving has to delete stale phone values, not just overwrite as
            ' many as it writes.
            For i As Integer = 0 To 3 : earlier.SetValue("phone" & i, "555000" & i) : Next
        End Using
        ' File.WriteAllText does not create folders, so the scrapbook folder must already exist
        ' under the test's base directory.
        Dim scrapbook As String = AppDomain.CurrentDomain.BaseDirectory & "scrapbook/"
        File.WriteAllText(scrapbook & "old.png", "x")
        ' old.png is dated four days back and new.png is current. The clean-up has to go by age
        ' and keep the fresh file.
        File.SetLastWriteTime(scrapbook & "old.png", Now.AddDays(-4))
        File.WriteAllText(scrapbook & "new.png", "x")
        Dim f As MainForm = NewMainForm()
        f.Size = New Size(800, 600)
        SetField(f, "s_username", "demo")
        SetField(f, "s_password", "demo123")
        Run(f, "AddPhone", "5559999")
        ' Calling the FormClosing handler with UserClosing and no cancel runs the save without
        ' really closing the form.
        Run(f, "MainForm_FormClosing", f, New FormClosingEventArgs(CloseReason.UserClosing, False))
        Using saved As RegistryKey = Settings()
            ' The values are compared as objects, so the width and height must be stored as
            ' integers; a saved string such as "800" would fail here.
            Assert.Equal(New Object() {"demo", 800, 600}, {saved.GetValue("user"), saved.GetValue("mf_w"), saved.GetValue("mf_h")})
            ' The password is kept protected for this user, not as plain text.
            Assert.DoesNotContain("demo123", CStr(saved.GetValue("pass")))
            ' pass holds Base64 of data protected with ProtectedData for the current user and no
            ' extra entropy. Unprotecting it must give back the password's UTF-8 bytes.
            Assert.Equal("demo123", Text.Encoding.UTF8.GetString(Security.Cryptography.ProtectedData.Unprotect(Convert.FromBase64String(saved.GetValue("pass")), Nothing, Security.Cryptography.DataProtectionScope.CurrentUser)))
            ' Every value whose name starts with phone is listed as name=value, so any leftover
            ' phone1 to phone3 would make the array longer and fail.
            Assert.Equal(New String() {"phone0=5559999"}, saved.GetValueNames().Where(Function(n) n.StartsWith("phone")).Select(Function(n) n & "=" & saved.GetValue(n)).ToArray())
        End Using
        Assert.False(File.Exists(scrapbook & "old.png"))
        Assert.True(File.Exists(scrapbook & "new.png"))
    End Sub

    ''' <summary>What Logout &amp; Exit saves before it ends the process (End): the numbers, not the login.</summary>
    <Fact>
    Public Sub LogoutAndExitBlanksTheSavedLogin()
        ' Only a clean start is needed, so the returned key is closed at once.
        Settings(True).Close()
        Dim f As MainForm = NewMainForm()
        SetField(f, "s_username", "demo")
        SetField(f, "s_password", "demo123")
        Run(f, "AddPhone", "5559999")
        ' With False, user and pass are saved as empty strings while phone0 still gets the number.
        Run(f, "saveRegistrySettings", False)
        Using saved As RegistryKey = Settings()
            Assert.Equal(New Object() {"", "", "5559999"}, {saved.GetValue("user"), saved.GetValue("pass"), saved.GetValue("phone0")})
        End Using
    End Sub
End Class
