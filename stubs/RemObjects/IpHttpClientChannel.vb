' Stand-in for the RemObjects SDK client (HTTP client channel), written for this project from its
' callers (SmartConnectionLib, sql00000's designer, the proxies in src/SmartIMSLibrary).
Imports System.IO
Imports System.Net
Imports System.Threading

Namespace RemObjects.SDK

    ''' <summary>Sends each message as one HTTP POST to TargetUrl and reads the reply into it.</summary>
    Public Class IpHttpClientChannel
        Implements IClientChannel

        Private FTargetUrl As String
        Private FTimeout As Integer = 60
        Private FUseConnectionPooling As Boolean
        Private FUserName As String = String.Empty
        Private FPassword As String = String.Empty

        Public Property TargetUrl As String
            Get
                Return Me.FTargetUrl
            End Get
            Set(ByVal value As String)
                Me.FTargetUrl = value
            End Set
        End Property

        ''' <summary>Seconds to wait for the server.</summary>
        Public Property Timeout As Integer
            Get
                Return Me.FTimeout
            End Get
            Set(ByVal value As Integer)
                Me.FTimeout = value
            End Set
        End Property

        ''' <summary>Keep the HTTP connection open between calls.</summary>
        Public Property UseConnectionPooling As Boolean
            Get
                Return Me.FUseConnectionPooling
            End Get
            Set(ByVal value As Boolean)
                Me.FUseConnectionPooling = value
            End Set
        End Property

        ''' <summary>HTTP credentials, sent when UserName is not empty.</summary>
        Public Property UserName As String
            Get
                Return Me.FUserName
            End Get
            Set(ByVal value As String)
                Me.FUserName = value
            End Set
        End Property

        Public Property Password As String
            Get
                Return Me.FPassword
            End Get
            Set(ByVal value As String)
                Me.FPassword = value
            End Set
        End Property

        Public Sub Dispatch(ByVal aMessage As IMessage) Implements IClientChannel.Dispatch
            Dim lRequest As HttpWebRequest = CType(WebRequest.Create(Me.FTargetUrl), HttpWebRequest)
            lRequest.Method = "POST"
            lRequest.ContentType = aMessage.ContentType
            lRequest.Timeout = Me.FTimeout * 1000
            lRequest.ReadWriteTimeout = Me.FTimeout * 1000
            lRequest.KeepAlive = Me.FUseConnectionPooling
            lRequest.ServicePoint.Expect100Continue = False
            If Not String.IsNullOrEmpty(Me.FUserName) Then lRequest.Credentials = New NetworkCredential(Me.FUserName, Me.FPassword)

            Using lBody As New MemoryStream()
                aMessage.WriteToStream(lBody)
                lRequest.ContentLength = lBody.Length
                Using lRequestStream As Stream = lRequest.GetRequestStream()
                    lBody.WriteTo(lRequestStream)
                End Using
            End Using

            Dim lResponse As HttpWebResponse
            Try
                lResponse = CType(lRequest.GetResponse(), HttpWebResponse)
            Catch ex As WebException When ex.Response IsNot Nothing AndAlso ex.Response.ContentType = aMessage.ContentType
                ' An error reply comes with an HTTP error status and a message body; reading it raises the server's text.
                lResponse = CType(ex.Response, HttpWebResponse)
            End Try
            Using lResponse
                Using lResponseStream As Stream = lResponse.GetResponseStream()
                    aMessage.ReadFromStream(lResponseStream)
                End Using
            End Using
        End Sub

        Public Function AsyncDispatch(ByVal aMessage As IMessage, ByVal aCallback As AsyncCallback, ByVal aUserData As Object) As IAsyncResult Implements IClientChannel.AsyncDispatch
            Dim lResult As New ClientAsyncResult(aMessage, aCallback, aUserData)
            ThreadPool.QueueUserWorkItem(Sub(state) lResult.Run(AddressOf Me.Dispatch))
            Return lResult
        End Function
    End Class

    ''' <summary>An AsyncDispatch in progress; Message waits for it and rethrows its failure.</summary>
    Friend Class ClientAsyncResult
        Implements IClientAsyncResult

        Private FMessage As IMessage
        Private FCallback As AsyncCallback
        Private FAsyncState As Object
        Private FDone As New ManualResetEvent(False)
        Private FError As Exception

        Public Sub New(ByVal aMessage As IMessage, ByVal aCallback As AsyncCallback, ByVal aAsyncState As Object)
            Me.FMessage = aMessage
            Me.FCallback = aCallback
            Me.FAsyncState = aAsyncState
        End Sub

        Public Sub Run(ByVal aDispatch As Action(Of IMessage))
            Try
                aDispatch(Me.FMessage)
            Catch ex As Exception
                Me.FError = ex
            End Try
            Me.FDone.Set()
            If Me.FCallback IsNot Nothing Then Me.FCallback(Me)
        End Sub

        Public ReadOnly Property Message As IMessage Implements IClientAsyncResult.Message
            Get
                Me.FDone.WaitOne()
                If Me.FError IsNot Nothing Then Throw Me.FError
                Return Me.FMessage
            End Get
        End Property

        Public ReadOnly Property AsyncState As Object Implements IAsyncResult.AsyncState
            Get
                Return Me.FAsyncState
            End Get
        End Property

        Public ReadOnly Property AsyncWaitHandle As WaitHandle Implements IAsyncResult.AsyncWaitHandle
            Get
                Return Me.FDone
            End Get
        End Property

        Public ReadOnly Property CompletedSynchronously As Boolean Implements IAsyncResult.CompletedSynchronously
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property IsCompleted As Boolean Implements IAsyncResult.IsCompleted
            Get
                Return Me.FDone.WaitOne(0)
            End Get
        End Property
    End Class

End Namespace
