Imports System.Reflection

''' <summary>
''' Setup Server Connection's wizard against the SQL Server and i-Bank stand-ins, through the
''' wizard's own methods, with its message boxes answered.
''' </summary>
<Collection("Program")>
Public Class SetupTests

    ''' <summary>
    ''' Invokes a non-public instance method by name. The search starts at the runtime type and
    ''' walks up through BaseType, because DeclaredOnly limits each GetMethod call to one level;
    ''' this is also what lets it reach Private methods declared on a base class. The method must be
    ''' declared somewhere in that chain, and only once per level. The return value is passed back
    ''' as Object, Nothing for a Sub, which is why callers wrap a Boolean result in CBool.
    ''' </summary>
    Public Shared Function CallPrivate(ByVal Target As Object, ByVal sMethod As String, ByVal ParamArray Arguments() As Object) As Object
        Dim Owner As Type = Target.GetType()
        Do While Owner.GetMethod(sMethod, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly) Is Nothing
            Owner = Owner.BaseType
        Loop
        Return Owner.GetMethod(sMethod, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly).Invoke(Target, Arguments)
    End Function

    ''' <summary>Runs a button's Click handler, as a click on its wizard page does.</summary>
    Public Shared Sub ClickHandler(ByVal Target As Object, ByVal sHandler As String)
        ' The handler receives the target itself as sender and EventArgs.Empty, the same arguments
        ' the timer-tick call passes by hand.
        CallPrivate(Target, sHandler, Target, EventArgs.Empty)
    End Sub

    ''' <summary>Opens the wizard with step 1 and step 2 filled in for the stand-ins.</summary>
    Public Shared Function OpenFilledWizard() As sql20040SetupWizard
        Dim Wizard As New sql20040SetupWizard
        Wizard.Show()
        Wizard.txtAcServerProtocol.EditValue = "http"
        Wizard.txtAcServerIPHost.Text = "127.0.0.1"
        Wizard.txtAcServerPort.Text = StandInServers.IBankPort.ToString()
        Wizard.tbUserName.Text = "ADMIN"
        Wizard.tbPassword.Text = "admin"
        ' "host,port" is the SQL client's way of naming a server on a port other than the default.
        Wizard.cboSQLServerInstanceName.EditValue = "localhost," & StandInServers.SqlPort
        Wizard.cboDatabaseName.EditValue = "SMARTBIZ"
        Wizard.txtUserName.EditValue = "sa"
        Wizard.txtPassword.EditValue = "Smart123"
        CallPrivate(Wizard, "RetrieveDatabaseListing")
        Return Wizard
    End Function

    <Fact>
    Public Sub Step1ListsConnectionsLogsInAndSaves()
        Using Settings As New TemporarySettingsFile()
            Using Wizard As sql20040SetupWizard = OpenFilledWizard()
                ' The listing must contain IBANK, and the assertion below expects it to come up
                ' selected.
                Assert.Contains("IBANK", Wizard.cbDatabase.Properties.Items.Cast(Of Object)().Select(Function(Item) Item.ToString()))
                Assert.Equal("IBANK", Wizard.cbDatabase.Text)
                Assert.True(CBool(CallPrivate(Wizard, "PerformLogin")))
                Assert.Equal("Successfully to login to i-Bank Database.", Wizard.lblConnectStatus.Text)

                ' With a wrong password the login returns False. The label starts with the failure
                ' text, with further detail after it.
                Wizard.tbPassword.Text = "wrong"
                Assert.False(CBool(CallPrivate(Wizard, "PerformLogin")))
                Assert.StartsWith("Failed to login to i-Bank Database.", Wizard.lblConnectStatus.Text)

                Wizard.tbPassword.Text = "admin"
                ' Yes answers the save confirmation. The check that follows runs after the wizard
                ' is disposed and reads the settings store, so the values must have been saved,
                ' not just left in the controls.
                Using Answer As New MessageBoxAnswer(DialogResult.Yes)
                    ClickHandler(Wizard, "btnSaveStep01_Click")
                End Using
            End Using
            With SmartClientEmbeddedDB.Instance
                Assert.Equal(New String() {"http", "127.0.0.1", StandInServers.IBankPort.ToString(), "IBANK", "ADMIN", "admin"}, New String() {.AcServerProtocol, .AcServerIPHost, .AcServerPort, .LastDatabaseName, .LastUserName, .LastPassword})
            End With
        End Using
    End Sub

    <Fact>
    Public Sub Step2TestsTheSmartBizConnectionAndSavesOnlyAWorkingOne()
        Using Settings As New TemporarySettingsFile()
            Using Wizard As sql20040SetupWizard = OpenFilledWizard()
                ' The connection test fails with the wrong password and saving is then attempted
                ' anyway. RefreshProperty reloads the stored settings, and an empty database name
                ' shows that nothing was saved.
                Wizard.txtPassword.EditValue = "wrong"
                Assert.False(CBool(CallPrivate(Wizard, "TestPOSDatabaseConnection")))
                Using Answer As New MessageBoxAnswer(DialogResult.Yes)
                    ClickHandler(Wizard, "btnSaveStep2Setting_Click")
                End Using
                SmartClientEmbeddedDB.Instance.RefreshProperty()
                Assert.Equal(String.Empty, SmartClientEmbeddedDB.Instance.POSDatabaseName)

                Wizard.txtPassword.EditValue = "Smart123"
                Assert.True(CBool(CallPrivate(Wizard, "TestPOSDatabaseConnection")))
                Assert.Equal("Success to connect to SmartBizSQL database: SMARTBIZ", Wizard.lblConnectStatus2.Text)
                Using Answer As New MessageBoxAnswer(DialogResult.Yes)
                    ClickHandler(Wizard, "btnSaveStep2Setting_Click")
                End Using
            End Using
            With SmartClientEmbeddedDB.Instance
                Assert.Equal("SMARTBIZ", .POSDatabaseName)
                ' The saved connection string must use the SQL login rather than integrated
                ' security, and must not contain the Asynchronous keyword.
                Assert.Equal("N", .POSDatabaseIsIntegratedSecurity)
                Assert.DoesNotContain("Asynchronous", .POSDatabaseConnectionString)
                Assert.Contains("User ID=sa", .POSDatabaseConnectionString)
            End With
        End Using
    End Sub

    <Fact>
    Public Sub Step3RegistersANewIdAndRefusesBlankAndTakenOnes()
        Using Settings As New TemporarySettingsFile()
            Using Wizard As sql20040SetupWizard = OpenFilledWizard()
                ' This fills the location list from the server; HQ is expected as its first row.
                CallPrivate(Wizard, "RetrieveLocationFromICenter")
                Assert.Equal("HQ", CType(Wizard.cboAcLocation.Properties.DataSource, DataTable).Rows(0)("AcCompanyID"))

                ' A blank ID is refused with one box, and no confirmation prompt is shown.
                Wizard.txtAcClientSocketID.Text = ""
                Using Answer As New MessageBoxAnswer(DialogResult.OK)
                    CallPrivate(Wizard, "RegisterClientSocket")
                    Assert.Equal(New String() {"Register: Please input for Client Socket ID."}, Answer.Messages.ToArray())
                End Using

                Dim Id As String = "WIZ" & DateTime.Now.Ticks.ToString()
                Wizard.txtAcClientSocketID.Text = Id
                Using Answer As New MessageBoxAnswer(DialogResult.Yes)
                    CallPrivate(Wizard, "RegisterClientSocket")
                    ' On success the wizard shows only the confirmation prompt, unlike the
                    ' registration screen, which also reports success.
                    Assert.Equal(New String() {"Register: Register Client Socket?"}, Answer.Messages.ToArray())
                End Using
                Assert.Equal(Id, SmartClientEmbeddedDB.Instance.AcClientSocketID)
                Assert.Equal(2, RegisteredSocket.Column("Select AcClientSocketSQLSyncID From AcClientSocketSQLSyncAs Where AcClientSocketSQLID = @ID#s", Id).Length)

                ' Registering the same ID again is refused; the refusal is the first box, hence
                ' index 0.
                Using Answer As New MessageBoxAnswer(DialogResult.Yes)
                    CallPrivate(Wizard, "RegisterClientSocket")
                    Assert.Equal(String.Format("Register: Client Socket ID: {0} already exists. Please use another ID.", Id), Answer.Messages(0))
                End Using
                ' Exactly one row remains for the ID, so the refused attempt inserted nothing.
                Assert.Equal(1, RegisteredSocket.Column("Select 1 From AcClientSocketSQL Where AcClientSocketSQLID = @ID#s", Id).Length)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub VerifyMarksEachStepAndSummarises()
        Using Settings As New TemporarySettingsFile()
            Using Wizard As sql20040SetupWizard = OpenFilledWizard()
                ' The fresh settings file holds no socket ID, so Verify passes steps 1 and 2 and
                ' fails step 3.
                Wizard.cbDatabase.Text = "IBANK"
                ClickHandler(Wizard, "btnVerify_Click")
                Assert.Equal(New Integer() {0, 0, 1}, New Integer() {Wizard.txtStep1Result.SelectedIndex, Wizard.txtStep2Result.SelectedIndex, Wizard.txtStep3Result.SelectedIndex})
                Assert.StartsWith("Some steps verified failed.", Wizard.lblConnectStatus.Text)

                ' Once an ID is written and the settings reloaded, the same Verify is expected to
                ' pass all three steps.
                SmartClientEmbeddedDB.Instance.WritePropertyClientSocketRegistrationDetail("VERIFIED", "VERIFIED", "HQ")
                SmartClientEmbeddedDB.Instance.RefreshProperty()
                ClickHandler(Wizard, "btnVerify_Click")
                Assert.Equal(New Integer() {0, 0, 0}, New Integer() {Wizard.txtStep1Result.SelectedIndex, Wizard.txtStep2Result.SelectedIndex, Wizard.txtStep3Result.SelectedIndex})
                Assert.Equal("All steps verified successfully. The data synchronization should be able to work now.", Wizard.lblConnectStatus.Text)
            End Using
        End Using
    End Sub
End Class
