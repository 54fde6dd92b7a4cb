Imports System.Drawing.Imaging
Imports System.Linq
Imports BrilaTia

''' <summary>Job 9: photos.</summary>
Public Class PhotoTests
    ''' <summary>A new folder holding a 100x60 picture for each name (left half red, right half blue) and a text file.</summary>
    Private Function NewFolder(ByVal ParamArray names() As String) As String
        ' Each call makes a fresh GUID-named folder, so tests never see each other's files; the
        ' folders stay in the temp path.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "photos-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        For Each name As String In names
            Using bmp As New Bitmap(100, 60), g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.Red)
                ' Blue covers x 50 to 99 over the full height, so pixels with x below 50 are red
                ' and the rest blue. The crop and brighten tests rely on this split.
                g.FillRectangle(Brushes.Blue, 50, 0, 50, 60)
                ' Only names ending in .jpg are saved as JPEG; every other name is saved as PNG,
                ' whatever its extension.
                bmp.Save(Path.Combine(dir, name), If(name.EndsWith(".jpg"), ImageFormat.Jpeg, ImageFormat.Png))
            End Using
        Next
        ' notes.txt is in every folder so the thumbnail lists show that non-pictures are skipped;
        ' it never appears in Thumbnails.
        File.WriteAllText(Path.Combine(dir, "notes.txt"), "not a picture")
        Return dir
    End Function

    ''' <summary>Answers the program's open or save dialog as a user would: file type, file name, then Open or Save.</summary>
    Private Function Choose(ByVal file As String, Optional ByVal fileType As Integer = 0) As Action(Of Form)
        Return Sub(d)
                   ' Matching the exact type leaves out ComboBox subclasses. The first box found
                   ' is taken as the file-type list and the second as the name box, which relies
                   ' on the dialog's control order.
                   Dim boxes As List(Of Control) = d.Controls.Cast(Of Control)().Where(Function(c) c.GetType() Is GetType(ComboBox)).ToList()
                   ' fileType counts from 1, and 0 leaves the type as it is; for example, 2
                   ' selects index 1.
                   If fileType > 0 Then CType(boxes(0), ComboBox).SelectedIndex = fileType - 1
                   boxes(1).Text = file
                   ' Or evaluates both comparisons. The first button reading Open or Save is
                   ' pressed, whichever kind of dialog this is.
                   d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
               End Sub
    End Function

    Private Function Thumbnails(ByVal f As MainForm) As String()
        ' Each thumbnail's Tag holds its file path. Names are sorted so that the order in which
        ' thumbnails were added does not matter.
        Return f.SplitPhotoPanel.Panel1.Controls.Cast(Of PictureBox)().Select(Function(p) Path.GetFileName(p.Tag)).OrderBy(Function(n) n).ToArray()
    End Function

    Private Function Opened(ByVal file As String) As MainForm
        Dim f As MainForm = NewMainForm()
        ' Opens through OpenImageFromFile directly, without any dialog.
        f.OpenImageFromFile(file)
        Return f
    End Function

    <Fact>
    Public Sub OpenPictureShowsItAndTheFoldersThumbnails()
        Dim dir As String = NewFolder("a.png", "b.jpg")
        Dim f As MainForm = NewMainForm()
        Answer(Choose(dir & "/a.png"))
        ' The browse handler is called directly, and the answer set up above fills in its dialog.
        Run(f, "btnPicBrowse_Click", f.btnPicBrowse, EventArgs.Empty)
        Assert.Same(f.PhotoPanel, GetField(f, "ActivePanel"))
        Assert.Equal(New Size(100, 60), f.Pic.Image.Size)
        Assert.Equal("a.png", GetField(f, "s_PicName"))
        Assert.Equal(New String() {"a.png", "b.jpg"}, Thumbnails(f))
    End Sub

    <Fact>
    Public Sub AnotherFolderDisposesEveryOldThumbnail()
        Dim f As MainForm = Opened(NewFolder("a.png", "b.png", "c.png", "d.png") & "/a.png")
        ' The four old thumbnails are kept so that, once another folder is opened, each one can be
        ' checked for disposal.
        Dim old As PictureBox() = f.SplitPhotoPanel.Panel1.Controls.Cast(Of PictureBox)().ToArray()
        f.OpenImageFromFile(NewFolder("x.png") & "/x.png")
        Assert.Equal(New String() {"x.png"}, Thumbnails(f))
        Assert.All(old, Sub(p) Assert.True(p.IsDisposed))
    End Sub

    <Fact>
    Public Sub ThumbnailClickShowsThatPicture()
        Dim dir As String = NewFolder("a.png", "b.jpg")
        Dim f As MainForm = Opened(dir & "/a.png")
        ' The thumbnail is found by the end of its Tag path; p.Tag is late-bound here.
        Dim thumb As PictureBox = f.SplitPhotoPanel.Panel1.Controls.Cast(Of PictureBox)().First(Function(p) p.Tag.EndsWith("b.jpg"))
        Run(f, "Thumbnail_Click", thumb, EventArgs.Empty)
        ' Assert.Same requires the very image object of the thumbnail, not a copy of it.
        Assert.Same(thumb.Image, f.Pic.Image)
        Assert.Equal("b.jpg", GetField(f, "s_PicName"))
        Assert.Equal("SolbeZo & Media Shop - [b.jpg]", f.Text)
    End Sub

    <Fact>
    Public Sub DroppedFileShowsItsFoldersThumbnails()
        Dim f As MainForm = Opened(NewFolder("a.png") & "/a.png")
        Dim other As String = NewFolder("c.png", "d.png", "e.jpg")
        Dim drop As New DataObject(DataFormats.FileDrop, New String() {other & "/d.png"})
        Dim args As New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        ' The drag handlers are protected, so Run calls them. The same args object carries the
        ' Copy effect set on enter into the drop.
        Run(f.SplitPhotoPanel.Panel1, "OnDragEnter", args)
        Assert.Equal(DragDropEffects.Copy, args.Effect)
        Run(f.SplitPhotoPanel.Panel1, "OnDragDrop", args)
        ' Dropping d.png lists its whole folder, c, d and e, and none of a.png's folder.
        Assert.Equal(New String() {"c.png", "d.png", "e.jpg"}, Thumbnails(f))
    End Sub

    <Fact>
    Public Sub DraggingASelectionCropsThePicture()
        Dim f As MainForm = Opened(NewFolder("a.png") & "/a.png")
        ' Down at (40,10) and up at (70,40) select a 30x30 box across the red-blue border at x 50.
        ' Crop x 5 maps to picture x 45 (red) and crop x 25 to x 65 (blue), which holds only if
        ' the picture is shown at 1:1.
        Run(f, "Pic_MouseDown", f.Pic, New MouseEventArgs(MouseButtons.Left, 1, 40, 10, 0))
        Run(f, "Pic_MouseMove", f.Pic, New MouseEventArgs(MouseButtons.Left, 0, 70, 40, 0))
        Run(f, "Pic_MouseUp", f.Pic, New MouseEventArgs(MouseButtons.Left, 1, 70, 40, 0))
        Dim crop As Bitmap = f.Pic.Image
        Assert.Equal(New Size(30, 30), crop.Size)
        Assert.Equal(Color.Red.ToArgb(), crop.GetPixel(5, 15).ToArgb())
        Assert.Equal(Color.Blue.ToArgb(), crop.GetPixel(25, 15).ToArgb())
        ' A click after the crop has nothing to crop.
        Run(f, "Pic_MouseDown", f.Pic, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Run(f, "Pic_MouseUp", f.Pic, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        ' A click with no drag must leave the very same bitmap in place.
        Assert.Same(crop, f.Pic.Image)
    End Sub

    <Fact>
    Public Sub ScaleToFitZoomsThePictureToTheWindow()
        Dim f As MainForm = Opened(NewFolder("a.png") & "/a.png")
        ' Checking the box alone must switch Pic to Zoom and size it to Panel2.
        f.chkScaleToFit.Checked = True
        Assert.Equal(PictureBoxSizeMode.Zoom, f.Pic.SizeMode)
        Assert.Equal(f.SplitPhotoPanel.Panel2.Size, f.Pic.Size)
    End Sub

    <Fact>
    Public Sub SaveAsWritesTheChosenTypeAndShowsThatFolder()
        Dim f As MainForm = Opened(NewFolder("a.png") & "/a.png")
        Dim target As String = NewFolder("old.jpg")
        ' Type 2 picks the second entry of the type list. RawFormat below checks the real
        ' encoding, not just the .gif name.
        Answer(Choose(target & "/copy.gif", 2))
        Run(f, "linkPicSaveAs_LinkClicked", f.linkPicSaveAs, New LinkLabelLinkClickedEventArgs(Nothing))
        ' Image.FromFile holds the file open until disposed, hence the Using.
        Using saved As Image = Image.FromFile(target & "/copy.gif")
            Assert.Equal(ImageFormat.Gif, saved.RawFormat)
            Assert.Equal(New Size(100, 60), saved.Size)
        End Using
        ' After saving, the panel shows the target folder: copy.gif and old.jpg, without
        ' notes.txt.
        Assert.Equal(New String() {"copy.gif", "old.jpg"}, Thumbnails(f))
    End Sub

    <Fact>
    Public Sub PhotoTouchUpBrightensThePicture()
        Dim f As MainForm = Opened(NewFolder("a.png") & "/a.png")
        Answer(Sub(d)
                   Dim dlg As PhotoEditDlg = d
                   dlg.btnBrighter.PerformClick()
                   dlg.OK_Button.PerformClick()
               End Sub)
        Run(f, "linkPicFix_LinkClicked", f.linkPicFix, New LinkLabelLinkClickedEventArgs(Nothing))
        ' (10,10) lies in the red half, which starts at 255,0,0. After one brighten, R must stay
        ' at 255 while G and B rise equally to 25 or 26, a range that allows for rounding.
        Dim pixel As Color = CType(f.Pic.Image, Bitmap).GetPixel(10, 10)
        Assert.Equal(255, pixel.R)
        Assert.InRange(pixel.G, 25, 26)
        Assert.Equal(pixel.G, pixel.B)
    End Sub

    <Fact>
    Public Sub ScreenshotTakesTheAreaInsideTheFrame()
        Dim f As MainForm = NewMainForm()
        ' The form is shown and messages pumped so the screenshot works with a real window on
        ' screen.
        f.Show()
        Application.DoEvents()
        Dim area As Size
        Answer(Sub(d)
                   Dim wnd As ScreenshotWnd = d
                   ' The frame's inner area is recorded before OK so that the captured image's
                   ' size can be compared with it.
                   area = wnd.Panel1.DisplayRectangle.Size
                   wnd.OK_Button.PerformClick()
               End Sub)
        Run(f, "btnPicScreenshot_Click", f.btnPicScreenshot, EventArgs.Empty)
        Assert.Equal(area, f.Pic.Image.Size)
        Assert.Equal("screenshot", GetField(f, "s_PicName"))
        Assert.Same(f.PhotoPanel, GetField(f, "ActivePanel"))
        Assert.True(f.Visible)
        ' Hidden so the shown window does not stay up for later tests.
        f.Hide()
    End Sub
End Class
