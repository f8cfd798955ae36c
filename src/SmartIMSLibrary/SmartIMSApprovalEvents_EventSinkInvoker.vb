Namespace SmartIMSLibrary
''' <summary>
''' Shared dispatcher that turns an approval-request message into calls on each registered handler.
''' </summary>
<System.Reflection.Obfuscation(Exclude:=True)> _
Public Class SmartIMSApprovalEvents_EventSinkInvoker
    Inherits RemObjects.SDK.EventSinkInvoker
    <System.Reflection.Obfuscation(Exclude:=True)> _
    Public Shared Sub Invoke_OnRequestApproval(__Handlers As RemObjects.SDK.IROEventSinkHandlers, __Message As RemObjects.SDK.IMessage)
        ' Both IDs are read before dispatch. Each ISmartIMSApprovalEvents handler gets the same
        ' pair, in list order.
        Dim aTransactionID As String = __Message.ReadWideString("aTransactionID")
        Dim aApproverUserID As String = __Message.ReadWideString("aApproverUserID")
        Dim __index As Integer = 0
        ' With zero handlers the loop body never runs, though both fields are still read.
        While __index < __Handlers.Count
            ' DirectCast throws InvalidCastException for a handler lacking
            ' ISmartIMSApprovalEvents, and any exception ends the loop, so later handlers get no
            ' call.
            DirectCast(__Handlers(__index), ISmartIMSApprovalEvents).OnRequestApproval(aTransactionID, aApproverUserID)
            __index += 1
        End While

    End Sub
End Class
End Namespace
