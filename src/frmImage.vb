Option Compare Text
Imports System.Math
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

''' <summary>
''' Main window: holds the working image in mBMPIn, shows it in PictureBox1 and applies crop,
''' resize, rotate and caption edits to it.
''' </summary>
Public Class frmImage
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	Protected mblnFormLoading As Boolean
	Protected mblnCroping As Boolean
	Protected mblnBMPLoading As Boolean
	Protected mblnCopyScreenMode As Boolean
	Public mBMPIn As System.Drawing.Bitmap
	Protected mintXstartPt As Integer
	Protected mintYstartPt As Integer
	Protected mintXendPt As Integer
	Protected mintYendPt As Integer
	Protected gr As Graphics
	''' <summary>
	''' Raster operation that copies source pixels unchanged.
	''' </summary>
	Const SRCCOPY = &HCC0020
	<DllImport("gdi32.dll", EntryPoint:="BitBlt", CharSet:=CharSet.Auto, SetLastError:=True)> _
		Private Shared Function BitBlt _
			(ByVal hdcDest As IntPtr, _
			ByVal nXDest As Integer, ByVal nYDest As Integer, _
			ByVal nWidth As Integer, ByVal nHeight As Integer, _
			ByVal hdcSrc As IntPtr, _
			ByVal nXSrc As Integer, ByVal nYSrc As Integer, _
			ByVal dwRop As Integer) _
			As Boolean
	End Function

	Private Sub frmImage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		mblnFormLoading = True
		'set state variables
		mblnCopyScreenMode = False
		'set initial pic box width and height
		InitilizeForm()
		'set default resize to 100%
		cboResize.Text = 100
		btnSaveBitmap.Enabled = False
		mblnFormLoading = False
	End Sub
	''' <summary>
	''' Line count is measured width divided by intWidth, rounded up. Example: text 450 px wide,
	''' intWidth 200 gives 3 lines; with a font height of 16 the result is 48. A zero intWidth makes
	''' the line count infinite and the Integer conversion throws.
	''' </summary>
	Private Function calcTextBoxHeight(ByRef TxtBox As System.Windows.Forms.RichTextBox, ByVal intWidth As Integer) As Integer
		' Returns minimum height needed for text in a multiline TextBox
		' of the given width. This function ignores any existing line breaks.
		Dim txtSize As New System.Drawing.SizeF
		Dim grfx As System.Drawing.Graphics = Me.CreateGraphics()
		Dim sngNumLines As Single
		Dim intCalcHeight As Integer
		Dim intTotalWidth As Integer
		txtSize = grfx.MeasureString(TxtBox.Text, TxtBox.Font)
		intTotalWidth = CInt(txtSize.Width)
		sngNumLines = intTotalWidth / intWidth
		sngNumLines = CType(System.Math.Ceiling(sngNumLines), System.Single)
		intCalcHeight = (CType(System.Math.Ceiling(sngNumLines * TxtBox.Font.Height), Integer))
		grfx.Dispose()
		Return intCalcHeight

	End Function
	Private Sub btnCopyMode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopyMode.Click
		Try
			mblnCopyScreenMode = True
			' Hidden first so this window is not part of the capture; LoadClipBoard and
			' LoadWebpage make it visible again.
			Me.Hide()
			Dim copyForm As New frmCopyWindow
			copyForm.ShowDialog()
			' The dialog ends by hiding itself, which on Mono leaves this window disabled.
			Me.Enabled = True
			'update the graphic memory buffer
			mBMPIn = copyForm.mbmp
			copyForm.Close()
			'if mbmp is nothing then anticipate that the copy form
			'is being called to capture clipboard
			If IsNothing(mBMPIn) Then
				' LoadClipBoard only acts while mblnCopyScreenMode is True, which is set above.
				LoadClipBoard()
				'set default resize to 100%
				cboResize.Text = 100
			Else
				LoadWebpage()
			End If
		Catch
		End Try
	End Sub
	Private Sub btnClipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClipboard.Click
		Try
			Clipboard.SetDataObject(PictureBox1.Image, False)
		Catch
			' Error 5 is not reported; any other clipboard failure is shown.
			If Err.Number <> 5 Then
				MsgBox("An error occurred while attempting to create the image file. " & Err.Description)
			End If
		End Try
	End Sub
	Private Sub chkAutoCrop_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoCrop.CheckedChanged
		' With auto crop on, releasing the mouse crops, so the manual Crop button is disabled.
		If chkAutoCrop.Checked Then
			btnClipImage.Enabled = False
		Else
			btnClipImage.Enabled = True
		End If
	End Sub
	Private Sub btnLoadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadFile.Click
		Dim DlgResult As DialogResult
		Try
			'get rid of current picture
			InitilizeForm()
			With Me.OpenFileDialog1
				.Filter = "Image files|*.jpg;*.jpeg;*.gif;*.png;*.tif;*.bmp"
				DlgResult = .ShowDialog()
				If DlgResult = DialogResult.OK Then
					'show the thumbnail image
					mblnBMPLoading = True
					' Read through memory, so the file is not held open while the image is in use.
					mBMPIn = New Bitmap(New MemoryStream(File.ReadAllBytes(.FileName)))
					LoadPictureBox(100)
					'set default resize to 100%
					cboResize.Text = 100
					btnSaveBitmap.Enabled = True
					mblnBMPLoading = False
					Me.Refresh()
				End If
			End With
		Catch
			MsgBox("Your image was not be loaded. The selected file could not be read by this program.")
			btnSaveBitmap.Enabled = False
		End Try
	End Sub
	Private Sub btnResize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResize.Click
		Dim sngResizePct As Single
		' While the form loads mBMPIn is still Nothing, and setting cboResize.Text may raise
		' SelectedIndexChanged; this guard keeps that from starting a resize.
		If Not mblnFormLoading Then
			Try
				If IsNumeric(cboResize.Text) Then
					sngResizePct = CType(cboResize.Text, Integer)
					' Values of 1 or less are rejected.
					If sngResizePct > 1 Then
						LoadPictureBox(sngResizePct)
					Else
						MsgBox("Value must be greater than 1")
					End If
				Else
					MsgBox("Please enter a number")
				End If
			Catch
			End Try
		End If
	End Sub
	Private Sub cboResize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboResize.SelectedIndexChanged
		btnResize_Click(sender, e)
	End Sub
	Private Sub cboResize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboResize.Click
		Try
			'select all text in the number dropdown box when user clicks in it
			cboResize.SelectAll()
		Catch
		End Try
	End Sub
	Private Sub cboResize_Mouse(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboResize.MouseDown
		Try
			'select all text in the number dropdown box when user clicks in it
			'do not call the combobox click event as this will not execute
			'when the user clicks once in the combobox to expand it
			'if the user clicks on the dropdown arrow when the combobox is expanded
			'then no code is run unless the myDropdownList click event is used
			cboResize.SelectAll()
		Catch
		End Try
	End Sub
	Private Sub btnClipImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClipImage.Click
		Try
			clipPictureBox()
			' The cropped result is also placed on the clipboard.
			Clipboard.SetDataObject(PictureBox1.Image, False)
			Me.Refresh()
		Catch
		End Try
	End Sub
	Private Sub btnRotate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRotate.Click
		Dim bmp As Bitmap
		Dim intWidth As Integer
		Dim intHeight As Integer
		Try
			bmp = CType(PictureBox1.Image.Clone(), Bitmap)
			bmp.RotateFlip(RotateFlipType.Rotate90FlipNone)
			intWidth = PictureBox1.Width
			intHeight = PictureBox1.Height
			'rotate picturebox
			PictureBox1.Width = intHeight
			PictureBox1.Height = intWidth
			PictureBox1.Image = bmp
			'refresh graphics buffer so that user can crop rotated image
			mBMPIn = CType(PictureBox1.Image.Clone(), Bitmap)
			'the rotated image is the size shown, so restore resize box to 100%
			cboResize.Text = 100

			Me.Refresh()
		Catch
			'do nothing
		End Try
	End Sub
	Private Sub btnSaveBitmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveBitmap.Click
		Dim fileExtension As String
		Dim bmpOut As Bitmap
		Try
			With Me.SaveFileDialog1
				.Title = "Select target image format"
				.Filter = "BMP|*.bmp;|JPEG|*.jpeg;|GIF|*.gif;|PNG|*.png;|TIF|*.tif;"
				.OverwritePrompt = True
				'need this reference so that you don't get error message from.Save about bitmap being opened with
				'a different definition because of a reference being attached to another form
				'don't need to dispose bmp as you can't have multiple instances of the same variable
				'if you try and dispose the bmp in the paint event code of this form then you simultaneously dispose
				'the master image and you get a message saying not enough memory for that operation
				bmpOut = New Bitmap(mBMPIn)
				'tracks to bitmap from picturebox
				bmpOut = CType(PictureBox1.Image, Bitmap)
				If .ShowDialog() = DialogResult.OK Then
					' The extension is upper-cased but compared with lower-case literals; this
					' matches only because Option Compare Text makes "=" ignore case.
					fileExtension = IO.Path.GetExtension(.FileName).ToUpper
					If fileExtension = ".jpeg" Then
						bmpOut.Save(.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
						MsgBox(.FileName & ControlChars.NewLine & " has been created.")
					ElseIf fileExtension = ".gif" Then
						bmpOut.Save(.FileName, System.Drawing.Imaging.ImageFormat.Gif)
						MsgBox(.FileName & ControlChars.NewLine & " has been created.")
					ElseIf fileExtension = ".png" Then
						bmpOut.Save(.FileName, System.Drawing.Imaging.ImageFormat.Png)
						MsgBox(.FileName & ControlChars.NewLine & " has been created.")
					ElseIf fileExtension = ".tif" Then
						bmpOut.Save(.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
						MsgBox(.FileName & ControlChars.NewLine & " has been created.")
					ElseIf fileExtension = ".bmp" Then
						bmpOut.Save(.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
						MsgBox(.FileName & ControlChars.NewLine & " has been created.")
					Else
						MessageBox.Show("Unrecognized extension", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
					End If
				End If
			End With
		Catch
			' A null-object error (Err 91) is dropped without a message; any other save failure is
			' shown with its description.
			If Err.Number <> 91 Then
				MsgBox("An error occurred while attempting to create the image file. " & Err.Description)
			End If
		End Try
	End Sub
	Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
		Try
			Dim myHelp As New frmHelp
			myHelp.ShowDialog()
		Catch
		End Try

	End Sub
	Private Sub mnuAppHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAppHelp.Click
		Dim myHelp As New frmHelp
		myHelp.ShowDialog()
	End Sub
	Private Sub mnuAboutApp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAboutApp.Click
		Dim myAbout As New frmAbout
		myAbout.ShowDialog()
	End Sub


	''' <summary>
	''' End stops the process at once; FormClosing and Dispose are not run.
	''' </summary>
	Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
		End
	End Sub
	Private Sub Picturebox1_MouseDown(ByVal sender As Object, ByVal ex As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
		' A drag starts only once an image is loaded (save enabled) and not while a file is being
		' loaded.
		If btnSaveBitmap.Enabled And ex.Button = MouseButtons.Left And mblnBMPLoading = False Then
			mintXstartPt = ex.X
			mintYstartPt = ex.Y
			mblnCroping = True
		End If
	End Sub
	Private Sub Picturebox1_MouseUp(ByVal sender As Object, ByVal ex As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
		If ex.Button = MouseButtons.Left And mblnCroping Then
			mintXendPt = ex.X
			mintYendPt = ex.Y
		End If
		If chkAutoCrop.Checked And mblnCroping Then
			' Auto crop runs the same crop-and-copy path as the Crop button.
			btnClipImage_Click(sender, ex)
		End If
		mblnCroping = False
	End Sub
	Private Sub Picturebox1_MouseMove(ByVal sender As Object, ByVal ex As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
		Dim intLeft, intTop, intWidth, intHeight As Integer
		If ex.Button = MouseButtons.Left And mblnCroping Then
			gr = PictureBox1.CreateGraphics()
			' Normalises a drag in any direction to a top-left rectangle. Example: start X 100,
			' current X 40 gives left 40, width 60.
			intWidth = ex.X - mintXstartPt
			If intWidth < 0 Then
				intLeft = mintXstartPt + intWidth
				intWidth = -intWidth
			Else
				intLeft = mintXstartPt
			End If
			intHeight = ex.Y - mintYstartPt
			If intHeight < 0 Then
				intTop = mintYstartPt + intHeight
				intHeight = -intHeight
			Else
				intTop = mintYstartPt
			End If
			Dim rct As New Rectangle(intLeft, intTop, intWidth, intHeight)
			'refresh picturebox so you don't leave visible traces of cropping rectangles
			Me.Refresh()
			'set brush colors
			Dim hbr As New System.Drawing.Drawing2D.HatchBrush( _
					System.Drawing.Drawing2D.HatchStyle.Plaid, _
			  Color.Black, Color.White)
			Dim pen As New Pen(hbr)
			gr.DrawRectangle(pen, rct)
			pen.Dispose()
			hbr.Dispose()
			gr.Dispose()
		End If
	End Sub
	Private Function AppPath() As String
		'return path from which the application was run
		Dim strPath As String = System.AppDomain.CurrentDomain.BaseDirectory
		Dim intLength As Integer = Len(strPath)
		' Drops the final character and appends a backslash, so a BaseDirectory ending in a
		' separator comes back unchanged.
		strPath = Strings.Left(strPath, intLength - 1)
		strPath = strPath & "\"
		Return strPath
	End Function
	Public Sub clipPictureBox()
		Dim bmpclipimage As Bitmap
		'x2-x1
		Dim intWidth As Integer = mintXendPt - mintXstartPt
		'y2-y1
		Dim intHeight As Integer = mintYendPt - mintYstartPt
		'ensure that x,y start points are top left
		Dim intLeft As Integer
		If intWidth < 0 Then
			intLeft = mintXstartPt + intWidth
			intWidth = -intWidth
		Else
			intLeft = mintXstartPt
		End If
		Dim intTop As Integer
		If intHeight < 0 Then
			intTop = mintYstartPt + intHeight
			intHeight = -intHeight
		Else
			intTop = mintYstartPt
		End If
		bmpclipimage = CType(PictureBox1.Image.Clone(), Bitmap)
		With PictureBox1
			' End points must lie inside the picture box; .Top and .Left cancel out, so this
			' compares mintYendPt with Height and mintXendPt with Width. A zero-size or
			' out-of-range selection leaves the image unchanged.
			If intWidth > 0 And intHeight > 0 And 0 <= intTop And 0 <= intLeft And .Top + .Height > .Top + mintYendPt And .Left + .Width > .Left + mintXendPt Then
				Dim gfxCropSquare As New Rectangle(intLeft, intTop, intWidth, intHeight)
				Dim bmpCrop As Bitmap = bmpclipimage.Clone(gfxCropSquare, Imaging.PixelFormat.DontCare)
				PictureBox1.Width = intWidth
				PictureBox1.Height = intHeight
				PictureBox1.Image = bmpCrop
			End If
		End With
		mBMPIn = CType(PictureBox1.Image.Clone(), Bitmap)
		'restore resize box to 100%
		cboResize.Text = 100
		'clear cursor coordinates
		mintXstartPt = 0
		mintYstartPt = 0
		mintXendPt = 0
		mintYendPt = 0
	End Sub
	Private Sub InitilizeForm()
		'set pic box to default size
		Dim objclipboard As New Object()
		'create an empty object and place in clipboard so
		'that any blank clipboard is ignored
		Clipboard.SetDataObject(objclipboard, False)
		Me.WindowState = FormWindowState.Maximized
		'refresh image to top left corner
		PictureBox1.Image = Nothing
		With PictureBox1
			.Top = 0
			.Left = 0
			' The picture box is set to 99% of the panel size.
			.Width = CInt(Me.pnlPictureBox.Width * 0.99)
			.Height = CInt(Me.pnlPictureBox.Height * 0.99)
		End With
		Me.Refresh()
	End Sub
	''' <summary>
	''' Always scales from mBMPIn, so repeated resizes do not compound. mBMPIn must be set; when it
	''' is Nothing the first Width access throws, and callers rely on that to reach their Catch.
	''' </summary>
	Private Sub LoadPictureBox(ByVal sngResizePct As Single)
		Dim bmpResize As Bitmap
		Dim intResizeWidth, intResizeHeight As Integer
		Dim intMaxWidth As Integer
		Dim intMaxHeight As Integer
		Dim sngMaxWidthPct As Single
		Dim sngMaxHeightPct As Single
		' Caps the output at five panel widths and ten panel heights. Example: panel 656x445 gives
		' limits 3280x4450; an 800x600 image allows at most 410% by width and 741.67% by height,
		' so a 500% request becomes 410% and yields 3280x2460.
		intMaxWidth = Me.pnlPictureBox.Width * 5
		intMaxHeight = Me.pnlPictureBox.Height * 10
		sngMaxWidthPct = (100! * intMaxWidth / mBMPIn.Width)
		sngMaxHeightPct = (100! * intMaxHeight / mBMPIn.Height)
		If sngResizePct > sngMaxWidthPct Or sngResizePct > sngMaxHeightPct Then
			If sngMaxWidthPct < sngMaxHeightPct Then
				sngResizePct = sngMaxWidthPct
			Else
				sngResizePct = sngMaxHeightPct
			End If
		End If
		intResizeWidth = CType(System.Math.Ceiling(mBMPIn.Width * sngResizePct / 100), Integer)
		intResizeHeight = CType(System.Math.Ceiling(mBMPIn.Height * sngResizePct / 100), Integer)
		bmpResize = New Bitmap(mBMPIn, intResizeWidth, intResizeHeight)
		With PictureBox1
			.SizeMode = PictureBoxSizeMode.Normal
			.Width = intResizeWidth
			' The box is made 0.5% taller than the image, and boxes of 64 px or less get 4 extra
			' px in that direction.
			.Height = CInt(intResizeHeight * 1.005)
			If .Width <= 64 Then
				.Width = .Width + 4
			End If
			If .Height <= 64 Then
				.Height = .Height + 4
			End If
			.Image = bmpResize
		End With
		bmpResize = Nothing
	End Sub
	Public Sub LoadClipBoard()
		If mblnCopyScreenMode Then
			mblnCopyScreenMode = False
			Try
				Dim myData As IDataObject = Clipboard.GetDataObject

				PictureBox1.Image = Nothing
				' If the clipboard holds no bitmap this yields Nothing, LoadPictureBox throws and
				' saving is disabled.
				mBMPIn = CType(myData.GetData(System.Windows.Forms.DataFormats.Bitmap), Bitmap)
				LoadPictureBox(100)
				btnSaveBitmap.Enabled = True
			Catch
				btnSaveBitmap.Enabled = False
			Finally
				Me.Visible = True
			End Try

		End If
	End Sub
	Private Sub LoadWebpage()
		Try
			mblnBMPLoading = True
			LoadPictureBox(100)
			'set default resize to 100%
			cboResize.Text = 100
			btnSaveBitmap.Enabled = True
			mblnBMPLoading = False
			Me.Refresh()
		Catch
		Finally
			Me.Visible = True
		End Try
	End Sub
	Private Sub ResetDefaultDir()
		'user has selected an initial directory
		Me.OpenFileDialog1.Reset()
		Me.SaveFileDialog1.Reset()
		Me.OpenFileDialog1.InitialDirectory = AppPath() & "Images\"
		Me.SaveFileDialog1.InitialDirectory = AppPath() & "Images\"
	End Sub
	Private Sub ShortcutToDefaultFolder()
		Dim strFolderPath As String = AppPath() & "Images\"
		System.Diagnostics.Process.Start(strFolderPath)
	End Sub
	Private Sub btnAddText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddText.Click
		Dim myImageAddtextForm As frmImageAddText
		Dim blnAddText As Boolean
		Dim myGraphic As System.Drawing.Graphics
		Dim imageTarget As Object
		Dim myStringFrmt As StringFormat
		Dim myBrush As SolidBrush
		Dim myBackBrush As SolidBrush
		Dim myRectF As Object
		Dim intOptLocate As Integer
		Dim intImageWidth As Integer
		Dim intImageHeight As Integer
		Dim intImageXloc As Integer
		Dim intImageYloc As Integer
		Dim intNewImageHeight As Integer
		Dim TB As System.Windows.Forms.RichTextBox
		' With no image there is nothing to caption.
		If PictureBox1.Image Is Nothing Then Exit Sub
		intImageWidth = PictureBox1.Image.Width
		intImageHeight = PictureBox1.Image.Height
		Me.Hide()
		myImageAddtextForm = New frmImageAddText()
		myImageAddtextForm.ShowDialog()
		' The dialog ends by hiding itself, which on Mono leaves this window disabled.
		Me.Enabled = True
		blnAddText = myImageAddtextForm.mblnAddText
		TB = myImageAddtextForm.TextBox1
		TB.Height = calcTextBoxHeight(TB, intImageWidth)
		intOptLocate = myImageAddtextForm.mintOptLocate
		myImageAddtextForm.Close()
		Me.Visible = True
		If blnAddText Then
			myGraphic = Me.CreateGraphics()
			' 0 puts the caption above, growing the image by the text height; 1 puts it below; any
			' other value keeps the height and draws the caption band at y 0 over the image.
			' Example: 300x200 image, 48 px text, option 0 gives 300x248 with the picture starting
			' at y 48.
			Select Case intOptLocate
				Case 0
					intNewImageHeight = PictureBox1.Image.Height + TB.Height
					imageTarget = New Bitmap(PictureBox1.Image.Width, intNewImageHeight, myGraphic)
					myGraphic = System.Drawing.Graphics.FromImage(imageTarget)
					intImageXloc = 0
					intImageYloc = TB.Height

				Case 1
					intNewImageHeight = PictureBox1.Image.Height + TB.Height
					imageTarget = New Bitmap(PictureBox1.Image.Width, intNewImageHeight, myGraphic)
					myGraphic = System.Drawing.Graphics.FromImage(imageTarget)
					intImageXloc = 0
					intImageYloc = 0

				Case 2
					intNewImageHeight = PictureBox1.Image.Height
					imageTarget = New Bitmap(PictureBox1.Image.Width, intNewImageHeight, myGraphic)
					myGraphic = System.Drawing.Graphics.FromImage(imageTarget)
					intImageXloc = 0
					intImageYloc = 0

				Case Else
					intNewImageHeight = PictureBox1.Image.Height
					imageTarget = New Bitmap(PictureBox1.Image.Width, intNewImageHeight, myGraphic)
					myGraphic = System.Drawing.Graphics.FromImage(imageTarget)
					intImageXloc = 0
					intImageYloc = 0
			End Select
			' store original image behind the text box that is to be added
			Dim bmpClone As Object = PictureBox1.Image
			Dim intOrigYloc, intTextYloc As Integer
			Dim intTextXloc As Integer = 0
			Select Case intOptLocate
				Case 0 'above
					intOrigYloc = TB.Height
				Case 1 'below
					intOrigYloc = 0
				Case 2 'to the left
					intOrigYloc = 0
				Case Else
					intOrigYloc = 0
			End Select
			'resize height and width of storage bitmap
			myGraphic.DrawImage(bmpClone, intImageXloc, intOrigYloc, intImageWidth, intImageHeight)
			'use a stringformat object to store the text alignment
			myStringFrmt = New StringFormat()
			With TB
				intImageXloc = 0
				' Only Left, Right and Center alignments are mapped; anything else keeps the
				' StringFormat default.
				If .SelectionAlignment = HorizontalAlignment.Left Then
					myStringFrmt.Alignment = StringAlignment.Near
				End If
				If .SelectionAlignment = HorizontalAlignment.Right Then
					myStringFrmt.Alignment = StringAlignment.Far
				End If
				If .SelectionAlignment = HorizontalAlignment.Center Then
					myStringFrmt.Alignment = StringAlignment.Center
				End If
			End With
			Select Case intOptLocate
				Case 0 'above
					intTextYloc = 0
				Case 1
					intTextYloc = intImageHeight
			End Select
			'create text brush
			myBrush = New SolidBrush(TB.ForeColor)
			myBackBrush = New SolidBrush(TB.BackColor)
			myRectF = New RectangleF(0, intTextYloc, intImageWidth, TB.Height)
			myGraphic.FillRectangle(myBackBrush, myRectF)
			myGraphic.DrawString(TB.Text, TB.Font, myBrush, myRectF, myStringFrmt)
			' refresh image with new image with text added
			With PictureBox1
				.Height = intNewImageHeight
				.Width = intImageWidth
				.Image = imageTarget
				.Refresh()
			End With
			mBMPIn = CType(PictureBox1.Image.Clone(), Bitmap)
			' The captioned image is made at the size shown, so it becomes the loaded image at 100%.
			cboResize.Text = 100
			btnResize_Click(sender, e)
		End If
	End Sub

	Private Function GetBMPFrag( _
			ByVal intWinLeft As Integer, _
			ByVal intWinTop As Integer, _
			ByVal intWinWidth As Integer, _
			ByVal intWinHeight As Integer _
		) As Bitmap
		' Returns image from window as specified.
		Dim g As Graphics
		' Returned image.
		Dim bmp As Bitmap
		' Graphics object for returned image.
		Dim g_bmp As Graphics
		' The new bitmap's device context receives the copy; this form's is the source.
		Dim dc_bmp As IntPtr
		Dim dc_form As IntPtr
		g = Me.CreateGraphics
		' Returns an intWinWidth x intWinHeight bitmap taken from offset (intWinLeft, intWinTop)
		' of this form.
		bmp = New Bitmap(intWinWidth, intWinHeight, g)
		g_bmp = Graphics.FromImage(bmp)
		dc_bmp = g_bmp.GetHdc
		dc_form = g.GetHdc
		BitBlt( _
			dc_bmp, _
			0, 0, _
			intWinWidth, intWinHeight, _
			dc_form, _
			intWinLeft, intWinTop, _
			SRCCOPY)
		' Each HDC must be released before its Graphics object is used again.
		g.ReleaseHdc(dc_form)
		g_bmp.ReleaseHdc(dc_bmp)
		Return bmp

	End Function

End Class
