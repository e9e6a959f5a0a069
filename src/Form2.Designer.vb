<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TAngle = New System.Windows.Forms.TextBox()
        Me.LAngle = New System.Windows.Forms.Label()
        Me.Tndisp = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Ttime = New System.Windows.Forms.TextBox()
        Me.Ttest = New System.Windows.Forms.TextBox()
        Me.Lcycle = New System.Windows.Forms.Label()
        Me.Tcycle = New System.Windows.Forms.TextBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TAngle
        '
        Me.TAngle.Location = New System.Drawing.Point(96, -1)
        Me.TAngle.Name = "TAngle"
        Me.TAngle.Size = New System.Drawing.Size(69, 20)
        Me.TAngle.TabIndex = 0
        '
        'LAngle
        '
        Me.LAngle.AutoSize = True
        Me.LAngle.Location = New System.Drawing.Point(56, 2)
        Me.LAngle.Name = "LAngle"
        Me.LAngle.Size = New System.Drawing.Size(34, 13)
        Me.LAngle.TabIndex = 1
        Me.LAngle.Text = "Angle"
        '
        'Tndisp
        '
        Me.Tndisp.Location = New System.Drawing.Point(277, -1)
        Me.Tndisp.Name = "Tndisp"
        Me.Tndisp.Size = New System.Drawing.Size(44, 20)
        Me.Tndisp.TabIndex = 2
        Me.Tndisp.Text = "100"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(4, 22)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(300, 300)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'Ttime
        '
        Me.Ttime.Location = New System.Drawing.Point(4, -1)
        Me.Ttime.Name = "Ttime"
        Me.Ttime.Size = New System.Drawing.Size(46, 20)
        Me.Ttime.TabIndex = 4
        '
        'Ttest
        '
        Me.Ttest.Location = New System.Drawing.Point(4, 328)
        Me.Ttest.Name = "Ttest"
        Me.Ttest.Size = New System.Drawing.Size(46, 20)
        Me.Ttest.TabIndex = 5
        Me.Ttest.Text = "Test"
        '
        'Lcycle
        '
        Me.Lcycle.AutoSize = True
        Me.Lcycle.Location = New System.Drawing.Point(93, 331)
        Me.Lcycle.Name = "Lcycle"
        Me.Lcycle.Size = New System.Drawing.Size(33, 13)
        Me.Lcycle.TabIndex = 7
        Me.Lcycle.Text = "Cycle"
        '
        'Tcycle
        '
        Me.Tcycle.Location = New System.Drawing.Point(133, 328)
        Me.Tcycle.Name = "Tcycle"
        Me.Tcycle.Size = New System.Drawing.Size(69, 20)
        Me.Tcycle.TabIndex = 6
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(307, 321)
        Me.Controls.Add(Me.Lcycle)
        Me.Controls.Add(Me.Tcycle)
        Me.Controls.Add(Me.Ttest)
        Me.Controls.Add(Me.Ttime)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Tndisp)
        Me.Controls.Add(Me.LAngle)
        Me.Controls.Add(Me.TAngle)
        Me.Name = "Form2"
        Me.Text = "Display Form"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lcycle As System.Windows.Forms.Label
End Class
