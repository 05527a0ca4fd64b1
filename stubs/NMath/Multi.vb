' Stands in for the statistics library's models (CenterSpace.NMath.Stats): least squares linear regression with its
' parameters and ANOVA, principal component analysis, and hierarchical cluster analysis with its distance and
' linkage functions. Matrix work is handed on to MathNet.Numerics.
Imports MathNet.Numerics.LinearAlgebra
Imports MathNet.Numerics.Distributions

Namespace CenterSpace.NMath.Core
    ''' <summary>A closed interval.</summary>
    Public Class Interval
        Public ReadOnly Property Min As Double
        Public ReadOnly Property Max As Double
        Public Sub New(min As Double, max As Double)
            _Min = min : _Max = max
        End Sub
        Public Overrides Function ToString() As String
            Return "[" & Min & ", " & Max & "]"
        End Function
    End Class
End Namespace

Namespace CenterSpace.NMath.Stats

    ''' <summary>Least squares fit of one column of a frame on the others (plus an intercept, first, when asked).</summary>
    Public Class LinearRegression
        Public ReadOnly Property HasInterceptParameter As Boolean
        ''' <summary>The design matrix: a column of ones when there is an intercept, then the predictors.</summary>
        Public ReadOnly Property RegressionMatrix As DoubleMatrix
        Public ReadOnly Property Observations As DoubleVector
        Public ReadOnly Property Parameters As DoubleVector
        Public Sub New(data As DataFrame, responseCol As Integer, hasIntercept As Boolean)
            _HasInterceptParameter = hasIntercept
            Dim preds = Enumerable.Range(0, data.Cols).Where(Function(j) j <> responseCol).ToArray
            Dim n = data.Rows, k = preds.Length + If(hasIntercept, 1, 0)
            Dim x As New DoubleMatrix(n, k)
            Dim cols = preds.Select(Function(j) data(j).ToDoubleArray).ToArray
            For i = 0 To n - 1
                If hasIntercept Then x(i, 0) = 1
                For j = 0 To preds.Length - 1
                    x(i, j + If(hasIntercept, 1, 0)) = cols(j)(i)
                Next
            Next
            _RegressionMatrix = x
            _Observations = data(responseCol).ToDoubleVector
            If n <= k Then Throw New InvalidArgumentException("More observations than parameters are needed.")
            Dim b = x.ToMathNet.QR.Solve(Vector(Of Double).Build.DenseOfArray(Observations.ToArray))
            _Parameters = New DoubleVector(b.ToArray)
        End Sub
        Public ReadOnly Property NumberOfObservations As Integer
            Get
                Return RegressionMatrix.Rows
            End Get
        End Property
        Public ReadOnly Property NumberOfParameters As Integer
            Get
                Return RegressionMatrix.Cols
            End Get
        End Property
        Public ReadOnly Property NumberOfPredictors As Integer
            Get
                Return NumberOfParameters - If(HasInterceptParameter, 1, 0)
            End Get
        End Property
        Public ReadOnly Property PredictedObservations As DoubleVector
            Get
                Return NMathFunctions.Product(RegressionMatrix, Parameters)
            End Get
        End Property
        Public ReadOnly Property Residuals As DoubleVector
            Get
                Return Observations - PredictedObservations
            End Get
        End Property
        ''' <summary>Estimated error variance: residual sum of squares over (observations - parameters).</summary>
        Public ReadOnly Property Variance As Double
            Get
                Return Residuals.TwoNormSquared / (NumberOfObservations - NumberOfParameters)
            End Get
        End Property
        ''' <summary>Covariance of the parameter estimates: Variance times the inverse of X'X.</summary>
        Public ReadOnly Property CovarianceMatrix As DoubleMatrix
            Get
                Dim x = RegressionMatrix.ToMathNet
                Return New DoubleMatrix((x.TransposeThisAndMultiply(x)).Inverse * Variance)
            End Get
        End Property
    End Class

    ''' <summary>One parameter of a regression: estimate, standard error, standardized coefficient, t test and interval.</summary>
    Public Class LinearRegressionParameter
        Private ReadOnly reg As LinearRegression, idx As Integer
        Public Sub New(reg As LinearRegression, index As Integer)
            Me.reg = reg : idx = index
        End Sub
        Public ReadOnly Property Value As Double
            Get
                Return reg.Parameters(idx)
            End Get
        End Property
        Public ReadOnly Property StandardError As Double
            Get
                Return Math.Sqrt(reg.CovarianceMatrix(idx, idx))
            End Get
        End Property
        ''' <summary>Standardized coefficient: value times sd(predictor) / sd(response); 0 for the intercept.</summary>
        Public ReadOnly Property Beta As Double
            Get
                If reg.HasInterceptParameter AndAlso idx = 0 Then Return 0
                Return Value * StatsFunctions.StandardDeviation(reg.RegressionMatrix.Col(idx), BiasType.Unbiased) / StatsFunctions.StandardDeviation(reg.Observations, BiasType.Unbiased)
            End Get
        End Property
        Private ReadOnly Property Df As Integer
            Get
                Return reg.NumberOfObservations - reg.NumberOfParameters
            End Get
        End Property
        Public Function TStatistic(hypothesizedValue As Double) As Double
            Return (Value - hypothesizedValue) / StandardError
        End Function
        ''' <summary>Two-sided p value of the t statistic.</summary>
        Public Function TStatisticPValue(hypothesizedValue As Double) As Double
            Return 2 * StudentT.CDF(0, 1, Df, -Math.Abs(TStatistic(hypothesizedValue)))
        End Function
        Public Function ConfidenceInterval(confidenceLevel As Double) As Interval
            Dim t = StudentT.InvCDF(0, 1, Df, 1 - (1 - confidenceLevel) / 2)
            Return New Interval(Value - t * StandardError, Value + t * StandardError)
        End Function
    End Class

    ''' <summary>Analysis of variance of a regression (about the mean of the observations).</summary>
    Public Class LinearRegressionAnova
        Private ReadOnly r As LinearRegression
        Public Sub New(reg As LinearRegression)
            r = reg
        End Sub
        Public ReadOnly Property ResidualSumOfSquares As Double
            Get
                Return r.Residuals.TwoNormSquared
            End Get
        End Property
        Public ReadOnly Property RegressionSumOfSquares As Double
            Get
                Dim m = StatsFunctions.Mean(r.Observations)
                Return r.PredictedObservations.Sum(Function(v) (v - m) ^ 2)
            End Get
        End Property
        Public ReadOnly Property TotalSumOfSquares As Double
            Get
                Dim m = StatsFunctions.Mean(r.Observations)
                Return r.Observations.Sum(Function(v) (v - m) ^ 2)
            End Get
        End Property
        Public ReadOnly Property ModelDegreesOfFreedom As Integer
            Get
                Return r.NumberOfParameters - 1
            End Get
        End Property
        Public ReadOnly Property ErrorDegreesOfFreedom As Integer
            Get
                Return r.NumberOfObservations - r.NumberOfParameters
            End Get
        End Property
        Public ReadOnly Property MeanSquaredRegression As Double
            Get
                Return RegressionSumOfSquares / ModelDegreesOfFreedom
            End Get
        End Property
        Public ReadOnly Property MeanSquaredResidual As Double
            Get
                Return ResidualSumOfSquares / ErrorDegreesOfFreedom
            End Get
        End Property
        Public ReadOnly Property FStatistic As Double
            Get
                Return MeanSquaredRegression / MeanSquaredResidual
            End Get
        End Property
        Public ReadOnly Property FStatisticPValue As Double
            Get
                Return HypothesisTest.FUpper(ModelDegreesOfFreedom, ErrorDegreesOfFreedom, FStatistic)
            End Get
        End Property
        Public ReadOnly Property RSquared As Double
            Get
                Return RegressionSumOfSquares / TotalSumOfSquares
            End Get
        End Property
        Public ReadOnly Property AdjustedRsquared As Double
            Get
                Return 1 - (1 - RSquared) * (r.NumberOfObservations - 1) / ErrorDegreesOfFreedom
            End Get
        End Property
    End Class

    ''' <summary>Principal components of the columns of a frame (optionally centered and scaled to unit variance),
    ''' from the eigen decomposition of their covariance matrix; components in decreasing order of variance.</summary>
    Public Class DoublePCA
        Public ReadOnly Property Loadings As DoubleMatrix
        Public ReadOnly Property Eigenvalues As DoubleVector
        Public ReadOnly Property Scores As DoubleMatrix
        Public ReadOnly Property Means As DoubleVector
        Public ReadOnly Property Scale As DoubleVector
        Public Sub New(data As DataFrame, center As Boolean, scale As Boolean)
            Me.New(data.ToDoubleMatrix, center, scale)
        End Sub
        Public Sub New(data As DoubleMatrix, center As Boolean, scale As Boolean)
            Dim n = data.Rows, p = data.Cols
            If n < 2 OrElse p < 1 Then Throw New InvalidArgumentException("PCA needs at least two observations.")
            _Means = New DoubleVector(Enumerable.Range(0, p).Select(Function(j) If(center, data.Col(j).Sum / n, 0)))
            _Scale = New DoubleVector(Enumerable.Range(0, p).Select(Function(j) If(scale, StatsFunctions.StandardDeviation(data.Col(j), BiasType.Unbiased), 1)))
            Dim x = Matrix(Of Double).Build.Dense(n, p, Function(i, j) (data(i, j) - Means(j)) / Me.Scale(j))
            Dim cov = x.TransposeThisAndMultiply(x) / (n - 1)
            Dim evd = cov.Evd(Symmetricity.Symmetric)
            Dim order = Enumerable.Range(0, p).OrderByDescending(Function(j) evd.EigenValues(j).Real).ToArray
            Dim v = Matrix(Of Double).Build.Dense(p, p, Function(i, j) evd.EigenVectors(i, order(j)))
            For j = 0 To p - 1
                Dim col = v.Column(j)
                If col(col.AbsoluteMaximumIndex) < 0 Then v.SetColumn(j, -col)
            Next
            _Loadings = New DoubleMatrix(v)
            _Eigenvalues = New DoubleVector(order.Select(Function(j) Math.Max(evd.EigenValues(j).Real, 0)))
            _Scores = New DoubleMatrix(x * v)
        End Sub
        Public ReadOnly Property NumberOfObservations As Integer
            Get
                Return Scores.Rows
            End Get
        End Property
        Public ReadOnly Property NumberOfVariables As Integer
            Get
                Return Loadings.Rows
            End Get
        End Property
        Public ReadOnly Property VarianceProportions As DoubleVector
            Get
                Return Eigenvalues / Eigenvalues.Sum
            End Get
        End Property
    End Class

    ''' <summary>Distances between two observations.</summary>
    Public Class Distance
        Public Delegate Function [Function](x As DoubleVector, y As DoubleVector) As Double
        Public Shared ReadOnly EuclideanFunction As [Function] = Function(x, y) Math.Sqrt(x.Zip(y, Function(a, b) (a - b) ^ 2).Sum)
        Public Shared ReadOnly SquaredEuclideanFunction As [Function] = Function(x, y) x.Zip(y, Function(a, b) (a - b) ^ 2).Sum
        Public Shared ReadOnly CityBlockFunction As [Function] = Function(x, y) x.Zip(y, Function(a, b) Math.Abs(a - b)).Sum
        Public Shared ReadOnly MaximumFunction As [Function] = Function(x, y) x.Zip(y, Function(a, b) Math.Abs(a - b)).Max
        ''' <summary>(sum |x - y|^p)^(1/r).</summary>
        Public Shared Function PowerFunction(p As Double, r As Double) As [Function]
            Return Function(x, y) Math.Pow(x.Zip(y, Function(a, b) Math.Pow(Math.Abs(a - b), p)).Sum, 1 / r)
        End Function
    End Class

    ''' <summary>Distance from a cluster k to the merge of clusters i and j (Lance-Williams update), given the sizes
    ''' and the distances d(k, i), d(k, j), d(i, j). Ward, centroid and median work on squared distances.</summary>
    Public Class Linkage
        Public Delegate Function [Function](ni As Integer, nj As Integer, nk As Integer, dki As Double, dkj As Double, dij As Double) As Double
        Public Shared ReadOnly SingleFunction As [Function] = Function(ni, nj, nk, dki, dkj, dij) Math.Min(dki, dkj)
        Public Shared ReadOnly CompleteFunction As [Function] = Function(ni, nj, nk, dki, dkj, dij) Math.Max(dki, dkj)
        Public Shared ReadOnly UnweightedAverageFunction As [Function] = Function(ni, nj, nk, dki, dkj, dij) (ni * dki + nj * dkj) / (ni + nj)
        Public Shared ReadOnly WeightedAverageFunction As [Function] = Function(ni, nj, nk, dki, dkj, dij) (dki + dkj) / 2
        Public Shared ReadOnly CentroidFunction As [Function] = Function(ni, nj, nk, dki, dkj, dij) Math.Sqrt(Math.Max(0, (ni * dki * dki + nj * dkj * dkj) / (ni + nj) - ni * nj * dij * dij / ((ni + nj) ^ 2)))
        Public Shared ReadOnly MedianFunction As [Function] = Function(ni, nj, nk, dki, dkj, dij) Math.Sqrt(Math.Max(0, dki * dki / 2 + dkj * dkj / 2 - dij * dij / 4))
        Public Shared ReadOnly WardFunction As [Function] = Function(ni, nj, nk, dki, dkj, dij) Math.Sqrt(Math.Max(0, ((ni + nk) * dki * dki + (nj + nk) * dkj * dkj - nk * dij * dij) / (ni + nj + nk)))
    End Class

    ''' <summary>Cluster membership of each observation (0-based cluster numbers).</summary>
    Public Class ClusterSet
        Public ReadOnly Property Clusters As Integer()
        Public Sub New(clusters As Integer())
            _Clusters = clusters
        End Sub
        Public ReadOnly Property NumberOfClusters As Integer
            Get
                Return Clusters.Distinct.Count
            End Get
        End Property
        Public ReadOnly Property N As Integer
            Get
                Return Clusters.Length
            End Get
        End Property
    End Class

    ''' <summary>Agglomerative hierarchical clustering of the rows. Linkages has one row per merge: the two clusters
    ''' joined (observations are 0 to N-1, the cluster made by merge m is N+m) and their distance. Distances and
    ''' CopheneticDistances list the pairs (0,1), (0,2), ..., (1,2), ...</summary>
    Public Class ClusterAnalysis
        Implements ICloneable
        Public Shared DefaultDistanceFunction As Distance.Function = Distance.EuclideanFunction
        Public Shared DefaultLinkageFunction As Linkage.Function = Linkage.SingleFunction
        Public ReadOnly Property Distances As DoubleVector
        Public ReadOnly Property Linkages As DoubleMatrix
        Public ReadOnly Property CopheneticDistances As DoubleVector
        Public Sub New()
        End Sub
        Public Sub New(data As DataFrame)
            Me.New(data.ToDoubleMatrix, DefaultDistanceFunction, DefaultLinkageFunction)
        End Sub
        Public Sub New(data As DataFrame, dist As Distance.Function, link As Linkage.Function)
            Me.New(data.ToDoubleMatrix, dist, link)
        End Sub
        Public Sub New(data As DoubleMatrix, dist As Distance.Function, link As Linkage.Function)
            Update(data, dist, link)
        End Sub
        Public ReadOnly Property N As Integer
            Get
                Return If(Linkages Is Nothing, 0, Linkages.Rows + 1)
            End Get
        End Property
        Private Shared Function Pair(n As Integer, i As Integer, j As Integer) As Integer
            If i > j Then Dim t = i : i = j : j = t
            Return i * n - i * (i + 1) \ 2 + (j - i - 1)
        End Function
        Public Sub Update(data As DoubleMatrix, dist As Distance.Function, link As Linkage.Function)
            Dim n = data.Rows
            If n < 2 Then Throw New InvalidArgumentException("Clustering needs at least two observations.")
            Dim rows = Enumerable.Range(0, n).Select(Function(i) data.Row(i)).ToArray
            Dim dv As New DoubleVector(n * (n - 1) \ 2)
            For i = 0 To n - 1
                For j = i + 1 To n - 1
                    dv(Pair(n, i, j)) = dist(rows(i), rows(j))
                Next
            Next
            _Distances = dv
            ' Active clusters: id, size, members; d holds the current distances between active clusters.
            Dim ids = Enumerable.Range(0, n).ToList, sizes = Enumerable.Repeat(1, n).ToList
            Dim members = Enumerable.Range(0, n).Select(Function(i) New List(Of Integer) From {i}).ToList
            Dim d(n - 1, n - 1) As Double
            For i = 0 To n - 1
                For j = 0 To n - 1
                    d(i, j) = If(i = j, 0, dv(Pair(n, i, j)))
                Next
            Next
            Dim slot = Enumerable.Range(0, n).ToList
            Dim lk As New DoubleMatrix(n - 1, 3)
            Dim coph As New DoubleVector(n * (n - 1) \ 2)
            For m = 0 To n - 2
                Dim bi = 0, bj = 1, best = Double.PositiveInfinity
                For a = 0 To slot.Count - 1
                    For b = a + 1 To slot.Count - 1
                        If d(slot(a), slot(b)) < best Then best = d(slot(a), slot(b)) : bi = a : bj = b
                    Next
                Next
                Dim si = slot(bi), sj = slot(bj)
                lk(m, 0) = Math.Min(ids(bi), ids(bj)) : lk(m, 1) = Math.Max(ids(bi), ids(bj)) : lk(m, 2) = best
                For Each u In members(bi)
                    For Each w In members(bj)
                        coph(Pair(n, u, w)) = best
                    Next
                Next
                For c = 0 To slot.Count - 1
                    If c = bi OrElse c = bj Then Continue For
                    Dim sk = slot(c)
                    Dim nd = link(sizes(bi), sizes(bj), sizes(c), d(sk, si), d(sk, sj), best)
                    d(sk, si) = nd : d(si, sk) = nd
                Next
                ids(bi) = n + m : sizes(bi) += sizes(bj) : members(bi).AddRange(members(bj))
                slot.RemoveAt(bj) : ids.RemoveAt(bj) : sizes.RemoveAt(bj) : members.RemoveAt(bj)
            Next
            _Linkages = lk
            _CopheneticDistances = coph
        End Sub
        ''' <summary>The partition into k clusters.</summary>
        Public Function CutTree(k As Integer) As ClusterSet
            Return Cut(Math.Max(N - Math.Max(k, 1), 0))
        End Function
        ''' <summary>The partition made by the merges at distances up to height.</summary>
        Public Function CutTree(height As Double) As ClusterSet
            Dim m = 0
            Do While m < N - 1 AndAlso Linkages(m, 2) <= height
                m += 1
            Loop
            Return Cut(m)
        End Function
        ''' <summary>Clusters after the first m merges, numbered in order of their first observation.</summary>
        Private Function Cut(m As Integer) As ClusterSet
            Dim parent = Enumerable.Range(0, 2 * N).ToArray
            For i = 0 To m - 1
                parent(CInt(Linkages(i, 0))) = N + i : parent(CInt(Linkages(i, 1))) = N + i
            Next
            Dim root = Function(x As Integer)
                           Do While parent(x) <> x
                               x = parent(x)
                           Loop
                           Return x
                       End Function
            Dim roots = Enumerable.Range(0, N).Select(Function(i) root(i)).ToArray
            Dim order = roots.Distinct.ToList
            Return New ClusterSet(roots.Select(Function(r) order.IndexOf(r)).ToArray)
        End Function
        Public Function Clone() As ClusterAnalysis
            Return DirectCast(MemberwiseClone(), ClusterAnalysis)
        End Function
        Private Function CloneObject() As Object Implements ICloneable.Clone
            Return Clone()
        End Function
    End Class
End Namespace
