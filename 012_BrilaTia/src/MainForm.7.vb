Partial Public Class MainForm

    ''' <summary>
    ''' True once btnCancelRingtone was clicked; HttpPost and the ringtone save poll it.
    ''' </summary>
    Private Function isCancelPressed() As Boolean
        Return flag_cancelRingtone
    End Function

    Private Sub btnCancelRingtone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelRingtone.Click
        flag_cancelRingtone = True
    End Sub
End Class
