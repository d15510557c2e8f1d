Public Class frmTable
    Inherits System.Windows.Forms.Form
End Class
