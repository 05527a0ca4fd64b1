Imports System.Text
Imports System.Collections.ObjectModel
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Syncfusion.Edit.Windows
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports NMath
Imports NMathStats
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Chart
Imports C1.C1Pdf
Imports Infragistics.Win.UltraWinStatusBar
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win
Imports Infragistics.Shared
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinTabControl

Partial Public Module VST
    ''' <summary>
    ''' Tìm sheet có tên là: shvName
    ''' </summary>
    Public Function GetExistingSheet(ByVal sheets As SheetViewCollection, ByVal shvName As String) As SheetView

        For Each shv As SheetView In sheets
            ' Exact, case-sensitive match; the first match wins and Nothing is returned when none
            ' matches.
            If shv.SheetName = shvName Then
                Return shv
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Delete all vectors of a book from all dock panes.
    ''' </summary>
    ''' <param name="_frm">Book</param>
    Public Function BookRemoveDataMath(ByVal _frm As galdanex.frmBook) As Boolean
        Dim c As Integer
        Dim con As Control

        With frmMain.dockManager.ControlPanes
            ' Walks backwards because removing a pane shifts the indexes of the panes after it.
            For c = .Count - 1 To 0 Step -1
                If TypeOf .Item(c).Control Is VSTGrid Then
                    If CType(.Item(c).Control, VSTGrid).Book Is _frm Then
                        ' The control is kept before the pane is removed, so it can still be taken
                        ' off the main form afterwards.
                        con = .Item(c).Control

                        .Remove(.Item(c))

                        frmMain.Controls.Remove(con)

                    End If


                End If
            Next
        End With
        Return True
    End Function
    ''' <summary>
    ''' Delete the vector of a book from all dock panes, with vector key = _key.
    ''' </summary>
    Public Function BookRemoveDataMath(ByVal _frm As galdanex.frmBook, ByVal _key As String) As Boolean
        Dim c As Integer
        Dim con As Control

        With frmMain.dockManager.ControlPanes
            For c = .Count - 1 To 0 Step -1
                If TypeOf .Item(c).Control Is VSTGrid Then
                    If CType(.Item(c).Control, VSTGrid).Book Is _frm Then
                        If CType(.Item(c).Control, VSTGrid).Key = _key Then

                            ' The control is kept before the pane is removed, so it can still be
                            ' taken off the main form afterwards.
                            con = .Item(c).Control

                            .Remove(.Item(c))

                            frmMain.Controls.Remove(con)

                        End If

                    End If


                End If
            Next
        End With
        Return True
    End Function
    ''' <summary>
    ''' Check if the parameter name is new name or existing name
    ''' </summary>
    Public Function BookIsNewName(ByVal name As String) As Boolean
        Dim frm As Form
        ' An empty or blank name is never treated as new.
        If name.Trim = "" Then Return False
        For Each frm In frmMain.MdiChildren
            If TypeOf frm Is frmBook Then
                ' Asterisks are removed from the title and the comparison ignores case, so
                ' "Book1*" matches "book1".
                If frm.Text.Replace("*", "").Trim.ToLower = name.Trim.ToLower Then
                    Return False
                End If
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Check if the parameter name is a new name or existing name in the sheets collection.
    ''' </summary>
    Public Function SheetIsNewName(ByVal sheets As SheetViewCollection, ByVal name As String) As Boolean
        For Each shv As SheetView In sheets
            ' Ignores case, and only the given name is trimmed.
            If shv.SheetName.ToLower = name.Trim.ToLower Then
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Create a name for a new sheet, with the "name" parameter
    ''' </summary>
    Public Function SheetGetFreeName(ByVal _sheets As FarPoint.Win.Spread.SheetViewCollection, Optional ByVal _name As String = "") As String
        Dim b As Boolean
        Dim c As Integer
        Dim s As String
        Dim shv As FarPoint.Win.Spread.SheetView
        Dim j As Integer
        ' With no name given, the default is the resource name plus the count plus one, so three
        ' sheets give a name ending in "4".
        If _name = "" Then _name = XVST.mainres.GetString("sheet.name") & (_sheets.Count + 1).ToString
        For Each shv In _sheets
            If shv.SheetName.ToLower = _name.Trim.ToLower Then
                b = True
                Exit For
            End If
        Next

        If Not b Then Return _name
        ' Tries "name (2)", "name (3)" and so on; the loop ends because there are only finitely
        ' many sheets.
        c = 2
        Do While True
            b = False
            s = _name & " (" & c.ToString & ")"
            For j = 0 To _sheets.Count - 1
                If _sheets(j).SheetName = s Then
                    b = True
                    c = c + 1
                    Exit For
                End If
            Next
            If Not b Then
                Return s
            End If
        Loop
    End Function
    Public Function GetExistingChildForm(ByVal FileName As String) As Form
        Dim f As Form
        For Each f In frmMain.MdiChildren
            If Not IsNothing(f.Tag) Then
                ' Only forms whose Tag is VSTData are checked, and the file name must match
                ' exactly.
                If TypeOf f.Tag Is VSTData Then
                    If CType(f.Tag, VSTData).Summary.FileName = FileName Then
                        Return f
                    End If
                End If
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Hàm này dùng để khởi tạo những giá trị cho việc nhập dữ liệu ở lúc tạo mới hoặc sửa đổi.
    ''' </summary>
    ''' <param name="txt">Ô nhập dữ liệu</param>
    ''' <param name="minValue">Giá trị nhỏ nhất</param>
    ''' <param name="maxValue">Giá trị lớn nhất</param>
    ''' <param name="includeMin">Có lấy giá trị nhỏ nhất hay không</param>
    ''' <param name="includeMax">Có lấy giá trị lớn nhất hay không</param>
    ''' <returns>Thay đổi các giá trị có thề nhập vào trong ô nhập dữ liệu</returns>
    Public Function InitializeNumericEdit( _
    ByVal txt As C1.Win.C1Input.C1NumericEdit, _
    ByVal minValue As Object, _
    ByVal maxValue As Object, _
    ByVal includeMin As Boolean, _
    ByVal includeMax As Boolean, _
    ByVal lbl As String _
    ) As Boolean
        ' Clearing first keeps a single interval, so repeated calls replace the range instead of
        ' adding to it.
        txt.PostValidation.Intervals.Clear()
        txt.PostValidation.Intervals.Add(New C1.Win.C1Input.ValueInterval(minValue, maxValue, includeMin, includeMax))
        Dim m As String
        Dim minc As String
        Dim mxc As String
        m = XVST.mainres.GetString("out.invalid") & lbl & vbCrLf
        m = m & XVST.mainres.GetString("out.invalid.3").Replace("\X", txt.DataType.Name) & vbCrLf
        ' Example: min 0 included, max 100 excluded gives "0 ≤ " & text & "<100".
        minc = IIf(includeMin, " ≤ ", " <").ToString
        mxc = IIf(includeMax, "≤", "<").ToString

        m = m & minValue.ToString & minc & _
        XVST.mainres.GetString("out.invalid.4") & mxc & maxValue.ToString

        txt.ErrorInfo.ErrorMessage = m

        Return True

    End Function
    ''' <summary>
    ''' Lấy số các chữ số thập phân ở hệ thống.
    ''' </summary>
    Public Function GetCPLDecimalPlaces() As Integer
        ' Formats 1 with the system's number settings and drops the leading "1" and the decimal
        ' separator, so "1.00" gives "00" and a result of 2; with no decimal places "1" leaves an
        ' empty string and 0. This relies on the separator being one character.
        Dim nb As Double = 1
        Dim s As String
        Dim n As Integer
        s = FormatNumber(nb)
        s = Mid(s, 3)
        n = s.Length
        Return n

    End Function
    ''' <summary>
    ''' Create validation message
    ''' </summary>
    Public Function GetErrorMessage(ByVal txt As C1.Win.C1Input.C1NumericEdit, ByVal lbl As String) As String

        Dim m As String
        Dim ip As C1.Win.C1Input.ValueInterval

        m = XVST.mainres.GetString("out.invalid") & lbl & vbCrLf
        m = m & XVST.mainres.GetString("error.message")
        ' Requires at least one interval on the control; InitializeNumericEdit leaves exactly one,
        ' so the first interval is the whole range.
        ip = txt.PostValidation.Intervals(0)

        m = m.Replace("\X", txt.DataType.Name)
        m = m.Replace("\n", vbCrLf)

        ' A missing bound is shown as infinity instead of failing on ToString.
        If ip.MinValue Is Nothing Then
            m = m.Replace("\Y", "-∞")
        Else
            m = m.Replace("\Y", ip.MinValue.ToString)
        End If
        ' An included bound adds "=" after the comparison sign in the resource text.
        m = m.Replace("\Z", IIf(ip.IncludeMin, "=", "").ToString)
        m = m.Replace("\W", IIf(ip.IncludeMax, "=", "").ToString)
        If ip.MaxValue Is Nothing Then
            m = m.Replace("\T", "+∞")
        Else
            m = m.Replace("\T", ip.MaxValue.ToString)
        End If
        ip = Nothing
        Return m
    End Function
    Public Function NeedUpdate(ByVal frm As galdanex.frmBook) As Boolean
        ' With nothing selected in the project tree, no refresh is needed.
        If frmMain.tvwProject.SelectedNodes.Count = 0 Then Return False
        Dim nd As UltraTreeNode = frmMain.tvwProject.SelectedNodes(0)

        If nd.Tag Is frm Then Return True

        If TypeOf nd.Tag Is SheetView Then
            If nd.Parent.Tag Is frm Then Return True
        ElseIf TypeOf nd.Tag Is Dictionary(Of String, DataVector) Then
            If nd.Parent.Tag Is frm Then Return True
        ElseIf TypeOf nd.Tag Is Dictionary(Of String, DataMatrix) Then
            If nd.Parent.Tag Is frm Then Return True
        End If

        Return False

    End Function

End Module
