' Stand-in for Internet Explorer's ActiveX browser control (AxSHDocVw.AxWebBrowser). There is no
' COM here: Navigate reads the document at the address (file:// or http:// on this machine) and
' shows it as a plain renderer would, its text with the markup removed, drawn line by line, black
' on white, from its scroll position, inside the 2-pixel sunken border of the real control.
Imports System.Text.RegularExpressions

Namespace AxSHDocVw

    Public Class AxWebBrowser
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        Private mstrLines() As String = New String() {}
        Private mintPageWidth As Integer
        Private mintPageHeight As Integer
        Private mintScrollX As Integer
        Private mintScrollY As Integer
        Private mobjDocument As WebPage
        Private mobjOcxState As AxHost.State

        Public Sub New()
            MyBase.New()
            Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.BackColor = Color.White
        End Sub

        Public Property OcxState() As AxHost.State
            Get
                Return mobjOcxState
            End Get
            Set(ByVal Value As AxHost.State)
                mobjOcxState = Value
            End Set
        End Property

        ''' <summary>
        ''' The mshtml.HTMLDocument of the page shown; Nothing before the first Navigate.
        ''' </summary>
        Public ReadOnly Property Document() As Object
            Get
                Return mobjDocument
            End Get
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Sub Navigate(ByVal URL As String)
            Dim strText As String
            strText = New System.Net.WebClient().DownloadString(URL)
            strText = System.Net.WebUtility.HtmlDecode(Regex.Replace(strText, "<[^>]*>", ""))
            mstrLines = strText.Replace(vbCr, "").Split(ControlChars.Lf)
            mintPageWidth = 0
            Using g As Graphics = Me.CreateGraphics()
                For Each strLine As String In mstrLines
                    mintPageWidth = Math.Max(mintPageWidth, CInt(Math.Ceiling(g.MeasureString(strLine, Me.Font).Width)))
                Next
            End Using
            mintPageHeight = mstrLines.Length * Me.Font.Height
            mobjDocument = New WebPage(Me)
            ScrollPage(0, 0)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.Clear(Color.White)
            For intLine As Integer = 0 To mstrLines.Length - 1
                e.Graphics.DrawString(mstrLines(intLine), Me.Font, Brushes.Black, -mintScrollX, intLine * Me.Font.Height - mintScrollY)
            Next
        End Sub

        ''' <summary>
        ''' Puts page point (x, y) at the top-left, as near as the page's end allows, and repaints
        ''' when messages are next read, as a browser does.
        ''' </summary>
        Private Sub ScrollPage(ByVal x As Integer, ByVal y As Integer)
            mintScrollX = Math.Max(0, Math.Min(x, mintPageWidth - Me.ClientSize.Width))
            mintScrollY = Math.Max(0, Math.Min(y, mintPageHeight - Me.ClientSize.Height))
            Me.Invalidate()
        End Sub

        ''' <summary>
        ''' The page as mshtml shows it: document, its window and its body are one object here.
        ''' </summary>
        Private Class WebPage
            Implements mshtml.HTMLDocument, mshtml.IHTMLWindow2, mshtml.IHTMLElement

            Private mctlBrowser As AxWebBrowser

            Public Sub New(ByVal ctlBrowser As AxWebBrowser)
                mctlBrowser = ctlBrowser
            End Sub

            Public ReadOnly Property parentWindow() As mshtml.IHTMLWindow2 Implements mshtml.DispHTMLDocument.parentWindow
                Get
                    Return Me
                End Get
            End Property

            Public ReadOnly Property body() As mshtml.IHTMLElement Implements mshtml.DispHTMLDocument.body
                Get
                    Return Me
                End Get
            End Property

            Public ReadOnly Property document() As mshtml.HTMLDocument Implements mshtml.IHTMLWindow2.document
                Get
                    Return Me
                End Get
            End Property

            Public Sub scrollTo(ByVal x As Integer, ByVal y As Integer) Implements mshtml.IHTMLWindow2.scrollTo
                mctlBrowser.ScrollPage(x, y)
            End Sub

            ''' <summary>
            ''' scrollWidth and scrollHeight give the size of the whole drawn text, scrollLeft and
            ''' scrollTop the scroll position; other attributes are not set.
            ''' </summary>
            Public Function getAttribute(ByVal strAttributeName As String, ByVal lFlags As Integer) As Object Implements mshtml.IHTMLElement.getAttribute
                Select Case strAttributeName
                    Case "scrollWidth"
                        Return mctlBrowser.mintPageWidth
                    Case "scrollHeight"
                        Return mctlBrowser.mintPageHeight
                    Case "scrollLeft"
                        Return mctlBrowser.mintScrollX
                    Case "scrollTop"
                        Return mctlBrowser.mintScrollY
                End Select
                Return Nothing
            End Function
        End Class

    End Class

End Namespace
