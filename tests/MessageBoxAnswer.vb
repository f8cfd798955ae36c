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

''' <summary>
''' Runs an action that opens a modal form of type T, hands that form to OnOpen once it shows,
''' then closes it.
''' </summary>
Public Class ModalForm
    Public Shared Function Inspect(Of T As Form)(ByVal OpenIt As Action, ByVal OnOpen As Action(Of T)) As Boolean
        Dim Opened As Boolean = False
        Using Watcher As New Timer
            AddHandler Watcher.Tick, Sub()
                                         Dim Modal As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                         If Modal IsNot Nothing AndAlso Modal.Visible AndAlso Not Opened Then
                                             Opened = True
                                             OnOpen(Modal)
                                             Modal.Close()
                                         End If
                                     End Sub
            Watcher.Interval = 50
            Watcher.Start()
            OpenIt()
        End Using
        Return Opened
    End Function
End Class
