' Synchronizes payment vouchers and records each run. The constructor tags the form with the
' PaymentVoucher sync ID, and the overridden StartProcess runs the download. The download passes
' the progress bar and the shared ProcessLog to SyncPaymentVoucher, then logs the run through a
' stored procedure that gets times, status, trigger method and log text.
Imports SmartAccLibrary
Imports RemObjects
Public Class sql90010SyncPaymentVoucher

	Public Sub New()

		InitializeComponent()

		AcClientSocketSyncID = SmartSyncControl.AcClientSocketSyncIDEnum.PaymentVoucher.ToString

	End Sub

	Protected Overrides Sub StartProcess()
		' Pending UI messages are handled here so the form can repaint before the blocking
		' download starts.
		Application.DoEvents()

		DownloadPaymentVoucher()

	End Sub

	Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

		DoUpdateNow()

	End Sub


	Private Sub DownloadPaymentVoucher()
		' The start time is taken before the sync so the logged interval covers the whole
		' download.
		Dim srStartTime As Date = Now

		Dim oSyncPaymentVoucher As New SyncPaymentVoucher(Me.ProcessIsDownloadAll)
		oSyncPaymentVoucher.SynchronizeData(pbarMaster, Me.ProcessLog)

		Dim lmErrMsgList As New SmartAccErrMsgList
        Try
            With New SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance.AcClientSocketID)
                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.PaymentVoucher.ToString)
                .SetParameter("SyncDate", Today)
                .SetParameter("SyncStartTime", srStartTime)
                .SetParameter("SyncEndTime", Now)

                ' An empty log means Success; any text, even one error line, means Failed.
                If Me.ProcessLog.Text = String.Empty Then
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Success.ToString)
                Else
                    .SetParameter("SyncStatus", SmartSyncControl.ProcessStatusEnum.Failed.ToString)
                End If
                .SetParameter("SyncTriggerMethod", Me.ProcessTriggerMethod.ToString)
                .SetParameter("SyncLog", Me.ProcessLog.Text)
                .ExecuteNonQueryCommand(lmErrMsgList)
            End With
            ' A failed log call marks the run failed with its error.
            If lmErrMsgList.Count > 0 Then Me.ProcessLog.Add(lmErrMsgList.Text)
        Catch ex As Exception
            ' On an exception the error list replaces ProcessLog, dropping any entries the sync
            ' had written.
            lmErrMsgList.Add(ex.ToString)
            Me.ProcessLog = lmErrMsgList
        End Try

	End Sub

End Class
