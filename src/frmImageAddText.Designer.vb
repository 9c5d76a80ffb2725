Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmImageAddText
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmImageAddText))
		Me.lblMain = New System.Windows.Forms.Label
		Me.FontDialog1 = New System.Windows.Forms.FontDialog
		Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
		Me.btnTextBackColor = New System.Windows.Forms.Button
		Me.btnTextFont = New System.Windows.Forms.Button
		Me.btnAddText = New System.Windows.Forms.Button
		Me.btnCancel = New System.Windows.Forms.Button
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.optBelow = New System.Windows.Forms.RadioButton
		Me.optAbove = New System.Windows.Forms.RadioButton
		Me.cboTextAlign = New System.Windows.Forms.ComboBox
		Me.TextBox1 = New System.Windows.Forms.RichTextBox
		Me.lbltxtbox = New System.Windows.Forms.Label
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.SuspendLayout()
		'
		'lblMain
		'
		Me.lblMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMain.ForeColor = System.Drawing.Color.Blue
		Me.lblMain.Location = New System.Drawing.Point(40, 16)
		Me.lblMain.Name = "lblMain"
		Me.lblMain.Size = New System.Drawing.Size(520, 24)
		Me.lblMain.TabIndex = 14
		Me.lblMain.Text = "Add Text To Image"
		Me.lblMain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'btnTextBackColor
		'
		Me.btnTextBackColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
		Me.btnTextBackColor.BackColor = System.Drawing.SystemColors.Control
		Me.btnTextBackColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnTextBackColor.Location = New System.Drawing.Point(40, 224)
		Me.btnTextBackColor.Name = "btnTextBackColor"
		Me.btnTextBackColor.Size = New System.Drawing.Size(120, 24)
		Me.btnTextBackColor.TabIndex = 51
		Me.btnTextBackColor.Text = "Background Color"
		'
		'btnTextFont
		'
		Me.btnTextFont.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
		Me.btnTextFont.BackColor = System.Drawing.SystemColors.Control
		Me.btnTextFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnTextFont.Location = New System.Drawing.Point(40, 192)
		Me.btnTextFont.Name = "btnTextFont"
		Me.btnTextFont.Size = New System.Drawing.Size(120, 24)
		Me.btnTextFont.TabIndex = 50
		Me.btnTextFont.Text = "Font"
		'
		'btnAddText
		'
		Me.btnAddText.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.btnAddText.BackColor = System.Drawing.SystemColors.Control
		Me.btnAddText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnAddText.Location = New System.Drawing.Point(224, 272)
		Me.btnAddText.Name = "btnAddText"
		Me.btnAddText.Size = New System.Drawing.Size(168, 24)
		Me.btnAddText.TabIndex = 54
		Me.btnAddText.Text = "Add Text"
		'
		'btnCancel
		'
		Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
		Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnCancel.Location = New System.Drawing.Point(224, 304)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(168, 24)
		Me.btnCancel.TabIndex = 55
		Me.btnCancel.Text = "Cancel"
		'
		'GroupBox1
		'
		Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox1.Controls.Add(Me.optBelow)
		Me.GroupBox1.Controls.Add(Me.optAbove)
		Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox1.Location = New System.Drawing.Point(176, 184)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(248, 56)
		Me.GroupBox1.TabIndex = 56
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Text Placement"
		'
		'optBelow
		'
		Me.optBelow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.optBelow.Checked = True
		Me.optBelow.Location = New System.Drawing.Point(128, 24)
		Me.optBelow.Name = "optBelow"
		Me.optBelow.Size = New System.Drawing.Size(96, 24)
		Me.optBelow.TabIndex = 1
		Me.optBelow.TabStop = True
		Me.optBelow.Text = "Below Image"
		'
		'optAbove
		'
		Me.optAbove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.optAbove.Location = New System.Drawing.Point(16, 24)
		Me.optAbove.Name = "optAbove"
		Me.optAbove.Size = New System.Drawing.Size(96, 24)
		Me.optAbove.TabIndex = 0
		Me.optAbove.Text = "Above Image"
		'
		'cboTextAlign
		'
		Me.cboTextAlign.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.cboTextAlign.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboTextAlign.Items.AddRange(New Object() {"Left", "Center", "Right"})
		Me.cboTextAlign.Location = New System.Drawing.Point(16, 24)
		Me.cboTextAlign.Name = "cboTextAlign"
		Me.cboTextAlign.Size = New System.Drawing.Size(80, 23)
		Me.cboTextAlign.TabIndex = 57
		'
		'TextBox1
		'
		Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.TextBox1.AutoSize = True
		Me.TextBox1.Location = New System.Drawing.Point(32, 112)
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Size = New System.Drawing.Size(536, 64)
		Me.TextBox1.TabIndex = 58
		Me.TextBox1.Text = ""
		'
		'lbltxtbox
		'
		Me.lbltxtbox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.lbltxtbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbltxtbox.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbltxtbox.Location = New System.Drawing.Point(184, 88)
		Me.lbltxtbox.Name = "lbltxtbox"
		Me.lbltxtbox.Size = New System.Drawing.Size(232, 16)
		Me.lbltxtbox.TabIndex = 59
		Me.lbltxtbox.Text = "Enter your text in the box below."
		Me.lbltxtbox.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.cboTextAlign)
		Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox2.Location = New System.Drawing.Point(440, 184)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(120, 56)
		Me.GroupBox2.TabIndex = 60
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Text Alignment"
		'
		'frmImageAddText
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.AutoScroll = True
		Me.BackColor = System.Drawing.SystemColors.ControlLight
		Me.ClientSize = New System.Drawing.Size(600, 368)
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.lbltxtbox)
		Me.Controls.Add(Me.TextBox1)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnAddText)
		Me.Controls.Add(Me.btnTextBackColor)
		Me.Controls.Add(Me.btnTextFont)
		Me.Controls.Add(Me.lblMain)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.Name = "frmImageAddText"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Add Text"
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox2.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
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

    Friend WithEvents lblMain As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents btnTextBackColor As System.Windows.Forms.Button
    Friend WithEvents btnTextFont As System.Windows.Forms.Button
    Friend WithEvents btnAddText As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optAbove As System.Windows.Forms.RadioButton
    Friend WithEvents optBelow As System.Windows.Forms.RadioButton
    Friend WithEvents cboTextAlign As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents lbltxtbox As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
#End Region
End Class
