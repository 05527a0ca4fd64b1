' Stands in for the statistics library's descriptive functions (CenterSpace.NMath.Stats.StatsFunctions).
' Functions named NaN... leave out missing values; percentiles interpolate linearly between order statistics
' at rank (n - 1)p (the usual spreadsheet definition); variances divide by n - 1 unless asked for the biased form.

Namespace CenterSpace.NMath.Stats

    Public Enum BiasType
        Biased
        Unbiased
    End Enum

    Public Enum SortingType
        Ascending
        Descending
    End Enum

    ''' <summary>A module, so that files importing the namespace may call its functions unqualified.</summary>
    Public Module StatsFunctions
        Public Delegate Function IntIDFColumnFunction(col As IDFColumn) As Integer
        Public Delegate Function DoubleIDFColumnFunction(col As IDFColumn) As Double

        Private Function All(c As IDFColumn) As Double()
            Return c.ToDoubleArray
        End Function
        Private Function Valid(c As IDFColumn) As Double()
            Return c.ToDoubleArray.Where(Function(x) Not Double.IsNaN(x)).ToArray
        End Function
        Private Function Valid(v As DoubleVector) As Double()
            Return v.ToArray.Where(Function(x) Not Double.IsNaN(x)).ToArray
        End Function

        Public Function Count(c As IDFColumn) As Integer
            Return c.Count
        End Function
        Public Function Count(v As DoubleVector) As Integer
            Return v.Length
        End Function
        Public Function NaNCount(c As IDFColumn) As Integer
            Return Enumerable.Range(0, c.Count).Count(Function(i) Not c.IsMissing(i))
        End Function
        Public Function NaNCount(v As DoubleVector) As Integer
            Return Valid(v).Length
        End Function
        ''' <summary>Each distinct value (missing ones included) with the number of its rows, in sorted order.</summary>
        Public Function Counts(c As IDFColumn) As IDictionary
            Dim d As New SortedList(Of Object, Integer)(Comparer(Of Object).Create(AddressOf IDFColumn.CompareValues))
            For i = 0 To c.Count - 1
                Dim v = If(c(i), CObj(""))
                If d.ContainsKey(v) Then d(v) += 1 Else d.Add(v, 1)
            Next
            Return d
        End Function
        Public Function Sort(c As IDFColumn, order As SortingType) As DFColumn
            Dim idx = Enumerable.Range(0, c.Count).ToArray
            Dim cmp = Comparer(Of Object).Create(AddressOf IDFColumn.CompareValues)
            Dim s = If(order = SortingType.Ascending, idx.OrderBy(Function(i) c(i), cmp), idx.OrderByDescending(Function(i) c(i), cmp))
            Return c.SubColumn(New Subset(s.ToArray))
        End Function

        Public Function Sum(c As IDFColumn) As Double
            Return All(c).Sum
        End Function
        Public Function Sum(v As DoubleVector) As Double
            Return v.ToArray.Sum
        End Function
        Public Function Sum(a As Array) As Double
            Return a.Cast(Of Object).Sum(Function(o) IDFColumn.ToDbl(o))
        End Function
        Public Function NaNSum(c As IDFColumn) As Double
            Return Valid(c).Sum
        End Function
        Public Function Mean(c As IDFColumn) As Double
            Return Mean(All(c))
        End Function
        Public Function Mean(v As DoubleVector) As Double
            Return Mean(v.ToArray)
        End Function
        Public Function NaNMean(c As IDFColumn) As Double
            Return Mean(Valid(c))
        End Function
        Public Function NaNMean(v As DoubleVector) As Double
            Return Mean(Valid(v))
        End Function
        Friend Function Mean(a As Double()) As Double
            Return If(a.Length = 0, Double.NaN, a.Sum / a.Length)
        End Function
        Friend Function SumSq(a As Double()) As Double
            Dim m = Mean(a)
            Return a.Sum(Function(x) (x - m) * (x - m))
        End Function
        Friend Function Variance(a As Double(), bias As BiasType) As Double
            Dim n = a.Length - If(bias = BiasType.Unbiased, 1, 0)
            Return If(n <= 0, Double.NaN, SumSq(a) / n)
        End Function
        Public Function Variance(c As IDFColumn, Optional bias As BiasType = BiasType.Unbiased) As Double
            Return Variance(All(c), bias)
        End Function
        Public Function Variance(v As DoubleVector, Optional bias As BiasType = BiasType.Unbiased) As Double
            Return Variance(v.ToArray, bias)
        End Function
        Public Function NaNVariance(c As IDFColumn, Optional bias As BiasType = BiasType.Unbiased) As Double
            Return Variance(Valid(c), bias)
        End Function
        Public Function StandardDeviation(c As IDFColumn, Optional bias As BiasType = BiasType.Unbiased) As Double
            Return Math.Sqrt(Variance(All(c), bias))
        End Function
        Public Function StandardDeviation(v As DoubleVector, Optional bias As BiasType = BiasType.Unbiased) As Double
            Return Math.Sqrt(Variance(v.ToArray, bias))
        End Function
        Public Function NaNStandardDeviation(c As IDFColumn, Optional bias As BiasType = BiasType.Unbiased) As Double
            Return Math.Sqrt(Variance(Valid(c), bias))
        End Function
        Public Function NaNStandardDeviation(v As DoubleVector, Optional bias As BiasType = BiasType.Unbiased) As Double
            Return Math.Sqrt(Variance(Valid(v), bias))
        End Function
        Public Function NaNSumOfSquaredErrors(c As IDFColumn) As Double
            Return SumSq(Valid(c))
        End Function
        Public Function NaNMeanDeviation(c As IDFColumn) As Double
            Dim a = Valid(c), m = Mean(a)
            Return If(a.Length = 0, Double.NaN, a.Average(Function(x) Math.Abs(x - m)))
        End Function
        Public Function RMS(c As IDFColumn) As Double
            Dim a = Valid(c)
            Return If(a.Length = 0, Double.NaN, Math.Sqrt(a.Average(Function(x) x * x)))
        End Function
        Public Function NaNGeometricMean(c As IDFColumn) As Double
            Dim a = Valid(c)
            Return If(a.Length = 0, Double.NaN, Math.Exp(a.Average(Function(x) Math.Log(x))))
        End Function
        Public Function NaNHarmonicMean(c As IDFColumn) As Double
            Dim a = Valid(c)
            Return If(a.Length = 0, Double.NaN, a.Length / a.Sum(Function(x) 1 / x))
        End Function
        ''' <summary>Third standardized moment; the unbiased form is the adjusted Fisher-Pearson coefficient.</summary>
        Public Function NaNSkewness(c As IDFColumn, Optional bias As BiasType = BiasType.Unbiased) As Double
            Dim a = Valid(c), n = a.Length, m = Mean(a)
            Dim m2 = a.Sum(Function(x) (x - m) ^ 2) / n, m3 = a.Sum(Function(x) (x - m) ^ 3) / n
            Dim g1 = m3 / m2 ^ 1.5
            Return If(bias = BiasType.Unbiased, g1 * Math.Sqrt(n * (n - 1.0)) / (n - 2.0), g1)
        End Function
        ''' <summary>Excess kurtosis; the unbiased form is the sample estimator G2.</summary>
        Public Function NaNKurtosis(c As IDFColumn, Optional bias As BiasType = BiasType.Unbiased) As Double
            Dim a = Valid(c), n = a.Length, m = Mean(a)
            Dim m2 = a.Sum(Function(x) (x - m) ^ 2) / n, m4 = a.Sum(Function(x) (x - m) ^ 4) / n
            Dim g2 = m4 / (m2 * m2) - 3
            Return If(bias = BiasType.Unbiased, ((n + 1.0) * g2 + 6) * (n - 1.0) / ((n - 2.0) * (n - 3.0)), g2)
        End Function
        ''' <summary>Sum of squared successive differences over the sum of squared deviations.</summary>
        Public Function NaNVonNeumannRatio(c As IDFColumn) As Double
            Dim a = Valid(c)
            Dim num = Enumerable.Range(1, Math.Max(a.Length - 1, 0)).Sum(Function(i) (a(i) - a(i - 1)) ^ 2)
            Return num / SumSq(a)
        End Function
        Public Function NaNMode(c As IDFColumn) As Double
            Dim a = Valid(c)
            If a.Length = 0 Then Return Double.NaN
            Return a.GroupBy(Function(x) x).OrderByDescending(Function(g) g.Count).ThenBy(Function(g) g.Key).First.Key
        End Function
        Public Function NaNMaxValue(c As IDFColumn) As Double
            Dim a = Valid(c)
            Return If(a.Length = 0, Double.NaN, a.Max)
        End Function
        Public Function NaNMinValue(c As IDFColumn) As Double
            Dim a = Valid(c)
            Return If(a.Length = 0, Double.NaN, a.Min)
        End Function
        Public Function NaNMaxAbsValue(c As IDFColumn) As Double
            Dim a = Valid(c)
            Return If(a.Length = 0, Double.NaN, a.Max(Function(x) Math.Abs(x)))
        End Function
        Public Function NaNMinAbsValue(c As IDFColumn) As Double
            Dim a = Valid(c)
            Return If(a.Length = 0, Double.NaN, a.Min(Function(x) Math.Abs(x)))
        End Function
        Public Function MinAbsValue(c As IDFColumn) As Double
            Dim a = All(c)
            Return If(a.Length = 0, Double.NaN, a.Min(Function(x) Math.Abs(x)))
        End Function
        Private Function IndexOf(c As IDFColumn, key As Func(Of Double, Double), max As Boolean) As Integer
            Dim a = All(c), best = -1
            For i = 0 To a.Length - 1
                If Double.IsNaN(a(i)) Then Continue For
                If best < 0 OrElse (max AndAlso key(a(i)) > key(a(best))) OrElse (Not max AndAlso key(a(i)) < key(a(best))) Then best = i
            Next
            Return best
        End Function
        Public Function NaNMaxIndex(c As IDFColumn) As Integer
            Return IndexOf(c, Function(x) x, True)
        End Function
        Public Function NaNMinIndex(c As IDFColumn) As Integer
            Return IndexOf(c, Function(x) x, False)
        End Function
        Public Function NaNMaxAbsIndex(c As IDFColumn) As Integer
            Return IndexOf(c, Function(x) Math.Abs(x), True)
        End Function
        Public Function NaNMinAbsIndex(c As IDFColumn) As Integer
            Return IndexOf(c, Function(x) Math.Abs(x), False)
        End Function

        Friend Function Percentile(a As Double(), p As Double) As Double
            Dim s = a.Where(Function(x) Not Double.IsNaN(x)).OrderBy(Function(x) x).ToArray
            If s.Length = 0 Then Return Double.NaN
            Dim h = (s.Length - 1) * Math.Min(Math.Max(p, 0), 1)
            Dim lo = CInt(Math.Floor(h))
            Return If(lo + 1 < s.Length, s(lo) + (h - lo) * (s(lo + 1) - s(lo)), s(lo))
        End Function
        Public Function Percentile(c As IDFColumn, p As Double) As Double
            Return Percentile(All(c), p)
        End Function
        Public Function Percentile(v As DoubleVector, p As Double) As Double
            Return Percentile(v.ToArray, p)
        End Function
        ''' <summary>q = 0 (minimum) to 4 (maximum).</summary>
        Public Function Quartile(c As IDFColumn, q As Integer) As Double
            Return Percentile(All(c), q / 4)
        End Function
        Public Function Quartile(v As DoubleVector, q As Integer) As Double
            Return Percentile(v.ToArray, q / 4)
        End Function
        Public Function InterquartileRange(c As IDFColumn) As Double
            Return Quartile(c, 3) - Quartile(c, 1)
        End Function
        Public Function Median(c As IDFColumn) As Double
            Return Percentile(All(c), 0.5)
        End Function
        Public Function Median(v As DoubleVector) As Double
            Return Percentile(v.ToArray, 0.5)
        End Function
        ''' <summary>Mean after dropping the fraction trim of the values at each end.</summary>
        Public Function TrimmedMean(c As IDFColumn, trim As Double) As Double
            Dim s = Valid(c).OrderBy(Function(x) x).ToArray
            Dim k = CInt(Math.Floor(s.Length * trim))
            Return Mean(s.Skip(k).Take(s.Length - 2 * k).ToArray)
        End Function

        Private Function Pairs(a As IDFColumn, b As IDFColumn) As Tuple(Of Double(), Double())
            Dim x = a.ToDoubleArray, y = b.ToDoubleArray
            Dim idx = Enumerable.Range(0, Math.Min(x.Length, y.Length)).Where(Function(i) Not Double.IsNaN(x(i)) AndAlso Not Double.IsNaN(y(i))).ToArray
            Return Tuple.Create(idx.Select(Function(i) x(i)).ToArray, idx.Select(Function(i) y(i)).ToArray)
        End Function
        Friend Function Covariance(x As Double(), y As Double(), bias As BiasType) As Double
            Dim mx = Mean(x), my = Mean(y)
            Dim n = x.Length - If(bias = BiasType.Unbiased, 1, 0)
            Return Enumerable.Range(0, x.Length).Sum(Function(i) (x(i) - mx) * (y(i) - my)) / n
        End Function
        Public Function NaNCovariance(a As IDFColumn, b As IDFColumn, Optional bias As BiasType = BiasType.Unbiased) As Double
            Dim p = Pairs(a, b)
            Return Covariance(p.Item1, p.Item2, bias)
        End Function
        ''' <summary>Pearson correlation of the rows where both values are present.</summary>
        Public Function NaNCorrelation(a As IDFColumn, b As IDFColumn) As Double
            Dim p = Pairs(a, b)
            Return Covariance(p.Item1, p.Item2, BiasType.Biased) / Math.Sqrt(Variance(p.Item1, BiasType.Biased) * Variance(p.Item2, BiasType.Biased))
        End Function
    End Module
End Namespace
