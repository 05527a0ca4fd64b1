' Helpers that statistics commands use to turn strings into autocomplete collections and back, to
' group DataFrame rows by factor levels and build per-level estimation tables, and to send results
' to report and grid MDI windows. Errors go through WriteLogMessages. It writes to the application
' log, stores an ErrorLog in ErrorList, then calls ShowErrorList and ShowError to refresh the
' error pane and play a sound. The output methods take an Output chosen from combos filled by
' InitializeOutputCombo, then reuse its form or create one through frmMain.Create. State is shared
' through ErrorList, OptionData and frmMain's error list controls.
Imports FarPoint.Win.Spread
Imports Infragistics.Win.UltraWinToolbars
Imports CenterSpace.NMath.Stats
Imports StatConnTools
Partial Public Module VST

#Region " Propriétés "

#Region " Déclaration "

#End Region

#End Region

#Region " Fonctions Publiques "

	''' <summary>
	''' An empty collection gives Nothing rather than an empty array, so callers must test for
	''' Nothing; otherwise each entry is copied in order.
	''' </summary>
	Public Function StringCollection2String(_col As AutoCompleteStringCollection) As String()
		If _col.Count = 0 Then Return Nothing
		Dim lst As List(Of String) = New List(Of String)
		For Each strg As String In _col
			lst.Add(strg)
		Next
		Return lst.ToArray()
	End Function

	'Tips:Conversion d'un string ou string[] à un string collection
	Public Function String2StringCollection(_value As Object) As AutoCompleteStringCollection
		Dim SptCol As New AutoCompleteStringCollection()
		Dim _oVal As String
		Dim _Valeurs As String
		' A String() is added element by element and a single String is split on CRLF, so "a" &
		' vbCrLf & "b" gives two entries while text with bare LF stays one entry; any other type,
		' including Nothing, returns Nothing.
		If TypeOf (_value) Is String() Then
			For Each _oVal In CType(_value, String())
				SptCol.Add(_oVal)
			Next
		ElseIf TypeOf (_value) Is String Then
			Dim Summary As String() = Microsoft.VisualBasic.Split(_value.ToString, vbCrLf)
			For Each _Valeurs In Summary
				SptCol.Add(_Valeurs)
			Next
		Else
			Return Nothing
		End If
		Return SptCol
	End Function
	''' <summary>
	''' Checks whether a column holds any error cell by borrowing two scratch columns at the right
	''' edge of the sheet and removing them afterwards.
	''' </summary>
	Public Function ColumnFomulaError(ByVal shv As SheetView, ByVal ColumnIndex As Integer) As Boolean
		shv.ColumnCount += 2
		' The penultimate scratch column gets an ISERROR formula on row 1 of the target column,
		' e.g. ISERROR(C1) for column C.
		shv.Columns(shv.ColumnCount - 2).Formula = "ISERROR(" & shv.GetColumnAutoText(ColumnIndex) & "1)"
		Dim Formu As String = shv.Columns(shv.ColumnCount - 2).Formula
		' Counts "TRUE" over the whole scratch column, e.g. COUNTIF(E1:E10,"TRUE") for scratch
		' column E with 10 rows, in the first cell of the last scratch column.
		shv.Cells(0, shv.ColumnCount - 1).Formula = "COUNTIF(" & shv.GetColumnAutoText(shv.ColumnCount - 2) & "1:" & shv.GetColumnAutoText(shv.ColumnCount - 2) & shv.RowCount.ToString() & ",""TRUE"")"
		Dim Formu2 As String = shv.Cells(0, shv.ColumnCount - 1).Formula
		' The value must be read before the scratch columns are removed; any count above zero
		' means at least one error.
		Dim iss As Boolean = CInt((shv.Cells(0, shv.ColumnCount - 1).Value)) > 0
		' Shrinking by two restores the sheet's original column count.
		shv.ColumnCount -= 2
		Return iss
	End Function
	''' <summary>
	''' Builds one row per factor level plus a total row, holding n, mean, SD, SEM, mean minus
	''' GrandMean, confidence limits, minimum and maximum as formatted strings.
	''' </summary>
	Public Function GetAnovaEstimation(ByVal xdf As DataFrame, ByVal facIndex As Integer, ByVal datIndex As Integer, ByVal GrandMean As Double, ByVal Alpha As Double, ByVal ht As HypothesisType, ByVal NumericFormat As String) As DataFrame
		Dim factor As Factor = xdf.GetFactor(facIndex)
		Dim n As Integer
		Dim Test As New OneSampleTTest()
		Dim RowValue As New List(Of String)
		Dim rdf As New DataFrame()
		' The resource header is tab-separated and its "X" becomes the confidence level, e.g.
		' Alpha 0.05 turns into FormatPercent(0.95, 0), a whole percentage.
		Dim Header As New List(Of String)(Microsoft.VisualBasic.Split(XVST.mainres.GetString("test.owa.estimation").Replace("X", FormatPercent((1 - Alpha), 0)), vbTab))
		For Each ColName As String In Header
			rdf.AddColumn(New DataColumn(ColName, GetType(String)))
		Next
		Dim leveldescs As New Dictionary(Of String, Subset)
		' Keys come from GetFactorSubSet, so the last row is the total entry covering every row.
		leveldescs = GetFactorSubSet(factor)
		For Each s As String In leveldescs.Keys
			' Tested against a mean of 0; only the descriptive values and the confidence limits of
			' the test are used.
			Test = New OneSampleTTest(xdf.GetRows(leveldescs(s))(datIndex), 0, Alpha, ht)
			RowValue.Add(leveldescs(s).Length.ToString)
			RowValue.Add(Format(Test.Xbar, NumericFormat))
			RowValue.Add(Format(Test.S, NumericFormat))
			RowValue.Add(Format(Test.SEM, NumericFormat))
			RowValue.Add(Format(Test.Xbar - GrandMean, NumericFormat))
			RowValue.Add(Format(Test.LowerConfidenceLimit, NumericFormat))
			RowValue.Add(Format(Test.UpperConfidenceLimit, NumericFormat))
			RowValue.Add(Format(StatsFunctions.NaNMinValue(xdf.GetRows(leveldescs(s))(datIndex)), NumericFormat))
			RowValue.Add(Format(StatsFunctions.NaNMaxValue(xdf.GetRows(leveldescs(s))(datIndex)), NumericFormat))
			rdf.AddRow(s, RowValue.ToArray)
			' The buffer is reused for each level, so it must be emptied after each AddRow.
			RowValue.Clear()
			n += leveldescs(s).Length
		Next
		Return rdf
	End Function

	''' <summary>
	''' Buckets row indices by level code. For example Data {0,1,0} with levels A, B gives A:{0,2},
	''' B:{1} and a total entry.
	''' </summary>
	Private Function GetFactorSubSet(factor As Factor) As Dictionary(Of String, Subset)
		Dim levelIndices As New List(Of ArrayList)
		For i As Integer = 0 To factor.NumberOfLevels - 1
			levelIndices.Add(New ArrayList())
		Next
		For i As Integer = 0 To factor.Data.Length - 1
			' Each Data value is used as a level index, so a code outside 0 to NumberOfLevels - 1
			' throws.
			levelIndices(factor.Data(i)).Add(i)
		Next
		Dim levelDescs As New Dictionary(Of String, Subset)
		For i As Integer = 0 To factor.Levels.Length - 1
			' Two levels with the same text would make Add throw.
			levelDescs.Add(factor.Levels(i).ToString(), New Subset(DirectCast(levelIndices(i), ICollection)))
		Next
		' The total key is renamed when a level is already called "<total>"; if "<_total>" is also
		' a level, Add throws.
		Dim totalName As String = "<total>"
		If levelDescs.ContainsKey(totalName) Then
			totalName = "<_total>"
		End If
		levelDescs.Add(totalName, _
			New Subset(0, factor.Length))
		Return levelDescs
	End Function
	''' <summary>
	''' Formats a sample number to test the format string; only strings that Double.ToString rejects
	''' with FormatException fall back to "F4".
	''' </summary>
	Public Function ValidNumericFormat(fmt As String) As String
		Try
			Dim uty As String = CStr(123.0.ToString(fmt))
			Return fmt
		Catch ex As FormatException
			Return "F4"
		End Try
	End Function

	''' <summary>
	''' Permet d'écrire des messages d'erreurs dans la list des erreurs et/ou dans le log système
	''' </summary>
	''' <param name="_ex">Exception ou message à écrire dans la liste des erreurs</param>
	''' <param name="_event">Type d'événement</param>
	''' <param name="_str">Caractères speciaux à ajouter au debut du message</param>
	''' <param name="_show"></param>
	''' <param name="_sound">son a jouer si error</param>
	''' <param name="_system">Écrire dans le log System</param>
	''' <returns>Boolean</returns>
	''' <remarks></remarks>
	Public Function WriteLogMessages(ByVal _ex As Exception, ByVal _event As System.Diagnostics.TraceEventType, Optional ByVal _str As String = "", Optional ByVal _show As Boolean = True, Optional _sound As CommonSound = CommonSound.newerror, Optional ByVal _system As Boolean = True) As Boolean
		' WriteLogMessages logs the exception, then adds it to the error list when the event type
		' is one the list shows.
		Dim strColumn As String()
		Dim lvi As ListViewItem
		Dim tool As ToolBase
		Try
			' CRLFs are replaced so each log entry stays on one line; with _system the short
			' message comes before a "|" and the full exception text.
			If _system Then
				My.Application.Log.WriteEntry(_str & _ex.Message.Replace(vbCrLf, " ") & "|" & _ex.ToString().Replace(vbCrLf, "\n"), _event)
			Else
				My.Application.Log.WriteEntry(_str & "|" & _ex.ToString().Replace(vbCrLf, "\n"), _event)
			End If
		Catch err As InvalidOperationException
			' If the log write fails, the logging exception replaces _ex, so the list shows that
			' failure instead of the original message.
			_ex = err
		End Try

		' Only Error, Warning and Information make a list entry and return True; other types are
		' logged only and return False.
		Select Case _event
			Case TraceEventType.Error, TraceEventType.Warning, TraceEventType.Information
				' The columns are an empty icon column, a row number, the message, the date and
				' the time; ShowErrorList renumbers the rows on a full refresh.
				strColumn = {"", (frmMain.lvwErrorList.Items.Count + 1).ToString, _str & _ex.Message.Replace(vbCrLf, " "), DateTime.Now.ToLongDateString, DateTime.Now.ToLongTimeString}
				' The toolbar key is "tsb" plus the event name, e.g. "tsbError", and that tool's
				' Tag gives the item's image key.
				tool = frmMain.tlbErrorList.Tools("tsb" & _event.ToString)
				lvi = New ListViewItem(strColumn, tool.SharedProps.Tag.ToString())
				ErrorList.Add(New ErrorLog(lvi, _event))
				' The new item goes straight to the list view, even if its type is filtered out.
				ShowErrorList(lvi)
				If _show Then ShowError(_sound)
				Return True
			Case Else
				Return False
		End Select
	End Function

	''' <summary>
	''' Permet d'initialiser ou de rafraichire le listview de la list d'erreurs
	''' </summary>
	''' <param name="lvi">Aficher un listviewitem si l'item a été créé</param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function ShowErrorList(Optional lvi As ListViewItem = Nothing) As Boolean
		'selection des types d'evenements a afficher
		Dim iError As Integer, iInfo As Integer, iWarning As Integer, iRow As Integer
		' EventLogEntryType names match the TraceEventType names for these three types, so these
		' are the same buttons WriteLogMessages looks up.
		Dim IsError As Boolean = CType(frmMain.tlbErrorList.Tools("tsb" & EventLogEntryType.Error.ToString), StateButtonTool).Checked
		Dim IsWarning As Boolean = CType(frmMain.tlbErrorList.Tools("tsb" & EventLogEntryType.Warning.ToString), StateButtonTool).Checked
		Dim IsInformation As Boolean = CType(frmMain.tlbErrorList.Tools("tsb" & EventLogEntryType.Information.ToString), StateButtonTool).Checked

		' With no item, the list is rebuilt from ErrorList using the filter buttons, and visible
		' rows are renumbered from 1 so the numbers stay consecutive.
		If lvi Is Nothing Then
			frmMain.lvwErrorList.Items.Clear()
			For Each _error As ErrorLog In ErrorList
				If ((IsError AndAlso _error.EventType = TraceEventType.Error) OrElse (IsWarning AndAlso _error.EventType = TraceEventType.Warning) OrElse (IsInformation AndAlso _error.EventType = TraceEventType.Information)) Then
					iRow += 1
					_error.ListViewItem.SubItems(1).Text = iRow.ToString
					frmMain.lvwErrorList.Items.Add(_error.ListViewItem).Selected = True
				End If

			Next
		Else
			frmMain.lvwErrorList.Items.Add(lvi).Selected = True
		End If
		' Scrolls so the newest item is visible.
		If frmMain.lvwErrorList.Items.Count > 0 Then frmMain.lvwErrorList.EnsureVisible(frmMain.lvwErrorList.Items.Count - 1)
		'Calcul des erreurs error info
		For Each _error As ErrorLog In ErrorList
			If (_error.EventType = TraceEventType.Error) Then iError += 1
			If (_error.EventType = TraceEventType.Warning) Then iWarning += 1
			If (_error.EventType = TraceEventType.Information) Then iInfo += 1
		Next
		'affectation des resultats
		frmMain.tlbErrorList.Tools("tsb" & EventLogEntryType.Error.ToString).SharedProps.Caption = iError.ToString & mainres.GetString("project.list.Errors")
		frmMain.tlbErrorList.Tools("tsb" & EventLogEntryType.Warning.ToString).SharedProps.Caption = iWarning.ToString & mainres.GetString("project.list.Warnings")
		frmMain.tlbErrorList.Tools("tsb" & EventLogEntryType.Information.ToString).SharedProps.Caption = iInfo.ToString & mainres.GetString("project.list.Messages")
		Return True
	End Function

	''' <summary>
	''' Permet de faire jouer le son d'erreurs, afficher et initiliser la listeview de la list d'erreurs
	''' </summary>
	''' <param name="_sound">Son a jouer</param>
	''' <returns>boolean</returns>
	''' <remarks></remarks>
	Public Function ShowError(Optional _sound As CommonSound = CommonSound.newerror) As Boolean
		Try
			' The sound plays only when that event is configured and selected in the options.
			If OptionData.Events.ContainsKey(_sound) AndAlso OptionData.Events(_sound).Selected Then OptionData.Events(_sound).Sound.Play()
			'Affichage du listview d'erreurs
			If OptionData.ErrorListShow Then
				' The pane is reopened if the user closed it, before it is activated.
				CType(frmMain.dockManager.ControlPanes("ErrorList"), Infragistics.Win.UltraWinDock.DockablePaneBase).Closed = False
				frmMain.dockManager.ControlPanes("ErrorList").Activate()
			End If
			Return True
		Catch ex As Exception
			' _show:=False stops WriteLogMessages from calling ShowError again.
			WriteLogMessages(ex, TraceEventType.Error, _show:=False)
			Return False
		End Try
	End Function

	Public Function SetReportHeader(Optional sText As String = "") As String
		' When headers are off, sText is returned unchanged.
		If Not OptionData.ReportHeaderShow Then Return sText
		Dim fchier As FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location)
		Dim textprint As String
		textprint = ""
		textprint = "*** " & FormatDateTime(Now, DateFormat.GeneralDate) & " " & fchier.ProductName & " " & fchier.FileVersion
		' Gives a leading CRLF, then "*** date product version" from the executing assembly, then
		' sText with no separator.
		Return vbCrLf & textprint & sText
	End Function
	''' <summary>
	''' pour un dataframe et un facteur, retourne un dic des  sous ensembles des dataframes ayant toutes les valeurs du facteur
	''' </summary>
	''' <param name="Factor"></param>
	''' <param name="AddTotal"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function Factor2Dic(Factor As Factor, Optional AddTotal As Boolean = True) As Dictionary(Of String, Subset)
		' One subset per level from Subset.GetGroupings, keyed by level text in the same index
		' order; an empty result makes Groups(0) throw.
		Dim Groups As Subset() = Subset.GetGroupings(Factor)
		Dim fdic As New Dictionary(Of String, Subset)
		Dim fTotal As Subset = Groups(0)
		For i As Integer = 0 To Groups.Length - 1
			fdic.Add(Factor.Levels(i).ToString(), Groups(i))
			fTotal = Subset.Union(fTotal, Groups(i))
		Next
		' Unlike GetFactorSubSet, "<total>" is never renamed, so a level with that name makes Add
		' throw.
		If AddTotal Then fdic.Add("<total>", fTotal)
		Return fdic
	End Function
	''' <summary>
	''' fusionne deux dictionnaires
	''' </summary>
	''' <param name="desc1"></param>
	''' <param name="desc2"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function JoinDescribe(desc1 As Dictionary(Of String, Subset), desc2 As Dictionary(Of String, Subset)) As Dictionary(Of String, Subset)
		'On vérifie si le premier dictionnaire est null
		If IsNothing(desc1) Then
			' When desc1 is Nothing, desc2 itself is returned.
			Return desc2
		End If

		Dim dicname As New Dictionary(Of String, Subset)

		Dim ind As Integer
		Dim listname As New List(Of String)
		' Keys are built in nested order, e.g. {A,B} and {x,y} give A-tab-x, A-tab-y, B-tab-x,
		' B-tab-y.
		For Each s1 As String In desc1.Keys
			For Each s2 As String In desc2.Keys
				listname.Add(s1 & vbTab & s2)
			Next
		Next
		' The values are walked in the same nested order, so listname(ind) lines up with each
		' intersection because a dictionary enumerates its Keys and Values in matching order.
		For Each ss As Subset In desc1.Values
			For Each ss2 As Subset In desc2.Values
				dicname.Add(listname(ind), Subset.Intersection(ss, ss2))
				ind += 1
			Next
		Next
		Return dicname
	End Function

	''' <summary>
	''' Fills report and grid combos with the open windows of each kind, followed by fixed "new" and
	''' "none" entries.
	''' </summary>
	Public Function InitializeOutputCombo(_cboReport As ComboBox, Optional _cboGrid As ComboBox = Nothing) As Boolean
		Try
			_cboReport.DisplayMember = "Text"
			If _cboGrid IsNot Nothing Then _cboGrid.DisplayMember = "Text"
			_cboReport.Items.Add(New Output(mainres.GetString("out.report.new"), OutputStatut.IsNew))
			_cboReport.Items.Add(New Output(mainres.GetString("out.report.no"), OutputStatut.IsNothing))
			If _cboGrid IsNot Nothing Then _cboGrid.Items.Add(New Output(mainres.GetString("out.grid.new"), OutputStatut.IsNew))
			If _cboGrid IsNot Nothing Then _cboGrid.Items.Add(New Output(mainres.GetString("out.grid.no"), OutputStatut.IsNothing))
			For Each child As Form In frmMain.MdiChildren
				' Inserting at Count - 2 keeps "new" and "none" as the last two entries.
				If TypeOf (child) Is frmReport Then _cboReport.Items.Insert(_cboReport.Items.Count - 2, New Output(child))
				If _cboGrid IsNot Nothing AndAlso TypeOf (child) Is frmGrid Then _cboGrid.Items.Insert(_cboGrid.Items.Count - 2, New Output(child))
			Next child
			' Report defaults to the first open report, or to "new" when there is none; grid
			' defaults to "none".
			_cboReport.SelectedIndex = 0
			If _cboGrid IsNot Nothing Then _cboGrid.SelectedIndex = _cboGrid.Items.Count - 1
			Return True
		Catch ex As Exception
			WriteLogMessages(ex, TraceEventType.Error)
			Return False
		End Try
	End Function

	Public Function InitializeDoubleText(_txt As Syncfusion.Windows.Forms.Tools.DoubleTextBox, Optional _NullString As String = "0.95") As Boolean
		Try
			With _txt
				.Culture = My.Application.Culture
				.NumberDecimalDigits = OptionData.DecimalPLaces
				' Val reads the dot as the decimal sign, so "0.95" becomes 0.95 and is shown in
				' the application culture; text that is not a number becomes 0.
				.NullString = Val(_NullString).ToString("G", My.Application.Culture)
				.Text = .NullString
			End With
			Return True
		Catch ex As Exception
			WriteLogMessages(ex, TraceEventType.Error)
			Return False
		End Try
	End Function

	Public Function _SetROutput(OutReport As Output, ByRef fReport As frmReport, _OutDevice As StringLogDevice, Title As String) As Boolean
		Try
			' A "none" choice returns True without touching fReport.
			If OutReport.Statut = OutputStatut.IsNothing Then Return True
			' CRLF pairs are removed and bare LF become CRLF, e.g. "a" & vbCrLf & "b" & vbLf & "c"
			' becomes "ab", CRLF, "c", CRLF.
			Dim _out As String = _OutDevice.Text.Replace(vbCrLf, "").Replace(vbLf, vbCrLf) & vbCrLf
			If OutReport.Statut = OutputStatut.IsExisting Then
				fReport = CType(OutReport.Form, frmReport)
			Else
				fReport = CType(frmMain.Create(New frmReport, DocumentClass.Report, False, ""), frmReport)
			End If
			With fReport.Report
				' Moves the caret to the end so text is appended.
				.SelectionStart = .TextLength
				.SelectionFont = New Font("Verdana", 8, FontStyle.Bold)
				' A form feed separates this output from earlier ones and is left out when the
				' report is empty; the title is bold and the body monospace.
				.SelectedText = IIf(.TextLength = 0, "", Chr(12)).ToString() & Title
				.SelectionFont = New Font("Courier New", 9)
				.SelectedText = _out
			End With
			' Marks the report as changed.
			fReport.SetChange(True)
			Return True
		Catch ex As Exception
			WriteLogMessages(ex, TraceEventType.Error)
			Return False
		End Try
	End Function
	''' <summary>
	''' Same as _SetROutput, but the text is inserted as it is.
	''' </summary>
	Public Function SetROutput(OutReport As Output, ByRef fReport As frmReport, _out As String, Title As String) As Boolean
		Try
			If OutReport.Statut = OutputStatut.IsNothing Then Return True
			If OutReport.Statut = OutputStatut.IsExisting Then
				fReport = CType(OutReport.Form, frmReport)
			Else
				fReport = CType(frmMain.Create(New frmReport, DocumentClass.Report, False, ""), frmReport)
			End If
			With fReport.Report
				.SelectionStart = .TextLength
				.SelectionFont = New Font("Verdana", 8, FontStyle.Bold)
				.SelectedText = IIf(.TextLength = 0, "", Chr(12)).ToString() & Title
				.SelectionFont = New Font("Courier New", 9)
				.SelectedText = _out
			End With
			fReport.SetChange(True)
			Return True
		Catch ex As Exception
			WriteLogMessages(ex, TraceEventType.Error)
			Return False
		End Try

	End Function
	''' <summary>
	''' Permets d'ecrire une dataframe comme résultat dans le grid et l'editeur. partitionne aussi la clé et nomme les colonnes
	''' </summary>
	''' <param name="OutReport"></param>
	''' <param name="OutGrid"></param>
	''' <param name="fReport"></param>
	''' <param name="fGrid"></param>
	''' <param name="df">Données à affecter</param>
	''' <param name="Header">para,etre d'ecriture de l'entete </param>
	''' <param name="Title">titre de l'output </param>
	''' <param name="ItemName">leitres de la partion a separer de la clé.Elle est vide ou null si inexistante</param>
	''' <param name="var">nom des colonnes</param>
	''' <param name="AutoSizeRowKeyOnly"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function SetOutput(OutReport As Output, OutGrid As Output, ByRef fReport As frmReport, ByRef fGrid As frmGrid, df As DataFrame, header As String, Title As String, Optional ItemName As List(Of String) = Nothing, Optional var As Dictionary(Of Integer, String) = Nothing, Optional AutoSizeRowKeyOnly As Boolean = False) As Boolean
		If Not (ItemName Is Nothing OrElse ItemName.Count = 0) Then
			' Row keys are split into separate item columns before any output.
			df = SplitKey(df.RowKeys, ItemName, df)
		End If
		If OutGrid.Statut <> OutputStatut.IsNothing Then
			If OutGrid.Statut = OutputStatut.IsExisting Then
				fGrid = CType(OutGrid.Form, frmGrid)
			Else
				fGrid = CType(frmMain.Create(New frmGrid, DocumentClass.Grid, False, ""), frmGrid)
				' A new grid starts at 2x2, so the first block goes in at row 2.
				fGrid.Grid.Rows.Count = 2
				fGrid.Grid.Cols.Count = 2
			End If
			With fGrid.Grid
				Dim ir As Integer = .Rows.Count
				Dim ic As Integer = .Cols.Count
				' Adds df.Rows + 2 rows and selects them from column 1, e.g. a 2-row grid and a
				' 5-row frame select rows 2 to 8; Clip pastes the title and the frame's text into
				' that range. The column count only grows.
				.Rows.Count = ir + df.Rows + 2
				.Cols.Count = Math.Max(ic, df.Cols + 2)
				.Select(ir, 1, ir + df.Rows + 1, .Cols.Count - 1)
				.Clip = Title & vbCrLf & df.ToString()
			End With
			fGrid.SetChange(True)
		End If
		If OutReport.Statut <> OutputStatut.IsNothing Then
			' The report text is the optional header line followed by the frame formatted with the
			' item names and column names.
			Dim _out As String = SetReportHeader(header) & vbCrLf & GetFormattedData(df, ItemName, var, True, False, AutoSizeRowKeyOnly)
			If OutReport.Statut = OutputStatut.IsExisting Then
				fReport = CType(OutReport.Form, frmReport)
			Else
				fReport = CType(frmMain.Create(New frmReport, DocumentClass.Report, False, ""), frmReport)
			End If
			With fReport.Report
				.SelectionStart = .TextLength
				.SelectionFont = New Font("Verdana", 8, FontStyle.Bold)
				.SelectedText = IIf(.TextLength = 0, "", Chr(12)).ToString() & Title
				.SelectionFont = New Font("Courier New", 9)
				.SelectedText = _out
			End With
			fReport.SetChange(True)
		End If
		' There is no Try here, unlike the other output methods, so exceptions reach the caller.
		Return True
	End Function

#End Region

End Module
