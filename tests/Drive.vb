Imports Xunit.Abstractions
Imports Xunit.Sdk

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program as a user does: the default forms, their text boxes and buttons. Main runs
''' inside the Start click and pumps with DoEvents, so a timer's Tick answers its prompts; a Done
''' thrown from Tick unwinds Main back into the click.
''' </summary>
Module Drive
    Public Class Done
        Inherits Exception
    End Class

    ''' <summary>Runs the tests by name: the Fresh test must meet the module state a new program has.</summary>
    Public Class ByName
        Implements ITestCaseOrderer
        Public Function OrderTestCases(Of T As ITestCase)(cases As IEnumerable(Of T)) As IEnumerable(Of T) Implements ITestCaseOrderer.OrderTestCases
            Return cases.OrderBy(Function(c) c.TestMethod.Method.Name)
        End Function
    End Class

    Function F1() As Form1
        Return WindowsApplication1.My.MyProject.Forms.Form1
    End Function
    Function F2() As Form2
        Return WindowsApplication1.My.MyProject.Forms.Form2
    End Function
    Function F3() As Form3
        Return WindowsApplication1.My.MyProject.Forms.Form3
    End Function

    ''' <summary>
    ''' Shows Form1 with Start offered, as Main leaves it after a changed input, on 3 rings of 10
    ''' stars at 200 km/sec, curve 1, MOND Off, then sets the named boxes.
    ''' </summary>
    Sub Show(ParamArray inputs() As String)
        F1.Show()
        F1.Tnring.Text = "3" : F1.Tnstar.Text = "10" : F1.Tnstep.Text = "1000" : F1.Tv.Text = "200"
        F1.Tmethode.Text = "1" : F1.TBH.Text = "0" : F1.Tcurve.Text = "1" : F1.TEdisk.Text = "1"
        F1.TLoop.Text = "0" : F1.TMinit.Text = "Yes" : F1.Ta0.Text = "1.2"
        If F1.TMOND.Text <> "Off" Then Click(F1.TMOND)
        For i = 0 To inputs.Length - 1 Step 2
            F1.Controls(inputs(i)).Text = inputs(i + 1)
        Next
        F1.Command_Start.Text = "Start" : F1.Command_Start.Visible = True
    End Sub

    ''' <summary>Raises a control's Click as a mouse click does.</summary>
    Sub Click(c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Clicks button; answer runs on each tick until it throws Done, or Main returns.</summary>
    Sub Run(button As Button, answer As Action)
        Dim t As New Timer With {.Interval = 20}
        Dim limit = Now.AddSeconds(120)
        AddHandler t.Tick, Sub()
                               If Now > limit Then t.Stop() : Throw New TimeoutException(F1.LMesg1.Text)
                               answer()
                           End Sub
        t.Start()
        Try
            button.PerformClick()
        Catch e As Done
        Finally
            t.Stop() : t.Dispose()
        End Try
    End Sub

    ''' <summary>Start, then Done once the message line starts with message.</summary>
    Sub StartUntil(message As String)
        Run(F1.Command_Start, Sub() If F1.LMesg1.Text.StartsWith(message) Then Throw New Done)
    End Sub

    ''' <summary>Column col of Form3's row i, split on spaces.</summary>
    Function Cell(i As Integer, col As Integer) As String
        Return Row(i).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)(col)
    End Function
    Function Row(i As Integer) As String
        Return F3.Controls("T" & i).Text
    End Function
End Module
