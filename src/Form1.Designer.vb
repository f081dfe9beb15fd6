<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblCPU = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pgbCPU = New System.Windows.Forms.ProgressBar()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblPhysicalUsed = New System.Windows.Forms.Label()
        Me.lblPhysicalAvaliable = New System.Windows.Forms.Label()
        Me.lblPhysicalTotal = New System.Windows.Forms.Label()
        Me.lblPhysicalPercent = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pgbPhysicalUsed = New System.Windows.Forms.ProgressBar()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SwitchToMiniMemoryMonitorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SwitchToMiniMemoryMonitorToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowMemoryMonitorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.bgwSize = New System.ComponentModel.BackgroundWorker()
        Me.OptionsToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnExit)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(196, 239)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Memory Monitor"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(6, 200)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(185, 28)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "Exit Memory Monitor"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblCPU)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.pgbCPU)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 125)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(185, 67)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "CPU Usage"
        '
        'lblCPU
        '
        Me.lblCPU.AutoSize = True
        Me.lblCPU.Location = New System.Drawing.Point(90, 45)
        Me.lblCPU.Name = "lblCPU"
        Me.lblCPU.Size = New System.Drawing.Size(13, 13)
        Me.lblCPU.TabIndex = 3
        Me.lblCPU.Text = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Percent Used :"
        '
        'pgbCPU
        '
        Me.pgbCPU.Location = New System.Drawing.Point(6, 19)
        Me.pgbCPU.Name = "pgbCPU"
        Me.pgbCPU.Size = New System.Drawing.Size(173, 23)
        Me.pgbCPU.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblPhysicalUsed)
        Me.GroupBox2.Controls.Add(Me.lblPhysicalAvaliable)
        Me.GroupBox2.Controls.Add(Me.lblPhysicalTotal)
        Me.GroupBox2.Controls.Add(Me.lblPhysicalPercent)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.pgbPhysicalUsed)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(185, 103)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Physical Memory (RAM) Usage"
        '
        'lblPhysicalUsed
        '
        Me.lblPhysicalUsed.AutoSize = True
        Me.lblPhysicalUsed.Location = New System.Drawing.Point(90, 84)
        Me.lblPhysicalUsed.Name = "lblPhysicalUsed"
        Me.lblPhysicalUsed.Size = New System.Drawing.Size(13, 13)
        Me.lblPhysicalUsed.TabIndex = 8
        Me.lblPhysicalUsed.Text = "0"
        '
        'lblPhysicalAvaliable
        '
        Me.lblPhysicalAvaliable.AutoSize = True
        Me.lblPhysicalAvaliable.Location = New System.Drawing.Point(90, 71)
        Me.lblPhysicalAvaliable.Name = "lblPhysicalAvaliable"
        Me.lblPhysicalAvaliable.Size = New System.Drawing.Size(13, 13)
        Me.lblPhysicalAvaliable.TabIndex = 7
        Me.lblPhysicalAvaliable.Text = "0"
        '
        'lblPhysicalTotal
        '
        Me.lblPhysicalTotal.AutoSize = True
        Me.lblPhysicalTotal.Location = New System.Drawing.Point(90, 58)
        Me.lblPhysicalTotal.Name = "lblPhysicalTotal"
        Me.lblPhysicalTotal.Size = New System.Drawing.Size(13, 13)
        Me.lblPhysicalTotal.TabIndex = 6
        Me.lblPhysicalTotal.Text = "0"
        '
        'lblPhysicalPercent
        '
        Me.lblPhysicalPercent.AutoSize = True
        Me.lblPhysicalPercent.Location = New System.Drawing.Point(90, 45)
        Me.lblPhysicalPercent.Name = "lblPhysicalPercent"
        Me.lblPhysicalPercent.Size = New System.Drawing.Size(13, 13)
        Me.lblPhysicalPercent.TabIndex = 5
        Me.lblPhysicalPercent.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(46, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Used :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Avaliable :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(47, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Total :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Percent Used :"
        '
        'pgbPhysicalUsed
        '
        Me.pgbPhysicalUsed.Location = New System.Drawing.Point(6, 19)
        Me.pgbPhysicalUsed.Name = "pgbPhysicalUsed"
        Me.pgbPhysicalUsed.Size = New System.Drawing.Size(173, 23)
        Me.pgbPhysicalUsed.TabIndex = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OptionsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(205, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SwitchToMiniMemoryMonitorToolStripMenuItem, Me.OptionsToolStripMenuItem1})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'SwitchToMiniMemoryMonitorToolStripMenuItem
        '
        Me.SwitchToMiniMemoryMonitorToolStripMenuItem.CheckOnClick = True
        Me.SwitchToMiniMemoryMonitorToolStripMenuItem.Name = "SwitchToMiniMemoryMonitorToolStripMenuItem"
        Me.SwitchToMiniMemoryMonitorToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.SwitchToMiniMemoryMonitorToolStripMenuItem.Text = "Switch to Mini-Memory Monitor"
        '
        'OptionsToolStripMenuItem1
        '
        Me.OptionsToolStripMenuItem1.Name = "OptionsToolStripMenuItem1"
        Me.OptionsToolStripMenuItem1.Size = New System.Drawing.Size(221, 22)
        Me.OptionsToolStripMenuItem1.Text = "Options..."
        '
        'BackgroundWorker1
        '
        '
        'BackgroundWorker2
        '
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Memory Monitor"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SwitchToMiniMemoryMonitorToolStripMenuItem1, Me.ShowMemoryMonitorToolStripMenuItem, Me.OptionsToolStripMenuItem2, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(222, 98)
        '
        'SwitchToMiniMemoryMonitorToolStripMenuItem1
        '
        Me.SwitchToMiniMemoryMonitorToolStripMenuItem1.CheckOnClick = True
        Me.SwitchToMiniMemoryMonitorToolStripMenuItem1.Name = "SwitchToMiniMemoryMonitorToolStripMenuItem1"
        Me.SwitchToMiniMemoryMonitorToolStripMenuItem1.Size = New System.Drawing.Size(221, 22)
        Me.SwitchToMiniMemoryMonitorToolStripMenuItem1.Text = "Switch to Mini-Memory Monitor"
        '
        'ShowMemoryMonitorToolStripMenuItem
        '
        Me.ShowMemoryMonitorToolStripMenuItem.Name = "ShowMemoryMonitorToolStripMenuItem"
        Me.ShowMemoryMonitorToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.ShowMemoryMonitorToolStripMenuItem.Text = "Show Memory Monitor"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(218, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'BackgroundWorker3
        '
        '
        'bgwSize
        '
        '
        'OptionsToolStripMenuItem2
        '
        Me.OptionsToolStripMenuItem2.Name = "OptionsToolStripMenuItem2"
        Me.OptionsToolStripMenuItem2.Size = New System.Drawing.Size(221, 22)
        Me.OptionsToolStripMenuItem2.Text = "Options..."
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 50
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(205, 269)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Memory Monitor"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents pgbCPU As System.Windows.Forms.ProgressBar
    Friend WithEvents pgbPhysicalUsed As System.Windows.Forms.ProgressBar
    Friend WithEvents lblCPU As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblPhysicalUsed As System.Windows.Forms.Label
    Friend WithEvents lblPhysicalAvaliable As System.Windows.Forms.Label
    Friend WithEvents lblPhysicalTotal As System.Windows.Forms.Label
    Friend WithEvents lblPhysicalPercent As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SwitchToMiniMemoryMonitorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SwitchToMiniMemoryMonitorToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowMemoryMonitorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwSize As System.ComponentModel.BackgroundWorker
    Friend WithEvents OptionsToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
