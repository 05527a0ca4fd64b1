' Stand-in for the installers of R and of the statconn DCOM server on Windows: writes the registry keys
' that they write (HKLM Software\R-core\R with InstallPath, and Software\statconn\DCOM). InstallPath is
' stubs/R, the folder that holds this program's bin folder and bin\i386\Rscript.exe.
Imports Microsoft.Win32

Module RSetup
    Sub Main()
        Dim installPath As String = IO.Path.GetDirectoryName(IO.Path.GetDirectoryName(GetType(RSetup).Assembly.Location))
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\R-core\R")
            key.SetValue("InstallPath", installPath)
        End Using
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\statconn\DCOM")
            key.SetValue("InstallPath", installPath)
        End Using
        Console.WriteLine("R registered at " & installPath)
    End Sub
End Module
