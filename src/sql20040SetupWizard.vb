' Runs a setup wizard form that gathers, tests and saves three groups of settings: the application
' server connection and login (step 1), the SQL Server connection for the POS database (step 2),
' and the registration of a client socket ID on the server (step 3). Load fills the editors from
' SmartClientEmbeddedDB.Instance, and each save path writes back through a WriteProperty... method
' followed by RefreshProperty. Login calls go through the SmartConnectionLib instance that
' RetrieveDatabaseListing resets from the step 1 fields. Step 2 test and save calls first
' re-initialize the SmartSQLClient singleton with the current connection string. Every outcome is
' reported through RefreshLabelStatus.
Imports SmartIBankSQLClientSocket.SmartIMSLibrary

Public Class sql20040SetupWizard

    ''' <summary>
    ''' Service name passed along with the server URL when RetrieveDatabaseListing resets the
    ''' connection library.
    ''' </summary>
    Private Const STR_SmartIMSService As String = "SmartIMSService"
    ''' <summary>
    ''' Key under which step 1 register and connection details are written to the embedded settings
    ''' store.
    ''' </summary>
    Private Const STR_AcServerConnectionName As String = "i-Bank"

    ''' <summary>
    ''' Enumerator of SQL Server instances on the network, used only by the instance combo's button
    ''' handler.
    ''' </summary>
    Private servers As System.Data.Sql.SqlDataSourceEnumerator
    ''' <summary>
    ''' Cache of enumerated servers. While it has no rows, a click on the instance button runs the
    ''' enumeration again; once rows exist, later clicks do nothing.
    ''' </summary>
    Private tableServers As System.Data.DataTable

    ''' <summary>
    ''' Step 1 database name, typed or picked in cbDatabase; PerformLogin passes it to Login as the
    ''' connection name.
    ''' </summary>
    Public Property Database() As String
        Get
            Return cbDatabase.Text
        End Get
        Set(ByVal value As String)
            cbDatabase.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Replaces the dropdown items only; the text already in cbDatabase is left as it is.
    ''' </summary>
    Public WriteOnly Property Databases() As String()
        Set(ByVal values As String())
            cbDatabase.Properties.Items.Clear()
            cbDatabase.Properties.Items.AddRange(values)
        End Set
    End Property

    ''' <summary>
    ''' An empty value leaves the selection untouched; for a name not in the list, IndexOf returns
    ''' -1 and that index is assigned.
    ''' </summary>
    Public WriteOnly Property DefaultDatabase() As String
        Set(ByVal value As String)
            If Not value = "" Then
                cbDatabase.SelectedIndex = cbDatabase.Properties.Items.IndexOf(value)
            End If
        End Set
    End Property

    Private FDatabaseInstanceName As String
    ''' <summary>
    ''' This and the next three step 2 properties read straight from their editors and turn Nothing
    ''' into an empty string, so getConnectionString never formats Nothing.
    ''' </summary>
    Public ReadOnly Property DatabaseInstanceName() As String
        Get
            If Not Me.cboSQLServerInstanceName.EditValue Is Nothing Then
                Return Me.cboSQLServerInstanceName.EditValue.ToString
            Else
                Return String.Empty
            End If
        End Get
    End Property

    Private FDatabaseName As String
    Public ReadOnly Property DatabaseName() As String
        Get
            If Not Me.cboDatabaseName.EditValue Is Nothing Then
                Return Me.cboDatabaseName.EditValue.ToString
            Else
                Return String.Empty
            End If
        End Get
    End Property

    Private FUserName As String
    Public ReadOnly Property UserName() As String
        Get
            If Not Me.txtUserName.EditValue Is Nothing Then
                Return Me.txtUserName.EditValue.ToString
            Else
                Return String.Empty
            End If
        End Get
    End Property

    Private FPassword As String
    Public ReadOnly Property Password() As String
        Get
            If Not Me.txtPassword.EditValue Is Nothing Then
                Return Me.txtPassword.EditValue.ToString
            Else
                Return String.Empty
            End If
        End Get
    End Property

    Private FIntegratedSecurity As Boolean
    ''' <summary>
    ''' Decides which of the two connection string forms getConnectionString builds.
    ''' </summary>
    Public ReadOnly Property IsIntegratedSecurity() As Boolean
        Get
            Return Me.chkIntegratedSecurity.Checked
        End Get
    End Property

    ''' <summary>
    ''' The table starts out empty, which is what makes the first click on the instance button run
    ''' the enumeration.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        servers = System.Data.Sql.SqlDataSourceEnumerator.Instance()
        tableServers = New System.Data.DataTable

    End Sub

    ''' <summary>
    ''' Step 1 fields get the last saved server and login values, and step 2 editors get the stored
    ''' POS settings. The stored integrated security flag is text, and only "Y" checks the box. Each
    ''' assignment that changes a step 2 editor raises its EditValueChanged handler, so the
    ''' connection string display is already built after load.
    ''' </summary>
    Private Sub sql20040SetupWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtAcServerProtocol.EditValue = SmartClientEmbeddedDB.Instance.AcServerProtocol
        Me.txtAcServerIPHost.Text = SmartClientEmbeddedDB.Instance.AcServerIPHost
        Me.txtAcServerPort.Text = SmartClientEmbeddedDB.Instance.AcServerPort
        Me.tbUserName.Text = SmartClientEmbeddedDB.Instance.LastUserName
        Me.tbPassword.Text = SmartClientEmbeddedDB.Instance.LastPassword
        Me.cbDatabase.Text = SmartClientEmbeddedDB.Instance.LastDatabaseName

        Me.cboSQLServerInstanceName.EditValue = SmartClientEmbeddedDB.Instance.POSDatabaseInstance
        Me.cboDatabaseName.EditValue = SmartClientEmbeddedDB.Instance.POSDatabaseName
        Me.txtUserName.EditValue = SmartClientEmbeddedDB.Instance.POSDatabaseUserName
        Me.txtPassword.EditValue = SmartClientEmbeddedDB.Instance.POSDatabasePassword
        Me.chkIntegratedSecurity.Checked = SmartClientEmbeddedDB.Instance.POSDatabaseIsIntegratedSecurity.Equals("Y")

        Me.txtAcClientSocketID.Text = SmartClientEmbeddedDB.Instance.AcClientSocketID

    End Sub

    ''' <summary>
    ''' Writes one message to the status label on every wizard page and colours all four green on
    ''' success or red otherwise. An empty message with True clears them, which is how page
    ''' navigation resets the status.
    ''' </summary>
    Private Sub RefreshLabelStatus(ByVal strMessage As String, ByVal bIsSuccess As Boolean)

        Me.lblConnectStatus.Text = strMessage
        Me.lblConnectStatus2.Text = strMessage
        Me.lblConnectStatus3.Text = strMessage
        Me.lblConnectStatus4.Text = strMessage

        If bIsSuccess Then
            Me.lblConnectStatus.Appearance.ForeColor = Color.Green
            Me.lblConnectStatus2.Appearance.ForeColor = Color.Green
            Me.lblConnectStatus3.Appearance.ForeColor = Color.Green
            Me.lblConnectStatus4.Appearance.ForeColor = Color.Green
        Else
            Me.lblConnectStatus.Appearance.ForeColor = Color.Red
            Me.lblConnectStatus2.Appearance.ForeColor = Color.Red
            Me.lblConnectStatus3.Appearance.ForeColor = Color.Red
            Me.lblConnectStatus4.Appearance.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' After a Yes, writes protocol, host and port as the register detail, then database, user and
    ''' password as the connection detail, both under the same key. Nothing is tested before saving.
    ''' </summary>
    Private Sub btnSaveStep01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveStep01.Click

        If MessageBox.Show("Are you sure you want to save the settings?", "Save Settings", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then

            SmartClientEmbeddedDB.Instance.WritePropertyServerRegisterDetail(STR_AcServerConnectionName, _
                                                                             txtAcServerProtocol.Text, _
                                                                             txtAcServerIPHost.Text, _
                                                                         txtAcServerPort.Text)
            SmartClientEmbeddedDB.Instance.WritePropertyServerConnectionDetail(STR_AcServerConnectionName, _
                                                                               cbDatabase.Text, _
                                                                  tbUserName.Text, _
                                                                  tbPassword.Text)
            SmartClientEmbeddedDB.Instance.RefreshProperty()

            RefreshLabelStatus("i-Bank database connection information saved.", True)
        End If
    End Sub

    Private Sub btnRetrieveDatabaseListing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetrieveDatabaseListing.Click
        RetrieveDatabaseListing()
    End Sub

    Private Sub RetrieveDatabaseListing()

        Try

            SmartConnectionLib.ResetInstance(String.Format("{2}://{0}:{1}/bin", txtAcServerIPHost.Text, txtAcServerPort.Text, txtAcServerProtocol.Text), STR_SmartIMSService)
            Me.Databases = SmartConnectionLib.Instance.SmartLoginService.GetConnectionNames()

            If SmartClientEmbeddedDB.Instance.LastDatabaseName = String.Empty Then
                Me.DefaultDatabase = SmartConnectionLib.Instance.SmartLoginService.GetDefaultConnectionName()
            Else
                Me.DefaultDatabase = SmartClientEmbeddedDB.Instance.LastDatabaseName
            End If

            RefreshLabelStatus("Database listing retrieved. Please choose the desired database for data synchronization.", True)

        Catch ex As Exception
            RefreshLabelStatus("Failed to retrieve database listing. Please input correct IP Address/Host Name, Port Number, and Security Protocol.", False)
        End Try

    End Sub

    ''' <summary>
    ''' Lower-cases the password and encrypts it with the triple DES key and IV, then passes user,
    ''' encrypted password, database and SmartUserInfo to Login. Returns True only when Login
    ''' succeeds. A rejected login returns early with its own message, and any exception, for
    ''' example before a connection instance exists, returns False with the step 1 message.
    ''' </summary>
    Private Function PerformLogin() As Boolean

        Dim bReturn As Boolean = False

        Try

            Dim Security As New SmartAccLibrary.SmartAcc.Security.SmartAccSecurity(SmartAccLibrary.SmartAccSecureKey.SmartTripleDesKey, SmartAccLibrary.SmartAccSecureKey.SmartTripleDesIV)
            If Not SmartConnectionLib.Instance.SmartLoginService.Login(tbUserName.Text, Security.Encrypt(tbPassword.Text.ToLower), cbDatabase.Text, SmartConnectionLib.Instance.SmartUserInfo) Then
                RefreshLabelStatus("Failed to login to i-Bank Database. Please input correct user name and password.", False)
                Return False
            End If

            RefreshLabelStatus("Successfully to login to i-Bank Database.", True)
            bReturn = True

        Catch ex As Exception
            RefreshLabelStatus("Failed to login to i-Bank Database. Please make sure all information had been input in Step 1.", False)
            bReturn = False
        End Try

        Return bReturn

    End Function

    ''' <summary>
    ''' The result is discarded; only the status labels show the outcome.
    ''' </summary>
    Private Sub btnTestLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestLogin.Click

        PerformLogin()

    End Sub

    Private Function getConnectionString() As String

        Dim strConnectionString As String = String.Empty

        If Me.IsIntegratedSecurity Then
            ' With integrated security, the user name and password are ignored. E.g. .\Smart and
            ' TouchPOS give "Data Source=.\Smart;Initial Catalog=TouchPOS;Integrated
            ' Security=True".
            strConnectionString = String.Format("Data Source={0};Initial Catalog={1};Integrated Security=True", Me.DatabaseInstanceName, Me.DatabaseName)
        Else
            ' With SQL authentication the credentials go into the string. For example, .\Smart,
            ' TouchPOS, user sa and password p give "Data Source=.\Smart;Initial
            ' Catalog=TouchPOS;Persist Security Info=True;User ID=sa;Password=p".
            strConnectionString = String.Format("Data Source={0};Initial Catalog={1};Persist Security Info=True;User ID={2};Password={3}", Me.DatabaseInstanceName, Me.DatabaseName, Me.UserName, Me.Password)
        End If

        Return strConnectionString

    End Function

    ''' <summary>
    ''' Produces the "Y"/"N" text that is stored for integrated security and compared against "Y" in
    ''' Load.
    ''' </summary>
    Private Function getYNFromBoolean(ByVal value As Boolean) As String
        If value Then
            Return "Y"
        Else
            Return "N"
        End If
    End Function

    ''' <summary>
    ''' Only shows the current connection string in txtConnectionString; nothing is checked here.
    ''' </summary>
    Private Sub ValidateConnectionString()
        Me.txtConnectionString.EditValue = getConnectionString()
    End Sub

    ''' <summary>
    ''' Each of the five step 2 editors calls this, so the string on screen follows every change.
    ''' </summary>
    Private Sub cboSQLServerInstanceName_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSQLServerInstanceName.EditValueChanged
        ValidateConnectionString()
    End Sub

    Private Sub cboDatabaseName_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDatabaseName.EditValueChanged
        ValidateConnectionString()
    End Sub

    Private Sub txtUserName_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserName.EditValueChanged
        ValidateConnectionString()
    End Sub

    Private Sub txtPassword_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.EditValueChanged
        ValidateConnectionString()
    End Sub

    Private Sub chkIntegratedSecurity_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIntegratedSecurity.EditValueChanged
        ValidateConnectionString()
    End Sub

    ''' <summary>
    ''' The singleton is replaced with the current string before the test, even when the test then
    ''' fails. The result is both shown and returned, and VerifyStep2 relies on the return value.
    ''' </summary>
    Private Function TestPOSDatabaseConnection() As Boolean

        Dim bResult As Boolean = False

        SmartSQLClient.ReInitInstance(getConnectionString)

        If SmartSQLClient.Instance.TestConnection Then
            RefreshLabelStatus("Success to connect to SmartBizSQL database: " & Me.DatabaseName, True)
            bResult = True
        Else
            RefreshLabelStatus("Failed to connect to SmartBizSQL database: " & Me.DatabaseName, False)
            bResult = False
        End If

        Return bResult

    End Function

    Private Sub btnTestPOSConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestPOSConnection.Click
        TestPOSDatabaseConnection()
    End Sub

    ''' <summary>
    ''' Declining the confirmation does nothing. After a Yes the same flag is reused for the
    ''' connection test, and all six values, including the Y/N flag and the full string, are written
    ''' only when the test passes.
    ''' </summary>
    Private Sub btnSaveStep2Setting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveStep2Setting.Click

        Dim bResult As Boolean = MessageBox.Show("Are you sure you want to save the settings?", "Save Settings", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes

        If bResult Then
            SmartSQLClient.ReInitInstance(getConnectionString)

            bResult = SmartSQLClient.Instance.TestConnection
            If bResult Then
                SmartClientEmbeddedDB.Instance.WritePropertyPOSConnectionDetail(Me.DatabaseInstanceName, _
                                                                                Me.DatabaseName, _
                                                                                Me.UserName, _
                                                                                Me.Password, _
                                                                                getYNFromBoolean(Me.IsIntegratedSecurity), _
                                                                                getConnectionString)
                SmartClientEmbeddedDB.Instance.RefreshProperty()
                RefreshLabelStatus("SmartBizSQL database connection information saved.", True)
            Else
                RefreshLabelStatus("Unable to save SmartBizSQL database connection. Failed to connect to SmartBizSQL database: " & Me.DatabaseName, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Logs in first and returns quietly on failure, leaving the login's message on screen. On
    ''' success the company query result is bound to cboAcLocation, displaying AcCompanyID.
    ''' </summary>
    Private Sub RetrieveLocationFromICenter()
        Dim serrList As New SmartAccErrMsgList

        Try
            If Not PerformLogin() Then Return

            Dim smCmd As New SmartCommand("Select a.AcCompanyID, a.AcCompanyName From AcCompany a")
            cboAcLocation.Properties.DataSource = smCmd.ExecuteDataTable(serrList)
            cboAcLocation.Properties.DisplayMember = "AcCompanyID"

            ' Errors collected by the command are raised as an exception so that the catch shows
            ' the failure message.
            If serrList.Count > 0 Then Throw New Exception(serrList.Text)
            RefreshLabelStatus("Company list retrieved. Please choose your desired company for database synchronization.", True)

        Catch ex As Exception
            RefreshLabelStatus("Unable to retrieve company list from i-Bank database. Please ensure you'd input correct information in Step 1.", False)
        End Try

    End Sub

    ''' <summary>
    ''' Order of steps: reject a blank ID, check the server for an existing ID, confirm, insert and
    ''' run the stored procedure in one transaction, then save the ID locally. Each failure shows a
    ''' message and stops the method.
    ''' </summary>
    Private Sub RegisterClientSocket()

        Dim serrList As New SmartAccErrMsgList
        Dim cmdGetClientSocketID As SmartCommand
        Dim dt As DataTable
        Dim cmd As SmartCommand

        ' Trim makes an ID made only of spaces count as blank.
        If Trim(Me.txtAcClientSocketID.Text) = String.Empty Then
            MessageBox.Show("Please input for Client Socket ID.", "Register", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtAcClientSocketID.Focus()
            Exit Sub
        End If

        'Check exists first
        Try

            cmdGetClientSocketID = New SmartCommand("Select 1 As Record From AcClientSocketSQL Where AcClientSocketSQLID = @AcClientSocketSQLID#s")
            With cmdGetClientSocketID
                ' SetParameter names are given without the @ and the type suffix used in the SQL
                ' text.
                .SetParameter("AcClientSocketSQLID", Me.txtAcClientSocketID.EditValue.ToString)
                dt = .ExecuteDataTable(serrList)
                ' Registration stops here when the check fails, with its error shown, or when it
                ' found a row.
                If serrList.Count > 0 Then
                    MessageBox.Show(serrList.Text, "Check Client Socket ID Is Exists", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If dt.Rows.Count > 0 Then
                    MessageBox.Show(String.Format("Client Socket ID: {0} already exists. Please use another ID.", Me.txtAcClientSocketID.EditValue), "Register", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End With
            cmdGetClientSocketID = Nothing

        Catch ex As Exception
            ' Exceptions join the same error list so they appear in the same message box as
            ' command errors.
            serrList.Add(ex.ToString)
            MessageBox.Show(serrList.Text, "Check Client Socket ID Is Exists", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try


        'Continue register...
        If MessageBox.Show("Register Client Socket?", "Register", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

            ' Starts a new error list for the insert, so the count checked afterwards reflects
            ' only this command.
            serrList = New SmartAccErrMsgList

            Try
                Dim strSQL As New System.Text.StringBuilder
                ' NOCOUNT suppresses row-count messages. XACT_ABORT makes any runtime error roll
                ' back the whole transaction, so the insert and the procedure call succeed or fail
                ' together.
                strSQL.AppendLine("SET NOCOUNT ON")
                strSQL.AppendLine("SET XACT_ABORT ON")
                strSQL.AppendLine("BEGIN TRAN")
                strSQL.AppendLine("Insert Into AcClientSocketSQL(AcClientSocketSQLID, AcClientSocketSQLDesc, AcCompanyID, IsAutoRun, AutoRunInMinute, IsFreshDownloadAll, CreateBy, CreateDate, EditBy, EditDate, Stamp)")
                ' Both timestamps come from the server's GetDate(), and Stamp starts at 0.
                strSQL.AppendLine("VALUES(@AcClientSocketSQLID#s, @AcClientSocketSQLDesc#s, @AcCompanyID#s, @IsAutoRun#s, @AutoRunInMinute#n, @IsFreshDownloadAll#s,  @CreateBy#s, GetDate(), @EditBy#s, GetDate(), 0)")
                ' The stored procedure runs for the new ID inside the same transaction, before
                ' COMMIT.
                strSQL.AppendLine("Exec pfGenAcClientSocketSQLSyncAs @AcClientSocketSQLID#s")
                strSQL.AppendLine("COMMIT")

                cmd = New SmartCommand(strSQL.ToString)
                With cmd
                    ' The ID also serves as the description. The company is the fixed value "HQ",
                    ' auto run is off with 30 minutes, and fresh download is "N". CreateBy and
                    ' EditBy come from SmartUserInfo, the object PerformLogin passes to Login.
                    .SetParameter("AcClientSocketSQLID", Me.txtAcClientSocketID.EditValue.ToString)
                    .SetParameter("AcClientSocketSQLDesc", Me.txtAcClientSocketID.EditValue.ToString)
                    .SetParameter("AcCompanyID", "HQ")
                    .SetParameter("IsAutoRun", "N")
                    .SetParameter("AutoRunInMinute", 30)
                    .SetParameter("IsFreshDownloadAll", "N")
                    .SetParameter("CreateBy", SmartConnectionLib.Instance.SmartUserInfo.UserID)
                    .SetParameter("EditBy", SmartConnectionLib.Instance.SmartUserInfo.UserID)
                    .ExecuteNonQueryCommand(serrList)
                End With
                cmd = Nothing

                ' Errors reported by the command, rather than thrown, take this path and skip the
                ' local save.
                If serrList.Count > 0 Then
                    RefreshLabelStatus(String.Format("Register Client Socket ID: {0} failed. Please retry.", Me.txtAcClientSocketID.EditValue), False)
                    MessageBox.Show(String.Format("Register Client Socket ID: {0} failed." & vbCrLf & vbCrLf & "{1}", Me.txtAcClientSocketID.EditValue, serrList.Text), "Register", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                ' Runs only after the server insert reported no errors. The ID is written as both
                ' ID and description, together with the location text from cboAcLocation;
                ' VerifyStep3 reads this stored ID.
                SmartClientEmbeddedDB.Instance.WritePropertyClientSocketRegistrationDetail(Me.txtAcClientSocketID.Text, Me.txtAcClientSocketID.Text, Me.cboAcLocation.Text)
                SmartClientEmbeddedDB.Instance.RefreshProperty()

                RefreshLabelStatus(String.Format("Register Client Socket ID: {0} succeed.", Me.txtAcClientSocketID.EditValue), True)
            Catch ex As Exception
                serrList.Add(ex.ToString)
                If serrList.Count > 0 Then
                    RefreshLabelStatus(String.Format("Register Client Socket ID: {0} failed. Please retry.", Me.txtAcClientSocketID.EditValue), False)
                    MessageBox.Show(String.Format("Register Client Socket ID: {0} failed." & vbCrLf & vbCrLf & "{1}", Me.txtAcClientSocketID.EditValue, serrList.Text), "Register", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End Try
        End If


    End Sub

    Private Sub btnRetrieveLocationFromICenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetrieveLocationFromICenter.Click
        RetrieveLocationFromICenter()
    End Sub

    Private Sub btnSaveStep3Setting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveStep3Setting.Click
        RegisterClientSocket()
    End Sub

    ''' <summary>
    ''' Uses the step 1 fields as shown on screen, not the saved settings.
    ''' </summary>
    Private Function VerifyStep1() As Boolean

        Return PerformLogin()

    End Function

    ''' <summary>
    ''' Tests the current step 2 editor values, which may differ from what was saved.
    ''' </summary>
    Private Function VerifyStep2() As Boolean

        Return TestPOSDatabaseConnection()

    End Function

    ''' <summary>
    ''' Only checks that a client socket ID is stored locally; the server is not queried.
    ''' </summary>
    Private Function VerifyStep3() As Boolean

        Return Not SmartClientEmbeddedDB.Instance.AcClientSocketID = String.Empty

    End Function

    ''' <summary>
    ''' Clears all three results, then runs every check even when an earlier one fails. Index 0
    ''' marks a pass and 1 a failure. Each check writes its own status, which the final message then
    ''' overwrites.
    ''' </summary>
    Private Sub btnVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerify.Click

        Me.txtStep1Result.SelectedIndex = -1
        Me.txtStep2Result.SelectedIndex = -1
        Me.txtStep3Result.SelectedIndex = -1

        Dim bResult As Boolean = False

        bResult = VerifyStep1()
        If bResult Then
            Me.txtStep1Result.SelectedIndex = 0
        Else
            Me.txtStep1Result.SelectedIndex = 1
        End If

        bResult = VerifyStep2()
        If bResult Then
            Me.txtStep2Result.SelectedIndex = 0
        Else
            Me.txtStep2Result.SelectedIndex = 1
        End If

        bResult = VerifyStep3()
        If bResult Then
            Me.txtStep3Result.SelectedIndex = 0
        Else
            Me.txtStep3Result.SelectedIndex = 1
        End If

        ' Passes only when all three results are index 0; And evaluates every comparison.
        bResult = Me.txtStep1Result.SelectedIndex = 0 And Me.txtStep2Result.SelectedIndex = 0 And Me.txtStep3Result.SelectedIndex = 0
        If bResult Then
            RefreshLabelStatus("All steps verified successfully. The data synchronization should be able to work now.", True)
        Else
            RefreshLabelStatus("Some steps verified failed. The data synchronization will not able to work until all verification pass.", False)
        End If

    End Sub

#Region "Wizard Page 2"


    ''' <summary>
    ''' Enumeration can take a while, so placeholder text is shown meanwhile. Rows become "Server"
    ''' or "Server\Instance", for example SRV01 and SQLEXPRESS give "SRV01\SQLEXPRESS". Finally puts
    ''' the stored instance back even after an error, replacing the placeholder; exceptions are not
    ''' caught here.
    ''' </summary>
    Private Sub cboSQLServerInstanceName_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles cboSQLServerInstanceName.ButtonClick

        If tableServers.Rows.Count = 0 Then
            Try
                Me.cboSQLServerInstanceName.EditValue = "Retrieving...please wait."
                tableServers = servers.GetDataSources

                Dim lst = New List(Of String)
                For Each drServer As DataRow In tableServers.Rows
                    If String.IsNullOrEmpty(drServer("InstanceName").ToString) Then
                        lst.Add(drServer("ServerName").ToString)
                    Else
                        lst.Add(drServer("ServerName") & "\" & drServer("InstanceName"))
                    End If
                Next
                Me.cboSQLServerInstanceName.Properties.Items.AddRange(lst)
            Finally
                Me.cboSQLServerInstanceName.EditValue = SmartClientEmbeddedDB.Instance.POSDatabaseInstance
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Connects to master with Windows authentication whatever the integrated security box says,
    ''' and lists sys.databases only while the dropdown is empty. Finally restores the stored
    ''' database name, replacing the placeholder.
    ''' </summary>
    Private Sub cboDatabaseName_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles cboDatabaseName.ButtonClick

        Dim lst As New List(Of String)
        Dim strSQL As String

        If Me.cboSQLServerInstanceName.Text = "" Then
            MessageBox.Show("You must select a server.", "Retrieve Database", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim strServerName As String = Me.cboSQLServerInstanceName.Text
        Dim strSqlConnString As String = "Data Source=" & strServerName & " ;Integrated Security=True;" & "Initial Catalog=master"

        If Me.cboDatabaseName.Properties.Items.Count = 0 Then

            Try
                Dim dr As System.Data.SqlClient.SqlDataReader
                Me.cboDatabaseName.EditValue = "Retrieving...please wait."

                Using sConn As New System.Data.SqlClient.SqlConnection(strSqlConnString)
                    sConn.Open()

                    strSQL = "select name from sys.databases;"
                    Dim cmd As New System.Data.SqlClient.SqlCommand(strSQL, sConn)
                    dr = cmd.ExecuteReader

                    While dr.Read
                        lst.Add(dr(0).ToString)
                    End While
                    Me.cboDatabaseName.Properties.Items.AddRange(lst)
                End Using
            Finally
                Me.cboDatabaseName.EditValue = SmartClientEmbeddedDB.Instance.POSDatabaseName
            End Try

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Moving forward or back clears the status labels, so a page never shows another page's
    ''' message.
    ''' </summary>
    Private Sub wzMain_NextClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraWizard.WizardCommandButtonClickEventArgs) Handles wzMain.NextClick
        RefreshLabelStatus("", True)
    End Sub

    Private Sub wzMain_PrevClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraWizard.WizardCommandButtonClickEventArgs) Handles wzMain.PrevClick
        RefreshLabelStatus("", True)
    End Sub
End Class
