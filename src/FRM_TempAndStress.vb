' Monitors CPU sensors through OpenHardwareMonitor and runs the Linpack benchmark as a stress
' test, all in one window. At load the STR text table is filled, and then Avvio opens the hardware
' monitor, builds the sensor tree and starts a timer. On each tick, Update_Info refreshes the tree
' and the CPU fields and checks whether the Linpack process has exited. Start writes an input file
' with a random name from the RAM, loop and thread fields and launches the 32-bit or 64-bit
' Linpack. Output_LinProcess then parses each result line on the output thread and passes list
' rows to the UI through the delegates. The button handler, the output handler and the timer share
' the flags CicliInfiniti, LeggiOutput and LinpackDovrebbeEssereInEsecuzione, which decide whether
' a finished run ends the test, restarts Linpack or counts as an unexpected exit.
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports Microsoft.Win32
Imports CommonTools
Imports System.Text
Imports System.Threading
Imports OpenHardwareMonitor

Public Class FRM_TempAndStress
    Delegate Sub Update_Info_Delegate()
    'Stress variables
    Private CicliInfiniti As Boolean
    ''' <summary>
    ''' Turned on when Linpack prints its results header, and off when a run's summary arrives or an
    ''' exit is noticed. Result rows are parsed only while it is on, and Update_Info can report an
    ''' unexpected exit only while it is on.
    ''' </summary>
    Private LeggiOutput As Boolean
    ''' <summary>
    ''' True from a successful start until the user stops, a fixed test ends, or Update_Info finds
    ''' the process gone. Aggiorna_Traduzione_GUI also uses it to pick the start or stop label.
    ''' </summary>
    Private LinpackDovrebbeEssereInEsecuzione As Boolean
    ''' <summary>
    ''' Reset to Double.MaxValue at each start, so the first parsed time always becomes the best.
    ''' MigliorGFlops starts at 0 for the same reason.
    ''' </summary>
    Private MigliorTempo As Double
    Private MigliorGFlops As Double
    ''' <summary>
    ''' Running totals over every parsed row since the last start, including restarts in endless
    ''' mode. They are divided by NumeroElementi for the average row.
    ''' </summary>
    Private SommaTempo As Double
    Private SommaGFlops As Double
    ''' <summary>
    ''' Leading dimension written to the input file and shown in the result rows, taken from
    ''' Calcola_LDA.
    ''' </summary>
    Private LDA As Integer
    Private NumeroElementi As Integer
    ''' <summary>
    ''' 0 means no thread count is forced on Linpack. Any other value is passed as MKL_NUM_THREADS
    ''' to every launch, including endless-mode restarts.
    ''' </summary>
    Private NumeroThread As Integer
    ''' <summary>
    ''' Problem size derived from the RAM field; Output_LinProcess recognises result rows by their
    ''' starting with this number.
    ''' </summary>
    Private DimensioneProblema As Long
    Private LinProcess As Process
    ''' <summary>
    ''' A new random name is chosen at each start, and endless-mode restarts reuse the same file.
    ''' </summary>
    Private LinInputFileName As String
    'OpenHardwareMonitor variables
    Private OHM_VCore As Double
    Private OHM_NumeroCPU As Integer
    Private OHM_NumeroCore As Integer
    Private OHM_NomeCPU As String
    Private OHM_Frequenza As Double
    Private OHM_FSB As Double
    Private OHM_Moltiplicatore As Double
    ''' <summary>
    ''' Opened once in Avvio and then read by every sensor method; it is never re-created.
    ''' </summary>
    Private MioComputer As Hardware.Computer
    'Benchmark variables
    Private InizioStressTest As DateTime
    'ImmagineLista: contiene le icone per il treeview
    Private ListaImmagini As New ImageList
    Private NomeCPU As String

    ''' <summary>
    ''' Clears leftover input files, then opens the monitor and builds the tree before wiring the
    ''' timer, so the first tick finds nodes to update. Any failure here closes the form. Icons are
    ''' loaded afterwards and their errors are ignored, which leaves the tree without images.
    ''' </summary>
    Public Sub Avvio()
        Svuota_Cartella("Linpack\Input")
        Try
            'OpenHardwareMonitor
            MioComputer = New Hardware.Computer
            MioComputer.Open()
            MioComputer.CPUEnabled = True
            MioComputer.MainboardEnabled = True
            Populate_TLV_Temp()
            Update_Info()
            ' Update_Info takes no arguments; relaxed delegate conversion lets it handle Tick
            ' anyway.
            AddHandler TMR_AggiornamentoSensori.Tick, AddressOf Update_Info
            TMR_AggiornamentoSensori.Start()

            LST_Stress_Resize(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(STR(14) + vbCrLf + STR(2) + ex.ToString, MsgBoxStyle.Critical, STR(3))
            Me.Close()
            Exit Sub
        End Try
        Try
            CaricaIconeTreeListView()
        Catch
        End Try
    End Sub
#Region "Procedure e funzioni importanti"
    ''' <summary>
    ''' Kills every running process whose name matches exactly; Process.ProcessName carries no .exe
    ''' extension.
    ''' </summary>
    Public Shared Sub Killa_Processo(ByVal NomeProcesso As String)
        Dim processi() As Process = Process.GetProcesses()
        For i As Integer = 0 To processi.GetUpperBound(0)
            If processi(i).ProcessName = NomeProcesso Then
                processi(i).Kill()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Deletes permanently only the files directly inside the folder, leaving subfolders alone. A
    ''' missing folder makes GetFiles throw.
    ''' </summary>
    Public Sub Svuota_Cartella(ByVal Percorso As String)
        For Each file As String In My.Computer.FileSystem.GetFiles(Percorso)
            ' Mono's overload without the cancel option deletes a folder of that name, not the file.
            My.Computer.FileSystem.DeleteFile(file, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, _
                                              Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently, _
                                              Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)
        Next
    End Sub
    ''' <summary>
    ''' Builds the string from lunghezza characters, each picked from 36 upper-case letters and
    ''' digits; a length of 0 or less gives an empty string. Each call creates a new Random seeded
    ''' from the clock.
    ''' </summary>
    Public Function Stringa_Casuale(ByVal lunghezza As Integer) As String
        'caratteri consentiti nella stringa
        Dim caratteri As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ1234567890"
        'oggetto Random
        Dim rnd As New Random()
        'oggetto StringBuilder: fa da buffer per la stringa
        Dim sb As New StringBuilder()
        'variabile che conterrà il carattere volta per volta
        Dim chr As Char
        'scelta dei caratteri della stringa
        For i As Integer = 1 To lunghezza
            chr = caratteri(rnd.Next(0, caratteri.Length))
            sb.Append(chr)
        Next
        Return sb.ToString()
    End Function
    ''' <summary>
    ''' Reads the Identifier value of the first processor key. An identifier containing x86 is taken
    ''' as 32-bit, and anything else as 64-bit. The result picks the Linpack folder in both launch
    ''' paths.
    ''' </summary>
    Public Function Architettura_CPU() As String
        Dim RegistroCPU As RegistryKey = Registry.LocalMachine.OpenSubKey("Hardware\Description\System\CentralProcessor\0")
        Dim InfoCPU As String = RegistroCPU.GetValue("Identifier").ToString
        RegistroCPU.Close()
        If InfoCPU.Contains("x86") Then
            Return "32"
        Else
            Return "64"
        End If
    End Function
    Private Declare Auto Function FindWindowEx Lib "user32.dll" Alias "FindWindowEx" ( _
ByVal parentHandle As IntPtr, _
ByVal childAfter As IntPtr, _
ByVal lclassName As String, _
ByVal windowTitle As String) As IntPtr

    Private Declare Auto Function GetWindowThreadProcessId Lib "user32.dll" ( _
 ByVal hwnd As IntPtr, _
 ByRef lpdwProcessId As Integer) As Integer

    Private Const WM_CLOSE As Integer = &H10

    Private Declare Auto Function SendMessage Lib "user32.dll" Alias "SendMessage" ( _
    ByVal hWnd As IntPtr, _
    ByVal msg As Int32, _
    ByVal wParam As IntPtr, _
    ByVal lParam As IntPtr) As IntPtr

    ''' <summary>
    ''' Returns the ID of the process that owns the window. GetWindowThreadProcessId writes it
    ''' through the ByRef argument, and its own return value (the thread ID) is discarded.
    ''' </summary>
    Public Function Handle_a_ID(ByVal HandleFinestra As Long) As Long
        Dim hWnd As IntPtr = CType(HandleFinestra, IntPtr)
        Dim PID As Integer
        GetWindowThreadProcessId(hWnd, PID)
        Return PID
    End Function

    ''' <summary>
    ''' Walks the top-level windows with exactly this title, each FindWindowEx call resuming after
    ''' the previous handle. It stops when a window belongs to process id or the search returns
    ''' zero, and WM_CLOSE then goes to the handle the loop stopped on.
    ''' </summary>
    Public Sub Trova_e_Termina(ByVal titolo As String, ByVal id As Integer)
        Dim hWndChild As IntPtr
        Dim hWnd As Long = 0
        Dim hWndPrecedente As Long = 0
        Dim WindowID As Long
        Do
            'let's grab the handle
            hWndChild = FindWindowEx(CType(hWnd, IntPtr), CType(hWndPrecedente, IntPtr), Nothing, titolo)
            WindowID = Handle_a_ID(CLng(hWndChild))
            If WindowID = id Then
                'we found it
                Exit Do
            End If
            hWndPrecedente = CLng(hWndChild)
        Loop Until hWndChild = IntPtr.Zero
        SendMessage(hWndChild, WM_CLOSE, IntPtr.Zero, IntPtr.Zero)
    End Sub

#End Region

#Region "Eventi form: Form Closing e Load"
    ''' <summary>
    ''' Hides this form and the two other forms, stops sensor polling and ends Linpack. Kill throws
    ''' when no test was ever started (LinProcess is Nothing) or the process has already exited,
    ''' hence the empty Catch.
    ''' </summary>
    Private Sub TempAndStress_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Hide()
        'Chiudo le altre form
        FRM_Info.Hide()
        FRM_PI.Hide()
        'Fermo il timer degli aggiornamenti
        TMR_AggiornamentoSensori.Stop()
        'Killo il processo
        Try
            LinProcess.Kill()
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' The language is set before Avvio, so message boxes raised there already have STR filled.
    ''' Italian is chosen only when the current culture's three-letter code is ita.
    ''' </summary>
    Private Sub TempAndStress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If System.Globalization.CultureInfo.CurrentCulture.ThreeLetterISOLanguageName = "ita" Then
                Cambia_Lingua("Italiano")
            Else
                Cambia_Lingua("English")
            End If

            Avvio() 'Avvio di tutto il resto del programma
        Catch ex As Exception
            MsgBox(STR(1) + vbCrLf + STR(2) + ex.ToString, MsgBoxStyle.Critical, STR(3))
            Me.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' The order in which images are added fixes the ImageId values used in Populate_TLV_Temp: 0
    ''' motherboard, 1 CPU, 2 load, 3 thermometer.
    ''' </summary>
    Public Sub CaricaIconeTreeListView()
        Dim IcoCPU As Image = My.Resources.ICO_CPU
        Dim IcoMoBo As Image = My.Resources.ICO_MoBo
        Dim IcoTermometroCaldo As Image = My.Resources.ICO_TermometroCaldo
        Dim IcoUtilizzo As Image = My.Resources.ICO_Utilizzo
        Dim ListaImmagini As New ImageList
        ListaImmagini.Images.Add(IcoMoBo)
        ListaImmagini.Images.Add(IcoCPU)
        ListaImmagini.Images.Add(IcoUtilizzo)
        ListaImmagini.Images.Add(IcoTermometroCaldo)
        TLV_Temp.Images = ListaImmagini
    End Sub
    ''' <summary>
    ''' Rebuilds the tree from scratch with one node per CPU: child 0 holds the temperature sensors
    ''' and child 1 the load sensors. Each sensor row shows the current value and the maximum,
    ''' rounded to one decimal. Update_TLV_temp later writes into these rows by position, so both
    ''' methods must walk hardware and sensors in the same order.
    ''' </summary>
    Public Sub Populate_TLV_Temp()
        Aggiorna_Valori_OHM()
        TLV_Temp.Nodes.Clear()
        If Not OHM_NumeroCPU = 0 Then
            TLV_Temp.ViewOptions.ShowPlusMinus = True
            Dim IndiceCPU As Integer = 0
            For Each hardwareItem As Hardware.IHardware In MioComputer.Hardware
                hardwareItem.Update()
                If hardwareItem.HardwareType = Hardware.HardwareType.CPU Then
                    ' Each CPU's sensor rows are counted from 0 under its own node.
                    Dim IndiceLoad As Integer = 0
                    Dim IndiceTemp As Integer = 0
                    ' Nodes are addressed by IndiceCPU, which counts only CPU items, so other
                    ' hardware types never shift positions.
                    TLV_Temp.Nodes.Add(hardwareItem.Name)
                    TLV_Temp.Nodes(IndiceCPU).ExpandAll()
                    TLV_Temp.Nodes(IndiceCPU).ImageId = 1
                    TLV_Temp.Nodes(IndiceCPU).Nodes.Add(STR(88))
                    TLV_Temp.Nodes(IndiceCPU).Nodes(0).ImageId = 3
                    TLV_Temp.Nodes(IndiceCPU).Nodes(0).ExpandAll()
                    TLV_Temp.Nodes(IndiceCPU).Nodes.Add(STR(19))
                    TLV_Temp.Nodes(IndiceCPU).Nodes(1).ImageId = 2
                    TLV_Temp.Nodes(IndiceCPU).Nodes(1).ExpandAll()
                    OHM_NomeCPU = hardwareItem.Name
                    For Each sensore As Hardware.ISensor In hardwareItem.Sensors
                        If sensore.SensorType = Hardware.SensorType.Temperature Then
                            TLV_Temp.Nodes(IndiceCPU).Nodes(0).Nodes.Add(sensore.Name)
                            ' Values pass through text and Double.Parse before rounding. For
                            ' example, 47.26 becomes "47.3°C" in column 1, and the recorded
                            ' maximum goes in column 2.
                            TLV_Temp.Nodes(IndiceCPU).Nodes(0).Nodes(IndiceTemp)(1) = CStr(Math.Round(Double.Parse(CStr(sensore.Value)), 1)) + "°C"
                            TLV_Temp.Nodes(IndiceCPU).Nodes(0).Nodes(IndiceTemp)(2) = CStr(Math.Round(Double.Parse(CStr(sensore.Max)), 1)) + "°C"
                            IndiceTemp += 1
                        End If
                        If sensore.SensorType = Hardware.SensorType.Load Then
                            TLV_Temp.Nodes(IndiceCPU).Nodes(1).Nodes.Add(sensore.Name)
                            TLV_Temp.Nodes(IndiceCPU).Nodes(1).Nodes(IndiceLoad)(1) = CStr(Math.Round(Double.Parse(CStr(sensore.Value)), 1)) + "%"
                            TLV_Temp.Nodes(IndiceCPU).Nodes(1).Nodes(IndiceLoad)(2) = CStr(Math.Round(Double.Parse(CStr(sensore.Max)), 1)) + "%"
                            IndiceLoad += 1
                        End If
                    Next
                    IndiceCPU += 1
                End If
            Next
        Else
            ' With no CPU found, a single message node is shown with one empty child and no expand
            ' button.
            TLV_Temp.Nodes.Add(STR(15))
            TLV_Temp.Nodes(0).Nodes.Add("")
            TLV_Temp.ViewOptions.ShowPlusMinus = False
        End If
    End Sub
    ''' <summary>
    ''' Writes fresh values into the existing rows without rebuilding them. If the monitor reports
    ''' no CPU, it puts the message in the VCore field and falls back to Populate_TLV_Temp.
    ''' </summary>
    Public Sub Update_TLV_temp()
        Aggiorna_Valori_OHM()
        If Not OHM_NumeroCPU = 0 Then
            Dim IndiceCPU As Integer = 0
            For Each hardwareItem As Hardware.IHardware In MioComputer.Hardware
                hardwareItem.Update()
                If hardwareItem.HardwareType = Hardware.HardwareType.CPU Then
                    ' Each CPU's sensor rows are counted from 0 under its own node.
                    Dim IndiceLoad As Integer = 0
                    Dim IndiceTemp As Integer = 0
                    For Each sensore As Hardware.ISensor In hardwareItem.Sensors
                        If sensore.SensorType = Hardware.SensorType.Temperature Then
                            TLV_Temp.Nodes(IndiceCPU).Nodes(0).Nodes(IndiceTemp)(1) = CStr(Math.Round(Double.Parse(CStr(sensore.Value)), 1)) + "°C"
                            TLV_Temp.Nodes(IndiceCPU).Nodes(0).Nodes(IndiceTemp)(2) = CStr(Math.Round(Double.Parse(CStr(sensore.Max)), 1)) + "°C"
                            IndiceTemp += 1
                        End If
                        If sensore.SensorType = Hardware.SensorType.Load Then
                            TLV_Temp.Nodes(IndiceCPU).Nodes(1).Nodes(IndiceLoad)(1) = CStr(Math.Round(Double.Parse(CStr(sensore.Value)), 1)) + "%"
                            TLV_Temp.Nodes(IndiceCPU).Nodes(1).Nodes(IndiceLoad)(2) = CStr(Math.Round(Double.Parse(CStr(sensore.Max)), 1)) + "%"
                            IndiceLoad += 1
                        End If
                    Next
                    IndiceCPU += 1
                End If
            Next
            TLV_Temp.Invalidate()
        Else
            TXT_CPUVCore.Text = STR(15)
            Populate_TLV_Temp()
        End If
    End Sub
    ''' <summary>
    ''' Timer handler, also called once from Avvio. A change in CPU name rebuilds the tree before
    ''' values are refreshed; this includes the first call, when NomeCPU is still unset.
    ''' </summary>
    Sub Update_Info()
        If Not OHM_NomeCPU = NomeCPU Then
            NomeCPU = OHM_NomeCPU
            Populate_TLV_Temp()
        End If
        If Not OHM_NumeroCore = 0 Then
            Update_TLV_temp()
            TXT_CPUName.Text = OHM_NomeCPU
            ' A 3400 MHz core clock over a 100 MHz bus, for example, shows as "3.40GHz (100MHz x
            ' 34)".
            TXT_CPUSpeed.Text = Format(Math.Round((OHM_Frequenza / 1000), 2), "0.00") + "GHz (" + CStr(Math.Round(OHM_FSB, 2)) _
                + "MHz x " + CStr(Math.Round(OHM_Moltiplicatore, 1)) + ")"
            TXT_PhysicalCPU.Text = CType(OHM_NumeroCPU, String)
            TXT_CorePerCPU.Text = CType(OHM_NumeroCore, String)
            TXT_CPUVCore.Text = CStr(Math.Round(OHM_VCore, 4)) + "v"
        Else
            'non sono stati trovati elementi
            Populate_TLV_Temp()
        End If
        ' Detects a Linpack that exits on its own: if results are expected but the process has
        ' ended, the test state is reset, the button gets its start label back and the user is
        ' warned. In endless mode LeggiOutput is off between a summary and the restart, so that
        ' gap does not trigger it.
        If Not LinProcess Is Nothing Then
            If LeggiOutput Then
                If LinpackDovrebbeEssereInEsecuzione And LinProcess.HasExited Then
                    LeggiOutput = False
                    LinpackDovrebbeEssereInEsecuzione = False
                    Me.Invoke(New Imposta_Testo_BTN_StartStop_Delegate(AddressOf Imposta_Testo_BTN_StartStop), _
                              STR(20))
                    TMR_TempoTrascorsoStressTest.Stop()
                    MsgBox(STR(16) + vbCrLf + STR(17), MsgBoxStyle.Exclamation, STR(18))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Counts CPU items and their per-core Load sensors (those without Total in the name), then
    ''' averages cores per CPU: 2 CPUs with 4 core loads each give 8 / 2 = 4. A clock sensor with
    ''' Bus in its name sets the bus speed, and any other clock overwrites the frequency, so the
    ''' last one read wins. Values come from each item's last Update, which the tree methods call
    ''' after this method.
    ''' </summary>
    Sub Aggiorna_Valori_OHM()
        Dim TempNumeroCPU As Integer = 0
        Dim TempNumeroCore As Integer = 0
        For Each hardwareItem As Hardware.IHardware In MioComputer.Hardware
            If hardwareItem.HardwareType = Hardware.HardwareType.CPU Then
                TempNumeroCPU += 1
                OHM_NomeCPU = hardwareItem.Name
                For Each sensore As Hardware.ISensor In hardwareItem.Sensors
                    If sensore.SensorType = Hardware.SensorType.Load Then
                        If Not sensore.Name.Contains("Total") Then
                            TempNumeroCore += 1
                        End If
                    End If
                    If sensore.SensorType = Hardware.SensorType.Clock Then
                        If sensore.Name.Contains("Bus") Then
                            OHM_FSB = sensore.Value
                        Else
                            OHM_Frequenza = sensore.Value
                        End If
                    End If
                Next
            End If
            If hardwareItem.HardwareType = Hardware.HardwareType.Mainboard Then
                ' Core voltage is read only from a motherboard sub-device sensor named exactly CPU
                ' VCore; without one, the previous value stays.
                For Each component As OpenHardwareMonitor.Hardware.IHardware In hardwareItem.SubHardware
                    component.Update()
                    For Each sensore As OpenHardwareMonitor.Hardware.ISensor In component.Sensors
                        If sensore.Name = "CPU VCore" Then
                            OHM_VCore = sensore.Value
                        End If
                    Next
                Next
            End If
        Next
        OHM_NumeroCPU = TempNumeroCPU
        If TempNumeroCPU > 0 Then
            ' Assigning to an Integer rounds the quotient: 6 cores over 4 CPUs gives 1.5, which
            ' rounds to 2.
            OHM_NumeroCore = TempNumeroCore / TempNumeroCPU
        Else
            OHM_NumeroCore = 0
        End If
        ' The multiplier is frequency over bus speed, for example 3400 / 100 = 34.
        OHM_Moltiplicatore = OHM_Frequenza / OHM_FSB
    End Sub
#End Region

#Region "Test"
    ''' <summary>
    ''' The button text decides the action: the STR(20) label starts a test, and any other label
    ''' stops it.
    ''' </summary>
    Private Sub BTN_StartStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_StartStop.Click
        If BTN_StartStop.Text = STR(20) Then
            'controllo la ram
            If Not IsNumeric(TXT_RAM.Text) Then
                MsgBox(STR(21), MsgBoxStyle.Critical, STR(18))
                Exit Sub
            End If
            ' Val reads the leading number, and the RAM value must lie between 10 and 32768
            ' inclusive.
            If Val(TXT_RAM.Text) < 10 Or Val(TXT_RAM.Text) > 32768 Then
                MsgBox(STR(22), MsgBoxStyle.Critical, STR(18))
                Exit Sub
            End If
            'controllo i loop
            If Not IsNumeric(TXT_Loop.Text) Then
                MsgBox(STR(23), MsgBoxStyle.Critical, STR(18))
                Exit Sub
            End If
            ' Loops accept 0 to 256, where 0 selects endless mode.
            If Val(TXT_Loop.Text) < 0 Or Val(TXT_Loop.Text) > 256 Then
                MsgBox(STR(24) + vbCrLf + STR(10), MsgBoxStyle.Critical, STR(18))
                Exit Sub
            End If
            'controllo i thread
            If Not IsNumeric(TXT_NumeroThread.Text) Then
                ' Only text other than the STR(7) placeholder draws a warning. Either way a
                ' non-numeric field sets NumeroThread to 0, and because Val of such text is 0 the
                ' range check below passes.
                If Not TXT_NumeroThread.Text = STR(7) Then
                    MsgBox(STR(4), MsgBoxStyle.Exclamation, STR(18))
                End If
                NumeroThread = 0
            Else
                NumeroThread = TXT_NumeroThread.Text
            End If
            If Val(TXT_NumeroThread.Text) < 0 Or Val(TXT_NumeroThread.Text) > 128 Then
                MsgBox(STR(5) + vbCrLf + STR(6), MsgBoxStyle.Critical, STR(18))
                Exit Sub
            End If

            'Mi apposto
            If TXT_Loop.Text = 0 Then
                CicliInfiniti = True
            Else
                CicliInfiniti = False
            End If
            Svuota_Cartella("Linpack\Input")
            LinInputFileName = "lininput_" + Stringa_Casuale(8)

            'Calcolo la dimensione del problema
            DimensioneProblema = Math.Floor(((Math.Sqrt(2097152 * (CDbl(TXT_RAM.Text) + 1) - 4160079) - 195) / 4))
            'Calcolo l'LDA
            LDA = Calcola_LDA(DimensioneProblema)
            'creo file di testo
            Dim fs As FileStream = File.Create("Linpack\Input\" + LinInputFileName)
            fs.Close()
            'scrivo il file
            Dim tw As New StreamWriter("Linpack\Input\" + LinInputFileName)
            ' Input lines in the order Linpack reads them: two header lines, the number of
            ' problems (one), its size, its leading dimension, the trial count (1 in endless mode,
            ' where repetition comes from restarts) and alignment 4.
            tw.WriteLine(STR(25))
            tw.WriteLine(STR(26))
            tw.WriteLine("1")
            tw.WriteLine(DimensioneProblema.ToString)
            tw.WriteLine(LDA.ToString)
            If CDbl(TXT_Loop.Text) > 0 Then
                tw.WriteLine(TXT_Loop.Text)
            Else
                tw.WriteLine("1")
            End If
            tw.WriteLine("4")
            tw.Close()

            'Avvio il test
            LinProcess = New Process
            ' Uses the same launch settings as the restart in Output_LinProcess. Output is
            ' redirected so results can be parsed, and UseShellExecute must be False for the
            ' redirection and the environment variables to apply.
            If Architettura_CPU() = "32" Then
                LinProcess.StartInfo.FileName = "Linpack/32 bit/linpack.exe"
            Else
                LinProcess.StartInfo.FileName = "Linpack/64 bit/linpack.exe"
            End If
            LinProcess.StartInfo.Arguments = """Linpack\Input\" + LinInputFileName + """"
            LinProcess.StartInfo.CreateNoWindow = True
            LinProcess.StartInfo.UseShellExecute = False
            LinProcess.StartInfo.RedirectStandardOutput = True
            AddHandler LinProcess.OutputDataReceived, AddressOf Output_LinProcess
            Me.Invoke(New Imposta_Testo_BTN_StartStop_Delegate(AddressOf Imposta_Testo_BTN_StartStop), _
                      STR(27))
            Me.Invoke(New Pulisci_LST_Stress_Delegate(AddressOf Pulisci_LST_Stress))
            ' Totals are reset here and not on each restart, so endless-mode averages cover every
            ' run of this test.
            SommaTempo = 0
            SommaGFlops = 0
            NumeroElementi = 0
            MigliorTempo = Double.MaxValue
            MigliorGFlops = 0
            ' With no explicit count, threads default to the detected cores per CPU, and the
            ' HyperThreading box doubles that, so 4 cores become 8. If nothing was detected, the
            ' count stays 0 and no thread variables are set.
            If NumeroThread = 0 And OHM_NumeroCore > 0 Then
                NumeroThread = OHM_NumeroCore
            End If
            If CBX_HyperThreading.Checked Then
                NumeroThread = NumeroThread * 2
            End If

            If NumeroThread > 0 Then
                ' MKL_NUM_THREADS fixes the thread count, and MKL_DYNAMIC=FALSE stops the library
                ' from lowering it.
                LinProcess.StartInfo.EnvironmentVariables.Add("MKL_NUM_THREADS", NumeroThread)
                LinProcess.StartInfo.EnvironmentVariables.Add("MKL_DYNAMIC", "FALSE")
            End If
            LinProcess.Start()
            ' From here on, output lines arrive on a background thread in Output_LinProcess, which
            ' is why list and button updates go through Invoke or BeginInvoke.
            LinProcess.BeginOutputReadLine()
            LinpackDovrebbeEssereInEsecuzione = True
            Me.BeginInvoke(New Aggiorna_Label_Tempo_Stress_Test_Delegate(AddressOf Aggiorna_Label_Tempo_Stress_Test), "")
            InizioStressTest = DateTime.Now
            TMR_TempoTrascorsoStressTest.Start()
        Else
            ' In endless mode no summary ever arrives, so averages and best values are added here
            ' on stop. A test of fixed length that is stopped early gets no summary rows. Linpack
            ' may already have exited, or a restart may not have started yet; Kill then throws.
            Try
                LinProcess.Kill()
            Catch
            End Try
            LinpackDovrebbeEssereInEsecuzione = False
            Me.Invoke(New Imposta_Testo_BTN_StartStop_Delegate(AddressOf Imposta_Testo_BTN_StartStop), _
                      STR(20))
            TMR_TempoTrascorsoStressTest.Stop()
            If CicliInfiniti Then
                Aggiungi_valori_medi_e_migliori()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the time elapsed since the start, rounded to whole seconds and formatted by
    ''' Secondi_a_minuti.
    ''' </summary>
    Private Sub TMR_TempoTrascorsoStressTest_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMR_TempoTrascorsoStressTest.Tick
        Dim tempotrascorso As TimeSpan = DateTime.Now.Subtract(InizioStressTest)
        Me.BeginInvoke(New Aggiorna_Label_Tempo_Stress_Test_Delegate(AddressOf Aggiorna_Label_Tempo_Stress_Test), _
                       Secondi_a_minuti(Math.Round(tempotrascorso.TotalSeconds, 0)))
    End Sub
    ''' <summary>
    ''' Formats seconds as minutes and two-digit seconds, with no upper limit on minutes: 45 gives
    ''' "0:45", 125 gives "2:05" and 3700 gives "61:40".
    ''' </summary>
    Public Function Secondi_a_minuti(ByVal Secondi As Integer) As String
        If Secondi < 60 Then
            Return "0:" + Format(Secondi, "00")
        Else
            Dim minuti As Integer = Math.Truncate(Secondi / 60)
            Dim secondirimanenti As Integer = Secondi - (minuti * 60)
            Return minuti.ToString + ":" + Format(secondirimanenti, "00")
        End If
    End Function
    Delegate Sub Aggiorna_Label_Tempo_Stress_Test_Delegate(ByVal testo As String)
    Public Sub Aggiorna_Label_Tempo_Stress_Test(ByVal testo As String)
        LBL_TempoEsecuzioneStressTest.Text = testo
    End Sub
    ''' <summary>
    ''' Runs once per output line. Parsing starts at the exact results header, and a row counts only
    ''' if it begins with the problem size. The outer Try discards any exception, including the
    ''' Nothing that marks the end of output while parsing is on.
    ''' </summary>
    Public Sub Output_LinProcess(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
        'ricevo un pezzo di output
        Try
            Dim OutputString As String = e.Data
            If OutputString = "Size   LDA    Align. Time(s)    GFlops   Residual     Residual(norm)" Then
                'inizio a leggere l'output
                LeggiOutput = True
            End If
            If LeggiOutput Then
                If OutputString.StartsWith(DimensioneProblema.ToString) Then
                    Dim Temp As String
                    Dim NewItem(4) As String
                    NewItem(0) = ""
                    NewItem(1) = DimensioneProblema.ToString
                    ' Walks the space-separated columns, skipping size, LDA and alignment, then
                    ' cuts out the time and the GFlops value. For "11530 11544 4 35.120 29.4310
                    ' ..." this gives time 35.120 and GFlops 29.4310. Columns 1 and 2 reuse the
                    ' known size and LDA rather than parsed text.
                    Temp = OutputString.Substring(OutputString.IndexOf(" "))
                    Temp = Temp.TrimStart(" "c)
                    NewItem(2) = LDA.ToString
                    Temp = Temp.Substring(Temp.IndexOf(" "))
                    Temp = Temp.TrimStart(" "c)
                    Temp = Temp.Substring(Temp.IndexOf(" "))
                    Temp = Temp.TrimStart(" "c)
                    NewItem(3) = Temp.Substring(0, Temp.IndexOf(" "))
                    Temp = Temp.Substring(Temp.IndexOf(" "))
                    Temp = Temp.TrimStart(" "c)
                    NewItem(4) = Temp.Substring(0, Temp.IndexOf(" "))
                    ' Val always reads a period as the decimal separator, whatever the current
                    ' culture.
                    SommaTempo += Val(NewItem(3))
                    SommaGFlops += Val(NewItem(4))
                    NumeroElementi += 1
                    If Val(NewItem(3)) < MigliorTempo Then
                        MigliorTempo = Val(NewItem(3))
                    End If
                    If Val(NewItem(4)) > MigliorGFlops Then
                        MigliorGFlops = Val(NewItem(4))
                    End If
                    Dim DaAggiungere As New ListViewItem(NewItem)
                    Me.BeginInvoke(New Aggiungi_Riga_LST_Stress_Delegate(AddressOf Aggiungi_Riga_LST_Stress), DaAggiungere)
                End If
            End If
            ' The summary line ends a run. A fixed test stops and appends averages and bests. In
            ' endless mode parsing pauses and a new Linpack starts on the same input file, with
            ' its output coming back to this handler.
            If OutputString = "Performance Summary (GFlops)" Then
                If Not CicliInfiniti Then
                    LinpackDovrebbeEssereInEsecuzione = False
                    LeggiOutput = False
                    TMR_TempoTrascorsoStressTest.Stop()
                    Me.Invoke(New Imposta_Testo_BTN_StartStop_Delegate(AddressOf Imposta_Testo_BTN_StartStop), _
                          STR(20))
                    Aggiungi_valori_medi_e_migliori()
                Else
                    LeggiOutput = False
                    ' LinProcess now points to the new run, so Stop and the exit check in
                    ' Update_Info act on it.
                    LinProcess = New Process
                    If Architettura_CPU() = "32" Then
                        LinProcess.StartInfo.FileName = "Linpack/32 bit/linpack.exe"
                    Else
                        LinProcess.StartInfo.FileName = "Linpack/64 bit/linpack.exe"
                    End If
                    LinProcess.StartInfo.Arguments = """Linpack\Input\" + LinInputFileName + """"
                    LinProcess.StartInfo.CreateNoWindow = True
                    LinProcess.StartInfo.UseShellExecute = False
                    LinProcess.StartInfo.RedirectStandardOutput = True
                    AddHandler LinProcess.OutputDataReceived, AddressOf Output_LinProcess
                    If NumeroThread > 0 Then
                        LinProcess.StartInfo.EnvironmentVariables.Add("MKL_NUM_THREADS", NumeroThread)
                        LinProcess.StartInfo.EnvironmentVariables.Add("MKL_DYNAMIC", "FALSE")
                    End If
                    LinProcess.Start()
                    LinProcess.BeginOutputReadLine()

                End If
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Adds nothing unless at least two rows were parsed. Otherwise it appends six rows: blank,
    ''' average title, averages, blank, best title, bests. Time is shown to 3 decimals and GFlops to
    ''' 4, so times of 10 and 12 average to 11.000.
    ''' </summary>
    Public Sub Aggiungi_valori_medi_e_migliori()
        If NumeroElementi > 1 Then

            Dim NewItem1(4) As String

            Dim VuotoRiga As New ListViewItem(NewItem1)

            Me.BeginInvoke(New Aggiungi_Riga_LST_Stress_Delegate(AddressOf Aggiungi_Riga_LST_Stress), VuotoRiga)

            Dim NewItem2(4) As String
            NewItem2(1) = STR(28)
            Dim MediaTitoloRiga As New ListViewItem(NewItem2)
            Me.BeginInvoke(New Aggiungi_Riga_LST_Stress_Delegate(AddressOf Aggiungi_Riga_LST_Stress), MediaTitoloRiga)

            Dim NewItem3(4) As String
            NewItem3(1) = DimensioneProblema
            NewItem3(2) = LDA
            NewItem3(3) = Format(Math.Round(SommaTempo / NumeroElementi, 3), "0.000")
            NewItem3(4) = Format(Math.Round(SommaGFlops / NumeroElementi, 4), "0.0000")
            Dim MediaRiga As New ListViewItem(NewItem3)
            Me.BeginInvoke(New Aggiungi_Riga_LST_Stress_Delegate(AddressOf Aggiungi_Riga_LST_Stress), MediaRiga)

            Dim NewItem4(4) As String

            Dim VuotoRiga2 As New ListViewItem(NewItem4)

            Me.BeginInvoke(New Aggiungi_Riga_LST_Stress_Delegate(AddressOf Aggiungi_Riga_LST_Stress), VuotoRiga2)

            Dim NewItem5(4) As String
            NewItem5(1) = STR(29)
            Dim MigliorTitoloRiga As New ListViewItem(NewItem5)
            Me.BeginInvoke(New Aggiungi_Riga_LST_Stress_Delegate(AddressOf Aggiungi_Riga_LST_Stress), MigliorTitoloRiga)

            Dim NewItem6(4) As String
            NewItem6(1) = DimensioneProblema
            NewItem6(2) = LDA
            NewItem6(3) = Format(Math.Round(MigliorTempo, 3), "0.000")
            NewItem6(4) = Format(Math.Round(MigliorGFlops, 4), "0.0000")
            Dim MigliorRiga As New ListViewItem(NewItem6)
            Me.BeginInvoke(New Aggiungi_Riga_LST_Stress_Delegate(AddressOf Aggiungi_Riga_LST_Stress), MigliorRiga)
        End If
    End Sub
    ''' <summary>
    ''' Rounds the size up to a multiple of 8, then makes it an odd multiple of 8. For 11530,
    ''' ceil(1441.25) = 1442 is even, so the result is (1442 + 1) × 8 = 11544. For 11528, 1441 is
    ''' odd, so the result stays 11528.
    ''' </summary>
    Public Function Calcola_LDA(ByVal DimensioneProblema As Integer) As Integer
        Dim LDA1 As Integer = Math.Ceiling(DimensioneProblema / 8)
        If Not LDA1 Mod 2 = 0 Then
            Return LDA1 * 8
        Else
            Return (LDA1 + 1) * 8
        End If
    End Function
    Delegate Sub Pulisci_LST_Stress_Delegate()
    Public Sub Pulisci_LST_Stress()
        LST_Stress.Items.Clear()
    End Sub
    Delegate Sub Imposta_Testo_BTN_StartStop_Delegate(ByVal testo As String)
    Public Sub Imposta_Testo_BTN_StartStop(ByVal testo As String)
        BTN_StartStop.Text = testo
    End Sub
    Delegate Sub Aggiungi_Riga_LST_Stress_Delegate(ByVal riga As ListViewItem)
    Public Sub Aggiungi_Riga_LST_Stress(ByVal riga As ListViewItem)
        LST_Stress.Items.Add(riga)
    End Sub
    ''' <summary>
    ''' Pressing Enter in the RAM or loop field acts like clicking the start/stop button; Handled
    ''' keeps the key from reaching the text box.
    ''' </summary>
    Private Sub TXT_RAM_o_LOOP_Premuto_Invio(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXT_Loop.KeyPress, TXT_RAM.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            BTN_StartStop.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Splits the width equally over columns 1 to 4. Column 0, which is empty in every row, is not
    ''' resized. Avvio also calls this once with Nothing arguments.
    ''' </summary>
    Private Sub LST_Stress_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LST_Stress.Resize
        LST_Stress.Columns(1).Width = LST_Stress.Width / 4
        LST_Stress.Columns(2).Width = LST_Stress.Width / 4
        LST_Stress.Columns(3).Width = LST_Stress.Width / 4
        LST_Stress.Columns(4).Width = LST_Stress.Width / 4
    End Sub
    ''' <summary>
    ''' Cancels every user resize, leaving widths entirely under the control of the Resize handler.
    ''' </summary>
    Private Sub LST_Stress_ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles LST_Stress.ColumnWidthChanging
        e.Cancel = True
        e.NewWidth = LST_Stress.Columns(e.ColumnIndex).Width
    End Sub
#End Region

#Region "File"
    ''' <summary>
    ''' Captures the form that is active when the menu is used and saves it as PNG. The bitmap is
    ''' disposed whether or not a file is chosen and whether or not saving fails.
    ''' </summary>
    Private Sub MEN_Screenshot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MEN_File_SalvaScreenshot.Click
        Dim frm As Form = Form.ActiveForm
        Dim bmp As New Bitmap(frm.Width, frm.Height)
        frm.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
        If SAV_Dialogo.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                bmp.Save(SAV_Dialogo.FileName, ImageFormat.Png)
            Catch
                MsgBox(STR(30), MsgBoxStyle.Exclamation, STR(18))
            End Try
        End If
        bmp.Dispose()
    End Sub
    Private Sub MEN_Esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MEN_File_Esci.Click
        Me.Close()
    End Sub
#End Region
#Region "Info"
    Private Sub MEN_Info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MEN_Info.Click
        FRM_Info.ShowDialog()
        FRM_Info.BringToFront()
    End Sub
#End Region
#Region "Benchmark"

    Private Sub MEN_Benchmark_PIGreco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MEN_Benchmark_PIGreco.Click
        FRM_PI.ShowDialog()
        ' FRM_PI only hides when closed; Mono gives back the windows a dialog disabled only when it
        ' really closes.
        Me.Enabled = True
    End Sub
#End Region
#Region "Licenze"
    ''' <summary>
    ''' Opens the license file with its associated program; a missing file or association shows the
    ''' message instead. The other license items work the same way.
    ''' </summary>
    Private Sub MEN_Licenze_TempAndStress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MEN_Licenze_TempAndStress.Click
        Try
            Process.Start(Application.StartupPath + "\Licenses\Temp and Stress.License.txt")
        Catch
            MsgBox(STR(31) + vbCrLf + STR(32), MsgBoxStyle.Exclamation, STR(3))
        End Try
    End Sub
    Private Sub MEN_Licenze_Linpack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MEN_Licenze_Linpack.Click
        Try
            Process.Start(Application.StartupPath + "\Licenses\Linpack.EULA.rtf")
        Catch
            MsgBox(STR(31) + vbCrLf + STR(32), MsgBoxStyle.Exclamation, STR(3))
        End Try
    End Sub
    Private Sub MEN_Licenze_OpenHardwareMonitor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MEN_Licenze_OpenHardwareMonitor.Click
        Try
            Process.Start(Application.StartupPath + "\Licenses\OpenHardwareMonitor.License.html")
        Catch
            MsgBox(STR(31) + vbCrLf + STR(32), MsgBoxStyle.Exclamation, STR(3))
        End Try
    End Sub
    Private Sub MEN_Licenze_TreeViewColumns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MEN_Licenze_TreeViewColumns.Click
        Try
            Process.Start(Application.StartupPath + "\Licenses\TreeViewWithColumns.License.htm")
        Catch
            MsgBox(STR(31) + vbCrLf + STR(32), MsgBoxStyle.Exclamation, STR(3))
        End Try
    End Sub
    Private Sub MEN_Licenze_ycruncher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MEN_Licenze_ycruncher.Click
        Try
            Process.Start(Application.StartupPath + "\Licenses\ycruncher.Readme.txt")
        Catch
            MsgBox(STR(31) + vbCrLf + STR(32), MsgBoxStyle.Exclamation, STR(3))
        End Try
    End Sub
#End Region
#Region "Bandiere"
    Private Sub MEN_FlagENG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MEN_FlagENG.Click
        Cambia_Lingua("English")
    End Sub

    Private Sub MEN_FlagITA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MEN_FlagITA.Click
        Cambia_Lingua("Italiano")
    End Sub
#End Region

#Region "Traduzione"
    ''' <summary>
    ''' Localized text indexed by the number at the start of each resource line. Cambia_Lingua fills
    ''' it, and it is Shared, so one table serves all instances.
    ''' </summary>
    Public Shared STR() As String
    ''' <summary>
    ''' Renames the two group nodes of each CPU, or adds the placeholder node when there is no CPU.
    ''' During Load this runs before Avvio, so the placeholder is added here and later cleared by
    ''' Populate_TLV_Temp. Index errors are ignored.
    ''' </summary>
    Public Sub Aggiorna_Lingua_TLV_Temp()
        Try
            If Not OHM_NumeroCPU = 0 Then
                For i As Integer = 0 To OHM_NumeroCPU - 1
                    TLV_Temp.Nodes(i).Nodes(0)(0) = STR(88)
                    TLV_Temp.Nodes(i).Nodes(1)(0) = STR(19)
                Next
            Else
                TLV_Temp.Nodes.Add(STR(15))
                TLV_Temp.Nodes(0).Nodes.Add("")
                TLV_Temp.ViewOptions.ShowPlusMinus = False
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Each resource line is parsed as a three-digit number at offset 2, with the text starting at
    ''' offset 6. The table has one slot more than the line count, so every number must be at most
    ''' that count, and unused slots stay Nothing.
    ''' </summary>
    Public Sub Cambia_Lingua(ByVal Lingua As String)
        ' Create an array of lines.
        Dim intnumero As Integer
        Dim Stringa As String
        Dim lines() As String
        Select Case Lingua
            Case "Italiano"
                lines = My.Resources.Italiano.Split(ControlChars.CrLf)
            Case Else
                lines = My.Resources.English.Split(ControlChars.CrLf)
        End Select

        ReDim STR(lines.Length)
        For Each line As String In lines
            intnumero = CInt(line.Substring(2, 3))
            Stringa = line.Substring(6)
            STR(intnumero) = Stringa
        Next
        ' Applies the new table to every control and to the other two forms in one pass.
        Aggiorna_Traduzione_GUI()
    End Sub

    Public Sub Aggiorna_Traduzione_GUI()
        FRM_PI.Text = STR(34)
        FRM_Info.Text = STR(35)
        ' The button is never disabled; a running test keeps the stop label in the new language.
        If Not LinpackDovrebbeEssereInEsecuzione Then
            BTN_StartStop.Text = STR(20)
        Else
            BTN_StartStop.Text = STR(27)
        End If
        MEN_Info.Text = STR(35)
        MEN_File.Text = STR(36)
        MEN_Licenze.Text = STR(37)
        MEN_Benchmark.Text = STR(38)
        MEN_File_SalvaScreenshot.Text = STR(39)
        MEN_File_Esci.Text = STR(40)
        MEN_Benchmark_PIGreco.Text = STR(41)


        LBL_CPUName.Text = STR(42)
        LBL_CPUSpeed.Text = STR(43)
        LBL_VCore.Text = STR(45)
        LBL_PhysicalCPU.Text = STR(46)
        LBL_CorePerCPU.Text = STR(47)
        BOX_Temp.Text = STR(48)
        LBL_Stress.Text = STR(49)
        LBL_RAM.Text = STR(50)
        LBL_Loop.Text = STR(51)
        LBL_MB.Text = STR(52)
        LBL_NumeroThread.Text = STR(8)
        ' A non-numeric thread field is reset to the STR(7) placeholder of the new language, so
        ' the start check, which compares against STR(7), still recognises it.
        If Not IsNumeric(TXT_NumeroThread.Text) Then
            TXT_NumeroThread.Text = STR(7)
        End If
        CBX_HyperThreading.Text = STR(9)
        BOX_Risultati.Text = STR(53)
        LST_Stress.Columns(1).Text = STR(54)
        LST_Stress.Columns(2).Text = STR(55)
        LST_Stress.Columns(3).Text = STR(56)
        LST_Stress.Columns(4).Text = STR(57)

        TLV_Temp.Columns(0).Caption = STR(87)
        TLV_Temp.Columns(1).Caption = STR(90)
        TLV_Temp.Columns(2).Caption = STR(91)

        Aggiorna_Lingua_TLV_Temp()
        '----FRM_PI----
        FRM_PI.LBL_Decimali.Text = STR(61)
        FRM_PI.LBL_Thread.Text = STR(62)
        FRM_PI.CMB_Decimali.Items.Item(0) = STR(63)
        FRM_PI.CMB_Decimali.Items.Item(1) = STR(64)
        FRM_PI.CMB_Decimali.Items.Item(2) = STR(65)
        FRM_PI.CMB_Decimali.Items.Item(3) = STR(66)
        FRM_PI.CMB_Decimali.Items.Item(4) = STR(67)
        FRM_PI.CMB_Decimali.Items.Item(5) = STR(68)
        FRM_PI.CMB_Thread.Items.Item(0) = STR(69)
        FRM_PI.CMB_Thread.Items.Item(1) = STR(70)
        FRM_PI.BTN_Bench.Text = STR(71)
        '----FRM_INFO----
        FRM_Info.LBL_Autore.Text = STR(72) + "Mario Rossi, a.k.a. mrossi77"
        FRM_Info.LBL_EMail.Text = STR(73)
        'Linpack
        FRM_Info.LBL_Linpack.Text = STR(74) + "Intel® Math Kernel Library 10.2 - Linpack" + System.Environment.NewLine + "Copyright © Intel® Corporation"
        ' Each link area is reset and then placed over the name found in the translated text, so
        ' the link follows the name wherever the translation puts it.
        FRM_Info.LBL_Linpack.LinkArea = New System.Windows.Forms.LinkArea(1, 0)
        FRM_Info.LBL_Linpack.LinkArea = New System.Windows.Forms.LinkArea( _
FRM_Info.LBL_Linpack.Text.IndexOf("Linpack"), 7)
        'Open Hardware Monitor
        FRM_Info.LBL_OHM.Text = STR(74) + "Open Hardware Monitor 0.5.1 Beta" + vbCrLf + "Copyright © Michael Möller"
        FRM_Info.LBL_OHM.LinkArea = New System.Windows.Forms.LinkArea(1, 0)
        FRM_Info.LBL_OHM.LinkArea = New System.Windows.Forms.LinkArea( _
FRM_Info.LBL_OHM.Text.IndexOf("Open Hardware Monitor"), 21)
        'TreeView with Columns
        FRM_Info.LBL_TreeListView.Text = STR(74) + "TreeView with Columns" + vbCrLf + "Copyright © Jesper Kristiansen"
        FRM_Info.LBL_TreeListView.LinkArea = New System.Windows.Forms.LinkArea(1, 0)
        FRM_Info.LBL_TreeListView.LinkArea = New System.Windows.Forms.LinkArea( _
FRM_Info.LBL_TreeListView.Text.IndexOf("TreeView with Columns"), 21)
        'y-cruncher
        FRM_Info.LBL_ycruncher.Text = STR(74) + "y-cruncher 0.5.5 Build 9180 (fix 2)" + vbCrLf + "Copyright © Alexander J. Yee"

        FRM_Info.LBL_ycruncher.LinkArea = New System.Windows.Forms.LinkArea(1, 0)
        FRM_Info.LBL_ycruncher.LinkArea = New System.Windows.Forms.LinkArea( _
FRM_Info.LBL_ycruncher.Text.IndexOf("y-cruncher"), 10)
        'LinX
        FRM_Info.LBL_LinX.Text = STR(75) + vbCrLf + STR(76)
        FRM_Info.LBL_LinX.LinkArea = New System.Windows.Forms.LinkArea(1, 0)
        FRM_Info.LBL_LinX.LinkArea = New System.Windows.Forms.LinkArea( _
FRM_Info.LBL_LinX.Text.IndexOf("LinX"), 4)
        'Icone
        FRM_Info.LBL_Icone.Text = STR(89)
        FRM_Info.LBL_Icone.LinkArea = New System.Windows.Forms.LinkArea(1, 0)
        FRM_Info.LBL_Icone.LinkArea = New System.Windows.Forms.LinkArea( _
FRM_Info.LBL_Icone.Text.IndexOf("Yusuke Kamiyamane"), 17)

        FRM_Info.LBL_Tester.Text = STR(79) + vbCrLf + STR(80)
        FRM_Info.LBL_Attenzione.Text = STR(81) + vbCrLf + STR(82) + vbCrLf + STR(83) _
            + vbCrLf + STR(84) + vbCrLf + STR(85)
    End Sub
#End Region

End Class
