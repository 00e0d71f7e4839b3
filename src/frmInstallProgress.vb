''' <summary>
''' Step 4 of an install uses a timer to walk PartIdx over the eight parts. For each "Ready" part it
''' starts RunPart on a background thread, then waits tick by tick until that thread sets the part's
''' status to a result. It then logs part_log and moves on. PartIdx, PartTask, part_status and
''' part_log are module state shared by this form's UI thread and the worker, so one part runs at a
''' time. Finish turns the results into lasting statuses, saves the config and registers the
''' uninstall entry.
''' </summary>
Public Class frmInstallProgress
    ' In the chkItems order, for the log lines.
    ReadOnly PartNames() As String = {"boot screen", "logon screen", "wallpapers", "system sounds", "cursors", "visual style", "OEM information", "UxTheme.dll"}

    Sub ExecutePart()
        Dim thr As New Threading.Thread(AddressOf RunPart)
        thr.IsBackground = True
        thr.Start()
    End Sub

    Private Sub frmInstallProgress_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Step 3 has made the checked parts "Ready".
        btnFinish.Enabled = False
        progbar.Enabled = True
        PartIdx = 0
        PartTask = "Install"
        txtLog.Text = ""
        TimerCheck.Start()
    End Sub

    ' The twin of frmUninstallProgress's tick: one step a tick.
    Private Sub TimerCheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCheck.Tick
        ' 8 is one past the last part index, so every part has been seen.
        If PartIdx = 8 Then
            TimerCheck.Stop()
            txtLog.Text = txtLog.Text & vbNewLine & "----------------------------------------------" & vbNewLine & "Finish!"
            btnFinish.Enabled = True
            Exit Sub
        End If
        Select Case part_status(PartIdx)
            Case "Not installed"
                PartIdx = PartIdx + 1
            Case "Ready"
                ' This is set before the thread starts, so the next tick sees "Installing",
                ' matches no case and waits instead of starting the part twice.
                part_status(PartIdx) = "Installing"
                txtLog.Text = txtLog.Text & "[Installing " & PartNames(PartIdx) & "]" & vbNewLine
                ExecutePart()
            Case "Installed successfully", "Failed to install"
                System.Threading.Thread.Sleep(1000)
                txtLog.Text = txtLog.Text & part_log(PartIdx) & vbNewLine & vbNewLine
                PartIdx = PartIdx + 1
        End Select
    End Sub

    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        install_status = True
        ' Only "Installed" parts are queued by the uninstall; any other part has nothing to undo.
        For i = 0 To 7
            If part_status(i) = "Installed successfully" Then
                part_status(i) = "Installed"
            Else
                part_status(i) = "Not installed"
            End If
        Next
        Call UpdateConfig()
        Call MakeUninstallLink()
        frmFinish.Show()
        Me.Close()
    End Sub
End Class
