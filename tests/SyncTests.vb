''' <summary>
''' The supplier and payment voucher syncs as the sync controls run them, their
''' settings and logs on the server, and the update scripts.
''' </summary>
<Collection("Program")>
Public Class SyncTests

    ''' <summary>
    ''' Invokes the button handler, then calls the private timer tick handler directly with the
    ''' control as sender, so the queued work runs synchronously within the test instead of waiting
    ''' for the timer to fire.
    ''' </summary>
    Private Shared Sub RunOnNextTick(ByVal Control As SmartSyncControlBase, ByVal sButtonHandler As String)
        SetupTests.ClickHandler(Control, sButtonHandler)
        SetupTests.CallPrivate(Control, "tmrMain_Tick", Control, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The first update runs into emptied target tables and must copy five suppliers, two groups
    ''' and three terms. After the suppliers are deleted again and S0002 alone is made newer, an
    ''' update copies only S0002, while Download All copies all five regardless of edit dates.
    ''' </summary>
    <Fact>
    Public Sub SupplierSyncCopiesNewerRowsAndDownloadAllCopiesEverything()
        Using Settings As New TemporarySettingsFile()
            Dim Id As String = RegisteredSocket.Prepare()
            ' Clears the target supplier, group and term tables so the first update has to insert
            ' every row rather than finding them already present.
            StandInServers.Execute("IBANK", "Delete From AcSupplier Delete From AcSupGroup Delete From AcTerm")
            Using Control As New sql90020SyncSupplier
                Control.LoadSetting()
                RunOnNextTick(Control, "btnUpdate_Click")
                Assert.Equal(SmartSyncControl.ProcessStatusEnum.Success, Control.ProcessStatus)
                Assert.Equal(New String() {"P0001", "P0002", "S0001", "S0002", "S0003"}, RegisteredSocket.Column("Select AcSupplierID From AcSupplier"))
                Assert.Equal(New String() {"LOCAL", "OVERSEA"}, RegisteredSocket.Column("Select AcSupGroupID From AcSupGroup"))
                Assert.Equal(3, RegisteredSocket.Column("Select AcTermID From AcTerm").Length)
                ' A finished run leaves the master progress bar at its maximum.
                Assert.Equal(Control.pbarMaster.Properties.Maximum, Control.pbarMaster.Position)
                ' A successful run stores a non-null SyncDate on the socket's Supplier sync row,
                ' and the update after it compares edit dates against that date.
                Assert.NotEmpty(RegisteredSocket.Column("Select SyncDate From AcClientSocketSQLSyncAs Where AcClientSocketSQLID = @ID#s And AcClientSocketSQLSyncID = 'Supplier' And SyncDate Is Not Null", Id))
                Assert.Contains("Success", RegisteredSocket.Column("Select SyncStatus From AcClientSocketSQLSyncAsProcessLog Where AcClientSocketSQLID = @ID#s", Id))

                StandInServers.Execute("IBANK", "Delete From AcSupplier")
                ' Moving S0002's EditDate one year past now makes it the only row newer than the
                ' SyncDate just stored, so the next update should copy exactly that one supplier.
                StandInServers.Execute("SMARTBIZ", "Update AcCard Set EditDate = DateAdd(yyyy, 1, GetDate()) Where Code = 'S0002'")
                Try
                    RunOnNextTick(Control, "btnUpdate_Click")
                    Assert.Equal(New String() {"S0002"}, RegisteredSocket.Column("Select AcSupplierID From AcSupplier"))

                    RunOnNextTick(Control, "btnDownloadAll_Click")
                    Assert.Equal(New String() {"P0001", "P0002", "S0001", "S0002", "S0003"}, RegisteredSocket.Column("Select AcSupplierID From AcSupplier"))
                    Assert.Equal("P", RegisteredSocket.Column("Select Type From AcSupplier Where AcSupplierID = 'P0001'")(0))
                Finally
                    ' Puts S0002's EditDate back to a fixed past value in Finally, so a failed
                    ' assertion cannot leave that row newer than every later sync date for the
                    ' tests that follow.
                    StandInServers.Execute("SMARTBIZ", "Update AcCard Set EditDate = '2024-03-01 10:00:00' Where Code = 'S0002'")
                End Try
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Three vouchers and four detail lines are expected on the target, with PV240001 carrying two
    ''' lines. PV240003 is absent from the expected list, so the sync must leave it out.
    ''' </summary>
    <Fact>
    Public Sub PaymentVoucherSyncCopiesBankTransferVouchersWithTheirLines()
        Using Settings As New TemporarySettingsFile()
            RegisteredSocket.Prepare()
            StandInServers.Execute("IBANK", "Delete From AcPaymentVoucherD Delete From AcPaymentVoucherM")
            Using Control As New sql90010SyncPaymentVoucher
                Control.LoadSetting()
                RunOnNextTick(Control, "btnUpdate_Click")
                Assert.Equal(SmartSyncControl.ProcessStatusEnum.Success, Control.ProcessStatus)
            End Using
            ' These queries run after the control has been disposed, so the copied rows must
            ' already be committed by the finished run.
            Assert.Equal(New String() {"PV240001", "PV240002", "PV240004"}, RegisteredSocket.Column("Select AcPaymentVoucherMID From AcPaymentVoucherM"))
            Assert.Equal(New String() {"PV240001", "PV240001", "PV240002", "PV240004"}, RegisteredSocket.Column("Select AcPaymentVoucherMID From AcPaymentVoucherD"))
            Assert.Equal(New String() {"Account No: 6100 - Electricity"}, RegisteredSocket.Column("Select InvoiceRemark From AcPaymentVoucherD Where AcPaymentVoucherMID = 'PV240002'"))
            Assert.Equal(New String() {"P0001"}, RegisteredSocket.Column("Select AcSupplierID From AcPaymentVoucherM Where AcPaymentVoucherMID = 'PV240002'"))
        End Using
    End Sub

    ''' <summary>
    ''' Clicking Process All Updates must switch to the sync process tab and leave both controls
    ''' with a run pending that a single tick completes. The process log must then hold four rows
    ''' for the socket, all triggered manually.
    ''' </summary>
    <Fact>
    Public Sub ProcessAllUpdatesNowQueuesBothControls()
        Using Settings As New TemporarySettingsFile()
            Dim Id As String = RegisteredSocket.Prepare()
            Using Screen As New sql40040DownloadUpload
                Screen.Show()
                SetupTests.ClickHandler(Screen, "btnProcessAllUpdates_Click")
                Assert.Same(Screen.xtpSyncProcess, Screen.xtabMain.SelectedTabPage)
                For Each Control As SmartSyncControlBase In New SmartSyncControlBase() {Screen.mySql90010SyncPaymentVoucher, Screen.mySql90020SyncSupplier}
                    SetupTests.CallPrivate(Control, "tmrMain_Tick", Control, EventArgs.Empty)
                    Assert.Equal(SmartSyncControl.ProcessStatusEnum.Success, Control.ProcessStatus)
                Next
            End Using
            Assert.Equal(New String() {"Manual", "Manual", "Manual", "Manual"}, RegisteredSocket.Column("Select SyncTriggerMethod From AcClientSocketSQLSyncAsProcessLog Where AcClientSocketSQLID = @ID#s", Id))
        End Using
    End Sub

    ''' <summary>
    ''' Renaming the procedure entry for the voucher line sync to pfOffLine makes every line insert
    ''' fail. The test expects three errors, and no voucher headers may remain, because a header
    ''' must not survive without its lines.
    ''' </summary>
    <Fact>
    Public Sub AVoucherWhoseLineFailsLeavesNoneOfThatVoucher()
        Using Settings As New TemporarySettingsFile()
            RegisteredSocket.Prepare()
            StandInServers.Execute("IBANK", "Delete From AcPaymentVoucherD Delete From AcPaymentVoucherM")
            ' Clears both voucher tables first so any header found afterwards could only have come
            ' from this run.
            StandInServers.Execute("IBANK", "Update StandInProcedure Set ProcedureName = 'pfOffLine' Where ProcedureName = 'pfSycnAcPaymentVoucherD'")
            Dim Errors As New SmartAccErrMsgList
            Try
                Dim Sync As New SyncPaymentVoucher(False)
                Sync.SynchronizeData(New DevExpress.XtraEditors.ProgressBarControl, Errors)
            Finally
                ' Restores the procedure name in Finally so the later voucher tests can still copy
                ' lines.
                StandInServers.Execute("IBANK", "Update StandInProcedure Set ProcedureName = 'pfSycnAcPaymentVoucherD' Where ProcedureName = 'pfOffLine'")
            End Try
            Assert.Equal(3, Errors.Count)
            Assert.Empty(RegisteredSocket.Column("Select AcPaymentVoucherMID From AcPaymentVoucherM"))
        End Using
    End Sub

    <Fact>
    Public Sub AFailedRunEndsFailedWithItsErrorLogged()
        Using Settings As New TemporarySettingsFile()
            Dim Id As String = RegisteredSocket.Prepare()
            Using Screen As New sql40040DownloadUpload
                Screen.Show()
                Dim Control As SmartSyncControlBase = Screen.mySql90010SyncPaymentVoucher
                ' Confirms the state button lies inside the control's on-screen bounds, since the
                ' test clicks it later to open the log.
                Assert.True(Control.RectangleToScreen(Control.ClientRectangle).Contains(Control.btnProcessState.RectangleToScreen(Control.btnProcessState.ClientRectangle)))
                ' Reinitialises the SMARTBIZ client with part of its connection string swapped for
                ' a wrong value, so the sync's first query throws and the run fails.
                SmartSQLClient.ReInitInstance(StandInServers.ConnectionString("SMARTBIZ").Replace("Smart123", "wrong"))
                RunOnNextTick(Control, "btnUpdate_Click")
                Assert.Equal(SmartSyncControl.ProcessStatusEnum.Failed, Control.ProcessStatus)
                Assert.Equal("Process failed.", Control.lblNextProcessTime.Text)
                Assert.Equal(1, Control.btnProcessState.ImageIndex)
                Assert.StartsWith("Failed.", Control.ProcessLogDetail)
                Assert.Contains("ExecuteDataTable Exception", Control.ProcessLog.Text)
                Dim Shown As String = Nothing
                ' The click is expected to open the process log dialog, and its memo text is
                ' captured so it can be compared with the control's own log.
                Assert.True(ModalForm.Inspect(Of sql20020ProcessLog)(Sub() Control.btnProcessState.PerformClick(), Sub(Dialog) Shown = Dialog.mmLog.Text))
                Assert.Equal(Control.ProcessLog.Text, Shown)
            End Using
            Assert.Contains("Failed", RegisteredSocket.Column("Select SyncStatus From AcClientSocketSQLSyncAsProcessLog Where AcClientSocketSQLID = @ID#s", Id))
            ' A failed run must not stamp a SyncDate on any of the socket's sync rows.
            Assert.Empty(RegisteredSocket.Column("Select SyncDate From AcClientSocketSQLSyncAs Where AcClientSocketSQLID = @ID#s And SyncDate Is Not Null", Id))

            ' Calling ReInitInstance with no argument restores the working connection before the
            ' second failure case.
            SmartSQLClient.ReInitInstance()
            Using Supplier As New sql90020SyncSupplier
                ' An unknown socket ID makes the supplier run fail. The real ID is put back right
                ' after the run so the assertions and later tests use the prepared socket.
                SmartClientEmbeddedDB.Instance.AcClientSocketID = "NoSuchSocket"
                RunOnNextTick(Supplier, "btnUpdate_Click")
                SmartClientEmbeddedDB.Instance.AcClientSocketID = Id
                Assert.Equal(SmartSyncControl.ProcessStatusEnum.Failed, Supplier.ProcessStatus)
                ' Even a failed run schedules its next run at a time later than now.
                Assert.True(Supplier.ProcessNextRunTime > Now)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Starts from auto-run switched off. Setting 15 minutes and invoking the checkbox handler must
    ''' write Y and 15 to the server row, and a fresh control must read both values back and check
    ''' the box.
    ''' </summary>
    <Fact>
    Public Sub AutoRunSettingsAreSavedToAndLoadedFromTheServer()
        Using Settings As New TemporarySettingsFile()
            Dim Id As String = RegisteredSocket.Prepare()
            Using Control As New sql90020SyncSupplier
                Control.LoadSetting()
                Assert.False(Control.ProcessAutoRunEnabled)
                ' The minute value is set before the click handler runs, so the handler saves 15
                ' together with the enabled flag.
                Control.txtSyncAutoRunInMinute.EditValue = 15
                SetupTests.CallPrivate(Control, "chkSyncAutoRunEnabled_Click", Control, EventArgs.Empty)
            End Using
            Assert.Equal(New String() {"Y"}, RegisteredSocket.Column("Select SyncAutoRunEnabled From AcClientSocketSQLSyncAs Where AcClientSocketSQLID = @ID#s And AcClientSocketSQLSyncID = 'Supplier'", Id))
            Assert.Equal(New String() {"15"}, RegisteredSocket.Column("Select SyncAutoRunInMinute From AcClientSocketSQLSyncAs Where AcClientSocketSQLID = @ID#s And AcClientSocketSQLSyncID = 'Supplier'", Id))
            Using Control As New sql90020SyncSupplier
                Control.LoadSetting()
                Assert.True(Control.ProcessAutoRunEnabled)
                Assert.Equal(15, Control.ProcessAutoRunInMinute)
                Assert.True(Control.chkSyncAutoRunEnabled.Checked)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The first script fails in its first batch, leaving not run, count 1, has error. The second
    ''' script succeeds on its first run, giving run, count 2, no error. Running it a second time
    ''' must change nothing, so the count stays 2 and the probe table holds one row.
    ''' </summary>
    <Fact>
    Public Sub UpdateScriptRunsOnceAndRecordsAFailingRun()
        Using Settings As New TemporarySettingsFile()
            RegisteredSocket.Prepare()
            Dim Folder As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "scripts-" & Guid.NewGuid().ToString("N"))
            System.IO.Directory.CreateDirectory(Folder)
            Dim OldProgramPath As String = SmartUpdaterInfo.Instance.ProgramPath
            ' Points the program path into the temporary folder, because the upgrade script is
            ' written beside it.
            SmartUpdaterInfo.Instance.ProgramPath = System.IO.Path.Combine(Folder, "SmartIBankSQLClientSocket.exe")
            Dim Script As String = System.IO.Path.Combine(Folder, SmartUpdaterInfo.SmartSQLUpgradeScriptName)
            Dim Status As String = "Select IsScriptRun, ScriptRunCount, IsScriptRunHasError From AcICenterSmartSQLSocketUpdate"
            Try
                ' Empties the update table only if it exists, so the test also works on a database
                ' where the table has not yet been created.
                StandInServers.Execute("SMARTBIZ", "IF EXISTS (select * from dbo.sysobjects where id = object_id(N'[dbo].[AcICenterSmartSQLSocketUpdate]') and OBJECTPROPERTY(id, N'IsUserTable') = 1) BEGIN DELETE FROM AcICenterSmartSQLSocketUpdate END")
                SmartUpdaterInfo.CreateSmartUpdaterTableToDB()
                SmartUpdaterInfo.RegisterScript()
                SmartUpdaterInfo.RegisterScript()

                ' The lines are separated by GO, and the first batch inserts into a table that
                ' does not exist, so the run must record the error and name that table in
                ' ErrorLog.
                System.IO.File.WriteAllText(Script, "INSERT INTO NoSuchTable VALUES (1)" & vbLf & "GO" & vbLf & "SELECT 1" & vbLf)
                SmartUpdaterInfo.RunUpdateScript()
                Assert.Equal(New Object() {"N", 1, "Y"}, StandInServers.Query("SMARTBIZ", Status).Rows(0).ItemArray)
                Assert.Contains("NoSuchTable", StandInServers.Query("SMARTBIZ", "Select ErrorLog From AcICenterSmartSQLSocketUpdate").Rows(0)(0).ToString())

                ' The second separator is written in lower case, so the run must split on GO in
                ' either case for the insert to execute as its own batch.
                System.IO.File.WriteAllText(Script, "CREATE TABLE UpgradeProbe (ID int)" & vbLf & "GO" & vbLf & "INSERT INTO UpgradeProbe VALUES (1)" & vbLf & "go" & vbLf)
                SmartUpdaterInfo.RunUpdateScript()
                SmartUpdaterInfo.RunUpdateScript()
                Assert.Equal(New Object() {"Y", 2, "N"}, StandInServers.Query("SMARTBIZ", Status).Rows(0).ItemArray)
                ' A single row shows the insert ran once, even though RunUpdateScript was called
                ' twice.
                Assert.Equal(1, StandInServers.Query("SMARTBIZ", "Select ID From UpgradeProbe").Rows.Count)
            Finally
                SmartUpdaterInfo.Instance.ProgramPath = OldProgramPath
                StandInServers.Execute("SMARTBIZ", "IF EXISTS (select * from dbo.sysobjects where id = object_id(N'[dbo].[UpgradeProbe]') and OBJECTPROPERTY(id, N'IsUserTable') = 1) BEGIN DROP TABLE UpgradeProbe END")
            End Try
        End Using
    End Sub
End Class
