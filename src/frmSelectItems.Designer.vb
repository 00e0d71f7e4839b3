<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectItems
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectItems))
        Me.lblSelectItems = New System.Windows.Forms.Label
        Me.chkItems = New System.Windows.Forms.CheckedListBox
        Me.btnPreviewLogon = New System.Windows.Forms.Button
        Me.cbLogonUse = New System.Windows.Forms.ComboBox
        Me.lblLogonUse = New System.Windows.Forms.Label
        Me.btnPreviewWall = New System.Windows.Forms.Button
        Me.lblWallpaperUse = New System.Windows.Forms.Label
        Me.cbWallpaperUse = New System.Windows.Forms.ComboBox
        Me.btnPreviewStyle = New System.Windows.Forms.Button
        Me.cbStyleUse = New System.Windows.Forms.ComboBox
        Me.lblStyleUse = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnInstall = New System.Windows.Forms.Button
        Me.TimerCheck = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblSelectItems
        '
        Me.lblSelectItems.AutoSize = True
        Me.lblSelectItems.Location = New System.Drawing.Point(12, 9)
        Me.lblSelectItems.Name = "lblSelectItems"
        Me.lblSelectItems.Size = New System.Drawing.Size(251, 13)
        Me.lblSelectItems.TabIndex = 0
        Me.lblSelectItems.Text = "Please select the componets that you want to install"
        '
        'chkItems
        '
        Me.chkItems.FormattingEnabled = True
        Me.chkItems.Items.AddRange(New Object() {"Boot screen", "Logon screen", "Wallpapers", "System sounds", "Cursors", "Visual Style", "OEM Information", "UxTheme.dll"})
        Me.chkItems.Location = New System.Drawing.Point(12, 38)
        Me.chkItems.Name = "chkItems"
        Me.chkItems.Size = New System.Drawing.Size(130, 139)
        Me.chkItems.TabIndex = 1
        '
        'btnPreviewLogon
        '
        Me.btnPreviewLogon.Location = New System.Drawing.Point(413, 52)
        Me.btnPreviewLogon.Name = "btnPreviewLogon"
        Me.btnPreviewLogon.Size = New System.Drawing.Size(75, 23)
        Me.btnPreviewLogon.TabIndex = 12
        Me.btnPreviewLogon.Text = "Preview"
        Me.btnPreviewLogon.UseVisualStyleBackColor = True
        '
        'cbLogonUse
        '
        Me.cbLogonUse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLogonUse.FormattingEnabled = True
        Me.cbLogonUse.Items.AddRange(New Object() {"logonui1", "logonui2", "logonui3", "logonui4"})
        Me.cbLogonUse.Location = New System.Drawing.Point(151, 54)
        Me.cbLogonUse.Name = "cbLogonUse"
        Me.cbLogonUse.Size = New System.Drawing.Size(256, 21)
        Me.cbLogonUse.TabIndex = 11
        '
        'lblLogonUse
        '
        Me.lblLogonUse.AutoSize = True
        Me.lblLogonUse.Location = New System.Drawing.Point(148, 38)
        Me.lblLogonUse.Name = "lblLogonUse"
        Me.lblLogonUse.Size = New System.Drawing.Size(227, 13)
        Me.lblLogonUse.TabIndex = 10
        Me.lblLogonUse.Text = "Select the logon screen that you want to install"
        '
        'btnPreviewWall
        '
        Me.btnPreviewWall.Location = New System.Drawing.Point(413, 103)
        Me.btnPreviewWall.Name = "btnPreviewWall"
        Me.btnPreviewWall.Size = New System.Drawing.Size(75, 23)
        Me.btnPreviewWall.TabIndex = 15
        Me.btnPreviewWall.Text = "Preview"
        Me.btnPreviewWall.UseVisualStyleBackColor = True
        '
        'lblWallpaperUse
        '
        Me.lblWallpaperUse.AutoSize = True
        Me.lblWallpaperUse.Location = New System.Drawing.Point(148, 87)
        Me.lblWallpaperUse.Name = "lblWallpaperUse"
        Me.lblWallpaperUse.Size = New System.Drawing.Size(269, 13)
        Me.lblWallpaperUse.TabIndex = 14
        Me.lblWallpaperUse.Text = "Select the wallpaper that you want to use after installing"
        '
        'cbWallpaperUse
        '
        Me.cbWallpaperUse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbWallpaperUse.FormattingEnabled = True
        Me.cbWallpaperUse.Items.AddRange(New Object() {"vampire_knight1", "vampire_knight2", "vampire_knight3", "vampire_knight4", "vampire_knight5", "vampire_knight6", "vampire_knight7", "vampire_knight8", "vampire_knight9", "vampire_knight10", "vampire_knight11", "vampire_knight12", "vampire_knight13", "vampire_knight14", "vampire_knight15", "vampire_knight16", "vampire_knight17", "vampire_knight18", "vampire_knight19", "vampire_knight20", "vampire_knight21", "vampire_knight22", "vampire_knight23", "vampire_knight24", "vampire_knight25"})
        Me.cbWallpaperUse.Location = New System.Drawing.Point(151, 105)
        Me.cbWallpaperUse.Name = "cbWallpaperUse"
        Me.cbWallpaperUse.Size = New System.Drawing.Size(256, 21)
        Me.cbWallpaperUse.TabIndex = 13
        '
        'btnPreviewStyle
        '
        Me.btnPreviewStyle.Location = New System.Drawing.Point(413, 152)
        Me.btnPreviewStyle.Name = "btnPreviewStyle"
        Me.btnPreviewStyle.Size = New System.Drawing.Size(75, 23)
        Me.btnPreviewStyle.TabIndex = 18
        Me.btnPreviewStyle.Text = "Preview"
        Me.btnPreviewStyle.UseVisualStyleBackColor = True
        '
        'cbStyleUse
        '
        Me.cbStyleUse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbStyleUse.FormattingEnabled = True
        Me.cbStyleUse.Items.AddRange(New Object() {"LE Black", "RoyalRed", "VistaLive", "ZuneRED"})
        Me.cbStyleUse.Location = New System.Drawing.Point(151, 154)
        Me.cbStyleUse.Name = "cbStyleUse"
        Me.cbStyleUse.Size = New System.Drawing.Size(256, 21)
        Me.cbStyleUse.TabIndex = 17
        '
        'lblStyleUse
        '
        Me.lblStyleUse.AutoSize = True
        Me.lblStyleUse.Location = New System.Drawing.Point(148, 138)
        Me.lblStyleUse.Name = "lblStyleUse"
        Me.lblStyleUse.Size = New System.Drawing.Size(275, 13)
        Me.lblStyleUse.TabIndex = 16
        Me.lblStyleUse.Text = "Select the visual style that you want to use after installing"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(413, 198)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(70, 26)
        Me.btnCancel.TabIndex = 20
        Me.btnCancel.Text = "Exit"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnInstall
        '
        Me.btnInstall.Location = New System.Drawing.Point(337, 198)
        Me.btnInstall.Name = "btnInstall"
        Me.btnInstall.Size = New System.Drawing.Size(70, 26)
        Me.btnInstall.TabIndex = 19
        Me.btnInstall.Text = "Install !"
        Me.btnInstall.UseVisualStyleBackColor = True
        '
        'TimerCheck
        '
        Me.TimerCheck.Interval = 500
        '
        'frmSelectItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 236)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnInstall)
        Me.Controls.Add(Me.btnPreviewStyle)
        Me.Controls.Add(Me.cbStyleUse)
        Me.Controls.Add(Me.lblStyleUse)
        Me.Controls.Add(Me.btnPreviewWall)
        Me.Controls.Add(Me.lblWallpaperUse)
        Me.Controls.Add(Me.cbWallpaperUse)
        Me.Controls.Add(Me.btnPreviewLogon)
        Me.Controls.Add(Me.cbLogonUse)
        Me.Controls.Add(Me.lblLogonUse)
        Me.Controls.Add(Me.chkItems)
        Me.Controls.Add(Me.lblSelectItems)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectItems"
        Me.Text = "Step 3: Select Items"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSelectItems As System.Windows.Forms.Label
    Friend WithEvents chkItems As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnPreviewLogon As System.Windows.Forms.Button
    Friend WithEvents cbLogonUse As System.Windows.Forms.ComboBox
    Friend WithEvents lblLogonUse As System.Windows.Forms.Label
    Friend WithEvents btnPreviewWall As System.Windows.Forms.Button
    Friend WithEvents lblWallpaperUse As System.Windows.Forms.Label
    Friend WithEvents cbWallpaperUse As System.Windows.Forms.ComboBox
    Friend WithEvents btnPreviewStyle As System.Windows.Forms.Button
    Friend WithEvents cbStyleUse As System.Windows.Forms.ComboBox
    Friend WithEvents lblStyleUse As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnInstall As System.Windows.Forms.Button
    Friend WithEvents TimerCheck As System.Windows.Forms.Timer
End Class
