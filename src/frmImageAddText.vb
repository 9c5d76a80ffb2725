' Lets the user style the text in TextBox1 (font, colour, back colour, alignment) and choose
' whether it goes above or below. Add Text and Cancel both hide the form rather than close it.
' Before hiding, they leave the outcome in the public fields mblnAddText and mintOptLocate. Option
' Compare Text makes the alignment names match regardless of case.
Option Compare Text
Option Strict Off
Option Explicit On

Public Class frmImageAddText
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Add Text sets this True and Cancel sets it False, just before the form hides.
    ''' </summary>
    Public mblnAddText As Boolean
    ''' <summary>
    ''' 0 means above and 1 means below. If neither option is checked, the earlier value is kept,
    ''' which is 0 on a new form.
    ''' </summary>
    Public mintOptLocate As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmImageAddText_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.TextBox1.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Left
        ' Shows "Left" so the combo agrees with the alignment set on the line before.
        Me.cboTextAlign.Text = "Left"

    End Sub

    Private Sub btnTextBackColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTextBackColor.Click

        Dim dGetColor As New ColorDialog
        With dGetColor
            .AllowFullOpen = False
        End With

        With ColorDialog1
            .ShowHelp = True
            .Color = Me.TextBox1.BackColor
            If .ShowDialog() = DialogResult.OK Then
                Me.TextBox1.BackColor = .Color
            End If
        End With

    End Sub

    Private Sub btnTextFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTextFont.Click

        With Me.FontDialog1
            ' ShowColor lets the dialog return a colour, which is copied into the text's fore
            ' colour.
            Me.FontDialog1.ShowColor = True
            .Font = Me.TextBox1.Font
            .Color = Me.TextBox1.ForeColor

            ' Cancel leaves font and colour unchanged.
            If Me.FontDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Else
                Me.TextBox1.Font = Me.FontDialog1.Font
                Me.TextBox1.ForeColor = Me.FontDialog1.Color
            End If
        End With

    End Sub

    Private Sub btnAddText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddText.Click

        mblnAddText = True
        If Me.optAbove.Checked = True Then
            mintOptLocate = 0
        End If
        If Me.optBelow.Checked = True Then
            mintOptLocate = 1
        End If
        ' Hiding keeps the instance and its fields readable afterwards.
        Me.Hide()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        mblnAddText = False
        Me.Hide()

    End Sub

    Private Sub cboTextAlign_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTextAlign.SelectedIndexChanged

        With Me.cboTextAlign
            ' Case-insensitive here, so "center" matches "Center".
            Select Case .Text
                Case Is = "Left"
                    Me.TextBox1.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Left
                Case Is = "Center"
                    Me.TextBox1.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Center
                Case Is = "Right"
                    Me.TextBox1.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Right
                ' Any other text falls back to Center, not Left.
                Case Else
                    Me.TextBox1.SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Center
            End Select
        End With

    End Sub
End Class
