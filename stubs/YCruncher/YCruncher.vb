' Stand-in for y-cruncher, the pi benchmark that FRM_PI starts, which can't be had here; computing
' tens of millions of digits would outgrow everything else, so it computes one thousandth of the
' chosen digit count. Laid as y-cruncher.exe it names the benchmark binary in its Binaries folder;
' under any other name it is that benchmark: it asks for the benchmark, the threads and the size,
' computes pi by Machin's formula (its two terms on two threads when Multi-Threaded was chosen),
' verifies the digits by Gauss's formula, writes them to a file in its working folder, and prints
' the time taken.
Imports System.Globalization
Imports System.IO
Imports System.Numerics
Imports System.Reflection
Imports System.Threading.Tasks

Module YCruncher

    Sub Main()
        Dim self As String = Assembly.GetEntryAssembly().Location
        If Path.GetFileNameWithoutExtension(self) = "y-cruncher" Then
            Dim binaries As String() = Directory.GetFiles(Path.Combine(Path.GetDirectoryName(self), "Binaries"), "*.exe")
            Console.WriteLine("Version: " & Path.GetFileNameWithoutExtension(binaries(0)))
            Return
        End If

        Console.WriteLine("  0     Benchmark Pi")
        Console.WriteLine("Enter your choice:")
        If Console.ReadLine().Trim() <> "0" Then Return
        Console.WriteLine("Threading mode:")
        Console.WriteLine("  0     Single-Threaded")
        Console.WriteLine("  1     Multi-Threaded")
        Dim multiThreaded As Boolean = Console.ReadLine().Trim() = "1"
        Console.WriteLine("Digits:")
        Console.WriteLine("  1     25,000,000")
        Console.WriteLine("  2     50,000,000")
        Console.WriteLine("  3     100,000,000")
        Console.WriteLine("  0     I prefer SuperPi sizes... (1M, 2M, 4M...)")
        Dim choice As Integer = Integer.Parse(Console.ReadLine().Trim())
        If choice = 0 Then
            For size As Integer = 20 To 24
                Console.WriteLine("  {0}    {1}M", size, 1 << (size - 20))
            Next
            choice = Integer.Parse(Console.ReadLine().Trim())
        End If
        Dim millions As Integer
        Select Case choice
            Case 1 To 3
                millions = 25 << (choice - 1)
            Case 20 To 24
                millions = 1 << (choice - 20)
            Case Else
                Console.WriteLine("Invalid choice.")
                Return
        End Select

        Dim digits As Integer = millions * 1000
        Console.WriteLine("Computing {0} digits of pi...", digits)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Dim pi As String = Machin(digits, multiThreaded)
        File.WriteAllText("Pi - " & digits & " digits.txt", pi.Substring(0, 1) & "." & pi.Substring(1))
        Dim verified As Boolean = Gauss(digits) = pi
        Console.WriteLine("Total Time (with output + verify):  " & watch.Elapsed.TotalSeconds.ToString("0.000", CultureInfo.InvariantCulture) & " seconds")
        If verified Then
            Console.WriteLine("Benchmark Successful. The digits appear to be OK.")
        Else
            Console.WriteLine("Benchmark Failed. The digits do not match.")
        End If
    End Sub

    Private Const Guard As Integer = 10

    ''' <summary>arccot(x) times unity: the sum of (-1)^k / ((2k+1) x^(2k+1)).</summary>
    Function ArcCot(ByVal x As Integer, ByVal unity As BigInteger) As BigInteger
        Dim sum As BigInteger = BigInteger.Zero
        Dim power As BigInteger = unity / x
        Dim square As Integer = x * x
        Dim k As Integer = 1
        While Not power.IsZero
            If k Mod 4 = 1 Then sum += power / k Else sum -= power / k
            power /= square
            k += 2
        End While
        Return sum
    End Function

    ''' <summary>The first digits of pi from 3 on, without the point, from terms c * arccot(x).</summary>
    Function Digits(ByVal count As Integer, ByVal terms As BigInteger()) As String
        Return (4 * terms.Aggregate(Function(a, b) a + b) / BigInteger.Pow(10, Guard)).ToString().Substring(0, count + 1)
    End Function

    ''' <summary>pi = 16 arccot(5) - 4 arccot(239).</summary>
    Function Machin(ByVal count As Integer, ByVal multiThreaded As Boolean) As String
        Dim unity As BigInteger = BigInteger.Pow(10, count + Guard)
        Dim first As Func(Of BigInteger) = Function() 4 * ArcCot(5, unity)
        Dim second As Func(Of BigInteger) = Function() -ArcCot(239, unity)
        If multiThreaded Then
            Dim other As Task(Of BigInteger) = Task.Run(second)
            Return Digits(count, {first(), other.Result})
        End If
        Return Digits(count, {first(), second()})
    End Function

    ''' <summary>pi = 48 arccot(18) + 32 arccot(57) - 20 arccot(239).</summary>
    Function Gauss(ByVal count As Integer) As String
        Dim unity As BigInteger = BigInteger.Pow(10, count + Guard)
        Return Digits(count, {12 * ArcCot(18, unity), 8 * ArcCot(57, unity), -5 * ArcCot(239, unity)})
    End Function
End Module
