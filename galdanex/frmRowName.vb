' Renames a row through a dialog, working on a Spread row's Label, a FlexGrid row's Caption, or
' both, as passed to the constructor. Load shows the current name, OK trims the input and writes
' it to each supplied row, and Cancel leaves the rows unchanged.
Imports System.ComponentModel
Public Class frmRowName

    Private m_GridRow As C1.Win.C1FlexGrid.Row
    Private m_SheetRow As FarPoint.Win.Spread.Row

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

        ' Any row that was not supplied stays Nothing and is skipped, so with neither row OK only
        ' closes the dialog.
        If m_GridRow IsNot Nothing Then m_GridRow.Caption = txtName.Text.Trim
        If m_SheetRow IsNot Nothing Then m_SheetRow.Label = txtName.Text.Trim
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmRowName_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub

    Private Sub frmRowName_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
    End Sub


    Private Sub frmRowName_Load(sender As Object, e As EventArgs) Handles Me.Load
        If m_SheetRow IsNot Nothing Then txtName.Text = m_SheetRow.Label
        ' When both rows are given, the grid caption is assigned last, so it is the text shown.
        If m_GridRow IsNot Nothing Then txtName.Text = m_GridRow.Caption
    End Sub

    Public Sub New(Optional SheetRow As FarPoint.Win.Spread.Row = Nothing, Optional GridRow As C1.Win.C1FlexGrid.Row = Nothing)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        m_SheetRow = SheetRow
        m_GridRow = GridRow

    End Sub

End Class
