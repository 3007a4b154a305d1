Imports System.IO
Imports Temp_and_Stress

''' <summary>The start, the language switch, File and Info menus of the main window.</summary>
Public Class StartTests
    Private App As App

    <TearDown>
    Public Sub Quit()
        App.Quit()
    End Sub

    <Test>
    Public Sub StartShowsTheMainWindowInEnglish()
        App = New App("en-US")
        Assert.That(App.MessageOpen(), [Is].False)
        Assert.That(App.Text("BTN_StartStop"), [Is].EqualTo(FRM_TempAndStress.STR(20)).And.EqualTo("Stress!"))
        Assert.That(App.Text("TXT_NumeroThread"), [Is].EqualTo("automatic"))
    End Sub

    <Test>
    Public Sub StartInAnItalianCultureShowsItalian()
        App = New App("it-IT")
        Assert.That(App.Text("BTN_StartStop"), [Is].EqualTo("Stressa!"))
        Assert.That(App.Text("LBL_CPUName"), [Is].EqualTo("Nome CPU:"))
    End Sub

    <Test>
    Public Sub FlagsTranslateTheMainWindowAndTheDialogs()
        App = New App("en-US")
        App.Click("MEN_FlagITA")
        App.WaitFor(Function() App.Text("BTN_StartStop") = "Stressa!")
        Assert.That(App.Text("TXT_NumeroThread"), [Is].EqualTo("automatico"))
        Assert.That(App.Text("MEN_File_Esci"), [Is].EqualTo("Esci"))
        Dim pi As FRM_PI = App.Open(Of FRM_PI)("MEN_Benchmark_PIGreco")
        Assert.That(App.Ui(pi, Function() pi.Text) & "|" & App.Text("BTN_Bench", pi), [Is].EqualTo("Benchmark - PI Greco|Avvia il benchmark!"))
        App.CloseDialog(pi)

        App.Click("MEN_FlagENG")
        App.WaitFor(Function() App.Text("BTN_StartStop") = "Stress!")
        Assert.That(App.Text("TXT_NumeroThread"), [Is].EqualTo("automatic"))
        Dim info As FRM_Info = App.Open(Of FRM_Info)("MEN_Info")
        Assert.That(App.Text("LBL_LinX", info), [Is].EqualTo("Special thanks to Alexander Gusev" & vbCrLf & "Author of LinX"))
        App.CloseDialog(info)
    End Sub

    <Test>
    Public Sub InfoPlacesEachLinkOverItsName()
        App = New App("it-IT")
        Dim info As FRM_Info = App.Open(Of FRM_Info)("MEN_Info")
        Dim links As New Dictionary(Of String, String) From {
            {"LBL_Linpack", "Linpack"}, {"LBL_OHM", "Open Hardware Monitor"}, {"LBL_TreeListView", "TreeView with Columns"},
            {"LBL_ycruncher", "y-cruncher"}, {"LBL_LinX", "LinX"}, {"LBL_Icone", "Yusuke Kamiyamane"}}
        For Each link In links
            Dim label As LinkLabel = CType(App.Part(info, link.Key), LinkLabel)
            Dim linked As String = App.Ui(info, Function() label.Text.Substring(label.LinkArea.Start, label.LinkArea.Length))
            Assert.That(linked, [Is].EqualTo(link.Value), link.Key)
        Next
        Assert.That(App.Text("LBL_Autore", info), [Does].StartWith("Autore: "))
        App.CloseDialog(info)
    End Sub

    <Test>
    Public Sub SaveScreenshotWritesAPngOfTheActiveWindow()
        App = New App()
        Dim file As String = Path.Combine(Path.GetTempPath(), "screenshot-" & Guid.NewGuid().ToString("N") & ".png")
        App.Click("MEN_File_SalvaScreenshot")
        Dim dialog As SaveFileDialog = CType(App.Part(App.Main, "SAV_Dialogo"), SaveFileDialog)
        Dim window As Form = App.WaitFor(Function() CType(App.Part(dialog, "form"), Form))
        App.WaitFor(Function() window.Visible)
        window.Invoke(New Action(Sub()
                                     CType(App.Part(dialog, "fileNameComboBox"), ComboBox).Text = file
                                     CType(App.Part(dialog, "openSaveButton"), Button).PerformClick()
                                 End Sub))
        App.WaitFor(Function() IO.File.Exists(file) AndAlso New FileInfo(file).Length > 0)
        Using image As New Drawing.Bitmap(file)
            Assert.That(image.Size, [Is].EqualTo(App.Ui(Function() App.Main.Size)))
        End Using
        IO.File.Delete(file)
    End Sub

    <Test>
    Public Sub ExitEndsTheProgram()
        App = New App()
        App.Quit()
        Assert.That(App.Thread.IsAlive, [Is].False)
        Assert.That(App.Main.IsDisposed)
    End Sub
End Class
