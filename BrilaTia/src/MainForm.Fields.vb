' Holds the state fields that the MainForm partial class works with: sign-in status, phone menu
' selection, audio editor and ringtone selection, screenshot and video clip settings, and a set of
' fonts. The constructor builds the designer-made controls. Dispose releases the component
' container before it hands off to the base form.
Imports System.IO

Imports System.Runtime.InteropServices
Imports System.Windows

Imports System.Drawing

Imports System.Threading
Imports System.Windows.Forms

Imports Microsoft.VisualBasic

Imports MibeLix

Imports IxviNex

Imports UltraID3Lib

Imports System.Web
Imports System.Collections.Generic

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    ' Version Info
    Public strVersion As String = "1.01"


    Public s_LockerServer As String = "www.locker-server.example"

    ''''''''''''''''''''''''''''''
    ' authentication information
    Private isAuthenticated As Boolean = False
    Private iFreeCount As Integer = 0
    Private iUserPlan As Integer = 1

    ''' <summary>
    ''' The menu item values run from 0 to 3, and PhoneComboID takes one of them.
    ''' </summary>
    Private MENUITEM_NONE As Integer = 0
    Private MENUITEM_RINGTONES As Integer = 1
    Private MENUITEM_PICTURES As Integer = 2
    Private MENUITEM_VIDEO As Integer = 3

    ' JPEG/MP3 tag info for drag and drop
    Public ID3 As New ID3Tag()

    '''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Audio Editor variables
    Private is_recording As Boolean = False

    Private is_editor_recording As Boolean = False

    Private flag_cancelRingtone As Boolean = False

    Private isSongOpen As Boolean = False
    Private isPlaying As Boolean = False
    Private songLength As Double = 0

    Private scaleX As Integer = 30
    Private scaleWidth As Double = 0
    Private pixelsPerSecond As Double = 0
    Private selectorWidth As Double = 0

    Private currentPlayPosition As Double = 0

    Private keyPressed As Boolean = False
    Private ringtoneLength As Double = 0
    Private ringtoneSelectionStart As Double = 0
    Private ringtoneSelectionEnd As Double = 0
    Private isDragging As Boolean = False

    ' screenshot taker
    Private isPicExpanded As Boolean = False

    Private mousePos As System.Drawing.Point = System.Drawing.Point.Empty
    Private lastMousePos As System.Drawing.Point = System.Drawing.Point.Empty

    Private thumbPanelHeight As Integer = 100

    Private flagCancelled As Boolean = False

    Private clipName As String = ""
    Private videoSliderBoundingBox As New Rectangle
    Private isVideoDrag As Boolean = False
    ''' <summary>
    ''' With a start of 0 and an end of 60000, the default clip covers the whole default length,
    ''' since 60000 − 0 = 60000.
    ''' </summary>
    Private videoClipLength As Long = 60000
    Private videoClipStart As Long = 0
    Private videoClipEnd As Long = 60000

    Private isPlaySegment As Boolean = False

    Private isVideoPlaying As Boolean = False
    Dim clip_start_x As Integer = -1
    Dim clip_end_x As Integer = -1
    Dim lastVideoMarker As Integer = 0

    Dim recToggle As Boolean = False

    ' acquired phone lock information
    Protected s_username As String = ""
    Protected s_password As String = ""


    ''' <summary>
    ''' Each font is created once per form instance. The Byte argument 0 is the GDI character set
    ''' value for ANSI.
    ''' </summary>
    Private ArialNarrow8 As New Font("Arial Narrow", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    Private Verdana7 As New Font("Verdana", 7, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    Private Arial7 As New Font("Arial", 7, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    Private Arial8Bold As New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
    Private Tahoma8 As New Font("Tahoma", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

    ''' <summary>
    ''' Field initializers in one file run in declaration order, so MENUITEM_NONE already holds 0
    ''' when this line runs.
    ''' </summary>
    Private PhoneComboID As Integer = MENUITEM_NONE

    ''' <summary>
    ''' Visual Basic runs the field initializers after the base constructor and before this body, so
    ''' the fields, fonts included, exist before InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is disposed only on an explicit Dispose call, not during
        ' finalization. The base form's Dispose runs in both cases.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
