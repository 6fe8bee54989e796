''' <summary>
''' The tests' entry point, in place of the one xunit generates. When Main returns, Mono aborts its timer thread, and an
''' abort that lands while that thread sorts its timers ends the run with an error after every test has passed.
''' Environment.Exit stops the other threads without aborting them.
''' </summary>
Friend Module Program
    Sub Main(args As String())
        Environment.Exit(Xunit.Runner.InProc.SystemConsole.ConsoleRunner.Run(args).GetAwaiter().GetResult())
    End Sub
End Module
