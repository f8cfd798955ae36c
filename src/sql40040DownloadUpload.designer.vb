<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sql40040DownloadUpload
    Inherits smartScreenBase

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
        Me.xtabMain = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpSyncProcess = New DevExpress.XtraTab.XtraTabPage()
        Me.mySql90020SyncSupplier = New SmartIBankSQLClientSocket.sql90020SyncSupplier()
        Me.mySql90010SyncPaymentVoucher = New SmartIBankSQLClientSocket.sql90010SyncPaymentVoucher()
        Me.xtpCommandCenter = New DevExpress.XtraTab.XtraTabPage()
        Me.btnProcessAllUpdates = New DevExpress.XtraEditors.SimpleButton()
        Me.btnProcessAllUpload = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.xtabMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtabMain.SuspendLayout()
        Me.xtpSyncProcess.SuspendLayout()
        Me.xtpCommandCenter.SuspendLayout()
        Me.SuspendLayout()
        '
        'xtabMain
        '
        Me.xtabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtabMain.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Bottom
        Me.xtabMain.Location = New System.Drawing.Point(0, 0)
        Me.xtabMain.Name = "xtabMain"
        Me.xtabMain.SelectedTabPage = Me.xtpSyncProcess
        Me.xtabMain.Size = New System.Drawing.Size(952, 618)
        Me.xtabMain.TabIndex = 0
        Me.xtabMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpSyncProcess, Me.xtpCommandCenter})
        '
        'xtpSyncProcess
        '
        Me.xtpSyncProcess.AutoScroll = True
        Me.xtpSyncProcess.Controls.Add(Me.mySql90020SyncSupplier)
        Me.xtpSyncProcess.Controls.Add(Me.mySql90010SyncPaymentVoucher)
        Me.xtpSyncProcess.Name = "xtpSyncProcess"
        Me.xtpSyncProcess.Size = New System.Drawing.Size(947, 592)
        Me.xtpSyncProcess.Text = "Synchronize Process"
        '
        'mySql90020SyncSupplier
        '
        Me.mySql90020SyncSupplier.AcClientSocketSyncID = "Supplier"
        Me.mySql90020SyncSupplier.Location = New System.Drawing.Point(11, 11)
        Me.mySql90020SyncSupplier.Name = "mySql90020SyncSupplier"
        Me.mySql90020SyncSupplier.ProcessAutoRunEnabled = False
        Me.mySql90020SyncSupplier.ProcessAutoRunInMinute = 60
        Me.mySql90020SyncSupplier.ProcessEndTime = New Date(0)
        Me.mySql90020SyncSupplier.ProcessIsDownloadAll = False
        Me.mySql90020SyncSupplier.ProcessLog = Nothing
        Me.mySql90020SyncSupplier.ProcessLogDetail = Nothing
        Me.mySql90020SyncSupplier.ProcessNextRunTime = New Date(2014, 12, 2, 11, 34, 30, 517)
        Me.mySql90020SyncSupplier.ProcessStartTime = New Date(0)
        Me.mySql90020SyncSupplier.ProcessStatus = SmartSyncControl.ProcessStatusEnum.Success
        Me.mySql90020SyncSupplier.ProcessTriggerMethod = SmartSyncControl.ProcessTriggerMethodEnum.Auto
        Me.mySql90020SyncSupplier.Size = New System.Drawing.Size(180, 150)
        Me.mySql90020SyncSupplier.TabIndex = 1
        '
        'mySql90010SyncPaymentVoucher
        '
        Me.mySql90010SyncPaymentVoucher.AcClientSocketSyncID = "PaymentVoucher"
        Me.mySql90010SyncPaymentVoucher.Location = New System.Drawing.Point(197, 11)
        Me.mySql90010SyncPaymentVoucher.Name = "mySql90010SyncPaymentVoucher"
        Me.mySql90010SyncPaymentVoucher.ProcessAutoRunEnabled = False
        Me.mySql90010SyncPaymentVoucher.ProcessAutoRunInMinute = 60
        Me.mySql90010SyncPaymentVoucher.ProcessEndTime = New Date(0)
        Me.mySql90010SyncPaymentVoucher.ProcessIsDownloadAll = False
        Me.mySql90010SyncPaymentVoucher.ProcessLog = Nothing
        Me.mySql90010SyncPaymentVoucher.ProcessLogDetail = Nothing
        Me.mySql90010SyncPaymentVoucher.ProcessNextRunTime = New Date(2014, 12, 2, 11, 34, 30, 533)
        Me.mySql90010SyncPaymentVoucher.ProcessStartTime = New Date(0)
        Me.mySql90010SyncPaymentVoucher.ProcessStatus = SmartSyncControl.ProcessStatusEnum.Success
        Me.mySql90010SyncPaymentVoucher.ProcessTriggerMethod = SmartSyncControl.ProcessTriggerMethodEnum.Auto
        Me.mySql90010SyncPaymentVoucher.Size = New System.Drawing.Size(180, 150)
        Me.mySql90010SyncPaymentVoucher.TabIndex = 0
        '
        'xtpCommandCenter
        '
        Me.xtpCommandCenter.Controls.Add(Me.btnProcessAllUpdates)
        Me.xtpCommandCenter.Controls.Add(Me.btnProcessAllUpload)
        Me.xtpCommandCenter.Name = "xtpCommandCenter"
        Me.xtpCommandCenter.Size = New System.Drawing.Size(942, 590)
        Me.xtpCommandCenter.Text = "Command Center"
        '
        'btnProcessAllUpdates
        '
        Me.btnProcessAllUpdates.Appearance.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.btnProcessAllUpdates.Appearance.Options.UseFont = True
        Me.btnProcessAllUpdates.Image = Global.SmartIBankSQLClientSocket.My.Resources.Resources.data_down
        Me.btnProcessAllUpdates.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnProcessAllUpdates.Location = New System.Drawing.Point(345, 37)
        Me.btnProcessAllUpdates.Name = "btnProcessAllUpdates"
        Me.btnProcessAllUpdates.Size = New System.Drawing.Size(272, 60)
        Me.btnProcessAllUpdates.TabIndex = 8
        Me.btnProcessAllUpdates.Text = "Process All Updates Now"
        '
        'btnProcessAllUpload
        '
        Me.btnProcessAllUpload.Appearance.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.btnProcessAllUpload.Appearance.Options.UseFont = True
        Me.btnProcessAllUpload.Image = Global.SmartIBankSQLClientSocket.My.Resources.Resources.data_up
        Me.btnProcessAllUpload.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.btnProcessAllUpload.Location = New System.Drawing.Point(25, 37)
        Me.btnProcessAllUpload.Name = "btnProcessAllUpload"
        Me.btnProcessAllUpload.Size = New System.Drawing.Size(272, 60)
        Me.btnProcessAllUpload.TabIndex = 7
        Me.btnProcessAllUpload.Text = "Process All Uploads Now"
        '
        'sql40040DownloadUpload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(952, 618)
        Me.Controls.Add(Me.xtabMain)
        Me.Name = "sql40040DownloadUpload"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Download/Upload Process"
        CType(Me.xtabMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtabMain.ResumeLayout(False)
        Me.xtpSyncProcess.ResumeLayout(False)
        Me.xtpCommandCenter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xtabMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtpSyncProcess As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtpCommandCenter As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents btnProcessAllUpdates As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnProcessAllUpload As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents mySql90010SyncPaymentVoucher As SmartIBankSQLClientSocket.sql90010SyncPaymentVoucher
    Friend WithEvents mySql90020SyncSupplier As SmartIBankSQLClientSocket.sql90020SyncSupplier
End Class
