' Client proxy for the i-Bank server's SmartIMSService: every ISmartIMSService call goes out through
' the message and channel it was made with.
Imports RemObjects.SDK
Imports RemObjects.SDK.Types
Imports SmartIBankSQLClientSocket.SmartIMSLibrary

Namespace SmartIMSLibrary

    ''' <summary>
    ''' Makes the SmartIMSService proxy SmartConnectionLib uses.
    ''' </summary>
    Public Class CoSmartIMSService

        ''' <summary>
        ''' Hands the message and channel to the base RemObjects.SDK.Proxy, which every call then
        ''' reaches through __GetMessage and __ClientChannel; the result is typed as
        ''' ISmartIMSService, so callers see only the interface.
        ''' </summary>
        Public Shared Function Create(ByVal aMessage As IMessage, ByVal aClientChannel As IClientChannel) As ISmartIMSService
            Return New SmartIMSService_Proxy(aMessage, aClientChannel)
        End Function

        ''' <summary>
        ''' The base Proxy takes the message and channel it uses from the remote service instead of
        ''' from explicit arguments.
        ''' </summary>
        Public Shared Function Create(ByVal aRemoteService As IRemoteService) As ISmartIMSService
            Return New SmartIMSService_Proxy(aRemoteService)
        End Function

    End Class

    ''' <summary>
    ''' Synchronous proxy: each call writes its parameters by name, dispatches, and reads "Result".
    ''' A server error comes back as an exception carrying the server's text.
    ''' </summary>
    Public Class SmartIMSService_Proxy
        Inherits RemObjects.SDK.Proxy
        Implements ISmartIMSService

        ''' <summary>
        ''' Each constructor only forwards to the base Proxy. The proxy keeps no state of its own,
        ''' so all calls share whatever message and channel the base holds.
        ''' </summary>
        Public Sub New(ByVal aMessage As IMessage, ByVal aClientChannel As IClientChannel)
            MyBase.New(aMessage, aClientChannel)
        End Sub

        ''' <summary>
        ''' With aOverrideInterfaceName set, __GetActiveInterfaceName returns that name instead of
        ''' the one from __GetInterfaceName. __GetActiveInterfaceName names the target service in
        ''' every request.
        ''' </summary>
        Public Sub New(ByVal aMessage As IMessage, ByVal aClientChannel As IClientChannel, ByVal aOverrideInterfaceName As [String])
            MyBase.New(aMessage, aClientChannel, aOverrideInterfaceName)
        End Sub

        ''' <summary>
        ''' The message and channel come from the remote service; the interface name comes from
        ''' __GetInterfaceName.
        ''' </summary>
        Public Sub New(ByVal aRemoteService As IRemoteService)
            MyBase.New(aRemoteService)
        End Sub

        ''' <summary>
        ''' Takes the same override name as the message-and-channel overload, for a proxy built from
        ''' a remote service.
        ''' </summary>
        Public Sub New(ByVal aRemoteService As IRemoteService, ByVal aOverrideInterfaceName As [String])
            MyBase.New(aRemoteService, aOverrideInterfaceName)
        End Sub

        ''' <summary>
        ''' Requests carry this name unless an override was given, so it has to equal the service
        ''' name the server exposes.
        ''' </summary>
        Protected Overrides Function __GetInterfaceName() As [String]
            Return "SmartIMSService"
        End Function

        ''' <summary>
        ''' Sends a call that takes no parameters and returns the message that holds the reply.
        ''' </summary>
        Private Function DispatchWithoutParameters(ByVal sMethod As String) As IMessage
            ' Shared by the calls that send no parameters. The steps run in the same order as in
            ' the methods that write parameters (initialize, finalize, dispatch), with no writes
            ' in between.
            Dim LMessage As IMessage = Me.__GetMessage()
            ' The library name "SmartIMSLibrary" and the method name together select the
            ' server-side method; every call in this class passes the same library name.
            LMessage.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName(), sMethod)
            ' Any parameters have to be written before FinalizeMessage, which completes the
            ' request that Dispatch sends.
            LMessage.FinalizeMessage()
            ' Dispatch is synchronous. It returns once the reply has been read into this same
            ' message, which is why the caller reads Result from it.
            Me.__ClientChannel.Dispatch(LMessage)
            ' The message is returned uncleared so the caller can read Result first; every caller
            ' in this class clears it after reading.
            Return LMessage
        End Function

        ''' <summary>
        ''' Writes its parameters by name and in the order of the server's declaration: a wide
        ''' string, a Boolean, then an Int32. Changing a name, type or position here without the
        ''' server side breaks the call. The rows come back as one Binary block that the caller has
        ''' to decode.
        ''' </summary>
        Public Overridable Function CustomSQLGetData(ByVal aSQLText As String, ByVal aIncludeSchema As Boolean, ByVal aMaxRecords As Integer) As Binary Implements ISmartIMSService.CustomSQLGetData
            Dim LMessage As IMessage = Me.__GetMessage()
            LMessage.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName(), "CustomSQLGetData")
            LMessage.WriteWideString("aSQLText", aSQLText)
            LMessage.WriteBoolean("aIncludeSchema", aIncludeSchema)
            LMessage.WriteInt32("aMaxRecords", aMaxRecords)
            LMessage.FinalizeMessage()
            Me.__ClientChannel.Dispatch(LMessage)
            ' The result has to be read before Clear, because Clear empties the reply it comes
            ' from.
            Dim LResult As Binary = LMessage.ReadBinary("Result")
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' Sends the query, the target file name and the connection string as three wide strings.
        ''' The Boolean that comes back is returned as the server reports it; the proxy does not
        ''' check it.
        ''' </summary>
        Public Overridable Function CompressDataToFile(ByVal aSQLText As String, ByVal aFileName As String, ByVal aConnectionString As String) As Boolean Implements ISmartIMSService.CompressDataToFile
            Dim LMessage As IMessage = Me.__GetMessage()
            LMessage.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName(), "CompressDataToFile")
            LMessage.WriteWideString("aSQLText", aSQLText)
            LMessage.WriteWideString("aFileName", aFileName)
            LMessage.WriteWideString("aConnectionString", aConnectionString)
            LMessage.FinalizeMessage()
            Me.__ClientChannel.Dispatch(LMessage)
            Dim LResult As Boolean = LMessage.ReadBoolean("Result")
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' Works like CompressDataToFile with aFileSource added as the third parameter; the four
        ''' strings must stay in this order.
        ''' </summary>
        Public Overridable Function CompressDataToRecord(ByVal aSQLText As String, ByVal aFileName As String, ByVal aFileSource As String, ByVal aConnectionString As String) As Boolean Implements ISmartIMSService.CompressDataToRecord
            Dim LMessage As IMessage = Me.__GetMessage()
            LMessage.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName(), "CompressDataToRecord")
            LMessage.WriteWideString("aSQLText", aSQLText)
            LMessage.WriteWideString("aFileName", aFileName)
            LMessage.WriteWideString("aFileSource", aFileSource)
            LMessage.WriteWideString("aConnectionString", aConnectionString)
            LMessage.FinalizeMessage()
            Me.__ClientChannel.Dispatch(LMessage)
            Dim LResult As Boolean = LMessage.ReadBoolean("Result")
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' Returns the server's Int32 result for a statement run on the server. The SQL text is
        ''' sent as it is, with no escaping or parameter binding on this side.
        ''' </summary>
        Public Overridable Function CustomSQLExecuteCommand(ByVal aSQLText As String) As Integer Implements ISmartIMSService.CustomSQLExecuteCommand
            Dim LMessage As IMessage = Me.__GetMessage()
            LMessage.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName(), "CustomSQLExecuteCommand")
            LMessage.WriteWideString("aSQLText", aSQLText)
            LMessage.FinalizeMessage()
            Me.__ClientChannel.Dispatch(LMessage)
            Dim LResult As Integer = LMessage.ReadInt32("Result")
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' Uses DispatchWithoutParameters, then reads an array of structs. An array needs the
        ''' general Read with an explicit type, because no typed ReadX method fits it.
        ''' </summary>
        Public Overridable Function GetFileList() As TFileInfo() Implements ISmartIMSService.GetFileList
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("GetFileList")
            ' Read returns Object, so CType turns it back into TFileInfo();
            ' StreamingFormat.Default leaves the encoding of the struct array to the message's
            ' normal format.
            Dim LResult As TFileInfo() = CType(LMessage.Read("Result", GetType(TFileInfo()), StreamingFormat.Default), TFileInfo())
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' Sends the file name and two Int32 values, PartNo and PartSize, and returns the Binary
        ''' the server sends back for that part. The server decides which bytes make up a part.
        ''' </summary>
        Public Overridable Function DownloadFilePart(ByVal FileName As String, ByVal PartNo As Integer, ByVal PartSize As Integer) As Binary Implements ISmartIMSService.DownloadFilePart
            Dim LMessage As IMessage = Me.__GetMessage()
            LMessage.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName(), "DownloadFilePart")
            LMessage.WriteWideString("FileName", FileName)
            LMessage.WriteInt32("PartNo", PartNo)
            LMessage.WriteInt32("PartSize", PartSize)
            LMessage.FinalizeMessage()
            Me.__ClientChannel.Dispatch(LMessage)
            Dim LResult As Binary = LMessage.ReadBinary("Result")
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' Works like DownloadFilePart without the part numbers; the reply holds what the server
        ''' returns for the whole file in a single Binary.
        ''' </summary>
        Public Overridable Function DownloadFile(ByVal FileName As String) As Binary Implements ISmartIMSService.DownloadFile
            Dim LMessage As IMessage = Me.__GetMessage()
            LMessage.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName(), "DownloadFile")
            LMessage.WriteWideString("FileName", FileName)
            LMessage.FinalizeMessage()
            Me.__ClientChannel.Dispatch(LMessage)
            Dim LResult As Binary = LMessage.ReadBinary("Result")
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' No result is read, but Dispatch still waits for the reply, so the call returns only
        ''' after the server has answered.
        ''' </summary>
        Public Overridable Sub RemoveFile(ByVal FileName As String) Implements ISmartIMSService.RemoveFile
            Dim LMessage As IMessage = Me.__GetMessage()
            LMessage.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName(), "RemoveFile")
            LMessage.WriteWideString("FileName", FileName)
            LMessage.FinalizeMessage()
            Me.__ClientChannel.Dispatch(LMessage)
            ' Clear still runs to empty the reply, even though nothing is read from it.
            LMessage.Clear()
        End Sub

        ''' <summary>
        ''' From here through CheckLicenseExpiryDate, each getter sends no parameters through
        ''' DispatchWithoutParameters. They differ only in the method name and in the Read call,
        ''' which has to match the server's result type: ReadWideString for String, ReadBoolean,
        ''' ReadInt32 or ReadDateTime.
        ''' </summary>
        Public Overridable Function GetSystemVersion() As String Implements ISmartIMSService.GetSystemVersion
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("GetSystemVersion")
            Dim LResult As String = LMessage.ReadWideString("Result")
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' Nothing is cached on the client, so each of these getters makes its own round trip and
        ''' returns the server's current value.
        ''' </summary>
        Public Overridable Function CheckProductIsActivate() As Boolean Implements ISmartIMSService.CheckProductIsActivate
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckProductIsActivate")
            Dim LResult As Boolean = LMessage.ReadBoolean("Result")
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' The string is returned exactly as read, with no trimming or null handling here.
        ''' </summary>
        Public Overridable Function CheckProductRegisteredToCompanyName() As String Implements ISmartIMSService.CheckProductRegisteredToCompanyName
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckProductRegisteredToCompanyName")
            Dim LResult As String = LMessage.ReadWideString("Result")
            LMessage.Clear()
            Return LResult
        End Function

        Public Overridable Function CheckProductRegisteredToCompanyROC() As String Implements ISmartIMSService.CheckProductRegisteredToCompanyROC
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckProductRegisteredToCompanyROC")
            Dim LResult As String = LMessage.ReadWideString("Result")
            LMessage.Clear()
            Return LResult
        End Function

        Public Overridable Function CheckProductSerialKey() As String Implements ISmartIMSService.CheckProductSerialKey
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckProductSerialKey")
            Dim LResult As String = LMessage.ReadWideString("Result")
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' DateTime results come back through ReadDateTime and are returned unchanged.
        ''' </summary>
        Public Overridable Function CheckProductActivationDate() As DateTime Implements ISmartIMSService.CheckProductActivationDate
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckProductActivationDate")
            Dim LResult As DateTime = LMessage.ReadDateTime("Result")
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' Reading a DateTime result with any other Read method would not match what the server
        ''' wrote under "Result".
        ''' </summary>
        Public Overridable Function CheckProductExpiryDate() As DateTime Implements ISmartIMSService.CheckProductExpiryDate
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckProductExpiryDate")
            Dim LResult As DateTime = LMessage.ReadDateTime("Result")
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' The expiry flag comes from the server; it is not derived here from
        ''' CheckProductExpiryDate.
        ''' </summary>
        Public Overridable Function CheckProductIsExpired() As Boolean Implements ISmartIMSService.CheckProductIsExpired
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckProductIsExpired")
            Dim LResult As Boolean = LMessage.ReadBoolean("Result")
            LMessage.Clear()
            Return LResult
        End Function

        Public Overridable Function CheckProductLicenseType() As String Implements ISmartIMSService.CheckProductLicenseType
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckProductLicenseType")
            Dim LResult As String = LMessage.ReadWideString("Result")
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' The Int32 count is computed on the server; this method only passes it on.
        ''' </summary>
        Public Overridable Function CheckProductLicenseUserCount() As Integer Implements ISmartIMSService.CheckProductLicenseUserCount
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckProductLicenseUserCount")
            Dim LResult As Integer = LMessage.ReadInt32("Result")
            LMessage.Clear()
            Return LResult
        End Function

        Public Overridable Function CheckProductAllow_Business_Intelligence() As Boolean Implements ISmartIMSService.CheckProductAllow_Business_Intelligence
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckProductAllow_Business_Intelligence")
            Dim LResult As Boolean = LMessage.ReadBoolean("Result")
            LMessage.Clear()
            Return LResult
        End Function

        Public Overridable Function CheckProductAllow_Promotion() As Boolean Implements ISmartIMSService.CheckProductAllow_Promotion
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckProductAllow_Promotion")
            Dim LResult As Boolean = LMessage.ReadBoolean("Result")
            LMessage.Clear()
            Return LResult
        End Function

        Public Overridable Function CheckProductIsBlock() As Boolean Implements ISmartIMSService.CheckProductIsBlock
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckProductIsBlock")
            Dim LResult As Boolean = LMessage.ReadBoolean("Result")
            LMessage.Clear()
            Return LResult
        End Function

        Public Overridable Function CheckProductBlockFromDate() As DateTime Implements ISmartIMSService.CheckProductBlockFromDate
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckProductBlockFromDate")
            Dim LResult As DateTime = LMessage.ReadDateTime("Result")
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' The message text is read as a wide string, like the other String results of this
        ''' service.
        ''' </summary>
        Public Overridable Function CheckProductBlockMessage() As String Implements ISmartIMSService.CheckProductBlockMessage
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckProductBlockMessage")
            Dim LResult As String = LMessage.ReadWideString("Result")
            LMessage.Clear()
            Return LResult
        End Function

        Public Overridable Function CheckCoverIsSubscribe() As Boolean Implements ISmartIMSService.CheckCoverIsSubscribe
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckCoverIsSubscribe")
            Dim LResult As Boolean = LMessage.ReadBoolean("Result")
            LMessage.Clear()
            Return LResult
        End Function

        Public Overridable Function CheckCoverSerialKey() As String Implements ISmartIMSService.CheckCoverSerialKey
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckCoverSerialKey")
            Dim LResult As String = LMessage.ReadWideString("Result")
            LMessage.Clear()
            Return LResult
        End Function

        Public Overridable Function CheckCoverActivateDate() As DateTime Implements ISmartIMSService.CheckCoverActivateDate
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckCoverActivateDate")
            Dim LResult As DateTime = LMessage.ReadDateTime("Result")
            LMessage.Clear()
            Return LResult
        End Function

        Public Overridable Function CheckCoverExpiryDate() As DateTime Implements ISmartIMSService.CheckCoverExpiryDate
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckCoverExpiryDate")
            Dim LResult As DateTime = LMessage.ReadDateTime("Result")
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' The Int32 is passed through as the server sends it, including zero or negative values.
        ''' </summary>
        Public Overridable Function CheckCoverDaysToExpire() As Integer Implements ISmartIMSService.CheckCoverDaysToExpire
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckCoverDaysToExpire")
            Dim LResult As Integer = LMessage.ReadInt32("Result")
            LMessage.Clear()
            Return LResult
        End Function

        Public Overridable Function CheckCoverYearVersion() As Integer Implements ISmartIMSService.CheckCoverYearVersion
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckCoverYearVersion")
            Dim LResult As Integer = LMessage.ReadInt32("Result")
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' The service provider getters all return wide strings and take no parameters.
        ''' </summary>
        Public Overridable Function CheckServiceProviderName() As String Implements ISmartIMSService.CheckServiceProviderName
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckServiceProviderName")
            Dim LResult As String = LMessage.ReadWideString("Result")
            LMessage.Clear()
            Return LResult
        End Function

        Public Overridable Function CheckServiceProviderContactPerson() As String Implements ISmartIMSService.CheckServiceProviderContactPerson
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckServiceProviderContactPerson")
            Dim LResult As String = LMessage.ReadWideString("Result")
            LMessage.Clear()
            Return LResult
        End Function

        Public Overridable Function CheckServiceProviderTelephone() As String Implements ISmartIMSService.CheckServiceProviderTelephone
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckServiceProviderTelephone")
            Dim LResult As String = LMessage.ReadWideString("Result")
            LMessage.Clear()
            Return LResult
        End Function

        Public Overridable Function CheckServiceProviderFax() As String Implements ISmartIMSService.CheckServiceProviderFax
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckServiceProviderFax")
            Dim LResult As String = LMessage.ReadWideString("Result")
            LMessage.Clear()
            Return LResult
        End Function

        Public Overridable Function CheckServiceProviderEmail() As String Implements ISmartIMSService.CheckServiceProviderEmail
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckServiceProviderEmail")
            Dim LResult As String = LMessage.ReadWideString("Result")
            LMessage.Clear()
            Return LResult
        End Function

        Public Overridable Function CheckServiceProviderWebSite() As String Implements ISmartIMSService.CheckServiceProviderWebSite
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckServiceProviderWebSite")
            Dim LResult As String = LMessage.ReadWideString("Result")
            LMessage.Clear()
            Return LResult
        End Function

        Public Overridable Function CheckSmartAccWebSite() As String Implements ISmartIMSService.CheckSmartAccWebSite
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckSmartAccWebSite")
            Dim LResult As String = LMessage.ReadWideString("Result")
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' Reading several license or cover values means one request per value, so a value can
        ''' change between two of these calls.
        ''' </summary>
        Public Overridable Function CheckCoverDateIsValid() As Boolean Implements ISmartIMSService.CheckCoverDateIsValid
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckCoverDateIsValid")
            Dim LResult As Boolean = LMessage.ReadBoolean("Result")
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' The Int32 is returned as the server sends it; any meaning of its values is left to the
        ''' caller.
        ''' </summary>
        Public Overridable Function CheckLicense() As Integer Implements ISmartIMSService.CheckLicense
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckLicense")
            Dim LResult As Integer = LMessage.ReadInt32("Result")
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' The Int32 count is returned as read, with no further check on this side.
        ''' </summary>
        Public Overridable Function CheckLicenseUserCount() As Integer Implements ISmartIMSService.CheckLicenseUserCount
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckLicenseUserCount")
            Dim LResult As Integer = LMessage.ReadInt32("Result")
            LMessage.Clear()
            Return LResult
        End Function

        Public Overridable Function CheckLicenseExpiryDate() As DateTime Implements ISmartIMSService.CheckLicenseExpiryDate
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("CheckLicenseExpiryDate")
            Dim LResult As DateTime = LMessage.ReadDateTime("Result")
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' Follows the same pattern as GetFileList: the TUserInfo array is read with the typed Read
        ''' and cast back from Object.
        ''' </summary>
        Public Overridable Function GetSessionUserList() As TUserInfo() Implements ISmartIMSService.GetSessionUserList
            Dim LMessage As IMessage = Me.DispatchWithoutParameters("GetSessionUserList")
            Dim LResult As TUserInfo() = CType(LMessage.Read("Result", GetType(TUserInfo()), StreamingFormat.Default), TUserInfo())
            LMessage.Clear()
            Return LResult
        End Function

        ''' <summary>
        ''' Sends only the transaction ID as a wide string and reads nothing back; any approval work
        ''' happens on the server.
        ''' </summary>
        Public Overridable Sub SendRequestForApproval(ByVal aTransactionID As String) Implements ISmartIMSService.SendRequestForApproval
            Dim LMessage As IMessage = Me.__GetMessage()
            LMessage.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName(), "SendRequestForApproval")
            LMessage.WriteWideString("aTransactionID", aTransactionID)
            LMessage.FinalizeMessage()
            Me.__ClientChannel.Dispatch(LMessage)
            LMessage.Clear()
        End Sub

        ''' <summary>
        ''' Identical on the wire to SendRequestForApproval except for the method name, so swapping
        ''' the two names would send the other request.
        ''' </summary>
        Public Overridable Sub SendRespondForApproval(ByVal aTransactionID As String) Implements ISmartIMSService.SendRespondForApproval
            Dim LMessage As IMessage = Me.__GetMessage()
            LMessage.InitializeRequestMessage(Me.__ClientChannel, "SmartIMSLibrary", Me.__GetActiveInterfaceName(), "SendRespondForApproval")
            LMessage.WriteWideString("aTransactionID", aTransactionID)
            LMessage.FinalizeMessage()
            Me.__ClientChannel.Dispatch(LMessage)
            LMessage.Clear()
        End Sub
    End Class

End Namespace
