Partial Public Class frmImportODBC

    ''' <summary>
    ''' Runs the query of the SQL box on the chosen data source and shows its first rows in the
    ''' preview grid. m_DataTable then holds the result, so its columns fill the column list. An
    ''' empty SQL box empties the preview.
    ''' </summary>
    Private Function UpdateDataView() As Boolean
        Dim table As New DataTable
        Try
            Me.Cursor = Cursors.WaitCursor
            If txtSQL.Text.Trim <> "" Then
                Using cn As New Odbc.OdbcConnection(m_cnstr), da As New Odbc.OdbcDataAdapter(txtSQL.Text.Trim, cn)
                    da.Fill(0, 100, table)
                End Using
            End If
            Return True
        Catch ex As Exception
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
            Return False
        Finally
            m_DataTable = table
            DataView.DataSource = m_DataTable
            Me.Cursor = Cursors.Default
        End Try
    End Function

End Class
