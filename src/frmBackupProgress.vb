''' <summary>
''' Runs Backup on a background thread and polls the shared backup_log string with a timer.
''' "Success" sets backup_status, calls UpdateConfig and moves on to frmSelectItems, while "Failed"
''' clears the flag and goes to frmFinish.
''' </summary>
Public Class frmBackupProgress
    Public Sub RunBackupThread()
        Dim t As New Threading.Thread(AddressOf Backup)
        ' As a background thread it cannot keep the process alive once the forms have closed.
        t.IsBackground = True
        t.Start()
    End Sub

    Private Sub frmBackupProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A backup that already succeeded is not redone; the wizard skips straight to item
        ' selection.
        If backup_status = True Then
            frmSelectItems.Show()
            Me.Close()
        Else
            Call InitBackupStatus()
            ' Setting this before the thread starts keeps the timer from acting on a "Success" or
            ' "Failed" left by an earlier run.
            backup_log = "Working"
            RunBackupThread()
            TimerCheck.Start()
            Exit Sub
        End If
    End Sub

    Private Sub TimerCheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCheck.Tick
        ' Any other value, such as "Working", leaves the timer running to check again on the next
        ' tick.
        Select Case backup_log
            Case "Failed"
                TimerCheck.Stop()
                MsgBox("Backup Failed", MsgBoxStyle.Information, "Failed")
                backup_status = False
                Threading.Thread.Sleep(1000)
                frmFinish.Show()
                Me.Close()
            Case "Success"
                TimerCheck.Stop()
                Threading.Thread.Sleep(1000)
                backup_status = True
                Call UpdateConfig()
                frmSelectItems.Show()
                Me.Close()
        End Select
    End Sub
End Class
