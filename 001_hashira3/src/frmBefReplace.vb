Public Class frmBefReplace
    Inherits System.Windows.Forms.Form
End Class
