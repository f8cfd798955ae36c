''' <summary>
''' Start, the tray, Download & Upload and the auto sign-in through the main window, the program's
''' default sql00000, and the other screens opened by name.
''' </summary>
<Collection("Program")>
Public Class MainWindowTests

    ''' <summary>
    ''' Returns the project's default instance of the main form through My.Forms, the same object
    ''' any other code gets when it asks for sql00000, rather than a new one. DoEvents pumps pending
    ''' window messages once, so work queued while the form was being shown has run before a test
    ''' reads its controls.
    ''' </summary>
    Private Shared Function OpenMainWindow() As sql00000
        Dim Main As sql00000 = SmartIBankSQLClientSocket.My.MyProject.Forms.sql00000
        Main.Show()
        Application.DoEvents()
        Return Main
    End Function

    <Fact>
    Public Sub StartFillsTheDashboardAndGoesToTheTray()
        Using Settings As New TemporarySettingsFile()
            Dim Id As String = RegisteredSocket.Prepare()
            Using Main As sql00000 = OpenMainWindow()
                Assert.Equal("i-Bank SmartBizSQL Client Socket 2015.1 Build 0003", Main.Text)
                ' The four fields are compared as one array so that a failure shows all four
                ' values. The socket field must hold the Id that Prepare wrote a moment earlier.
                Assert.Equal(New String() {"IBANK", Id, "SMARTBIZ", "HQ"}, New String() {Main.txtICenterDatabase.Text, Main.txtAcClientSocketID.Text, Main.txtPOSDatabaseName.Text, Main.txtAcCompanyID.Text})
                Assert.Equal("i-Bank SQL Socket 2015.1 Build 0003-" & Id, Main.nfiMain.Text)
                Assert.True(Main.nfiMain.Visible)

                ' The tray menu item and the tray icon cannot be clicked from a test, so their
                ' handlers are invoked by name through reflection. The order matters: show the
                ' window, hide it with the close button, show it again, then hide it by
                ' double-clicking the tray icon.
                SetupTests.ClickHandler(Main, "ShowToolStripMenuItem_Click")
                Assert.True(Main.Visible)
                ' The close button only hides the form, and the Using block still owns it. That is
                ' why the next tray call can make the same instance visible again.
                Main.biClose.PerformClick()
                Assert.False(Main.Visible)
                SetupTests.ClickHandler(Main, "ShowToolStripMenuItem_Click")
                Assert.True(Main.Visible)
                ' A double-click on the tray icon while the window is visible hides it. The
                ' earlier call through the same tray route showed it.
                SetupTests.ClickHandler(Main, "nfiMain_DoubleClick")
                Assert.False(Main.Visible)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub SetupServerConnectionOpensTheWizardAndRebuildsFromWhatItSaved()
        Using Settings As New TemporarySettingsFile()
            RegisteredSocket.Prepare()
            Using Main As sql00000 = OpenMainWindow()
                ' Inspect returns True only if the wizard actually became visible. Inside the
                ' callback the test writes new server details straight into the settings store, as
                ' if the wizard had saved them, and then the wizard is closed. The main window is
                ' expected to rebuild itself from those stored values.
                Assert.True(ModalForm.Inspect(Of sql20040SetupWizard)(Sub() Main.biSetupConnectivity.PerformClick(),
                                                                    Sub(Wizard)
                                                                        SmartClientEmbeddedDB.Instance.WritePropertyServerRegisterDetail("i-Bank", "http", "localhost", StandInServers.IBankPort.ToString())
                                                                        SmartClientEmbeddedDB.Instance.WritePropertyServerConnectionDetail("i-Bank", "IBANK2", "ADMIN", "admin")
                                                                    End Sub))
                ' "IBANK2" differs from the "IBANK" that Prepare wrote, so this proves the window
                ' read the settings again after the wizard closed.
                Assert.Equal("IBANK2", Main.txtICenterDatabase.Text)
                Assert.Equal(String.Format("http://localhost:{0}/bin", StandInServers.IBankPort), SmartConnectionLib.SmartClientChannel.TargetUrl)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DownloadAndUploadSignsInRunsTheUpdateScriptsAndOpensTheSyncScreen()
        Using Settings As New TemporarySettingsFile()
            Dim Id As String = RegisteredSocket.Prepare()
            Using Main As sql00000 = OpenMainWindow()
                Main.biDownloadUpload.PerformClick()
                Assert.Contains(Main.MdiChildren, Function(Child) TypeOf Child Is sql40040DownloadUpload)
                ' An index of 0 is the state these indicators reach on success; elsewhere a wrong
                ' password leaves them at 1.
                Assert.Equal(0, Main.txtTest01_iCenterConnection.SelectedIndex)
                Assert.Equal(New Object() {"IBankSmartBizSQLClientSocket", "2015.1", "0003", SmartUpdaterInfo.SmartSQLUpgradeScriptName}, StandInServers.Query("SMARTBIZ", "Select ProductName, ProductVersion, ProductBuild, ScriptFileName From AcICenterSmartSQLSocketUpdate").Rows(0).ItemArray)
                Assert.Equal("2012.3 Build 00", SmartUpdaterInfo.Instance.SmartSQLVersion)

                ' All MDI children are closed first, so the later Assert.Empty sees only what the
                ' second click opens.
                SmartLib.CloseAllMDI(Main)
                ' The "UNKNOWN" prefix gives an ID that was never inserted on the server.
                ' RefreshProperty reloads the settings so that the next click uses this ID.
                SmartClientEmbeddedDB.Instance.WritePropertyClientSocketRegistrationDetail("UNKNOWN" & Id, "x", "HQ")
                SmartClientEmbeddedDB.Instance.RefreshProperty()
                Main.biDownloadUpload.PerformClick()
                ' With an unknown ID no screen opens, and the reason appears in the status label
                ' instead.
                Assert.Empty(Main.MdiChildren)
                Assert.Equal("Unable to retrieve Client Socket detail in the server. Please re-register Client Socket.", Main.lblConnectStatus.Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AutoSignInTickSignsInOrOutByTheSmartBizConnection()
        Using Settings As New TemporarySettingsFile()
            RegisteredSocket.Prepare()
            Using Main As sql00000 = OpenMainWindow()
                ' The timer's Tick handler is called directly, with the form as sender, so the
                ' sign-in runs now instead of after the timer interval.
                SetupTests.CallPrivate(Main, "timerAutoLogin_Tick", Main, EventArgs.Empty)
                Assert.Equal(New Integer() {0, 0, 0}, New Integer() {Main.txtTest01_iCenterConnection.SelectedIndex, Main.txtTest02_POSDatabaseConnection.SelectedIndex, Main.txtTest03_ClientSocketConnection.SelectedIndex})
                Assert.NotEmpty(Main.MdiChildren)

                ' Only the password inside the SMARTBIZ connection string is replaced. The server
                ' settings stay intact, so only the SMARTBIZ connection should fail.
                SmartClientEmbeddedDB.Instance.POSDatabaseConnectionString = StandInServers.ConnectionString("SMARTBIZ").Replace("Smart123", "wrong")
                SetupTests.CallPrivate(Main, "timerAutoLogin_Tick", Main, EventArgs.Empty)
                ' Only the first two indicators are checked after this failure; the third is not
                ' asserted.
                Assert.Equal(New Integer() {1, 1}, New Integer() {Main.txtTest01_iCenterConnection.SelectedIndex, Main.txtTest02_POSDatabaseConnection.SelectedIndex})
                ' The screens opened by the first tick are closed when the SMARTBIZ connection
                ' fails.
                Assert.Empty(Main.MdiChildren)
                Dim Errors As New SmartAccErrMsgList
                ' A new command run after the failed tick reports a missing session, which shows
                ' that the tick also ended the server session.
                Call New SmartCommand("Select 1 From AcCompany").ExecuteDataTable(Errors)
                Assert.Contains("Session could not be found", Errors.Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub SocketRegistrationScreenRegistersAndRefuses()
        Using Settings As New TemporarySettingsFile()
            RegisteredSocket.Prepare()
            Using Main As sql00000 = OpenMainWindow()
                ' CallMDI opens a screen from its full type name as a string, so the text must
                ' match the class, including its namespace.
                SmartLib.CallMDI(Main, "SmartIBankSQLClientSocket.sql40030SocketRegistration")
                Dim Screen As sql40030SocketRegistration = Main.MdiChildren.OfType(Of sql40030SocketRegistration)().Single()
                Assert.Equal("HQ", CType(Screen.cboAcLocation.Properties.DataSource, DataTable).Rows(0)("AcCompanyID"))
                ' The generated ID must parse as a GUID, which the assertion below checks.
                SetupTests.ClickHandler(Screen, "btnGenerateNewID_Click")
                Dim Id As String = Screen.txtAcClientSocketID.EditValue.ToString()
                Assert.True(Guid.TryParse(Id, Nothing))

                ' Answering OK dismisses the validation boxes. Messages keeps growing for as long
                ' as this answerer lives, which is why the second message is read at index 1.
                Using Answer As New MessageBoxAnswer(DialogResult.OK)
                    SetupTests.ClickHandler(Screen, "btnSummit_Click")
                    ' The first submit has an ID but no description, so the only complaint is
                    ' about the description.
                    Assert.Equal(New String() {"Register: Please input for description of socket."}, Answer.Messages.ToArray())
                    ' With a description but no ID, the complaint changes. Its text still speaks
                    ' of a "description of Client Socket ID".
                    Screen.txtAcClientSocketID.EditValue = Nothing
                    Screen.txtAcClientSocketDesc.Text = "Front counter"
                    SetupTests.ClickHandler(Screen, "btnSummit_Click")
                    Assert.Equal("Register: Please input for description of Client Socket ID.", Answer.Messages(1))
                End Using
                ' The generated ID is put back after the OK answerer has been disposed, ready for
                ' a real registration.
                Screen.txtAcClientSocketID.EditValue = Id

                Screen.txtAcClientSocketDesc.Text = "Front counter"
                Screen.cboAcLocation.SelectedIndex = 0
                ' Yes confirms the registration prompt. The success box that follows is answered
                ' the same way, so two messages are expected.
                Using Answer As New MessageBoxAnswer(DialogResult.Yes)
                    SetupTests.ClickHandler(Screen, "btnSummit_Click")
                    Assert.Equal(New String() {"Register: Register Client Socket?", String.Format("Register: Register Client Socket ID: {0} succeed.", Id)}, Answer.Messages.ToArray())
                End Using
                ' A successful registration is pushed into the main window's ID field.
                Assert.Equal(Id, Main.txtAcClientSocketID.EditValue)
                ' Column returns sorted values, so a single registration yields exactly one
                ' description.
                Assert.Equal(New String() {"Front counter"}, RegisteredSocket.Column("Select AcClientSocketSQLDesc From AcClientSocketSQL Where AcClientSocketSQLID = @ID#s", Id))
                ' Registration is expected to produce two sync rows for the new ID, the same count
                ' the wizard test checks.
                Assert.Equal(2, RegisteredSocket.Column("Select AcClientSocketSQLSyncID From AcClientSocketSQLSyncAs Where AcClientSocketSQLID = @ID#s", Id).Length)

                ' The first registration screen is still open, so Last picks the one just opened.
                SmartLib.CallMDI(Main, "SmartIBankSQLClientSocket.sql40030SocketRegistration")
                Dim Again As sql40030SocketRegistration = Main.MdiChildren.OfType(Of sql40030SocketRegistration)().Last()
                Again.txtAcClientSocketID.EditValue = Id
                Again.txtAcClientSocketDesc.Text = "Taken"
                ' Reusing a taken ID is refused with a single box, before any confirmation prompt
                ' appears.
                Using Answer As New MessageBoxAnswer(DialogResult.OK)
                    SetupTests.ClickHandler(Again, "btnSummit_Click")
                    Assert.Equal(New String() {String.Format("Register: Client Socket ID: {0} already exists. Please use another ID.", Id)}, Answer.Messages.ToArray())
                End Using
                StandInServers.Execute("IBANK", "Update StandInProcedure Set ProcedureName = 'pfOffLine' Where ProcedureName = 'pfGenAcClientSocketSQLSyncAs'")
                ' The new ID avoids the already-exists check. For example, with an Id of
                ' "T638451234567" it becomes "OffT638451".
                Again.txtAcClientSocketID.EditValue = "Off" & Id.Substring(0, 8)
                Again.cboAcLocation.SelectedIndex = 0
                Try
                    Using Answer As New MessageBoxAnswer(DialogResult.Yes)
                        SetupTests.ClickHandler(Again, "btnSummit_Click")
                        ' StartsWith is used because the failure message goes on after "failed.".
                        ' Last is used because the confirmation prompt came first.
                        Assert.StartsWith(String.Format("Register: Register Client Socket ID: Off{0} failed.", Id.Substring(0, 8)), Answer.Messages.Last())
                    End Using
                Finally
                    StandInServers.Execute("IBANK", "Update StandInProcedure Set ProcedureName = 'pfGenAcClientSocketSQLSyncAs' Where ProcedureName = 'pfOffLine'")
                End Try
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub TabbedSetupScreenVerifiesTheSavedSettings()
        Using Settings As New TemporarySettingsFile()
            RegisteredSocket.Prepare()
            Using Main As sql00000 = OpenMainWindow()
                SmartLib.CallMDI(Main, "SmartIBankSQLClientSocket.sql20030SetupConnection")
                Dim Screen As sql20030SetupConnection = Main.MdiChildren.OfType(Of sql20030SetupConnection)().Single()
                ' The port shown on the screen comes from the settings Prepare wrote.
                Assert.Equal(StandInServers.IBankPort.ToString(), Screen.txtAcServerPort.Text)
                SetupTests.ClickHandler(Screen, "btnVerify_Click")
                Assert.Equal(New Integer() {0, 0, 0}, New Integer() {Screen.txtStep1Result.SelectedIndex, Screen.txtStep2Result.SelectedIndex, Screen.txtStep3Result.SelectedIndex})
                Assert.Equal("All steps verified successfully. The data synchronization should be able to work now.", Screen.lblConnectStatus.Text)

                ' A wrong SMARTBIZ password is expected to fail step 2; steps 1 and 3 are not
                ' asserted here.
                Screen.txtPassword.EditValue = "wrong"
                SetupTests.ClickHandler(Screen, "btnVerify_Click")
                Assert.Equal(1, Screen.txtStep2Result.SelectedIndex)
            End Using
        End Using
    End Sub
End Class
