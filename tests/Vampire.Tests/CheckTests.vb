Public Class CheckTests
    Inherits WizardTest

    <Fact>
    Sub AConfigThatSaysInstalledLeadsToTheUninstall()
        install_status = True
        backup_status = True
        UpdateConfig()
        IO.Directory.CreateDirectory("Backup")
        StartStep1()
        Assert.Equal("Step1: Agree to uninstall", Forms.frmAgree.Text)
        Assert.Contains("will uninstall", Forms.frmAgree.lblNotice.Text)
        Forms.frmAgree.btnNext.PerformClick()
        Pump(Function() Forms.frmCheck.Visible AndAlso Forms.frmCheck.btnNext.Enabled)
        Forms.frmCheck.btnNext.PerformClick()
        Pump(Function() Forms.frmUninstallProgress.Visible)
    End Sub

    <Fact>
    Sub Step2NamesAMissingFolderAndWillNotContinue()
        IO.Directory.Move("Files", "Files.away")
        Try
            StartStep1()
            Forms.frmAgree.btnNext.PerformClick()
            Pump(Function() Forms.frmCheck.lblNotice.Text.Contains("missing"))
            Assert.Contains(MainProgDir & "\Files", Forms.frmCheck.lblNotice.Text)
            Assert.False(Forms.frmCheck.btnNext.Enabled)
        Finally
            IO.Directory.Move("Files.away", "Files")
        End Try
    End Sub
End Class
