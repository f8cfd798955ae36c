''' <summary>
''' While it lives, answers every message box that the code under test shows (Mono's MessageBox is
''' a modal form on the same thread) and keeps each box's caption and text.
''' </summary>
Public Class MessageBoxAnswer
    Implements IDisposable

    Private WithEvents FTimer As New Timer
    Private FAnswer As DialogResult
    Private FMessages As New List(Of String)

    Public Sub New(ByVal Answer As DialogResult)
        Me.FAnswer = Answer
        Me.FTimer.Interval = 50
        Me.FTimer.Start()
    End Sub

    ''' <summary>Each box answered, as "caption: text".</summary>
    Public ReadOnly Property Messages() As List(Of String)
        Get
            Return Me.FMessages
        End Get
    End Property

    Private Sub FTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles FTimer.Tick
        For Each Box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Box.GetType().Name = "MessageBoxForm" AndAlso Box.Visible AndAlso Box.DialogResult = DialogResult.None Then
                Dim Text As Object = Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box)
                Me.FMessages.Add(Box.Text & ": " & CStr(Text))
                Box.DialogResult = Me.FAnswer
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Me.FTimer.Stop()
        Me.FTimer.Dispose()
    End Sub
End Class
