' Computes the statistics offered for a table column, each wrapping one NMath StatsFunctions call
' on an IDFColumn and returning a Double. These cover fixed percentiles and quartiles, counts of
' present and missing values, a 5% trimmed mean, biased spread measures, index lookups that skip
' NaN, and a 95% normal-theory confidence interval for the mean.
Partial Public Module VST

  ''' <summary>
  ''' Cac cach tinh thong ke tren bang
  ''' </summary>
  Partial Public Class CommonStat

#Region "Ham tinh toan..."
    ''' <summary>
    ''' Percentile takes a fraction, not a whole percent, so 0.01 asks for the 1st percentile. C5,
    ''' C10, C90, C95 and C99 follow the same pattern.
    ''' </summary>
    Private Function C1(dc As CenterSpace.NMath.Stats.IDFColumn) As Double
      Return CenterSpace.NMath.Stats.StatsFunctions.Percentile(dc, 0.01)
    End Function

    Private Function C5(dc As CenterSpace.NMath.Stats.IDFColumn) As Double
      Return CenterSpace.NMath.Stats.StatsFunctions.Percentile(dc, 0.05)
    End Function

    Private Function Q1(dc As CenterSpace.NMath.Stats.IDFColumn) As Double
      Return CenterSpace.NMath.Stats.StatsFunctions.Quartile(dc, 1)
    End Function

    Private Function Q3(dc As CenterSpace.NMath.Stats.IDFColumn) As Double
      Return CenterSpace.NMath.Stats.StatsFunctions.Quartile(dc, 3)
    End Function

    Private Function C10(dc As CenterSpace.NMath.Stats.IDFColumn) As Double
      Return CenterSpace.NMath.Stats.StatsFunctions.Percentile(dc, 0.1)
    End Function

    Private Function C90(dc As CenterSpace.NMath.Stats.IDFColumn) As Double
      Return CenterSpace.NMath.Stats.StatsFunctions.Percentile(dc, 0.9)
    End Function

    Private Function C95(dc As CenterSpace.NMath.Stats.IDFColumn) As Double
      Return CenterSpace.NMath.Stats.StatsFunctions.Percentile(dc, 0.95)
    End Function

    Private Function C99(dc As CenterSpace.NMath.Stats.IDFColumn) As Double
      Return CenterSpace.NMath.Stats.StatsFunctions.Percentile(dc, 0.99)
    End Function

    ''' <summary>
    ''' Returns the non-NaN count despite the plain name. Missing below relies on this to work out
    ''' how many values are absent.
    ''' </summary>
    Private Function Count(dc As CenterSpace.NMath.Stats.IDFColumn) As Double
      Return CenterSpace.NMath.Stats.StatsFunctions.NaNCount(dc)
    End Function

    ''' <summary>
    ''' Trims a 0.05 fraction of the data before averaging.
    ''' </summary>
    Private Function TMean(dc As CenterSpace.NMath.Stats.IDFColumn) As Double
      Return CenterSpace.NMath.Stats.StatsFunctions.TrimmedMean(dc, 0.05)
    End Function

    ''' <summary>
    ''' Biased means the sum of squared deviations is divided by n rather than n - 1. VarianceB
    ''' below uses the same convention.
    ''' </summary>
    Private Function StdDevB(dc As CenterSpace.NMath.Stats.IDFColumn) As Double
      Return CenterSpace.NMath.Stats.StatsFunctions.StandardDeviation(dc, CenterSpace.NMath.Stats.BiasType.Biased)
    End Function

    Private Function VarianceB(dc As CenterSpace.NMath.Stats.IDFColumn) As Double
      Return CenterSpace.NMath.Stats.StatsFunctions.Variance(dc, CenterSpace.NMath.Stats.BiasType.Biased)
    End Function

    ''' <summary>
    ''' Converts the column to a DoubleVector and delegates to the module-level SS function.
    ''' </summary>
    Private Function SS(dc As CenterSpace.NMath.Stats.IDFColumn) As Double
      'Tim tong cac binh phuong cua cac bien so 
      Return VST.SS(dc.ToDoubleVector)
    End Function

    ''' <summary>
    ''' For example, a column of 10 entries with 2 NaN gives Count 10 and NaNCount 8, so 2 values
    ''' are missing.
    ''' </summary>
    Private Function Missing(dc As CenterSpace.NMath.Stats.IDFColumn) As Double
      'So ket hop tru cho so trong
      Return CenterSpace.NMath.Stats.StatsFunctions.Count(dc) - CenterSpace.NMath.Stats.StatsFunctions.NaNCount(dc)
    End Function

    Private Function MinIndex(dc As CenterSpace.NMath.Stats.IDFColumn) As Double
      Return CenterSpace.NMath.Stats.StatsFunctions.NaNMinIndex(dc)
    End Function

    Private Function MinAbsIndex(dc As CenterSpace.NMath.Stats.IDFColumn) As Double
      Return CenterSpace.NMath.Stats.StatsFunctions.NaNMinAbsIndex(dc)
    End Function

    Private Function MaxIndex(dc As CenterSpace.NMath.Stats.IDFColumn) As Double
      Return CenterSpace.NMath.Stats.StatsFunctions.NaNMaxIndex(dc)
    End Function

    Private Function MaxAbsIndex(dc As CenterSpace.NMath.Stats.IDFColumn) As Double
      Return CenterSpace.NMath.Stats.StatsFunctions.NaNMaxAbsIndex(dc)
    End Function

    ''' <summary>
    ''' The critical value InverseCDF(0.975) is about 1.96. The result is mean - z * s / sqrt(n),
    ''' using the unbiased standard deviation and the non-NaN count. For a mean of 10, s = 2 and n =
    ''' 16, this gives 10 - 1.96 * 0.5 = 9.02.
    ''' </summary>
    Private Function LCL95(dc As CenterSpace.NMath.Stats.IDFColumn) As Double
      Return CenterSpace.NMath.Stats.StatsFunctions.NaNMean(dc) - (New CenterSpace.NMath.Stats.NormalDistribution(0, 1).InverseCDF(0.975) * CenterSpace.NMath.Stats.StatsFunctions.NaNStandardDeviation(dc, CenterSpace.NMath.Stats.BiasType.Unbiased) / Math.Sqrt(CenterSpace.NMath.Stats.StatsFunctions.NaNCount(dc)))
    End Function

    ''' <summary>
    ''' This mirrors LCL95 with a plus sign, so the same example gives 10 + 0.98 = 10.98.
    ''' </summary>
    Private Function UCL95(dc As CenterSpace.NMath.Stats.IDFColumn) As Double
      Return CenterSpace.NMath.Stats.StatsFunctions.NaNMean(dc) + (New CenterSpace.NMath.Stats.NormalDistribution(0, 1).InverseCDF(0.975) * CenterSpace.NMath.Stats.StatsFunctions.NaNStandardDeviation(dc, CenterSpace.NMath.Stats.BiasType.Unbiased) / Math.Sqrt(CenterSpace.NMath.Stats.StatsFunctions.NaNCount(dc)))
    End Function

#End Region

  End Class


End Module
