' Stands in for the numerical library's core namespace (CenterSpace.NMath.Core): DoubleVector, DoubleMatrix,
' NMathFunctions, random number generators and the library's exceptions. Linear algebra goes to MathNet.Numerics.
Imports MathNet.Numerics.LinearAlgebra

Namespace CenterSpace.NMath.Core

    Public Class InvalidArgumentException
        Inherits ArgumentException
        Public Sub New()
        End Sub
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class MismatchedSizeException
        Inherits InvalidArgumentException
        Public Sub New()
        End Sub
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(operation As String, rows1 As Integer, cols1 As Integer, rows2 As Integer, cols2 As Integer)
            MyBase.New(String.Format("{0}: {1}x{2} and {3}x{4} do not match.", operation, rows1, cols1, rows2, cols2))
        End Sub
    End Class

    Public Enum DoubleVectorFormatOptions
        [Default]
    End Enum
    Public Enum DoubleMatrixFormatOptions
        [Default]
    End Enum

    ''' <summary>A vector of doubles.</summary>
    Public Class DoubleVector
        Implements IEnumerable(Of Double), ICloneable
        Friend d As Double()

        Public Sub New()
            d = {}
        End Sub
        Public Sub New(length As Integer)
            ReDim d(length - 1)
        End Sub
        Public Sub New(length As Integer, value As Double)
            d = Enumerable.Repeat(value, length).ToArray
        End Sub
        Public Sub New(ParamArray values As Double())
            d = CType(values.Clone, Double())
        End Sub
        Public Sub New(values As IEnumerable(Of Double))
            d = values.ToArray
        End Sub
        ''' <summary>The values of the table's first column that does not hold row keys.</summary>
        Public Sub New(table As DataTable)
            Dim key = Stats.DataFrame.KeyColumn(table)
            Dim col = table.Columns.Cast(Of DataColumn).FirstOrDefault(Function(c) c IsNot key)
            d = If(col Is Nothing, New Double() {}, table.Rows.Cast(Of DataRow).Select(Function(r) Num(r(col))).ToArray)
        End Sub

        ''' <summary>A table cell as a number: empty is NaN, text that is not a number is an InvalidArgumentException.</summary>
        Friend Shared Function Num(v As Object) As Double
            Dim x = Stats.IDFColumn.ToDbl(v)
            If Double.IsNaN(x) AndAlso v IsNot Nothing AndAlso v IsNot DBNull.Value AndAlso TypeOf v Is String AndAlso CStr(v).Trim <> "" AndAlso CStr(v).Trim <> "NaN" Then
                Throw New InvalidArgumentException("Not a number: " & CStr(v))
            End If
            Return x
        End Function
        Public ReadOnly Property Length As Integer
            Get
                Return d.Length
            End Get
        End Property
        Default Public Property Item(i As Integer) As Double
            Get
                Return d(i)
            End Get
            Set(value As Double)
                d(i) = value
            End Set
        End Property
        Public Function ToArray() As Double()
            Return CType(d.Clone, Double())
        End Function
        Public Function Clone() As DoubleVector
            Return New DoubleVector(d)
        End Function
        Private Function CloneObject() As Object Implements ICloneable.Clone
            Return Clone()
        End Function
        ''' <summary>Appends the values in place.</summary>
        Public Function Append(v As DoubleVector) As DoubleVector
            d = d.Concat(v.d).ToArray
            Return Me
        End Function
        Public Function Append(x As Double) As DoubleVector
            d = d.Concat({x}).ToArray
            Return Me
        End Function
        ''' <summary>Changes the length in place, keeping the leading values.</summary>
        Public Function Resize(n As Integer) As DoubleVector
            Array.Resize(d, n)
            Return Me
        End Function
        ''' <summary>A reversed copy.</summary>
        Public Function Reverse() As DoubleVector
            Return New DoubleVector(d.Reverse)
        End Function
        Public Function Sum() As Double
            Return d.Sum
        End Function
        Public Function OneNorm() As Double
            Return d.Sum(Function(x) Math.Abs(x))
        End Function
        Public Function TwoNormSquared() As Double
            Return d.Sum(Function(x) x * x)
        End Function
        Public Function TwoNorm() As Double
            Return Math.Sqrt(TwoNormSquared)
        End Function
        Public Function InfinityNorm() As Double
            Return If(d.Length = 0, 0, d.Max(Function(x) Math.Abs(x)))
        End Function
        Public Function ToDataTable() As DataTable
            Dim t As New DataTable
            t.Columns.Add("0", GetType(Double))
            For Each x In d
                t.Rows.Add(x)
            Next
            Return t
        End Function
        Public Overrides Function ToString() As String
            Return "[" & String.Join(" ", d.Select(Function(x) x.ToString)) & "]"
        End Function
        Public Function GetEnumerator() As IEnumerator(Of Double) Implements IEnumerable(Of Double).GetEnumerator
            Return CType(d, IEnumerable(Of Double)).GetEnumerator
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return d.GetEnumerator
        End Function

        Private Shared Function Zip(a As DoubleVector, b As DoubleVector, f As Func(Of Double, Double, Double)) As DoubleVector
            If a.Length <> b.Length Then Throw New MismatchedSizeException("Vector lengths differ.")
            Return New DoubleVector(a.d.Zip(b.d, f))
        End Function
        Private Shared Function Map(a As DoubleVector, f As Func(Of Double, Double)) As DoubleVector
            Return New DoubleVector(a.d.Select(f))
        End Function
        Public Shared Function Add(a As DoubleVector, b As DoubleVector) As DoubleVector
            Return Zip(a, b, Function(x, y) x + y)
        End Function
        Public Shared Function Add(a As DoubleVector, s As Double) As DoubleVector
            Return Map(a, Function(x) x + s)
        End Function
        Public Shared Function Add(s As Double, a As DoubleVector) As DoubleVector
            Return Map(a, Function(x) s + x)
        End Function
        Public Shared Function Subtract(a As DoubleVector, b As DoubleVector) As DoubleVector
            Return Zip(a, b, Function(x, y) x - y)
        End Function
        Public Shared Function Subtract(a As DoubleVector, s As Double) As DoubleVector
            Return Map(a, Function(x) x - s)
        End Function
        Public Shared Function Subtract(s As Double, a As DoubleVector) As DoubleVector
            Return Map(a, Function(x) s - x)
        End Function
        Public Shared Function Multiply(a As DoubleVector, b As DoubleVector) As DoubleVector
            Return Zip(a, b, Function(x, y) x * y)
        End Function
        Public Shared Function Multiply(a As DoubleVector, s As Double) As DoubleVector
            Return Map(a, Function(x) x * s)
        End Function
        Public Shared Function Multiply(s As Double, a As DoubleVector) As DoubleVector
            Return Map(a, Function(x) s * x)
        End Function
        Public Shared Function Divide(a As DoubleVector, b As DoubleVector) As DoubleVector
            Return Zip(a, b, Function(x, y) x / y)
        End Function
        Public Shared Function Divide(a As DoubleVector, s As Double) As DoubleVector
            Return Map(a, Function(x) x / s)
        End Function
        Public Shared Function Divide(s As Double, a As DoubleVector) As DoubleVector
            Return Map(a, Function(x) s / x)
        End Function
        Public Shared Function Negate(a As DoubleVector) As DoubleVector
            Return Map(a, Function(x) -x)
        End Function
        Public Shared Function Increment(a As DoubleVector) As DoubleVector
            Return Map(a, Function(x) x + 1)
        End Function
        Public Shared Function Decrement(a As DoubleVector) As DoubleVector
            Return Map(a, Function(x) x - 1)
        End Function
        Public Shared Operator +(a As DoubleVector, b As DoubleVector) As DoubleVector
            Return Add(a, b)
        End Operator
        Public Shared Operator +(a As DoubleVector, s As Double) As DoubleVector
            Return Add(a, s)
        End Operator
        Public Shared Operator -(a As DoubleVector, b As DoubleVector) As DoubleVector
            Return Subtract(a, b)
        End Operator
        Public Shared Operator -(a As DoubleVector, s As Double) As DoubleVector
            Return Subtract(a, s)
        End Operator
        Public Shared Operator -(s As Double, a As DoubleVector) As DoubleVector
            Return Subtract(s, a)
        End Operator
        Public Shared Operator -(a As DoubleVector) As DoubleVector
            Return Negate(a)
        End Operator
        Public Shared Operator *(a As DoubleVector, b As DoubleVector) As DoubleVector
            Return Multiply(a, b)
        End Operator
        Public Shared Operator *(a As DoubleVector, s As Double) As DoubleVector
            Return Multiply(a, s)
        End Operator
        Public Shared Operator *(s As Double, a As DoubleVector) As DoubleVector
            Return Multiply(s, a)
        End Operator
        Public Shared Operator /(a As DoubleVector, b As DoubleVector) As DoubleVector
            Return Divide(a, b)
        End Operator
        Public Shared Operator /(a As DoubleVector, s As Double) As DoubleVector
            Return Divide(a, s)
        End Operator
        Public Shared Operator /(s As Double, a As DoubleVector) As DoubleVector
            Return Divide(s, a)
        End Operator
    End Class

    ''' <summary>A dense matrix of doubles.</summary>
    Public Class DoubleMatrix
        Implements ICloneable
        Friend d As Double(,)

        Public Sub New()
            ReDim d(-1, -1)
        End Sub
        Public Sub New(rows As Integer, cols As Integer)
            ReDim d(rows - 1, cols - 1)
        End Sub
        Public Sub New(rows As Integer, cols As Integer, value As Double)
            ReDim d(rows - 1, cols - 1)
            For i = 0 To rows - 1
                For j = 0 To cols - 1
                    d(i, j) = value
                Next
            Next
        End Sub
        Public Sub New(values As Double(,))
            d = CType(values.Clone, Double(,))
        End Sub
        ''' <summary>A one-column matrix of the vector.</summary>
        Public Sub New(v As DoubleVector)
            ReDim d(v.Length - 1, 0)
            For i = 0 To v.Length - 1
                d(i, 0) = v(i)
            Next
        End Sub
        ''' <summary>The table's columns (but a row key column) as matrix columns.</summary>
        Public Sub New(table As DataTable)
            Dim key = Stats.DataFrame.KeyColumn(table)
            Dim cols = table.Columns.Cast(Of DataColumn).Where(Function(c) c IsNot key).ToArray
            ReDim d(table.Rows.Count - 1, cols.Length - 1)
            For i = 0 To table.Rows.Count - 1
                For j = 0 To cols.Length - 1
                    d(i, j) = DoubleVector.Num(table.Rows(i)(cols(j)))
                Next
            Next
        End Sub
        Friend Sub New(m As Matrix(Of Double))
            d = m.ToArray
        End Sub
        Friend Function ToMathNet() As Matrix(Of Double)
            Return Matrix(Of Double).Build.DenseOfArray(d)
        End Function

        Public ReadOnly Property Rows As Integer
            Get
                Return d.GetLength(0)
            End Get
        End Property
        Public ReadOnly Property Cols As Integer
            Get
                Return d.GetLength(1)
            End Get
        End Property
        Default Public Property Item(i As Integer, j As Integer) As Double
            Get
                Return d(i, j)
            End Get
            Set(value As Double)
                d(i, j) = value
            End Set
        End Property
        ''' <summary>
        ''' Row gives back a new vector holding a copy of row i, so writing to it leaves the matrix
        ''' unchanged. In NMath, Row returns a vector view that shares its data with the matrix, so
        ''' writes through it show up in the matrix.
        ''' </summary>
        Public Function Row(i As Integer) As DoubleVector
            Return New DoubleVector(Enumerable.Range(0, Cols).Select(Function(j) d(i, j)))
        End Function
        ''' <summary>
        ''' Col gives back a copy of column j, so setting its items does not change the matrix. In
        ''' NMath, Col returns a view that shares storage with the matrix.
        ''' </summary>
        Public Function Col(j As Integer) As DoubleVector
            Return New DoubleVector(Enumerable.Range(0, Rows).Select(Function(i) d(i, j)))
        End Function
        ''' <summary>
        ''' Diagonal copies the main diagonal, which has min(Rows, Cols) entries. In NMath, Diagonal
        ''' returns a view of the matrix's own data, so a write there would change the matrix.
        ''' </summary>
        Public Function Diagonal() As DoubleVector
            Return New DoubleVector(Enumerable.Range(0, Math.Min(Rows, Cols)).Select(Function(i) d(i, i)))
        End Function
        Public Function Transpose() As DoubleMatrix
            Dim t As New DoubleMatrix(Cols, Rows)
            For i = 0 To Rows - 1
                For j = 0 To Cols - 1
                    t.d(j, i) = d(i, j)
                Next
            Next
            Return t
        End Function
        Public Function Clone() As DoubleMatrix
            Return New DoubleMatrix(d)
        End Function
        Private Function CloneObject() As Object Implements ICloneable.Clone
            Return Clone()
        End Function
        Public Function ToArray() As Double(,)
            Return CType(d.Clone, Double(,))
        End Function
        Public Function OneNorm() As Double
            Return If(Cols = 0, 0, Enumerable.Range(0, Cols).Max(Function(j) Col(j).OneNorm))
        End Function
        Public Function InfinityNorm() As Double
            Return If(Rows = 0, 0, Enumerable.Range(0, Rows).Max(Function(i) Row(i).OneNorm))
        End Function
        Public Function ToDataTable() As DataTable
            Dim t As New DataTable
            For j = 0 To Cols - 1
                t.Columns.Add(j.ToString, GetType(Double))
            Next
            For i = 0 To Rows - 1
                t.Rows.Add(Row(i).ToArray.Cast(Of Object).ToArray)
            Next
            Return t
        End Function
        Public Overrides Function ToString() As String
            Return String.Join(vbCrLf, Enumerable.Range(0, Rows).Select(Function(i) Row(i).ToString))
        End Function

        Private Function Map(f As Func(Of Double, Double)) As DoubleMatrix
            Dim r As New DoubleMatrix(Rows, Cols)
            For i = 0 To Rows - 1
                For j = 0 To Cols - 1
                    r.d(i, j) = f(d(i, j))
                Next
            Next
            Return r
        End Function
        Private Shared Function Zip(a As DoubleMatrix, b As DoubleMatrix, f As Func(Of Double, Double, Double)) As DoubleMatrix
            If a.Rows <> b.Rows OrElse a.Cols <> b.Cols Then Throw New MismatchedSizeException("Matrix sizes differ.")
            Dim r As New DoubleMatrix(a.Rows, a.Cols)
            For i = 0 To a.Rows - 1
                For j = 0 To a.Cols - 1
                    r.d(i, j) = f(a.d(i, j), b.d(i, j))
                Next
            Next
            Return r
        End Function
        Public Shared Function Add(a As DoubleMatrix, b As DoubleMatrix) As DoubleMatrix
            Return Zip(a, b, Function(x, y) x + y)
        End Function
        Public Shared Function Add(a As DoubleMatrix, s As Double) As DoubleMatrix
            Return a.Map(Function(x) x + s)
        End Function
        Public Shared Function Subtract(a As DoubleMatrix, b As DoubleMatrix) As DoubleMatrix
            Return Zip(a, b, Function(x, y) x - y)
        End Function
        Public Shared Function Subtract(a As DoubleMatrix, s As Double) As DoubleMatrix
            Return a.Map(Function(x) x - s)
        End Function
        ''' <summary>Element by element.</summary>
        Public Shared Function Multiply(a As DoubleMatrix, b As DoubleMatrix) As DoubleMatrix
            Return Zip(a, b, Function(x, y) x * y)
        End Function
        Public Shared Function Multiply(a As DoubleMatrix, s As Double) As DoubleMatrix
            Return a.Map(Function(x) x * s)
        End Function
        Public Shared Function Multiply(s As Double, a As DoubleMatrix) As DoubleMatrix
            Return a.Map(Function(x) x * s)
        End Function
        Public Shared Function Divide(a As DoubleMatrix, b As DoubleMatrix) As DoubleMatrix
            Return Zip(a, b, Function(x, y) x / y)
        End Function
        Public Shared Function Divide(a As DoubleMatrix, s As Double) As DoubleMatrix
            Return a.Map(Function(x) x / s)
        End Function
        Public Shared Function Negate(a As DoubleMatrix) As DoubleMatrix
            Return a.Map(Function(x) -x)
        End Function
        Public Shared Function Increment(a As DoubleMatrix) As DoubleMatrix
            Return a.Map(Function(x) x + 1)
        End Function
        Public Shared Function Decrement(a As DoubleMatrix) As DoubleMatrix
            Return a.Map(Function(x) x - 1)
        End Function
        Public Shared Operator +(a As DoubleMatrix, b As DoubleMatrix) As DoubleMatrix
            Return Add(a, b)
        End Operator
        Public Shared Operator -(a As DoubleMatrix, b As DoubleMatrix) As DoubleMatrix
            Return Subtract(a, b)
        End Operator
        Public Shared Operator *(a As DoubleMatrix, s As Double) As DoubleMatrix
            Return Multiply(a, s)
        End Operator
        Public Shared Operator /(a As DoubleMatrix, s As Double) As DoubleMatrix
            Return Divide(a, s)
        End Operator
    End Class

    ''' <summary>Functions on vectors and matrices.</summary>
    Public Class NMathFunctions
        Public Delegate Function DoubleUnaryFunction(x As Double) As Double
        ''' <summary>Matrix product.</summary>
        Public Shared Function Product(a As DoubleMatrix, b As DoubleMatrix) As DoubleMatrix
            If a.Cols <> b.Rows Then Throw New MismatchedSizeException("Matrix sizes do not fit a product.")
            Return New DoubleMatrix(a.ToMathNet * b.ToMathNet)
        End Function
        Public Shared Function Product(a As DoubleMatrix, v As DoubleVector) As DoubleVector
            Return New DoubleVector((a.ToMathNet * Vector(Of Double).Build.DenseOfArray(v.d)).ToArray)
        End Function
        Public Shared Function Inverse(a As DoubleMatrix) As DoubleMatrix
            Return New DoubleMatrix(a.ToMathNet.Inverse)
        End Function
        Public Shared Function Determinant(a As DoubleMatrix) As Double
            Return a.ToMathNet.Determinant
        End Function
        Public Shared Function Sqrt(v As DoubleVector) As DoubleVector
            Return New DoubleVector(v.d.Select(Function(x) Math.Sqrt(x)))
        End Function
        Public Shared Function Sum(v As DoubleVector) As Double
            Return v.d.Sum
        End Function
        Public Shared Function MaxValue(v As DoubleVector) As Double
            Return v.d.Max
        End Function
        Public Shared Function NaNMedian(v As DoubleVector) As Double
            Return Stats.StatsFunctions.Median(New DoubleVector(v.d.Where(Function(x) Not Double.IsNaN(x))))
        End Function
    End Class

    ''' <summary>Coefficients of a polynomial, lowest degree first.</summary>
    Public Class Polynomial
        Public Property Coeff As DoubleVector
        Public Sub New(coefficients As DoubleVector)
            Coeff = coefficients
        End Sub
    End Class

    ''' <summary>Random deviates of a distribution, from System.Random (seeded when a seed is given).</summary>
    Public MustInherit Class RandomNumberGenerator
        Protected rng As Random
        Protected Sub New(seed As Integer?)
            rng = If(seed.HasValue, New Random(seed.Value), New Random)
        End Sub
        Protected MustOverride Function Draw() As Double
        Public Sub Fill(v As DoubleVector)
            For i = 0 To v.Length - 1
                v(i) = Draw()
            Next
        End Sub
        Public Sub Fill(a As Double())
            For i = 0 To a.Length - 1
                a(i) = Draw()
            Next
        End Sub
    End Class

    Public Class RandGenNormal
        Inherits RandomNumberGenerator
        Private ReadOnly m As Double, v As Double
        ''' <summary>Mean and variance (as the random numbers dialog asks them).</summary>
        Public Sub New(mean As Double, variance As Double, Optional seed As Integer? = Nothing)
            MyBase.New(seed) : m = mean : v = variance
        End Sub
        Protected Overrides Function Draw() As Double
            Return MathNet.Numerics.Distributions.Normal.Sample(rng, m, Math.Sqrt(v))
        End Function
    End Class
    Public Class RandGenLogNormal
        Inherits RandomNumberGenerator
        Private ReadOnly m As Double, v As Double
        ''' <summary>Mean and variance of the logarithm.</summary>
        Public Sub New(mean As Double, variance As Double, Optional seed As Integer? = Nothing)
            MyBase.New(seed) : m = mean : v = variance
        End Sub
        Protected Overrides Function Draw() As Double
            Return MathNet.Numerics.Distributions.LogNormal.Sample(rng, m, Math.Sqrt(v))
        End Function
    End Class
    Public Class RandGenUniform
        Inherits RandomNumberGenerator
        Private ReadOnly a As Double, b As Double
        Public Sub New(lower As Double, upper As Double, Optional seed As Integer? = Nothing)
            MyBase.New(seed) : a = lower : b = upper
        End Sub
        Protected Overrides Function Draw() As Double
            Return a + (b - a) * rng.NextDouble
        End Function
    End Class
    Public Class RandGenExponential
        Inherits RandomNumberGenerator
        Private ReadOnly l As Double
        ''' <summary>Rate lambda.</summary>
        Public Sub New(lambda As Double, Optional seed As Integer? = Nothing)
            MyBase.New(seed) : l = lambda
        End Sub
        Protected Overrides Function Draw() As Double
            Return MathNet.Numerics.Distributions.Exponential.Sample(rng, l)
        End Function
    End Class
    Public Class RandGenGamma
        Inherits RandomNumberGenerator
        Private ReadOnly k As Double, th As Double
        ''' <summary>Shape and scale.</summary>
        Public Sub New(shape As Double, scale As Double, Optional seed As Integer? = Nothing)
            MyBase.New(seed) : k = shape : th = scale
        End Sub
        Protected Overrides Function Draw() As Double
            Return MathNet.Numerics.Distributions.Gamma.Sample(rng, k, 1 / th)
        End Function
    End Class
    Public Class RandGenBeta
        Inherits RandomNumberGenerator
        Private ReadOnly a As Double, b As Double
        Public Sub New(alpha As Double, beta As Double, Optional seed As Integer? = Nothing)
            MyBase.New(seed) : a = alpha : b = beta
        End Sub
        Protected Overrides Function Draw() As Double
            Return MathNet.Numerics.Distributions.Beta.Sample(rng, a, b)
        End Function
    End Class
    Public Class RandGenBinomial
        Inherits RandomNumberGenerator
        Private ReadOnly n As Integer, p As Double
        Public Sub New(trials As Integer, probability As Double, Optional seed As Integer? = Nothing)
            MyBase.New(seed) : n = trials : p = probability
        End Sub
        Protected Overrides Function Draw() As Double
            Return MathNet.Numerics.Distributions.Binomial.Sample(rng, p, n)
        End Function
    End Class
    Public Class RandGenPoisson
        Inherits RandomNumberGenerator
        Private ReadOnly l As Double
        Public Sub New(mean As Double, Optional seed As Integer? = Nothing)
            MyBase.New(seed) : l = mean
        End Sub
        Protected Overrides Function Draw() As Double
            Return MathNet.Numerics.Distributions.Poisson.Sample(rng, l)
        End Function
    End Class
    Public Class RandGenGeometric
        Inherits RandomNumberGenerator
        Private ReadOnly p As Double
        ''' <summary>Number of failures before the first success, success probability p.</summary>
        Public Sub New(probability As Double, Optional seed As Integer? = Nothing)
            MyBase.New(seed) : p = probability
        End Sub
        Protected Overrides Function Draw() As Double
            Return MathNet.Numerics.Distributions.Geometric.Sample(rng, p) - 1
        End Function
    End Class
    Public Class RandGenPareto
        Inherits RandomNumberGenerator
        Private ReadOnly a As Double
        ''' <summary>Shape a, scale 1.</summary>
        Public Sub New(shape As Double, Optional seed As Integer? = Nothing)
            MyBase.New(seed) : a = shape
        End Sub
        Protected Overrides Function Draw() As Double
            Return MathNet.Numerics.Distributions.Pareto.Sample(rng, 1, a)
        End Function
    End Class
    Public Class RandGenTriangular
        Inherits RandomNumberGenerator
        Private ReadOnly a As Double, b As Double, c As Double
        ''' <summary>Lower bound, upper bound and mode.</summary>
        Public Sub New(lower As Double, upper As Double, mode As Double, Optional seed As Integer? = Nothing)
            MyBase.New(seed) : a = lower : c = mode : b = upper
        End Sub
        Protected Overrides Function Draw() As Double
            Return MathNet.Numerics.Distributions.Triangular.Sample(rng, a, b, c)
        End Function
    End Class
    Public Class RandGenWeibull
        Inherits RandomNumberGenerator
        Private ReadOnly k As Double, l As Double
        ''' <summary>Scale and shape.</summary>
        Public Sub New(scale As Double, shape As Double, Optional seed As Integer? = Nothing)
            MyBase.New(seed) : k = shape : l = scale
        End Sub
        Protected Overrides Function Draw() As Double
            Return MathNet.Numerics.Distributions.Weibull.Sample(rng, k, l)
        End Function
    End Class
End Namespace
