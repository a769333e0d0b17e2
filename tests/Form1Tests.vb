' Drives Form1 as the program runs it: the dialogs it opens are answered with their own OK
' button, and each message box is read and closed, from a timer on the form's own thread.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test works on its own new form and temp folder, because xUnit builds this class once
    ''' per test and calls Dispose after it.
    ''' </summary>
    Private ReadOnly f As New Form1
    ''' <summary>
    ''' A random name under the temp path keeps runs apart; Dispose deletes the whole tree, source
    ''' and destination included.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly src As String = Path.Combine(dir, "src")
    Private ReadOnly dst As String = Path.Combine(dir, "dst")
    ''' <summary>
    ''' Filled by closer_Tick with the text of each message box it closes; Process clears it before
    ''' every click.
    ''' </summary>
    Private ReadOnly messages As New List(Of String)
    ''' <summary>
    ''' Ticks every 50 ms whenever a message loop pumps, including the modal loop of a dialog or
    ''' message box, so a click that opens one is answered before the click returns.
    ''' </summary>
    Private WithEvents closer As New Timer With {.Interval = 50}

    Public Sub New()
        Directory.CreateDirectory(src)
        Directory.CreateDirectory(dst)
        ' The form is shown and pending messages processed before any test reads or clicks its
        ' controls.
        f.Show()
        Application.DoEvents()
        closer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped first so no tick runs against a form that is being closed.
        closer.Stop()
        f.Close()
        Directory.Delete(dir, True)
    End Sub

    Private Sub closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles closer.Tick
        ' The open forms are copied to a list first, because closing one inside the loop changes
        ' Application.OpenForms.
        For Each o As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If o Is f Then Continue For
            ' A form that has a private msgbox_text field counts as a message box and is read and
            ' closed; any other form is treated as a dialog and confirmed through its
            ' AcceptButton.
            Dim text = o.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text Is Nothing Then
                o.AcceptButton.PerformClick()
            Else
                messages.Add(text.GetValue(o))
                o.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes a blank 80 by 60 picture in the given format into the source folder; the resize
    ''' assertions compare against that size.
    ''' </summary>
    Private Function Picture(ByVal name As String, ByVal format As ImageFormat) As String
        Dim file = Path.Combine(src, name)
        Using b As New Bitmap(80, 60)
            b.Save(file, format)
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Calls a control's protected On... method by reflection, so its event fires as if the user
    ''' typed or clicked, without real input.
    ''' </summary>
    Private Sub Raise(ByVal c As Control, ByVal handler As String, ByVal e As EventArgs)
        c.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>
    ''' Returns a copy, so clearing messages on the next run leaves a list a test already holds
    ''' unchanged.
    ''' </summary>
    Private Function Process() As List(Of String)
        messages.Clear()
        f.Button3.PerformClick()
        Return messages.ToList()
    End Function

    ' Browse... for the source and the destination, as a user picks them in the dialogs.
    Private Sub Browse(ByVal source As String)
        ' The selection is preset on the dialog that the mode opens, a file dialog for a single
        ' image and the folder dialog otherwise; the timer then presses its OK button.
        If f.Rb1.Checked Then f.dfile.FileName = source Else f.folder.SelectedPath = source
        f.Button1.PerformClick()
        f.folder.SelectedPath = dst
        f.Button2.PerformClick()
    End Sub

    ''' <summary>
    ''' Checked after failed or rejected runs: all five controls must be enabled again.
    ''' </summary>
    Private Sub FormIsUsable()
        For Each c As Control In {f.Rb1, f.Rb2, f.Button1, f.Button2, f.Button3}
            Assert.True(c.Enabled, c.Name)
        Next
    End Sub

    Private Function SizeOf(ByVal file As String) As Size
        ' Using disposes the image, because Image.FromFile keeps the file locked until then, and
        ' Dispose could not delete the folder.
        Using i = Image.FromFile(file)
            Return i.Size
        End Using
    End Function

    <Fact>
    Public Sub StartsWithSingleImagePixelsAndJpg()
        Assert.True(f.Rb1.Checked)
        Assert.Equal("Pixels", f.c1.Text)
        Assert.Equal("Jpg", f.c3.Text)
    End Sub

    <Fact>
    Public Sub SingleImageInPixels()
        Dim a = Picture("a.png", ImageFormat.Png)
        Browse(a)
        Assert.Equal(a, f.Text1.Text)
        Assert.Equal(New Size(80, 60), f.Picture.Image.Size)
        Assert.Equal(dst, f.Text2.Text)
        f.Text3.Text = "40"
        f.Text4.Text = "30"
        ' The output format starts as Jpg, so a.png becomes a.jpg at the typed size.
        Assert.Equal({"Image Resized"}, Process())
        Assert.Equal(New Size(40, 30), SizeOf(Path.Combine(dst, "a.jpg")))
    End Sub

    <Fact>
    Public Sub SingleImageInPercent()
        Browse(Picture("a.png", ImageFormat.Png))
        f.c1.Text = "Percent"
        f.Text3.Text = "50"
        f.Text4.Text = "25"
        Assert.Equal({"Image Resized"}, Process())
        ' In Percent mode the fields scale each side: 50% of 80 is 40 and 25% of 60 is 15.
        Assert.Equal(New Size(40, 15), SizeOf(Path.Combine(dst, "a.jpg")))
    End Sub

    <Fact>
    Public Sub EachFormatWritesItsExtension()
        Browse(Picture("a.png", ImageFormat.Png))
        f.Text3.Text = "40"
        f.Text4.Text = "30"
        For Each kind In {"Jpg", "Bmp", "Gif", "Tiff", "Png", "Emf", "Wmf"}
            f.c3.Text = kind
            Assert.Equal({"Image Resized"}, Process())
            ' The extension is the first three letters of the format, lowercased: Tiff gives tif
            ' and Jpg gives jpg, so the seven formats make seven different files.
            Assert.Equal(New Size(40, 30), SizeOf(Path.Combine(dst, "a." & kind.Substring(0, 3).ToLower())))
        Next
        Assert.Equal(7, Directory.GetFiles(dst).Length)
    End Sub

    <Fact>
    Public Sub ExistingTargetGetsRenamed()
        Browse(Picture("a.png", ImageFormat.Png))
        f.c3.Text = "Tiff"
        f.Text3.Text = "40"
        f.Text4.Text = "30"
        Process()
        f.Text3.Text = "20"
        Process()
        Assert.Equal(New Size(40, 30), SizeOf(Path.Combine(dst, "a.tif")))
        ' The second run targets the same a.tif, so the first output stays and the new 20 by 30
        ' output is written under the _renamed name.
        Assert.Equal(New Size(20, 30), SizeOf(Path.Combine(dst, "a_renamed.tif")))
    End Sub

    <Fact>
    Public Sub FolderResizesEveryPicture()
        f.Rb2.Checked = True
        Picture("a.png", ImageFormat.Png)
        Picture("b.bmp", ImageFormat.Bmp)
        Picture("c.gif", ImageFormat.Gif)
        Browse(src)
        Assert.Equal(src, f.Text1.Text)
        f.Text3.Text = "40"
        f.Text4.Text = "30"
        Assert.Equal({"Images Resized"}, Process())
        For Each name In {"a", "b", "c"}
            Assert.Equal(New Size(40, 30), SizeOf(Path.Combine(dst, name & ".jpg")))
        Next
        ' A second run releases the picture the first one left loaded.
        Dim shown = f.Picture.Image
        Assert.Equal({"Images Resized"}, Process())
        ' A disposed GDI+ image throws ArgumentException when its size is read.
        Assert.Throws(Of ArgumentException)(Function() shown.Width)
        ' A file that is no picture stops the run, and the form is usable again.
        File.WriteAllText(Path.Combine(src, "d.png"), "not a picture")
        ' The exception escapes the button click itself, not a message box.
        Assert.ThrowsAny(Of Exception)(Sub() Process())
        FormIsUsable()
    End Sub

    <Fact>
    Public Sub EmptyFolderHasNoImagesToResize()
        f.Rb2.Checked = True
        Browse(src)
        f.Text3.Text = "40"
        f.Text4.Text = "30"
        Assert.Equal({"No images to resize"}, Process())
        Assert.Empty(Directory.GetFiles(dst))
    End Sub

    <Fact>
    Public Sub EachMissingOrInvalidFieldIsNamedAndTheFormStaysUsable()
        ' Validation runs in a fixed order, source, destination, width, height, and only the first
        ' problem is reported; a zero or a non-number counts as invalid.
        Assert.Equal({"Please select a source..."}, Process())
        f.Text1.Text = Picture("a.png", ImageFormat.Png)
        Assert.Equal({"Please select a destination..."}, Process())
        f.Text2.Text = dst
        Assert.Equal({"Please select a valid width..."}, Process())
        f.Text3.Text = "0"
        Assert.Equal({"Please select a valid width..."}, Process())
        f.Text3.Text = "40"
        Assert.Equal({"Please select a valid height..."}, Process())
        f.Text4.Text = "x"
        Assert.Equal({"Please select a valid height..."}, Process())
        FormIsUsable()
        Assert.Empty(Directory.GetFiles(dst))
    End Sub

    <Fact>
    Public Sub WidthAndHeightTakeDigitsOnly()
        For Each box In {f.Text3, f.Text4}
            For Each key In {"7"c, ChrW(8), "x"c}
                Dim e As New KeyPressEventArgs(key)
                Raise(box, "OnKeyPress", e)
                ' Only the letter is marked handled and so rejected; the digit and backspace,
                ' ChrW(8), go through.
                Assert.Equal(key = "x"c, e.Handled)
            Next
        Next
    End Sub

    <Fact>
    Public Sub SwitchingModeClearsPathsAndChangesPreview()
        Browse(Picture("a.png", ImageFormat.Png))
        f.Rb2.Checked = True
        Assert.Equal("", f.Text1.Text & f.Text2.Text)
        ' In folder mode the preview holds the very image object of f.p, not a copy.
        Assert.Same(f.p.Image, f.Picture.Image)
        f.Text1.Text = src
        f.Rb1.Checked = True
        Assert.Equal("", f.Text1.Text)
        Assert.Null(f.Picture.Image)
    End Sub

    ' The address that stubs/explorer.exe, found on PATH as the README's start puts it, received.
    Private Function Opened(ByVal open As Action) As String
        ' The stubs folder sits four levels above the test output folder; it is put first on PATH,
        ' with ':' as the separator, so the stub is found before any other program of that name.
        Dim stubs = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs"))
        Dim log = Path.Combine(dir, "explorer.log")
        Environment.SetEnvironmentVariable("PATH", stubs & ":" & Environment.GetEnvironmentVariable("PATH"))
        Environment.SetEnvironmentVariable("EXPLORER_LOG", log)
        open()
        ' Polls for up to about 5 seconds, 100 times 50 ms, and returns Nothing if the stub wrote
        ' no log, which fails the equality check.
        For i = 1 To 100
            If File.Exists(log) Then Return File.ReadAllText(log).Trim()
            Threading.Thread.Sleep(50)
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub HomePageOpensTheMakersAddress()
        Assert.Equal("http://www.bralatro.com", Opened(Sub() f.Button4.PerformClick()))
    End Sub

    <Fact>
    Public Sub LinkOpensTheDownloadAddress()
        ' The event arguments name the label's first link, and OnLinkClicked is raised directly,
        ' so no real click is needed.
        Dim e As New LinkLabelLinkClickedEventArgs(f.LinkLabel1.Links(0))
        Assert.Equal("http://www.bralatro.com/redirect.html", Opened(Sub() Raise(f.LinkLabel1, "OnLinkClicked", e)))
    End Sub
End Class
