' Shows a song in an audio editor control where the user can play, pause, zoom and select a range;
' OK copies that range to the clipboard. Callers set songPath and songTitle before showing it.
' Load uses songTitle for the caption, styles the control and enables Timer1, whose first tick
' opens songPath once the form has loaded. After closing, callers read cancelled, which turns
' False only when OK is pressed with a selection. Resize lays out the editor and buttons from the
' form size, and Shown reruns that layout.
Imports MibeLix
Public Class AddMusicDlg
    Public songPath As String = "" 'path to be open
    Public songTitle As String = "" 'title 
    ''' <summary>
    ''' Starts True and stays True on every path except OK with a selection.
    ''' </summary>
    Public cancelled As Boolean = True
    ''' <summary>
    ''' Set once Open has been started, so a later tick cannot open the song again.
    ''' </summary>
    Private isLoading As Boolean = False
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Not AudioEditor22.Position.Selected Then
            If MsgBox("You did not select a part of a song. Transform will not be applied." + vbCrLf + " Action will be cancelled. Continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If
            ' Yes closes the dialog as cancelled, as the prompt says.
            Cancel_Button_Click(sender, e)
            Exit Sub
        End If
        ' Reached only with a selection, so the clipboard holds a copied range exactly when
        ' cancelled is False.
        cancelled = False

        AudioEditor22.CopyToClipboard()

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub AddMusicDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' For example, songTitle "Intro" gives the caption "Solbezo & media (Intro)".
        Me.Text = "Solbezo & media" + " (" + songTitle + ")"
        With AudioEditor22
            .Register("YOUR_LICENSE_NAME", "YOUR_LICENSE_KEY")
            ' RGB packs red + green*256 + blue*65536, so RGB(0,0,75) is 4915200; CUInt converts
            ' that value for the colour properties.
            .Colors.Background = CUInt(RGB(255, 255, 255))
            .Colors.Grid = CUInt(RGB(170, 170, 170))
            .Colors.AnalogWaveform = CUInt(RGB(155, 155, 215))
            .Colors.DigitalWaveform = CUInt(RGB(155, 155, 215))
            .Colors.SelectBackground = CUInt(RGB(235, 225, 170))
            .Colors.SelectAnalogWaveform = CUInt(RGB(0, 0, 75))
            .Colors.SelectDigitalWaveform = CUInt(RGB(0, 0, 75))
            .Colors.SelectCenterLine = CUInt(RGB(0, 0, 0))
            .Colors.Cursor = CUInt(RGB(170, 0, 0))
            .Colors.CueMarker = CUInt(RGB(0, 0, 0))
            .Colors.PlayCursor = CUInt(RGB(145, 0, 0))
            .ScaleX.Type = 2
            .ScaleX.Visible = False
            .ScaleY.Visible = False
            .RecordVisualizationType = 2
        End With

        'timer 1 will load the song
        Timer1.Enabled = True
    End Sub

    Private Sub AddMusicDlg_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        AudioEditor22.Width = Me.Width
        ' Leaves a 70-pixel band for the buttons; a 400-pixel-high form gives a 330-pixel editor.
        AudioEditor22.Height = Me.Height - 70


        ' With a form height of 400 and a button height of 23, the buttons sit at top 342.
        OK_Button.Top = Me.Height - OK_Button.Height - 35 'the 35 accounts for margin
        Cancel_Button.Top = OK_Button.Top

        OK_Button.Left = Me.Width - OK_Button.Width - 25 'the 25 accounts for margin
        Cancel_Button.Left = OK_Button.Left - Cancel_Button.Width - 5 'the 5 accounts for margin

        ' Only the tops of these buttons follow the form; their Left positions keep the designer
        ' values.
        btnPlay.Top = OK_Button.Top
        btnZoomIn.Top = btnPlay.Top
        btnZoomOut.Top = btnPlay.Top
        btnPause.Top = btnPlay.Top

    End Sub

    Private Sub btnPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay.Click
        AudioEditor22.Play()
    End Sub

    Private Sub btnPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPause.Click
        AudioEditor22.Stop()
    End Sub

    Private Sub btnZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoomIn.Click
        ' The wait cursor shows only while ZoomIn runs.
        Me.UseWaitCursor = True
        AudioEditor22.ZoomIn()
        Me.UseWaitCursor = False
    End Sub

    Private Sub btnZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoomOut.Click
        Me.UseWaitCursor = True
        AudioEditor22.ZoomOut()
        Me.UseWaitCursor = False
    End Sub

    Private Sub AddMusicDlg_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Mono: the layout is fitted once more to the size the dialog is shown at.
        AddMusicDlg_Resize(Me, e)
    End Sub

    Private Sub AudioEditor22_BlockOperation(ByVal sender As Object, ByVal e As AxMibeLix._IAudioEditor2Events_BlockOperationEvent) Handles AudioEditor22.BlockOperation
        ' Pumps pending window messages while the control runs a block operation, so the form can
        ' still repaint and handle input.
        Application.DoEvents()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' An empty songPath leaves the editor empty.
        If (Not songPath.Equals("")) AndAlso (Not isLoading) Then
            isLoading = True
            AudioEditor22.Open(songPath)
        End If
        ' Turned off on the first tick whatever happened, so the timer fires once per load.
        Timer1.Enabled = False

    End Sub
End Class
