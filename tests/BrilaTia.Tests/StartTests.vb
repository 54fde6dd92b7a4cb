Imports System.Diagnostics

''' <summary>Job 1: the start. The beta expiry date has passed, so the program says so and ends.</summary>
Public Class StartTests
    Private Function Shell(ByVal display As String, ByVal command As String) As String
        Dim info As New ProcessStartInfo("bash", "-c """ & command & """")
        info.UseShellExecute = False
        info.EnvironmentVariables("DISPLAY") = display
        info.RedirectStandardOutput = True
        Dim p As Process = Process.Start(info)
        Dim output As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return output.Trim()
    End Function

    <Fact>
    Public Sub StartShowsTheExpiryMessageAndEnds()
        ' A display of its own, as on a fresh start: the test process's windows can hold the focus of the shared one.
        Dim xInfo As New ProcessStartInfo("Xvfb", "-displayfd 1 -screen 0 1024x768x24")
        xInfo.UseShellExecute = False
        xInfo.RedirectStandardOutput = True
        Dim x As Process = Process.Start(xInfo)
        Dim display As String = ":" & x.StandardOutput.ReadLine().Trim()
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Dim info As New ProcessStartInfo("mono", "BrilaTia.exe")
        info.UseShellExecute = False
        info.WorkingDirectory = dir
        info.EnvironmentVariables("DISPLAY") = display
        Dim program As Process = Process.Start(info)
        Try
            ' The program's message box carries its title; the main window never shows.
            Dim box As String = Shell(display, "timeout 60 xdotool search --sync --onlyvisible --pid " & program.Id & " --name '^BrilaTia$' | head -1")
            Assert.NotEqual("", box)
            Assert.Equal("", Shell(display, "xdotool search --onlyvisible --pid " & program.Id & " --name 'Media Shop'"))
            Assert.False(program.HasExited)
            ' Return answers the message box; the program then ends.
            For i As Integer = 1 To 10
                Shell(display, "xdotool key --window " & box & " Return")
                If program.WaitForExit(3000) Then Exit For
            Next
            Assert.True(program.HasExited)
        Finally
            If Not program.HasExited Then program.Kill()
            x.Kill()
        End Try
    End Sub
End Class
