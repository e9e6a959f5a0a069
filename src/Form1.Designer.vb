<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.Command_Start = New System.Windows.Forms.Button()
        Me.Command_Continue = New System.Windows.Forms.Button()
        Me.Command_End = New System.Windows.Forms.Button()
        Me.Ltotstar = New System.Windows.Forms.Label()
        Me.Ttotstar = New System.Windows.Forms.TextBox()
        Me.LMesg1 = New System.Windows.Forms.Label()
        Me.Tnring = New System.Windows.Forms.TextBox()
        Me.Lnring = New System.Windows.Forms.Label()
        Me.Tnstar = New System.Windows.Forms.TextBox()
        Me.Lnstar = New System.Windows.Forms.Label()
        Me.Tnstep = New System.Windows.Forms.TextBox()
        Me.Lnstep = New System.Windows.Forms.Label()
        Me.TBH = New System.Windows.Forms.TextBox()
        Me.LBH = New System.Windows.Forms.Label()
        Me.TEdisk = New System.Windows.Forms.TextBox()
        Me.LEdisk = New System.Windows.Forms.Label()
        Me.Tcurve = New System.Windows.Forms.TextBox()
        Me.Lcurve = New System.Windows.Forms.Label()
        Me.TLoop = New System.Windows.Forms.TextBox()
        Me.Lloop = New System.Windows.Forms.Label()
        Me.TMOND = New System.Windows.Forms.TextBox()
        Me.LMOND = New System.Windows.Forms.Label()
        Me.Tmethode = New System.Windows.Forms.TextBox()
        Me.Lmethode = New System.Windows.Forms.Label()
        Me.TMinit = New System.Windows.Forms.TextBox()
        Me.LMinit = New System.Windows.Forms.Label()
        Me.Tv = New System.Windows.Forms.TextBox()
        Me.Lv = New System.Windows.Forms.Label()
        Me.TC4 = New System.Windows.Forms.TextBox()
        Me.LC4 = New System.Windows.Forms.Label()
        Me.Ta0 = New System.Windows.Forms.TextBox()
        Me.La0 = New System.Windows.Forms.Label()
        Me.Terror = New System.Windows.Forms.TextBox()
        Me.Lerror = New System.Windows.Forms.Label()
        Me.Tsun = New System.Windows.Forms.TextBox()
        Me.Lsun = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Command_Start
        '
        Me.Command_Start.Location = New System.Drawing.Point(22, 12)
        Me.Command_Start.Name = "Command_Start"
        Me.Command_Start.Size = New System.Drawing.Size(75, 32)
        Me.Command_Start.TabIndex = 0
        Me.Command_Start.Text = "Start"
        Me.Command_Start.UseVisualStyleBackColor = True
        '
        'Command_Continue
        '
        Me.Command_Continue.Location = New System.Drawing.Point(117, 12)
        Me.Command_Continue.Name = "Command_Continue"
        Me.Command_Continue.Size = New System.Drawing.Size(75, 32)
        Me.Command_Continue.TabIndex = 1
        Me.Command_Continue.Text = "Continue"
        Me.Command_Continue.UseVisualStyleBackColor = True
        '
        'Command_End
        '
        Me.Command_End.Location = New System.Drawing.Point(207, 12)
        Me.Command_End.Name = "Command_End"
        Me.Command_End.Size = New System.Drawing.Size(75, 32)
        Me.Command_End.TabIndex = 2
        Me.Command_End.Text = "End"
        Me.Command_End.UseVisualStyleBackColor = True
        '
        'Ltotstar
        '
        Me.Ltotstar.AutoSize = True
        Me.Ltotstar.Location = New System.Drawing.Point(202, 98)
        Me.Ltotstar.Name = "Ltotstar"
        Me.Ltotstar.Size = New System.Drawing.Size(43, 13)
        Me.Ltotstar.TabIndex = 3
        Me.Ltotstar.Text = "Tot star"
        '
        'Ttotstar
        '
        Me.Ttotstar.Location = New System.Drawing.Point(255, 95)
        Me.Ttotstar.Name = "Ttotstar"
        Me.Ttotstar.Size = New System.Drawing.Size(39, 20)
        Me.Ttotstar.TabIndex = 4
        '
        'LMesg1
        '
        Me.LMesg1.AutoSize = True
        Me.LMesg1.Location = New System.Drawing.Point(15, 59)
        Me.LMesg1.Name = "LMesg1"
        Me.LMesg1.Size = New System.Drawing.Size(39, 13)
        Me.LMesg1.TabIndex = 5
        Me.LMesg1.Text = "Label2"
        '
        'Tnring
        '
        Me.Tnring.Location = New System.Drawing.Point(66, 92)
        Me.Tnring.Name = "Tnring"
        Me.Tnring.Size = New System.Drawing.Size(39, 20)
        Me.Tnring.TabIndex = 7
        Me.Tnring.Text = "10"
        '
        'Lnring
        '
        Me.Lnring.AutoSize = True
        Me.Lnring.Location = New System.Drawing.Point(20, 95)
        Me.Lnring.Name = "Lnring"
        Me.Lnring.Size = New System.Drawing.Size(34, 13)
        Me.Lnring.TabIndex = 6
        Me.Lnring.Text = "# ring"
        '
        'Tnstar
        '
        Me.Tnstar.Location = New System.Drawing.Point(153, 92)
        Me.Tnstar.Name = "Tnstar"
        Me.Tnstar.Size = New System.Drawing.Size(39, 20)
        Me.Tnstar.TabIndex = 9
        Me.Tnstar.Text = "50"
        '
        'Lnstar
        '
        Me.Lnstar.AutoSize = True
        Me.Lnstar.Location = New System.Drawing.Point(114, 95)
        Me.Lnstar.Name = "Lnstar"
        Me.Lnstar.Size = New System.Drawing.Size(34, 13)
        Me.Lnstar.TabIndex = 8
        Me.Lnstar.Text = "# star"
        '
        'Tnstep
        '
        Me.Tnstep.Location = New System.Drawing.Point(255, 124)
        Me.Tnstep.Name = "Tnstep"
        Me.Tnstep.Size = New System.Drawing.Size(39, 20)
        Me.Tnstep.TabIndex = 11
        Me.Tnstep.Text = "1000"
        '
        'Lnstep
        '
        Me.Lnstep.AutoSize = True
        Me.Lnstep.Location = New System.Drawing.Point(204, 124)
        Me.Lnstep.Name = "Lnstep"
        Me.Lnstep.Size = New System.Drawing.Size(37, 13)
        Me.Lnstep.TabIndex = 10
        Me.Lnstep.Text = "# step"
        '
        'TBH
        '
        Me.TBH.Location = New System.Drawing.Point(66, 156)
        Me.TBH.Name = "TBH"
        Me.TBH.Size = New System.Drawing.Size(39, 20)
        Me.TBH.TabIndex = 13
        Me.TBH.Text = "0"
        '
        'LBH
        '
        Me.LBH.AutoSize = True
        Me.LBH.Location = New System.Drawing.Point(15, 156)
        Me.LBH.Name = "LBH"
        Me.LBH.Size = New System.Drawing.Size(39, 13)
        Me.LBH.TabIndex = 12
        Me.LBH.Text = "B Hole"
        '
        'TEdisk
        '
        Me.TEdisk.Location = New System.Drawing.Point(254, 156)
        Me.TEdisk.Name = "TEdisk"
        Me.TEdisk.Size = New System.Drawing.Size(39, 20)
        Me.TEdisk.TabIndex = 15
        Me.TEdisk.Text = "1"
        '
        'LEdisk
        '
        Me.LEdisk.AutoSize = True
        Me.LEdisk.Location = New System.Drawing.Point(202, 163)
        Me.LEdisk.Name = "LEdisk"
        Me.LEdisk.Size = New System.Drawing.Size(46, 13)
        Me.LEdisk.TabIndex = 14
        Me.LEdisk.Text = "Ext Disk"
        '
        'Tcurve
        '
        Me.Tcurve.Location = New System.Drawing.Point(157, 156)
        Me.Tcurve.Name = "Tcurve"
        Me.Tcurve.Size = New System.Drawing.Size(39, 20)
        Me.Tcurve.TabIndex = 17
        Me.Tcurve.Text = "1"
        '
        'Lcurve
        '
        Me.Lcurve.AutoSize = True
        Me.Lcurve.Location = New System.Drawing.Point(107, 159)
        Me.Lcurve.Name = "Lcurve"
        Me.Lcurve.Size = New System.Drawing.Size(44, 13)
        Me.Lcurve.TabIndex = 16
        Me.Lcurve.Text = "curve #"
        '
        'TLoop
        '
        Me.TLoop.Location = New System.Drawing.Point(162, 234)
        Me.TLoop.Name = "TLoop"
        Me.TLoop.Size = New System.Drawing.Size(39, 20)
        Me.TLoop.TabIndex = 19
        Me.TLoop.Text = "0"
        '
        'Lloop
        '
        Me.Lloop.AutoSize = True
        Me.Lloop.Location = New System.Drawing.Point(111, 237)
        Me.Lloop.Name = "Lloop"
        Me.Lloop.Size = New System.Drawing.Size(45, 13)
        Me.Lloop.TabIndex = 18
        Me.Lloop.Text = "loop cnt"
        '
        'TMOND
        '
        Me.TMOND.Location = New System.Drawing.Point(66, 200)
        Me.TMOND.Name = "TMOND"
        Me.TMOND.Size = New System.Drawing.Size(39, 20)
        Me.TMOND.TabIndex = 21
        Me.TMOND.Text = "On"
        '
        'LMOND
        '
        Me.LMOND.AutoSize = True
        Me.LMOND.Location = New System.Drawing.Point(12, 203)
        Me.LMOND.Name = "LMOND"
        Me.LMOND.Size = New System.Drawing.Size(40, 13)
        Me.LMOND.TabIndex = 20
        Me.LMOND.Text = "MOND"
        '
        'Tmethode
        '
        Me.Tmethode.Location = New System.Drawing.Point(66, 121)
        Me.Tmethode.Name = "Tmethode"
        Me.Tmethode.Size = New System.Drawing.Size(39, 20)
        Me.Tmethode.TabIndex = 23
        Me.Tmethode.Text = "1"
        '
        'Lmethode
        '
        Me.Lmethode.AutoSize = True
        Me.Lmethode.Location = New System.Drawing.Point(6, 124)
        Me.Lmethode.Name = "Lmethode"
        Me.Lmethode.Size = New System.Drawing.Size(48, 13)
        Me.Lmethode.TabIndex = 22
        Me.Lmethode.Text = "methode"
        '
        'TMinit
        '
        Me.TMinit.Location = New System.Drawing.Point(254, 196)
        Me.TMinit.Name = "TMinit"
        Me.TMinit.Size = New System.Drawing.Size(39, 20)
        Me.TMinit.TabIndex = 25
        Me.TMinit.Text = "Yes"
        '
        'LMinit
        '
        Me.LMinit.AutoSize = True
        Me.LMinit.Location = New System.Drawing.Point(208, 203)
        Me.LMinit.Name = "LMinit"
        Me.LMinit.Size = New System.Drawing.Size(30, 13)
        Me.LMinit.TabIndex = 24
        Me.LMinit.Text = "M int"
        '
        'Tv
        '
        Me.Tv.Location = New System.Drawing.Point(153, 121)
        Me.Tv.Name = "Tv"
        Me.Tv.Size = New System.Drawing.Size(39, 20)
        Me.Tv.TabIndex = 31
        Me.Tv.Text = "200"
        '
        'Lv
        '
        Me.Lv.AutoSize = True
        Me.Lv.Location = New System.Drawing.Point(125, 124)
        Me.Lv.Name = "Lv"
        Me.Lv.Size = New System.Drawing.Size(13, 13)
        Me.Lv.TabIndex = 30
        Me.Lv.Text = "v"
        '
        'TC4
        '
        Me.TC4.Location = New System.Drawing.Point(66, 237)
        Me.TC4.Name = "TC4"
        Me.TC4.Size = New System.Drawing.Size(39, 20)
        Me.TC4.TabIndex = 29
        Me.TC4.Text = "0.1"
        '
        'LC4
        '
        Me.LC4.AutoSize = True
        Me.LC4.Location = New System.Drawing.Point(19, 241)
        Me.LC4.Name = "LC4"
        Me.LC4.Size = New System.Drawing.Size(41, 13)
        Me.LC4.TabIndex = 28
        Me.LC4.Text = "C4 con"
        '
        'Ta0
        '
        Me.Ta0.Location = New System.Drawing.Point(156, 196)
        Me.Ta0.Name = "Ta0"
        Me.Ta0.Size = New System.Drawing.Size(39, 20)
        Me.Ta0.TabIndex = 27
        Me.Ta0.Text = "8"
        '
        'La0
        '
        Me.La0.AutoSize = True
        Me.La0.Location = New System.Drawing.Point(109, 199)
        Me.La0.Name = "La0"
        Me.La0.Size = New System.Drawing.Size(19, 13)
        Me.La0.TabIndex = 26
        Me.La0.Text = "a0"
        '
        'Terror
        '
        Me.Terror.Location = New System.Drawing.Point(255, 234)
        Me.Terror.Name = "Terror"
        Me.Terror.Size = New System.Drawing.Size(39, 20)
        Me.Terror.TabIndex = 33
        Me.Terror.Text = "10000"
        '
        'Lerror
        '
        Me.Lerror.AutoSize = True
        Me.Lerror.Location = New System.Drawing.Point(208, 237)
        Me.Lerror.Name = "Lerror"
        Me.Lerror.Size = New System.Drawing.Size(28, 13)
        Me.Lerror.TabIndex = 32
        Me.Lerror.Text = "error"
        '
        'Tsun
        '
        Me.Tsun.Location = New System.Drawing.Point(255, 56)
        Me.Tsun.Name = "Tsun"
        Me.Tsun.Size = New System.Drawing.Size(39, 20)
        Me.Tsun.TabIndex = 35
        '
        'Lsun
        '
        Me.Lsun.AutoSize = True
        Me.Lsun.Location = New System.Drawing.Point(224, 59)
        Me.Lsun.Name = "Lsun"
        Me.Lsun.Size = New System.Drawing.Size(24, 13)
        Me.Lsun.TabIndex = 34
        Me.Lsun.Text = "sun"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(316, 271)
        Me.Controls.Add(Me.Tsun)
        Me.Controls.Add(Me.Lsun)
        Me.Controls.Add(Me.Terror)
        Me.Controls.Add(Me.Lerror)
        Me.Controls.Add(Me.Tv)
        Me.Controls.Add(Me.Lv)
        Me.Controls.Add(Me.TC4)
        Me.Controls.Add(Me.LC4)
        Me.Controls.Add(Me.Ta0)
        Me.Controls.Add(Me.La0)
        Me.Controls.Add(Me.TMinit)
        Me.Controls.Add(Me.LMinit)
        Me.Controls.Add(Me.Tmethode)
        Me.Controls.Add(Me.Lmethode)
        Me.Controls.Add(Me.TMOND)
        Me.Controls.Add(Me.LMOND)
        Me.Controls.Add(Me.TLoop)
        Me.Controls.Add(Me.Lloop)
        Me.Controls.Add(Me.Tcurve)
        Me.Controls.Add(Me.Lcurve)
        Me.Controls.Add(Me.TEdisk)
        Me.Controls.Add(Me.LEdisk)
        Me.Controls.Add(Me.TBH)
        Me.Controls.Add(Me.LBH)
        Me.Controls.Add(Me.Tnstep)
        Me.Controls.Add(Me.Lnstep)
        Me.Controls.Add(Me.Tnstar)
        Me.Controls.Add(Me.Lnstar)
        Me.Controls.Add(Me.Tnring)
        Me.Controls.Add(Me.Lnring)
        Me.Controls.Add(Me.LMesg1)
        Me.Controls.Add(Me.Ttotstar)
        Me.Controls.Add(Me.Ltotstar)
        Me.Controls.Add(Me.Command_End)
        Me.Controls.Add(Me.Command_Continue)
        Me.Controls.Add(Me.Command_Start)
        Me.Name = "Form1"
        Me.Text = "Control Form"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Command_Start As System.Windows.Forms.Button
    Friend WithEvents Command_Continue As System.Windows.Forms.Button
    Friend WithEvents Command_End As System.Windows.Forms.Button
    Friend WithEvents Ltotstar As System.Windows.Forms.Label
    Friend WithEvents Ttotstar As System.Windows.Forms.TextBox
    Friend WithEvents LMesg1 As System.Windows.Forms.Label
    Friend WithEvents Tnring As System.Windows.Forms.TextBox
    Friend WithEvents Lnring As System.Windows.Forms.Label
    Friend WithEvents Tnstar As System.Windows.Forms.TextBox
    Friend WithEvents Lnstar As System.Windows.Forms.Label
    Friend WithEvents Tnstep As System.Windows.Forms.TextBox
    Friend WithEvents Lnstep As System.Windows.Forms.Label
    Friend WithEvents TBH As System.Windows.Forms.TextBox
    Friend WithEvents LBH As System.Windows.Forms.Label
    Friend WithEvents TEdisk As System.Windows.Forms.TextBox
    Friend WithEvents LEdisk As System.Windows.Forms.Label
    Friend WithEvents Tcurve As System.Windows.Forms.TextBox
    Friend WithEvents Lcurve As System.Windows.Forms.Label
    Friend WithEvents TLoop As System.Windows.Forms.TextBox
    Friend WithEvents Lloop As System.Windows.Forms.Label
    Friend WithEvents TMOND As System.Windows.Forms.TextBox
    Friend WithEvents LMOND As System.Windows.Forms.Label
    Friend WithEvents Tmethode As System.Windows.Forms.TextBox
    Friend WithEvents Lmethode As System.Windows.Forms.Label
    Friend WithEvents TMinit As System.Windows.Forms.TextBox
    Friend WithEvents LMinit As System.Windows.Forms.Label
    Friend WithEvents Tv As System.Windows.Forms.TextBox
    Friend WithEvents Lv As System.Windows.Forms.Label
    Friend WithEvents TC4 As System.Windows.Forms.TextBox
    Friend WithEvents LC4 As System.Windows.Forms.Label
    Friend WithEvents Ta0 As System.Windows.Forms.TextBox
    Friend WithEvents La0 As System.Windows.Forms.Label
    Friend WithEvents Terror As System.Windows.Forms.TextBox
    Friend WithEvents Lerror As System.Windows.Forms.Label
    Friend WithEvents Tsun As System.Windows.Forms.TextBox
    Friend WithEvents Lsun As System.Windows.Forms.Label

End Class
