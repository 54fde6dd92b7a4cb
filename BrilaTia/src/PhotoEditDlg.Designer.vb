<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PhotoEditDlg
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnBrighter = New System.Windows.Forms.Button()
        Me.btnDarker = New System.Windows.Forms.Button()
        Me.btnMoreContrast = New System.Windows.Forms.Button()
        Me.btnLessContrast = New System.Windows.Forms.Button()
        Me.btnRotate = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(540, 306)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'btnBrighter
        '
        Me.btnBrighter.Location = New System.Drawing.Point(12, 330)
        Me.btnBrighter.Name = "btnBrighter"
        Me.btnBrighter.Size = New System.Drawing.Size(70, 23)
        Me.btnBrighter.Text = "Brighter"
        '
        'btnDarker
        '
        Me.btnDarker.Location = New System.Drawing.Point(88, 330)
        Me.btnDarker.Name = "btnDarker"
        Me.btnDarker.Size = New System.Drawing.Size(70, 23)
        Me.btnDarker.Text = "Darker"
        '
        'btnMoreContrast
        '
        Me.btnMoreContrast.Location = New System.Drawing.Point(164, 330)
        Me.btnMoreContrast.Name = "btnMoreContrast"
        Me.btnMoreContrast.Size = New System.Drawing.Size(70, 23)
        Me.btnMoreContrast.Text = "Contrast +"
        '
        'btnLessContrast
        '
        Me.btnLessContrast.Location = New System.Drawing.Point(240, 330)
        Me.btnLessContrast.Name = "btnLessContrast"
        Me.btnLessContrast.Size = New System.Drawing.Size(70, 23)
        Me.btnLessContrast.Text = "Contrast -"
        '
        'btnRotate
        '
        Me.btnRotate.Location = New System.Drawing.Point(316, 330)
        Me.btnRotate.Name = "btnRotate"
        Me.btnRotate.Size = New System.Drawing.Size(70, 23)
        Me.btnRotate.Text = "Rotate"
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(406, 330)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(70, 23)
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(482, 330)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(70, 23)
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'PhotoEditDlg
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(564, 365)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnBrighter)
        Me.Controls.Add(Me.btnDarker)
        Me.Controls.Add(Me.btnMoreContrast)
        Me.Controls.Add(Me.btnLessContrast)
        Me.Controls.Add(Me.btnRotate)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PhotoEditDlg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Photo touch up"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnBrighter As System.Windows.Forms.Button
    Friend WithEvents btnDarker As System.Windows.Forms.Button
    Friend WithEvents btnMoreContrast As System.Windows.Forms.Button
    Friend WithEvents btnLessContrast As System.Windows.Forms.Button
    Friend WithEvents btnRotate As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
