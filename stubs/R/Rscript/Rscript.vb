' Stand-in for bin\i386\Rscript.exe of R's Windows install: runs Debian's Rscript with the same
' arguments in the same working folder, and returns its exit code.
Imports System.Diagnostics

Module Rscript
    Function Main(args As String()) As Integer
        Dim info As New ProcessStartInfo("Rscript", String.Join(" ", Array.ConvertAll(args, Function(a) """" & a.Replace("""", "\""") & """")))
        info.UseShellExecute = False
        Using p As Process = Process.Start(info)
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function
End Module
