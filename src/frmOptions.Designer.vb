<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rdoOff = New System.Windows.Forms.RadioButton
        Me.rdoMini = New System.Windows.Forms.RadioButton
        Me.rdoDefault = New System.Windows.Forms.RadioButton
        Me.rdoLast = New System.Windows.Forms.RadioButton
        Me.chkOnTop = New System.Windows.Forms.CheckBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdoOff)
        Me.GroupBox1.Controls.Add(Me.rdoMini)
        Me.GroupBox1.Controls.Add(Me.rdoDefault)
        Me.GroupBox1.Controls.Add(Me.rdoLast)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(291, 113)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Start Type and Position"
        '
        'rdoOff
        '
        Me.rdoOff.AutoSize = True
        Me.rdoOff.Location = New System.Drawing.Point(8, 88)
        Me.rdoOff.Name = "rdoOff"
        Me.rdoOff.Size = New System.Drawing.Size(96, 17)
        Me.rdoOff.TabIndex = 7
        Me.rdoOff.Text = "Start Minimized"
        Me.rdoOff.UseVisualStyleBackColor = True
        '
        'rdoMini
        '
        Me.rdoMini.AutoSize = True
        Me.rdoMini.Location = New System.Drawing.Point(8, 65)
        Me.rdoMini.Name = "rdoMini"
        Me.rdoMini.Size = New System.Drawing.Size(255, 17)
        Me.rdoMini.TabIndex = 6
        Me.rdoMini.Text = "Start in default location with Mini Memory Monitor"
        Me.rdoMini.UseVisualStyleBackColor = True
        '
        'rdoDefault
        '
        Me.rdoDefault.AutoSize = True
        Me.rdoDefault.Checked = True
        Me.rdoDefault.Location = New System.Drawing.Point(8, 42)
        Me.rdoDefault.Name = "rdoDefault"
        Me.rdoDefault.Size = New System.Drawing.Size(274, 17)
        Me.rdoDefault.TabIndex = 5
        Me.rdoDefault.TabStop = True
        Me.rdoDefault.Text = "Start in default location with Memory Monitor (default)"
        Me.rdoDefault.UseVisualStyleBackColor = True
        '
        'rdoLast
        '
        Me.rdoLast.AutoSize = True
        Me.rdoLast.Location = New System.Drawing.Point(8, 19)
        Me.rdoLast.Name = "rdoLast"
        Me.rdoLast.Size = New System.Drawing.Size(192, 17)
        Me.rdoLast.TabIndex = 4
        Me.rdoLast.Text = "Start with last location when Closed"
        Me.rdoLast.UseVisualStyleBackColor = True
        '
        'chkOnTop
        '
        Me.chkOnTop.AutoSize = True
        Me.chkOnTop.Location = New System.Drawing.Point(3, 125)
        Me.chkOnTop.Name = "chkOnTop"
        Me.chkOnTop.Size = New System.Drawing.Size(224, 17)
        Me.chkOnTop.TabIndex = 4
        Me.chkOnTop.Text = "Keep Memory Monitor applications on top."
        Me.chkOnTop.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(209, 148)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(128, 148)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(296, 177)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkOnTop)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoOff As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMini As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDefault As System.Windows.Forms.RadioButton
    Friend WithEvents rdoLast As System.Windows.Forms.RadioButton
    Friend WithEvents chkOnTop As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
