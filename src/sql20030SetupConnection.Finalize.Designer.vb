Partial Class sql20030SetupConnection
    Inherits smartScreenBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        '
        'gcStep03_RegisterClientSocket
        '
        Me.gcStep03_RegisterClientSocket.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcStep03_RegisterClientSocket.Location = New System.Drawing.Point(0, 0)
        Me.gcStep03_RegisterClientSocket.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.gcStep03_RegisterClientSocket.Name = "gcStep03_RegisterClientSocket"
        Me.gcStep03_RegisterClientSocket.Size = New System.Drawing.Size(549, 277)
        Me.gcStep03_RegisterClientSocket.TabIndex = 4
        Me.gcStep03_RegisterClientSocket.Text = "Register Client Socket (You will need to complete Step 1 and 2 only able to contin" &
    "ue.)"
        '
        'btnRetrieveLocationFromICenter
        '
        Me.btnRetrieveLocationFromICenter.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.btnRetrieveLocationFromICenter.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.btnRetrieveLocationFromICenter.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.btnRetrieveLocationFromICenter.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.btnRetrieveLocationFromICenter.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.btnRetrieveLocationFromICenter.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.btnRetrieveLocationFromICenter.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.btnRetrieveLocationFromICenter.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.btnRetrieveLocationFromICenter.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnRetrieveLocationFromICenter.ImageLocation = DevExpress.XtraEditors.ImageLocation.[Default]
        Me.btnRetrieveLocationFromICenter.Location = New System.Drawing.Point(107, 225)
        Me.btnRetrieveLocationFromICenter.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.btnRetrieveLocationFromICenter.Name = "btnRetrieveLocationFromICenter"
        Me.btnRetrieveLocationFromICenter.Size = New System.Drawing.Size(208, 46)
        Me.btnRetrieveLocationFromICenter.TabIndex = 21
        Me.btnRetrieveLocationFromICenter.Text = "Retrieve Company from i-Center"
        Me.btnRetrieveLocationFromICenter.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'btnSaveStep3Setting
        '
        Me.btnSaveStep3Setting.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.btnSaveStep3Setting.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.btnSaveStep3Setting.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.btnSaveStep3Setting.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.btnSaveStep3Setting.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.btnSaveStep3Setting.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.btnSaveStep3Setting.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.btnSaveStep3Setting.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.btnSaveStep3Setting.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnSaveStep3Setting.ImageLocation = DevExpress.XtraEditors.ImageLocation.[Default]
        Me.btnSaveStep3Setting.Location = New System.Drawing.Point(321, 225)
        Me.btnSaveStep3Setting.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.btnSaveStep3Setting.Name = "btnSaveStep3Setting"
        Me.btnSaveStep3Setting.Size = New System.Drawing.Size(221, 46)
        Me.btnSaveStep3Setting.TabIndex = 23
        Me.btnSaveStep3Setting.Text = "Register Client Socket to i-Center"
        Me.btnSaveStep3Setting.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'LabelControl23
        '
        Me.LabelControl23.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl23.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl23.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl23.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.LabelControl23.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl23.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.LabelControl23.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl23.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl23.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl23.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl23.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl23.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl23.Location = New System.Drawing.Point(321, 45)
        Me.LabelControl23.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(94, 13)
        Me.LabelControl23.TabIndex = 20
        Me.LabelControl23.Text = "Eg: Company Name"
        Me.LabelControl23.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'LabelControl22
        '
        Me.LabelControl22.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl22.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl22.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl22.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.LabelControl22.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl22.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.LabelControl22.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl22.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl22.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl22.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl22.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl22.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl22.Location = New System.Drawing.Point(11, 119)
        Me.LabelControl22.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(59, 13)
        Me.LabelControl22.TabIndex = 19
        Me.LabelControl22.Text = "Company ID"
        Me.LabelControl22.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'LabelControl20
        '
        Me.LabelControl20.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl20.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl20.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl20.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.LabelControl20.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl20.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.LabelControl20.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl20.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl20.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl20.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl20.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl20.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl20.Location = New System.Drawing.Point(10, 71)
        Me.LabelControl20.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl20.TabIndex = 17
        Me.LabelControl20.Text = "Description"
        Me.LabelControl20.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'LabelControl19
        '
        Me.LabelControl19.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl19.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl19.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl19.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.LabelControl19.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl19.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.LabelControl19.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl19.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl19.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl19.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl19.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl19.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl19.Location = New System.Drawing.Point(11, 45)
        Me.LabelControl19.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(76, 13)
        Me.LabelControl19.TabIndex = 16
        Me.LabelControl19.Text = "Client Socket ID"
        Me.LabelControl19.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'cboAcLocation
        '
        Me.cboAcLocation.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.cboAcLocation.Location = New System.Drawing.Point(107, 116)
        Me.cboAcLocation.Name = "cboAcLocation"
        Me.cboAcLocation.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.cboAcLocation.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.cboAcLocation.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboAcLocation.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.cboAcLocation.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.cboAcLocation.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.cboAcLocation.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.cboAcLocation.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.cboAcLocation.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboAcLocation.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.cboAcLocation.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.cboAcLocation.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.cboAcLocation.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.cboAcLocation.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.cboAcLocation.Properties.AppearanceDropDown.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboAcLocation.Properties.AppearanceDropDown.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.cboAcLocation.Properties.AppearanceDropDown.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.cboAcLocation.Properties.AppearanceDropDown.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.cboAcLocation.Properties.AppearanceDropDown.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.cboAcLocation.Properties.AppearanceDropDown.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.cboAcLocation.Properties.AppearanceDropDownHeader.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboAcLocation.Properties.AppearanceDropDownHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.cboAcLocation.Properties.AppearanceDropDownHeader.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.cboAcLocation.Properties.AppearanceDropDownHeader.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.cboAcLocation.Properties.AppearanceDropDownHeader.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.cboAcLocation.Properties.AppearanceDropDownHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.cboAcLocation.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboAcLocation.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.cboAcLocation.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.cboAcLocation.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.cboAcLocation.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.cboAcLocation.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.cboAcLocation.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.cboAcLocation.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.cboAcLocation.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.cboAcLocation.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.cboAcLocation.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.cboAcLocation.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.cboAcLocation.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.None
        Me.cboAcLocation.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        SerializableAppearanceObject1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        SerializableAppearanceObject1.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        SerializableAppearanceObject1.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        SerializableAppearanceObject1.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        SerializableAppearanceObject1.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        SerializableAppearanceObject1.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.cboAcLocation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.cboAcLocation.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboAcLocation.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AcCompanyID", "Company ID", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AcCompanyName", "Company Name", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.cboAcLocation.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.cboAcLocation.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.cboAcLocation.Properties.HeaderClickMode = DevExpress.XtraEditors.Controls.HeaderClickMode.[Default]
        Me.cboAcLocation.Properties.HighlightedItemStyle = DevExpress.XtraEditors.HighlightStyle.[Default]
        Me.cboAcLocation.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.cboAcLocation.Properties.NullText = "[Please choose a client socket company]"
        Me.cboAcLocation.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.[Default]
        Me.cboAcLocation.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
        Me.cboAcLocation.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
        Me.cboAcLocation.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cboAcLocation.Size = New System.Drawing.Size(435, 20)
        Me.cboAcLocation.TabIndex = 22
        Me.cboAcLocation.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'txtAcClientSocketDesc
        '
        Me.txtAcClientSocketDesc.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtAcClientSocketDesc.Location = New System.Drawing.Point(107, 68)
        Me.txtAcClientSocketDesc.Name = "txtAcClientSocketDesc"
        Me.txtAcClientSocketDesc.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtAcClientSocketDesc.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtAcClientSocketDesc.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcClientSocketDesc.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcClientSocketDesc.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcClientSocketDesc.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcClientSocketDesc.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcClientSocketDesc.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcClientSocketDesc.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcClientSocketDesc.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcClientSocketDesc.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcClientSocketDesc.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcClientSocketDesc.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcClientSocketDesc.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcClientSocketDesc.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcClientSocketDesc.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcClientSocketDesc.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcClientSocketDesc.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcClientSocketDesc.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcClientSocketDesc.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcClientSocketDesc.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcClientSocketDesc.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcClientSocketDesc.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcClientSocketDesc.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcClientSocketDesc.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcClientSocketDesc.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcClientSocketDesc.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.txtAcClientSocketDesc.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtAcClientSocketDesc.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtAcClientSocketDesc.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.txtAcClientSocketDesc.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtAcClientSocketDesc.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.[Default]
        Me.txtAcClientSocketDesc.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtAcClientSocketDesc.Size = New System.Drawing.Size(208, 20)
        Me.txtAcClientSocketDesc.TabIndex = 20
        Me.txtAcClientSocketDesc.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'txtAcClientSocketID
        '
        Me.txtAcClientSocketID.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtAcClientSocketID.Location = New System.Drawing.Point(107, 42)
        Me.txtAcClientSocketID.Name = "txtAcClientSocketID"
        Me.txtAcClientSocketID.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtAcClientSocketID.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtAcClientSocketID.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcClientSocketID.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcClientSocketID.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcClientSocketID.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcClientSocketID.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcClientSocketID.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcClientSocketID.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcClientSocketID.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcClientSocketID.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcClientSocketID.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcClientSocketID.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcClientSocketID.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcClientSocketID.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcClientSocketID.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcClientSocketID.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcClientSocketID.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcClientSocketID.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcClientSocketID.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcClientSocketID.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcClientSocketID.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcClientSocketID.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcClientSocketID.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcClientSocketID.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcClientSocketID.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcClientSocketID.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.txtAcClientSocketID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtAcClientSocketID.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtAcClientSocketID.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.txtAcClientSocketID.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtAcClientSocketID.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.[Default]
        Me.txtAcClientSocketID.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtAcClientSocketID.Size = New System.Drawing.Size(208, 20)
        Me.txtAcClientSocketID.TabIndex = 19
        Me.txtAcClientSocketID.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'tpStepFinalize
        '
        Me.tpStepFinalize.Appearance.Header.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tpStepFinalize.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.tpStepFinalize.Appearance.Header.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tpStepFinalize.Appearance.Header.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.tpStepFinalize.Appearance.Header.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tpStepFinalize.Appearance.Header.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tpStepFinalize.Appearance.HeaderActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tpStepFinalize.Appearance.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.tpStepFinalize.Appearance.HeaderActive.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tpStepFinalize.Appearance.HeaderActive.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.tpStepFinalize.Appearance.HeaderActive.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tpStepFinalize.Appearance.HeaderActive.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tpStepFinalize.Appearance.HeaderDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tpStepFinalize.Appearance.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.tpStepFinalize.Appearance.HeaderDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tpStepFinalize.Appearance.HeaderDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.tpStepFinalize.Appearance.HeaderDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tpStepFinalize.Appearance.HeaderDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tpStepFinalize.Appearance.HeaderHotTracked.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tpStepFinalize.Appearance.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.tpStepFinalize.Appearance.HeaderHotTracked.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tpStepFinalize.Appearance.HeaderHotTracked.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.tpStepFinalize.Appearance.HeaderHotTracked.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tpStepFinalize.Appearance.HeaderHotTracked.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tpStepFinalize.Appearance.PageClient.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tpStepFinalize.Appearance.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.tpStepFinalize.Appearance.PageClient.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tpStepFinalize.Appearance.PageClient.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.tpStepFinalize.Appearance.PageClient.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tpStepFinalize.Appearance.PageClient.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tpStepFinalize.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tpStepFinalize.Controls.Add(Me.btnVerify)
        Me.tpStepFinalize.Controls.Add(Me.txtStep3Result)
        Me.tpStepFinalize.Controls.Add(Me.txtStep2Result)
        Me.tpStepFinalize.Controls.Add(Me.txtStep1Result)
        Me.tpStepFinalize.Controls.Add(Me.lblVerificationStatus)
        Me.tpStepFinalize.Controls.Add(Me.LabelControl26)
        Me.tpStepFinalize.Controls.Add(Me.LabelControl25)
        Me.tpStepFinalize.Controls.Add(Me.LabelControl24)
        Me.tpStepFinalize.Name = "tpStepFinalize"
        Me.tpStepFinalize.ShowCloseButton = DevExpress.Utils.DefaultBoolean.[Default]
        Me.tpStepFinalize.Size = New System.Drawing.Size(549, 277)
        Me.tpStepFinalize.Text = "Connectivity Verification"
        Me.tpStepFinalize.TooltipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'btnVerify
        '
        Me.btnVerify.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.btnVerify.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.btnVerify.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.btnVerify.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.btnVerify.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.btnVerify.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.btnVerify.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.btnVerify.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.btnVerify.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnVerify.ImageLocation = DevExpress.XtraEditors.ImageLocation.[Default]
        Me.btnVerify.Location = New System.Drawing.Point(357, 215)
        Me.btnVerify.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.btnVerify.Name = "btnVerify"
        Me.btnVerify.Size = New System.Drawing.Size(172, 56)
        Me.btnVerify.TabIndex = 24
        Me.btnVerify.Text = "Verify Now"
        Me.btnVerify.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'txtStep3Result
        '
        Me.txtStep3Result.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtStep3Result.Location = New System.Drawing.Point(39, 107)
        Me.txtStep3Result.Name = "txtStep3Result"
        Me.txtStep3Result.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtStep3Result.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep3Result.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtStep3Result.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep3Result.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtStep3Result.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtStep3Result.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtStep3Result.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep3Result.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtStep3Result.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep3Result.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtStep3Result.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtStep3Result.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtStep3Result.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep3Result.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtStep3Result.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep3Result.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtStep3Result.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtStep3Result.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtStep3Result.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep3Result.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtStep3Result.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep3Result.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtStep3Result.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtStep3Result.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtStep3Result.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.txtStep3Result.Properties.Columns = 2
        Me.txtStep3Result.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtStep3Result.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.txtStep3Result.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.txtStep3Result.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Y", "OK"), New DevExpress.XtraEditors.Controls.RadioGroupItem("N", "Incomplete")})
        Me.txtStep3Result.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtStep3Result.Size = New System.Drawing.Size(172, 31)
        Me.txtStep3Result.TabIndex = 6
        Me.txtStep3Result.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'txtStep2Result
        '
        Me.txtStep2Result.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtStep2Result.Location = New System.Drawing.Point(39, 70)
        Me.txtStep2Result.Name = "txtStep2Result"
        Me.txtStep2Result.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtStep2Result.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep2Result.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtStep2Result.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep2Result.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtStep2Result.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtStep2Result.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtStep2Result.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep2Result.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtStep2Result.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep2Result.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtStep2Result.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtStep2Result.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtStep2Result.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep2Result.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtStep2Result.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep2Result.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtStep2Result.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtStep2Result.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtStep2Result.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep2Result.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtStep2Result.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtStep2Result.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtStep2Result.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtStep2Result.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtStep2Result.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.txtStep2Result.Properties.Columns = 2
        Me.txtStep2Result.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtStep2Result.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.Default
        Me.txtStep2Result.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.txtStep2Result.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Y", "OK"), New DevExpress.XtraEditors.Controls.RadioGroupItem("N", "Incomplete")})
        Me.txtStep2Result.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtStep2Result.Size = New System.Drawing.Size(172, 31)
        Me.txtStep2Result.TabIndex = 5
        Me.txtStep2Result.ToolTipIconType = DevExpress.Utils.ToolTipIconType.WindLogo
        '
        'txtStep1Result
        '
        Me.txtStep1Result.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtStep1Result.Location = New System.Drawing.Point(39, 33)
        Me.txtStep1Result.Name = "txtStep1Result"
        Me.txtStep1Result.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtStep1Result.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtStep1Result.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
    End Sub
End Class
