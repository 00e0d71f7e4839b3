<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts as on a fresh machine: its own copy of the Windows XP stand-in in %windir%, no
''' config file or Backup beside the program, none of the pack's registry values, and no open form.
''' </summary>
Public MustInherit Class WizardTest
    Implements IDisposable

    Friend ReadOnly Forms As Global.Vampire.My.MyProject.MyForms = Global.Vampire.My.MyProject.Forms
    Protected ReadOnly WinDirCopy As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName(), "WINDOWS")

    Sub New()
        Microsoft.VisualBasic.FileIO.FileSystem.CopyDirectory(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WINDOWS"), WinDirCopy)
        Environment.SetEnvironmentVariable("windir", WinDirCopy)
        GetAllDir()
        IO.Directory.SetCurrentDirectory(MainProgDir)
        IO.File.Delete("config.txt")
        If IO.Directory.Exists("Backup") Then IO.Directory.Delete("Backup", True)
        IO.File.Delete("Backup")
        For Each key In {"Control Panel", "AppEvents", "Software"}
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(key, False)
        Next
        ReadConfig()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        CloseForms()
    End Sub

    ' Ends a run of the program: a new run starts with new forms.
    Protected Sub CloseForms()
        For Each form In Application.OpenForms.Cast(Of Form).ToArray()
            form.Dispose()
        Next
    End Sub

    ' Runs the forms' events until done() holds.
    Protected Sub Pump(ByVal done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(30)
        Do Until done() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Assert.True(done(), "timed out")
    End Sub

    ' Answers the next modal box (a MsgBox or a dialog) with answer; the list gets its caption.
    Protected Function Answering(ByVal answer As DialogResult) As List(Of String)
        Dim captions As New List(Of String)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim box As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal)
                                   If box Is Nothing Then Return
                                   timer.Stop()
                                   captions.Add(box.Text)
                                   box.DialogResult = answer
                               End Sub
        timer.Start()
        Return captions
    End Function

    Protected Function HkcuValue(ByVal key As String, ByVal name As String) As Object
        Return Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\" & key, name, Nothing)
    End Function

    ' Step 1 as the program starts it.
    Protected Sub StartStep1()
        Forms.frmAgree.Show()
        Pump(Function() Forms.frmAgree.Text <> "Step1: Agree to install/uninstall")
    End Sub

    ' From Step 1 through Step 2 to the form that Step 2 opens.
    Protected Sub ContinueFromStep1()
        StartStep1()
        Forms.frmAgree.btnNext.PerformClick()
        Pump(Function() Forms.frmCheck.Visible AndAlso Forms.frmCheck.btnNext.Enabled)
        Forms.frmCheck.btnNext.PerformClick()
    End Sub
End Class
