Public Class SendMailDlg
    Public s_VideoFilepath As String = ""
    Public s_username As String = ""
    Public videoClipStart As Long = 0
    Public videoClipEnd As Long = 0

    ''' <summary>
    ''' Opens a new e-mail message to the address typed in, with the clip's file attached and its
    ''' range in the text, as linkPicEmail does for a picture.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim s_mailurl As String = "mailto:" & txtEmail.Text & "?subject=video%20from%20" & s_username & _
            "&body=[enter your message here]%0a%0d%0a%0dVideo clip from " & videoClipStart & " to " & videoClipEnd & " ms." & _
            "&attachment=""" & s_VideoFilepath & """"
        OpenURL(s_mailurl)
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
End Class
