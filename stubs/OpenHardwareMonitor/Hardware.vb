' Stand-in for the library OpenHardwareMonitor.Hardware, which no package registry serves here.
' It reads this machine's sensors from Linux: /proc/cpuinfo (a CPU per physical id, a clock per
' core), /proc/stat (a load per core and a total, from the change between two Update calls),
' /sys/class/hwmon (CPU temperatures, and the voltages of the other chips under the mainboard) and
' the SMBIOS table in /sys/firmware/dmi/tables/DMI (each processor's bus clock).
' The environment variable OHM_ROOT names the folder read in place of "/", so that a test or a try
' can lay its own proc/ and sys/ files. Only the members that Temp and Stress calls are here.
Imports System.IO

Namespace Hardware

    Public Enum HardwareType
        Mainboard
        SuperIO
        CPU
    End Enum

    Public Enum SensorType
        Voltage
        Clock
        Temperature
        Load
    End Enum

    Public Class Identifier
        Private ReadOnly Path As String

        Public Sub New(ByVal path As String)
            Me.Path = path
        End Sub

        Public Overrides Function ToString() As String
            Return Path
        End Function
    End Class

    Public Interface ISensor
        ReadOnly Property Name As String
        ReadOnly Property SensorType As SensorType
        ''' <summary>
        ''' Value and Max are plain Single here, so a sensor that has never been read reports 0.
        ''' OpenHardwareMonitor's ISensor declares both as nullable, and they stay null until a
        ''' reading arrives.
        ''' </summary>
        ReadOnly Property Value As Single
        ReadOnly Property Max As Single
        ReadOnly Property Hardware As IHardware
    End Interface

    Public Interface IHardware
        ReadOnly Property Name As String
        ReadOnly Property HardwareType As HardwareType
        ReadOnly Property Identifier As Identifier
        ReadOnly Property Sensors As ISensor()
        ReadOnly Property SubHardware As IHardware()
        Sub Update()
    End Interface

    Public Class Computer
        Private ReadOnly Cpus As New List(Of IHardware)
        Private Board As IHardware

        ''' <summary>
        ''' In this stub, Open reads every CPU and the mainboard whatever these flags hold, and the
        ''' flags only filter what the Hardware property returns. In OpenHardwareMonitor, Open sets
        ''' up only the enabled groups, and changing a flag after Open adds or removes that group.
        ''' </summary>
        Public Property CPUEnabled As Boolean
        Public Property MainboardEnabled As Boolean

        Public Sub Open()
            Dim chips = LinuxFiles.HwmonChips()
            Dim cpuChips = chips.Where(Function(c) LinuxFiles.IsCpuChip(c)).ToList()
            Dim processors = LinuxFiles.CpuInfo()
            Dim physicalIds = processors.Select(Function(p) p.PhysicalId).Distinct().OrderBy(Function(i) i).ToList()
            Dim busClocks = LinuxFiles.BusClocks()
            For i As Integer = 0 To physicalIds.Count - 1
                ' CPU chips are handed out in order; a surplus goes to the last CPU.
                Dim index As Integer = i
                Cpus.Add(New Cpu(i, processors.Where(Function(p) p.PhysicalId = physicalIds(index)).ToList(),
                                 cpuChips.Where(Function(c, k) Math.Min(k, physicalIds.Count - 1) = index),
                                 If(i < busClocks.Count, busClocks(i), 0)))
            Next
            Board = New Mainboard(chips.Except(cpuChips))
            For Each h As IHardware In Cpus
                h.Update()
            Next
            Board.Update()
        End Sub

        Public ReadOnly Property Hardware As IHardware()
            Get
                Dim list As New List(Of IHardware)
                If CPUEnabled Then list.AddRange(Cpus)
                If MainboardEnabled And Board IsNot Nothing Then list.Add(Board)
                Return list.ToArray()
            End Get
        End Property
    End Class

    Friend Class Sensor
        Implements ISensor
        Private HasValue As Boolean

        Public Sub New(ByVal owner As IHardware, ByVal name As String, ByVal type As SensorType)
            Hardware = owner
            Me.Name = name
            SensorType = type
        End Sub

        Public ReadOnly Property Name As String Implements ISensor.Name
        Public ReadOnly Property SensorType As SensorType Implements ISensor.SensorType
        Public ReadOnly Property Value As Single Implements ISensor.Value
        Public ReadOnly Property Max As Single Implements ISensor.Max
        Public ReadOnly Property Hardware As IHardware Implements ISensor.Hardware

        Public Sub SetValue(ByVal value As Single)
            _Value = value
            If Not HasValue Or value > Max Then _Max = value
            HasValue = True
        End Sub
    End Class

    ''' <summary>A sensor read from a hwmon file, whose value is scaled by Divisor.</summary>
    Friend Class FileSensor
        Inherits Sensor
        Private ReadOnly File As String
        Private ReadOnly Divisor As Single

        Public Sub New(ByVal owner As IHardware, ByVal name As String, ByVal type As SensorType, ByVal file As String, ByVal divisor As Single)
            MyBase.New(owner, name, type)
            Me.File = file
            Me.Divisor = divisor
        End Sub

        Public Sub Read()
            Dim raw As Double
            If Double.TryParse(LinuxFiles.ReadText(File), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, raw) Then
                SetValue(CSng(raw / Divisor))
            End If
        End Sub
    End Class

    Friend MustInherit Class HardwareBase
        Implements IHardware
        Protected ReadOnly SensorList As New List(Of ISensor)
        Protected ReadOnly SubList As New List(Of IHardware)

        Protected Sub New(ByVal name As String, ByVal type As HardwareType, ByVal id As String)
            Me.Name = name
            HardwareType = type
            Identifier = New Identifier(id)
        End Sub

        Public ReadOnly Property Name As String Implements IHardware.Name
        Public ReadOnly Property HardwareType As HardwareType Implements IHardware.HardwareType
        Public ReadOnly Property Identifier As Identifier Implements IHardware.Identifier
        Public ReadOnly Property Sensors As ISensor() Implements IHardware.Sensors
            Get
                Return SensorList.ToArray()
            End Get
        End Property
        Public ReadOnly Property SubHardware As IHardware() Implements IHardware.SubHardware
            Get
                Return SubList.ToArray()
            End Get
        End Property

        Public Overridable Sub Update() Implements IHardware.Update
            For Each s As FileSensor In SensorList.OfType(Of FileSensor)()
                s.Read()
            Next
            For Each h As IHardware In SubList
                h.Update()
            Next
        End Sub
    End Class

    ''' <summary>One physical CPU: its cores' clocks and loads, and the temperatures of its chips.</summary>
    Friend Class Cpu
        Inherits HardwareBase
        ' Each core's logical processors, by core id.
        Private ReadOnly Cores As List(Of Integer())
        Private ReadOnly Clocks As New List(Of Sensor)
        Private ReadOnly Loads As New List(Of Sensor)
        Private ReadOnly TotalLoad As Sensor
        ' The /proc/stat counters (busy, total) of each core at the last Update; the last is the total.
        Private Previous As Long()()

        ''' <summary>The CPU of these logical processors, with the temperatures of these hwmon chips.</summary>
        Public Sub New(ByVal index As Integer, ByVal processors As List(Of Processor), ByVal chips As IEnumerable(Of String), ByVal busClock As Integer)
            MyBase.New(processors(0).ModelName, HardwareType.CPU, "/cpu/" & index)
            Cores = processors.GroupBy(Function(p) p.CoreId).OrderBy(Function(g) g.Key) _
                .Select(Function(g) g.Select(Function(p) p.Processor).ToArray()).ToList()
            Dim coreNumber As Integer = 0
            For Each chip As String In chips
                For Each n As Integer In LinuxFiles.Inputs(chip, "temp")
                    Dim label As String = LinuxFiles.ReadText(Path.Combine(chip, "temp" & n & "_label"))
                    Dim name As String
                    If label.StartsWith("Core") Then
                        coreNumber += 1
                        name = "CPU Core #" & coreNumber
                    ElseIf label <> "" Then
                        name = "CPU " & label
                    Else
                        name = "CPU"
                    End If
                    SensorList.Add(New FileSensor(Me, name, SensorType.Temperature, Path.Combine(chip, "temp" & n & "_input"), 1000))
                Next
            Next
            TotalLoad = New Sensor(Me, "CPU Total", SensorType.Load)
            SensorList.Add(TotalLoad)
            For i As Integer = 1 To Cores.Count
                Loads.Add(New Sensor(Me, "CPU Core #" & i, SensorType.Load))
                Clocks.Add(New Sensor(Me, "CPU Core #" & i, SensorType.Clock))
            Next
            SensorList.AddRange(Loads)
            SensorList.AddRange(Clocks)
            If busClock > 0 Then
                Dim bus As New Sensor(Me, "Bus Speed", SensorType.Clock)
                bus.SetValue(busClock)
                SensorList.Add(bus)
            End If
        End Sub

        Public Overrides Sub Update()
            MyBase.Update()
            Dim processors = LinuxFiles.CpuInfo()
            For i As Integer = 0 To Cores.Count - 1
                Dim first As Integer = Cores(i)(0)
                Dim p = processors.FirstOrDefault(Function(x) x.Processor = first)
                If p IsNot Nothing AndAlso p.MHz > 0 Then Clocks(i).SetValue(CSng(p.MHz))
            Next

            Dim counters = LinuxFiles.StatCounters()
            Dim now(Cores.Count)() As Long
            For i As Integer = 0 To Cores.Count
                ' Index Cores.Count is the whole CPU: all its logical processors.
                Dim logical As IEnumerable(Of Integer) = If(i < Cores.Count, Cores(i), Cores.SelectMany(Function(c) c))
                Dim busy As Long = 0, total As Long = 0
                For Each n As Integer In logical
                    If counters.ContainsKey(n) Then
                        busy += counters(n)(0)
                        total += counters(n)(1)
                    End If
                Next
                now(i) = New Long() {busy, total}
                If Previous IsNot Nothing AndAlso now(i)(1) > Previous(i)(1) Then
                    Dim load As Single = CSng(100 * (now(i)(0) - Previous(i)(0)) / (now(i)(1) - Previous(i)(1)))
                    If i < Cores.Count Then Loads(i).SetValue(load) Else TotalLoad.SetValue(load)
                End If
            Next
            Previous = now
        End Sub
    End Class

    ''' <summary>The mainboard: every hwmon chip that is not the CPU's, with its voltages.</summary>
    Friend Class Mainboard
        Inherits HardwareBase

        Public Sub New(ByVal chips As IEnumerable(Of String))
            MyBase.New(If(LinuxFiles.ReadText(LinuxFiles.Root("sys/class/dmi/id/board_name")), "Mainboard"), HardwareType.Mainboard, "/mainboard")
            For Each chip As String In chips
                SubList.Add(New Chip(chip))
            Next
        End Sub
    End Class

    Friend Class Chip
        Inherits HardwareBase

        Public Sub New(ByVal folder As String)
            MyBase.New(LinuxFiles.ReadText(Path.Combine(folder, "name")), HardwareType.SuperIO, "/lpc/" & Path.GetFileName(folder))
            For Each n As Integer In LinuxFiles.Inputs(folder, "in")
                Dim label As String = LinuxFiles.ReadText(Path.Combine(folder, "in" & n & "_label"))
                Dim name As String
                If label.ToLowerInvariant().Contains("vcore") Then
                    name = "CPU VCore"
                ElseIf label <> "" Then
                    name = label
                Else
                    name = "Voltage #" & (n + 1)
                End If
                SensorList.Add(New FileSensor(Me, name, SensorType.Voltage, Path.Combine(folder, "in" & n & "_input"), 1000))
            Next
        End Sub
    End Class

    Friend Class Processor
        Public Processor As Integer
        Public PhysicalId As Integer
        Public CoreId As Integer
        Public ModelName As String = "CPU"
        Public MHz As Double
    End Class

    Friend Module LinuxFiles
        Private ReadOnly CpuChipNames As String() = {"coretemp", "k10temp", "zenpower", "cpu_thermal"}

        Public Function Root(ByVal relative As String) As String
            Dim folder As String = Environment.GetEnvironmentVariable("OHM_ROOT")
            If String.IsNullOrEmpty(folder) Then folder = "/"
            Return Path.Combine(folder, relative)
        End Function

        ''' <summary>The trimmed text of a file, or "" when it can't be read.</summary>
        Public Function ReadText(ByVal file As String) As String
            Try
                Return IO.File.ReadAllText(file).Trim()
            Catch ex As Exception When TypeOf ex Is IOException Or TypeOf ex Is UnauthorizedAccessException
                Return ""
            End Try
        End Function

        Public Function HwmonChips() As List(Of String)
            Dim folder As String = Root("sys/class/hwmon")
            If Not Directory.Exists(folder) Then Return New List(Of String)
            Return Directory.GetDirectories(folder).OrderBy(Function(d) d, StringComparer.Ordinal).ToList()
        End Function

        Public Function IsCpuChip(ByVal chip As String) As Boolean
            Return CpuChipNames.Contains(ReadText(Path.Combine(chip, "name")))
        End Function

        ''' <summary>The numbers N of a chip's files PREFIX + N + "_input", in order.</summary>
        Public Function Inputs(ByVal chip As String, ByVal prefix As String) As List(Of Integer)
            Dim numbers As New List(Of Integer)
            For Each file As String In Directory.GetFiles(chip, prefix & "*_input")
                Dim n As Integer
                Dim middle As String = Path.GetFileName(file).Substring(prefix.Length)
                If Integer.TryParse(middle.Substring(0, middle.Length - "_input".Length), n) Then numbers.Add(n)
            Next
            numbers.Sort()
            Return numbers
        End Function

        ''' <summary>The bus clock in MHz of each processor socket: the External Clock of the SMBIOS processor structures (type 4).</summary>
        Public Function BusClocks() As List(Of Integer)
            Dim clocks As New List(Of Integer)
            Dim table As Byte()
            Try
                table = File.ReadAllBytes(Root("sys/firmware/dmi/tables/DMI"))
            Catch ex As Exception When TypeOf ex Is IOException Or TypeOf ex Is UnauthorizedAccessException
                Return clocks
            End Try
            Dim i As Integer = 0
            ' Each structure: type, length, handle, the rest of its formatted part, then its strings
            ' ended by two zero bytes. Type 127 ends the table.
            While i + 4 <= table.Length AndAlso table(i) <> 127
                If table(i) = 4 And table(i + 1) > &H13 Then clocks.Add(BitConverter.ToUInt16(table, i + &H12))
                i += table(i + 1)
                While i + 1 < table.Length AndAlso (table(i) <> 0 Or table(i + 1) <> 0)
                    i += 1
                End While
                i += 2
            End While
            Return clocks
        End Function

        ''' <summary>The logical processors of /proc/cpuinfo; a file with no physical or core id gives one CPU with a core per processor.</summary>
        Public Function CpuInfo() As List(Of Processor)
            Dim list As New List(Of Processor)
            Dim current As Processor = Nothing
            For Each line As String In ReadText(Root("proc/cpuinfo")).Split(ControlChars.Lf)
                Dim colon As Integer = line.IndexOf(":"c)
                If colon < 0 Then Continue For
                Dim key As String = line.Substring(0, colon).Trim()
                Dim value As String = line.Substring(colon + 1).Trim()
                Select Case key
                    Case "processor"
                        current = New Processor With {.Processor = CInt(value), .CoreId = CInt(value)}
                        list.Add(current)
                    Case "physical id"
                        If current IsNot Nothing Then current.PhysicalId = CInt(value)
                    Case "core id"
                        If current IsNot Nothing Then current.CoreId = CInt(value)
                    Case "model name"
                        If current IsNot Nothing Then current.ModelName = value
                    Case "cpu MHz"
                        If current IsNot Nothing Then current.MHz = Double.Parse(value, Globalization.CultureInfo.InvariantCulture)
                End Select
            Next
            Return list
        End Function

        ''' <summary>For each logical processor of /proc/stat, its busy and total time counters.</summary>
        Public Function StatCounters() As Dictionary(Of Integer, Long())
            Dim counters As New Dictionary(Of Integer, Long())
            For Each line As String In ReadText(Root("proc/stat")).Split(ControlChars.Lf)
                Dim fields As String() = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim n As Integer
                If fields.Length < 5 OrElse Not fields(0).StartsWith("cpu") OrElse Not Integer.TryParse(fields(0).Substring(3), n) Then Continue For
                ' user nice system idle iowait irq softirq steal: idle and iowait are not busy.
                Dim values = fields.Skip(1).Take(8).Select(Function(f) Long.Parse(f)).ToArray()
                Dim total As Long = values.Sum()
                Dim idle As Long = values(3) + If(values.Length > 4, values(4), 0)
                counters(n) = New Long() {total - idle, total}
            Next
            Return counters
        End Function
    End Module

End Namespace
