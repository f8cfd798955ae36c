' Synchronizes supplier records and logs each run. The constructor sets the Supplier sync ID, and
' the overridden StartProcess runs the download. The two buttons call the base form's update and
' download-all actions, which can change ProcessIsDownloadAll. SyncSupplier gets that flag, the
' progress bar and the shared ProcessLog, whose final text becomes the stored status and log.
Imports SmartAccLibrary
Imports RemObjects
Public Class sql90020SyncSupplier

    Public Sub New()

        InitializeComponent()

        ' This ID must match the one passed to the log procedure in DownloadSupplier so both refer
        ' to the same sync type.
        AcClientSocketSyncID = SmartSyncControl.AcClientSocketSyncIDEnum.Supplier.ToString

    End Sub

    Protected Overrides Sub StartProcess()
        Application.DoEvents()

        DownloadSupplier()

    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        DoUpdateNow()

    End Sub

    Private Sub btnDownloadAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownloadAll.Click

        DoDownloadAllNow()

    End Sub

    Private Sub DownloadSupplier()
        ' Captured before SynchronizeData, so the logged duration includes the full sync.
        Dim srStartTime As Date = Now

        Dim oSyncSupplier As New SyncSupplier(Me.ProcessIsDownloadAll)
        oSyncSupplier.SynchronizeData(pbarMaster, Me.ProcessLog)

        Dim lmErrMsgList As New SmartAccErrMsgList
        Try
            With New SmartCommand("exec pfSetAcClientSocketSQLSyncAsProcessLog @AcClientSocketID#s, @AcClientSocketSyncID#s, @SyncDate#d, @SyncStartTime#t, @SyncEndTime#t, @SyncStatus#s, @SyncTriggerMethod#s, @SyncLog#s ")
                .SetParameter("AcClientSocketID", SmartClientEmbeddedDB.Instance.AcClientSocketID)
                .SetParameter("AcClientSocketSyncID", SmartSyncControl.AcClientSocketSyncIDEnum.Supplier.ToString)
                .SetParameter("SyncDate", Today)
                .SetParameter("SyncStartTime", srStartTime)
                .SetParameter("SyncEndTime", Now)

                ' Status comes only from the log text: an empty log is Success, anything else is
                ' Failed.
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
            lmErrMsgList.Add(ex.ToString)

            ' ProcessLog is replaced, not appended to, so the exception text is all that remains
            ' in it.
            Me.ProcessLog = lmErrMsgList
        End Try

    End Sub

End Class
