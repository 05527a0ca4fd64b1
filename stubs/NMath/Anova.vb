' Stands in for the analysis of variance classes of the statistics library (CenterSpace.NMath.Stats): one- and
' two-way ANOVA, with repeated measures on one or both factors, and their tables. A table is a DataFrame with the
' columns degrees of freedom, sum of squares, mean square, F and P, one row per source of variation.
' Two-way ANOVA takes sequential sums of squares (factor A, then B, then the interaction) by least squares;
' in the repeated designs the k-th row of each cell belongs to the k-th subject.
Imports MathNet.Numerics.LinearAlgebra
Imports MathNet.Numerics.Distributions

Namespace CenterSpace.NMath.Stats

    ''' <summary>Base of the ANOVA tables.</summary>
    Public MustInherit Class AnovaTableBase
        Inherits DataFrame
        Public Const ErrorRowKey As String = "Error"
        Public Const TotalRowKey As String = "Total"
        Protected Sub New()
            AddColumn(New DFNumericColumn("Degrees of Freedom"))
            AddColumn(New DFNumericColumn("Sum of Squares"))
            AddColumn(New DFNumericColumn("Mean Square"))
            AddColumn(New DFNumericColumn("F"))
            AddColumn(New DFNumericColumn("P"))
        End Sub
        ''' <summary>Adds a source; with an error term (df, ss) the row gets its F and P.</summary>
        Protected Sub Source(key As String, df As Double, ss As Double, Optional errDf As Double = Double.NaN, Optional errSs As Double = Double.NaN, Optional ms As Boolean = True)
            Dim f = Double.NaN, p = Double.NaN
            If Not Double.IsNaN(errDf) AndAlso df > 0 AndAlso errDf > 0 Then
                f = (ss / df) / (errSs / errDf)
                p = HypothesisTest.FUpper(df, errDf, f)
            End If
            AddRow(key, df, ss, If(ms AndAlso df > 0, ss / df, Double.NaN), f, p)
        End Sub
        Protected Function Cell(key As String, col As Integer) As Double
            Dim r = IndexOfKey(key)
            Return If(r < 0, Double.NaN, CDbl(Item(r, col)))
        End Function
        Public ReadOnly Property TotalDegreesOfFreedom As Double
            Get
                Return Cell(TotalRowKey, 0)
            End Get
        End Property
        Public ReadOnly Property TotalSumOfSquares As Double
            Get
                Return Cell(TotalRowKey, 1)
            End Get
        End Property
        Public ReadOnly Property ErrorDegreesOfFreedom As Double
            Get
                Return Cell(ErrorRowKey, 0)
            End Get
        End Property
        Public ReadOnly Property ErrorSumOfSquares As Double
            Get
                Return Cell(ErrorRowKey, 1)
            End Get
        End Property

        ''' <summary>Residual sum of squares of y on the columns of x (least squares).</summary>
        Friend Shared Function Rss(y As Double(), x As List(Of Double())) As Double
            Dim m = Matrix(Of Double).Build.Dense(y.Length, x.Count, Function(i, j) x(j)(i))
            Dim v = Vector(Of Double).Build.DenseOfArray(y)
            Dim b = m.QR.Solve(v)
            Return (v - m * b).DotProduct(v - m * b)
        End Function
        ''' <summary>Treatment-coded indicator columns of a factor (first level left out).</summary>
        Friend Shared Function Dummies(f As Factor) As List(Of Double())
            Return Enumerable.Range(1, Math.Max(f.NumberOfLevels - 1, 0)).Select(Function(l) f.Data.Select(Function(d) If(d = l, 1.0, 0.0)).ToArray).ToList
        End Function
    End Class

    Public Class OneWayAnovaTable
        Inherits AnovaTableBase
        Public Const BetweenGroupsRowKey As String = "Between Groups"
        Public Const WithinGroupsRowKey As String = "Within Groups"
        Friend Sub New(dfB As Double, ssB As Double, dfW As Double, ssW As Double)
            Source(BetweenGroupsRowKey, dfB, ssB, dfW, ssW)
            Source(WithinGroupsRowKey, dfW, ssW)
            Source(TotalRowKey, dfB + dfW, ssB + ssW, ms:=False)
        End Sub
        Public ReadOnly Property DegreesOfFreedomTotal As Double
            Get
                Return TotalDegreesOfFreedom
            End Get
        End Property
        Public ReadOnly Property DegreesOfFreedomWithin As Double
            Get
                Return Cell(WithinGroupsRowKey, 0)
            End Get
        End Property
        Public ReadOnly Property SumOfSquaresWithin As Double
            Get
                Return Cell(WithinGroupsRowKey, 1)
            End Get
        End Property
    End Class

    ''' <summary>One-way ANOVA of a data column grouped by the levels of a factor column.</summary>
    Public Class OneWayAnova
        Public ReadOnly Property AnovaTable As OneWayAnovaTable
        Public ReadOnly Property GrandMean As Double
        Public Sub New(data As DataFrame, groupCol As Integer, dataCol As Integer)
            Dim f = data(groupCol).GetFactor
            Dim y = data(dataCol).ToDoubleArray
            Dim idx = Enumerable.Range(0, y.Length).Where(Function(i) f.Data(i) >= 0 AndAlso Not Double.IsNaN(y(i))).ToArray
            Dim groups = Enumerable.Range(0, f.NumberOfLevels).Select(Function(l) idx.Where(Function(i) f.Data(i) = l).Select(Function(i) y(i)).ToArray).Where(Function(g) g.Length > 0).ToArray
            If groups.Length < 2 Then Throw New Core.InvalidArgumentException("One-way ANOVA needs at least two groups.")
            Dim all = groups.SelectMany(Function(g) g).ToArray
            _GrandMean = all.Average
            Dim ssB = groups.Sum(Function(g) g.Length * (g.Average - GrandMean) ^ 2)
            Dim ssW = groups.Sum(Function(g) StatsFunctions.SumSq(g))
            _AnovaTable = New OneWayAnovaTable(groups.Length - 1, ssB, all.Length - groups.Length, ssW)
        End Sub
    End Class

    Public Class OneWayRanovaTable
        Inherits AnovaTableBase
        Public Const SubjectsRowKey As String = "Subjects"
        Public Const WithinSubjectsRowKey As String = SubjectsRowKey
        Public Const TreatmentRowKey As String = "Treatment"
        Friend Sub New(n As Integer, k As Integer, ssS As Double, ssT As Double, ssE As Double)
            Dim dfE = (n - 1) * (k - 1)
            Source(SubjectsRowKey, n - 1, ssS)
            Source(TreatmentRowKey, k - 1, ssT, dfE, ssE)
            Source(ErrorRowKey, dfE, ssE)
            Source(TotalRowKey, n * k - 1, ssS + ssT + ssE, ms:=False)
        End Sub
    End Class

    ''' <summary>One-way ANOVA with repeated measures: one row per subject, one column per treatment.</summary>
    Public Class OneWayRanova
        Public ReadOnly Property RanovaTable As OneWayRanovaTable
        Public ReadOnly Property GrandMean As Double
        Public Sub New(data As DataFrame)
            Dim n = data.Rows, k = data.Cols
            If n < 2 OrElse k < 2 Then Throw New Core.InvalidArgumentException("Repeated measures ANOVA needs at least two subjects and two treatments.")
            Dim y = Enumerable.Range(0, k).Select(Function(j) data(j).ToDoubleArray).ToArray
            Dim g = y.SelectMany(Function(c) c).Average
            _GrandMean = g
            Dim ssTot = y.SelectMany(Function(c) c).Sum(Function(v) (v - g) ^ 2)
            Dim ssS = k * Enumerable.Range(0, n).Sum(Function(i) (Enumerable.Range(0, k).Average(Function(j) y(j)(i)) - g) ^ 2)
            Dim ssT = n * y.Sum(Function(c) (c.Average - g) ^ 2)
            _RanovaTable = New OneWayRanovaTable(n, k, ssS, ssT, ssTot - ssS - ssT)
        End Sub
    End Class

    Public Class TwoWayAnovaTable
        Inherits AnovaTableBase
        Friend Sub New()
        End Sub
        Friend Sub Add(key As String, df As Double, ss As Double, Optional errDf As Double = Double.NaN, Optional errSs As Double = Double.NaN, Optional ms As Boolean = True)
            Source(key, df, ss, errDf, errSs, ms)
        End Sub
    End Class

    ''' <summary>Two-way ANOVA of a data column on two factor columns, with interaction.</summary>
    Public Class TwoWayAnova
        Public ReadOnly Property AnovaTable As TwoWayAnovaTable
        Public ReadOnly Property GrandMean As Double
        Public Sub New(data As DataFrame, factorA As Integer, factorB As Integer, dataCol As Integer)
            Dim d = data.GetColumns({factorA, factorB, dataCol}).CleanAndRemoveRows
            Dim fa = d(0).GetFactor, fb = d(1).GetFactor, y = d(2).ToDoubleArray
            Dim n = y.Length, a = fa.NumberOfLevels, b = fb.NumberOfLevels
            If a < 2 OrElse b < 2 OrElse n <= a * b Then Throw New Core.InvalidArgumentException("Two-way ANOVA needs two levels of each factor and more rows than cells.")
            _GrandMean = y.Average
            Dim x As New List(Of Double()) From {Enumerable.Repeat(1.0, n).ToArray}
            Dim r0 = AnovaTableBase.Rss(y, x)
            Dim da = AnovaTableBase.Dummies(fa), db = AnovaTableBase.Dummies(fb)
            x.AddRange(da)
            Dim r1 = AnovaTableBase.Rss(y, x)
            x.AddRange(db)
            Dim r2 = AnovaTableBase.Rss(y, x)
            For Each u In da
                For Each v In db
                    Dim uu = u, vv = v
                    x.Add(Enumerable.Range(0, n).Select(Function(i) uu(i) * vv(i)).ToArray)
                Next
            Next
            Dim r3 = AnovaTableBase.Rss(y, x)
            Dim dfE = n - a * b
            Dim t As New TwoWayAnovaTable
            t.Add(d(0).Name, a - 1, r0 - r1, dfE, r3)
            t.Add(d(1).Name, b - 1, r1 - r2, dfE, r3)
            t.Add(d(0).Name & " x " & d(1).Name & " Interaction", (a - 1) * (b - 1), r2 - r3, dfE, r3)
            t.Add(AnovaTableBase.ErrorRowKey, dfE, r3)
            t.Add(AnovaTableBase.TotalRowKey, n - 1, r0, ms:=False)
            _AnovaTable = t
        End Sub
    End Class

    ''' <summary>Cells of a repeated design: y(i)(j)(s) for level i of A, level j of B, subject s.</summary>
    Friend Class Cells
        Public y As Double()()(), a As Integer, b As Integer, g As Double, nameA As String, nameB As String
        Public Sub New(data As DataFrame, factorA As Integer, factorB As Integer, dataCol As Integer)
            Dim d = data.GetColumns({factorA, factorB, dataCol}).CleanAndRemoveRows
            Dim fa = d(0).GetFactor, fb = d(1).GetFactor, v = d(2).ToDoubleArray
            a = fa.NumberOfLevels : b = fb.NumberOfLevels : nameA = d(0).Name : nameB = d(1).Name
            If a < 2 OrElse b < 2 Then Throw New Core.InvalidArgumentException("Each factor needs at least two levels.")
            y = Enumerable.Range(0, a).Select(Function(i) Enumerable.Range(0, b).Select(Function(j) Enumerable.Range(0, v.Length).Where(Function(r) fa.Data(r) = i AndAlso fb.Data(r) = j).Select(Function(r) v(r)).ToArray).ToArray).ToArray
            g = v.Average
        End Sub
        Public Function Subjects(j As Integer) As Integer
            Dim n = Enumerable.Range(0, a).Select(Function(i) y(i)(j).Length).Distinct.ToArray
            If n.Length <> 1 OrElse n(0) < 2 Then Throw New Core.InvalidArgumentException("Every cell of a subject group needs the same number (at least two) of subjects.")
            Return n(0)
        End Function
    End Class

    Public Class TwoWayRanovaTable
        Inherits TwoWayAnovaTable
        Public Const SubjectsRowKey As String = "Subjects"
    End Class

    ''' <summary>Two-way ANOVA with repeated measures on factor A (each subject of a B group is measured at every A level).</summary>
    Public Class TwoWayRanova
        Public ReadOnly Property RanovaTable As TwoWayRanovaTable
        Public ReadOnly Property GrandMean As Double
        Public Sub New(data As DataFrame, factorA As Integer, factorB As Integer, dataCol As Integer)
            Dim c As New Cells(data, factorA, factorB, dataCol)
            Dim a = c.a, b = c.b, g = c.g, y = c.y
            _GrandMean = g
            Dim nj = Enumerable.Range(0, b).Select(Function(j) c.Subjects(j)).ToArray
            Dim N = nj.Sum
            Dim mB = Enumerable.Range(0, b).Select(Function(j) Enumerable.Range(0, a).SelectMany(Function(i) y(i)(j)).Average).ToArray
            Dim mA = Enumerable.Range(0, a).Select(Function(i) y(i).SelectMany(Function(s) s).Average).ToArray
            Dim ssT = y.SelectMany(Function(r) r.SelectMany(Function(s) s)).Sum(Function(v) (v - g) ^ 2)
            Dim ssB = Enumerable.Range(0, b).Sum(Function(j) a * nj(j) * (mB(j) - g) ^ 2)
            Dim ssS = Enumerable.Range(0, b).Sum(Function(j) Enumerable.Range(0, nj(j)).Sum(Function(s) a * (Enumerable.Range(0, a).Average(Function(i) y(i)(j)(s)) - mB(j)) ^ 2))
            Dim ssA = Enumerable.Range(0, a).Sum(Function(i) N * (mA(i) - g) ^ 2)
            Dim ssAB = Enumerable.Range(0, a).Sum(Function(i) Enumerable.Range(0, b).Sum(Function(j) nj(j) * (y(i)(j).Average - mA(i) - mB(j) + g) ^ 2))
            Dim ssE = ssT - ssB - ssS - ssA - ssAB
            Dim dfS = N - b, dfE = (N - b) * (a - 1)
            Dim t As New TwoWayRanovaTable
            t.Add(c.nameB, b - 1, ssB, dfS, ssS)
            t.Add(TwoWayRanovaTable.SubjectsRowKey, dfS, ssS)
            t.Add(c.nameA, a - 1, ssA, dfE, ssE)
            t.Add(c.nameA & " x " & c.nameB & " Interaction", (a - 1) * (b - 1), ssAB, dfE, ssE)
            t.Add(AnovaTableBase.ErrorRowKey, dfE, ssE)
            t.Add(AnovaTableBase.TotalRowKey, a * N - 1, ssT, ms:=False)
            _RanovaTable = t
        End Sub
    End Class

    Public Class TwoWayRanovaTwoTable
        Inherits TwoWayAnovaTable
        Public Const SubjectsRowKey As String = "Subjects"
    End Class

    ''' <summary>Two-way ANOVA with repeated measures on both factors (each subject is measured in every cell).</summary>
    Public Class TwoWayRanovaTwo
        Public ReadOnly Property RanovaTable As TwoWayRanovaTwoTable
        Public ReadOnly Property GrandMean As Double
        Public Sub New(data As DataFrame, factorA As Integer, factorB As Integer, dataCol As Integer)
            Dim c As New Cells(data, factorA, factorB, dataCol)
            Dim a = c.a, b = c.b, g = c.g, y = c.y
            Dim n = c.Subjects(0)
            For j = 1 To b - 1
                If c.Subjects(j) <> n Then Throw New Core.InvalidArgumentException("Every cell needs the same number of subjects.")
            Next
            _GrandMean = g
            Dim mA = Enumerable.Range(0, a).Select(Function(i) y(i).SelectMany(Function(s) s).Average).ToArray
            Dim mB = Enumerable.Range(0, b).Select(Function(j) Enumerable.Range(0, a).SelectMany(Function(i) y(i)(j)).Average).ToArray
            Dim mS = Enumerable.Range(0, n).Select(Function(s) Enumerable.Range(0, a).SelectMany(Function(i) y(i).Select(Function(cl) cl(s))).Average).ToArray
            Dim ssT = y.SelectMany(Function(r) r.SelectMany(Function(s) s)).Sum(Function(v) (v - g) ^ 2)
            Dim ssS = a * b * mS.Sum(Function(m) (m - g) ^ 2)
            Dim ssA = b * n * mA.Sum(Function(m) (m - g) ^ 2)
            Dim ssB = a * n * mB.Sum(Function(m) (m - g) ^ 2)
            Dim ssAS = 0.0, ssBS = 0.0, ssAB = 0.0
            For i = 0 To a - 1
                For s = 0 To n - 1
                    Dim ii = i, ss = s
                    ssAS += b * (Enumerable.Range(0, b).Average(Function(j) y(ii)(j)(ss)) - mA(i) - mS(s) + g) ^ 2
                Next
            Next
            For j = 0 To b - 1
                For s = 0 To n - 1
                    Dim jj = j, ss = s
                    ssBS += a * (Enumerable.Range(0, a).Average(Function(i) y(i)(jj)(ss)) - mB(j) - mS(s) + g) ^ 2
                Next
                For i = 0 To a - 1
                    ssAB += n * (y(i)(j).Average - mA(i) - mB(j) + g) ^ 2
                Next
            Next
            Dim ssE = ssT - ssS - ssA - ssB - ssAS - ssBS - ssAB
            Dim dfAS = (a - 1) * (n - 1), dfBS = (b - 1) * (n - 1), dfE = (a - 1) * (b - 1) * (n - 1)
            Dim t As New TwoWayRanovaTwoTable
            t.Add(TwoWayRanovaTwoTable.SubjectsRowKey, n - 1, ssS)
            t.Add(c.nameA, a - 1, ssA, dfAS, ssAS)
            t.Add(c.nameB, b - 1, ssB, dfBS, ssBS)
            t.Add(c.nameA & ", Subject Interaction", dfAS, ssAS)
            t.Add(c.nameB & ", Subject Interaction", dfBS, ssBS)
            t.Add(c.nameA & " x " & c.nameB & " Interaction", (a - 1) * (b - 1), ssAB, dfE, ssE)
            t.Add(AnovaTableBase.ErrorRowKey, dfE, ssE)
            t.Add(AnovaTableBase.TotalRowKey, a * b * n - 1, ssT, ms:=False)
            _RanovaTable = t
        End Sub
    End Class
End Namespace
