''' <summary>
''' A dialog that renames the active sheet of the spread control passed to the constructor. Load
''' fills the text box with the current name. OK trims the input, runs it through VST.RMakeName and
''' assigns it. If that throws, the error is logged with a duplicate-name prefix and the dialog
''' stays open for another try.
''' </summary>
Public Class frmSheetName
	Dim m_Book As FarPoint.Win.Spread.FpSpread

	Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
		Try
			m_Book.ActiveSheet.SheetName = VST.RMakeName(txtName.Text.Trim)
			DialogResult = System.Windows.Forms.DialogResult.OK
			Close()
		Catch ex As Exception
			' DialogResult and Close were skipped, so the form remains open. The whole text is
			' reselected for retyping.
			VST.WriteLogMessages(ex, TraceEventType.Error, XVST.mainres.GetString("duplicate.sheet.name") & " - ", True, VST.CommonSound.newerror, True)
			With txtName
				.SelectionStart = 0
				.SelectionLength = .TextLength
				.Focus()
			End With
		End Try
	End Sub

	Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
		DialogResult = System.Windows.Forms.DialogResult.Cancel
		Close()
	End Sub
	'***********************************************************************************************

	Private Sub frmSheetName_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
		' Cancelling stops the default help-button behaviour and shows the page instead. A form
		' named frmSheetName gives SheetName.htm.
		e.Cancel = True
		VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
	End Sub
	'***********************************************************************************************

	Private Sub frmSheetName_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
		' Marking the F1 request handled keeps it from being processed further.
		hlpevent.Handled = True
		VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm")
	End Sub
	'***********************************************************************************************

	Private Sub frmSheetName_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		txtName.Text = m_Book.ActiveSheet.SheetName
	End Sub

	Public Sub New(ByVal book As FarPoint.Win.Spread.FpSpread)

		' Luodaan designer-komponentit
		InitializeComponent()

		' Ilmoitetaan komponentit
		m_Book = book
	End Sub
End Class
