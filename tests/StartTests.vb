Public Class StartTests
    Implements IDisposable

    ' The user's own first-start date, put back after each test.
    Private mstrSavedFirstStart As String = GetSetting("ImageGrabber", "Trial", "FirstStart", "")

    Public Sub Dispose() Implements IDisposable.Dispose
        SaveSetting("ImageGrabber", "Trial", "FirstStart", mstrSavedFirstStart)
    End Sub

    ''' <summary>
    ''' The trial prompt as Sub Main sets it up, with the first start stored as given ("": none).
    ''' </summary>
    Private Function ShowTrialPrompt(ByVal strFirstStart As String) As frmBuyNow
        SaveSetting("ImageGrabber", "Trial", "FirstStart", strFirstStart)
        Return ReadOnUi(Function()
                            Dim frmTrial As frmBuyNow = NewTrialPrompt()
                            frmTrial.Show()
                            Return frmTrial
                        End Function)
    End Function

    <Fact>
    Public Sub FirstStartTodayOffersTheWholeTrialAndContinueClosesThePrompt()
        Dim frmTrial As frmBuyNow = ShowTrialPrompt("")
        Assert.Equal(Format(Today, "yyyy-MM-dd"), GetSetting("ImageGrabber", "Trial", "FirstStart", ""))
        Assert.Equal("You have 30 days left in your 30 day trial.", ReadOnUi(Function() frmTrial.lblTrialMessage.Text))
        Assert.True(ReadOnUi(Function() frmTrial.btnContinue.Visible AndAlso frmTrial.LinkLabel1.Visible))
        Assert.Equal(strHomePageUrl, ReadOnUi(Function() frmTrial.LinkLabel2.Text))
        RunOnUi(Sub() frmTrial.btnContinue.PerformClick())
        WaitUntil(Function() Not frmTrial.Visible)
    End Sub

    <Theory>
    <InlineData(30, "You have 0 days left in your 30 day trial.", True)>
    <InlineData(31, "Your 30 day trial has expired.", False)>
    Public Sub TheTrialEndsWhenMoreThanThirtyDaysHavePassed(ByVal intDaysBack As Integer, ByVal strMessage As String, ByVal blnContinue As Boolean)
        Dim frmTrial As frmBuyNow = ShowTrialPrompt(Format(Today.AddDays(-intDaysBack), "yyyy-MM-dd"))
        Assert.Equal(strMessage, ReadOnUi(Function() frmTrial.lblTrialMessage.Text))
        Assert.Equal(blnContinue, ReadOnUi(Function() frmTrial.btnContinue.Visible))
        RunOnUi(Sub() frmTrial.Dispose())
    End Sub

    ''' <summary>
    ''' Runs the built program with a home folder of its own, so its trial starts today, and
    ''' presses Exit on the trial prompt, or Continue Trial and then Exit on the main window.
    ''' </summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub TheProgramStartsWithTheTrialPromptAndExitEndsIt(ByVal blnContinueTrial As Boolean)
        Dim psiProgram As ProcessStartInfo = NewProgramStart()
        psiProgram.EnvironmentVariables("HOME") = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "home" & Guid.NewGuid().ToString("N"))).FullName
        RunProgramUntilItEnds(psiProgram, Sub(strFind)
                                              If blnContinueTrial Then
                                                  Xdotool(strFind & """^Continue Trial$"" mousemove --window %1 4 4 click 1")
                                                  ' Mono shows the main window before it is maximized: Exit is clicked once it fills the screen.
                                                  WaitUntil(Function() Xdotool(strFind & """^Image Grabber$"" getwindowgeometry %1").Contains("Geometry: " & Screen.PrimaryScreen.Bounds.Width & "x"))
                                              End If
                                              Xdotool(strFind & """^Exit$"" mousemove --window %1 4 4 click 1")
                                          End Sub)
    End Sub

    ''' <summary>
    ''' Runs the built program, which reads this test's settings, with the first start stored 31
    ''' days back, and closes the expired trial prompt through the window manager.
    ''' </summary>
    <Fact>
    Public Sub AnExpiredTrialPromptClosedThroughTheWindowManagerEndsTheProgram()
        SaveSetting("ImageGrabber", "Trial", "FirstStart", Format(Today.AddDays(-31), "yyyy-MM-dd"))
        RunProgramUntilItEnds(NewProgramStart(), Sub(strFind)
                                                     Xdotool(strFind & """^Buy Now$"" windowactivate --sync %1")
                                                     ' A key of its own: chained after a search, xdotool would send it to the window, not the window manager.
                                                     Xdotool("key alt+F4")
                                                 End Sub)
    End Sub

    Private Function NewProgramStart() As ProcessStartInfo
        Return New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ImageGrabber.exe") & """") With {.UseShellExecute = False}
    End Function

    ''' <summary>
    ''' Starts the program, takes the steps, given the xdotool search for its visible windows by
    ''' name, and asserts that the program then ends.
    ''' </summary>
    Private Sub RunProgramUntilItEnds(ByVal psiProgram As ProcessStartInfo, ByVal subSteps As Action(Of String))
        Using prcProgram As Process = Process.Start(psiProgram)
            Try
                subSteps("search --sync --onlyvisible --pid " & prcProgram.Id & " --name ")
                Assert.True(prcProgram.WaitForExit(20000))
            Finally
                If Not prcProgram.HasExited Then prcProgram.Kill()
            End Try
        End Using
    End Sub

End Class
