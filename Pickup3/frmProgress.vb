''' <summary>
''' Progress window form, with no code of its own here.
''' </summary>
Public Class frmProgress

End Class
