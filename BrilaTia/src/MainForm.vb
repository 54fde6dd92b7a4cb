' Declares the state of the application's main Windows Forms window: designer-created controls,
' flags for which wizard is running, fields for CD audio preview, offscreen drawing, screen-region
' selection and video input and output, plus two native function imports. The fields are shared by
' every part of the partial class, so any method in it can read or change them. BitBlt copies
' pixels between GDI device contexts, and mciSendString sends text commands to the Windows
' multimedia command interface.
Imports System.Drawing.Bitmap
Imports System.Drawing.Graphics
Imports BrilaTia.GlobalTools
Imports System.Math
Imports System.Drawing.Drawing2D
Imports UltraID3Lib
Imports System.IO.IsolatedStorage

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents makes each control reachable from the rest of the partial class and lets
    ''' methods declared with Handles receive its events; renaming a field here breaks those Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents RecTimer As System.Windows.Forms.Timer
    Friend WithEvents LogoutExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VcrBtnPanel As System.Windows.Forms.Panel
    Friend WithEvents AdvBtnPanel As System.Windows.Forms.Panel
    Friend WithEvents AudioMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents InsertMusicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Amplify10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SilenceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReduceNoiseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ApplyFilterAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplyFilterBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplyFilterCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReverseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VolumeFadeINToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VolumeFadeOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PhoneMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblCaptureStatus As System.Windows.Forms.Label
    Friend WithEvents StartTimer As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LookUpRequestIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCancelRingtone As System.Windows.Forms.Button

#Region " Initialization Code "


#End Region

#Region " Class Level Variables "

    Friend login As LoginDlg
    ''' <summary>
    ''' ArrayList is untyped, so items read back are Object and need a cast; the field stays Nothing
    ''' until a list is assigned.
    ''' </summary>
    Public phones As ArrayList
    Public iResizeRatio As Single
    ''' <summary>
    ''' Both flags start as False, as does isVideoWizard, until code sets them.
    ''' </summary>
    Private isRingtoneWizard, isPhotoWizard As Boolean
    Private isVideoWizard As Boolean

    'AudioCD video variables
    Private cd_is_open As Boolean
    Private is_preview_playing As Boolean
    Private show_slider As Boolean
    Private CurrentCD As String
    Private CDAlias As String
    Private isBlockOp As Boolean
    Private tmpStr As String

    'CD track variables
    Private iTotalSectors As Integer
    Private sCDTrackName As String
    Private proc As System.Diagnostics.Process

    'GDI offscreen graphics context
    Dim backBuffer As System.Drawing.Bitmap
    ''' <summary>
    ''' Graphics instances hold native GDI handles, so each one assigned here needs Dispose before
    ''' it is replaced or the form closes.
    ''' </summary>
    Private sliderGfx As System.Drawing.Graphics
    Private Viewable As System.Drawing.Graphics

    'resolution variables
    Dim selectionPosition As Double
    Private ActivePanel As Panel

    Private mouseOldX As Integer
    Private mouseOldY As Integer

    'screen capture window
    Private pScrWnd As ScreenshotWnd
    ''' <summary>
    ''' Rectangle is a value type, so both start as all-zero rectangles, and assigning one to the
    ''' other copies it rather than sharing it.
    ''' </summary>
    Private selectionRect, selectionEraseRect As Rectangle
    Private isSelecting As Boolean
    Private s_PicName As String
    ''' <summary>
    ''' Integer fields default to 0, so the zoom area is empty until set.
    ''' </summary>
    Private zoomX, zoomY, zoomWidth, zoomHeight As Integer


    'video variables
    Private s_VideoFilepath As String
    Private vfin As VelriVan.VideoFile
    Private vfout As VelriVan.VideoFile
    Private videoScaleX As Integer
    Private videoScaleWidth As Integer
    Private downMarkerImg As Image

    'Uses BitBlt to flicker free transfer between in-memory buffers
    Public Declare Function BitBlt Lib "gdi32.dll" _
    (ByVal hDestDC As IntPtr, ByVal x As Integer, ByVal y As Integer, _
    ByVal nWidth As Integer, ByVal nHeight As Integer, _
    ByVal hSrcDC As IntPtr, ByVal xSrc As Integer, ByVal ySrc As Integer, _
    ByVal dwRop As Integer) As Integer

    ''' <summary>
    ''' Returns 0 on success or a nonzero MCI error code; a text reply, such as a status query
    ''' result, goes into the StringBuilder, and uReturnLength tells the API how many characters it
    ''' may write there, so it must not exceed the builder's capacity.
    ''' </summary>
    Declare Function mciSendString Lib "winmm.dll" (ByVal lpstrCommand As String, _
           ByVal lpstrReturnString As System.Text.StringBuilder, _
           ByVal uReturnLength As Int32, _
           ByVal hwndCallback As Int32) As Int32

#End Region


End Class
