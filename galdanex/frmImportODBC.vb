' Lets the user pick an ODBC data source, browse its tables and columns, and build or type a
' SELECT query whose result is previewed in a grid. The connection string comes from the
' constructor or from the driver's connect dialog and is kept in m_cnstr. Every table, column and
' query change flows into UpdateDataView through txtSQL. On OK, the form stores the final adapter
' in DataAdapter and fills Summary with the title, query and file path. Errors are logged through
' VST.WriteLogMessages rather than rethrown.
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.Odbc
Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Shared


Public Class frmImportODBC
    ''' <summary>
    ''' Replaced on OK by an adapter holding the final query and a connection built from m_cnstr; it
    ''' is public so the owner can read it after the dialog closes.
    ''' </summary>
    Public DataAdapter As OdbcDataAdapter = New OdbcDataAdapter
    Public Summary As Summary = New Summary(Nothing)
    Dim m_cnstr As String
    ''' <summary>
    ''' True while the column list is being refilled, so lstColumns_SelectedIndexChanged ignores the
    ''' selection changes that the code itself makes.
    ''' </summary>
    Dim m_Exit As Boolean
    Dim m_DataTable As New DataTable

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' With no database name or no selected table the result becomes Cancel, but the form still
        ' closes below.
        If txtDataBaseName.Text = "" OrElse lstTables.SelectedItems.Count = 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            Me.Cursor = Cursors.WaitCursor

            Try
                Dim da As New OdbcDataAdapter
                da.SelectCommand = New OdbcCommand

                da.SelectCommand.Connection = New OdbcConnection(m_cnstr)
                If txtSQL.Text.Trim = "" Then
                    ' An empty query box falls back to the whole selected table, with its name in
                    ' double quotes as a quoted identifier; typed SQL is used as written.
                    da.SelectCommand.CommandText = "SELECT * FROM " + Chr(34) + lstTables.SelectedItem.ToString + Chr(34)
                Else
                    da.SelectCommand.CommandText = txtSQL.Text.Trim
                End If
                DataAdapter = da

                Dim sConnect As String
                sConnect = da.SelectCommand.Connection.ConnectionString
                Dim iStart As Integer
                Dim iEnd As Integer
                ' Source is the text between "DBQ=" and the next ";". For "DBQ=ab;X=1": iStart=1,
                ' iEnd=7, and Mid(s, 5, 2) gives "ab". With no DBQ, or no ";" after it, iEnd stays
                ' 0 and Source is left unchanged.
                iStart = InStr(sConnect, "DBQ=")
                If iStart > 0 Then
                    iEnd = InStr(iStart, sConnect, ";")
                End If

                With Summary
                    If iEnd > iStart + 4 Then
                        .Source = Mid(sConnect, iStart + 4, iEnd - iStart - 4)
                    End If
                    .Title = txtDataBaseName.Text
                    .Subject = da.SelectCommand.CommandText
                    .Category = "ODBC"
                    .Comment = "This DataBook contains a bounded sheet."
                End With
            Catch ex As Exception
                VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            End Try
        End If

        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmImportODBC_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-button behaviour so only the topic page is shown; the
        ' page name is the form name without "frm".
        e.Cancel = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm")
    End Sub

    Private Sub frmImportODBC_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Marking the event handled keeps F1 from also reaching parent controls.
        hlpevent.Handled = True
        ShowHelpTopic(Me, Me.Name.Replace("frm", "") + ".htm")
    End Sub

    Private Sub frmImportODBC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DataView.DataSource = m_DataTable
        ' Shows the value of the first key=value pair, e.g. "DSN=Books;UID=x" gives "Books"; a
        ' first pair without "=" throws here.
        txtDataBaseName.Text = m_cnstr.Split(";"c)(0).Split("="c)(1)
        UpdateTableList()

    End Sub

    Private Sub lstTables_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTables.SelectedIndexChanged
        Dim dc As DataColumn
        Try
            Me.Cursor = Cursors.WaitCursor
            lstColumns.Items.Clear()
            If lstTables.SelectedIndex = -1 Then
                Exit Sub
            End If

            ' Selecting several tables disables query editing and column picking, then returns
            ' before any query is built.
            txtSQL.Enabled = lstTables.SelectedItems.Count = 1
            lstColumns.Enabled = lstTables.SelectedItems.Count = 1

            If lstTables.SelectedItems.Count > 1 Then Exit Sub

            txtSQL.Text = "SELECT * FROM " + Chr(34) + lstTables.SelectedItem.ToString + Chr(34)
            UpdateDataView()

            ' Each Items.Add returns the new index, which is selected at once; m_Exit keeps those
            ' selections from rebuilding txtSQL once per column.
            m_Exit = True
            For Each dc In m_DataTable.Columns
                lstColumns.SetSelected(lstColumns.Items.Add(dc.ColumnName), True)
            Next
            m_Exit = False
        Catch ex As Exception
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub


    Private Sub lstColumns_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstColumns.SelectedIndexChanged
        If m_Exit Then Exit Sub
        Dim nSelected As Integer
        nSelected = lstColumns.SelectedItems.Count
        ' All columns selected gives SELECT *; none clears the query. With columns A, B and C
        ' where only A and C are selected, the result is SELECT  "A" , "C"  FROM "T".
        If nSelected = lstColumns.Items.Count Then
            txtSQL.Text = "SELECT * FROM " + Chr(34) + lstTables.SelectedItem.ToString + Chr(34)
        ElseIf nSelected = 0 Then
            txtSQL.Text = ""
        Else
            txtSQL.Text = "SELECT  " + Chr(34) + lstColumns.SelectedItems.Item(0).ToString + Chr(34) + " "
            For i As Integer = 1 To lstColumns.SelectedItems.Count - 1
                txtSQL.Text = txtSQL.Text + ", " + Chr(34) + lstColumns.SelectedItems.Item(i).ToString + Chr(34) + " "
            Next
            txtSQL.Text = txtSQL.Text + " FROM " + Chr(34) + lstTables.SelectedItem.ToString + Chr(34)
        End If
        UpdateDataView()
    End Sub


    Private Sub cmdSelectODBC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectODBC.Click
        ' A 255-character buffer receives the completed connection string; 255 is passed to the
        ' driver as its size.
        Dim szConnStrIn As String = New String(" "c, 255)
        Dim szConnStr As String = ""
        Dim ret As Short
        Dim Dbc As IntPtr
        Dim Env As IntPtr
        Dim LenOut As Short

        Try
            If SQLAllocEnv(Env) = SQL_SUCCESS Then
                If SQLAllocConnect(Env, Dbc) = SQL_SUCCESS Then
                    ' No window handle: unixODBC reads one as its own prompt dialog. An empty string is completed from the DEFAULT data source.
                    If SQLDriverConnect(Dbc, IntPtr.Zero, szConnStr, Len(szConnStr), szConnStrIn, 255, LenOut, 1) = 0 Then
                        m_cnstr = szConnStrIn

                        ' A test connection reads the database name for display before the table
                        ' list is reloaded.
                        Dim testODBC As New OdbcConnection(m_cnstr)

                        testODBC.Open()
                        txtDataBaseName.Text = testODBC.Database
                        testODBC.Close()
                        UpdateTableList()

                        ' Handles are released in reverse order, each only if its allocation
                        ' returned SQL_SUCCESS.
                        ret = SQLDisconnect(Dbc)
                    End If
                    ret = SQLFreeConnect(Dbc)
                End If
                ret = SQLFreeEnv(Env)
            End If
        Catch ex As Exception
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
        Finally
            ' The form is shown again even if the connect or open failed.
            Me.Show()
        End Try


    End Sub

    Private Sub cmdAdminODBC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdminODBC.Click
        ' Opens the Windows ODBC Data Source Administrator applet; the form does not wait for it
        ' to close.
        Shell("control.exe Odbccp32.cpl")
    End Sub

    ''' <summary>
    ''' Returns False after logging any error, including an empty table list, where SelectedIndex =
    ''' 0 throws; it returns True otherwise.
    ''' </summary>
    Private Function UpdateTableList() As Boolean
        Dim dbODBCconnection As New OdbcConnection(m_cnstr)

        Try
            Me.Cursor = Cursors.WaitCursor
            lstTables.Items.Clear()

            dbODBCconnection.Open()

            Dim dtSchema As New DataTable
            Dim dcTB_Name As DataColumn
            ' Mono's System.Data has no ODBC schema data (GetSchema throws): the standard view lists the tables.
            Call New OdbcDataAdapter("SELECT TABLE_NAME FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_SCHEMA = CURRENT_SCHEMA", dbODBCconnection).Fill(dtSchema)

            dcTB_Name = dtSchema.Columns("TABLE_NAME")
            For Each dr As DataRow In dtSchema.Rows
                lstTables.Items.Add(dr(dtSchema.Columns("TABLE_NAME")))
            Next

            ' Selecting the first table raises lstTables_SelectedIndexChanged, which fills the
            ' column list and the preview.
            lstTables.SelectedIndex = 0

            dbODBCconnection.Close()
        Catch ex As Exception
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The connection string must be set here, because Load parses it and lists tables from it.
    ''' </summary>
    Public Sub New(ByVal cnstr As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_cnstr = cnstr

    End Sub

End Class
