''' <summary>
''' On a fresh machine Step 1 must offer to install, and MainProgDir must be the test's program
''' folder.
''' </summary>
Public Class StartTests
    Inherits WizardTest

    <Fact>
    Sub Step1SaysItWillInstallOnAFreshMachine()
        StartStep1()
        Assert.Equal("Step1: Agree to install", Forms.frmAgree.Text)
        Assert.Contains("will install", Forms.frmAgree.lblNotice.Text)
        Assert.Equal(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c), MainProgDir)
    End Sub
End Class
