<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddMusicDlg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddMusicDlg))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.AudioEditor22 = New AxMibeLix.AxAudioEditor2()
        Me.btnPlay = New System.Windows.Forms.Button()
        Me.btnPause = New System.Windows.Forms.Button()
        Me.btnZoomIn = New System.Windows.Forms.Button()
        Me.btnZoomOut = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.AudioEditor22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.OK_Button.Location = New System.Drawing.Point(455, 134)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 22)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cancel_Button.Location = New System.Drawing.Point(382, 134)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 22)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'AudioEditor22
        '
        Me.AudioEditor22.Enabled = True
        Me.AudioEditor22.Location = New System.Drawing.Point(0, 0)
        Me.AudioEditor22.Name = "AudioEditor22"
        Me.AudioEditor22.OcxState = CType(resources.GetObject("AudioEditor22.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AudioEditor22.Size = New System.Drawing.Size(458, 120)
        Me.AudioEditor22.TabIndex = 16
        '
        'btnPlay
        '
        Me.btnPlay.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPlay.BackgroundImage = My.Resources.Resources.vcr_play_tan
        Me.btnPlay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPlay.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnPlay.Location = New System.Drawing.Point(12, 134)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(22, 22)
        Me.btnPlay.TabIndex = 17
        '
        'btnPause
        '
        Me.btnPause.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPause.BackgroundImage = My.Resources.Resources.vcr_stop_tan
        Me.btnPause.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPause.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnPause.Location = New System.Drawing.Point(38, 134)
        Me.btnPause.Name = "btnPause"
        Me.btnPause.Size = New System.Drawing.Size(22, 22)
        Me.btnPause.TabIndex = 18
        '
        'btnZoomIn
        '
        Me.btnZoomIn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnZoomIn.BackgroundImage = My.Resources.Resources.btn_zoom_in0
        Me.btnZoomIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnZoomIn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnZoomIn.Location = New System.Drawing.Point(66, 134)
        Me.btnZoomIn.Name = "btnZoomIn"
        Me.btnZoomIn.Size = New System.Drawing.Size(22, 22)
        Me.btnZoomIn.TabIndex = 19
        '
        'btnZoomOut
        '
        Me.btnZoomOut.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnZoomOut.BackgroundImage = My.Resources.Resources.btn_zoom_out0
        Me.btnZoomOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnZoomOut.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnZoomOut.Location = New System.Drawing.Point(94, 134)
        Me.btnZoomOut.Name = "btnZoomOut"
        Me.btnZoomOut.Size = New System.Drawing.Size(22, 22)
        Me.btnZoomOut.TabIndex = 20
        '
        'Timer1
        '
        Me.Timer1.Interval = 250
        '
        'AddMusicDlg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.ClientSize = New System.Drawing.Size(534, 162)
        Me.Controls.Add(Me.btnZoomOut)
        Me.Controls.Add(Me.btnZoomIn)
        Me.Controls.Add(Me.btnPause)
        Me.Controls.Add(Me.btnPlay)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.AudioEditor22)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddMusicDlg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Music"
        CType(Me.AudioEditor22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents AudioEditor22 As AxMibeLix.AxAudioEditor2
    Friend WithEvents btnPlay As System.Windows.Forms.Button
    Friend WithEvents btnPause As System.Windows.Forms.Button
    Friend WithEvents btnZoomIn As System.Windows.Forms.Button
    Friend WithEvents btnZoomOut As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
