' Asynchronous client proxy for the SmartMultiDBLoginService interface. It extends the Data
' Abstract multi-database login proxy with one more remote call, GetConnectionString.
' BeginGetConnectionString builds and dispatches a request naming the SmartIMSLibrary library and
' the active interface name. EndGetConnectionString must be given the IAsyncResult returned by
' that call; it reads the reply and then clears the message.
Imports RemObjects.SDK
Imports RemObjects.DataAbstract.Server
Imports SmartIBankSQLClientSocket.SmartIMSLibrary
Namespace SmartIMSLibrary

    Public Class SmartMultiDBLoginService_AsyncProxy
        Inherits RemObjects.DataAbstract.Server.MultiDbLoginServiceV5_AsyncProxy
        Implements ISmartMultiDBLoginService_Async

        Public Sub New(ByVal aMessage As IMessage, ByVal aClientChannel As IClientChannel)
            MyBase.New(aMessage, aClientChannel)
        End Sub

        Public Sub New(ByVal aMessage As IMessage, ByVal aClientChannel As IClientChannel, ByVal aOverrideInterfaceName As [String])
            MyBase.New(aMessage, aClientChannel, aOverrideInterfaceName)
        End Sub

        Public Sub New(ByVal aRemoteService As IRemoteService)
            MyBase.New(aRemoteService)
        End Sub

        Public Sub New(ByVal aRemoteService As IRemoteService, ByVal aOverrideInterfaceName As [String])
            MyBase.New(aRemoteService, aOverrideInterfaceName)
        End Sub

        ''' <summary>
        ''' This replaces the base proxy's interface name with SmartMultiDBLoginService, and
        ''' GetConnectionString requests obtain the name through __GetActiveInterfaceName.
        ''' </summary>
        Protected Overrides Function __GetInterfaceName() As [String]
            Return "SmartMultiDBLoginService"
        End Function

        Public Overridable Overloads Function BeginGetConnectionString(ByVal aConnectionName As String, ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartMultiDBLoginService_Async.BeginGetConnectionString
            Dim LMessage As IMessage = __GetMessage()
            LMessage.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(), "GetConnectionString")
            ' The connection name is written as a UTF-8 string under the name aConnectionName,
            ' while EndGetConnectionString reads Result as an ANSI string.
            LMessage.WriteUtf8String("aConnectionName", aConnectionName)
            LMessage.FinalizeMessage()
            Return __ClientChannel.AsyncDispatch(LMessage, __Callback, __UserData)
        End Function

        Public Overridable Function EndGetConnectionString(ByVal __AsyncResult As System.IAsyncResult) As String Implements ISmartMultiDBLoginService_Async.EndGetConnectionString
            Dim LMessage As IMessage = CType(__AsyncResult, IClientAsyncResult).Message
            Dim LResult As [String] = LMessage.ReadAnsiString("Result")
            LMessage.Clear()
            Return LResult
        End Function

    End Class
End Namespace
