' Gives the whole process access to a single SQL Server connection held in one shared instance.
' ReInitInstance builds that instance from a connection string and tries to open its connection
' straight away, after disposing the connection of any instance it replaces. The command methods
' then run on that connection as it is and never open it themselves. Counter and version values
' are read either directly on this connection or through SmartCommand and SmartSQLClientCommand
' objects. The version readers store their results on the shared SmartUpdaterInfo instance.
Imports System
Imports System.Windows.Forms
Imports RemObjects.SDK
Imports RemObjects.SDK.Server
Imports RemObjects.DataAbstract
Imports RemObjects.DataAbstract.Utils
Imports System.Data.SqlClient
Imports System.Data.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports SmartAccLibrary
Imports System.Data
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb


Public Class SmartSQLClient

    ''' <summary>
    ''' Holds the one shared instance. ReInitInstance replaces it outright, so a reference kept from
    ''' an earlier Instance call can point at a disposed connection.
    ''' </summary>
    Private Shared FInstance As SmartSQLClient

    Private FSmartSQLClientConnectionString As String
    Private FSmartSQLClientConnection As SqlConnection
    Private FSmartSQLClientCommand As SqlCommand
    Private FSmartSQLClientTransaction As SqlTransaction
    Private FSmartSQLClientDataAdapter As SqlDataAdapter

    Public Shadows Property SmartSQLClientConnectionString() As String
        Get
            Return FSmartSQLClientConnectionString
        End Get

        Set(ByVal Value As String)
            FSmartSQLClientConnectionString = Value
        End Set
    End Property

    Public Shadows Property SmartSQLClientConnection() As SqlConnection
        Get
            Return FSmartSQLClientConnection
        End Get

        Set(ByVal Value As SqlConnection)
            FSmartSQLClientConnection = Value
        End Set
    End Property

    ''' <summary>
    ''' Leaves the connection Nothing, so an instance built this way cannot run commands until
    ''' ReInitInstance supplies a connection string.
    ''' </summary>
    Private Sub New()
        ' Private constructor
        FSmartSQLClientTransaction = Nothing
    End Sub

    Private Sub New(ByVal strConnectionString As String)
        ' Private constructor
        FSmartSQLClientTransaction = Nothing

        FSmartSQLClientConnectionString = strConnectionString
        FSmartSQLClientConnection = New SqlConnection(SmartSQLClientConnectionString)

        ' Opening here leaves the connection open for the command methods. If the open fails, the
        ' failure is swallowed and only shows up when the first command runs.
        TestConnection()
    End Sub

    Public Shared Function Instance() As SmartSQLClient

        ' Creates the connectionless instance only when none exists yet. ReInitInstance is what
        ' gives the instance a working connection.
        If FInstance Is Nothing Then
            FInstance = New SmartSQLClient()
        End If

        Return FInstance

    End Function

    Public Shared Sub ReInitInstance(ByVal strConnectionString As String)
        ' The previous instance's connection is closed; callers reach the new one through Instance.
        If FInstance IsNot Nothing AndAlso FInstance.SmartSQLClientConnection IsNot Nothing Then FInstance.SmartSQLClientConnection.Dispose()
        FInstance = New SmartSQLClient(strConnectionString)
    End Sub

    Public Shared Sub ReInitInstance()
        ' Rebuilds the instance from the embedded database's POS connection string.
        ReInitInstance(SmartClientEmbeddedDB.Instance().POSDatabaseConnectionString)
    End Sub

    Public Function TestConnection() As Boolean
        Dim blnTestConnection As Boolean = False

        Try
            ' Closing first makes this a full reopen, since Close on an already closed connection
            ' does nothing. On success the connection stays open for later commands.
            SmartSQLClientConnection.Close()
            SmartSQLClientConnection.Open()
            blnTestConnection = True
        Catch ex As Exception
            blnTestConnection = False
        End Try

        Return blnTestConnection
    End Function

    Public Function CheckConnectionIsOpen() As Boolean
        CheckConnectionIsOpen = False

        Dim cnTest As SqlConnection

        ' Probes with a separate, short-lived connection built from the embedded database string,
        ' not with this instance's connection. The result therefore says nothing about whether
        ' SmartSQLClientConnection itself is open.
        cnTest = New SqlConnection(SmartClientEmbeddedDB.Instance().POSDatabaseConnectionString)

        Try
            cnTest.Open()

            CheckConnectionIsOpen = True
        Catch ex As Exception
            CheckConnectionIsOpen = False
        Finally
            cnTest.Close()
            cnTest.Dispose()
        End Try
    End Function

    Public Function ExecuteNonQuery(ByVal SQL As String) As SmartAccErrMsgList
        ' Errors are returned, not thrown. An empty list means the statement ran; otherwise the
        ' list holds the exception text.
        ExecuteNonQuery = New SmartAccErrMsgList
        Try
            Using cmd As New SqlCommand
                cmd.Connection = Me.SmartSQLClientConnection
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            ExecuteNonQuery.Add(ex.ToString)
        End Try
    End Function


    Public Function ExecuteNonQuery(ByVal cmd As SqlCommand) As SmartAccErrMsgList
        ExecuteNonQuery = New SmartAccErrMsgList
        Try
            ' The caller's command is pointed at the shared connection, and the caller keeps
            ' ownership of the command, including disposing it.
            cmd.Connection = Me.SmartSQLClientConnection
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ExecuteNonQuery.Add(ex.ToString)
        End Try
    End Function

    Public Function ExecuteDataTable(ByVal strSQL As String) As DataTable
        Using ds As New DataSet
            Using cmd As New SqlCommand
                cmd.Connection = Me.SmartSQLClientConnection
                ' CommandTimeout is in seconds, so 6000 allows 100 minutes. Exceptions are not
                ' caught here and reach the caller.
                cmd.CommandTimeout = 6000
                cmd.CommandText = strSQL
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(ds)
                End Using
            End Using
            ' Only the first result set is returned; any further tables filled into the DataSet
            ' are not.
            Return ds.Tables(0)
        End Using
    End Function

    Public Function GetPOSCounterDownload() As String
        Using cmd As New SqlCommand
            cmd.Connection = Me.SmartSQLClientConnection
            cmd.CommandText = "Select * From acutildual NOLOCK"
            ' ExecuteScalar gives the first column of the first row, converted to String on
            ' return, or Nothing when no row comes back.
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Function GetPOSCounterUpload() As String
        Using cmd As New SqlCommand
            cmd.Connection = Me.SmartSQLClientConnection
            cmd.CommandText = "Select UpCounter From SysSetting WITH (NOLOCK)"
            ' GetPOSCounterCompanyUpload also uses UpCounter as the location ID.
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Function GetPOSCounterCompanyUpload() As String
        Dim cmdGetPOSCounterCompanyUpload As SmartCommand
        Dim dtPOSCounterCompanyUpload As DataTable
        Dim mi_objErrMsgList As SmartAccErrMsgList = New SmartAccErrMsgList

        cmdGetPOSCounterCompanyUpload = New SmartCommand("Select AcCompanyID From AcLocation WITH (NOLOCK) WHERE AcLocationID = @AcLocationID#s")
        ' The location ID comes from GetPOSCounterUpload on this instance's connection, while the
        ' lookup itself runs through SmartCommand.
        cmdGetPOSCounterCompanyUpload.SetParameter("AcLocationID", GetPOSCounterUpload)
        dtPOSCounterCompanyUpload = cmdGetPOSCounterCompanyUpload.ExecuteDataTable(mi_objErrMsgList)
        ' Rows(0) throws when no AcLocation row matches the location ID. Execution errors go only
        ' into the local list and are not passed back.
        GetPOSCounterCompanyUpload = cmdGetPOSCounterCompanyUpload.ExecuteDataTable(mi_objErrMsgList).Rows(0).Item(0).ToString
    End Function

    Public Sub GetSmartSQLSysParam()
        Dim cmdSmartSQLSysParam As SmartSQLClientCommand
        Dim dtSmartSQLSysParam As DataTable
        Dim mi_objErrMsgList As SmartAccErrMsgList

        cmdSmartSQLSysParam = New SmartSQLClientCommand("Select ParamDataBaseValue + ' Build ' + BuildNumber AS SmartSQLVersion, iCenterClientSocketCompatibleVersion From SysParam NOLOCK")
        mi_objErrMsgList = New SmartAccErrMsgList
        dtSmartSQLSysParam = cmdSmartSQLSysParam.ExecuteDataTable(mi_objErrMsgList)
        ' A query error or an empty SysParam result blanks both version fields, so values from an
        ' earlier call never remain.
        If mi_objErrMsgList.Count > 0 Then
            SmartUpdaterInfo.Instance().SmartSQLVersion = ""
            SmartUpdaterInfo.Instance().SmartSQLSocketCompatibleVersion = ""
        Else
            If dtSmartSQLSysParam.Rows.Count > 0 Then
                SmartUpdaterInfo.Instance().SmartSQLVersion = dtSmartSQLSysParam.Rows(0).Item("SmartSQLVersion").ToString
                SmartUpdaterInfo.Instance().SmartSQLSocketCompatibleVersion = dtSmartSQLSysParam.Rows(0).Item("iCenterClientSocketCompatibleVersion").ToString
            Else
                SmartUpdaterInfo.Instance().SmartSQLVersion = ""
                SmartUpdaterInfo.Instance().SmartSQLSocketCompatibleVersion = ""
            End If
        End If
    End Sub

    Public Sub GetiCenterAcSystem()
        Dim cmdiCenterAcSystem As SmartCommand
        Dim dtiCenterAcSystem As DataTable
        Dim mi_objErrMsgList As SmartAccErrMsgList

        cmdiCenterAcSystem = New SmartCommand("Select SystemVersion + ' Build ' + SystemBuildNumber AS iCenterVersion, SmartSQLClientSocketCompatibleVersion From AcSystem NOLOCK")
        mi_objErrMsgList = New SmartAccErrMsgList
        dtiCenterAcSystem = cmdiCenterAcSystem.ExecuteDataTable(mi_objErrMsgList)
        ' A query error blanks both fields, but an empty AcSystem result leaves whatever values
        ' SmartUpdaterInfo already held.
        If mi_objErrMsgList.Count > 0 Then
            SmartUpdaterInfo.Instance().iCenterVersion = ""
            SmartUpdaterInfo.Instance().iCenterSocketCompatibleVersion = ""
        Else
            If dtiCenterAcSystem.Rows.Count > 0 Then
                SmartUpdaterInfo.Instance().iCenterVersion = dtiCenterAcSystem.Rows(0).Item("iCenterVersion")
                SmartUpdaterInfo.Instance().iCenterSocketCompatibleVersion = dtiCenterAcSystem.Rows(0).Item("SmartSQLClientSocketCompatibleVersion")
            End If
        End If
    End Sub

End Class
