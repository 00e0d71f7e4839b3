<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInstallProgress
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInstallProgress))
        Me.btnFinish = New System.Windows.Forms.Button()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.lblLog = New System.Windows.Forms.Label()
        Me.progbar = New System.Windows.Forms.ProgressBar()
        Me.TimerCheck = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'btnFinish
        '
        Me.btnFinish.Enabled = False
        Me.btnFinish.Location = New System.Drawing.Point(122, 192)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Size = New System.Drawing.Size(191, 23)
        Me.btnFinish.TabIndex = 7
        Me.btnFinish.Text = "Finish the setup"
        Me.btnFinish.UseVisualStyleBackColor = True
        '
        'txtLog
        '
        Me.txtLog.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLog.Location = New System.Drawing.Point(11, 61)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ReadOnly = True
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(421, 125)
        Me.txtLog.TabIndex = 6
        '
        'lblLog
        '
        Me.lblLog.AutoSize = True
        Me.lblLog.Location = New System.Drawing.Point(11, 45)
        Me.lblLog.Name = "lblLog"
        Me.lblLog.Size = New System.Drawing.Size(28, 13)
        Me.lblLog.TabIndex = 5
        Me.lblLog.Text = "Log:"
        '
        'progbar
        '
        Me.progbar.Location = New System.Drawing.Point(11, 9)
        Me.progbar.Name = "progbar"
        Me.progbar.Size = New System.Drawing.Size(421, 23)
        Me.progbar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.progbar.TabIndex = 4
        '
        'TimerCheck
        '
        Me.TimerCheck.Interval = 3000
        '
        'frmInstallProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(443, 227)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnFinish)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.lblLog)
        Me.Controls.Add(Me.progbar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInstallProgress"
        Me.Text = "Installing..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnFinish As System.Windows.Forms.Button
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents lblLog As System.Windows.Forms.Label
    Friend WithEvents progbar As System.Windows.Forms.ProgressBar
    Friend WithEvents TimerCheck As System.Windows.Forms.Timer
End Class
