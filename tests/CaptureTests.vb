''' <summary>
''' xUnit tests that drive the main window through Screen Capture Mode: a full-screen capture, a
''' whole-webpage capture compared pixel for pixel with a reference rendering, and the no-browser
''' and cancel paths. xUnit makes a new instance for each test, so the field initializer gives every
''' test a newly shown main window, and Dispose closes the forms afterwards. The list of Internet
''' Explorer windows comes from a text file named by the SHELLWINDOWS variable, which ListWindows
''' rewrites before each web test. StartOnUi, not RunOnUi, is used for clicks whose resulting form
''' the test then waits for by name.
''' </summary>
Public Class CaptureTests
    Implements IDisposable

    ''' <summary>
    ''' Created once per test instance, so no picture or open dialog carries over from one test to
    ''' the next.
    ''' </summary>
    Private frm As frmImage = ShowMainWindow()

    ''' <summary>
    ''' xUnit calls this after each test, whether it passed or failed, so windows left open do not
    ''' reach the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAllForms()
    End Sub

    ''' <summary>
    ''' The click is started without waiting for it to return, then frmCopyWindow is awaited by
    ''' name; callers use the returned form to press its buttons.
    ''' </summary>
    Private Function OpenCaptureMode() As frmCopyWindow
        StartOnUi(Sub() frm.btnCopyMode.PerformClick())
        Return WaitForForm("frmCopyWindow")
    End Function

    ''' <summary>
    ''' Lists Internet Explorer's open windows for the SHDocVw stand-in: a File Explorer window,
    ''' and an Internet Explorer window at each address given.
    ''' </summary>
    Private Sub ListWindows(ByVal ParamArray strUrls() As String)
        ' The file always begins with an explorer.exe line.
        ' CopyWebpageJoinsTheWholePageIntoOnePicture expects only its own address in the list, so
        ' that line must be left out. ListWindows() with no addresses therefore lists no Internet
        ' Explorer window at all.
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "shellwindows.txt")
        IO.File.WriteAllText(strFile, "/usr/bin/explorer.exe" & vbTab & "file:///tmp" & vbLf & String.Concat(strUrls.Select(Function(s) "/opt/ie/iexplore.exe" & vbTab & s & vbLf)))
        ' The variable is set for the whole process and stays for later tests, so each web test
        ' calls ListWindows first to overwrite it.
        Environment.SetEnvironmentVariable("SHELLWINDOWS", strFile)
    End Sub

    ''' <summary>
    ''' The picture shows only the window under the program's, and a second Copy Screen takes a
    ''' new picture; then the main window takes clicks again: Rotate Image turns the picture.
    ''' </summary>
    <Fact>
    Public Sub CopyScreenBringsBackThePictureOfTheWholeScreenWithoutTheProgramsWindows()
        ' The screen size serves twice: as the expected picture size and as the bounds of the
        ' background window.
        Dim rctScreen As Rectangle = ReadOnUi(Function() Screen.PrimaryScreen.Bounds)
        ' A window as large as the screen, under the main window, of colours neither program window shows.
        Dim frmBack As Form = ReadOnUi(Function()
                                           ' Borderless, placed by hand and exactly screen-sized,
                                           ' so every pixel not covered by a program window shows
                                           ' this form's BackColor.
                                           Dim frmShown As New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual, .Bounds = rctScreen}
                                           frmShown.Show()
                                           ' Activating the main window after Show brings it back
                                           ' above the background window.
                                           frm.Activate()
                                           Return frmShown
                                       End Function)
        Try
            ' Two colours in turn: if the second Copy Screen returned the first picture, magenta
            ' would be found where cyan is expected.
            For Each clrBack As Color In {Color.Magenta, Color.Cyan}
                RunOnUi(Sub() frmBack.BackColor = clrBack)
                ' Gives the new background colour time to be painted on screen before the capture.
                Thread.Sleep(500)
                ClickOn(OpenCaptureMode().btnCopyWindow)
                ' The main window being visible again with Save enabled marks the capture as
                ' finished.
                WaitUntil(Function() frm.Visible AndAlso frm.btnSaveBitmap.Enabled)
                Dim img As Image = ReadOnUi(Function() frm.PictureBox1.Image)
                Assert.Equal(rctScreen.Size, img.Size)
                ' Samples a 32-pixel grid, for example 60 x 34 points on a 1920 x 1080 screen. Any
                ' part of a program window left in the picture would show a colour other than
                ' clrBack at the points it covers.
                For x As Integer = 0 To rctScreen.Width - 1 Step 32
                    For y As Integer = 0 To rctScreen.Height - 1 Step 32
                        Assert.Equal(clrBack.ToArgb(), ColourAt(img, x, y))
                    Next
                Next
            Next
            ' Rotating, so that the width becomes the screen height, proves the main window takes
            ' input again after capture.
            ClickOn(frm.btnRotate)
            WaitUntil(Function() frm.PictureBox1.Image.Width = rctScreen.Height)
        Finally
            ' Disposed in Finally, so a failed assertion still removes the screen-sized window
            ' that would otherwise cover later tests.
            RunOnUi(Sub() frmBack.Dispose())
        End Try
    End Sub

    ''' <summary>
    ''' A page wider than the browser control, and tall enough for three rows of tiles (each 22
    ''' pixels shorter than the control), comes back whole, as the stand-in browser draws it in a
    ''' control large enough to hold it.
    ''' </summary>
    <Fact>
    Public Sub CopyWebpageJoinsTheWholePageIntoOnePicture()
        Dim strPage As String = IO.Path.Combine(IO.Path.GetTempPath(), "page.html")
        IO.File.WriteAllText(strPage, "<html><body>" & String.Join(vbLf, Enumerable.Range(0, 70).Select(Function(i) "Line " & i & " " & New String("x"c, 90 + i * 3 \ 2))) & "</body></html>")
        Dim strUrl As String = New Uri(strPage).AbsoluteUri
        ListWindows(strUrl)
        Dim frmCopy As frmCopyWindow = OpenCaptureMode()
        ClickOn(frmCopy.btnCopyWeb)
        Dim frmWeb As frmWebCapture = WaitForForm("frmWebCapture")
        Assert.Equal({strUrl}, ReadOnUi(Function() frmWeb.lstWebPages.Items.Cast(Of String)().ToArray()))
        ' A double click (count 2), 5 pixels inside the first item's rectangle, picks the page, as
        ' the help text describes.
        ClickOn(frmWeb.lstWebPages, 2, ReadOnUi(Function() frmWeb.lstWebPages.GetItemRectangle(0).Location + New Size(5, 5)))
        ' Waits until choosing the page has enabled btnCopy before pressing it.
        WaitUntil(Function() frmWeb.btnCopy.Enabled)
        ClickOn(frmWeb.btnCopy)
        WaitUntil(Function() frm.Visible AndAlso frm.btnSaveBitmap.Enabled)
        Dim imgPage As Image = ReadOnUi(Function() frm.PictureBox1.Image)

        Dim frmWhole As New Form
        ' The reference picture comes from the same address in a new AxWebBrowser sized to hold
        ' the whole page, so one screen copy of it should equal the joined tiles.
        Dim axWhole As AxSHDocVw.AxWebBrowser = ReadOnUi(Function()
                                                              Dim axShown As New AxSHDocVw.AxWebBrowser
                                                              frmWhole = New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual, .Location = Point.Empty}
                                                              frmWhole.Controls.Add(axShown)
                                                              axShown.Navigate(strUrl)
                                                              ' scrollWidth and scrollHeight are the drawn text's
                                                              ' size. Adding 4 covers the 2-pixel Fixed3D border
                                                              ' on each side, so the client area equals the page
                                                              ' and ScrollPage clamps both offsets to 0.
                                                              axShown.Size = New Size(axShown.Document.body.getAttribute("scrollWidth", 0) + 4, axShown.Document.body.getAttribute("scrollHeight", 0) + 4)
                                                              frmWhole.ClientSize = axShown.Size
                                                              frmWhole.Show()
                                                              Return axShown
                                                          End Function)
        Try
            ' Lets the reference form show and paint before its pixels are copied.
            Thread.Sleep(1000)
            Dim imgWhole As Image = ReadOnUi(Function()
                                                 Dim bmpWhole As New Bitmap(axWhole.ClientSize.Width, axWhole.ClientSize.Height)
                                                 ' CopyFromScreen reads what is actually on screen,
                                                 ' so the reference form, at the origin, must be
                                                 ' uncovered at this moment.
                                                 Graphics.FromImage(bmpWhole).CopyFromScreen(axWhole.PointToScreen(Point.Empty), Point.Empty, axWhole.ClientSize)
                                                 Return bmpWhole
                                             End Function)
            ' Without this check, a page that fitted in one view would pass without testing any
            ' joining of tiles.
            Assert.True(imgWhole.Width > frmWeb.AxWebBrowser1.Width AndAlso imgWhole.Height > 2 * (frmWeb.AxWebBrowser1.Height - 22))
            Assert.Equal(imgWhole.Size, imgPage.Size)
            For x As Integer = 0 To imgWhole.Width - 1
                For y As Integer = 0 To imgWhole.Height - 1
                    ' Every pixel is compared, and the first difference is reported; a seam one
                    ' pixel off fails here.
                    If ColourAt(imgWhole, x, y) <> ColourAt(imgPage, x, y) Then Assert.Fail("Pixel " & x & ", " & y & " differs")
                Next
            Next
        Finally
            RunOnUi(Sub() frmWhole.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub CopyWebpageWithNoInternetExplorerWindowSaysSoAndCancelLeavesCaptureMode()
        ' Only the explorer.exe line is written, so no Internet Explorer window is listed.
        ListWindows()
        Dim frmCopy As frmCopyWindow = OpenCaptureMode()
        ClickOn(frmCopy.btnCopyWeb)
        ' The message, including its trailing space, must match exactly.
        Assert.Equal("Please open a Web Browser using internet explorer and then open the webpage to be copied ", WaitForMessage())
        ClickOn(frmCopy.btnFormMode)
        ' Leaving capture mode must show and enable the main window again and hide the capture
        ' window.
        WaitUntil(Function() frm.Visible AndAlso frm.Enabled AndAlso Not frmCopy.Visible)
    End Sub

    <Fact>
    Public Sub CancelCaptureLeavesWithoutAPicture()
        ' One listed page, so frmWebCapture opens instead of the no-browser message.
        ListWindows("file:///tmp/")
        Dim frmCopy As frmCopyWindow = OpenCaptureMode()
        ClickOn(frmCopy.btnCopyWeb)
        ClickOn(CType(WaitForForm("frmWebCapture"), frmWebCapture).btnCancel)
        WaitUntil(Function() frmCopy.Visible)
        ' mbmp still being Nothing shows Cancel Capture made no picture; the disabled Save button
        ' then shows none reached the main window.
        Assert.Null(ReadOnUi(Function() frmCopy.mbmp))
        ClickOn(frmCopy.btnFormMode)
        WaitUntil(Function() frm.Visible AndAlso Not frmCopy.Visible)
        Assert.False(ReadOnUi(Function() frm.btnSaveBitmap.Enabled))
    End Sub

End Class
