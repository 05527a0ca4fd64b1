' Collects the VST module's small data classes, which sit between NMath statistics objects,
' FarPoint and Infragistics controls, and the program's own document data. One partial class
' builds a FunctionGroup's formula array from the list returned by AddFunction. RegressionAnova
' adjusts the ANOVA figures of a regression fitted without an intercept. Linkage, Distance and
' CommonRandom map an enumeration key to localized resource text and to an NMath linkage function,
' distance measure or random generator. DataMath keeps a key, a caption and a DataTable;
' DataMatrix and DataVector extend it, and ItemMatrix and ItemVector pair those objects with a
' VSTData.
Option Explicit On 
Option Strict On

Imports System.Drawing
Imports System.Drawing.Drawing2D

Imports System.Runtime.InteropServices


Imports CenterSpace

Imports NMatrix = CenterSpace.NMath.Core.DoubleMatrix
Imports NVector = CenterSpace.NMath.Core.DoubleVector

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Imports NMathFuncs = CenterSpace.NMath.Core.NMathFunctions
Imports NMathStats = CenterSpace.NMath.Stats
Imports MatFormat = CenterSpace.NMath.Core.DoubleMatrixFormatOptions
Imports VecFormat = CenterSpace.NMath.Core.DoubleVectorFormatOptions


Partial Public Module VST

    Partial Public Class FunctionGroup

        ''' <summary>
        ''' Stores the group type, then copies every FormulaFunction that AddFunction returns for
        ''' that type into the fixed array m_FunctionList, keeping the list's order.
        ''' </summary>
        Public Sub New(ByVal vType As FunctionType)
            m_Type = vType
            Dim c_F As Integer
            Dim aList As ArrayList
            ' AddFunction is expected to return an ArrayList; a Nothing result would fail on the
            ' Count call below.
            aList = AddFunction(m_Type)
            ' ReDim to Count - 1 gives an array of exactly Count slots, so an empty list yields
            ' ReDim m_FunctionList(-1), a zero-length array, and the loop below does not run.
            ReDim m_FunctionList(aList.Count - 1)
            For c_F = 0 To aList.Count - 1
                ' CType converts each element at run time, so any element that is not a
                ' FormulaFunction throws InvalidCastException and stops the copy part way through.
                m_FunctionList(c_F) = CType(aList(c_F), FormulaFunction)
            Next
            ' This clears only the local reference; the array already holds its own references to
            ' the functions.
            aList = Nothing
        End Sub

    End Class

    ''' <summary>
    ''' Wraps an NMath LinearRegressionAnova and recomputes the ANOVA quantities when the regression
    ''' has no intercept parameter. With an intercept, every property simply returns the base value.
    ''' </summary>
    Public Class RegressionAnova
        Inherits NMathStats.LinearRegressionAnova

        ''' <summary>
        ''' Kept so the properties can check HasInterceptParameter and read the observations,
        ''' predictor count and observation count at each call.
        ''' </summary>
        Private m_reg As NMathStats.LinearRegression

        Public Sub New(ByVal reg As NMathStats.LinearRegression)
            MyBase.New(reg)
            m_reg = reg
        End Sub

        ''' <summary>
        ''' Overloads here hides the base property by name and signature, so these values apply only
        ''' when the object is used through a RegressionAnova reference; a LinearRegressionAnova
        ''' reference still reads the base figures.
        ''' </summary>
        Public Overloads ReadOnly Property ModelDegreesOfFreedom() As Integer
            Get
                If m_reg.HasInterceptParameter Then
                    Return MyBase.ModelDegreesOfFreedom
                Else
                    ' With no intercept one more degree of freedom is counted for the model, for
                    ' example a base value of 2 becomes 3.
                    Return MyBase.ModelDegreesOfFreedom + 1
                End If
            End Get
        End Property


        ''' <summary>
        ''' The total is the regression plus residual sum of squares when an intercept exists;
        ''' otherwise the total is computed directly from the observations by SS.
        ''' </summary>
        Public Overloads ReadOnly Property TotalSumOfSquares() As Double
            Get
                If m_reg.HasInterceptParameter Then
                    Return MyBase.RegressionSumOfSquares + MyBase.ResidualSumOfSquares
                Else
                    ' RegressionSumOfSquares below depends on this branch, so the two properties
                    ' must stay consistent with each other.
                    Return SS(m_reg.Observations)
                End If
            End Get
        End Property
        ''' <summary>
        ''' With an intercept this is the base value; without one it is the remainder after the
        ''' residual part.
        ''' </summary>
        Public Overloads ReadOnly Property RegressionSumOfSquares() As Double
            Get
                If m_reg.HasInterceptParameter Then
                    Return MyBase.RegressionSumOfSquares
                Else
                    ' Worked case: if SS of the observations is 100 and the base residual sum of
                    ' squares is 30, the regression sum of squares is 70.
                    Return TotalSumOfSquares - MyBase.ResidualSumOfSquares
                End If
            End Get
        End Property

        ''' <summary>
        ''' Without an intercept this divides the shadowed RegressionSumOfSquares by the shadowed
        ''' ModelDegreesOfFreedom, not the base values.
        ''' </summary>
        Public Overloads ReadOnly Property MeanSquaredRegression() As Double
            Get
                If m_reg.HasInterceptParameter Then
                    Return MyBase.MeanSquaredRegression
                Else
                    ' Continuing the example, 70 divided by 3 degrees of freedom gives about
                    ' 23.33.
                    Return RegressionSumOfSquares / ModelDegreesOfFreedom
                End If
            End Get
        End Property

        ''' <summary>
        ''' F is the regression mean square over the residual mean square; the residual mean square
        ''' is not recomputed and comes from the base class in both branches.
        ''' </summary>
        Public Overloads ReadOnly Property FStatistic() As Double
            Get
                If m_reg.HasInterceptParameter Then
                    Return MyBase.FStatistic
                Else
                    ' For example, a mean regression square of 23.33 over a mean residual square
                    ' of 2 gives F of about 11.67.
                    Return (MeanSquaredRegression / MeanSquaredResidual)
                End If
            End Get
        End Property


        ''' <summary>
        ''' The p-value is the upper-tail probability of F under an F distribution built for this
        ''' regression.
        ''' </summary>
        Public Overloads ReadOnly Property FStatisticPValue() As Double
            Get
                If m_reg.HasInterceptParameter Then
                    Return MyBase.FStatisticPValue
                Else
                    ' The numerator degrees of freedom are the predictor count and the denominator
                    ' degrees of freedom are observations minus predictors; for example, 3
                    ' predictors and 20 observations give F(3, 17).
                    Dim fDist As NMathStats.ProbabilityDistribution = New NMathStats.FDistribution(m_reg.NumberOfPredictors, m_reg.NumberOfObservations - m_reg.NumberOfPredictors)

                    ' One minus the CDF gives the probability of an F at least this large;
                    ' FStatistic is read again here through its no-intercept branch.
                    Return 1.0 - fDist.CDF(FStatistic)
                End If
            End Get
        End Property

    End Class


    ''' <summary>
    ''' Holds the settings for recoding a data column, such as the coding method, the binning style
    ''' and bin count, and whether unique values are chosen automatically. Its nested classes hold
    ''' the individual mapping entries that a recode produces or edits.
    ''' </summary>
    Public Class XDataCoding

        ''' <summary>
        ''' The Cat2Num members turn categories into numbers, the Num2Cat members turn numbers into
        ''' categories, and Old2New maps given old values or ranges to new values.
        ''' </summary>
        Public Enum CodingMethod
            Cat2NumFuzzy
            Cat2NumBoole
            Cat2NumIndex
            Num2CatCutPoint
            Num2CatBinning
            Num2CatUniqueValues
            Old2New
        End Enum

        ''' <summary>
        ''' Selects the binning style for Num2CatBinning; EqualOnCount is the default in
        ''' m_BinningType.
        ''' </summary>
        Public Enum BinningMethod
            EqualOnCount
            EqualOnRange
        End Enum

        Public Enum UniqueValueMethod
            Automatic
            Manual
        End Enum

        'Member
        Private m_RecodeType As CodingMethod
        ''' <summary>
        ''' RecodeType has no initializer, so a new instance starts at the first enum member,
        ''' Cat2NumFuzzy.
        ''' </summary>
        Private m_BinningType As BinningMethod = BinningMethod.EqualOnCount
        ''' <summary>
        ''' Three bins are used until Num2CatNumberofBins is set; the setter accepts any integer
        ''' without a range check.
        ''' </summary>
        Private m_Num2CatNumberofBins As Integer = 3
        Private m_UniqueValueType As UniqueValueMethod = UniqueValueMethod.Automatic

        Public Sub New()
        End Sub

        'Property
        Public Property UniqueValueType() As UniqueValueMethod
            Get
                Return m_UniqueValueType
            End Get
            Set(ByVal value As UniqueValueMethod)
                m_UniqueValueType = value
            End Set
        End Property
        Public Property BinningType() As BinningMethod
            Get
                Return m_BinningType
            End Get
            Set(ByVal value As BinningMethod)
                m_BinningType = value
            End Set
        End Property
        Public Property RecodeType() As CodingMethod
            Get
                Return m_RecodeType
            End Get
            Set(ByVal value As CodingMethod)
                m_RecodeType = value
            End Set
        End Property
        Public Property Num2CatNumberofBins() As Integer
            Get
                Return m_Num2CatNumberofBins
            End Get
            Set(ByVal value As Integer)
                m_Num2CatNumberofBins = value
            End Set
        End Property

        ''' <summary>
        ''' One recode rule: either a closed range [LowerValue; UpperValue] or a single LowerValue,
        ''' mapped to NewValue, with the cell type the result should take.
        ''' </summary>
        Public Class Old2NewValue

            'Property
            Public Property DataType() As ICellType
                Get
                    Return m_DataType
                End Get
                Set(ByVal Value As ICellType)
                    m_DataType = Value
                End Set
            End Property

            Public Property NewValue() As Object
                Get
                    Return m_NewValue
                End Get
                Set(ByVal Value As Object)
                    m_NewValue = Value
                End Set
            End Property

            Public Property UpperValue() As Object
                Get
                    Return m_UpperValue
                End Get
                Set(ByVal Value As Object)
                    m_UpperValue = Value
                End Set
            End Property
            Public Property LowerValue() As Object
                Get
                    Return m_LowerValue
                End Get
                Set(ByVal Value As Object)
                    m_LowerValue = Value
                End Set
            End Property

            ''' <summary>
            ''' Missing bounds are filled in here, so a rule made through this constructor never
            ''' holds Nothing and Text can call ToString on each part.
            ''' </summary>
            Public Sub New(ByVal vLower As Object, _
                           ByVal vUpper As Object, _
                           ByVal vNew As Object, _
                           ByVal vType As ICellType, _
                           ByVal vTwoValued As Boolean)
                m_LowerValue = vLower
                m_UpperValue = vUpper
                m_NewValue = vNew
                m_DataType = vType
                m_TwoValued = vTwoValued

                ' A range with no upper bound becomes open above through positive infinity; a
                ' missing lower bound becomes negative infinity on the next line.
                If m_TwoValued AndAlso vUpper Is Nothing Then _
                    m_UpperValue = Double.PositiveInfinity
                If m_TwoValued AndAlso vLower Is Nothing Then _
                    m_LowerValue = Double.NegativeInfinity

                ' Single-value rules store an empty string instead of Nothing; the upper bound is
                ' still set, although Text does not show it for such rules.
                If Not m_TwoValued AndAlso vLower Is Nothing Then m_LowerValue = ""
                If Not m_TwoValued AndAlso vUpper Is Nothing Then m_UpperValue = ""
                If vNew Is Nothing Then m_NewValue = ""

            End Sub

            ''' <summary>
            ''' Changing this after construction does not redo the bound defaults of the
            ''' constructor, so the stored bounds keep whatever form they were given.
            ''' </summary>
            Public Property TwoValued() As Boolean
                Get
                    Return m_TwoValued
                End Get
                Set(ByVal value As Boolean)
                    m_TwoValued = value
                End Set
            End Property

            ''' <summary>
            ''' Builds the display form, for example lower 1, upper 5 and new value "A" give "[1; 5]
            ''' --&gt; A", and a single value "x" mapped to 0 gives "x --&gt; 0".
            ''' </summary>
            Public ReadOnly Property Text() As String
                Get
                    If (m_TwoValued) Then _
Return "[" & m_LowerValue.ToString & "; " & _
                                                    m_UpperValue.ToString & "] --> " & _
                                                    m_NewValue.ToString Else _
Return m_LowerValue.ToString & " --> " & _
                        m_NewValue.ToString
                End Get
            End Property

            'Member
            Private m_LowerValue As Object
            Private m_UpperValue As Object
            Private m_NewValue As Object
            Private m_DataType As ICellType
            Private m_Text As String
            Private m_TwoValued As Boolean
        End Class

        ''' <summary>
        ''' Maps a category label to the number used by the fuzzy category-to-number recode.
        ''' </summary>
        Public Class FuzzyValue
            Public ReadOnly Property Text() As String
                Get
                    ' The number always shows two decimals, for example 1.5 and "Low" give "1.50
                    ' ---> Low".
                    Return Format(m_Number, "0.00") & "  ---> " & m_Label
                End Get
            End Property
            Public Property Number() As Double
                Get
                    Return m_Number
                End Get
                Set(ByVal Value As Double)
                    m_Number = Value
                End Set
            End Property
            Public Property Label() As String
                Get
                    Return m_Label
                End Get
                Set(ByVal Value As String)
                    m_Label = Value
                End Set
            End Property
            Public Sub New(ByVal vNumber As Double, ByVal vLabel As String)
                m_Number = vNumber
                m_Label = vLabel
            End Sub

            ''' <summary>
            ''' Takes the number as Object and converts it at run time; a value that cannot be
            ''' converted to Double throws InvalidCastException.
            ''' </summary>
            Public Sub New(ByVal vNumber As Object, ByVal vLabel As String)
                m_Number = CType(vNumber, Double)
                m_Label = vLabel
            End Sub

            Private m_Number As Double
            Private m_Label As String
            Private m_Text As String
        End Class

        ''' <summary>
        ''' Maps a category label to the integer index used by the index recode.
        ''' </summary>
        Public Class IndexValue
            Public ReadOnly Property Text() As String
                Get
                    Return m_Index.ToString & "  ---> " & m_Label
                End Get
            End Property
            Public Property Index() As Integer
                Get
                    Return m_Index
                End Get
                Set(ByVal value As Integer)
                    m_Index = value
                End Set
            End Property
            Public Property Label() As String
                Get
                    Return m_Label
                End Get
                Set(ByVal value As String)
                    m_Label = value
                End Set
            End Property
            Public Sub New(ByVal vIndex As Integer, ByVal vLabel As String)
                m_Index = vIndex
                m_Label = vLabel
            End Sub

            ''' <summary>
            ''' The run-time conversion of a Double rounds to the nearest even integer on a tie, so
            ''' 2.5 is stored as 2 and 3.5 as 4.
            ''' </summary>
            Public Sub New(ByVal vIndex As Object, ByVal vLabel As String)
                m_Index = CType(vIndex, Integer)
                m_Label = vLabel
            End Sub

            Private m_Index As Integer
            Private m_Label As String
            Private m_Text As String

        End Class

    End Class

    ''' <summary>
    ''' An Infragistics value-list entry whose data value is the column type, whose display text is
    ''' the type name, and whose icon matches the type.
    ''' </summary>
    Public Class XValueItem
        Inherits Infragistics.Win.ValueListItem

        Private m_ColumnType As ColumnType

        Public ReadOnly Property ColumnType() As ColumnType
            Get
                Return m_ColumnType
            End Get
        End Property

        Public Sub New(ByVal ct As ColumnType)
            ' The column type is passed as the data value and its ToString as the display text, so
            ' the entry shows the enum name.
            MyBase.New(ct, ct.ToString)
            m_ColumnType = ct

            ' Each listed type takes its 16-pixel icon resource converted to a bitmap; any other
            ' value leaves Appearance.Image as the base class set it.
            Select Case ct
                Case ColumnType.Currency
                    Me.Appearance.Image = My.Resources.celltype_currency_16.ToBitmap
                Case ColumnType.DateTime
                    Me.Appearance.Image = My.Resources.celltype_datetime_16.ToBitmap
                Case ColumnType.Factor
                    Me.Appearance.Image = My.Resources.celltype_factor_16.ToBitmap
                Case ColumnType.General
                    Me.Appearance.Image = My.Resources.celltype_general_16.ToBitmap
                Case ColumnType.Empty
                    Me.Appearance.Image = My.Resources.celltype_empty_16.ToBitmap
                Case ColumnType.None
                    Me.Appearance.Image = My.Resources.celltype_none_16.ToBitmap
                Case ColumnType.Number
                    Me.Appearance.Image = My.Resources.celltype_number_16.ToBitmap
                Case ColumnType.Percentage
                    Me.Appearance.Image = My.Resources.celltype_percentage_16.ToBitmap
                Case ColumnType.Text
                    Me.Appearance.Image = My.Resources.celltype_text_16.ToBitmap
                Case ColumnType.Mask
                    Me.Appearance.Image = My.Resources.celltype_mask_16.ToBitmap
                Case ColumnType.CheckBox
                    Me.Appearance.Image = My.Resources.celltype_checkbox_16.ToBitmap
            End Select
        End Sub

    End Class

    ''' <summary>
    ''' Pairs a Column with an NMath IDFColumn. Both references are fixed at construction and
    ''' exposed read-only.
    ''' </summary>
    Public Class DataValuePair

        Private m_Column As Column
        Private m_IDFColumn As NMathStats.IDFColumn

        Public ReadOnly Property Column() As Column
            Get
                Return m_Column
            End Get
        End Property

        Public ReadOnly Property IDFColumn() As NMathStats.IDFColumn
            Get
                Return m_IDFColumn
            End Get
        End Property

        Public Sub New(ByVal col As Column, ByVal dfc As NMathStats.IDFColumn)
            m_Column = col
            m_IDFColumn = dfc
        End Sub

    End Class

    ''' <summary>
    ''' Wraps a LinkageFunction key and resolves it to a localized name, a longer description, and
    ''' the matching NMath linkage function.
    ''' </summary>
    Public Class Linkage

        Public ReadOnly Property Key() As LinkageFunction
            Get
                Return m_Function
            End Get
        End Property

        ''' <summary>
        ''' Reads the name from the XVST.MainRes resources under "ca.linkage.name." plus the method;
        ''' an unmatched key returns an empty string.
        ''' </summary>
        Public ReadOnly Property Name() As String
            Get
                Select Case m_Function
                    Case LinkageFunction.SSingle
                        Return XVST.MainRes.GetString("ca.linkage.name.Single")
                    Case LinkageFunction.Complete
                        Return XVST.MainRes.GetString("ca.linkage.name.Complte")
                    Case LinkageFunction.Average
                        Return XVST.MainRes.GetString("ca.linkage.name.Average")
                    Case LinkageFunction.WeightedAverage
                        Return XVST.MainRes.GetString("ca.linkage.name.WeightedAverage")
                    Case LinkageFunction.Centroid
                        Return XVST.MainRes.GetString("ca.linkage.name.Centroid")
                    Case LinkageFunction.Median
                        Return XVST.MainRes.GetString("ca.linkage.name.Median")
                    Case LinkageFunction.Ward
                        Return XVST.MainRes.GetString("ca.linkage.name.Ward")
                End Select
                Return ""
            End Get
        End Property

        ''' <summary>
        ''' Same lookup as Name but under the "ca.linkage.text." keys, also returning an empty
        ''' string for an unmatched key.
        ''' </summary>
        Public ReadOnly Property Text() As String
            Get
                Select Case m_Function
                    Case LinkageFunction.SSingle
                        Return XVST.MainRes.GetString("ca.linkage.text.Single")
                    Case LinkageFunction.Complete
                        Return XVST.MainRes.GetString("ca.linkage.text.Complte")
                    Case LinkageFunction.Average
                        Return XVST.MainRes.GetString("ca.linkage.text.Average")
                    Case LinkageFunction.WeightedAverage
                        Return XVST.MainRes.GetString("ca.linkage.text.WeightedAverage")
                    Case LinkageFunction.Centroid
                        Return XVST.MainRes.GetString("ca.linkage.text.Centroid")
                    Case LinkageFunction.Median
                        Return XVST.MainRes.GetString("ca.linkage.text.Median")
                    Case LinkageFunction.Ward
                        Return XVST.MainRes.GetString("ca.linkage.text.Ward")
                End Select
                Return ""
            End Get
        End Property

        ''' <summary>
        ''' The SSingle key selects single linkage and Average selects the unweighted average, while
        ''' WeightedAverage selects the weighted form.
        ''' </summary>
        Public ReadOnly Property Method() As NMathStats.Linkage.Function
            Get
                Select Case m_Function
                    Case LinkageFunction.SSingle
                        Return NMathStats.Linkage.SingleFunction
                    Case LinkageFunction.Complete
                        Return NMathStats.Linkage.CompleteFunction
                    Case LinkageFunction.Average
                        Return NMathStats.Linkage.UnweightedAverageFunction
                    Case LinkageFunction.WeightedAverage
                        Return NMathStats.Linkage.WeightedAverageFunction
                    Case LinkageFunction.Centroid
                        Return NMathStats.Linkage.CentroidFunction
                    Case LinkageFunction.Median
                        Return NMathStats.Linkage.MedianFunction
                    Case LinkageFunction.Ward
                        Return NMathStats.Linkage.WardFunction
                End Select
                ' Any key not matched above falls back to the cluster analysis default linkage, so
                ' this property never returns Nothing from this code.
                Return NMathStats.ClusterAnalysis.DefaultLinkageFunction
            End Get
        End Property

        Public Sub New(ByVal fnt As LinkageFunction)
            m_Function = fnt
        End Sub


        Private m_Function As LinkageFunction

    End Class

    ''' <summary>
    ''' Wraps a DistanceFunction key and resolves it to localized text and an NMath distance
    ''' measure. Power and Root are used only by the Power key.
    ''' </summary>
    Public Class Distance

        Public ReadOnly Property Key() As DistanceFunction
            Get
                Return m_Function
            End Get
        End Property

        ''' <summary>
        ''' Measure reads Power and Root at each call, so changing them affects only measures
        ''' obtained afterwards.
        ''' </summary>
        Public Property Power() As Double
            Get
                Return m_Power
            End Get
            Set(ByVal value As Double)
                m_Power = value
            End Set
        End Property

        Public Property Root() As Double
            Get
                Return m_Root
            End Get
            Set(ByVal value As Double)
                m_Root = value
            End Set
        End Property
        ''' <summary>
        ''' Looks up "ca.distance.name." plus the key in XVST.MainRes and returns an empty string
        ''' for an unmatched key.
        ''' </summary>
        Public ReadOnly Property Name() As String
            Get
                Select Case m_Function
                    Case DistanceFunction.CityBlock
                        Return XVST.MainRes.GetString("ca.distance.name.CityBlock")
                    Case DistanceFunction.Euclidean
                        Return XVST.MainRes.GetString("ca.distance.name.Euclidean")
                    Case DistanceFunction.Maximum
                        Return XVST.MainRes.GetString("ca.distance.name.Maximum")
                    Case DistanceFunction.Power
                        Return XVST.MainRes.GetString("ca.distance.name.Power")
                    Case DistanceFunction.SquaredEuclidean
                        Return XVST.MainRes.GetString("ca.distance.name.SquaredEuclidean")
                End Select
                Return ""
            End Get
        End Property

        ''' <summary>
        ''' Looks up "ca.distance.text." plus the key and returns an empty string for an unmatched
        ''' key.
        ''' </summary>
        Public ReadOnly Property Text() As String
            Get
                Select Case m_Function
                    Case DistanceFunction.CityBlock
                        Return XVST.MainRes.GetString("ca.distance.text.CityBlock")
                    Case DistanceFunction.Euclidean
                        Return XVST.MainRes.GetString("ca.distance.text.Euclidean")
                    Case DistanceFunction.Maximum
                        Return XVST.MainRes.GetString("ca.distance.text.Maximum")
                    Case DistanceFunction.Power
                        Return XVST.MainRes.GetString("ca.distance.text.Power")
                    Case DistanceFunction.SquaredEuclidean
                        Return XVST.MainRes.GetString("ca.distance.text.SquaredEuclidean")
                End Select
                Return ""
            End Get
        End Property
        ''' <summary>
        ''' Each call returns the NMath measure for the key; only the Power case builds a new
        ''' function, from the current power and root.
        ''' </summary>
        Public ReadOnly Property Measure() As NMathStats.Distance.Function
            Get
                Select Case m_Function
                    Case DistanceFunction.CityBlock
                        Return NMathStats.Distance.CityBlockFunction
                    Case DistanceFunction.Euclidean
                        Return NMathStats.Distance.EuclideanFunction
                    Case DistanceFunction.Maximum
                        Return NMathStats.Distance.MaximumFunction
                    Case DistanceFunction.Power
                        ' With the default power 2 and root 2 this is the usual two-norm distance;
                        ' for example, power 1 and root 1 give a sum of absolute differences.
                        Return NMathStats.Distance.PowerFunction(m_Power, m_Root)
                    Case DistanceFunction.SquaredEuclidean
                        Return NMathStats.Distance.SquaredEuclideanFunction
                End Select
                ' Any key not matched above falls back to the cluster analysis default distance
                ' function.
                Return NMathStats.ClusterAnalysis.DefaultDistanceFunction
            End Get
        End Property

        ''' <summary>
        ''' Both optional arguments default to 2.0, the same values as the field initializers, so
        ''' power and root are 2.0 unless given.
        ''' </summary>
        Public Sub New(ByVal dist As DistanceFunction, Optional ByVal vPower As Double = 2.0, Optional ByVal vRoot As Double = 2.0)
            m_Function = dist
            m_Power = vPower
            m_Root = vRoot
        End Sub


        Private m_Function As DistanceFunction
        Private m_Power As Double = 2.0
        Private m_Root As Double = 2.0

    End Class

    ''' <summary>
    ''' Binds a DataVector to the VSTData it belongs to, with both references fixed at construction.
    ''' </summary>
    Public Class ItemVector

        Private m_Vector As DataVector
        Private m_XData As VSTData

        Public ReadOnly Property XData() As VSTData
            Get
                Return m_XData
            End Get
        End Property

        Public ReadOnly Property DataVector() As DataVector
            Get
                Return m_Vector
            End Get
        End Property

        Public Sub New(ByVal _vector As DataVector, ByVal _xdata As VSTData)
            m_Vector = _vector
            m_XData = _xdata
        End Sub

    End Class

    ''' <summary>
    ''' Binds a DataMatrix to the VSTData it belongs to, with both references fixed at construction.
    ''' </summary>
    Public Class ItemMatrix
        Private m_Matrix As DataMatrix
        Private m_XData As VSTData

        Public ReadOnly Property XData() As VSTData
            Get
                Return m_XData
            End Get
        End Property

        Public ReadOnly Property DataMatrix() As DataMatrix
            Get
                Return m_Matrix
            End Get
        End Property

        Public Sub New(ByVal _matrix As DataMatrix, ByVal _xdata As VSTData)
            m_Matrix = _matrix
            m_XData = _xdata
        End Sub

    End Class

    ''' <summary>
    ''' A DataMath whose table holds a matrix; ColumnCount and RowCount read the current table each
    ''' time.
    ''' </summary>
    <Serializable()> _
    Public Class DataMatrix
        Inherits DataMath

        Private m_DocumentClass As DocumentClass

        Public ReadOnly Property DocumentClass As DocumentClass
            Get
                Return m_DocumentClass
            End Get
        End Property

        Public ReadOnly Property ColumnCount() As Integer
            Get
                Return Me.Table.Columns.Count
            End Get
        End Property

        Public ReadOnly Property RowCount() As Integer
            Get
                Return Me.Table.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Converts the NMath matrix to a new DataTable through ToDataTable; the empty table made
        ''' by the DataMath field initializer is replaced.
        ''' </summary>
        Public Sub New(ByVal _key As String, ByVal _text As String, ByVal dm As NMatrix)
            MyBase.New(_key, _text)
            m_DocumentClass = DocumentClass.Matrix
            Me.Table = dm.ToDataTable
        End Sub

        ''' <summary>
        ''' Takes the other matrix's DataTable reference, so both objects share one table and
        ''' changes to its rows are seen by both.
        ''' </summary>
        Public Sub New(ByVal _key As String, ByVal _text As String, ByVal dm As DataMatrix)
            MyBase.New(_key, _text)
            m_DocumentClass = DocumentClass.Matrix
            Me.Table = dm.Table
        End Sub

        ''' <summary>
        ''' Uses the given table as it is; DocumentClass is Matrix whatever the table's shape.
        ''' </summary>
        Public Sub New(ByVal _key As String, ByVal _text As String, ByVal dt As DataTable)
            MyBase.New(_key, _text)
            m_DocumentClass = DocumentClass.Matrix
            Me.Table = dt
        End Sub

    End Class

    ''' <summary>
    ''' A DataMath whose table holds a vector; Length is the table's row count, so each element is
    ''' one row.
    ''' </summary>
    <Serializable()> _
    Public Class DataVector
        Inherits DataMath

        Private m_DocumentClass As DocumentClass

        Public ReadOnly Property DocumentClass As DocumentClass
            Get
                Return m_DocumentClass
            End Get
        End Property

        Public ReadOnly Property Length() As Integer
            Get
                Return Me.Table.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Converts the NMath vector to a DataTable through ToDataTable, replacing the empty
        ''' initial table.
        ''' </summary>
        Public Sub New(ByVal _key As String, ByVal _text As String, ByVal dv As NVector)
            MyBase.New(_key, _text)
            m_DocumentClass = DocumentClass.Vector
            Me.Table = dv.ToDataTable
        End Sub

        ''' <summary>
        ''' Shares the source vector's DataTable reference rather than building a new table.
        ''' </summary>
        Public Sub New(ByVal _key As String, ByVal _text As String, ByVal dv As DataVector)
            MyBase.New(_key, _text)
            m_DocumentClass = DocumentClass.Vector
            Me.Table = dv.Table
        End Sub

        ''' <summary>
        ''' Wraps the given table directly; DocumentClass is Vector whatever the table's shape.
        ''' </summary>
        Public Sub New(ByVal _key As String, ByVal _text As String, ByVal dt As DataTable)
            MyBase.New(_key, _text)
            m_DocumentClass = DocumentClass.Vector
            Me.Table = dt
        End Sub

    End Class

    ''' <summary>
    ''' Base for DataMatrix and DataVector: a fixed key, an editable caption, and the DataTable that
    ''' holds the values.
    ''' </summary>
    <Serializable()> _
    Public Class DataMath

        Private m_Key As String
        Private m_Text As String
        ''' <summary>
        ''' Each instance starts with its own empty table, so Table is not Nothing until a caller
        ''' assigns it.
        ''' </summary>
        Private m_Table As DataTable = New DataTable
        Private m_Category As dataclass

        Public Sub New(ByVal _key As String, ByVal _text As String)
            m_Key = _key
            m_Text = _text
        End Sub

        ''' <summary>
        ''' The key is set only by the constructor; the caption in Text can change later.
        ''' </summary>
        ReadOnly Property Key() As String
            Get
                Return m_Key
            End Get
        End Property

        Public Property Text() As String

            Get
                Return m_Text
            End Get

            Set(ByVal value As String)
                m_Text = value
            End Set

        End Property

        ''' <summary>
        ''' The setter stores the reference given, including Nothing, without copying the table.
        ''' </summary>
        Public Property Table As DataTable
            Get
                Return m_Table
            End Get

            Set(ByVal value As DataTable)
                m_Table = value
            End Set

        End Property

    End Class

    Partial Public Class CommonRandom

        Private m_Key As Distribution
        Private m_Text As String
        Private m_Generator As NMath.Core.RandomNumberGenerator

        ''' <summary>
        ''' The default indexed property builds a new NMath generator on each read for the
        ''' distribution in m_Key, converting the Object parameters with CInt or CDbl; an
        ''' unconvertible value throws.
        ''' </summary>
        Default Public ReadOnly Property NumberGenerator(ByVal pmt0 As Object, Optional ByVal pmt1 As Object = Nothing, Optional ByVal pmt2 As Object = Nothing, Optional ByVal seed As Object = Nothing) As NMath.Core.RandomNumberGenerator
            Get
                ' Exponential, Pareto, Poisson and Geometric read only pmt0; Triangular reads all
                ' three; the others read pmt0 and pmt1. Binomial takes its first parameter as an
                ' integer count.
                Select Case Me.m_Key
                    Case Distribution.Binomial
                        ' Only DBNull.Value in seed selects the constructor without a seed; any
                        ' other seed is converted with CInt and passed to the seeded constructor.
                        If IsDBNull(seed) Then
                            Return New NMath.Core.RandGenBinomial(CInt(pmt0), CDbl(pmt1))
                        Else
                            Return New NMath.Core.RandGenBinomial(CInt(pmt0), CDbl(pmt1), CInt(seed))
                        End If

                    Case Distribution.Exponential
                        If IsDBNull(seed) Then
                            Return New NMath.Core.RandGenExponential(CDbl(pmt0))
                        Else
                            Return New NMath.Core.RandGenExponential(CDbl(pmt0), CInt(seed))
                        End If

                    Case Distribution.Gamma
                        If IsDBNull(seed) Then
                            Return New NMath.Core.RandGenGamma(CDbl(pmt0), CDbl(pmt1))
                        Else
                            Return New NMath.Core.RandGenGamma(CDbl(pmt0), CDbl(pmt1), CInt(seed))
                        End If

                    Case Distribution.LogNormal
                        If IsDBNull(seed) Then
                            Return New NMath.Core.RandGenLogNormal(CDbl(pmt0), CDbl(pmt1))
                        Else
                            Return New NMath.Core.RandGenLogNormal(CDbl(pmt0), CDbl(pmt1), CInt(seed))
                        End If

                    Case Distribution.Normal
                        If IsDBNull(seed) Then
                            Return New NMath.Core.RandGenNormal(CDbl(pmt0), CDbl(pmt1))
                        Else
                            Return New NMath.Core.RandGenNormal(CDbl(pmt0), CDbl(pmt1), CInt(seed))
                        End If

                    Case Distribution.Pareto
                        If IsDBNull(seed) Then
                            Return New NMath.Core.RandGenPareto(CDbl(pmt0))
                        Else
                            Return New NMath.Core.RandGenPareto(CDbl(pmt0), CInt(seed))
                        End If

                    Case Distribution.Poisson
                        If IsDBNull(seed) Then
                            Return New NMath.Core.RandGenPoisson(CDbl(pmt0))
                        Else
                            Return New NMath.Core.RandGenPoisson(CDbl(pmt0), CInt(seed))
                        End If

                    Case Distribution.Triangular
                        If IsDBNull(seed) Then
                            Return New NMath.Core.RandGenTriangular(CDbl(pmt0), CDbl(pmt1), CDbl(pmt2))
                        Else
                            Return New NMath.Core.RandGenTriangular(CDbl(pmt0), CDbl(pmt1), CDbl(pmt2), CInt(seed))
                        End If

                    Case Distribution.Uniform
                        If IsDBNull(seed) Then
                            Return New NMath.Core.RandGenUniform(CDbl(pmt0), CDbl(pmt1))
                        Else
                            Return New NMath.Core.RandGenUniform(CDbl(pmt0), CDbl(pmt1), CInt(seed))
                        End If

                    Case Distribution.Beta
                        If IsDBNull(seed) Then
                            Return New NMath.Core.RandGenBeta(CDbl(pmt0), CDbl(pmt1))
                        Else
                            Return New NMath.Core.RandGenBeta(CDbl(pmt0), CDbl(pmt1), CInt(seed))
                        End If

                    Case Distribution.Geometric
                        If IsDBNull(seed) Then
                            Return New NMath.Core.RandGenGeometric(CDbl(pmt0))
                        Else
                            Return New NMath.Core.RandGenGeometric(CDbl(pmt0), CInt(seed))
                        End If

                    Case Distribution.Weibull
                        If IsDBNull(seed) Then
                            Return New NMath.Core.RandGenWeibull(CDbl(pmt0), CDbl(pmt1))
                        Else
                            Return New NMath.Core.RandGenWeibull(CDbl(pmt0), CDbl(pmt1), CInt(seed))
                        End If

                    ' A distribution not listed above gives Nothing, so callers must check the
                    ' result before drawing numbers.
                    Case Else
                        Return Nothing

                End Select
            End Get

        End Property

        ''' <summary>
        ''' Returns the list reference itself, so a caller that adds or removes items changes this
        ''' instance's list.
        ''' </summary>
        Public ReadOnly Property DataTypes() As List(Of Type)
            Get
                Return m_DataTypes
            End Get
        End Property

        ''' <summary>
        ''' The value intervals are exposed as the live list in the same way as DataTypes.
        ''' </summary>
        Public ReadOnly Property Intervals() As List(Of C1.Win.C1Input.ValueInterval)
            Get
                Return m_Intervals
            End Get
        End Property

        ''' <summary>
        ''' Params and DefaultParams below return the live lists; only a caller's change through
        ''' these references alters them.
        ''' </summary>
        Public ReadOnly Property Params() As List(Of Object)
            Get
                Return m_Params
            End Get
        End Property

        Public ReadOnly Property DefaultParams() As List(Of Object)
            Get
                Return m_DefaultParams
            End Get
        End Property

        Public ReadOnly Property Labels() As List(Of String)
            Get
                Return m_Labels
            End Get
        End Property

        Public ReadOnly Property Key() As Distribution
            Get
                Return m_Key
            End Get
        End Property

        Public ReadOnly Property Text() As String
            Get
                Return Me.m_Text
            End Get
        End Property

    End Class

End Module
