Public Class frmFinish

    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        ' frmAgree, the main form, is only hidden, so the program ends here.
        End
    End Sub
End Class
