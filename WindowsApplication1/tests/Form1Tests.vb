Imports AxMultiVideoPlayerLib
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Form1 shown as the program shows it, driven as a user drives it: the Browse buttons through the
''' Open dialog, the buttons, the boxes edited and left, the sliders moved. What it did is read from
''' the form, the player's Get... calls and snapshots of the player's picture (536 x 400, black where
''' nothing is shown).
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so every test gets its own Form1
    ''' and starts from its empty boxes and default sliders.
    ''' </summary>
    Private ReadOnly form As New Form1()
    Private ReadOnly player As AxMultiVideoPlayer

    ''' <summary>
    ''' Showing the form and pumping messages once lets its controls, the ActiveX player among them,
    ''' be created before any test calls the player.
    ''' </summary>
    Public Sub New()
        form.Show()
        Application.DoEvents()
        ' The player is looked up by name among all nested controls; the DirectCast throws if that
        ' control is not an AxMultiVideoPlayer.
        player = DirectCast(Find("MultiVideoPlayer1"), AxMultiVideoPlayer)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    <Fact>
    Public Sub TheProgramStartsWithForm1AndGivesThePositionSliderThePlayersRange()
        ' This stays Nothing unless the timer finds a second Form1, and the NotNull assertion
        ' below reports that case.
        Dim ranges As Integer() = Nothing
        Dim timer As New Timer With {.Interval = 100}
        ' A WinForms timer ticks only while a message loop runs, so this handler fires inside the
        ' program's own loop, started by the entry point. It skips the test's form, reads the
        ' started form's values and closes that form; Invoke is then expected to return.
        AddHandler timer.Tick, Sub()
                                   Dim started = Application.OpenForms.OfType(Of Form1)().FirstOrDefault(Function(f) f IsNot form)
                                   If started Is Nothing Then Return
                                   timer.Stop()
                                   Dim slider = DirectCast(started.Controls.Find("TrackBar1", True)(0), TrackBar)
                                   Dim max = DirectCast(started.Controls.Find("MultiVideoPlayer1", True)(0), AxMultiVideoPlayer).GetSliderMax()
                                   ' With a player range of 1005, for example, the expected values
                                   ' are 1005, 100 and 10, because integer division truncates.
                                   ranges = {max, max \ 10, max \ 100, slider.Maximum, slider.LargeChange, slider.SmallChange}
                                   started.Close()
                               End Sub
        timer.Start()
        Dim main = GetType(Form1).Assembly.EntryPoint
        ' The entry point may be Sub Main() or Sub Main(args); a parameterless Main is given
        ' Nothing, the other an empty argument array.
        main.Invoke(Nothing, If(main.GetParameters().Length = 0, Nothing, New Object() {New String() {}}))
        timer.Dispose()

        Assert.NotNull(ranges)
        ' The values are compared pairwise: slider Maximum with the range, LargeChange with a
        ' tenth of it, SmallChange with a hundredth.
        Assert.Equal(ranges.Take(3), ranges.Skip(3))
    End Sub

    <Fact>
    Public Sub BrowseLoadsTheMainVideoOnLayer0WithAlpha70()
        ' SteelBlue (70, 130, 180) at alpha 70 is expected as (49, 91, 126) near the bottom middle
        ' of the 536 x 400 picture.
        Assert.Equal("All Media Types", Browse("cmdBrowse", Media("clip.avi")))

        Assert.Equal(Media("clip.avi"), Find("txtFileName").Text)
        ' With precision 1, both values are rounded to one decimal place before comparing.
        Assert.Equal(4, player.GetDuration(), 1)
        Using picture = Snapshot()
            AssertNear(Faded(Color.SteelBlue, 70), picture.GetPixel(268, 395))
        End Using
    End Sub

    <Fact>
    Public Sub CancellingTheOpenDialogLeavesTheBoxAndThePlayerAlone()
        Browse("cmdBrowse", Nothing)

        Assert.Equal("", Find("txtFileName").Text)
        ' A duration of 0 shows that no file reached the player.
        Assert.Equal(0, player.GetDuration())
    End Sub

    <Fact>
    Public Sub PlayNeedsAVideoFileInTheBoxPauseHoldsAndStopGoesBackTo0()
        Browse("cmdBrowse", Media("clip.avi"))
        ' The box is emptied after a real load, so a failure here shows that Play reads the box
        ' rather than what was already loaded.
        Find("txtFileName").Text = ""
        Click("cmdPLAY")
        Pump(300)
        Assert.Equal(0, player.GetPosition())
        Assert.False(player.XAspectRatio)

        Find("txtFileName").Text = Media("clip.avi")
        Click("cmdPLAY")
        Pump(500)
        Assert.True(player.XAspectRatio)
        Assert.True(player.GetPosition() > 0)

        Click("cmdPAUSE")
        ' The position is sampled after Pause and again 300 ms later; equal values show playback
        ' held.
        Dim held = player.GetPosition()
        Pump(300)
        Assert.Equal(held, player.GetPosition())

        Click("cmdSTOP")
        Assert.Equal(0, DirectCast(Find("TrackBar1"), TrackBar).Value)
        Assert.Equal(0, player.GetPosition())
    End Sub

    <Fact>
    Public Sub ThePositionSliderFollowsPlayingAndSeeksThePlayer()
        Dim slider = DirectCast(Find("TrackBar1"), TrackBar)
        Browse("cmdBrowse", Media("clip.avi"))
        Click("cmdPLAY")
        Pump(1000)
        Click("cmdPAUSE")
        ' The slider must also match the player's own slider position, not just lie in range.
        Assert.InRange(slider.Value, 100, 500)
        Assert.Equal(player.GetSliderPosition(), slider.Value)

        ' Seeking goes through Scroll, which is why MoveSlider raises it rather than only setting
        ' Value.
        MoveSlider("TrackBar1", 750)
        Assert.Equal(3, player.GetPosition(), 2)
    End Sub

    <Fact>
    Public Sub TheOverlayVideoGoesOnLayer1AtItsBoxesAndFadesWithItsSlider()
        Browse("cmdBrowse3", Media("overlay.avi"))
        Assert.Equal(Media("overlay.avi"), Find("txtFileName2").Text)
        Using picture = Snapshot()
            ' At its default width, the overlay's right edge lies between x 90 and x 110. After
            ' the width is set to 200, x 190 falls inside it.
            AssertNear(Color.DarkOrange, picture.GetPixel(90, 90))
            AssertNear(Color.Black, picture.GetPixel(110, 90))
        End Using

        ' Edit moves focus away after typing, because the form is expected to apply the box only
        ' when it is left.
        Edit("txtVideoWidth", "200")
        Using picture = Snapshot()
            AssertNear(Color.DarkOrange, picture.GetPixel(190, 90))
        End Using

        MoveSlider("TrackBar3", 40)
        Using picture = Snapshot()
            ' DarkOrange (255, 140, 0) at 40 becomes (102, 56, 0).
            AssertNear(Faded(Color.DarkOrange, 40), picture.GetPixel(90, 90))
        End Using
    End Sub

    <Fact>
    Public Sub TheOverlayBitmapGoesAtItsBoxesWithItsSlidersAlpha()
        Assert.Equal("Bitmap Files (*.bmp)", Browse("cmdBrowse2", Media("logo.bmp")))
        Assert.Equal(Media("logo.bmp"), Find("txtBmFileName").Text)
        Using picture = Snapshot()
            ' At 0, 150 in 50 x 50, pixel 12, 162 lies in the red top left quarter and 37, 187 in
            ' the blue bottom right one.
            AssertNear(Color.Red, picture.GetPixel(12, 162))
            AssertNear(Color.Blue, picture.GetPixel(37, 187))
        End Using

        Edit("txtBmLeft", "200")
        Using picture = Snapshot()
            AssertNear(Color.Black, picture.GetPixel(12, 162))
            AssertNear(Color.Red, picture.GetPixel(212, 162))
        End Using

        MoveSlider("TrackBar2", 50)
        Using picture = Snapshot()
            ' Red at 50 becomes (127, 0, 0).
            AssertNear(Faded(Color.Red, 50), picture.GetPixel(212, 162))
        End Using
    End Sub

    <Fact>
    Public Sub VideoEffectsSwapTheLayersFlipLayer0AndMirrorLayer1()
        Browse("cmdBrowse", Media("clip.avi"))
        Browse("cmdBrowse3", Media("overlay.avi"))
        ' After the swap, the overlay clip is on layer 0 at alpha 70, and the main clip sits on
        ' layer 1 at the overlay's boxes.
        Click("Button1")
        Assert.Equal(48, player.GetVideoWidth())
        Using picture = Snapshot()
            AssertNear(Faded(Color.DarkOrange, 70), picture.GetPixel(268, 395))
            AssertNear(Color.SteelBlue, picture.GetPixel(90, 90))
        End Using

        Click("cmdFlipvideo")
        Click("cmdMirrorvideo")
        Using picture = Snapshot()
            ' The white square of each frame's top left now stands at layer 0's bottom left and at
            ' layer 1's top right.
            AssertNear(Faded(Color.White, 70), picture.GetPixel(5, 395))
            AssertNear(Color.White, picture.GetPixel(95, 5))
            ' Layer 1's own top left now shows plain SteelBlue, since the mirror moved its white
            ' square away.
            AssertNear(Color.SteelBlue, picture.GetPixel(5, 5))
        End Using
    End Sub

    <Fact>
    Public Sub BitmapEffectsTurnItOverMakeItBlinkSlideItAndDisableIt()
        ' The bitmap is red with a blue bottom right quarter, at 0, 150 in 50 x 50.
        Browse("cmdBrowse2", Media("logo.bmp"))
        ' Flip moves the blue quarter from bottom right to top right. Mirror then moves it to top
        ' left, so the bitmap ends turned half round.
        Click("cmdFlip")
        Using picture = Snapshot()
            AssertNear(Color.Blue, picture.GetPixel(37, 162))
        End Using
        Click("cmdMirror")
        Using picture = Snapshot()
            AssertNear(Color.Blue, picture.GetPixel(12, 162))
        End Using

        Click("cmdStrobe")
        ' Twelve samples over about 1.2 s record whether the red bottom right quarter was showing.
        ' A count of 2 means it was seen both shown and hidden.
        Dim shown As New HashSet(Of Boolean)
        For i = 1 To 12
            Pump(100)
            Using picture = Snapshot()
                shown.Add(picture.GetPixel(37, 187).R > 128)
            End Using
        Next
        Assert.Equal(2, shown.Count)

        Click("cmdSlide")
        Assert.Equal(300, player.XEffectSpeed)
        Pump(1000)
        Using picture = Snapshot()
            ' Row 187 is all red in the turned bitmap, so the first bright pixel gives its left
            ' edge; between 10 and 60 means it has slid right from 0.
            Dim left = Enumerable.Range(0, 536).First(Function(x) picture.GetPixel(x, 187).R > 128)
            Assert.InRange(left, 10, 60)
        End Using

        Click("cmdDisable")
        Using picture = Snapshot()
            ' No main video is loaded, so a fully black row shows the bitmap is gone.
            Assert.DoesNotContain(Enumerable.Range(0, 536), Function(x) picture.GetPixel(x, 187).ToArgb() <> Color.Black.ToArgb())
        End Using
    End Sub

    Private Function Find(name As String) As Control
        ' Throws IndexOutOfRangeException when no control has the name.
        Return form.Controls.Find(name, True)(0)
    End Function

    Private Shared Function Media(name As String) As String
        Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "media", name)
    End Function

    Private Sub Click(name As String)
        DirectCast(Find(name), Button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Presses the Browse button and answers its Open dialog with the path, or cancels it where the
    ''' path is Nothing. Returns the file type the dialog offered first.
    ''' </summary>
    Private Function Browse(button As String, path As String) As String
        ' Click below blocks while the modal dialog runs, and this timer ticks inside the dialog's
        ' loop. For a path, the first tick records the file-type text, types the folder and
        ' presses Open; the next tick types the full path and presses Open. For Nothing, inFolder
        ' starts True, so the first tick presses Cancel.
        Dim fileType As String = Nothing
        Dim inFolder = path Is Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text = "Open")
                                   If dialog Is Nothing Then Return
                                   ' The exact type test drops controls whose type derives from
                                   ' ComboBox.
                                   Dim boxes = AllControls(dialog).OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox))
                                   If fileType Is Nothing Then fileType = boxes.First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDownList).Text
                                   ' The file's folder first, as a user goes there: where the folder the dialog opens in
                                   ' is gone, Mono refuses a file name.
                                   boxes.First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = If(inFolder, path, IO.Path.GetDirectoryName(path))
                                   ' The timer stops before the final press, so no later tick acts
                                   ' on another form titled Open.
                                   If inFolder Then timer.Stop()
                                   inFolder = True
                                   AllControls(dialog).OfType(Of Button)().First(Function(b) b.Text = If(path Is Nothing, "Cancel", "Open")).PerformClick()
                               End Sub
        timer.Start()
        Click(button)
        timer.Dispose()
        Return fileType
    End Function

    Private Shared Function AllControls(parent As Control) As IEnumerable(Of Control)
        ' Depth first: each control, then all of its descendants, at any depth.
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>
    ''' Types the text into the box, then leaves it for another.
    ''' </summary>
    Private Sub Edit(name As String, text As String)
        Find(name).Focus()
        Find(name).Text = text
        ' Leaving for txtFileName raises the edited box's leave handling; editing txtFileName
        ' itself would not leave it.
        Find("txtFileName").Focus()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Moves the slider as a user does: its value changes and it raises Scroll.
    ''' </summary>
    Private Sub MoveSlider(name As String, value As Integer)
        Dim slider = DirectCast(Find(name), TrackBar)
        slider.Value = value
        ' OnScroll is protected, so it is reached by reflection; setting Value alone raises
        ' ValueChanged but not Scroll.
        GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(slider, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    Private Shared Sub Pump(milliseconds As Integer)
        ' Messages keep flowing while waiting, so timers and player events run. The 10 ms sleep
        ' keeps the loop from spinning.
        Dim stopAt = Date.Now.AddMilliseconds(milliseconds)
        Do While Date.Now < stopAt
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Private Function Snapshot() As Bitmap
        Dim path = IO.Path.GetTempFileName()
        player.GetCurrentImage(path)
        ' Copying the bytes into memory keeps the Bitmap from holding the file open, so the file
        ' can be deleted next.
        Dim picture As New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(path)))
        IO.File.Delete(path)
        Return picture
    End Function

    Private Shared Function Faded(color As Color, alpha As Integer) As Color
        ' Alpha is a percentage over black, truncated per channel; alpha 100 returns the color
        ' unchanged.
        Return Color.FromArgb(color.R * alpha \ 100, color.G * alpha \ 100, color.B * alpha \ 100)
    End Function

    Private Shared Sub AssertNear(expected As Color, actual As Color)
        ' Each channel may differ by up to 6, which allows for encoding and blending rounding;
        ' alpha is ignored.
        Assert.True(Math.Abs(CInt(expected.R) - actual.R) <= 6 AndAlso Math.Abs(CInt(expected.G) - actual.G) <= 6 AndAlso Math.Abs(CInt(expected.B) - actual.B) <= 6,
                    $"expected {expected}, found {actual}")
    End Sub

End Class
