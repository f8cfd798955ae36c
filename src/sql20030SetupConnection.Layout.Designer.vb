Partial Class sql20030SetupConnection
    Inherits SmartIBankSQLClientSocket.smartScreenBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.txtStep1Result.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep1Result.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtStep1Result.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtStep1Result.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtStep1Result.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep1Result.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtStep1Result.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep1Result.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtStep1Result.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtStep1Result.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtStep1Result.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep1Result.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtStep1Result.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep1Result.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtStep1Result.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtStep1Result.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtStep1Result.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep1Result.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtStep1Result.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep1Result.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtStep1Result.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtStep1Result.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtStep1Result.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.txtStep1Result.Properties.Columns = 2
        Me.txtStep1Result.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.txtStep1Result.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.[Default]
        Me.txtStep1Result.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Near]
        Me.txtStep1Result.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Y", "OK"), New DevExpress.XtraEditors.Controls.RadioGroupItem("N", "Incomplete")})
        Me.txtStep1Result.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtStep1Result.Size = New System.Drawing.Size(172, 31)
        Me.txtStep1Result.TabIndex = 4
        Me.txtStep1Result.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'lblVerificationStatus
        '
        Me.lblVerificationStatus.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.lblVerificationStatus.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.lblVerificationStatus.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblVerificationStatus.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.lblVerificationStatus.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.lblVerificationStatus.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.lblVerificationStatus.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.lblVerificationStatus.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.lblVerificationStatus.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.lblVerificationStatus.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.lblVerificationStatus.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.lblVerificationStatus.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.lblVerificationStatus.Location = New System.Drawing.Point(39, 14)
        Me.lblVerificationStatus.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.lblVerificationStatus.Name = "lblVerificationStatus"
        Me.lblVerificationStatus.Size = New System.Drawing.Size(376, 13)
        Me.lblVerificationStatus.TabIndex = 3
        Me.lblVerificationStatus.Text = "Verify Result (The  data synchronization only work if all steps verified passed.)"
        Me.lblVerificationStatus.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'LabelControl26
        '
        Me.LabelControl26.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl26.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl26.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl26.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl26.Appearance.Options.UseFont = True
        Me.LabelControl26.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.LabelControl26.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl26.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.LabelControl26.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl26.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl26.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl26.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl26.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl26.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl26.Location = New System.Drawing.Point(217, 116)
        Me.LabelControl26.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(189, 13)
        Me.LabelControl26.TabIndex = 2
        Me.LabelControl26.Text = "Step 3: Client Socket Registration"
        Me.LabelControl26.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'LabelControl25
        '
        Me.LabelControl25.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl25.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl25.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl25.Appearance.Options.UseFont = True
        Me.LabelControl25.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.LabelControl25.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl25.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.LabelControl25.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl25.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl25.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl25.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl25.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl25.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl25.Location = New System.Drawing.Point(217, 75)
        Me.LabelControl25.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(237, 13)
        Me.LabelControl25.TabIndex = 1
        Me.LabelControl25.Text = "Step 2: SmartBizSQL Database Connection"
        Me.LabelControl25.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'LabelControl24
        '
        Me.LabelControl24.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl24.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl24.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl24.Appearance.Options.UseFont = True
        Me.LabelControl24.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.LabelControl24.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl24.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.LabelControl24.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl24.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl24.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl24.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl24.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl24.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl24.Location = New System.Drawing.Point(217, 40)
        Me.LabelControl24.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(211, 13)
        Me.LabelControl24.TabIndex = 0
        Me.LabelControl24.Text = "Step 1: i-Center Database Connection"
        Me.LabelControl24.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'Appearance
        '
        Me.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        '
        'sql20030SetupConnection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(556, 412)
        Me.Controls.Add(Me.xtabMaster)
        Me.Controls.Add(Me.gcTop)
        Me.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "sql20030SetupConnection"
        Me.SmartObjectID = "sql20030SetupConnection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Setup Connection"
        CType(Me.gcTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcTop.ResumeLayout(False)
        Me.gcTop.PerformLayout()
        CType(Me.xtabMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtabMaster.ResumeLayout(False)
        Me.tpStep1.ResumeLayout(False)
        CType(Me.gcStep01_iCenter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcStep01_iCenter.ResumeLayout(False)
        Me.gcStep01_iCenter.PerformLayout()
        CType(Me.tbUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAcServerPort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAcServerIPHost.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAcServerProtocol.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAcServerConnectionName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpStep2.ResumeLayout(False)
        CType(Me.gcStep01_POSDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcStep01_POSDatabase.ResumeLayout(False)
        Me.gcStep01_POSDatabase.PerformLayout()
        CType(Me.chkIntegratedSecurity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtConnectionString.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDatabaseName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSQLServerInstanceName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpStep3.ResumeLayout(False)
        CType(Me.gcStep03_RegisterClientSocket, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcStep03_RegisterClientSocket.ResumeLayout(False)
        Me.gcStep03_RegisterClientSocket.PerformLayout()
        CType(Me.cboAcLocation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAcClientSocketDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAcClientSocketID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpStepFinalize.ResumeLayout(False)
        Me.tpStepFinalize.PerformLayout()
        CType(Me.txtStep3Result.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStep2Result.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStep1Result.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
