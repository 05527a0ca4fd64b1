' Holds one document's state: named dictionaries of matrices, vectors, unary functions and
' polynomials, plus a Summary and a ScriptSetting. Each constructor records the document class.
' The FileInfo constructor also sets the name to the full path and, when the file exists, fills
' the Summary and (for scripts) the settings from that file.
#Region "Imports"
Imports System.IO
Imports System.ComponentModel
Imports CenterSpace.NMath.Core
#End Region
<Serializable()> _
Public Class VSTData
    ''' <summary>
    ''' The properties below return these same dictionary instances, so callers add and remove
    ''' entries directly.
    ''' </summary>
    Dim m_Matrices As New Dictionary(Of String, VST.DataMatrix)
    Dim m_Vectors As New Dictionary(Of String, VST.DataVector)
    Dim m_Functions As New Dictionary(Of String, NMathFunctions.DoubleUnaryFunction)
    Dim m_Polynomials As New Dictionary(Of String, Polynomial)
    Dim m_Summary As Summary
    Dim m_DocumentClass As VST.DocumentClass = Nothing
    ''' <summary>
    ''' Stays Nothing when the class-only constructor is used.
    ''' </summary>
    Dim m_Name As String
    Dim m_Setting As New ScriptSetting


    Public ReadOnly Property Name() As String
        Get
            Return m_Name
        End Get
    End Property

    Public ReadOnly Property DocumentClass() As VST.DocumentClass
        Get
            Return m_DocumentClass
        End Get
    End Property


    Public ReadOnly Property Matrices() As Dictionary(Of String, VST.DataMatrix)
        Get
            Return m_Matrices
        End Get
    End Property

    Public ReadOnly Property Vectors() As Dictionary(Of String, VST.DataVector)
        Get
            Return m_Vectors
        End Get
    End Property

    Public ReadOnly Property Functions() As Dictionary(Of String, NMathFunctions.DoubleUnaryFunction)
        Get
            Return m_Functions
        End Get
    End Property

    Public ReadOnly Property Polynomials() As Dictionary(Of String, Polynomial)
        Get
            Return m_Polynomials
        End Get
    End Property

    Public ReadOnly Property Summary() As Summary
        Get
            Return m_Summary
        End Get
    End Property

    Public ReadOnly Property Setting() As ScriptSetting
        Get
            Return m_Setting
        End Get
    End Property

    Public Sub New(ByVal cls As VST.DocumentClass)
        m_DocumentClass = cls
        ' Built with no path, unlike the FileInfo constructor.
        m_Summary = New Summary(Nothing)
    End Sub
    Public Sub New(ByVal cls As VST.DocumentClass, ByVal Text As String)
        m_DocumentClass = cls
        m_Summary = New Summary(Nothing)

        m_Name = Text

    End Sub

#Region "Load Methods"
    ''' <summary>
    ''' Initializes a new instance of the VSTData class.
    ''' </summary>
    Public Sub New(ByVal cls As VST.DocumentClass, ByVal file As FileInfo)
        m_DocumentClass = cls
        m_Summary = New Summary(file.FullName)
        m_Name = file.FullName

        ' Only these four classes read the summary from the file. Any other class keeps a Summary
        ' built with the path but never loaded. A missing file is skipped rather than opened.
        Select Case cls
            Case VST.DocumentClass.Chart, _
                VST.DocumentClass.Grid, _
                VST.DocumentClass.Report, _
                VST.DocumentClass.Script

                If file.Exists Then

                    m_Summary.LoadFile(file.FullName)
                End If

        End Select


        ' A Script file that exists is read twice: once into the Summary above and once into the
        ' settings. Other classes keep the default ScriptSetting.
        If cls = VST.DocumentClass.Script Then
            If file.Exists Then m_Setting.LoadFile(file.FullName)
        End If

    End Sub
#End Region
End Class
