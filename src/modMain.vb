''' <summary>
''' Start: shows the trial prompt, then runs the main window.
''' </summary>
Module modMain

    ''' <summary>
    ''' The home page, shown by the trial prompt and the About box.
    ''' </summary>
    Public strHomePageUrl As String = "http://www.VelteTo.com/"
    ''' <summary>
    ''' The licence key the About box shows. The program has no licence registration, so it stays
    ''' empty.
    ''' </summary>
    Public strLicNumber As String = ""

    Const mintTrialDays As Integer = 30

    Public Sub Main()
        Dim frmTrial As frmBuyNow = NewTrialPrompt()
        frmTrial.ShowDialog()
        ' However the prompt of an expired trial is closed, the main window does not open.
        If Not frmTrial.blnTrialExpired Then Application.Run(New frmImage)
    End Sub

    ''' <summary>
    ''' The trial prompt set up as frmBuyNow asks of its caller. The trial runs 30 days from the
    ''' first start, whose date is kept in the settings; the purchase page is the home page.
    ''' </summary>
    Public Function NewTrialPrompt() As frmBuyNow
        Dim frmTrial As New frmBuyNow
        Dim strFirstStart As String
        Dim intDaysLeft As Integer
        strFirstStart = GetSetting("ImageGrabber", "Trial", "FirstStart", "")
        If strFirstStart = "" Then
            strFirstStart = Format(Today, "yyyy-MM-dd")
            SaveSetting("ImageGrabber", "Trial", "FirstStart", strFirstStart)
        End If
        intDaysLeft = mintTrialDays - DateDiff(DateInterval.Day, CDate(strFirstStart), Today)
        frmTrial.blnTrialExpired = intDaysLeft < 0
        If frmTrial.blnTrialExpired Then
            frmTrial.strTrialMessage = "Your " & mintTrialDays & " day trial has expired."
        Else
            frmTrial.strTrialMessage = "You have " & intDaysLeft & " days left in your " & mintTrialDays & " day trial."
        End If
        frmTrial.strPurchaseUrl = strHomePageUrl
        frmTrial.strHomePageUrl = strHomePageUrl
        Return frmTrial
    End Function

End Module
