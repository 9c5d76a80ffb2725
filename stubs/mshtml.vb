' Stand-in for Internet Explorer's mshtml COM library: the page that the stand-in browser control
' (AxSHDocVw.AxWebBrowser) shows, with the members the program calls.
Namespace mshtml

    Public Interface DispHTMLDocument
        ReadOnly Property parentWindow() As IHTMLWindow2
        ReadOnly Property body() As IHTMLElement
    End Interface

    Public Interface HTMLDocument
        Inherits DispHTMLDocument
    End Interface

    Public Interface IHTMLWindow2
        ReadOnly Property document() As HTMLDocument
        Sub scrollTo(ByVal x As Integer, ByVal y As Integer)
    End Interface

    Public Interface IHTMLElement
        Function getAttribute(ByVal strAttributeName As String, ByVal lFlags As Integer) As Object
    End Interface

End Namespace
