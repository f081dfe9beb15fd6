Public Class StartUpTests
    Inherits FormTest

    <Theory>
    <InlineData("0", "", "full")>
    <InlineData("1", "0", "full")>
    <InlineData("1", "1", "mini")>
    <InlineData("1", "2", "tray")>
    <InlineData("2", "", "mini")>
    <InlineData("3", "", "tray")>
    Public Sub StartsWithTheViewTheSavedOptionsAsk(startType As String, lastForm As String, view As String)
        SetOptions("Start_Type", startType, "Form", lastForm, "top", "1",
                   "FULLLocationX", "40", "FULLLocationY", "50", "MINILocationX", "60", "MINILocationY", "70")
        Ui(Sub() My.MyProject.Forms.Form1.Show())
        Assert.True(Eventually(Function() My.MyProject.Forms.Form1.start = 1 AndAlso
                                   My.MyProject.Forms.Form1.Visible = (view = "full") AndAlso
                                   My.MyProject.Forms.Form2.Visible = (view = "mini")))
        Thread.Sleep(500)
        Assert.True(Ui(Function() My.MyProject.Forms.Form1.Visible = (view = "full") AndAlso
                           My.MyProject.Forms.Form2.Visible = (view = "mini") AndAlso My.MyProject.Forms.Form1.NotifyIcon1.Visible AndAlso
                           My.MyProject.Forms.Form1.TopMost AndAlso My.MyProject.Forms.Form2.TopMost AndAlso My.MyProject.Forms.frmOptions.TopMost))
        If startType = "1" AndAlso view <> "tray" Then
            Dim saved As New Drawing.Point(If(view = "full", 40, 60), If(view = "full", 50, 70))
            Assert.Equal(saved, Ui(Function() If(view = "full", My.MyProject.Forms.Form1.Location, My.MyProject.Forms.Form2.Location)))
        End If
    End Sub

End Class
