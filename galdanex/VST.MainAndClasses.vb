' Holds numerical and startup routines plus small descriptor classes shared across the
' application. Cholesky factors a 1-based symmetric matrix in place and reports its rank and
' determinant. Jacobi makes the columns of an NMath matrix orthogonal by plane rotations, then
' returns the column norms and leaves the columns at unit length. Main either hands the command
' line to an already running instance through the VSTCMD file, or sets up registry key paths,
' options, culture and the help file path. The remaining classes map enumerations (R tests, GLM
' families, import/export modes, function groups) to localized titles, R names or file dialog
' filters, and wrap forms, log entries and formula functions.
Imports System.Reflection
Imports System.Globalization
Imports System.IO


Partial Public Module VST

#Region " Cholesky "
    ''' <summary>
    ''' Factors the symmetric matrix held in the lower triangle of dW (rows and columns 1..n, index
    ''' 0 unused) into L, with L·Lᵀ equal to the input. L is written over the lower triangle and the
    ''' upper triangle is zeroed. Det receives the product of the pivots, which equals the
    ''' determinant, and NRang counts the pivots that were not treated as zero. Returns False with
    ''' KMode = 1 on a clearly negative pivot, False with KMode 0 after a logged exception, and True
    ''' otherwise.
    ''' </summary>
    Public Function Cholesky(ByRef dW As Double()(), ByVal n As Integer, ByRef NRang As Integer, ByRef Det As Double, ByRef KMode As Integer, Optional ByVal EPSILON As Double = 0.00000001) As Boolean

        Dim JJ, LL, LLO As Integer
        Dim BB As Double
        Dim AA As Double

        Try

' The outputs are reset on each call; NRang starts at full rank and drops by one for each
' near-zero pivot.
F_100:      KMode = 0
            NRang = n
            Det = 1.0
            ' For each LL below the diagonal, AA is the original entry minus the dot product of
            ' the finished parts of rows JJ and LL; at LL = JJ it is the pivot. Worked: for
            ' [[4,2],[2,5]], row 1 gives pivot 4 and L11 = 2. Row 2 gives L21 = 2/2 = 1, then
            ' pivot 5 − 1·1 = 4 and L22 = 2. Det = 4·4 = 16, the determinant.
            For JJ = 1 To n
                For LL = 1 To JJ
                    AA = dW(JJ)(LL)
                    ' After this loop LLO equals LL, because a VB For leaves its counter one past
                    ' the end; the division below relies on this to reach the diagonal dW(LL)(LL).
                    For LLO = 1 To LL - 1
                        AA -= dW(JJ)(LLO) * dW(LL)(LLO)
                    Next LLO
' Leaving the loop at the diagonal keeps LL equal to JJ, so the code after the loop addresses
' dW(JJ)(JJ), which still holds its original value.
F_120:              If JJ = LL Then Exit For
                    ' The upper triangle is cleared so that dW ends up holding only L.
                    dW(LL)(JJ) = 0.0
' A zero diagonal in an earlier row marks a pivot that was dropped as singular; the entry is then
' set to zero instead of dividing by zero.
F_130:              If dW(LL)(LLO) <> 0.0 Then GoTo F_135
                    dW(JJ)(LL) = 0.0
                    GoTo F_140
F_135:              dW(JJ)(LL) = AA / dW(LL)(LLO)
F_140:          Next LL

' The tolerance is relative to the original diagonal entry: with EPSILON 1e-8 and a diagonal of 5,
' pivots of magnitude up to 5e-8 count as zero.
F_110:          BB = Math.Abs(EPSILON * dW(JJ)(LL))
                ' Near-zero pivots, whether positive or negative, are taken as a loss of rank
                ' rather than a failure; only a clearly negative pivot aborts.
                If Math.Abs(AA) <= BB Then GoTo F_150
                If AA < 0.0 Then GoTo F_300
                ' Det multiplies the pivots, which are the squares of L's diagonal; once a dropped
                ' pivot sets it to 0, it stays 0.
                Det = Det * AA
F_145:          dW(JJ)(LL) = Math.Sqrt(AA)
                GoTo F_200

' For a dropped pivot, L's diagonal becomes 0, so later rows skip dividing by it at F_130.
F_150:          dW(JJ)(LL) = 0.0
                Det = 0.0
                NRang -= 1
F_200:      Next JJ

F_999:      Return True
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", False, CommonSound.newerror, True)
            Return False
        End Try

' Reached by GoTo from inside the Try; dW is left partly overwritten.
F_300:  KMode = 1
        Return False

    End Function
#End Region

#Region " Jacobi "
    ''' <summary>
    ''' Orthogonalizes the columns of EVectors in place by rotating pairs of columns. Afterwards
    ''' each column's Euclidean norm is stored in EValues (0-based, N entries) and the columns are
    ''' scaled to unit length. A pair is skipped only when its left column is no shorter than its
    ''' right, so on return the norms do not increase from column to column. Always returns True.
    ''' </summary>
    Public Function Jacobi(ByRef EVectors As CenterSpace.NMath.Core.DoubleMatrix, ByRef EValues As CenterSpace.NMath.Core.DoubleVector, ByVal N As Integer, Optional ByVal EPSILON As Double = 0.0000001) As Boolean

        Dim u, v, dDBL, dSum, dEps, dNum, dAlpha, dBeta, dDen, dMinPlu, dRot, dTemp As Double
        Dim I, J, iColM1, iRot, iRotMax, Col, Rw As Integer

        dNum = N
F_100:  dSum = 0.0
        For Rw = 0 To N - 1
            For Col = 0 To N - 1
                dSum = dSum + EVectors.Item(Rw, Col) * EVectors.Item(Rw, Col)
            Next Col
        Next Rw
        ' The orthogonality threshold is scaled by the mean squared column norm (sum of all
        ' squares divided by N), so it follows the size of the data.
        dEps = EPSILON * dSum / dNum

' iRotMax is the number of distinct column pairs, e.g. 3 for N = 3. iRot counts consecutive pairs
' that need no rotation; reaching zero means a full cycle of pairs passed unchanged. N of 0 or 1
' has no pairs and goes straight to the norms.
F_110:  iRotMax = CInt(N * (N - 1) / 2)
        iRot = iRotMax
        If iRotMax <= 0 Then GoTo F_300

        iColM1 = N - 1
F_120:  For Col = 0 To iColM1 - 1
            J = Col + 1
F_130:      For Rw = J To N - 1

F_140:          dSum = 0.0
                dDen = 0.0
' dSum is the dot product of the two columns. dDen is the difference of their squared norms, since
' (a+b)(a−b) summed over rows gives |a|²−|b|².
F_150:          For I = 0 To N - 1
                    dSum = dSum + EVectors.Item(I, Col) * EVectors.Item(I, Rw)
F_160:              dDen = dDen + (EVectors.Item(I, Col) + EVectors.Item(I, Rw)) * (EVectors.Item(I, Col) - EVectors.Item(I, Rw))
                Next I

F_170:          dDBL = dSum * 2.0
                u = Math.Abs(dDBL)

' A pair is left alone only when it is nearly orthogonal and already ordered with the longer
' column first. Otherwise it is rotated, even if orthogonal, which swaps the columns' order.
F_180:          If u < dEps AndAlso dDen >= 0 Then
                    iRot = iRot - 1
F_190:              If iRot <= 0 Then GoTo F_300

                Else
' dBeta and dMinPlu become |cos 2θ| and |sin 2θ| from u = |2·dot| and v = |dDen|. Dividing by the
' larger of the two keeps the square-root argument between 1 and 2.
F_200:              v = Math.Abs(dDen)
                    If u <= v Then
                        dAlpha = u / v
                        dBeta = 1.0 / Math.Sqrt(1.0 + dAlpha ^ 2)
                        dMinPlu = dAlpha * dBeta
                    Else
                        dAlpha = v / u
                        dMinPlu = 1.0 / Math.Sqrt(1.0 + dAlpha ^ 2)
                        dBeta = dAlpha * dMinPlu
                    End If

' The half-angle formulas turn these into cos θ and sin θ. Worked: a dot product of 1 with equal
' norms gives u = 2 and v = 0, so cos 2θ = 0 and sin 2θ = 1. Then cos θ = √0.5 ≈ 0.7071 and sin θ
' = 1/(2·0.7071) ≈ 0.7071, a 45° rotation.
F_220:              dBeta = Math.Sqrt((1.0 + dBeta) / 2.0)
                    dMinPlu = dMinPlu / (2.0 * dBeta)
                    ' When the right column is longer, cosine and sine are swapped so the rotation
                    ' also moves the larger norm into Col.
                    If dDen >= 0 Then GoTo F_240
F_230:              dRot = dBeta
                    dBeta = dMinPlu
                    dMinPlu = dRot

' The sine takes the sign of the dot product, so the rotation cancels the coupling between the
' columns instead of increasing it.
F_240:              If dDBL < 0 Then GoTo F_250
F_245:              GoTo F_260
F_250:              dMinPlu = -dMinPlu

' dTemp keeps the old Col value because Col is overwritten before Rw is computed from it.
F_260:              For I = 0 To N - 1
                        dTemp = EVectors.Item(I, Col)
                        EVectors.Item(I, Col) = dTemp * dBeta + EVectors.Item(I, Rw) * dMinPlu
                        EVectors.Item(I, Rw) = -dTemp * dMinPlu + EVectors.Item(I, Rw) * dBeta
                    Next I

' Any rotation restarts the countdown, since it can disturb pairs that already passed.
F_270:              iRot = iRotMax
                End If

            Next Rw
        Next Col
        ' Sweeps repeat with no cap; only the countdown at F_190 ends the loop.
        GoTo F_120

F_300:  For Col = 0 To N - 1
            EValues.Item(Col) = 0.0
            For I = 0 To N - 1
                EValues.Item(Col) = EValues.Item(Col) + EVectors.Item(I, Col) * EVectors.Item(I, Col)
            Next I
            EValues.Item(Col) = Math.Sqrt(EValues.Item(Col))
        Next Col

F_310:  For Col = 0 To N - 1
            For I = 0 To N - 1
                ' Columns with zero norm are left as they are instead of being divided by zero.
                If EValues.Item(Col) <> 0.0 Then EVectors.Item(I, Col) = EVectors.Item(I, Col) / EValues.Item(Col)
            Next I
        Next Col
        Return True
    End Function

#End Region

#Region "Main"
    'This is the main entry point
    Public Sub Main()

        ' For a second instance, the arguments are written one per line to the VSTCMD file,
        ' overwriting it. The other process with the same name is brought to the front, whichever
        ' of pList(0) and pList(1) is not this one. End then stops this process before any setup.
        If PrevInstance() Then
            Dim sw As New StreamWriter(VSTCMD, False)
            For Each arg As String In My.Application.CommandLineArgs
                sw.WriteLine(arg)
            Next
            sw.Close()
            Dim pList() As Process = Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)
            If pList(0).Id = Process.GetCurrentProcess.Id Then
                AppActivate(pList(1).Id)
            Else
                AppActivate(pList(0).Id)
            End If
            End
        End If

        Dim fv As FileVersionInfo

        ' The registry subkey includes the running assembly's file version, so settings are kept
        ' apart per version; m_LicenseKey does not depend on the version.
        fv = FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly.Location)
        VSTSubKey = "Software\GaldaNex\VST\" & fv.FileVersion
        m_RegistrationKey = "Software\Microsoft\Selode"
        m_LicenseKey = "Software\GaldaNex\VST\"

        InitializeOptionData()
        LogOptions()
        LogHistory()

        Dim CultureName As String = ""
        Try
            ' CreateSubKey opens the Localization key and creates it if it is absent. Language and
            ' Culture default to the current UI and formatting culture names when the values are
            ' missing, and are then applied.
            CultureName = My.Computer.Registry.CurrentUser.CreateSubKey(VSTSubKey & "\Localization").GetValue("Language", My.Application.UICulture.Name).ToString
            My.Application.ChangeUICulture(CultureName)
            CultureName = My.Computer.Registry.CurrentUser.CreateSubKey(VSTSubKey & "\Localization").GetValue("Culture", My.Application.Culture.Name).ToString
            My.Application.ChangeCulture(CultureName)
        Catch ex As Exception
            'No culture exist in the registry or there is a proble with registry access
            If CultureInfo.CurrentUICulture.Name.Substring(0, 2).ToLower = "fr" Then
                ' The fallback looks only at the two-letter prefix: any fr-* UI culture sets both
                ' cultures to neutral French, and every other culture sets them to English.
                My.Application.ChangeCulture("fr")
                My.Application.ChangeUICulture("fr")
            Else
                My.Application.ChangeCulture("en")
                My.Application.ChangeUICulture("en")
            End If
        End Try

        ' CurrentHelpFile first serves as the subfolder segment. French cultures get "\Support
        ' Files French"; others keep its prior value. The full path to Help\vst.chm under the
        ' startup folder is then built from it.
        If CultureInfo.CurrentUICulture.TwoLetterISOLanguageName = "fr" Then
            CurrentHelpFile = "\Support Files French"
        End If

        CurrentHelpFile = Application.StartupPath & CurrentHelpFile & "\Help\vst.chm"

    End Sub

#End Region

#Region " R Function "

    ''' <summary>
    ''' Describes one R test or plot for an RTest value: its localized title, R function name,
    ''' packages to load, extra argument text and whether missing values are dropped. Everything is
    ''' fixed in the constructor; Packages returns the live list.
    ''' </summary>
    Public Class RFunction
        Private m_RTest As RTest
        Private m_Title As String = ""
        Private m_Key As String = ""
        Private m_Packages As New List(Of String)
        Private m_Options As String = ""
        Private m_OmitNA As Boolean = False

        Public ReadOnly Property RTest() As RTest
            Get
                Return m_RTest
            End Get
        End Property

        Public ReadOnly Property Key() As String
            Get
                Return m_Key
            End Get
        End Property

        Public ReadOnly Property Title() As String
            Get
                Return m_Title
            End Get
        End Property

        Public ReadOnly Property Packages() As List(Of String)
            Get
                Return m_Packages
            End Get
        End Property


        Public ReadOnly Property Options() As String
            Get
                Return m_Options
            End Get
        End Property

        Public ReadOnly Property OmitNA() As Boolean
            Get
                Return m_OmitNA
            End Get
        End Property

        ''' <summary>
        ''' Any RTest value not listed keeps an empty title and key and no packages.
        ''' </summary>
        Public Sub New(ByVal _rtest As RTest)

            m_RTest = _rtest
            Select Case _rtest
                Case RTest.AndersonDarling
                    m_Title = mainres.GetString("r.text.ad.test")
                    m_Key = "ad.test"
                    m_Packages.Add("nortest")
                Case RTest.CramerVonMises
                    m_Title = mainres.GetString("r.text.cvm.test")
                    m_Key = "cvm.test"
                    m_Packages.Add("nortest")
                Case RTest.Lilliefors
                    m_Title = mainres.GetString("r.text.lillie.test")
                    m_Key = "lillie.test"
                    m_Packages.Add("nortest")
                ' Options text begins with a comma so it can follow an earlier argument in the
                ' call. Robust and plain Jarque-Bera share the key rjb.test and differ only by
                ' option = 'JB'.
                Case RTest.RobustJarqueBera
                    m_Title = mainres.GetString("r.text.rjb.test")
                    m_Key = "rjb.test"
                    m_Packages.AddRange({"mvtnorm", "VGAM", "lawstat"})
                    m_OmitNA = True
                Case RTest.JarqueBera
                    m_Title = mainres.GetString("r.text.rjb.test.normal")
                    m_Key = "rjb.test"
                    m_Packages.AddRange({"mvtnorm", "VGAM", "lawstat"})
                    m_Options = ", option = 'JB'"
                    m_OmitNA = True
                Case RTest.RGOFLaplace
                    m_Title = mainres.GetString("r.text.rlm.test")
                    m_Key = "rlm.test"
                    m_Packages.AddRange({"mvtnorm", "VGAM", "lawstat"})
                    m_OmitNA = True
                Case RTest.RQQPlot
                    m_Title = mainres.GetString("r.text.rqq")
                    m_Key = "rqq"
                    m_Packages.AddRange({"mvtnorm", "VGAM", "lawstat"})
                    m_Options = ", line.it = TRUE"
                Case RTest.ShapiroFrancia
                    m_Title = mainres.GetString("r.text.sf.test")
                    m_Key = "sf.test"
                    m_Packages.Add("nortest")
                ' Shapiro-Wilk, the t tests, var.test, qqnorm and pairwise.t.test add no package
                ' to load.
                Case RTest.ShapiroWilk
                    m_Title = mainres.GetString("r.text.shapiro.test")
                    m_Key = "shapiro.test"
                Case RTest.SJTest
                    m_Title = mainres.GetString("r.text.sj.test")
                    m_Key = "sj.test"
                    m_Packages.AddRange({"mvtnorm", "VGAM", "lawstat"})
                    m_OmitNA = True
                ' The three t-test variants share the key t.test and differ here only by title.
                Case RTest.OneTTest
                    m_Title = mainres.GetString("r.text.t.test.one")
                    m_Key = "t.test"
                Case RTest.PairedTTest
                    m_Title = mainres.GetString("r.text.t.test.paired")
                    m_Key = "t.test"
                Case RTest.TwoTTest
                    m_Title = mainres.GetString("r.text.t.test.two")
                    m_Key = "t.test"
                Case RTest.FTest
                    m_Title = mainres.GetString("r.text.var.test")
                    m_Key = "var.test"
                Case RTest.QQNorm
                    m_Title = mainres.GetString("r.text.qqnorm")
                    m_Key = "qqnorm"
                Case RTest.PairwiseTTest
                    m_Title = mainres.GetString("r.text.pairwise.t.test")
                    m_Key = "pairwise.t.test"
            End Select


        End Sub
    End Class
#End Region

#Region "GLM "

    ''' <summary>
    ''' Lists, for one GLM family, the link names offered for it, each mapped to its enum. For quasi
    ''' it also lists the variance names. Text holds the family name as written in R, e.g.
    ''' inverse.gaussian.
    ''' </summary>
    Public Class RGLM
        Private m_family As GLM_Family
        Private m_links As New Dictionary(Of String, GLM_Link)
        Private m_variances As New Dictionary(Of String, GLM_Variance)
        Private m_HasVariance As Boolean = False
        Private m_Text As String


        ''' <summary>
        ''' Dictionary.Add throws on a repeated key, so each family's names must be distinct and
        ''' this must run once per instance, as the constructor ensures. A family not listed leaves
        ''' both dictionaries empty and Text as Nothing.
        ''' </summary>
        Private Function InitializeGLM() As Boolean
            Select Case m_family
                Case GLM_Family.binomial
                    m_links.Add("logit", GLM_Link.logit)
                    m_links.Add("probit", GLM_Link.probit)
                    m_links.Add("cauchit", GLM_Link.cauchit)
                    m_links.Add("log", GLM_Link.log)
                    m_links.Add("cloglog", GLM_Link.cloglog)
                    m_Text = "binomial"
                Case GLM_Family.Gamma
                    m_links.Add("inverse", GLM_Link.inverse)
                    m_links.Add("identity", GLM_Link.identity)
                    m_links.Add("log", GLM_Link.log)
                    m_Text = "Gamma"
                Case GLM_Family.gaussian
                    m_links.Add("identity", GLM_Link.identity)
                    m_links.Add("log", GLM_Link.log)
                    m_links.Add("inverse", GLM_Link.inverse)
                    m_Text = "gaussian"
                Case GLM_Family.inverse_gaussian
                    m_links.Add("1/mu^2", GLM_Link.inv_mu2)
                    m_links.Add("inverse", GLM_Link.inverse)
                    m_links.Add("identity", GLM_Link.identity)
                    m_links.Add("log", GLM_Link.log)
                    m_Text = "inverse.gaussian"
                Case GLM_Family.poisson
                    m_links.Add("log", GLM_Link.log)
                    m_links.Add("identity", GLM_Link.identity)
                    m_links.Add("sqrt", GLM_Link.sqrt)
                    m_Text = "poisson"
                Case GLM_Family.quasi
                    m_links.Add("logit", GLM_Link.logit)
                    m_links.Add("probit", GLM_Link.probit)
                    m_links.Add("cloglog", GLM_Link.cloglog)
                    m_links.Add("identity", GLM_Link.identity)
                    m_links.Add("inverse", GLM_Link.inverse)
                    m_links.Add("log", GLM_Link.log)
                    m_links.Add("1/mu^2", GLM_Link.inv_mu2)
                    ' HasVariance is set only for quasi, the only family given variance choices.
                    m_HasVariance = True
                    m_variances.Add("constant", GLM_Variance.constant)
                    m_variances.Add("mu", GLM_Variance.mu)
                    m_variances.Add("mu(1-mu)", GLM_Variance.mu1mu)
                    m_variances.Add("mu^2", GLM_Variance.mu2)
                    m_variances.Add("mu^3", GLM_Variance.mu3)
                    m_Text = "quasi"
                Case GLM_Family.quasibinomial
                    m_links.Add("logit", GLM_Link.logit)
                    m_Text = "quasibinomial"
                Case GLM_Family.quasipoisson
                    m_links.Add("log", GLM_Link.log)
                    m_Text = "quasipoisson"
            End Select

            Return True
        End Function

        Public ReadOnly Property Links() As Dictionary(Of String, GLM_Link)
            Get
                Return m_links
            End Get
        End Property

        Public ReadOnly Property Variances() As Dictionary(Of String, GLM_Variance)
            Get
                Return m_variances
            End Get
        End Property

        Public ReadOnly Property HasVariance() As Boolean
            Get
                Return m_HasVariance
            End Get
        End Property

        Public ReadOnly Property Text() As String
            Get
                Return Me.m_Text
            End Get
        End Property

        Public Sub New(ByVal _family As GLM_Family)
            m_family = _family
            InitializeGLM()
        End Sub
    End Class
#End Region

#Region "IE Type"

    ''' <summary>
    ''' Describes one import/export format: the file dialog filter taken from resources, its
    ''' description, its default extension and a chosen file name.
    ''' </summary>
    Public Class ieType
        Private m_Text As String
        Private m_Extension As String
        Private m_Filter As String
        Private m_Mode As ieMode
        Private m_FileName As String


        Public Property FileName() As String
            Get
                Return Me.m_FileName
            End Get
            Set(ByVal value As String)
                Me.m_FileName = value
            End Set
        End Property


        ''' <summary>
        ''' Changing Mode refreshes Filter, but Text and Extension are derived only in the
        ''' constructor and keep their first values.
        ''' </summary>
        Public Property Mode() As ieMode
            Get
                Return Me.m_Mode
            End Get
            Set(ByVal value As ieMode)
                Me.m_Mode = value
                UpdateFilter()
            End Set
        End Property

        Public ReadOnly Property Filter() As String
            Get
                Return Me.m_Filter
            End Get
        End Property

        Public ReadOnly Property Text() As String
            Get
                Return Me.m_Text
            End Get
        End Property

        Public ReadOnly Property Extension() As String
            Get
                Return Me.m_Extension
            End Get
        End Property


        ''' <summary>
        ''' Modes without a case fall back to the all-files filter. Several modes share a resource;
        ''' for example, every text mode uses filter.txt.
        ''' </summary>
        Private Function UpdateFilter() As Boolean
            Dim sText As String = mainres.GetString("filter.all")

            Select Case m_Mode
                Case ieMode.C1PDF
                    sText = mainres.GetString("filter.pdf")
                Case ieMode.ChartBMP
                    sText = mainres.GetString("filter.bmp")
                Case ieMode.ChartEMF
                    sText = mainres.GetString("filter.emf")
                Case ieMode.ChartGIF
                    sText = mainres.GetString("filter.gif")
                Case ieMode.ChartJPEG
                    sText = mainres.GetString("filter.jpeg")
                Case ieMode.ChartPNG
                    sText = mainres.GetString("filter.png")
                Case ieMode.ChartText
                    sText = mainres.GetString("filter.txt")
                Case ieMode.ChartTIFF
                    sText = mainres.GetString("filter.tiff")
                Case ieMode.ChartWMF
                    sText = mainres.GetString("filter.wmf")
                Case ieMode.GridExcel
                    sText = mainres.GetString("filter.xls.xlsx")
                Case ieMode.GridText
                    sText = mainres.GetString("filter.txt")
                Case ieMode.GridXML
                    sText = mainres.GetString("filter.xml")
                Case ieMode.ReportRTF
                    sText = mainres.GetString("filter.rtf")
                Case ieMode.ReportText
                    sText = mainres.GetString("filter.txt")
                Case ieMode.ReportUnicode
                    sText = mainres.GetString("filter.txt.unicode")
                Case ieMode.ScriptHTML
                    sText = mainres.GetString("filter.htm")
                Case ieMode.ScriptRTF
                    sText = mainres.GetString("filter.rtf")
                Case ieMode.ScriptText
                    sText = mainres.GetString("filter.txt")
                Case ieMode.ScriptXML
                    sText = mainres.GetString("filter.xml")
                Case ieMode.SheetExcel
                    sText = mainres.GetString("filter.xls.xlsx")
                Case ieMode.SheetHTML
                    sText = mainres.GetString("filter.htm")
                Case ieMode.SheetPDF
                    sText = mainres.GetString("filter.pdf")
                Case ieMode.SheetText
                    sText = mainres.GetString("filter.txt")
                Case ieMode.SheetXML
                    sText = mainres.GetString("filter.xml")
                Case ieMode.SheetSAS
                    sText = mainres.GetString("filter.xpt")
                Case ieMode.SheetSPSS
                    sText = mainres.GetString("filter.sav")
                Case ieMode.SheetMinitab
                    sText = mainres.GetString("filter.mtp")
                Case ieMode.SheetDBase
                    sText = mainres.GetString("filter.dbf")
                Case ieMode.SheetStata
                    sText = mainres.GetString("filter.dta")
                Case ieMode.SheetEpiInfo
                    sText = mainres.GetString("filter.rec")
                Case ieMode.SheetSystat
                    sText = mainres.GetString("filter.syd")
            End Select

            m_Filter = sText
            Return True
        End Function

        Public Sub New(ByVal _mode As ieMode, Optional ByVal _filename As String = "")
            m_Mode = _mode
            UpdateFilter()
            ' The filter has the dialog form "description|pattern": Text is the part before the
            ' first "|" and Extension is what follows the last ".". For "Text (*.txt)|*.txt" this
            ' gives "Text (*.txt)" and ".txt"; with several patterns, the last pattern's extension
            ' is used.
            m_Text = Split(m_Filter, "|")(0)
            m_Extension = "." + Split(m_Filter, ".")(Split(m_Filter, ".").Length - 1)
            m_FileName = _filename
        End Sub

    End Class
#End Region

#Region " Output "

    ''' <summary>
    ''' Describes an output either by an existing form or by text with a status; in the second case
    ''' Form stays Nothing.
    ''' </summary>
    Public Class Output
        Private m_Text As String
        Private m_Form As Form = Nothing
        Private m_Statut As OutputStatut = OutputStatut.IsNothing

        Public ReadOnly Property Text() As String
            Get
                Return Me.m_Text
            End Get
        End Property

        Public ReadOnly Property Form() As Form
            Get
                Return Me.m_Form
            End Get
        End Property

        Public ReadOnly Property Statut() As OutputStatut
            Get
                Return Me.m_Statut
            End Get
        End Property


        Public Sub New(ByVal _form As Form)
            m_Form = _form
            ' Text copies the form's caption at construction time and does not follow later
            ' changes.
            m_Text = _form.Text
            m_Statut = OutputStatut.IsExisting
        End Sub

        Public Sub New(ByVal _text As String, ByVal _statut As OutputStatut)
            m_Text = _text
            m_Statut = _statut
        End Sub
    End Class

#End Region

#Region "Formula"
    ''' <summary>
    ''' A non-generic comparer that orders FormulaFunction objects by Text using String.Compare,
    ''' which is culture-sensitive and case-sensitive. Arguments of any other type make the cast
    ''' throw.
    ''' </summary>
    Public Class FormulaFunctionComparer
        Implements IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Return String.Compare(CType(x, FormulaFunction).Text, CType(y, FormulaFunction).Text)
        End Function
    End Class

#End Region

#Region " Error Log "

    ''' <summary>
    ''' Keeps a ListViewItem together with the trace event type it was logged under.
    ''' </summary>
    Public Class ErrorLog
        Private m_ListViewItem As ListViewItem
        Private m_EventType As Diagnostics.TraceEventType


        Public ReadOnly Property ListViewItem() As ListViewItem
            Get
                Return Me.m_ListViewItem
            End Get
        End Property

        Public ReadOnly Property EventType() As Diagnostics.TraceEventType
            Get
                Return Me.m_EventType
            End Get
        End Property


        Public Sub New(ByVal lvi As ListViewItem, ByVal evt As Diagnostics.TraceEventType)
            m_ListViewItem = lvi
            m_EventType = evt
        End Sub
    End Class

#End Region

#Region " Function Group "

    Public Class FormulaFunction
        Private m_Text As String
        Private m_Syntax As String
        Private m_Summary As String
        Private m_Type As FunctionType

        Public ReadOnly Property Text() As String
            Get
                Return Me.m_Text
            End Get
        End Property

        Public ReadOnly Property Syntax() As String
            Get
                Return Me.m_Syntax
            End Get
        End Property

        Public ReadOnly Property Summary() As String
            Get
                Return Me.m_Summary
            End Get
        End Property

        Public Sub New(ByVal xText As String, ByVal xSyntax As String, ByVal xSummary As String, ByVal xType As FunctionType, Optional ByVal ColStat As Boolean = False)
            m_Text = xText
            m_Syntax = xSyntax
            m_Summary = xSummary
            m_Type = xType
            ' With ColStat, the lowercased name is added to the shared m_ColFntList, but only
            ' while m_FormulaFunctionActivated is False.
            If ColStat Then
                If Not m_FormulaFunctionActivated Then
                    m_ColFntList.Add(xText.ToLower)
                End If
            End If
        End Sub
    End Class

    Partial Public Class FunctionGroup
        Private m_Type As FunctionType
        Private m_Text As String
        Private m_FunctionList As FormulaFunction()

        Public ReadOnly Property Type() As FunctionType
            Get
                Return Me.m_Type
            End Get
        End Property

        ''' <summary>
        ''' The group caption is localized per type; FunctionType.All and any unlisted type use
        ''' Function.All.
        ''' </summary>
        Public ReadOnly Property Text() As String
            Get
                Select Case m_Type
                    Case FunctionType.DateTime
                        Return mainres.GetString("Function.DateTime")
                    Case FunctionType.Engineering
                        Return mainres.GetString("Function.Engineering")
                    Case FunctionType.Financial
                        Return mainres.GetString("Function.Financial")
                    Case FunctionType.Information
                        Return mainres.GetString("Function.Information")
                    Case FunctionType.Logical
                        Return mainres.GetString("Function.Logical")
                    Case FunctionType.Lookup
                        Return mainres.GetString("Function.Lookup")
                    Case FunctionType.Mathematic
                        Return mainres.GetString("Function.Mathematic")
                    Case FunctionType.Statistic
                        Return mainres.GetString("Function.Statistic")
                    Case FunctionType.Text
                        Return mainres.GetString("Function.Text")
                    Case Else ' FunctionType.All
                        Return mainres.GetString("Function.All")
                End Select
            End Get
        End Property

        ''' <summary>
        ''' Returns the stored array itself, so changes to its elements are seen by the group.
        ''' </summary>
        Public ReadOnly Property FunctionList() As FormulaFunction()
            Get
                Return Me.m_FunctionList
            End Get
        End Property

    End Class

#End Region

End Module
