<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class sql90010SyncPaymentVoucher
    Inherits SmartSyncControlBase

    'UserControl overrides dispose to clean up the component list.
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
        Me.btnUpdate = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMain.SuspendLayout()
        CType(Me.txtSyncAutoRunInMinute.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbarMaster.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcMain
        '
        Me.gcMain.CaptionImage = My.Resources.Resources.data_down
        Me.gcMain.Controls.Add(Me.btnUpdate)
        Me.gcMain.Text = "Payment Voucher"
        Me.gcMain.Controls.SetChildIndex(Me.pbarMaster, 0)
        Me.gcMain.Controls.SetChildIndex(Me.lblNextProcessTime, 0)
        Me.gcMain.Controls.SetChildIndex(Me.txtSyncAutoRunInMinute, 0)
        Me.gcMain.Controls.SetChildIndex(Me.Label1, 0)
        Me.gcMain.Controls.SetChildIndex(Me.Label2, 0)
        Me.gcMain.Controls.SetChildIndex(Me.btnProcessState, 0)
        Me.gcMain.Controls.SetChildIndex(Me.btnUpdate, 0)
        '
        'lblNextProcessTime
        '
        Me.lblNextProcessTime.Size = New System.Drawing.Size(163, 13)
        Me.lblNextProcessTime.Text = "Next run: 01/12/2014 2:44:58 PM"
        '
        'txtSyncAutoRunInMinute
        '
        Me.txtSyncAutoRunInMinute.Properties.Mask.EditMask = "N00"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(123, 53)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(14, 53)
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(53, 75)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(75, 36)
        Me.btnUpdate.TabIndex = 11
        Me.btnUpdate.Text = "Update"
        '
        'sql90010SyncPaymentVoucher
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Name = "sql90010SyncPaymentVoucher"
        Me.ProcessNextRunTime = New Date(2014, 12, 1, 14, 44, 58, 754)
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMain.ResumeLayout(False)
        Me.gcMain.PerformLayout()
        CType(Me.txtSyncAutoRunInMinute.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbarMaster.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnUpdate As DevExpress.XtraEditors.SimpleButton

End Class
