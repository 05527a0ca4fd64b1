' Stands in for the probability distributions of the statistics library (CenterSpace.NMath.Stats.*Distribution):
' density, cumulative and inverse cumulative functions, handed on to MathNet.Numerics.
Imports MathNet.Numerics.Distributions

Namespace CenterSpace.NMath.Stats

    Public MustInherit Class ProbabilityDistribution
        Friend c As IContinuousDistribution
        Friend d As IDiscreteDistribution
        Protected Sub Check(ok As Boolean, what As String)
            If Not ok Then Throw New InvalidArgumentException("Invalid distribution parameter: " & what)
        End Sub
        Public Overridable Function PDF(x As Double) As Double
            If c IsNot Nothing Then Return c.Density(x)
            Return If(x = Math.Floor(x), d.Probability(CInt(x)), 0)
        End Function
        Public Overridable Function CDF(x As Double) As Double
            Return If(c IsNot Nothing, c.CumulativeDistribution(x), d.CumulativeDistribution(Math.Floor(x)))
        End Function
        ''' <summary>The x with CDF(x) = p; for a count distribution the smallest k with CDF(k) >= p.</summary>
        Public Overridable Function InverseCDF(p As Double) As Double
            If p < 0 OrElse p > 1 Then Throw New InvalidArgumentException("Probability must be in [0, 1].")
            If c IsNot Nothing Then
                Dim lo = c.Minimum, hi = c.Maximum
                If Double.IsInfinity(lo) Then
                    lo = -1
                    Do While c.CumulativeDistribution(lo) > p AndAlso lo > -1.0E+300 : lo *= 2 : Loop
                End If
                If Double.IsInfinity(hi) Then
                    hi = 1
                    Do While c.CumulativeDistribution(hi) < p AndAlso hi < 1.0E+300 : hi *= 2 : Loop
                End If
                For i = 1 To 200
                    Dim m = (lo + hi) / 2
                    If c.CumulativeDistribution(m) < p Then lo = m Else hi = m
                Next
                Return (lo + hi) / 2
            End If
            Dim k = d.Minimum
            Do While d.CumulativeDistribution(k) < p - 1.0E-12 AndAlso k < d.Maximum
                k += 1
            Loop
            Return k
        End Function
    End Class

    ''' <summary>Mean and variance.</summary>
    Public Class NormalDistribution
        Inherits ProbabilityDistribution
        Public Sub New()
            Me.New(0, 1)
        End Sub
        Public Sub New(mean As Double, variance As Double)
            Check(variance > 0, "variance") : c = New Normal(mean, Math.Sqrt(variance))
        End Sub
        Public Overrides Function InverseCDF(p As Double) As Double
            Return DirectCast(c, Normal).InverseCumulativeDistribution(p)
        End Function
    End Class
    Public Class TDistribution
        Inherits ProbabilityDistribution
        Public Sub New()
            Me.New(1)
        End Sub
        Public Sub New(df As Double)
            Check(df > 0, "degrees of freedom") : c = New StudentT(0, 1, df)
        End Sub
        Public Overrides Function InverseCDF(p As Double) As Double
            Return DirectCast(c, StudentT).InverseCumulativeDistribution(p)
        End Function
    End Class
    Public Class ChiSquareDistribution
        Inherits ProbabilityDistribution
        Public Sub New()
            Me.New(1)
        End Sub
        Public Sub New(df As Double)
            Check(df > 0, "degrees of freedom") : c = New ChiSquared(df)
        End Sub
        Public Overrides Function InverseCDF(p As Double) As Double
            Return DirectCast(c, ChiSquared).InverseCumulativeDistribution(p)
        End Function
    End Class
    Public Class FDistribution
        Inherits ProbabilityDistribution
        Public Sub New()
            Me.New(1, 1)
        End Sub
        Public Sub New(df1 As Double, df2 As Double)
            Check(df1 > 0 AndAlso df2 > 0, "degrees of freedom") : c = New FisherSnedecor(df1, df2)
        End Sub
        Public Overrides Function InverseCDF(p As Double) As Double
            Return DirectCast(c, FisherSnedecor).InverseCumulativeDistribution(p)
        End Function
    End Class
    Public Class BetaDistribution
        Inherits ProbabilityDistribution
        Public Sub New()
            Me.New(1, 1)
        End Sub
        Public Sub New(alpha As Double, beta As Double)
            Check(alpha > 0 AndAlso beta > 0, "alpha, beta") : c = New Beta(alpha, beta)
        End Sub
    End Class
    ''' <summary>Shape alpha and scale beta.</summary>
    Public Class GammaDistribution
        Inherits ProbabilityDistribution
        Public Sub New()
            Me.New(1, 1)
        End Sub
        Public Sub New(alpha As Double, beta As Double)
            Check(alpha > 0 AndAlso beta > 0, "alpha, beta") : c = New Gamma(alpha, 1 / beta)
        End Sub
    End Class
    ''' <summary>Rate lambda.</summary>
    Public Class ExponentialDistribution
        Inherits ProbabilityDistribution
        Public Sub New()
            Me.New(1)
        End Sub
        Public Sub New(lambda As Double)
            Check(lambda > 0, "lambda") : c = New Exponential(lambda)
        End Sub
    End Class
    Public Class LogisticDistribution
        Inherits ProbabilityDistribution
        Public Sub New()
            Me.New(0, 1)
        End Sub
        Public Sub New(location As Double, scale As Double)
            Check(scale > 0, "scale") : c = New Logistic(location, scale)
        End Sub
    End Class
    ''' <summary>Mean and standard deviation of the logarithm.</summary>
    Public Class LognormalDistribution
        Inherits ProbabilityDistribution
        Public Sub New()
            Me.New(0, 1)
        End Sub
        Public Sub New(mu As Double, sigma As Double)
            Check(sigma > 0, "sigma") : c = New LogNormal(mu, sigma)
        End Sub
    End Class
    ''' <summary>Lower bound, upper bound and mode.</summary>
    Public Class TriangularDistribution
        Inherits ProbabilityDistribution
        Public Sub New()
            Me.New(0, 1, 0.5)
        End Sub
        Public Sub New(lower As Double, upper As Double, mode As Double)
            Check(lower < upper AndAlso mode >= lower AndAlso mode <= upper, "bounds, mode") : c = New Triangular(lower, upper, mode)
        End Sub
    End Class
    Public Class UniformDistribution
        Inherits ProbabilityDistribution
        Public Sub New()
            Me.New(0, 1)
        End Sub
        Public Sub New(lower As Double, upper As Double)
            Check(lower < upper, "bounds") : c = New ContinuousUniform(lower, upper)
        End Sub
    End Class
    ''' <summary>Scale and shape.</summary>
    Public Class WeibullDistribution
        Inherits ProbabilityDistribution
        Public Sub New()
            Me.New(1, 1)
        End Sub
        Public Sub New(scale As Double, shape As Double)
            Check(scale > 0 AndAlso shape > 0, "scale, shape") : c = New Weibull(shape, scale)
        End Sub
    End Class
    ''' <summary>Number of trials and success probability.</summary>
    Public Class BinomialDistribution
        Inherits ProbabilityDistribution
        Public Sub New()
            Me.New(1, 0.5)
        End Sub
        Public Sub New(n As Integer, p As Double)
            Check(n >= 0 AndAlso p >= 0 AndAlso p <= 1, "n, p") : d = New Binomial(p, n)
        End Sub
    End Class
    ''' <summary>Number of failures before the n-th success, success probability p.</summary>
    Public Class NegativeBinomialDistribution
        Inherits ProbabilityDistribution
        Public Sub New()
            Me.New(1, 0.5)
        End Sub
        Public Sub New(n As Integer, p As Double)
            Check(n > 0 AndAlso p > 0 AndAlso p <= 1, "n, p") : d = New NegativeBinomial(n, p)
        End Sub
    End Class
    Public Class PoissonDistribution
        Inherits ProbabilityDistribution
        Public Sub New()
            Me.New(1)
        End Sub
        Public Sub New(lambda As Double)
            Check(lambda > 0, "lambda") : d = New Poisson(lambda)
        End Sub
    End Class
    ''' <summary>Number of failures before the first success, success probability p.</summary>
    Public Class GeometricDistribution
        Inherits ProbabilityDistribution
        Public Sub New()
            Me.New(0.5)
        End Sub
        Public Sub New(p As Double)
            Check(p > 0 AndAlso p <= 1, "p") : d = New NegativeBinomial(1, p)
        End Sub
    End Class
End Namespace
