' Stand-in for Internet Explorer's SHDocVw COM library: the open Internet Explorer windows.
' There is no COM here; the windows are listed in the text file that the environment variable
' SHELLWINDOWS names, one line a window: the full path of its program, a tab, the address it shows.
Namespace SHDocVw

    Public Interface IWebBrowser
        ReadOnly Property LocationURL() As String
    End Interface

    Public Interface WebBrowser_V1
        ReadOnly Property FullName() As String
    End Interface

    Public Interface WebBrowser
        Inherits IWebBrowser, WebBrowser_V1
    End Interface

    ''' <summary>
    ''' One listed window.
    ''' </summary>
    Public Class ShellWindow
        Implements WebBrowser

        Private mstrFullName As String
        Private mstrLocationURL As String

        Public Sub New(ByVal strFullName As String, ByVal strLocationURL As String)
            mstrFullName = strFullName
            mstrLocationURL = strLocationURL
        End Sub

        Public ReadOnly Property FullName() As String Implements WebBrowser_V1.FullName
            Get
                Return mstrFullName
            End Get
        End Property

        Public ReadOnly Property LocationURL() As String Implements IWebBrowser.LocationURL
            Get
                Return mstrLocationURL
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The windows listed when it is made; no variable or no file lists none.
    ''' </summary>
    Public Class ShellWindows
        Implements IEnumerable

        Private mcolWindows As New ArrayList

        Public Sub New()
            Dim strFile As String = Environment.GetEnvironmentVariable("SHELLWINDOWS")
            If Len(strFile) = 0 OrElse Not IO.File.Exists(strFile) Then Exit Sub
            For Each strLine As String In IO.File.ReadAllLines(strFile)
                Dim strParts() As String = strLine.Split(ControlChars.Tab)
                If strParts.Length = 2 Then
                    mcolWindows.Add(New ShellWindow(strParts(0), strParts(1)))
                End If
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mcolWindows.GetEnumerator()
        End Function
    End Class

End Namespace
