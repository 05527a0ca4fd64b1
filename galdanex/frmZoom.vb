''' <summary>
''' A dialog for choosing a zoom factor for a book's active sheet or for a report. The constructor
''' reads the target form's current factor into m_ZoomFactor and keeps the form in m_Item. Load maps
''' that factor to one of eight options, where index 7 means a custom percent. OK maps the chosen
''' option back to a factor and writes it to the same form.
''' </summary>
Public Class frmZoom
    ''' <summary>
    ''' Grid, chart and script forms, like any other form type, leave this at 0, which Load shows as
    ''' custom "0".
    ''' </summary>
    Dim m_ZoomFactor As Single
    Dim m_Item As Object

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' This stays 1 if no option index from 0 to 7 is checked.
        Dim ZoomFactor As Single = 1

        Select Case optZoomFactor.CheckedIndex
            Case 0
                ZoomFactor = 2
            Case 1
                ZoomFactor = 1.5
            Case 2
                ZoomFactor = 1.25
            Case 3
                ZoomFactor = 1
            Case 4
                ZoomFactor = 0.75
            Case 5
                ZoomFactor = 0.5
            Case 6
                ZoomFactor = 0.25
            Case 7
                ' The box holds a percent, so 150 gives 1.5. CInt rounds the value before
                ' dividing.
                ZoomFactor = CInt(txtZoom.Value) / 100
        End Select

        ' Only book and report targets get the new factor. Any other target only gets the OK
        ' result.
        If TypeOf (m_Item) Is frmBook Then
            DirectCast(m_Item, frmBook).Book.ActiveSheet.ZoomFactor = ZoomFactor
        ElseIf TypeOf (m_Item) Is frmReport Then
            DirectCast(m_Item, frmReport).Report.ZoomFactor = ZoomFactor
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmZoom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Matches are exact Single comparisons. Any factor not in the preset list, such as 0.8,
        ' selects custom and shows "80".
        Select Case m_ZoomFactor
            Case 2
                optZoomFactor.CheckedIndex = 0
            Case 1.5
                optZoomFactor.CheckedIndex = 1
            Case 1.25
                optZoomFactor.CheckedIndex = 2
            Case 1
                optZoomFactor.CheckedIndex = 3
            Case 0.75
                optZoomFactor.CheckedIndex = 4
            Case 0.5
                optZoomFactor.CheckedIndex = 5
            Case 0.25
                optZoomFactor.CheckedIndex = 6
            Case Else
                optZoomFactor.CheckedIndex = 7
                txtZoom.Text = FormatNumber(m_ZoomFactor * 100, 0)
        End Select
    End Sub

    Private Sub txtZoom_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZoom.GotFocus
        ' Focusing the box selects the custom option, so OK reads the typed value.
        optZoomFactor.CheckedIndex = 7
    End Sub

    Sub New(ByVal _item As Object)

        ' 這個呼叫是設計工具需要的。
        InitializeComponent()

        If TypeOf (_item) Is frmBook Then
            m_ZoomFactor = DirectCast(_item, frmBook).Book.ActiveSheet.ZoomFactor
        ElseIf TypeOf (_item) Is frmGrid OrElse TypeOf (_item) Is frmChart OrElse TypeOf (_item) Is frmScript Then
        ElseIf TypeOf (_item) Is frmReport Then
            m_ZoomFactor = DirectCast(_item, frmReport).Report.ZoomFactor
        End If

        ' 在呼叫 InitializeComponent() 之後加入任何初始設定

        m_Item = _item
    End Sub

End Class
