' Fills Infragistics combo boxes with enum values from FarPoint Spread and Windows Forms, and
' writes text box input back to the active column of m_Sheet. InitializeEnums loads the lists that
' do not depend on the column type, and ShowTab switches tabs and calls UpdateFormat to reload the
' type-dependent lists. GetItem then picks the entry whose DataValue equals the column's current
' setting. The Leave handlers return early while m_Exit is set, and otherwise restore OK_Button as
' AcceptButton.
Imports FarPoint.Win.Spread
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win

Partial Public Class frmColumnFormat
    Inherits System.Windows.Forms.Form

    Private Sub txtItemdata_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemdata.GotFocus
        ' With no AcceptButton, pressing Enter inside txtItemdata does not click the form's
        ' default button; txtItemdata_Leave puts OK_Button back.
        AcceptButton = Nothing
    End Sub

    Private Sub txtItems_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItems.Leave
        ' While m_Exit is set, nothing is written to the column and AcceptButton is left as it is.
        If m_Exit Then Exit Sub

        ' When ColumnSetFormat returns False, the box is emptied instead of keeping the text that
        ' was rejected.
        If Not ColumnSetFormat(m_Sheet.ActiveColumn, ColumnFormat.Items, txtItems.Text) Then
            txtItems.Text = ""
        End If

        AcceptButton = OK_Button
    End Sub

    Private Sub txtItemdata_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemdata.Leave
        If m_Exit Then Exit Sub

        ' Same pattern as txtItems_Leave, but the text is stored under ColumnFormat.ItemData.
        If Not ColumnSetFormat(m_Sheet.ActiveColumn, ColumnFormat.ItemData, txtItemdata.Text) Then
            txtItemdata.Text = ""
        End If

        AcceptButton = OK_Button
    End Sub

    ''' <summary>
    ''' Each combo gets one item per enum member, with the enum value as DataValue and its name as
    ''' display text; GetItem later matches on that DataValue. The function returns True
    ''' unconditionally.
    ''' </summary>
    Private Function InitializeEnums() As Boolean
        Dim _horalign As CellHorizontalAlignment
        Dim _veralign As CellVerticalAlignment
        Dim _textori As FarPoint.Win.TextOrientation
        Dim _arrwkey As FarPoint.Win.SuperEdit.AcceptsArrowKeys
        Dim _automod As System.Windows.Forms.AutoCompleteMode
        Dim _autosrc As System.Windows.Forms.AutoCompleteSource

        For Each _horalign In [Enum].GetValues(GetType(CellHorizontalAlignment))
            cboHorizontalAlignment.Items.Add(_horalign, _horalign.ToString)
        Next

        For Each _veralign In [Enum].GetValues(GetType(CellVerticalAlignment))
            cboVerticalAlignment.Items.Add(_veralign, _veralign.ToString)
        Next

        For Each _textori In [Enum].GetValues(GetType(FarPoint.Win.TextOrientation))
            cboTextOrientation.Items.Add(_textori, _textori.ToString)
        Next

        For Each _arrwkey In [Enum].GetValues(GetType(FarPoint.Win.SuperEdit.AcceptsArrowKeys))
            cboAcceptsArrowKeys.Items.Add(_arrwkey, _arrwkey.ToString)
        Next

        For Each _automod In [Enum].GetValues(GetType(System.Windows.Forms.AutoCompleteMode))
            cboAutoCompleteMode.Items.Add(_automod, _automod.ToString)
        Next

        For Each _autosrc In [Enum].GetValues(GetType(System.Windows.Forms.AutoCompleteSource))
            cboAutoCompleteSource.Items.Add(_autosrc, _autosrc.ToString)
        Next

        Return True
    End Function

    ''' <summary>
    ''' Maps the column's type to a fixed position from 0 to 10, for example Currency gives 5 and
    ''' CheckBox gives 9. None and any type not listed both give 0.
    ''' </summary>
    Private Function Type2Index(ByVal _Column As FarPoint.Win.Spread.Column) As Integer
        Dim _type As ColumnType

        _type = Column2Type(_Column)

        If _type = ColumnType.None Then Return 0
        If _type = ColumnType.Text Then Return 1
        If _type = ColumnType.Number Then Return 2
        If _type = ColumnType.Factor Then Return 3
        If _type = ColumnType.General Then Return 4
        If _type = ColumnType.Currency Then Return 5
        If _type = ColumnType.DateTime Then Return 6
        If _type = ColumnType.Percentage Then Return 7
        If _type = ColumnType.Mask Then Return 8
        If _type = ColumnType.CheckBox Then Return 9
        If _type = ColumnType.Empty Then Return 10

        Return 0
    End Function

    Private Function ShowTab(ByVal _type As ColumnType) As Boolean
        With tabVariableType.Tabs
            ' The DateTime and Factor tabs show only for their own type. AutoComplete is hidden
            ' only for CheckBox, so it stays visible for every other type, including None.
            .Item("DateTime").Visible = _type = ColumnType.DateTime
            .Item("Factor").Visible = _type = ColumnType.Factor
            .Item("AutoComplete").Visible = Not (_type = ColumnType.CheckBox)
        End With

        ' The result of UpdateFormat is ignored, so ShowTab returns True even when no lists were
        ' filled.
        UpdateFormat(_type)

        Return True
    End Function

    Private Function UpdateFormat(ByVal _type As ColumnType) As Boolean
        ' All five type-dependent lists are cleared first, so switching column type never leaves
        ' entries from the previous type behind.
        cboNegativeFormat.Items.Clear()
        cboPositiveFormat.Items.Clear()
        cboDateEditorValue.Items.Clear()
        cboFactorEditorValue.Items.Clear()
        cboDateTimeFormat.Items.Clear()

        ' Types outside Currency, Number, Percentage, Factor and DateTime return False with every
        ' list left empty.
        If _type <> ColumnType.Currency AndAlso _type <> ColumnType.Number AndAlso _type <> ColumnType.Percentage AndAlso _type <> ColumnType.Factor AndAlso _type <> ColumnType.DateTime Then
            Return False
        End If

        Dim _value As ValueListItem
        Dim _negvalue As CellType.CurrencyNegativeFormat
        Dim _posvalue As CellType.CurrencyPositiveFormat
        Dim _numnegvalue As CellType.NegativeFormat
        Dim _perneg As CellType.PercentNegativeFormat
        Dim _perpos As CellType.PercentPositiveFormat
        Dim _faceditval As CellType.EditorValue
        Dim _dateeditvalue As CellType.DateTimeEditorValue
        Dim _datetimefmt As CellType.DateTimeFormat

        If _type = ColumnType.Currency Then
            For Each _negvalue In [Enum].GetValues(GetType(CellType.CurrencyNegativeFormat))
                cboNegativeFormat.Items.Add(_negvalue, _negvalue.ToString)
            Next

            For Each _posvalue In [Enum].GetValues(GetType(CellType.CurrencyPositiveFormat))
                cboPositiveFormat.Items.Add(_posvalue, _posvalue.ToString)
            Next
        ElseIf _type = ColumnType.Number Then
            For Each _numnegvalue In [Enum].GetValues(GetType(CellType.NegativeFormat))
                cboNegativeFormat.Items.Add(_numnegvalue, _numnegvalue.ToString)
            Next
        ElseIf _type = ColumnType.Percentage Then
            For Each _perneg In [Enum].GetValues(GetType(CellType.PercentNegativeFormat))
                cboNegativeFormat.Items.Add(_perneg, _perneg.ToString)
            Next

            For Each _perpos In [Enum].GetValues(GetType(CellType.PercentPositiveFormat))
                cboPositiveFormat.Items.Add(_perpos, _perpos.ToString)
            Next
        ElseIf _type = ColumnType.Factor Then
            For Each _faceditval In [Enum].GetValues(GetType(CellType.EditorValue))
                cboFactorEditorValue.Items.Add(_faceditval, _faceditval.ToString)
            Next
        ElseIf _type = ColumnType.DateTime Then
            For Each _dateeditvalue In [Enum].GetValues(GetType(CellType.DateTimeEditorValue))
                cboDateEditorValue.Items.Add(_dateeditvalue, _dateeditvalue.ToString)
            Next

            For Each _datetimefmt In [Enum].GetValues(GetType(CellType.DateTimeFormat))
                cboDateTimeFormat.Items.Add(_datetimefmt, _datetimefmt.ToString)
            Next
        End If

        ' The last item is moved to the front. For items A, B, C the order becomes C, A, B. An
        ' empty list is left alone.
        With cboNegativeFormat.Items
            If .Count > 0 Then
                _value = .Item(.Count - 1)
                .Remove(_value)
                .Insert(0, _value)
            End If
        End With

        ' Same rotation for the positive list, which has entries only for Currency and Percentage.
        With cboPositiveFormat.Items
            If .Count > 0 Then
                _value = .Item(.Count - 1)
                .Remove(_value)
                .Insert(0, _value)
            End If
        End With

        Return True
    End Function

    ''' <summary>
    ''' Walks the items in order and returns the first one whose DataValue equals the column's
    ''' current value for _fmt, or Nothing if none matches. A format not handled by the Select also
    ''' gives Nothing.
    ''' </summary>
    Private Function GetItem(ByVal _column As Column, ByVal _items As ValueListItemsCollection, ByVal _fmt As VST.ColumnFormat) As ValueListItem
        Dim _value As ValueListItem

        With _items.GetEnumerator()
            While .MoveNext
                _value = .Current
                Select Case _fmt
                    ' Negative formats are compared only for Currency, Number and Percent cell
                    ' types. Any other cell type never matches, so the result is Nothing.
                    Case ColumnFormat.NegativeFormat
                        If TypeOf (_column.CellType) Is CellType.CurrencyCellType Then
                            ' ColumnGetFormat is called again for every item rather than once
                            ' before the loop.
                            If CInt(_value.DataValue) = CInt(ColumnGetFormat(_column, ColumnFormat.NegativeFormat)) Then Return _value
                        ElseIf TypeOf (_column.CellType) Is CellType.NumberCellType Then
                            If CInt(_value.DataValue) = CInt(ColumnGetFormat(_column, ColumnFormat.NegativeFormat)) Then Return _value
                        ElseIf TypeOf (_column.CellType) Is CellType.PercentCellType Then
                            If CInt(_value.DataValue) = CInt(ColumnGetFormat(_column, ColumnFormat.NegativeFormat)) Then Return _value
                        End If
                    ' Positive formats exist only for Currency and Percent cells, matching the
                    ' lists UpdateFormat fills.
                    Case ColumnFormat.PositiveFormat
                        If TypeOf (_column.CellType) Is CellType.CurrencyCellType Then
                            If CInt(_value.DataValue) = CInt(ColumnGetFormat(_column, ColumnFormat.PositiveFormat)) Then Return _value
                        ElseIf TypeOf (_column.CellType) Is CellType.PercentCellType Then
                            If CInt(_value.DataValue) = CInt(ColumnGetFormat(_column, ColumnFormat.PositiveFormat)) Then Return _value
                        End If
                    Case ColumnFormat.HorizontalAlignment
                        ' The alignments are read straight from the column's HorizontalAlignment
                        ' and VerticalAlignment properties, not through ColumnGetFormat.
                        If CInt(_value.DataValue) = _column.HorizontalAlignment Then Return _value
                    Case ColumnFormat.VerticalAlignment
                        If CInt(_value.DataValue) = _column.VerticalAlignment Then Return _value
                    Case ColumnFormat.TextOrientation
                        ' Text orientation is compared as Short, while every other format is
                        ' compared as Integer.
                        If CShort(_value.DataValue) = CShort(ColumnGetFormat(_column, ColumnFormat.TextOrientation)) Then Return _value
                    Case ColumnFormat.AcceptsArrowKeys
                        If CInt(_value.DataValue) = CInt(ColumnGetFormat(_column, ColumnFormat.AcceptsArrowKeys)) Then Return _value
                    Case ColumnFormat.AutoCompleteMode
                        If CInt(_value.DataValue) = CInt(ColumnGetFormat(_column, ColumnFormat.AutoCompleteMode)) Then Return _value
                    Case ColumnFormat.AutoCompleteSource
                        If CInt(_value.DataValue) = CInt(ColumnGetFormat(_column, ColumnFormat.AutoCompleteSource)) Then Return _value
                    Case ColumnFormat.DateTimeFormat
                        If CInt(_value.DataValue) = CInt(ColumnGetFormat(_column, ColumnFormat.DateTimeFormat)) Then Return _value
                    Case ColumnFormat.FactorEditorValue
                        If CInt(_value.DataValue) = CInt(ColumnGetFormat(_column, ColumnFormat.FactorEditorValue)) Then Return _value
                    Case ColumnFormat.DateEditorValue
                        If CInt(_value.DataValue) = CInt(ColumnGetFormat(_column, ColumnFormat.DateEditorValue)) Then Return _value
                End Select
            End While
        End With

        ' Reached when the collection is empty or no DataValue equals the column's setting.
        Return Nothing
    End Function

End Class
