Partial Public NotInheritable Class frmSplashScreen
    Inherits Form

#Region "Form"
    Sub New()
        VST.Main()
        InitializeComponent()


        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub

    Private Sub SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Définir le titre de la boîte de dialogue. Si aucun titre d'application n'est disponible, on se rabat sur
        ' le nom de l'assemblée.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        Dim AssemblyVersionInfo As FileVersionInfo
        AssemblyVersionInfo = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location)

        Version.Text = "Version 2015 (" & String.Format("build {0}", AssemblyVersionInfo.FileVersion) & ")"

        Copyright.Text = My.Application.Info.Copyright

    End Sub
#End Region


End Class
