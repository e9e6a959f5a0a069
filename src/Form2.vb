''' <summary>
''' Docks this form under the default Form1 instance when it loads, sharing Form1's left edge and
''' width.
''' </summary>
Public Class Form2
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Place window below interface
        Me.Top = My.Forms.Form1.Top + My.Forms.Form1.Height
        ' These values are read once at load, so later moves or resizes of Form1 are not followed.
        Me.Left = My.Forms.Form1.Left
        Me.Width = My.Forms.Form1.Width
    End Sub
End Class
