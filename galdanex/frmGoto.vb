' Lets the user move the active cell of a Spread sheet view to a chosen case number and column.
' The constructor stores the sheet and a tab flag, and Load then uses them to fill the column
' list, select the current column and bound the case number to the sheet's rows. OK turns the
' one-based case number into a zero-based row before it sets the active cell.
Imports FarPoint.Win.Spread

Public Class frmGoto
   Private m_SheetView As SheetView
   Private m_GotoVariable As Boolean

   Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
      ' Case numbers are one-based, so case 5 becomes row index 4.
      m_SheetView.SetActiveCell(CType(txtCaseNumber.Value, Integer) - 1, cboColumn.SelectedIndex)
      Me.DialogResult = System.Windows.Forms.DialogResult.OK
      Me.Close()
   End Sub

   Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
      Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Me.Close()
   End Sub

   Private Sub frmGoto_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
      e.Cancel = True
      ' Setting Cancel stops the built-in help-cursor mode, and the topic name drops "frm" from
      ' the form name, so this form opens "Goto.htm".
      ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
   End Sub

   Private Sub frmGoto_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
      hlpevent.Handled = True
      ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
   End Sub

   Private Sub frmGoto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Dim columns As SheetView = m_SheetView

      For Each Col As Column In columns.Columns
         ' The loop stops at the first column after the last one holding data, so if that column
         ' has index 3, only columns 0 to 3 are listed.
         If Col.Index > columns.GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then
            Exit For
         End If

         cboColumn.Items.Add(Col, Col.Label).Appearance.Image = ColumnGetImage(Col)
      Next

      cboColumn.SelectedIndex = columns.ActiveColumnIndex

      With txtCaseNumber
         .MinValue = 1
         .MaxValue = m_SheetView.RowCount
         .Value = m_SheetView.ActiveRowIndex + 1
      End With

      ' The flag passed to the constructor makes the dialog open on the variable tab.
      If m_GotoVariable Then
         tabGoto.SelectedTab = tbpVariable
      End If
   End Sub

   Sub New(ByVal _sheet As SheetView, ByVal _gotovariable As Boolean)

      ' This call is required by the Windows Form Designer.
      InitializeComponent()

      ' Add any initialization after the InitializeComponent() call.
      m_SheetView = _sheet
      m_GotoVariable = _gotovariable
   End Sub

End Class
