' A form that lives in the system tray, shows the stored connection settings and, once a minute,
' logs in to the server and opens the download/upload child window. Every setting is read from
' SmartClientEmbeddedDB.Instance, which feeds both the dashboard and the login. When the settings
' change, the connection and SQL client singletons are rebuilt from the protocol, host and port.
' The bAllowSyncData flag pauses the timer's login while the setup wizard or the updater runs.
' Failures reset the connection singleton and close child windows, so the next tick starts clean.
Imports DevExpress.XtraSplashScreen
Imports SmartAccLibrary.SmartAcc.Security
Imports SmartIBankSQLClientSocket.SmartIMSLibrary
Imports SmartAccLibrary

Public Class sql00000
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents timerAutoLogin As New Timer
    ''' <summary>
    ''' This service name is the second argument to every ResetInstance call, so each rebuild
    ''' targets the same service.
    ''' </summary>
    Private Const STR_SmartIMSService = "SmartIMSService"

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Registers the DevExpress bonus skins, turns on form skinning and forces a look-and-feel
    ''' refresh; Shadows hides any Main of the base form.
    ''' </summary>
    Public Shared Shadows Sub Main()
        DevExpress.UserSkins.BonusSkins.Register()
        DevExpress.Skins.SkinManager.EnableFormSkins()
        DevExpress.LookAndFeel.LookAndFeelHelper.ForceDefaultLookAndFeelChanged()
    End Sub


    Private Sub sql00000_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DefaultBarAndDockingController1.Controller.LookAndFeel.SkinName = "Office 2007 Black"

        Me.Text = String.Format("{0} {1} Build {2}", "i-Bank SmartBizSQL Client Socket", "2015.1", "0003")
        ' The settings are reloaded before the dashboard copies them, and the tray text on the
        ' next lines reads txtAcClientSocketID, which the dashboard has just filled.
        SmartClientEmbeddedDB.Instance.RefreshProperty()
        RefreshConnectionDashBoard()
        Me.nfiMain.Text = "i-Bank SQL Socket 2015.1 Build 0003-" & txtAcClientSocketID.Text
        If IsInformationRegistered() Then
            SmartSQLClient.ReInitInstance()
            SmartConnectionLib.ResetInstance(String.Format("{2}://{0}:{1}/bin", SmartClientEmbeddedDB.Instance.AcServerIPHost, SmartClientEmbeddedDB.Instance.AcServerPort, SmartClientEmbeddedDB.Instance.AcServerProtocol), STR_SmartIMSService)

        End If

        Application.DoEvents()

        ' 60000 ms is one tick per minute, so the first automatic login comes a minute after load,
        ' not at once.
        Me.timerAutoLogin.Interval = 60000
        Me.timerAutoLogin.Enabled = True

        Call MinimizeToTray()
    End Sub
    ''' <summary>
    ''' False while a modal setup or update action runs, so the timer tick does not log in during
    ''' it; each such handler sets it back to True in Finally, even after an error.
    ''' </summary>
    Private bAllowSyncData As Boolean = True
    Private Sub biSetupConnectivity_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles biSetupConnectivity.ItemClick
        Try
            bAllowSyncData = False
            ' The session is signed out and child windows closed before the wizard, so nothing
            ' keeps using the old settings.
            PerformSignOut()
            SmartLib.CloseAllMDI(Me)


            Using Frm As sql20040SetupWizard = New sql20040SetupWizard
                Frm.ShowDialog()
                SmartClientEmbeddedDB.Instance.RefreshProperty()
                RefreshConnectionDashBoard()

                ' The host, port or protocol may have changed in the wizard, so the connection is
                ' rebuilt from the freshly reloaded values.
                SmartConnectionLib.ResetInstance(String.Format("{2}://{0}:{1}/bin", SmartClientEmbeddedDB.Instance.AcServerIPHost, SmartClientEmbeddedDB.Instance.AcServerPort, SmartClientEmbeddedDB.Instance.AcServerProtocol), STR_SmartIMSService)
                SmartSQLClient.ReInitInstance()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "Error on Setup Connection", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            bAllowSyncData = True

        End Try
    End Sub
    Sub RefreshConnectionDashBoard()
        txtICenterDatabase.Text = SmartClientEmbeddedDB.Instance.LastDatabaseName
        txtAcClientSocketID.Text = SmartClientEmbeddedDB.Instance.AcClientSocketID
        txtPOSDatabaseName.Text = SmartClientEmbeddedDB.Instance.POSDatabaseName
        txtAcCompanyID.Text = SmartClientEmbeddedDB.Instance.AcCompanyID

    End Sub
    ''' <summary>
    ''' True only when none of the five settings is empty. IIf gives 0 or 1, which becomes False or
    ''' True; for example, an empty POSDatabaseName yields 0, so False. Server host, port and
    ''' protocol are not checked.
    ''' </summary>
    Private Function IsInformationRegistered() As Boolean
        Dim bResult As Boolean = False
        bResult = IIf(SmartClientEmbeddedDB.Instance.LastDatabaseName = String.Empty OrElse _
        SmartClientEmbeddedDB.Instance.LastUserName = String.Empty OrElse _
        SmartClientEmbeddedDB.Instance.LastPassword = String.Empty OrElse _
        SmartClientEmbeddedDB.Instance.AcClientSocketID = String.Empty OrElse _
        SmartClientEmbeddedDB.Instance.POSDatabaseName = String.Empty, 0, 1)

        Return bResult
    End Function
    Private Sub PerformLogin()
        Try
            ' The failure text is preset and hidden, and is shown only on the failure paths below.
            Me.lblConnectStatus.Visible = False
            Me.lblConnectStatus.Text = "Failed to connect to server. Please retry."
            Call RefreshConnectionDashBoard()
            ' The stored password is lowercased and then encrypted with the triple DES key and IV
            ' before it is sent, so only its lowercase form reaches the login service.
            Dim SmartAccSecurity As New SmartAccSecurity(SmartAccSecureKey.SmartTripleDesKey, SmartAccSecureKey.SmartTripleDesIV)

            If SmartConnectionLib.Instance.SmartLoginService.Login(SmartClientEmbeddedDB.Instance.LastUserName, SmartAccSecurity.Encrypt(SmartClientEmbeddedDB.Instance.LastPassword.ToLower), SmartClientEmbeddedDB.Instance.LastDatabaseName, SmartConnectionLib.Instance.SmartUserInfo) Then
                Try

                    ' Index 0 marks a test indicator as passed and 1 as failed, throughout this
                    ' form.
                    txtTest01_iCenterConnection.SelectedIndex = 0
                    Me.lblConnectDatabase.Visible = False

                    SmartSQLClient.Instance.GetPOSCounterDownload()
                    SmartSQLClient.Instance.GetSmartSQLSysParam()
                    ' Counters and parameters refresh on every successful login, but the socket
                    ' check, update scripts and window opening run only while the download/upload
                    ' window is not already open.
                    If sql40040DownloadUpload.IsFormOpened = False Then
                        Dim smCmd As New SmartCommand("Select 1 as rCount From AcClientSocketSQL Where AcClientSocketSQLID=@AcClientSocketSQLID#s")
                        Dim SmartAccErrMsgList As New SmartAccErrMsgList
                        smCmd.SetParameter("AcClientSocketSQLID", Me.txtAcClientSocketID.Text)
                        Dim DT As DataTable = smCmd.ExecuteDataTable(SmartAccErrMsgList)


                        ' No row means the server has no record of this socket ID. The session is
                        ' logged out, and Exit Sub also skips the tray minimize.
                        If DT.Rows.Count < 1 Then
                            Me.lblConnectStatus.Text = "Unable to retrieve Client Socket detail in the server. Please re-register Client Socket."
                            Me.lblConnectStatus.Visible = True
                            SmartConnectionLib.Instance.SmartLoginService.Logout()
                            Exit Sub
                        End If

                        ' The update table is created and the scripts are registered and run
                        ' before the child window opens.
                        SmartUpdaterInfo.CreateSmartUpdaterTableToDB()
                        SmartUpdaterInfo.RegisterScript()
                        SmartUpdaterInfo.RunUpdateScript()

                        Me.Show()
                        Me.WindowState = FormWindowState.Minimized
                        txtTest02_POSDatabaseConnection.SelectedIndex = 0
                        txtTest03_ClientSocketConnection.SelectedIndex = 0
                        SmartLib.CallMDI(Me, sql40040DownloadUpload)
                        Application.DoEvents()
                    End If

                Catch ex As Exception
                    ' A failure after a successful login closes the children, shows the database
                    ' warning and rebuilds the SQL client without logging out. Execution then
                    ' still reaches the tray minimize.
                    SmartLib.CloseAllMDI(Me)
                    lblConnectDatabase.Visible = True
                    SmartSQLClient.ReInitInstance()
                End Try
                Call MinimizeToTray()
            Else
                ' Login returned False: the indicator shows failure and the connection is rebuilt
                ' for the next attempt.
                txtTest01_iCenterConnection.SelectedIndex = 1

                Me.lblConnectStatus.Text = "Failed to connect to server. Please retry."
                Me.lblConnectStatus.Visible = True
                SmartLib.CloseAllMDI(Me)
                SmartConnectionLib.ResetInstance(String.Format("{2}://{0}:{1}/bin", SmartClientEmbeddedDB.Instance.AcServerIPHost, SmartClientEmbeddedDB.Instance.AcServerPort, SmartClientEmbeddedDB.Instance.AcServerProtocol), STR_SmartIMSService)
            End If
        Catch ex As Exception
            ' Catches exceptions from the login call itself or from the failure branch, then also
            ' signs out.
            txtTest01_iCenterConnection.SelectedIndex = 1
            SmartConnectionLib.ResetInstance(String.Format("{2}://{0}:{1}/bin", SmartClientEmbeddedDB.Instance.AcServerIPHost, SmartClientEmbeddedDB.Instance.AcServerPort, SmartClientEmbeddedDB.Instance.AcServerProtocol), STR_SmartIMSService)
            SmartLib.CloseAllMDI(Me)
            PerformSignOut()
        End Try
    End Sub
    ''' <summary>
    ''' A logout error is shown in the status label instead of being raised, and child windows close
    ''' in every case.
    ''' </summary>
    Public Sub PerformSignOut()

        Try

            SmartConnectionLib.Instance.SmartLoginService.Logout()
        Catch ex As Exception

            Me.lblConnectStatus.Text = "Failed to connect to server. Please retry."
            Me.lblConnectStatus.Visible = True
        Finally
            SmartLib.CloseAllMDI(Me)
        End Try

    End Sub
    Private Sub CloseApplication()
        Application.Exit()
    End Sub

    Private Sub biDownloadUpload_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles biDownloadUpload.ItemClick
        PerformLogin()
    End Sub

    Private Sub biClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles biClose.ItemClick

        ' Passing True forces hiding even when chkMinimize is off; the application exits only
        ' through the tray Close item.
        Call MinimizeToTray(True)

    End Sub

    Private Sub MinimizeToTrayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinimizeToTrayToolStripMenuItem.Click
        Call MinimizeToTray()

    End Sub

    Private Sub nfiMain_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles nfiMain.DoubleClick
        ' Double-clicking the tray icon toggles between a maximized window and the tray.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Show()
            Me.WindowState = FormWindowState.Maximized
        Else
            MinimizeToTrayToolStripMenuItem.PerformClick()
        End If
    End Sub

    Private Sub MinimizeToTray(Optional ByVal Close As Boolean = False)
        ' The form hides when the checkbox is on or the caller forces it. The tray icon is made
        ' visible so the form can be restored from it.
        If chkMinimize.EditValue = True Or Close = True Then
            Me.WindowState = FormWindowState.Minimized
            Me.Hide()
            Me.Visible = False
            Me.nfiMain.Visible = True
            Application.DoEvents()
        End If
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        CloseApplication()
    End Sub

    Private Sub ShowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowToolStripMenuItem.Click
        Me.Show()
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub biCheckUpdates_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles biCheckUpdates.ItemClick
        Try
            ' Sync is paused and child windows are closed while the updater opens, and Finally
            ' re-enables sync.
            bAllowSyncData = False
            SmartLib.CloseAllMDI(Me)


            SmartUpdaterInfo.OpenSmartUpdater()


        Catch ex As Exception
            MessageBox.Show(ex.ToString, "Error on Check Updates", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            bAllowSyncData = True

        End Try
    End Sub

    Private Sub timerAutoLogin_Tick(sender As Object, e As System.EventArgs) Handles timerAutoLogin.Tick
        ' The server indicator is preset to failed, and only a successful PerformLogin sets it to
        ' passed.
        txtTest01_iCenterConnection.SelectedIndex = 1
        ' And does not short-circuit, so IsInformationRegistered runs even while sync is paused.
        ' Paused or unregistered marks the socket indicator failed.
        If bAllowSyncData And IsInformationRegistered() Then
            txtTest03_ClientSocketConnection.SelectedIndex = 0
            ' If the SQL connection is open, the POS indicator passes and login runs; if not, it
            ' fails and the session is signed out.
            If SmartSQLClient.Instance.CheckConnectionIsOpen Then
                txtTest02_POSDatabaseConnection.SelectedIndex = 0
                PerformLogin()

            Else
                txtTest02_POSDatabaseConnection.SelectedIndex = 1
                PerformSignOut()
            End If
        Else
            txtTest03_ClientSocketConnection.SelectedIndex = 1
        End If
    End Sub
End Class
