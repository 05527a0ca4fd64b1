Namespace My

    Partial Friend Class MyApplication

        ' Culture, options, logs and the second-instance check run before the main window opens.
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            VST.Main()
        End Sub

    End Class

End Namespace
