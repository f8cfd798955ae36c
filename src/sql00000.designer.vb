<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sql00000
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Protected Overrides Sub Dispose(ByVal isDisposing As Boolean)
        If isDisposing Then
            nfiMain.Dispose()
        End If
        MyBase.Dispose(isDisposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim BinSerializer1 As RemObjects.SDK.BinSerializer = New RemObjects.SDK.BinSerializer
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(sql00000))
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl
        Me.biClose = New DevExpress.XtraBars.BarButtonItem
        Me.biDownloadUpload = New DevExpress.XtraBars.BarButtonItem
        Me.biSetupConnectivity = New DevExpress.XtraBars.BarButtonItem
        Me.biCheckUpdates = New DevExpress.XtraBars.BarButtonItem
        Me.chkMinimize = New DevExpress.XtraBars.BarEditItem
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.rpgFile = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.rpgPerforme = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage
        Me.rpgHelp = New DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar
        Me.remoteDataAdapter = New RemObjects.DataAbstract.RemoteDataAdapter
        Me.binDataStreamer = New RemObjects.DataAbstract.Bin2DataStreamer
        Me.remoteService = New RemObjects.SDK.RemoteService
        Me.clientChannel = New RemObjects.SDK.IpHttpClientChannel
        Me.message = New RemObjects.SDK.BinMessage
        Me.gcConnectionDashBoard = New DevExpress.XtraEditors.GroupControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.txtTest03_ClientSocketConnection = New DevExpress.XtraEditors.RadioGroup
        Me.txtTest02_POSDatabaseConnection = New DevExpress.XtraEditors.RadioGroup
        Me.txtTest01_iCenterConnection = New DevExpress.XtraEditors.RadioGroup
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.txtICenterDatabase = New DevExpress.XtraEditors.TextEdit
        Me.lblConnectDatabase = New DevExpress.XtraEditors.LabelControl
        Me.txtPOSDatabaseName = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.txtAcCompanyID = New DevExpress.XtraEditors.TextEdit
        Me.txtAcClientSocketID = New DevExpress.XtraEditors.TextEdit
        Me.pnlConnectionAction = New DevExpress.XtraEditors.PanelControl
        Me.lblConnectStatus = New DevExpress.XtraEditors.LabelControl
        Me.mdiManager = New DevExpress.XtraTabbedMdi.XtraTabbedMdiManager
        Me.mnuSystemTray = New System.Windows.Forms.ContextMenuStrip
        Me.MinimizeToTrayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.nfiMain = New System.Windows.Forms.NotifyIcon
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController
        Me.DefaultBarAndDockingController1 = New DevExpress.XtraBars.DefaultBarAndDockingController
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.remoteDataAdapter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcConnectionDashBoard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcConnectionDashBoard.SuspendLayout()
        CType(Me.txtTest03_ClientSocketConnection.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTest02_POSDatabaseConnection.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTest01_iCenterConnection.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtICenterDatabase.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPOSDatabaseName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAcCompanyID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAcClientSocketID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlConnectionAction, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlConnectionAction.SuspendLayout()
        CType(Me.mdiManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuSystemTray.SuspendLayout()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DefaultBarAndDockingController1.Controller, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonText = Nothing
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl.ExpandCollapseItem, Me.biClose, Me.biDownloadUpload, Me.biSetupConnectivity, Me.biCheckUpdates, Me.chkMinimize})
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.MaxItemId = 16
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1, Me.RibbonPage2})
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit1, Me.RepositoryItemCheckEdit1})
        Me.RibbonControl.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2010
        Me.RibbonControl.Size = New System.Drawing.Size(1197, 144)
        Me.RibbonControl.StatusBar = Me.RibbonStatusBar
        '
        'biClose
        '
        Me.biClose.Caption = "Close"
        Me.biClose.Id = 1
        Me.biClose.LargeGlyph = My.Resources.Resources.Close
        Me.biClose.Name = "biClose"
        '
        'biDownloadUpload
        '
        Me.biDownloadUpload.Caption = "Download && Upload"
        Me.biDownloadUpload.Glyph = My.Resources.Resources.data_refresh
        Me.biDownloadUpload.Id = 5
        Me.biDownloadUpload.LargeGlyph = My.Resources.Resources.data_refresh
        Me.biDownloadUpload.Name = "biDownloadUpload"
        '
        'biSetupConnectivity
        '
        Me.biSetupConnectivity.Caption = "Setup Server Connection"
        Me.biSetupConnectivity.Id = 8
        Me.biSetupConnectivity.LargeGlyph = My.Resources.Resources.iCintegration_SQL_64
        Me.biSetupConnectivity.Name = "biSetupConnectivity"
        '
        'biCheckUpdates
        '
        Me.biCheckUpdates.Caption = "Check Updates"
        Me.biCheckUpdates.Id = 13
        Me.biCheckUpdates.LargeGlyph = My.Resources.Resources.server_to_client
        Me.biCheckUpdates.Name = "biCheckUpdates"
        '
        'chkMinimize
        '
        Me.chkMinimize.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.chkMinimize.Caption = "Auto Minimize to Tray"
        Me.chkMinimize.Edit = Me.RepositoryItemCheckEdit1
        Me.chkMinimize.EditValue = True
        Me.chkMinimize.Id = 15
        Me.chkMinimize.Name = "chkMinimize"
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.RepositoryItemCheckEdit1.Appearance.Options.UseBackColor = True
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgFile, Me.RibbonPageGroup1, Me.rpgPerforme})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Main"
        '
        'rpgFile
        '
        Me.rpgFile.ItemLinks.Add(Me.biClose)
        Me.rpgFile.Name = "rpgFile"
        Me.rpgFile.Text = "File"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.biSetupConnectivity)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Connectivity"
        '
        'rpgPerforme
        '
        Me.rpgPerforme.ItemLinks.Add(Me.biDownloadUpload)
        Me.rpgPerforme.Name = "rpgPerforme"
        Me.rpgPerforme.Text = "Perform"
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgHelp})
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "Help"
        '
        'rpgHelp
        '
        Me.rpgHelp.ItemLinks.Add(Me.biCheckUpdates)
        Me.rpgHelp.Name = "rpgHelp"
        Me.rpgHelp.Text = "Check Updates"
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.ItemLinks.Add(Me.chkMinimize)
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 740)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(1197, 31)
        '
        'remoteDataAdapter
        '
        Me.remoteDataAdapter.DataRequestCall.MethodName = "GetData"
        Me.remoteDataAdapter.DataRequestCall.Parameters.Clear()
        Me.remoteDataAdapter.DataRequestCall.Parameters.Add("aTableNameArray", "StringArray", RemObjects.SDK.ParameterDirection.Input)
        Me.remoteDataAdapter.DataRequestCall.Parameters.Add("aTableRequestInfoArray", "TableRequestInfoArray", RemObjects.SDK.ParameterDirection.Input)
        Me.remoteDataAdapter.DataRequestCall.Parameters.Add("Result", "Binary", RemObjects.SDK.ParameterDirection.Result)
        Me.remoteDataAdapter.DataRequestCall.OutgoingTableNamesParameter = "aTableNameArray"
        Me.remoteDataAdapter.DataRequestCall.IncomingDataParameter = "Result"
        Me.remoteDataAdapter.DataStreamer = Me.binDataStreamer
        Me.remoteDataAdapter.DataUpdateCall.MethodName = "UpdateData"
        Me.remoteDataAdapter.DataUpdateCall.Parameters.Clear()
        Me.remoteDataAdapter.DataUpdateCall.Parameters.Add("aDelta", "Binary", RemObjects.SDK.ParameterDirection.Input)
        Me.remoteDataAdapter.DataUpdateCall.Parameters.Add("Result", "Binary", RemObjects.SDK.ParameterDirection.Result)
        Me.remoteDataAdapter.DataUpdateCall.OutgoingDeltaParameter = "aDelta"
        Me.remoteDataAdapter.DataUpdateCall.IncomingDeltaParameter = "Result"
        Me.remoteDataAdapter.DynamicSelect = True
        Me.remoteDataAdapter.RemoteService = Me.remoteService
        Me.remoteDataAdapter.SchemaCall.MethodName = "GetSchema"
        Me.remoteDataAdapter.SchemaCall.Parameters.Clear()
        Me.remoteDataAdapter.SchemaCall.Parameters.Add("aFilter", "String", RemObjects.SDK.ParameterDirection.Input)
        Me.remoteDataAdapter.SchemaCall.Parameters.Add("Result", "String", RemObjects.SDK.ParameterDirection.Result)
        Me.remoteDataAdapter.SchemaCall.IncomingSchemaParameter = "Result"
        Me.remoteDataAdapter.ScriptProvider = Nothing
        '
        'binDataStreamer
        '
        Me.binDataStreamer.SendReducedDelta = False
        '
        'remoteService
        '
        Me.remoteService.Channel = Me.clientChannel
        Me.remoteService.Message = Me.message
        Me.remoteService.ServiceName = STR_SmartIMSService
        '
        'clientChannel
        '
        Me.clientChannel.Password = ""
        Me.clientChannel.TargetUrl = "http://localhost:8000/bin"
        Me.clientChannel.UseConnectionPooling = True
        Me.clientChannel.UserName = ""
        '
        'message
        '
        Me.message.ContentType = "application/octet-stream"
        Me.message.InterfaceName = STR_SmartIMSService
        Me.message.MaxDecompressedMessageSize = 524288000
        Me.message.MaxMessageSize = 524288000
        Me.message.MessageName = "GetSchema"
        BinSerializer1.TypeFactory = Nothing
        Me.message.SerializerInstance = BinSerializer1
        '
        'gcConnectionDashBoard
        '
        Me.gcConnectionDashBoard.Controls.Add(Me.LabelControl2)
        Me.gcConnectionDashBoard.Controls.Add(Me.txtTest03_ClientSocketConnection)
        Me.gcConnectionDashBoard.Controls.Add(Me.txtTest02_POSDatabaseConnection)
        Me.gcConnectionDashBoard.Controls.Add(Me.txtTest01_iCenterConnection)
        Me.gcConnectionDashBoard.Controls.Add(Me.LabelControl26)
        Me.gcConnectionDashBoard.Controls.Add(Me.LabelControl25)
        Me.gcConnectionDashBoard.Controls.Add(Me.LabelControl24)
        Me.gcConnectionDashBoard.Controls.Add(Me.LabelControl1)
        Me.gcConnectionDashBoard.Controls.Add(Me.txtICenterDatabase)
        Me.gcConnectionDashBoard.Controls.Add(Me.lblConnectDatabase)
        Me.gcConnectionDashBoard.Controls.Add(Me.txtPOSDatabaseName)
        Me.gcConnectionDashBoard.Controls.Add(Me.LabelControl5)
        Me.gcConnectionDashBoard.Controls.Add(Me.LabelControl4)
        Me.gcConnectionDashBoard.Controls.Add(Me.txtAcCompanyID)
        Me.gcConnectionDashBoard.Controls.Add(Me.txtAcClientSocketID)
        Me.gcConnectionDashBoard.Controls.Add(Me.pnlConnectionAction)
        Me.gcConnectionDashBoard.Dock = System.Windows.Forms.DockStyle.Left
        Me.gcConnectionDashBoard.Location = New System.Drawing.Point(0, 144)
        Me.gcConnectionDashBoard.Name = "gcConnectionDashBoard"
        Me.gcConnectionDashBoard.Size = New System.Drawing.Size(298, 596)
        Me.gcConnectionDashBoard.TabIndex = 6
        Me.gcConnectionDashBoard.Text = "Connection Dash Board"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(21, 261)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(77, 13)
        Me.LabelControl2.TabIndex = 83
        Me.LabelControl2.Text = "i-Bank Company"
        Me.LabelControl2.Visible = False
        '
        'txtTest03_ClientSocketConnection
        '
        Me.txtTest03_ClientSocketConnection.Location = New System.Drawing.Point(24, 461)
        Me.txtTest03_ClientSocketConnection.Name = "txtTest03_ClientSocketConnection"
        Me.txtTest03_ClientSocketConnection.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.txtTest03_ClientSocketConnection.Properties.Appearance.Options.UseBackColor = True
        Me.txtTest03_ClientSocketConnection.Properties.Columns = 2
        Me.txtTest03_ClientSocketConnection.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Y", "Passed"), New DevExpress.XtraEditors.Controls.RadioGroupItem("N", "Failed")})
        Me.txtTest03_ClientSocketConnection.Properties.ReadOnly = True
        Me.txtTest03_ClientSocketConnection.Size = New System.Drawing.Size(136, 31)
        Me.txtTest03_ClientSocketConnection.TabIndex = 81
        '
        'txtTest02_POSDatabaseConnection
        '
        Me.txtTest02_POSDatabaseConnection.Location = New System.Drawing.Point(24, 424)
        Me.txtTest02_POSDatabaseConnection.Name = "txtTest02_POSDatabaseConnection"
        Me.txtTest02_POSDatabaseConnection.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.txtTest02_POSDatabaseConnection.Properties.Appearance.Options.UseBackColor = True
        Me.txtTest02_POSDatabaseConnection.Properties.Columns = 2
        Me.txtTest02_POSDatabaseConnection.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Y", "Passed"), New DevExpress.XtraEditors.Controls.RadioGroupItem("N", "Failed")})
        Me.txtTest02_POSDatabaseConnection.Properties.ReadOnly = True
        Me.txtTest02_POSDatabaseConnection.Size = New System.Drawing.Size(136, 31)
        Me.txtTest02_POSDatabaseConnection.TabIndex = 80
        '
        'txtTest01_iCenterConnection
        '
        Me.txtTest01_iCenterConnection.Location = New System.Drawing.Point(24, 387)
        Me.txtTest01_iCenterConnection.Name = "txtTest01_iCenterConnection"
        Me.txtTest01_iCenterConnection.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.txtTest01_iCenterConnection.Properties.Appearance.Options.UseBackColor = True
        Me.txtTest01_iCenterConnection.Properties.Columns = 2
        Me.txtTest01_iCenterConnection.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Y", "Passed"), New DevExpress.XtraEditors.Controls.RadioGroupItem("N", "Failed")})
        Me.txtTest01_iCenterConnection.Properties.ReadOnly = True
        Me.txtTest01_iCenterConnection.Size = New System.Drawing.Size(136, 31)
        Me.txtTest01_iCenterConnection.TabIndex = 1
        '
        'LabelControl26
        '
        Me.LabelControl26.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl26.Location = New System.Drawing.Point(166, 461)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(74, 26)
        Me.LabelControl26.TabIndex = 78
        Me.LabelControl26.Text = "Client Socket " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Registration"
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl25.Location = New System.Drawing.Point(166, 433)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(129, 13)
        Me.LabelControl25.TabIndex = 77
        Me.LabelControl25.Text = "SmartBizSQL Database"
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl24.Location = New System.Drawing.Point(166, 396)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(102, 13)
        Me.LabelControl24.TabIndex = 76
        Me.LabelControl24.Text = "i-Bank Connection"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(21, 126)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(78, 13)
        Me.LabelControl1.TabIndex = 75
        Me.LabelControl1.Text = "i-Bank Database"
        '
        'txtICenterDatabase
        '
        Me.txtICenterDatabase.Location = New System.Drawing.Point(21, 145)
        Me.txtICenterDatabase.MenuManager = Me.RibbonControl
        Me.txtICenterDatabase.Name = "txtICenterDatabase"
        Me.txtICenterDatabase.Properties.ReadOnly = True
        Me.txtICenterDatabase.Size = New System.Drawing.Size(250, 20)
        Me.txtICenterDatabase.TabIndex = 74
        '
        'lblConnectDatabase
        '
        Me.lblConnectDatabase.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblConnectDatabase.Appearance.ForeColor = System.Drawing.Color.Maroon
        Me.lblConnectDatabase.Location = New System.Drawing.Point(24, 352)
        Me.lblConnectDatabase.Name = "lblConnectDatabase"
        Me.lblConnectDatabase.Size = New System.Drawing.Size(245, 13)
        Me.lblConnectDatabase.TabIndex = 65
        Me.lblConnectDatabase.Text = "Failed to connect to database. Please retry."
        Me.lblConnectDatabase.Visible = False
        '
        'txtPOSDatabaseName
        '
        Me.txtPOSDatabaseName.Location = New System.Drawing.Point(21, 326)
        Me.txtPOSDatabaseName.MenuManager = Me.RibbonControl
        Me.txtPOSDatabaseName.Name = "txtPOSDatabaseName"
        Me.txtPOSDatabaseName.Properties.ReadOnly = True
        Me.txtPOSDatabaseName.Size = New System.Drawing.Size(250, 20)
        Me.txtPOSDatabaseName.TabIndex = 69
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(21, 306)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(179, 13)
        Me.LabelControl5.TabIndex = 68
        Me.LabelControl5.Text = "Connection to SmartBizSQL Database"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(21, 176)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(76, 13)
        Me.LabelControl4.TabIndex = 67
        Me.LabelControl4.Text = "Client Socket ID"
        '
        'txtAcCompanyID
        '
        Me.txtAcCompanyID.Location = New System.Drawing.Point(21, 280)
        Me.txtAcCompanyID.Name = "txtAcCompanyID"
        Me.txtAcCompanyID.Properties.ReadOnly = True
        Me.txtAcCompanyID.Size = New System.Drawing.Size(250, 20)
        Me.txtAcCompanyID.TabIndex = 66
        Me.txtAcCompanyID.Visible = False
        '
        'txtAcClientSocketID
        '
        Me.txtAcClientSocketID.Location = New System.Drawing.Point(21, 195)
        Me.txtAcClientSocketID.MenuManager = Me.RibbonControl
        Me.txtAcClientSocketID.Name = "txtAcClientSocketID"
        Me.txtAcClientSocketID.Properties.ReadOnly = True
        Me.txtAcClientSocketID.Size = New System.Drawing.Size(250, 20)
        Me.txtAcClientSocketID.TabIndex = 66
        '
        'pnlConnectionAction
        '
        Me.pnlConnectionAction.Controls.Add(Me.lblConnectStatus)
        Me.pnlConnectionAction.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlConnectionAction.Location = New System.Drawing.Point(2, 21)
        Me.pnlConnectionAction.Name = "pnlConnectionAction"
        Me.pnlConnectionAction.Size = New System.Drawing.Size(294, 66)
        Me.pnlConnectionAction.TabIndex = 48
        '
        'lblConnectStatus
        '
        Me.lblConnectStatus.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblConnectStatus.Appearance.ForeColor = System.Drawing.Color.Maroon
        Me.lblConnectStatus.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblConnectStatus.Location = New System.Drawing.Point(33, 15)
        Me.lblConnectStatus.Name = "lblConnectStatus"
        Me.lblConnectStatus.Size = New System.Drawing.Size(229, 13)
        Me.lblConnectStatus.TabIndex = 47
        Me.lblConnectStatus.Text = "Failed to connect to server. Please retry."
        Me.lblConnectStatus.Visible = False
        '
        'mdiManager
        '
        Me.mdiManager.MdiParent = Me
        '
        'mnuSystemTray
        '
        Me.mnuSystemTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MinimizeToTrayToolStripMenuItem, Me.ShowToolStripMenuItem, Me.ToolStripSeparator1, Me.CloseToolStripMenuItem})
        Me.mnuSystemTray.Name = "mnuSystemTray"
        Me.mnuSystemTray.Size = New System.Drawing.Size(167, 76)
        '
        'MinimizeToTrayToolStripMenuItem
        '
        Me.MinimizeToTrayToolStripMenuItem.Name = "MinimizeToTrayToolStripMenuItem"
        Me.MinimizeToTrayToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.MinimizeToTrayToolStripMenuItem.Text = "Minimize To Tray"
        '
        'ShowToolStripMenuItem
        '
        Me.ShowToolStripMenuItem.Name = "ShowToolStripMenuItem"
        Me.ShowToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.ShowToolStripMenuItem.Text = "Show"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(163, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'nfiMain
        '
        Me.nfiMain.ContextMenuStrip = Me.mnuSystemTray
        Me.nfiMain.Icon = CType(resources.GetObject("nfiMain.Icon"), System.Drawing.Icon)
        Me.nfiMain.Text = "Smart BizSQL Client Socket for i-Center"
        '
        'StyleController1
        '
        Me.StyleController1.LookAndFeel.SkinName = "Office 2007 Black"
        '
        'DefaultBarAndDockingController1
        '
        Me.DefaultBarAndDockingController1.Controller.LookAndFeel.SkinName = "Office 2007 Black"
        Me.DefaultBarAndDockingController1.Controller.PropertiesBar.DefaultGlyphSize = New System.Drawing.Size(16, 16)
        Me.DefaultBarAndDockingController1.Controller.PropertiesBar.DefaultLargeGlyphSize = New System.Drawing.Size(32, 32)
        '
        'sql00000
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1197, 771)
        Me.ControlBox = False
        Me.Controls.Add(Me.gcConnectionDashBoard)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "sql00000"
        Me.Ribbon = Me.RibbonControl
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "i-Bank Client Socket for SmartBizSQL"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.remoteDataAdapter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcConnectionDashBoard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcConnectionDashBoard.ResumeLayout(False)
        Me.gcConnectionDashBoard.PerformLayout()
        CType(Me.txtTest03_ClientSocketConnection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTest02_POSDatabaseConnection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTest01_iCenterConnection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtICenterDatabase.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPOSDatabaseName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAcCompanyID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAcClientSocketID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlConnectionAction, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlConnectionAction.ResumeLayout(False)
        CType(Me.mdiManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuSystemTray.ResumeLayout(False)
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DefaultBarAndDockingController1.Controller, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgFile As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents biClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents biDownloadUpload As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgPerforme As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents biSetupConnectivity As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents remoteDataAdapter As RemObjects.DataAbstract.RemoteDataAdapter
    Friend WithEvents remoteService As RemObjects.SDK.RemoteService
    Friend WithEvents clientChannel As RemObjects.SDK.IpHttpClientChannel
    Friend WithEvents message As RemObjects.SDK.BinMessage
    Friend WithEvents binDataStreamer As RemObjects.DataAbstract.Bin2DataStreamer
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents gcConnectionDashBoard As DevExpress.XtraEditors.GroupControl
    Friend WithEvents pnlConnectionAction As DevExpress.XtraEditors.PanelControl
    Friend WithEvents mdiManager As DevExpress.XtraTabbedMdi.XtraTabbedMdiManager
    Friend WithEvents mnuSystemTray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MinimizeToTrayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents nfiMain As System.Windows.Forms.NotifyIcon
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents DefaultBarAndDockingController1 As DevExpress.XtraBars.DefaultBarAndDockingController
    Friend WithEvents biCheckUpdates As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgHelp As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents lblConnectStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTest03_ClientSocketConnection As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents txtTest02_POSDatabaseConnection As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents txtTest01_iCenterConnection As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtICenterDatabase As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblConnectDatabase As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPOSDatabaseName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAcClientSocketID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkMinimize As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAcCompanyID As DevExpress.XtraEditors.TextEdit
End Class
