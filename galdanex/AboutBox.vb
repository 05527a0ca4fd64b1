' The program's About dialog (Options, Help, About), filled from the assembly information.
Public Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With My.Application.Info
            ' When the assembly Title is empty, the window caption falls back to the assembly
            ' name, so the caption never ends in just "About ".
            Me.Text = "About " & If(.Title <> "", .Title, .AssemblyName)
            lblProductName.Text = .ProductName
            lblVersion.Text = "Version " & .Version.ToString
            lblCopyright.Text = .Copyright
            lblCompanyName.Text = .CompanyName
            txtDescription.Text = .Description
        End With
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
