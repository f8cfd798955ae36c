' Two helpers for client synchronization. SmartSync is a base class whose lookups read this
' client's sync records through SmartCommand, keyed by the socket ID from the
' SmartClientEmbeddedDB singleton. They return the last sync date for a sync type and the owning
' company ID, and subclasses call them while building their own sync scripts. SmartSyncManager
' holds sync settings as plain properties and turns its method and status enums into display text.
' Its DoIt runs a before step and then an after step.
Imports SmartIBankSQLClientSocket.SmartSyncControl

Public Class SmartSync
    ''' <summary>
    ''' Set by subclass constructors; nothing in SmartSync reads it.
    ''' </summary>
    Protected FIsFreshDownloadAll As Boolean = False

    Public Property IsFreshDownloadAll() As Boolean
        Get
            Return FIsFreshDownloadAll
        End Get
        Set(value As Boolean)
            FIsFreshDownloadAll = value
        End Set
    End Property

    Protected FdtServerData As DataTable

    Public Property dtServerData() As DataTable
        Get
            Return FdtServerData
        End Get
        Set(value As DataTable)
            FdtServerData = value
        End Set
    End Property
    ''' <summary>
    ''' Read from the embedded DB singleton on every access, so each query uses whatever ID the
    ''' singleton holds at that moment.
    ''' </summary>
    Public ReadOnly Property AcClientSocketID() As String
        Get
            Return SmartClientEmbeddedDB.Instance().AcClientSocketID
        End Get
    End Property

    ''' <summary>
    ''' Returns the stored SyncDate for this client and sync type. When that SyncDate is NULL, the
    ''' query returns the current server time minus 99 years, so a later CreateDate &gt;
    ''' LastSyncDate filter matches practically every record. If no row matches at all, Rows(0)
    ''' throws because the result table is empty.
    ''' </summary>
    Public Function GetLastSyncDateByType(enumSyncID As SmartSyncControl.AcClientSocketSyncIDEnum) As DateTime
        Dim cmd As New SmartCommand("Select IsNull(SyncDate,DateAdd(yyyy,-99,GetDate())) As SyncDate From AcClientSocketSQLSyncAs WITH (NOLOCK) " &
                                    "WHERE AcClientSocketSQLID = @AcClientSocketSQLID#s AND AcClientSocketSQLSyncID = @AcClientSocketSQLSyncID#s")
        cmd.SetParameter("AcClientSocketSQLID", AcClientSocketID)
        ' The enum's name, not its number, is the key in AcClientSocketSQLSyncID; for example
        ' PaymentVoucher is sent as the text PaymentVoucher.
        cmd.SetParameter("AcClientSocketSQLSyncID", enumSyncID.ToString())

        Dim eRsc As New SmartAccErrMsgList

        Return CType(cmd.ExecuteDataTable(eRsc).Rows(0)("SyncDate"), DateTime)
    End Function

    ''' <summary>
    ''' Looks up AcCompanyID on this client's AcClientSocketSQL row and reads the first row, so it
    ''' throws when no row exists for the socket ID.
    ''' </summary>
    Public Function GetCompanyID() As String
        Dim cmd As New SmartCommand("Select AcCompanyID " &
                                    "FROM AcClientSocketSQL WITH (NOLOCK) " &
                                    "WHERE AcClientSocketSQLID= @AcClientSocketSQLID#s ")
        cmd.SetParameter("AcClientSocketSQLID", AcClientSocketID)

        Dim eRsc As New SmartAccErrMsgList

        Return CType(cmd.ExecuteDataTable(eRsc).Rows(0)("AcCompanyID"), String)
    End Function


End Class

Public Class SmartSyncManager
    Public Enum SynchronizeMethodEnum
        ManualDownload = 1
        ManualUpload = 2
        Automatic = 3
    End Enum

    Public Enum SynchronizeStatusEnum
        Processing = 1
        Success = 2
        Failure = 3
    End Enum
    Private FTransactionID As String
    Private FIsDownloadAll As Boolean
    Private FIsAutoSync As Boolean
    Private FAutoSyncInMinute As Double
    ''' <summary>
    ''' Method and status are kept as text; the shared name functions below produce such text from
    ''' the enums.
    ''' </summary>
    Private FSynchronizeMethod As String
    Private FSynchronizeStatus As String

    Public Property IsDownloadAll() As Boolean
        Get
            Return FIsDownloadAll
        End Get
        Set(ByVal value As Boolean)
            FIsDownloadAll = value
        End Set
    End Property

    Public Property IsAutoSync() As Boolean
        Get
            Return FIsAutoSync
        End Get
        Set(ByVal value As Boolean)
            FIsAutoSync = value
        End Set
    End Property

    Public Property AutoSyncInMinute() As Double
        Get
            Return FAutoSyncInMinute
        End Get
        Set(ByVal value As Double)
            FAutoSyncInMinute = value
        End Set
    End Property

    Public Property SynchronizeMethod() As String
        Get
            Return FSynchronizeMethod
        End Get
        Set(ByVal value As String)
            FSynchronizeMethod = value
        End Set
    End Property

    Public Property SynchronizeStatus() As String
        Get
            Return FSynchronizeStatus
        End Get
        Set(ByVal value As String)
            FSynchronizeStatus = value
        End Set
    End Property

    Public Property TransactionID() As String
        Get
            Return FTransactionID
        End Get
        Set(ByVal value As String)
            FTransactionID = value
        End Set
    End Property

    ''' <summary>
    ''' Maps a status to its display text; any value outside the enum, such as 0, falls back to
    ''' "Processing".
    ''' </summary>
    Public Shared Function GetSynchronizeStatusName(enumSynchronizeStatus As SynchronizeStatusEnum) As String
        Select Case enumSynchronizeStatus
            Case SynchronizeStatusEnum.Processing
                Return "Processing"
            Case SynchronizeStatusEnum.Success
                Return "Success"
            Case SynchronizeStatusEnum.Failure
                Return "Failure"
            Case Else
                Return "Processing"
        End Select
    End Function

    ''' <summary>
    ''' Same pattern for methods: any undefined value, such as 0, maps to "Automatic".
    ''' </summary>
    Public Shared Function GetSynchronizeMethodName(enumSynchronizeMethod As SynchronizeMethodEnum) As String
        Select Case enumSynchronizeMethod
            Case SynchronizeMethodEnum.ManualDownload
                Return "Manual Download"
            Case SynchronizeMethodEnum.ManualUpload
                Return "Manual Upload"
            Case SynchronizeMethodEnum.Automatic
                Return "Automatic"
            Case Else
                Return "Automatic"
        End Select
    End Function

    Private Sub BeforeDoIt()

    End Sub

    ''' <summary>
    ''' Runs BeforeDoIt first and AfterDoIt second; AfterDoIt is public and can also be called on
    ''' its own.
    ''' </summary>
    Public Sub DoIt()
        Me.BeforeDoIt()
        Me.AfterDoIt()
    End Sub

    Public Sub AfterDoIt()

    End Sub

End Class
