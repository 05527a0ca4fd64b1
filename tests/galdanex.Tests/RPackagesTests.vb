''' <summary>
''' Runs RPackages.exe under Mono in a fresh folder, giving it a registry path of its own. With
''' nothing registered, it must print its install message and exit with 255, which is how an exit
''' code of -1 appears on Unix. Once the RSetup stub has registered R in that registry, it must exit
''' 0 and have R run the rpackages.r placed in the folder. The test then polls for up to about 30
''' seconds for the trace file that script writes, since the script may finish after the exit.
''' </summary>
Public Class RPackagesTests
    Private ReadOnly RPackagesExe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RPackages.exe")

    <Fact>
    Public Sub WithoutRItPrintsItsErrorAndReturnsMinusOne()
        Dim work As String = NewFolder(), output As String = ""
        Dim code As Integer = Mono(RPackagesExe, work, Path.Combine(work, "registry"), output)
        Assert.Equal(255, code)
        Assert.Contains("You need to install R software first", output)
    End Sub

    <Fact>
    Public Sub WithRRegisteredItRunsRpackagesScriptThroughRscript()
        Dim work As String = NewFolder(), output As String = ""
        Dim registry As String = Path.Combine(work, "registry")
        Assert.True(Mono(Repo("stubs", "R", "bin", "RSetup.exe"), work, registry, output) = 0, output)
        File.WriteAllText(Path.Combine(work, "rpackages.r"), "writeLines(as.character(6 * 7), 'trace.txt')")

        Assert.Equal(0, Mono(RPackagesExe, work, registry, output))
        Assert.Contains("Installing R packages ...", output)
        Dim trace As String = Path.Combine(work, "trace.txt")
        Dim waited As Integer = 0
        Do Until File.Exists(trace) OrElse waited > 30000
            Threading.Thread.Sleep(200) : waited += 200
        Loop
        Threading.Thread.Sleep(200)
        Assert.Equal("42", File.ReadAllText(trace).Trim())
    End Sub
End Class
