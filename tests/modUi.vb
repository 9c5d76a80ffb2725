Imports System.Reflection
Imports System.Threading

' The forms share one UI thread, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program as a user would: its forms live on one UI thread that all tests share, a
''' test waits for a dialog among the open forms, and clicks that the program reads from the mouse
''' go to the X display through xdotool.
''' </summary>
Module modUi

    Private mctlUi As Control

    Public Function ReadOnUi(Of T)(ByVal fnRead As Func(Of T)) As T
        If mctlUi Is Nothing Then StartUiThread()
        Return CType(mctlUi.Invoke(fnRead), T)
    End Function

    Public Sub RunOnUi(ByVal subRun As Action)
        ReadOnUi(Function() As Boolean
                     subRun()
                     Return True
                 End Function)
    End Sub

    ''' <summary>
    ''' Starts a step that stays in a modal dialog, without waiting for it to end.
    ''' </summary>
    Public Sub StartOnUi(ByVal subRun As Action)
        If mctlUi Is Nothing Then StartUiThread()
        mctlUi.BeginInvoke(subRun)
    End Sub

    Private Sub StartUiThread()
        Dim evtReady As New ManualResetEvent(False)
        Dim thrUi As New Thread(Sub()
                                    mctlUi = New Control()
                                    Dim hWnd As IntPtr = mctlUi.Handle
                                    evtReady.Set()
                                    Application.Run()
                                End Sub)
        thrUi.IsBackground = True
        thrUi.Start()
        evtReady.WaitOne()
    End Sub

    Public Sub WaitUntil(ByVal fnDone As Func(Of Boolean), Optional ByVal intSeconds As Integer = 30)
        Dim dtEnd As Date = Now.AddSeconds(intSeconds)
        Do Until ReadOnUi(fnDone)
            If Now > dtEnd Then Throw New TimeoutException()
            Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>
    ''' The last shown form whose class has the name given.
    ''' </summary>
    Public Function WaitForForm(ByVal strTypeName As String) As Form
        Dim frmFound As Form = Nothing
        WaitUntil(Function()
                      frmFound = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = strTypeName)
                      Return frmFound IsNot Nothing
                  End Function)
        Return frmFound
    End Function

    ''' <summary>
    ''' Reads the text of the message box shown, then closes it.
    ''' </summary>
    Public Function WaitForMessage() As String
        Dim frmBox As Form = WaitForForm("MessageBoxForm")
        Return ReadOnUi(Function()
                            frmBox.Close()
                            Return frmBox.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frmBox)
                        End Function)
    End Function

    ''' <summary>
    ''' Types a full path into Mono's open or save dialog and presses Open or Save.
    ''' </summary>
    Public Sub ChooseFile(ByVal strPath As String)
        Dim frmDialog As Form = WaitForForm("DialogForm")
        RunOnUi(Sub()
                    frmDialog.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = strPath
                    frmDialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                End Sub)
    End Sub

    ''' <summary>
    ''' Clicks the control at its centre, or at the point of it given.
    ''' </summary>
    Public Sub ClickOn(ByVal ctl As Control, Optional ByVal intClicks As Integer = 1, Optional ByVal ptAt As Point? = Nothing)
        Dim pt As Point = ReadOnUi(Function() If(ptAt, New Point(ctl.ClientSize.Width \ 2, ctl.ClientSize.Height \ 2)))
        Xdotool("mousemove --window " & WindowOf(ctl) & " " & pt.X & " " & pt.Y & " click --repeat " & intClicks & " --delay 100 1")
    End Sub

    ''' <summary>
    ''' Presses the left button at one point of the control and releases it at another.
    ''' </summary>
    Public Sub Drag(ByVal ctl As Control, ByVal ptFrom As Point, ByVal ptTo As Point)
        Dim strWindow As String = WindowOf(ctl)
        Xdotool("mousemove --window " & strWindow & " " & ptFrom.X & " " & ptFrom.Y & " mousedown 1 mousemove --window " & strWindow & " " & ptTo.X & " " & ptTo.Y & " sleep 0.2 mouseup 1")
    End Sub

    ''' <summary>
    ''' The control's own X window, so a click lands on it wherever the window manager put it.
    ''' </summary>
    Private Function WindowOf(ByVal ctl As Control) As String
        Return ReadOnUi(Function() ctl.Handle.ToString())
    End Function

    ''' <summary>
    ''' The main window, shown as Sub Main shows it. Mono's file dialog can deadlock making
    ''' thumbnails of the pictures in the folder it opens, so its dialogs open an empty one.
    ''' </summary>
    Public Function ShowMainWindow() As frmImage
        Return ReadOnUi(Function()
                            Dim frmMain As New frmImage
                            frmMain.OpenFileDialog1.InitialDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "empty")).FullName
                            frmMain.SaveFileDialog1.InitialDirectory = frmMain.OpenFileDialog1.InitialDirectory
                            frmMain.Show()
                            Return frmMain
                        End Function)
    End Function

    ''' <summary>
    ''' Closes every form a test left open, dialogs included.
    ''' </summary>
    Public Sub CloseAllForms()
        RunOnUi(Sub()
                    For Each frmOpen As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                        frmOpen.Dispose()
                    Next
                End Sub)
    End Sub

    Public Function Xdotool(ByVal strArgs As String) As String
        Using prc As Process = Process.Start(New ProcessStartInfo("xdotool", strArgs) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Xdotool = prc.StandardOutput.ReadToEnd()
            prc.WaitForExit()
        End Using
    End Function

    ''' <summary>
    ''' A picture of four coloured quarters, red, green / blue, yellow, saved as PNG.
    ''' </summary>
    Public Function NewQuarters(ByVal intWidth As Integer, ByVal intHeight As Integer) As String
        Dim strPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "quarters" & intWidth & "x" & intHeight & ".png")
        Using bmp As New Bitmap(intWidth, intHeight), g As Graphics = Graphics.FromImage(bmp)
            g.FillRectangle(Brushes.Red, 0, 0, intWidth \ 2, intHeight \ 2)
            g.FillRectangle(Brushes.Lime, intWidth \ 2, 0, intWidth, intHeight \ 2)
            g.FillRectangle(Brushes.Blue, 0, intHeight \ 2, intWidth \ 2, intHeight)
            g.FillRectangle(Brushes.Yellow, intWidth \ 2, intHeight \ 2, intWidth, intHeight)
            bmp.Save(strPath, Imaging.ImageFormat.Png)
        End Using
        Return strPath
    End Function

    Public Function ColourAt(ByVal img As Image, ByVal x As Integer, ByVal y As Integer) As Integer
        Return CType(img, Bitmap).GetPixel(x, y).ToArgb()
    End Function

End Module
