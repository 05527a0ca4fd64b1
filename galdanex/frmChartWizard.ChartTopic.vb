' Holds the chart wizard's construction state and turns the chosen gallery group and item into a
' topic name string. The constructor stores the data frame, gallery item, gallery group and
' columns, and keeps the part of the group key before the first backslash in m_ChartGroupKey.
' ChartTopic then switches on that segment to build its name.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports C1.Win.C1Chart
Imports C1.Win.C1FlexGrid
Imports CenterSpace.NMath.Stats
Imports galdanex.XVST
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports Translations = galdanex.XVST.mainres
Imports C1ChartLabel = C1.Win.C1Chart.Label

Partial Public Class frmChartWizard
    Inherits System.Windows.Forms.Form
    Private m_Loading As Boolean = True

    ''' <summary>
    ''' The name defaults to the group key plus "Charts". Polar groups use the first five characters
    ''' of the item key instead, so an item key such as "RadarLine" gives "RadarCharts". Stock
    ''' groups use the whole item key. Scatter items whose key contains "Bubble" give
    ''' "BubbleCharts".
    ''' </summary>
    Private Function ChartTopic() As String
        Dim topic As String
        topic = m_ChartGroupKey & "Charts"
        Select Case m_ChartGroupKey
            Case "Polar" : topic = Microsoft.VisualBasic.Left(m_ChartType.Key, 5) & "Charts"
            Case "Stock" : topic = m_ChartType.Key & "Charts"
            Case "Scatter" : If m_ChartType.Key.Contains("Bubble") Then topic = "BubbleCharts"
        End Select
        Return topic
    End Function


    Public Sub New(ByVal df As DataFrame, ByVal item As Infragistics.Win.UltraWinToolbars.GalleryToolItem, ByVal group As Infragistics.Win.UltraWinToolbars.GalleryToolItemGroup, ByVal _columns As Columns)
        MyBase.New()

        m_Loading = True
        InitializeComponent()
        Me.m_DataFrame = df
        Me.m_ChartType = item
        Me.m_ChartGroup = group

        ' A group key of "Scatter\Bubble" leaves "Scatter", which is the value ChartTopic switches
        ' on.
        m_ChartGroupKey = Split(m_ChartGroup.Key, "\")(0)
        Me.m_Text = item.ToolTipText
        Me.m_Columns = _columns
    End Sub

End Class
