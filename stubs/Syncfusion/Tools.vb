' Stand-in for Syncfusion.Windows.Forms.Tools: the wizard (WizardControl stepping through its
' WizardControlPage pages in a WizardContainer, with Back/Next/Finish/Cancel/Help buttons),
' GradientPanel (a Panel) and DoubleTextBox (a TextBox holding a Double).
Imports System.Drawing.Drawing2D
Imports System.Globalization

Namespace Syncfusion.Windows.Forms.Tools

    Public Class WizardPageSelectEventArgs
        Inherits EventArgs
        Public ReadOnly Property Page As WizardControlPage
        Public ReadOnly Property OldPage As WizardControlPage
        Public Sub New(page As WizardControlPage, oldPage As WizardControlPage)
            Me.Page = page : Me.OldPage = oldPage
        End Sub
    End Class

    ''' <summary>Layout helper that the designer initialises; the wizard lays itself out.</summary>
    Public Class GridBagLayout
        Implements ISupportInitialize
        Public Property ContainerControl As Control
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class WizardControl
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly m_Buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36, .Padding = New Padding(4)}
        Private m_Pages As WizardControlPage() = {}
        Private m_Selected As WizardControlPage

        Public Event AfterPageSelect As EventHandler(Of WizardPageSelectEventArgs)
        Public Event Finish As EventHandler
        Public Event Cancel As EventHandler
        Public Event Help As EventHandler

        Public ReadOnly Property BackButton As New Button With {.Text = "< Back"}
        Public ReadOnly Property NextButton As New Button With {.Text = "Next >"}
        Public ReadOnly Property FinishButton As New Button With {.Text = "Finish"}
        Public ReadOnly Property CancelButton As New Button With {.Text = "Cancel"}
        Public ReadOnly Property HelpButton As New Button With {.Text = "Help"}
        Public ReadOnly Property GridBagLayout As New GridBagLayout
        Public Property Banner As PictureBox
        Public Property BannerPanel As Control
        Public Property Title As Label
        Public Property Description As Label
        Public Property WizardPageContainer As WizardContainer

        Public Sub New()
            m_Buttons.Controls.AddRange({HelpButton, CancelButton, FinishButton, NextButton, BackButton})
            Controls.Add(m_Buttons)
            AddHandler BackButton.Click, Sub() StepPage(-1)
            AddHandler NextButton.Click, Sub() StepPage(1)
            AddHandler FinishButton.Click, Sub() RaiseEvent Finish(Me, EventArgs.Empty)
            AddHandler CancelButton.Click, Sub() RaiseEvent Cancel(Me, EventArgs.Empty)
            AddHandler HelpButton.Click, Sub() RaiseEvent Help(Me, EventArgs.Empty)
        End Sub

        Public Property WizardPages As WizardControlPage()
            Get
                Return m_Pages
            End Get
            Set(value As WizardControlPage())
                m_Pages = If(value, {})
                If m_Selected Is Nothing AndAlso m_Pages.Length > 0 Then m_Selected = m_Pages(0)
                ShowPage()
            End Set
        End Property

        Public Property SelectedWizardPage As WizardControlPage
            Get
                Return m_Selected
            End Get
            Set(value As WizardControlPage)
                m_Selected = value
                ShowPage()
            End Set
        End Property

        ''' <summary>Back or Next: the page's Next/PreviousPage, else the neighbour in WizardPages; raises AfterPageSelect.</summary>
        Private Sub StepPage(dir As Integer)
            If m_Selected Is Nothing Then Return
            Dim old = m_Selected, target = If(dir > 0, m_Selected.NextPage, m_Selected.PreviousPage)
            Dim i = Array.IndexOf(m_Pages, m_Selected) + dir
            If target Is Nothing AndAlso i >= 0 AndAlso i < m_Pages.Length Then target = m_Pages(i)
            If target Is Nothing Then Return
            SelectedWizardPage = target
            RaiseEvent AfterPageSelect(Me, New WizardPageSelectEventArgs(target, old))
        End Sub

        Private Sub ShowPage()
            For Each p In m_Pages
                p.Dock = DockStyle.Fill : p.Visible = p Is m_Selected
            Next
            UpdateButtons()
        End Sub

        Private Sub UpdateButtons()
            Dim i = Array.IndexOf(m_Pages, m_Selected)
            BackButton.Enabled = i > 0 AndAlso m_Selected.BackEnabled
            NextButton.Enabled = i >= 0 AndAlso i < m_Pages.Length - 1 AndAlso m_Selected.NextEnabled
            If Title IsNot Nothing AndAlso m_Selected IsNot Nothing Then Title.Text = m_Selected.Title
            If Description IsNot Nothing AndAlso m_Selected IsNot Nothing Then Description.Text = m_Selected.Description
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If BannerPanel IsNot Nothing Then BannerPanel.Dock = DockStyle.Top
            If WizardPageContainer IsNot Nothing Then WizardPageContainer.Dock = DockStyle.Fill : WizardPageContainer.BringToFront()
            UpdateButtons()
        End Sub
    End Class

    Public Class WizardContainer
        Inherits Panel
    End Class

    Public Class WizardControlPage
        Inherits Panel
        Implements ISupportInitialize
        Public Property Title As String = ""
        Public Property Description As String = ""
        Public Property BackEnabled As Boolean = True
        Public Property NextEnabled As Boolean = True
        Public Property CancelOverFinish As Boolean
        Public Property FullPage As Boolean
        Public Property LayoutName As String
        Public Property NextPage As WizardControlPage
        Public Property PreviousPage As WizardControlPage
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GradientPanel
        Inherits Panel
        Implements ISupportInitialize
        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            If Width < 1 OrElse Height < 1 Then Return
            Using b As New LinearGradientBrush(ClientRectangle, SystemColors.Window, BackColor, LinearGradientMode.Horizontal)
                e.Graphics.FillRectangle(b, ClientRectangle)
            End Using
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A text box for a number: typed in Culture, kept between MinValue and MaxValue when
    ''' the box is left; an empty box shows NullString when AllowNull.</summary>
    Public Class DoubleTextBox
        Inherits TextBox
        Implements ISupportInitialize
        Public Property AllowNull As Boolean
        Public Property NullString As String = ""
        Public Property MinValue As Double = Double.MinValue
        Public Property MaxValue As Double = Double.MaxValue
        ''' <summary>
        ''' This setting is only stored in this stub. The DoubleValue setter writes the number with
        ''' format "G", so the box can show more or fewer decimals than this value. Syncfusion's
        ''' DoubleTextBox shows the number with this many decimal digits.
        ''' </summary>
        Public Property NumberDecimalDigits As Integer = 2
        Public Property Culture As CultureInfo = CultureInfo.CurrentCulture

        Public Property BackGroundColor As Color
            Get
                Return BackColor
            End Get
            Set(value As Color)
                BackColor = value
            End Set
        End Property

        Public Property DoubleValue As Double
            Get
                Dim d As Double
                If Double.TryParse(Text, NumberStyles.Float Or NumberStyles.AllowThousands, Culture, d) Then Return d
                Double.TryParse(NullString, NumberStyles.Float, Culture, d)
                Return d
            End Get
            Set(value As Double)
                Text = value.ToString("G", Culture)
            End Set
        End Property

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim nf = Culture.NumberFormat
            If Not (Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) OrElse "eE+-".Contains(e.KeyChar) OrElse
                    nf.NumberDecimalSeparator.Contains(e.KeyChar) OrElse nf.NegativeSign.Contains(e.KeyChar)) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            Dim d As Double
            If Text.Trim = "" AndAlso AllowNull Then
                Text = NullString
            ElseIf Double.TryParse(Text, NumberStyles.Float Or NumberStyles.AllowThousands, Culture, d) Then
                If d < MinValue OrElse d > MaxValue Then DoubleValue = Math.Min(MaxValue, Math.Max(MinValue, d))
            Else
                DoubleValue = Math.Min(MaxValue, Math.Max(MinValue, 0))
            End If
            MyBase.OnValidating(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
