''' <summary>
''' Lets the user tick the eight checklist items at indices 0 to 7, pick a logon screen, wallpaper
''' and visual style, preview each one, and then start installation. Loading the form unticks every
''' item, disables the dependent controls and starts TimerCheck. Each timer tick enables btnInstall
''' while any item is ticked. It also enables each picker and its preview button only while that
''' picker's item (index 1, 2 or 5) is ticked, and it rewrites part_status. The install and cancel
''' handlers stop the timer while their message boxes are open and restart it if the user backs out.
''' The combo handlers copy the chosen names into LogonUse, WallpaperUse and StyleUse.
''' </summary>
Public Class frmSelectItems
    Private Sub btnPreviewLogon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviewLogon.Click
        ' The combo index maps directly to one of four embedded images. An index above 3 matches
        ' no case, so the dialog shows whatever image frmPreview already holds.
        Select Case cbLogonUse.SelectedIndex
            Case -1
                Return
            Case 0
                frmPreview.picPreview.Image = My.Resources.logonui1
            Case 1
                frmPreview.picPreview.Image = My.Resources.logonui2
            Case 2
                frmPreview.picPreview.Image = My.Resources.logonui3
            Case 3
                frmPreview.picPreview.Image = My.Resources.logonui4
        End Select
        frmPreview.ShowDialog()
    End Sub

    Private Sub btnPreviewWall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviewWall.Click
        If cbWallpaperUse.SelectedIndex = -1 Then Return
        ' The file is found by name. Selecting "X" loads MainProgDir\Files\Wall\X.jpg, so each
        ' combo entry must match a .jpg file in that folder, and Image.FromFile throws if the file
        ' is absent.
        frmPreview.picPreview.Image = Image.FromFile(IO.Path.Combine(MainProgDir, "Files", "Wall", cbWallpaperUse.SelectedItem.ToString & ".jpg"))
        frmPreview.ShowDialog()
    End Sub

    Private Sub btnPreviewStyle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviewStyle.Click
        ' Uses the same index-to-resource mapping as the logon preview, with four embedded style
        ' images.
        Select Case cbStyleUse.SelectedIndex
            Case -1
                Return
            Case 0
                frmPreview.picPreview.Image = My.Resources.style1
            Case 1
                frmPreview.picPreview.Image = My.Resources.style2
            Case 2
                frmPreview.picPreview.Image = My.Resources.style3
            Case 3
                frmPreview.picPreview.Image = My.Resources.style4
        End Select
        frmPreview.ShowDialog()
    End Sub

    Private Sub frmSelectItems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Indices 0 to 7 are used directly, so chkItems must hold at least eight entries.
        For i = 0 To 7
            chkItems.SetItemChecked(i, False)
        Next

        btnPreviewLogon.Enabled = False
        btnPreviewWall.Enabled = False
        btnPreviewStyle.Enabled = False
        cbLogonUse.Enabled = False
        cbWallpaperUse.Enabled = False
        cbStyleUse.Enabled = False
        btnInstall.Enabled = False

        TimerCheck.Start()
    End Sub

    Private Sub btnInstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInstall.Click
        ' Stopping the timer keeps it from toggling controls and rewriting part_status while the
        ' message boxes below are open.
        TimerCheck.Stop()
        ' part_status is recomputed here so that it matches the final checkbox state even if no
        ' tick has run since the last change.
        For i = 0 To 7
            If chkItems.GetItemChecked(i) Then
                part_status(i) = "Ready"
            Else : part_status(i) = "Not installed"
            End If
        Next

        ' Only items 1, 2 and 5 need a choice. The first one missing its choice is reported, and
        ' the timer is restarted so the form keeps reacting to ticks.
        If chkItems.GetItemChecked(1) = True And cbLogonUse.SelectedIndex = -1 Then
            MsgBox("Please select the logon screen that you want to install", MsgBoxStyle.Information, "Missing information")
            TimerCheck.Start()
        ElseIf chkItems.GetItemChecked(2) = True And cbWallpaperUse.SelectedIndex = -1 Then
            MsgBox("Please select the wallpaper that you want to use", MsgBoxStyle.Information, "Missing information")
            TimerCheck.Start()
        ElseIf chkItems.GetItemChecked(5) = True And cbStyleUse.SelectedIndex = -1 Then
            MsgBox("Please select the visual style that you want to use", MsgBoxStyle.Information, "Missing information")
            TimerCheck.Start()
        Else
            Select Case MsgBox("Do you want to install it now?", MsgBoxStyle.YesNo, "Are you ready?")
                Case MsgBoxResult.Yes
                    frmInstallProgress.Show()
                    Me.Close()
                Case MsgBoxResult.No
                    TimerCheck.Start()
            End Select
        End If
    End Sub

    Private Sub cbLogonUse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLogonUse.SelectedIndexChanged
        ' Clearing the selection returns early, so LogonUse keeps its previous value instead of
        ' being blanked.
        If cbLogonUse.SelectedIndex = -1 Then Return
        LogonUse = cbLogonUse.SelectedItem.ToString
    End Sub

    Private Sub cbWallpaperUse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbWallpaperUse.SelectedIndexChanged
        If cbWallpaperUse.SelectedIndex = -1 Then Return
        WallpaperUse = cbWallpaperUse.SelectedItem.ToString
    End Sub

    Private Sub cbStyleUse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbStyleUse.SelectedIndexChanged
        If cbStyleUse.SelectedIndex = -1 Then Return
        StyleUse = cbStyleUse.SelectedItem.ToString
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        TimerCheck.Stop()
        ' Answering Yes runs End, which terminates the whole process at once without the usual
        ' form closing events.
        Select Case MsgBox("Do you want to exit ?", MsgBoxStyle.YesNo, "Exit Setup")
            Case MsgBoxResult.Yes
                End
            Case MsgBoxResult.No
                TimerCheck.Start()
        End Select
    End Sub

    Private Sub TimerCheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCheck.Tick
        ' Index 8 acts as a sentinel. Reaching it means none of items 0 to 7 is ticked, so install
        ' is disabled and the handler returns, leaving part_status and the pickers unchanged. For
        ' example, if only item 3 is ticked, i = 3 enables install and leaves the loop.
        For i = 0 To 8
            If i = 8 Then
                btnInstall.Enabled = False
                Return
            End If
            If chkItems.GetItemChecked(i) = True Then
                btnInstall.Enabled = True
                Exit For
            End If
        Next

        For i = 0 To 7
            If chkItems.GetItemChecked(i) Then
                part_status(i) = "Ready"
            Else
                part_status(i) = "Not installed"
            End If
        Next

        ' A disabled combo keeps its selection, so LogonUse, WallpaperUse and StyleUse hold their
        ' last values after an item is unticked.
        If chkItems.GetItemChecked(1) Then
            btnPreviewLogon.Enabled = True
            cbLogonUse.Enabled = True
        Else
            btnPreviewLogon.Enabled = False
            cbLogonUse.Enabled = False
        End If
        If chkItems.GetItemChecked(2) Then
            btnPreviewWall.Enabled = True
            cbWallpaperUse.Enabled = True
        Else
            btnPreviewWall.Enabled = False
            cbWallpaperUse.Enabled = False
        End If
        If chkItems.GetItemChecked(5) Then
            btnPreviewStyle.Enabled = True
            cbStyleUse.Enabled = True
        Else
            btnPreviewStyle.Enabled = False
            cbStyleUse.Enabled = False
        End If
    End Sub
End Class
