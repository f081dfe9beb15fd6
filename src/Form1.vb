' Shows live physical memory and total processor use in the main window, keeps a tray icon and a
' second, smaller form (Form2) in step with it, and saves window state under
' HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options. Load starts the polling workers and applies
' the saved topmost and start-up options. For start type 1 it also restores whichever form the
' last exit recorded in the Form value. Two endless workers sample memory every 50 ms and
' processor use every 300 ms, and they pass each update to the form's thread with Invoke; the tray
' tooltip and balloon read the labels these workers fill. Each of the four exit routes writes both
' forms' locations and a visible-form code, then ends the process with End.
Imports System.ComponentModel

Public Class Form1

    ''' <summary>
    ''' Sums processor time over all cores. It is read only inside BackgroundWorker2's Invoke
    ''' delegate, so each NextValue call runs on the form's thread.
    ''' </summary>
    Private cpu_PerformanceCounter As New PerformanceCounter("Processor", "% Processor Time", "_Total")
    ''' <summary>
    ''' Stays 0 until Load has finished, then becomes 1. Form1_Resize checks it so that Load's own
    ''' minimizing does not hide the form early.
    ''' </summary>
    Public start As Integer = 0

    ''' <summary>
    ''' Saves the same values as the three exit menu and button handlers, and Form1_Load reads them
    ''' back on the next start. Form is 0 when this window is visible, 1 when only Form2 is, and 2
    ''' when neither is (tray only).
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "FULLLocationX", Location.X.ToString)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "FULLLocationY", Location.Y.ToString)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "MINILocationX", Form2.Location.X.ToString)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "MINILocationY", Form2.Location.Y.ToString)

        If Me.Visible = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "Form", "0")
        ElseIf Form2.Visible = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "Form", "1")
        ElseIf Me.Visible = False And Form2.Visible = False Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "Form", "2")
        End If

        NotifyIcon1.Visible = False

        ' The close is cancelled, and End then terminates the whole process. That also stops the
        ' worker loops, which never exit on their own.
        e.Cancel = True
        End
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Load Memory Monitors Information Getters
        BackgroundWorker1.RunWorkerAsync()
        ' Both memory and CPU workers loop forever, so each is started only once here.
        BackgroundWorker2.RunWorkerAsync()
        bgwSize.RunWorkerAsync()

        ' Getting Top Value and Setting According to Users Choice
        Dim user_option_top As Integer = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "top", "0")

        ' A missing name yields the "0" default and a missing key yields Nothing, which converts
        ' to 0, so the windows are not topmost unless the value is 1. Any other number leaves the
        ' designer settings in place.
        If user_option_top = 0 Then
            Me.TopMost = False
            Form2.TopMost = False
            frmOptions.TopMost = False

        ElseIf user_option_top = 1 Then
            Me.TopMost = True
            Form2.TopMost = True
            frmOptions.TopMost = True
        End If


        ' Getting Start Type
        Dim user_option_start_type As Integer = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "Start_Type", "0")

        ' Start_Type defaults to 0, which keeps the designer's visible Form1. Values above 3 match
        ' no branch.
        If user_option_start_type = 0 Then
            ' Continue with Form 1 visible

        ElseIf user_option_start_type = 1 Then
            ' Check previous form displayed and display that one
            Dim user_option_last_form As Integer = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "Form", Nothing)

            ' The Form value has no default, so a missing value converts to 0 and shows the full
            ' window.
            If user_option_last_form = 0 Then
                Me.Visible = True
                Me.WindowState = FormWindowState.Normal

                Dim X_FULLLOC As Integer = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "FULLLocationX", "0")
                Dim Y_FULLLOC As Integer = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "FULLLocationY", "0")
                ' Mono centers a CenterScreen form after Load, which would undo the saved location.
                Me.StartPosition = FormStartPosition.Manual
                Me.Location = New System.Drawing.Point(X_FULLLOC, Y_FULLLOC)


            ElseIf user_option_last_form = 1 Then
                Form2.Visible = True
                Form2.WindowState = FormWindowState.Normal

                ' Minimizing is safe here because start is still 0, so Resize does not hide the
                ' form on its own; Visible is set explicitly on the next line.
                Me.WindowState = FormWindowState.Minimized
                Me.Visible = False

                Dim X_MINILOC As Integer = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "MINILocationX", "0")
                Dim Y_MINILOC As Integer = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "MINILocationY", "0")
                Form2.Location = New System.Drawing.Point(X_MINILOC, Y_MINILOC)


            ElseIf user_option_last_form = 2 Then
                ' Code 2 means neither form was shown at exit, so only the tray icon remains.
                Me.Visible = False
                Form2.Visible = False

                Me.WindowState = FormWindowState.Minimized
                Form2.WindowState = FormWindowState.Minimized

            End If

        ElseIf user_option_start_type = 2 Then
            ' Continue with the mini form

            Me.WindowState = FormWindowState.Minimized
            Form2.Show()
            Me.Hide()

        ElseIf user_option_start_type = 3 Then
            ' Run form 1 tray icon only

            Me.WindowState = FormWindowState.Minimized
            Me.Visible = False

        End If

        ' From here on, minimizing the window hides it (see Form1_Resize).
        start = 1

        ' Brings Visible into line with the state chosen above. A Maximized window matches neither
        ' branch and is left as it is.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Visible = False
        ElseIf Me.WindowState = FormWindowState.Normal Then
            Me.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Runs for the process lifetime. Invoke blocks this thread until the form's thread has applied
    ''' the update, so updates never queue up.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Do Until 1 = 2
            ' Creating Memory Variables
            Dim PhysicalTotalLong As ULong = My.Computer.Info.TotalPhysicalMemory / 1024 / 1024
            Dim PhysicalFreeLong As ULong = My.Computer.Info.AvailablePhysicalMemory / 1024 / 1024

            ' The controls are set on the form's thread.
            Me.Invoke(New MethodInvoker(Sub()
            pgbPhysicalUsed.Minimum = 0
            ' Maximum is set before Value in every pass because a ProgressBar rejects a Value
            ' outside Minimum..Maximum.
            pgbPhysicalUsed.Maximum = PhysicalTotalLong

            ' Setting Labels 
            Me.lblPhysicalAvaliable.Text = PhysicalFreeLong & " MB"
            Me.lblPhysicalTotal.Text = PhysicalTotalLong & " MB"
            Me.lblPhysicalUsed.Text = (PhysicalTotalLong - PhysicalFreeLong) & " MB"

            ' Making Progress Bar Value Required
            pgbPhysicalUsed.Value = PhysicalTotalLong - PhysicalFreeLong
            ' Worked example: total 8192 MB and free 2048 MB give 6144 / 8192 = 0.75, times 100 =
            ' 75, shown as "75%".
            Dim percent As Integer = ((PhysicalTotalLong - PhysicalFreeLong) / PhysicalTotalLong) * 100
            Me.lblPhysicalPercent.Text = percent & "%"
            End Sub))

            ' This 50 ms pause sets the refresh rate of the memory display.
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>
    ''' Runs for the process lifetime, like BackgroundWorker1, but samples every 300 ms.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        Do Until 1 = 2

            ' A percentage counter gives 0 to 100. The controls are set on the form's thread.
            Me.Invoke(New MethodInvoker(Sub()
            pgbCPU.Minimum = 0
            pgbCPU.Maximum = 100

            ' NextValue returns a Single, which is rounded to Integer for the bar. A rate
            ' counter's first NextValue is 0, so the first reading shows 0%. The label then copies
            ' the rounded bar value rather than calling the counter a second time.
            pgbCPU.Value = cpu_PerformanceCounter.NextValue()
            Me.lblCPU.Text = pgbCPU.Value & "%"
            End Sub))

            Threading.Thread.Sleep(300)
        Loop
    End Sub

    ''' <summary>
    ''' This handler and the two exit handlers below repeat the FormClosing save, so a change to the
    ''' saved names or codes has to be made in all four.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Setting this forms position in Registry
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "FULLLocationX", Location.X.ToString)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "FULLLocationY", Location.Y.ToString)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "MINILocationX", Form2.Location.X.ToString)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "MINILocationY", Form2.Location.Y.ToString)

        If Me.Visible = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "Form", "0")
        ElseIf Form2.Visible = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "Form", "1")
        ElseIf Me.Visible = False And Form2.Visible = False Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "Form", "2")
        End If

        NotifyIcon1.Visible = False

        End
    End Sub

    ''' <summary>
    ''' Unchecks both mini-form menu items so their check marks agree with the full window being
    ''' shown.
    ''' </summary>
    Private Sub ShowMemoryMonitorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowMemoryMonitorToolStripMenuItem.Click
        Me.Visible = True
        Me.WindowState = FormWindowState.Normal
        Form2.Visible = False

        SwitchToMiniMemoryMonitorToolStripMenuItem1.CheckState = CheckState.Unchecked
        SwitchToMiniMemoryMonitorToolStripMenuItem.CheckState = CheckState.Unchecked
    End Sub

    ''' <summary>
    ''' Branches on the item's Checked state at click time. It hides this form before minimizing it
    ''' and mirrors the new state onto the twin menu item, so the two menus never disagree.
    ''' </summary>
    Private Sub SwitchToMiniMemoryMonitorToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwitchToMiniMemoryMonitorToolStripMenuItem1.Click
        If SwitchToMiniMemoryMonitorToolStripMenuItem1.Checked = True Then
            Form2.Visible = True
            Me.Visible = False
            Me.WindowState = FormWindowState.Minimized

            SwitchToMiniMemoryMonitorToolStripMenuItem.CheckState = CheckState.Checked

        ElseIf SwitchToMiniMemoryMonitorToolStripMenuItem1.Checked = False Then
            Form2.Visible = False
            Me.Visible = True
            Me.WindowState = FormWindowState.Normal

            SwitchToMiniMemoryMonitorToolStripMenuItem.CheckState = CheckState.Unchecked

        End If
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "FULLLocationX", Location.X.ToString)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "FULLLocationY", Location.Y.ToString)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "MINILocationX", Form2.Location.X.ToString)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "MINILocationY", Form2.Location.Y.ToString)

        If Me.Visible = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "Form", "0")
        ElseIf Form2.Visible = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "Form", "1")
        ElseIf Me.Visible = False And Form2.Visible = False Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "Form", "2")
        End If

        NotifyIcon1.Visible = False

        End
    End Sub

    Private Sub SwitchToMiniMemoryMonitorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwitchToMiniMemoryMonitorToolStripMenuItem.Click
        ' Mirror of the handler above for the other menu item. Both handlers must be kept in step.
        If SwitchToMiniMemoryMonitorToolStripMenuItem.Checked = True Then
            Form2.Visible = True
            Me.Visible = False
            Me.WindowState = FormWindowState.Minimized

            SwitchToMiniMemoryMonitorToolStripMenuItem1.CheckState = CheckState.Checked
        ElseIf SwitchToMiniMemoryMonitorToolStripMenuItem.Checked = False Then
            Me.Visible = True
            Me.WindowState = FormWindowState.Normal
            Form2.Visible = False

            SwitchToMiniMemoryMonitorToolStripMenuItem1.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' The tooltip is rebuilt on each hover from the labels the workers last filled, so it is at
    ''' most one polling interval old.
    ''' </summary>
    Private Sub NotifyIcon1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseMove
        ' Setting Text Which resides at the bottom right of the screen upon mouse hovering
        NotifyIcon1.Text = "Processor : " & lblCPU.Text & " Memory : " & lblPhysicalPercent.Text
    End Sub

    ''' <summary>
    ''' Toggles the full window. It is always made visible before being restored, and hidden before
    ''' being minimized.
    ''' </summary>
    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        If Me.Visible = False Then
            Me.Visible = True
            Me.WindowState = FormWindowState.Normal
        ElseIf Me.Visible = True Then
            Me.Visible = False
            Me.WindowState = FormWindowState.Minimized
        End If
    End Sub

    Private Sub NotifyIcon1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseClick
        ' Show Notification Balloon on System Tray when user clicks the tray icon
        If e.Button = MouseButtons.Left Then
            ' Calling RunWorkerAsync on a busy worker throws InvalidOperationException, so a click
            ' made while the balloon is still being set up is ignored.
            If BackgroundWorker3.IsBusy = False Then
                BackgroundWorker3.RunWorkerAsync()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The worker only hands the balloon setup to the form's thread, which is where NotifyIcon and
    ''' the labels are used. The balloon text uses the same format as the hover tooltip.
    ''' </summary>
    Private Sub BackgroundWorker3_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        Me.Invoke(New MethodInvoker(Sub()
        NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
        NotifyIcon1.BalloonTipTitle = "System Information"
        NotifyIcon1.BalloonTipText = "Processor : " & lblCPU.Text & " Memory : " & lblPhysicalPercent.Text
        ' The argument is the display timeout in milliseconds.
        NotifyIcon1.ShowBalloonTip(10)
        End Sub))
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Setting this forms position in Registry
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "FULLLocationX", Location.X.ToString)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "FULLLocationY", Location.Y.ToString)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "MINILocationX", Form2.Location.X.ToString)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "MINILocationY", Form2.Location.Y.ToString)

        If Me.Visible = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "Form", "0")
        ElseIf Form2.Visible = True Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "Form", "1")
        ElseIf Me.Visible = False And Form2.Visible = False Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\Memory Monitor\Options", "Form", "2")
        End If

        NotifyIcon1.Visible = False

        End
    End Sub

    Private Sub OptionsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem1.Click
        frmOptions.Show()
    End Sub

    ''' <summary>
    ''' Applies only to the minimized state. Restoring or maximizing does not make the window
    ''' visible here; other handlers set Visible explicitly.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The form hides only when it is minimized, and only after start-up.
        If Me.WindowState = FormWindowState.Minimized Then

            ' During Load (start = 0) nothing is hidden, and Load sets Visible itself at the end.
            If start = 0 Then
            Else
                Me.Visible = False
                Me.WindowState = FormWindowState.Minimized
            End If

        End If
    End Sub

    ''' <summary>
    ''' Runs once from Load and again from Timer1. It keeps Visible in line with WindowState, which
    ''' covers minimizes that do not raise Resize while start is 0.
    ''' </summary>
    Private Sub bgwSize_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwSize.DoWork

        Me.Invoke(New MethodInvoker(Sub()
        ' The check runs on the form's thread through Invoke. A maximized window matches neither
        ' branch.
        If WindowState = FormWindowState.Minimized Then
            Me.Visible = False
        ElseIf WindowState = FormWindowState.Normal Then
            Me.Visible = True
        End If
        End Sub))

    End Sub

    ''' <summary>
    ''' Same action as OptionsToolStripMenuItem1, reached from the second menu.
    ''' </summary>
    Private Sub OptionsToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem2.Click
        frmOptions.Show()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The busy check stops RunWorkerAsync from throwing when a tick arrives before the
        ' previous bgwSize run has ended.
        If Not bgwSize.IsBusy = True Then
            bgwSize.RunWorkerAsync()
        End If
    End Sub

End Class
