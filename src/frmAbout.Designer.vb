<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblProgram As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents LinkEULA As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkURLHome As System.Windows.Forms.LinkLabel
    Friend WithEvents lblLicense As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAbout))
        Me.lblProgram = New System.Windows.Forms.Label
        Me.lblCopyright = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.LinkEULA = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.LinkURLHome = New System.Windows.Forms.LinkLabel
        Me.lblLicense = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblProgram
        '
        Me.lblProgram.Location = New System.Drawing.Point(16, 8)
        Me.lblProgram.Name = "lblProgram"
        Me.lblProgram.Size = New System.Drawing.Size(168, 16)
        Me.lblProgram.TabIndex = 0
        Me.lblProgram.Text = "Image Grabber  version 3.0.1"
        '
        'lblCopyright
        '
        Me.lblCopyright.Location = New System.Drawing.Point(16, 80)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(304, 96)
        Me.lblCopyright.TabIndex = 1
        Me.lblCopyright.Text = "Copyright"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(336, 64)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(104, 88)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 20
        Me.PictureBox1.TabStop = False
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(192, 256)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(96, 24)
        Me.btnOk.TabIndex = 3
        Me.btnOk.Text = "Ok"
        '
        'LinkEULA
        '
        Me.LinkEULA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkEULA.Location = New System.Drawing.Point(328, 8)
        Me.LinkEULA.Name = "LinkEULA"
        Me.LinkEULA.Size = New System.Drawing.Size(120, 16)
        Me.LinkEULA.TabIndex = 29
        Me.LinkEULA.TabStop = True
        Me.LinkEULA.Text = "License Agreement"
        Me.LinkEULA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 200)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 24)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Home Page:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkURLHome
        '
        Me.LinkURLHome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkURLHome.Location = New System.Drawing.Point(112, 200)
        Me.LinkURLHome.Name = "LinkURLHome"
        Me.LinkURLHome.Size = New System.Drawing.Size(304, 24)
        Me.LinkURLHome.TabIndex = 27
        Me.LinkURLHome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLicense
        '
        Me.lblLicense.Location = New System.Drawing.Point(16, 48)
        Me.lblLicense.Name = "lblLicense"
        Me.lblLicense.Size = New System.Drawing.Size(304, 16)
        Me.lblLicense.TabIndex = 31
        '
        'frmAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(470, 316)
        Me.Controls.Add(Me.lblLicense)
        Me.Controls.Add(Me.LinkEULA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LinkURLHome)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblProgram)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About Image Grabber"
        Me.ResumeLayout(False)

    End Sub

End Class
