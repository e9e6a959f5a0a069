''' <summary>
''' When the form loads, it is placed flush against the right edge of Form1 with matching tops.
''' Controls T0 through T29 are then arranged in one left-aligned column at a fixed vertical step,
''' and T0's existing position anchors the column.
''' </summary>
Public Class Form3
    Private Sub LMesg_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting Left to Form1.Left plus Form1.Width puts this form's left edge exactly on
        ' Form1's right edge.
        Me.Top = Form1.Top
        Me.Left = Form1.Left + Form1.Width
        Dim i As Integer
        ' The step is 16 pixels. For example, if T0.Top is 20, then T1 lands at 36 and T29 at 20 +
        ' 29 × 16 = 484.
        i = 16
        ' Each Top is built from the previous control's Top, so these lines must keep their order.
        T1.Top = T0.Top + i
        T2.Top = T1.Top + i
        T3.Top = T2.Top + i
        T4.Top = T3.Top + i

        T5.Top = T4.Top + i
        T6.Top = T5.Top + i
        T7.Top = T6.Top + i
        T8.Top = T7.Top + i
        T9.Top = T8.Top + i
        T10.Top = T9.Top + i
        T11.Top = T10.Top + i
        T12.Top = T11.Top + i
        T13.Top = T12.Top + i
        T14.Top = T13.Top + i
        T15.Top = T14.Top + i
        T16.Top = T15.Top + i
        T17.Top = T16.Top + i
        T18.Top = T17.Top + i
        T19.Top = T18.Top + i
        T20.Top = T19.Top + i
        T21.Top = T20.Top + i
        T22.Top = T21.Top + i
        T23.Top = T22.Top + i
        T24.Top = T23.Top + i
        T25.Top = T24.Top + i
        T26.Top = T25.Top + i
        T27.Top = T26.Top + i
        T28.Top = T27.Top + i
        T29.Top = T28.Top + i
        ' Every control gets the same Left of 12, which replaces any horizontal position set at
        ' design time.
        T0.Left = 12
        T1.Left = 12
        T2.Left = 12
        T3.Left = 12
        T4.Left = 12
        T5.Left = 12
        T6.Left = 12
        T7.Left = 12
        T8.Left = 12
        T9.Left = 12
        T10.Left = 12
        T11.Left = 12
        T12.Left = 12
        T13.Left = 12
        T14.Left = 12
        T15.Left = 12
        T16.Left = 12
        T17.Left = 12
        T18.Left = 12
        T19.Left = 12
        T20.Left = 12
        T21.Left = 12
        T22.Left = 12
        T23.Left = 12
        T24.Left = 12
        T25.Left = 12
        T26.Left = 12
        T27.Left = 12
        T28.Left = 12
        T29.Left = 12
    End Sub

    Private Sub T1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T1.Click

    End Sub

    Private Sub T0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T0.Click

    End Sub
End Class
