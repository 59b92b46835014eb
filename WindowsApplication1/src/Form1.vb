''' <summary>
''' A Windows form that drives MultiVideoPlayer1: it loads a main video into layer 0 and a second
''' video into layer 1, places a bitmap overlay, and starts flip, mirror, slide and strobe effects.
''' TrackBar1 tracks playback both ways: the OnPlaying event pushes the player's slider position
''' into it, and user scrolling pushes its value back to the player. The rectangle and alpha of
''' layer 1 and of the overlay are re-sent whenever one of their text boxes validates or their track
''' bar scrolls. Each such call passes all four coordinates as the current text-box strings.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' TrackBar1 takes its range from the player's slider maximum, so its values can be passed
        ' straight to SetSliderPosition without scaling.
        TrackBar1.Maximum = MultiVideoPlayer1.GetSliderMax
        ' The division yields a Double that is rounded into the Integer property. For example, a
        ' slider maximum of 1000 gives a LargeChange of 100 and, on the next line, a SmallChange
        ' of 10.
        TrackBar1.LargeChange = MultiVideoPlayer1.GetSliderMax / 10
        TrackBar1.SmallChange = MultiVideoPlayer1.GetSliderMax / 100

    End Sub

    Private Sub cmdPLAY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPLAY.Click
        ' Only checks that the text box holds a name, not that LoadMediaFile succeeded.
        ' XAspectRatio is set again after Play on every click.
        If txtFileName.Text <> "" Then
            MultiVideoPlayer1.Play()
            MultiVideoPlayer1.XAspectRatio = True
        End If
    End Sub

    Private Sub cmdPAUSE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPAUSE.Click
        MultiVideoPlayer1.Pause()

    End Sub

    Private Sub cmdSTOP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSTOP.Click
        MultiVideoPlayer1.Stop()
        ' Both the track bar and the player's slider are reset to 0, so the next Play and the bar
        ' start from the same position.
        TrackBar1.Value = 0
        MultiVideoPlayer1.SetSliderPosition(0)
    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        ' Passes the bar value unchanged; this relies on the range set in Form1_Load matching
        ' GetSliderMax.
        MultiVideoPlayer1.SetSliderPosition(TrackBar1.Value)
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click

        ' The first filter entry, covering all listed media extensions, is the one selected when
        ' the dialog opens.
        OpenFileDialog1.Filter = "All Media Types|*.avi;*.mpg;*.mpeg;*.wmv;*.mov;*.mp4;*.3gp;*.rm;*.rmvb;*.dat;*.asf|AVI Files (*.avi)|*.avi|MPEG Files (*.mpg;*.mpeg)|*.mpg;*.mpeg|VCD Files (*.dat;*.DAT)|*.dat;*.DAT|WMV Files (*.wmv;*asf)|*.wmv;*.asf|QT Files (*.mov,*.mp4)|*.mov;*.mp4|3GP Files (*.3gp)|*.3gp|RM Files (*.rm;*.rmvb)|*.rm;*.rmvb|All Files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Leaves the current file and text box untouched if the dialog somehow returns OK with
            ' no name.
            If Len(OpenFileDialog1.FileName) = 0 Then
                Exit Sub
            End If
            txtFileName.Text = OpenFileDialog1.FileName
            ' The main video goes into layer 0. Its alpha is then fixed at 70, whereas layer 1's
            ' alpha follows TrackBar3.
            MultiVideoPlayer1.LoadMediaFile(txtFileName.Text, 0, True)
            MultiVideoPlayer1.SetLayerAlpha(0, 70)
        End If

    End Sub

    Private Sub cmdBrowse2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse2.Click
        OpenFileDialog1.Filter = "Bitmap Files (*.bmp)|*.bmp|All Files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Len(OpenFileDialog1.FileName) = 0 Then
                Exit Sub
            End If
            txtBmFileName.Text = OpenFileDialog1.FileName
            ' Position and size are passed as the raw text of the four txtBm boxes, and the alpha
            ' as TrackBar2's value. Edit those boxes before browsing to place the bitmap on first
            ' load.
            MultiVideoPlayer1.SetOverlayBitmap(txtBmFileName.Text, txtBmLeft.Text, txtBmTop.Text, txtBmWidth.Text, txtBmHeight.Text, TrackBar2.Value)

        End If
    End Sub

    Private Sub TrackBar2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll
        ' Re-sends the whole overlay rectangle with the new alpha. The four txtBm Validated
        ' handlers below make the same call, so the overlay always gets a full parameter set.
        MultiVideoPlayer1.UpdateOverlayBitmapParam(txtBmLeft.Text, txtBmTop.Text, txtBmWidth.Text, txtBmHeight.Text, TrackBar2.Value)
    End Sub

    Private Sub cmdFlipvideo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFlipvideo.Click
        MultiVideoPlayer1.FlipVideo(0)

    End Sub

    Private Sub cmdMirrorvideo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMirrorvideo.Click
        MultiVideoPlayer1.MirrorVideo(1)

    End Sub

    Private Sub cmdFlip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFlip.Click
        MultiVideoPlayer1.FlipEffect()
    End Sub

    Private Sub cmdMirror_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMirror.Click
        MultiVideoPlayer1.MirrorEffect()
    End Sub

    Private Sub cmdSlide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSlide.Click
        ' The speed is set before each slide effect is started, so every click uses 300.
        MultiVideoPlayer1.XEffectSpeed = 300
        MultiVideoPlayer1.SlideEffect()


    End Sub

    Private Sub cmdStrobe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStrobe.Click
        MultiVideoPlayer1.StrobeEffect()

    End Sub

    Private Sub cmdDisable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDisable.Click
        MultiVideoPlayer1.DisableOverlayBitmap()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MultiVideoPlayer1.SwapVideo()
    End Sub

    Private Sub cmdBrowse3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse3.Click
        OpenFileDialog1.Filter = "All Media Types|*.avi;*.mpg;*.mpeg;*.wmv;*.mov;*.mp4;*.3gp;*.rm;*.rmvb;*.dat;*.asf|AVI Files (*.avi)|*.avi|MPEG Files (*.mpg;*.mpeg)|*.mpg;*.mpeg|VCD Files (*.dat;*.DAT)|*.dat;*.DAT|WMV Files (*.wmv;*asf)|*.wmv;*.asf|QT Files (*.mov,*.mp4)|*.mov;*.mp4|3GP Files (*.3gp)|*.3gp|RM Files (*.rm;*.rmvb)|*.rm;*.rmvb|All Files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Len(OpenFileDialog1.FileName) = 0 Then
                Exit Sub
            End If
            txtFileName2.Text = OpenFileDialog1.FileName

            ' The second video goes into layer 1 with False as the third argument, unlike layer 0.
            ' Its size and alpha are applied right after loading so the layer takes the current
            ' box and TrackBar3 values.
            MultiVideoPlayer1.LoadMediaFile(txtFileName2.Text, 1, False)
            MultiVideoPlayer1.SetLayerSize(1, txtVideoLeft.Text, txtVideoTop.Text, txtVideoWidth.Text, txtVideoHeight.Text)
            MultiVideoPlayer1.SetLayerAlpha(1, TrackBar3.Value)
        End If
    End Sub


    Private Sub TrackBar3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar3.Scroll
        MultiVideoPlayer1.SetLayerAlpha(1, TrackBar3.Value)

    End Sub

    ''' <summary>
    ''' Validated fires after focus leaves the box. Each of the four txtVideo handlers sends the
    ''' full rectangle for layer 1, not just the edited coordinate.
    ''' </summary>
    Private Sub txtVideoHeight_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVideoHeight.Validated
        MultiVideoPlayer1.SetLayerSize(1, txtVideoLeft.Text, txtVideoTop.Text, txtVideoWidth.Text, txtVideoHeight.Text)

    End Sub

    Private Sub txtVideoLeft_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVideoLeft.Validated
        MultiVideoPlayer1.SetLayerSize(1, txtVideoLeft.Text, txtVideoTop.Text, txtVideoWidth.Text, txtVideoHeight.Text)

    End Sub

    Private Sub txtVideoTop_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVideoTop.Validated
        MultiVideoPlayer1.SetLayerSize(1, txtVideoLeft.Text, txtVideoTop.Text, txtVideoWidth.Text, txtVideoHeight.Text)

    End Sub

    Private Sub txtVideoWidth_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVideoWidth.Validated
        MultiVideoPlayer1.SetLayerSize(1, txtVideoLeft.Text, txtVideoTop.Text, txtVideoWidth.Text, txtVideoHeight.Text)

    End Sub

    Private Sub txtBmLeft_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBmLeft.Validated
        MultiVideoPlayer1.UpdateOverlayBitmapParam(txtBmLeft.Text, txtBmTop.Text, txtBmWidth.Text, txtBmHeight.Text, TrackBar2.Value)
    End Sub

    Private Sub txtBmTop_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBmTop.Validated
        MultiVideoPlayer1.UpdateOverlayBitmapParam(txtBmLeft.Text, txtBmTop.Text, txtBmWidth.Text, txtBmHeight.Text, TrackBar2.Value)
    End Sub

    Private Sub txtBmWidth_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBmWidth.Validated
        MultiVideoPlayer1.UpdateOverlayBitmapParam(txtBmLeft.Text, txtBmTop.Text, txtBmWidth.Text, txtBmHeight.Text, TrackBar2.Value)
    End Sub

    Private Sub txtBmHeight_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBmHeight.Validated
        MultiVideoPlayer1.UpdateOverlayBitmapParam(txtBmLeft.Text, txtBmTop.Text, txtBmWidth.Text, txtBmHeight.Text, TrackBar2.Value)
    End Sub

    Private Sub MultiVideoPlayer1_OnPlaying(ByVal sender As Object, ByVal e As System.EventArgs) Handles MultiVideoPlayer1.OnPlaying
        ' Setting Value in code raises ValueChanged but not Scroll, so this update does not feed
        ' back into SetSliderPosition.
        TrackBar1.Value = MultiVideoPlayer1.GetSliderPosition
    End Sub

End Class
