''' <summary>
''' First step of the setup wizard. When shown, it ends the program unless the OS name contains
''' "Windows XP", then calls GetAllDir, makes MainProgDir the working directory and calls
''' ReadConfig. The prompt and title say install or uninstall according to install_status. Next
''' opens frmCheck and hides this form; Cancel asks before quitting.
''' </summary>
Public Class frmAgree

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        frmCheck.Show()
        Me.Hide()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Select Case MsgBox("Do you want to exit ?", MsgBoxStyle.YesNo, "Exit Setup")
            Case MsgBoxResult.Yes
                End
            Case MsgBoxResult.No
                Exit Sub
        End Select
    End Sub

    Private Sub frmAgree_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The match ignores case and only needs the text somewhere in the name, so any XP edition
        ' passes.
        If My.Computer.Info.OSFullName.IndexOf("Windows XP", StringComparison.CurrentCultureIgnoreCase) = -1 Then
            MsgBox("This program must be run in Windows XP", MsgBoxStyle.Information, "Error")
            End
        End If
        GetAllDir()
        ' GetAllDir runs first because MainProgDir is read here, and ReadConfig comes after the
        ' directory change so any relative path it uses resolves against MainProgDir.
        IO.Directory.SetCurrentDirectory(MainProgDir)
        ReadConfig()
        If install_status = False Then
            lblNotice.Text = "This program will install the Vampire Knight Transformation Pack." & vbNewLine _
            & vbNewLine _
            & "Do you want to continue ?"
            Me.Text = "Step1: Agree to install"
        Else
            lblNotice.Text = "This program will uninstall the Vampire Knight Transformation Pack." & vbNewLine _
            & vbNewLine _
            & "Do you want to continue ?"
            Me.Text = "Step1: Agree to uninstall"
        End If
    End Sub
End Class
