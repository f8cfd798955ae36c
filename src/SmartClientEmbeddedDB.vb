''' <summary>
''' Keeps the client's saved login, client socket, server connection and POS database settings in an
''' XML DataSet file, and exposes them as properties on one shared object. Instance creates that
''' object on first use. RefreshProperty copies the first row of the AcApplication and
''' AcServerConnection tables into the properties. Each WriteProperty method and
''' UpdateSmartUpdaterPath rereads the file, edits that first row and rewrites the whole file, but
''' leaves the properties alone, so new values show only after RefreshProperty runs again. Passwords
''' and the POS connection string go through ProtectSetting on the way to disk and UnprotectSetting
''' on the way back.
''' </summary>
Public Class SmartClientEmbeddedDB

    ''' <summary>
    ''' Filled lazily by Instance and then returned to every caller, so all callers read and write
    ''' the same property values.
    ''' </summary>
    Private Shared FInstance As SmartClientEmbeddedDB

    ''' <summary>
    ''' Defaults to the application's own folder, so an install in C:\App reads and writes
    ''' C:\App\SmartIBankSQLClientSocket.dat; every method takes the path from the shared instance
    ''' at the moment it runs.
    ''' </summary>
    Private FDatasetFile As String = String.Format("{0}\{1}{2}", My.Application.Info.DirectoryPath, "SmartIBankSQLClientSocket", ".dat")
    Property DatasetFile() As String
        Get
            Return FDatasetFile
        End Get
        Set(ByVal Value As String)
            FDatasetFile = Value
        End Set
    End Property

    Private FLastAcServerConnectionName As String
    Property LastAcServerConnectionName() As String
        Get
            Return FLastAcServerConnectionName
        End Get
        Set(ByVal Value As String)
            FLastAcServerConnectionName = Value
        End Set
    End Property

    Private FIsRememberLastLogin As Boolean
    Property IsRememberLastLogin() As Boolean
        Get
            Return FIsRememberLastLogin
        End Get
        Set(ByVal Value As Boolean)
            FIsRememberLastLogin = Value
        End Set
    End Property

    Private FLastUserName As String
    Property LastUserName() As String
        Get
            Return FLastUserName
        End Get
        Set(ByVal Value As String)
            FLastUserName = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds the unprotected text in memory; only the copy written to the file is protected.
    ''' </summary>
    Private FLastPassword As String
    Property LastPassword() As String
        Get
            Return FLastPassword
        End Get
        Set(ByVal Value As String)
            FLastPassword = Value
        End Set
    End Property

    Private FLastDatabaseName As String
    Property LastDatabaseName() As String
        Get
            Return FLastDatabaseName
        End Get
        Set(ByVal Value As String)
            FLastDatabaseName = Value
        End Set
    End Property

    Private FAcClientSocketID As String
    Property AcClientSocketID() As String
        Get
            Return FAcClientSocketID
        End Get
        Set(ByVal Value As String)
            FAcClientSocketID = Value
        End Set
    End Property

    Private FPOSDatabaseInstance As String
    Property POSDatabaseInstance() As String
        Get
            Return FPOSDatabaseInstance
        End Get
        Set(ByVal Value As String)
            FPOSDatabaseInstance = Value
        End Set
    End Property

    Private FPOSDatabaseName As String
    Property POSDatabaseName() As String
        Get
            Return FPOSDatabaseName
        End Get
        Set(ByVal Value As String)
            FPOSDatabaseName = Value
        End Set
    End Property

    Private FPOSDatabaseUserName As String
    Property POSDatabaseUserName() As String
        Get
            Return FPOSDatabaseUserName
        End Get
        Set(ByVal Value As String)
            FPOSDatabaseUserName = Value
        End Set
    End Property

    Private FPOSDatabasePassword As String
    Property POSDatabasePassword() As String
        Get
            Return FPOSDatabasePassword
        End Get
        Set(ByVal Value As String)
            FPOSDatabasePassword = Value
        End Set
    End Property

    ''' <summary>
    ''' Like the download and auto-sync settings below, this flag is kept as the raw text from the
    ''' file and is not parsed into a Boolean.
    ''' </summary>
    Private FPOSDatabaseIsIntegratedSecurity As String
    Property POSDatabaseIsIntegratedSecurity() As String
        Get
            Return FPOSDatabaseIsIntegratedSecurity
        End Get
        Set(ByVal Value As String)
            FPOSDatabaseIsIntegratedSecurity = Value
        End Set
    End Property

    Private FPOSDatabaseConnectionString As String
    Property POSDatabaseConnectionString() As String
        Get
            Return FPOSDatabaseConnectionString
        End Get
        Set(ByVal Value As String)
            FPOSDatabaseConnectionString = Value
        End Set
    End Property

    Private FPOSDatabaseDownloadAll As String
    Property POSDatabaseDownloadAll() As String
        Get
            Return FPOSDatabaseDownloadAll
        End Get
        Set(ByVal Value As String)
            FPOSDatabaseDownloadAll = Value
        End Set
    End Property

    Private FPOSDatabaseAutoSync As String
    Property POSDatabaseAutoSync() As String
        Get
            Return FPOSDatabaseAutoSync
        End Get
        Set(ByVal Value As String)
            FPOSDatabaseAutoSync = Value
        End Set
    End Property

    ''' <summary>
    ''' The only numeric setting from the AcApplication table; RefreshProperty converts it from the
    ''' file's text.
    ''' </summary>
    Private FPOSDatabaseAutoSyncInMinute As Double
    Property POSDatabaseAutoSyncInMinute() As Double
        Get
            Return FPOSDatabaseAutoSyncInMinute
        End Get
        Set(ByVal Value As Double)
            FPOSDatabaseAutoSyncInMinute = Value
        End Set
    End Property

    Private FAcClientSocketDescription As String
    Property AcClientSocketDescription() As String
        Get
            Return FAcClientSocketDescription
        End Get
        Set(ByVal Value As String)
            FAcClientSocketDescription = Value
        End Set
    End Property

    Private FTerminalID As String
    Property TerminalID() As String
        Get
            Return FTerminalID
        End Get
        Set(ByVal Value As String)
            FTerminalID = Value
        End Set
    End Property

    Private FAcCompanyID As String
    Property AcCompanyID() As String
        Get
            Return FAcCompanyID
        End Get
        Set(ByVal Value As String)
            FAcCompanyID = Value
        End Set
    End Property

    Private FAcServerConnectionName As String
    Property AcServerConnectionName() As String
        Get
            Return FAcServerConnectionName
        End Get
        Set(ByVal Value As String)
            FAcServerConnectionName = Value
        End Set
    End Property

    Private FAcServerIPHost As String
    Property AcServerIPHost() As String
        Get
            Return FAcServerIPHost
        End Get
        Set(ByVal Value As String)
            FAcServerIPHost = Value
        End Set
    End Property

    Private FAcServerPort As String
    Property AcServerPort() As String
        Get
            Return FAcServerPort
        End Get
        Set(ByVal Value As String)
            FAcServerPort = Value
        End Set
    End Property

    ''' <summary>
    ''' The field is an Integer behind a String property, so Visual Basic converts in both
    ''' directions: a setter value of "7" is stored as 7 and read back as "7", while a non-numeric
    ''' string throws on set.
    ''' </summary>
    Private FAcServerSequenceNo As Integer
    Property AcServerSequenceNo() As String
        Get
            Return FAcServerSequenceNo
        End Get
        Set(ByVal Value As String)
            FAcServerSequenceNo = Value
        End Set
    End Property

    Private FAcServerProtocol As String

    Property AcServerProtocol() As String
        Get
            Return FAcServerProtocol
        End Get
        Set(ByVal Value As String)
            FAcServerProtocol = Value
        End Set
    End Property

    ''' <summary>
    ''' Being Protected, the constructor can't be called from outside the class or its subclasses,
    ''' which leaves Instance as the usual way to get the object.
    ''' </summary>
    Protected Sub New()
        MyBase.New()
    End Sub

    Public Shared Function Instance() As SmartClientEmbeddedDB
        If FInstance Is Nothing Then FInstance = New SmartClientEmbeddedDB
        Return FInstance
    End Function

    ''' <summary>
    ''' The passwords, and the connection string that holds one, are kept in the .dat protected for
    ''' the current user. A value that does not unprotect, such as one written as plain text, is
    ''' read as it stands.
    ''' </summary>
    Private Shared Function ProtectSetting(ByVal sValue As String) As String
        ' The protected bytes are Base64-encoded so they fit in an XML text element; with
        ' CurrentUser scope, only the same Windows user can turn them back into the UTF-8 text.
        Return Convert.ToBase64String(System.Security.Cryptography.ProtectedData.Protect(System.Text.Encoding.UTF8.GetBytes(sValue), Nothing, System.Security.Cryptography.DataProtectionScope.CurrentUser))
    End Function

    Private Shared Function UnprotectSetting(ByVal sValue As String) As String
        Try
            ' Reverses ProtectSetting: Base64 decode, unprotect under the current user, then UTF-8
            ' decode.
            Return System.Text.Encoding.UTF8.GetString(System.Security.Cryptography.ProtectedData.Unprotect(Convert.FromBase64String(sValue), Nothing, System.Security.Cryptography.DataProtectionScope.CurrentUser))
        Catch ex As Exception
            ' Text that isn't Base64 or won't unprotect makes one of the calls above throw, and
            ' the value passes through unchanged; the same happens for a value protected by a
            ' different Windows user.
            Return sValue
        End Try
    End Function

    Public Sub RefreshProperty()
        Dim oDS As DataSet = New DataSet
        Try
            ' ReadXml without a schema infers every column as text, so the numeric settings below
            ' need explicit conversion.
            oDS.ReadXml(SmartClientEmbeddedDB.Instance.DatasetFile)
            With oDS.Tables("AcApplication")
                ' Only the first row is used; an empty table or a missing column throws, which
                ' lands in the Catch. Properties assigned before the failure keep their new
                ' values, and the rest keep their old ones.
                Me.LastAcServerConnectionName = .Rows(0).Item("LastAcServerConnectionName").ToString
                ' The comparison is exact and case-sensitive: only "Y" gives True, while "y", "N"
                ' or an empty value give False.
                Me.IsRememberLastLogin = .Rows(0).Item("RememberLastLogin").ToString.Equals("Y")
                Me.LastUserName = .Rows(0).Item("LastUserName").ToString
                Me.LastPassword = UnprotectSetting(.Rows(0).Item("LastPassword").ToString)
                Me.LastDatabaseName = .Rows(0).Item("LastDatabaseName").ToString
                Me.AcClientSocketID = .Rows(0).Item("AcClientSocketID").ToString
                Me.POSDatabaseInstance = .Rows(0).Item("POSDatabaseInstance").ToString
                Me.POSDatabaseName = .Rows(0).Item("POSDatabaseName").ToString
                Me.POSDatabaseUserName = .Rows(0).Item("POSDatabaseUserName").ToString
                Me.POSDatabasePassword = UnprotectSetting(.Rows(0).Item("POSDatabasePassword").ToString)
                Me.POSDatabaseIsIntegratedSecurity = .Rows(0).Item("POSDatabaseIsIntegratedSecurity").ToString
                Me.POSDatabaseConnectionString = UnprotectSetting(.Rows(0).Item("POSDatabaseConnectionString").ToString)
                Me.POSDatabaseDownloadAll = .Rows(0).Item("POSDatabaseDownloadAll").ToString
                Me.POSDatabaseAutoSync = .Rows(0).Item("POSDatabaseAutoSync").ToString
                ' Converts the stored text, so "2.5" becomes 2.5; an empty or missing value throws
                ' and stops the rest of the load.
                Me.POSDatabaseAutoSyncInMinute = Convert.ToDouble(.Rows(0).Item("POSDatabaseAutoSyncInMinute"))
                Me.AcClientSocketDescription = .Rows(0).Item("AcClientSocketDescription").ToString
                Me.TerminalID = .Rows(0).Item("TerminalID").ToString
                ' Columns.Item returns Nothing for an unknown name, so files written before
                ' AcCompanyID existed load with an empty company ID instead of failing.
                If .Columns.Item("AcCompanyID") IsNot Nothing Then
                    Me.AcCompanyID = .Rows(0).Item("AcCompanyID")
                Else
                    Me.AcCompanyID = ""
                End If
            End With
            With oDS.Tables("AcServerConnection")
                Me.AcServerConnectionName = .Rows(0).Item("AcServerConnectionName").ToString
                Me.AcServerIPHost = .Rows(0).Item("AcServerIPHost").ToString
                Me.AcServerPort = .Rows(0).Item("AcServerPort").ToString
                ' The text is converted to Int32 here, then passes through the String property
                ' back into the Integer field.
                Me.AcServerSequenceNo = Convert.ToInt32(.Rows(0).Item("AcServerSequenceNo"))
                Me.AcServerProtocol = .Rows(0).Item("AcServerProtocol").ToString
            End With
        Catch ex As Exception
            ' Failures are shown to the user and not rethrown, so callers can't tell whether the
            ' load worked.
            MessageBox.Show(ex.ToString, "RefreshProperty Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on both success and failure, releasing the DataSet read for this call.
            oDS.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the last successful login. Like every write method here, it starts from the file's
    ''' current contents, so columns it doesn't touch keep their stored values.
    ''' </summary>
    Public Sub WritePropertyServerConnectionDetail(ByVal strLastConnectAcServerConnectionName As String, ByVal strLastDatabaseName As String, ByVal strUserName As String, ByVal strPassword As String)
        Dim oDS As DataSet = New DataSet
        Try
            oDS.ReadXml(SmartClientEmbeddedDB.Instance.DatasetFile)
            With oDS.Tables("AcApplication")
                .Rows(0).Item("LastAcServerConnectionName") = strLastConnectAcServerConnectionName
                .Rows(0).Item("LastDatabaseName") = strLastDatabaseName
                ' Saving a login always turns remembering on; RefreshProperty later reads this "Y"
                ' as IsRememberLastLogin = True.
                .Rows(0).Item("RememberLastLogin") = "Y"
                .Rows(0).Item("LastUserName") = strUserName
                ' Only the protected form reaches the file; RefreshProperty unprotects it into
                ' LastPassword.
                .Rows(0).Item("LastPassword") = ProtectSetting(strPassword)
            End With
            ' Commits the edits so the row state is Unchanged, then WriteXml rewrites the whole
            ' file with the current values.
            oDS.AcceptChanges()
            oDS.WriteXml(SmartClientEmbeddedDB.Instance.DatasetFile)
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "WritePropertyServerConnectionDetail Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            oDS.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Registers a server in the first AcServerConnection row, replacing whatever server was stored
    ''' before.
    ''' </summary>
    Public Sub WritePropertyServerRegisterDetail(ByVal strAcServerConnectionName As String, ByVal strAcServerProtocol As String, ByVal strAcServerIPHost As String, ByVal strAcServerPort As String)
        Dim oDS As DataSet = New DataSet
        Try
            oDS.ReadXml(SmartClientEmbeddedDB.Instance.DatasetFile)
            With oDS.Tables("AcServerConnection")
                .Rows(0).Item("AcServerConnectionName") = strAcServerConnectionName
                .Rows(0).Item("AcServerIPHost") = strAcServerIPHost
                .Rows(0).Item("AcServerPort") = strAcServerPort
                ' A newly registered server starts its sequence number again at 0.
                .Rows(0).Item("AcServerSequenceNo") = 0
                .Rows(0).Item("AcServerProtocol") = strAcServerProtocol
            End With
            oDS.AcceptChanges()
            oDS.WriteXml(SmartClientEmbeddedDB.Instance.DatasetFile)
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "WritePropertyServerRegisterDetail Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            oDS.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Records a client socket registration. The company ID column is created when the file
    ''' predates it, so later loads find it.
    ''' </summary>
    Public Sub WritePropertyClientSocketRegistrationDetail(ByVal strAcClientSocketID As String, ByVal strAcClientSocketDescription As String, ByVal strAcCompanyID As String)
        Dim oDS As DataSet = New DataSet
        Try
            oDS.ReadXml(SmartClientEmbeddedDB.Instance.DatasetFile)
            With oDS.Tables("AcApplication")
                .Rows(0).Item("AcClientSocketID") = strAcClientSocketID
                .Rows(0).Item("AcClientSocketDescription") = strAcClientSocketDescription
                ' Registering a socket clears any stored terminal ID, so TerminalID reads back
                ' empty until another writer sets it.
                .Rows(0).Item("TerminalID") = String.Empty
                If .Columns.Item("AcCompanyID") IsNot Nothing Then
                    .Rows(0).Item("AcCompanyID") = strAcCompanyID
                Else
                    ' The new column is typed String, matching the text-only columns ReadXml
                    ' infers for the rest of the table.
                    Dim newColumnCompanyID As DataColumn = New DataColumn("AcCompanyID", Type.GetType("System.String"))
                    oDS.Tables.Item("AcApplication").Columns.Add(newColumnCompanyID)
                    ' The row already exists, so after adding the column its cell starts empty and
                    ' is filled here; WriteXml then saves it as a new element.
                    .Rows(0).Item("AcCompanyID") = strAcCompanyID
                End If
            End With
            oDS.AcceptChanges()
            oDS.WriteXml(SmartClientEmbeddedDB.Instance.DatasetFile)
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "WritePropertySocketRegistrationInformation Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            oDS.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the POS database login. The password and connection string are protected; the
    ''' instance, database, user name and integrated-security flag are stored as given.
    ''' </summary>
    Public Sub WritePropertyPOSConnectionDetail(ByVal strDatabaseInstanceName As String, ByVal strDatabaseName As String, ByVal strUserName As String, ByVal strPassword As String, ByVal strIsIntegratedSecurity As String, ByVal strConnectionString As String)
        Dim oDS As DataSet = New DataSet
        Try
            oDS.ReadXml(SmartClientEmbeddedDB.Instance.DatasetFile)
            With oDS.Tables("AcApplication")
                .Rows(0).Item("POSDatabaseInstance") = strDatabaseInstanceName
                .Rows(0).Item("POSDatabaseName") = strDatabaseName
                .Rows(0).Item("POSDatabaseUserName") = strUserName
                .Rows(0).Item("POSDatabasePassword") = ProtectSetting(strPassword)
                .Rows(0).Item("POSDatabaseIsIntegratedSecurity") = strIsIntegratedSecurity
                ' The connection string is protected as a whole because it may contain the
                ' password.
                .Rows(0).Item("POSDatabaseConnectionString") = ProtectSetting(strConnectionString)
            End With
            oDS.AcceptChanges()
            oDS.WriteXml(SmartClientEmbeddedDB.Instance.DatasetFile)
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "WritePropertyPOSConnectionDetail Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            oDS.Dispose()
        End Try
    End Sub

    Public Sub WritePropertyPOSSynchronizeDetail(ByVal strFreshDownloadAll As String, ByVal strAutoResync As String, ByVal fSyncInMinute As Double)
        Dim oDS As DataSet = New DataSet
        Try
            oDS.ReadXml(SmartClientEmbeddedDB.Instance.DatasetFile)
            With oDS.Tables("AcApplication")
                .Rows(0).Item("POSDatabaseDownloadAll") = strFreshDownloadAll
                .Rows(0).Item("POSDatabaseAutoSync") = strAutoResync
                .Rows(0).Item("POSDatabaseAutoSyncInMinute") = fSyncInMinute
            End With
            oDS.AcceptChanges()
            oDS.WriteXml(SmartClientEmbeddedDB.Instance.DatasetFile)
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "WritePropertyPOSSynchronizeDetail Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            oDS.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Stores the updater path, adding the column on first use so files written without it still
    ''' work.
    ''' </summary>
    Public Sub UpdateSmartUpdaterPath(ByVal strSmartUpdaterPath As String)
        Dim oDS As DataSet = New DataSet
        Try
            oDS.ReadXml(SmartClientEmbeddedDB.Instance.DatasetFile)
            If Not oDS.Tables("AcApplication").Columns.Contains("SmartUpdaterPath") Then
                ' Columns.Add with only a name creates a String column, and the first row's new
                ' cell starts empty until the next line sets it.
                oDS.Tables("AcApplication").Columns.Add("SmartUpdaterPath")
            End If
            oDS.Tables("AcApplication").Rows(0).Item("SmartUpdaterPath") = strSmartUpdaterPath
            oDS.AcceptChanges()
            oDS.WriteXml(SmartClientEmbeddedDB.Instance.DatasetFile)
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            oDS.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other members, this reports no error: a missing file, table, row or
    ''' SmartUpdaterPath column all give an empty string.
    ''' </summary>
    Public Function retrieveSmartUpdaterPath() As String
        Dim oDS As DataSet = New DataSet
        Dim strSmartUpdaterPath As String = String.Empty
        Try
            oDS.ReadXml(SmartClientEmbeddedDB.Instance.DatasetFile)
            ' Looking up a column that UpdateSmartUpdaterPath never added throws, and the Catch
            ' turns that into an empty result.
            strSmartUpdaterPath = oDS.Tables("AcApplication").Rows(0).Item("SmartUpdaterPath").ToString
        Catch ex As Exception
            ' The Finally block still runs after this Return, so the DataSet is disposed on the
            ' failure path too.
            Return String.Empty
        Finally
            oDS.Dispose()
        End Try

        Return strSmartUpdaterPath
    End Function

End Class
