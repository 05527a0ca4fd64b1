' Describes probability laws through parallel per-parameter lists of labels, values, value types
' and allowed intervals. The CommonRandom constructor fills these lists for one law, sets its
' localized display text, then copies the starting values as defaults. CommonDist turns up to
' three parameter values into an NMath ProbabilityDistribution. Its default indexed property
' returns either a stored parameter or, when that position is flagged, a moment estimate from a
' data column's mean and standard deviation. Both classes branch on the law kind held in m_Key,
' and a parameter's position means the same slot in every list.
Option Explicit On

Imports System.Math


Imports CenterSpace.NMath.Stats

Imports System.ComponentModel
Imports System.Collections.Generic

Imports C1.Win.C1Input
Imports Infragistics

Partial Public Module VST

  ''' <summary>
  ''' Définit un objet permettant de faire des tirages de nombres aléatoires
  ''' </summary>
  Partial Public Class CommonRandom

    ''' <summary>
    ''' Liste des lois aléatoires classiques
    ''' </summary>
    Public Enum Distribution
      ''' <summary>
      ''' The explicit numbers fix each law's integer value, so adding or reordering members leaves
      ''' existing integers meaning the same law only while these numbers stay unchanged.
      ''' </summary>
      Binomial = 0
      Exponential = 1
      Gamma = 2
      LogNormal = 3
      Normal = 4
      Pareto = 5
      Poisson = 6
      Triangular = 7
      Uniform = 8
      Beta = 9
      Geometric = 10
      Weibull = 11
    End Enum

    ' Définition des variables liées à la classe
    ''' <summary>
    ''' Labels, Params, DataTypes and Intervals are parallel lists indexed by parameter position.
    ''' Every Case must add to each list in the same order and the same count.
    ''' </summary>
    Private m_Labels As List(Of String) = New List(Of String)
    ''' <summary>
    ''' Holds the current values as boxed literals, so 1 is stored as an Integer and 0.5 as a
    ''' Double, whatever m_DataTypes lists for that slot.
    ''' </summary>
    Private m_Params As List(Of Object) = New List(Of Object)
    ''' <summary>
    ''' Filled once, at the end of the constructor, with the starting values in parameter order.
    ''' </summary>
    Private m_DefaultParams As List(Of Object) = New List(Of Object)
    Private m_Intervals As New List(Of ValueInterval)
    Private m_DataTypes As New List(Of Type)

    ''' <summary>
    ''' Initialise une instance de la class CommonRandom à partir d'une loi de probabilité
    ''' </summary>
    ''' <param name="_dist">Loi de probabilité</param>
    Sub New(_dist As Distribution)

      ' Initialiasation des variables
      m_Key = _dist

      ' A value matching no Case leaves every list empty and m_Text unassigned.
      Select Case m_Key
        Case Distribution.Binomial
          m_Labels.Add(XVST.mainres.GetString("dist..trial.num"))
          m_Labels.Add(XVST.mainres.GetString("dist..success.prob"))
          ' Starting values are two trials with success probability 0.5.
          m_Params.Add(2)
          m_Params.Add(0.5)
          m_Text = XVST.mainres.GetString("dist.Binomial")
          m_DataTypes.Add(GetType(Integer))
          m_DataTypes.Add(GetType(Double))
          ' Each interval bounds the parameter at the same position; the trial count is limited to
          ' the range 0 to Integer.MaxValue.
          m_Intervals.Add(New ValueInterval(0, Integer.MaxValue, True, False))
          m_Intervals.Add(New ValueInterval(0, 1, True, True))
        Case Distribution.Exponential
          m_Labels.Add(XVST.mainres.GetString("dist..lambda"))
          m_Params.Add(1)
          m_Text = XVST.mainres.GetString("dist.Exponential")
          m_DataTypes.Add(GetType(Double))
          m_Intervals.Add(New ValueInterval(0, Double.PositiveInfinity, False, False))
        Case Distribution.Gamma
          m_Labels.Add(XVST.mainres.GetString("dist..alpha"))
          m_Labels.Add(XVST.mainres.GetString("dist..beta"))
          m_Params.Add(1)
          m_Params.Add(1)
          m_Text = XVST.mainres.GetString("dist.Gamma")
          m_DataTypes.Add(GetType(Double))
          m_DataTypes.Add(GetType(Double))
          m_Intervals.Add(New ValueInterval(0, Double.PositiveInfinity, False, False))
          m_Intervals.Add(New ValueInterval(0, Double.PositiveInfinity, False, False))
        Case Distribution.LogNormal
          m_Labels.Add(XVST.mainres.GetString("dist..mean"))
          m_Labels.Add(XVST.mainres.GetString("dist..variance"))
          m_Params.Add(1)
          m_Params.Add(1)
          m_Text = XVST.mainres.GetString("dist.LogNormal")
          m_DataTypes.Add(GetType(Double))
          m_DataTypes.Add(GetType(Double))
          ' The first LogNormal parameter is unbounded; only the second has a lower bound of 0.
          m_Intervals.Add(New ValueInterval(Double.NegativeInfinity, Double.PositiveInfinity, False, False))
          m_Intervals.Add(New ValueInterval(0, Double.PositiveInfinity, False, False))
        Case Distribution.Normal
          m_Labels.Add(XVST.mainres.GetString("dist..mean"))
          m_Labels.Add(XVST.mainres.GetString("dist..variance"))
          m_Params.Add(0)
          m_Params.Add(1)
          m_Text = XVST.mainres.GetString("dist.Normal")
          m_DataTypes.Add(GetType(Double))
          m_DataTypes.Add(GetType(Double))
          m_Intervals.Add(New ValueInterval(Double.NegativeInfinity, Double.PositiveInfinity, False, False))
          m_Intervals.Add(New ValueInterval(0, Double.PositiveInfinity, False, False))
        Case Distribution.Pareto
          m_Labels.Add(XVST.mainres.GetString("dist..shape"))
          m_Params.Add(1)
          m_Text = XVST.mainres.GetString("dist.Pareto")
          m_DataTypes.Add(GetType(Double))
          m_Intervals.Add(New ValueInterval(0, Double.PositiveInfinity, False, False))
        Case Distribution.Poisson
          m_Labels.Add(XVST.mainres.GetString("dist..mean"))
          m_Params.Add(1)
          m_Text = XVST.mainres.GetString("dist.Poisson")
          m_DataTypes.Add(GetType(Double))
          m_Intervals.Add(New ValueInterval(0, Double.PositiveInfinity, False, False))
        Case Distribution.Triangular
          m_Labels.Add(XVST.mainres.GetString("dist..lowerBound"))
          m_Labels.Add(XVST.mainres.GetString("dist..upperBound"))
          m_Labels.Add(XVST.mainres.GetString("dist..mode"))
          ' The defaults are added in the order lower bound, upper bound, mode, giving -1, 1 and
          ' 0, so the mode lies between the bounds. The three unbounded intervals do not relate
          ' the values to each other.
          m_Params.Add(-1)
          m_Params.Add(1)
          m_Params.Add(0)
          m_Text = XVST.mainres.GetString("dist.Triangular")
          m_DataTypes.Add(GetType(Double))
          m_DataTypes.Add(GetType(Double))
          m_DataTypes.Add(GetType(Double))
          m_Intervals.Add(New ValueInterval(Double.NegativeInfinity, Double.PositiveInfinity, False, False))
          m_Intervals.Add(New ValueInterval(Double.NegativeInfinity, Double.PositiveInfinity, False, False))
          m_Intervals.Add(New ValueInterval(Double.NegativeInfinity, Double.PositiveInfinity, False, False))
        Case Distribution.Uniform
          m_Labels.Add(XVST.mainres.GetString("dist..lowerBound"))
          m_Labels.Add(XVST.mainres.GetString("dist..upperBound"))
          m_Params.Add(0)
          m_Params.Add(1)
          m_Text = XVST.mainres.GetString("dist.Uniform")
          m_DataTypes.Add(GetType(Double))
          m_DataTypes.Add(GetType(Double))
          m_Intervals.Add(New ValueInterval(Double.NegativeInfinity, Double.PositiveInfinity, False, False))
          m_Intervals.Add(New ValueInterval(Double.NegativeInfinity, Double.PositiveInfinity, False, False))
        Case Distribution.Beta
          m_Labels.Add(XVST.mainres.GetString("dist..alpha"))
          m_Labels.Add(XVST.mainres.GetString("dist..beta"))
          m_Params.Add(1)
          m_Params.Add(1)
          m_Text = XVST.mainres.GetString("dist.Beta")
          m_DataTypes.Add(GetType(Double))
          m_DataTypes.Add(GetType(Double))
          m_Intervals.Add(New ValueInterval(0, Double.PositiveInfinity, False, False))
          m_Intervals.Add(New ValueInterval(0, Double.PositiveInfinity, False, False))
        Case Distribution.Geometric
          m_Labels.Add(XVST.mainres.GetString("dist..success.prob"))
          m_Params.Add(0.5)
          m_Text = XVST.mainres.GetString("dist.Geometric")
          m_DataTypes.Add(GetType(Double))
          ' The one Geometric parameter gets the same interval as the Binomial probability.
          m_Intervals.Add(New ValueInterval(0, 1, True, True))
        Case Distribution.Weibull
          m_Labels.Add(XVST.mainres.GetString("dist..scale"))
          m_Labels.Add(XVST.mainres.GetString("dist..shape"))
          m_Params.Add(1)
          m_Params.Add(1)
          m_Text = XVST.mainres.GetString("dist.Weibull")
          m_DataTypes.Add(GetType(Double))
          m_DataTypes.Add(GetType(Double))
          m_Intervals.Add(New ValueInterval(0, Double.PositiveInfinity, False, False))
          m_Intervals.Add(New ValueInterval(0, Double.PositiveInfinity, False, False))
      End Select

      ' Runs after the Select so the defaults share the parameter positions. DefaultParams cannot
      ' be m_Params itself, because adding to the list being enumerated would throw, so later
      ' replacement of an entry in m_Params leaves the defaults unchanged.
      For Each item In m_Params
        DefaultParams.Add(item)
      Next


    End Sub

  End Class


  ''' <summary>
  ''' Définit un objet permettant de faire des calculs courants liés à une distribution de probabilité : moyenne, variance, quantile...
  ''' </summary>
  Partial Public Class CommonDist

    Private m_Key As ProbaDistribution
    Private m_Text As String
    ''' <summary>
    ''' Keeps the last distribution built by Distribution between calls; a call whose required
    ''' parameters are DBNull returns this earlier object unchanged, or Nothing if none was built.
    ''' </summary>
    Private m_Dist As CenterSpace.NMath.Stats.ProbabilityDistribution
    Private m_DataTypes As New List(Of Type)
    Private m_DefaultParams As New List(Of Object)
    ''' <summary>
    ''' Per parameter position, True makes GetParams estimate the value from data instead of
    ''' returning the stored one.
    ''' </summary>
    Private m_IsDefaultParams As New List(Of Boolean)

    ''' <summary>
    ''' Returns the live list, so changes made by callers are seen by this object.
    ''' </summary>
    Public ReadOnly Property DefaultParams As List(Of Object)
      Get
        Return m_DefaultParams
      End Get
    End Property
    Public ReadOnly Property IsDefaultParams As List(Of Boolean)
      Get
        Return m_IsDefaultParams
      End Get
    End Property


    ''' <summary>
    ''' Types des données pour chaque paramètre
    ''' </summary>
    Public ReadOnly Property DataTypes As List(Of Type)
      Get
        Return m_DataTypes
      End Get
    End Property

    Public ReadOnly Property Intervals As List(Of ValueInterval)
      Get
        Return m_Intervals
      End Get
    End Property

    ''' <summary>
    ''' Default property, so obj(i, column) reads parameter i. Unflagged positions return the stored
    ''' value; flagged positions are estimated from the column, and any failure falls back to the
    ''' stored value.
    ''' </summary>
    Default Public ReadOnly Property GetParams(index As Integer, item As DFColumn) As Object
      Get

        Try

          If IsDefaultParams(index) = False Then
            Return Params(index)
          Else

            ' The column's mean and unbiased standard deviation, computed with the NMath
            ' NaN-variant functions, feed the moment formulas below.
            Dim mean As Double = StatsFunctions.NaNMean(item)
            Dim stdev As Double = StatsFunctions.NaNStandardDeviation(item, BiasType.Unbiased)

            Select Case m_Key
              Case ProbaDistribution.Beta
                If index = 0 Then
                  ' Method-of-moments estimate for Beta. With mean 0.25 and stdev 0.1,
                  ' mean*(1-mean)/0.01 - 1 = 17.75, giving alpha 4.4375 here and beta 0.75*17.75 =
                  ' 13.3125 below. A zero stdev makes the division infinite.
                  Return mean * (mean * (1 - mean) / Pow(stdev, 2) - 1)
                Else
                  Return (1 - mean) * (mean * (1 - mean) / Pow(stdev, 2) - 1)
                End If
              ' Cases with no body leave the Select and return the stored value.
              Case ProbaDistribution.Binomial
              Case ProbaDistribution.ChiSquare
              Case ProbaDistribution.F
              Case ProbaDistribution.Gamma
                ' Gamma shape is (mean/stdev)^2 and the second parameter is variance/mean. With
                ' mean 4 and stdev 2 these give 4 and 1.
                If index = 0 Then
                  Return Pow(mean / stdev, 2)
                Else
                  Return Pow(stdev, 2) / mean
                End If
              Case ProbaDistribution.Logistic
              Case ProbaDistribution.NegativeBinomial
              Case ProbaDistribution.Normal
                ' Normal returns the standard deviation rather than the variance for slot 1, which
                ' matches the squaring done in Distribution.
                If index = 0 Then
                  Return mean
                Else
                  Return stdev
                End If
              Case ProbaDistribution.Poisson
                ' Only slot 0 is estimated for Poisson; any other index falls through to the
                ' stored value.
                If index = 0 Then
                  Return mean
                End If
              Case ProbaDistribution.T
              Case ProbaDistribution.Geometric
              Case ProbaDistribution.Weibull

              Case ProbaDistribution.Exponential
              Case ProbaDistribution.LogNormal
              Case ProbaDistribution.Triangular
              Case ProbaDistribution.Uniform

            End Select

            Return Params(index)

          End If

        Catch ex As Exception
          ' Logs the error as a warning and returns the stored parameter, so a failed estimate
          ' never stops the caller.
          WriteLogMessages(ex, TraceEventType.Warning, "", False, CommonSound.newerror, True)
          Return Params(index)

        End Try


      End Get
    End Property



    ''' <summary>
    ''' Retourne un objet représentant la distribution de probabilité
    ''' </summary>
    Public ReadOnly Property Distribution(pmt0 As Object, pmt1 As Object, Optional pmt2 As Object = Nothing) As CenterSpace.NMath.Stats.ProbabilityDistribution
      Get
        Try

          ' Each branch builds a new distribution only when every required argument is not DBNull;
          ' otherwise m_Dist keeps its previous object.
          Select Case m_Key
            Case ProbaDistribution.Beta
              If Not TypeOf pmt0 Is DBNull AndAlso Not TypeOf pmt1 Is DBNull Then
                m_Dist = New BetaDistribution(CDbl(pmt0), CDbl(pmt1))
              End If
            Case ProbaDistribution.Binomial
              If Not TypeOf pmt0 Is DBNull AndAlso Not TypeOf pmt1 Is DBNull Then
                ' CInt rounds to the nearest integer with ties to even, so 2.5 trials become 2 and
                ' 3.5 become 4. The F, NegativeBinomial and T branches convert the same way.
                m_Dist = New BinomialDistribution(CInt(pmt0), CDbl(pmt1))
              End If
            Case ProbaDistribution.ChiSquare
              If Not TypeOf pmt0 Is DBNull Then
                m_Dist = New ChiSquareDistribution(CDbl(pmt0))
              End If
            Case ProbaDistribution.F
              If Not TypeOf pmt0 Is DBNull AndAlso Not TypeOf pmt1 Is DBNull Then
                m_Dist = New FDistribution(CInt(pmt0), CInt(pmt1))
              End If
            Case ProbaDistribution.Gamma
              If Not TypeOf pmt0 Is DBNull AndAlso Not TypeOf pmt1 Is DBNull Then
                m_Dist = New GammaDistribution(CDbl(pmt0), CDbl(pmt1))
              End If
            Case ProbaDistribution.NegativeBinomial
              If Not TypeOf pmt0 Is DBNull AndAlso Not TypeOf pmt1 Is DBNull Then
                m_Dist = New NegativeBinomialDistribution(CInt(pmt0), CDbl(pmt1))
              End If
            Case ProbaDistribution.Normal
              If Not TypeOf pmt0 Is DBNull AndAlso Not TypeOf pmt1 Is DBNull Then
                ' pmt1 is squared before it is passed, so callers supply a standard deviation; for
                ' example, 2 is passed on as 4.
                m_Dist = New NormalDistribution(CDbl(pmt0), Pow(CDbl(pmt1), 2))
              End If
            Case ProbaDistribution.Poisson
              If Not TypeOf pmt0 Is DBNull Then
                m_Dist = New PoissonDistribution(CDbl(pmt0))
              End If
            Case ProbaDistribution.T
              If Not TypeOf pmt0 Is DBNull Then
                m_Dist = New TDistribution(CInt(pmt0))
              End If
            Case ProbaDistribution.Logistic
              If Not TypeOf pmt0 Is DBNull AndAlso Not TypeOf pmt1 Is DBNull Then
                m_Dist = New LogisticDistribution(CDbl(pmt0), CDbl(pmt1))
              End If
            Case ProbaDistribution.Geometric
              If Not TypeOf pmt0 Is DBNull Then
                m_Dist = New GeometricDistribution(CDbl(pmt0))
              End If
            Case ProbaDistribution.Weibull
              If Not TypeOf pmt0 Is DBNull AndAlso Not TypeOf pmt1 Is DBNull Then
                m_Dist = New WeibullDistribution(CDbl(pmt0), CDbl(pmt1))
              End If
            Case ProbaDistribution.Exponential
              If Not TypeOf pmt0 Is DBNull Then
                m_Dist = New ExponentialDistribution(CDbl(pmt0))
              End If
            Case ProbaDistribution.LogNormal
              If Not TypeOf pmt0 Is DBNull AndAlso Not TypeOf pmt1 Is DBNull Then
                ' Both values go through unchanged, unlike the Normal branch.
                m_Dist = New LognormalDistribution(CDbl(pmt0), CDbl(pmt1))
              End If
            Case ProbaDistribution.Triangular
              ' pmt2 is only optional here. When it is omitted it is Nothing, which passes the
              ' DBNull test, and CDbl(Nothing) yields 0 for the third argument.
              If Not TypeOf pmt0 Is DBNull AndAlso Not TypeOf pmt1 Is DBNull AndAlso Not TypeOf pmt2 Is DBNull Then
                m_Dist = New TriangularDistribution(CDbl(pmt0), CDbl(pmt1), CDbl(pmt2))
              End If
            Case ProbaDistribution.Uniform
              If Not TypeOf pmt0 Is DBNull AndAlso Not TypeOf pmt1 Is DBNull Then
                m_Dist = New UniformDistribution(CDbl(pmt0), CDbl(pmt1))
              End If
          End Select
          ' Returns the shared m_Dist, so two calls can hand back the same object when the second
          ' call's arguments are DBNull.
          Return m_Dist
        Catch ex As Exception
          ' Failed conversions or constructor errors are logged, shown to the user in a critical
          ' message box, and reported to the caller as Nothing.
          WriteLogMessages(ex, TraceEventType.Warning, "", False, CommonSound.newerror, True)
          MsgBox(ex.Message, MsgBoxStyle.Critical)
          Return Nothing
        End Try

      End Get
    End Property


    ''' <summary>
    ''' Retourne les paramètres initiaux de la distribution
    ''' </summary>
    Public ReadOnly Property Params As List(Of Object)
      Get
        ' Live list that GetParams falls back to whenever a position is unflagged or estimation
        ' fails.
        Return m_Params
      End Get
    End Property

    ''' <summary>
    ''' Retourne les labels des paramètres initiaux de la distribution
    ''' </summary>
    Public ReadOnly Property Labels As List(Of String)
      Get
        Return m_Labels
      End Get
    End Property


    ''' <summary>
    ''' Selects the branch taken in both GetParams and Distribution.
    ''' </summary>
    Public ReadOnly Property Key As ProbaDistribution
      Get
        Return m_Key
      End Get
    End Property

    Public ReadOnly Property Text As String
      Get
        Return m_Text
      End Get
    End Property

  End Class

End Module
