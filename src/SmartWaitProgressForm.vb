' Wait form that holds the marquee progress bar mpBar, with a lazily created shared instance.
Imports DevExpress.XtraEditors
Public Class SmartWaitProgressForm
    Private Shared FInstance As SmartWaitProgressForm

    Public Shared Function Instance() As SmartWaitProgressForm
        If FInstance Is Nothing Then
            FInstance = New SmartWaitProgressForm()
        End If
        Return SmartWaitProgressForm.FInstance
    End Function


    ''' <summary>
    ''' Exposes mpBar so that callers can drive the marquee.
    ''' </summary>
    Public ReadOnly Property Marquee As MarqueeProgressBarControl
        Get
            Return mpBar
        End Get
    End Property

End Class
