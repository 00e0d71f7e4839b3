''' <summary>
''' Uninstalls up to eight parts one at a time, using a UI timer as a state machine over the shared
''' part_status array and PartIdx. When the form is shown, installed parts are marked "Ready" and
''' the timer starts. Each tick looks only at the current part. It skips "Not installed" parts,
''' starts a background thread for a "Ready" part, and waits while the part is "Uninstalling". Once
''' the part reaches a finished status, the tick appends part_log and advances. At index 8 the timer
''' stops and Finish enables the cleanup steps.
''' </summary>
Public Class frmUninstallProgress
    Sub InitUninstall()
        For i = 0 To 7
            If part_status(i) = "Installed" Then
                part_status(i) = "Ready"
            End If
        Next
    End Sub

    Sub ExecutePart()
        ' Running the part off the UI thread keeps the timer ticking. IsBackground means the
        ' thread will not keep the process alive.
        Dim thr As New Threading.Thread(AddressOf RunPart)
        thr.IsBackground = True
        thr.Start()
    End Sub

    Private Sub frmUninstallProgress_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        'Set up var
        InitUninstall()
        btnFinish.Enabled = False
        progbar.Enabled = True
        ' PartIdx must be reset before the timer starts, because every tick indexes part_status
        ' with it.
        PartIdx = 0
        PartTask = "Uninstall"
        'Clear log
        txtLog.Text = ""
        'Run part
        TimerCheck.Start()
    End Sub

    Private Sub TimerCheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCheck.Tick
        Dim stat As String
        ' Index 8 is one past the last part (0 to 7), so every part has been handled.
        If PartIdx = 8 Then
            'setup finished
            TimerCheck.Stop()
            txtLog.Text = txtLog.Text & vbNewLine & "----------------------------------------------" & vbNewLine & "Finish!"
            btnFinish.Enabled = True
            Exit Sub
        End If
        stat = part_status(PartIdx)
        If stat = "Not installed" Then
            'Skip That part.
            PartIdx = PartIdx + 1
            Exit Sub
        End If
        If stat = "Ready" Then
            ' Setting "Uninstalling" before starting the thread makes later ticks wait instead of
            ' starting the same part again.
            part_status(PartIdx) = "Uninstalling"
            Select Case PartIdx
                Case 0
                    txtLog.Text = txtLog.Text & "[Uninstalling boot screen]" & vbNewLine
                Case 1
                    txtLog.Text = txtLog.Text & "[Uninstalling logon screen]" & vbNewLine
                Case 2
                    txtLog.Text = txtLog.Text & "[Uninstalling wallpapers]" & vbNewLine
                Case 3
                    txtLog.Text = txtLog.Text & "[Uninstalling system sounds]" & vbNewLine
                Case 4
                    txtLog.Text = txtLog.Text & "[Uninstalling cursors]" & vbNewLine
                Case 5
                    txtLog.Text = txtLog.Text & "[Uninstalling visual style]" & vbNewLine
                Case 6
                    txtLog.Text = txtLog.Text & "[Uninstalling OEM information]" & vbNewLine
                Case 7
                    txtLog.Text = txtLog.Text & "[Uninstalling UxTheme.dll]" & vbNewLine
            End Select
            ExecutePart()
            Exit Sub
        End If
        If stat = "Uninstalling" Then
            Exit Sub
        End If
        If stat = "Uninstalled successfully" OrElse stat = "Failed to uninstall" Then
            ' This pause runs on the UI thread, so the form is unresponsive for one second after
            ' each finished part.
            System.Threading.Thread.Sleep(1000)
            txtLog.Text = txtLog.Text & part_log(PartIdx) & vbNewLine & vbNewLine
            PartIdx = PartIdx + 1
            Exit Sub
        End If
    End Sub

    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        Call DeleteBackup()
        ' Both flags are cleared before UpdateConfig is called, so it sees them as False.
        install_status = False
        backup_status = False
        Call UpdateConfig()
        Call DeleteConfigFile()
        Call DeleteUninstallLink()
        frmFinish.Show()
        Me.Close()
    End Sub
End Class
