' Stand-in for the Linpack benchmark program that Temp and Stress starts as its stress test, which
' can't be had here. It reads the input file named by its argument (two header lines, the number of
' tests, the problem sizes, the leading dimensions, the number of runs, the alignments), solves a
' random dense system of each size for real (LU with partial pivoting, then the solve) on
' MKL_NUM_THREADS threads when that is set, and prints a row per run and a summary.
Imports System.Diagnostics
Imports System.Globalization
Imports System.IO
Imports System.Threading.Tasks

Module Linpack

    Function Main(ByVal args As String()) As Integer
        Dim lines As String() = File.ReadAllLines(args(0))
        Dim tests As Integer = Integer.Parse(lines(2).Trim())
        Dim field = Function(line As Integer, test As Integer) Integer.Parse(lines(line).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)(test))
        Dim runs As Integer = Integer.Parse(lines(5).Trim())
        Dim threads As Integer
        If Not Integer.TryParse(Environment.GetEnvironmentVariable("MKL_NUM_THREADS"), threads) Then threads = Environment.ProcessorCount
        Dim options As New ParallelOptions With {.MaxDegreeOfParallelism = Math.Max(1, threads)}
        Dim inv As CultureInfo = CultureInfo.InvariantCulture

        Console.WriteLine("Linpack stand-in: {0} test(s), {1} run(s) each, {2} thread(s)", tests, runs, options.MaxDegreeOfParallelism)
        Console.WriteLine()
        Console.WriteLine("Size   LDA    Align. Time(s)    GFlops   Residual     Residual(norm)")
        Dim summary As New List(Of String)
        For t As Integer = 0 To tests - 1
            Dim n As Integer = field(3, t)
            Dim lda As Integer = field(4, t)
            Dim align As Integer = field(6, t)
            Dim gflops As New List(Of Double)
            For r As Integer = 1 To runs
                Dim result As Double() = Solve(n, lda, r, options)
                Dim rate As Double = (2.0 / 3.0 * n * n * n + 2.0 * n * n) / result(0) / 1000000000.0
                gflops.Add(rate)
                Console.WriteLine(String.Format(inv, "{0,-6} {1,-6} {2,-6} {3,-10:0.000} {4,-8:0.0000} {5,-12:0.000000e+00} {6:0.000000e+00}",
                                                n, lda, align, result(0), rate, result(1), result(2)))
            Next
            summary.Add(String.Format(inv, "{0,-6} {1,-6} {2,-7} {3,-8:0.0000} {4:0.0000}", n, lda, align, gflops.Average(), gflops.Max()))
        Next
        Console.WriteLine()
        Console.WriteLine("Performance Summary (GFlops)")
        Console.WriteLine()
        Console.WriteLine("Size   LDA    Align.  Average  Maximal")
        summary.ForEach(AddressOf Console.WriteLine)
        Console.WriteLine()
        Console.WriteLine("End of tests")
        Return 0
    End Function

    ''' <summary>The system A x = b of a seeded random A and b, column-major with leading dimension lda.</summary>
    Function RandomSystem(ByVal n As Integer, ByVal lda As Integer, ByVal seed As Integer) As Double()()
        Dim random As New Random(seed)
        Dim a(lda * n - 1) As Double
        Dim b(n - 1) As Double
        For j As Integer = 0 To n - 1
            For i As Integer = 0 To n - 1
                a(i + j * lda) = random.NextDouble() - 0.5
            Next
        Next
        For i As Integer = 0 To n - 1
            b(i) = random.NextDouble() - 0.5
        Next
        Return New Double()() {a, b}
    End Function

    ''' <summary>Solves one random system; returns the seconds taken, the residual and the normalised residual.</summary>
    Function Solve(ByVal n As Integer, ByVal lda As Integer, ByVal seed As Integer, ByVal options As ParallelOptions) As Double()
        Dim system As Double()() = RandomSystem(n, lda, seed)
        Dim a As Double() = system(0)
        Dim x As Double() = CType(system(1).Clone(), Double())
        Dim pivot(n - 1) As Integer
        Dim watch As Stopwatch = Stopwatch.StartNew()

        For k As Integer = 0 To n - 1
            Dim p As Integer = k
            For i As Integer = k + 1 To n - 1
                If Math.Abs(a(i + k * lda)) > Math.Abs(a(p + k * lda)) Then p = i
            Next
            pivot(k) = p
            Dim col As Integer = k
            Swap(a, p + k * lda, k + k * lda)
            For i As Integer = k + 1 To n - 1
                a(i + k * lda) /= a(k + k * lda)
            Next
            ' The trailing columns are independent: each is updated on its own thread.
            Parallel.For(k + 1, n, options,
                Sub(j)
                    Swap(a, p + j * lda, col + j * lda)
                    Dim factor As Double = a(col + j * lda)
                    If factor <> 0 Then
                        For i As Integer = col + 1 To n - 1
                            a(i + j * lda) -= a(i + col * lda) * factor
                        Next
                    End If
                End Sub)
        Next
        ' L y = P b, then U x = y.
        For k As Integer = 0 To n - 1
            Swap(x, pivot(k), k)
            For i As Integer = k + 1 To n - 1
                x(i) -= a(i + k * lda) * x(k)
            Next
        Next
        For k As Integer = n - 1 To 0 Step -1
            x(k) /= a(k + k * lda)
            For i As Integer = 0 To k - 1
                x(i) -= a(i + k * lda) * x(k)
            Next
        Next
        Dim seconds As Double = watch.Elapsed.TotalSeconds

        ' The residual b - A x, with A and b made again from the same seed.
        system = RandomSystem(n, lda, seed)
        Dim residual As Double = 0, normA As Double = 0, normX As Double = x.Max(Function(v) Math.Abs(v))
        For i As Integer = 0 To n - 1
            Dim sum As Double = system(1)(i)
            Dim row As Double = 0
            For j As Integer = 0 To n - 1
                sum -= system(0)(i + j * lda) * x(j)
                row += Math.Abs(system(0)(i + j * lda))
            Next
            residual = Math.Max(residual, Math.Abs(sum))
            normA = Math.Max(normA, row)
        Next
        Dim epsilon As Double = Math.Pow(2, -52)
        Return New Double() {seconds, residual, residual / (n * epsilon * normA * normX)}
    End Function

    Sub Swap(ByVal v As Double(), ByVal i As Integer, ByVal j As Integer)
        Dim t As Double = v(i)
        v(i) = v(j)
        v(j) = t
    End Sub
End Module
