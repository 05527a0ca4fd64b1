' Runs the programs as a user does: under Mono, from the build's output, in a folder of the test's own.
Module Run
    Function Repo(ParamArray parts As String()) As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(dir, "galdanex.sln"))
            dir = Path.GetDirectoryName(dir)
        Loop
        Return Path.Combine({dir}.Concat(parts).ToArray())
    End Function

    ''' <summary>Runs "mono exe", with the Mono registry of the machine kept in registry; returns the exit code and the output.</summary>
    Function Mono(exe As String, workDir As String, registry As String, ByRef output As String) As Integer
        Dim info As New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = workDir}
        info.EnvironmentVariables("MONO_REGISTRY_PATH") = registry
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Process = Process.Start(info)
            output = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function

    Function NewFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "galdanex-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function
End Module
