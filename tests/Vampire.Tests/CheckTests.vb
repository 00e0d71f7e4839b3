''' <summary>
''' Step 2 must name the missing Files folder and keep Continue disabled; Finally moves the folder
''' back so later tests still find it.
''' </summary>
Public Class CheckTests
    Inherits WizardTest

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
