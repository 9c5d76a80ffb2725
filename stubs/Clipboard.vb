' Stand-in for the Windows clipboard, compiled into the program: its unqualified Clipboard calls
' find this class before System.Windows.Forms.Clipboard, whose Mono form carries text only. The
' content is one image file in the temporary folder, where other programs can read what was
' copied. A Print Screen that the user32 stand-in (user32.c) left waiting is carried out when the
' clipboard is next read, as Windows does with the key.
Public Class Clipboard

    Private Shared ReadOnly mstrImageFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "ImageGrabber.clipboard.png")
    Private Shared ReadOnly mstrPrintScreenFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "ImageGrabber.printscreen")

    ''' <summary>
    ''' An image becomes the clipboard's content; anything else empties it.
    ''' </summary>
    Public Shared Sub SetDataObject(ByVal data As Object, ByVal copy As Boolean)
        If TypeOf data Is Image Then
            CType(data, Image).Save(mstrImageFile, Imaging.ImageFormat.Png)
        ElseIf IO.File.Exists(mstrImageFile) Then
            IO.File.Delete(mstrImageFile)
        End If
    End Sub

    ''' <summary>
    ''' The content as DataFormats.Bitmap, or a DataObject holding nothing.
    ''' </summary>
    Public Shared Function GetDataObject() As IDataObject
        If IO.File.Exists(mstrPrintScreenFile) Then
            IO.File.Delete(mstrPrintScreenFile)
            ' Windows hides a window at once; Mono sends the hide to the X server only when messages
            ' are next read, and the window manager then takes the frame away.
            Application.DoEvents()
            Threading.Thread.Sleep(300)
            Application.DoEvents()
            Dim rctScreen As Rectangle = Screen.PrimaryScreen.Bounds
            Using bmpScreen As New Bitmap(rctScreen.Width, rctScreen.Height), g As Graphics = Graphics.FromImage(bmpScreen)
                g.CopyFromScreen(rctScreen.Location, Point.Empty, rctScreen.Size)
                SetDataObject(bmpScreen, True)
            End Using
        End If
        If Not IO.File.Exists(mstrImageFile) Then Return New DataObject()
        Return New DataObject(DataFormats.Bitmap, New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(mstrImageFile))))
    End Function

End Class
