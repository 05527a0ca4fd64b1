Imports VST
Imports XVST
Imports System.Globalization
Imports Infragistics.Win.UltraWinTree
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    Private m_NeedPopulated As Boolean = True
    ''' <summary>
    ''' Starts True so that control changes raised while the form is being filled in Load are not
    ''' taken as user edits; the first Activated clears it.
    ''' </summary>
    Private m_Loading As Boolean = True

    ''' <summary>
    ''' Captures the enter action as it stands when the form instance is created.
    ''' </summary>
    Private m_OldAction As CommonAction.DataBookAction = OptionData.EnterAction

    Private Sub chkInsertPageBreak_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkInsertPageBreak.CheckedChanged
        ' Turning page breaks on with no line count set gives a default of 50 lines; turning them
        ' off clears the count, so a count exists only while page breaks are enabled.
        If chkInsertPageBreak.Checked AndAlso IsDBNull(txtMaxLineCount.Value) Then
            txtMaxLineCount.Value = 50
        End If
        If chkInsertPageBreak.Checked = False Then
            txtMaxLineCount.Value = Nothing
        End If

    End Sub

    Private Sub cmdOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOptions.Click
        Dim culture As CultureInfo
        culture = CType(cboDictionaryCulture.SelectedItem, CultureInfo)
        ' Load selects index 0 of the dictionary list, so a culture is always selected here. Its
        ' Name, such as "fr-FR", picks the language type, and Using disposes the modal dialog once
        ' it closes.
        Using dialog As New frmAutoCorrect(NativeName2LanguageType(culture.Name), culture)
            dialog.ShowDialog()
        End Using
    End Sub

    Private Sub rdbExportDelimiterVariableOthers_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbExportDelimiterVariableOthers.CheckedChanged
        ' The custom delimiter box is editable only while its "others" option is chosen, and the
        ' next handler does the same for the case delimiter.
        txtExportDelimiterVariableOthers.Enabled = rdbExportDelimiterVariableOthers.Checked
    End Sub

    Private Sub rdbExportDelimiterCaseOthers_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbExportDelimiterCaseOthers.CheckedChanged
        txtExportDelimiterCaseOthers.Enabled = rdbExportDelimiterCaseOthers.Checked
    End Sub

    ''' <summary>
    ''' One handler serves every spelling control. Any change in a check box, the suggestion method
    ''' or the two numeric values marks the spell options as changed.
    ''' </summary>
    Private Sub chkSpellAllowCapitalizedWords_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles chkSpellAllowCapitalizedWords.CheckedChanged, _
                 chkSpellAllowCaseInsensitiveSuggestions.CheckedChanged, _
                 chkSpellAllowMixedCase.CheckedChanged, _
                 chkSpellAllowWordsWithDigits.CheckedChanged, _
                 chkSpellSuggestSplitWords.CheckedChanged, _
                 chkSpellCheckCompoundWords.CheckedChanged, _
                 chkSpellSeparateHyphenWords.CheckedChanged, _
                 chkSpellCheckHyphenatedText.CheckedChanged, _
                 chkSpellAllowXml.CheckedChanged, _
                 chkSpellIncludeUserDictionaryInSuggestions.CheckedChanged, _
                 cboSpellSuggestionMethod.SelectedIndexChanged, _
                 txtSpellSplitWordThreshold.ValueChanged, _
                 txtSpellConsiderationRange.ValueChanged
        ' Changes raised before the form is first activated, such as values set during Load, do
        ' not set the flag.
        If m_Loading Then Return
        m_SpellOptionChanged = True
    End Sub

    Private Sub frmOptions_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated follows Load, so suppression ends only once loading is done. Later activations
        ' just set False again.
        m_Loading = False
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmOptions_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-button behaviour. The topic is the form name with
        ' "frm" removed plus the active tree item's key, so frmOptions on the Events page gives
        ' "Options.htm#Events".
        e.Cancel = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm#" & exbOptionsTree.ActiveItem.Key)
    End Sub

    Private Sub frmOptions_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Marking the request handled keeps it from being passed on after the page-specific topic
        ' is shown.
        hlpevent.Handled = True
        VST.ShowHelpTopic(Me, Me.Name.Replace("frm", "") & ".htm#" & exbOptionsTree.ActiveItem.Key)
    End Sub
    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim VirtualEvent As XEvent

        ' Installed and input cultures are listed by English name, and dictionary cultures by
        ' native name.
        Me.lstInstalledCulture.DisplayMember = "EnglishName"
        Me.cboInputCulture.DisplayMember = "EnglishName"
        Me.cboDictionaryCulture.DisplayMember = "NativeName"
        Me.cboInputCulture.Items.Add(New CultureInfo("en-US"))
        Me.cboInputCulture.Items.Add(New CultureInfo("fr-FR"))
        With Me.cboDictionaryCulture.Items
            .Add(New CultureInfo("en-US"))
            .Add(New CultureInfo("fr-FR"))
            .Add(New CultureInfo("nl-NL"))
            .Add(New CultureInfo("en-AU"))
            .Add(New CultureInfo("en-CA"))
            .Add(New CultureInfo("en-GB"))
            .Add(New CultureInfo("de-DE"))
            .Add(New CultureInfo("pt-PT"))
            .Add(New CultureInfo("pt-BR"))
            .Add(New CultureInfo("es-ES"))
        End With

        ' Both lists default to their first entry, en-US.
        Me.cboDictionaryCulture.SelectedIndex = 0
        ' Where the current cultures are none of the listed ones (Mono's invariant culture),
        ' the first language and its culture stay selected for ApplyOptions.
        Me.cboInputCulture.SelectedIndex = 0
        ' The shared culture list is built only once and reused by later openings of the form.
        If Not CultureInfoActivated Then
            InitializeCultureInfo()
        End If
        Me.lstInstalledCulture.Items.AddRange(CultureInfos.ToArray)
        ' This selects the installed culture equal to the chosen input culture, if the list has
        ' one.
        Me.lstInstalledCulture.SelectedItem = Me.cboInputCulture.SelectedItem

        Me.lstEvent.DisplayMember = "Text"
        ' Each event is added by position, with its check box set from its Selected flag.
        For i As Integer = 0 To OptionData.Events.Values.Count - 1 Step 1
            VirtualEvent = OptionData.Events.Values.ElementAtOrDefault(i)
            Me.lstEvent.Items.Add(VirtualEvent, VirtualEvent.Selected)
        Next
        ' Selecting index 0 in an empty list would throw, so the first event is selected only when
        ' events exist.
        If Me.lstEvent.Items.Count > 0 Then
            Me.lstEvent.SelectedIndex = 0
        End If
        InitializeOptions()
        'populating FolderBrowserDialog
        Me.DialogFolder.Description = mainres.GetString("opt.logging.browse")
        Me.exbOptionsListView.ShowDefaultContextMenu = False
        Me.exbOptionsTree.ShowDefaultContextMenu = False
        ' A non-negative index from the constructor opens the Events page on that log entry.
        ' Otherwise the requested page is opened, with the OptionItem value used as the item
        ' index.
        If m_ErrorListIndex >= 0 Then
            Me.exbOptionsTree.Groups(0).Items("Events").Active = True
            Me.exbOptionsTree.Groups(0).Items("Events").Checked = True
            If Me.lvwLog.Items.Count > 0 Then
                ' This assumes the index lies within the log's items.
                Me.lvwLog.SelectedItems.Add(Me.lvwLog.Items(m_ErrorListIndex), True)
                Me.lvwLog.Items(m_ErrorListIndex).Activate()
            End If
        Else
            Me.exbOptionsTree.ActiveItem = Me.exbOptionsTree.Groups(0).Items(CInt(m_ActiveItem))
            Me.exbOptionsTree.ActiveItem.Checked = True
        End If

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The result is set before ApplyOptions and Close, so the caller reads OK after the
        ' options are applied.
        Me.DialogResult = DialogResult.OK
        ApplyOptions()
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' With the defaults, -1 and General, the form opens on the General page.
    ''' </summary>
    Public Sub New(Optional ByVal ErrorListIndex As Integer = -1, Optional ByVal Item As OptionItem = OptionItem.General)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.m_ErrorListIndex = ErrorListIndex
        m_ActiveItem = Item
    End Sub


End Class
