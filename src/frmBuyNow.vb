''' <summary>
''' Presents a trial or purchase prompt whose text, links and buttons depend on fields the caller
''' sets before showing it. Load copies the message, hides Continue once the trial has expired and
''' hides each link whose URL is blank. Continue only closes the dialog. Following the purchase link
''' or ending the trial terminates the whole application.
''' </summary>
Public Class frmBuyNow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only Load reads these fields, so they must be assigned before the form is shown.
    ''' </summary>
    Protected Friend strTrialMessage As String
    Protected Friend strPurchaseUrl As String
    Protected Friend strHomePageUrl As String
    Protected Friend blnTrialExpired As Boolean

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#End Region

    Private Sub frmBuyNow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTrialMessage.Text = strTrialMessage

        If blnTrialExpired Then
            btnContinue.Visible = False
        Else
            btnContinue.Visible = True
        End If

        ' Trim and Len make a blank or Nothing URL count as empty, so a value of "  " hides the
        ' purchase link.
        If Len(Trim(strPurchaseUrl)) > 0 Then
            LinkLabel1.Visible = True
        Else
            LinkLabel1.Visible = False
        End If

        If Len(Trim(strHomePageUrl)) > 0 Then
            LinkLabel2.Visible = True
            LinkLabel2.Text = strHomePageUrl
        Else
            LinkLabel2.Visible = False
        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' After the purchase page opens, End stops the application at once instead of returning to
        ' the caller.
        Call System.Diagnostics.Process.Start(strPurchaseUrl)
        e.Link.Visited = True
        End
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Call System.Diagnostics.Process.Start(strHomePageUrl)
        e.Link.Visited = True
    End Sub

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        Me.Close()
    End Sub

    Private Sub btnEndTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndTrial.Click
        End
    End Sub
End Class
