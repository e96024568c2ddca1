Imports Xunit.Runners

''' <summary>
''' Runs the tests in this program's own process, so that the program's settings are read from this
''' program's config file, a copy of the program's App.config. Ends with the line "N passed, N failed".
''' </summary>
Module Runner
    Function Main() As Integer
        Dim passed As Integer, failed As Integer
        Dim finished As New Threading.ManualResetEvent(False)
        Using tests As AssemblyRunner = AssemblyRunner.WithoutAppDomain(Reflection.Assembly.GetExecutingAssembly().Location)
            tests.OnTestPassed = Sub(info)
                                     passed += 1
                                     Console.WriteLine("passed: " & info.TestDisplayName)
                                 End Sub
            tests.OnTestFailed = Sub(info)
                                     failed += 1
                                     Console.WriteLine("FAILED: " & info.TestDisplayName & vbLf & info.ExceptionMessage & vbLf & info.ExceptionStackTrace)
                                 End Sub
            tests.OnExecutionComplete = Sub(info) finished.Set()
            tests.Start()
            finished.WaitOne()
            While tests.Status <> AssemblyRunnerStatus.Idle
                Threading.Thread.Sleep(100)
            End While
        End Using
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Environment.Exit(If(failed = 0 AndAlso passed > 0, 0, 1))
        Return 0
    End Function
End Module
