Public Class Form2

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The figures are read from the full view, whose background workers keep them current,
        ' so both views always show the same values.
        lblPhysicalPercent.Text = Form1.lblPhysicalPercent.Text
        lblCPU.Text = Form1.lblCPU.Text
    End Sub

End Class
