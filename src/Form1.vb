''' <summary>
''' Collects the run's parameters in text boxes laid out in three columns, and starts, stops or
''' continues the run through the shared INKEY string. Load places every box and label, fills the
''' 16-entry QBcolor palette and hides the controls tied to the TMOND switch and to the C4 box. The
''' parameter handlers set the shared initc to 1 when their box is edited or clicked, and some clamp
''' or toggle the value first. Start shows Form2 and Form3 and calls Main from inside its click
''' handler, so Main runs on the UI thread and other clicks are handled only when Main lets the
''' message loop run.
''' </summary>
Public Class Form1
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Top = 10
        Me.Left = 10
        LMesg1.Text = ""
        Tsun.Visible = False
        Lsun.Visible = False
        Ttotstar.Visible = False
        Ltotstar.Visible = False
        ' Form2's angle controls are hidden through Form2's default instance before Form2 is
        ' shown.
        Form2.LAngle.Visible = False
        Form2.TAngle.Visible = False
        ' These eight controls start hidden only when the switch reads "Off" at load; TMOND_Click
        ' shows or hides the same eight afterwards.
        If TMOND.Text = "Off" Then
            La0.Visible = False
            Ta0.Visible = False
            LMinit.Visible = False
            TMinit.Visible = False
            Lloop.Visible = False
            TLoop.Visible = False
            Lerror.Visible = False
            Terror.Visible = False
        End If
        ' TC4 and its label appear only when Tcurve holds 4 or 6.
        TC4.Visible = False
        LC4.Visible = False
        Command_Continue.Visible = False

        ' Indices 0 to 15 follow the classic QBasic color numbering, so a QBasic color number can
        ' index QBcolor directly.
        QBcolor(0) = Color.Black
        QBcolor(1) = Color.Blue
        QBcolor(2) = Color.Green
        QBcolor(3) = Color.Cyan
        QBcolor(4) = Color.DarkRed
        QBcolor(5) = Color.DarkMagenta
        QBcolor(6) = Color.Brown
        QBcolor(7) = Color.LightGray
        QBcolor(8) = Color.DarkGray
        QBcolor(9) = Color.LightBlue
        QBcolor(10) = Color.LightGreen
        QBcolor(11) = Color.LightCyan
        QBcolor(12) = Color.Red
        QBcolor(13) = Color.Magenta
        QBcolor(14) = Color.Yellow
        QBcolor(15) = Color.White
        ' Boxes sit in three columns at x = 60, 152 and 244. Each label is right-aligned to end
        ' lsinm = 5 pixels left of its box, so a 40-wide label beside a box at 60 gets Left = 15.
        Dim lsinm, deltay, yrinput, xsinput, xginput As Integer
        Dim xrinput As Integer = 60
        xsinput = xrinput + 92
        xginput = xsinput + 92
        lsinm = 5
        yrinput = 90
        deltay = 34
        Tnring.Left = xrinput
        Tmethode.Left = xrinput
        TBH.Left = xrinput
        TMOND.Left = xrinput
        TC4.Left = xrinput
        Tnstar.Left = xsinput
        Tv.Left = xsinput
        Tcurve.Left = xsinput
        Ta0.Left = xsinput
        TLoop.Left = xsinput
        Tsun.Left = xginput
        Ttotstar.Left = xginput
        Tnstep.Left = xginput
        TEdisk.Left = xginput
        TMinit.Left = xginput
        Terror.Left = xginput

        Lnring.Left = xrinput - Lnring.Width - lsinm
        Lmethode.Left = xrinput - Lmethode.Width - lsinm
        LBH.Left = xrinput - LBH.Width - lsinm
        LMOND.Left = xrinput - LMOND.Width - lsinm
        LC4.Left = xrinput - LC4.Width - lsinm
        Lnstar.Left = xsinput - Lnstar.Width - lsinm
        Lv.Left = xsinput - Lv.Width - lsinm
        Lcurve.Left = xsinput - Lcurve.Width - lsinm
        La0.Left = xsinput - La0.Width - lsinm
        Lloop.Left = xsinput - Lloop.Width - lsinm
        Lsun.Left = xginput - Lsun.Width - lsinm
        Ltotstar.Left = xginput - Ltotstar.Width - lsinm
        Lnstep.Left = xginput - Lnstep.Width - lsinm
        LEdisk.Left = xginput - LEdisk.Width - lsinm
        LMinit.Left = xginput - LMinit.Width - lsinm
        Lerror.Left = xginput - Lerror.Width - lsinm
        ' Rows are deltay = 34 apart from y = 90, giving 90, 124, 158, 192 and 226, and labels sit
        ' one pixel lower than their boxes. Tsun alone sits a row above the grid at 56, with its
        ' label at 55.
        Tnring.Top = yrinput
        Tnstar.Top = yrinput
        Tsun.Top = yrinput - deltay
        Ttotstar.Top = yrinput
        Lnring.Top = yrinput + 1
        Lnstar.Top = yrinput + 1
        Lsun.Top = yrinput - deltay - 1
        Ltotstar.Top = yrinput + 1

        yrinput = yrinput + deltay
        Tmethode.Top = yrinput
        Tv.Top = yrinput
        Tnstep.Top = yrinput
        Lmethode.Top = yrinput + 1
        Lv.Top = yrinput + 1
        Lnstep.Top = yrinput + 1

        yrinput = yrinput + deltay
        TBH.Top = yrinput
        Tcurve.Top = yrinput
        TEdisk.Top = yrinput
        LBH.Top = yrinput + 1
        Lcurve.Top = yrinput + 1
        LEdisk.Top = yrinput + 1

        yrinput = yrinput + deltay
        TMOND.Top = yrinput
        Ta0.Top = yrinput
        TMinit.Top = yrinput
        LMOND.Top = yrinput + 1
        La0.Top = yrinput + 1
        LMinit.Top = yrinput + 1

        yrinput = yrinput + deltay
        TC4.Top = yrinput
        TLoop.Top = yrinput
        Terror.Top = yrinput
        LC4.Top = yrinput + 1
        Lloop.Top = yrinput + 1
        Lerror.Top = yrinput + 1

    End Sub

    Private Sub Command_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command_Start.Click
        ' The button's caption is copied into INKEY, so only a caption of "Start" launches a run.
        INKEY = Command_Start.Text
        If INKEY = "Start" Then
            Form2.Visible = True
            Form3.Visible = True
            ' Start is hidden before Main is called, so it can't be clicked again while the run is
            ' going.
            Command_Start.Visible = False
            Command_End.Visible = True
            Call Main()
        End If
    End Sub
    Private Sub Command_End_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command_End.Click
        ' With the caption "Stop" the click only writes INKEY; any other caption ends the whole
        ' process with End.
        If Command_End.Text = "Stop" Then
            INKEY = "Stop"
        Else
            INKEY = "End"
            End
        End If

    End Sub

    Private Sub Command_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command_Continue.Click
        ' Whatever caption the Continue button carries becomes INKEY.
        INKEY = Command_Continue.Text
    End Sub

    Private Sub Tnring_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tnring.TextChanged
        initc = 1
    End Sub

    Private Sub Ta0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ta0.TextChanged
        initc = 1
    End Sub

    Private Sub TBH_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBH.TextChanged
        initc = 1
    End Sub

    Private Sub TBH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBH.Click
        ' An empty box becomes "0", and a zero value becomes 1. Any other number is left
        ' unchanged; text that is no number reads as 0, as Main reads it.
        If TBH.Text = "" Then
            ' Writing the text raises TBH_TextChanged, which sets initc, so this branch marks a
            ' change too.
            TBH.Text = "0"
        Else
            If Val(TBH.Text) = 0 Then TBH.Text = 1
            initc = 1
        End If
    End Sub

    Private Sub Tcurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tcurve.Click
        initc = 1
    End Sub

    Private Sub Tcurve_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tcurve.TextChanged

        ' Zero, negative or non-numeric text is ignored, and initc keeps its value.
        If Val(Tcurve.Text) > 0 Then
            ' Writing 6 back raises this handler again. The nested pass sees 6 and does the full
            ' update, then the outer pass repeats it, so typing "9" ends with Tcurve "6", LC4 "C6
            ' con" and TC4 "3".
            If Val(Tcurve.Text) > 6 Then Tcurve.Text = 6
            If Val(Tcurve.Text) = 4 Or Val(Tcurve.Text) = 6 Then
                TC4.Visible = True
                LC4.Visible = True
                If Val(Tcurve.Text) = 4 Then
                    LC4.Text = "C4 con"
                    ' Setting TC4.Text also raises TC4_TextChanged. Each choice of 4 or 6 resets
                    ' TC4 to its default, overwriting any earlier entry.
                    TC4.Text = "0.1"
                End If
                If Val(Tcurve.Text) = 6 Then
                    LC4.Text = "C6 con"
                    TC4.Text = "3"
                End If
            Else
                TC4.Visible = False
                LC4.Visible = False
            End If
            initc = 1
        End If

    End Sub

    Private Sub TEdisk_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEdisk.TextChanged
        ' Writing the clamped value raises this handler again: "25" becomes "10", and the nested
        ' pass sets initc.
        If Val(TEdisk.Text) > 10 Then TEdisk.Text = 10
        initc = 1
    End Sub

    Private Sub TLoop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TLoop.Click
        initc = 1
    End Sub

    Private Sub Tmethode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tmethode.TextChanged
        initc = 1
    End Sub
    Private Sub TMinit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMinit.Click
        ' Any text other than "Yes" becomes "Yes".
        If TMinit.Text = "Yes" Then
            TMinit.Text = "No"
        Else
            TMinit.Text = "Yes"
        End If
        initc = 1
    End Sub
    Private Sub TMOND_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMOND.Click
        ' Any text other than "On" switches to "On" and shows the eight controls hidden at load.
        If TMOND.Text = "On" Then
            TMOND.Text = "Off"
            La0.Visible = False
            Ta0.Visible = False
            LMinit.Visible = False
            TMinit.Visible = False
            Lloop.Visible = False
            TLoop.Visible = False
            Lerror.Visible = False
            Terror.Visible = False
        Else
            TMOND.Text = "On"
            La0.Visible = True
            Ta0.Visible = True
            LMinit.Visible = True
            TMinit.Visible = True
            Lloop.Visible = True
            TLoop.Visible = True
            Lerror.Visible = True
            Terror.Visible = True
        End If
        initc = 1
    End Sub

    Private Sub Tnstar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tnstar.TextChanged
        initc = 1
    End Sub

    Private Sub Tnstep_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tnstep.TextChanged
        initc = 1
    End Sub

    Private Sub Tv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tv.TextChanged
        initc = 1
    End Sub

    Private Sub TC4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TC4.TextChanged
        initc = 1
    End Sub

End Class
