''' <summary>
''' A window the user positions over the screen to pick a capture area. Dragging anywhere on the
''' form moves it, and Panel1 draws a dashed frame with a centre crosshair. OK stores Panel1's
''' screen rectangle in CaptureRect, clears isCancelled and closes. Every other way of closing
''' leaves isCancelled True, so FormClosed shows MainForm again. Gfx is created on Load and disposed
''' on FormClosed.
''' </summary>
Public Class ScreenshotWnd

    'GDI32
    Declare Function CreateEllipticRgn Lib "gdi32" (ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer) As Integer
    Declare Function SetWindowRgn Lib "user32" (ByVal hWnd As Integer, ByVal hRgn As Integer, ByVal bRedraw As Integer) As Integer
    Declare Function GetWindowLong Lib "user32.dll" (ByVal hwnd As Long, ByVal nIndex As Long) As Long
    Declare Function SetWindowLong Lib "user32.dll" (ByVal hwnd As Long, ByVal nIndex As Long, ByVal dwNewLong As Long) As Long
    Declare Function SetLayeredWindowAttributes Lib "user32.dll" (ByVal hwnd As Long, ByVal crey As Byte, ByVal bAlpha As Byte, ByVal dwFlags As Long) As Long
    Private Const GWL_EXSTYLE As Long = -20
    Private Const WS_EX_LAYERED As Long = &H80000
    Private Const LWA_COLORKEY As Long = &H1
    Private Const LWA_ALPHA As Long = &H2
    Private Const ULW_COLORKEY As Long = &H1
    Private Const ULW_ALPHA As Long = &H2
    Private Const ULW_OPAQUE As Long = &H4
    Private Const AC_SRC_ALPHA As Long = &H1

    'Public vars
    Dim old_width As Integer
    Dim old_height As Integer
    Dim txFlip As Boolean = True
    ''' <summary>
    ''' Starts True, so any close that does not go through OK counts as a cancel.
    ''' </summary>
    Public isCancelled As Boolean = True
    Public CaptureRect As Rectangle
    Dim old_mouse_x As Integer = 0
    Dim old_mouse_y As Integer = 0
    Dim isDragging As Boolean = False

    'GDI+
    Dim Gfx As Graphics

    Public Sub SubClassWindow(ByVal hwnd As Long)

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK

        'Get screen coordinates of the cropped image
        CaptureRect = Me.Panel1.RectangleToScreen(Me.Panel1.DisplayRectangle)
        ' This must be cleared before Close, because FormClosed reads it to decide whether to show
        ' MainForm again.
        isCancelled = False
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        isCancelled = True

        'Show the hidden mainform
        MainForm.Visible = True

        Me.Close()
    End Sub

    Private Sub ScreenshotWnd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Gfx = Me.CreateGraphics
        ' Any yellow-painted area of the form becomes see-through, so the screen behind it shows.
        Me.TransparencyKey = Color.Yellow
        Me.BringToFront()
    End Sub

    Private Sub ScreenshotWnd_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        Dim G As Graphics = e.Graphics
        Dim MyCenter As Point

        ' Dividing gives a Double that CInt rounds to even, so a width of 201 gives 100.5, which
        ' rounds to 100.
        MyCenter.X = CInt(Panel1.Width / 2)
        MyCenter.Y = CInt(Panel1.Height / 2)

        ' ### http://www.vbforums.com/showthread.php?t=540174
        Dim pen As Pen = New Pen(Color.LightGray, 2)
        pen.DashStyle = Drawing2D.DashStyle.Dash
        ' With the rectangle inset by 3 on each side and a 2-pixel pen, the dashed frame stays
        ' inside the panel. A width of 100 draws from x 3 to x 97.
        G.DrawRectangle(pen, 3, 3, Panel1.Width - 6, Panel1.Height - 6)

        pen.DashStyle = Drawing2D.DashStyle.Solid
        pen.Width = 1

        G.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        G.DrawEllipse(pen, MyCenter.X - 10, MyCenter.Y - 10, 20, 20)
        ' Each DarkGray shape sits one pixel inside or beside its LightGray twin as a shadow. The
        ' arms run from 3 to 14 pixels out from the centre, leaving a gap around it.
        G.DrawEllipse(Pens.DarkGray, MyCenter.X - 9, MyCenter.Y - 9, 18, 18)
        G.DrawLine(pen, MyCenter.X - 14, MyCenter.Y, MyCenter.X - 3, MyCenter.Y)
        G.DrawLine(Pens.DarkGray, MyCenter.X - 12, MyCenter.Y + 1, MyCenter.X - 2, MyCenter.Y + 1)
        G.DrawLine(pen, MyCenter.X + 14, MyCenter.Y, MyCenter.X + 3, MyCenter.Y)
        G.DrawLine(Pens.DarkGray, MyCenter.X + 12, MyCenter.Y + 1, MyCenter.X + 2, MyCenter.Y + 1)
        G.DrawLine(pen, MyCenter.X, MyCenter.Y + 3, MyCenter.X, MyCenter.Y + 14)
        G.DrawLine(Pens.DarkGray, MyCenter.X + 1, MyCenter.Y + 2, MyCenter.X + 1, MyCenter.Y + 10)
        G.DrawLine(pen, MyCenter.X, MyCenter.Y - 14, MyCenter.X, MyCenter.Y - 3)
        G.DrawLine(Pens.DarkGray, MyCenter.X + 1, MyCenter.Y - 12, MyCenter.X + 1, MyCenter.Y - 2)
        pen.Dispose()
    End Sub

    Private Sub ScreenshotWnd_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub ScreenshotWnd_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This disposes the Graphics made in Load.
        Gfx.Dispose()
        'Bring form back
        If isCancelled = True Then
            MainForm.Visible = True
        End If
    End Sub

#Region "Window Dragging"
    Private Sub ScreenshotWnd_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        isDragging = True

        ' These are client coordinates, so they record where on the form the cursor grabbed it.
        old_mouse_x = e.X
        old_mouse_y = e.Y

    End Sub

    Private Sub ScreenshotWnd_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If isDragging = True Then
            ' The form moves with the cursor, which puts the grab point back under it. If the grab
            ' was at (50,40) and the cursor moves to client (55,38), the form shifts 5 right and 2
            ' up.
            Dim dx As Integer = e.X - old_mouse_x
            Dim dy As Integer = e.Y - old_mouse_y

            Me.Left += dx
            Me.Top += dy
        End If

    End Sub

    Private Sub ScreenshotWnd_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' Releasing the button ends the move, so later MouseMove events no longer shift the form.
        isDragging = False
    End Sub

#End Region

End Class
