Option Explicit On 

Public Class frmCopyWindow
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region
    Const KEYEVENTF_KEYUP As Integer = 2
    Const VK_SNAPSHOT As Integer = 44
    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As IntPtr)
    Const VK_MENU As Integer = 18

    Dim mblnAboveVer4 As Boolean
    ''' <summary>
    ''' Set by the webpage capture. Callers read it after this window hides.
    ''' </summary>
    Public mbmp As Bitmap

    Private Sub frmCopyWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' If reading the version fails, mblnAboveVer4 keeps its default of False.
        Try
            Dim MyVersion As Integer
            MyVersion = System.Environment.OSVersion.Version.Major
            If MyVersion > 4 Then
                mblnAboveVer4 = True
            Else
                mblnAboveVer4 = False
            End If
        Catch
            MsgBox(Err.Description)
        End Try
        btnCopyWindow.Enabled = True
    End Sub

    Private Sub btnFormMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormMode.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Hides this window, waits about two seconds, then sends Print Screen, so the screenshot that
    ''' lands on the clipboard leaves this window out.
    ''' </summary>
    Private Sub btnCopyWindow_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnCopyWindow.MouseUp
        Try
            btnCopyWindow.Enabled = False
            btnCopyWeb.Enabled = False
            Me.Visible = False

            Do
            Loop Until Me.Visible = False

            Dim dteWaitUntil As Date
            dteWaitUntil = DateAdd("s", 2, Now)
            Do
            Loop Until Now > dteWaitUntil
            ' The scan code sent depends on the OS major version read at load: 0 above version 4,
            ' otherwise 1. Each press is followed by its release.
            If mblnAboveVer4 = True Then
                keybd_event(VK_SNAPSHOT, 0, 0, 0)
                keybd_event(VK_SNAPSHOT, 0, KEYEVENTF_KEYUP, 0)
            Else
                keybd_event(VK_SNAPSHOT, 1, 0, 0)
                keybd_event(VK_SNAPSHOT, 1, KEYEVENTF_KEYUP, 0)
            End If

        Catch
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub btnCopyWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyWindow.Click
        'The screen is copied to the clipboard only on a MouseUp event.
        Try
            Dim data As IDataObject
            data = Clipboard.GetDataObject()
        Catch
            'ignore 
        End Try
    End Sub

    ''' <summary>
    ''' Click is raised before MouseUp, so this runs after the webpage dialog has closed. With no
    ''' bitmap, this window is shown again. With a bitmap, it is hidden after about two seconds.
    ''' </summary>
    Private Sub btnCopyWeb_Mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnCopyWeb.MouseUp
        Try
            If mbmp Is Nothing Then
                Me.Visible = True
            Else
                btnCopyWeb.Enabled = False
                btnCopyWindow.Enabled = False
                Dim dteWaitUntil As Date
                dteWaitUntil = DateAdd("s", 2, Now)
                Do
                Loop Until Now > dteWaitUntil
                Me.Visible = False
            End If
        Catch
            MsgBox(Err.Description)
        End Try
    End Sub

    Private Sub btnCopyWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyWeb.Click

        Try
            Dim app As String
            Dim frmTemp As frmWebCapture
            Dim IE As SHDocVw.WebBrowser_V1 = Nothing
            Dim shellWindowList As New SHDocVw.ShellWindows()

            'Get the internet explorer application
            For Each window As SHDocVw.WebBrowser_V1 In shellWindowList
                ' ShellWindows also lists File Explorer windows, so only the first window run by
                ' iexplore is used.
                app = System.IO.Path.GetFileNameWithoutExtension(window.FullName).ToLower()
                If app.Equals("iexplore") Then
                    IE = window
                    Exit For
                End If
            Next
            ' With no such window, mbmp is left as it was.
            If IE Is Nothing Then
                MessageBox.Show("Please open a Web Browser using internet explorer and then open the webpage to be copied ")
                Exit Sub
            End If

            Me.Hide()
            frmTemp = New frmWebCapture
            frmTemp.ShowDialog()
            ' The dialog ends by hiding itself, which on Mono leaves this window disabled.
            Me.Enabled = True
            ' Takes whatever frmWebCapture left in mBMP. The MouseUp handler tests it for Nothing.
            Me.mbmp = frmTemp.mBMP

            frmTemp.Close()
            frmTemp.Dispose()
        Catch
            MsgBox(Err.Description)
        End Try
    End Sub

End Class

' The Screen is captured to the clipboard and pasted in MouseUp() of the
' Main form to allow the form ample time to be hidden from the screen.

' ie giving the computer time to collect the graphical data before the form
' loses focus and is hidden
