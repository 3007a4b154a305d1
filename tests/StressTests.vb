' Tests that drive the main window's Linpack stress test through the App helper. Each test builds
' its own App, enters memory, cycle and thread values into the window's text boxes on the window's
' thread, clicks the start/stop button and waits on its caption. It then checks the Linpack
' process, the rows of the results list or the warning shown. TearDown quits the App after every
' test.
Imports Temp_and_Stress

''' <summary>The Linpack stress test of the main window, run with the Linpack stand-in.</summary>
Public Class StressTests
    Private App As App

    <TearDown>
    Public Sub Quit()
        App.Quit()
    End Sub

    ''' <summary>
    ''' The values are strings so that refused entries such as "abc" can be typed. They are set
    ''' through Invoke so that the controls are touched only on the window's thread.
    ''' </summary>
    Private Sub Fill(ByVal memory As String, ByVal cycles As String, ByVal threads As String)
        App.Main.Invoke(New Action(Sub()
                                       CType(App.Part(App.Main, "TXT_RAM"), TextBox).Text = memory
                                       CType(App.Part(App.Main, "TXT_Loop"), TextBox).Text = cycles
                                       CType(App.Part(App.Main, "TXT_NumeroThread"), TextBox).Text = threads
                                   End Sub))
    End Sub

    ''' <summary>
    ''' Returns one array of sub-item texts per list row. With two cycles, rows 0 and 1 are runs,
    ''' rows 3 and 4 hold the average and rows 6 and 7 the best, giving 8 rows.
    ''' </summary>
    Private Function Results() As String()()
        Dim list As ListView = CType(App.Part(App.Main, "LST_Stress"), ListView)
        Return App.Ui(Function() list.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray()).ToArray())
    End Function

    <Test>
    Public Sub TwoCyclesListTheRunsTheAverageAndTheBest()
        App = New App()
        Fill("10", "2", "3")
        App.Main.Invoke(New Action(Sub() CType(App.Part(App.Main, "CBX_HyperThreading"), CheckBox).Checked = True))
        App.Click("BTN_StartStop")
        App.WaitFor(Function() App.Text("BTN_StartStop") = "Stop!")
        Dim linpack As Process = CType(App.Part(App.Main, "LinProcess"), Process)
        ' Three threads with hyper-threading checked are expected to give MKL_NUM_THREADS of 6.
        Assert.That(linpack.StartInfo.EnvironmentVariables("MKL_NUM_THREADS"), [Is].EqualTo("6"))
        ' Waits for the caption to return to Stress! and for all 8 rows, with a longer limit of
        ' 120.
        App.WaitFor(Function() App.Text("BTN_StartStop") = "Stress!" And Results().Length = 8, 120)

        Dim rows As String()() = Results()
        ' Columns 3 and 4 of each run row are parsed with Val.
        Dim times As Double() = {Val(rows(0)(3)), Val(rows(1)(3))}
        Dim rates As Double() = {Val(rows(0)(4)), Val(rows(1)(4))}
        Assert.That(rows.Take(2).Select(Function(r) r(1) & " " & r(2)), [Is].EqualTo({"1038 1048", "1038 1048"}))
        Assert.That(times, [Has].All.GreaterThan(0))
        Assert.That(rows(3)(1), [Is].EqualTo("Average:"))
        ' Times of 1.2 and 1.5 would give the expected average cell "1.350".
        Assert.That(rows(4), [Is].EqualTo({"", "1038", "1048", Format(Math.Round(times.Average(), 3), "0.000"), Format(Math.Round(rates.Average(), 4), "0.0000")}))
        Assert.That(rows(6)(1), [Is].EqualTo("Best:"))
        ' The best row takes the smallest time but the largest rate.
        Assert.That(rows(7), [Is].EqualTo({"", "1038", "1048", Format(times.Min(), "0.000"), Format(rates.Max(), "0.0000")}))
        Assert.That(App.Text("LBL_TempoEsecuzioneStressTest"), [Does].Match("^0:\d\d$"))
        ' Any message box still open fails the test with its text.
        If App.MessageOpen() Then Assert.Fail(App.Answer())
    End Sub

    <Test>
    Public Sub StopStaysStopThroughALanguageSwitchAndALinpackThatEnded()
        App = New App()
        Fill("50", "0", "automatic")
        App.Click("BTN_StartStop")
        App.WaitFor(Function() App.Text("BTN_StartStop") = "Stop!")
        App.Click("MEN_FlagITA")
        ' Waiting on this label shows that the switch to Italian has been applied.
        App.WaitFor(Function() App.Text("LBL_RAM") = "Memoria da utilizzare:")
        Assert.That(App.Text("BTN_StartStop"), [Is].EqualTo("Ferma!"))

        ' Linpack ends on its own, and stop is clicked before the next sensor tick sees it.
        Dim linpack As Process = CType(App.Part(App.Main, "LinProcess"), Process)
        ' Doing all three steps in one Invoke keeps the window's thread busy, so no timer message
        ' can run between the exit and the click.
        App.Main.Invoke(New Action(Sub()
                                       linpack.Kill()
                                       linpack.WaitForExit()
                                       CType(App.Part(App.Main, "BTN_StartStop"), Button).PerformClick()
                                   End Sub))
        ' The Italian start caption shows that the click stopped the test even though Linpack had
        ' already exited.
        Assert.That(App.Text("BTN_StartStop"), [Is].EqualTo("Stressa!"))
    End Sub

    <Test>
    Public Sub RefusedInputsWarnAndStartNothing()
        App = New App()
        ' Each key is memory, cycles and threads. The value is the warning text expected, and both
        ' 9 and 32769 expect the same message.
        Dim refused As New Dictionary(Of String(), String) From {
            {{"abc", "2", "automatic"}, FRM_TempAndStress.STR(21)},
            {{"9", "2", "automatic"}, FRM_TempAndStress.STR(22)},
            {{"32769", "2", "automatic"}, FRM_TempAndStress.STR(22)},
            {{"10", "x", "automatic"}, FRM_TempAndStress.STR(23)},
            {{"10", "257", "automatic"}, FRM_TempAndStress.STR(24) & vbCrLf & FRM_TempAndStress.STR(10)},
            {{"10", "2", "129"}, FRM_TempAndStress.STR(5) & vbCrLf & FRM_TempAndStress.STR(6)}}
        For Each refusal In refused
            Fill(refusal.Key(0), refusal.Key(1), refusal.Key(2))
            App.Click("BTN_StartStop")
            ' The inputs are joined into the failure message so that a failing case can be
            ' identified.
            Assert.That(App.Answer(), [Is].EqualTo("Warning|" & refusal.Value), String.Join(" ", refusal.Key))
            Assert.That(App.Part(App.Main, "LinProcess"), [Is].Null)
            Assert.That(App.Text("BTN_StartStop"), [Is].EqualTo("Stress!"))
        Next
    End Sub
End Class
