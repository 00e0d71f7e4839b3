''' <summary>
''' State the forms share, the config file, the backup and the eight parts of the pack.
''' </summary>
Module modMain
    ''' <summary>
    ''' The program's folder, which holds the pack's Files folder and the Backup folder the program
    ''' makes.
    ''' </summary>
    Public MainProgDir As String
    Public WinDir As String
    Public SysDir As String
    ''' <summary>
    ''' True once an install has finished; it decides whether the wizard installs or uninstalls, and
    ''' which folder Step 2 checks.
    ''' </summary>
    Public install_status As Boolean
    ''' <summary>
    ''' Saved in the config next to install_status; InitBackupStatus sets it back to False.
    ''' </summary>
    Public backup_status As Boolean
    ''' <summary>
    ''' Backup sets this to "Success" or "Failed" from its own thread, for the form that waits on
    ''' it.
    ''' </summary>
    Public backup_log As String
    ' Indexes follow the chkItems order: 0 Boot screen, 1 Logon screen, 2 Wallpapers, 3 System sounds,
    ' 4 Cursors, 5 Visual Style, 6 OEM Information, 7 UxTheme.dll.
    Public part_status(7) As String
    ''' <summary>
    ''' What RunPart did for each part, or what it did before failing followed by the error message.
    ''' </summary>
    Public part_log(7) As String
    ''' <summary>
    ''' The part RunPart works on; the progress forms set it before each run.
    ''' </summary>
    Public PartIdx As Integer
    Public PartTask As String
    ''' <summary>
    ''' Choices made in Step 3: LogonUse names a .exe in Files\Logon without its extension,
    ''' WallpaperUse a .jpg without its extension, and StyleUse a folder in Files\Style and the name
    ''' of its .msstyles file.
    ''' </summary>
    Public LogonUse As String
    Public WallpaperUse As String
    Public StyleUse As String

    ' Relative: frmAgree makes MainProgDir the current folder before ReadConfig.
    Const ConfigFile As String = "config.txt"
    Const PackName As String = "Vampire Knight Transformation Pack"
    ''' <summary>
    ''' Kept under HKEY_CURRENT_USER; MakeUninstallLink and DeleteUninstallLink both use it.
    ''' </summary>
    Const UninstallKey As String = "Software\Microsoft\Windows\CurrentVersion\Uninstall\" & PackName
    ' The system32 files that the parts replace or add.
    ReadOnly SystemFiles() As String = {"ntoskrnl.exe", "logonui.exe", "uxtheme.dll", "oeminfo.ini", "oemlogo.bmp"}

    Sub GetAllDir()
        MainProgDir = My.Application.Info.DirectoryPath
        ' Read at call time, so a changed %windir% takes effect only when GetAllDir runs again.
        WinDir = Environment.GetEnvironmentVariable("windir")
        SysDir = WinDir & "\system32"
    End Sub

    ' Lines: install_status, backup_status, then part_status(0) to part_status(7).
    Sub ReadConfig()
        ' Defaults come first, so a missing config file gives a fresh state: nothing installed and
        ' no backup.
        install_status = False
        backup_status = False
        For i = 0 To 7
            part_status(i) = "Not installed"
        Next
        If Not IO.File.Exists(ConfigFile) Then Exit Sub
        ' Lines are read by position, ten of them in the order UpdateConfig writes; a shorter file
        ' makes the indexing throw.
        Dim lines() As String = IO.File.ReadAllLines(ConfigFile)
        install_status = CBool(lines(0))
        backup_status = CBool(lines(1))
        For i = 0 To 7
            part_status(i) = lines(i + 2)
        Next
    End Sub

    Sub UpdateConfig()
        ' Booleans join as "True" or "False", which CBool reads back; for example, after a
        ' finished install the file is True, True, then "Installed" or "Not installed" once for
        ' each of the eight parts.
        IO.File.WriteAllText(ConfigFile, install_status & vbNewLine & backup_status & vbNewLine & Join(part_status, vbNewLine))
    End Sub

    Sub DeleteConfigFile()
        IO.File.Delete(ConfigFile)
    End Sub

    Sub InitBackupStatus()
        backup_status = False
    End Sub

    ''' <summary>
    ''' Saves the system32 files and the registry values that the parts change, so that uninstall
    ''' can put them back. Runs on its own thread and ends with backup_log "Success" or "Failed".
    ''' </summary>
    Sub Backup()
        Try
            Dim dir As String = MainProgDir & "\Backup"
            ' An older Backup folder is removed first so only this run's copies remain; a file
            ' named Backup makes CreateDirectory throw, and the backup ends "Failed".
            If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
            IO.Directory.CreateDirectory(dir)
            For Each name In SystemFiles
                ' A file missing from system32 gets no copy, so uninstall later deletes what
                ' install put in its place.
                If IO.File.Exists(SysDir & "\" & name) Then IO.File.Copy(SysDir & "\" & name, dir & "\" & name)
            Next
            Dim saved As String = ""
            For i = 0 To 7
                ' These are the values as they are before any install changes them, one
                ' tab-separated line each (key, name, value); values that are not set are left
                ' out, so uninstall deletes them instead.
                For Each v In PartValues(i)
                    Dim value As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & v(0), v(1), Nothing)
                    If value IsNot Nothing Then saved &= v(0) & vbTab & v(1) & vbTab & value & vbNewLine
                Next
            Next
            IO.File.WriteAllText(dir & "\registry.txt", saved)
            backup_log = "Success"
        Catch ex As Exception
            backup_log = "Failed"
        End Try
    End Sub

    Sub DeleteBackup()
        If IO.Directory.Exists(MainProgDir & "\Backup") Then IO.Directory.Delete(MainProgDir & "\Backup", True)
    End Sub

    ' The files that part i copies: the pack's file, the Windows folder it goes to and its name there.
    Function PartFiles(ByVal i As Integer) As List(Of String())
        ' Each entry is {source file, target folder, name there}; AddFolder keeps each file's own
        ' name.
        Dim files As New List(Of String())
        Dim pack As String = MainProgDir & "\Files\"
        Select Case i
            Case 0
                files.Add({pack & "Boot\ntoskrnl.exe", SysDir, "ntoskrnl.exe"})
            Case 1
                ' LogonUse "logonui2", for example, copies Files\Logon\logonui2.exe over
                ' logonui.exe.
                files.Add({pack & "Logon\" & LogonUse & ".exe", SysDir, "logonui.exe"})
            Case 2
                AddFolder(files, pack & "Wall", WinDir & "\Web\Wallpaper")
            Case 3
                AddFolder(files, pack & "Sound", WinDir & "\Media")
            Case 4
                AddFolder(files, pack & "Cursor", WinDir & "\Cursors")
            Case 5
                ' Uninstall takes away every style folder of the pack instead.
                If PartTask = "Install" Then AddFolder(files, pack & "Style\" & StyleUse, WinDir & "\Resources\Themes\" & StyleUse)
            Case 6
                ' The OEM files go to system32, where Backup saves the oeminfo.ini and oemlogo.bmp
                ' that already exist.
                AddFolder(files, pack & "OEM", SysDir)
            Case 7
                files.Add({pack & "UxTheme\uxtheme.dll", SysDir, "uxtheme.dll"})
        End Select
        Return files
    End Function

    Sub AddFolder(ByVal files As List(Of String()), ByVal source As String, ByVal target As String)
        ' Only files, not subfolders; a missing source folder makes GetFiles throw and the part
        ' fail.
        For Each file In IO.Directory.GetFiles(source)
            files.Add({file, target, IO.Path.GetFileName(file)})
        Next
    End Sub

    ' The current user's registry values that part i sets: key, value name and value.
    Function PartValues(ByVal i As Integer) As List(Of String())
        Dim values As New List(Of String())
        Select Case i
            Case 2
                ' WallpaperUse "x" sets %windir%\Web\Wallpaper\x.jpg, which part 2's AddFolder has
                ' copied there.
                values.Add({"Control Panel\Desktop", "Wallpaper", WinDir & "\Web\Wallpaper\" & WallpaperUse & ".jpg"})
            Case 3
                For Each file In IO.Directory.GetFiles(MainProgDir & "\Files\Sound", "*.wav")
                    ' Each .wav's base name picks its event: SystemStart.wav sets the default
                    ' value of AppEvents\Schemes\Apps\.Default\SystemStart\.Current to
                    ' %windir%\Media\SystemStart.wav.
                    values.Add({"AppEvents\Schemes\Apps\.Default\" & IO.Path.GetFileNameWithoutExtension(file) & "\.Current", "", WinDir & "\Media\" & IO.Path.GetFileName(file)})
                Next
            Case 4
                For Each file In IO.Directory.GetFiles(MainProgDir & "\Files\Cursor")
                    ' A cursor file's base name is the value name, so Wait.ani sets Control
                    ' Panel\Cursors\Wait to %windir%\Cursors\Wait.ani.
                    values.Add({"Control Panel\Cursors", IO.Path.GetFileNameWithoutExtension(file), WinDir & "\Cursors\" & IO.Path.GetFileName(file)})
                Next
            Case 5
                values.Add({"Software\Microsoft\Windows\CurrentVersion\ThemeManager", "DllName", WinDir & "\Resources\Themes\" & StyleUse & "\" & StyleUse & ".msstyles"})
        End Select
        Return values
    End Function

    ''' <summary>
    ''' Does PartTask ("Install" or "Uninstall") for part PartIdx; runs on its own thread and ends
    ''' by setting part_log and then part_status of that part.
    ''' </summary>
    Sub RunPart()
        ' PartIdx is read once into i; the progress form moves PartIdx on only after part_status
        ' changes, which is the last step here.
        Dim i As Integer = PartIdx
        Dim log As String = ""
        Try
            If PartTask = "Install" Then
                ' The style's folder under Themes may not exist yet, and Copy needs its target
                ' folder.
                If i = 5 Then IO.Directory.CreateDirectory(WinDir & "\Resources\Themes\" & StyleUse)
                For Each f In PartFiles(i)
                    IO.File.Copy(f(0), f(1) & "\" & f(2), True)
                    log &= "Copied " & f(2) & " to " & f(1) & vbNewLine
                Next
                For Each v In PartValues(i)
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & v(0), v(1), v(2))
                    log &= "Set " & v(0) & "\" & v(1) & vbNewLine
                Next
            Else
                Dim backupDir As String = MainProgDir & "\Backup\"
                For Each f In PartFiles(i)
                    ' A saved copy from Backup is put back; with none, the file the install added
                    ' is deleted, as for every wallpaper, sound and cursor file.
                    If IO.File.Exists(backupDir & f(2)) Then
                        IO.File.Copy(backupDir & f(2), f(1) & "\" & f(2), True)
                        log &= "Restored " & f(2) & " in " & f(1) & vbNewLine
                    ElseIf IO.File.Exists(f(1) & "\" & f(2)) Then
                        IO.File.Delete(f(1) & "\" & f(2))
                        log &= "Deleted " & f(2) & " from " & f(1) & vbNewLine
                    End If
                Next
                If i = 5 Then
                    ' Every style folder in Files\Style is removed from Themes, whichever StyleUse
                    ' was installed, because PartFiles gives nothing for part 5 on uninstall.
                    For Each style In IO.Directory.GetDirectories(MainProgDir & "\Files\Style")
                        Dim theme As String = WinDir & "\Resources\Themes\" & IO.Path.GetFileName(style)
                        If IO.Directory.Exists(theme) Then IO.Directory.Delete(theme, True)
                    Next
                    log &= "Deleted the pack's visual styles" & vbNewLine
                End If
                ' This is read for every part, even parts with no values, so without a backup
                ' every uninstall part throws here and fails.
                Dim saved() As String = IO.File.ReadAllLines(backupDir & "registry.txt")
                For Each v In PartValues(i)
                    ' The match includes the tab after the key and after the name, so "Wallpaper"
                    ' does not match a longer name that starts with it.
                    Dim line As String = Array.Find(saved, Function(s) s.StartsWith(v(0) & vbTab & v(1) & vbTab))
                    If line IsNot Nothing Then
                        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & v(0), v(1), Split(line, vbTab)(2))
                        log &= "Restored " & v(0) & "\" & v(1) & vbNewLine
                    Else
                        ' No saved line means the value was not there before the install, so it is
                        ' removed; DeleteValue with False ignores a value that is already gone.
                        Dim key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(v(0), True)
                        If key IsNot Nothing Then key.DeleteValue(v(1), False)
                        log &= "Deleted " & v(0) & "\" & v(1) & vbNewLine
                    End If
                Next
            End If
            ' part_log is set before part_status, because the progress tick reads part_log as soon
            ' as it sees a result status.
            part_log(i) = log & PartTask & " done"
            ' "Install" & "ed successfully" gives "Installed successfully", one of the statuses
            ' the progress tick waits for.
            part_status(i) = PartTask & "ed successfully"
        Catch ex As Exception
            part_log(i) = log & ex.Message
            part_status(i) = "Failed to " & LCase(PartTask)
        End Try
    End Sub

    ' The program's entry in Add or Remove Programs.
    Sub MakeUninstallLink()
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & UninstallKey, "DisplayName", PackName)
        ' The uninstall entry runs this program again; with install_status True, that run
        ' uninstalls.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & UninstallKey, "UninstallString", Application.ExecutablePath)
    End Sub

    Sub DeleteUninstallLink()
        ' False means no error if the key is already gone.
        My.Computer.Registry.CurrentUser.DeleteSubKey(UninstallKey, False)
    End Sub
End Module
