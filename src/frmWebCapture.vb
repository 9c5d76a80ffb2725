' Lists the pages open in Internet Explorer windows, loads a chosen one into the embedded browser
' control, and captures the whole page, including parts scrolled out of view, as one bitmap. Load
' and Refresh fill the list from the shell's window collection. A double-click navigates the
' embedded browser and enables Copy. Copy scrolls the page tile by tile, copies each visible tile
' off the form with BitBlt, and draws it at its scroll position in a page-sized bitmap. The result
' is stored in the public mBMP before the form hides.
Imports mshtml
Public Class frmWebCapture

    ''' <summary>
    ''' Raster operation that copies source pixels to the destination unchanged.
    ''' </summary>
    Private Const SRCCOPY As Integer = &HCC0020
    Public Const GW_CHILD = 5
    Public Const GW_HWNDNEXT = 2
    ''' <summary>
    ''' Holds the last full-page capture. Only GetWebPage sets it, so Cancel leaves the previous
    ''' value in place.
    ''' </summary>
    Public mBMP As Bitmap
    Public Declare Function GetWindow Lib "user32" (ByVal hwnd As IntPtr, ByVal wCmd As Long) As IntPtr
    Public Declare Function GetWindow1 Lib "user32" Alias "GetWindow" (ByVal hWnd As Long, ByVal wCmd As Long) As IntPtr
    Public Declare Function PrintWindow Lib "user32" Alias "PrintWindow" (ByVal hWnd As IntPtr, ByVal hdcBlt As IntPtr, ByVal nFlags As Long) As Long
    Private Declare Auto Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean
    Private Declare Function DeleteObject Lib "gdi32.dll" (ByVal hObject As IntPtr) As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Hide()

    End Sub

    Private Sub frmWebCapture_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Copy stays off until a page is double-clicked, because GetWebPage reads the embedded
        ' browser's document.
        btnCopy.Enabled = False
        getWebList()
    End Sub


    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        btnCopy.Enabled = False
        ' The returned bitmap is discarded here; the capture is kept through mBMP.
        GetWebPage()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The tile step is the browser size, less the 2 px border and a 20 px scrollbar allowance.
    ''' Each tile is copied at the position the page actually scrolled to, so overlapping tiles land
    ''' on the same pixels.
    ''' </summary>
    Private Function GetWebPage() As Bitmap
        Dim picWorking As Bitmap
        Dim g As Graphics = Me.CreateGraphics
        Dim intWinLeft As Integer
        Dim intWinTop As Integer
        Dim intWinWidth As Integer
        Dim intWinHeight As Integer
        Dim intScrollBarOffset As Integer
        Dim intBorderOffset As Integer
        intScrollBarOffset = 20
        intBorderOffset = 2
        Dim intDocumentHeight As Integer
        Dim intDocumentWidth As Integer
        Dim objPicBoxSave As Object
        Dim tmpImage As System.Drawing.Image

        Dim holddoc As HTMLDocument = CType(AxWebBrowser1.Document, HTMLDocument)
        ' The body's scroll sizes give the full document size, which sets both the target bitmap
        ' and the number of tiles.
        intDocumentWidth = CType(holddoc.parentWindow.document.body.getAttribute("scrollWidth", 0), Integer)
        intDocumentHeight = CType(holddoc.parentWindow.document.body.getAttribute("scrollHeight", 0), Integer)

        ' These are form client coordinates, because GetBMPFrag copies from the form's own drawing
        ' surface rather than from the browser window.
        intWinLeft = AxWebBrowser1.Left + intBorderOffset

        intWinTop = AxWebBrowser1.Top + intBorderOffset
        intWinWidth = AxWebBrowser1.Width - intBorderOffset
        intWinHeight = AxWebBrowser1.Height - intBorderOffset

        ' Ceiling rounds any leftover up to one more tile. Example: a 1000 px page with a 442 px
        ' step gives 2.26, so there are 3 rows.
        Dim dblWidthRatio As Double = intDocumentWidth / (intWinWidth - intScrollBarOffset)
        Dim dblHeightRatio As Double = intDocumentHeight / (intWinHeight - intScrollBarOffset)

        Dim intXFrags As Integer = CType(Math.Ceiling(dblWidthRatio), Integer)
        Dim intYFrags As Integer = CType(Math.Ceiling(dblHeightRatio), Integer)

        objPicBoxSave = New Bitmap(intDocumentWidth, intDocumentHeight, g)

        Dim tmpGraphics As Graphics = Graphics.FromImage(objPicBoxSave)

        Dim intXCoord As Integer = 0
        Dim intYCoord As Integer = 0

        ' The second row starts at the leftover height, not one full step. Example: a 720x464
        ' browser gives a 462 px window and a 442 px step. A 1000 px page then needs 3 rows, the
        ' leftover is 1000 - 2*442 = 116, and rows are asked for at y = 0, 116 and 558.
        Dim intFinalHeight As Integer = intDocumentHeight - (intYFrags - 1) * (intWinHeight - intScrollBarOffset)
        ' Same leftover rule as the rows, but the border offset is also taken off the width.
        Dim intFinalWidth As Integer = intDocumentWidth - intBorderOffset - (intXFrags - 1) * (intWinWidth - intScrollBarOffset)


        For tmpX As Integer = 0 To intXFrags - 1

            If tmpX = 0 Then
                intXCoord = 0

            ElseIf tmpX = 1 Then
                intXCoord = intFinalWidth

            Else
                intXCoord += intWinWidth - intScrollBarOffset

            End If
            If intXCoord > intDocumentWidth Then
                intXCoord = intDocumentWidth - intWinWidth - intScrollBarOffset
            End If

            For tmpY As Integer = 0 To intYFrags - 1
                If tmpY = 0 Then
                    intYCoord = 0
                ElseIf tmpY = 1 Then
                    intYCoord = intFinalHeight
                Else
                    intYCoord += intWinHeight - intScrollBarOffset
                End If

                ' The read-back lets the last tile overlap the one before it instead of falling
                ' past the page end.
                holddoc.parentWindow.scrollTo(intXCoord, intYCoord)
                ' The page scrolls no further than its end, so the position is read back.
                intXCoord = CType(holddoc.parentWindow.document.body.getAttribute("scrollLeft", 0), Integer)
                intYCoord = CType(holddoc.parentWindow.document.body.getAttribute("scrollTop", 0), Integer)
                ' Let the browser repaint the scrolled page before it is copied.
                Application.DoEvents()
                ' Copies the browser's visible rectangle, scrollbars included.
                picWorking = GetBMPFrag(intWinLeft, intWinTop, intWinWidth, intWinHeight)

                ' GetHbitmap creates a GDI handle that the Image does not own. DeleteObject frees
                ' it once FromHbitmap has made its copy.
                Dim hBitmap As IntPtr = picWorking.GetHbitmap()
                tmpImage = System.Drawing.Image.FromHbitmap(hBitmap)
                DeleteObject(hBitmap)
                ' Later tiles overwrite the overlap drawn by earlier ones, and both hold the same
                ' page pixels.
                tmpGraphics.DrawImage(tmpImage, intXCoord, intYCoord, intWinWidth, intWinHeight)
                tmpImage.Dispose()
                picWorking.Dispose()


            Next tmpY
        Next tmpX

        Dim bmpPage As Bitmap
        ' The composite is redrawn into a fresh bitmap, so the working bitmap and its Graphics can
        ' be disposed.
        bmpPage = New Bitmap(intDocumentWidth, intDocumentHeight, g)
        Dim g1 As Graphics = Graphics.FromImage(bmpPage)
        g1.DrawImage(objPicBoxSave, 0, 0, intDocumentWidth, intDocumentHeight)
        g1.Dispose()
        tmpGraphics.Dispose()
        objPicBoxSave.Dispose()
        g.Dispose()

        mBMP = bmpPage

        GetWebPage = bmpPage

    End Function
    ''' <summary>
    ''' Captures whatever the form currently shows in the given rectangle. The source is the form's
    ''' device context from CreateGraphics, blitted into a new bitmap of the same size.
    ''' </summary>
    Private Function GetBMPFrag(ByVal intWinLeft As Integer,
        ByVal intWinTop As Integer, ByVal intWinWidth As Integer,
        ByVal intWinHeight As Integer) As Bitmap

        Dim g As Graphics = CreateGraphics()
        Dim picReturn As Bitmap
        picReturn = New Bitmap(intWinWidth, intWinHeight, g)
        Dim gPicReturn As Graphics = Graphics.FromImage(picReturn)

        Dim tmp_hBMPDestDC As IntPtr = gPicReturn.GetHdc
        Dim tmp_hWndSrcDC As IntPtr = g.GetHdc

        BitBlt(tmp_hBMPDestDC, 0, 0, intWinWidth, intWinHeight,
            tmp_hWndSrcDC, intWinLeft, intWinTop, SRCCOPY)

        ' The device contexts are released before the Graphics objects are disposed, because a
        ' Graphics cannot be used while its HDC is held.
        g.ReleaseHdc(tmp_hWndSrcDC)
        gPicReturn.ReleaseHdc(tmp_hBMPDestDC)
        gPicReturn.Dispose()
        g.Dispose()
        Return picReturn

    End Function

    Private Sub lstWebPages_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstWebPages.DoubleClick
        ' An empty selection stops here, so navigation and enabling Copy happen only for a listed
        ' address.
        If lstWebPages.SelectedItem = "" Then Exit Sub
        AxWebBrowser1.Navigate(lstWebPages.SelectedItem)
        btnCopy.Enabled = True
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        getWebList()
    End Sub

    ''' <summary>
    ''' Does the same as getWebList, but uses the WebBrowser interface, which reads LocationURL
    ''' directly.
    ''' </summary>
    Private Sub getWeblist_Save()
        Dim wb As SHDocVw.WebBrowser = Nothing
        Dim web As SHDocVw.WebBrowser
        Dim shellwin As New SHDocVw.ShellWindows
        Dim exeName As String
        Dim locName As String
        lstWebPages.Items.Clear()
        For Each web In shellwin
            ' FullName is the path of the executable that hosts each shell window. Only windows
            ' hosted by iexplore are listed.
            exeName = IO.Path.GetFileNameWithoutExtension(web.FullName).ToLower
            If exeName.Equals("iexplore") Then
                wb = web
                locName = web.LocationURL
                lstWebPages.Items.Add(locName)

            End If
        Next
        ' wb only records that at least one matching window was found. Otherwise the list stays
        ' empty and the user is prompted.
        If wb Is Nothing Then
            MessageBox.Show("Please open a Web Browser using internet explorer and then open the webpage to be copied ")
            Return
        End If
    End Sub
    Private Sub getWebList()
        Dim wb As SHDocVw.WebBrowser_V1 = Nothing
        Dim web As SHDocVw.WebBrowser_V1
        Dim shellwin As New SHDocVw.ShellWindows
        Dim exeName As String
        Dim locName As String
        lstWebPages.Items.Clear()
        For Each web In shellwin
            ' The comparison is case-insensitive because of ToLower on the file name.
            exeName = IO.Path.GetFileNameWithoutExtension(web.FullName).ToLower()
            If exeName.Equals("iexplore") Then
                wb = web
                ' The address is read through the IWebBrowser interface of the same window object.
                locName = DirectCast(web, SHDocVw.IWebBrowser).LocationURL
                lstWebPages.Items.Add(locName)

            End If
        Next
        ' Same check as in getWeblist_Save: with no matching window the list is left empty and the
        ' message is shown.
        If wb Is Nothing Then
            MessageBox.Show("Please open A Web Browser using internet explorer and then open the webpage to be copied ")
            Return
        End If
    End Sub

End Class
