' Stand-in for STATCONNECTORSRVLib.StatConnector (the statconnDCOM R server): runs one R session as a
' child process of the R installed here (Debian's /usr/bin/R) and talks to it through its standard
' input and output. Each request is evaluated by a small R loop (Driver below) that answers with the
' console output, then a line holding a per-session token, the result as text and an end line.
Imports System.Globalization

Namespace STATCONNECTORSRVLib

    <ProgId("STATCONNECTORSRVLib.StatConnector")>
    Public Class StatConnector
        Private m_R As Process, m_In As StreamWriter, m_Out As StreamReader, m_Token As String
        Private m_Device As Object, m_Error As String = "", m_Name As String = "R"
        Private ReadOnly m_StdErr As New StringBuilder

        ' Reads requests "<kind> <line count>" + lines: E evaluates and returns the value, N evaluates,
        ' G returns a symbol; Q ends R (so does the end of this process, whose id R is given). Values are
        ' written as a header (N, L n, or type B/I/D/S with V n or M rows cols) followed by one line per
        ' element, column by column. Plots go to R's X11 window on this program's display, where it has one.
        Private Const Driver As String = "local({
  sink(stdout(), type = 'message')
  options(pager = function(files, header, title, delete.file) { for (f in files) cat(readLines(f), sep = '\n'); if (delete.file) unlink(files) })
  tools::Rd2txt_options(underline_titles = FALSE)
  if (nzchar(Sys.getenv('DISPLAY')) && capabilities('X11')) options(device = 'X11')
  con <- file('stdin'); open(con, blocking = FALSE)
  tok <- commandArgs(TRUE)[1]
  # n whole lines of stdin; while they are awaited R sleeps, which serves its plot windows (redraw, resize)
  rd <- function(n) {
    l <- character(0); w <- 0.001
    while (length(l) < n) {
      l <- c(l, readLines(con, n = n - length(l)))
      if (length(l) < n) { if (.Platform$OS.type == 'unix' && !tools::pskill(as.integer(commandArgs(TRUE)[2]), 0L)) quit('no'); Sys.sleep(w); w <- min(2 * w, 0.05) }
    }
    l
  }
  esc <- function(s) gsub('\r', '\\r', gsub('\n', '\\n', gsub('\\', '\\\\', s, fixed = TRUE), fixed = TRUE), fixed = TRUE)
  ser <- function(x) {
    if (is.null(x)) return('N')
    if (is.factor(x)) x <- as.character(x)
    if (is.data.frame(x)) x <- as.matrix(x)
    if (is.list(x)) return(c(paste('L', length(x)), unlist(lapply(x, ser))))
    if (!is.atomic(x)) x <- deparse(x)
    d <- dim(x)
    if (is.logical(x)) { t <- 'B'; v <- ifelse(is.na(x), 'NA', ifelse(x, '1', '0')) }
    else if (is.integer(x)) { t <- 'I'; v <- ifelse(is.na(x), 'NA', as.character(x)) }
    else if (is.double(x)) { t <- 'D'; v <- sprintf('%.17g', as.vector(x)) }
    else { x <- as.character(x); t <- 'S'; v <- ifelse(is.na(x), 'n', paste0('s', esc(x))) }
    c(if (length(d) == 2) paste(t, 'M', d[1], d[2]) else paste(t, 'V', length(x)), as.vector(v))
  }
  repeat {
    h <- rd(1)
    if (h == 'Q') break
    n <- as.integer(substring(h, 3))
    txt <- paste(rd(n), collapse = '\n')
    res <- tryCatch(withCallingHandlers({
        if (substr(h, 1, 1) == 'G') v <- get(txt, envir = globalenv())
        else { v <- NULL; for (e in parse(text = txt, keep.source = FALSE)) v <- eval(e, globalenv()) }
        c('OK', if (substr(h, 1, 1) == 'N') 'N' else ser(v))
      }, warning = function(w) {
        cl <- conditionCall(w); cl <- if (is.null(cl) || identical(cl, quote(eval(e, globalenv())))) '' else paste0('In ', deparse(cl)[1], ' : ')
        cat('Warning message:\n', cl, conditionMessage(w), '\n', sep = ''); invokeRestart('muffleWarning')
      }), error = function(e) {
        cl <- conditionCall(e)
        m <- paste0('Error', if (!is.null(cl) && !identical(cl, quote(eval(e, globalenv())))) paste0(' in ', deparse(cl)[1], ' '), ': ', conditionMessage(e))
        cat(m, '\n', sep = '')
        c('ERR', esc(m))
      })
    cat(tok, '\n', sep = ''); writeLines(res); cat(tok, 'E\n', sep = ''); flush(stdout())
  }
})"

        ''' <summary>The R program started: $R_HOME/bin/R, the InstallPath of HKLM SOFTWARE\R-core\R,
        ''' the first R on the PATH, then /usr/bin/R and /usr/local/bin/R.</summary>
        Public Shared Function FindR() As String
            Dim exe As String = If(Path.DirectorySeparatorChar = "\"c, "R.exe", "R")
            Dim tries As New List(Of String)
            If Environment.GetEnvironmentVariable("R_HOME") <> "" Then tries.Add(Path.Combine(Environment.GetEnvironmentVariable("R_HOME"), "bin", exe))
            Try
                Using k = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\R-core\R")
                    If k IsNot Nothing AndAlso CStr(k.GetValue("InstallPath", "")) <> "" Then tries.Add(Path.Combine(CStr(k.GetValue("InstallPath")), "bin", exe))
                End Using
            Catch
            End Try
            For Each d In (Environment.GetEnvironmentVariable("PATH") & "").Split(Path.PathSeparator)
                If d <> "" Then tries.Add(Path.Combine(d, exe))
            Next
            tries.AddRange({"/usr/bin/R", "/usr/local/bin/R"})
            Return tries.FirstOrDefault(Function(f) File.Exists(f))
        End Function

        Public Sub Init(name As String)
            m_Name = name
            If m_R IsNot Nothing AndAlso Not m_R.HasExited Then Return
            Dim exe As String = FindR()
            If exe Is Nothing Then Fail("R was not found (R_HOME, registry, PATH, /usr/bin/R).")
            Dim script As String = Path.Combine(Path.GetTempPath(), "statconn-driver-" & Process.GetCurrentProcess().Id & ".R")
            File.WriteAllText(script, Driver.Replace(vbCrLf, vbLf))
            m_Token = "<<" & Guid.NewGuid().ToString("N") & ">>"
            Dim psi As New ProcessStartInfo(exe, "--vanilla --slave --no-readline ""--file=" & script & """ --args " & m_Token & " " & Process.GetCurrentProcess().Id) With {
                .UseShellExecute = False, .CreateNoWindow = True, .RedirectStandardInput = True,
                .RedirectStandardOutput = True, .RedirectStandardError = True, .StandardOutputEncoding = New UTF8Encoding(False)}
            For Each v In {"LANG", "LC_ALL"}   ' R reads and writes UTF-8 on its pipes
                If (v = "LANG" OrElse psi.EnvironmentVariables.ContainsKey(v)) AndAlso Not (psi.EnvironmentVariables(v) & "").ToUpperInvariant.Contains("UTF") Then psi.EnvironmentVariables(v) = "C.UTF-8"
            Next
            Try
                m_R = Process.Start(psi)
            Catch ex As Exception
                Fail("R could not be started (" & exe & "): " & ex.Message)
            End Try
            m_In = New StreamWriter(m_R.StandardInput.BaseStream, New UTF8Encoding(False)) With {.NewLine = vbLf}
            m_Out = m_R.StandardOutput
            AddHandler m_R.ErrorDataReceived, Sub(s, e)
                                                  If e.Data Is Nothing Then Return
                                                  SyncLock m_StdErr
                                                      m_StdErr.Append(e.Data).Append(vbLf)
                                                  End SyncLock
                                              End Sub
            m_R.BeginErrorReadLine()
            Request("N", "invisible(NULL)")
        End Sub

        Public Sub Close()
            If m_R Is Nothing Then Return
            Try
                m_In.WriteLine("Q")
                m_In.Close()
                If Not m_R.WaitForExit(5000) Then m_R.Kill()
            Catch
            End Try
            m_R = Nothing
        End Sub

        Public Function Evaluate(expression As String) As Object
            Dim r = Request("E", expression)
            Return Decode(r, 1)
        End Function

        Public Sub EvaluateNoReturn(expression As String)
            Request("N", expression)
        End Sub

        Public Function GetSymbol(symbol As String) As Object
            Return Decode(Request("G", symbol), 1)
        End Function

        Public Sub SetSymbol(symbol As String, value As Object)
            Request("N", "assign(" & RLiteral(symbol) & ", " & RLiteral(value) & ", envir = globalenv())")
        End Sub

        ''' <summary>R's console output goes to device (a StringLogDevice.CharDev, or any object with WriteString).</summary>
        Public Sub SetCharacterOutputDevice(device As Object)
            m_Device = device
        End Sub

        Public Function GetErrorText() As String
            Return m_Error
        End Function

        Private Sub Fail(message As String)
            m_Error = message
            Throw New COMException(message)
        End Sub

        Private Function Request(kind As String, text As String) As List(Of String)
            If m_R Is Nothing OrElse m_R.HasExited Then
                m_R = Nothing
                Init(m_Name)
            End If
            Dim lines = (text & "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ChrW(10))
            Try
                m_In.WriteLine(kind & " " & lines.Length)
                For Each l In lines : m_In.WriteLine(l) : Next
                m_In.Flush()
            Catch ex As IOException
                Fail("R has ended.")
            End Try
            ' Console output up to the token, then the answer lines up to token & "E".
            Dim sb As New StringBuilder
            Do
                Dim c As Integer = m_Out.Read()
                If c < 0 Then Emit(sb.ToString) : Fail("R has ended.")
                sb.Append(ChrW(c))
                If c = 62 AndAlso sb.Length >= m_Token.Length AndAlso sb.ToString(sb.Length - m_Token.Length, m_Token.Length) = m_Token Then Exit Do
            Loop
            sb.Length -= m_Token.Length
            m_Out.ReadLine()
            Dim res As New List(Of String)
            Do
                Dim l As String = m_Out.ReadLine()
                If l Is Nothing Then Emit(sb.ToString) : Fail("R has ended.")
                If l = m_Token & "E" Then Exit Do
                res.Add(l)
            Loop
            Emit(sb.ToString)
            If res(0) = "ERR" Then Fail(Unescape(res(1)))
            m_Error = ""
            Return res
        End Function

        Private Sub Emit(text As String)
            SyncLock m_StdErr
                text &= m_StdErr.ToString : m_StdErr.Length = 0
            End SyncLock
            If text <> "" AndAlso m_Device IsNot Nothing Then m_Device.WriteString(text)
        End Sub

        Private Shared Function Decode(r As List(Of String), ByRef i As Integer) As Object
            Dim h = r(i).Split(" "c) : i += 1
            If h(0) = "N" Then Return Nothing
            If h(0) = "L" Then
                Dim a(CInt(h(1)) - 1) As Object
                For k = 0 To a.Length - 1 : a(k) = Decode(r, i) : Next
                Return a
            End If
            Dim t As Type = If(h(0) = "B", GetType(Boolean), If(h(0) = "I", GetType(Integer), If(h(0) = "D", GetType(Double), GetType(String))))
            Dim rows As Integer = CInt(h(2)), n As Integer = If(h(1) = "M", rows * CInt(h(3)), rows)
            Dim v = Array.CreateInstance(t, n)
            For k = 0 To n - 1 : v.SetValue(Parse(h(0), r(i + k)), k) : Next
            i += n
            If h(1) = "M" Then
                Dim m = Array.CreateInstance(t, rows, CInt(h(3)))
                For k = 0 To n - 1 : m.SetValue(v.GetValue(k), k Mod rows, k \ rows) : Next
                Return m
            End If
            Return If(n = 1, v.GetValue(0), v)
        End Function

        Private Shared Function Parse(kind As String, s As String) As Object
            Select Case kind
                Case "B" : Return s = "1"
                Case "I" : Return If(s = "NA", Integer.MinValue, Integer.Parse(s, CultureInfo.InvariantCulture))
                Case "D"
                    Select Case s
                        Case "NA", "NaN" : Return Double.NaN
                        Case "Inf" : Return Double.PositiveInfinity
                        Case "-Inf" : Return Double.NegativeInfinity
                    End Select
                    Return Double.Parse(s, CultureInfo.InvariantCulture)
            End Select
            Return If(s.StartsWith("n"), Nothing, Unescape(s.Substring(1)))
        End Function

        Private Shared Function Unescape(s As String) As String
            Dim sb As New StringBuilder
            For k = 0 To s.Length - 1
                If s(k) = "\"c AndAlso k < s.Length - 1 Then
                    k += 1
                    sb.Append(If(s(k) = "n"c, vbLf, If(s(k) = "r"c, vbCr, s(k).ToString)))
                Else
                    sb.Append(s(k))
                End If
            Next
            Return sb.ToString
        End Function

        ''' <summary>R code for a .NET value: scalars, 1-D arrays as vectors, 2-D arrays as matrices.</summary>
        Private Shared Function RLiteral(v As Object) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return "NULL"
            If TypeOf v Is String OrElse TypeOf v Is Char Then Return """" & CStr(v).Replace("\", "\\").Replace("""", "\""").Replace(vbCr, "\r").Replace(vbLf, "\n") & """"
            If TypeOf v Is Boolean Then Return If(CBool(v), "TRUE", "FALSE")
            If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then Return CInt(v).ToString(CultureInfo.InvariantCulture) & "L"
            If TypeOf v Is Array Then
                Dim a = DirectCast(v, Array)
                Dim items = String.Join(", ", a.Cast(Of Object).Select(Function(x) RLiteral(x)))
                If a.Rank = 2 Then Return "matrix(c(" & items & "), nrow = " & a.GetLength(0) & ", ncol = " & a.GetLength(1) & ", byrow = TRUE)"
                Return If(a.Length = 0, "NULL", "c(" & items & ")")
            End If
            If IsNumeric(v) Then
                Dim d As Double = CDbl(v)
                If Double.IsNaN(d) Then Return "NA_real_"
                If Double.IsInfinity(d) Then Return If(d > 0, "Inf", "-Inf")
                Return d.ToString("R", CultureInfo.InvariantCulture)
            End If
            Return RLiteral(v.ToString)
        End Function
    End Class

End Namespace
