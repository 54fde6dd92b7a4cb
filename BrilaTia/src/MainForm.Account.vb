Imports System.Text
Imports System.Web

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Encodes the text with the platform's default code page, hashes it with MD5 and writes each
    ''' of the 16 hash bytes as two lowercase hex digits, giving a 32-character string. userData
    ''' sends this string as its s parameter.
    ''' </summary>
    Private Function GetMD5(ByVal SourceText As String) As String
        Dim ByteSourceText As Byte() = System.Text.Encoding.Default.GetBytes(SourceText)
        Dim Md5 As New System.Security.Cryptography.MD5CryptoServiceProvider()

        Dim ByteHash As Byte() = Md5.ComputeHash(ByteSourceText)
        Dim Result As New System.Text.StringBuilder
        Dim i As Integer = 0

        ' The "x2" format pads each byte to two digits: byte 10 becomes "0a" and byte 255 becomes
        ' "ff", so the result length is always twice the hash length.
        For i = 0 To ByteHash.Length - 1
            Result.AppendFormat("{0:x2}", ByteHash(i))
        Next
        GetMD5 = Result.ToString
    End Function
    Function GetID3Tag(ByVal FileName As String, ByVal Tag As ID3Tag) As Boolean
        ' Reads the file's tags and copies them into a new ID3Tag that replaces the form's ID3
        ' field, which holds the tag info used by drag and drop.
        Dim Mp3Tag As New HundredMilesSoftware.UltraID3Lib.UltraID3
        ID3 = New ID3Tag
        Mp3Tag.Read(FileName)
        ' Concatenating with "" turns a Nothing tag value into empty text, so none of the copied
        ' fields is left Nothing.
        ID3.Album = "" & Mp3Tag.Album
        ID3.Artist = "" & Mp3Tag.Artist
        ID3.Title = "" & Mp3Tag.Title
        ' Val reads only a leading number, so "1999" stays "1999", while a missing or non-numeric
        ' year gives 0, which the next line turns back into empty text.
        ID3.Year = "" & Val(Mp3Tag.Year)
        If ID3.Year = "0" Then ID3.Year = ""
        ID3.Genre = "" & Mp3Tag.Genre
    End Function
    ''' <summary>
    ''' Returns at once if the user is already signed in. With a stored username and password it
    ''' checks them silently against the locker server. Otherwise it shows LoginDlg and checks what
    ''' was typed. On success it sets isAuthenticated, iUserPlan, iFreeCount and the sign-in labels,
    ''' which userData depends on. It returns isAuthenticated.
    ''' </summary>
    Public Function UserAuth() As Boolean
        Try
            If isAuthenticated Then Return True
            Dim reply As String

            If Not s_username.Equals("") And Not s_password.Equals("") Then
                setTitle("Authenticating user's locker ...")
                ' Lets the window repaint the new title before the request runs on this thread.
                DoEvents()
                reply = GetURL("http://" & s_LockerServer & "/mediastudio/usercheck.php?user=" & HttpUtility.UrlEncode(s_username) & "&pass=" & HttpUtility.UrlEncode(s_password), "")
                ' An empty reply is treated as the server being unreachable. A refusal comes back
                ' as text that does not start with OK.
                If reply.Equals("") Then
                    MsgBox("I am having trouble connecting to the Internet. Please check that internet connection is available and" & vbCrLf & "that this application is not blocked from accessing the Internet by a firewall or other security measure.", MsgBoxStyle.Information)
                    setTitle()
                    Return False
                End If
                If reply.StartsWith("OK") Then
                    iUserPlan = Val(reply.Substring(3))
                    ' The text after the last space becomes the free count; for example, a reply
                    ' of "OK 3 12" gives iFreeCount 12.
                    iFreeCount = Val(reply.Substring(reply.LastIndexOf(" ") + 1))
                    isAuthenticated = True
                    Label5.Text = "You are signed in as " + s_username
                    LinkLabel5.Text = "Click here to change it."
                Else
                    isAuthenticated = False
                    MsgBox("User authentication failed: " & reply, MsgBoxStyle.Critical)
                End If
                setTitle()
                Return isAuthenticated
            End If
            ' ask for login and password
            login = New LoginDlg
            login.ShowDialog()
            ' Cleared before the check, so a cancelled or refused login makes the method return
            ' False.
            isAuthenticated = False
            If Not login.cancelled Then
                DoEvents()
                ' The AppStarting cursor shows while the request runs and is reset as soon as the
                ' reply arrives.
                Cursor = Cursors.AppStarting
                reply = GetURL("http://" & s_LockerServer & "/mediastudio/usercheck.php?user=" & HttpUtility.UrlEncode(login.txtUsername.Text) & "&pass=" & HttpUtility.UrlEncode(login.txtPassword.Text), "")
                Cursor = Cursors.Default
                If reply.Equals("") Then
                    MsgBox("I am having trouble connecting to the Internet. Please check that internet connection is available and" & vbCrLf & "that this application is not blocked from accessing the Internet by a firewall or other security measure.", MsgBoxStyle.Information)
                    login.Dispose()
                    Return False
                End If
                ' For a reply of "OK 3 12", Substring(3, 1) takes the single character "3" as
                ' iUserPlan. A reply shorter than four characters makes Substring throw, and the
                ' Catch below reports this as a failed authentication.
                If reply.StartsWith("OK") Then
                    ' The typed credentials replace the stored ones only after the server has
                    ' accepted them.
                    s_username = login.txtUsername.Text
                    s_password = login.txtPassword.Text
                    iUserPlan = Val(reply.Substring(3, 1))
                    iFreeCount = Val(reply.Substring(reply.LastIndexOf(" ") + 1))
                    isAuthenticated = True
                    Label5.Text = "You are signed in as " + s_username
                    LinkLabel5.Text = "Click here to change it."
                    saveRegistrySettings(True)
                Else
                    ' Any reply other than OK is treated as a bad login. Answering Yes opens the
                    ' server's signup page through OpenURL.
                    If MsgBox("Invalid password or user login name not found." + vbCrLf + vbCrLf + "If you do not have an online locker, you can create one for yourself now. Do not create a new locker if already have one. Would you like to create your personal locker now?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        OpenURL("http://" & s_LockerServer & "/signup.php")
                    End If
                End If
            Else
                MsgBox("You need to provide your locker user name where on-line media will be stored.", MsgBoxStyle.Information)
            End If
            ' The dialog is disposed on every way out of this branch: here, in the early return
            ' for no connection, and in the Catch.
            login.Dispose()
            setTitle()
        Catch ex As Exception
            ' The Nothing check covers an exception thrown before any dialog was assigned to
            ' login.
            If login IsNot Nothing Then login.Dispose()
            setTitle()
            MsgBox("User authentication failed: " & ex.Message, MsgBoxStyle.Critical)
        End Try
        Return isAuthenticated
    End Function
    ''' <summary>
    ''' Returns False at once when the user is not signed in or sendto is empty. Otherwise it asks
    ''' the locker server whether the user may send to sendto. Plans above 2 skip the "dfc" counter
    ''' check, but every plan must still get OK from the "spn" check. Each request carries the
    ''' username and an MD5 hash built from the username, the password and a fixed suffix. A refusal
    ''' shows the upgrade message and opens the order form.
    ''' </summary>
    Private Function userData(ByVal sendto As String) As Boolean
        Dim result As Boolean = False
        Dim requestUrl As String = ""
        Dim reply As String

        If Not isAuthenticated Or sendto.Equals("") Then Exit Function

        Dim hash As String = GetMD5(s_username & s_password & "SALT_PLACEHOLDER")
        Try
            ' Plans 1 and 2 must pass the counter check first; this includes the default plan 1
            ' that is set before any sign-in.
            If iUserPlan > 2 Then 'not free account
                result = True
            Else
                'check free edition counter
                requestUrl = "http://" & s_LockerServer & "/mediastudio/userupdate.php?u=" & s_username & "&a=dfc&s=" & hash & "&t=" & HttpUtility.UrlEncode(sendto)
                reply = GetURL(requestUrl, "")
                If reply.StartsWith("OK") Then
                    result = True
                Else
                    result = False
                End If
            End If
            ' Runs only if the earlier step allowed the send, and passes the plan number as p.
            If result Then ' OK to send, lets check file size
                requestUrl = "http://" & s_LockerServer & "/mediastudio/userupdate.php?u=" & s_username & "&a=spn&s=" & hash & "&t=" & HttpUtility.UrlEncode(sendto) & "&p=" & iUserPlan
                reply = GetURL(requestUrl, "")
                If Not reply.StartsWith("OK") Then
                    result = False
                End If
            End If
            ' Reached when either check refuses. An exception skips this message, and the method
            ' then returns whatever result held at that moment.
            If Not result Then
                MsgBox("We hope you enjoyed the evaluation of this software." + vbCrLf + "Your support and patronage is greatly appreciated." _
                       + vbCrLf + "Please upgrade your account to continue using of this application.", MsgBoxStyle.Information)
                OpenURL("http://" & s_LockerServer & "/orderform_app.php?user=" & s_username)
            End If

        Catch ex As Exception

        End Try
        Return result
    End Function
    ''' <summary>
    ''' Processes pending window messages so the window repaints and responds during long work on
    ''' the UI thread. The waiting loops in this class call it between their steps.
    ''' </summary>
    Public Sub DoEvents()
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Callers append file names directly to this path, as logToFile does with send.log.
    ''' </summary>
    Public Function App_Path() As String
        Return System.AppDomain.CurrentDomain.BaseDirectory
    End Function

    ''' <summary>
    ''' Each character becomes one byte; ASCIIEncoding replaces characters outside ASCII with "?".
    ''' </summary>
    Public Shared Function StringToByteArray(ByVal str As String) As Byte()
        Return New System.Text.ASCIIEncoding().GetBytes(str)
    End Function
    ''' <summary>
    ''' An empty msg restores the bare title. Any other text is added in brackets, so "ripping CD:
    ''' 50.00% done" shows as the title followed by " - [ripping CD: 50.00% done]".
    ''' </summary>
    Public Sub setTitle(Optional ByVal msg As String = "")
        If msg.Equals("") Then
            Me.Text = "SolbeZo & Media Shop"
        Else
            Me.Text = "SolbeZo & Media Shop" & " - [" & msg & "]"
        End If
    End Sub
    ''' <summary>
    ''' Prefixes the message with the short date, the time and the current username, then appends it
    ''' as one line to send.log. Errors from opening or writing the file are caught and ignored.
    ''' </summary>
    Public Sub logToFile(ByVal msg As String)
        Dim sw As IO.StreamWriter
        msg = Now.ToShortDateString + " " + Now.ToShortTimeString + " [user:" + s_username + "] " + msg
        Try
            sw = IO.File.AppendText(App_Path() & "send.log")
            sw.WriteLine(msg)
            sw.Close()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Ignores numbers starting with "[replace" and adds any other number that is not already in
    ''' phones. It then rebuilds all three phone combos from the list so they show the same entries.
    ''' Returns True only when a new number was added.
    ''' </summary>
    Private Function AddPhone(ByVal sPhone As String) As Boolean
        Dim result As Boolean = False
        Dim sPh As String
        If sPhone.StartsWith("[replace") Then
            Exit Function
        End If

        If Not phones.Contains(sPhone) Then
            phones.Add(sPhone)
            result = True
        End If

        ' Items.Clear resets the selections, so they are saved by index first. ArrayList.Add
        ' appends at the end, so each saved index still points at the same number afterwards.
        Dim saveVn As Integer = cmbVideoNum.SelectedIndex
        Dim saveSt As Integer = cmbSendTo.SelectedIndex
        Dim savePn As Integer = cmbPhotoNum.SelectedIndex

        cmbVideoNum.Items.Clear()
        cmbSendTo.Items.Clear()
        cmbPhotoNum.Items.Clear()
        For Each sPh In phones
            cmbVideoNum.Items.Add(sPh)
            cmbSendTo.Items.Add(sPh)
            cmbPhotoNum.Items.Add(sPh)
        Next

        cmbVideoNum.SelectedIndex = saveVn
        cmbSendTo.SelectedIndex = saveSt
        cmbPhotoNum.SelectedIndex = savePn
        Return result
    End Function

End Class
