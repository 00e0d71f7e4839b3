''' <summary>
''' These tests cover Step 3. Each preview button must show the chosen image in frmPreview. Install
''' must refuse while a checked part lacks its choice. After confirmation it must mark the checked
''' parts Ready, store the choices and open the install progress.
''' </summary>
Public Class SelectItemsTests
    Inherits WizardTest

    ' Step 3 as the backup opens it, with these parts checked; its tick enables their choices.
    Private Function OpenStep3(ByVal ParamArray parts() As Integer) As Global.Vampire.frmSelectItems
        Forms.frmSelectItems.Show()
        For Each i In parts
            Forms.frmSelectItems.chkItems.SetItemChecked(i, True)
        Next
        ' This waits for the form's tick to enable Install once the parts are checked.
        Pump(Function() Forms.frmSelectItems.btnInstall.Enabled)
        Return Forms.frmSelectItems
    End Function

    <Fact>
    Sub EachPreviewShowsTheChosenImage()
        Dim step3 = OpenStep3(1, 2, 5)
        Pump(Function() step3.btnPreviewLogon.Enabled AndAlso step3.btnPreviewWall.Enabled AndAlso step3.btnPreviewStyle.Enabled)
        step3.cbLogonUse.SelectedIndex = 3
        step3.cbWallpaperUse.SelectedIndex = 24
        step3.cbStyleUse.SelectedIndex = 0
        Dim sizes As New List(Of Drawing.Size)
        For Each button In {step3.btnPreviewLogon, step3.btnPreviewWall, step3.btnPreviewStyle}
            ' The image is cleared first, so each size comes from the image that button loads.
            Forms.frmPreview.picPreview.Image = Nothing
            Dim boxes = Answering(DialogResult.OK)
            button.PerformClick()
            Assert.Equal({"Preview"}, boxes)
            sizes.Add(Forms.frmPreview.picPreview.Image.Size)
        Next
        ' The wallpaper comes from Files\Wall\vampire_knight25.jpg, the others from the resources.
        Assert.Equal({New Drawing.Size(400, 300), New Drawing.Size(320, 240), New Drawing.Size(400, 300)}, sizes)
    End Sub

    <Fact>
    Sub InstallAsksForAMissingChoiceThenOpensTheInstallProgress()
        Dim step3 = OpenStep3(0, 2)
        Dim boxes = Answering(DialogResult.OK)
        step3.btnInstall.PerformClick()
        ' Part 2 is checked with no wallpaper chosen, so a message box appears instead of the next
        ' step.
        Assert.Equal({"Missing information"}, boxes)
        Assert.False(Forms.frmInstallProgress.Visible)
        ' After the message the tick goes on, so a part checked now gets its choice.
        step3.chkItems.SetItemChecked(5, True)
        Pump(Function() step3.cbStyleUse.Enabled)
        step3.cbWallpaperUse.SelectedIndex = 0
        step3.cbStyleUse.SelectedIndex = 0
        boxes = Answering(DialogResult.Yes)
        step3.btnInstall.PerformClick()
        Assert.Equal({"Are you ready?"}, boxes)
        Assert.True(Forms.frmInstallProgress.Visible)
        ' Only checked parts become Ready; part 1 stays "Not installed".
        Assert.Equal({"Ready", "Not installed", "Ready"}, part_status.Take(3))
        ' Index 0 is stored as the file name without .jpg.
        Assert.Equal("vampire_knight1", WallpaperUse)
    End Sub
End Class
