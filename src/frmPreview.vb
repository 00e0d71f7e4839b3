''' <summary>
''' Shows the image that frmSelectItems puts in picPreview before ShowDialog.
''' </summary>
Public Class frmPreview

End Class
