<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sql20040SetupWizard
    Inherits SmartIBankSQLClientSocket.smartScreenBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(sql20040SetupWizard))
        Me.wzMain = New DevExpress.XtraWizard.WizardControl()
        Me.WelcomeWizardPage1 = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.wpStep01 = New DevExpress.XtraWizard.WizardPage()
        Me.lblConnectStatus = New DevExpress.XtraEditors.LabelControl()
        Me.txtEnableLogActivity = New DevExpress.XtraEditors.CheckEdit()
        Me.cbDatabase = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.btnTestLogin = New DevExpress.XtraEditors.SimpleButton()
        Me.btnRetrieveDatabaseListing = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.tbUserName = New DevExpress.XtraEditors.TextEdit()
        Me.tbPassword = New DevExpress.XtraEditors.TextEdit()
        Me.btnSaveStep01 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAcServerPort = New DevExpress.XtraEditors.SpinEdit()
        Me.txtAcServerIPHost = New DevExpress.XtraEditors.TextEdit()
        Me.txtAcServerProtocol = New DevExpress.XtraEditors.RadioGroup()
        Me.CompletionWizardPage1 = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.lblConnectStatus4 = New DevExpress.XtraEditors.LabelControl()
        Me.btnVerify = New DevExpress.XtraEditors.SimpleButton()
        Me.txtStep3Result = New DevExpress.XtraEditors.RadioGroup()
        Me.txtStep2Result = New DevExpress.XtraEditors.RadioGroup()
        Me.txtStep1Result = New DevExpress.XtraEditors.RadioGroup()
        Me.wzStep02 = New DevExpress.XtraWizard.WizardPage()
        Me.cboDatabaseName = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboSQLServerInstanceName = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblConnectStatus2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.btnSaveStep2Setting = New DevExpress.XtraEditors.SimpleButton()
        Me.btnTestPOSConnection = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.chkIntegratedSecurity = New DevExpress.XtraEditors.CheckEdit()
        Me.txtConnectionString = New DevExpress.XtraEditors.TextEdit()
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.txtUserName = New DevExpress.XtraEditors.TextEdit()
        Me.wzStep03 = New DevExpress.XtraWizard.WizardPage()
        Me.lblConnectStatus3 = New DevExpress.XtraEditors.LabelControl()
        Me.btnRetrieveLocationFromICenter = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSaveStep3Setting = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.cboAcLocation = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtAcClientSocketID = New DevExpress.XtraEditors.TextEdit()
        CType(Me.wzMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wzMain.SuspendLayout()
        Me.wpStep01.SuspendLayout()
        CType(Me.txtEnableLogActivity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbDatabase.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAcServerPort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAcServerIPHost.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAcServerProtocol.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CompletionWizardPage1.SuspendLayout()
        CType(Me.txtStep3Result.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStep2Result.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStep1Result.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wzStep02.SuspendLayout()
        CType(Me.cboDatabaseName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSQLServerInstanceName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIntegratedSecurity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtConnectionString.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wzStep03.SuspendLayout()
        CType(Me.cboAcLocation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAcClientSocketID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'wzMain
        '
        Me.wzMain.Controls.Add(Me.WelcomeWizardPage1)
        Me.wzMain.Controls.Add(Me.wpStep01)
        Me.wzMain.Controls.Add(Me.CompletionWizardPage1)
        Me.wzMain.Controls.Add(Me.wzStep02)
        Me.wzMain.Controls.Add(Me.wzStep03)
        Me.wzMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wzMain.Location = New System.Drawing.Point(0, 0)
        Me.wzMain.Name = "wzMain"
        Me.wzMain.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WelcomeWizardPage1, Me.wpStep01, Me.wzStep02, Me.wzStep03, Me.CompletionWizardPage1})
        Me.wzMain.Size = New System.Drawing.Size(777, 573)
        '
        'WelcomeWizardPage1
        '
        Me.WelcomeWizardPage1.IntroductionText = "This screen enabled you to configure connectivity to i-Bank Server Socket, SmartB" & _
    "izSQL Database, and also Registration of Client Socket for data synchronization " & _
    "process."
        Me.WelcomeWizardPage1.Name = "WelcomeWizardPage1"
        Me.WelcomeWizardPage1.Size = New System.Drawing.Size(560, 440)
        '
        'wpStep01
        '
        Me.wpStep01.Controls.Add(Me.lblConnectStatus)
        Me.wpStep01.Controls.Add(Me.txtEnableLogActivity)
        Me.wpStep01.Controls.Add(Me.cbDatabase)
        Me.wpStep01.Controls.Add(Me.btnTestLogin)
        Me.wpStep01.Controls.Add(Me.btnRetrieveDatabaseListing)
        Me.wpStep01.Controls.Add(Me.LabelControl11)
        Me.wpStep01.Controls.Add(Me.LabelControl10)
        Me.wpStep01.Controls.Add(Me.LabelControl9)
        Me.wpStep01.Controls.Add(Me.tbUserName)
        Me.wpStep01.Controls.Add(Me.tbPassword)
        Me.wpStep01.Controls.Add(Me.btnSaveStep01)
        Me.wpStep01.Controls.Add(Me.LabelControl5)
        Me.wpStep01.Controls.Add(Me.LabelControl4)
        Me.wpStep01.Controls.Add(Me.txtAcServerPort)
        Me.wpStep01.Controls.Add(Me.txtAcServerIPHost)
        Me.wpStep01.Controls.Add(Me.txtAcServerProtocol)
        Me.wpStep01.DescriptionText = "Please fill in the below information in order to connect to your i-Bank Server So" & _
    "cket."
        Me.wpStep01.Name = "wpStep01"
        Me.wpStep01.Size = New System.Drawing.Size(745, 428)
        Me.wpStep01.Text = "Step 1 of 3: Connect to Your i-Bank Server Socket"
        '
        'lblConnectStatus
        '
        Me.lblConnectStatus.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblConnectStatus.Appearance.ForeColor = System.Drawing.Color.Maroon
        Me.lblConnectStatus.Location = New System.Drawing.Point(26, 400)
        Me.lblConnectStatus.Name = "lblConnectStatus"
        Me.lblConnectStatus.Size = New System.Drawing.Size(53, 13)
        Me.lblConnectStatus.TabIndex = 111
        Me.lblConnectStatus.Text = "Message:"
        '
        'txtEnableLogActivity
        '
        Me.txtEnableLogActivity.Location = New System.Drawing.Point(24, 336)
        Me.txtEnableLogActivity.Name = "txtEnableLogActivity"
        Me.txtEnableLogActivity.Properties.Caption = "Enable Log"
        Me.txtEnableLogActivity.Properties.ValueChecked = "Y"
        Me.txtEnableLogActivity.Properties.ValueUnchecked = "N"
        Me.txtEnableLogActivity.Size = New System.Drawing.Size(75, 19)
        Me.txtEnableLogActivity.TabIndex = 9
        Me.txtEnableLogActivity.TabStop = False
        Me.txtEnableLogActivity.ToolTip = "Log file for your process will be created if this option checked."
        Me.txtEnableLogActivity.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.txtEnableLogActivity.ToolTipTitle = "Enable Log"
        Me.txtEnableLogActivity.Visible = False
        '
        'cbDatabase
        '
        Me.cbDatabase.Location = New System.Drawing.Point(264, 153)
        Me.cbDatabase.Name = "cbDatabase"
        Me.cbDatabase.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbDatabase.Size = New System.Drawing.Size(183, 20)
        Me.cbDatabase.TabIndex = 3
        Me.cbDatabase.ToolTip = "Choose your desired database for data scynchronization with your POS."
        Me.cbDatabase.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.cbDatabase.ToolTipTitle = "List of i-Bank Databases"
        '
        'btnTestLogin
        '
        Me.btnTestLogin.Image = My.Resources.Resources.data_connection_32
        Me.btnTestLogin.Location = New System.Drawing.Point(264, 249)
        Me.btnTestLogin.Name = "btnTestLogin"
        Me.btnTestLogin.Size = New System.Drawing.Size(183, 44)
        Me.btnTestLogin.TabIndex = 6
        Me.btnTestLogin.Text = "Test Login"
        Me.btnTestLogin.ToolTip = "Press to test whether your input of User Name and Password are able to login to i" & _
    "-Bank"
        Me.btnTestLogin.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.btnTestLogin.ToolTipTitle = "Test Login"
        '
        'btnRetrieveDatabaseListing
        '
        Me.btnRetrieveDatabaseListing.Image = My.Resources.Resources.data_find_32
        Me.btnRetrieveDatabaseListing.Location = New System.Drawing.Point(264, 100)
        Me.btnRetrieveDatabaseListing.Name = "btnRetrieveDatabaseListing"
        Me.btnRetrieveDatabaseListing.Size = New System.Drawing.Size(183, 41)
        Me.btnRetrieveDatabaseListing.TabIndex = 2
        Me.btnRetrieveDatabaseListing.Text = "Retrieve Database"
        Me.btnRetrieveDatabaseListing.ToolTip = "Press to retrieve i-Bank database for synchronize with SmartSQL"
        Me.btnRetrieveDatabaseListing.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.btnRetrieveDatabaseListing.ToolTipTitle = "Retrieve Database"
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(122, 150)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl11.TabIndex = 104
        Me.LabelControl11.Text = "Database"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(123, 221)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl10.TabIndex = 103
        Me.LabelControl10.Text = "Password"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(122, 189)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl9.TabIndex = 102
        Me.LabelControl9.Text = "User Name"
        '
        'tbUserName
        '
        Me.tbUserName.Location = New System.Drawing.Point(264, 188)
        Me.tbUserName.Name = "tbUserName"
        Me.tbUserName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbUserName.Size = New System.Drawing.Size(183, 20)
        Me.tbUserName.TabIndex = 4
        Me.tbUserName.ToolTip = "Enter user name to login to i-Bank"
        Me.tbUserName.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.tbUserName.ToolTipTitle = "i-Bank User Name"
        '
        'tbPassword
        '
        Me.tbPassword.Location = New System.Drawing.Point(264, 218)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.tbPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbPassword.Size = New System.Drawing.Size(183, 20)
        Me.tbPassword.TabIndex = 5
        Me.tbPassword.ToolTip = "Enter password to login to i-Bank"
        Me.tbPassword.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.tbPassword.ToolTipTitle = "i-Bank Password"
        '
        'btnSaveStep01
        '
        Me.btnSaveStep01.Image = CType(resources.GetObject("btnSaveStep01.Image"), System.Drawing.Image)
        Me.btnSaveStep01.Location = New System.Drawing.Point(264, 308)
        Me.btnSaveStep01.Name = "btnSaveStep01"
        Me.btnSaveStep01.Size = New System.Drawing.Size(183, 47)
        Me.btnSaveStep01.TabIndex = 7
        Me.btnSaveStep01.Text = "Save Setting"
        Me.btnSaveStep01.ToolTip = "Save your current page setting."
        Me.btnSaveStep01.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.btnSaveStep01.ToolTipTitle = "Save Setting"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(123, 73)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(60, 13)
        Me.LabelControl5.TabIndex = 99
        Me.LabelControl5.Text = "Port Number"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(122, 39)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(114, 13)
        Me.LabelControl4.TabIndex = 98
        Me.LabelControl4.Text = "IP Address / Host Name"
        '
        'txtAcServerPort
        '
        Me.txtAcServerPort.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtAcServerPort.Location = New System.Drawing.Point(264, 70)
        Me.txtAcServerPort.Name = "txtAcServerPort"
        Me.txtAcServerPort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtAcServerPort.Size = New System.Drawing.Size(91, 20)
        Me.txtAcServerPort.TabIndex = 1
        Me.txtAcServerPort.ToolTip = "i-Bank Server Socket port number. Default is 8000."
        Me.txtAcServerPort.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.txtAcServerPort.ToolTipTitle = "Port Number"
        '
        'txtAcServerIPHost
        '
        Me.txtAcServerIPHost.Location = New System.Drawing.Point(264, 37)
        Me.txtAcServerIPHost.Name = "txtAcServerIPHost"
        Me.txtAcServerIPHost.Size = New System.Drawing.Size(183, 20)
        Me.txtAcServerIPHost.TabIndex = 0
        Me.txtAcServerIPHost.ToolTip = "Eg: 127.0.0.1/localhost/abc.dyndns.org etc"
        Me.txtAcServerIPHost.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.txtAcServerIPHost.ToolTipTitle = "i-Bank Server Socket IP Adress/Host Name"
        '
        'txtAcServerProtocol
        '
        Me.txtAcServerProtocol.Location = New System.Drawing.Point(499, 40)
        Me.txtAcServerProtocol.Name = "txtAcServerProtocol"
        Me.txtAcServerProtocol.Properties.Columns = 2
        Me.txtAcServerProtocol.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("http", "http"), New DevExpress.XtraEditors.Controls.RadioGroupItem("https", "https")})
        Me.txtAcServerProtocol.Size = New System.Drawing.Size(119, 25)
        Me.txtAcServerProtocol.TabIndex = 8
        Me.txtAcServerProtocol.Visible = False
        '
        'CompletionWizardPage1
        '
        Me.CompletionWizardPage1.Controls.Add(Me.LabelControl26)
        Me.CompletionWizardPage1.Controls.Add(Me.LabelControl25)
        Me.CompletionWizardPage1.Controls.Add(Me.LabelControl24)
        Me.CompletionWizardPage1.Controls.Add(Me.lblConnectStatus4)
        Me.CompletionWizardPage1.Controls.Add(Me.btnVerify)
        Me.CompletionWizardPage1.Controls.Add(Me.txtStep3Result)
        Me.CompletionWizardPage1.Controls.Add(Me.txtStep2Result)
        Me.CompletionWizardPage1.Controls.Add(Me.txtStep1Result)
        Me.CompletionWizardPage1.FinishText = "You have successfully completed the wizard. Please ensure verify your settings is" & _
    " correct by pressing ""Verify Now"" button."
        Me.CompletionWizardPage1.Name = "CompletionWizardPage1"
        Me.CompletionWizardPage1.Size = New System.Drawing.Size(560, 440)
        '
        'LabelControl26
        '
        Me.LabelControl26.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl26.Location = New System.Drawing.Point(14, 177)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(189, 13)
        Me.LabelControl26.TabIndex = 115
        Me.LabelControl26.Text = "Step 3: Client Socket Registration"
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl25.Location = New System.Drawing.Point(14, 139)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(237, 13)
        Me.LabelControl25.TabIndex = 114
        Me.LabelControl25.Text = "Step 2: SmartBizSQL Database Connection"
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl24.Location = New System.Drawing.Point(14, 101)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(227, 13)
        Me.LabelControl24.TabIndex = 113
        Me.LabelControl24.Text = "Step 1: i-Bank Server Socket Connection"
        '
        'lblConnectStatus4
        '
        Me.lblConnectStatus4.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblConnectStatus4.Appearance.ForeColor = System.Drawing.Color.Maroon
        Me.lblConnectStatus4.Location = New System.Drawing.Point(3, 400)
        Me.lblConnectStatus4.Name = "lblConnectStatus4"
        Me.lblConnectStatus4.Size = New System.Drawing.Size(53, 13)
        Me.lblConnectStatus4.TabIndex = 112
        Me.lblConnectStatus4.Text = "Message:"
        '
        'btnVerify
        '
        Me.btnVerify.Image = My.Resources.Resources.checks_32
        Me.btnVerify.Location = New System.Drawing.Point(268, 219)
        Me.btnVerify.Name = "btnVerify"
        Me.btnVerify.Size = New System.Drawing.Size(172, 56)
        Me.btnVerify.TabIndex = 46
        Me.btnVerify.Text = "Verify Now"
        Me.btnVerify.ToolTip = "Press to verify all input steps."
        Me.btnVerify.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.btnVerify.ToolTipTitle = "Verify Now"
        '
        'txtStep3Result
        '
        Me.txtStep3Result.Location = New System.Drawing.Point(268, 169)
        Me.txtStep3Result.Name = "txtStep3Result"
        Me.txtStep3Result.Properties.Columns = 2
        Me.txtStep3Result.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Y", "OK"), New DevExpress.XtraEditors.Controls.RadioGroupItem("N", "Incomplete")})
        Me.txtStep3Result.Size = New System.Drawing.Size(172, 31)
        Me.txtStep3Result.TabIndex = 45
        '
        'txtStep2Result
        '
        Me.txtStep2Result.Location = New System.Drawing.Point(268, 132)
        Me.txtStep2Result.Name = "txtStep2Result"
        Me.txtStep2Result.Properties.Columns = 2
        Me.txtStep2Result.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Y", "OK"), New DevExpress.XtraEditors.Controls.RadioGroupItem("N", "Incomplete")})
        Me.txtStep2Result.Size = New System.Drawing.Size(172, 31)
        Me.txtStep2Result.TabIndex = 44
        '
        'txtStep1Result
        '
        Me.txtStep1Result.Location = New System.Drawing.Point(268, 95)
        Me.txtStep1Result.Name = "txtStep1Result"
        Me.txtStep1Result.Properties.Columns = 2
        Me.txtStep1Result.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Y", "OK"), New DevExpress.XtraEditors.Controls.RadioGroupItem("N", "Incomplete")})
        Me.txtStep1Result.Size = New System.Drawing.Size(172, 31)
        Me.txtStep1Result.TabIndex = 43
        '
        'wzStep02
        '
        Me.wzStep02.Controls.Add(Me.cboDatabaseName)
        Me.wzStep02.Controls.Add(Me.cboSQLServerInstanceName)
        Me.wzStep02.Controls.Add(Me.lblConnectStatus2)
        Me.wzStep02.Controls.Add(Me.LabelControl12)
        Me.wzStep02.Controls.Add(Me.btnSaveStep2Setting)
        Me.wzStep02.Controls.Add(Me.btnTestPOSConnection)
        Me.wzStep02.Controls.Add(Me.LabelControl16)
        Me.wzStep02.Controls.Add(Me.LabelControl15)
        Me.wzStep02.Controls.Add(Me.LabelControl14)
        Me.wzStep02.Controls.Add(Me.chkIntegratedSecurity)
        Me.wzStep02.Controls.Add(Me.txtConnectionString)
        Me.wzStep02.Controls.Add(Me.txtPassword)
        Me.wzStep02.Controls.Add(Me.txtUserName)
        Me.wzStep02.DescriptionText = "Please fill in the below information in order to connect to your SmartBizSQL Data" & _
    "base"
        Me.wzStep02.Name = "wzStep02"
        Me.wzStep02.Size = New System.Drawing.Size(745, 428)
        Me.wzStep02.Text = "Step 2 of 3: Connect to Your SmartBizSQL Database"
        '
        'cboDatabaseName
        '
        Me.cboDatabaseName.Location = New System.Drawing.Point(263, 87)
        Me.cboDatabaseName.Name = "cboDatabaseName"
        Me.cboDatabaseName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboDatabaseName.Size = New System.Drawing.Size(189, 20)
        Me.cboDatabaseName.TabIndex = 1
        Me.cboDatabaseName.ToolTip = "POS database name for Touch series product. Eg: TouchPOS or TouchFNB"
        Me.cboDatabaseName.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.cboDatabaseName.ToolTipTitle = "Database Name"
        '
        'cboSQLServerInstanceName
        '
        Me.cboSQLServerInstanceName.Location = New System.Drawing.Point(263, 53)
        Me.cboSQLServerInstanceName.Name = "cboSQLServerInstanceName"
        Me.cboSQLServerInstanceName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSQLServerInstanceName.Size = New System.Drawing.Size(188, 20)
        Me.cboSQLServerInstanceName.TabIndex = 0
        Me.cboSQLServerInstanceName.ToolTip = "The installed instance name for SmartBizSQL. Usually will be .\Smart or localhost\" & _
    "sqlexpress."
        Me.cboSQLServerInstanceName.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.cboSQLServerInstanceName.ToolTipTitle = "SQL Server Engine Instance Name"
        '
        'lblConnectStatus2
        '
        Me.lblConnectStatus2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblConnectStatus2.Appearance.ForeColor = System.Drawing.Color.Maroon
        Me.lblConnectStatus2.Location = New System.Drawing.Point(26, 400)
        Me.lblConnectStatus2.Name = "lblConnectStatus2"
        Me.lblConnectStatus2.Size = New System.Drawing.Size(53, 13)
        Me.lblConnectStatus2.TabIndex = 112
        Me.lblConnectStatus2.Text = "Message:"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(82, 55)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(164, 13)
        Me.LabelControl12.TabIndex = 50
        Me.LabelControl12.Text = "SQL Server Engine Instance Name"
        '
        'btnSaveStep2Setting
        '
        Me.btnSaveStep2Setting.Image = My.Resources.Resources.disk_blue_32
        Me.btnSaveStep2Setting.Location = New System.Drawing.Point(263, 285)
        Me.btnSaveStep2Setting.Name = "btnSaveStep2Setting"
        Me.btnSaveStep2Setting.Size = New System.Drawing.Size(188, 46)
        Me.btnSaveStep2Setting.TabIndex = 6
        Me.btnSaveStep2Setting.Text = "Save Setting"
        Me.btnSaveStep2Setting.ToolTip = "Save your current page setting."
        Me.btnSaveStep2Setting.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.btnSaveStep2Setting.ToolTipTitle = "Save Setting"
        '
        'btnTestPOSConnection
        '
        Me.btnTestPOSConnection.Image = My.Resources.Resources.data_connection_32
        Me.btnTestPOSConnection.Location = New System.Drawing.Point(263, 220)
        Me.btnTestPOSConnection.Name = "btnTestPOSConnection"
        Me.btnTestPOSConnection.Size = New System.Drawing.Size(188, 46)
        Me.btnTestPOSConnection.TabIndex = 5
        Me.btnTestPOSConnection.Text = "Test Connection"
        Me.btnTestPOSConnection.ToolTip = "Press to test whether is able to connect to SmartSQL Database"
        Me.btnTestPOSConnection.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.btnTestPOSConnection.ToolTipTitle = "Test Connection"
        '
        'LabelControl16
        '
        Me.LabelControl16.Location = New System.Drawing.Point(82, 160)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl16.TabIndex = 46
        Me.LabelControl16.Text = "Password"
        '
        'LabelControl15
        '
        Me.LabelControl15.Location = New System.Drawing.Point(82, 124)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl15.TabIndex = 44
        Me.LabelControl15.Text = "User Name"
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(82, 90)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(76, 13)
        Me.LabelControl14.TabIndex = 41
        Me.LabelControl14.Text = "Database Name"
        '
        'chkIntegratedSecurity
        '
        Me.chkIntegratedSecurity.EditValue = "Y"
        Me.chkIntegratedSecurity.Location = New System.Drawing.Point(261, 190)
        Me.chkIntegratedSecurity.Name = "chkIntegratedSecurity"
        Me.chkIntegratedSecurity.Properties.Caption = "Integrated Security"
        Me.chkIntegratedSecurity.Properties.ValueChecked = "Y"
        Me.chkIntegratedSecurity.Properties.ValueUnchecked = "N"
        Me.chkIntegratedSecurity.Size = New System.Drawing.Size(276, 19)
        Me.chkIntegratedSecurity.TabIndex = 4
        Me.chkIntegratedSecurity.ToolTip = "Checked to login SQL Server instance with integrated security. If checked, no use" & _
    "r name and password needed."
        Me.chkIntegratedSecurity.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.chkIntegratedSecurity.ToolTipTitle = "Integrated Security"
        '
        'txtConnectionString
        '
        Me.txtConnectionString.Location = New System.Drawing.Point(152, 353)
        Me.txtConnectionString.Name = "txtConnectionString"
        Me.txtConnectionString.Properties.ReadOnly = True
        Me.txtConnectionString.Size = New System.Drawing.Size(423, 20)
        Me.txtConnectionString.TabIndex = 45
        Me.txtConnectionString.Visible = False
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(264, 157)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(188, 20)
        Me.txtPassword.TabIndex = 3
        Me.txtPassword.ToolTip = "Password to login the SQL Server engine instance when configured as Mixed Mode."
        Me.txtPassword.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.txtPassword.ToolTipTitle = "Password"
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(263, 120)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(188, 20)
        Me.txtUserName.TabIndex = 2
        Me.txtUserName.ToolTip = "Database user name. Eg: sa"
        Me.txtUserName.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.txtUserName.ToolTipTitle = "User Name"
        '
        'wzStep03
        '
        Me.wzStep03.Controls.Add(Me.lblConnectStatus3)
        Me.wzStep03.Controls.Add(Me.btnRetrieveLocationFromICenter)
        Me.wzStep03.Controls.Add(Me.btnSaveStep3Setting)
        Me.wzStep03.Controls.Add(Me.LabelControl22)
        Me.wzStep03.Controls.Add(Me.LabelControl19)
        Me.wzStep03.Controls.Add(Me.cboAcLocation)
        Me.wzStep03.Controls.Add(Me.txtAcClientSocketID)
        Me.wzStep03.DescriptionText = "You will need to complete Step 1 and 2 then only able to continue with this step." & _
    ""
        Me.wzStep03.Name = "wzStep03"
        Me.wzStep03.Size = New System.Drawing.Size(745, 428)
        Me.wzStep03.Text = "Step 3 of 3: Register Client Socket"
        '
        'lblConnectStatus3
        '
        Me.lblConnectStatus3.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblConnectStatus3.Appearance.ForeColor = System.Drawing.Color.Maroon
        Me.lblConnectStatus3.Location = New System.Drawing.Point(26, 400)
        Me.lblConnectStatus3.Name = "lblConnectStatus3"
        Me.lblConnectStatus3.Size = New System.Drawing.Size(53, 13)
        Me.lblConnectStatus3.TabIndex = 112
        Me.lblConnectStatus3.Text = "Message:"
        '
        'btnRetrieveLocationFromICenter
        '
        Me.btnRetrieveLocationFromICenter.Image = My.Resources.Resources.data_find_32
        Me.btnRetrieveLocationFromICenter.Location = New System.Drawing.Point(173, 242)
        Me.btnRetrieveLocationFromICenter.Name = "btnRetrieveLocationFromICenter"
        Me.btnRetrieveLocationFromICenter.Size = New System.Drawing.Size(247, 46)
        Me.btnRetrieveLocationFromICenter.TabIndex = 2
        Me.btnRetrieveLocationFromICenter.Text = "Retrieve Company from i-Bank"
        Me.btnRetrieveLocationFromICenter.ToolTip = "Press to retrieve the list of location from connected i-Bank"
        Me.btnRetrieveLocationFromICenter.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.btnRetrieveLocationFromICenter.ToolTipTitle = "Retrieve Company from i-Bank"
        Me.btnRetrieveLocationFromICenter.Visible = False
        '
        'btnSaveStep3Setting
        '
        Me.btnSaveStep3Setting.Image = My.Resources.Resources.disk_blue_32
        Me.btnSaveStep3Setting.Location = New System.Drawing.Point(173, 69)
        Me.btnSaveStep3Setting.Name = "btnSaveStep3Setting"
        Me.btnSaveStep3Setting.Size = New System.Drawing.Size(247, 46)
        Me.btnSaveStep3Setting.TabIndex = 4
        Me.btnSaveStep3Setting.Text = "Register Client Socket to i-Bank"
        Me.btnSaveStep3Setting.ToolTip = "Register client socket to i-Center to synchronize data between SmartBizSQL and i-" & _
    "Bank."
        Me.btnSaveStep3Setting.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.btnSaveStep3Setting.ToolTipTitle = "Register Client Socket"
        '
        'LabelControl22
        '
        Me.LabelControl22.Location = New System.Drawing.Point(75, 305)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(59, 13)
        Me.LabelControl22.TabIndex = 40
        Me.LabelControl22.Text = "Company ID"
        Me.LabelControl22.Visible = False
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(75, 47)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(76, 13)
        Me.LabelControl19.TabIndex = 35
        Me.LabelControl19.Text = "Client Socket ID"
        '
        'cboAcLocation
        '
        Me.cboAcLocation.Location = New System.Drawing.Point(173, 301)
        Me.cboAcLocation.Name = "cboAcLocation"
        Me.cboAcLocation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboAcLocation.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AcCompanyID", "Company ID"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AcCompanyName", "Company Name")})
        Me.cboAcLocation.Properties.NullText = "[Please choose a client socket company]"
        Me.cboAcLocation.Size = New System.Drawing.Size(523, 20)
        Me.cboAcLocation.TabIndex = 3
        Me.cboAcLocation.ToolTip = "Your data will syhcronize with the selected company."
        Me.cboAcLocation.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.cboAcLocation.ToolTipTitle = "Company ID (in i-Bank)"
        Me.cboAcLocation.Visible = False
        '
        'txtAcClientSocketID
        '
        Me.txtAcClientSocketID.Location = New System.Drawing.Point(173, 43)
        Me.txtAcClientSocketID.Name = "txtAcClientSocketID"
        Me.txtAcClientSocketID.Properties.MaxLength = 20
        Me.txtAcClientSocketID.Size = New System.Drawing.Size(247, 20)
        Me.txtAcClientSocketID.TabIndex = 0
        Me.txtAcClientSocketID.ToolTip = "Used to identify your SmartBizSQL connection in i-Center. Eg: Your SmartBizSQL co" & _
    "mpany name."
        Me.txtAcClientSocketID.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        Me.txtAcClientSocketID.ToolTipTitle = "Client Socket ID"
        '
        'sql20040SetupWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(777, 573)
        Me.Controls.Add(Me.wzMain)
        Me.Name = "sql20040SetupWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Setup Connection Wizard"
        CType(Me.wzMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wzMain.ResumeLayout(False)
        Me.wpStep01.ResumeLayout(False)
        Me.wpStep01.PerformLayout()
        CType(Me.txtEnableLogActivity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbDatabase.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAcServerPort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAcServerIPHost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAcServerProtocol.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CompletionWizardPage1.ResumeLayout(False)
        Me.CompletionWizardPage1.PerformLayout()
        CType(Me.txtStep3Result.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStep2Result.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStep1Result.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wzStep02.ResumeLayout(False)
        Me.wzStep02.PerformLayout()
        CType(Me.cboDatabaseName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSQLServerInstanceName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIntegratedSecurity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtConnectionString.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wzStep03.ResumeLayout(False)
        Me.wzStep03.PerformLayout()
        CType(Me.cboAcLocation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAcClientSocketID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents wzMain As DevExpress.XtraWizard.WizardControl
    Friend WithEvents WelcomeWizardPage1 As DevExpress.XtraWizard.WelcomeWizardPage
    Friend WithEvents wpStep01 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents lblConnectStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtEnableLogActivity As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cbDatabase As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents btnTestLogin As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnRetrieveDatabaseListing As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tbUserName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents tbPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnSaveStep01 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAcServerPort As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtAcServerIPHost As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAcServerProtocol As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents CompletionWizardPage1 As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblConnectStatus4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnVerify As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtStep3Result As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents txtStep2Result As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents txtStep1Result As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents wzStep02 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents cboDatabaseName As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboSQLServerInstanceName As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblConnectStatus2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnSaveStep2Setting As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnTestPOSConnection As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkIntegratedSecurity As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtConnectionString As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtUserName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents wzStep03 As DevExpress.XtraWizard.WizardPage
    Friend WithEvents lblConnectStatus3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnRetrieveLocationFromICenter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSaveStep3Setting As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboAcLocation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtAcClientSocketID As DevExpress.XtraEditors.TextEdit

End Class
