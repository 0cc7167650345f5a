Module Program
    ' Mono 6.8 aborts when it shuts down while the runner's exit watchdog is still creating its
    ' timer, after the results are out. The pause lets the watchdog reach its wait first.
    Function Main(ByVal Args As String()) As Integer
        Dim Result = Xunit.Runner.InProc.SystemConsole.ConsoleRunner.Run(Args).GetAwaiter().GetResult()
        Threading.Thread.Sleep(500)
        Return Result
    End Function
End Module
