''' <summary>
''' Tests drive the program's default full view (Form1) and mini view (Form2) on the shared UI
''' thread through Ui, and use Eventually to wait for figures and visibility that background
''' workers, timers and the window manager change in their own time. Each test first shows the full
''' view and waits for its readouts. Tray mouse handlers and the mini view's timer are called by
''' reflection through Raise instead of real input. FormTest's Dispose clears the default instances,
''' so each test starts from a fresh Load.
''' </summary>
Public Class Form1Tests
    Inherits FormTest

    ''' <summary>
    ''' Both labels end in "%" only once the workers have written a figure, so a blank label fails
    ''' the check.
    ''' </summary>
    Private Shared Function ReadoutsShown() As Boolean
        Return Full.lblCPU.Text.EndsWith("%") AndAlso Full.lblPhysicalPercent.Text.EndsWith("%")
    End Function

    ''' <summary>
    ''' Callers rely on this wait before reading any figure, and it fails after Eventually's
    ''' ten-second deadline.
    ''' </summary>
    Private Shared Sub ShowFullView()
        Ui(Sub() Full.Show())
        Assert.True(Eventually(AddressOf ReadoutsShown))
    End Sub

    ''' <summary>With the cross-thread check on, the workers must still fill the blanked readouts.</summary>
    Private Shared Sub ShowFullViewCheckingCrossThreadCalls()
        ShowFullView()
        ' The readouts are blanked after the check is switched on, so only values the workers
        ' write again under the check can pass the wait, not values left from Load.
        Ui(Sub()
               Control.CheckForIllegalCrossThreadCalls = True
               Full.lblCPU.Text = ""
               Full.lblPhysicalPercent.Text = ""
           End Sub)
        Assert.True(Eventually(AddressOf ReadoutsShown))
    End Sub

    <Fact>
    Public Sub MemoryReadoutShowsTotalAvailableUsedAndPercent()
        ' Bytes are divided by 1024 twice to give MB, and the ULong conversion rounds:
        ' 8,000,000,000 bytes gives 7629.39, which becomes 7629.
        Dim total As ULong = My.MyProject.Computer.Info.TotalPhysicalMemory / 1024 / 1024
        ShowFullViewCheckingCrossThreadCalls()
        Assert.True(Eventually(Function()
                                   ' Val reads only the leading number and ignores the unit, so
                                   ' "2048 MB" gives 2048.
                                   Dim free As ULong = Val(Full.lblPhysicalAvaliable.Text)
                                   Dim used As ULong = Val(Full.lblPhysicalUsed.Text)
                                   ' All figures must agree in one reading: used equals total
                                   ' minus free, and the percent is used over total rounded by
                                   ' CInt, so 6144 of 8192 gives "75%". The bar's maximum and
                                   ' value are in MB too.
                                   Return Full.lblPhysicalTotal.Text = total & " MB" AndAlso used = total - free AndAlso
                                       Full.lblPhysicalPercent.Text = CInt(used / total * 100) & "%" AndAlso
                                       Full.pgbPhysicalUsed.Maximum = total AndAlso Full.pgbPhysicalUsed.Value = used
                               End Function))
    End Sub

    <Fact>
    Public Sub CpuReadoutFollowsTheProcessorCounter()
        ShowFullViewCheckingCrossThreadCalls()
        ' Spinning on one core for five seconds gives the processor counter load to report. The
        ' bar is expected to reach at least 20 during that time.
        Dim busy As New Thread(Sub()
                                   Dim stopAt As Date = Date.Now.AddSeconds(5)
                                   Do While Date.Now < stopAt
                                   Loop
                               End Sub)
        busy.Start()
        ' The label must equal the bar's value plus "%", so both come from the same reading.
        Assert.True(Eventually(Function() Full.pgbCPU.Maximum = 100 AndAlso Full.pgbCPU.Value >= 20 AndAlso
                                   Full.lblCPU.Text = Full.pgbCPU.Value & "%"))
        ' Join waits out the spin so that its load does not carry into the next test.
        busy.Join()
    End Sub

    <Fact>
    Public Sub TrayHoverTextShowsProcessorAndMemory()
        ShowFullView()
        ' The handler runs and the expected text is built from the labels in one UI call, so a
        ' worker cannot change the labels between the two steps.
        Dim expected As String = Ui(Function()
                                        Raise(Full, "NotifyIcon1_MouseMove", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 0))
                                        Return "Processor : " & Full.lblCPU.Text & " Memory : " & Full.lblPhysicalPercent.Text
                                    End Function)
        Assert.Equal(expected, Ui(Function() Full.NotifyIcon1.Text))
    End Sub

    <Fact>
    Public Sub TrayLeftClickShowsTheBalloonAndOtherButtonsDoNot()
        ShowFullView()
        ' A right click, then half a second for any balloon to show. The title stays empty because
        ' only a left click may set it.
        Ui(Sub() Raise(Full, "NotifyIcon1_MouseClick", New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)))
        Thread.Sleep(500)
        Assert.Equal("", Ui(Function() Full.NotifyIcon1.BalloonTipTitle))

        Ui(Sub() Raise(Full, "NotifyIcon1_MouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
        ' The balloon text is read only after BackgroundWorker3 has finished and the title is set.
        ' Each figure must be a whole number followed by "%".
        Assert.True(Eventually(Function() Not Full.BackgroundWorker3.IsBusy AndAlso Full.NotifyIcon1.BalloonTipTitle = "System Information"))
        Assert.Matches("^Processor : \d+% Memory : \d+%$", Ui(Function() Full.NotifyIcon1.BalloonTipText))
    End Sub

    <Fact>
    Public Sub MinimizingHidesTheFullViewAndTrayDoubleClickTogglesIt()
        ShowFullView()
        ' Minimizing alone, with no tray action, must hide the full view.
        Ui(Sub() Full.WindowState = FormWindowState.Minimized)
        Assert.True(Eventually(Function() Not Full.Visible))

        ' A click count of 2 marks a double click. The same arguments serve both toggles.
        Dim doubleClick As New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)
        Ui(Sub() Raise(Full, "NotifyIcon1_MouseDoubleClick", doubleClick))
        ' After a fixed second, the view must be both visible and back to Normal, not merely shown
        ' while still minimized.
        Thread.Sleep(1000)
        Assert.True(Ui(Function() Full.Visible AndAlso Full.WindowState = FormWindowState.Normal))

        ' A second double-click while the view is showing hides it again.
        Ui(Sub() Raise(Full, "NotifyIcon1_MouseDoubleClick", doubleClick))
        Assert.True(Eventually(Function() Not Full.Visible))
    End Sub

    <Fact>
    Public Sub SwitchItemsShowTheMiniViewAndBringTheFullViewBackInStep()
        ShowFullView()
        ' Clicking the item ending in 1 must tick the other switch item, so the two stay in step.
        Ui(Sub() Full.SwitchToMiniMemoryMonitorToolStripMenuItem1.PerformClick())
        Assert.True(Eventually(Function() Mini.Visible AndAlso Not Full.Visible AndAlso Full.SwitchToMiniMemoryMonitorToolStripMenuItem.Checked))

        ' Switching back through the other item must untick the first.
        Ui(Sub() Full.SwitchToMiniMemoryMonitorToolStripMenuItem.PerformClick())
        Assert.True(Eventually(Function() Full.Visible AndAlso Not Mini.Visible AndAlso Not Full.SwitchToMiniMemoryMonitorToolStripMenuItem1.Checked))
    End Sub

    <Fact>
    Public Sub ShowMemoryMonitorBringsTheFullViewBackAndUnticksBothSwitches()
        ShowFullView()
        Ui(Sub() Full.SwitchToMiniMemoryMonitorToolStripMenuItem.PerformClick())
        Assert.True(Eventually(Function() Mini.Visible AndAlso Not Full.Visible))

        ' Show Memory Monitor must untick both switch items, whichever one was used.
        Ui(Sub() Full.ShowMemoryMonitorToolStripMenuItem.PerformClick())
        Assert.True(Eventually(Function() Full.Visible AndAlso Not Mini.Visible AndAlso
                                   Not Full.SwitchToMiniMemoryMonitorToolStripMenuItem.Checked AndAlso
                                   Not Full.SwitchToMiniMemoryMonitorToolStripMenuItem1.Checked))
    End Sub

    <Fact>
    Public Sub MiniViewFollowsTheFullViewsFigures()
        ShowFullView()
        Ui(Sub() Mini.Show())
        Assert.True(Eventually(Function() Mini.lblPhysicalPercent.Text = Full.lblPhysicalPercent.Text AndAlso
                                   Mini.lblCPU.Text = Full.lblCPU.Text AndAlso Mini.lblCPU.Text.EndsWith("%")))
        ' The full view's labels are set to fixed text and the mini view's tick runs in the same
        ' UI call, so no worker can overwrite the labels before the copy.
        Dim shown As String = Ui(Function()
                                     Full.lblPhysicalPercent.Text = "61%"
                                     Full.lblCPU.Text = "7%"
                                     Raise(Mini, "Timer1_Tick", EventArgs.Empty)
                                     Return Mini.lblPhysicalPercent.Text & " " & Mini.lblCPU.Text
                                 End Function)
        Assert.Equal("61% 7%", shown)
    End Sub

End Class
