Option Explicit On

Module mdlLoadSave
    Public Function F_LoadBat(ByVal TabCtl As TabControl, ByVal FileName As String) As Boolean
        Return False
    End Function
End Module
