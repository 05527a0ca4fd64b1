''' <summary>
''' A dialog that moves or copies one spreadsheet sheet into an open book window, or into a new
''' book, at a position the user picks. Load lists the open book windows plus a "new book" entry
''' whose value is Nothing. Choosing a book fills the sheet list with that book's sheets, each
''' tagged with its SheetView, and ends it with an untagged "end" entry. OK optionally clones the
''' sheet, then inserts it before the chosen sheet or appends it. The caller reads the target window
''' from BookWindow and learns from CreateCopy whether the original sheet stays in place.
''' </summary>
Public Class frmSheetMove

	Private m_Sheet As FarPoint.Win.Spread.SheetView
	Public BookWindow As frmBook
	Public CreateCopy As Boolean
	'***********************************************************************************************

	Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
		Try
			Cursor = Cursors.WaitCursor
			My.Application.DoEvents()

			' Nothing marks the "new book" entry added last in Load. The new window's sheets are
			' cleared so the moved sheet becomes its only sheet.
			If cboBook.SelectedItem.DataValue Is Nothing Then
				BookWindow = frmMain.Create(New frmBook, VST.DocumentClass.Book, False, "")
				BookWindow.Book.Sheets.Clear()
			Else
				BookWindow = cboBook.SelectedItem.DataValue
			End If

			' With Copy ticked a separate copy of the sheet, under a name free in the target book, goes there
			' and the sheet itself stays where it was.
			If chkCopy.Checked Then m_Sheet = m_Sheet.Clone : m_Sheet.SheetName = VST.SheetGetFreeName(BookWindow.Book.Sheets, m_Sheet.SheetName)

			' The list is empty for a new book, and OrElse then skips SelectedItems(0). An
			' untagged selection is the "end" entry. Both cases append the sheet.
			If lvwSheets.Items.Count = 0 OrElse lvwSheets.SelectedItems(0).Tag Is Nothing Then
				If Not BookWindow.Book.Sheets.Contains(m_Sheet) Then m_Sheet.SheetName = VST.SheetGetFreeName(BookWindow.Book.Sheets, m_Sheet.SheetName)
				BookWindow.Book.Sheets.Add(m_Sheet)
			Else
				' The name is made free within the target book before insertion and given after it (its old
				' book may hold that name); within its own book the sheet keeps its name.
				Dim freeName As String = If(BookWindow.Book.Sheets.Contains(m_Sheet), m_Sheet.SheetName, VST.SheetGetFreeName(BookWindow.Book.Sheets, m_Sheet.SheetName))
				' The sheet goes in before the selected sheet. With A, B, C and B selected (index
				' 1), the result is A, X, B, C.
				BookWindow.Book.Sheets.Insert(BookWindow.Book.Sheets.IndexOf(lvwSheets.SelectedItems(0).Tag), m_Sheet)
				m_Sheet.SheetName = freeName
				BookWindow.Book.ActiveSheet = m_Sheet
			End If

			' This is set only on success, so the caller can tell a copy from a move.
			CreateCopy = chkCopy.Checked

			Cursor = Cursors.Default
			DialogResult = System.Windows.Forms.DialogResult.OK
		Catch ex As Exception
			' Any failure yields Cancel and is logged. Finally closes the dialog on both paths.
			DialogResult = System.Windows.Forms.DialogResult.Cancel
			VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
		Finally
			Close()
		End Try
	End Sub
	'***********************************************************************************************

	Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
		DialogResult = System.Windows.Forms.DialogResult.Cancel
		Close()
	End Sub
	'***********************************************************************************************

	Private Sub frmSheetMove_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim frmMDIChild As Form

		For Each frmMDIChild In frmMain.MdiChildren
			If TypeOf (frmMDIChild) Is frmBook Then
				' The item's value is the window itself, which OK later takes as BookWindow.
				' Asterisks are stripped from the displayed title.
				Me.cboBook.Items.Add(frmMDIChild, frmMDIChild.Text.Replace("*", "")).Appearance.Image = My.Resources.book16
				' This preselects the entry of the currently active book window.
				If frmMDIChild Is frmMain.ActiveMdiChild Then cboBook.SelectedItem = cboBook.Items(cboBook.Items.Count - 1)
			End If
		Next
		cboBook.Items.Add(Nothing, XVST.mainres.GetString("book.new")).Appearance.Image = My.Resources.book16
		cboBook.AutoCompleteMode = VST.OptionData.AdvancedColumnAutoComplete

		lvwSheets.MainColumn.Text = Me.lvwSheets.Text
	End Sub
	'***********************************************************************************************

	Private Sub cboBook_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBook.ValueChanged
		Dim Sheet As FarPoint.Win.Spread.SheetView

		lvwSheets.Items.Clear()
		' No sheets are listed for a new book.
		If cboBook.SelectedItem.DataValue Is Nothing Then Exit Sub

		For Each Sheet In CType(cboBook.SelectedItem.DataValue, frmBook).Book.Sheets
			With lvwSheets.Items.Add("", Sheet.SheetName)
				.Appearance.Image = My.Resources.sheet16.ToBitmap

				.Tag = Sheet
			End With
		Next

		' This entry has no Tag, which OK reads as "append at the end".
		With lvwSheets.Items.Add("", XVST.mainres.GetString("sheet.move.end"))
			.Appearance.Image = My.Resources.sheet16.ToBitmap
		End With
		' The first row is selected by default. That row is the first sheet, or the "end" entry
		' when the book has no sheets.
		lvwSheets.SelectedItems.Add(lvwSheets.Items(0), True)
	End Sub
	'***********************************************************************************************

	Public Sub New(ByVal _sheet As FarPoint.Win.Spread.SheetView, Optional _ForceCopy As Boolean = False, Optional _OutputSpec As Boolean = False)

		' Luodaan designer-komponentit
		InitializeComponent()

		' Ilmoitetaan komponentit
		m_Sheet = _sheet

		' alustusdialogi
		If _ForceCopy Then
			' The copy box is ticked and disabled, so the user cannot turn copying off.
			chkCopy.Checked = True
			chkCopy.Enabled = False
		End If

		If _OutputSpec Then
			' This changes only the label text, not the behaviour.
			lblMove.Text = XVST.mainres.GetString("sheet.copy.spec")
		End If
	End Sub
End Class
