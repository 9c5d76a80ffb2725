''' <summary>
''' xUnit tests of the main window's buttons: loading and saving files, the clipboard, crop, rotate,
''' resize, captions, help and about. Each test gets a newly shown frmImage from the field
''' initializer, and Dispose closes the forms afterwards. The assertions expect NewQuarters pictures
''' to be red at the top-left, blue at the bottom-left and yellow at the bottom-right, so reading
''' colours at chosen points checks orientation as well as size. Clicks that open a dialog go
''' through StartOnUi, and the dialog is then answered or awaited; clicks that finish on their own
''' use RunOnUi and are checked at once.
''' </summary>
Public Class MainWindowTests
    Implements IDisposable

    Private frm As frmImage = ShowMainWindow()

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAllForms()
    End Sub

    ''' <summary>
    ''' StartOnUi returns while the open-file dialog is still up, so ChooseFile can answer it with
    ''' the path.
    ''' </summary>
    Private Sub LoadFile(ByVal strPath As String)
        StartOnUi(Sub() frm.btnLoadFile.PerformClick())
        ChooseFile(strPath)
    End Sub

    ''' <summary>
    ''' Save becoming enabled is the sign the picture has loaded.
    ''' </summary>
    Private Sub LoadQuarters(ByVal intWidth As Integer, ByVal intHeight As Integer)
        LoadFile(NewQuarters(intWidth, intHeight))
        WaitUntil(Function() frm.btnSaveBitmap.Enabled)
    End Sub

    ''' <summary>
    ''' Reads the image on the UI thread on every call, so each assertion sees the picture current
    ''' after the last action.
    ''' </summary>
    Private Function Shown() As Image
        Return ReadOnUi(Function() frm.PictureBox1.Image)
    End Function

    <Fact>
    Public Sub LoadFromFileShowsTheImageAt100PercentAndEnablesSave()
        LoadQuarters(60, 40)
        Assert.Equal(New Size(60, 40), Shown.Size)
        ' (10, 10) and (50, 30) lie in the top-left and bottom-right quarters of 60 x 40, which
        ' split at (30, 20).
        Assert.Equal(Color.Red.ToArgb(), ColourAt(Shown, 10, 10))
        Assert.Equal(Color.Yellow.ToArgb(), ColourAt(Shown, 50, 30))
    End Sub

    <Fact>
    Public Sub LoadFromFileRejectsAFileThatIsNotAnImage()
        ' The file has a .png extension, so only decoding its content can reject it.
        Dim strPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "notanimage.png")
        IO.File.WriteAllText(strPath, "not an image")
        LoadFile(strPath)
        ' Matched word for word, including the message's wording.
        Assert.Equal("Your image was not be loaded. The selected file could not be read by this program.", WaitForMessage())
        Assert.False(ReadOnUi(Function() frm.btnSaveBitmap.Enabled))
    End Sub

    <Theory>
    <InlineData(".bmp", "Bmp")>
    <InlineData(".jpeg", "Jpeg")>
    <InlineData(".gif", "Gif")>
    <InlineData(".png", "Png")>
    <InlineData(".tif", "Tiff")>
    Public Sub SaveToFileWritesTheFormatOfTheExtension(ByVal strExtension As String, ByVal strFormat As String)
        ' A new GUID in the name means a file left from an earlier run cannot satisfy the format
        ' check.
        Dim strPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "saved" & Guid.NewGuid().ToString("N") & strExtension)
        LoadQuarters(60, 40)
        StartOnUi(Sub() frm.btnSaveBitmap.PerformClick())
        ChooseFile(strPath)
        Assert.Equal(strPath & vbNewLine & " has been created.", WaitForMessage())
        Using img As Image = Image.FromFile(strPath)
            ' The ImageFormat property named by strFormat is read by reflection and must equal the
            ' file's RawFormat; for example, ".tif" must give ImageFormat.Tiff.
            Assert.Equal(GetType(Imaging.ImageFormat).GetProperty(strFormat).GetValue(Nothing), img.RawFormat)
            Assert.Equal(New Size(60, 40), img.Size)
        End Using
    End Sub

    <Fact>
    Public Sub SaveToFileRefusesAnotherExtension()
        Dim strPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "saved" & Guid.NewGuid().ToString("N") & ".abc")
        LoadQuarters(60, 40)
        StartOnUi(Sub() frm.btnSaveBitmap.PerformClick())
        ChooseFile(strPath)
        Assert.Equal("Unrecognized extension", WaitForMessage())
        ' No file may be written when the extension is not recognized.
        Assert.False(IO.File.Exists(strPath))
    End Sub

    <Fact>
    Public Sub CopyToClipboardPutsTheShownImageOnTheClipboard()
        LoadQuarters(60, 40)
        RunOnUi(Sub() frm.btnClipboard.PerformClick())
        ' Read back through Clipboard.GetDataObject as DataFormats.Bitmap, the form in which other
        ' programs would take it.
        Dim img As Image = ReadOnUi(Function() Clipboard.GetDataObject().GetData(DataFormats.Bitmap))
        Assert.Equal(New Size(60, 40), img.Size)
        Assert.Equal(Color.Yellow.ToArgb(), ColourAt(img, 50, 30))
    End Sub

    ''' <summary>
    ''' The rectangle runs from (50, 20) to (150, 80) of a 200 x 100 picture, whichever corner the
    ''' drag starts from: red at its top-left, yellow at its bottom-right.
    ''' </summary>
    <Theory>
    <InlineData(50, 20, 150, 80)>
    <InlineData(150, 80, 50, 20)>
    Public Sub CropCutsTheImageToTheDraggedRectangleAndCopiesIt(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        LoadQuarters(200, 100)
        ' The picture is shown at 100%, so PictureBox points are taken as picture pixels: 150 - 50
        ' = 100 wide and 80 - 20 = 60 high.
        Drag(frm.PictureBox1, New Point(x1, y1), New Point(x2, y2))
        Thread.Sleep(500)
        RunOnUi(Sub() frm.btnClipImage.PerformClick())
        ' Both the shown image and the clipboard must hold the crop. Crop pixel (0, 0) is picture
        ' point (50, 20), in the red quarter; (99, 59) is (149, 79), in the yellow one.
        For Each img As Image In {Shown(), ReadOnUi(Function() Clipboard.GetDataObject().GetData(DataFormats.Bitmap))}
            Assert.Equal(New Size(100, 60), img.Size)
            Assert.Equal(Color.Red.ToArgb(), ColourAt(img, 0, 0))
            Assert.Equal(Color.Yellow.ToArgb(), ColourAt(img, 99, 59))
        Next
    End Sub

    <Fact>
    Public Sub AutoCropCropsOnReleaseAndDisablesCrop()
        LoadQuarters(200, 100)
        RunOnUi(Sub() frm.chkAutoCrop.Checked = True)
        ' Ticking Auto Crop disables Crop, since releasing the mouse does the cropping.
        Assert.False(ReadOnUi(Function() frm.btnClipImage.Enabled))
        Drag(frm.PictureBox1, New Point(50, 20), New Point(150, 80))
        ' No button is pressed here: releasing the mouse alone must produce the 100 x 60 crop.
        WaitUntil(Function() frm.PictureBox1.Image.Size = New Size(100, 60))
    End Sub

    <Fact>
    Public Sub RotateImageTurnsItClockwise()
        LoadQuarters(60, 40)
        RunOnUi(Sub() frm.btnRotate.PerformClick())
        ' 60 x 40 turned clockwise becomes 40 x 60. The old bottom-left (blue) moves to the
        ' top-left, and the old top-left (red) moves to the top-right.
        Assert.Equal(New Size(40, 60), Shown.Size)
        Assert.Equal(Color.Blue.ToArgb(), ColourAt(Shown, 5, 5))
        Assert.Equal(Color.Red.ToArgb(), ColourAt(Shown, 35, 5))
    End Sub

    ''' <summary>
    ''' The image rotated at 200% is the new loaded image: Resize at the percentage then shown
    ''' leaves it as it is.
    ''' </summary>
    <Fact>
    Public Sub RotateImageAfterAResizeDoesNotScaleItTwice()
        LoadQuarters(60, 40)
        ' 200% makes 120 x 80, and Rotate then makes 80 x 120.
        Resize("200")
        WaitUntil(Function() frm.PictureBox1.Image.Size = New Size(120, 80))
        RunOnUi(Sub() frm.btnRotate.PerformClick())
        ' Resize at the same 200%, still in the box, must keep 80 x 120; doubling the rotated
        ' image again would give 160 x 240.
        RunOnUi(Sub() frm.btnResize.PerformClick())
        Assert.Equal(New Size(80, 120), Shown.Size)
    End Sub

    ''' <summary>
    ''' Clicks without waiting, because a rejected value shows a message box that WaitForMessage
    ''' then reads.
    ''' </summary>
    Private Sub Resize(ByVal strPercent As String)
        RunOnUi(Sub() frm.cboResize.Text = strPercent)
        StartOnUi(Sub() frm.btnResize.PerformClick())
    End Sub

    <Fact>
    Public Sub ResizeScalesFromTheLoadedImage()
        LoadQuarters(60, 40)
        ' 50% after 200% must give 30 x 20, half of the loaded 60 x 40, not 60 x 40, which is half
        ' of 120 x 80.
        Resize("200")
        WaitUntil(Function() frm.PictureBox1.Image.Size = New Size(120, 80))
        Resize("50")
        WaitUntil(Function() frm.PictureBox1.Image.Size = New Size(30, 20))
    End Sub

    ''' <summary>
    ''' A wide picture meets five panel widths before ten panel heights.
    ''' </summary>
    <Fact>
    Public Sub ResizeIsCappedAtFivePanelWidths()
        LoadQuarters(400, 10)
        ' 9999% of 400 would be 39996 pixels wide, so the cap decides the width.
        Resize("9999")
        WaitUntil(Function() frm.PictureBox1.Image.Width > 400)
        ' One extra pixel is allowed for rounding of the capped scale.
        Assert.InRange(Shown.Width, ReadOnUi(Function() frm.pnlPictureBox.Width * 5), ReadOnUi(Function() frm.pnlPictureBox.Width * 5 + 1))
    End Sub

    <Theory>
    <InlineData("abc", "Please enter a number")>
    <InlineData("1", "Value must be greater than 1")>
    Public Sub ResizeRejectsTextAndValuesOfOneOrLess(ByVal strPercent As String, ByVal strMessage As String)
        LoadQuarters(60, 40)
        Resize(strPercent)
        Assert.Equal(strMessage, WaitForMessage())
        Assert.Equal(New Size(60, 40), Shown.Size)
    End Sub

    ''' <summary>
    ''' The caption band is white, as the text box is, and the caption leaves its right end blank.
    ''' The main window then takes clicks again: Rotate Image turns the captioned picture.
    ''' </summary>
    Private Sub AddCaption(ByVal blnAbove As Boolean)
        ' Started without waiting, because frmImageAddText is then awaited by name.
        StartOnUi(Sub() frm.btnAddText.PerformClick())
        Dim frmText As frmImageAddText = WaitForForm("frmImageAddText")
        RunOnUi(Sub()
                    frmText.TextBox1.Text = "Caption"
                    ' Leaving optAbove unchecked puts the caption below the picture.
                    frmText.optAbove.Checked = blnAbove
                    frmText.btnAddText.PerformClick()
                End Sub)
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub AddTextAddsACaptionBandAboveOrBelow(ByVal blnAbove As Boolean)
        LoadQuarters(60, 40)
        AddCaption(blnAbove)
        WaitUntil(Function() frm.Visible AndAlso frm.PictureBox1.Image.Height > 40)
        ' The band's height depends on the caption font; the picture takes the other 40 rows,
        ' starting at the band height when the caption is above and at 0 when it is below.
        Dim intBand As Integer = Shown.Height - 40
        Dim intPictureTop As Integer = IIf(blnAbove, intBand, 0)
        Assert.Equal(Color.Red.ToArgb(), ColourAt(Shown, 5, intPictureTop + 5))
        Assert.Equal(Color.Yellow.ToArgb(), ColourAt(Shown, 55, intPictureTop + 35))
        ' (59, 0) above, or (59, 40) below, is the band's first row at its right end, which must
        ' be white.
        Assert.Equal(Color.White.ToArgb(), ColourAt(Shown, 59, IIf(blnAbove, 0, 40)))
        ClickOn(frm.btnRotate)
        ' A clockwise turn makes the new width the old height, 40 + band.
        WaitUntil(Function() frm.PictureBox1.Image.Width = 40 + intBand)
    End Sub

    ''' <summary>
    ''' The caption is added to the image as shown at 50%, which is not scaled again.
    ''' </summary>
    <Fact>
    Public Sub AddTextKeepsTheWidthOfAResizedImage()
        LoadQuarters(60, 40)
        Resize("50")
        WaitUntil(Function() frm.PictureBox1.Image.Size = New Size(30, 20))
        AddCaption(True)
        ' Waits for the height to change from 20, which the caption band does.
        WaitUntil(Function() frm.Visible AndAlso frm.PictureBox1.Image.Height <> 20)
        ' A width of 30 shows the caption was added to the 50% image, not the 60-wide loaded one.
        Assert.Equal(30, Shown.Width)
    End Sub

    <Fact>
    Public Sub AddTextWithNoImageOpensNoDialog()
        RunOnUi(Sub() frm.btnAddText.PerformClick())
        ' With no image loaded, Add Text must open no frmImageAddText, so RunOnUi cannot be left
        ' waiting on a dialog.
        Assert.Empty(ReadOnUi(Function() Application.OpenForms.OfType(Of frmImageAddText)().ToArray()))
    End Sub

    <Fact>
    Public Sub AddTextCancelLeavesTheImageAsItWas()
        LoadQuarters(60, 40)
        Dim imgBefore As Image = Shown()
        StartOnUi(Sub() frm.btnAddText.PerformClick())
        Dim frmText As frmImageAddText = WaitForForm("frmImageAddText")
        RunOnUi(Sub()
                    frmText.TextBox1.Text = "Caption"
                    frmText.btnCancel.PerformClick()
                End Sub)
        WaitUntil(Function() frm.Visible)
        ' Assert.Same requires the very same Image object after Cancel, not merely an equal one.
        Assert.Same(imgBefore, Shown)
    End Sub

    <Fact>
    Public Sub HelpButtonAndHelpMenuOpenTheHelpWindowAndOkClosesIt()
        ' Both routes must open frmHelp; each window is closed before the next route is tried.
        For Each subOpen As Action In {Sub() frm.btnHelp.PerformClick(), Sub() frm.mnuAppHelp.PerformClick()}
            StartOnUi(subOpen)
            Dim frmShown As frmHelp = WaitForForm("frmHelp")
            Assert.Contains("Copy Webpage", ReadOnUi(Function() frmShown.txtHelp.Text))
            RunOnUi(Sub() frmShown.btnOk.PerformClick())
            WaitUntil(Function() Not frmShown.Visible)
        Next
    End Sub

    <Fact>
    Public Sub AboutShowsTheLicenceLineAndItsLinkOpensTheLicenceAgreement()
        StartOnUi(Sub() frm.mnuAboutApp.PerformClick())
        Dim frmShown As frmAbout = WaitForForm("frmAbout")
        ' The licence line shows its label and nothing after it.
        Assert.Equal("License Key : ", ReadOnUi(Function() frmShown.lblLicense.Text))
        Assert.Equal(strHomePageUrl, ReadOnUi(Function() frmShown.LinkURLHome.Text))
        ClickOn(frmShown.LinkEULA)
        Dim frmEula As frmEULA = WaitForForm("frmEULA")
        ' "30 days" is the trial length the agreement states, matching mintTrialDays.
        Assert.Contains("30 days", ReadOnUi(Function() frmEula.txtEULA.Text))
        RunOnUi(Sub() frmEula.btnOk.PerformClick())
        WaitUntil(Function() Not frmEula.Visible)
        ' The agreement is closed first, then the About box that opened it.
        RunOnUi(Sub() frmShown.btnOk.PerformClick())
        WaitUntil(Function() Not frmShown.Visible)
    End Sub

End Class
