' Stands in for the hypothesis tests of the statistics library (CenterSpace.NMath.Stats): one- and two-sample
' t, z and F tests and the Kolmogorov-Smirnov tests, by the textbook formulas (KS p values as R's ks.test gives
' them). A left-sided test has the alternative "less than", a right-sided one "greater than"; one-sided confidence
' intervals are open on one end.
Imports MathNet.Numerics.Distributions

Namespace CenterSpace.NMath.Stats

    Public Enum HypothesisType
        Left = 0
        Right = 1
        TwoSided = 2
        ''' <summary>
        ''' Of these names, the library's HypothesisType enumeration has only Left, Right and
        ''' TwoSided. The other names here are aliases for the same three values, and the library
        ''' does not define them.
        ''' </summary>
        OneSidedLower = 0 : LeftSided = 0 : Less = 0 : LessThan = 0
        OneSidedUpper = 1 : RightSided = 1 : Greater = 1 : GreaterThan = 1
        Two = 2
    End Enum

    ''' <summary>What every test reports: statistic, p value, critical values, confidence limits, decision.</summary>
    Public MustInherit Class HypothesisTest
        Public Property Alpha As Double = 0.05
        Public Property Type As HypothesisType = HypothesisType.TwoSided
        Public ReadOnly Property Statistic As Double
        ''' <summary>Lower-tail probability of the statistic.</summary>
        Public ReadOnly Property LeftProbability As Double
        Public ReadOnly Property RightProbability As Double
        Public ReadOnly Property LeftCriticalValue As Double
        Public ReadOnly Property RightCriticalValue As Double
        Public ReadOnly Property LowerConfidenceLimit As Double = Double.NaN
        Public ReadOnly Property UpperConfidenceLimit As Double = Double.NaN
        Public ReadOnly Property P As Double
            Get
                Select Case Type
                    Case HypothesisType.Left : Return LeftProbability
                    Case HypothesisType.Right : Return RightProbability
                    Case Else : Return Math.Min(1, 2 * Math.Min(LeftProbability, RightProbability))
                End Select
            End Get
        End Property
        Public ReadOnly Property Reject As Boolean
            Get
                Return P < Alpha
            End Get
        End Property
        Protected Shared Function Arr(c As IDFColumn) As Double()
            Return c.ToDoubleArray.Where(Function(x) Not Double.IsNaN(x)).ToArray
        End Function
        Protected Sub Init(alpha As Double, type As HypothesisType)
            If alpha <= 0 OrElse alpha >= 1 Then Throw New InvalidArgumentException("Alpha must lie between 0 and 1.")
            Me.Alpha = alpha : Me.Type = type
        End Sub
        ''' <summary>Sets the results from the statistic, its two tail probabilities and the quantile function of its
        ''' distribution; the interval is estimate -/+ quantile * se.</summary>
        Protected Sub Evaluate(stat As Double, left As Double, right As Double, estimate As Double, se As Double, inverse As Func(Of Double, Double))
            _Statistic = stat
            _LeftProbability = left
            _RightProbability = right
            Dim a = If(Type = HypothesisType.TwoSided, Alpha / 2, Alpha)
            _LeftCriticalValue = inverse(a)
            _RightCriticalValue = inverse(1 - a)
            If Double.IsNaN(se) Then Return
            Select Case Type
                Case HypothesisType.Left
                    _LowerConfidenceLimit = Double.NegativeInfinity : _UpperConfidenceLimit = estimate + inverse(1 - Alpha) * se
                Case HypothesisType.Right
                    _LowerConfidenceLimit = estimate - inverse(1 - Alpha) * se : _UpperConfidenceLimit = Double.PositiveInfinity
                Case Else
                    _LowerConfidenceLimit = estimate - inverse(1 - Alpha / 2) * se : _UpperConfidenceLimit = estimate + inverse(1 - Alpha / 2) * se
            End Select
        End Sub
        ''' <summary>P(F > f) on (d1, d2) degrees of freedom, computed without cancellation.</summary>
        Friend Shared Function FUpper(d1 As Double, d2 As Double, f As Double) As Double
            If Double.IsNaN(f) Then Return Double.NaN
            If f <= 0 Then Return 1
            Return MathNet.Numerics.SpecialFunctions.BetaRegularized(d2 / 2, d1 / 2, d2 / (d2 + d1 * f))
        End Function
        Protected Sub SetLimits(lower As Double, upper As Double)
            _LowerConfidenceLimit = lower : _UpperConfidenceLimit = upper
        End Sub
        Protected Sub SetUpperTail(stat As Double, p As Double, critical As Double)
            _Statistic = stat : _LeftProbability = 1 - p : _RightProbability = p
            _LeftCriticalValue = critical : _RightCriticalValue = critical
            Type = HypothesisType.Right
        End Sub
        Protected Sub TTest(xbar As Double, se As Double, df As Double, mu0 As Double)
            If Not df > 0 Then Throw New InvalidArgumentException("Not enough data for the test.")
            Dim t As New StudentT(0, 1, df), st = (xbar - mu0) / se
            Evaluate(st, t.CumulativeDistribution(st), t.CumulativeDistribution(-st), xbar, se, Function(q) t.InverseCumulativeDistribution(q))
        End Sub
        Protected Sub ZTest(xbar As Double, se As Double, mu0 As Double)
            Dim z As New Normal(0, 1), st = (xbar - mu0) / se
            Evaluate(st, z.CumulativeDistribution(st), z.CumulativeDistribution(-st), xbar, se, Function(q) z.InverseCumulativeDistribution(q))
        End Sub
    End Class

    ''' <summary>One-sample t test of the mean.</summary>
    Public Class OneSampleTTest
        Inherits HypothesisTest
        Public ReadOnly Property N As Integer
        Public ReadOnly Property Xbar As Double
        Public ReadOnly Property S As Double
        Public ReadOnly Property HypothesizedMean As Double
        Public ReadOnly Property SEM As Double
            Get
                Return S / Math.Sqrt(N)
            End Get
        End Property
        Public ReadOnly Property DegreesOfFreedom As Integer
            Get
                Return N - 1
            End Get
        End Property
        Public Sub New()
        End Sub
        Public Sub New(data As IDFColumn, mu0 As Double, alpha As Double, type As HypothesisType)
            Me.New(Arr(data), mu0, alpha, type)
        End Sub
        Public Sub New(data As DoubleVector, mu0 As Double, alpha As Double, type As HypothesisType)
            Me.New(data.ToArray.Where(Function(x) Not Double.IsNaN(x)).ToArray, mu0, alpha, type)
        End Sub
        Private Sub New(a As Double(), mu0 As Double, alpha As Double, type As HypothesisType)
            Me.New(StatsFunctions.Mean(a), Math.Sqrt(StatsFunctions.Variance(a, BiasType.Unbiased)), a.Length, mu0, alpha, type)
        End Sub
        Public Sub New(xbar As Double, s As Double, n As Integer, mu0 As Double, alpha As Double, type As HypothesisType)
            Init(alpha, type)
            _N = n : _Xbar = xbar : _S = s : _HypothesizedMean = mu0
            TTest(xbar, SEM, n - 1, mu0)
        End Sub
    End Class

    ''' <summary>One-sample z test of the mean with known standard deviation.</summary>
    Public Class OneSampleZTest
        Inherits HypothesisTest
        Public ReadOnly Property N As Integer
        Public ReadOnly Property Xbar As Double
        Public ReadOnly Property Sigma As Double
        Public ReadOnly Property HypothesizedMean As Double
        Public ReadOnly Property SEM As Double
            Get
                Return Sigma / Math.Sqrt(N)
            End Get
        End Property
        Public Sub New()
        End Sub
        Public Sub New(data As IDFColumn, mu0 As Double, sigma As Double, alpha As Double, type As HypothesisType)
            Me.New(StatsFunctions.Mean(Arr(data)), Arr(data).Length, mu0, sigma, alpha, type)
        End Sub
        Public Sub New(xbar As Double, n As Integer, mu0 As Double, sigma As Double, alpha As Double, type As HypothesisType)
            Init(alpha, type)
            If Not sigma > 0 OrElse n < 1 Then Throw New InvalidArgumentException("The standard deviation and sample size must be positive.")
            _N = n : _Xbar = xbar : _Sigma = sigma : _HypothesizedMean = mu0
            ZTest(xbar, SEM, mu0)
        End Sub
    End Class

    ''' <summary>Paired t test: one-sample t test of the differences (rows with both values) against 0.</summary>
    Public Class TwoSamplePairedTTest
        Inherits HypothesisTest
        Public ReadOnly Property N As Integer
        Public ReadOnly Property Xbar As Double
        Public ReadOnly Property S As Double
        Public ReadOnly Property SEM As Double
            Get
                Return S / Math.Sqrt(N)
            End Get
        End Property
        Public ReadOnly Property DegreesOfFreedom As Integer
            Get
                Return N - 1
            End Get
        End Property
        Public Sub New()
        End Sub
        Public Sub New(data1 As IDFColumn, data2 As IDFColumn, alpha As Double, type As HypothesisType)
            Dim x = data1.ToDoubleArray, y = data2.ToDoubleArray
            Dim d = Enumerable.Range(0, Math.Min(x.Length, y.Length)).Where(Function(i) Not Double.IsNaN(x(i)) AndAlso Not Double.IsNaN(y(i))).Select(Function(i) x(i) - y(i)).ToArray
            Init(alpha, type)
            _N = d.Length : _Xbar = StatsFunctions.Mean(d) : _S = Math.Sqrt(StatsFunctions.Variance(d, BiasType.Unbiased))
            TTest(_Xbar, SEM, N - 1, 0)
        End Sub
        ''' <summary>From the mean, standard deviation and count of the differences.</summary>
        Public Sub New(xbar As Double, s As Double, n As Integer, alpha As Double, type As HypothesisType)
            Init(alpha, type)
            _N = n : _Xbar = xbar : _S = s
            TTest(xbar, SEM, n - 1, 0)
        End Sub
    End Class

    ''' <summary>Two-sample t test of mean1 - mean2 = 0 with pooled variance.</summary>
    Public Class TwoSampleUnpairedTTest
        Inherits HypothesisTest
        Public ReadOnly Property N1 As Integer
        Public ReadOnly Property N2 As Integer
        Public ReadOnly Property Xbar1 As Double
        Public ReadOnly Property Xbar2 As Double
        Public ReadOnly Property S1 As Double
        Public ReadOnly Property S2 As Double
        Public ReadOnly Property SPooled As Double
            Get
                Return Math.Sqrt(((N1 - 1) * S1 * S1 + (N2 - 1) * S2 * S2) / (N1 + N2 - 2))
            End Get
        End Property
        Public ReadOnly Property SEM As Double
            Get
                Return SPooled * Math.Sqrt(1.0 / N1 + 1.0 / N2)
            End Get
        End Property
        Public ReadOnly Property DegreesOfFreedom As Integer
            Get
                Return N1 + N2 - 2
            End Get
        End Property
        Public Sub New()
        End Sub
        Public Sub New(data1 As IDFColumn, data2 As IDFColumn, alpha As Double, type As HypothesisType)
            Me.New(StatsFunctions.Mean(Arr(data1)), Math.Sqrt(StatsFunctions.Variance(Arr(data1), BiasType.Unbiased)), Arr(data1).Length,
                   StatsFunctions.Mean(Arr(data2)), Math.Sqrt(StatsFunctions.Variance(Arr(data2), BiasType.Unbiased)), Arr(data2).Length, alpha, type)
        End Sub
        Public Sub New(xbar1 As Double, s1 As Double, n1 As Integer, xbar2 As Double, s2 As Double, n2 As Integer, alpha As Double, type As HypothesisType)
            Init(alpha, type)
            _Xbar1 = xbar1 : _S1 = s1 : _N1 = n1 : _Xbar2 = xbar2 : _S2 = s2 : _N2 = n2
            TTest(xbar1 - xbar2, SEM, DegreesOfFreedom, 0)
        End Sub
    End Class

    ''' <summary>Welch's two-sample t test (unequal variances, Satterthwaite degrees of freedom).</summary>
    Public Class TwoSampleUnpairedUnequalTTest
        Inherits HypothesisTest
        Public ReadOnly Property N1 As Integer
        Public ReadOnly Property N2 As Integer
        Public ReadOnly Property Xbar1 As Double
        Public ReadOnly Property Xbar2 As Double
        Public ReadOnly Property S1 As Double
        Public ReadOnly Property S2 As Double
        Public ReadOnly Property SEM As Double
            Get
                Return Math.Sqrt(S1 * S1 / N1 + S2 * S2 / N2)
            End Get
        End Property
        Public ReadOnly Property DegreesOfFreedom As Double
            Get
                Dim a = S1 * S1 / N1, b = S2 * S2 / N2
                Return (a + b) ^ 2 / (a * a / (N1 - 1) + b * b / (N2 - 1))
            End Get
        End Property
        Public Sub New()
        End Sub
        Public Sub New(data1 As IDFColumn, data2 As IDFColumn, alpha As Double, type As HypothesisType)
            Me.New(StatsFunctions.Mean(Arr(data1)), Math.Sqrt(StatsFunctions.Variance(Arr(data1), BiasType.Unbiased)), Arr(data1).Length,
                   StatsFunctions.Mean(Arr(data2)), Math.Sqrt(StatsFunctions.Variance(Arr(data2), BiasType.Unbiased)), Arr(data2).Length, alpha, type)
        End Sub
        Public Sub New(xbar1 As Double, s1 As Double, n1 As Integer, xbar2 As Double, s2 As Double, n2 As Integer, alpha As Double, type As HypothesisType)
            Init(alpha, type)
            _Xbar1 = xbar1 : _S1 = s1 : _N1 = n1 : _Xbar2 = xbar2 : _S2 = s2 : _N2 = n2
            TTest(xbar1 - xbar2, SEM, DegreesOfFreedom, 0)
        End Sub
    End Class

    ''' <summary>F test of equal variances: F = S1² / S2² on (N1 - 1, N2 - 1) degrees of freedom; the interval is for the variance ratio.</summary>
    Public Class TwoSampleFTest
        Inherits HypothesisTest
        Public ReadOnly Property N1 As Integer
        Public ReadOnly Property N2 As Integer
        Public ReadOnly Property S1 As Double
        Public ReadOnly Property S2 As Double
        Public ReadOnly Property DegreesOfFreedom1 As Integer
            Get
                Return N1 - 1
            End Get
        End Property
        Public ReadOnly Property DegreesOfFreedom2 As Integer
            Get
                Return N2 - 1
            End Get
        End Property
        Public Sub New()
        End Sub
        Public Sub New(data1 As IDFColumn, data2 As IDFColumn, alpha As Double, type As HypothesisType)
            Me.New(Math.Sqrt(StatsFunctions.Variance(Arr(data1), BiasType.Unbiased)), Arr(data1).Length,
                   Math.Sqrt(StatsFunctions.Variance(Arr(data2), BiasType.Unbiased)), Arr(data2).Length, alpha, type)
        End Sub
        Public Sub New(s1 As Double, n1 As Integer, s2 As Double, n2 As Integer, alpha As Double, type As HypothesisType)
            Init(alpha, type)
            If n1 < 2 OrElse n2 < 2 Then Throw New InvalidArgumentException("Each sample needs at least two values.")
            _S1 = s1 : _N1 = n1 : _S2 = s2 : _N2 = n2
            Dim f As New FisherSnedecor(n1 - 1, n2 - 1)
            Dim ratio = (s1 * s1) / (s2 * s2)
            Evaluate(ratio, f.CumulativeDistribution(ratio), FUpper(n1 - 1, n2 - 1, ratio), ratio, Double.NaN, Function(q) f.InverseCumulativeDistribution(q))
            Select Case type
                Case HypothesisType.Left : SetLimits(0, ratio / f.InverseCumulativeDistribution(alpha))
                Case HypothesisType.Right : SetLimits(ratio / f.InverseCumulativeDistribution(1 - alpha), Double.PositiveInfinity)
                Case Else : SetLimits(ratio / f.InverseCumulativeDistribution(1 - alpha / 2), ratio / f.InverseCumulativeDistribution(alpha / 2))
            End Select
        End Sub
    End Class

    ''' <summary>Kolmogorov-Smirnov p values: exact for small samples (Marsaglia, Tsang and Wang for one sample,
    ''' the lattice path count for two), else the asymptotic Kolmogorov distribution.</summary>
    Friend Module KS
        ''' <summary>P(sqrt(n) D > lambda) for large n.</summary>
        Function Asymptotic(lambda As Double) As Double
            If lambda < 0.001 Then Return 1
            Dim s = 0.0
            For j = 1 To 200
                Dim t = 2 * (If(j Mod 2 = 1, 1, -1)) * Math.Exp(-2 * j * j * lambda * lambda)
                s += t
                If Math.Abs(t) < 1.0E-12 Then Exit For
            Next
            Return Math.Min(1, Math.Max(0, s))
        End Function
        Private Function Mul(a As Double(,), b As Double(,)) As Double(,)
            Dim m = a.GetLength(0)
            Dim c(m - 1, m - 1) As Double
            For i = 0 To m - 1
                For j = 0 To m - 1
                    Dim s = 0.0
                    For k = 0 To m - 1
                        s += a(i, k) * b(k, j)
                    Next
                    c(i, j) = s
                Next
            Next
            Return c
        End Function
        Private Sub Power(a As Double(,), ea As Integer, ByRef v As Double(,), ByRef ev As Integer, n As Integer)
            Dim m = a.GetLength(0)
            If n = 1 Then v = a : ev = ea : Return
            Power(a, ea, v, ev, n \ 2)
            Dim b = Mul(v, v), eb = 2 * ev
            If n Mod 2 = 0 Then
                v = b : ev = eb
            Else
                v = Mul(a, b) : ev = ea + eb
            End If
            If v(m \ 2, m \ 2) > 1.0E+140 Then
                For i = 0 To m - 1
                    For j = 0 To m - 1
                        v(i, j) *= 1.0E-140
                    Next
                Next
                ev += 140
            End If
        End Sub
        ''' <summary>P(D &lt; d) for a sample of n (Marsaglia, Tsang and Wang 2003).</summary>
        Function OneSampleCdf(n As Integer, d As Double) As Double
            Dim k = CInt(Math.Floor(n * d)) + 1, m = 2 * k - 1, h = k - n * d
            Dim hm(m - 1, m - 1) As Double
            For i = 0 To m - 1
                For j = 0 To m - 1
                    hm(i, j) = If(i - j + 1 < 0, 0, 1)
                Next
            Next
            For i = 0 To m - 1
                hm(i, 0) -= Math.Pow(h, i + 1)
                hm(m - 1, i) -= Math.Pow(h, m - i)
            Next
            hm(m - 1, 0) += If(2 * h - 1 > 0, Math.Pow(2 * h - 1, m), 0)
            For i = 0 To m - 1
                For j = 0 To m - 1
                    If i - j + 1 > 0 Then
                        For g = 1 To i - j + 1
                            hm(i, j) /= g
                        Next
                    End If
                Next
            Next
            Dim q As Double(,) = Nothing, eq = 0
            Power(hm, 0, q, eq, n)
            Dim s = q(k - 1, k - 1)
            For i = 1 To n
                s = s * i / n
                If s < 1.0E-140 Then s *= 1.0E+140 : eq -= 140
            Next
            Return s * Math.Pow(10, eq)
        End Function
        ''' <summary>P(D &lt; d) for samples of m and n without ties (lattice path count).</summary>
        Function TwoSampleCdf(m As Integer, n As Integer, d As Double) As Double
            If m > n Then Dim t = m : m = n : n = t
            Dim q = (0.5 + Math.Floor(d * m * n - 0.0000001)) / (CDbl(m) * n)
            Dim u(n) As Double
            For j = 0 To n
                u(j) = If(j / CDbl(n) > q, 0, 1)
            Next
            For i = 1 To m
                Dim w = i / CDbl(i + n)
                u(0) = If(i / CDbl(m) > q, 0, w * u(0))
                For j = 1 To n
                    u(j) = If(Math.Abs(i / CDbl(m) - j / CDbl(n)) > q, 0, w * u(j) + u(j - 1))
                Next
            Next
            Return u(n)
        End Function
        ''' <summary>The smallest D whose p value is at most alpha.</summary>
        Function Critical(alpha As Double, pvalue As Func(Of Double, Double)) As Double
            Dim lo = 0.0, hi = 1.0
            For i = 1 To 60
                Dim m = (lo + hi) / 2
                If pvalue(m) > alpha Then lo = m Else hi = m
            Next
            Return hi
        End Function
    End Module

    ''' <summary>One-sample Kolmogorov-Smirnov test of the data against a distribution: D = sup |Fn(x) - F(x)|.</summary>
    Public Class OneSampleKSTest
        Inherits HypothesisTest
        Public ReadOnly Property N As Integer
        Public ReadOnly Property CriticalValue As Double
        Public Sub New()
        End Sub
        Public Sub New(data As IDFColumn, dist As ProbabilityDistribution, alpha As Double)
            Init(alpha, HypothesisType.Right)
            Dim x = Arr(data).OrderBy(Function(v) v).ToArray
            If x.Length = 0 Then Throw New InvalidArgumentException("No data.")
            _N = x.Length
            Dim d = 0.0
            For i = 0 To x.Length - 1
                Dim f = dist.CDF(x(i))
                d = Math.Max(d, Math.Max((i + 1.0) / N - f, f - i / CDbl(N)))
            Next
            Dim nn = N
            Dim pv As Func(Of Double, Double) = Function(dd) If(nn < 100, Math.Min(1, Math.Max(0, 1 - KS.OneSampleCdf(nn, dd))), KS.Asymptotic(Math.Sqrt(nn) * dd))
            _CriticalValue = KS.Critical(alpha, pv)
            SetUpperTail(d, pv(d), CriticalValue)
        End Sub
    End Class

    ''' <summary>Two-sample Kolmogorov-Smirnov test: D = sup |F1(x) - F2(x)|.</summary>
    Public Class TwoSampleKSTest
        Inherits HypothesisTest
        Public ReadOnly Property N1 As Integer
        Public ReadOnly Property N2 As Integer
        Public ReadOnly Property CriticalValue As Double
        Public Sub New()
        End Sub
        Public Sub New(data1 As IDFColumn, data2 As IDFColumn, alpha As Double)
            Init(alpha, HypothesisType.Right)
            Dim x = Arr(data1).OrderBy(Function(v) v).ToArray, y = Arr(data2).OrderBy(Function(v) v).ToArray
            If x.Length = 0 OrElse y.Length = 0 Then Throw New InvalidArgumentException("No data.")
            _N1 = x.Length : _N2 = y.Length
            Dim d = 0.0
            For Each v In x.Concat(y)
                Dim vv = v
                Dim f1 = x.Count(Function(a) a <= vv) / CDbl(N1), f2 = y.Count(Function(a) a <= vv) / CDbl(N2)
                d = Math.Max(d, Math.Abs(f1 - f2))
            Next
            Dim k1 = N1, k2 = N2
            Dim pv As Func(Of Double, Double) = Function(dd) If(k1 * k2 < 10000, Math.Min(1, Math.Max(0, 1 - KS.TwoSampleCdf(k1, k2, dd))), KS.Asymptotic(Math.Sqrt(k1 * k2 / CDbl(k1 + k2)) * dd))
            _CriticalValue = KS.Critical(alpha, pv)
            SetUpperTail(d, pv(d), CriticalValue)
        End Sub
    End Class
End Namespace
