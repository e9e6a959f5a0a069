''' <summary>One test a job of ../shared/JOBS.md, then the rules those jobs rest on.</summary>
<TestCaseOrderer("WindowsApplication1.Tests.Drive+ByName", "WindowsApplication1.Tests")>
Public Class ProgramTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so this mode is set again before every test runs.
    ''' </summary>
    Sub New()
        ' An exception in a Tick handler then unwinds Main back into the test's click.
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
    End Sub

    <Fact>
    Sub Job1_ControlForm_OpensWithInputColumns()
        ' Captured by the Tick handler so the check after Run can still reach the form once its
        ' message loop has ended.
        Dim seen As Form1 = Nothing
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' Stopped first so the handler runs only once, and a failing assert
                               ' does not fire again on the next tick.
                               t.Stop()
                               seen = F1
                               Assert.True(seen.Visible)
                               Assert.Equal("Control Form", seen.Text)
                               Assert.Equal(New Point(10, 10), seen.Location)
                               ' The three input columns start 92 pixels apart (60, 152, 244); the
                               ' first input row sits at top 90 and the error box at 226.
                               Assert.Equal({60, 152, 244, 90, 226}, {seen.Tnring.Left, seen.Tnstar.Left, seen.Tsun.Left, seen.Tnring.Top, seen.Terror.Top})
                               ' Each label is right-aligned 5 pixels left of its box, so a
                               ' 40-pixel-wide Lnring would sit at Left 15.
                               Assert.Equal(60 - seen.Lnring.Width - 5, seen.Lnring.Left)
                               Assert.True(seen.Ta0.Visible And seen.TLoop.Visible)
                               Assert.False(seen.TC4.Visible Or seen.Command_Continue.Visible)
                               seen.Close()
                           End Sub
        t.Start()
        ' Starts the program as its launcher does; the call returns only when the Close at the end
        ' of the Tick ends the main form's loop.
        WindowsApplication1.My.MyProject.Application.Run({})
        Assert.True(seen.IsDisposed)
    End Sub

    <Fact>
    Sub Job2_EditInputs_CapsTogglesAndFlagsAChange()
        Show()
        ' initc is reset before each edit, so seeing 1 afterwards shows that this one edit, and
        ' only it, flagged a change, after any cap has been applied.
        Dim edit = Sub(box As String, text As String, expect As String)
                       initc = 0
                       F1.Controls(box).Text = text
                       Assert.Equal(expect, F1.Controls(box).Text)
                       Assert.Equal(1, initc)
                   End Sub
        ' A curve of 9 is capped to 6, and curve 6 brings up TC4 labelled C6 with its default 3;
        ' curve 4 relabels it C4 with 0.1, and curve 2 hides it.
        edit("Tcurve", "9", "6")
        Assert.Equal({"C6 con", "3"}, {F1.LC4.Text, F1.TC4.Text})
        Assert.True(F1.TC4.Visible)
        edit("Tcurve", "4", "4")
        Assert.Equal({"C4 con", "0.1"}, {F1.LC4.Text, F1.TC4.Text})
        edit("Tcurve", "2", "2")
        Assert.False(F1.TC4.Visible)
        edit("TEdisk", "15", "10")
        edit("Tmethode", "2", "2")
        ' An emptied box leaves initc at 0, so clearing text is not counted as a change.
        initc = 0
        F1.Tcurve.Text = ""
        Assert.Equal(0, initc)
        ' The MOND button toggles between On and Off and shows or hides its four boxes with it.
        Click(F1.TMOND)
        Assert.Equal("On", F1.TMOND.Text)
        Assert.True(F1.Ta0.Visible And F1.TMinit.Visible And F1.TLoop.Visible And F1.Terror.Visible)
        Click(F1.TMOND)
        Assert.False(F1.Ta0.Visible Or F1.TMinit.Visible Or F1.TLoop.Visible Or F1.Terror.Visible)
        Click(F1.TMinit)
        Assert.Equal("No", F1.TMinit.Text)
        Click(F1.TMinit)
        Assert.Equal("Yes", F1.TMinit.Text)
        ' Clicking an empty TBH gives 0 and the next click gives 1; a non-number such as x also
        ' becomes 1.
        F1.TBH.Text = ""
        Click(F1.TBH)
        Assert.Equal("0", F1.TBH.Text)
        Click(F1.TBH)
        Assert.Equal("1", F1.TBH.Text)
        F1.TBH.Text = "x"
        Click(F1.TBH)
        Assert.Equal("1", F1.TBH.Text)
    End Sub

    ''' <summary>Before any Start has solved equations, as in a new program.</summary>
    <Fact>
    Sub Job3_FreshProgram_OneRingAndCurve6_PrintTheirTables()
        ' This test's name sorts before the other Job3 test, so it meets module state that no
        ' earlier Start has touched. One ring prints the same column-5 value that a three-ring run
        ' prints for its third ring, and the summary follows straight after it in row 3.
        Show("Tnring", "1")
        StartUntil("Perform Simulation ?")
        Assert.Equal("60000", Cell(2, 5))
        Assert.StartsWith("r sun in ly", Row(3))
        ' With four rings, ring rows 2 to 5 push the summary down to row 6.
        Show("Tnring", "4", "Tcurve", "6")
        StartUntil("Perform Simulation ?")
        Assert.Equal("60000", Cell(5, 5))
        Assert.StartsWith("r sun in ly", Row(6))
    End Sub

    <Fact>
    Sub Job3_NewtonianMassModel_PrintsRingTable()
        Show()
        StartUntil("Perform Simulation ?")
        ' At the prompt, Form2 sits directly under Form1 and Form3 directly to its right, and the
        ' Start button reads Yes.
        Assert.True(F2.Visible And F3.Visible And F1.Command_Start.Visible)
        Assert.Equal(F1.Top + F1.Height, F2.Top)
        Assert.Equal(F1.Left + F1.Width, F3.Left)
        Assert.Equal("Yes", F1.Command_Start.Text)
        For ring = 1 To 3
            ' Row 1 is the header, and ring k is on row k+1; under curve 1 both speed columns hold
            ' the 200 target, and column 5 grows by 20000 per ring.
            Assert.Equal({"200.0", "200.0", CStr(20000 * ring)}, {Cell(ring + 1, 1), Cell(ring + 1, 2), Cell(ring + 1, 5)})
        Next
        ' With three rings, the summary takes rows 5 to 9.
        Assert.StartsWith("r sun in ly 25000     index sun 1", Row(5))
        Assert.StartsWith("m standard disc in m0", Row(6))
        Assert.StartsWith("m extended disc in m0", Row(7))
        Assert.StartsWith("m sun in m0", Row(8))
        Assert.StartsWith("T sun", Row(9))
    End Sub

    <Fact>
    Sub Job4_MondMassModel_IteratesToTargetSpeed()
        Show("Tnring", "1")
        Click(F1.TMOND)
        StartUntil("Perform Simulation ?")
        ' MOND mode writes its loop count into TLoop and its final error into Terror; column 2
        ' must come within 0.1 of the target speed.
        Assert.InRange(CInt(F1.TLoop.Text), 2, 999)
        Assert.InRange(CDbl(F1.Terror.Text), 0, 0.1)
        Assert.Equal("200.0", Cell(2, 1))
        Assert.InRange(CDbl(Cell(2, 2)), 199.9, 200.1)
        ' Curve 6 has no target speeds: its masses stand and only the speeds are derived.
        Show("Tcurve", "6")
        Click(F1.TMOND)
        StartUntil("Perform Simulation ?")
        ' The expected value is computed with the same expression, so the check is exact rather
        ' than a range.
        Assert.Equal(Int(500000000 * Math.Exp(-2) * 10), CDbl(Cell(3, 3)))
    End Sub

    <Fact>
    Sub Job5_Refusals_TooManyStarsAndNoMass()
        Show("Tnring", "12", "Tnstar", "100")
        ' Past the simulation limit (12 × 100 = 1200 stars) the table is still printed through
        ' ring 12's row 13, but Start is hidden.
        StartUntil("Too many Stars for simulation (max 1000) 1200")
        Assert.Equal("60000", Cell(13, 5))
        Assert.False(F1.Command_Start.Visible)
        Show("Tnring", "50", "Tnstar", "100")
        ' Past the mass-calculation limit (50 × 100 = 5000) no table is printed, so Form3's first
        ' row stays empty.
        StartUntil("Too many Stars for mass calc (max 4000) 5000")
        Assert.Equal("", Row(1))
        Show("Tnring", "2", "Tcurve", " 6", "TC4", "10000")
        StartUntil("Total mass Galaxy too low")
        Assert.False(F1.Command_Start.Visible)
    End Sub

    ''' <summary>Yes, then the stars move on their rings and are plotted; Done once the picture shows.</summary>
    Sub Simulate(Optional change As Action = Nothing)
        ' kbx0 is cleared so the Euler and Runge-Kutta tests see only what this run writes.
        Array.Clear(kbx0, 0, kbx0.Length)
        ' Cleared so that the cycle count and picture from a previous test cannot satisfy the Done
        ' check.
        F2.Tcycle.Text = "" : F2.PictureBox1.Image = Nothing
        Dim plotted = Sub()
                          ' Answers Yes at the prompt; Done is thrown only after three cycles and
                          ' a drawn picture.
                          If F1.LMesg1.Text = "Perform Simulation ?" Then F1.Command_Start.PerformClick()
                          If Val(F2.Tcycle.Text) >= 3 AndAlso F2.PictureBox1.Image IsNot Nothing Then Throw New Done
                      End Sub
        If change Is Nothing Then
            Run(F1.Command_Start, plotted)
        Else
            Dim changed = False
            Run(F1.Command_Start, Sub()
                                      ' The change is made once, at the first prompt; as a changed
                                      ' input it turns the button back to Start.
                                      If Not changed And F1.LMesg1.Text = "Perform Simulation ?" Then change() : changed = True
                                      ' Start runs Main anew inside the click, driven by a timer of its own while this Tick is busy.
                                      If changed And F1.Command_Start.Text = "Start" And F1.Command_Start.Visible Then Run(F1.Command_Start, plotted) : Throw New Done
                                  End Sub)
        End If
        For line = 1 To 29
            ' Row r belongs to ring 1 + (r - 1) \ 10 and must stay within 10% of 20000 per ring;
            ' for example, row 11 must lie between 36000 and 44000.
            Assert.InRange(CDbl(Cell(line, 1)), 18000 * (1 + (line - 1) \ 10), 22000 * (1 + (line - 1) \ 10))
        Next
        Dim picture = CType(F2.PictureBox1.Image, Bitmap)
        ' At least one pixel of the picture must have been drawn, that is, have non-zero alpha.
        Assert.Contains(Enumerable.Range(0, picture.Height * picture.Width), Function(i) picture.GetPixel(i Mod picture.Width, i \ picture.Width).A > 0)
        Assert.Equal("Stop", F1.Command_End.Text)
        Assert.NotEqual("", F2.TAngle.Text)
    End Sub

    <Fact>
    Sub Job6_Euler_MovesAndPlotsStars()
        Show("Tcurve", "2", "Tnstar", "20")
        Simulate()
        ' Euler leaves kbx0 untouched after the clear, while Runge-Kutta in Job7 writes into it.
        Assert.Null(kbx0(1))
        Assert.True(y0(1) > 0)
    End Sub

    ''' <summary>methode changed at the prompt: the button turns to Start, and Start then Yes runs Runge-Kutta.</summary>
    <Fact>
    Sub Job7_RungeKutta_TakenUpFromAChangedMethode()
        Show("Tcurve", "2", "Tnstar", "20")
        Simulate(Sub() F1.Tmethode.Text = "2")
        Assert.NotEqual(0.0, CDbl(kbx0(1)))
        Assert.True(y0(1) > 0)
    End Sub

    <Fact>
    Sub Job8_StopContinueAndNo()
        Show("Tcurve", "2")
        F2.Tcycle.Text = ""
        ' A stage counter turns the single Tick handler into a script: Yes, Stop after 3 cycles,
        ' Yes at Continue, Stop after 3 more, No, then a changed input at the modification prompt.
        Dim stage = 0, cycles = 0
        Run(F1.Command_Start, Sub()
                                  Select Case stage
                                      Case 0
                                          If F1.LMesg1.Text = "Perform Simulation ?" Then F1.Command_Start.PerformClick() : stage = 1
                                      Case 1, 3
                                          ' Clicked only while it reads Stop: as End it would end the test host.
                                          If F1.Command_End.Text = "Stop" And Val(F2.Tcycle.Text) >= cycles + 3 Then F1.Command_End.PerformClick() : stage += 1
                                      Case 2
                                          ' Cycles holds the count at the first Stop, so the next
                                          ' Stop waits for 3 cycles beyond it.
                                          If F1.LMesg1.Text = "Continue ?" Then cycles = Val(F2.Tcycle.Text) : F1.Command_Start.PerformClick() : stage = 3
                                      Case 4
                                          If F1.LMesg1.Text = "Continue ?" Then F1.Command_Continue.PerformClick() : stage = 5
                                      Case 5
                                          ' Changing Tv is a changed input, so Main returns and
                                          ' Run ends without a Done.
                                          If F1.LMesg1.Text = "Make Modification ?" And F1.Command_Start.Text = "Start" Then F1.Tv.Text = "210" : stage = 6
                                  End Select
                              End Sub)
        Assert.Equal(6, stage)
        Assert.True(cycles >= 3)
        ' Once Main has returned, the End button reads End again and the message line is empty.
        Assert.Equal("End", F1.Command_End.Text)
        Assert.Equal("", F1.LMesg1.Text)
    End Sub

    <Fact>
    Sub Job9_NoAtPerformSimulation_AsksForModification()
        Show()
        Run(F1.Command_Start, Sub()
                                  ' Command_Continue answers No at the first prompt.
                                  If F1.LMesg1.Text = "Perform Simulation ?" Then F1.Command_Continue.PerformClick()
                                  If F1.LMesg1.Text = "Make Modification ?" Then Throw New Done
                              End Sub)
        Assert.Equal("Make Modification ?", F1.LMesg1.Text)
        Assert.True(F1.Command_Start.Visible)
    End Sub

    <Fact>
    Sub Rule_InputClamps()
        ' Out-of-range inputs are clamped: rings 0 to 1, stars 1 to 50, steps 50 to 1000, speed 0
        ' to -100. A methode of 3 still takes the path that leaves kbx0 null.
        Show("Tnring", "0", "Tnstar", "1", "Tnstep", "50", "Tv", "0", "Tmethode", "3")
        Array.Clear(kbx0, 0, kbx0.Length)
        F2.Tcycle.Text = ""
        Run(F1.Command_Start, Sub()
                                  If F1.LMesg1.Text = "Perform Simulation ?" Then F1.Command_Start.PerformClick()
                                  If Val(F2.Tcycle.Text) >= 1 Then Throw New Done
                              End Sub)
        ' Clamped values are written back with a leading space for non-negative numbers.
        Assert.Equal({" 1", " 50", " 1000", "-100"}, {F1.Tnring.Text, F1.Tnstar.Text, F1.Tnstep.Text, F1.Tv.Text})
        Assert.Null(kbx0(1))
        Show("Tnring", "60", "Tnstar", "2", "Tv", "-500", "Tcurve", "0")
        StartUntil("Perform Simulation ?")
        ' 60 rings are capped to 50, so the total is 50 × 2 = 100 stars; speed -500 becomes -400,
        ' and curve 0 becomes 2, as does the non-number x below.
        Assert.Equal({" 50", " 2", " 100", "-400", " 2"}, {F1.Tnring.Text, F1.Tnstar.Text, F1.Ttotstar.Text, F1.Tv.Text, F1.Tcurve.Text})
        Show("Tcurve", "x")
        StartUntil("Perform Simulation ?")
        Assert.Equal(" 2", F1.Tcurve.Text)
    End Sub

    <Fact>
    Sub Rule_TargetCurves2To6_FollowTheirFormulas()
        Dim expected = {200 - 200 * Math.Exp(-5 / 3), 200 / 3, 200 * Math.Exp(-0.1), 200 / 9}
        Dim rows = {2, 2, 4, 2}
        For curve = 2 To 5
            Show("Tcurve", CStr(curve))
            StartUntil("Perform Simulation ?")
            ' The printed one-decimal speed may lie up to 0.1 below the exact formula value, never
            ' above it.
            Assert.InRange(CDbl(Cell(rows(curve - 2), 1)), expected(curve - 2) - 0.1, expected(curve - 2))
        Next
        Show("Tcurve", "6")
        StartUntil("Perform Simulation ?")
        Assert.Equal(Int(500000000 * Math.Exp(-2) * 10), CDbl(Cell(3, 3)))
    End Sub

    <Fact>
    Sub Rule_BlackHoleAndExtendedDisc()
        Show("TBH", "4", "TEdisk", "10")
        StartUntil("Perform Simulation ?")
        ' A black hole of 4 adds row 2, with 0 in column 0 and 4000000 in column 3, and moves the
        ' rings down to rows 3 to 5.
        Assert.Equal({"0", "4000000"}, {Cell(2, 0), Cell(2, 3)})
        For ring = 1 To 3
            ' With TEdisk at 10, column 5 steps by 200000 per ring instead of 20000.
            Assert.Equal({"200.0", "200.0", CStr(200000 * ring)}, {Cell(ring + 2, 1), Cell(ring + 2, 2), Cell(ring + 2, 5)})
        Next
        Assert.Equal("0", Cell(7, 5))
        Assert.True(CDbl(Cell(8, 5)) > 4000000)
    End Sub

    <Fact>
    Sub Rule_Mond_MintNoTakesMondSpeedsAndMinusOneLoopsOnce()
        Show("Tnring", "1", "TMinit", "No")
        Click(F1.TMOND)
        StartUntil("Perform Simulation ?")
        ' With TMinit at No, the starting speeds are not the 200 target, yet the two speed columns
        ' agree within 1.
        Assert.NotEqual("200.0", Cell(2, 1))
        Assert.InRange(CDbl(Cell(2, 2)) - CDbl(Cell(2, 1)), -1, 1)
        Show("Tnring", "1", "TLoop", "-1")
        Click(F1.TMOND)
        StartUntil("Perform Simulation ?")
        ' A TLoop of -1 is left unchanged after the run.
        Assert.Equal(-1, CInt(F1.TLoop.Text))
    End Sub

    <Fact>
    Sub Rule_SolveEquations_KnownSystem()
        ' Each row of the matrix sums to its entry in z (3, 5, 5), so the solution is 1 for every
        ' unknown; the arrays are used from index 1.
        Dim a = {{2.0, 1.0, 0.0}, {1.0, 3.0, 1.0}, {0.0, 1.0, 4.0}}
        For i = 1 To 3
            For j = 1 To 3
                faa(i, j) = a(i - 1, j - 1)
            Next
        Next
        z(1) = 3.0 : z(2) = 5.0 : z(3) = 5.0
        maxcoef = 3
        ' SOLVEEQUATIONS reads faa and z up to maxcoef and leaves the solution in z, which is
        ' compared to 10 decimal places.
        SOLVEEQUATIONS()
        For i = 1 To 3
            Assert.Equal(1.0, CDbl(z(i)), 10)
        Next
    End Sub

    <Fact>
    Sub Rule_Formatting_MasksAndTabs()
        Dim text = "x"
        ' FORMATY appends the value padded to the mask's 8 characters; with ### the value 12.7
        ' becomes 12, cut rather than rounded.
        FORMATY(text, " 1.5", "###.####")
        Assert.Equal("x  1.5000", text)
        text = ""
        FORMATY(text, " 12.7", "###")
        Assert.Equal(" 12", text)
        ' FORMATX replaces its target rather than appending to it, right-aligning the value to the
        ' 4-character mask.
        FORMATX(" 5", text, "####")
        Assert.Equal("   5", text)
        ' A tab of 20 pads abc to 21 characters.
        TestTab("abc", text, 20)
        Assert.Equal("abc" & Space(18), text)
    End Sub

    <Fact>
    Sub Rule_Pset_SkipsPointsOnOrPastTheEdge()
        Dim picture As New Bitmap(10, 10)
        For Each point In {New Point(5, 5), New Point(7, 7), New Point(0, 3), New Point(3, 0), New Point(8, 3), New Point(3, 8)}
            Pset(point.X, point.Y, Color.Red, picture)
        Next
        ' Pixel (x, y) has index y × 10 + x. Each kept point fills a 2 × 2 block, so (5,5) gives
        ' 55, 56, 65 and 66, while any point with a 0 or an 8 in either coordinate draws nothing.
        Dim drawn = Enumerable.Range(0, 100).Where(Function(i) picture.GetPixel(i Mod 10, i \ 10).A > 0).ToArray()
        Assert.Equal({55, 56, 65, 66, 77, 78, 87, 88}, drawn)
    End Sub
End Class
