''' <summary>
''' Runs a console benchmark in two stages and reports its timing in a message box. The button
''' handler reads the two combo boxes into fields and starts a launcher process. The launcher's
''' "Version:" output line names the binary to start next. That binary's prompts are answered line
''' by line from the same fields, and its time is parsed into Tempo. The button is disabled during a
''' run and re-enabled on a launch error, on the success line or at the end of the output.
''' </summary>
Public Class FRM_PI

#Region "Variabili"
    Dim Decimali As Integer
    Dim DecimaliEstesi As Boolean
    Dim MultiThread As Boolean
    Dim ycruncher_launcher As Process
    Dim ycruncher As Process
    ''' <summary>
    ''' Set from the second process once it starts and written to by ycruncher_output to answer its
    ''' prompts.
    ''' </summary>
    Dim ycruncher_input As System.IO.StreamWriter
    ''' <summary>
    ''' Parsed run time, kept across runs, so the success message can show an earlier value if no
    ''' time line arrives.
    ''' </summary>
    Dim Tempo As String
    Dim StringaOUT As String
    Dim StringaTEMP As String
    Dim versione As String
#End Region

#Region "Impostazioni Form"
    ''' <summary>
    ''' With these defaults the first run uses Decimali 1 (not extended) and the multi-threaded
    ''' option.
    ''' </summary>
    Dim CMB_Decimali_Indice As Integer = 3
    Dim CMB_Thread_Indice As Integer = 1
#End Region

    Private Sub FRM_PI_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form is only hidden, not disposed, so the instance and its fields live on. A real
        ' close happens only on Task Manager or Windows shutdown.
        If Not e.CloseReason = CloseReason.TaskManagerClosing And Not e.CloseReason = CloseReason.WindowsShutDown Then

            'Salvo le impostazioni del form
            CMB_Decimali_Indice = CMB_Decimali.SelectedIndex
            CMB_Thread_Indice = CMB_Thread.SelectedIndex
            'Salvo le impostazioni del form

            e.Cancel = True
            Me.Hide()

        End If
    End Sub

    Private Sub FRM_PI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Carico le impostazioni del form
        CMB_Decimali.SelectedIndex = CMB_Decimali_Indice
        CMB_Thread.SelectedIndex = CMB_Thread_Indice
        'Carico le impostazioni del form

    End Sub
    ''' <summary>
    ''' Setup work runs here on the UI thread. The rest of the run happens in the output callbacks,
    ''' on other threads.
    ''' </summary>
    Private Sub BTN_Bench_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Bench.Click
        'Disabilito il pulsante
        Me.Invoke(New Imposta_Stato_BTN_Bench_Delegate(AddressOf Imposta_Stato_BTN_Bench), New Object() {False})

        'PreLancio
        Select Case CMB_Decimali.SelectedIndex
            Case 0
                Decimali = 20
                DecimaliEstesi = True
            Case 1
                Decimali = 22
                DecimaliEstesi = True
            Case 2
                Decimali = 24
                DecimaliEstesi = True
            Case 3
                Decimali = 1
                DecimaliEstesi = False
            Case 4
                Decimali = 2
                DecimaliEstesi = False
            Case 5
                Decimali = 3
                DecimaliEstesi = False
        End Select
        ' Only index 1 gives multi-threaded; any other index, including -1, gives single-threaded.
        If CMB_Thread.SelectedIndex = 1 Then
            MultiThread = True
        Else
            MultiThread = False
        End If
        ycruncher_launcher = New System.Diagnostics.Process()
        AddHandler ycruncher_launcher.OutputDataReceived, AddressOf ycruncher_launcher_output
        Dim P_start As New ProcessStartInfo
        P_start.FileName = "y-cruncher/y-cruncher.exe"
        P_start.RedirectStandardInput = True
        P_start.RedirectStandardOutput = True
        P_start.UseShellExecute = False
        P_start.CreateNoWindow = True

        ycruncher_launcher.StartInfo = P_start
        Try
            ycruncher_launcher.Start()
            ' Reading starts asynchronously, so this handler returns at once and the button stays
            ' disabled until a later callback re-enables it.
            ycruncher_launcher.BeginOutputReadLine()
        Catch ex As Exception
            MsgBox(FRM_TempAndStress.STR(2) + ex.Message, vbOKOnly + vbCritical, FRM_TempAndStress.STR(3))
            Me.Invoke(New Imposta_Stato_BTN_Bench_Delegate(AddressOf Imposta_Stato_BTN_Bench), New Object() {True})
        End Try

    End Sub
    Private Sub ycruncher_launcher_output(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs)
        Try
            ' e.Data is Nothing when the stream ends. The StartsWith exception then lands in the
            ' Catch, which reports only a benchmark that failed to start.
            If e.Data.StartsWith("Version:") Then
                ' Substring(9) drops the 8-character "Version:" prefix plus the character after
                ' it. For example, "Version: ABC" becomes "ABC", which starts Binaries/ABC.exe.
                versione = e.Data.Substring(9).Trim
                'Lancio y-cruncher
                ycruncher = New System.Diagnostics.Process()
                AddHandler ycruncher.OutputDataReceived, AddressOf ycruncher_output
                Dim P_start As New ProcessStartInfo
                P_start.FileName = Application.StartupPath + "/y-cruncher/Binaries/" + versione + ".exe"
                P_start.Verb = "runas"
                P_start.RedirectStandardInput = True
                P_start.RedirectStandardOutput = True
                P_start.UseShellExecute = False
                P_start.CreateNoWindow = True
                ' The folder must exist before it is used as the working directory, otherwise
                ' Start fails.
                If Not System.IO.Directory.Exists(Application.StartupPath + "\Risultati PI") Then
                    System.IO.Directory.CreateDirectory(Application.StartupPath + "\Risultati PI")
                End If
                P_start.WorkingDirectory = Application.StartupPath + "/Risultati PI/"
                ycruncher.StartInfo = P_start
                ycruncher.Start()
                ycruncher_input = ycruncher.StandardInput
                ' AutoFlush sends each answer at once, while the child process is waiting at a
                ' prompt.
                ycruncher_input.AutoFlush = True


                ' Output is read only after ycruncher_input is assigned, so the prompt handlers
                ' can always write their answers.
                ycruncher.BeginOutputReadLine()

            End If
        Catch ex As Exception
            If e.Data IsNot Nothing Then
                MsgBox(FRM_TempAndStress.STR(2) + ex.Message, vbOKOnly + vbCritical, FRM_TempAndStress.STR(3))
                Me.Invoke(New Imposta_Stato_BTN_Bench_Delegate(AddressOf Imposta_Stato_BTN_Bench), New Object() {True})
            End If
        End Try
    End Sub
    Private Sub ycruncher_output(ByVal sender As Object, ByVal e As System.Diagnostics.DataReceivedEventArgs)
        Try
            StringaOUT = e.Data
            ' The output ends without the success line when the benchmark fails or crashes; the
            ' button comes back then too.
            If StringaOUT Is Nothing Then
                Me.Invoke(New Imposta_Stato_BTN_Bench_Delegate(AddressOf Imposta_Stato_BTN_Bench), New Object() {True})
            End If
            ' Each line is compared exactly, including its leading spaces, so any change in the
            ' prompt text means no answer is sent and the child waits.
            If StringaOUT = "Enter your choice:" Then
                ycruncher_input.WriteLine("0")
            End If
            If StringaOUT = "  1     Multi-Threaded" Then
                If MultiThread Then
                    ycruncher_input.WriteLine("1")
                Else
                    ycruncher_input.WriteLine("0")
                End If
            End If
            If StringaOUT = "  0     I prefer SuperPi sizes... (1M, 2M, 4M...)" Then
                If DecimaliEstesi Then
                    ycruncher_input.WriteLine("0")
                End If
                ycruncher_input.WriteLine(Decimali)
            End If
            ' When StringaOUT is Nothing, StartsWith throws and the empty Catch absorbs it,
            ' skipping the rest of this method.
            If StringaOUT.StartsWith("Total Time (with output + verify):") Then
                ' 34 is the length of the prefix. For example, "…verify):   12.345 seconds" leaves
                ' "12.345 seconds", then the text before the first space, "12.345". With no space,
                ' Substring throws and Tempo keeps its old value.
                StringaTEMP = StringaOUT.Substring(34).TrimStart(" "c)
                Tempo = StringaTEMP.Substring(0, StringaTEMP.IndexOf(" "))
                Tempo = Tempo.Replace("seconds", "").Trim(" "c)
            End If
            If StringaOUT = "Benchmark Successful. The digits appear to be OK." Then

                Try
                    ' The message box is shown from the output thread, not the UI thread.
                    MsgBox(FRM_TempAndStress.STR(58) + Tempo + FRM_TempAndStress.STR(86) + vbCrLf + FRM_TempAndStress.STR(59), vbOKOnly + vbInformation, FRM_TempAndStress.STR(60))
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
                Me.Invoke(New Imposta_Stato_BTN_Bench_Delegate(AddressOf Imposta_Stato_BTN_Bench), New Object() {True})
            End If
        Catch ex As Exception

        End Try

    End Sub

    Delegate Sub Imposta_Stato_BTN_Bench_Delegate(ByVal stato As Boolean)
    ''' <summary>
    ''' Called through Invoke so the button is always changed on the UI thread, whichever thread
    ''' raised the event.
    ''' </summary>
    Public Sub Imposta_Stato_BTN_Bench(ByVal stato As Boolean)
        BTN_Bench.Enabled = stato
    End Sub

End Class
