''' <summary>
''' Stand-in for the COM class Scripting.FileSystemObject (Microsoft Scripting Runtime), which
''' F_GetFileLines makes with CreateObject: OpenTextFile(file, mode) and, of the stream it gives,
''' Line and Close. A file opened for appending (mode 8) stands after its last line, so Line is
''' the number of line feeds plus one; opened otherwise it stands at line 1. A missing file throws.
''' </summary>
<System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject
    Public Function OpenTextFile(ByVal FileName As String, Optional ByVal IOMode As Integer = 1) As TextStream
        Return New TextStream(FileName, IOMode)
    End Function

    Public Class TextStream
        Public ReadOnly Line As Integer = 1

        Friend Sub New(ByVal FileName As String, ByVal IOMode As Integer)
            Dim text As String = System.IO.File.ReadAllText(FileName)
            If IOMode = 8 Then Line = text.Split(ChrW(10)).Length
        End Sub

        Public Sub Close()
        End Sub
    End Class
End Class
