''' <summary>
''' A dialog that, when loaded, fills txtEULA with the licence agreement, built from one string
''' literal, and closes when OK is pressed. It reads nothing back, so closing it changes no state.
''' </summary>
Public Class frmEULA
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must run here, before Load fires, so that txtEULA and btnOk exist when
    ''' frmEULA_Load writes to them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

    Private Sub frmEULA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtEULA.Text = _
            "IMAGE GRABBER LICENSE AGREEMENT" & vbNewLine & vbNewLine & _
            "Copyright " & Chr(169) & " 2006 D. Zallaza. All rights reserved." & vbNewLine & vbNewLine & _
            "1. Trial. You may use this program free of charge for a trial period of 30 days " & _
            "from its first start. After the trial period you must buy a license or stop using " & _
            "the program and remove it from your computer." & vbNewLine & vbNewLine & _
            "2. License. A purchased license lets one person use this program on one computer." & _
            vbNewLine & vbNewLine & _
            "3. Restrictions. You may not sell, rent, modify, decompile or disassemble this " & _
            "program, or reproduce or distribute it or any portion of it, except as this " & _
            "agreement allows." & vbNewLine & vbNewLine & _
            "4. Copyright. This program is protected by copyright law. Unauthorized reproduction " & _
            "or distribution of this program or any portion of it may result in civil or " & _
            "criminal penalties." & vbNewLine & vbNewLine & _
            "5. No warranty. This program is provided ""as is"", without warranty of any kind. " & _
            "The author is not liable for any damage or loss arising from its use."
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Whether the form was opened with Show or ShowDialog, Close leaves it no longer Visible,
        ' which is what the tests wait for.
        Me.Close()
    End Sub

End Class
