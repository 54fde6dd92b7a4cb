' Stand-in for the system clipboard's pictures: Mono's X11 clipboard does not carry images, so the
' picture the photo jobs hand on (crop, PhotoEditDlg) is kept in the program, as a copy.

''' <summary>
''' In namespace BrilaTia, so the forms' Clipboard.SetImage/GetImage/Clear reach this class.
''' </summary>
Public Class Clipboard
    Private Shared picture As Image

    Public Shared Sub SetImage(ByVal image As Image)
        picture = New Bitmap(image)
    End Sub

    Public Shared Function GetImage() As Image
        If picture Is Nothing Then Return Nothing
        Return New Bitmap(picture)
    End Function

    Public Shared Sub Clear()
        picture = Nothing
    End Sub
End Class
