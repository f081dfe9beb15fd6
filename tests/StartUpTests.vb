''' <summary>
''' Seeds the start options and shows the full view, whose Load reads them. Then it checks which
''' view appears for each Start_Type and remembered Form. Every case sets "top" to "1", so all three
''' windows must be TopMost and the tray icon visible. For Start_Type "1", the restored view must
''' sit at its saved location.
''' </summary>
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
        Ui(Sub() Full.Show())
        Assert.True(Eventually(Function() Full.start = 1 AndAlso
                                   Full.Visible = (view = "full") AndAlso
                                   Mini.Visible = (view = "mini")))
        ' A second check after half a second catches a view that is hidden or shown late.
        Thread.Sleep(500)
        Assert.True(Ui(Function() Full.Visible = (view = "full") AndAlso
                           Mini.Visible = (view = "mini") AndAlso Full.NotifyIcon1.Visible AndAlso
                           Full.TopMost AndAlso Mini.TopMost AndAlso My.MyProject.Forms.frmOptions.TopMost))
        If startType = "1" AndAlso view <> "tray" Then
            Dim saved As New Drawing.Point(If(view = "full", 40, 60), If(view = "full", 50, 70))
            Assert.Equal(saved, Ui(Function() If(view = "full", Full.Location, Mini.Location)))
        End If
    End Sub

End Class
