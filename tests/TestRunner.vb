Imports System.Text.RegularExpressions
Imports System.Threading
Imports Xunit.Runners

''' <summary>
''' Runs this assembly's tests under Mono, in this program's own processes, so that
''' Application.StartupPath is the tests' output folder, where the program's templates and data
''' files are copied. Without an argument each test class runs in a process of its own (a window
''' that one class leaves broken can't disturb the next) and the results are added up; an argument
''' runs, in this process, the tests whose Class.Method name holds it. TEST_TRACE=1 prints each
''' test's name as it starts. The last line is "N passed, N failed, N skipped".
''' </summary>
Public Module TestRunner
    Public Function Main(args() As String) As Integer
        Dim passed, failed, skipped As Integer
        If args.Length = 0 Then
            Dim testClasses = GetType(TestRunner).Assembly.GetTypes().Where(Function(t) t.GetMethods().Any(Function(m) m.IsDefined(GetType(FactAttribute), False)))
            For Each testClass In testClasses.OrderBy(Function(t) t.Name)
                Dim info As New ProcessStartInfo(Process.GetCurrentProcess().MainModule.FileName, """" & GetType(TestRunner).Assembly.Location & """ " & testClass.Name & ".") With {.UseShellExecute = False, .RedirectStandardOutput = True}
                Dim summary As Match = Match.Empty
                Using run = Process.Start(info)
                    Dim line As String = run.StandardOutput.ReadLine()
                    While line IsNot Nothing
                        Console.WriteLine(line)
                        If Regex.IsMatch(line, "^\d+ passed, \d+ failed, \d+ skipped$") Then summary = Regex.Match(line, "^(\d+) passed, (\d+) failed, (\d+) skipped$")
                        line = run.StandardOutput.ReadLine()
                    End While
                    run.WaitForExit()
                End Using
                If summary.Success Then
                    passed += CInt(summary.Groups(1).Value) : failed += CInt(summary.Groups(2).Value) : skipped += CInt(summary.Groups(3).Value)
                Else
                    failed += 1
                    Console.WriteLine("FAIL " & testClass.Name & ": the run of this class ended without its summary")
                End If
            Next
        Else
            Dim finished As New ManualResetEvent(False)
            ' The runner is not disposed: its worker may still wait on its handles after the last
            ' test, and this process ends right after the summary.
            Dim runner = AssemblyRunner.WithoutAppDomain(GetType(TestRunner).Assembly.Location)
            runner.TestCaseFilter = Function(t) (t.TestMethod.TestClass.Class.Name & "." & t.TestMethod.Method.Name).Contains(args(0))
            If Environment.GetEnvironmentVariable("TEST_TRACE") <> "" Then runner.OnTestStarting = Sub(info) Console.WriteLine("START " & info.TestDisplayName)
            runner.OnTestPassed = Sub(info) Interlocked.Increment(passed)
            runner.OnTestSkipped = Sub(info) Interlocked.Increment(skipped)
            runner.OnTestFailed = Sub(info)
                                      Interlocked.Increment(failed)
                                      Console.WriteLine("FAIL " & info.TestDisplayName & ": " & info.ExceptionMessage & vbLf & info.ExceptionStackTrace)
                                  End Sub
            runner.OnExecutionComplete = Sub(info) finished.Set()
            runner.Start(New AssemblyRunnerStartOptions With {.Parallel = False})
            finished.WaitOne()
            While runner.Status <> AssemblyRunnerStatus.Idle
                Thread.Sleep(50)
            End While
        End If
        Console.WriteLine(passed & " passed, " & failed & " failed, " & skipped & " skipped")
        Console.Out.Flush()
        Environment.Exit(If(failed = 0 AndAlso passed > 0, 0, 1))
        Return 1
    End Function
End Module
