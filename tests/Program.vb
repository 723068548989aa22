' Runs the tests with the runner inside nunit.framework and prints each result and the count.
Imports NUnit.Framework.Api
Imports NUnit.Framework.Interfaces
Imports NUnit.Framework.Internal

Module Program
    Function Main(args As String()) As Integer
        Dim runner As New NUnitTestAssemblyRunner(New DefaultTestAssemblyBuilder())
        runner.Load(GetType(Program).Assembly, New Dictionary(Of String, Object))
        ' TestFilter.Empty selects every test in this assembly, and TestListener.NULL means no
        ' progress is printed while they run.
        Dim result = runner.Run(TestListener.NULL, TestFilter.Empty)
        report(result)
        Console.WriteLine(result.PassCount & " passed, " & result.FailCount & " failed")
        ' Exit code 0 only when nothing failed and at least one test passed, so a run that finds
        ' no tests also exits with 1.
        Return If(result.FailCount = 0 AndAlso result.PassCount > 0, 0, 1)
    End Function

    ''' <summary>
    ''' Walks the result tree depth first and prints only leaves, so each test case gets one line
    ''' and suites or fixtures print none of their own.
    ''' </summary>
    Sub report(result As ITestResult)
        If result.HasChildren Then
            For Each child In result.Children
                report(child)
            Next
        Else
            Console.WriteLine(result.ResultState.Status.ToString() & " " & result.FullName & " " & result.Message & " " & result.StackTrace)
        End If
    End Sub
End Module
