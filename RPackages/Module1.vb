' Reads R's install path from the local machine registry, starts its 32-bit Rscript on
' rpackages.r, and returns -1 if R is absent or anything throws, otherwise 0.
Imports Microsoft.Win32

Module Module1

    Function Main() As Integer
        Dim exitcode As Integer = 0
        Try
            Dim rkey As RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\R-core\R")
            If Not rkey Is Nothing Then
                Console.WriteLine("Installing R packages ..." & vbCrLf)
                Dim RInstallPath As String = CType(rkey.GetValue("InstallPath"), String)
                rkey.Close()
                Dim RScriptPath As String
                RScriptPath = RInstallPath & "\bin\i386\Rscript.exe"

                ' Returns without waiting for Rscript, so exit code 0 means only that the launch
                ' succeeded; the relative script name is resolved against the inherited working
                ' directory.
                Process.Start(RScriptPath, "rpackages.r")
            Else
                exitcode = -1
                Console.WriteLine("Error: You need to install R software first ..." & vbCrLf)
            End If

        Catch ex As Exception
            ' Registry and process-start exceptions both end here.
            exitcode = -1
            Console.WriteLine("Error: The statconnDCOM server installation failed ..." & vbCrLf)
        End Try

        Return exitcode
    End Function
End Module
