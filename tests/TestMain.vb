''' <summary>
''' Entry point of the test exe: runs xunit, then ends the process at once with its result, since
''' Mono may abort while it tears down the runner's timer threads after the summary is written.
''' </summary>
Friend Module TestMain
    <System.Runtime.InteropServices.DllImport("libc", EntryPoint:="_exit")>
    Private Sub ExitNow(ByVal status As Integer)
    End Sub

    Function Main(ByVal args As String()) As Integer
        Dim rc = Xunit.Runner.InProc.SystemConsole.ConsoleRunner.Run(args).GetAwaiter().GetResult()
        Console.Out.Flush()
        ExitNow(rc)
        Return rc
    End Function
End Module
