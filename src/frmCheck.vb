''' <summary>
''' Step 2 of the wizard checks, when shown, that the folder the next step reads is there, chosen by
''' install_status: Files to install, Backup to uninstall. Continue is enabled only if that folder
''' exists. Continue then opens the backup progress form or the uninstall progress form, chosen by
''' the same flag, and closes this form. Cancel asks first and ends the whole program on Yes.
''' </summary>
Public Class frmCheck

    Private Sub frmCheck_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Installing reads the pack's Files folder; uninstalling reads the Backup folder.
        Dim folder As String
        If install_status = False Then
            folder = MainProgDir & "\Files"
        Else
            folder = MainProgDir & "\Backup"
        End If
        ' Only the folder's existence is checked; what is inside it is not.
        If IO.Directory.Exists(folder) Then
            lblNotice.Text = "All the files needed are ready." & vbNewLine _
            & vbNewLine _
            & "Press Continue to go on."
            btnNext.Enabled = True
        Else
            lblNotice.Text = "The folder " & folder & " is missing." & vbNewLine _
            & vbNewLine _
            & "Setup can not continue."
            btnNext.Enabled = False
        End If
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If install_status = False Then
            frmBackupProgress.Show()
        Else
            frmUninstallProgress.Show()
        End If
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' End stops the program at once; No leaves the wizard where it is.
        Select Case MsgBox("Do you want to exit ?", MsgBoxStyle.YesNo, "Exit Setup")
            Case MsgBoxResult.Yes
                End
            Case MsgBoxResult.No
                Exit Sub
        End Select
    End Sub
End Class
