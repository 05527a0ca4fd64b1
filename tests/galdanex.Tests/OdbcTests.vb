Imports System.Data.Odbc
Imports FarPoint.Win.Spread

''' <summary>Import from an ODBC data source: unixODBC's DEFAULT source, a PostgreSQL cluster of the test's own.</summary>
Public Class OdbcTests

    ''' <summary>Runs a PostgreSQL program as the user postgres (it refuses root) and returns its exit code.</summary>
    Private Shared Function Postgres(program As String, args As String) As Integer
        Dim bin As String = Directory.GetDirectories("/usr/lib/postgresql").Max() & "/bin/"
        Using p As Process = Process.Start(New ProcessStartInfo("runuser", "-u postgres -- " & bin & program & " " & args) With {.UseShellExecute = False})
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function

    Private Shared Function LastError() As String
        Return App.Run(Function() String.Join(" ", App.Main.lvwErrorList.Items.Cast(Of ListViewItem).Last().SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)))
    End Function

    <Fact>
    Public Sub OdbcImportFillsANewBookFromAPostgreSqlTable()
        ' The cluster lives in a folder of the postgres user and listens on a Unix socket there only.
        Dim dir As String = Run.NewFolder()
        Process.Start("chown", "postgres " & dir).WaitForExit()
        Assert.Equal(0, Postgres("initdb", "-A trust -U postgres -D " & dir & "/data"))
        Assert.Equal(0, Postgres("pg_ctl", "-w -D " & dir & "/data -l " & dir & "/log -o ""-k " & dir & " -c listen_addresses="" start"))
        Try
            File.WriteAllText(dir & "/odbc.ini", "[DEFAULT]" & vbLf & "Driver=PostgreSQL Unicode" & vbLf & "Servername=" & dir & vbLf & "Database=postgres" & vbLf & "Username=postgres" & vbLf)
            Environment.SetEnvironmentVariable("ODBCINI", dir & "/odbc.ini")
            Using cn As New OdbcConnection("DSN=DEFAULT"), cmd As New OdbcCommand("CREATE TABLE weights (id integer, kg double precision, name text); INSERT INTO weights VALUES (1, 72.5, 'Ann'), (2, 80.25, 'Bob'), (3, 65, 'Cy')", cn)
                cn.Open()
                cmd.ExecuteNonQuery()
            End Using
            Assert.Equal("frmImportODBC", App.Dialog(Of frmImportODBC)(Sub() App.Click("tsbFileOpenODBC"),
                Sub(d)
                    Assert.Equal("DEFAULT", d.txtDataBaseName.Text)
                    Assert.Equal({"weights"}, d.lstTables.Items.Cast(Of Object).Select(Function(t) t.ToString()))
                    d.OK_Button.PerformClick()
                End Sub))
            App.Run(Sub()
                        Dim sh As SheetView = App.Main.ActiveData.Book.ActiveSheet
                        Assert.Equal("kg", sh.ColumnHeader.Cells(0, 1).Text)
                        Assert.Equal({"2", "80.25", "Bob"}, {sh.Cells(1, 0).Text, sh.Cells(1, 1).Text, sh.Cells(1, 2).Text})
                        Assert.Equal("Cy", sh.Cells(2, 2).Text)
                        App.Main.ActiveData.SetChange(False)
                        App.Click("tsbFileClose")
                    End Sub)
        Finally
            Postgres("pg_ctl", "-w -m fast -D " & dir & "/data stop")
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub MissingDataSourceIsToldInTheErrorList()
        Environment.SetEnvironmentVariable("ODBCINI", Path.Combine(Run.NewFolder(), "odbc.ini"))
        Assert.Equal("", App.Dialog(Of frmImportODBC)(Sub() App.Click("tsbFileOpenODBC")))
        Assert.Contains("Error while connecting to database", LastError())
    End Sub
End Class
