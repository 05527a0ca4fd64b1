' Loads the application's text log into the options form's log list view, and fills a combo box
' with the names of an enum. PopulateLogViewer copies the log to a temp file and parses its
' tab-separated lines into list items, shown newest first. It clears m_NeedPopulated only on
' success; on any exception it logs the error and returns False.
Imports Automation
Imports EnvironmentVariables

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    Private Function PopulateLogViewer() As Boolean
        Dim strTempLocation As String = My.Computer.FileSystem.GetTempFileName
        Dim intIndex As Integer
        Dim objDate As Date
        Dim objValues As String()
        Dim aryEventlogItems As ArrayList
        Dim lviItem As Infragistics.Win.UltraWinListView.UltraListViewItem
        Dim lviItemArray() As Infragistics.Win.UltraWinListView.UltraListViewItem


        aryEventlogItems = New ArrayList

        Me.Cursor = Cursors.WaitCursor
        Dim strm As IO.StreamReader = Nothing
        Try
            ' Reading a copy leaves the live log file alone; the Finally block deletes the copy on
            ' every path.
            My.Computer.FileSystem.CopyFile(My.Application.Log.DefaultFileLogWriter.FullLogFileName, strTempLocation, True)
            strm = IO.File.OpenText(strTempLocation)
            ' Columns 0 and 1 get the same Date value, so these two formats make one show the date
            ' and the other the time.
            Me.lvwLog.SubItemColumns(0).Format = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
            Me.lvwLog.SubItemColumns(1).Format = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.LongTimePattern
            Do Until strm.Peek() < 0
                objValues = Split(strm.ReadLine(), vbTab)
                ' Lines without exactly five tab fields are skipped without notice.
                If objValues.Length = 5 Then
                    ' Only the first 19 characters are parsed; a shorter or unparseable field
                    ' throws and aborts the whole load through the Catch.
                    objDate = CDate(objValues(4).Substring(0, 19))
                    ' A VB array bound gives Count+1 slots; the loop fills the first Count of
                    ' them.
                    Dim itmSub(Me.lvwLog.SubItemColumns.Count) As Infragistics.Win.UltraWinListView.UltraListViewSubItem
                    For intIndex = 0 To Me.lvwLog.SubItemColumns.Count - 1
                        itmSub(intIndex) = New Infragistics.Win.UltraWinListView.UltraListViewSubItem()
                    Next
                    itmSub(0).Value = objDate
                    itmSub(1).Value = objDate
                    ' Field 3 may hold "text|detail"; the part before the first pipe goes to
                    ' column 2 and the part after it to column 5.
                    itmSub(2).Value = Split(objValues(3), "|", -1)(0)
                    itmSub(3).Value = objValues(2)
                    itmSub(4).Value = objValues(0)
                    lviItem = New Infragistics.Win.UltraWinListView.UltraListViewItem(objValues(1), itmSub)
                    ' Field 2 picks the icon: 0, 1 or 2; other numbers get none, and non-numeric
                    ' text throws.
                    Select Case CInt(objValues(2))
                        Case 0
                            lviItem.Appearance.Image = My.Resources.eventlogInfo.ToBitmap
                        Case 1
                            lviItem.Appearance.Image = My.Resources.eventlogWarn.ToBitmap
                        Case 2
                            lviItem.Appearance.Image = My.Resources.eventlogError.ToBitmap
                    End Select

                    If objValues(3).Contains("|") Then
                        itmSub(5).Value = Split(objValues(3), "|", -1)(1)
                    End If
                    aryEventlogItems.Add(lviItem)
                End If

            Loop
            ' With no matching lines this gives an empty array, so AddRange adds nothing.
            ReDim lviItemArray(aryEventlogItems.Count - 1)
            Array.Copy(aryEventlogItems.ToArray, lviItemArray, aryEventlogItems.Count)
            ' The file is read oldest first, so reversing puts the newest entry at the top.
            Array.Reverse(lviItemArray)

            With lvwLog
                .Items.AddRange(lviItemArray)
                If .Items.Count > 0 Then
                    .ActiveItem = .Items(0)
                    .SelectedItems.Add(.Items(0))
                End If
            End With

            strm.Close()
            Me.m_NeedPopulated = False
            Return True
        Catch ex As Exception
            VST.WriteLogMessages(ex, TraceEventType.Error, "", True, VST.CommonSound.newerror, True)
        Finally
            If strm IsNot Nothing Then strm.Close()
            IO.File.Delete(strTempLocation)
            Me.Cursor = Cursors.Default
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Only the type of the passed value is used; any member of the enum gives the same names. It
    ''' always returns True.
    ''' </summary>
    Private Function FillViewStyle(ByVal cbo As ComboBox, ByVal enumerator As System.Enum) As Boolean
        Dim objType As Type
        Dim strArray() As String
        objType = enumerator.GetType()
        strArray = System.Enum.GetNames(objType)
        cbo.Items.AddRange(strArray)
        Return True
    End Function


End Class
