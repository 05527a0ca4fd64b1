' Dialog that inserts a chosen number of blank rows into the sheet passed to its constructor. Load
' seeds the position from the active row and caps both inputs, OK hands them to Rows.Add, and both
' help paths open a topic named after the form.
Imports System.Windows.Forms
Imports System.ComponentModel

Public Class frmRowAdd

    ''' <summary>
    ''' Set by the constructor before Load runs, because every handler reads it.
    ''' </summary>
    Dim m_SheetView As FarPoint.Win.Spread.SheetView

#Region " Event Sub "
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim _Sheet As FarPoint.Win.Spread.SheetView

        _Sheet = Me.m_SheetView

        ' The position is a zero-based row index, and the count is how many rows are inserted
        ' there.
        _Sheet.Rows.Add(CInt(Me.txtAfter.Value), CInt(Me.txtCount.Value))

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmRowAdd_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True

        ' Cancelling suppresses the default help; dropping "frm" from the name gives "RowAdd.htm".
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")

    End Sub

    Private Sub frmRowAdd_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True

        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")

    End Sub

    Private Sub frmRowAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtAfter.Value = Me.m_SheetView.ActiveRowIndex
        ' Keeps the total row count within Integer range: with 100 rows, at most 2147483546 can be
        ' added.
        Me.txtCount.MaxValue = Integer.MaxValue - Me.m_SheetView.RowCount - 1
        Me.txtAfter.MaxValue = Me.m_SheetView.RowCount - 1

    End Sub

#End Region
    Public Sub New(ByVal _Sheet As FarPoint.Win.Spread.SheetView)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.m_SheetView = _Sheet
    End Sub
End Class
