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

    ''' <summary>Runs test with DEFAULT, in the ODBCINI file dir/odbc.ini, set to a PostgreSQL cluster of the test's own in dir.</summary>
    Private Shared Sub WithCluster(test As Action(Of String))
        ' The cluster lives in a folder of the postgres user and listens on a Unix socket there only.
        Dim dir As String = Run.NewFolder()
        Process.Start("chown", "postgres " & dir).WaitForExit()
        Assert.Equal(0, Postgres("initdb", "-A trust -U postgres -D " & dir & "/data"))
        Assert.Equal(0, Postgres("pg_ctl", "-w -D " & dir & "/data -l " & dir & "/log -o ""-k " & dir & " -c listen_addresses="" start"))
        Try
            Environment.SetEnvironmentVariable("ODBCINI", dir & "/odbc.ini")
            ' Written through unixODBC's installer call (the program's), which also makes this process read it anew: else
            ' unixODBC goes on for a while with what it read of it, the source of an earlier test.
            For Each entry As String In {"Driver=PostgreSQL Unicode", "Servername=" & dir, "Database=postgres", "Username=postgres"}
                Assert.True(VST.SQLWritePrivateProfileString("DEFAULT", entry.Split("="c)(0), entry.Split("="c)(1), "odbc.ini"))
            Next
            test(dir)
        Finally
            Postgres("pg_ctl", "-w -m fast -D " & dir & "/data stop")
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub OdbcImportFillsANewBookFromAPostgreSqlTable()
        WithCluster(Sub(dir)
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
        End Sub)
    End Sub

    <Fact>
    Public Sub AdministerStartsTheStandInOnTheUsersOdbcIniAndGaldanexGoesOn()
        WithCluster(Sub(dir)
            App.Dialog(Of frmImportODBC)(Sub() App.Click("tsbFileOpenODBC"),
                Sub(d)
                    d.tabFileOptions.SelectedTab = d.TabPage2 ' the SQL tab, that holds Administer...
                    d.cmdAdminODBC.PerformClick()
                End Sub)
            ' The stand-in, found by its command line and the ODBCINI that it was started with.
            Dim admin As String = Nothing
            For i As Integer = 1 To 50
                Try
                    admin = Directory.GetDirectories("/proc").FirstOrDefault(Function(p) File.Exists(p & "/cmdline") AndAlso File.ReadAllText(p & "/cmdline").Contains("control.exe" & ChrW(0) & "Odbccp32.cpl") AndAlso
                        File.ReadAllText(p & "/environ").Split(ChrW(0)).Contains("ODBCINI=" & dir & "/odbc.ini"))
                Catch ex As IOException ' a process that ended while it was read
                End Try
                If admin IsNot Nothing Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.NotNull(admin)
            Process.GetProcessById(CInt(Path.GetFileName(admin))).Kill()
            Assert.Equal("frmImportODBC", App.Dialog(Of frmImportODBC)(Sub() App.Click("tsbFileOpenODBC")))
        End Sub)
    End Sub

    <Fact>
    Public Sub MissingDataSourceIsToldInTheErrorList()
        Environment.SetEnvironmentVariable("ODBCINI", Path.Combine(Run.NewFolder(), "odbc.ini"))
        Assert.Equal("", App.Dialog(Of frmImportODBC)(Sub() App.Click("tsbFileOpenODBC")))
        Assert.Contains("Error while connecting to database", LastError())
    End Sub
End Class
