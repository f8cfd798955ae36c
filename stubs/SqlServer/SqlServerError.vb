' Stand-in for Microsoft SQL Server written for this project: an error that goes back to the
' client as a TDS ERROR token, so that SqlClient raises SqlException with its number and message.
Public Class SqlServerError
    Inherits Exception

    Private FNumber As Integer
    Private FSeverity As Byte

    Public Property Number() As Integer
        Get
            Return Me.FNumber
        End Get
        Set(ByVal value As Integer)
            Me.FNumber = value
        End Set
    End Property

    ''' <summary>The error class; 11 and above make SqlClient throw.</summary>
    Public Property Severity() As Byte
        Get
            Return Me.FSeverity
        End Get
        Set(ByVal value As Byte)
            Me.FSeverity = value
        End Set
    End Property

    Public Sub New(ByVal iNumber As Integer, ByVal sMessage As String)
        Me.New(iNumber, 16, sMessage)
    End Sub

    Public Sub New(ByVal iNumber As Integer, ByVal iSeverity As Byte, ByVal sMessage As String)
        MyBase.New(sMessage)
        Me.Number = iNumber
        Me.Severity = iSeverity
    End Sub

    Public Shared Function Syntax(ByVal sNear As String) As SqlServerError
        Return New SqlServerError(102, "Incorrect syntax near '" & sNear & "'.")
    End Function

End Class
