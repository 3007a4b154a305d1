Imports System.IO
Imports Temp_and_Stress

''' <summary>The pi benchmark of FRM_PI, run with the y-cruncher stand-in.</summary>
Public Class PiTests
    Private App As App

    <TearDown>
    Public Sub Quit()
        App.Quit()
    End Sub

    <Test>
    Public Sub OneMillionDigitsShowTheTimeTaken()
        Dim digits As String = Path.Combine(Application.StartupPath, "Risultati PI", "Pi - 1000 digits.txt")
        If File.Exists(digits) Then File.Delete(digits)
        App = New App()
        Dim pi As FRM_PI = App.Open(Of FRM_PI)("MEN_Benchmark_PIGreco")
        Dim button As Button = CType(App.Part(pi, "BTN_Bench"), Button)
        pi.Invoke(New Action(Sub()
                                 CType(App.Part(pi, "CMB_Decimali"), ComboBox).SelectedIndex = 0
                                 CType(App.Part(pi, "CMB_Thread"), ComboBox).SelectedIndex = 0
                                 button.PerformClick()
                             End Sub))
        Assert.That(App.Ui(pi, Function() button.Enabled), [Is].False)

        Assert.That(App.Answer(60), [Does].Match("^Benchmark completed\|Pi computed in \d+\.\d{3} seconds\.\r\nThe digits were verified and are correct\.$"))
        App.WaitFor(Function() App.Ui(pi, Function() button.Enabled))
        Assert.That(File.ReadAllText(digits), [Does].StartWith("3.14159265358979323846").And.Length.EqualTo(1002))
        App.CloseDialog(pi)

        ' Opened again, it keeps the size and the threads chosen.
        App.Click("MEN_Benchmark_PIGreco")
        App.WaitFor(Function() pi.Visible)
        Assert.That(App.Ui(pi, Function() CType(App.Part(pi, "CMB_Decimali"), ComboBox).SelectedIndex & " " & CType(App.Part(pi, "CMB_Thread"), ComboBox).SelectedIndex), [Is].EqualTo("0 0"))
        App.CloseDialog(pi)
    End Sub

    <Test>
    Public Sub ABenchmarkThatCannotStartOrFailsGivesTheButtonBack()
        Dim folder As String = Path.Combine(Application.StartupPath, "y-cruncher")
        Dim blocker As String = Path.Combine(Application.StartupPath, "Risultati PI", "Pi - 1000 digits.txt")
        App = New App()
        Dim pi As FRM_PI = App.Open(Of FRM_PI)("MEN_Benchmark_PIGreco")
        Dim button As Button = CType(App.Part(pi, "BTN_Bench"), Button)
        Try
            ' The launcher missing, then the benchmark binary it names broken: each is reported.
            File.Move(Path.Combine(folder, "y-cruncher.exe"), Path.Combine(folder, "launcher"))
            App.Click("BTN_Bench", pi)
            Assert.That(App.Answer(), [Does].StartWith("Error|Error details: "))
            App.WaitFor(Function() App.Ui(pi, Function() button.Enabled))
            File.Move(Path.Combine(folder, "launcher"), Path.Combine(folder, "y-cruncher.exe"))
            File.Move(Path.Combine(folder, "Binaries", "x64.exe"), Path.Combine(folder, "benchmark"))
            File.WriteAllText(Path.Combine(folder, "Binaries", "x64.exe"), "")
            App.Click("BTN_Bench", pi)
            Assert.That(App.Answer(), [Does].StartWith("Error|Error details: "))
            App.WaitFor(Function() App.Ui(pi, Function() button.Enabled))

            ' A benchmark that can't write its digits ends without the success line.
            File.Delete(Path.Combine(folder, "Binaries", "x64.exe"))
            File.Move(Path.Combine(folder, "benchmark"), Path.Combine(folder, "Binaries", "x64.exe"))
            File.Delete(blocker)
            Directory.CreateDirectory(blocker)
            pi.Invoke(New Action(Sub()
                                     CType(App.Part(pi, "CMB_Decimali"), ComboBox).SelectedIndex = 0
                                     button.PerformClick()
                                 End Sub))
            App.WaitFor(Function() App.Ui(pi, Function() button.Enabled), 60)
            Assert.That(App.MessageOpen(), [Is].False)
        Finally
            If File.Exists(Path.Combine(folder, "launcher")) Then File.Move(Path.Combine(folder, "launcher"), Path.Combine(folder, "y-cruncher.exe"))
            If File.Exists(Path.Combine(folder, "benchmark")) Then
                File.Delete(Path.Combine(folder, "Binaries", "x64.exe"))
                File.Move(Path.Combine(folder, "benchmark"), Path.Combine(folder, "Binaries", "x64.exe"))
            End If
            If Directory.Exists(blocker) Then Directory.Delete(blocker)
            App.CloseDialog(pi)
        End Try
    End Sub
End Class
