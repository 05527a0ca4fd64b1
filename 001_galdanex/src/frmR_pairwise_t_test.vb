Imports CenterSpace.NMath.Stats
Public Class frmR_pairwise_t_test
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Set before Close so the caller of ShowDialog reads OK; only this button makes the dialog
        ' return OK.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' The designer also gives Cancel_Button a DialogResult of Cancel.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Public Sub New(ByVal _df As DataFrame, ByVal _data As String, ByVal _func As VST.RFunction)

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub frmR_pairwise_t_test_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
