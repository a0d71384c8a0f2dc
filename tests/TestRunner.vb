Imports System.Threading
Imports Xunit.Runners

''' <summary>
''' Runs this assembly's tests in this process, so that Application.StartupPath is the tests'
''' output folder, where the program's data files are copied (the templates and data files the
''' program opens beside itself). An argument limits the run to the tests whose class.method name holds it;
''' TEST_TRACE=1 prints each test's name as it starts.
''' </summary>
Public Module TestRunner
    Public Function Main(args() As String) As Integer
        Dim passed, failed, skipped As Integer
        Dim finished As New ManualResetEvent(False)
        Using runner = AssemblyRunner.WithoutAppDomain(GetType(TestRunner).Assembly.Location)
            If args.Length > 0 Then runner.TestCaseFilter = Function(t) (t.TestMethod.TestClass.Class.Name & "." & t.TestMethod.Method.Name).Contains(args(0))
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
        End Using
        Console.WriteLine(passed & " passed, " & failed & " failed, " & skipped & " skipped")
        Return If(failed = 0 AndAlso passed > 0, 0, 1)
    End Function
End Module
