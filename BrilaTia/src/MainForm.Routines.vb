' Gathers the form's helper routines: saving settings and a protected password in the current
' user's registry, fetching pages over HTTP, uploading a file as a multipart POST over a raw
' socket, and driving the photo, audio, CD and video panels. Shared form state ties them together.
' SwitchPanels sets ActivePanel, which UpdateMenu and ExpandMenu read to lay out the side menu.
' OpenCD sets CDAlias and cd_is_open, which PlayCD, CloseCD and EnumerateTracks use, and
' drawSlider and drawSelector read and update the ringtone selection fields. Several loops call
' DoEvents so the form keeps repainting during long work on the UI thread.
Imports System.IO
Imports System.Xml
Imports System.Text
Imports System.Security.Cryptography
Imports System.Xml.XPath
Imports System.Runtime.InteropServices
Imports System.Math
Imports System.Net
Imports System.Net.Sockets

Imports System.Web
Imports CSXImageUtils.ImageFormat
Imports System.Drawing.Drawing2D

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes settings under a per-user Software subkey: the login name and password, the form
    ''' size, and the phone list as numbered values. Passing False still saves the size and phones
    ''' but blanks both login values.
    ''' </summary>
    Public Sub saveRegistrySettings(Optional ByVal saveLoginInfo As Boolean = True)
        Dim rkSoftware As Microsoft.Win32.RegistryKey, rkApp As Microsoft.Win32.RegistryKey
        'open HKEY_CURRENT_USER\Software key using Microsoft.Win32 classes
        rkSoftware = Microsoft.Win32.Registry.CurrentUser
        ' The key is opened writable first and created only when absent, so existing values
        ' survive and the Set and Delete calls below work on a writable key.
        rkApp = rkSoftware.OpenSubKey("Software\SolbeZo.com", True)
        If rkApp Is Nothing Then
            rkApp = rkSoftware.CreateSubKey("Software\SolbeZo.com", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
        End If
        ' With saveLoginInfo False the values are blanked, not removed, so a later read still
        ' finds them. The password is kept protected for the current user (DPAPI).
        If saveLoginInfo Then
            rkApp.SetValue("user", s_username)
            ' The password is UTF-8 encoded, protected for the current Windows account and stored
            ' as Base64. UnprotectPassword undoes these three steps in reverse order.
            rkApp.SetValue("pass", Convert.ToBase64String(ProtectedData.Protect(Encoding.UTF8.GetBytes(s_password), Nothing, DataProtectionScope.CurrentUser)))
        Else
            rkApp.SetValue("user", "")
            rkApp.SetValue("pass", "")
        End If

        ' The form's current width and height are stored as plain numbers next to the login
        ' values.
        rkApp.SetValue("mf_w", Width)
        rkApp.SetValue("mf_h", Height)

        ' Values phone0 to phone(N-1) are written. Deleting phone(I + N) clears entries left by an
        ' earlier, longer list: going from 3 phones to 2 writes phone0 and phone1 and deletes
        ' phone2 and phone3. Then every value up to phone25, the last one read at load, is removed.
        Dim LastPhone As Int32 = phones.Count
        Dim I As Int32
        Dim key As String
        For I = 0 To LastPhone - 1
            key = "phone" & I
            rkApp.SetValue(key, phones.Item(I))
            Try
                rkApp.DeleteValue("phone" & (I + LastPhone))
            Catch ex As ArgumentException
                'eat exception for value 'not found' since ArgumentException is the EXPECTED exception if said key is not present
            End Try

        Next
        ' DeleteValue with False ignores values that are not there, so this sweep needs no Try.
        For I = LastPhone To 25 : rkApp.DeleteValue("phone" & I, False) : Next
        rkApp.Close()
        rkSoftware.Close()
    End Sub

    ''' <summary>
    ''' The password saveRegistrySettings kept protected, or "" when none was saved or it can't be
    ''' read back.
    ''' </summary>
    Private Function UnprotectPassword(ByVal saved As String) As String
        ' Any exception from the Base64 decode or from unprotecting, such as data protected under
        ' another account, is caught and turned into "", so callers get no error from here.
        Try
            Return Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(saved), Nothing, DataProtectionScope.CurrentUser))
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Downloads url with a GET and returns the body as text, and also writes it to saveToFile when
    ''' a name is given. Every failure, from the request to the file write, is swallowed, and the
    ''' result is whatever was read: "" when the request itself failed.
    ''' </summary>
    Public Function GetURL(ByVal url As String, Optional ByVal saveToFile As String = "") As String
        Dim fileString As String = ""
        Try
            Dim request As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create(url)
            request.Method = "GET"
            Dim response As System.Net.HttpWebResponse = request.GetResponse()
            Dim sr As StreamReader = New StreamReader(response.GetResponseStream())
            fileString = sr.ReadToEnd()
            sr.Close()
            ' The file is written only after the whole body is in memory, and File.CreateText
            ' replaces any existing file of that name.
            If saveToFile.Equals("") = False Then
                'Create a stream writer to write a file on it. 
                Dim sw As StreamWriter
                'Create File 
                sw = File.CreateText(saveToFile)
                'Write the retrieved File to the stream Writer 
                sw.Write(fileString)
                'Close the Stream Writer 
                sw.Close()
            End If
        Catch ex As Exception

        End Try
        GetURL = fileString
    End Function

    ''' <summary>
    ''' Sends a hand-built HTTP/1.1 GET for the path in parameters to URL:port over a plain TCP
    ''' socket and returns the raw reply text. Nothing here strips the status line or headers, so
    ''' they are part of the returned string.
    ''' </summary>
    Public Function GetURL_raw(ByVal URL As String, ByVal port As Integer, ByVal parameters As String) As String
        GetURL_raw = ""

        Dim CRLF As String = vbCrLf
        Dim sdrSocket As New Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.IP) ' Creates new Socket with the IPv4 addressing scheme, TCP connection type, and the IP Protocol

        ' Connection and send failures fall into the empty Catch, which leaves the "" set above as
        ' the result. The socket is closed after the Try on every path.
        Try
            sdrSocket.Connect(URL, port)  ' Connect to the remote host via the host socket using the uri variable as the target
            If sdrSocket.Connected Then 'if it connects do the following

                ' parameters goes into the request line as it stands, so the caller supplies the
                ' path and query already in request form. The blank line added last ends the
                ' header block.
                Dim sReq As String = "GET " & parameters & " HTTP/1.1" & CRLF
                sReq = sReq & ("Host: " & URL & CRLF) ' the host name, for host-based virtual domains
                sReq = sReq & "Connection: Close" & CRLF ' variable to hold the close string
                sReq = sReq & "Accept-Encoding: identity" & CRLF 'the reply is decoded as plain text below
                sReq = sReq & "Accept: text/xml,application/xml,application/xhtml+xml,text/html;q=0.9,text/plain;q=0.8,image/png,*/*;q=0.5" & CRLF ' variable to hold the accept string
                sReq = sReq & "Accept-Language: en-us,en;q=0.5" & CRLF ' variable to hold the client accepts language string
                sReq = sReq & "Accept-Charset: ISO-8859-1,utf-8;q=0.7,*;q=0.7" & CRLF ' variable to hold the client accepts charset string
                sReq = sReq & "User-Agent: SolbeZo and Media Studio (v1.0)" & CRLF ' variable to hold the agent string
                sReq = sReq & CRLF
                Dim byGet As Byte() = StringToByteArray(sReq)
                sdrSocket.Send(byGet) ' Transmit the header and request a page from the server

                ' The result is only the bytes returned by this single Receive, at most 1024,
                ' decoded as ASCII.
                Dim byRecv(1024) As Byte ' Create an empty array
                sdrSocket.ReceiveBufferSize = 1024 ' sets the buffer size
                Dim lngResult As Integer = sdrSocket.Receive(byRecv, 1024, System.Net.Sockets.SocketFlags.None) ' receives the data

                GetURL_raw = System.Text.ASCIIEncoding.ASCII.GetString(byRecv, 0, lngResult) ' decodes the bytes received to ASCII
                sdrSocket.Disconnect(False)
            End If
        Catch ex As Exception
        End Try
        sdrSocket.Close()
    End Function

    ''' <summary>
    ''' Uploads filename to URL on port 80 as a multipart/form-data POST, streaming the file in
    ''' 1024-byte chunks and showing progress in Progress1 and the window title. Returns True once
    ''' the last chunk is sent. A cancel, failed authentication, a missing file or a failed
    ''' connection returns False.
    ''' </summary>
    Private Function HttpPost(ByVal URL As String, ByVal filename As String, ByVal MIME As String, Optional ByVal d4 As String = "1") As Boolean
        Dim ProgressNumber As Integer = 0
        Dim fileIsUploaded As Boolean = False
        ' Each cancel exit resets flag_cancelRingtone before leaving with False.
        If isCancelPressed() Then
            flag_cancelRingtone = False
            Exit Function
        End If
        If UserAuth() = False Then Return False
        Dim sdrSocket As New Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Stream, System.Net.Sockets.ProtocolType.IP) ' Creates new Socket with the IPv4 addressing scheme, TCP connection type, and the IP Protocol
        Dim fi As New FileInfo(filename)
        If fi.Exists = True Then
            ' A SocketException from Connect is swallowed. The Connected check below then turns
            ' the failure into the firewall message box.
            Try
                sdrSocket.Connect(URL, 80)  ' Connect to the remote host via the host socket using the uri variable as the target
            Catch sock_ex As Sockets.SocketException
            End Try
            If isCancelPressed() Then
                sdrSocket.Close()
                Return False
            End If
            If sdrSocket.Connected Then 'if it connects do the following
                Dim CRLF As String = vbCrLf
                ' Each form part below starts with "--" plus this boundary, and the boundary
                ' parameter in the Content-Type header must match it for the server to split the
                ' parts.
                Dim boundary As String = "--boundary--"
                ' setup HTTP Header
                Dim HTTP_Header As String = "POST /admin.php HTTP/1.1" & CRLF
                HTTP_Header &= "Content-Type: multipart/form-data; boundary=" & boundary & CRLF
                HTTP_Header &= "Host: " & URL & CRLF
                HTTP_Header &= "Connection: close" & CRLF
                HTTP_Header &= "User-Agent: SOLBEZO-MEDIA-SHOP-1.0" & CRLF
                HTTP_Header &= "Cache-Control: no-cache" & CRLF
                Dim sReq As String = "--" & boundary & CRLF
                sReq &= "Content-Disposition: form-data; name=" & Chr(34) & "newfileupload" & Chr(34) & CRLF
                sReq &= CRLF
                sReq &= "yes" & CRLF
                sReq &= "--" & boundary & CRLF
                sReq &= "Content-Disposition: form-data; name=" & Chr(34) & "max_file_size" & Chr(34) & CRLF
                sReq &= CRLF
                sReq &= "10485760" & CRLF
                sReq &= "--" & boundary & CRLF
                sReq &= "Content-Disposition: form-data; name=" & Chr(34) & "d4" & Chr(34) & CRLF
                sReq &= CRLF
                sReq &= d4 & CRLF
                sReq &= "--" & boundary & CRLF
                sReq &= "Content-Disposition: form-data; name=" & Chr(34) & "userfile" & Chr(34) & CRLF
                sReq &= CRLF
                sReq &= fi.FullName & CRLF
                sReq &= "--" & boundary & CRLF
                sReq &= "Content-Disposition: form-data; name=" & Chr(34) & "up_username" & Chr(34) & CRLF
                sReq &= CRLF
                sReq &= s_username & CRLF
                sReq &= "--" & boundary & CRLF
                sReq &= "Content-Disposition: form-data; name=" & Chr(34) & "agent" & Chr(34) & CRLF
                sReq &= CRLF
                sReq &= "solbezo-media-studio" & CRLF
                sReq &= "--" & boundary & CRLF
                ' Only this last part carries the file, with its short name and the caller's MIME
                ' type. The file's bytes follow the blank line and are not in sReq, so nTotal
                ' counts them separately.
                sReq &= "Content-Disposition: form-data; name=" & Chr(34) & "userfile" & Chr(34) & "; filename=" & Chr(34) & fi.Name & Chr(34) & CRLF
                sReq &= "Content-Type: " & MIME & CRLF
                sReq &= "Content-Transfer-Encoding: binary" & CRLF
                sReq &= CRLF

                ' Content-Length covers the form parts, the file bytes and the closing delimiter CRLF
                ' & "--" & boundary & "--" & CRLF, whose 2 + 2 + 12 + 2 + 2 = 20 characters are the
                ' Len(boundary) + 8. Len
                ' counts characters, so this matches the bytes sent only while StringToByteArray
                ' yields one byte per character. fi.Length is a Long, so a total above
                ' Integer.MaxValue makes this assignment throw OverflowException.
                Dim nTotal As Integer = Len(sReq) + fi.Length + Len(boundary) + 8
                HTTP_Header = HTTP_Header & "Content-Length: " & nTotal & CRLF & CRLF


                ' Progress1 spans nTotal, but ProgressNumber below counts only file bytes, so the
                ' bar and title stop short of 100. With 600 characters of form data and a
                ' 10000-byte file, nTotal is 10620 and the last title reads Ceiling(10000 * 100 /
                ' 10620) = 95% done.
                With Progress1
                    .Minimum = 0
                    .Maximum = nTotal
                    .Visible = True
                End With

                Dim byChunk(1024) As Byte ' Create an empty array

                ' send HTTP header and form data
                Dim byHeaderForm As Byte() = StringToByteArray(HTTP_Header & sReq)
                ' The headers, the blank line and all form parts go out in one Send before any
                ' file bytes, in the same order the Content-Length was summed.
                sdrSocket.Send(byHeaderForm) ' Transmit the header and request a page from the server


                ProgressNumber = 0

                ' Read file to socket
                Dim fstr As System.IO.FileStream = fi.OpenRead()
                Dim nbytes As Integer

                ' The loop ends on the first read shorter than 1024 bytes. A 2500-byte file goes
                ' out as 1024, 1024 and 452. For a size that is an exact multiple of 1024, the
                ' final Read returns 0, a zero-length Send follows, and fileIsUploaded becomes
                ' True.
                While fileIsUploaded = False

                    If isCancelPressed() Then
                        sdrSocket.Close()
                        fstr.Close()
                        flag_cancelRingtone = False
                        Return False
                    End If

                    ' DoEvents lets the form handle the cancel button and repaint the progress bar
                    ' between chunks.
                    DoEvents()
                    nbytes = fstr.Read(byChunk, 0, 1024)

                    If nbytes = -1 Then
                        Exit While
                    Else

                        If nbytes < 1024 Then
                            fileIsUploaded = True
                        End If

                        ProgressNumber += nbytes

                        Progress1.Value = ProgressNumber
                        setTitle("uploading: " & Math.Ceiling(ProgressNumber * 100 / nTotal) & "% done.")

                        ' Only the nbytes just read are sent, so leftover bytes from the previous
                        ' chunk in byChunk stay out of the body.
                        sdrSocket.Send(byChunk, nbytes, System.Net.Sockets.SocketFlags.None)
                    End If
                End While

                ' The closing delimiter has two extra dashes after the boundary and ends the
                ' multipart body. These are the Len(boundary) + 8 characters already counted in
                ' Content-Length.
                byHeaderForm = StringToByteArray(CRLF & "--" & boundary & "--" & CRLF)
                sdrSocket.Send(byHeaderForm)
                fstr.Close()


                Dim receivedStr As String
                receivedStr = ""
                sdrSocket.ReceiveBufferSize = 1024 ' sets the buffer size
                ' The reply is read 16 bytes at a time into the buffer that held the closing
                ' delimiter. Reading stops when Receive returns 0, which happens once the server
                ' closes the connection as Connection: close asked. A cancel during this wait
                ' still returns False even though the file was sent.
                While True
                    Dim lngResult As Integer = sdrSocket.Receive(byHeaderForm, 16, System.Net.Sockets.SocketFlags.None) 'receives the data
                    If lngResult <= 0 Then
                        Exit While
                    Else
                        If isCancelPressed() Then
                            sdrSocket.Close()
                            flag_cancelRingtone = False
                            Return False

                        End If
                        receivedStr = receivedStr & System.Text.Encoding.ASCII.GetString(byHeaderForm, 0, lngResult)
                    End If
                End While

                ' The progress bar is hidden and the title cleared once the server has finished
                ' replying.
                sdrSocket.Disconnect(False)
                Progress1.Visible = False
                setTitle("")
            Else
                MsgBox("Connection to locker server (" & s_LockerServer & ") failed." & vbCrLf & "Is there a firewall blocking outbound connections to the Internet on your computer?", MsgBoxStyle.Critical)
            End If
        End If
        sdrSocket.Close()
        Return fileIsUploaded
    End Function

    ''' <summary>
    ''' Removes every thumbnail that loadThumbnails put in Panel1, detaching each image before its
    ''' box is disposed.
    ''' </summary>
    Public Sub clearThumbnails()
        ' Every control in Panel1 must be a PictureBox, or the For Each cast throws. The loop walks
        ' a copy, since each Dispose takes its control out of Panel1.Controls.
        For Each pb As PictureBox In New ArrayList(SplitPhotoPanel.Panel1.Controls)
            pb.Image = Nothing
            pb.Dispose()
        Next
        SplitPhotoPanel.Panel1.Controls.Clear()
    End Sub

    ''' <summary>
    ''' Adds one clickable PictureBox for each .jpg, .gif, .bmp or .png file in sourcePath, in a
    ''' single row across Panel1. Names are matched in lower case, so .JPG counts too. Other files
    ''' are skipped and take no space in the row.
    ''' </summary>
    Public Sub loadThumbnails(ByVal sourcePath As String)
        Dim left As Integer = 8
        'Get all the files in the current path
        For Each imageFile As String In Directory.GetFiles(sourcePath)
            DoEvents()
            If imageFile.ToLower.EndsWith(".jpg") Or imageFile.ToLower.EndsWith(".gif") Or imageFile.ToLower.EndsWith(".bmp") Or imageFile.ToLower.EndsWith(".png") Then
                Dim pb As New PictureBox
                ' Boxes are 85 pixels wide and placed 93 pixels apart from Left 8, which leaves an
                ' 8-pixel gap. The third thumbnail sits at 8 + 2 * 93 = 194.
                pb.Left = left
                pb.Top = 8
                pb.Width = 85
                pb.Height = 70
                pb.BorderStyle = BorderStyle.FixedSingle
                pb.SizeMode = PictureBoxSizeMode.Zoom
                pb.Image = System.Drawing.Image.FromFile(imageFile)
                ' Tag keeps the full path, the only link from a box back to its file. Every box
                ' shares the same four event handlers.
                pb.Tag = imageFile
                AddHandler pb.Click, AddressOf Thumbnail_Click
                AddHandler pb.DoubleClick, AddressOf Thumbnail_DoubleClick
                AddHandler pb.MouseEnter, AddressOf Thumbnail_MouseEnter
                AddHandler pb.MouseLeave, AddressOf Thumbnail_MouseLeave
                SplitPhotoPanel.Panel1.Controls.Add(pb)
                left = left + 93
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows fileName in the photo panel and puts its name in the title, then rebuilds the
    ''' thumbnail strip from the folder that holds the file.
    ''' </summary>
    Public Sub OpenImageFromFile(ByVal fileName As String)


        Dim path As String

        SwitchPanels(PhotoPanel)

        Pic.Image = System.Drawing.Image.FromFile(fileName)
        Pic.Tag = fileName
        Dim newPhotoFile As New FileInfo(fileName)
        s_PicName = newPhotoFile.Name


        setTitle(s_PicName)

        DoEvents()

        link1PicOpen.Visible = True

        ' The old strip is cleared before loading, so thumbnails from a previous folder do not
        ' remain beside the new ones.
        clearThumbnails()

        ' fileName must contain a slash or backslash, or Substring(0, -1) throws.
        path = fileName.Substring(0, fileName.LastIndexOfAny("\/".ToCharArray()))
        loadThumbnails(path)

    End Sub

    ''' <summary>
    ''' Switches to the audio editor, loads and names the ringtone from fileName and starts
    ''' playback. It then shows either Canvas1 or AudioEditor21, depending on show_slider.
    ''' </summary>
    Public Sub OpenAudioFromFile(ByVal fileName As String)
        Dim newRingtoneFile As String = fileName.Substring(fileName.LastIndexOfAny("\/".ToCharArray()))
        setTitle(txtRingtoneName.Text)

        SwitchPanels(PanelEditAudio)

        loadSong(fileName)
        setRingtoneName(fileName)

        Play()
        ' Slider Changes

        If isSongOpen Then
            ' The view choice applies only while isSongOpen is True after loading. Otherwise both
            ' views keep their earlier visibility.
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
    ''' Picks VideoPlayer1's preview mode from RadioOriginal. When that is off, the choice depends
    ''' on whether the video is wider than PanelVideoPreview: a 640-pixel video in a 500-pixel panel
    ''' gets 0. Nothing changes while Viewable is Nothing.
    ''' </summary>
    Public Sub fixVideoSize()
        If Viewable Is Nothing Then Return
        If RadioOriginal.Checked Then
            VideoPlayer1.playerPreviewType = 1
        Else
            Dim newWidth As Int32 = VideoPlayer1.videoWidth
            If newWidth > PanelVideoPreview.Width Then
                VideoPlayer1.playerPreviewType = 0
            Else
                VideoPlayer1.playerPreviewType = -1 'original
            End If

        End If
    End Sub

    ''' <summary>
    ''' Shows msg in lblBlockOpStatus, or hides the label when msg is empty. Refresh repaints it at
    ''' once, so the text appears even while the caller keeps the UI thread busy.
    ''' </summary>
    Public Sub BlockOpStatus(ByVal msg As String)
        If Not msg.Equals("") Then
            If Not lblBlockOpStatus.Visible Then
                lblBlockOpStatus.Visible = True
            End If

            lblBlockOpStatus.Text = msg
        Else
            lblBlockOpStatus.Text = ""

            lblBlockOpStatus.Visible = False
        End If
        lblBlockOpStatus.Refresh()
    End Sub

    ''' <summary>
    ''' Opens the CD chosen in CDList through MCI and records its alias in CDAlias. Entry 0 uses the
    ''' default cdaudio device, and entry 1 uses the drive letter in CurrentCD. The tmsf time format
    ''' makes positions read as track:minutes:seconds:frames, which PlayCD's play command relies on.
    ''' </summary>
    Public Sub OpenCD()
        If CDList.SelectedIndex = 0 Then
            mciSendString("open cdaudio alias cd1", Nothing, 0, 0)
            mciSendString("set cd1 time format tmsf", Nothing, 0, 0)
            CDAlias = "cd1"
        End If

        If CDList.SelectedIndex = 1 Then
            mciSendString("open  " & CurrentCD & ":\" & " type cdaudio alias cd2", Nothing, 0, 0)
            mciSendString("set cd2 time format tmsf", Nothing, 0, 0)
            CDAlias = "cd2"
        End If

        cd_is_open = True

    End Sub

    ''' <summary>
    ''' Asks MCI whether a disc is in the default CD device. The reply must be exactly "true" for
    ''' the track-count query to run; otherwise the user is asked to insert a disc.
    ''' </summary>
    Public Sub SpinCD()
        Dim Cdstatus As New System.Text.StringBuilder(32)
        mciSendString("status cdaudio media present", Cdstatus, Cdstatus.Capacity, 0)
        If Cdstatus.ToString.Equals("true") Then
            mciSendString("status " & CDAlias & " number of tracks wait", Cdstatus, Cdstatus.Capacity, 0)
        Else

            ' insert cd

            MsgBox("Audio CD is not present. Please insert an audio CD into the CD drive and try again.", MsgBoxStyle.Information)
            ' enterring the refresh code here causes a fatal error
        End If
    End Sub

    ''' <summary>
    ''' Plays one track on the current CD alias, opening the CD first if cd_is_open is False.
    ''' </summary>
    Public Sub PlayCD(ByVal TrackNo As String)
        Dim Cdstatus As New System.Text.StringBuilder(32)

        If cd_is_open = False Then
            OpenCD()
        End If

        ' TrackNo is a String, but TrackNo + 1 is numeric addition, so "3" plays from 3:0:0:0 to
        ' 4:0:0:0. A TrackNo that is not a number throws InvalidCastException. The last track has
        ' no next one, so it plays to the end of the disc.
        mciSendString("status " & CDAlias & " number of tracks wait", Cdstatus, Cdstatus.Capacity, 0)
        mciSendString("play " & CDAlias & " from " & TrackNo & ":0:0:0" & If(Val(TrackNo) < Val(Cdstatus.ToString), " to " & TrackNo + 1 & ":0:0:0", ""), Cdstatus, Cdstatus.Capacity, 0)


    End Sub

    ''' <summary>
    ''' Stops and closes the current alias. Clearing cd_is_open makes the next PlayCD call OpenCD
    ''' again.
    ''' </summary>
    Public Sub CloseCD()
        mciSendString("stop " & CDAlias & "", Nothing, 0, 0)
        mciSendString("close " & CDAlias & "", Nothing, 0, 0)
        cd_is_open = False

    End Sub

    ''' <summary>
    ''' Lists CD drives by running an external helper with its window hidden and its output
    ''' redirected. One CDList entry is added per output line and the first entry is selected.
    ''' Output is read only if the helper exits within 3 seconds.
    ''' </summary>
    Public Sub EnumerateDrives()
        Me.UseWaitCursor = True

        Dim OutputLine As String

        With Process1.StartInfo
            .WindowStyle = ProcessWindowStyle.Hidden
            .FileName = "mpfcd.exe"
            .Arguments = "-list drives"
            .UseShellExecute = False
            .CreateNoWindow = True
            .RedirectStandardInput = True
            .RedirectStandardOutput = True
            .RedirectStandardError = True

        End With
        Process1.Start()
        If Process1.WaitForExit(3000) Then

            OutputLine = Process1.StandardOutput.ReadLine

            ' The helper reports its own setup failure as the exact line "missing DLL", which ends
            ' the listing with an error box.
            If OutputLine.Equals("missing DLL") Then
                MsgBox("Unable to enumarate CD drives. There are missing software components. " & vbCrLf & "Please re-install the software and try again.", MsgBoxStyle.Critical)
                Me.UseWaitCursor = False
                Exit Sub
            End If

            ' ReadLine yields Nothing at the end of output, and VB's <> treats Nothing as equal to
            ' "", so the loop stops at the first blank line or at the end. Each entry drops the
            ' line's first 2 and last 13 characters: a 20-character line keeps characters 2
            ' through 6.
            While OutputLine <> ""
                CDList.Items.Add(OutputLine.Substring(2, Len(OutputLine) - 15))
                OutputLine = Process1.StandardOutput.ReadLine
            End While
            If CDList.Items.Count > 0 Then
                CDList.SelectedIndex = 0
            End If
        End If

        Process1.Close()
        Me.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Fills TrackList for the drive numbered drive. It closes both MCI aliases, reopens the
    ''' selected CD, and reads the helper's track listing line by line as it is written, taking each
    ''' track's length from MCI. The first line is the track count, and the second decides which
    ''' listing format follows.
    ''' </summary>
    Public Sub EnumerateTracks(ByVal drive As Integer)
        Me.UseWaitCursor = True
        Dim CDstatus As New System.Text.StringBuilder(32)
        Dim OutputLine As String
        Dim numrows As Integer
        Dim loopcount As Integer

        mciSendString("stop cd1", Nothing, 0, 0)
        mciSendString("close cd1", Nothing, 0, 0)
        mciSendString("stop cd2", Nothing, 0, 0)
        mciSendString("close cd2", Nothing, 0, 0)
        ' CurrentCD is the selected CDList entry minus its last 14 characters. OpenCD uses it when
        ' entry 1 is selected.
        CurrentCD = Mid(CDList.Text, 1, Len(CDList.Text) - 14)
        OpenCD()

        Me.Refresh()
        With Process1.StartInfo
            .WindowStyle = ProcessWindowStyle.Hidden
            .FileName = "mpfcd.exe"
            .Arguments = "-list tracks " & drive
            .UseShellExecute = False
            .CreateNoWindow = True
            .RedirectStandardOutput = True
        End With
        Process1.Start()


        OutputLine = Process1.StandardOutput.ReadLine
        If OutputLine IsNot Nothing Then
            ' Val turns a non-numeric first line into 0, which leads to the error box. If the
            ' helper writes nothing, numrows stays 0 and no tracks are added.
            numrows = Val(OutputLine)
            If numrows <= 0 Then
                MsgBox("Unable to retrieve CD album information." & vbCrLf & "The CD is either missing or this is a data disc." & vbCrLf & vbCrLf & "Please insert an audio CD and press Refresh. (n=" & numrows & ")", MsgBoxStyle.Critical)
                Me.UseWaitCursor = False
                Exit Sub
            End If
        End If

        OutputLine = Process1.StandardOutput.ReadLine
        If OutputLine IsNot Nothing Then
            If OutputLine.StartsWith("DTITLE=") Then
                ' new section
                LabelCDTitle.Text = OutputLine.Substring(7) 'DISC TITLE, FIRST LINE [should be first line]
                loopcount = 0
                ' Lines are matched as TTITLE plus the zero-based index. Substring(8) drops a
                ' one-digit prefix such as TTITLE3 plus the next character, and Substring(9) does
                ' the same for a two-digit index. A blank line steps loopcount back so the same
                ' index is tried on the next line. Any other mismatched line uses up its index
                ' with no row added.
                Do While loopcount < numrows
                    OutputLine = Process1.StandardOutput.ReadLine

                    If OutputLine.StartsWith("TTITLE" & loopcount) Then
                        mciSendString("status " & CDAlias & " length track " & (loopcount + 1), CDstatus, CDstatus.Capacity, 0)
                        If loopcount < 10 Then
                            OutputLine = OutputLine.Substring(8)
                        Else
                            OutputLine = OutputLine.Substring(9)
                        End If


                        ' Each row shows the one-based track number, the title from the listing
                        ' and the length MCI returned for that same track.
                        TrackList.Items.Add("" & loopcount + 1)

                        TrackList.Items(TrackList.Items.Count - 1).SubItems.Add(OutputLine)

                        TrackList.Items(TrackList.Items.Count - 1).SubItems.Add(CDstatus.ToString)
                        DoEvents()


                    Else
                        If OutputLine.Equals("") Then
                            loopcount -= 1
                        End If

                    End If
                    loopcount += 1
                Loop
            Else
                ' legacy protocol
                For loopcount = 1 To numrows
                    ' Without a DTITLE line, one listing line per track is read and discarded, and
                    ' the rows are named Track #1, Track #2 and so on.
                    OutputLine = Process1.StandardOutput.ReadLine
                    mciSendString("status " & CDAlias & " length track " & loopcount, CDstatus, CDstatus.Capacity, 0)
                    TrackList.Items.Add("" & loopcount)
                    TrackList.Items(TrackList.Items.Count - 1).SubItems.Add("Track #" & loopcount)
                    TrackList.Items(TrackList.Items.Count - 1).SubItems.Add(CDstatus.ToString)
                    DoEvents()
                Next loopcount
            End If
        End If


        Me.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Opens fileName in VideoPlayer1 at frame 1 and sets a default clip. Returns False only when
    ''' the file does not exist. The name shown in Label9 drops the extension, so the file name must
    ''' contain a dot.
    ''' </summary>
    Private Function openVideoFile(ByRef fileName As String) As Boolean
        Dim newVideoFile As New FileInfo(fileName)

        openVideoFile = False

        If newVideoFile.Exists = False Then Exit Function

        clipName = newVideoFile.Name.Substring(0, newVideoFile.Name.LastIndexOf("."))
        Label9.Text = clipName

        VideoPlayer1.OpenFile(fileName)
        VideoPlayer1.SeekToFrame(1)
        VideoPlayer1.Refresh()

        ' The default clip runs from 1 to 30000. When the video's duration is shorter, the clip
        ' becomes its first third: a duration of 9000 gives a length and end of 3000.
        videoClipStart = 1
        videoClipEnd = 30000
        videoClipLength = videoClipEnd
        If videoClipEnd > VideoPlayer1.videoDuration Then
            videoClipLength = CLng(VideoPlayer1.videoDuration / 3)
            videoClipEnd = videoClipLength
        End If

        s_VideoFilepath = fileName

        openVideoFile = True
    End Function

#Region "UI Stuff"
    ''' <summary>
    ''' Expands the chosen section panel (175, or 165 for video) and sets the others to 100, then
    ''' stacks the headers and sections below Panel4 with 9 pixels of padding. With Panel4 at Top 0
    ''' and Height 40 and the ringtone section open, Panel5.Top is 40 + 175 + 9 = 224, and Panel2
    ''' follows directly under Panel5.
    ''' </summary>
    Public Sub ExpandMenu(Optional ByVal menuItem As Integer = 0)
        Dim newTop As Integer
        Dim Submenu_Padding As Integer = 9
        Select Case menuItem
            Case MENUITEM_RINGTONES
                Panel1.Height = 175
                Panel2.Height = 100
                Panel3.Height = 100
            Case MENUITEM_PICTURES
                Panel1.Height = 100
                Panel2.Height = 175
                Panel3.Height = 100
            Case MENUITEM_VIDEO
                Panel1.Height = 100
                Panel2.Height = 100
                Panel3.Height = 165
            Case Else
                Panel1.Height = 100
                Panel2.Height = 100
                Panel3.Height = 100
        End Select
        newTop = Panel4.Top + Panel4.Height + Panel1.Height

        newTop = newTop + Submenu_Padding
        Panel5.Top = newTop
        Panel2.Top = newTop + Panel5.Height
        newTop = newTop + Panel5.Height + Panel2.Height + Submenu_Padding
        ' Panel6 sits 2 pixels below the running top, while Panel3 is placed from the running top
        ' plus Panel6's height, without those 2 pixels.
        Panel6.Top = newTop + 2
        Panel3.Top = newTop + Panel6.Height
        newTop = newTop + Panel6.Top + Panel6.Height + Panel3.Height + Submenu_Padding

    End Sub

    ''' <summary>
    ''' Scrolls the menu back to the top, then expands the pictures section for the photo panel, the
    ''' video section for the video preview or webcam panel, and no section otherwise.
    ''' </summary>
    Public Sub UpdateMenu()

        Panel10.AutoScrollPosition = New Point(0, 0)
        If ActivePanel Is PhotoPanel Then
            ExpandMenu(MENUITEM_PICTURES)
            Return
        End If

        If ActivePanel Is PanelVideoPreview Or ActivePanel Is WebcamPanel Then
            ExpandMenu(MENUITEM_VIDEO)
            Return
        End If

        ExpandMenu()
    End Sub

    ''' <summary>
    ''' Hides every listed content panel except pActivePanel, shows that one and records it in
    ''' ActivePanel. ActivePanel must be set before UpdateMenu, which reads it to pick the menu
    ''' section. A panel missing from this list stays visible when another is switched in.
    ''' </summary>
    Public Sub SwitchPanels(ByRef pActivePanel As System.Windows.Forms.Panel)
        If Not pActivePanel.Equals(PanelFront) Then PanelFront.Visible = False
        If Not pActivePanel.Equals(PanelGetAudio) Then PanelGetAudio.Visible = False
        If Not pActivePanel.Equals(PanelPics) Then PanelPics.Visible = False
        If Not pActivePanel.Equals(PanelCDTrack) Then PanelCDTrack.Visible = False
        If Not pActivePanel.Equals(PanelEditAudio) Then PanelEditAudio.Visible = False
        If Not pActivePanel.Equals(PanelRecord) Then PanelRecord.Visible = False

        If Not pActivePanel.Equals(PhotoPanel) Then PhotoPanel.Visible = False

        If Not pActivePanel.Equals(PanelVideo) Then PanelVideo.Visible = False
        If Not pActivePanel.Equals(PanelVideoPreview) Then PanelVideoPreview.Visible = False
        If Not pActivePanel.Equals(WebcamPanel) Then WebcamPanel.Visible = False

        pActivePanel.Visible = True
        pActivePanel.Refresh()
        ActivePanel = pActivePanel

        UpdateMenu()

        ' show web cam
        If ActivePanel Is WebcamPanel Then
            ' PanelA and PanelB are swapped only for the webcam and video preview panels. Other
            ' panels leave them as they were.
            PanelA.Visible = False
            PanelB.Visible = True
        End If

        If ActivePanel Is PanelVideoPreview Then
            PanelA.Visible = True
            PanelB.Visible = False
        End If

        DoEvents()
    End Sub

    ''' <summary>
    ''' Formats a time in seconds as minutes and seconds: tenths for the selection labels, and whole
    ''' seconds for the scale ticks.
    ''' </summary>
    Public Function ToMinutes(ByVal seconds As Double, ByVal isSlider As Boolean) As String
        Dim min As Double
        Dim sec As Double
        Dim result As String = "00"
        ' Floor keeps whole minutes, and Str puts a leading space before a positive number. 75.3
        ' seconds gives " 1:15.3" for the slider and " 1:15" otherwise.
        min = Floor(seconds / 60)
        sec = seconds - min * 60
        If isSlider Then result = "00.0"
        result = Str(min) & ":" & Format(sec, result)

        If result.Substring(2) = ".0" Then
            result = result.Substring(result.Length - 2)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Draws the selection bar under the scale as a filled polygon from x to x + width, 6 pixels
    ''' tall with 4-pixel sloped tips, and prints its start and end times below it. While the user
    ''' drags, the pixel positions are turned back into seconds and stored in ringtoneSelectionStart
    ''' and ringtoneSelectionEnd.
    ''' </summary>
    Public Sub drawSelector(ByVal g As Graphics, ByVal x As Double, ByVal width As Double)
        Dim selectorHeight As Integer

        Dim endPoints(7) As PointF
        Dim textToPrint As String
        Dim textSize As SizeF
        Dim slider_h As Integer = 37
        selectorHeight = 6
        Dim tipWidth As Integer = 4

        Dim tipHeight As Integer = 4 - 2

        endPoints(1).X = x
        endPoints(1).Y = slider_h

        endPoints(2).X = x + tipWidth
        endPoints(2).Y = slider_h + selectorHeight - tipHeight

        endPoints(3).X = x + width - tipWidth
        endPoints(3).Y = slider_h + selectorHeight - tipHeight

        endPoints(4).X = x + width
        endPoints(4).Y = slider_h

        endPoints(5).X = x + width
        endPoints(5).Y = slider_h + selectorHeight

        endPoints(6).X = x
        endPoints(6).Y = slider_h + selectorHeight

        endPoints(7).X = x
        endPoints(7).Y = slider_h

        g.FillPolygon(Brushes.MidnightBlue, endPoints)

        If isDragging Then
            ' Seconds per pixel is songLength / scaleWidth. With scaleX 10, x 110, a 400-pixel
            ' scale and a 200-second song, the start is 100 * 0.5 = 50 seconds.
            ringtoneSelectionStart = (x - scaleX) * (songLength / scaleWidth)
        End If

        g.DrawString(ToMinutes(ringtoneSelectionStart, True), ArialNarrow8, Brushes.DarkBlue, CSng(x - 11), CSng(slider_h + 5))

        If isDragging Then
            ' The end adds the bar's width to the same offset, so a 60-pixel bar in the example
            ' above ends at 160 * 0.5 = 80 seconds.
            ringtoneSelectionEnd = (x - scaleX + width) * (songLength / scaleWidth)
        End If

        textToPrint = ToMinutes(ringtoneSelectionEnd, True)

        textSize = g.MeasureString(textToPrint, ArialNarrow8)

        ' When the end label plus 3 pixels is at least as wide as the bar, it is drawn 10 pixels
        ' lower so it does not run into the start label.
        If (textSize.Width + 3) >= width Then
            slider_h = slider_h + 10
        End If

        g.DrawString(textToPrint, ArialNarrow8, Brushes.DarkBlue, CSng(x + width - 11), CSng(slider_h + 5))


        If keyPressed Then
            keyPressed = False
        End If

    End Sub

    ''' <summary>
    ''' Repaints the time scale on destGfx, else on sliderGfx, else on a Graphics made from Canvas1.
    ''' It draws the orange bar, the red play head while playing, the labelled ticks and the
    ''' selector, then sets backBuffer as Canvas1's background.
    ''' </summary>
    Public Sub drawSlider(Optional ByVal destGfx As Graphics = Nothing)
        Dim g As Graphics
        If destGfx Is Nothing Then
            g = sliderGfx
        Else
            g = destGfx
        End If

        If g Is Nothing Then
            g = Canvas1.CreateGraphics
        End If

        g.FillRectangle(Brushes.White, 0, 0, Canvas1.Width, Canvas1.Height)

        Dim deltax As Double
        Dim delta As Double
        Dim I As Double
        Dim P As Integer
        Dim slider_h As Integer = 22
        Dim songLengthPosition As Double

        Dim lineEndLeft As Single = scaleX
        Dim lineEndRight As Single = (Canvas1.Width - scaleX)
        Dim LineHeight As Single = slider_h

        g.DrawLine(Pens.LightBlue, 0, 0, Canvas1.Width, 0)
        g.DrawLine(Pens.LightBlue, 0, Canvas1.Height - 1, Canvas1.Width, Canvas1.Height - 1)

        g.FillRectangle(Brushes.Orange, lineEndLeft, LineHeight - 2, CSng(scaleWidth), 3)

        If isPlaying Then
            ' The play head's pixel offset is the play position divided by seconds per pixel.
            P = CInt(currentPlayPosition / (songLength / scaleWidth))
            g.DrawLine(Pens.Red, scaleX + P, 1, scaleX + P, Canvas1.Height)
        End If

        ' Tick spacing aims at 30 pixels, scaled by the whole part of 30 / pixelsPerSecond. When
        ' that whole part is 0, the spacing becomes pixelsPerSecond, and a spacing under 22 is
        ' recomputed from 40. At 20 pixels per second, deltax is 1.5 and delta is 1 * 30 / 1.5 =
        ' 20, so it is redone as 2 * 40 / 2 = 40.
        deltax = 30 / pixelsPerSecond
        delta = Floor(deltax) * 30 / deltax
        If delta = 0 Then delta = pixelsPerSecond
        If delta < 22 Then
            deltax = 40 / pixelsPerSecond
            delta = Floor(deltax) * 40 / deltax
        End If


        For I = 0 To scaleWidth Step delta
            songLengthPosition = I * (songLength / scaleWidth)
            g.DrawString(ToMinutes(songLengthPosition, False), ArialNarrow8, Brushes.DarkBlue, CSng(scaleX + I - 11), LineHeight)
            g.DrawLine(Pens.Red, CInt(scaleX + I), LineHeight - 4, CInt(scaleX + I), LineHeight + 2)

        Next

        g.DrawLine(Pens.Black, (lineEndRight), LineHeight - 4, (lineEndRight), LineHeight + 2)

        drawSelector(g, selectionPosition, selectorWidth)
        ' Only a Graphics made here is disposed. One passed in, or held in sliderGfx, is left to
        ' its owner.
        If g IsNot destGfx AndAlso g IsNot sliderGfx Then g.Dispose()

        Canvas1.BackgroundImage = backBuffer
    End Sub

    ''' <summary>
    ''' Sets txtRingtoneName from the file name without its folder and last 4 characters, keeping
    ''' only whole words within the first 26 characters. For "My Favourite Song Of All Time.mp3" the
    ''' scan stops after "All T", and the name becomes "My Favourite Song Of All".
    ''' </summary>
    Public Sub setRingtoneName(ByVal songName As String)
        Dim I As Integer = 0
        Dim shortName As String = ""
        Dim word As String = ""
        songName = songName.Substring(songName.LastIndexOfAny("\/".ToCharArray()) + 1).Trim
        If songName.Length > 4 Then
            songName = songName.Substring(0, songName.Length - 4)
        End If
        While I <= 25
            Dim onechar As String
            If I >= songName.Length Then
                Exit While
            End If
            onechar = songName.Chars(I)
            ' A word joins shortName only when the space after it is reached. That space starts
            ' the next word and is trimmed away at the end.
            If onechar = " " Then
                shortName = shortName & word
                word = ""
            End If
            word = word & songName.Chars(I)
            I = I + 1
        End While

        ' The last word is kept when the scan reached the end of the name, or when no space came
        ' before it. The second case keeps a single long word cut at 26 characters.
        If I = songName.Length Or shortName.Equals("") Then
            shortName = shortName & word
        End If
        txtRingtoneName.Text = shortName.Trim
    End Sub
#End Region


End Class
