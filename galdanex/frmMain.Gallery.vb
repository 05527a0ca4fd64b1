' Sets localized text on the chart-type gallery in the main form's ribbon and attaches new
' document windows to the main form as MDI children. InitializeGalleryTool walks the "Chart" group
' of the "Graph" ribbon tab and, for each popup gallery it finds, fills in item tooltips, group
' captions and filter captions from XVST.mainres, reporting success as a Boolean. Create takes a
' form the caller has already built, titles it, stores its document data in Tag and optionally
' shows it. It then runs the steps for books and scripts, clears m_StartNewBook and refreshes the
' list view through VST.UpdateListView.
#Region "Imports"

Imports System
Imports System.Media
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports Infragistics.Win.UltraWinToolbars

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Toolbars and Ribbon"

    ''' <summary>
    ''' Returns True once every gallery in the chart group has been processed and False when any
    ''' step throws. In the False case the error is already logged, and captions set before the
    ''' failure stay in place, so the gallery can end up partly localized. Only tools that are
    ''' PopupGalleryTool are touched; other tools in the group are skipped.
    ''' </summary>
    Private Function InitializeGalleryTool() As Boolean
        Try
            ' The tab and group are found by key strings, so these keys must stay in step with the
            ' keys given to the ribbon tab and group.
            For Each ribbonTool As ToolBase In Me.tlbManager.Ribbon.Tabs("Graph").Groups("Chart").Tools
                If (TypeOf ribbonTool Is PopupGalleryTool) = True Then
                    ' The gallery is fetched again from tlbManager.Tools by the ribbon tool's key.
                    ' The items, groups and filters edited below therefore belong to the manager's
                    ' tool with that key, not to the loop variable itself.
                    For Each item As GalleryToolItem In DirectCast(Me.tlbManager.Tools(ribbonTool.Key), PopupGalleryTool).Items
                        ' Each item key maps to a resource named "chart.Gallery." followed by the
                        ' same key; for example, key "BarCone" reads "chart.Gallery.BarCone". A
                        ' chart type added to the gallery needs both a Case here and that resource
                        ' entry, otherwise it keeps whatever tooltip it already had.
                        Select Case item.Key
                            Case "Area" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.Area")
                            Case "Area3D" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.Area3D")
                            Case "AreaStacked" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.AreaStacked")
                            Case "AreaStacked100" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.AreaStacked100")
                            Case "AreaStacked3D" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.AreaStacked3D")
                            Case "AreaStacked3D100" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.AreaStacked3D100")

                            Case "Bar" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.Bar")
                            Case "Bar3D" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.Bar3D")
                            Case "BarColumn" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarColumn")
                            Case "BarColumn3D" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarColumn3D")
                            Case "BarColumnStacked" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarColumnStacked")
                            Case "BarColumnStacked100" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarColumnStacked100")
                            Case "BarColumnStacked3D" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarColumnStacked3D")
                            Case "BarColumnStacked3D100" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarColumnStacked3D100")
                            Case "BarStacked" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarStacked")
                            Case "BarStacked100" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarStacked100")
                            Case "BarStacked3D" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarStacked3D")
                            Case "BarStacked3D100" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarStacked3D100")

                            Case "Line" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.Line")
                            Case "Line3D" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.Line3D")
                            Case "LineStacked" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.LineStacked")
                            Case "LineStacked3D" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.LineStacked3D")
                            Case "LineSymbols" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.LineSymbols")
                            Case "LineSymbolsStacked" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.LineSymbolsStacked")

                            Case "Pie" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.Pie")
                            Case "Pie3D" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.Pie3D")
                            Case "PieExploded" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.PieExploded")
                            Case "PieExploded3D" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.PieExploded3D")
                            Case "PieStacked" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.PieStacked")
                            Case "PieStacked3D" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.PieStacked3D")

                            Case "PolarLines" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.PolarLines")
                            Case "PolarLinesSymbol" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.PolarLinesSymbol")
                            Case "PolarSymbol" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.PolarSymbol")

                            Case "RadarFilled" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.RadarFilled")
                            Case "RadarLines" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.RadarLines")
                            Case "RadarLinesSymbols" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.RadarLinesSymbols")

                            Case "StockBoxAndWhisker" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.StockBoxAndWhisker")
                            Case "StockErrorBars" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.StockErrorBars")
                            Case "StockHilo" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.StockHilo")

                            Case "XYPlotBubble" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.XYPlotBubble")
                            Case "XYPlotBubbleLines" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.XYPlotBubbleLines")
                            Case "XYPlotLines" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.XYPlotLines")
                            Case "XYPlotLinesSymbols" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.XYPlotLinesSymbols")
                            Case "XYPlotSmoothLines" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.XYPlotSmoothLines")
                            Case "XYPlotSmoothLinesSymbols" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.XYPlotSmoothLinesSymbols")
                            Case "XYPlotSymbols" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.XYPlotSymbols")

                            ' "Step" also appears below as a group key and as a filter key. The
                            ' three Select blocks work on separate collections, so the shared key
                            ' does not clash.
                            Case "Step" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.Step")
                            Case "Step3D" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.Step3D")
                            Case "StepSymbols" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.StepSymbols")

                            Case "PieHole" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.PieHole")
                            Case "PieHoleExploded" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.PieHoleExploded")
                            Case "PieHole3D" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.PieHole3D")
                            Case "PieHoleExploded3D" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.PieHoleExploded3D")

                            Case "BarCylinderColumnStacked3D100" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarCylinderColumnStacked3D100")
                            Case "BarCylinderStacked3D100" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarCylinderStacked3D100")
                            Case "BarCylinderColumn" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarCylinderColumn")
                            Case "BarCylinder" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarCylinder")
                            Case "BarCylinderColumnStacked" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarCylinderColumnStacked")
                            Case "BarCylinderStacked" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarCylinderStacked")

                            Case "BarConeColumnStacked3D100" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarConeColumnStacked3D100")
                            Case "BarConeStacked3D100" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarConeStacked3D100")
                            Case "BarConeColumn" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarConeColumn")
                            Case "BarCone" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarCone")
                            Case "BarConeColumnStacked" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarConeColumnStacked")
                            Case "BarConeStacked" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarConeStacked")

                            Case "BarPyramidColumnStacked3D100" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarPyramidColumnStacked3D100")
                            Case "BarPyramidStacked3D100" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarPyramidStacked3D100")
                            Case "BarPyramidColumn" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarPyramidColumn")
                            Case "BarPyramid" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarPyramid")
                            Case "BarPyramidColumnStacked" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarPyramidColumnStacked")
                            Case "BarPyramidStacked" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.BarPyramidStacked")

                            'Histogram
                            Case "Histogram" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.Histogram")
                            Case "HistogramFit" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.HistogramFit")

                            'Doughnut
                            Case "Doughnut" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.Doughnut")
                            Case "DoughnutExploded" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.DoughnutExploded")
                            Case "Doughnut3D" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.Doughnut3D")
                            Case "DoughnutExploded3D" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.DoughnutExploded3D")
                            Case "DoughnutStacked" : item.ToolTipText = XVST.mainres.GetString("chart.Gallery.DoughnutStacked")

                            ' Keys with no matching Case fall through here and are left unchanged,
                            ' with no error raised.
                            Case Else
                        End Select
                    Next item

                    ' Group keys use a backslash as a separator, and the resource name swaps it
                    ' for a dot, so key "Column\Cylinder" reads "chart.group.Column.Cylinder".
                    ' Keys without a backslash, such as "Doughnut", map straight to "chart.group."
                    ' plus the key.
                    For Each group As GalleryToolItemGroup In DirectCast(Me.tlbManager.Tools(ribbonTool.Key), PopupGalleryTool).Groups
                        Select Case group.Key
                            Case "Column\2D" : group.Text = XVST.mainres.GetString("chart.group.Column.2D")
                            Case "Column\3D" : group.Text = XVST.mainres.GetString("chart.group.Column.3D")

                            Case "Column\Cylinder" : group.Text = XVST.mainres.GetString("chart.group.Column.Cylinder")
                            Case "Column\Cone" : group.Text = XVST.mainres.GetString("chart.group.Column.Cone")
                            Case "Column\Pyramid" : group.Text = XVST.mainres.GetString("chart.group.Column.Pyramid")

                            Case "Line\2D" : group.Text = XVST.mainres.GetString("chart.group.Line.2D")
                            Case "Line\3D" : group.Text = XVST.mainres.GetString("chart.group.Line.3D")

                            Case "Pie\2D" : group.Text = XVST.mainres.GetString("chart.group.Pie.2D")
                            Case "Pie\3D" : group.Text = XVST.mainres.GetString("chart.group.Pie.3D")

                            Case "Bar\2D" : group.Text = XVST.mainres.GetString("chart.group.Bar.2D")
                            Case "Bar\3D" : group.Text = XVST.mainres.GetString("chart.group.Bar.3D")

                            Case "Bar\Cylinder" : group.Text = XVST.mainres.GetString("chart.group.Bar.Cylinder")
                            Case "Bar\Cone" : group.Text = XVST.mainres.GetString("chart.group.Bar.Cone")
                            Case "Bar\Pyramid" : group.Text = XVST.mainres.GetString("chart.group.Bar.Pyramid")

                            Case "Area\2D" : group.Text = XVST.mainres.GetString("chart.group.Area.2D")
                            Case "Area\3D" : group.Text = XVST.mainres.GetString("chart.group.Area.3D")

                            Case "Doughnut" : group.Text = XVST.mainres.GetString("chart.group.Doughnut")
                            Case "Step" : group.Text = XVST.mainres.GetString("chart.group.Step")
                            ' Group keys and filter keys are matched independently. This block has
                            ' "Scatter" but no "XYPlot", while the filter block below has "XYPlot"
                            ' but no "Scatter".
                            Case "Scatter" : group.Text = XVST.mainres.GetString("chart.group.Scatter")
                            Case "Stock" : group.Text = XVST.mainres.GetString("chart.group.Stock")
                            Case "Polar" : group.Text = XVST.mainres.GetString("chart.group.Polar")
                            Case "Radar" : group.Text = XVST.mainres.GetString("chart.group.Radar")
                            Case "Histogram" : group.Text = XVST.mainres.GetString("chart.group.Histogram")

                            Case Else
                        End Select
                    Next group

                    ' Filter keys have no separator and read "chart.filter." plus the key, so
                    ' "Common" reads "chart.filter.Common". As with items and groups, an unmatched
                    ' key keeps its current text.
                    For Each group As GalleryToolItemGroupFilter In DirectCast(Me.tlbManager.Tools(ribbonTool.Key), PopupGalleryTool).GroupFilters
                        Select Case group.Key
                            Case "Column" : group.Text = XVST.mainres.GetString("chart.filter.Column")
                            Case "Line" : group.Text = XVST.mainres.GetString("chart.filter.Line")
                            Case "Pie" : group.Text = XVST.mainres.GetString("chart.filter.Pie")
                            Case "Area" : group.Text = XVST.mainres.GetString("chart.filter.Area")
                            Case "Bar" : group.Text = XVST.mainres.GetString("chart.filter.Bar")
                            Case "Polar" : group.Text = XVST.mainres.GetString("chart.filter.Polar")
                            Case "Stock" : group.Text = XVST.mainres.GetString("chart.filter.Stock")
                            Case "XYPlot" : group.Text = XVST.mainres.GetString("chart.filter.XYPlot")
                            Case "Histogram" : group.Text = XVST.mainres.GetString("chart.filter.Histogram")
                            Case "Step" : group.Text = XVST.mainres.GetString("chart.filter.Step")
                            Case "Doughnut" : group.Text = XVST.mainres.GetString("chart.filter.Doughnut")
                            Case "Common" : group.Text = XVST.mainres.GetString("chart.filter.Common")
                            Case "All" : group.Text = XVST.mainres.GetString("chart.filter.All")
                            Case Else
                        End Select
                    Next

                End If
            Next ribbonTool
            ' Reached only after every tool in the chart group has been visited.
            Return True
        Catch ex As Exception
            ' The Catch sits outside the loop, so any exception from a lookup or resource read
            ' ends the whole pass, and the remaining galleries are not processed. The exception is
            ' logged at Error level through VST.WriteLogMessages before False is returned.
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        End Try
    End Function

#End Region

#Region " Creation objects "

    ''' <summary>
    ''' Show defaults to True. Passing False leaves the window hidden, but it is still made an MDI
    ''' child, still gets a tree root if it is a book, and still has its language applied if it is a
    ''' script. A non-empty Caption replaces the numbered title entirely.
    ''' </summary>
    Public Function Create(ByVal frm As Form, ByVal cls As DocumentClass, _
                           Optional ByVal Show As Boolean = True, Optional ByVal Caption As String = "") As Form

        'Settings
        frm.MdiParent = Me
        ' The free document number is appended to the title the form already has, so a form titled
        ' "Book" given the number 3 becomes "Book3". GetFreeDocumentNumber is called even when a
        ' caption will replace the result.
        frm.Text = frm.Text & GetFreeDocumentNumber(frm)

        ' A Caption passed as Nothing compares equal to "" in Visual Basic, so it also keeps the
        ' numbered title.
        If Caption <> "" Then
            frm.Text = Caption
        End If

        'Set tabs
        frm.Tag = New VSTData(cls, frm.Text)
        ' MdiParent and Tag are both set before Show, so the form opens inside this window rather
        ' than as a top-level window. Load or Activated handlers raised by Show also already find
        ' the VSTData, which holds the document class and the final title, whether caption or
        ' numbered.
        If Show = True Then
            frm.Show()
        End If

        ' The book's tree root is added only after the title and Tag are final, and after the form
        ' has been shown when Show is True.
        If TypeOf frm Is frmBook Then
            TreeAddRoot(frm)
        End If

        ' ApplyLanguage runs after Show, so with Show True the script form is already visible when
        ' its language is applied; with Show False it runs on a hidden form.
        If TypeOf frm Is frmScript Then
            Dim frmS As frmScript
            frmS = DirectCast(frm, frmScript)
            frmS.ApplyLanguage()
        End If

        ' m_StartNewBook is cleared for every form type, not only books, and then
        ' VST.UpdateListView is called with Nothing.
        m_StartNewBook = False
        VST.UpdateListView(Nothing)
        ' Returns the same form object that was passed in, so callers can keep using the reference
        ' they built.
        Return frm

    End Function

#End Region

End Class
