''' <summary>
''' Asks for a line number from 1 to the maximum given to the constructor, and on OK stores it in
''' LineIndex for the caller to read. Load shows that range in the label and sets it as the input's
''' upper bound, and out-of-range entries raise a message from resources.
''' </summary>
Public Class frmGotoReport
   Private m_MaxLine As Integer
   Public LineIndex As Integer

   Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
      ' The value stays one-based, as entered.
      LineIndex = CInt(txtLineNumber.Value)
      Me.DialogResult = System.Windows.Forms.DialogResult.OK
      Me.Close()
   End Sub

   Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
      Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Me.Close()
   End Sub

   Private Sub txtLineNumber_ValidationError(ByVal sender As Object, ByVal e As C1.Win.C1Input.ValidationErrorEventArgs) Handles txtLineNumber.ValidationError
      e.ErrorInfo.ErrorMessageCaption = My.Application.Info.Title
      e.ErrorInfo.ErrorMessage = XVST.mainres.GetString("error.report.out.of.line")
   End Sub

   Private Sub frmGotoReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      ' With a maximum of 250, the label gains " (1-250):".
      Me.lblLineNumber.Text = Me.lblLineNumber.Text & " (1-" & Me.m_MaxLine.ToString & "):"
      ' Only the first validation interval gets this upper bound.
      txtLineNumber.PostValidation.Intervals(0).MaxValue = m_MaxLine
   End Sub

   Sub New(ByVal MaxLine As Integer)
      InitializeComponent()

      ' Add any initialization after the InitializeComponent() call.
      m_MaxLine = MaxLine
   End Sub

End Class
