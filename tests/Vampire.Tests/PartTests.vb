''' <summary>
''' These tests run the parts through the wizard and through RunPart directly. The round trip
''' snapshots every file under the copied Windows folder and every value under three HKCU trees. It
''' then installs all eight parts with set choices and checks the copied files and values. After
''' finishing, a new run uninstalls and must give the same snapshot, with the backup, the config and
''' the uninstall entry gone. Failures must report their reason.
''' </summary>
Public Class PartTests
    Inherits WizardTest

    ' Every file under the Windows folder with its text, and every value of the pack's registry trees.
    Private Function Snapshot() As List(Of String)
        Dim found As New List(Of String)
        ' Sorting makes two snapshots compare item by item, and including each file's text means a
        ' restored file must also have its old content.
        For Each file In IO.Directory.GetFiles(WinDirCopy, "*", IO.SearchOption.AllDirectories).OrderBy(Function(f) f)
            found.Add(file & ": " & IO.File.ReadAllText(file))
        Next
        For Each key In {"Control Panel", "AppEvents", "Software"}
            AddValues(found, Microsoft.Win32.Registry.CurrentUser.OpenSubKey(key))
        Next
        Return found
    End Function

    Private Sub AddValues(ByVal found As List(Of String), ByVal key As Microsoft.Win32.RegistryKey)
        If key Is Nothing Then Return
        For Each name In key.GetValueNames().OrderBy(Function(n) n)
            found.Add(key.Name & "\" & name & " = " & key.GetValue(name).ToString)
        Next
        For Each subKey In key.GetSubKeyNames().OrderBy(Function(n) n)
            AddValues(found, key.OpenSubKey(subKey))
        Next
    End Sub

    <Fact>
    Sub InstallThenUninstallPutsEverythingBack()
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Control Panel\Desktop", "Wallpaper", "Bliss.bmp")
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Control Panel\Cursors", "Arrow", "arrow_m.cur")
        Dim before = Snapshot()

        ' The install run: every part, with a choice for each of the three that have one.
        ContinueFromStep1()
        Pump(Function() Forms.frmSelectItems.Visible)
        Dim step3 = Forms.frmSelectItems
        For i = 0 To 7
            step3.chkItems.SetItemChecked(i, True)
        Next
        Pump(Function() step3.cbLogonUse.Enabled AndAlso step3.cbWallpaperUse.Enabled AndAlso step3.cbStyleUse.Enabled)
        ' The asserts below show these indexes give logonui2, vampire_knight3 and LE Black.
        step3.cbLogonUse.SelectedIndex = 1
        step3.cbWallpaperUse.SelectedIndex = 2
        step3.cbStyleUse.SelectedIndex = 0
        Answering(DialogResult.Yes)
        step3.btnInstall.PerformClick()
        Dim install = Forms.frmInstallProgress
        ' A 1 ms tick keeps the one-step-a-tick loop short.
        install.TimerCheck.Interval = 1
        Pump(Function() install.btnFinish.Enabled)
        ' Splitting on "Install done" counts one piece per part, so all eight parts succeeded.
        Assert.Equal(8, Split(install.txtLog.Text, "Install done").Length - 1)
        Assert.Equal(IO.File.ReadAllText("Files/Logon/logonui2.exe"), IO.File.ReadAllText(WinDirCopy & "/system32/logonui.exe"))
        Assert.True(IO.File.Exists(WinDirCopy & "/system32/oemlogo.bmp"))
        Assert.True(IO.File.Exists(WinDirCopy & "/Resources/Themes/LE Black/LE Black.msstyles"))
        Assert.Equal(WinDirCopy & "\Web\Wallpaper\vampire_knight3.jpg", HkcuValue("Control Panel\Desktop", "Wallpaper"))
        Assert.Equal(WinDirCopy & "\Media\SystemStart.wav", HkcuValue("AppEvents\Schemes\Apps\.Default\SystemStart\.Current", ""))
        Assert.Equal(WinDirCopy & "\Cursors\Wait.ani", HkcuValue("Control Panel\Cursors", "Wait"))
        install.btnFinish.PerformClick()
        Pump(Function() Forms.frmFinish.Visible)
        Assert.Equal(Application.ExecutablePath, HkcuValue("Software\Microsoft\Windows\CurrentVersion\Uninstall\Vampire Knight Transformation Pack", "UninstallString"))
        ' Disposing the forms ends this run, so Step 1 starts fresh and, from the config written
        ' at Finish, offers to uninstall.
        CloseForms()

        ' The next run uninstalls.
        ContinueFromStep1()
        Assert.Equal("Step1: Agree to uninstall", Forms.frmAgree.Text)
        Dim uninstall = Forms.frmUninstallProgress
        uninstall.TimerCheck.Interval = 1
        Pump(Function() uninstall.btnFinish.Enabled)
        Assert.Equal(8, Split(uninstall.txtLog.Text, "Uninstall done").Length - 1)
        uninstall.btnFinish.PerformClick()
        Pump(Function() Forms.frmFinish.Visible)
        ' Equal snapshots mean every replaced file and value is back and every added one is gone.
        Assert.Equal(before, Snapshot())
        Assert.False(IO.Directory.Exists("Backup"))
        Assert.False(IO.File.Exists("config.txt"))
        Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall\Vampire Knight Transformation Pack"))
    End Sub

    <Fact>
    Sub APartThatFailsSaysWhy()
        PartTask = "Install"
        PartIdx = 1
        ' There is no such file in Files\Logon, so the first copy throws before anything changes,
        ' and logonui.exe keeps its earlier text.
        LogonUse = "logonui9"
        RunPart()
        Assert.Equal("Failed to install", part_status(1))
        Assert.Contains("logonui9", part_log(1))
        Assert.StartsWith("Stand-in", IO.File.ReadAllText(WinDirCopy & "/system32/logonui.exe"))
        ' With no backup to put back, uninstall fails too.
        PartTask = "Uninstall"
        ' There is no Backup folder in this test, so reading registry.txt throws.
        PartIdx = 3
        RunPart()
        Assert.Equal("Failed to uninstall", part_status(3))
    End Sub
End Class
