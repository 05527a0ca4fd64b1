' Stand-in for Windows' "control.exe Odbccp32.cpl", the ODBC Data Source Administrator: a window that shows the
' odbc.ini that unixODBC reads for this user (the file that ODBCINI names, else .odbc.ini in the user's home folder),
' lets the user change it and save it, and closes.
Imports System.Text

Module Control
    ' unixODBC's own choice of the user's odbc.ini; with verify 0 it creates no file.
    Private Declare Ansi Function UserIni Lib "libodbcinst.so.2" Alias "_odbcinst_UserINI" (file As StringBuilder, verify As Integer) As Integer

    Sub Main()
        Dim name As New StringBuilder(4097)
        UserIni(name, 0)
        Dim ini As String = name.ToString()
        Dim form As New Form With {.Text = "ODBC Data Source Administrator - " & ini, .Size = New Size(640, 480)}
        Dim text As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill,
                                      .Font = New Font(FontFamily.GenericMonospace, 10), .Text = If(File.Exists(ini), File.ReadAllText(ini), "")}
        Dim save As New Button With {.Text = "Save", .Dock = DockStyle.Bottom}
        AddHandler save.Click, Sub() File.WriteAllText(ini, text.Text)
        Dim close As New Button With {.Text = "Close", .Dock = DockStyle.Bottom}
        AddHandler close.Click, Sub() form.Close()
        form.Controls.AddRange({text, save, close})
        Application.Run(form)
    End Sub
End Module
