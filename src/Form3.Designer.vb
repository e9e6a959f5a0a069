<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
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
        Me.T0 = New System.Windows.Forms.Label()
        Me.T1 = New System.Windows.Forms.Label()
        Me.T2 = New System.Windows.Forms.Label()
        Me.T3 = New System.Windows.Forms.Label()
        Me.T7 = New System.Windows.Forms.Label()
        Me.T6 = New System.Windows.Forms.Label()
        Me.T5 = New System.Windows.Forms.Label()
        Me.T4 = New System.Windows.Forms.Label()
        Me.T11 = New System.Windows.Forms.Label()
        Me.T10 = New System.Windows.Forms.Label()
        Me.T9 = New System.Windows.Forms.Label()
        Me.T8 = New System.Windows.Forms.Label()
        Me.T12 = New System.Windows.Forms.Label()
        Me.T14 = New System.Windows.Forms.Label()
        Me.T13 = New System.Windows.Forms.Label()
        Me.T19 = New System.Windows.Forms.Label()
        Me.T18 = New System.Windows.Forms.Label()
        Me.T17 = New System.Windows.Forms.Label()
        Me.T16 = New System.Windows.Forms.Label()
        Me.T15 = New System.Windows.Forms.Label()
        Me.T29 = New System.Windows.Forms.Label()
        Me.T28 = New System.Windows.Forms.Label()
        Me.T27 = New System.Windows.Forms.Label()
        Me.T26 = New System.Windows.Forms.Label()
        Me.T25 = New System.Windows.Forms.Label()
        Me.T24 = New System.Windows.Forms.Label()
        Me.T23 = New System.Windows.Forms.Label()
        Me.T22 = New System.Windows.Forms.Label()
        Me.T21 = New System.Windows.Forms.Label()
        Me.T20 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'T0
        '
        Me.T0.AutoSize = True
        Me.T0.Location = New System.Drawing.Point(22, 0)
        Me.T0.Name = "T0"
        Me.T0.Size = New System.Drawing.Size(20, 13)
        Me.T0.TabIndex = 11
        Me.T0.Text = "T0"
        '
        'T1
        '
        Me.T1.AutoSize = True
        Me.T1.Location = New System.Drawing.Point(78, 0)
        Me.T1.Name = "T1"
        Me.T1.Size = New System.Drawing.Size(20, 13)
        Me.T1.TabIndex = 12
        Me.T1.Text = "T1"
        '
        'T2
        '
        Me.T2.AutoSize = True
        Me.T2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T2.Location = New System.Drawing.Point(135, 0)
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(20, 13)
        Me.T2.TabIndex = 13
        Me.T2.Text = "T2"
        '
        'T3
        '
        Me.T3.AutoSize = True
        Me.T3.Location = New System.Drawing.Point(197, 0)
        Me.T3.Name = "T3"
        Me.T3.Size = New System.Drawing.Size(20, 13)
        Me.T3.TabIndex = 14
        Me.T3.Text = "T3"
        '
        'T7
        '
        Me.T7.AutoSize = True
        Me.T7.Location = New System.Drawing.Point(135, 26)
        Me.T7.Name = "T7"
        Me.T7.Size = New System.Drawing.Size(20, 13)
        Me.T7.TabIndex = 18
        Me.T7.Text = "T7"
        '
        'T6
        '
        Me.T6.AutoSize = True
        Me.T6.Location = New System.Drawing.Point(78, 26)
        Me.T6.Name = "T6"
        Me.T6.Size = New System.Drawing.Size(20, 13)
        Me.T6.TabIndex = 17
        Me.T6.Text = "T6"
        '
        'T5
        '
        Me.T5.AutoSize = True
        Me.T5.Location = New System.Drawing.Point(22, 26)
        Me.T5.Name = "T5"
        Me.T5.Size = New System.Drawing.Size(20, 13)
        Me.T5.TabIndex = 16
        Me.T5.Text = "T5"
        '
        'T4
        '
        Me.T4.AutoSize = True
        Me.T4.Location = New System.Drawing.Point(259, 0)
        Me.T4.Name = "T4"
        Me.T4.Size = New System.Drawing.Size(20, 13)
        Me.T4.TabIndex = 15
        Me.T4.Text = "T4"
        '
        'T11
        '
        Me.T11.AutoSize = True
        Me.T11.Location = New System.Drawing.Point(78, 53)
        Me.T11.Name = "T11"
        Me.T11.Size = New System.Drawing.Size(26, 13)
        Me.T11.TabIndex = 22
        Me.T11.Text = "T11"
        '
        'T10
        '
        Me.T10.AutoSize = True
        Me.T10.Location = New System.Drawing.Point(22, 53)
        Me.T10.Name = "T10"
        Me.T10.Size = New System.Drawing.Size(26, 13)
        Me.T10.TabIndex = 21
        Me.T10.Text = "T10"
        '
        'T9
        '
        Me.T9.AutoSize = True
        Me.T9.Location = New System.Drawing.Point(259, 26)
        Me.T9.Name = "T9"
        Me.T9.Size = New System.Drawing.Size(20, 13)
        Me.T9.TabIndex = 20
        Me.T9.Text = "T9"
        '
        'T8
        '
        Me.T8.AutoSize = True
        Me.T8.Location = New System.Drawing.Point(197, 26)
        Me.T8.Name = "T8"
        Me.T8.Size = New System.Drawing.Size(20, 13)
        Me.T8.TabIndex = 19
        Me.T8.Text = "T8"
        '
        'T12
        '
        Me.T12.AutoSize = True
        Me.T12.Location = New System.Drawing.Point(135, 53)
        Me.T12.Name = "T12"
        Me.T12.Size = New System.Drawing.Size(26, 13)
        Me.T12.TabIndex = 23
        Me.T12.Text = "T12"
        '
        'T14
        '
        Me.T14.AutoSize = True
        Me.T14.Location = New System.Drawing.Point(259, 53)
        Me.T14.Name = "T14"
        Me.T14.Size = New System.Drawing.Size(26, 13)
        Me.T14.TabIndex = 25
        Me.T14.Text = "T14"
        '
        'T13
        '
        Me.T13.AutoSize = True
        Me.T13.Location = New System.Drawing.Point(197, 53)
        Me.T13.Name = "T13"
        Me.T13.Size = New System.Drawing.Size(26, 13)
        Me.T13.TabIndex = 24
        Me.T13.Text = "T13"
        '
        'T19
        '
        Me.T19.AutoSize = True
        Me.T19.Location = New System.Drawing.Point(259, 78)
        Me.T19.Name = "T19"
        Me.T19.Size = New System.Drawing.Size(26, 13)
        Me.T19.TabIndex = 30
        Me.T19.Text = "T19"
        '
        'T18
        '
        Me.T18.AutoSize = True
        Me.T18.Location = New System.Drawing.Point(197, 78)
        Me.T18.Name = "T18"
        Me.T18.Size = New System.Drawing.Size(26, 13)
        Me.T18.TabIndex = 29
        Me.T18.Text = "T18"
        '
        'T17
        '
        Me.T17.AutoSize = True
        Me.T17.Location = New System.Drawing.Point(135, 78)
        Me.T17.Name = "T17"
        Me.T17.Size = New System.Drawing.Size(26, 13)
        Me.T17.TabIndex = 28
        Me.T17.Text = "T17"
        '
        'T16
        '
        Me.T16.AutoSize = True
        Me.T16.Location = New System.Drawing.Point(78, 78)
        Me.T16.Name = "T16"
        Me.T16.Size = New System.Drawing.Size(26, 13)
        Me.T16.TabIndex = 27
        Me.T16.Text = "T16"
        '
        'T15
        '
        Me.T15.AutoSize = True
        Me.T15.Location = New System.Drawing.Point(22, 78)
        Me.T15.Name = "T15"
        Me.T15.Size = New System.Drawing.Size(26, 13)
        Me.T15.TabIndex = 26
        Me.T15.Text = "T15"
        '
        'T29
        '
        Me.T29.AutoSize = True
        Me.T29.Location = New System.Drawing.Point(259, 126)
        Me.T29.Name = "T29"
        Me.T29.Size = New System.Drawing.Size(26, 13)
        Me.T29.TabIndex = 40
        Me.T29.Text = "T29"
        '
        'T28
        '
        Me.T28.AutoSize = True
        Me.T28.Location = New System.Drawing.Point(197, 126)
        Me.T28.Name = "T28"
        Me.T28.Size = New System.Drawing.Size(26, 13)
        Me.T28.TabIndex = 39
        Me.T28.Text = "T28"
        '
        'T27
        '
        Me.T27.AutoSize = True
        Me.T27.Location = New System.Drawing.Point(135, 126)
        Me.T27.Name = "T27"
        Me.T27.Size = New System.Drawing.Size(26, 13)
        Me.T27.TabIndex = 38
        Me.T27.Text = "T27"
        '
        'T26
        '
        Me.T26.AutoSize = True
        Me.T26.Location = New System.Drawing.Point(78, 126)
        Me.T26.Name = "T26"
        Me.T26.Size = New System.Drawing.Size(26, 13)
        Me.T26.TabIndex = 37
        Me.T26.Text = "T26"
        '
        'T25
        '
        Me.T25.AutoSize = True
        Me.T25.Location = New System.Drawing.Point(22, 126)
        Me.T25.Name = "T25"
        Me.T25.Size = New System.Drawing.Size(26, 13)
        Me.T25.TabIndex = 36
        Me.T25.Text = "T25"
        '
        'T24
        '
        Me.T24.AutoSize = True
        Me.T24.Location = New System.Drawing.Point(259, 101)
        Me.T24.Name = "T24"
        Me.T24.Size = New System.Drawing.Size(26, 13)
        Me.T24.TabIndex = 35
        Me.T24.Text = "T24"
        '
        'T23
        '
        Me.T23.AutoSize = True
        Me.T23.Location = New System.Drawing.Point(197, 101)
        Me.T23.Name = "T23"
        Me.T23.Size = New System.Drawing.Size(26, 13)
        Me.T23.TabIndex = 34
        Me.T23.Text = "T23"
        '
        'T22
        '
        Me.T22.AutoSize = True
        Me.T22.Location = New System.Drawing.Point(135, 101)
        Me.T22.Name = "T22"
        Me.T22.Size = New System.Drawing.Size(26, 13)
        Me.T22.TabIndex = 33
        Me.T22.Text = "T22"
        '
        'T21
        '
        Me.T21.AutoSize = True
        Me.T21.Location = New System.Drawing.Point(78, 101)
        Me.T21.Name = "T21"
        Me.T21.Size = New System.Drawing.Size(26, 13)
        Me.T21.TabIndex = 32
        Me.T21.Text = "T21"
        '
        'T20
        '
        Me.T20.AutoSize = True
        Me.T20.Location = New System.Drawing.Point(22, 101)
        Me.T20.Name = "T20"
        Me.T20.Size = New System.Drawing.Size(26, 13)
        Me.T20.TabIndex = 31
        Me.T20.Text = "T20"
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(382, 478)
        Me.Controls.Add(Me.T29)
        Me.Controls.Add(Me.T28)
        Me.Controls.Add(Me.T27)
        Me.Controls.Add(Me.T26)
        Me.Controls.Add(Me.T25)
        Me.Controls.Add(Me.T24)
        Me.Controls.Add(Me.T23)
        Me.Controls.Add(Me.T22)
        Me.Controls.Add(Me.T21)
        Me.Controls.Add(Me.T20)
        Me.Controls.Add(Me.T19)
        Me.Controls.Add(Me.T18)
        Me.Controls.Add(Me.T17)
        Me.Controls.Add(Me.T16)
        Me.Controls.Add(Me.T15)
        Me.Controls.Add(Me.T14)
        Me.Controls.Add(Me.T13)
        Me.Controls.Add(Me.T12)
        Me.Controls.Add(Me.T11)
        Me.Controls.Add(Me.T10)
        Me.Controls.Add(Me.T9)
        Me.Controls.Add(Me.T8)
        Me.Controls.Add(Me.T7)
        Me.Controls.Add(Me.T6)
        Me.Controls.Add(Me.T5)
        Me.Controls.Add(Me.T4)
        Me.Controls.Add(Me.T3)
        Me.Controls.Add(Me.T2)
        Me.Controls.Add(Me.T1)
        Me.Controls.Add(Me.T0)
        Me.Name = "Form3"
        Me.Text = "Print Display"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents T0 As System.Windows.Forms.Label
    Friend WithEvents T1 As System.Windows.Forms.Label
    Friend WithEvents T2 As System.Windows.Forms.Label
    Friend WithEvents T3 As System.Windows.Forms.Label
    Friend WithEvents T7 As System.Windows.Forms.Label
    Friend WithEvents T6 As System.Windows.Forms.Label
    Friend WithEvents T5 As System.Windows.Forms.Label
    Friend WithEvents T4 As System.Windows.Forms.Label
    Friend WithEvents T11 As System.Windows.Forms.Label
    Friend WithEvents T10 As System.Windows.Forms.Label
    Friend WithEvents T9 As System.Windows.Forms.Label
    Friend WithEvents T8 As System.Windows.Forms.Label
    Friend WithEvents T12 As System.Windows.Forms.Label
    Friend WithEvents T14 As System.Windows.Forms.Label
    Friend WithEvents T13 As System.Windows.Forms.Label
    Friend WithEvents T19 As System.Windows.Forms.Label
    Friend WithEvents T18 As System.Windows.Forms.Label
    Friend WithEvents T17 As System.Windows.Forms.Label
    Friend WithEvents T16 As System.Windows.Forms.Label
    Friend WithEvents T15 As System.Windows.Forms.Label
    Friend WithEvents T29 As System.Windows.Forms.Label
    Friend WithEvents T28 As System.Windows.Forms.Label
    Friend WithEvents T27 As System.Windows.Forms.Label
    Friend WithEvents T26 As System.Windows.Forms.Label
    Friend WithEvents T25 As System.Windows.Forms.Label
    Friend WithEvents T24 As System.Windows.Forms.Label
    Friend WithEvents T23 As System.Windows.Forms.Label
    Friend WithEvents T22 As System.Windows.Forms.Label
    Friend WithEvents T21 As System.Windows.Forms.Label
    Friend WithEvents T20 As System.Windows.Forms.Label
End Class
