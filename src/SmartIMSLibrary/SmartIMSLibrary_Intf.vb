' Declares the remote contracts shared by the client and server sides of a RemObjects SDK
' application: event sink interfaces, which describe callbacks a server raises to subscribed
' clients, and service interfaces, which clients call on the server. Each event sink is tied by
' EventSinkAttribute to a wire name and to an invoker class that turns an incoming event message
' back into a call on these methods. Each of the three service interfaces has a twin _Async
' interface whose Begin/End pairs follow the .NET asynchronous programming model. The
' SmartIMSService and multi-database login contracts extend Data Abstract base interfaces, so they
' also carry the inherited data access methods.
Imports RemObjects.SDK
Imports RemObjects.SDK.Types
Imports RemObjects.SDK.Server
Imports RemObjects.DataAbstract.Server
Imports RemObjects.DataAbstract
Imports RemObjects.DataAbstract.Query
Imports RemObjects.SDK.HTTP
Imports RemObjects.SDK.HTTP.Server

Imports System.IO.Compression


Namespace SmartIMSLibrary
''' <summary>
''' Interface for HTTPChatEvents
''' </summary>
<System.Reflection.Obfuscation(Exclude:=True)> _
<EventSinkAttribute(Name:="HTTPChatEvents", InvokerClass:=GetType(HTTPChatEvents_EventSinkInvoker))> _
Public Interface IHTTPChatEvents
    Inherits IROEventSink
    ''' <summary>
    ''' Carries a full TUserInfo record, while OnLogout carries only the ID string, so a handler
    ''' keeping a list of users has only that ID to match on when removing one.
    ''' </summary>
    Sub OnLogin(ByVal aUserInfo As TUserInfo)
    Sub OnLogout(ByVal aUserID As String)
    ''' <summary>
    ''' The private flag travels with the message text and sender ID, but no recipient is named in
    ''' the event, so a handler cannot tell from these arguments alone which user a private message
    ''' was aimed at.
    ''' </summary>
    Sub OnSendMessage(ByVal aSenderUserID As String, ByVal aMessage As String, ByVal aIsPrivateMessage As Boolean)
End Interface

''' <summary>
''' Interface for HTTPChatServerEvents
''' </summary>
<System.Reflection.Obfuscation(Exclude:=True)> _
<EventSinkAttribute(Name:="HTTPChatServerEvents", InvokerClass:=GetType(HTTPChatServerEvents_EventSinkInvoker))> _
Public Interface IHTTPChatServerEvents
    Inherits IROEventSink
    ''' <summary>
    ''' Targets one client only through the aClientID argument; a handler has to compare that ID
    ''' with its own to know whether the close applies to it.
    ''' </summary>
    Sub OnMandatoryClose(ByVal aClientID As String, ByVal aReason As String)
    ''' <summary>
    ''' Unlike OnMandatoryClose, this names no client; aShutdownDelay is a plain Integer whose unit
    ''' the contract does not state, and the reason is free text.
    ''' </summary>
    Sub OnSystemShutdown(ByVal aShutdownDelay As Integer, ByVal aReason As String)
End Interface

''' <summary>
''' Interface for SmartIMSApprovalEvents
''' </summary>
<EventSinkAttribute(Name:="SmartIMSApprovalEvents", InvokerClass:=GetType(SmartIMSApprovalEvents_EventSinkInvoker))> _
<System.Reflection.Obfuscation(Exclude:=True)> _
Public Interface ISmartIMSApprovalEvents
    Inherits IROEventSink
    ''' <summary>
    ''' The approver is named in the event itself, so a receiver decides whether the request
    ''' concerns it by comparing aApproverUserID with its own user.
    ''' </summary>
    Sub OnRequestApproval(ByVal aTransactionID As String,  ByVal aApproverUserID As String)
End Interface

''' <summary>
''' Interface for SmartIMSApprovalRespondEvents
''' </summary>
<EventSinkAttribute(Name:="SmartIMSApprovalRespondEvents", InvokerClass:=GetType(SmartIMSApprovalRespondEvents_EventSinkInvoker))> _
<System.Reflection.Obfuscation(Exclude:=True)> _
Public Interface ISmartIMSApprovalRespondEvents
    Inherits IROEventSink
    ''' <summary>
    ''' Same shape as OnRequestApproval, but the second ID names the requestor instead of the
    ''' approver.
    ''' </summary>
    Sub OnRespondApproval(ByVal aTransactionID As String,  ByVal aRequestorID As String)
End Interface

''' <summary>
''' Interface for SmartIMSChatService
''' </summary>
Public Interface ISmartIMSChatService
    Inherits IROService
    ''' <summary>
    ''' Takes only a user ID and returns a string; Logout and SendMessage take no user ID, so the
    ''' identity they act on is not passed by the caller after Login.
    ''' </summary>
    Function Login(ByVal aUserID As String) As String
    Sub Logout()
    ''' <summary>
    ''' The text and destination travel as two separate strings, and as a Sub it reports no delivery
    ''' result; a failure can reach the caller only as an exception.
    ''' </summary>
    Sub SendMessage(ByVal aMessageText As String, ByVal aDestination As String)
    ''' <summary>
    ''' Returns an array of the same TUserInfo record that OnLogin carries, so a client can fill its
    ''' user list from this call and then keep it current from login and logout events.
    ''' </summary>
    Function GetLoggedUsers() As TUserInfo()
End Interface

''' <summary>
''' Asynchronous interface for SmartIMSChatService
''' </summary>
Public Interface ISmartIMSChatService_Async
    Inherits IROService_Async
    ''' <summary>
    ''' Starts Login without blocking; the IAsyncResult it returns must be passed to EndLogin, which
    ''' yields the string Login would return and raises any failure of the call. __Callback runs on
    ''' completion and __UserData comes back through IAsyncResult.AsyncState.
    ''' </summary>
    Function BeginLogin(ByVal aUserID As String, ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndLogin(ByVal __AsyncResult As System.IAsyncResult) As String
    ''' <summary>
    ''' Logout has no result, yet EndLogout still has to be called with this IAsyncResult to
    ''' complete the call and observe any error.
    ''' </summary>
    Function BeginLogout(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Sub EndLogout(ByVal __AsyncResult As System.IAsyncResult)
    Function BeginSendMessage(ByVal aMessageText As String, ByVal aDestination As String, ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Sub EndSendMessage(ByVal __AsyncResult As System.IAsyncResult)
    Function BeginGetLoggedUsers(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndGetLoggedUsers(ByVal __AsyncResult As System.IAsyncResult) As TUserInfo()
End Interface

''' <summary>
''' Interface for SmartIMSService
''' </summary>
Public Interface ISmartIMSService
    Inherits IDataAbstractService
    ''' <summary>
    ''' The caller passes raw SQL text, whether schema is included and a record cap with every call;
    ''' the result is a Binary stream rather than a typed table, so the caller has to decode it.
    ''' </summary>
    Function CustomSQLGetData(ByVal aSQLText As String, ByVal aIncludeSchema As Boolean, ByVal aMaxRecords As Integer) As Binary
    ''' <summary>
    ''' The connection string is an argument of each call, and the Boolean result is the only
    ''' outcome reported back.
    ''' </summary>
    Function CompressDataToFile(ByVal aSQLText As String, ByVal aFileName As String, ByVal aConnectionString As String) As Boolean
    ''' <summary>
    ''' Differs from CompressDataToFile only by the extra aFileSource argument; it too reports just
    ''' a Boolean.
    ''' </summary>
    Function CompressDataToRecord(ByVal aSQLText As String, ByVal aFileName As String, ByVal aFileSource As String, ByVal aConnectionString As String) As Boolean
    ''' <summary>
    ''' Takes only the SQL text, with no connection string or record cap, and returns an Integer.
    ''' </summary>
    Function CustomSQLExecuteCommand(ByVal aSQLText As String) As Integer
    ''' <summary>
    ''' Lists files as TFileInfo records; the download and remove methods below take plain file name
    ''' strings, which a caller would pick from this list.
    ''' </summary>
    Function GetFileList() As TFileInfo()
    ''' <summary>
    ''' Returns one part of a file per call; PartNo and PartSize are both sent each time and nothing
    ''' in the contract keeps them between calls, so the caller tracks which parts it has already
    ''' fetched.
    ''' </summary>
    Function DownloadFilePart(ByVal FileName As String, ByVal PartNo As Integer, ByVal PartSize As Integer) As Binary
    ''' <summary>
    ''' Returns the whole file in a single Binary, so unlike DownloadFilePart the full content is
    ''' carried in one response.
    ''' </summary>
    Function DownloadFile(ByVal FileName As String) As Binary
    ''' <summary>
    ''' As a Sub, removal reports no result; the only way a failure can reach the caller is as an
    ''' exception.
    ''' </summary>
    Sub RemoveFile(ByVal FileName As String)
    Function GetSystemVersion() As String
    ''' <summary>
    ''' Each license, cover and service provider check from here on is a separate parameterless call
    ''' returning a single value, so a client needing several of them makes one round trip per
    ''' value.
    ''' </summary>
    Function CheckProductIsActivate() As Boolean
    Function CheckProductRegisteredToCompanyName() As String
    Function CheckProductRegisteredToCompanyROC() As String
    Function CheckProductSerialKey() As String
    Function CheckProductActivationDate() As DateTime
    Function CheckProductExpiryDate() As DateTime
    Function CheckProductIsExpired() As Boolean
    Function CheckProductLicenseType() As String
    Function CheckProductLicenseUserCount() As Integer
    Function CheckProductAllow_Business_Intelligence() As Boolean
    Function CheckProductAllow_Promotion() As Boolean
    Function CheckProductIsBlock() As Boolean
    Function CheckProductBlockFromDate() As DateTime
    Function CheckProductBlockMessage() As String
    Function CheckCoverIsSubscribe() As Boolean
    Function CheckCoverSerialKey() As String
    Function CheckCoverActivateDate() As DateTime
    Function CheckCoverExpiryDate() As DateTime
    Function CheckCoverDaysToExpire() As Integer
    Function CheckCoverYearVersion() As Integer
    Function CheckServiceProviderName() As String
    Function CheckServiceProviderContactPerson() As String
    Function CheckServiceProviderTelephone() As String
    Function CheckServiceProviderFax() As String
    Function CheckServiceProviderEmail() As String
    Function CheckServiceProviderWebSite() As String
    Function CheckSmartAccWebSite() As String
    Function CheckCoverDateIsValid() As Boolean
    ''' <summary>
    ''' Returns an Integer code rather than a yes/no; CheckLicenseUserCount and
    ''' CheckLicenseExpiryDate beside it return the count and date as separate calls.
    ''' </summary>
    Function CheckLicense() As Integer
    Function CheckLicenseUserCount() As Integer
    Function CheckLicenseExpiryDate() As DateTime
    ''' <summary>
    ''' Returns TUserInfo records like GetLoggedUsers on the chat service, but through the data
    ''' service interface.
    ''' </summary>
    Function GetSessionUserList() As TUserInfo()
    ''' <summary>
    ''' Only a transaction ID is passed; the approval event interfaces carry an extra user ID, which
    ''' this call does not supply.
    ''' </summary>
    Sub SendRequestForApproval(ByVal aTransactionID As String)
    ''' <summary>
    ''' Takes the same single transaction ID as SendRequestForApproval and returns nothing; the
    ''' requestor ID carried by OnRespondApproval is not an argument here.
    ''' </summary>
    Sub SendRespondForApproval(ByVal aTransactionID As String)
End Interface

''' <summary>
''' Asynchronous interface for SmartIMSService
''' </summary>
Public Interface ISmartIMSService_Async
    Inherits IDataAbstractService_Async
    ''' <summary>
    ''' Carries the same three query arguments as CustomSQLGetData followed by the callback and
    ''' state; the Binary result comes only from EndCustomSQLGetData given this IAsyncResult.
    ''' </summary>
    Function BeginCustomSQLGetData(ByVal aSQLText As String, ByVal aIncludeSchema As Boolean, ByVal aMaxRecords As Integer, ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCustomSQLGetData(ByVal __AsyncResult As System.IAsyncResult) As Binary
    Function BeginCompressDataToFile(ByVal aSQLText As String, ByVal aFileName As String, ByVal aConnectionString As String, ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCompressDataToFile(ByVal __AsyncResult As System.IAsyncResult) As Boolean
    Function BeginCompressDataToRecord(ByVal aSQLText As String, ByVal aFileName As String, ByVal aFileSource As String, ByVal aConnectionString As String, ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCompressDataToRecord(ByVal __AsyncResult As System.IAsyncResult) As Boolean
    Function BeginCustomSQLExecuteCommand(ByVal aSQLText As String, ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCustomSQLExecuteCommand(ByVal __AsyncResult As System.IAsyncResult) As Integer
    Function BeginGetFileList(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndGetFileList(ByVal __AsyncResult As System.IAsyncResult) As TFileInfo()
    Function BeginDownloadFilePart(ByVal FileName As String, ByVal PartNo As Integer, ByVal PartSize As Integer, ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndDownloadFilePart(ByVal __AsyncResult As System.IAsyncResult) As Binary
    Function BeginDownloadFile(ByVal FileName As String, ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndDownloadFile(ByVal __AsyncResult As System.IAsyncResult) As Binary
    Function BeginRemoveFile(ByVal FileName As String, ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Sub EndRemoveFile(ByVal __AsyncResult As System.IAsyncResult)
    Function BeginGetSystemVersion(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndGetSystemVersion(ByVal __AsyncResult As System.IAsyncResult) As String
    Function BeginCheckProductIsActivate(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckProductIsActivate(ByVal __AsyncResult As System.IAsyncResult) As Boolean
    Function BeginCheckProductRegisteredToCompanyName(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckProductRegisteredToCompanyName(ByVal __AsyncResult As System.IAsyncResult) As String
    Function BeginCheckProductRegisteredToCompanyROC(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckProductRegisteredToCompanyROC(ByVal __AsyncResult As System.IAsyncResult) As String
    Function BeginCheckProductSerialKey(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckProductSerialKey(ByVal __AsyncResult As System.IAsyncResult) As String
    Function BeginCheckProductActivationDate(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckProductActivationDate(ByVal __AsyncResult As System.IAsyncResult) As DateTime
    Function BeginCheckProductExpiryDate(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckProductExpiryDate(ByVal __AsyncResult As System.IAsyncResult) As DateTime
    Function BeginCheckProductIsExpired(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckProductIsExpired(ByVal __AsyncResult As System.IAsyncResult) As Boolean
    Function BeginCheckProductLicenseType(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckProductLicenseType(ByVal __AsyncResult As System.IAsyncResult) As String
    Function BeginCheckProductLicenseUserCount(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckProductLicenseUserCount(ByVal __AsyncResult As System.IAsyncResult) As Integer
    Function BeginCheckProductAllow_Business_Intelligence(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckProductAllow_Business_Intelligence(ByVal __AsyncResult As System.IAsyncResult) As Boolean
    Function BeginCheckProductAllow_Promotion(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckProductAllow_Promotion(ByVal __AsyncResult As System.IAsyncResult) As Boolean
    Function BeginCheckProductIsBlock(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckProductIsBlock(ByVal __AsyncResult As System.IAsyncResult) As Boolean
    Function BeginCheckProductBlockFromDate(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckProductBlockFromDate(ByVal __AsyncResult As System.IAsyncResult) As DateTime
    Function BeginCheckProductBlockMessage(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckProductBlockMessage(ByVal __AsyncResult As System.IAsyncResult) As String
    Function BeginCheckCoverIsSubscribe(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckCoverIsSubscribe(ByVal __AsyncResult As System.IAsyncResult) As Boolean
    Function BeginCheckCoverSerialKey(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckCoverSerialKey(ByVal __AsyncResult As System.IAsyncResult) As String
    Function BeginCheckCoverActivateDate(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckCoverActivateDate(ByVal __AsyncResult As System.IAsyncResult) As DateTime
    Function BeginCheckCoverExpiryDate(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckCoverExpiryDate(ByVal __AsyncResult As System.IAsyncResult) As DateTime
    Function BeginCheckCoverDaysToExpire(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckCoverDaysToExpire(ByVal __AsyncResult As System.IAsyncResult) As Integer
    Function BeginCheckCoverYearVersion(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckCoverYearVersion(ByVal __AsyncResult As System.IAsyncResult) As Integer
    Function BeginCheckServiceProviderName(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckServiceProviderName(ByVal __AsyncResult As System.IAsyncResult) As String
    Function BeginCheckServiceProviderContactPerson(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckServiceProviderContactPerson(ByVal __AsyncResult As System.IAsyncResult) As String
    Function BeginCheckServiceProviderTelephone(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckServiceProviderTelephone(ByVal __AsyncResult As System.IAsyncResult) As String
    Function BeginCheckServiceProviderFax(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckServiceProviderFax(ByVal __AsyncResult As System.IAsyncResult) As String
    Function BeginCheckServiceProviderEmail(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckServiceProviderEmail(ByVal __AsyncResult As System.IAsyncResult) As String
    Function BeginCheckServiceProviderWebSite(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckServiceProviderWebSite(ByVal __AsyncResult As System.IAsyncResult) As String
    Function BeginCheckSmartAccWebSite(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckSmartAccWebSite(ByVal __AsyncResult As System.IAsyncResult) As String
    Function BeginCheckCoverDateIsValid(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckCoverDateIsValid(ByVal __AsyncResult As System.IAsyncResult) As Boolean
    Function BeginCheckLicense(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckLicense(ByVal __AsyncResult As System.IAsyncResult) As Integer
    Function BeginCheckLicenseUserCount(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckLicenseUserCount(ByVal __AsyncResult As System.IAsyncResult) As Integer
    Function BeginCheckLicenseExpiryDate(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndCheckLicenseExpiryDate(ByVal __AsyncResult As System.IAsyncResult) As DateTime
    Function BeginGetSessionUserList(ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndGetSessionUserList(ByVal __AsyncResult As System.IAsyncResult) As TUserInfo()
    Function BeginSendRequestForApproval(ByVal aTransactionID As String, ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Sub EndSendRequestForApproval(ByVal __AsyncResult As System.IAsyncResult)
    Function BeginSendRespondForApproval(ByVal aTransactionID As String, ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Sub EndSendRespondForApproval(ByVal __AsyncResult As System.IAsyncResult)
End Interface

''' <summary>
''' Interface for SmartMultiDBLoginService
''' </summary>
Public Interface ISmartMultiDBLoginService
    Inherits IMultiDbLoginServiceV5
    ''' <summary>
    ''' Adds one call to the inherited multi-database login contract: a connection name in, a
    ''' connection string out.
    ''' </summary>
    Function GetConnectionString(ByVal aConnectionName As String) As String
End Interface

''' <summary>
''' Asynchronous interface for SmartMultiDBLoginService
''' </summary>
Public Interface ISmartMultiDBLoginService_Async
    Inherits IMultiDbLoginServiceV5_Async
    ''' <summary>
    ''' Asynchronous pair for GetConnectionString; EndGetConnectionString must receive the
    ''' IAsyncResult from this call to yield the string.
    ''' </summary>
    Function BeginGetConnectionString(ByVal aConnectionName As String, ByVal __Callback As System.AsyncCallback, ByVal __UserData As Object) As System.IAsyncResult
    Function EndGetConnectionString(ByVal __AsyncResult As System.IAsyncResult) As String
End Interface

End Namespace
