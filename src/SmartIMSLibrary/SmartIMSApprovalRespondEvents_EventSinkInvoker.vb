' Dispatches an approval-response event. It reads the transaction and requestor IDs from the
' message, then calls OnRespondApproval on each registered handler in list order with the same two
' strings; a handler that fails the cast stops the loop.
Namespace SmartIMSLibrary
<System.Reflection.Obfuscation(Exclude:=True)> _
Public Class SmartIMSApprovalRespondEvents_EventSinkInvoker
    Inherits RemObjects.SDK.EventSinkInvoker
    <System.Reflection.Obfuscation(Exclude:=True)> _
    Public Shared Sub Invoke_OnRespondApproval(__Handlers As RemObjects.SDK.IROEventSinkHandlers, __Message As RemObjects.SDK.IMessage)
        Dim aTransactionID As String = __Message.ReadWideString("aTransactionID")
        Dim aRequestorID As String = __Message.ReadWideString("aRequestorID")
        Dim __index As Integer = 0
        While __index < __Handlers.Count
            DirectCast(__Handlers(__index), ISmartIMSApprovalRespondEvents).OnRespondApproval(aTransactionID, aRequestorID)
            __index += 1
        End While

    End Sub
End Class
End Namespace
