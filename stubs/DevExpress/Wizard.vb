' Stand-in for DevExpress WinForms (DevExpress.XtraWizard), written for this project.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraWizard

    Public Class WizardCommandButtonClickEventArgs
        Inherits EventArgs

        Private ReadOnly FPage As BaseWizardPage
        Private FHandled As Boolean

        Public Sub New(ByVal page As BaseWizardPage)
            Me.FPage = page
        End Sub

        ''' <summary>The page shown when the button was clicked.</summary>
        Public ReadOnly Property Page As BaseWizardPage
            Get
                Return Me.FPage
            End Get
        End Property

        ''' <summary>Set to True to stay on the current page.</summary>
        Public Property Handled As Boolean
            Get
                Return Me.FHandled
            End Get
            Set(ByVal value As Boolean)
                Me.FHandled = value
            End Set
        End Property
    End Class

    Public Delegate Sub WizardCommandButtonClickEventHandler(ByVal sender As Object, ByVal e As WizardCommandButtonClickEventArgs)

    ''' <summary>A page of a WizardControl; its Text is the title in the wizard's header.</summary>
    Public Class BaseWizardPage
        Inherits Panel

        ''' <summary>The line shown under the title in the wizard's header.</summary>
        Friend Overridable ReadOnly Property HeaderDescription As String
            Get
                Return String.Empty
            End Get
        End Property
    End Class

    Public Class WizardPage
        Inherits BaseWizardPage

        Private FDescriptionText As String = String.Empty

        Public Property DescriptionText As String
            Get
                Return Me.FDescriptionText
            End Get
            Set(ByVal value As String)
                Me.FDescriptionText = value
            End Set
        End Property

        Friend Overrides ReadOnly Property HeaderDescription As String
            Get
                Return Me.FDescriptionText
            End Get
        End Property
    End Class

    Public Class WelcomeWizardPage
        Inherits BaseWizardPage

        Private FIntroductionText As String = String.Empty

        Public Sub New()
            Me.Text = "Welcome to the Wizard"
        End Sub

        Public Property IntroductionText As String
            Get
                Return Me.FIntroductionText
            End Get
            Set(ByVal value As String)
                Me.FIntroductionText = value
            End Set
        End Property

        Friend Overrides ReadOnly Property HeaderDescription As String
            Get
                Return Me.FIntroductionText
            End Get
        End Property
    End Class

    Public Class CompletionWizardPage
        Inherits BaseWizardPage

        Private FFinishText As String = String.Empty

        Public Sub New()
            Me.Text = "Completing the Wizard"
        End Sub

        Public Property FinishText As String
            Get
                Return Me.FFinishText
            End Get
            Set(ByVal value As String)
                Me.FFinishText = value
            End Set
        End Property

        Friend Overrides ReadOnly Property HeaderDescription As String
            Get
                Return Me.FFinishText
            End Get
        End Property
    End Class

    Public Class WizardPageCollection
        Inherits NotifyingCollection(Of BaseWizardPage)
    End Class

    ''' <summary>
    ''' Shows one page of Pages at a time under a header (page title and description), above a row
    ''' of Back, Next, Finish and Cancel buttons. Next and Back raise NextClick / PrevClick and then,
    ''' unless e.Handled, move to the following / previous page in Pages order. Finish (enabled on
    ''' the last page) and Cancel close the form with DialogResult OK / Cancel.
    ''' </summary>
    Public Class WizardControl
        Inherits Control
        Implements ISupportInitialize

        Private Const HeaderHeight As Integer = 64
        Private Const ButtonBarHeight As Integer = 44
        Private ReadOnly FPages As New WizardPageCollection
        Private ReadOnly FHeader As New Panel
        Private ReadOnly FTitle As New Label
        Private ReadOnly FDescription As New Label
        Private ReadOnly FButtonBar As New Panel
        Private ReadOnly FBackButton As New Button
        Private ReadOnly FNextButton As New Button
        Private ReadOnly FFinishButton As New Button
        Private ReadOnly FCancelButton As New Button
        Private FSelectedPage As BaseWizardPage

        Public Event NextClick As WizardCommandButtonClickEventHandler
        Public Event PrevClick As WizardCommandButtonClickEventHandler

        Public Sub New()
            Me.FHeader.BackColor = SystemColors.Window
            Me.FTitle.Font = New Font(Me.Font, FontStyle.Bold)
            Me.FHeader.Controls.Add(Me.FTitle)
            Me.FHeader.Controls.Add(Me.FDescription)
            Me.AddButton(Me.FBackButton, "< &Back", AddressOf Me.BackClicked)
            Me.AddButton(Me.FNextButton, "&Next >", AddressOf Me.NextClicked)
            Me.AddButton(Me.FFinishButton, "&Finish", AddressOf Me.FinishClicked)
            Me.AddButton(Me.FCancelButton, "Cancel", AddressOf Me.CancelClicked)
            Me.Controls.Add(Me.FHeader)
            Me.Controls.Add(Me.FButtonBar)
            AddHandler Me.FPages.Changed, AddressOf Me.PagesChanged
        End Sub

        Private Sub AddButton(ByVal button As Button, ByVal caption As String, ByVal handler As EventHandler)
            button.Text = caption
            button.Size = New Size(80, 26)
            AddHandler button.Click, handler
            Me.FButtonBar.Controls.Add(button)
        End Sub

        Public ReadOnly Property Pages As WizardPageCollection
            Get
                Return Me.FPages
            End Get
        End Property

        Public Property SelectedPage As BaseWizardPage
            Get
                Return Me.FSelectedPage
            End Get
            Set(ByVal value As BaseWizardPage)
                Me.FSelectedPage = value
                Me.UpdateView()
            End Set
        End Property

        Private Sub PagesChanged(ByVal sender As Object, ByVal e As EventArgs)
            If Me.FSelectedPage Is Nothing OrElse Not Me.FPages.Contains(Me.FSelectedPage) Then
                Me.FSelectedPage = If(Me.FPages.Count > 0, Me.FPages(0), Nothing)
            End If
            Me.UpdateView()
        End Sub

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is BaseWizardPage Then e.Control.Visible = e.Control Is Me.FSelectedPage
        End Sub

        ''' <summary>Shows the selected page, its header texts and the buttons that apply.</summary>
        Private Sub UpdateView()
            For Each page As BaseWizardPage In Me.FPages
                If page.Parent IsNot Me Then Me.Controls.Add(page)
                page.Visible = page Is Me.FSelectedPage
            Next
            Dim index As Integer = Me.FPages.IndexOf(Me.FSelectedPage)
            If Me.FSelectedPage IsNot Nothing Then
                Me.FTitle.Text = Me.FSelectedPage.Text
                Me.FDescription.Text = Me.FSelectedPage.HeaderDescription
            End If
            Me.FBackButton.Enabled = index > 0
            Me.FNextButton.Enabled = index >= 0 AndAlso index < Me.FPages.Count - 1
            Me.FFinishButton.Enabled = index >= 0 AndAlso index = Me.FPages.Count - 1
            Me.PerformLayout()
        End Sub

        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            Dim area As Rectangle = Me.ClientRectangle
            Me.FHeader.SetBounds(area.X, area.Y, area.Width, HeaderHeight)
            Me.FTitle.SetBounds(12, 8, Math.Max(0, area.Width - 24), 18)
            Me.FDescription.SetBounds(24, 28, Math.Max(0, area.Width - 36), HeaderHeight - 30)
            Me.FButtonBar.SetBounds(area.X, area.Bottom - ButtonBarHeight, area.Width, ButtonBarHeight)
            Dim right As Integer = area.Width - 10
            For Each button As Button In New Button() {Me.FCancelButton, Me.FFinishButton, Me.FNextButton, Me.FBackButton}
                right -= button.Width
                button.Location = New Point(right, 9)
                right -= 6
            Next
            Dim pageBounds As New Rectangle(area.X, area.Y + HeaderHeight, area.Width, Math.Max(0, area.Height - HeaderHeight - ButtonBarHeight))
            For Each page As BaseWizardPage In Me.FPages
                page.Bounds = pageBounds
            Next
        End Sub

        Private Sub GoToPage(ByVal forward As Boolean)
            Dim index As Integer = Me.FPages.IndexOf(Me.FSelectedPage)
            Dim target As Integer = If(forward, index + 1, index - 1)
            If index < 0 OrElse target < 0 OrElse target >= Me.FPages.Count Then Return
            Dim e As New WizardCommandButtonClickEventArgs(Me.FSelectedPage)
            If forward Then
                RaiseEvent NextClick(Me, e)
            Else
                RaiseEvent PrevClick(Me, e)
            End If
            If Not e.Handled Then Me.SelectedPage = Me.FPages(target)
        End Sub

        Private Sub BackClicked(ByVal sender As Object, ByVal e As EventArgs)
            Me.GoToPage(False)
        End Sub

        Private Sub NextClicked(ByVal sender As Object, ByVal e As EventArgs)
            Me.GoToPage(True)
        End Sub

        ''' <summary>
        ''' Clicking Finish in this stub raises no event and simply closes the form with
        ''' DialogResult OK; DevExpress's WizardControl raises its FinishClick event when Finish is
        ''' clicked.
        ''' </summary>
        Private Sub FinishClicked(ByVal sender As Object, ByVal e As EventArgs)
            Me.CloseForm(DialogResult.OK)
        End Sub

        ''' <summary>
        ''' Clicking Cancel in this stub raises no event and simply closes the form with
        ''' DialogResult Cancel; DevExpress's WizardControl raises its CancelClick event when Cancel
        ''' is clicked.
        ''' </summary>
        Private Sub CancelClicked(ByVal sender As Object, ByVal e As EventArgs)
            Me.CloseForm(DialogResult.Cancel)
        End Sub

        Private Sub CloseForm(ByVal result As DialogResult)
            Dim form As Form = Me.FindForm()
            If form Is Nothing Then Return
            form.DialogResult = result
            If Not form.Modal Then form.Close()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Me.UpdateView()
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            Me.UpdateView()
        End Sub
    End Class

End Namespace
