''' <summary>
''' Tracks whether the clipboard is open and closes it through user32's CloseClipboard only in that
''' case.
''' </summary>
Public Class ClipboardWrapper

    Private isOpen As Boolean

    Private Declare Ansi Function CloseClipboard Lib "user32" () As Integer

    Public Sub close()
        If isOpen Then
            CloseClipboard()
        End If

        isOpen = False
    End Sub

End Class
