Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Pic As System.Windows.Forms.PictureBox
    Friend WithEvents SplitPhotoPanel As System.Windows.Forms.SplitContainer
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmbPhotoNum As System.Windows.Forms.ComboBox
    Friend WithEvents btnPhotoSend As System.Windows.Forms.Button
    Friend WithEvents btnPostToLocker As System.Windows.Forms.Button
    Friend WithEvents chkScaleToFit As System.Windows.Forms.CheckBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents linkMakeRingtone As System.Windows.Forms.LinkLabel
    Friend WithEvents linkMobilePic As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents linkSongLoaded As System.Windows.Forms.LinkLabel
    Friend WithEvents link1PicOpen As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents linkPicSaveAs As System.Windows.Forms.LinkLabel
    Friend WithEvents linkPicFix As System.Windows.Forms.LinkLabel
    Friend WithEvents linkPicEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents Progress1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents PanelVideo As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents buttonVideoWebCam As System.Windows.Forms.Button
    Friend WithEvents buttonOpenVideo As System.Windows.Forms.Button
    Friend WithEvents LinkLabel7 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PanelVideoPreview As System.Windows.Forms.Panel

    Friend WithEvents LinkLabel9 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnVideoRewind As System.Windows.Forms.Button
    Friend WithEvents btnVideoFwd As System.Windows.Forms.Button
    Friend WithEvents btnVideoStop As System.Windows.Forms.Button
    Friend WithEvents btnVideoPause As System.Windows.Forms.Button
    Friend WithEvents btnVideoPlay As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
End Class
