<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBackupProgress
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBackupProgress))
        Me.progbarBackup = New System.Windows.Forms.ProgressBar
        Me.lblNotice = New System.Windows.Forms.Label
        Me.TimerCheck = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'progbarBackup
        '
        Me.progbarBackup.Location = New System.Drawing.Point(12, 38)
        Me.progbarBackup.Name = "progbarBackup"
        Me.progbarBackup.Size = New System.Drawing.Size(428, 23)
        Me.progbarBackup.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.progbarBackup.TabIndex = 0
        '
        'lblNotice
        '
        Me.lblNotice.AutoSize = True
        Me.lblNotice.Location = New System.Drawing.Point(12, 9)
        Me.lblNotice.Name = "lblNotice"
        Me.lblNotice.Size = New System.Drawing.Size(73, 13)
        Me.lblNotice.TabIndex = 1
        Me.lblNotice.Text = "Please wait ..."
        '
        'TimerCheck
        '
        Me.TimerCheck.Interval = 1000
        '
        'frmBackupProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(452, 101)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblNotice)
        Me.Controls.Add(Me.progbarBackup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBackupProgress"
        Me.ShowIcon = False
        Me.Text = "Backup files and registry"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents progbarBackup As System.Windows.Forms.ProgressBar
    Friend WithEvents lblNotice As System.Windows.Forms.Label
    Friend WithEvents TimerCheck As System.Windows.Forms.Timer
End Class
