Imports NUnit.Framework.Api
Imports NUnit.Framework.Interfaces
Imports NUnit.Framework.Internal

''' <summary>
''' Runs the tests in this process, from the folder the program is laid in, so that the program's
''' Application.StartupPath and relative paths are those of its own start.
''' </summary>
Module Program
    Function Main(ByVal args As String()) As Integer
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim runner As New NUnitTestAssemblyRunner(New DefaultTestAssemblyBuilder())
        runner.Load(GetType(Program).Assembly, New Dictionary(Of String, Object))
        Dim filter As ITestFilter = If(args.Length > 0, TestFilter.FromXml("<filter><test re=""1"">" & args(0) & "</test></filter>"), TestFilter.Empty)
        Dim result As ITestResult = runner.Run(New Listener, filter)
        Console.WriteLine("{0} passed, {1} failed", result.PassCount, result.FailCount)
        Return If(result.FailCount = 0 And result.PassCount > 0, 0, 1)
    End Function

    Private Class Listener
        Implements ITestListener
        ' NUnit sends the tests' console output here: this writer is the real one.
        Private ReadOnly Out As IO.TextWriter = Console.Out

        Public Sub TestStarted(ByVal test As ITest) Implements ITestListener.TestStarted
        End Sub

        Public Sub TestFinished(ByVal result As ITestResult) Implements ITestListener.TestFinished
            If result.Test.IsSuite Then Return
            Out.WriteLine("{0} {1}", result.ResultState.Status, result.FullName)
            If result.FailCount > 0 Then Out.WriteLine(result.Message & vbLf & result.StackTrace)
        End Sub

        Public Sub TestOutput(ByVal output As TestOutput) Implements ITestListener.TestOutput
            Out.Write(output.Text)
        End Sub

        Public Sub SendMessage(ByVal message As TestMessage) Implements ITestListener.SendMessage
        End Sub
    End Class
End Module
