' Maps a chosen statistic to its calculation on a data column and to its localized labels.
' CommonStat holds one StatFunction key, set in the constructor, and Compute, DoubleFunction,
' Text, Name and IsInteger each branch on that key. Compute evaluates the statistic at once and
' returns the result boxed. DoubleFunction returns a delegate so callers can apply the same
' statistic later. Text, Name and IsInteger describe the statistic for display and formatting, and
' CommonR does the same key-to-resource lookup for its own RFunction set. A new StatFunction
' member needs a case in every Select and matching resource strings, otherwise Compute returns an
' empty string, DoubleFunction returns Nothing and the labels come back empty.
Imports System.Text
Imports CenterSpace.NMath.Stats

Partial Public Module VST

    Partial Public Class CommonStat
        ''' <summary>
        ''' The statistic this instance stands for. It is assigned in the constructor and read by
        ''' every member below, so all of them answer for the same statistic.
        ''' </summary>
        Private m_Key As StatFunction

        ''' <summary>
        ''' Evaluates the keyed statistic on the column now and returns the library's result boxed.
        ''' It returns String.Empty in three cases: the key has no case, the call returns Nothing,
        ''' or an exception is thrown. Callers therefore get an empty string rather than an
        ''' exception for unusable input, and must test for it before treating the result as a
        ''' number.
        ''' </summary>
        Public Function Compute(item As IDFColumn) As Object
            Dim Comp As Object = Nothing
            Try
                ' Each case makes one call and stores the result in Comp. A key with no case
                ' leaves Comp as Nothing, which is handled after the Try block.
                Select Case m_Key
                    Case StatFunction.N : Comp = StatsFunctions.NaNCount(item)
                    Case StatFunction.Mean : Comp = StatsFunctions.NaNMean(item)
                    Case StatFunction.Sum : Comp = StatsFunctions.NaNSum(item)
                    Case StatFunction.Mode : Comp = StatsFunctions.NaNMode(item)
                    Case StatFunction.HMean : Comp = StatsFunctions.NaNHarmonicMean(item)
                    Case StatFunction.GMean : Comp = StatsFunctions.NaNGeometricMean(item)
                    ' The trim fraction is fixed at 0.05 here. DoubleFunction sends TMean through
                    ' a separate TMean function rather than this call.
                    Case StatFunction.TMean : Comp = StatsFunctions.TrimmedMean(item, 0.05)
                    Case StatFunction.Min : Comp = StatsFunctions.NaNMinValue(item)
                    ' In VB, / is floating-point division, so 1 / 100 gives 0.01 rather than
                    ' integer 0. The percentile arguments below are fractions between 0 and 1; for
                    ' example, C90 passes 0.9.
                    Case StatFunction.C1 : Comp = StatsFunctions.Percentile(item, 1 / 100)
                    Case StatFunction.C5 : Comp = StatsFunctions.Percentile(item, 5 / 100)
                    Case StatFunction.C10 : Comp = StatsFunctions.Percentile(item, 10 / 100)
                    Case StatFunction.Q1 : Comp = StatsFunctions.Quartile(item, 1)
                    ' Median is the only case that passes item.Clean instead of the column itself.
                    ' DoubleFunction's Median lambda makes the same substitution.
                    Case StatFunction.Median : Comp = StatsFunctions.Median(item.Clean)
                    Case StatFunction.Q3 : Comp = StatsFunctions.Quartile(item, 3)
                    Case StatFunction.C90 : Comp = StatsFunctions.Percentile(item, 90 / 100)
                    Case StatFunction.C95 : Comp = StatsFunctions.Percentile(item, 95 / 100)
                    Case StatFunction.C99 : Comp = StatsFunctions.Percentile(item, 99 / 100)
                    Case StatFunction.Max : Comp = StatsFunctions.NaNMaxValue(item)
                    ' Each B-suffixed key differs from its plain partner only in passing
                    ' BiasType.Biased instead of BiasType.Unbiased.
                    Case StatFunction.StdDev : Comp = StatsFunctions.NaNStandardDeviation(item, BiasType.Unbiased)
                    Case StatFunction.StdDevB : Comp = StatsFunctions.NaNStandardDeviation(item, BiasType.Biased)
                    Case StatFunction.Variance : Comp = StatsFunctions.NaNVariance(item, BiasType.Unbiased)
                    Case StatFunction.VarianceB : Comp = StatsFunctions.NaNVariance(item, BiasType.Biased)
                    Case StatFunction.MeanDev : Comp = StatsFunctions.NaNMeanDeviation(item)
                    Case StatFunction.IQRange : Comp = StatsFunctions.InterquartileRange(item)
                    ' SS goes through the module's own SS function on the column converted to a
                    ' double vector, not through a StatsFunctions routine.
                    Case StatFunction.SS : Comp = VST.SS(item.ToDoubleVector)
                    Case StatFunction.SSD : Comp = StatsFunctions.NaNSumOfSquaredErrors(item)
                    Case StatFunction.Skewness : Comp = StatsFunctions.NaNSkewness(item, BiasType.Unbiased)
                    Case StatFunction.Kurtosis : Comp = StatsFunctions.NaNKurtosis(item, BiasType.Unbiased)
                    ' Missing is the total entry count minus the count that excludes NaN. For
                    ' example, a column of 10 entries with 3 NaN gives 10 - 7 = 3.
                    Case StatFunction.Missing : Comp = StatsFunctions.Count(item) - StatsFunctions.NaNCount(item)
                    Case StatFunction.NBRows : Comp = StatsFunctions.Count(item)
                    Case StatFunction.VNR : Comp = StatsFunctions.NaNVonNeumannRatio(item)
                    Case StatFunction.RMS : Comp = StatsFunctions.RMS(item)
                    Case StatFunction.MinAbs : Comp = StatsFunctions.NaNMinAbsValue(item)
                    ' The index keys return a position in the column rather than a value, which is
                    ' why IsInteger reports them as integral.
                    Case StatFunction.MinIndex : Comp = StatsFunctions.NaNMinIndex(item)
                    Case StatFunction.MinAbsIndex : Comp = StatsFunctions.NaNMinAbsIndex(item)
                    Case StatFunction.MaxAbs : Comp = StatsFunctions.NaNMaxAbsValue(item)
                    Case StatFunction.MaxIndex : Comp = StatsFunctions.NaNMaxIndex(item)
                    Case StatFunction.MaxAbsIndex : Comp = StatsFunctions.NaNMaxAbsIndex(item)
                    ' This is a normal-approximation 95% lower bound: mean minus z·s/√n, where z =
                    ' InverseCDF(0.975) ≈ 1.96 and s is the unbiased standard deviation. For mean
                    ' 10, s = 2 and n = 16 the result is 10 - 1.96·2/4 = 9.02.
                    Case StatFunction.LCL95 : Comp = StatsFunctions.NaNMean(item) - (New NormalDistribution(0, 1)).InverseCDF(0.975) * StatsFunctions.NaNStandardDeviation(item, BiasType.Unbiased) / Math.Sqrt(StatsFunctions.NaNCount(item))
                    ' The same margin is added instead of subtracted, so for the example above the
                    ' upper bound is 10.98. The two bounds sit symmetrically about the mean.
                    Case StatFunction.UCL95 : Comp = StatsFunctions.NaNMean(item) + (New NormalDistribution(0, 1)).InverseCDF(0.975) * StatsFunctions.NaNStandardDeviation(item, BiasType.Unbiased) / Math.Sqrt(StatsFunctions.NaNCount(item))
                End Select
            Catch exp As CenterSpace.NMath.Core.InvalidArgumentException
                ' NMath argument errors are logged as warnings. This specific Catch must stay
                ' above the general one because VB tries Catch blocks in order. The log prefix
                ' joins this statistic's display Text with the column name.
                WriteLogMessages(exp, TraceEventType.Warning, Me.Text & " - " & item.Name & " -> ", False, CommonSound.newerror, True)
                Return String.Empty
            Catch exp As Exception
                ' Any other failure is logged at Error level. Both catch paths return String.Empty
                ' directly and skip the Nothing check below.
                WriteLogMessages(exp, TraceEventType.Error, Me.Text & " - " & item.Name & " -> ", False, CommonSound.newerror, True)
                Return String.Empty
            End Try
            ' A Nothing result, or a key with no case, becomes an empty string, so callers see the
            ' same value as on failure.
            If Comp Is Nothing Then
                Comp = String.Empty
            End If
            Return Comp
        End Function

        ''' <summary>
        ''' Returns a reusable delegate for the keyed statistic instead of a value, so one lookup
        ''' can be applied to many columns. Where Compute passes extra arguments (trim fraction,
        ''' percentile, quartile, bias), this property points either to a one-argument function such
        ''' as C1, TMean or StdDevB, or to the overload that AddressOf picks to match the delegate
        ''' signature.
        ''' </summary>
        Public ReadOnly Property DoubleFunction As StatsFunctions.DoubleIDFColumnFunction
            Get
                Select Case m_Key
                    Case StatFunction.N : Return AddressOf Count
                    Case StatFunction.Mean : Return AddressOf StatsFunctions.NaNMean
                    Case StatFunction.Sum : Return AddressOf StatsFunctions.NaNSum
                    Case StatFunction.Mode : Return AddressOf StatsFunctions.NaNMode
                    Case StatFunction.HMean : Return AddressOf StatsFunctions.NaNHarmonicMean
                    Case StatFunction.GMean : Return AddressOf StatsFunctions.NaNGeometricMean
                    Case StatFunction.TMean : Return AddressOf TMean
                    Case StatFunction.Min : Return AddressOf StatsFunctions.NaNMinValue
                    Case StatFunction.C1 : Return AddressOf C1
                    Case StatFunction.C5 : Return AddressOf C5
                    Case StatFunction.C10 : Return AddressOf C10
                    Case StatFunction.Q1 : Return AddressOf Q1
                    Case StatFunction.Q3 : Return AddressOf Q3
                    Case StatFunction.C90 : Return AddressOf C90
                    Case StatFunction.C95 : Return AddressOf C95
                    Case StatFunction.C99 : Return AddressOf C99
                    Case StatFunction.Max : Return AddressOf StatsFunctions.NaNMaxValue
                    Case StatFunction.StdDev : Return AddressOf StatsFunctions.NaNStandardDeviation
                    Case StatFunction.StdDevB : Return AddressOf StdDevB
                    Case StatFunction.Variance : Return AddressOf StatsFunctions.NaNVariance
                    Case StatFunction.VarianceB : Return AddressOf VarianceB
                    Case StatFunction.MeanDev : Return AddressOf StatsFunctions.NaNMeanDeviation
                    Case StatFunction.IQRange : Return AddressOf StatsFunctions.InterquartileRange
                    Case StatFunction.SS : Return AddressOf SS
                    Case StatFunction.SSD : Return AddressOf StatsFunctions.NaNSumOfSquaredErrors
                    Case StatFunction.Skewness : Return AddressOf StatsFunctions.NaNSkewness
                    Case StatFunction.Kurtosis : Return AddressOf StatsFunctions.NaNKurtosis
                    Case StatFunction.Missing : Return AddressOf Missing
                    Case StatFunction.NBRows : Return AddressOf Count
                    Case StatFunction.VNR : Return AddressOf StatsFunctions.NaNVonNeumannRatio
                    Case StatFunction.RMS : Return AddressOf StatsFunctions.RMS
                    Case StatFunction.MaxAbs : Return AddressOf StatsFunctions.NaNMaxAbsValue
                    Case StatFunction.MinIndex : Return AddressOf MinIndex
                    Case StatFunction.MinAbsIndex : Return AddressOf MinAbsIndex
                    Case StatFunction.MaxIndex : Return AddressOf MaxIndex
                    Case StatFunction.MaxAbsIndex : Return AddressOf MaxAbsIndex
                    ' Median has to apply Clean to the column before the call, which a bare
                    ' AddressOf cannot express, so a lambda wraps it.
                    Case StatFunction.Median : Return Function(col As IDFColumn) StatsFunctions.Median(col.Clean)
                    Case StatFunction.MinAbs : Return AddressOf StatsFunctions.NaNMinAbsValue
                    Case StatFunction.LCL95 : Return AddressOf LCL95
                    Case StatFunction.UCL95 : Return AddressOf UCL95
                End Select
                ' Reached only for a key with no case. Callers must check for Nothing before
                ' invoking the result.
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Localized display label, looked up in XVST.mainres. An unlisted key returns an empty
        ''' string. Compute also uses this text as the prefix of its log messages.
        ''' </summary>
        Public ReadOnly Property Text As String
            Get
                Select Case m_Key
                    ' Each resource key is the stat.function.text. prefix followed by the enum
                    ' member name, so renaming a member means renaming its resource entry too.
                    Case StatFunction.N : Return XVST.mainres.GetString("stat.function.text.N")
                    Case StatFunction.Mean : Return XVST.mainres.GetString("stat.function.text.Mean")
                    Case StatFunction.Sum : Return XVST.mainres.GetString("stat.function.text.Sum")
                    Case StatFunction.Mode : Return XVST.mainres.GetString("stat.function.text.Mode")
                    Case StatFunction.HMean : Return XVST.mainres.GetString("stat.function.text.HMean")
                    Case StatFunction.GMean : Return XVST.mainres.GetString("stat.function.text.GMean")
                    Case StatFunction.TMean : Return XVST.mainres.GetString("stat.function.text.TMean")
                    Case StatFunction.Min : Return XVST.mainres.GetString("stat.function.text.Min")
                    Case StatFunction.C1 : Return XVST.mainres.GetString("stat.function.text.C1")
                    Case StatFunction.C5 : Return XVST.mainres.GetString("stat.function.text.C5")
                    Case StatFunction.C10 : Return XVST.mainres.GetString("stat.function.text.C10")
                    Case StatFunction.Q1 : Return XVST.mainres.GetString("stat.function.text.Q1")
                    Case StatFunction.Median : Return XVST.mainres.GetString("stat.function.text.Median")
                    Case StatFunction.Q3 : Return XVST.mainres.GetString("stat.function.text.Q3")
                    Case StatFunction.C90 : Return XVST.mainres.GetString("stat.function.text.C90")
                    Case StatFunction.C95 : Return XVST.mainres.GetString("stat.function.text.C95")
                    Case StatFunction.C99 : Return XVST.mainres.GetString("stat.function.text.C99")
                    Case StatFunction.Max : Return XVST.mainres.GetString("stat.function.text.Max")
                    Case StatFunction.MinIndex : Return XVST.mainres.GetString("stat.function.text.MinIndex")
                    Case StatFunction.MaxIndex : Return XVST.mainres.GetString("stat.function.text.MaxIndex")
                    Case StatFunction.MinAbs : Return XVST.mainres.GetString("stat.function.text.MinAbs")
                    Case StatFunction.MaxAbs : Return XVST.mainres.GetString("stat.function.text.MaxAbs")
                    Case StatFunction.MinAbsIndex : Return XVST.mainres.GetString("stat.function.text.MinAbsIndex")
                    Case StatFunction.MaxAbsIndex : Return XVST.mainres.GetString("stat.function.text.MaxAbsIndex")
                    Case StatFunction.StdDev : Return XVST.mainres.GetString("stat.function.text.StdDev")
                    Case StatFunction.StdDevB : Return XVST.mainres.GetString("stat.function.text.StdDevB")
                    Case StatFunction.Variance : Return XVST.mainres.GetString("stat.function.text.Variance")
                    Case StatFunction.VarianceB : Return XVST.mainres.GetString("stat.function.text.VarianceB")
                    Case StatFunction.MeanDev : Return XVST.mainres.GetString("stat.function.text.MeanDev")
                    Case StatFunction.IQRange : Return XVST.mainres.GetString("stat.function.text.IQRange")
                    Case StatFunction.SS : Return XVST.mainres.GetString("stat.function.text.SS")
                    Case StatFunction.SSD : Return XVST.mainres.GetString("stat.function.text.SSD")
                    Case StatFunction.Skewness : Return XVST.mainres.GetString("stat.function.text.Skewness")
                    Case StatFunction.Kurtosis : Return XVST.mainres.GetString("stat.function.text.Kurtosis")
                    Case StatFunction.Missing : Return XVST.mainres.GetString("stat.function.text.Missing")
                    Case StatFunction.NBRows : Return XVST.mainres.GetString("stat.function.text.NBRows")
                    Case StatFunction.VNR : Return XVST.mainres.GetString("stat.function.text.VNR")
                    Case StatFunction.RMS : Return XVST.mainres.GetString("stat.function.text.RMS")
                    Case StatFunction.LCL95 : Return XVST.mainres.GetString("stat.function.text.LCL95")
                    Case StatFunction.UCL95 : Return XVST.mainres.GetString("stat.function.text.UCL95")
                End Select
                Return ""
            End Get
        End Property

        ''' <summary>
        ''' Reads the stat.function.name. resource for the key, which is a separate entry from the
        ''' one Text reads. The cases are listed mostly alphabetically, but the order has no effect
        ''' because each key matches exactly one case. An unlisted key gives an empty string.
        ''' </summary>
        Public ReadOnly Property Name As String
            Get
                Select Case m_Key
                    Case StatFunction.C1 : Return XVST.mainres.GetString("stat.function.name.C1")
                    Case StatFunction.C10 : Return XVST.mainres.GetString("stat.function.name.C10")
                    Case StatFunction.C5 : Return XVST.mainres.GetString("stat.function.name.C5")
                    Case StatFunction.C90 : Return XVST.mainres.GetString("stat.function.name.C90")
                    Case StatFunction.C95 : Return XVST.mainres.GetString("stat.function.name.C95")
                    Case StatFunction.C99 : Return XVST.mainres.GetString("stat.function.name.C99")
                    Case StatFunction.GMean : Return XVST.mainres.GetString("stat.function.name.GMean")
                    Case StatFunction.HMean : Return XVST.mainres.GetString("stat.function.name.HMean")
                    Case StatFunction.IQRange : Return XVST.mainres.GetString("stat.function.name.IQRange")
                    Case StatFunction.Kurtosis : Return XVST.mainres.GetString("stat.function.name.Kurtosis")
                    Case StatFunction.Max : Return XVST.mainres.GetString("stat.function.name.Max")
                    Case StatFunction.MaxAbs : Return XVST.mainres.GetString("stat.function.name.MaxAbs")
                    Case StatFunction.MaxAbsIndex : Return XVST.mainres.GetString("stat.function.name.MaxAbsIndex")
                    Case StatFunction.MaxIndex : Return XVST.mainres.GetString("stat.function.name.MaxIndex")
                    Case StatFunction.Mean : Return XVST.mainres.GetString("stat.function.name.Mean")
                    Case StatFunction.MeanDev : Return XVST.mainres.GetString("stat.function.name.MeanDev")
                    Case StatFunction.Median : Return XVST.mainres.GetString("stat.function.name.Median")
                    Case StatFunction.Min : Return XVST.mainres.GetString("stat.function.name.Min")
                    Case StatFunction.MinAbs : Return XVST.mainres.GetString("stat.function.name.MinAbs")
                    Case StatFunction.MinAbsIndex : Return XVST.mainres.GetString("stat.function.name.MinAbsIndex")
                    Case StatFunction.MinIndex : Return XVST.mainres.GetString("stat.function.name.MinIndex")
                    Case StatFunction.Missing : Return XVST.mainres.GetString("stat.function.name.Missing")
                    Case StatFunction.Mode : Return XVST.mainres.GetString("stat.function.name.Mode")
                    Case StatFunction.N : Return XVST.mainres.GetString("stat.function.name.N")
                    Case StatFunction.NBRows : Return XVST.mainres.GetString("stat.function.name.NBRows")
                    Case StatFunction.Q1 : Return XVST.mainres.GetString("stat.function.name.Q1")
                    Case StatFunction.Q3 : Return XVST.mainres.GetString("stat.function.name.Q3")
                    Case StatFunction.RMS : Return XVST.mainres.GetString("stat.function.name.RMS")
                    Case StatFunction.Skewness : Return XVST.mainres.GetString("stat.function.name.Skewness")
                    Case StatFunction.SS : Return XVST.mainres.GetString("stat.function.name.SS")
                    Case StatFunction.SSD : Return XVST.mainres.GetString("stat.function.name.SSD")
                    Case StatFunction.StdDev : Return XVST.mainres.GetString("stat.function.name.StdDev")
                    Case StatFunction.StdDevB : Return XVST.mainres.GetString("stat.function.name.StdDevB")
                    Case StatFunction.Sum : Return XVST.mainres.GetString("stat.function.name.Sum")
                    Case StatFunction.TMean : Return XVST.mainres.GetString("stat.function.name.TMean")
                    Case StatFunction.Variance : Return XVST.mainres.GetString("stat.function.name.Variance")
                    Case StatFunction.VarianceB : Return XVST.mainres.GetString("stat.function.name.VarianceB")
                    Case StatFunction.VNR : Return XVST.mainres.GetString("stat.function.name.VNR")
                    Case StatFunction.LCL95 : Return XVST.mainres.GetString("stat.function.name.LCL95")
                    Case StatFunction.UCL95 : Return XVST.mainres.GetString("stat.function.name.UCL95")
                End Select
                Return ""
            End Get
        End Property

        ''' <summary>
        ''' True for the seven keys whose result is a count or a position: Missing, N, NBRows and
        ''' the four index keys. Or, unlike OrElse, evaluates every comparison, which costs nothing
        ''' here since each one is a plain enum compare.
        ''' </summary>
        Public ReadOnly Property IsInteger As Boolean
            Get
                If m_Key = StatFunction.Missing Or m_Key = StatFunction.N Or m_Key = StatFunction.MaxIndex Or m_Key = StatFunction.MinIndex Or m_Key = StatFunction.MinAbsIndex Or m_Key = StatFunction.MaxAbsIndex Or m_Key = StatFunction.NBRows Then
                    Return True
                End If
                Return False
            End Get
        End Property

        Public ReadOnly Property Key As StatFunction
            Get
                Return m_Key
            End Get
        End Property

        ''' <summary>
        ''' The key passed here fixes the behaviour of every member. Nothing else on the instance
        ''' has to be set before Compute or DoubleFunction is used.
        ''' </summary>
        Public Sub New(Key As StatFunction)
            m_Key = Key
        End Sub

        ''' <summary>
        ''' The explicit values fix each member's number, running without gaps from 0 for N to 39
        ''' for UCL95. Anything that stores or compares these numbers depends on them staying
        ''' unchanged.
        ''' </summary>
        Public Enum StatFunction
            N = 0
            Mean = 1
            Sum = 2
            Mode = 3
            HMean = 4
            GMean = 5
            TMean = 6
            Min = 7
            C1 = 8
            C5 = 9
            C10 = 10
            Q1 = 11
            Median = 12
            Q3 = 13
            C90 = 14
            C95 = 15
            C99 = 16
            Max = 17
            ''' <summary>
            ''' These four keys yield positions rather than data values, and IsInteger lists all of
            ''' them.
            ''' </summary>
            MinIndex = 18
            MaxIndex = 19
            MinAbs = 20
            MaxAbs = 21
            MinAbsIndex = 22
            MaxAbsIndex = 23
            StdDev = 24
            StdDevB = 25
            Variance = 26
            VarianceB = 27
            MeanDev = 28
            IQRange = 29
            SS = 30
            SSD = 31
            Skewness = 32
            Kurtosis = 33
            Missing = 34
            NBRows = 35
            VNR = 36
            RMS = 37
            ''' <summary>
            ''' The two confidence-bound keys come last. Compute builds both from the mean, the
            ''' unbiased standard deviation and the NaN-excluding count.
            ''' </summary>
            LCL95 = 38
            UCL95 = 39
        End Enum

    End Class

    Partial Public Class CommonR
        ''' <summary>
        ''' The R-side function this instance labels. Text switches on it.
        ''' </summary>
        Private m_Key As RFunction

        ''' <summary>
        ''' Localized label for the R function, read from R.function.text. resources named after the
        ''' enum member. An unlisted key yields an empty string, the same convention CommonStat.Text
        ''' follows.
        ''' </summary>
        Public ReadOnly Property Text As String
            Get
                Select Case m_Key
                    Case RFunction.kurtosis : Return XVST.mainres.GetString("R.function.text.kurtosis")
                    Case RFunction.max : Return XVST.mainres.GetString("R.function.text.max")
                    Case RFunction.mean : Return XVST.mainres.GetString("R.function.text.mean")
                    Case RFunction.min : Return XVST.mainres.GetString("R.function.text.min")
                    Case RFunction.na : Return XVST.mainres.GetString("R.function.text.na")
                    Case RFunction.nrow : Return XVST.mainres.GetString("R.function.text.nrow")
                    Case RFunction.nobs : Return XVST.mainres.GetString("R.function.text.nobs")
                    Case RFunction.q1 : Return XVST.mainres.GetString("R.function.text.q1")
                    Case RFunction.q3 : Return XVST.mainres.GetString("R.function.text.q3")
                    Case RFunction.sd : Return XVST.mainres.GetString("R.function.text.sd")
                    Case RFunction.semean : Return XVST.mainres.GetString("R.function.text.semean")
                    Case RFunction.skewness : Return XVST.mainres.GetString("R.function.text.skewness")
                    Case RFunction.var : Return XVST.mainres.GetString("R.function.text.var")
                    Case RFunction.median : Return XVST.mainres.GetString("R.function.text.median")
                    Case RFunction.sum : Return XVST.mainres.GetString("R.function.text.sum")
                    Case RFunction.range : Return XVST.mainres.GetString("R.function.text.range")
                    Case RFunction.IQR : Return XVST.mainres.GetString("R.function.text.IQR")
                    Case RFunction.cvar : Return XVST.mainres.GetString("R.function.text.cvar")
                    Case RFunction.tmean : Return XVST.mainres.GetString("R.function.text.tmean")
                    Case RFunction.ss : Return XVST.mainres.GetString("R.function.text.ss")
                    Case RFunction.mad : Return XVST.mainres.GetString("R.function.text.mad")
                End Select
                Return ""
            End Get
        End Property
    End Class


End Module
