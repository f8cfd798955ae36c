' Client proxy for the i-Bank server's SmartMultiDBLoginService: Login, Logout, GetConnectionNames
' and GetDefaultConnectionName come from the Data Abstract base proxy, GetConnectionString is added
' here.
Imports RemObjects.SDK
Imports RemObjects.DataAbstract.Server
Imports SmartIBankSQLClientSocket.SmartIMSLibrary

Namespace SmartIMSLibrary

    ''' <summary>
    ''' Makes the SmartMultiDBLoginService proxy SmartConnectionLib uses.
    ''' </summary>
    Public Class CoSmartMultiDBLoginService

        ''' <summary>
        ''' Returns the proxy typed as ISmartMultiDBLoginService, so callers reach both the
        ''' inherited login calls and GetConnectionString.
        ''' </summary>
        Public Shared Function Create(ByVal aMessage As IMessage, ByVal aClientChannel As IClientChannel) As ISmartMultiDBLoginService
            Return New SmartMultiDBLoginService_Proxy(aMessage, aClientChannel)
        End Function

        Public Shared Function Create(ByVal aRemoteService As IRemoteService) As ISmartMultiDBLoginService
            Return New SmartMultiDBLoginService_Proxy(aRemoteService)
        End Function

    End Class

    Public Class SmartMultiDBLoginService_Proxy
        Inherits RemObjects.DataAbstract.Server.MultiDbLoginServiceV5_Proxy
        Implements ISmartMultiDBLoginService

        Public Sub New(ByVal aMessage As IMessage, ByVal aClientChannel As IClientChannel)
            MyBase.New(aMessage, aClientChannel)
        End Sub

        ''' <summary>
        ''' When an override name is given, it replaces SmartMultiDBLoginService in the requests of
        ''' the inherited calls and of GetConnectionString alike.
        ''' </summary>
        Public Sub New(ByVal aMessage As IMessage, ByVal aClientChannel As IClientChannel, ByVal aOverrideInterfaceName As [String])
            MyBase.New(aMessage, aClientChannel, aOverrideInterfaceName)
        End Sub

        ''' <summary>
        ''' The base MultiDbLoginServiceV5_Proxy takes the message and channel from the remote
        ''' service.
        ''' </summary>
        Public Sub New(ByVal aRemoteService As IRemoteService)
            MyBase.New(aRemoteService)
        End Sub

        Public Sub New(ByVal aRemoteService As IRemoteService, ByVal aOverrideInterfaceName As [String])
            MyBase.New(aRemoteService, aOverrideInterfaceName)
        End Sub

        ''' <summary>
        ''' The inherited login calls go to this interface name too.
        ''' </summary>
        Protected Overrides Function __GetInterfaceName() As [String]
            Return "SmartMultiDBLoginService"
        End Function

        ''' <summary>
        ''' Same wire form as SmartMultiDBLoginService_AsyncProxy.BeginGetConnectionString/End.
        ''' </summary>
        Public Overridable Function GetConnectionString(ByVal aConnectionName As String) As String Implements ISmartMultiDBLoginService.GetConnectionString
            Dim LMessage As IMessage = Me.__GetMessage()
            LMessage.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName(), "GetConnectionString")
            ' The name goes out as UTF-8 and the result is read as an ANSI string, unlike the wide
            ' strings SmartIMSService uses. These read and write kinds have to match the server's
            ' declared types for the text to decode correctly.
            LMessage.WriteUtf8String("aConnectionName", aConnectionName)
            LMessage.FinalizeMessage()
            Me.__ClientChannel.Dispatch(LMessage)
            ' The result has to be read before Clear, which empties the reply.
            Dim LResult As [String] = LMessage.ReadAnsiString("Result")
            LMessage.Clear()
            Return LResult
        End Function

    End Class
End Namespace
