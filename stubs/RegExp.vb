''' <summary>
''' Stand-in for the COM class VBScript.RegExp (Windows Script), which F_MakePerlFromTable and
''' F_MakeTestFile make with CreateObject: Global, Pattern and Replace, on .NET's Regex. As in
''' VBScript, Replace replaces every match when Global is True, else the first one only.
''' </summary>
<System.Runtime.InteropServices.ProgId("VBScript.RegExp")>
Public Class RegExp
    Public [Global] As Boolean
    Public Pattern As String = ""

    Public Function Replace(ByVal sourceString As String, ByVal replaceString As String) As String
        Return New System.Text.RegularExpressions.Regex(Pattern).Replace(sourceString, replaceString, If([Global], -1, 1))
    End Function
End Class
