' Reads CPU and mainboard sensors through the OpenHardwareMonitor library and exposes the results
' as public fields and per-core arrays. The constructor opens the shared Computer, and UpdateInfo
' must run before any field is read. UpdateInfo first clears everything through ResettaVariabili.
' It then walks the hardware list once to count CPUs and per-core load sensors, and sizes the four
' arrays from those counts. A second pass fills load, temperature and clock values, and a last
' pass reads the core voltage from mainboard sub-hardware.
Option Strict Off
Imports OpenHardwareMonitor.Hardware

Public Class OHM_Info

    ''' <summary>
    ''' Created and opened once in the constructor and reused by every UpdateInfo call.
    ''' </summary>
    Private MioComputer As OpenHardwareMonitor.Hardware.Computer
    Private VCoreTemporaneo As String

    ''' <summary>
    ''' After an update each array has NumeroCPU * NumeroCore + 1 elements, filled from index 1, so
    ''' index 0 stays 0.
    ''' </summary>
    Public Utilizzo(0) As Double
    Public Temperatura(0) As Double
    Public UtilizzoMassimo(0) As Double
    Public TemperaturaMassima(0) As Double

    Public VCore As Double
    Public NumeroCPU As Integer
    Public NumeroCore As Integer
    Public NomeCPU As String

    ''' <summary>
    ''' Mean of all non-bus clock sensors across the CPUs. FSB holds the bus clock, and
    ''' Moltiplicatore is their ratio.
    ''' </summary>
    Public Frequenza As Double
    Public FSB As Double
    Public Moltiplicatore As Double

    Sub New()
        MioComputer = New OpenHardwareMonitor.Hardware.Computer
        MioComputer.Open()
        MioComputer.MainboardEnabled = True
        MioComputer.CPUEnabled = True
    End Sub

    ''' <summary>Aggiorna le informazioni delle CPU</summary>
    ''' <remarks>I dati conseguiti vanno richiamati dalle Properties di questa Classe</remarks>
    Public Sub UpdateInfo()
        Dim I As Integer                                                                    'Contatore di uso generico

        ' The reset is required because the counters below only add to their old values, and the
        ' running mean of Frequenza treats 0 as "no clock seen yet".
        ResettaVariabili()

        For Each HardwareItem As OpenHardwareMonitor.Hardware.IHardware In MioComputer.Hardware
            HardwareItem.Update()

            'Cerco il Numero di CPU
            If HardwareItem.HardwareType = HardwareType.CPU Then NumeroCPU = NumeroCPU + 1
            ' With several CPUs, the name of the last one listed is kept.
            If HardwareItem.HardwareType = HardwareType.CPU Then NomeCPU = HardwareItem.Name

            For Each S As OpenHardwareMonitor.Hardware.ISensor In HardwareItem.Sensors
                S.Hardware.Update()

                ' Counts per-core load sensors of every CPU together, leaving out the total; the
                ' division below turns this into cores per CPU.
                If S.Hardware.HardwareType = HardwareType.CPU And S.SensorType = SensorType.Load And Not S.Name.Contains("Total") Then
                    NumeroCore = NumeroCore + 1
                End If
            Next
        Next

        ' Two CPUs with 8 per-core load sensors give 4 cores each; an uneven count is rounded by
        ' CInt.
        If NumeroCPU > 1 Then NumeroCore = CInt(NumeroCore / NumeroCPU)

        ' With no CPU found, the arrays keep a single element and the clock values stay 0.
        If NumeroCPU >= 1 Then

            ReDim Utilizzo(NumeroCPU * NumeroCore)                      'Imposto le dimensioni dell'Array
            ReDim Temperatura(NumeroCPU * NumeroCore)                   'Imposto le dimensioni dell'Array
            ReDim UtilizzoMassimo(NumeroCPU * NumeroCore)               'Imposto le dimensioni dell'Array
            ReDim TemperaturaMassima(NumeroCPU * NumeroCore)            'Imposto le dimensioni dell'Array

            Dim TempCore As Integer = 1
            Dim TempCPU As Integer = 1
            Dim NumeroClock As Integer = 0

            For Each HardwareItem As OpenHardwareMonitor.Hardware.IHardware In MioComputer.Hardware
                If HardwareItem.HardwareType = HardwareType.CPU Then

                    'Cerco campi del computer dove il nome NON contenga Total e dell'Hardware CPU
                    For I = 1 To NumeroCPU
                        If HardwareItem.Identifier.ToString.Contains(CStr(I - 1)) Then TempCPU = I
                    Next

                    For Each S As OpenHardwareMonitor.Hardware.ISensor In HardwareItem.Sensors
                        If S.Hardware.HardwareType = HardwareType.CPU Then
                            If S.SensorType = SensorType.Load Then
                                ' A sensor name without "#n" (the total, the package) leaves
                                ' TempCore at 0 and has no slot.
                                TempCore = 0
                                For I = 1 To NumeroCore
                                    If S.Name.Contains("#" & CStr(I)) Then TempCore = I
                                Next
                                ' The cores of each CPU follow those of the CPU before, counted
                                ' from 1, so slot 0 stays unused; CPU 2, core 3 of 4 lands in slot 7.
                                If TempCore > 0 Then
                                    Utilizzo((TempCPU - 1) * NumeroCore + TempCore) = CDbl(S.Value)
                                    UtilizzoMassimo((TempCPU - 1) * NumeroCore + TempCore) = CDbl(S.Max)
                                End If
                            End If
                            ' Temperatures use the same "#n" sensor-name mapping and the same slot
                            ' formula as loads.
                            If S.SensorType = SensorType.Temperature Then
                                TempCore = 0
                                For I = 1 To NumeroCore
                                    If S.Name.Contains("#" & CStr(I)) Then TempCore = I
                                Next
                                If TempCore > 0 Then
                                    Temperatura((TempCPU - 1) * NumeroCore + TempCore) = CDbl(S.Value)
                                    TemperaturaMassima((TempCPU - 1) * NumeroCore + TempCore) = CDbl(S.Max)
                                End If
                            End If

                            ' A clock whose name contains "Bus" becomes FSB; every other clock is
                            ' folded into the mean frequency.
                            If S.SensorType = SensorType.Clock Then
                                If Not S.Name.Contains("Bus") Then
                                    NumeroClock = NumeroClock + 1
                                    If Frequenza <> 0 Then
                                        ' The running mean of the core clocks: 3000, 3200 and
                                        ' 3400 give 3200.
                                        Frequenza = Frequenza + (S.Value - Frequenza) / NumeroClock
                                    Else
                                        Frequenza = S.Value
                                    End If

                                Else
                                    FSB = S.Value
                                End If
                            End If
                        End If
                    Next
                End If
            Next

            ' For example, 3200 / 200 gives 16.0. Without a bus clock the multiplier stays 0
            ' instead of dividing by zero.
            If FSB <> 0 Then Moltiplicatore = Math.Round((Math.Round(Frequenza, 2) / Math.Round(FSB, 2)), 1)

        End If

        ' VCore comes from any mainboard sub-hardware sensor named with "CPU VCore"; the last
        ' match wins, and it stays 0 when none exists.
        For Each H As OpenHardwareMonitor.Hardware.IHardware In MioComputer.Hardware
            If H.HardwareType = HardwareType.Mainboard Then
                For Each SH As OpenHardwareMonitor.Hardware.IHardware In H.SubHardware
                    H.Update()
                    SH.Update()

                    For Each S As OpenHardwareMonitor.Hardware.ISensor In SH.Sensors
                        If S.Name.Contains("CPU VCore") Then VCore = S.Value
                    Next
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Public, so callers can also clear the values between updates.
    ''' </summary>
    Public Sub ResettaVariabili()
        NumeroCPU = 0
        NumeroCore = 0
        NomeCPU = ""
        VCore = 0
        VCoreTemporaneo = ""
        Frequenza = 0
        FSB = 0
        Moltiplicatore = 0

        ReDim Utilizzo(0)
        ReDim Temperatura(0)
        ReDim UtilizzoMassimo(0)
        ReDim TemperaturaMassima(0)
    End Sub
End Class
