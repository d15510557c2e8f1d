Option Explicit On

Module mdlProcess
    Public Function F_compare() As String
        Return ""
    End Function
End Module
