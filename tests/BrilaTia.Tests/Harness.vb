Imports System.Reflection
Imports BrilaTia

''' <summary>
''' Builds and shows the program's main window for a test. MainForm_Load ends the program at its
''' expiry check: its Load handler is taken off, and what the rest of MainForm_Load sets up is set
''' up here the same way.
''' </summary>
Public Module Harness
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Public Function NewMainForm() As MainForm
        ' xunit's test domain names the program's folder without the closing "/" that App_Path()
        ' has when the program runs: give it back.
        Dim setup As AppDomainSetup = GetType(AppDomain).GetProperty("SetupInformationNoCopy", Flags).GetValue(AppDomain.CurrentDomain, Nothing)
        If Not setup.ApplicationBase.EndsWith("/") Then setup.ApplicationBase &= "/"
        Dim f As New MainForm()
        Dim loadKey As Object = GetType(Form).GetField("LoadEvent", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        Dim events As System.ComponentModel.EventHandlerList = GetType(System.ComponentModel.Component).GetProperty("Events", Flags).GetValue(f, Nothing)
        events.RemoveHandler(loadKey, events(loadKey))
        SetField(Global.BrilaTia.My.MyProject.Forms, "m_MainForm", f)
        AddHandler f.Load, AddressOf Load
        f.Show()
        Return f
    End Function

    ''' <summary>What MainForm_Load sets up after its expiry check, at Load, once the window exists.</summary>
    Private Sub Load(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As MainForm = sender
        SetField(f, "iResizeRatio", CSng(109 / f.Height))
        SetField(f, "show_slider", True)
        f.cmbViewType.SelectedIndex = 0
        f.cmbRingtoneType.SelectedIndex = 0
        f.cmbRingtoneLength.SelectedIndex = 4
        SetField(f, "downMarkerImg", f.ImageList2.Images.Item(0))
        f.phones = New ArrayList(5)
        f.AudioEditor21.Register("LICENSEE_NAME", "LICENSE_KEY")
        f.AudioEditor21.ScaleX.Type() = 2
        f.AudioEditor21.ScaleX.Visible() = False
        f.AudioEditor21.ScaleY.Visible() = False
        f.AudioEditor21.RecordVisualizationType() = 2
        f.Canvas1.Width = f.AudioEditor21.Width
        f.VideoPlayer1.Register("Sample Licensee", "LICENSE_KEY")
        f.VideoDxCapture1.Register("Sample Licensee", "LICENSE_KEY")
        f.TrackList.Columns(0).Width = 32
        f.TrackList.Columns(1).Width = f.TrackList.Width - 80 - 35
        f.TrackList.Columns(2).Width = 60
        SetField(f, "selectionPosition", CDbl(GetField(f, "scaleX")))
        SetField(f, "ringtoneLength", Val(f.cmbRingtoneLength.Text))
        f.Canvas1.Capture = True
        Directory.CreateDirectory(AppDomain.CurrentDomain.BaseDirectory & "scrapbook")
        SetField(f, "backBuffer", New Bitmap(f.Canvas1.Width, f.Canvas1.Height))
        SetField(f, "sliderGfx", Graphics.FromImage(GetField(f, "backBuffer")))
        SetField(f, "Viewable", f.Canvas1.CreateGraphics())
    End Sub

    ''' <summary>Writes a mono 16-bit 8 kHz WAV of a tone (hz 0: silence) at path.</summary>
    Public Function WriteWav(ByVal path As String, ByVal seconds As Double, Optional ByVal hz As Integer = 440) As String
        Dim n As Integer = CInt(8000 * seconds)
        Using w As New BinaryWriter(File.Create(path))
            w.Write("RIFF".ToCharArray()) : w.Write(36 + n * 2) : w.Write("WAVEfmt ".ToCharArray())
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(8000) : w.Write(16000) : w.Write(CShort(2)) : w.Write(CShort(16))
            w.Write("data".ToCharArray()) : w.Write(n * 2)
            For i As Integer = 0 To n - 1
                w.Write(CShort(8000 * Math.Sin(2 * Math.PI * hz * i / 8000)))
            Next
        End Using
        Return path
    End Function

    Public Function GetField(ByVal o As Object, ByVal name As String) As Object
        Return o.GetType().GetField(name, Flags).GetValue(o)
    End Function

    Public Sub SetField(ByVal o As Object, ByVal name As String, ByVal value As Object)
        o.GetType().GetField(name, Flags).SetValue(o, value)
    End Sub

    Private answers As New Queue(Of Action(Of Form))
    Private answerTimer As Timer

    ''' <summary>
    ''' Answers the next modal dialogs (message boxes included) in turn, as a user would: each
    ''' action gets the dialog once it is on screen, from the dialog's own message loop.
    ''' </summary>
    Public Sub Answer(ByVal ParamArray actions() As Action(Of Form))
        For Each a As Action(Of Form) In actions
            answers.Enqueue(a)
        Next
        If answerTimer Is Nothing Then
            answerTimer = New Timer()
            answerTimer.Interval = 50
            AddHandler answerTimer.Tick, AddressOf AnswerTick
        End If
        answerTimer.Enabled = True
    End Sub

    Private Sub AnswerTick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms
            If f.Modal AndAlso f.Visible AndAlso answers.Count > 0 AndAlso f.Tag IsNot answerTimer Then
                f.Tag = answerTimer
                answers.Dequeue()(f)
                Exit For
            End If
        Next
        answerTimer.Enabled = answers.Count > 0
    End Sub

    ''' <summary>An answer that closes the dialog with the given result.</summary>
    Public Function Reply(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    ''' <summary>The text of a message box.</summary>
    Public Function BoxText(ByVal d As Form) As String
        Return GetField(d, "msgbox_text")
    End Function

    ''' <summary>Calls one of the form's own (private) methods or handlers.</summary>
    Public Function Run(ByVal o As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return o.GetType().GetMethod(name, Flags).Invoke(o, args)
    End Function
End Module
