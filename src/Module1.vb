''' <summary>
''' Builds a disc galaxy of stars on concentric rings, finds the ring masses that give a chosen
''' rotation curve, and then animates the stars under their mutual gravity. Main reads every setting
''' from the Form1 text boxes and places the stars in x0/y0. It fills faa with the pull of each ring
''' on one star of each ring, and then either solves faa times mm equal to the required pull with
''' SOLVEEQUATIONS or, with MOND on, iterates the masses. It writes a ring table to the Form3 rows
''' through FORMATY and Form3Mesg, sets the start velocities, and passes the shared arrays to
''' METHODE1 or METHODE2, which step the positions and draw them through DISPLAY, Pset and DISPLAY2.
''' Control between these phases runs through the shared INKEY and initc values, which wait loops
''' poll while DoEvents runs.
''' </summary>
Module Module1

    ''' <summary>
    ''' Index 0 of m, x0, y0, vx0 and vy0 is the central body, and star k of ring r is index
    ''' (r-1)*nstar+k. The 1000-sized arrays limit a simulation to 1000 stars, while x0/y0 hold 4000
    ''' for the mass calculation. faa(i,j) is the inward pull of ring j on star 1 of ring i per unit
    ''' star mass. Fields declared without As are Object.
    ''' </summary>
    Public m(1000), vx0(1000), vy0(1000), x0(4000), y0(4000), faa(50, 50)
    Public tdelta, trev, totstar, nstar, G
    Public vx1(1000), vy1(1000), x1(1000), y1(1000)
    Public maxcoef = 0, vvr(50), dist(50), dt, dmax, height1
    ''' <summary>
    ''' istart is 0 when a black hole is present, which brings index 0 into every force sum, plot
    ''' and table, and 1 otherwise. sdt adds up the simulated time that DISPLAY2 turns into a swept
    ''' angle using trev.
    ''' </summary>
    Public mulx, nring, istart, h, sdt, isun, msun
    Public centerx, centery
    ''' <summary>
    ''' These are the stage increments of METHODE2 for stages 0 to 3: ka* are velocity increments (h
    ''' times acceleration) and kb* are position increments (h times velocity).
    ''' </summary>
    Public kax0(1000), kay0(1000), kbx0(1000), kby0(1000)
    Public kax1(1000), kay1(1000), kbx1(1000), kby1(1000)
    Public kax2(1000), kay2(1000), kbx2(1000), kby2(1000)
    Public kax3(1000), kay3(1000), kbx3(1000), kby3(1000)
    ''' <summary>
    ''' mm holds the mass of one star of each ring, with mm(0) the black hole, and vv holds the ring
    ''' speed those masses give. mond selects the sqrt(aN*a0) force law, and mondini selects the
    ''' MOND starting guess.
    ''' </summary>
    Public mond, monda0, mondini, vv(50), vv2(50), mm(50), amax, atarget
    Public z(50), angle0(50), v(50), corr(50)
    Public QBcolor(16) As System.Drawing.Color
    ''' <summary>
    ''' Every wait loop here spins on Application.DoEvents until INKEY or initc changes, then acts
    ''' on the INKEY text (Start, End, Stop, Yes or No).
    ''' </summary>
    Public INKEY As String
    Public trace As Integer
    Public initc As Integer

    Private Const zwart As Integer = 0
    Private Const rood As Integer = 12
    Private Const geel As Integer = 14
    Private Const grijsc As Integer = 7
    Private Const wit As Integer = 15
    Private Const ESC As Integer = 27
    Private Const ENTER As Integer = 13
    Private Const TAB0 As Integer = 9
    Public Const nmesg As Integer = 30
    Private Const lightyear1 As Double = 9.46E+12
    ''' <summary>
    ''' Masses in m0 are divided by this value to print them in units of 10^10 m0.
    ''' </summary>
    Private Const powerten As Double = 10000000000.0

    ''' <summary>
    ''' Each pass sets up, solves the masses, prints the report and runs one simulation. GoTo LOOP1
    ''' restarts the whole setup and rereads every input.
    ''' </summary>
    Public Sub Main()

        Dim ilin, iring, jring
        Dim alpha, anglej, anglei, mid1, mid2, c4, curve, curvein, dangle, ddind, radx, index
        Dim distr, distj, disti, rvr, a0, mgal, transc, loopin, vin, result, vcentral, vxs, vys
        Dim acc, alphaj, alphai, acen, j0, correct1, correct2, ax0, ay0, rsun As Double
        Dim s1, s2, error1, error0, error3, sumx, sumy, bh, mstandard, mextended, pi As Double
        Dim dist2, distance, sumax, sumay, vrel, strx, rrel, stry, lyear, mstart As Double
        ' In VB.NET a Dim list that ends with one As gives that type to every name in the list, so
        ' the names on these lines are Double, Integer, Long or String. Integer targets round Val
        ' results, so trailing = 10/(2*3) becomes 2.
        Dim bol, bolin, initc0, nstepin, trailing, istar, jterm, bhin, methode, methin As Integer
        Dim jstar, j1, j2, nstep, counstar, nringin, nstarin, nextc, cur As Integer
        Dim dmaxly, r0 As Long
        Dim mess, text1, mess2, valstr, mess4, mess5, prompt As String

        trace = 0
        Dim h2height As Integer = Form2.PictureBox1.Height     'height of picture box2
        Dim h2width As Integer = Form2.PictureBox1.Width       'width of picture box2
        ' The bitmap is made once, outside LOOP1, and every run draws on it. Nothing in this
        ' module clears it, so plotted points pile up as trails.
        Dim myBitmap As New System.Drawing.Bitmap(h2width, h2height)

        'main loop

LOOP1:
        ' Every restart passes through here. dmax and monda0 must be reset because later steps
        ' scale them (dmax by bol, monda0 from the a0 input), and without the reset the factors
        ' would compound across runs.
        monda0 = 1.2E-13
        r0 = 25000 : rsun = r0 * lightyear1
        dmaxly = 60000 : dmax = dmaxly * lightyear1
        G = 6.67E-20
        msun = 2.0E+30
        lyear = 31557600.0
        initc = 0
        pi = Math.Atan(1) * 4

        height1 = Form2.PictureBox1.Height     'height of picture box2
        centerx = height1 / 2
        centery = centerx
        ' DISPLAY maps a distance of dmax to 0.4 of the picture height, so the outermost ring
        ' spans 80% of the height. Both centre coordinates come from the height.
        mulx = height1 * 0.5 * 0.8
        Form1.Ttotstar.Visible = True
        Form1.Ltotstar.Visible = True
        Form2.LAngle.Visible = True : Form2.TAngle.Visible = True
        nstar = 50 : nring = 50 : nstep = 1000
        bh = 0 : methode = 1 : counstar = 0 : nextc = 0 : initc0 = 0

        ClsMesg()
        loopin = 0 : c4 = 0

        'nring input 
        nringin = Val(Form1.Tnring.Text)
        ' The per-ring arrays (dist, vvr, mm, faa and z) stop at index 50, hence the clamp. Empty
        ' or non-numeric text gives Val 0, which becomes 1.
        If nringin < 1 Then nringin = 1
        If nringin > 50 Then nringin = 50
        nring = nringin

        If initc0 = 0 Then
            prompt = "# of Rings (Max = 50, Standard = 10) "
            TestTab(prompt, prompt, 52)
        End If
        Form1.Tnring.Text = Str(nring)

        'nstar variable, input and print
        If initc0 = 0 Then
            prompt = "# of Stars per Ring (Standard = 50) "
            TestTab(prompt, prompt, 52)
        End If
        nstarin = Val(Form1.Tnstar.Text)
        ' Fewer than 2 stars, including empty text, keeps the default of 50.
        If nstarin >= 2 Then nstar = nstarin
        totstar = nstar * nring
        Form1.Tnstar.Text = Str(nstar)
        Form1.Ttotstar.Text = Str(totstar)
        ' Above 1000 stars vx0/vy0 cannot hold the start velocities. The total is coloured with
        ' QBcolor(2), the table is still produced, and the simulation is refused further down.
        If totstar <= 1000 Then
            Form1.Ttotstar.ForeColor = QBcolor(zwart)
        Else
            Form1.Ttotstar.ForeColor = QBcolor(2)
            initc0 = 1
        End If
        ' x0/y0 end at index 4000, so beyond that even the mass calculation stops. The run waits
        ' for INKEY, restarts on Start and ends the program on End.
        If totstar > 4000 Then
            mess2 = Str(totstar)
            text1 = "Too many Stars for mass calc (max 4000)" + mess2
            Form1.LMesg1.Text = text1
            INKEY = ""
            Do
                If initc = 1 Then
                    If Form1.Command_Start.Text <> "Start" Then
                        Form1.Command_Start.Text = "Start"
                    End If
                    Form1.Command_Start.Visible = True
                End If
                Application.DoEvents()
            Loop While INKEY = ""
            If INKEY = "Start" Then GoTo LOOP1
            If INKEY = "End" Then End
        End If

        'stepsize input and print
        prompt = "# of steps per revolution (Min = 100)"
        TestTab(prompt, prompt, 52)
        nstepin = Val(Form1.Tnstep.Text)
        ' Below 100 the default of 1000 stays. nstep later divides the sun ring's orbital period
        ' into steps.
        If nstepin >= 100 Then nstep = nstepin
        Form1.Tnstep.Text = Str(nstep)

        'black hole input
        prompt = "Mass factor of Black Hole in center (0 = no BH) "
        TestTab(prompt, prompt, 52)
        bhin = Val(Form1.TBH.Text)
        ' A positive factor puts factor times 10^6 msun in m(0), so 4 gives 8E+36. It also sets
        ' istart to 0 so index 0 takes part in forces, plots and the table.
        If bhin <= 0 Then
            bh = 0
            istart = 1
        Else
            bh = bhin * msun * 1000000
            istart = 0
        End If

        'disc extended input
        bol = 1
        ' INKEY is set to Y so the extended-disc block always runs. bol scales the disc radius, so
        ' 10 turns 60000 into 600000 light years, and values below 1 keep 1.
        INKEY = "Y"
        If UCase(INKEY) = "Y" Then
            prompt = "Scale factor Extended Disc (1 = No, 10 = Standard) "
            TestTab(prompt, prompt, 52)
            bolin = Val(Form1.TEdisk.Text) ' TEdisk = Disc extended outside ring
            If bolin >= 1 Then bol = bolin
            dmax = dmax * bol
            dmaxly = dmaxly * bol
        End If

        'Velocity input
        result = 200
        If nring > 0 Then
            prompt = "v in km/sec (Min = 100, Max = 400) "
            TestTab(prompt, prompt, 52)
            vin = Val(Form1.Tv.Text)       ' input in km/sec  
            If vin > 0 Then cur = 1 Else cur = -1 ' cur = 1 or -1 depending on input clockwise or not
            ' The magnitude is clamped to 100..400. An input of -250 gives cur -1 and result 250,
            ' and the box shows -250. An input of 0 gives cur -1 and result 100.
            result = Math.Abs(vin)
            If result < 100 Then result = 100
            If result > 400 Then result = 400
            Form1.Tv.Text = Str(result * cur)
        End If

        'Integration methode input integer 1 to 2
        prompt = "Integration methode 1 or 2"
        methin = Val(Form1.Tmethode.Text)
        ' Only 1 or 2 is accepted; any other value keeps methode 1.
        If methin = 1 Or methin = 2 Then methode = methin
        TestTab(prompt, prompt, 52)

        'Galaxy curve input
        curve = 2
        ' A single ring has no curve shape to follow, so curve 1 (flat) is forced below.
        If nring > 1 Then
            prompt = "Galaxy rotation curve 1 to 6"
            ' Empty text, text that is no number and values outside 1 to 6 keep curve 2.
            curvein = Val(Form1.Tcurve.Text)
            If curvein >= 1 And curvein <= 6 Then
                curve = curvein
            End If
            Form1.Tcurve.Text = Str(curve)
            TestTab(prompt, prompt, 52)
            ' c4 sets how fast the outer part of curves 4 and 6 decays. Val gives 0 for empty
            ' text, and then those outer values stay at the full result or mstart.
            c4 = Val(Form1.TC4.Text)
        Else
            curve = 1
        End If

        'Mond input
        text1 = Form1.TMOND.Text
        prompt = "Mond (Y or N) "
        TestTab(prompt, prompt, 52)
        prompt = prompt + text1
        ' Only the exact text Off switches MOND off; any other text, including empty, switches it
        ' on.
        If Form1.TMOND.Text = "Off" Then
            mond = 0 : mondini = 0
        Else : mond = 1
        End If

        'Mond Initialisation input
        If mond = 1 Then
            text1 = Form1.TMinit.Text
            prompt = "Mond Initialisation (Y or N) "
            TestTab(prompt, prompt, 52)
            ' Only the exact text No clears mondini.
            If text1 = "No" Then
                mondini = 0
            Else : mondini = 1
            End If

            'universal constant Mond input
            a0 = Val(Form1.Ta0.Text)
            ' a0 is entered in units of 1E-13. Zero or empty keeps the 1.2E-13 set at LOOP1, and
            ' the value is shown back multiplied by 1E+13.
            If a0 > 0 Then
                monda0 = a0 * 1.0E-13
            End If

            prompt = "Universal Constant a0 * 10^8 in cm/sec"
            TestTab(prompt, prompt, 52)
            valstr = Str(monda0 * 10000000000000.0)
            FORMATY(prompt, valstr, "##.#")

            ' A value of -1 makes the MOND mass iteration run a single pass.
            loopin = Val(Form1.TLoop.Text)
        End If

        dist(0) = 0
        x0(0) = 0 : y0(0) = 0     ' initial sun star
        m(0) = bh                    ' initial black hole mass

        For ilin = 1 To nring
            m(ilin) = 1
            If ilin = 1 Then
                dist(ilin) = ilin
            Else
                dist(ilin) = ilin
            End If
        Next ilin

        'change stars dist to real distance
        radx = dmax / dist(nring)
        isun = 1          'index sun star
        For iring = 1 To nring
            dist(iring) = dist(iring) * radx
            dist(iring) = 10 * Int(dist(iring) / lightyear1 / 10) * lightyear1
            ' isun ends as the outermost ring at or inside rsun (25000 ly), or stays 1 if no ring
            ' is that close.
            If dist(iring) <= rsun Then isun = iring
            distr = dist(iring)
            trev = 2 * pi * dist(1) / result
            dt = trev / nstep * 20
            ' counstar is 0 at this point of every run, so angle0 is 0 and the first star of each
            ' ring starts on the +x axis. The dt set here feeds only this angle, and the step used
            ' for the simulation is set later.
            angle0(iring) = counstar * dt * result / dist(iring)
            For istar = 1 To nstar
                jstar = (iring - 1) * nstar + istar
                ' Stars are spread evenly, so with nstar 4 they sit at 0, 90, 180 and 270 degrees.
                alpha = (istar - 1) * pi * 2 / nstar
                alpha = alpha + angle0(iring)
                strx = distr * Math.Cos(alpha)
                stry = distr * Math.Sin(alpha)
                If Math.Abs(strx) < 0.0000000001 Then strx = 0
                If Math.Abs(stry) < 0.0000000001 Then stry = 0

                x0(jstar) = strx
                y0(jstar) = stry

            Next istar
        Next iring

        'v of ring
        vvr(0) = 0 : vv(0) = 0
        ' rrel is the ring index scaled so that the last ring gives bol. Curve 1 is flat. Curve 2
        ' rises as 1-exp(-5 rrel), so rrel 0.2 and result 200 give about 126.4. Curve 3 is linear,
        ' so rrel 0.5 gives 100. Curve 5 is quadratic, so rrel 0.5 gives 50.
        Select Case curve
            Case 1
                For iring = 1 To nring
                    vvr(iring) = result
                Next iring
            Case 2
                For iring = 1 To nring
                    rrel = iring * bol / nring
                    vvr(iring) = result - result * Math.Exp(-rrel * 5)
                Next iring
            Case 3
                For iring = 1 To nring
                    rrel = iring * bol / nring
                    vvr(iring) = result * rrel
                Next iring
            Case 4
                For iring = 1 To nring
                    rrel = iring * bol / nring
                    vvr(iring) = 1 * result - result * Math.Exp(-rrel * 7)
                    ' Beyond ring nring/(2*bol), rounded to Integer, the speed decays as
                    ' exp(-iring*c4*bol/nring). With nring 10, bol 1, c4 1 and result 200, ring 6
                    ' gets about 109.8.
                    trailing = nring / (2 * bol)
                    If iring > trailing Then vvr(iring) = result * Math.Exp(-iring * c4 * bol / nring)
                    If vvr(iring) < 0 Then vvr(iring) = 0
                Next iring
            Case 5
                For iring = 1 To nring
                    vrel = result * iring * bol / nring
                    vvr(iring) = vrel * vrel / result
                Next iring
            Case 6
                ' Curve 6 sets the masses directly instead of speeds, rising as 1-exp(-10 rrel)
                ' and decaying past ring nring/(4*bol). vvr stays 0, so there is no target speed
                ' and the mass solve below is skipped.
                mstart = 500000000 * msun

                For iring = 1 To nring
                    rrel = iring * bol / nring
                    mm(iring) = 1 * mstart - mstart * Math.Exp(-rrel * 10)
                    trailing = nring / (4 * bol)
                    If iring > trailing Then mm(iring) = mstart * Math.Exp(-iring * c4 * bol / nring)
                    If mm(iring) < 0 Then mm(iring) = 0
                    vvr(iring) = 0
                Next iring
        End Select

        'acceleration of each ring on each ring
        sumay = 0 : sumax = 0
        ' For each pair of rings, star 1 of ring i is put on +x at dist(i) and the stars of ring j
        ' around the centre. The x parts of their pulls per unit mass are summed; m(jring) is 1
        ' here. s points to the source and acc is negative, so faa is positive when the net pull
        ' is inward. The star itself is skipped. The positions left in x0/y0 are what the MOND
        ' iteration reads.
        For iring = 1 To nring
            For jring = 1 To nring
                sumx = 0
                sumy = 0
                For istar = 1 To nstar
                    j1 = (jring - 1) * nstar + istar
                    j2 = (iring - 1) * nstar + 1
                    disti = dist(iring)
                    distj = dist(jring)
                    anglei = angle0(iring)
                    anglej = angle0(jring)
                    alphai = 0
                    alphaj = (istar - 1) * pi * 2 / nstar
                    x0(j2) = disti * Math.Cos(alphai)
                    y0(j2) = disti * Math.Sin(alphai)
                    x0(j1) = distj * Math.Cos(alphaj + anglej - anglei)
                    y0(j1) = distj * Math.Sin(alphaj + anglej - anglei)
                    If j2 <> j1 Then
                        s1 = x0(j1) - x0(j2)
                        s2 = y0(j1) - y0(j2)
                        dist2 = s1 * s1 + s2 * s2
                        distance = Math.Sqrt(dist2)
                        acc = -m(jring) * G / dist2
                        If j1 = 0 Then acc = acc * bh
                        ax0 = acc * s1 / distance
                        ay0 = acc * s2 / distance
                        sumx = sumx + ax0
                        sumy = sumy + ay0
                    End If
                Next istar
                sumax = sumax + sumx
                sumay = sumay + sumy
                faa(iring, jring) = sumx
            Next jring
        Next iring
        ' Each ring is symmetric about the x axis, so the y parts cancel and sumay stays near 0.
        ' Row 0 shows both totals as a check.
        valstr = "sum of ax " + Str(sumax) + "  sum of ay " + Str(sumay)

        Form3Mesg(0, valstr)
        index = 1

        ' Each ring needs an inward pull of vvr^2/dist. The black hole's share is removed and the
        ' rest is shared among the rings.
        If curve < 6 Then
            Select Case nring
                Case 1

                    mm(1) = vvr(1) * vvr(1) / dist(1)
                    ' With mondini on, the required pull a becomes a^2/monda0, the Newtonian pull
                    ' whose MOND value sqrt(aN*a0) equals a. With a single ring the system is one
                    ' equation, so the division by faa(1,1) gives the mass directly.
                    If mondini = 1 Then mm(1) = mm(1) * mm(1) / monda0
                    If mond = 0 Then
                        mm(1) = mm(1) - bh * G / (dist(1) * dist(1))
                    Else
                        mm(1) = mm(1) - Math.Sqrt(bh * G * monda0 / (dist(1) * dist(1)))
                    End If

                    mm(1) = mm(1) / faa(1, 1)
                    mm(0) = bh

                Case Is >= 2
                    For iring = 1 To nring
                        mm(iring) = vvr(iring) * vvr(iring) / dist(iring)
                        If mondini = 1 Then mm(iring) = mm(iring) * mm(iring) / monda0
                        mm(iring) = mm(iring) - bh * G / (dist(iring) * dist(iring))
                    Next iring
                    For iring = 1 To nring
                        ' z carries the required pulls into SOLVEEQUATIONS and comes back holding
                        ' the per-star mass of each ring.
                        z(iring) = mm(iring)
                    Next iring
                    maxcoef = nring
                    SOLVEEQUATIONS()
                    ' mm is zeroed and z is added rather than assigned, so a negative mass already
                    ' pushed onto ring i+1 is kept when that ring's turn comes.
                    For iring = 1 To nring
                        mm(iring) = 0
                    Next iring
                    For iring = 1 To nring
                        mm(iring) = mm(iring) + z(iring)
                        ' Curve 1 keeps negative masses. For other curves a negative mass moves to
                        ' the next ring out, so 5, -2, 4 becomes 5, 0, 2. A negative last ring is
                        ' merged inward ring by ring until the receiving ring is positive or index
                        ' 0 is reached.
                        If mm(iring) < 0 And curve > 1 Then
                            If iring < nring Then
                                mm(iring + 1) = mm(iring + 1) + mm(iring)
                                mm(iring) = 0
                            Else
                                istar = nring
                                Do
                                    istar = istar - 1
                                    mm(istar) = mm(istar) + mm(istar + 1)
                                    mm(istar + 1) = 0
                                Loop Until mm(istar) > 0 Or istar = 0
                            End If
                        End If
                    Next iring
                    ' mm(0) is set back to bh, which also covers an inward merge that reached
                    ' index 0.
                    mm(0) = bh

            End Select

        End If

        mextended = mm(0)

        ' The total is the central mass plus nstar stars per ring. mstandard keeps the running
        ' total up to the last ring within 60001 light years, the disc radius before the bol
        ' scaling.
        For iring = 1 To nring
            mextended = mextended + nstar * mm(iring)
            If (dist(iring) / lightyear1) <= 60001 Then
                mstandard = mextended
            End If
        Next iring

        ' The speed comes from the masses: a = sum of faa(i,j)*mm(j) plus G*bh/r^2, then v =
        ' sqrt(a*r), and a non-positive pull gives 0. For example a = 1E-13 and r = 2E+17 give v
        ' of about 141.
        If mond = 0 Then
            For iring = 1 To nring
                vv2(iring) = 0
                For istar = 1 To nring
                    vv2(iring) = vv2(iring) + faa(iring, istar) * mm(istar)
                Next istar
                If mond = 1 Then vv2(iring) = Math.Sqrt(vv2(iring) * monda0)
                vv2(iring) = vv2(iring) + bh * G / (dist(iring) * dist(iring))
                If vv2(iring) > 0 Then
                    vv(iring) = Math.Sqrt(vv2(iring) * dist(iring))
                Else
                    vv(iring) = 0
                End If
            Next iring

        End If
        '*************************************************************************************
        ' calculate mass or speed 
        '*************************************************************************************

        If mond = 1 Then

            Form1.LMesg1.Text = "Calculate Mass distribution"
            Form1.Command_Continue.Text = "Stop"
            Form1.Command_Continue.Visible = True
            jterm = 0
            transc = 0
            ' Each pass computes, for star 1 of each ring, the MOND pull of all stars from x0/y0
            ' plus the black hole, compares it with vvr^2/r, and divides the ring mass by the
            ' ratio. j0 is 1, so correct1 is the factor used. transc is 0, so the diagnostic rows
            ' are not built.
            j0 = 1
            If nextc = 1 Then
                mgal = 1.6E+9 / (G * msun * monda0)
                acen = Math.Sqrt(G * mgal * msun * monda0 / (dist(1) * dist(1)))
                vcentral = Math.Sqrt(acen * dist(1))
            End If
            ' error0 and error3 keep the two previous errors. They start large so the rising-error
            ' test cannot end the first passes.
            error1 = 100000000.0
            error0 = error1

            Do
                error3 = error0 : error0 = error1 : error1 = 0
                For iring = 1 To nring
                    sumx = 0 : sumy = 0
                    For jring = 1 To nring
                        For istar = 1 To nstar
                            j1 = (jring - 1) * nstar + istar
                            j2 = (iring - 1) * nstar + 1
                            If j2 <> j1 Then
                                s1 = x0(j1) - x0(j2)
                                s2 = y0(j1) - y0(j2)
                                dist2 = s1 * s1 + s2 * s2
                                distance = Math.Sqrt(dist2)
                                If mm(jring) > 0 Then
                                    ' One star pulls with sqrt(G*m*a0)/d toward itself, and a
                                    ' negative mass gives the same size pointing away.
                                    acc = Math.Sqrt(G * mm(jring) * monda0 / dist2)
                                Else
                                    acc = -Math.Sqrt(-G * mm(jring) * monda0 / dist2)
                                End If
                                ax0 = acc * s1 / distance
                                ay0 = acc * s2 / distance

                                sumx = sumx + ax0
                                sumy = sumy + ay0
                            End If
                        Next istar
                    Next jring
                    atarget = vvr(iring) * vvr(iring) / dist(iring)
                    acc = -Math.Sqrt(bh * G * monda0 / (dist(iring) * dist(iring)))
                    sumx = sumx + acc
                    ' Ratio of obtained to target inward pull; sumx is negative when the pull
                    ' points inward. A target of 0 (curve 6) leaves the mass as it is. After the
                    ' clamps below it always lies between 0.5 and 3.
                    If atarget <> 0 Then correct1 = -sumx / atarget Else correct1 = 1
                    If correct1 > 3 Then correct1 = 3
                    If correct1 < -1 Then correct1 = -1
                    If correct1 < 0.5 Then correct1 = 0.5
                    If transc = 1 Then
                        mess = "fx" + Str(sumx) + " fy" + Str(sumy)
                        mess = mess + " cor1"
                        valstr = Str(correct1)
                        FORMATY(mess, valstr, "###.####")
                    End If

                    ' v is the circular speed this pull would hold at this radius, and error1 sums
                    ' the squared gaps to the targets.
                    v(iring) = Math.Sqrt(Math.Abs(sumx) * dist(iring))

                    error1 = error1 + (vvr(iring) - v(iring)) * (vvr(iring) - v(iring))
                    ' Without MOND initialisation, the first pass replaces the targets with the
                    ' MOND speeds of the Newtonian masses. Later passes then hold that curve.
                    If jterm = 0 And mondini = 0 Then vvr(iring) = v(iring)

                    ' correct2, the speed ratio clamped to 0.5..1.5, takes the place of correct1
                    ' only when j0 is not 1.
                    correct2 = v(iring) / vvr(iring)
                    If correct2 > 1.5 Then correct2 = 1.5
                    If correct2 < 0.5 Then correct2 = 0.5

                    m(iring) = mm(iring)
                    If j0 = 1 Then
                        corr(iring) = correct1
                    Else
                        corr(iring) = correct2
                    End If
                    If transc = 1 Then
                        mess = " cor2"
                        valstr = Str(correct2)
                        FORMATY(mess, valstr, "###.####")
                    End If
                    If transc = 1 Then
                        mess = "vvr"
                        valstr = Str(vvr(iring))
                        FORMATY(mess, valstr, "#####.##")
                        mess = mess + " vx"
                        valstr = Str(v(iring))
                        FORMATY(mess, valstr, "#####.##")
                        mess = mess + " m" + Str(mm(iring) / msun) + "mm" + Str(mm(iring) / msun)
                    End If
                Next iring

                ' The loop ends on any of: loopin -1 (one pass), an error equal to the previous
                ' one to three decimals (12.3456 against 12.3459), 1000 passes, the error rising
                ' two passes in a row, or INKEY Stop. Every 10 passes the count and the root error
                ' are shown and events are processed so Stop can arrive.
                If loopin = -1 Then
                    jterm = loopin
                    Exit Do
                End If
                jterm = jterm + 1
                If jterm Mod 10 = 0 Then
                    Form1.TLoop.Text = jterm
                    Form1.Terror.Text = Int(Math.Sqrt(error1) * 1000) / 1000
                    Application.DoEvents()
                End If
                If Int(error1 * 1000) = Int(error0 * 1000) Then Exit Do
                If jterm = 1000 Then Exit Do
                If error1 > error0 And error0 > error3 Then
                    prompt = ""
                    For iring = 1 To nring
                        prompt = prompt + Str(Int(mm(iring) / msun))
                    Next iring
                    Exit Do
                End If
                If INKEY = "Stop" Then Exit Do
                ' A positive mass is divided by its factor, so a pull twice the target gives
                ' correct1 2 and halves the mass. A non-positive mass is flipped to a tenth of its
                ' size and becomes 0 below one msun.
                For iring = 1 To nring
                    If mm(iring) > 0 Then
                        If corr(iring) > 0 Then
                            mm(iring) = mm(iring) / corr(iring)
                        Else : mm(iring) = mm(iring) / corr(iring)
                        End If
                    Else
                        mm(iring) = -mm(iring) / 10
                        If Math.Abs(mm(iring)) < msun Then mm(iring) = 0
                    End If
                Next iring
            Loop

            Form1.TLoop.Text = Str(jterm)
            Form1.Terror.Text = Int(Math.Sqrt(error1) * 1000) / 1000
            Form1.Command_Continue.Visible = False
            Application.DoEvents()

            ' With MOND on, vv is filled only here, from the last pass.
            For iring = 1 To nring
                vv(iring) = v(iring)
            Next iring

        End If

        ' calculate mass distribution symmetrical extended disc
        mextended = mm(0)

        ' The totals are rebuilt because the iteration changed mm.
        For iring = 1 To nring
            mextended = mextended + nstar * mm(iring)
            If (dist(iring) / lightyear1) <= 60001 Then
                mstandard = mextended
            End If
        Next iring

        'print screen

        mess = "grc  v target  v calc     m in m0   dens in ly  r in ly"
        Form3Mesg(index, mess)

        index = index + 1
        ' Rows start at istart, so the black hole gets a row only when it is present. ddind is the
        ' ring's annulus between dist(i-1) and dist(i) in square light years, since 8.94916E+25
        ' equals lightyear1 squared. Ring 1 uses dist(0) = 0, a full disc, and the black hole row
        ' uses a quarter of ring 1's disc.
        For iring = istart To nring
            If iring > 0 Then
                mid1 = pi * dist(iring - 1) * dist(iring - 1) / 8.94916E+25
                mid2 = pi * dist(iring) * dist(iring) / 8.94916E+25
                ddind = mid2 - mid1
            Else
                ddind = pi * dist(iring + 1) * dist(iring + 1) / 8.94916E+25 / 4
            End If

            mess = ""
            valstr = Str(iring)
            FORMATY(mess, valstr, "###")
            valstr = Str(vvr(iring))
            FORMATY(mess, valstr, "#######.#")
            valstr = Str(vv(iring))
            FORMATY(mess, valstr, "#######.#")
            If iring > 0 Then
                valstr = Str(Int(mm(iring) * nstar / msun))
                FORMATY(mess, valstr, "##############")
                ' Density is ring mass over annulus area, cut to three decimals by
                ' Int(x*1000)/1000. 1E+9 m0 over 1E+8 square ly gives 10.
                valstr = Str(Int(mm(iring) * nstar * 1000 / (ddind * msun)) / 1000)
                FORMATY(mess, valstr, "######.##")
            Else
                valstr = Str(Int(mm(iring) * 1 / msun))
                FORMATY(mess, valstr, "##############")
                valstr = Str(Int(mm(iring) * 1000 / (ddind * msun)) / 1000)
                FORMATY(mess, valstr, "######.##")
            End If
            valstr = Str(dist(iring) / lightyear1)
            FORMATY(mess, valstr, "##########")
            Form3Mesg(index, mess)
            index = index + 1
            ' Form3 has rows 0..29, so extra rings overwrite row 29. The summary rows then start
            ' at row 25 at most.
            If index > 29 Then index = 29
        Next iring
        If index > 25 Then index = 25
        prompt = "# ring" + Str(nring)
        TestTab(prompt, prompt, 20)
        prompt = prompt + " # star" + Str(nstar)
        TestTab(prompt, prompt, 40)
        prompt = prompt + " total# star" + Str(totstar) + " maxcoef" + Str(maxcoef)

        mess = "r sun in ly" + Str(r0)
        mess4 = "     index sun" + Str(isun)
        mess5 = "        v sun" + Str(Int(vv(isun) * 10) / 10) + " km / sec "
        mess = mess + mess4
        mess = mess + mess5

        Form3Mesg(index, mess)
        index = index + 1

        mess = "m standard disc in m0"
        valstr = Str(mstandard / msun)
        FORMATY(mess, valstr, "#############")
        mess = mess + "       in 10^10 * m0"
        mess4 = Str(mstandard / msun / powerten)
        FORMATY(mess, mess4, "###.000")
        Form3Mesg(index, mess)

        index = index + 1
        mess = "m extended disc in m0"
        valstr = Str(mextended / msun)
        FORMATY(mess, valstr, "#############")
        mess = mess + "       in 10^10 * m0"
        mess4 = Str(mextended / msun / powerten)
        FORMATY(mess, mess4, "###.000")
        Form3Mesg(index, mess)

        index = index + 1
        ' mm(isun) is the mass of one star of the sun ring, not of the whole ring.
        rvr = mm(isun)
        mess = "m sun in m0          "
        valstr = Str(Int(mm(isun) / msun))
        FORMATY(mess, valstr, "#############")
        mess = mess + "       in 10^10 * m0"
        valstr = Str(rvr / msun / powerten)
        FORMATY(mess, valstr, "###.000")

        Form3Mesg(index, mess)
        index = index + 1

        ' stars start speeds
        If totstar <= 1000 Then
            ' Each star gets its ring's per-star mass and the ring speed vv along the tangent.
            ' This is done only up to 1000 stars because vx0/vy0 end there.
            For iring = 1 To nring
                For istar = 1 To nstar
                    jstar = (iring - 1) * nstar + istar
                    m(jstar) = mm(iring)
                    ' Adding 90 degrees makes each start velocity perpendicular to the radius,
                    ' turning counterclockwise as drawn; cur = -1 (a negative v) turns it clockwise.
                    alpha = (istar - 1) * pi * 2 / nstar + pi / 2
                    vxs = cur * vv(iring) * Math.Cos(alpha)
                    vys = cur * vv(iring) * Math.Sin(alpha)
                    If Math.Abs(vxs) < 1.0E-15 Then vxs = 0
                    If Math.Abs(vys) < 1.0E-15 Then vys = 0
                    vx0(jstar) = vxs
                    vy0(jstar) = vys
                Next

            Next

            ' The central body starts at rest with the black hole mass.
            m(0) = mm(0)
            vx0(0) = 0 : vy0(0) = 0
        End If

        ' timestep calc
        trev = 2 * pi * dist(isun) / vv(isun)
        ' dt is one nstep-th of the sun ring's period 2*pi*r/v. For example r = 2.365E+17 and v =
        ' 200 give trev of about 7.43E+15, and nstep 1000 gives dt of about 7.43E+12. h is the
        ' step METHODE2 uses.
        dt = trev / nstep
        tdelta = dt
        h = dt

        valstr = "T sun    in year1 " + Str(Int(trev / lyear))
        mess4 = " dt " + Str(Int(dt / lyear))
        dangle = Math.Abs(angle0(2) - angle0(1))
        ' angle0 is 0 for every ring in this run, so the angle field stays empty.
        If dangle <> 0 Then
            mess5 = "  angle " + Str(Int(dangle * 180 * 1000 / pi) / 1000)
        Else : mess5 = ""
        End If
        mess = valstr + mess4 + mess5
        Form3Mesg(index, mess)
        index = index + 1

        VBColor(grijsc) : VBColor(wit)
        counstar = counstar + 1

        ' Yes is offered only when the stars fit the 1000-sized arrays and the total mass is not
        ' 0.
        If totstar > 1000 Then
            mess2 = Str(totstar)
            text1 = "Too many Stars for simulation (max 1000)" + mess2
            Form1.LMesg1.Text = text1
            Form1.Command_Start.Visible = False
        ElseIf mextended = 0 Then
            mess2 = Str(mextended / msun)
            text1 = "Total mass Galaxy too low = " + mess2
            Form1.LMesg1.Text = text1
            Form1.Command_Start.Visible = False
        Else
            Form1.LMesg1.Text = "Perform Simulation ?"
            Form1.Command_Start.Visible = True
        End If

        Form1.Command_End.Text = "End"
        Form1.Command_Continue.Text = "No"
        Form1.Command_Start.Text = "Yes"
        Form1.Command_Continue.Visible = True

        Form2.Visible = True
        initc = 0
        INKEY = ""
        ' End quits, Start restarts from LOOP1, No asks for changes and keeps waiting, and Yes
        ' runs the simulation. initc 1 switches the buttons to the restart layout.
        Do
            Application.DoEvents()
            If initc = 1 Then
                Form1.Command_Start.Visible = True
                If Form1.Command_Start.Text <> "Start" Then
                    Form1.Command_Start.Text = "Start"
                End If
                Form1.Command_Continue.Visible = False
                Form1.LMesg1.Text = ""
            End If
            If INKEY = "End" Then End
            If INKEY = "Start" Then GoTo LOOP1
            If INKEY = "No" Then
                Form1.LMesg1.Text = "Make Modification ?"
                INKEY = ""
            End If
        Loop Until INKEY = "Yes"

        Form1.LMesg1.Text = ""
        Form1.Command_End.Text = "Stop"
        Form1.Command_Continue.Visible = False
        Form1.Command_Start.Visible = False
        Form2.Visible = True
        Form1.Lsun.Visible = True : Form1.Tsun.Visible = True
        Form2.TAngle.Visible = True : Form2.LAngle.Visible = True
        ClsMesg()
        ' Hiding and showing Form2 around DoEvents makes it repaint before the simulation starts.
        Form2.Visible = False
        Application.DoEvents()
        Form2.Visible = True
        VBColor(grijsc)

        'Position stars = solve equations
        Select Case methode
            Case 1
                Call METHODE1(myBitmap)
            Case 2
                Call METHODE2(myBitmap)
        End Select


        Form1.Command_Start.Visible = True
        Form1.Command_Start.Text = "Start"
        Form1.Command_End.Text = "End"
        Form1.Lsun.Visible = True : Form1.Tsun.Visible = False
        Form1.Ttotstar.Visible = False : Form1.Ltotstar.Visible = False
        If initc = 0 Then Form1.LMesg1.Text = "Make Modification ?"
        ' After the simulation returns, Main waits until initc becomes 1 and then ends.
        Do
            Application.DoEvents()
        Loop Until initc = 1

        Form1.LMesg1.Text = ""

    End Sub

    ''' <summary>
    ''' Body i is plotted relative to body 0, so with a black hole the view follows it, and y is
    ''' subtracted because pixel rows grow downward. The colour is (colourk Mod wit)+1, which lies
    ''' in 1..15, so colourk 17 gives 3; body 0 is drawn with zwart.
    ''' </summary>
    Public Sub DISPLAY(i, colourk, mybitmap)
        Dim jtemcolour, jtemx, jtemy
        jtemcolour = (colourk Mod wit) + 1
        If i = 0 Then jtemcolour = zwart

        jtemx = (x0(i) - x0(0)) * mulx / dmax + centerx
        jtemy = centery - (y0(i) - y0(0)) * mulx / dmax
        Pset(jtemx, jtemy, QBcolor(jtemcolour), mybitmap)

    End Sub

    ''' <summary>
    ''' Row 0 shows the ring and star counts and the swept angle sdt*360/trev to two decimals, so
    ''' sdt = trev/4 gives 90. The rows below list number, radius in light years and speed for the
    ''' black hole when present, then the first nxtin stars of each ring, and stop at row nmesg.
    ''' </summary>
    Public Sub DISPLAY2()
        ' display extra info, Form3 screen
        Dim format1 As String
        Dim strx, jstar, nin, nxtin, strep, jring, istar
        Dim radius, radsq, speed, vsq As Double
        Dim mess As String
        VBColor(grijsc)
        Form1.Tsun.Text = Str(isun)
        Dim trev1 As String = Str(Int((sdt * 360 * 100) / trev) / 100)
        Form2.TAngle.Text = trev1
        format1 = "# ring " + Form1.Tnring.Text + "    # star" + Form1.Tnstar.Text
        format1 = format1 + "    angle " + trev1
        strx = 0
        Form3Mesg(strx, format1)
        ' nxtin is nmesg/nring capped at nstar and at least 1, so 10 rings list 3 stars each.
        nin = nstar : nxtin = Int(nmesg / nring)
        If nxtin >= nstar Then nxtin = nstar
        If nxtin = 0 Then nxtin = 1
        strep = 3
        strx = 1
        If istart = 0 Then
            jstar = 0
            radsq = x1(jstar) * x1(jstar) + y1(jstar) * y1(jstar)
            radius = Math.Sqrt(radsq)
            vsq = vx1(jstar) * vx1(jstar) + vy1(jstar) * vy1(jstar)
            speed = Math.Sqrt(vsq)
            mess = ""
            If trace = 1 Then
                format1 = ""
                trev1 = Str(jstar)
                FORMATY(format1, trev1, "####")
                format1 = format1 + " r "
                trev1 = Str(radius / lightyear1)
                FORMATY(format1, trev1, "########.######")
                format1 = format1 + " v "
                trev1 = Str(speed)
                FORMATY(format1, trev1, "####.##")
            End If
            ' inx is ByVal, so FORMATX reads its own copy while it rewrites format1 through out.
            format1 = Str(jstar) : FORMATX(format1, format1, "####")
            mess = mess + format1
            format1 = Str(radius / lightyear1) : FORMATX(format1, format1, "#######.0000000000")
            mess = mess + format1
            format1 = Str(speed) : FORMATX(format1, format1, "#####.000000000000")
            mess = mess + format1
            Form3Mesg(strx, mess)
            strx = strx + 1
            If strx = nmesg Then GoTo CLOSE5
        End If
        ' jring steps over the first index of each ring (1, nstar+1, ...), and jstar then picks
        ' that ring's first nxtin stars.
        For jring = 1 To totstar Step nin
            For istar = 0 To nxtin - 1
                strep = strep + 1
                jstar = jring + istar
                radsq = x1(jstar) * x1(jstar) + y1(jstar) * y1(jstar)
                radius = Math.Sqrt(radsq)
                vsq = vx1(jstar) * vx1(jstar) + vy1(jstar) * vy1(jstar)
                speed = Math.Sqrt(vsq)
                If trace = 1 Then Locate(Int(strep), 1)
                format1 = Str(jstar) : FORMATX(format1, format1, "####") : mess = format1
                format1 = Str(radius / lightyear1) : FORMATX(format1, format1, "#######.0000000000")
                mess = mess + format1
                format1 = Str(speed) : FORMATX(format1, format1, "#####.000000000000")
                mess = mess + format1

                Form3Mesg(strx, mess)
                strx = strx + 1
                If strx = nmesg Then GoTo CLOSE5
            Next istar
        Next jring
CLOSE5:
    End Sub

    ''' <summary>
    ''' The digits before the mask's point set a minimum width, filled with leading spaces. The
    ''' digits after it set the decimals, padded with zeros or cut without rounding. The last point
    ''' or comma counts. For example, ' 123.4567' with '#####.##' gets one space and two decimals
    ''' cut, appending '  123.45'.
    ''' </summary>
    Public Sub FORMATY(ByRef out As String, inx As String, mask1 As String)
        ' appends string "inx" to string "out" based on mask text
        Dim text1 As String
        Dim dd, m11, d1, l1, l11, d11, d12, i
        Dim zeros As String
        Dim textin As String
        textin = inx
        Dim textmask As String
        textmask = "                    "
        l1 = Len(mask1)
        m11 = l1 ' position dot mask text
        d11 = 0
        For i = 1 To l1         'calc position dot in the mask1 text
            text1 = Mid(mask1, i, 1)
            If text1 = "." Or text1 = "," Then
                d11 = l1 - i    'digits after dot in the mask1 text
                m11 = i - 1     'digits before dot in the mask1 text
            End If
        Next i

        l11 = Len(textin)
        d1 = l11
        d12 = 0
        For i = 1 To l11
            text1 = Mid(textin, i, 1)
            If text1 = "." Or text1 = "," Then
                d12 = l11 - i
                d1 = i - 1
            End If
        Next i
        If m11 > d1 Then
            dd = m11 - d1
            inx = Mid(textmask, 1, dd) + inx
            l11 = Len(inx)
        End If
        If d12 = d11 Then
            out = out + inx : Exit Sub
        End If
        If d12 < d11 Then
            ' An input with no point under a mask with decimals gets '.' plus zeros, up to 8 of
            ' them.
            If d12 = 0 Then inx = inx + "."
            dd = d11 - d12
            zeros = "00000000"
            text1 = Mid(zeros, 1, dd)
            out = out + inx + text1
        Else
            dd = d12 - d11
            ' When the mask has no point, one more character is cut so the input's point goes too:
            ' ' 12.5' under '####' becomes '  12'.
            If d11 = 0 Then dd = dd + 1
            out = out + Mid(inx, 1, l11 - dd)
        End If
    End Sub

    ''' <summary>
    ''' The layout rules are those of FORMATY, but the result replaces out instead of being
    ''' appended. Missing decimals are filled with the mask's own last characters instead of zeros.
    ''' For example, ' 5.2' with '#####.000000000000' becomes '    5.200000000000'.
    ''' </summary>
    Public Sub FORMATX(inx As String, ByRef out As String, mask1 As String)
        ' string "inx" -> string "out" based on mask text
        Dim text1 As String
        Dim dd, m11, d1, l1, l11, d11, d12, i
        Dim textin As String
        textin = inx
        Dim textmask As String
        textmask = "                    "
        l1 = Len(mask1)
        m11 = l1
        d11 = 0
        For i = 1 To l1
            text1 = Mid(mask1, i, 1)
            If text1 = "." Or text1 = "," Then
                d11 = l1 - i
                m11 = i - 1
            End If
        Next i

        l11 = Len(textin)
        d1 = l11
        d12 = 0
        For i = 1 To l11
            text1 = Mid(textin, i, 1)
            If text1 = "." Or text1 = "," Then
                d12 = l11 - i
                d1 = i - 1
            End If
        Next i
        If m11 > d1 Then
            dd = m11 - d1
            inx = Mid(textmask, 1, dd) + inx
            l11 = Len(inx)
        End If
        If d12 = d11 Then
            out = inx : Exit Sub
        End If
        If d12 < d11 Then
            dd = d11 - d12
            text1 = Mid(mask1, l1 + 1 - dd, dd)
            out = inx + text1
        Else
            dd = d12 - d11
            If d11 = 0 Then dd = dd + 1
            out = Mid(inx, 1, l11 - dd)
        End If
    End Sub

    ''' <summary>
    ''' All bodies advance one step per pass with semi-implicit Euler: each velocity changes by the
    ''' summed acceleration times dt, and the position then moves with the new velocity. Results go
    ''' to x1/vx1 and are copied back only after every body is done, so all bodies see the same old
    ''' positions. GoTo EIND1 repeats until a pause is answered with End or No.
    ''' </summary>
    Public Sub METHODE1(ByVal mybitmap)
        sdt = 0
        Dim a1, a10, vvrelx, vvrely, icycle
        Dim itime, itime0 As Long
        Dim xyz1, yz1, jstar, strep, iring, iring1, istar, ndisp, nxtin, distance, dist2
        Dim StartTime As Long = DateAndTime.Timer
        Dim timestamp As Long
        Dim counstar As Long = 0
        icycle = 0
        Form2.Tcycle.Text = icycle
EIND1:
        sdt = sdt + dt ' time in y * nstep interval between calc screen
        jstar = istart
        amax = 0 : Locate(1, 1)
        Do
            vvrelx = 0
            vvrely = 0
            istar = istart
            Do
                ' xyz1 points from the source to this body, so subtracting vvrel*dt pulls toward
                ' the source. With MOND, a negative mass gives a negative a1, and the signed root
                ' keeps that pull pointing away.
                If jstar <> istar Then
                    xyz1 = x0(jstar) - x0(istar)
                    yz1 = y0(jstar) - y0(istar)
                    dist2 = xyz1 * xyz1 + yz1 * yz1
                    distance = Math.Sqrt(dist2)
                    a1 = G * m(istar) / dist2
                    If a1 > amax Then amax = a1
                    If mond = 1 Then
                        a10 = a1 * monda0
                        If a10 > 0 Then
                            a1 = Math.Sqrt(a10)
                        Else
                            a1 = -Math.Sqrt(-a10)
                        End If
                    End If

                    vvrelx = vvrelx + a1 * xyz1 / distance
                    vvrely = vvrely + a1 * yz1 / distance

                End If
                istar = istar + 1
            Loop While istar <= totstar

            vx1(jstar) = vx0(jstar) - vvrelx * dt
            vy1(jstar) = vy0(jstar) - vvrely * dt
            x1(jstar) = x0(jstar) + vx1(jstar) * dt
            y1(jstar) = y0(jstar) + vy1(jstar) * dt
            jstar = jstar + 1
        Loop While jstar <= totstar

        ' Timer gives seconds since midnight, stored as Long. Drawing happens only when the
        ' whole-second count changes, and since itime0 starts at 0 the first drawing comes after
        ' about a second.
        timestamp = DateAndTime.Timer

        itime = Int(timestamp - StartTime)
        If itime <> itime0 Then
            itime0 = itime
            ' A star is drawn when its place in the ring is a multiple of nxtin = nstar/ndisp.
            ' With nstar 50 and ndisp 5, places 10, 20, ..., 50 are drawn with strep 1..5.
            ndisp = Val(Form2.Tndisp.Text)
            If ndisp = 0 Then ndisp = 1
            nxtin = Int(nstar / ndisp)
            If nxtin = 0 Then nxtin = nxtin + 1
            For istar = istart To totstar
                ' iring is the zero-based ring and iring1 the place in the ring, so index 101 with
                ' nstar 50 gives ring 2, place 1.
                iring = Int((istar - 1) / nstar)
                iring1 = (istar - iring * nstar)
                strep = Int(iring1 / nxtin)
                If (iring1 Mod nxtin) = 0 Then
                    DISPLAY(istar, strep, mybitmap)
                End If
            Next istar
            DISPLAY2()
            Form2.PictureBox1.Image = mybitmap
            counstar = counstar + 1
            Form2.Ttime.Text = Str(counstar)
            Form2.Ttest.Text = Str(itime)
        End If

        For jstar = istart To totstar
            x0(jstar) = x1(jstar)
            y0(jstar) = y1(jstar)
            vx0(jstar) = vx1(jstar)
            vy0(jstar) = vy1(jstar)
        Next jstar
        Application.DoEvents()
        If INKEY = "End" Then End
        ' Stop pauses the stepping and then waits for any INKEY value. End or No leaves the sub
        ' and returns to Main; any other value resumes.
        If INKEY = "Stop" Then
            INKEY = ""
            Form1.Command_End.Text = "End"
            Form1.Command_Start.Visible = True
            Form1.Command_Continue.Visible = True
            Form1.LMesg1.Text = "Continue ?"
            Do
                Application.DoEvents()
                If initc = 1 Then
                    If Form1.Command_Start.Text <> "Start" Then
                        Form1.Command_Start.Text = "Start"
                    End If
                    Form1.Command_Continue.Visible = False
                    Form1.LMesg1.Text = ""
                End If
            Loop Until INKEY <> ""
            Form1.LMesg1.Text = ""
            Form1.Command_Start.Visible = False
            Form1.Command_Continue.Visible = False : Form1.Command_End.Text = "Stop"
            If INKEY = "End" Then Exit Sub
            If INKEY = "No" Then Exit Sub
        End If
        icycle = icycle + 1
        Form2.Tcycle.Text = icycle
        GoTo EIND1
    End Sub

    ''' <summary>
    ''' All bodies advance with classic fourth-order Runge-Kutta in steps of h. Each stage evaluates
    ''' the accelerations at positions shifted by the previous stage's position increment (by half
    ''' for stages 1 and 2, by the full increment for stage 3), and the increments are combined with
    ''' weights 1, 2, 2, 1 over 6. Unlike METHODE1, it draws after every step as well as on each new
    ''' second.
    ''' </summary>
    Public Sub METHODE2(ByVal mybitmap)
        sdt = 0
        Dim a1, amond, icycle
        Dim itime, itime0 As Long
        Dim x020, y020, strep, iring, iring1, ndisp, nxtin, distance, dist2
        Dim istar, jstar, j0
        Dim StartTime As Long = DateAndTime.Timer
        Dim timestamp As Long
        Dim counstar As Long = 0
        icycle = 0

        Form2.Tcycle.Text = icycle
EINDX:
        sdt = sdt + dt ' time in  y * nstep interval between calc screen
        amax = 0 : Locate(1, 1)
        ' The stage arrays are filled with +=, so they must be zeroed every step.
        For istar = istart To totstar
            kax0(istar) = 0 : kay0(istar) = 0
            kax1(istar) = 0 : kay1(istar) = 0
            kax2(istar) = 0 : kay2(istar) = 0
            kax3(istar) = 0 : kay3(istar) = 0
            kbx0(istar) = 0 : kby0(istar) = 0
            kbx1(istar) = 0 : kby1(istar) = 0
            kbx2(istar) = 0 : kby2(istar) = 0
            kbx3(istar) = 0 : kby3(istar) = 0
        Next istar
        For jstar = istart To totstar
            For j0 = istart To totstar
                ' Here jstar is the source and j0 the body being pulled, so x020 points toward the
                ' source.
                If jstar <> j0 Then
                    x020 = x0(jstar) - x0(j0)
                    y020 = y0(jstar) - y0(j0)
                    dist2 = x020 * x020 + y020 * y020
                    distance = Math.Sqrt(dist2)
                    a1 = G * m(jstar) / dist2
                    If mond = 1 Then
                        amond = a1 * monda0
                        If amond > 0 Then
                            a1 = Math.Sqrt(amond)
                        Else
                            a1 = -Math.Sqrt(-amond)
                        End If
                    End If
                    kax0(j0) = kax0(j0) + h * a1 * x020 / distance
                    kay0(j0) = kay0(j0) + h * a1 * y020 / distance
                End If
            Next j0
        Next jstar

        For j0 = istart To totstar
            kbx0(j0) = h * vx0(j0)
            kby0(j0) = h * vy0(j0)
        Next j0

        For jstar = istart To totstar
            For j0 = istart To totstar
                If jstar <> j0 Then
                    ' Stage 2 moves both bodies by half of their kb0 before measuring the
                    ' distance.
                    x020 = x0(jstar) + kbx0(jstar) / 2 - x0(j0) - kbx0(j0) / 2
                    y020 = y0(jstar) + kby0(jstar) / 2 - y0(j0) - kby0(j0) / 2
                    dist2 = x020 * x020 + y020 * y020
                    distance = Math.Sqrt(dist2)
                    a1 = G * m(jstar) / dist2
                    If a1 > amax Then amax = a1
                    If mond = 1 Then
                        amond = a1 * monda0
                        If amond > 0 Then
                            a1 = Math.Sqrt(amond)
                        Else
                            a1 = -Math.Sqrt(-amond)
                        End If
                    End If
                    kax1(j0) = kax1(j0) + h * a1 * x020 / distance
                    kay1(j0) = kay1(j0) + h * a1 * y020 / distance
                End If

            Next j0
        Next jstar


        For j0 = istart To totstar
            ' Stage 2's position increment uses the midpoint velocity v0 + ka0/2.
            kbx1(j0) = h * (vx0(j0) + kax0(j0) / 2)
            kby1(j0) = h * (vy0(j0) + kay0(j0) / 2)
        Next j0

        For jstar = istart To totstar
            For j0 = istart To totstar
                If jstar <> j0 Then
                    x020 = x0(jstar) + kbx1(jstar) / 2 - x0(j0) - kbx1(j0) / 2
                    y020 = y0(jstar) + kby1(jstar) / 2 - y0(j0) - kby1(j0) / 2
                    dist2 = x020 * x020 + y020 * y020
                    distance = Math.Sqrt(dist2)
                    a1 = G * m(jstar) / dist2

                    If mond = 1 Then
                        amond = a1 * monda0
                        If amond > 0 Then
                            a1 = Math.Sqrt(amond)
                        Else
                            a1 = -Math.Sqrt(-amond)
                        End If
                    End If
                    kax2(j0) = kax2(j0) + h * a1 * x020 / distance
                    kay2(j0) = kay2(j0) + h * a1 * y020 / distance
                End If

            Next j0
        Next jstar

        For j0 = istart To totstar
            kbx2(j0) = h * (vx0(j0) + kax1(j0) / 2)
            kby2(j0) = h * (vy0(j0) + kay1(j0) / 2)
        Next j0


        For jstar = istart To totstar
            For j0 = istart To totstar
                If jstar <> j0 Then
                    ' Stage 4 uses the full kb2 shift.
                    x020 = x0(jstar) + kbx2(jstar) - x0(j0) - kbx2(j0)
                    y020 = y0(jstar) + kby2(jstar) - y0(j0) - kby2(j0)
                    dist2 = x020 * x020 + y020 * y020
                    distance = Math.Sqrt(dist2)
                    a1 = G * m(jstar) / dist2
                    If a1 > amax Then amax = a1
                    If mond = 1 Then
                        amond = a1 * monda0
                        If amond > 0 Then
                            a1 = Math.Sqrt(amond)
                        Else
                            a1 = -Math.Sqrt(-amond)
                        End If
                    End If
                    kax3(j0) = kax3(j0) + h * a1 * x020 / distance
                    kay3(j0) = kay3(j0) + h * a1 * y020 / distance
                End If

            Next j0
        Next jstar

        For j0 = istart To totstar
            kbx3(j0) = h * (vx0(j0) + kax2(j0))
            kby3(j0) = h * (vy0(j0) + kay2(j0))
        Next j0

        For jstar = istart To totstar
            ' The weights 1, 2, 2, 1 over 6 combine the four stage increments into one step.
            vx1(jstar) = vx0(jstar) + (kax0(jstar) + 2 * kax1(jstar) + 2 * kax2(jstar) + kax3(jstar)) / 6
            vy1(jstar) = vy0(jstar) + (kay0(jstar) + 2 * kay1(jstar) + 2 * kay2(jstar) + kay3(jstar)) / 6
        Next jstar

        For jstar = istart To totstar
            x1(jstar) = x0(jstar) + (kbx0(jstar) + 2 * kbx1(jstar) + 2 * kbx2(jstar) + kbx3(jstar)) / 6
            y1(jstar) = y0(jstar) + (kby0(jstar) + 2 * kby1(jstar) + 2 * kby2(jstar) + kby3(jstar)) / 6
        Next jstar

        For jstar = istart To totstar
            x0(jstar) = x1(jstar)
            y0(jstar) = y1(jstar)
            vx0(jstar) = vx1(jstar)
            vy0(jstar) = vy1(jstar)
        Next jstar

        ' Drawing after every step here makes the trails denser than in METHODE1.
        ndisp = Val(Form2.Tndisp.Text)
        If ndisp = 0 Then ndisp = 1
        nxtin = Int(nstar / ndisp)
        If nxtin = 0 Then nxtin = nxtin + 1

        For jstar = istart To totstar
            iring = Int((jstar - 1) / nstar)
            iring1 = (jstar - iring * nstar)
            strep = Int(iring1 / nxtin)
            If (iring1 Mod nxtin) = 0 Then
                DISPLAY(jstar, strep, mybitmap)
            End If
        Next jstar
        timestamp = DateAndTime.Timer
        itime = Int(timestamp - StartTime)
        If itime <> itime0 Then
            itime0 = itime
            ndisp = Val(Form2.Tndisp.Text)
            If ndisp = 0 Then ndisp = 1
            nxtin = Int(nstar / ndisp)
            If nxtin = 0 Then nxtin = nxtin + 1
            For jstar = istart To totstar
                iring = Int((jstar - 1) / nstar)
                iring1 = (jstar - iring * nstar)
                strep = Int(iring1 / nxtin)
                If (iring1 Mod nxtin) = 0 Then
                    DISPLAY(jstar, strep, mybitmap)
                End If
            Next jstar
            DISPLAY2()
            Form2.PictureBox1.Image = mybitmap
            counstar = counstar + 1
            Form2.Ttime.Text = Str(counstar)
            Form2.Ttest.Text = Str(itime)
        End If

        For jstar = istart To totstar
            x0(jstar) = x1(jstar)
            y0(jstar) = y1(jstar)
            vx0(jstar) = vx1(jstar)
            vy0(jstar) = vy1(jstar)
        Next jstar
        Application.DoEvents()
        If INKEY = "End" Then End
        If INKEY = "Stop" Then
            INKEY = ""
            Form1.Command_End.Text = "End"
            Form1.Command_Start.Visible = True
            Form1.Command_Continue.Visible = True
            Form1.LMesg1.Text = "Continue ?"
            Do
                Application.DoEvents()
                If initc = 1 Then
                    If Form1.Command_Start.Text <> "Start" Then
                        Form1.Command_Start.Text = "Start"
                    End If
                    Form1.Command_Continue.Visible = False
                    Form1.LMesg1.Text = ""
                End If
            Loop Until INKEY <> ""
            Form1.LMesg1.Text = ""
            Form1.Command_Start.Visible = False
            Form1.Command_Continue.Visible = False : Form1.Command_End.Text = "Stop"
            If INKEY = "End" Then Exit Sub
            If INKEY = "No" Then Exit Sub
        End If
        icycle = icycle + 1
        Form2.Tcycle.Text = icycle
        GoTo EINDX
    End Sub

    ''' <summary>
    ''' Solves faa times x = z for the first maxcoef unknowns by Gauss-Jordan elimination on a copy
    ''' of faa, leaving x in z. Rows are never swapped, so every diagonal pivot met must be nonzero.
    ''' For example, [[2,1],[1,3]] with z = (5,10) gives z = (2.5,7.5) after column 1 and (1,3)
    ''' after column 2.
    ''' </summary>
    Public Sub SOLVEEQUATIONS()
        ' The copy leaves faa intact for the speed calculation in Main.
        Dim mat1(50, 50)
        Dim pivot, i1, i2, j1
        Dim j2, j3 As Integer

        For i1 = 1 To maxcoef
            For i2 = 1 To maxcoef
                mat1(i1, i2) = faa(i1, i2)

            Next i2
        Next i1

        For j1 = 1 To maxcoef
            pivot = mat1(j1, j1)
            ' The pivot is read before its row is scaled, so the diagonal becomes 1.
            z(j1) = z(j1) / pivot
            For j2 = 1 To maxcoef
                mat1(j1, j2) = mat1(j1, j2) / pivot
            Next j2
            For j2 = 1 To maxcoef
                If j2 <> j1 Then
                    ' Column j1 is removed from every other row, using that row's own entry as the
                    ' factor.
                    pivot = mat1(j2, j1)

                    z(j2) = z(j2) - pivot * z(j1)
                    For j3 = 1 To maxcoef
                        mat1(j2, j3) = mat1(j2, j3) - pivot * mat1(j1, j3)
                    Next j3
                End If
            Next j2
        Next j1

    End Sub

    Public Sub VBColor(ByVal kleur)
    End Sub
    Public Sub INPUTT(ByVal a)

    End Sub

    Public Sub Locate(ByVal x, ByVal y)
    End Sub

    Public Sub ClsMesg()                   ' clears mesg printed on screen
        For i As Integer = 0 To 29
            Form3Mesg(i, "")
        Next i
    End Sub
    ''' <summary>
    ''' Row i maps to box Ti of Form3, and an index outside 0..29 matches no Case and is ignored. i
    ''' is Object, so Double row numbers such as strx work.
    ''' </summary>
    Public Sub Form3Mesg(ByVal i As Object, ByVal text As Object)
        Select Case i
            Case 0
                Form3.T0.Text = text
            Case 1
                Form3.T1.Text = text
            Case 2
                Form3.T2.Text = text
            Case 3
                Form3.T3.Text = text
            Case 4
                Form3.T4.Text = text
            Case 5
                Form3.T5.Text = text
            Case 6
                Form3.T6.Text = text
            Case 7
                Form3.T7.Text = text
            Case 8
                Form3.T8.Text = text
            Case 9
                Form3.T9.Text = text
            Case 10
                Form3.T10.Text = text
            Case 11
                Form3.T11.Text = text
            Case 12
                Form3.T12.Text = text
            Case 13
                Form3.T13.Text = text
            Case 14
                Form3.T14.Text = text
            Case 15
                Form3.T15.Text = text
            Case 16
                Form3.T16.Text = text
            Case 17
                Form3.T17.Text = text
            Case 18
                Form3.T18.Text = text
            Case 19
                Form3.T19.Text = text
            Case 20
                Form3.T20.Text = text
            Case 21
                Form3.T21.Text = text
            Case 22
                Form3.T22.Text = text
            Case 23
                Form3.T23.Text = text
            Case 24
                Form3.T24.Text = text
            Case 25
                Form3.T25.Text = text
            Case 26
                Form3.T26.Text = text
            Case 27
                Form3.T27.Text = text
            Case 28
                Form3.T28.Text = text
            Case 29
                Form3.T29.Text = text
        End Select

    End Sub

    ''' <summary>
    ''' Draws a 2x2 block whose top-left corner is (x1,y1). The test keeps x1+1 and y1+1 inside the
    ''' bitmap and drops points off the picture. Fractional coordinates are rounded when passed to
    ''' SetPixel.
    ''' </summary>
    Public Sub Pset(ByVal x1, ByVal y1, ByVal kleur, ByVal mybitmap)

        If x1 < mybitmap.Width - 2 And y1 < mybitmap.Height - 2 And x1 > 0 And y1 > 0 Then
            mybitmap.SetPixel(x1, y1, kleur)
            mybitmap.SetPixel(x1 + 1, y1, kleur)
            mybitmap.SetPixel(x1, y1 + 1, kleur)
            mybitmap.SetPixel(x1 + 1, y1 + 1, kleur)
        End If

    End Sub

    ''' <summary>
    ''' The result is tab1+1 characters, one more than tab1, so '# ring 10' (9 characters) with tab1
    ''' 20 becomes 21 characters. At most 28 spaces, the length of textb, are added. A string
    ''' already tab1 long or longer comes back unchanged.
    ''' </summary>
    Public Sub TestTab(ByVal in1 As String, ByRef out As String, ByVal tab1 As Integer)
        Dim text1 As String
        Dim n1 As Integer
        Dim textb As String
        ' adds spaces to in1 to get a string length of tab1
        textb = "                            "
        text1 = in1
        n1 = Len(text1)
        If tab1 > n1 Then
            text1 = text1 + Mid(textb, 1, tab1 - n1 + 1)
        End If
        out = text1
    End Sub

End Module
