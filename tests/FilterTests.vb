''' <summary>The Filters menu, run on a dropped picture, and the rules of the Filters class.</summary>
Public Class FilterTests

    <Fact>
    Public Sub InvertFlipsEveryChannel()
        ' The picture is one pixel wide; each channel becomes 255 minus itself, so 10, 20, 30 turn
        ' into 245, 235, 225.
        Using frm As frmMain = Dropped(PictureFile("invert.png", Color.FromArgb(10, 20, 30)))
            frm.mnuFiltersInvert.PerformClick()
            AssertPixels(frm, Color.FromArgb(245, 235, 225))
        End Using
    End Sub

    <Fact>
    Public Sub GrayscaleWeighsTheChannels()
        Using frm As frmMain = Dropped(PictureFile("gray.png", Color.FromArgb(255, 0, 0)))
            frm.mnuFilterGrayscale.PerformClick()
            ' Pure red gives 76 in every channel, about 0.3 of 255, so red alone sets the grey
            ' level.
            AssertPixels(frm, Color.FromArgb(76, 76, 76))
        End Using
    End Sub

    <Fact>
    Public Sub BrightnessAddsTheSliderValue()
        Using frm As frmMain = Dropped(PictureFile("bright.png", Color.FromArgb(100, 100, 100), Color.FromArgb(230, 0, 10)))
            ' The dialog opens modally inside the click, so the timer in Answering moves the
            ' slider and presses OK while PerformClick is still waiting.
            Answering(AddressOf frm.mnuFilterBrightness.PerformClick,
                      Sub(f)
                          Slide(CType(f, frmBrightnessContrast).tb, 50)
                          Press("OK")(f)
                      End Sub)
            ' The slider value is added to each channel and clipped: 100 gives 150, while 230
            ' stops at 255 and 0 and 10 rise to 50 and 60.
            AssertPixels(frm, Color.FromArgb(150, 150, 150), Color.FromArgb(255, 50, 60))
        End Using
    End Sub

    <Fact>
    Public Sub ContrastSliderSpansTheValuesThatChangeThePicture()
        Dim range As Integer() = Nothing
        Using frm As frmMain = Dropped(PictureFile("contrast.png", Color.FromArgb(200, 100, 128)))
            Answering(AddressOf frm.mnuFiltersContrast.PerformClick,
                      Sub(f)
                          Dim dlg As frmBrightnessContrast = f
                          range = New Integer() {dlg.tb.Minimum, dlg.tb.Maximum}
                          Slide(dlg.tb, 50)
                          Press("OK")(f)
                      End Sub)
            ' These are the bounds ContrastFilter accepts; 101 and -101 are refused in the range
            ' test below.
            Assert.Equal(New Integer() {-100, 100}, range)
            ' At 50, values move away from the middle: 200 clips at 255, 100 drops to 66, and 128
            ' only reaches 129.
            AssertPixels(frm, Color.FromArgb(255, 66, 129))
        End Using
    End Sub

    <Fact>
    Public Sub AdjustColorsMovesEachChannelByItsOwnSlider()
        Dim kept As Integer() = Nothing
        Using frm As frmMain = Dropped(PictureFile("colors.png", Color.FromArgb(100, 100, 100), Color.FromArgb(250, 20, 240)))
            Answering(AddressOf frm.mnuFiltersAdjustColors.PerformClick,
                      Sub(f)
                          Dim dlg As frmAdjustColors = f
                          dlg.chkLink.Checked = False
                          Slide(dlg.tbRed, 20)
                          Slide(dlg.tbGreen, -30)
                          Slide(dlg.tbBlue, 40)
                          Press("OK")(f)
                      End Sub)
            ' Each channel moves by its own slider and is clipped to 0..255: 250+20, 20-30 and
            ' 240+40 end at 255, 0 and 255.
            AssertPixels(frm, Color.FromArgb(120, 70, 140), Color.FromArgb(255, 0, 255))
            ' The next opening shows the same values.
            Answering(AddressOf frm.mnuFiltersAdjustColors.PerformClick,
                      Sub(f)
                          Dim dlg As frmAdjustColors = f
                          kept = New Integer() {dlg.tbRed.Value, dlg.tbGreen.Value, dlg.tbBlue.Value}
                          Press("Cancel")(f)
                      End Sub)
            ' The values from the first OK come back on the next opening, so the dialog keeps its
            ' sliders between uses.
            Assert.Equal(New Integer() {20, -30, 40}, kept)
        End Using
    End Sub

    <Fact>
    Public Sub AdjustGammaWithLinkedSlidersSetsEveryChannel()
        Using frm As frmMain = Dropped(PictureFile("gamma.png", Color.FromArgb(64, 64, 64)))
            Answering(AddressOf frm.mnuFiltersAdjustGamma.PerformClick,
                      Sub(f)
                          Dim dlg As frmAdjustGamma = f
                          ' The link is set explicitly so the result does not depend on the
                          ' dialog's default.
                          dlg.chkLink.Checked = True
                          Slide(dlg.tbRed, 10)
                          Press("OK")(f)
                      End Sub)
            ' All three channels become 128, so green and blue followed the red slider.
            AssertPixels(frm, Color.FromArgb(128, 128, 128))
        End Using
    End Sub

    <Fact>
    Public Sub RowsWhoseWidthIsNoMultipleOfFourAreDoneToTheirLastPixel()
        ' Five 24-bit pixels take 15 bytes, and each row is padded to a 16-byte stride; a new
        ' bitmap starts black, so every pixel, the fifth too, must turn white.
        Using bmp As New Bitmap(5, 2, Imaging.PixelFormat.Format24bppRgb)
            Filters.Invert(bmp)
            For y As Integer = 0 To 1
                For x As Integer = 0 To 4
                    Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(x, y).ToArgb())
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ValuesOutsideTheFiltersRangesLeaveTheBitmapAlone()
        Using bmp As New Bitmap(1, 1, Imaging.PixelFormat.Format24bppRgb)
            bmp.SetPixel(0, 0, Color.FromArgb(10, 20, 30))
            ' Contrast beyond ±100, brightness 0, and gamma 0.1 for red or 5.1 for green or blue
            ' all return Nothing without touching the pixel.
            Assert.Null(Filters.ContrastFilter(101, bmp))
            Assert.Null(Filters.ContrastFilter(-101, bmp))
            Assert.Null(Filters.BrightnessFilter(0, bmp))
            Assert.Null(Filters.AdjustGamma(bmp, 0.1, 1, 1))
            Assert.Null(Filters.AdjustGamma(bmp, 1, 5.1, 1))
            Assert.Null(Filters.AdjustGamma(bmp, 1, 1, 5.1))
            Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), bmp.GetPixel(0, 0).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub A256ColourBitmapIsRefused()
        Using bmp As New Bitmap(1, 1, Imaging.PixelFormat.Format8bppIndexed)
            ' result starts as the bitmap, so the Null check proves Invert returned Nothing.
            Dim result As Bitmap = bmp
            Dim texts As List(Of String) = Answering(Sub() result = Filters.Invert(bmp), Press("OK"))
            Assert.Equal("256 colors bitmap are not supported.", texts.Single())
            Assert.Null(result)
        End Using
    End Sub
End Class
