''' <summary>
''' Sealed class that handles its base type's Load event with an empty handler.
''' </summary>
Public NotInheritable Class splash

    Private Sub splash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
