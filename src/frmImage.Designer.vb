Partial Class frmImage

#Region " Windows Form Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSaveBitmap As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents mnuAppHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAboutApp As System.Windows.Forms.MenuItem
    Friend WithEvents btnClipboard As System.Windows.Forms.Button
    Friend WithEvents btnResize As System.Windows.Forms.Button
    Friend WithEvents lblResize As System.Windows.Forms.Label
    Friend WithEvents btnClipImage As System.Windows.Forms.Button
    Friend WithEvents btnCopyMode As System.Windows.Forms.Button
    Friend WithEvents cboResize As System.Windows.Forms.ComboBox
    Friend WithEvents btnLoadFile As System.Windows.Forms.Button
    Friend WithEvents pnlPictureBox As System.Windows.Forms.Panel
    Friend WithEvents grpCrop As System.Windows.Forms.GroupBox
    Friend WithEvents grpResize As System.Windows.Forms.GroupBox
    Friend WithEvents picBoxImage1 As System.Windows.Forms.PictureBox
    Friend WithEvents chkAutoCrop As System.Windows.Forms.CheckBox
    Friend WithEvents btnRotate As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents btnAddText As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmImage))
        Me.picBoxImage1 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnSaveBitmap = New System.Windows.Forms.Button
        Me.btnLoadFile = New System.Windows.Forms.Button
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuAppHelp = New System.Windows.Forms.MenuItem
        Me.mnuAboutApp = New System.Windows.Forms.MenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.btnHelp = New System.Windows.Forms.Button
        Me.pnlPictureBox = New System.Windows.Forms.Panel
        Me.btnClipboard = New System.Windows.Forms.Button
        Me.btnResize = New System.Windows.Forms.Button
        Me.lblResize = New System.Windows.Forms.Label
        Me.btnClipImage = New System.Windows.Forms.Button
        Me.btnCopyMode = New System.Windows.Forms.Button
        Me.cboResize = New System.Windows.Forms.ComboBox
        Me.grpCrop = New System.Windows.Forms.GroupBox
        Me.chkAutoCrop = New System.Windows.Forms.CheckBox
        Me.grpResize = New System.Windows.Forms.GroupBox
        Me.btnRotate = New System.Windows.Forms.Button
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.btnAddText = New System.Windows.Forms.Button
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.pnlPictureBox.SuspendLayout()
        Me.grpCrop.SuspendLayout()
        Me.grpResize.SuspendLayout()
        Me.SuspendLayout()
        '
        'picBoxImage1
        '
        Me.picBoxImage1.Image = CType(resources.GetObject("picBoxImage1.Image"), System.Drawing.Image)
        Me.picBoxImage1.Location = New System.Drawing.Point(32, 8)
        Me.picBoxImage1.Name = "picBoxImage1"
        Me.picBoxImage1.Size = New System.Drawing.Size(72, 56)
        Me.picBoxImage1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBoxImage1.TabIndex = 15
        Me.picBoxImage1.TabStop = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(200, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(448, 32)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Copy images from your computer screen and websites and then save them to image fi" & _
        "les or paste them into other applications "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(216, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(432, 24)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Image Grabber - Screen Capture Utility"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Cross
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(848, 528)
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.SystemColors.Control
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(8, 496)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(112, 24)
        Me.btnExit.TabIndex = 11
        Me.btnExit.Text = "Exit"
        '
        'btnSaveBitmap
        '
        Me.btnSaveBitmap.BackColor = System.Drawing.SystemColors.Control
        Me.btnSaveBitmap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveBitmap.Location = New System.Drawing.Point(8, 152)
        Me.btnSaveBitmap.Name = "btnSaveBitmap"
        Me.btnSaveBitmap.Size = New System.Drawing.Size(112, 24)
        Me.btnSaveBitmap.TabIndex = 10
        Me.btnSaveBitmap.Text = "Save  to File"
        '
        'btnLoadFile
        '
        Me.btnLoadFile.BackColor = System.Drawing.SystemColors.Control
        Me.btnLoadFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadFile.Location = New System.Drawing.Point(8, 120)
        Me.btnLoadFile.Name = "btnLoadFile"
        Me.btnLoadFile.Size = New System.Drawing.Size(112, 24)
        Me.btnLoadFile.TabIndex = 9
        Me.btnLoadFile.Text = "Load  from File"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuHelp})
        '
        'MnuHelp
        '
        Me.MnuHelp.Index = 0
        Me.MnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAppHelp, Me.mnuAboutApp})
        Me.MnuHelp.Text = "Help"
        '
        'mnuAppHelp
        '
        Me.mnuAppHelp.Index = 0
        Me.mnuAppHelp.Text = "Image Grabber Help"
        '
        'mnuAboutApp
        '
        Me.mnuAboutApp.Index = 1
        Me.mnuAboutApp.Text = "About Image Grabber"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "Image1"
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.SystemColors.Control
        Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.Location = New System.Drawing.Point(8, 456)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(112, 24)
        Me.btnHelp.TabIndex = 23
        Me.btnHelp.Text = "Help"
        '
        'pnlPictureBox
        '
        Me.pnlPictureBox.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right
        Me.pnlPictureBox.AutoScroll = True
        Me.pnlPictureBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.pnlPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPictureBox.Controls.Add(Me.PictureBox1)
        Me.pnlPictureBox.Location = New System.Drawing.Point(128, 80)
        Me.pnlPictureBox.Name = "pnlPictureBox"
        Me.pnlPictureBox.Size = New System.Drawing.Size(656, 445)
        Me.pnlPictureBox.TabIndex = 25
        '
        'btnClipboard
        '
        Me.btnClipboard.BackColor = System.Drawing.SystemColors.Control
        Me.btnClipboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClipboard.Location = New System.Drawing.Point(8, 184)
        Me.btnClipboard.Name = "btnClipboard"
        Me.btnClipboard.Size = New System.Drawing.Size(112, 24)
        Me.btnClipboard.TabIndex = 1
        Me.btnClipboard.Text = "Copy to Clipboard"
        '
        'btnResize
        '
        Me.btnResize.BackColor = System.Drawing.SystemColors.Control
        Me.btnResize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResize.Location = New System.Drawing.Point(8, 32)
        Me.btnResize.Name = "btnResize"
        Me.btnResize.Size = New System.Drawing.Size(96, 24)
        Me.btnResize.TabIndex = 26
        Me.btnResize.Text = "Resize"
        '
        'lblResize
        '
        Me.lblResize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResize.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblResize.Location = New System.Drawing.Point(88, 8)
        Me.lblResize.Name = "lblResize"
        Me.lblResize.Size = New System.Drawing.Size(16, 16)
        Me.lblResize.TabIndex = 13
        Me.lblResize.Text = "%"
        Me.lblResize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnClipImage
        '
        Me.btnClipImage.BackColor = System.Drawing.SystemColors.Control
        Me.btnClipImage.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnClipImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClipImage.Location = New System.Drawing.Point(8, 8)
        Me.btnClipImage.Name = "btnClipImage"
        Me.btnClipImage.Size = New System.Drawing.Size(96, 24)
        Me.btnClipImage.TabIndex = 34
        Me.btnClipImage.Text = "Crop"
        '
        'btnCopyMode
        '
        Me.btnCopyMode.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnCopyMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopyMode.Location = New System.Drawing.Point(8, 72)
        Me.btnCopyMode.Name = "btnCopyMode"
        Me.btnCopyMode.Size = New System.Drawing.Size(112, 32)
        Me.btnCopyMode.TabIndex = 36
        Me.btnCopyMode.Text = "Screen Capture Mode"
        '
        'cboResize
        '
        Me.cboResize.CausesValidation = False
        Me.cboResize.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboResize.Items.AddRange(New Object() {"10", "25", "50", "75", "100", "150", "200", "300", "500", "700"})
        Me.cboResize.Location = New System.Drawing.Point(8, 8)
        Me.cboResize.MaxLength = 4
        Me.cboResize.Name = "cboResize"
        Me.cboResize.Size = New System.Drawing.Size(72, 21)
        Me.cboResize.TabIndex = 40
        Me.cboResize.Text = "Resize"
        '
        'grpCrop
        '
        Me.grpCrop.Controls.Add(Me.chkAutoCrop)
        Me.grpCrop.Controls.Add(Me.btnClipImage)
        Me.grpCrop.Location = New System.Drawing.Point(8, 224)
        Me.grpCrop.Name = "grpCrop"
        Me.grpCrop.Size = New System.Drawing.Size(112, 64)
        Me.grpCrop.TabIndex = 42
        Me.grpCrop.TabStop = False
        '
        'chkAutoCrop
        '
        Me.chkAutoCrop.BackColor = System.Drawing.Color.White
        Me.chkAutoCrop.Location = New System.Drawing.Point(8, 32)
        Me.chkAutoCrop.Name = "chkAutoCrop"
        Me.chkAutoCrop.Size = New System.Drawing.Size(88, 24)
        Me.chkAutoCrop.TabIndex = 41
        Me.chkAutoCrop.Text = "Auto Crop"
        Me.chkAutoCrop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpResize
        '
        Me.grpResize.Controls.Add(Me.btnResize)
        Me.grpResize.Controls.Add(Me.cboResize)
        Me.grpResize.Controls.Add(Me.lblResize)
        Me.grpResize.Location = New System.Drawing.Point(8, 336)
        Me.grpResize.Name = "grpResize"
        Me.grpResize.Size = New System.Drawing.Size(112, 64)
        Me.grpResize.TabIndex = 43
        Me.grpResize.TabStop = False
        '
        'btnRotate
        '
        Me.btnRotate.BackColor = System.Drawing.SystemColors.Control
        Me.btnRotate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRotate.Location = New System.Drawing.Point(8, 296)
        Me.btnRotate.Name = "btnRotate"
        Me.btnRotate.Size = New System.Drawing.Size(112, 24)
        Me.btnRotate.TabIndex = 44
        Me.btnRotate.Text = "Rotate Image"
        '
        'btnAddText
        '
        Me.btnAddText.BackColor = System.Drawing.SystemColors.Control
        Me.btnAddText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddText.Location = New System.Drawing.Point(8, 416)
        Me.btnAddText.Name = "btnAddText"
        Me.btnAddText.Size = New System.Drawing.Size(112, 24)
        Me.btnAddText.TabIndex = 46
        Me.btnAddText.Text = "Add Text"
        '
        'frmImage
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(792, 561)
        Me.Controls.Add(Me.btnAddText)
        Me.Controls.Add(Me.btnRotate)
        Me.Controls.Add(Me.grpResize)
        Me.Controls.Add(Me.grpCrop)
        Me.Controls.Add(Me.btnCopyMode)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.picBoxImage1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSaveBitmap)
        Me.Controls.Add(Me.btnLoadFile)
        Me.Controls.Add(Me.pnlPictureBox)
        Me.Controls.Add(Me.btnClipboard)
        Me.Controls.Add(Me.btnExit)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmImage"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Image Grabber"
        Me.pnlPictureBox.ResumeLayout(False)
        Me.grpCrop.ResumeLayout(False)
        Me.grpResize.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
