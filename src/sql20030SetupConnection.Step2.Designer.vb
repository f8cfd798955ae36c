Partial Class sql20030SetupConnection
    Inherits SmartIBankSQLClientSocket.smartScreenBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        'LabelControl7
        '
        Me.LabelControl7.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl7.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl7.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.LabelControl7.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl7.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.LabelControl7.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl7.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl7.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl7.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl7.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl7.Location = New System.Drawing.Point(367, 81)
        Me.LabelControl7.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(125, 13)
        Me.LabelControl7.TabIndex = 16
        Me.LabelControl7.Text = "Eg: 127.0.0.1 or localhost"
        Me.LabelControl7.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'LabelControl5
        '
        Me.LabelControl5.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl5.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl5.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl5.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.LabelControl5.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl5.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.LabelControl5.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl5.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl5.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl5.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl5.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl5.Location = New System.Drawing.Point(13, 105)
        Me.LabelControl5.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(60, 13)
        Me.LabelControl5.TabIndex = 15
        Me.LabelControl5.Text = "Port Number"
        Me.LabelControl5.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'LabelControl4
        '
        Me.LabelControl4.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl4.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl4.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.LabelControl4.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl4.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.LabelControl4.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl4.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl4.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl4.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl4.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl4.Location = New System.Drawing.Point(13, 81)
        Me.LabelControl4.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(114, 13)
        Me.LabelControl4.TabIndex = 14
        Me.LabelControl4.Text = "IP Address / Host Name"
        Me.LabelControl4.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'LabelControl6
        '
        Me.LabelControl6.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl6.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl6.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl6.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.LabelControl6.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl6.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.LabelControl6.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl6.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl6.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl6.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl6.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl6.Location = New System.Drawing.Point(12, 49)
        Me.LabelControl6.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(105, 13)
        Me.LabelControl6.TabIndex = 13
        Me.LabelControl6.Text = "Protocol (http / https)"
        Me.LabelControl6.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'LabelControl3
        '
        Me.LabelControl3.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl3.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl3.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.LabelControl3.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl3.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.LabelControl3.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl3.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl3.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl3.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl3.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl3.Location = New System.Drawing.Point(13, 49)
        Me.LabelControl3.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(105, 13)
        Me.LabelControl3.TabIndex = 13
        Me.LabelControl3.Text = "Protocol (http / https)"
        Me.LabelControl3.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'LabelControl2
        '
        Me.LabelControl2.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl2.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl2.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.LabelControl2.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl2.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.LabelControl2.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl2.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl2.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl2.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl2.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl2.Location = New System.Drawing.Point(13, 28)
        Me.LabelControl2.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(159, 13)
        Me.LabelControl2.TabIndex = 12
        Me.LabelControl2.Text = "i-Center Connection Name (Alias)"
        Me.LabelControl2.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'txtAcServerPort
        '
        Me.txtAcServerPort.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtAcServerPort.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtAcServerPort.Location = New System.Drawing.Point(178, 102)
        Me.txtAcServerPort.Name = "txtAcServerPort"
        Me.txtAcServerPort.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtAcServerPort.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtAcServerPort.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerPort.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerPort.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerPort.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerPort.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerPort.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerPort.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerPort.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerPort.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerPort.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerPort.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerPort.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerPort.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerPort.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerPort.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerPort.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerPort.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerPort.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerPort.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerPort.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerPort.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerPort.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerPort.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerPort.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerPort.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        SerializableAppearanceObject1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        SerializableAppearanceObject1.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        SerializableAppearanceObject1.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        SerializableAppearanceObject1.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        SerializableAppearanceObject1.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        SerializableAppearanceObject1.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerPort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.txtAcServerPort.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtAcServerPort.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Buffered
        Me.txtAcServerPort.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.[Default]
        Me.txtAcServerPort.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtAcServerPort.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.[Default]
        Me.txtAcServerPort.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtAcServerPort.Properties.SpinStyle = DevExpress.XtraEditors.Controls.SpinStyles.Vertical
        Me.txtAcServerPort.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.txtAcServerPort.Size = New System.Drawing.Size(183, 20)
        Me.txtAcServerPort.TabIndex = 4
        Me.txtAcServerPort.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'txtAcServerIPHost
        '
        Me.txtAcServerIPHost.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtAcServerIPHost.Location = New System.Drawing.Point(178, 78)
        Me.txtAcServerIPHost.Name = "txtAcServerIPHost"
        Me.txtAcServerIPHost.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtAcServerIPHost.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtAcServerIPHost.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerIPHost.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerIPHost.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerIPHost.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerIPHost.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerIPHost.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerIPHost.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerIPHost.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerIPHost.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerIPHost.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerIPHost.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.txtAcServerIPHost.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtAcServerIPHost.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.txtAcServerIPHost.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.[Default]
        Me.txtAcServerIPHost.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtAcServerIPHost.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.[Default]
        Me.txtAcServerIPHost.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtAcServerIPHost.Size = New System.Drawing.Size(183, 20)
        Me.txtAcServerIPHost.TabIndex = 3
        Me.txtAcServerIPHost.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'txtAcServerProtocol
        '
        Me.txtAcServerProtocol.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtAcServerProtocol.Location = New System.Drawing.Point(178, 49)
        Me.txtAcServerProtocol.Name = "txtAcServerProtocol"
        Me.txtAcServerProtocol.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtAcServerProtocol.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerProtocol.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerProtocol.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerProtocol.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerProtocol.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerProtocol.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerProtocol.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerProtocol.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerProtocol.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerProtocol.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerProtocol.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.txtAcServerProtocol.Properties.Columns = 2
        Me.txtAcServerProtocol.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.txtAcServerProtocol.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.[Default]
        Me.txtAcServerProtocol.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.txtAcServerProtocol.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("http", "http"), New DevExpress.XtraEditors.Controls.RadioGroupItem("https", "https")})
        Me.txtAcServerProtocol.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtAcServerProtocol.Size = New System.Drawing.Size(183, 25)
        Me.txtAcServerProtocol.TabIndex = 2
        Me.txtAcServerProtocol.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'txtAcServerConnectionName
        '
        Me.txtAcServerConnectionName.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtAcServerConnectionName.Location = New System.Drawing.Point(178, 25)
        Me.txtAcServerConnectionName.Name = "txtAcServerConnectionName"
        Me.txtAcServerConnectionName.Properties.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.txtAcServerConnectionName.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[Default]
        Me.txtAcServerConnectionName.Properties.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerConnectionName.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerConnectionName.Properties.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerConnectionName.Properties.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerConnectionName.Properties.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerConnectionName.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerConnectionName.Properties.AppearanceDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerConnectionName.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerConnectionName.Properties.AppearanceDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerConnectionName.Properties.AppearanceDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerConnectionName.Properties.AppearanceDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerConnectionName.Properties.AppearanceDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerConnectionName.Properties.AppearanceFocused.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerConnectionName.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerConnectionName.Properties.AppearanceFocused.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerConnectionName.Properties.AppearanceFocused.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerConnectionName.Properties.AppearanceFocused.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerConnectionName.Properties.AppearanceFocused.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerConnectionName.Properties.AppearanceReadOnly.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.txtAcServerConnectionName.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.txtAcServerConnectionName.Properties.AppearanceReadOnly.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.txtAcServerConnectionName.Properties.AppearanceReadOnly.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.txtAcServerConnectionName.Properties.AppearanceReadOnly.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.txtAcServerConnectionName.Properties.AppearanceReadOnly.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.txtAcServerConnectionName.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.txtAcServerConnectionName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtAcServerConnectionName.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.[Default]
        Me.txtAcServerConnectionName.Properties.ExportMode = DevExpress.XtraEditors.Repository.ExportMode.[Default]
        Me.txtAcServerConnectionName.Properties.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.txtAcServerConnectionName.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.[Default]
        Me.txtAcServerConnectionName.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtAcServerConnectionName.Size = New System.Drawing.Size(183, 20)
        Me.txtAcServerConnectionName.TabIndex = 1
        Me.txtAcServerConnectionName.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'tpStep2
        '
        Me.tpStep2.Appearance.Header.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tpStep2.Appearance.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.tpStep2.Appearance.Header.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tpStep2.Appearance.Header.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.tpStep2.Appearance.Header.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tpStep2.Appearance.Header.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tpStep2.Appearance.HeaderActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tpStep2.Appearance.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.tpStep2.Appearance.HeaderActive.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tpStep2.Appearance.HeaderActive.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.tpStep2.Appearance.HeaderActive.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tpStep2.Appearance.HeaderActive.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tpStep2.Appearance.HeaderDisabled.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tpStep2.Appearance.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.tpStep2.Appearance.HeaderDisabled.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tpStep2.Appearance.HeaderDisabled.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.tpStep2.Appearance.HeaderDisabled.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tpStep2.Appearance.HeaderDisabled.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tpStep2.Appearance.HeaderHotTracked.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tpStep2.Appearance.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.tpStep2.Appearance.HeaderHotTracked.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tpStep2.Appearance.HeaderHotTracked.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.tpStep2.Appearance.HeaderHotTracked.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tpStep2.Appearance.HeaderHotTracked.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tpStep2.Appearance.PageClient.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.tpStep2.Appearance.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.tpStep2.Appearance.PageClient.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.tpStep2.Appearance.PageClient.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.tpStep2.Appearance.PageClient.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.tpStep2.Appearance.PageClient.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.tpStep2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tpStep2.Controls.Add(Me.gcStep01_POSDatabase)
        Me.tpStep2.Name = "tpStep2"
        Me.tpStep2.ShowCloseButton = DevExpress.Utils.DefaultBoolean.[Default]
        Me.tpStep2.Size = New System.Drawing.Size(549, 277)
        Me.tpStep2.Text = "Step 2"
        Me.tpStep2.TooltipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'gcStep01_POSDatabase
        '
        Me.gcStep01_POSDatabase.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.gcStep01_POSDatabase.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.gcStep01_POSDatabase.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.gcStep01_POSDatabase.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.gcStep01_POSDatabase.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.gcStep01_POSDatabase.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.gcStep01_POSDatabase.AppearanceCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.gcStep01_POSDatabase.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.gcStep01_POSDatabase.AppearanceCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.gcStep01_POSDatabase.AppearanceCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.gcStep01_POSDatabase.AppearanceCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.gcStep01_POSDatabase.AppearanceCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.gcStep01_POSDatabase.CaptionImageLocation = DevExpress.Utils.GroupElementLocation.[Default]
        Me.gcStep01_POSDatabase.CaptionLocation = DevExpress.Utils.Locations.[Default]
        Me.gcStep01_POSDatabase.ContentImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.gcStep01_POSDatabase.Controls.Add(Me.btnSaveStep2Setting)
        Me.gcStep01_POSDatabase.Controls.Add(Me.btnTestPOSConnection)
        Me.gcStep01_POSDatabase.Controls.Add(Me.LabelControl18)
        Me.gcStep01_POSDatabase.Controls.Add(Me.LabelControl17)
        Me.gcStep01_POSDatabase.Controls.Add(Me.LabelControl16)
        Me.gcStep01_POSDatabase.Controls.Add(Me.LabelControl15)
        Me.gcStep01_POSDatabase.Controls.Add(Me.LabelControl14)
        Me.gcStep01_POSDatabase.Controls.Add(Me.LabelControl13)
        Me.gcStep01_POSDatabase.Controls.Add(Me.LabelControl12)
        Me.gcStep01_POSDatabase.Controls.Add(Me.chkIntegratedSecurity)
        Me.gcStep01_POSDatabase.Controls.Add(Me.txtConnectionString)
        Me.gcStep01_POSDatabase.Controls.Add(Me.txtPassword)
        Me.gcStep01_POSDatabase.Controls.Add(Me.txtUserName)
        Me.gcStep01_POSDatabase.Controls.Add(Me.txtDatabaseName)
        Me.gcStep01_POSDatabase.Controls.Add(Me.txtSQLServerInstanceName)
        Me.gcStep01_POSDatabase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcStep01_POSDatabase.Location = New System.Drawing.Point(0, 0)
        Me.gcStep01_POSDatabase.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.gcStep01_POSDatabase.Name = "gcStep01_POSDatabase"
        Me.gcStep01_POSDatabase.Size = New System.Drawing.Size(549, 277)
        Me.gcStep01_POSDatabase.TabIndex = 3
        Me.gcStep01_POSDatabase.Text = "SmartBizSQL Database Connection"
        '
        'btnSaveStep2Setting
        '
        Me.btnSaveStep2Setting.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.btnSaveStep2Setting.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.btnSaveStep2Setting.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.btnSaveStep2Setting.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.btnSaveStep2Setting.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.btnSaveStep2Setting.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.btnSaveStep2Setting.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.btnSaveStep2Setting.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.btnSaveStep2Setting.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnSaveStep2Setting.ImageLocation = DevExpress.XtraEditors.ImageLocation.[Default]
        Me.btnSaveStep2Setting.Location = New System.Drawing.Point(386, 225)
        Me.btnSaveStep2Setting.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.btnSaveStep2Setting.Name = "btnSaveStep2Setting"
        Me.btnSaveStep2Setting.Size = New System.Drawing.Size(136, 46)
        Me.btnSaveStep2Setting.TabIndex = 17
        Me.btnSaveStep2Setting.Text = "Save Setting"
        Me.btnSaveStep2Setting.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'btnTestPOSConnection
        '
        Me.btnTestPOSConnection.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.btnTestPOSConnection.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.btnTestPOSConnection.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.btnTestPOSConnection.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.btnTestPOSConnection.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.btnTestPOSConnection.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.btnTestPOSConnection.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.btnTestPOSConnection.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.btnTestPOSConnection.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnTestPOSConnection.ImageLocation = DevExpress.XtraEditors.ImageLocation.[Default]
        Me.btnTestPOSConnection.Location = New System.Drawing.Point(130, 225)
        Me.btnTestPOSConnection.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.btnTestPOSConnection.Name = "btnTestPOSConnection"
        Me.btnTestPOSConnection.Size = New System.Drawing.Size(219, 46)
        Me.btnTestPOSConnection.TabIndex = 16
        Me.btnTestPOSConnection.Text = "Test SmartBizSQL Database Connection"
        Me.btnTestPOSConnection.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'LabelControl18
        '
        Me.LabelControl18.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl18.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl18.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl18.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.LabelControl18.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl18.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.LabelControl18.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl18.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl18.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl18.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl18.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl18.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl18.Location = New System.Drawing.Point(355, 76)
        Me.LabelControl18.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(30, 13)
        Me.LabelControl18.TabIndex = 20
        Me.LabelControl18.Text = "Eg: sa"
        Me.LabelControl18.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'LabelControl17
        '
        Me.LabelControl17.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl17.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl17.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelControl17.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.LabelControl17.Appearance.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.[Default]
        Me.LabelControl17.Appearance.TextOptions.Trimming = DevExpress.Utils.Trimming.[Default]
        Me.LabelControl17.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.[Default]
        Me.LabelControl17.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.[Default]
        Me.LabelControl17.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.[Default]
        Me.LabelControl17.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.None
        Me.LabelControl17.LineLocation = DevExpress.XtraEditors.LineLocation.[Default]
        Me.LabelControl17.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.[Default]
        Me.LabelControl17.Location = New System.Drawing.Point(355, 52)
        Me.LabelControl17.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(66, 13)
        Me.LabelControl17.TabIndex = 19
        Me.LabelControl17.Text = "Eg: SmartSQL"
        Me.LabelControl17.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'LabelControl16
        '
        Me.LabelControl16.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[Default]
        Me.LabelControl16.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.LabelControl16.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
    End Sub

End Class
