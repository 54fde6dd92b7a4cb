''' <summary>
''' Shared helpers of the program's forms.
''' </summary>
Public Module GlobalTools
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
