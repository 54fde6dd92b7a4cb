''' <summary>
''' Shared helpers of the program's forms.
''' </summary>
Public Module GlobalTools
    ''' <summary>
    ''' Opens an http or mailto address in the browser or mail program (xdg-open; Mono's shell open never reaches it).
    ''' </summary>
    Public Function OpenURL(ByVal url As String) As Process
        Return Process.Start("xdg-open", "'" & url & "'")
    End Function
End Module

''' <summary>
''' The tags GetID3Tag reads from a song, kept as text.
''' </summary>
Public Class ID3Tag
    Public Album As String = ""
    Public Artist As String = ""
    Public Title As String = ""
    Public Year As String = ""
    Public Genre As String = ""
End Class
