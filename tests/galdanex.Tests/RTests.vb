Imports FarPoint.Win.Spread

''' <summary>The R dialogs, the R script window and the command window, run on Debian's R through the connector stand-in.</summary>
Public Class RTests
    Private Shared ReadOnly X As Double() = {5.1, 4.9, 6.2, 5.8, 6.0, 5.5, 5.3, 6.1}
    Private Shared ReadOnly Y As Double() = {4.2, 4.8, 5.0, 4.6, 5.3, 4.4, 4.9, 4.1}
    Private Shared registered As Boolean

    ''' <summary>Registers R as its installer does (RSetup), once, in the registry this process reads.</summary>
    Private Shared Sub SetupR()
        If registered Then Return
        Dim output As String = ""
        Dim reg As String = Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH")
        Assert.Equal(0, Mono(Repo("stubs", "R", "bin", "RSetup.exe"), NewFolder(), If(String.IsNullOrEmpty(reg), "/etc/mono/registry", reg), output))
        registered = True
    End Sub

    ''' <summary>A new book whose columns are numbers, headed by their names.</summary>
    Private Shared Sub NewSheet(names As String(), ParamArray columns As Object()())
        SetupR()
        App.Run(Sub()
                    App.Click("tsbFileNew")
                    Dim sheet As SheetView = App.Main.ActiveData.Book.ActiveSheet
                    For c As Integer = 0 To columns.Length - 1
                        sheet.ColumnHeader.Cells(0, c).Text = names(c)
                        If TypeOf columns(c)(0) IsNot String Then sheet.Columns(c).CellType = New CellType.NumberCellType
                        For r As Integer = 0 To columns(c).Length - 1
                            sheet.Cells(r, c).Value = columns(c)(r)
                        Next
                    Next
                End Sub)
    End Sub

    ''' <summary>Runs the ribbon command's dialog, lets work set it, clicks OK; returns the text of the report written.</summary>
    Private Shared Function RunDialog(Of T As Form)(key As String, Optional work As Action(Of T) = Nothing) As String
        Dim before As Integer = App.Run(Function() App.Main.MdiChildren.OfType(Of frmReport).Count)
        Assert.Equal(GetType(T).Name, App.Dialog(Of T)(Sub() App.Click(key),
            Sub(dlg)
                If work IsNot Nothing Then work(dlg)
                CType(dlg.Controls.Find("OK_Button", True)(0), Button).PerformClick()
            End Sub))
        Return App.Run(Function()
                           Dim reports = App.Main.MdiChildren.OfType(Of frmReport).ToList
                           Assert.True(reports.Count > before, "no report")
                           Return reports.Last.Report.Text
                       End Function)
    End Function

    Private Shared Function Num(Of T)(values As T()) As Object()
        Return values.Cast(Of Object).ToArray
    End Function

    ''' <summary>The number printed after label in the report.</summary>
    Private Shared Function After(report As String, label As String) As Double
        Dim m = Text.RegularExpressions.Regex.Match(report, Text.RegularExpressions.Regex.Escape(label) & "\s*([-0-9.e]+)")
        Assert.True(m.Success, label & " not in " & report)
        Return Double.Parse(m.Groups(1).Value, Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>actual as R prints it (4 or 5 significant digits) against R's full value.</summary>
    Private Shared Sub Near(expected As Double, actual As Double)
        Assert.InRange(actual, expected - Math.Abs(expected) * 0.0005, expected + Math.Abs(expected) * 0.0005)
    End Sub

    <Fact>
    Public Sub OneSampleTTestGivesRsTAndP()
        NewSheet({"x"}, Num(X))
        Dim report = RunDialog(Of frmR_t_test_one)("tsbR.t.test.one", Sub(d) d.txtHypMean.Text = "5")
        Near(3.569625885, After(report, "t ="))
        Near(0.009101473, After(report, "p-value ="))
    End Sub
End Class
