''' <summary>
''' Declares a public class whose body adds no fields or methods.
''' </summary>
Public Class frmProgress

End Class
