''' <summary>
''' These tests drive the backup step through the forms and check its results on disk and in the
''' config. A first run saves the system32 files that exist and the registry values already set,
''' then reaches Step 3. A run whose config records a backup skips it. A backup that throws reports
''' "Failed" and goes to the finish without writing a config.
''' </summary>
Public Class BackupTests
    Inherits WizardTest

    <Fact>
    Sub FirstRunBacksUpThroughStep2AndOpensStep3()
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Control Panel\Desktop", "Wallpaper", "Bliss.bmp")
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Control Panel\Cursors", "Arrow", "arrow_m.cur")
        ContinueFromStep1()
        Pump(Function() Forms.frmSelectItems.Visible)
        ' oemlogo.bmp was not there to save; only values that exist are saved.
        Assert.Equal({"logonui.exe", "ntoskrnl.exe", "oeminfo.ini", "registry.txt", "uxtheme.dll"},
                     IO.Directory.GetFiles("Backup").Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(f) f))
        ' Lines follow part order: the wallpaper (part 2) comes before the cursors (part 4).
        Assert.Equal({"Control Panel\Desktop" & vbTab & "Wallpaper" & vbTab & "Bliss.bmp",
                      "Control Panel\Cursors" & vbTab & "Arrow" & vbTab & "arrow_m.cur"},
                     IO.File.ReadAllLines("Backup/registry.txt"))
        ReadConfig()
        Assert.True(backup_status)
        Assert.False(install_status)
    End Sub

    <Fact>
    Sub ALaterRunSkipsTheBackup()
        backup_status = True
        UpdateConfig()
        ContinueFromStep1()
        Pump(Function() Forms.frmSelectItems.Visible)
        Assert.False(IO.Directory.Exists("Backup"))
    End Sub

    <Fact>
    Sub ABackupThatFailsSaysSoAndFinishes()
        ' A file named Backup makes creating the Backup folder throw.
        IO.File.WriteAllText("Backup", "in the way")
        Dim boxes As List(Of String) = Answering(DialogResult.OK)
        Forms.frmBackupProgress.Show()
        Pump(Function() Forms.frmFinish.Visible)
        Assert.Equal({"Failed"}, boxes)
        Assert.False(Forms.frmSelectItems.Visible)
        Assert.False(IO.File.Exists("config.txt"))
    End Sub
End Class
