' Turns incoming event messages into calls on every registered handler. Each Invoke_ method reads
' the event's parameters from the message by name, then walks the handler list in order, casting
' each handler to the event interface and calling the matching method. The values are read once,
' before the loop, so every handler receives the same values. The first class covers chat events
' (login, logout, sent message) and the second covers server-wide events (forced close, shutdown).
Namespace SmartIMSLibrary
<System.Reflection.Obfuscation(Exclude:=True)> _
Public Class HTTPChatEvents_EventSinkInvoker
    Inherits RemObjects.SDK.EventSinkInvoker
    <System.Reflection.Obfuscation(Exclude:=True)> _
   Public Shared Sub Invoke_OnLogin(__Handlers As RemObjects.SDK.IROEventSinkHandlers, __Message As RemObjects.SDK.IMessage)
        ' The disposer holds the one complex object read from the message. Because the Finally
        ' block disposes it after the loop, it is released even if a handler throws, so handlers
        ' should not rely on aUserInfo after they return.
        Dim __contextDisposer As New RemObjects.SDK.ObjectDisposer(1)
        Try
            Dim aUserInfo As TUserInfo = CType(__Message.Read("aUserInfo", GetType(TUserInfo), RemObjects.SDK.StreamingFormat.Default), TUserInfo)
            __contextDisposer.Add(aUserInfo)
            Dim __index As Integer = 0
            ' Count is read again on each pass, and handlers are called in list order, from index
            ' 0 up to Count - 1.
            While __index < __Handlers.Count
                ' If a handler does not implement IHTTPChatEvents, DirectCast throws, the loop
                ' stops, and the handlers after it never receive the event.
                DirectCast(__Handlers(__index), IHTTPChatEvents).OnLogin(aUserInfo)
                __index += 1
            End While
        Finally
            __contextDisposer.Dispose()
        End Try
    End Sub
    <System.Reflection.Obfuscation(Exclude:=True)> _
    Public Shared Sub Invoke_OnLogout(__Handlers As RemObjects.SDK.IROEventSinkHandlers, __Message As RemObjects.SDK.IMessage)
        Dim aUserID As String = __Message.ReadWideString("aUserID")
        Dim __index As Integer = 0
        While __index < __Handlers.Count
            DirectCast(__Handlers(__index), IHTTPChatEvents).OnLogout(aUserID)
            __index += 1
        End While
    End Sub
    <System.Reflection.Obfuscation(Exclude:=True)> _
    Public Shared Sub Invoke_OnSendMessage(__Handlers As RemObjects.SDK.IROEventSinkHandlers, __Message As RemObjects.SDK.IMessage)
        Dim aSenderUserID As String = __Message.ReadWideString("aSenderUserID")
        Dim aMessage As String = __Message.ReadWideString("aMessage")
        ' Parameters are read by name, so these names must match the ones the sender wrote.
        Dim aIsPrivateMessage As Boolean = __Message.ReadBoolean("aIsPrivateMessage")
        Dim __index As Integer = 0
        While __index < __Handlers.Count
            DirectCast(__Handlers(__index), IHTTPChatEvents).OnSendMessage(aSenderUserID, aMessage, aIsPrivateMessage)
            __index += 1
        End While

    End Sub


End Class
<System.Reflection.Obfuscation(Exclude:=True)> _
Public Class HTTPChatServerEvents_EventSinkInvoker
    Inherits RemObjects.SDK.EventSinkInvoker
    <System.Reflection.Obfuscation(Exclude:=True)> _
    Public Shared Sub Invoke_OnMandatoryClose(__Handlers As RemObjects.SDK.IROEventSinkHandlers, __Message As RemObjects.SDK.IMessage)
        Dim aClientID As String = __Message.ReadWideString("aClientID")
        Dim aReason As String = __Message.ReadWideString("aReason")
        Dim __index As Integer = 0
        While __index < __Handlers.Count
            DirectCast(__Handlers(__index), IHTTPChatServerEvents).OnMandatoryClose(aClientID, aReason)
            __index += 1
        End While
    End Sub
    <System.Reflection.Obfuscation(Exclude:=True)> _
    Public Shared Sub Invoke_OnSystemShutdown(__Handlers As RemObjects.SDK.IROEventSinkHandlers, __Message As RemObjects.SDK.IMessage)
        ' The delay is passed to handlers exactly as read, with no conversion or range check.
        Dim aShutdownDelay As Integer = __Message.ReadInt32("aShutdownDelay")
        Dim aReason As String = __Message.ReadWideString("aReason")
        Dim __index As Integer = 0
        While __index < __Handlers.Count
            DirectCast(__Handlers(__index), IHTTPChatServerEvents).OnSystemShutdown(aShutdownDelay, aReason)
            __index += 1
        End While

    End Sub
End Class
End Namespace
