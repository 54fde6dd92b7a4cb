Imports BrilaTia

''' <summary>Job 16: the menus and the rest.</summary>
Public Class MenuTests
    <Fact>
    Public Sub AboutShowsTheProgramsNameAndVersion()
        Dim f As MainForm = NewMainForm()
        Dim shown As String = ""
        Answer(Sub(d)
                   shown = d.Text & "|" & CType(d, AboutBox).LabelVersion.Text
                   d.Close()
               End Sub)
        f.AboutMediaStudioToolStripMenuItem.PerformClick()
        Assert.Equal("About BrilaTia|Version 1.0.0.0", shown)
    End Sub
End Class
