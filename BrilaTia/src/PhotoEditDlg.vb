Imports System.Drawing.Imaging

''' <summary>
''' Each button reworks the image in PictureBox1 in place, and only OK writes the result back to the
''' clipboard.
''' </summary>
Public Class PhotoEditDlg
    ''' <summary>
    ''' Stays True unless OK is pressed; only then is the result put back on the clipboard.
    ''' </summary>
    Public cancelled As Boolean = True

    Private Sub PhotoEditDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A picture must be on the clipboard before the dialog loads: GetImage returns Nothing
        ' when none is stored, and New Bitmap(Nothing) throws.
        PictureBox1.Image = New Bitmap(Clipboard.GetImage())
    End Sub

    ''' <summary>
    ''' Redraws the picture through a color matrix that scales each channel by contrast around the
    ''' middle gray and adds brightness (both on the 0..1 scale).
    ''' </summary>
    Private Sub Adjust(ByVal brightness As Single, ByVal contrast As Single)
        Dim src As Image = PictureBox1.Image
        Dim result As New Bitmap(src.Width, src.Height)
        ' The offset keeps middle gray fixed. With contrast 1.2 and brightness 0 it is -0.1, so
        ' 0.5 stays 0.5 while 0.8 becomes 0.86; results are clamped to 0..1.
        Dim offset As Single = brightness + 0.5F * (1 - contrast)
        ' GDI+ multiplies the row (r, g, b, a, 1) by this matrix, so the fifth row adds the offset
        ' and alpha passes through unchanged.
        Dim matrix As New ColorMatrix(New Single()() { _
            New Single() {contrast, 0, 0, 0, 0}, New Single() {0, contrast, 0, 0, 0}, New Single() {0, 0, contrast, 0, 0}, _
            New Single() {0, 0, 0, 1, 0}, New Single() {offset, offset, offset, 0, 1}})
        Dim attributes As New ImageAttributes()
        attributes.SetColorMatrix(matrix)
        Using g As Graphics = Graphics.FromImage(result)
            g.DrawImage(src, New Rectangle(0, 0, src.Width, src.Height), 0, 0, src.Width, src.Height, GraphicsUnit.Pixel, attributes)
        End Using
        ' The new image goes in before the old one is disposed, so the box never paints a freed
        ' bitmap. Calls compound on the previous result, so two Brighter clicks add 0.2.
        PictureBox1.Image = result
        src.Dispose()
    End Sub

    Private Sub btnBrighter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrighter.Click
        Adjust(0.1F, 1)
    End Sub

    Private Sub btnDarker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDarker.Click
        Adjust(-0.1F, 1)
    End Sub

    Private Sub btnMoreContrast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoreContrast.Click
        Adjust(0, 1.2F)
    End Sub

    Private Sub btnLessContrast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLessContrast.Click
        Adjust(0, 0.8F)
    End Sub

    Private Sub btnRotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRotate.Click
        ' RotateFlip changes the bitmap in place without notifying the box, hence the Refresh.
        PictureBox1.Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
        PictureBox1.Refresh()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' SetImage stores its own copy of the image.
        Clipboard.SetImage(PictureBox1.Image)
        cancelled = False
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
