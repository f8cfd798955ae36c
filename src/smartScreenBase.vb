''' <summary>
''' Base form that carries a SmartObjectID. The parameterless constructor sets the application icon.
''' The other constructor stores the ID and sets the caption only when strCaption is non-empty,
''' without setting the icon.
''' </summary>
Public Class smartScreenBase
    Private FSmartObjectID As String
    Public Property SmartObjectID() As String
        Get
            Return FSmartObjectID
        End Get
        Set(ByVal value As String)
            FSmartObjectID = value
        End Set
    End Property
    Public Sub New()
        InitializeComponent()
        Me.Icon = My.Resources.iCintegrationSQL_64
    End Sub
    Public Sub New(ByVal strObjectID As String, strCaption As String)
        InitializeComponent()
        FSmartObjectID = strObjectID
        If Not String.IsNullOrEmpty(strCaption) Then
            Text = strCaption
        End If
    End Sub
End Class
