Option Explicit On 

Partial Class frmCopyWindow
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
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
    Friend WithEvents btnFormMode As System.Windows.Forms.Button
    Friend WithEvents btnCopyWindow As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnCopyWeb As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCopyWindow))
        Me.btnFormMode = New System.Windows.Forms.Button
        Me.btnCopyWindow = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCopyWeb = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnFormMode
        '
        Me.btnFormMode.BackColor = System.Drawing.SystemColors.Control
        Me.btnFormMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFormMode.Location = New System.Drawing.Point(32, 136)
        Me.btnFormMode.Name = "btnFormMode"
        Me.btnFormMode.Size = New System.Drawing.Size(272, 24)
        Me.btnFormMode.TabIndex = 37
        Me.btnFormMode.Text = "Cancel"
        '
        'btnCopyWindow
        '
        Me.btnCopyWindow.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnCopyWindow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopyWindow.Location = New System.Drawing.Point(32, 88)
        Me.btnCopyWindow.Name = "btnCopyWindow"
        Me.btnCopyWindow.Size = New System.Drawing.Size(136, 32)
        Me.btnCopyWindow.TabIndex = 36
        Me.btnCopyWindow.Text = "Copy Screen"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(288, 16)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "1) Open the Screen, Window or Webpage to be copied."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCopyWeb
        '
        Me.btnCopyWeb.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnCopyWeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopyWeb.Location = New System.Drawing.Point(176, 88)
        Me.btnCopyWeb.Name = "btnCopyWeb"
        Me.btnCopyWeb.Size = New System.Drawing.Size(128, 32)
        Me.btnCopyWeb.TabIndex = 40
        Me.btnCopyWeb.Text = "Copy Webpage"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(296, 16)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "3) Press ""Copy Webpage""  to capture an entire webpage."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(264, 16)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "2) Press ""Copy Screen""  to capture screenshot, or"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(320, 64)
        Me.Panel1.TabIndex = 43
        '
        'frmCopyWindow
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(344, 174)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCopyWeb)
        Me.Controls.Add(Me.btnFormMode)
        Me.Controls.Add(Me.btnCopyWindow)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmCopyWindow"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Capture Screen"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
