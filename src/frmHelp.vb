''' <summary>
''' A help window that, on load, writes a fixed description of the main window's buttons and of the
''' Capture Screen window into txtHelp, and closes on OK. The text is rebuilt on each load from one
''' literal; the help test checks only that it mentions Copy Webpage.
''' </summary>
Public Class frmHelp
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent creates txtHelp and btnOk, so it has to come before the Load handler
    ''' fills the text box.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

    Private Sub frmHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lines end in one vbNewLine and sections in two. Several statements here are behaviour
        ' the main window tests also check: files shown at 100%, Crop also copying to the
        ' clipboard, clockwise rotation, and Resize scaling from the loaded size. Because the text
        ' is a literal, it has to be edited by hand whenever one of those features changes.
        txtHelp.Text = _
            "MAIN WINDOW" & vbNewLine & vbNewLine & _
            "Screen Capture Mode: opens the Capture Screen window (see below)." & vbNewLine & _
            "Load from File: shows a BMP, JPEG, GIF, PNG or TIF image file at 100%." & vbNewLine & _
            "Save to File: saves the image shown as BMP, JPEG (.jpeg), GIF, PNG or TIF, by the " & _
            "extension you type." & vbNewLine & _
            "Copy to Clipboard: copies the image shown, to paste into other applications." & vbNewLine & _
            "Crop: drag a rectangle on the image, then press Crop. The cropped image is also " & _
            "copied to the clipboard. With Auto Crop ticked the image is cropped as soon as you " & _
            "release the mouse." & vbNewLine & _
            "Rotate Image: turns the image 90 degrees clockwise." & vbNewLine & _
            "Resize: type or pick a percentage and press Resize. The image is always scaled from " & _
            "its loaded size." & vbNewLine & _
            "Add Text: adds a caption above or below the image, with your choice of font, colour, " & _
            "background colour and alignment." & vbNewLine & _
            "Help: shows this window. Exit: ends the program." & vbNewLine & vbNewLine & _
            "CAPTURE SCREEN WINDOW" & vbNewLine & vbNewLine & _
            "1) Open the Screen, Window or Webpage to be copied." & vbNewLine & _
            "2) Press ""Copy Screen"" to capture a screenshot: both windows hide and, about two " & _
            "seconds later, the whole screen is copied into the main window, ready to save." & vbNewLine & _
            "3) Or press ""Copy Webpage"" to capture an entire webpage open in Internet Explorer: " & _
            "double click the page in the list, then press Capture Webpage Image. The whole page " & _
            "is copied into the main window. Refresh List lists the open pages again; Cancel " & _
            "Capture leaves without a picture." & vbNewLine & _
            "Cancel: leaves Screen Capture Mode."
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' The help test opens this window twice in a row and waits after each OK until it is no
        ' longer Visible, so Close must hide it.
        Me.Close()
    End Sub

End Class
