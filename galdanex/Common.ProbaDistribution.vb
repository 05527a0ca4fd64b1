' Builds the parameter setup for each supported univariate distribution. A CommonDist instance
' fills parallel lists indexed by parameter position: the label from the resource table, a
' starting value, a value type, an allowed range, and an NMath distribution object with a caption.
' XEvent maps a sound event to a user file or a built-in audio resource and gives it a localized
' caption. VSTException carries an optional message and a reason code. CommonAction turns a chosen
' Enter-key behavior into a caption and the matching FarPoint Spread action.
Partial Public Module VST
  Partial Public Class CommonDist

    ''' <summary>
    ''' Cac loai phan phoi xac suat don bien, <see cref="CommonDist" />
    ''' Loai phan phoi ho tro trong VST
    ''' </summary>
    Public Enum ProbaDistribution
      ' <summary>
      ' Phan phoi beta
      ' Fisher (1924, 1934)
      ' T ( 0 &lt; T &lt; 1 )
      ' 1/B(α, β) * T ^ (α - 1) * (1 − T) ^ (β − 1)
      ' </summary>
      Beta 'Ok

      ' <summary>
      ' Phan phoi Binomial
      ' ( 0  &lt; P &lt; 1)
      ' (N!)/((N - T)! T!) * P ^ T * (1 - P) ^ (N - T)
      ' </summary>
      Binomial 'OK

      ' <summary>
      ' Phan phoi chi binh phuong
      ' M = 0, 1, 2, ...
      ' </summary>
      ChiSquare 'Ok

      ' <summary>
      ' Phan dong tan (Snedecor’s F)
      ' </summary>
      F 'OK

      ' <summary>
      ' Gamma distribution
      ' Fisher (1934)
      ' T >= 0
      ' </summary>
      Gamma 'OK

      ' <summary>
      ' Logistic distribution
      ' Berkson (1944)
      ' </summary>
      Logistic 'OK

      ' <summary>
      ' Negative Binomial Distribution
      ' </summary>
      NegativeBinomial 'OK

      ' <summary>
      ' Normal distribution
      ' </summary>
      Normal 'OK

      ' <summary>
      ' Phan phoi Poisson
      ' Poisson (1837)
      ' </summary>
      Poisson 'OK

      ' <summary>
      ' Phan phoi t
      ' Gosset (writing under the pen name Student) (1908)
      ' </summary>
      T       'OK

      ' <summary>
      ' Phan phoi Geometric
      ' </summary>
      Geometric

      ' <summary>
      ' Phan phoi Weibull
      ' </summary>
      Weibull

      ' <summary>
      ' Phan phoi Exponential
      ' </summary>
      Exponential

      ' <summary>
      ' Phan phoi LogNormal 
      ' </summary>
      LogNormal

      ' <summary>
      ' Phan phoi Triangular
      ' </summary>
      Triangular

      ' <summary>
      ' Phan phoi Uniform
      ' </summary>
      Uniform

    End Enum


    ''' <summary>
    ''' Cac loai du lieu tra ve tu viec tinh toan tu phan phoi xac suat.
    ''' Type: CDF - ham tich luy, InvCDF - ham nguoc cua ham tich luy, PDF - ham mat do xac suat
    ''' </summary>
    Public Enum ResultType
      ''' <summary>
      ''' Selects which evaluation is wanted from a distribution; with no explicit numbers the
      ''' members take their declaration order, so CDF is 0, InvCDF 1 and PDF 2.
      ''' </summary>
      CDF
      InvCDF
      PDF
    End Enum

    'Ten cua cac tham so
    Private m_Labels As New List(Of String)
    'Gia tri cua cac tham so
    Private m_Params As New List(Of Object)

    'Ten phan phoi xac suat

    Private m_Intervals As New List(Of C1.Win.C1Input.ValueInterval)

    ''' <summary>
    ''' Phuong thuc khoi tao
    ''' </summary>
    Sub New(pdist As ProbaDistribution)
      ' Stored first because the Select below branches on m_Key, not on the argument. An enum
      ' value that matches no Case leaves every list empty, and the default-copy loop at the end
      ' then adds nothing.
      m_Key = pdist
      'Khoi tao 
      Select Case m_Key
        ' Beta takes two Double shape parameters, alpha and beta, both starting at 1. Both are
        ' allowed in the open range from 0 to positive infinity, because the two False flags
        ' exclude each bound. Index 0 of every list describes alpha and index 1 describes beta, so
        ' labels, params, types and intervals must be added in the same order.
        Case ProbaDistribution.Beta
          m_Labels.Add(XVST.mainres.GetString("dist..alpha"))
          m_Labels.Add(XVST.mainres.GetString("dist..beta"))

          m_Params.Add(1)
          m_Params.Add(1)

          ' The NMath object is created with its parameterless constructor; the starting values
          ' shown to the user live only in m_Params.
          m_Dist = New CenterSpace.NMath.Stats.BetaDistribution()
          m_Text = XVST.mainres.GetString("dist.Beta")

          ' Gan cac kieu du lieu
          m_DataTypes.Add(GetType(Double))
          m_DataTypes.Add(GetType(Double))

          ' Gan cac khoang dung
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(0, Double.PositiveInfinity, False, False))
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(0, Double.PositiveInfinity, False, False))

        ' The first parameter is the trial count, an Int32 from 0 (included) up to Int32.MaxValue
        ' (excluded). The second is the success probability, a Double in the closed range 0 to 1.
        ' The starting values are 2 trials and 0.5.
        Case ProbaDistribution.Binomial
          m_Labels.Add(XVST.mainres.GetString("dist..trial.num"))
          m_Labels.Add(XVST.mainres.GetString("dist..success.prob"))

          m_Params.Add(2)
          m_Params.Add(0.5)

          m_Dist = New CenterSpace.NMath.Stats.BinomialDistribution()
          m_Text = XVST.mainres.GetString("dist.Binomial")

          ' Gan cac kieu du lieu
          m_DataTypes.Add(GetType(Int32))
          m_DataTypes.Add(GetType(Double))

          'Gan cac khoang dung
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(0, Int32.MaxValue, True, False))
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(0, 1, True, True))

        ' Chi-square has a single entry in each list: the degrees of freedom, a Double starting at
        ' 1 and kept strictly above 0.
        Case ProbaDistribution.ChiSquare
          m_Labels.Add(XVST.mainres.GetString("dist..df"))

          m_Params.Add(1)
          m_Dist = New CenterSpace.NMath.Stats.ChiSquareDistribution()
          m_Text = XVST.mainres.GetString("dist.ChiSquare")

          'Gan kieu du lieu
          m_DataTypes.Add(GetType(Double))

          'Gan cac khoang dung
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(0, Double.PositiveInfinity, False, False))

        ' F uses two integer degrees of freedom. Their open intervals reject 0, so the smallest
        ' accepted value is 1, which is also the starting value for both.
        Case ProbaDistribution.F
          m_Labels.Add(XVST.mainres.GetString("dist..df1"))
          m_Labels.Add(XVST.mainres.GetString("dist..df2"))

          m_Params.Add(1)
          m_Params.Add(1)

          m_Dist = New CenterSpace.NMath.Stats.FDistribution()
          m_Text = XVST.mainres.GetString("dist.F")

          'Gan kieu du lieu
          m_DataTypes.Add(GetType(Int32))
          m_DataTypes.Add(GetType(Int32))

          'Gan cac khoang dung
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(0, Int32.MaxValue, False, False))
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(0, Int32.MaxValue, False, False))

        ' Gamma is set up like Beta: two Double parameters labeled alpha and beta, both starting
        ' at 1 and both strictly positive.
        Case ProbaDistribution.Gamma
          m_Labels.Add(XVST.mainres.GetString("dist..alpha"))
          m_Labels.Add(XVST.mainres.GetString("dist..beta"))

          m_Params.Add(1)
          m_Params.Add(1)

          m_Dist = New CenterSpace.NMath.Stats.GammaDistribution()
          m_Text = XVST.mainres.GetString("dist.Gamma")

          'Gan kieu du lieu
          m_DataTypes.Add(GetType(Double))
          m_DataTypes.Add(GetType(Double))

          'Gan cac khoang dung
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(0, Double.PositiveInfinity, False, False))
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(0, Double.PositiveInfinity, False, False))

        ' Location may be any real number, while scale must be strictly positive. The starting
        ' values 0 and 1 give the standard form.
        Case ProbaDistribution.Logistic
          m_Labels.Add(XVST.mainres.GetString("dist..location"))
          m_Labels.Add(XVST.mainres.GetString("dist..scale"))

          m_Params.Add(0)
          m_Params.Add(1)

          m_Dist = New CenterSpace.NMath.Stats.LogisticDistribution()
          m_Text = XVST.mainres.GetString("dist.Logistic")

          'Gan kieu du lieu
          m_DataTypes.Add(GetType(Double))
          m_DataTypes.Add(GetType(Double))

          'Gan cac khoang dung
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(Double.NegativeInfinity, Double.PositiveInfinity, False, False))
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(0, Double.PositiveInfinity, False, False))

        ' Negative binomial is set up like Binomial, except that the first Int32 counts successes
        ' instead of trials. It starts at 2, with a success probability of 0.5 in the closed range
        ' 0 to 1.
        Case ProbaDistribution.NegativeBinomial
          m_Labels.Add(XVST.mainres.GetString("dist..success.num"))
          m_Labels.Add(XVST.mainres.GetString("dist..success.prob"))

          m_Params.Add(2)
          m_Params.Add(0.5)

          m_Dist = New CenterSpace.NMath.Stats.NegativeBinomialDistribution()
          m_Text = XVST.mainres.GetString("dist.NegativeBinomial")

          ' Gan cac kieu du lieu
          m_DataTypes.Add(GetType(Int32))
          m_DataTypes.Add(GetType(Double))

          'Gan cac khoang dung
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(0, Int32.MaxValue, True, False))
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(0, 1, True, True))

        ' Mean is unrestricted, and the standard deviation must be strictly greater than 0. The
        ' starting values 0 and 1 give the standard normal.
        Case ProbaDistribution.Normal
          m_Labels.Add(XVST.mainres.GetString("dist..mean"))
          m_Labels.Add(XVST.mainres.GetString("dist..stddev"))

          m_Params.Add(0)
          m_Params.Add(1)

          m_Dist = New CenterSpace.NMath.Stats.NormalDistribution()
          m_Text = XVST.mainres.GetString("dist.Normal")

          'Gan kieu du lieu
          m_DataTypes.Add(GetType(Double))
          m_DataTypes.Add(GetType(Double))

          'Gan cac khoang dung
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(Double.NegativeInfinity, Double.PositiveInfinity, False, False))
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(0, Double.PositiveInfinity, False, False))

        ' Poisson has one Double mean, starting at 1 and kept strictly positive.
        Case ProbaDistribution.Poisson
          m_Labels.Add(XVST.mainres.GetString("dist..mean"))
          m_Params.Add(1)
          m_Dist = New CenterSpace.NMath.Stats.PoissonDistribution()
          m_Text = XVST.mainres.GetString("dist.Poisson")

          ' Gan kieu du lieu
          m_DataTypes.Add(GetType(Double))

          'Gan cac khoang dung
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(0, Double.PositiveInfinity, False, False))

        ' The degrees of freedom is an Int32 greater than 0, starting at 1. The caption key here
        ' uses a lowercase t.
        Case ProbaDistribution.T
          m_Labels.Add(XVST.mainres.GetString("dist..df"))
          m_Params.Add(1)

          m_Dist = New CenterSpace.NMath.Stats.TDistribution()
          m_Text = XVST.mainres.GetString("dist.t")
          ' Gan kieu du lieu
          m_DataTypes.Add(GetType(Int32))

          'Gan cac khoang dung
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(0, Int32.MaxValue, False, False))

        ' The single success probability may take either end of 0 to 1. The library object is
        ' built with probability 1, which matches the starting value in m_Params.
        Case ProbaDistribution.Geometric
          m_Labels.Add(XVST.mainres.GetString("dist..success.prob"))
          m_Params.Add(1)

          m_Dist = New CenterSpace.NMath.Stats.GeometricDistribution(1)
          m_Text = XVST.mainres.GetString("dist.Geometric")
          ' Gan kieu du lieu
          m_DataTypes.Add(GetType(Double))

          'Gan cac khoang dung
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(0, 1, True, True))

        ' Scale comes first and shape second, both strictly positive. The library object is
        ' constructed with (1, 1), the same values placed in m_Params.
        Case ProbaDistribution.Weibull
          m_Labels.Add(XVST.mainres.GetString("dist..scale"))
          m_Labels.Add(XVST.mainres.GetString("dist..shape"))

          m_Params.Add(1)
          m_Params.Add(1)

          m_Dist = New CenterSpace.NMath.Stats.WeibullDistribution(1, 1)
          m_Text = XVST.mainres.GetString("dist.Weibull")

          'Gan kieu du lieu
          m_DataTypes.Add(GetType(Double))
          m_DataTypes.Add(GetType(Double))

          'Gan cac khoang dung
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(0, Double.PositiveInfinity, False, False))
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(0, Double.PositiveInfinity, False, False))

        ' The single rate parameter starts at 1 and must be strictly positive. The library object
        ' is built with that same value.
        Case ProbaDistribution.Exponential
          m_Labels.Add(XVST.mainres.GetString("dist..lamda"))
          m_Params.Add(1)

          m_Dist = New CenterSpace.NMath.Stats.ExponentialDistribution(1)
          m_Text = XVST.mainres.GetString("dist.Exponential")

          'Gan kieu du lieu
          m_DataTypes.Add(GetType(Double))

          'Gan cac khoang dung
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(0, Double.PositiveInfinity, False, False))

        ' The labels and ranges match Normal: an unrestricted first value and a strictly positive
        ' second value, starting at 0 and 1.
        Case ProbaDistribution.LogNormal
          m_Labels.Add(XVST.mainres.GetString("dist..mean"))
          m_Labels.Add(XVST.mainres.GetString("dist..stddev"))

          m_Params.Add(0)
          m_Params.Add(1)

          m_Dist = New CenterSpace.NMath.Stats.LognormalDistribution()
          m_Text = XVST.mainres.GetString("dist.LogNormal")

          'Gan kieu du lieu
          m_DataTypes.Add(GetType(Double))
          m_DataTypes.Add(GetType(Double))

          'Gan cac khoang dung
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(Double.NegativeInfinity, Double.PositiveInfinity, False, False))
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(0, Double.PositiveInfinity, False, False))

        ' Triangular is the only case with three entries per list, in the order lower bound, upper
        ' bound, mode, with starting values 0, 1 and 2. All three intervals are unbounded, so
        ' these per-parameter ranges do not check any ordering between the values.
        Case ProbaDistribution.Triangular
          m_Labels.Add(XVST.mainres.GetString("dist..lowerBound"))
          m_Labels.Add(XVST.mainres.GetString("dist..upperBound"))
          m_Labels.Add(XVST.mainres.GetString("dist..mode"))

          m_Params.Add(0)
          m_Params.Add(1)
          m_Params.Add(2)

          m_Dist = New CenterSpace.NMath.Stats.TriangularDistribution()
          m_Text = XVST.mainres.GetString("dist.Triangular")

          'Gan kieu du lieu
          m_DataTypes.Add(GetType(Double))
          m_DataTypes.Add(GetType(Double))
          m_DataTypes.Add(GetType(Double))

          'Gan cac khoang dung
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(Double.NegativeInfinity, Double.PositiveInfinity, False, False))
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(Double.NegativeInfinity, Double.PositiveInfinity, False, False))
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(Double.NegativeInfinity, Double.PositiveInfinity, False, False))


        ' Lower and upper bounds both start at 1 and both have unbounded intervals, so the ranges
        ' alone place no constraint between them.
        Case ProbaDistribution.Uniform
          m_Labels.Add(XVST.mainres.GetString("dist..lowerBound"))
          m_Labels.Add(XVST.mainres.GetString("dist..upperBound"))

          m_Params.Add(1)
          m_Params.Add(1)

          m_Dist = New CenterSpace.NMath.Stats.UniformDistribution()
          m_Text = XVST.mainres.GetString("dist.Uniform")

          'Gan kieu du lieu
          m_DataTypes.Add(GetType(Double))
          m_DataTypes.Add(GetType(Double))

          'Gan cac khoang dung
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(Double.NegativeInfinity, Double.PositiveInfinity, False, False))
          m_Intervals.Add(New C1.Win.C1Input.ValueInterval(Double.NegativeInfinity, Double.PositiveInfinity, False, False))


      End Select

      'Gan cac gia tri mac dinh
      Dim vParam As Object
      ' Each parameter gets a matching default entry and a True flag, so m_DefaultParams and
      ' m_IsDefaultParams end up with the same length and order as m_Params. For Triangular this
      ' adds 0, 1, 2 and three True flags. Integer literals such as 1 are boxed as Integer and 0.5
      ' as Double, whatever m_DataTypes lists for that position.
      For Each vParam In m_Params
        m_DefaultParams.Add(vParam)
        m_IsDefaultParams.Add(True)
      Next
    End Sub


  End Class

  ''' <summary>
  ''' Class quan ly su kien voi am thanh
  ''' </summary>
  Public Class XEvent
#Region "Member variables..."
    ''' <summary>
    ''' Holds a custom sound file. When it is empty or the file does not exist, Sound falls back to
    ''' the built-in resource for m_Name.
    ''' </summary>
    Private m_Path As String     'Duong dan tuong ung
    Private m_Name As CommonSound
    Private m_Selected As Boolean
    Private m_Sound As System.IO.Stream
#End Region

    ''' <summary>
    ''' Returns a new SoundPlayer on every read. An existing custom file takes priority. Otherwise
    ''' the resource for m_Name is used, none yields Nothing, and any other unmatched value plays
    ''' the default audio.
    ''' </summary>
    Public ReadOnly Property Sound As System.Media.SoundPlayer
      Get
        Try
          ' Existence is checked at read time because the constructor stores vPath without
          ' checking it, and the file may also disappear later.
          If m_Path <> "" AndAlso System.IO.File.Exists(m_Path) Then
            Return New System.Media.SoundPlayer(m_Path)
          Else
            Select Case m_Name
              Case CommonSound.autolevel
                Return New System.Media.SoundPlayer(My.Resources.audio_autolevel)
              Case CommonSound.badlevel
                Return New System.Media.SoundPlayer(My.Resources.audio_badlevel)
              Case CommonSound.newerror
                Return New System.Media.SoundPlayer(My.Resources.audio_newerror)
              Case CommonSound.newline
                Return New System.Media.SoundPlayer(My.Resources.audio_newline)
              Case CommonSound.newpage
                Return New System.Media.SoundPlayer(My.Resources.audio_newpage)
              Case CommonSound.newreport
                Return New System.Media.SoundPlayer(My.Resources.audio_newreport)
              Case CommonSound.protect
                Return New System.Media.SoundPlayer(My.Resources.audio_protect)
              Case CommonSound.duplicated
                Return New System.Media.SoundPlayer(My.Resources.audio_duplicated)
              Case CommonSound.required
                Return New System.Media.SoundPlayer(My.Resources.audio_required)
              Case CommonSound.unlisted
                Return New System.Media.SoundPlayer(My.Resources.audio_unlisted)
              Case CommonSound.InvalidCellValue
                Return New System.Media.SoundPlayer(My.Resources.audio_InvalidCellValue)
              ' Callers must test for Nothing before calling Play, since this is the only branch
              ' that returns no player.
              Case CommonSound.none
                Return Nothing
              Case Else
                Return New System.Media.SoundPlayer(My.Resources.audio_default)
            End Select
          End If
        Catch ex As Exception
          ' Any failure while creating a player clears the custom path. Later reads then skip the
          ' file and go straight to the resource table, and this read returns the default audio.
          m_Path = ""
          Return New System.Media.SoundPlayer(My.Resources.audio_default)
        End Try

      End Get
    End Property

    Public Property Selected As Boolean
      Get
        Return m_Selected
      End Get
      Set(value As Boolean)
        m_Selected = value
      End Set
    End Property

    Public Property Name As CommonSound
      Get
        Return m_Name
      End Get
      Set(value As CommonSound)
        m_Name = value
      End Set
    End Property

    ''' <summary>
    ''' Gives the localized caption for the event. The none value and any unlisted value yield an
    ''' empty string rather than a resource lookup.
    ''' </summary>
    Public ReadOnly Property Text As String
      Get
        Select Case m_Name
          Case CommonSound.autolevel
            Return XVST.mainres.GetString("sound.autolevel")
          Case CommonSound.badlevel
            Return XVST.mainres.GetString("sound.badlevel")
          Case CommonSound.newerror
            Return XVST.mainres.GetString("sound.newerror")
          Case CommonSound.newline
            Return XVST.mainres.GetString("sound.newline")
          Case CommonSound.newpage
            Return XVST.mainres.GetString("sound.newpage")
          Case CommonSound.newreport
            Return XVST.mainres.GetString("sound.newreport")
          Case CommonSound.protect
            Return XVST.mainres.GetString("sound.protect")
          Case CommonSound.required
            Return XVST.mainres.GetString("sound.required")
          Case CommonSound.duplicated
            Return XVST.mainres.GetString("sound.duplicated")
          Case CommonSound.unlisted
            Return XVST.mainres.GetString("sound.unlisted")
          Case CommonSound.InvalidCellValue
            Return XVST.mainres.GetString("sound.InvalidCellValue")
          Case Else
            Return ""
        End Select
      End Get
    End Property

    ''' <summary>
    ''' The setter ignores a path that File.Exists rejects, including Nothing, and keeps the
    ''' previous value. Existence is checked on the untrimmed value, but the trimmed value is what
    ''' gets stored.
    ''' </summary>
    Public Property Path As String
      Get
        Return m_Path
      End Get
      Set(value As String)
        If System.IO.File.Exists(value) Then
          m_Path = value.Trim
        End If
      End Set
    End Property


    ''' <summary>
    ''' vPath is trimmed but not checked for existence, unlike the Path setter. A Nothing vPath
    ''' throws on Trim.
    ''' </summary>
    Public Sub New(vPath As String, vName As CommonSound, vSelect As Boolean)
      m_Path = vPath.Trim
      m_Name = vName
      m_Selected = vSelect
    End Sub
  End Class

#Region "Error Processing Class..."
  ''' <summary>
  ''' Class xu ly ngoai le...
  ''' </summary>
  Public Class VSTException
    Inherits Exception

    ''' <summary>
    ''' CancelDialog is the only member and has value 0. Any constructor that does not set a reason
    ''' therefore reports CancelDialog.
    ''' </summary>
    Public Enum ExceptionReason
      CancelDialog           ' Ly do dong cua so ma ko Ok
    End Enum

    Dim m_message As String
    Dim m_reason As ExceptionReason
    Public Overrides ReadOnly Property Message As String
      Get
        ' The constructors never pass the text to MyBase.New, so this override is the only place
        ' the custom message appears. A null or empty message falls back to the base class's
        ' default text.
        If String.IsNullOrEmpty(m_message) Then Return MyBase.Message Else Return m_message
      End Get
    End Property
    Public ReadOnly Property Reason As ExceptionReason
      Get
        Return m_reason
      End Get
    End Property

    ''' <summary>
    ''' Leaves both fields at their defaults: no message, and the reason set to CancelDialog because
    ''' that is the enum's zero value.
    ''' </summary>
    Public Sub New()

    End Sub
    Public Sub New(message As String)
      m_message = message
    End Sub
    Public Sub New(reason As ExceptionReason)
      m_reason = reason
    End Sub
    Public Sub New(reason As ExceptionReason, message As String)
      m_reason = reason
      m_message = message
    End Sub

  End Class

#End Region

#Region "Action catin sheet..."

  ''' <summary>
  ''' Wraps one DataBookAction, chosen at construction and read-only afterward. It translates that
  ''' action for display through Text and for the grid through GetEnterAction.
  ''' </summary>
  Public Class CommonAction
    ''' <summary>
    ''' Move to next when enter
    ''' </summary>
    Public Enum DataBookAction
      ''' <summary>
      ''' Explicit numbers fix each member's value, so reordering the list does not change the
      ''' underlying integers.
      ''' </summary>
      None = 0
      MoveToNextColumn = 1
      MoveToNextColumnWrap = 2
      MoveToNextColumnVisual = 3
      MoveToNextColumnFirstRow = 4
      MoveToNextRow = 5
      MoveToNextRowWrap = 6
      MoveToNextRowFirstColumn = 7
      MoveToPreviousColumn = 8
      MoveToPreviousColumnWrap = 9
      MoveToPreviousColumnVisual = 10
      MoveToPreviousColumnFirstRow = 11
      MoveToPreviousRow = 12
      MoveToPreviousRowWrap = 13
      MoveToPreviousRowFirstColumn = 14
    End Enum

    Private m_Key As DataBookAction

    Public ReadOnly Property Action As DataBookAction
      Get
        Return m_Key
      End Get
    End Property
    Public ReadOnly Property Text As String
      Get
        ' The None value and any value not listed fall through to the EnterAction.None caption.
        Select Case m_Key
          Case DataBookAction.MoveToNextColumn
            Return XVST.mainres.GetString("EnterAction.MoveToNextColumn")
          Case DataBookAction.MoveToNextColumnFirstRow
            Return XVST.mainres.GetString("EnterAction.MoveToNextColumnFirstRow")
          Case DataBookAction.MoveToNextColumnVisual
            Return XVST.mainres.GetString("EnterAction.MoveToNextColumnVisual")
          Case DataBookAction.MoveToNextColumnWrap
            Return XVST.mainres.GetString("EnterAction.MoveToNextColumnWrap")
          Case DataBookAction.MoveToNextRow
            Return XVST.mainres.GetString("EnterAction.MoveToNextRow")
          Case DataBookAction.MoveToNextRowFirstColumn
            Return XVST.mainres.GetString("EnterAction.MoveToNextRowFirstColumn")
          Case DataBookAction.MoveToNextRowWrap
            Return XVST.mainres.GetString("EnterAction.MoveToNextRowWrap")
          Case DataBookAction.MoveToPreviousColumn
            Return XVST.mainres.GetString("EnterAction.MoveToPreviousColumn")
          Case DataBookAction.MoveToPreviousColumnFirstRow
            Return XVST.mainres.GetString("EnterAction.MoveToPreviousColumnFirstRow")
          Case DataBookAction.MoveToPreviousColumnVisual
            Return XVST.mainres.GetString("EnterAction.MoveToPreviousColumnVisual")
          Case DataBookAction.MoveToPreviousColumnWrap
            Return XVST.mainres.GetString("EnterAction.MoveToPreviousColumnWrap")
          Case DataBookAction.MoveToPreviousRow
            Return XVST.mainres.GetString("EnterAction.MoveToPreviousRow")
          Case DataBookAction.MoveToPreviousRowFirstColumn
            Return XVST.mainres.GetString("EnterAction.MoveToPreviousRowFirstColumn")
          Case DataBookAction.MoveToPreviousRowWrap
            Return XVST.mainres.GetString("EnterAction.MoveToPreviousRowWrap")
          Case Else
            Return XVST.mainres.GetString("EnterAction.None")
        End Select
      End Get
    End Property

    'Tra ve du lieu cho spread
    Public Function GetEnterAction() As Object

      ' Returns the SpreadActions member with the same name, typed as Object, so callers must cast
      ' it. None and any unmatched value map to SpreadActions.None.
      Select Case m_Key
        Case DataBookAction.MoveToNextColumn
          Return FarPoint.Win.Spread.SpreadActions.MoveToNextColumn
        Case DataBookAction.MoveToNextColumnFirstRow
          Return FarPoint.Win.Spread.SpreadActions.MoveToNextColumnFirstRow
        Case DataBookAction.MoveToNextColumnVisual
          Return FarPoint.Win.Spread.SpreadActions.MoveToNextColumnVisual
        Case DataBookAction.MoveToNextColumnWrap
          Return FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap
        Case DataBookAction.MoveToNextRow
          Return FarPoint.Win.Spread.SpreadActions.MoveToNextRow
        Case DataBookAction.MoveToNextRowFirstColumn
          Return FarPoint.Win.Spread.SpreadActions.MoveToNextRowFirstColumn
        Case DataBookAction.MoveToNextRowWrap
          Return FarPoint.Win.Spread.SpreadActions.MoveToNextRowWrap
        Case DataBookAction.MoveToPreviousColumn
          Return FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumn
        Case DataBookAction.MoveToPreviousColumnFirstRow
          Return FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnFirstRow
        Case DataBookAction.MoveToPreviousColumnVisual
          Return FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnVisual
        Case DataBookAction.MoveToPreviousColumnWrap
          Return FarPoint.Win.Spread.SpreadActions.MoveToPreviousColumnWrap
        Case DataBookAction.MoveToPreviousRow
          Return FarPoint.Win.Spread.SpreadActions.MoveToPreviousRow
        Case DataBookAction.MoveToPreviousRowFirstColumn
          Return FarPoint.Win.Spread.SpreadActions.MoveToPreviousRowFirstColumn
        Case DataBookAction.MoveToPreviousRowWrap
          Return FarPoint.Win.Spread.SpreadActions.MoveToPreviousRowWrap
        Case Else
          Return FarPoint.Win.Spread.SpreadActions.None
      End Select

    End Function

    Public Sub New(key As DataBookAction)
      m_Key = key
    End Sub

  End Class

#End Region

End Module
