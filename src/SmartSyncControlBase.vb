' A Windows Forms control that runs a timed sync process, reports the result in its own controls,
' and logs each run through a stored procedure. A timer tick decides whether a run is due, then
' calls SetProcessStart, BeforeProcess, StartProcess, AfterProcess and SetProcessEnd in that
' order. A run counts as failed when any entry reaches ProcessLog or when it throws. LoadSetting
' reads the auto-run flag and interval from the database. The interval box and the check box write
' those two settings back and update the cached values.
Imports RemObjects.SDK
Imports RemObjects.DataAbstract
Imports SmartDBReadWrite
Imports SmartAccLibrary.SmartAccLibrary

Public Class SmartSyncControlBase
    Inherits SmartSyncControl
    ''' <summary>
    ''' Starts with auto-run off and a 60-minute interval until LoadSetting or a caller changes
    ''' them.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.ProcessAutoRunEnabled = False
        Me.ProcessAutoRunInMinute = 60
    End Sub

    ''' <summary>
    ''' Lets the caller set the auto-run flag and interval directly instead of using the defaults.
    ''' </summary>
    Public Sub New(ByVal AutoRunEnabled As Boolean, ByVal AutoRunInMinute As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.ProcessAutoRunEnabled = AutoRunEnabled
        Me.ProcessAutoRunInMinute = AutoRunInMinute
    End Sub

    Private Sub tmrMain_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrMain.Tick
        ' A run is considered when auto-run is on, or when the trigger is anything other than
        ' Auto. A non-Auto trigger therefore starts a run even while auto-run is disabled.
        If Me.ProcessAutoRunEnabled Or Me.ProcessTriggerMethod <> ProcessTriggerMethodEnum.Auto Then
            If Now >= Me.ProcessNextRunTime Then
                Try
                    btnProcessState.ImageIndex = 2
                    Me.ProcessLogDetail = String.Empty
                    ' A fresh log for each run, so failure below reflects only this run's entries.
                    Me.ProcessLog = New SmartAccErrMsgList
                    ' Stops the timer while the process steps run; the Finally block turns it back
                    ' on whether the run succeeds or throws.
                    tmrMain.Enabled = False
                    Me.SetProcessStart()
                    Me.BeforeProcess()
                    Me.StartProcess()
                    Me.AfterProcess()
                    Me.SetProcessEnd()
                    ' An exception skips this line; the Catch below sets the next run time too.
                    Me.ProcessNextRunTime = Now.AddMinutes(Me.ProcessAutoRunInMinute)
                    ' Failure is judged by logged entries, so a step can fail the run without
                    ' throwing.
                    If Me.ProcessLog.Count > 0 Then
                        Me.ProcessStatus = ProcessStatusEnum.Failed
                        btnProcessState.ImageIndex = 1
                        Me.lblNextProcessTime.Text = "Process failed."
                        Me.ProcessLogDetail = String.Format("Failed. {0}{1}", vbCrLf, Me.ProcessLog.Text)
                        ' Either of these connection or session messages in the log signs the user
                        ' out through sql00000.
                        If Me.ProcessLog.Text.Contains("Session could not be found") Or Me.ProcessLog.Text.Contains("No connection could be made because the target machine actively refused it") Then
                            sql00000.PerformSignOut()
                        End If
                    Else
                        Me.ProcessStatus = ProcessStatusEnum.Success
                        btnProcessState.ImageIndex = 0
                        sql00000.lblConnectStatus.Visible = False
                        ' Elapsed time is end minus start in seconds, so a 2.5-second run shows
                        ' "Success. Time Elapsed : 2.5000 secs".
                        Me.ProcessLogDetail = String.Format("Success. Time Elapsed : {0}", Me.ProcessEndTime.Subtract(Me.ProcessStartTime).TotalSeconds.ToString("0.0000 secs"))
                    End If
                Catch ex As Exception
                    ' Pushes the next run out by the full interval even after an exception, so a
                    ' failing process is retried no sooner than the interval.
                    Me.ProcessNextRunTime = Now.AddMinutes(Me.ProcessAutoRunInMinute)
                    Me.lblNextProcessTime.Text = "Process failed."
                    Me.ProcessLogDetail = String.Format("Failed. {0}{1}", vbCrLf, ex)
                    Me.ProcessLog.Add(ex.ToString)
                    Me.ProcessStatus = ProcessStatusEnum.Failed
                    btnProcessState.ImageIndex = 1
                    ' Unlike the success path, which hides this label, an exception shows it.
                    sql00000.lblConnectStatus.Visible = True
                Finally
                    ' Runs after success and failure alike. It clears the download-all flag,
                    ' restarts the timer and records the run, then resets the trigger.
                    Me.ProcessIsDownloadAll = False
                    tmrMain.Enabled = True
                    Dim ListErrMsg As SmartAccErrMsgList = New SmartAccErrMsgList
                    Try
                        ' Records the run date, start and end times, status, trigger method and
                        ' log text against this socket and sync ID.
                        With New SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
                            .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance.AcClientSocketID)
                            .SetParameter("AcClientSocketSyncID", Me.AcClientSocketSyncID)
                            .SetParameter("SyncDate", Today)
                            .SetParameter("SyncStartTime", Me.ProcessStartTime)
                            .SetParameter("SyncEndTime", Me.ProcessEndTime)
                            .SetParameter("SyncStatus", Me.ProcessStatus.ToString)
                            .SetParameter("SyncTriggerMethod", Me.ProcessTriggerMethod.ToString)
                            .SetParameter("SyncLog", Me.ProcessLog.Text)
                            .ExecuteNonQueryCommand(ListErrMsg)
                        End With
                    Catch ex As Exception
                        ListErrMsg.Add(ex.ToString)
                        ' If recording the run throws, ProcessLog is replaced by this list, so the
                        ' log window then shows the recording error rather than the run's own
                        ' entries.
                        Me.ProcessLog = ListErrMsg
                    End Try
                    ' Resetting to Auto makes a non-Auto trigger good for one run only; the next
                    ' tick again depends on ProcessAutoRunEnabled.
                    Me.ProcessTriggerMethod = ProcessTriggerMethodEnum.Auto
                End Try
            Else
                Me.lblNextProcessTime.Text = "Next run: " & Me.ProcessNextRunTime.ToString
            End If
        Else

            ' While idle, the next run time keeps following the clock. Turning auto-run on or
            ' setting a non-Auto trigger therefore starts a run on the following tick.
            Me.ProcessNextRunTime = Now()
            lblNextProcessTime.Text = "Next run: " & Me.ProcessNextRunTime.ToString
        End If
    End Sub

    Public Sub LoadSetting()
        Dim ListErrMsg As SmartAccErrMsgList = New SmartAccErrMsgList
        Try
            With New SmartCommand("exec pfGetAcClientSocketSQLSyncAsSetting @AcClientSocketID#s, @AcClientSocketSyncID#s")
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance.AcClientSocketID)
                .SetParameter("AcClientSocketSyncID", Me.AcClientSocketSyncID)
                Dim dtSetting As DataTable
                dtSetting = .ExecuteDataTable(ListErrMsg)
                ' Defaults are set before the result is read, so an empty or missing result leaves
                ' auto-run off at 60 minutes.
                Me.ProcessAutoRunEnabled = False
                Me.ProcessAutoRunInMinute = 60
                Me.ProcessTriggerMethod = ProcessTriggerMethodEnum.Auto
                If Not dtSetting Is Nothing Then
                    If dtSetting.Rows.Count > 0 Then
                        ' Only the exact text "Y" enables auto-run; any other value disables it.
                        Me.ProcessAutoRunEnabled = dtSetting.Rows(0).Item("SyncAutoRunEnabled").ToString.Equals("Y")
                        Me.ProcessAutoRunInMinute = Convert.ToInt32(dtSetting.Rows(0).Item("SyncAutoRunInMinute"))
                        ' The controls are synced only when a settings row exists; otherwise they
                        ' keep their current values.
                        Me.chkSyncAutoRunEnabled.Checked = Me.ProcessAutoRunEnabled
                        Me.txtSyncAutoRunInMinute.EditValue = Me.ProcessAutoRunInMinute
                    End If
                End If
            End With
        Catch ex As Exception
            ListErrMsg.Add(ex.ToString)
            Me.ProcessLog = ListErrMsg
        Finally
            ' Whether loading succeeds or fails, the first run becomes due one minute later.
            Me.ProcessNextRunTime = Now.AddMinutes(1)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the interval box and check box as the stored settings, mapping checked to "Y" and
    ''' unchecked to "N".
    ''' </summary>
    Private Sub UpdateSynchronizeSettings()
        Dim ListErrMsg As SmartAccErrMsgList = New SmartAccErrMsgList
        Try
            With New SmartCommand("Exec pfSetAcClientSocketSQLSyncAsSetting @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncAutoRunInMinute#n, @SyncAutoRunEnabled#s")
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance.AcClientSocketID)
                .SetParameter("AcClientSocketSyncID", Me.AcClientSocketSyncID)
                .SetParameter("SyncAutoRunInMinute", Me.txtSyncAutoRunInMinute.EditValue)
                If Me.chkSyncAutoRunEnabled.Checked Then
                    .SetParameter("SyncAutoRunEnabled", "Y")
                Else
                    .SetParameter("SyncAutoRunEnabled", "N")
                End If
                .ExecuteNonQueryCommand(ListErrMsg)
            End With
        Catch ex As Exception
            ListErrMsg.Add(ex.ToString)
            Me.ProcessLog = ListErrMsg
        End Try
        ' The cached values follow the controls even when the save failed and the error went to
        ' ProcessLog.
        Me.ProcessAutoRunEnabled = Me.chkSyncAutoRunEnabled.Checked
        Me.ProcessAutoRunInMinute = CInt(Me.txtSyncAutoRunInMinute.EditValue)
    End Sub

    ''' <summary>
    ''' Same save as UpdateSynchronizeSettings, but it stores and caches the opposite of the box's
    ''' current Checked state.
    ''' </summary>
    Private Sub UpdateSynchronizeSettingsTriggerByCheckBox()
        Dim ListErrMsg As SmartAccErrMsgList = New SmartAccErrMsgList
        Try
            With New SmartCommand("Exec pfSetAcClientSocketSQLSyncAsSetting @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncAutoRunInMinute#n, @SyncAutoRunEnabled#s")
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance.AcClientSocketID)
                .SetParameter("AcClientSocketSyncID", Me.AcClientSocketSyncID)
                .SetParameter("SyncAutoRunInMinute", Me.txtSyncAutoRunInMinute.EditValue)
                If Not Me.chkSyncAutoRunEnabled.Checked Then
                    .SetParameter("SyncAutoRunEnabled", "Y")
                Else
                    .SetParameter("SyncAutoRunEnabled", "N")
                End If
                .ExecuteNonQueryCommand(ListErrMsg)
            End With
        Catch ex As Exception
            ListErrMsg.Add(ex.ToString)
            Me.ProcessLog = ListErrMsg
        End Try
        Me.ProcessAutoRunEnabled = Not Me.chkSyncAutoRunEnabled.Checked
        Me.ProcessAutoRunInMinute = CInt(Me.txtSyncAutoRunInMinute.EditValue)
    End Sub

    Private Sub btnProcessState_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcessState.Click
        Using frmProcessLog As sql20020ProcessLog = New sql20020ProcessLog
            ' A failed run shows the raw log entries; otherwise the success or elapsed-time
            ' summary is shown.
            If Me.ProcessStatus = ProcessStatusEnum.Failed Then
                frmProcessLog.mmLog.Text = Me.ProcessLog.Text
            Else
                frmProcessLog.mmLog.Text = Me.ProcessLogDetail
            End If
            frmProcessLog.ShowDialog()
        End Using
    End Sub

    Private Sub txtSyncAutoRunInMinute_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSyncAutoRunInMinute.ValueChanged
        ' Only positive intervals are saved, so zero or a negative entry leaves the stored and
        ' cached settings unchanged.
        If Me.txtSyncAutoRunInMinute.EditValue > 0 Then
            UpdateSynchronizeSettings()
        End If
    End Sub

    Private Sub chkSyncAutoRunEnabled_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSyncAutoRunEnabled.Click
        ' Runs on Click rather than on a checked-state change, and hands off to the inverted-state
        ' save.
        UpdateSynchronizeSettingsTriggerByCheckBox()
    End Sub
End Class
