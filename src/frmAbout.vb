Public Class frmAbout
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

 
    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strCopyright As String
        Dim strWarning As String

        strCopyright = "Copyright " & Chr(169) & "  2006 D. Zallaza. All rights reserved."

        strWarning = "Warning: This program is protected by copyright law. Unauthorized " & _
            "reproduction or distribution of this program or any portion of it may " & _
            "result in civil or criminal penalties. "

        lblCopyright.Text = strCopyright & vbNewLine & vbNewLine & strWarning

        ' The displayed link text is the URL itself, the same value the click handler later opens.
        LinkURLHome.Text = strHomePageUrl
        LinkEULA.Text = "License Agreement"

        lblLicense.Text = "License Key : " & strLicNumber

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    Private Sub LinkEULA_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkEULA.LinkClicked
        ' The agreement form is shown modally and disposed once ShowDialog returns, because a
        ' modal form is not disposed when it closes.
        Dim frmEula As New frmEULA
        frmEula.ShowDialog()
        frmEula.Dispose()
    End Sub

    Private Sub LinkURLHome_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkURLHome.LinkClicked
        Call System.Diagnostics.Process.Start(strHomePageUrl)
        e.Link.Visited = True
    End Sub

End Class
