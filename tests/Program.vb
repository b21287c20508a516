Imports System.Runtime.InteropServices

''' <summary>
''' Runs the tests with xunit's console runner, then leaves at once: at Mono's usual shutdown, a
''' timer that the runner is still starting on a pool thread can abort the process after a
''' successful run.
''' </summary>
Friend Module Program
    Public Function Main(ByVal args As String()) As Integer
        Dim result = Xunit.Runner.InProc.SystemConsole.ConsoleRunner.Run(args).GetAwaiter().GetResult()
        Console.Out.Flush()
        _exit(result)
        Return result
    End Function

    <DllImport("libc")>
    Private Sub _exit(ByVal status As Integer)
    End Sub
End Module
