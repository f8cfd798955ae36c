Public Class sql40040DownloadUpload
    ''' <summary>
    ''' True only between Shown and FormClosed, so it is still False while Load reads settings.
    ''' </summary>
    Public IsFormOpened As Boolean = False
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub sql40040DownloadUpload_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The designer can raise Load, so settings are not loaded there.
        If Me.DesignMode Then Exit Sub
        Call InitSynchronize()
    End Sub
    Private Sub InitSynchronize()
        Application.DoEvents()
        SmartSQLClient.ReInitInstance()
        With mySql90010SyncPaymentVoucher
            .LoadSetting()
        End With

        With mySql90020SyncSupplier
            .LoadSetting()
        End With
    End Sub
    Private Sub ProcessAllUploadsNow()
    End Sub
    ''' <summary>
    ''' Setting the next run to now with download-all off queues an update-only run at once. Trigger
    ''' becomes Manual when auto-run is not checked, so that the tick runs it all the same.
    ''' </summary>
    Private Sub ProcessAllUpdatesNow()


        With mySql90010SyncPaymentVoucher
            .ProcessIsDownloadAll = False
            .ProcessNextRunTime = Now
            If mySql90010SyncPaymentVoucher.chkSyncAutoRunEnabled.Checked = False Then
                .ProcessTriggerMethod = SmartSyncControl.ProcessTriggerMethodEnum.Manual
            End If

        End With
        With mySql90020SyncSupplier
            .ProcessIsDownloadAll = False
            .ProcessNextRunTime = Now
            If mySql90020SyncSupplier.chkSyncAutoRunEnabled.Checked = False Then
                .ProcessTriggerMethod = SmartSyncControl.ProcessTriggerMethodEnum.Manual
            End If

        End With

    End Sub

    Private Sub btnProcessAllUpdates_Click(sender As System.Object, e As System.EventArgs) Handles btnProcessAllUpdates.Click
        Call ProcessAllUpdatesNow()
        ' Switches to the job view where the queued runs show.
        xtabMain.SelectedTabPage = xtpSyncProcess
    End Sub
    Private Sub btnProcessAllUpload_Click(sender As System.Object, e As System.EventArgs) Handles btnProcessAllUpload.Click
        Call ProcessAllUploadsNow()
        xtabMain.SelectedTabPage = xtpSyncProcess
    End Sub

    Private Sub sql40040DownloadUpload_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        IsFormOpened = False
    End Sub

    Private Sub sql40040DownloadUpload_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        IsFormOpened = True
    End Sub
End Class
