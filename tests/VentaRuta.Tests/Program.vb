Imports NUnit.Framework.Api
Imports NUnit.Framework.Interfaces
Imports NUnit.Framework.Internal

<Assembly: Apartment(System.Threading.ApartmentState.STA)>

''' <summary>Runs the tests in-process and ends with the line "N passed, N failed, N skipped".
''' An argument narrows the run to the tests whose full name matches it (a regular expression).
''' "--exit" runs Ui.ExitJob, the job that ends the process.</summary>
Module Program
    ''' <summary>
    ''' finished is set only after runner.Run returns. The ProcessExit handler reads it to tell a
    ''' normal end from a process that ended during the run.
    ''' </summary>
    Private finished As Boolean
    ''' <summary>
    ''' Console.Out is kept as it is at startup, and the listener writes to that writer whatever
    ''' Console.Out is set to later.
    ''' </summary>
    Private ReadOnly Out As IO.TextWriter = Console.Out

    Function Main(ByVal args() As String) As Integer
        ' "--exit" is handled before the runner is built. args(1) is then required, and the job's
        ' result is the process exit code.
        If args.Length > 0 AndAlso args(0) = "--exit" Then Return Ui.ExitJob(args(1))
        AddHandler AppDomain.CurrentDomain.ProcessExit,
            Sub()
                ' A run that was cut short is reported as one failure, in the same line format as
                ' the summary.
                If Not finished Then Console.WriteLine("0 passed, 1 failed, 0 skipped (the program ended the run)")
            End Sub
        Dim runner As New NUnitTestAssemblyRunner(New DefaultTestAssemblyBuilder())
        runner.Load(GetType(Program).Assembly, New Dictionary(Of String, Object))
        Dim filter As ITestFilter = TestFilter.Empty
        ' The argument is escaped for XML and sent as a regular-expression filter (re="1") on the
        ' test's full name.
        If args.Length > 0 Then filter = TestFilter.FromXml("<filter><test re=""1"">" & System.Security.SecurityElement.Escape(args(0)) & "</test></filter>")
        Dim result As ITestResult = runner.Run(New Listener(), filter)
        finished = True
        Console.WriteLine("{0} passed, {1} failed, {2} skipped", result.PassCount, result.FailCount, result.SkipCount)
        ' The exit code is 0 only when no test failed.
        Return If(result.FailCount = 0, 0, 1)
    End Function

    Private Class Listener
        Implements ITestListener

        Public Sub TestStarted(ByVal test As ITest) Implements ITestListener.TestStarted
        End Sub

        Public Sub TestFinished(ByVal result As ITestResult) Implements ITestListener.TestFinished
            ' Suites are skipped, so only test cases get an ok or FAIL line.
            If result.Test.IsSuite Then Return
            Out.WriteLine("{0} {1}", If(result.FailCount > 0, "FAIL", "ok  "), result.FullName)
            If result.FailCount > 0 Then Out.WriteLine(result.Message & Environment.NewLine & result.StackTrace)
        End Sub

        Public Sub TestOutput(ByVal output As TestOutput) Implements ITestListener.TestOutput
            Out.Write(output.Text)
        End Sub

        Public Sub SendMessage(ByVal message As TestMessage) Implements ITestListener.SendMessage
        End Sub
    End Class
End Module
