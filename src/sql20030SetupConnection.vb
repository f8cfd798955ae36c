' Runs a three-step setup wizard and a verification pass for a synchronization client, keeping
' every setting in the SmartClientEmbeddedDB singleton. Step 1 points the login service at a URL
' built from host, port and protocol, lists its databases and logs in. Step 2 rebuilds a SQL
' Server connection string on every field edit and saves it only after a connection test passes.
' Step 3 checks a client socket ID against the i-Center database, inserts it and runs a stored
' procedure, then records it locally. Verification reruns the login and the connection test, and
' checks the stored socket ID. Every outcome is reported through one shared status label.
Imports System.Data.SqlClient
Imports SmartAccLibrary
Imports SmartAccLibrary.SmartAcc.Security
Imports RemObjects.DataAbstract
Imports SmartIBankSQLClientSocket.SmartIMSLibrary
Imports RemObjects.SDK

Partial Public Class sql20030SetupConnection
    Inherits SmartIBankSQLClientSocket.smartScreenBase

    ''' <summary>
    ''' The value is never Nothing: an unset editor gives an empty string, so the format strings and
    ''' saved settings get empty text instead of failing.
    ''' </summary>
    Public ReadOnly Property DatabaseName() As String
        Get
            If Me.txtDatabaseName.EditValue IsNot Nothing Then
                Return Me.txtDatabaseName.EditValue.ToString()
            Else
                Return String.Empty
            End If
        End Get
    End Property

    ''' <summary>
    ''' This follows the same rule as DatabaseName: an unset editor yields an empty string.
    ''' </summary>
    Public ReadOnly Property UserName() As String
        Get
            If Me.txtUserName.EditValue IsNot Nothing Then
                Return Me.txtUserName.EditValue.ToString()
            Else
                Return String.Empty
            End If
        End Get
    End Property

    Public ReadOnly Property Password() As String
        Get
            If Me.txtPassword.EditValue IsNot Nothing Then
                Return Me.txtPassword.EditValue.ToString()
            Else
                Return String.Empty
            End If
        End Get
    End Property

    ''' <summary>
    ''' The value is read live from the check box, so getConnectionString picks the branch from the
    ''' current screen state, not from the saved setting.
    ''' </summary>
    Public ReadOnly Property IsIntegratedSecurity() As Boolean
        Get
            Return Me.chkIntegratedSecurity.Checked
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Fills the controls of all three steps from the stored settings. Assigning the POS fields'
    ''' EditValue fires their EditValueChanged handlers, so txtConnectionString already shows the
    ''' assembled string once loading finishes.
    ''' </summary>
    Private Sub sql20030SetupConnection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtAcServerConnectionName.Text = SmartClientEmbeddedDB.Instance().AcServerConnectionName
        Me.txtAcServerProtocol.EditValue = SmartClientEmbeddedDB.Instance().AcServerProtocol
        Me.txtAcServerIPHost.Text = SmartClientEmbeddedDB.Instance().AcServerIPHost
        Me.txtAcServerPort.Text = SmartClientEmbeddedDB.Instance().AcServerPort
        Me.tbUserName.Text = SmartClientEmbeddedDB.Instance().LastUserName
        Me.tbPassword.Text = SmartClientEmbeddedDB.Instance().LastPassword
        Me.cbDatabase.Text = SmartClientEmbeddedDB.Instance().LastDatabaseName

        Me.txtSQLServerInstanceName.EditValue = SmartClientEmbeddedDB.Instance().POSDatabaseInstance
        Me.txtDatabaseName.EditValue = SmartClientEmbeddedDB.Instance().POSDatabaseName
        Me.txtUserName.EditValue = SmartClientEmbeddedDB.Instance().POSDatabaseUserName
        Me.txtPassword.EditValue = SmartClientEmbeddedDB.Instance().POSDatabasePassword
        ' The flag is stored as text, and only an exact "Y" checks the box. This matches the
        ' "Y"/"N" values written by getYNFromBoolean.
        Me.chkIntegratedSecurity.Checked = SmartClientEmbeddedDB.Instance().POSDatabaseIsIntegratedSecurity.Equals("Y")

        Me.txtAcClientSocketID.Text = SmartClientEmbeddedDB.Instance().AcClientSocketID
        Me.txtAcClientSocketDesc.Text = SmartClientEmbeddedDB.Instance().AcClientSocketDescription
    End Sub

    ''' <summary>
    ''' All steps share this one label, so each call replaces the previous message. Green marks
    ''' success and red marks failure.
    ''' </summary>
    Private Sub RefreshLabelStatus(ByVal strMessage As String, isSuccess As Boolean)
        Me.lblConnectStatus.Text = strMessage
        If isSuccess Then
            Me.lblConnectStatus.Appearance.ForeColor = Color.Green
        Else
            Me.lblConnectStatus.Appearance.ForeColor = Color.Red
        End If
    End Sub

#Region "Step01: Setup Service Connection, database and login"
    Private Sub btnSaveStep01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveStep01.Click
        Dim IsContinue As Boolean

        ' Nothing is written unless the user answers Yes. Yes is also the default button.
        IsContinue = MessageBox.Show("Are you sure you want to save the settings?", "Save Settings", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes
        If IsContinue Then
            ' Both writes are keyed by the connection name. RefreshProperty follows the writes,
            ' the same order used by the Step 2 and Step 3 saves.
            SmartClientEmbeddedDB.Instance.WritePropertyServerRegisterDetail(Me.txtAcServerConnectionName.Text, Me.txtAcServerProtocol.Text, Me.txtAcServerIPHost.Text, Me.txtAcServerPort.Text)
            SmartClientEmbeddedDB.Instance().WritePropertyServerConnectionDetail(Me.txtAcServerConnectionName.Text, Me.cbDatabase.Text, Me.tbUserName.Text, Me.tbPassword.Text)
            SmartClientEmbeddedDB.Instance.RefreshProperty()
            RefreshLabelStatus("i-Center database connection information saved.", True)
        End If
    End Sub
    Private Sub btnRetrieveDatabaseListing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetrieveDatabaseListing.Click
        RetrieveDatabaseListing()
    End Sub
    Private Sub RetrieveDatabaseListing()
        Try
            ' The format places the protocol text (index 2) first, then "://", the host, ":", the
            ' port and "/bin". The login service singleton is replaced on every listing, so later
            ' calls such as PerformLogin use this endpoint.
            SmartConnectionLib.ResetInstance(String.Format("{2}://{0}:{1}/bin", Me.txtAcServerIPHost.Text, Me.txtAcServerPort.Text, Me.txtAcServerProtocol.Text), STR_SmartIMSService)
            Me.Databases = SmartConnectionLib.Instance.SmartLoginService.GetConnectionNames()
            ' A previously used database wins. The service's default connection name is asked for
            ' only when no last database is stored.
            If SmartClientEmbeddedDB.Instance().LastDatabaseName = String.Empty Then
                Me.DefaultDatabase = SmartConnectionLib.Instance.SmartLoginService.GetDefaultConnectionName()
            Else
                Me.DefaultDatabase = SmartClientEmbeddedDB.Instance().LastDatabaseName
            End If
            RefreshLabelStatus("Database listing retrieved. Please choose the desired database for data synchronization.", True)
        Catch ex As Exception
            ' Any exception in the reset, the listing or the default lookup leads to this one
            ' message, whichever call failed.
            RefreshLabelStatus("Failed to retrieve database listing. Please input correct IP Address/Host Name, Port Number, and Security Protocol.", False)
        End Try
    End Sub

    ''' <summary>
    ''' Reports through the status label and also returns the outcome, so the Test Login button and
    ''' VerifyStep1 share it. Any exception, for example when no service endpoint has been set yet,
    ''' becomes the Step 1 failure message and a False result.
    ''' </summary>
    Private Function PerformLogin() As Boolean
        Dim Result As Boolean = False
        Try
            Dim Security As New SmartAccSecurity(SmartAccSecureKey.SmartTripleDesKey, SmartAccSecureKey.SmartTripleDesIV)
            ' The password is lowercased and then Triple DES encrypted with the fixed library key
            ' and IV before being sent. SmartUserInfo is passed in as well, and
            ' RegisterClientSocket later reads the user ID from this same object.
            If SmartConnectionLib.Instance.SmartLoginService.Login(Me.tbUserName.Text, Security.Encrypt(Me.tbPassword.Text.ToLower()), Me.cbDatabase.Text, SmartConnectionLib.Instance.SmartUserInfo) Then
                RefreshLabelStatus("Successfully to login to i-Center Database.", True)
                Result = True
            Else
                RefreshLabelStatus("Failed to login to i-Center Database. Please input correct user name and password.", False)
                Result = False
            End If
        Catch ex As Exception
            RefreshLabelStatus("Failed to login to i-Center Database. Please make sure all information had been input in Step 1.", False)
            Result = False
        End Try
        Return Result
    End Function

    Private Sub btnTestLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestLogin.Click
        PerformLogin()
    End Sub
#End Region

#Region "Step02: Database Connection Check and verification"
    Private Function getConnectionString() As String
        Dim sConnString As String = String.Empty
        ' With integrated security, the user name and password fields are left out entirely. For
        ' example, instance "POS01\SQLEXPRESS" and database "POS" give "Data
        ' Source=POS01\SQLEXPRESS;Initial Catalog=POS;Integrated Security=True".
        If Me.IsIntegratedSecurity Then
            sConnString = String.Format("Data Source={0};Initial Catalog={1};Integrated Security=True", Me.DatabaseInstanceName, Me.DatabaseName)
        Else
            ' With SQL authentication, the user name and password are embedded in the string. That
            ' same string is displayed in txtConnectionString and saved by the Step 2 save.
            sConnString = String.Format("Data Source={0};Initial Catalog={1};Persist Security Info=True;User ID={2};Password={3}", Me.DatabaseInstanceName, Me.DatabaseName, Me.UserName, Me.Password)
        End If
        Return sConnString
    End Function

    ''' <summary>
    ''' Converts the flag to the "Y"/"N" text stored in the settings, which Load turns back into a
    ''' Boolean by comparing with "Y".
    ''' </summary>
    Private Function getYNFromBoolean(ByVal value As Boolean) As String
        If value Then
            Return "Y"
        Else
            Return "N"
        End If
    End Function

    ''' <summary>
    ''' Only refreshes the displayed connection string and does not test it. All five
    ''' EditValueChanged handlers below call this, so the box always reflects the current field
    ''' values.
    ''' </summary>
    Private Sub ValidateConnectionString()
        Me.txtConnectionString.EditValue = getConnectionString()
    End Sub

    Private Sub txtSQLServerInstanceName_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSQLServerInstanceName.EditValueChanged
        ValidateConnectionString()
    End Sub

    Private Sub txtDatabaseName_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDatabaseName.EditValueChanged
        ValidateConnectionString()
    End Sub

    Private Sub txtUserName_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserName.EditValueChanged
        ValidateConnectionString()
    End Sub

    Private Sub txtPassword_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.EditValueChanged
        ValidateConnectionString()
    End Sub

    Private Sub chkIntegratedSecurity_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIntegratedSecurity.EditValueChanged
        ValidateConnectionString()
    End Sub

    ''' <summary>
    ''' Replaces the shared SmartSQLClient instance with one built from the current, possibly
    ''' unsaved fields before testing. After any test, that instance keeps pointing at what is on
    ''' screen.
    ''' </summary>
    Private Function TestPOSDatabaseConnection() As Boolean
        Dim result As Boolean = False

        SmartSQLClient.ReInitInstance(getConnectionString())
        If SmartSQLClient.Instance.TestConnection Then
            RefreshLabelStatus(String.Format("Success to connect to SmartBizSQL database: {0}", Me.DatabaseName), True)
            result = True
        Else
            RefreshLabelStatus(String.Format("Failed to connect to SmartBizSQL database: {0}", Me.DatabaseName), False)
            result = False
        End If

        Return result
    End Function

    Private Sub btnTestPOSConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestPOSConnection.Click
        TestPOSDatabaseConnection()
    End Sub

    ''' <summary>
    ''' Saves only when the user confirms and a fresh connection test passes. The stored record
    ''' holds the individual parts, the Y/N flag and the assembled string together.
    ''' </summary>
    Private Sub btnSaveStep2Setting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveStep2Setting.Click
        Dim result As Boolean = False
        result = MessageBox.Show("Are you sure you want to save the settings?", "Save Settings", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes
        If result Then
            SmartSQLClient.ReInitInstance(getConnectionString())
            result = SmartSQLClient.Instance.TestConnection()
            If result Then
                SmartClientEmbeddedDB.Instance().WritePropertyPOSConnectionDetail(Me.DatabaseInstanceName, Me.DatabaseName, Me.UserName, Me.Password, getYNFromBoolean(Me.IsIntegratedSecurity), getConnectionString())
                SmartClientEmbeddedDB.Instance.RefreshProperty()
                RefreshLabelStatus("POS database connection information saved.", True)
            Else
                RefreshLabelStatus(String.Format("Unable to save POS database connection. Failed to connect to POS database: {0}", Me.DatabaseName), False)
            End If

        End If
    End Sub


#End Region

#Region "Step03: Setup Client Socket"
    ''' <summary>
    ''' Fills the company lookup from the i-Center AcCompany table. Errors reported through the
    ''' error list are raised as an exception so they reach the same failure message as thrown
    ''' errors.
    ''' </summary>
    Private Sub RetrieveLocationFromICenter()
        Dim lstErrMsg As New SmartAccErrMsgList
        Try
            Dim smCmd As New SmartCommand("Select a.AcCompanyID, a.AcCompanyName From AcCompany a")
            Me.cboAcLocation.Properties.DataSource = smCmd.ExecuteDataTable(lstErrMsg)
            Me.cboAcLocation.Properties.DisplayMember = "AcCompanyID"
            ' The DataSource is assigned before the error check, so a failed query may still leave
            ' the lookup bound to whatever ExecuteDataTable returned.
            If lstErrMsg.Count > 0 Then Throw New Exception(lstErrMsg.Text)
            RefreshLabelStatus("Company list retrieved. Please choose your desired company for database synchronization.", True)
        Catch ex As Exception
            RefreshLabelStatus("Unable to retrieve company list from i-Center database. Please ensure you'd input correct information in Step 1.", False)
        End Try
    End Sub
    ''' <summary>
    ''' The checks run in a fixed order: ID entered, ID not yet used on the server, description
    ''' entered, company chosen, then user confirmation. The first failing check shows a message and
    ''' ends the method, and the first three checks also move focus to the field involved.
    ''' </summary>
    Private Sub RegisterClientSocket()
        If Me.txtAcClientSocketID.Text = String.Empty Then
            MessageBox.Show("Please input for description of Client Socket ID.", "Register", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtAcClientSocketID.Focus()
            Exit Sub
        End If

        'Check Client Socket ID Is Exists
        Dim smCmd00 As SmartCommand
        Dim lstErrMsg00 As New SmartAccErrMsgList
        Dim dt00 As DataTable
        Try
            ' Any returned row means the ID is already taken. If the lookup itself fails, the
            ' error is shown and registration stops.
            smCmd00 = New SmartCommand("Select 1 As Record From AcClientSocketSQL Where AcClientSocketSQLID = @AcClientSocketSQLID#s")
            With smCmd00
                .SetParameter("AcClientSocketSQLID", Me.txtAcClientSocketID.EditValue.ToString)
                dt00 = .ExecuteDataTable(lstErrMsg00)
                If lstErrMsg00.Count > 0 Then
                    MessageBox.Show(lstErrMsg00.Text, "Check Client Socket ID Is Exists", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                If dt00.Rows.Count > 0 Then
                    MessageBox.Show(String.Format("Client Socket ID: {0} already exists. Please use another ID.", Me.txtAcClientSocketID.EditValue), "Register", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End With
        Catch ex As Exception
            lstErrMsg00.Add(ex.ToString)
            MessageBox.Show(lstErrMsg00.Text, "Check Client Socket ID Is Exists", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        If Me.txtAcClientSocketDesc.Text = String.Empty Then
            MessageBox.Show("Please input for description of socket.", "Register", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtAcClientSocketDesc.Focus()
            Exit Sub
        End If

        ' Company selection is detected by comparing the editor text with this exact placeholder
        ' string, so the placeholder wording must match the designer setting.
        If Me.cboAcLocation.Text = "[Please choose a client socket company]" Then
            MessageBox.Show("Please input for Client Socket Company ID.", "Register", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.cboAcLocation.Focus()
            Exit Sub
        End If

        If MessageBox.Show("Register Client Socket?", "Register", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim lstErrorMessage As New SmartAccErrMsgList
            Try
                ' The new socket is inserted with auto-run off, a 60-minute interval and fresh
                ' download off. Both dates come from the server's GetDate(), and Stamp starts at
                ' 0.
                Dim sSQL As String = "Insert Into AcClientSocketSQL(AcClientSocketSQLID, AcClientSocketSQLDesc, AcCompanyID, IsAutoRun, AutoRunInMinute, IsFreshDownloadAll, CreateBy, CreateDate, EditBy, EditDate, Stamp) " & _
                                    "VALUES(@AcClientSocketSQLID#s, @AcClientSocketSQLDesc#s, @AcCompanyID#s, @IsAutoRun#s, @AutoRunInMinute#n, @IsFreshDownloadAll#s,  @CreateBy#s, GetDate(), @EditBy#s, GetDate(), 0)"
                Dim smCmd As New SmartCommand(sSQL)
                With smCmd
                    .SetParameter("AcClientSocketSQLID", Me.txtAcClientSocketID.EditValue.ToString)
                    .SetParameter("AcClientSocketSQLDesc", Me.txtAcClientSocketDesc.EditValue.ToString())
                    .SetParameter("AcCompanyID", Me.cboAcLocation.Text)
                    .SetParameter("IsAutoRun", "N")
                    .SetParameter("AutoRunInMinute", 60)
                    .SetParameter("IsFreshDownloadAll", "N")
                    ' The creator and editor IDs come from the user info filled in by the Step 1
                    ' login.
                    .SetParameter("CreateBy", SmartConnectionLib.Instance.SmartUserInfo.UserID)
                    .SetParameter("EditBy", SmartConnectionLib.Instance.SmartUserInfo.UserID)
                    .ExecuteNonQueryCommand(lstErrorMessage)

                    'Gen AcClientSocketSQLSyncAs
                    .SQL = "Exec pfGenAcClientSocketSQLSyncAs @AcClientSocketSQLID#s"
                    ' The same command object is reused: its SQL is replaced and the ID parameter
                    ' is set again for the procedure call. Both executions add to one error list,
                    ' which is checked only after both have run.
                    .SetParameter("AcClientSocketSQLID", Me.txtAcClientSocketID.EditValue.ToString)
                    .ExecuteNonQueryCommand(lstErrorMessage)
                End With
                If lstErrorMessage.Count > 0 Then
                    RefreshLabelStatus(String.Format("Register Client Socket ID: {0} failed. Please retry.", Me.txtAcClientSocketID.EditValue), False)
                    MessageBox.Show(String.Format("Register Client Socket ID: {0} failed." & vbNewLine & vbNewLine & "{1}", Me.txtAcClientSocketID.EditValue, lstErrorMessage.Text), "Register", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                ' The local registration is written only if neither server call failed. Until then
                ' VerifyStep3 does not pass.
                SmartClientEmbeddedDB.Instance().WritePropertyClientSocketRegistrationDetail(Me.txtAcClientSocketID.Text, Me.txtAcClientSocketDesc.Text, Me.cboAcLocation.Text)
                SmartClientEmbeddedDB.Instance.RefreshProperty()
                RefreshLabelStatus(String.Format("Register Client Socket ID: {0} succeed.", Me.txtAcClientSocketID.EditValue), True)

            Catch ex As Exception
                ' Exceptions are added to the same list and shown with the same label and message
                ' box as errors from the list itself.
                lstErrorMessage.Add(ex.ToString)
                If lstErrorMessage.Count > 0 Then
                    RefreshLabelStatus(String.Format("Register Client Socket ID: {0} failed. Please retry.", Me.txtAcClientSocketID.EditValue), False)
                    MessageBox.Show(String.Format("Register Client Socket ID: {0} failed." & vbNewLine & vbNewLine & "{1}", Me.txtAcClientSocketID.EditValue, lstErrorMessage.Text), "Register", MessageBoxButtons.OK, MessageBoxIcon.Information)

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

#End Region

#Region "Smart Client Setup Verification"
    Private Function VerifyStep1() As Boolean
        ' The login is rerun here, so this check also rewrites the status label.
        Return PerformLogin()
    End Function

    Private Function VerifyStep2() As Boolean
        ' The connection is tested again with the current on-screen fields rather than the saved
        ' settings.
        Return TestPOSDatabaseConnection()
    End Function

    Private Function VerifyStep3() As Boolean
        ' Passes whenever a client socket ID is stored locally. The server is not queried, so only
        ' a completed RegisterClientSocket, which writes the ID after both server calls succeed,
        ' or an ID already stored beforehand makes this pass.
        Return Not SmartClientEmbeddedDB.Instance().AcClientSocketID = String.Empty
    End Function

    ''' <summary>
    ''' All three checks run even when an earlier one fails, and each one may overwrite the status
    ''' label. The summary message written at the end is the one left visible.
    ''' </summary>
    Private Sub btnVerify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerify.Click
        Dim result As Boolean = False
        ' Clearing all three groups first keeps results from a previous run from showing while the
        ' new checks are in progress.
        Me.txtStep1Result.SelectedIndex = -1
        Me.txtStep2Result.SelectedIndex = -1
        Me.txtStep3Result.SelectedIndex = -1
        result = VerifyStep1()
        If result Then
            Me.txtStep1Result.SelectedIndex = 0
        Else
            Me.txtStep1Result.SelectedIndex = 1
        End If

        result = VerifyStep2()
        If result Then
            Me.txtStep2Result.SelectedIndex = 0
        Else
            Me.txtStep2Result.SelectedIndex = 1
        End If

        result = VerifyStep3()
        If result Then
            Me.txtStep3Result.SelectedIndex = 0
        Else
            Me.txtStep3Result.SelectedIndex = 1
        End If

        ' The non-short-circuit And is applied to three Booleans, so the result is True only when
        ' all three groups show index 0. For example, indexes 0, 1, 0 give False.
        result = Me.txtStep1Result.SelectedIndex = 0 And Me.txtStep2Result.SelectedIndex = 0 And Me.txtStep3Result.SelectedIndex = 0
        If result Then
            Me.RefreshLabelStatus("All steps verified successfully. The data synchronization should be able to work now.", True)
        Else
            Me.RefreshLabelStatus("Some steps verified failed. The data synchronization will not able to work until all verification pass.", False)
        End If
    End Sub
#End Region

End Class
