Imports SmartIBankSQLClientSocket.SmartIMSLibrary
''' <summary>
''' Shares one remote-service setup per process: a channel, binary message, remote service, streamer
''' and adapter, plus two service proxies built over the same message and channel. Both constructors
''' are Protected, so callers go through Instance or ResetInstance.
''' </summary>
Public Class SmartConnectionLib

    ''' <summary>
    ''' Created on first use by Instance or ResetInstance, and kept for the rest of the process once
    ''' set.
    ''' </summary>
    Private Shared FInstance As SmartConnectionLib
    Private FServerURL As String
    Private FServiceName As String
    Private FSmartRemoteService As RemObjects.SDK.RemoteService
    ''' <summary>
    ''' Unlike the other fields this is Shared; each constructor replaces it, and ResetInstance
    ''' retargets it in place.
    ''' </summary>
    Private Shared FSmartClientChannel As RemObjects.SDK.IpHttpClientChannel
    Private FSmartMessage As RemObjects.SDK.BinMessage
    Private FSmartBinDataStreamer As RemObjects.DataAbstract.Bin2DataStreamer
    Private FSmartRemoteAdapter As RemObjects.DataAbstract.RemoteDataAdapter
    ''' <summary>
    ''' Proxy used by DBGetTableFromSQL and DBExecuteSQL to send SQL text to the service.
    ''' </summary>
    Private FSmartDynamicSQL As ISmartIMSService
    Private FSmartLoginService As ISmartMultiDBLoginService
    Private FSmartUserInfo As RemObjects.DataAbstract.Server.UserInfo

    Public Property ServerURL() As String
        Get
            Return FServerURL
        End Get
        Set(ByVal value As String)
            FServerURL = value
        End Set
    End Property

    Public Property ServiceName() As String
        Get
            Return FServiceName
        End Get
        Set(ByVal value As String)
            FServiceName = value
        End Set
    End Property

    Public Property SmartLoginService() As ISmartMultiDBLoginService
        Get
            Return FSmartLoginService
        End Get
        Set(ByVal value As ISmartMultiDBLoginService)
            FSmartLoginService = value
        End Set
    End Property

    Public Property SmartUserInfo() As RemObjects.DataAbstract.Server.UserInfo
        Get
            Return FSmartUserInfo
        End Get
        Set(ByVal value As RemObjects.DataAbstract.Server.UserInfo)
            FSmartUserInfo = value
        End Set
    End Property


    Public Property SmartRemoteService() As RemObjects.SDK.RemoteService
        Get
            Return FSmartRemoteService
        End Get
        Set(ByVal value As RemObjects.SDK.RemoteService)
            FSmartRemoteService = value
        End Set
    End Property

    Public Shared Property SmartClientChannel() As RemObjects.SDK.IpHttpClientChannel
        Get
            Return FSmartClientChannel
        End Get
        Set(ByVal value As RemObjects.SDK.IpHttpClientChannel)
            FSmartClientChannel = value
        End Set
    End Property

    Public Property SmartBinDataStreamer() As RemObjects.DataAbstract.Bin2DataStreamer
        Get
            Return FSmartBinDataStreamer
        End Get
        Set(ByVal value As RemObjects.DataAbstract.Bin2DataStreamer)
            FSmartBinDataStreamer = value
        End Set
    End Property

    Public Property SmartMessage() As RemObjects.SDK.BinMessage
        Get
            Return FSmartMessage
        End Get
        Set(ByVal value As RemObjects.SDK.BinMessage)
            FSmartMessage = value
        End Set
    End Property


    Public Property SmartRemoteDataAdapter() As RemObjects.DataAbstract.RemoteDataAdapter
        Get
            Return FSmartRemoteAdapter
        End Get
        Set(ByVal value As RemObjects.DataAbstract.RemoteDataAdapter)
            FSmartRemoteAdapter = value
        End Set
    End Property

    Public Property SmartDynamicSQL() As ISmartIMSService
        Get
            Return FSmartDynamicSQL
        End Get
        Set(ByVal value As ISmartIMSService)
            FSmartDynamicSQL = value
        End Set
    End Property

    Protected Sub New()

        ' A new instance holds Nothing here, and VB's = treats Nothing as equal to String.Empty,
        ' so the built-in default URL and service name are applied.
        If Me.ServerURL = String.Empty Then
            Me.ServerURL = "http://127.0.0.1:8000/bin"
        End If

        If Me.ServiceName = String.Empty Then
            Me.ServiceName = "SmartIMSService"
        End If
        FSmartRemoteService = New RemObjects.SDK.RemoteService
        FSmartClientChannel = New RemObjects.SDK.IpHttpClientChannel
        FSmartMessage = New RemObjects.SDK.BinMessage
        FSmartBinDataStreamer = New RemObjects.DataAbstract.Bin2DataStreamer
        FSmartRemoteAdapter = New RemObjects.DataAbstract.RemoteDataAdapter

        With FSmartClientChannel
            .TargetUrl = ServerURL
            .UseConnectionPooling = True
            ' The channel reuses pooled connections and gets a timeout value of 600.
            .Timeout = 600
        End With

        With FSmartMessage
            .UseCompression = True
            .EnforceMaxMessageSize = False
            ' 1024 * 1024 * 500 = 524,288,000 bytes (500 MiB), used for both the compressed and
            ' decompressed size limits.
            .MaxDecompressedMessageSize = 1024 * 1024 * 500
            .MaxMessageSize = 1024 * 1024 * 500
        End With

        ' The remote service ties the service name to the channel and message, and the adapter
        ' below sends its requests through this remote service.
        With FSmartRemoteService
            .ServiceName = ServiceName
            .Channel = FSmartClientChannel
            .Message = FSmartMessage
        End With


        With FSmartRemoteAdapter
            .RemoteService = FSmartRemoteService
            .DataStreamer = FSmartBinDataStreamer
            .DynamicSelect = True
        End With
        ' Both proxies are created over the same message and channel objects configured above.
        ' ResetInstance changes that channel's TargetUrl rather than rebuilding the proxies.
        Me.FSmartDynamicSQL = CoSmartIMSService.Create(FSmartMessage, FSmartClientChannel)
        FSmartLoginService = CoSmartMultiDBLoginService.Create(SmartMessage, SmartClientChannel)

    End Sub

    ''' <summary>
    ''' Same wiring as the parameterless constructor, but it takes the URL and service name as
    ''' given, with no defaults.
    ''' </summary>
    Protected Sub New(ByVal sTargetURL As String, ByVal sServiceName As String)
        Me.ServerURL = sTargetURL
        Me.ServiceName = sServiceName
        FSmartRemoteService = New RemObjects.SDK.RemoteService
        FSmartClientChannel = New RemObjects.SDK.IpHttpClientChannel
        FSmartMessage = New RemObjects.SDK.BinMessage
        FSmartBinDataStreamer = New RemObjects.DataAbstract.Bin2DataStreamer
        FSmartRemoteAdapter = New RemObjects.DataAbstract.RemoteDataAdapter

        With FSmartClientChannel
            .TargetUrl = ServerURL
            .UseConnectionPooling = True
            .Timeout = 600
        End With

        With FSmartMessage
            .UseCompression = True
            .EnforceMaxMessageSize = False
            .MaxDecompressedMessageSize = 1024 * 1024 * 500
            .MaxMessageSize = 1024 * 1024 * 500
        End With

        With FSmartRemoteService
            .ServiceName = ServiceName
            .Channel = FSmartClientChannel
            .Message = FSmartMessage
        End With

        With FSmartRemoteAdapter
            .RemoteService = FSmartRemoteService
            .DataStreamer = FSmartBinDataStreamer
            .DynamicSelect = True
        End With
        Me.FSmartDynamicSQL = CoSmartIMSService.Create(FSmartMessage, FSmartClientChannel)
        FSmartLoginService = CoSmartMultiDBLoginService.Create(SmartMessage, SmartClientChannel)

    End Sub

    ''' <summary>
    ''' The first call builds the instance with the parameterless constructor, so defaults apply
    ''' unless ResetInstance ran earlier.
    ''' </summary>
    Public Shared Function Instance() As SmartConnectionLib
        If (FInstance Is Nothing) Then
            FInstance = New SmartConnectionLib
        End If
        Return FInstance
    End Function

    ''' <summary>
    ''' If no instance exists, this builds one with the given values. Otherwise it updates the
    ''' channel's TargetUrl, the stored URL and service name, and the remote service's ServiceName,
    ''' and keeps the existing message, adapter and proxies.
    ''' </summary>
    Public Shared Function ResetInstance(ByVal sTargetURL As String, ByVal sServiceName As String) As SmartConnectionLib

        If FInstance Is Nothing Then
            FInstance = New SmartConnectionLib(sTargetURL, sServiceName)
        Else
            With FSmartClientChannel
                .TargetUrl = sTargetURL
            End With
            FInstance.ServerURL = sTargetURL
            FInstance.ServiceName = sServiceName
            FInstance.FSmartRemoteService.ServiceName = sServiceName
        End If
        Return FInstance

    End Function


    ''' <summary>
    ''' The service returns a binary block; the streamer reads the table named SQLResult from it
    ''' into a new table named sTableName. iMaxRecords defaults to -1 and is passed through
    ''' unchanged.
    ''' </summary>
    Public Function DBGetTableFromSQL(ByVal sTableName As String, ByVal sSQL As String, ByRef eRsc As SmartAccErrMsgList, Optional ByVal iMaxRecords As Integer = -1) As System.Data.DataTable
        Dim dtResultData As System.Data.DataTable = New System.Data.DataTable(sTableName)
        Dim bnData As RemObjects.SDK.Types.Binary

        Try

            bnData = SmartDynamicSQL.CustomSQLGetData(sSQL, True, iMaxRecords)
            FSmartBinDataStreamer.ReadDataTable(bnData, "SQLResult", dtResultData, True, True)
        Catch ex As Exception
            ' Errors are appended to the caller's list instead of being thrown, and the table
            ' created above is returned even after a failure.
            eRsc.Add("DBGetTableFromSQL Exception with message: " + ex.Message())
        End Try

        Return dtResultData
    End Function

    ''' <summary>
    ''' Returns the integer the service reports for the command, or 0 when an exception is caught,
    ''' since iResultData keeps its default.
    ''' </summary>
    Public Function DBExecuteSQL(ByVal sSQL As String, ByRef eRsc As SmartAccErrMsgList) As Integer
        Dim iResultData As Integer

        Try

            iResultData = SmartDynamicSQL.CustomSQLExecuteCommand(sSQL)

        Catch ex As Exception
            eRsc.Add("DBExecuteSQL Exception with message: " + ex.Message())
        End Try

        Return iResultData
    End Function

End Class
