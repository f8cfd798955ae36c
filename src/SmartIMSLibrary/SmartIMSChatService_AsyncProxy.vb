' Client-side asynchronous proxy for the SmartIMSChatService remote interface, built on the
' RemObjects SDK. Each remote call is split into a Begin method and a matching End method. The
' Begin method takes a message from the base proxy and initializes it as a request naming the
' SmartIMSLibrary library, the active interface name and the remote method. It then writes the
' arguments, finalizes the message and hands it to the client channel's AsyncDispatch. The End
' method must receive the IAsyncResult returned by its own Begin call; it takes the response
' message from that result, reads the Result field if there is one, and clears the message.
Imports RemObjects.SDK
Imports SmartIBankSQLClientSocket.SmartIMSLibrary
Imports System
Imports System.Runtime.InteropServices.ComTypes

Namespace SmartIMSLibrary

    Public Class SmartIMSChatService_AsyncProxy
        Inherits RemObjects.SDK.AsyncProxy
        Implements ISmartIMSChatService_Async

        ''' <summary>
        ''' The constructors only forward to the base AsyncProxy; the overloads with
        ''' aOverrideInterfaceName pass that name on to the base class.
        ''' </summary>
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
        ''' This is the interface name this proxy reports to its base class; every request here
        ''' carries an interface name obtained through __GetActiveInterfaceName.
        ''' </summary>
        Protected Overrides Function __GetInterfaceName() As [String]
            Return "SmartIMSChatService"
        End Function

#Region "Overrides Authorization/authentication functions"

        Public Overridable Overloads Function BeginLogin(ByVal aUserID As [String], ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSChatService_Async.BeginLogin
            Dim LMessage As IMessage = __GetMessage()
            LMessage.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(), "Login")
            ' The argument is written as a wide string under the name aUserID, and EndLogin reads
            ' its reply from the field named Result in the same wide-string form.
            LMessage.WriteWideString("aUserID", aUserID)
            LMessage.FinalizeMessage()
            Return __ClientChannel.AsyncDispatch(LMessage, __Callback, __UserData)
        End Function

        Public Overridable Overloads Function EndLogin(ByVal __AsyncResult As System.IAsyncResult) As [String] Implements ISmartIMSChatService_Async.EndLogin
            ' The cast assumes the IAsyncResult came from BeginLogin on a client channel, because
            ' the response is taken from that result rather than from a fresh __GetMessage call.
            Dim LMessage As IMessage = CType(__AsyncResult, IClientAsyncResult).Message
            Dim LResult As [String] = LMessage.ReadWideString("Result")
            ' Clearing comes after the read, so the value is already held in LResult when the
            ' message contents are released.
            LMessage.Clear()
            Return LResult
        End Function

        Public Overridable Overloads Function BeginLogout(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSChatService_Async.BeginLogout
            Dim LMessage As IMessage = __GetMessage()
            LMessage.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(), "Logout")
            LMessage.FinalizeMessage()
            Return __ClientChannel.AsyncDispatch(LMessage, __Callback, __UserData)
        End Function

        ''' <summary>
        ''' Logout returns no value, so this method only completes the call and clears the response
        ''' message.
        ''' </summary>
        Public Overridable Overloads Sub EndLogout(ByVal __AsyncResult As System.IAsyncResult) Implements ISmartIMSChatService_Async.EndLogout
            Dim LMessage As IMessage = CType(__AsyncResult, IClientAsyncResult).Message
            LMessage.Clear()
        End Sub

#End Region

        Public Overridable Overloads Function BeginSendMessage(ByVal aMessageText As [String], ByVal aDestination As [String], ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSChatService_Async.BeginSendMessage
            Dim LMessage As IMessage = __GetMessage()
            LMessage.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(), "SendMessage")
            ' The text and the destination go out as two named wide-string fields, written in this
            ' order.
            LMessage.WriteWideString("aMessageText", aMessageText)
            LMessage.WriteWideString("aDestination", aDestination)
            LMessage.FinalizeMessage()
            Return __ClientChannel.AsyncDispatch(LMessage, __Callback, __UserData)
        End Function

        Public Overridable Overloads Sub EndSendMessage(ByVal __AsyncResult As System.IAsyncResult) Implements ISmartIMSChatService_Async.EndSendMessage
            Dim LMessage As IMessage = CType(__AsyncResult, IClientAsyncResult).Message
            LMessage.Clear()
        End Sub

        Public Overridable Overloads Function BeginGetLoggedUsers(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult Implements ISmartIMSChatService_Async.BeginGetLoggedUsers
            Dim LMessage As IMessage = __GetMessage()
            LMessage.InitializeRequestMessage(__ClientChannel, "SmartIMSLibrary", __GetActiveInterfaceName(), "GetLoggedUsers")
            LMessage.FinalizeMessage()
            Return __ClientChannel.AsyncDispatch(LMessage, __Callback, __UserData)
        End Function

        Public Overridable Overloads Function EndGetLoggedUsers(ByVal __AsyncResult As System.IAsyncResult) As TUserInfo() Implements ISmartIMSChatService_Async.EndGetLoggedUsers
            Dim LMessage As IMessage = CType(__AsyncResult, IClientAsyncResult).Message
            ' The Result field is read as an array of TUserInfo using the default streaming
            ' format, then cast back to that array type.
            Dim LResult As TUserInfo() = CType(LMessage.Read("Result", GetType(TUserInfo()), StreamingFormat.Default), TUserInfo())
            LMessage.Clear()
            Return LResult
        End Function

    End Class

End Namespace
