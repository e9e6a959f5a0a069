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
        Me.components = New System.ComponentModel.Container()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Ttime = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LAngle = New System.Windows.Forms.Label()
        Me.Tndisp = New System.Windows.Forms.TextBox()
        Me.TAngle = New System.Windows.Forms.TextBox()
        Me.Tcycle = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LDensity = New System.Windows.Forms.Label()
        Me.Toplift = New System.Windows.Forms.Label()
        Me.Tdensity = New System.Windows.Forms.Label()
        Me.Tderivd3 = New System.Windows.Forms.Label()
        Me.Ltotstar = New System.Windows.Forms.Label()
        Me.Ttest = New System.Windows.Forms.TextBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.ControlText
        Me.PictureBox1.Location = New System.Drawing.Point(12, 29)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(889, 823)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Ttime
        '
        Me.Ttime.Location = New System.Drawing.Point(1150, 232)
        Me.Ttime.Name = "Ttime"
        Me.Ttime.Size = New System.Drawing.Size(72, 20)
        Me.Ttime.TabIndex = 34
        '
        'Timer1
        '
        '
        'LAngle
        '
        Me.LAngle.AutoSize = True
        Me.LAngle.Location = New System.Drawing.Point(907, 547)
        Me.LAngle.Name = "LAngle"
        Me.LAngle.Size = New System.Drawing.Size(76, 13)
        Me.LAngle.TabIndex = 38
        Me.LAngle.Text = "Angle Radian"
        '
        'Tndisp
        '
        Me.Tndisp.Location = New System.Drawing.Point(1150, 127)
        Me.Tndisp.Name = "Tndisp"
        Me.Tndisp.Size = New System.Drawing.Size(72, 20)
        Me.Tndisp.TabIndex = 46
        Me.Tndisp.Text = "50"
        '
        'TAngle
        '
        Me.TAngle.Location = New System.Drawing.Point(1011, 544)
        Me.TAngle.Name = "TAngle"
        Me.TAngle.Size = New System.Drawing.Size(81, 20)
        Me.TAngle.TabIndex = 51
        '
        'Tcycle
        '
        Me.Tcycle.Location = New System.Drawing.Point(1150, 259)
        Me.Tcycle.Name = "Tcycle"
        Me.Tcycle.Size = New System.Drawing.Size(72, 20)
        Me.Tcycle.TabIndex = 54
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1032, 266)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "Cycle rad or grec"
        '
        'LDensity
        '
        Me.LDensity.AutoSize = True
        Me.LDensity.Location = New System.Drawing.Point(1013, 29)
        Me.LDensity.Name = "LDensity"
        Me.LDensity.Size = New System.Drawing.Size(0, 13)
        Me.LDensity.TabIndex = 55
        '
        'Toplift
        '
        Me.Toplift.BackColor = System.Drawing.Color.Blue
        Me.Toplift.Location = New System.Drawing.Point(928, 396)
        Me.Toplift.Name = "Toplift"
        Me.Toplift.Size = New System.Drawing.Size(191, 23)
        Me.Toplift.TabIndex = 59
        Me.Toplift.Text = "Optical lift in sec"
        Me.Toplift.Visible = False
        '
        'Tdensity
        '
        Me.Tdensity.BackColor = System.Drawing.Color.Red
        Me.Tdensity.ForeColor = System.Drawing.Color.Yellow
        Me.Tdensity.Location = New System.Drawing.Point(928, 264)
        Me.Tdensity.Name = "Tdensity"
        Me.Tdensity.Size = New System.Drawing.Size(191, 23)
        Me.Tdensity.TabIndex = 62
        Me.Tdensity.Text = "Density in Star per pc-sq"
        Me.Tdensity.Visible = False
        '
        'Tderivd3
        '
        Me.Tderivd3.BackColor = System.Drawing.Color.LightYellow
        Me.Tderivd3.Location = New System.Drawing.Point(928, 330)
        Me.Tderivd3.Name = "Tderivd3"
        Me.Tderivd3.Size = New System.Drawing.Size(191, 23)
        Me.Tderivd3.TabIndex = 63
        Me.Tderivd3.Text = "Derivative in Degrees"
        Me.Tderivd3.Visible = False
        '
        'Ltotstar
        '
        Me.Ltotstar.AutoSize = True
        Me.Ltotstar.Location = New System.Drawing.Point(1027, 151)
        Me.Ltotstar.Name = "Ltotstar"
        Me.Ltotstar.Size = New System.Drawing.Size(53, 13)
        Me.Ltotstar.TabIndex = 47
        Me.Ltotstar.Text = "total Stars"
        '
        'Ttest
        '
        Me.Ttest.Location = New System.Drawing.Point(1150, 180)
        Me.Ttest.Name = "Ttest"
        Me.Ttest.Size = New System.Drawing.Size(72, 20)
        Me.Ttest.TabIndex = 70
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1243, 864)
        Me.Controls.Add(Me.Ttest)
        Me.Controls.Add(Me.LAngle)
        Me.Controls.Add(Me.TAngle)
        Me.Controls.Add(Me.Ltotstar)
        Me.Controls.Add(Me.Tderivd3)
        Me.Controls.Add(Me.Tdensity)
        Me.Controls.Add(Me.Toplift)
        Me.Controls.Add(Me.LDensity)
        Me.Controls.Add(Me.Tcycle)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Tndisp)
        Me.Controls.Add(Me.Ttime)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "Form2"
        Me.Text = "Draw Galaxy"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents Ttime As System.Windows.Forms.TextBox
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents LAngle As System.Windows.Forms.Label
    Public WithEvents Tndisp As System.Windows.Forms.TextBox
    Public WithEvents TAngle As System.Windows.Forms.TextBox
    Public WithEvents Tcycle As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents LDensity As System.Windows.Forms.Label
    Public WithEvents Toplift As System.Windows.Forms.Label
    Public WithEvents Tdensity As System.Windows.Forms.Label
    Public WithEvents Tderivd3 As System.Windows.Forms.Label
    Public WithEvents Ltotstar As System.Windows.Forms.Label
    Public WithEvents Ttest As System.Windows.Forms.TextBox
End Class
