Public Class LibraryTests

    ' libuser32.so has no CloseClipboard: a call to it would throw EntryPointNotFoundException.
    <Fact>
    Public Sub CloseOnlyClearsTheFlagWhileNothingMarksTheClipboardOpen()
        Dim clip As New ClipboardWrapper()
        clip.close()
    End Sub

End Class
