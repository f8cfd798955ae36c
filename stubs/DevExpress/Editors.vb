' Stand-in for DevExpress WinForms (DevExpress.XtraEditors data editors), written for this project.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Enum HighlightStyle
        [Default]
        Standard
        Skinned
    End Enum

    ''' <summary>
    ''' A TextBox. EditValue is Nothing until it is set or the text changes; from then on typing keeps
    ''' it equal to Text. Setting EditValue shows its string form.
    ''' </summary>
    Public Class TextEdit
        Inherits TextBox

        Private ReadOnly FProperties As RepositoryItemTextEdit
        Private FEditValue As Object
        Private FSettingEditValue As Boolean
        Private FToolTip As String = String.Empty
        Private FToolTipTitle As String = String.Empty
        Private FToolTipIconType As ToolTipIconType
        Private FAllowHtmlTextInToolTip As DefaultBoolean = DefaultBoolean.Default
        Private FStyleController As IStyleController
        Private FMenuManager As Object
        Private ReadOnly FDefaultMaxLength As Integer

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Me.FDefaultMaxLength = Me.MaxLength
            Me.FProperties = Me.CreateProperties()
            AddHandler Me.FProperties.PropertiesChanged, AddressOf Me.PropertiesChanged
        End Sub

        Protected Overridable Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemTextEdit
        End Function

        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return Me.FProperties
            End Get
        End Property

        Private Sub PropertiesChanged(ByVal sender As Object, ByVal e As EventArgs)
            Me.ApplyProperties()
        End Sub

        Protected Overridable Sub ApplyProperties()
            Me.CharacterCasing = Me.FProperties.CharacterCasing
            Me.PasswordChar = Me.FProperties.PasswordChar
            ' A MaxLength of 0 or less falls back to the TextBox default of 32767 characters,
            ' whereas in DevExpress a MaxLength of 0 means no limit.
            Me.MaxLength = If(Me.FProperties.MaxLength > 0, Me.FProperties.MaxLength, Me.FDefaultMaxLength)
            Me.ReadOnly = Me.FProperties.ReadOnly
        End Sub

        Public Property EditValue As Object
            Get
                Return Me.FEditValue
            End Get
            Set(ByVal value As Object)
                Me.FSettingEditValue = True
                Try
                    Me.Text = If(value Is Nothing OrElse TypeOf value Is DBNull, String.Empty, value.ToString())
                Finally
                    Me.FSettingEditValue = False
                End Try
                Me.SetEditValue(value)
            End Set
        End Property

        Private Sub SetEditValue(ByVal value As Object)
            If Object.Equals(Me.FEditValue, value) Then Return
            Me.FEditValue = value
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not Me.FSettingEditValue Then Me.SetEditValue(Me.Text)
        End Sub

        ''' <summary>
        ''' ToolTip, ToolTipTitle, ToolTipIconType and AllowHtmlTextInToolTip are only stored here,
        ''' and nothing shows them on hover, whereas DevExpress editors display their ToolTip when
        ''' the pointer rests on them.
        ''' </summary>
        Public Property ToolTip As String
            Get
                Return Me.FToolTip
            End Get
            Set(ByVal value As String)
                Me.FToolTip = value
            End Set
        End Property

        Public Property ToolTipTitle As String
            Get
                Return Me.FToolTipTitle
            End Get
            Set(ByVal value As String)
                Me.FToolTipTitle = value
            End Set
        End Property

        Public Property ToolTipIconType As ToolTipIconType
            Get
                Return Me.FToolTipIconType
            End Get
            Set(ByVal value As ToolTipIconType)
                Me.FToolTipIconType = value
            End Set
        End Property

        Public Property AllowHtmlTextInToolTip As DefaultBoolean
            Get
                Return Me.FAllowHtmlTextInToolTip
            End Get
            Set(ByVal value As DefaultBoolean)
                Me.FAllowHtmlTextInToolTip = value
            End Set
        End Property

        ''' <summary>
        ''' The controller is only kept; its appearance and border settings are never applied to
        ''' this editor, unlike DevExpress, where a StyleController styles every editor linked to
        ''' it.
        ''' </summary>
        Public Property StyleController As IStyleController
            Get
                Return Me.FStyleController
            End Get
            Set(ByVal value As IStyleController)
                Me.FStyleController = value
            End Set
        End Property

        ''' <summary>The ribbon or bar manager that would supply the context menu; kept only.</summary>
        Public Property MenuManager As Object
            Get
                Return Me.FMenuManager
            End Get
            Set(ByVal value As Object)
                Me.FMenuManager = value
            End Set
        End Property
    End Class

    ''' <summary>A multi-line TextEdit.</summary>
    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Me.Multiline = True
            Me.AcceptsReturn = True
            Me.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemMemoEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMemoEdit)
            End Get
        End Property

        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            Me.ScrollBars = Me.Properties.ScrollBars
        End Sub
    End Class

    ''' <summary>A TextEdit with one small button per Properties.Buttons entry at its right edge.</summary>
    Public Class ButtonEdit
        Inherits TextEdit

        Public Event ButtonClick As ButtonPressedEventHandler

        ''' <summary>
        ''' Only a change to the Buttons collection rebuilds the buttons, and EditorButton setters
        ''' raise nothing, so setting Enabled, Visible or Caption on an existing button later leaves
        ''' the shown button unchanged; DevExpress redraws the editor at once.
        ''' </summary>
        Public Sub New()
            AddHandler Me.Properties.Buttons.Changed, AddressOf Me.ButtonsChanged
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemButtonEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemButtonEdit)
            End Get
        End Property

        ''' <summary>
        ''' Each visible entry becomes a plain WinForms Button, always 20 pixels wide and docked at
        ''' the right, showing DisplayText rather than a drawn glyph. DevExpress sizes buttons by
        ''' their Width and puts IsLeft buttons on the left edge.
        ''' </summary>
        Private Sub ButtonsChanged(ByVal sender As Object, ByVal e As EventArgs)
            Me.Controls.Clear()
            For Each editorButton As EditorButton In Me.Properties.Buttons
                If Not editorButton.Visible Then Continue For
                Dim button As New Button
                button.Text = editorButton.DisplayText
                button.Image = editorButton.Image
                button.Enabled = editorButton.Enabled
                button.Width = 20
                button.Dock = DockStyle.Right
                button.Cursor = Cursors.Default
                button.Tag = editorButton
                AddHandler button.Click, AddressOf Me.EditorButtonClick
                Me.Controls.Add(button)
            Next
        End Sub

        Private Sub EditorButtonClick(ByVal sender As Object, ByVal e As EventArgs)
            Me.OnButtonClick(New ButtonPressedEventArgs(DirectCast(DirectCast(sender, Button).Tag, EditorButton)))
        End Sub

        Protected Overridable Sub OnButtonClick(ByVal e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(Me, e)
        End Sub
    End Class

    ''' <summary>
    ''' An editable ComboBox whose list is Properties.Items. Opening the list raises ButtonClick (for
    ''' the first editor button) before the list shows, so a handler can fill the items.
    ''' EditValue follows the text like TextEdit's; SelectedIndex = -1 clears the text.
    ''' </summary>
    Public Class ComboBoxEdit
        Inherits ComboBox

        Private ReadOnly FProperties As New RepositoryItemComboBox
        Private FEditValue As Object
        Private FSettingEditValue As Boolean
        Private FToolTip As String = String.Empty
        Private FToolTipTitle As String = String.Empty
        Private FToolTipIconType As ToolTipIconType

        Public Event EditValueChanged As EventHandler
        Public Event ButtonClick As ButtonPressedEventHandler

        Public Sub New()
            Me.DropDownStyle = ComboBoxStyle.DropDown
            AddHandler Me.FProperties.Items.Changed, AddressOf Me.ItemsChanged
        End Sub

        Public ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return Me.FProperties
            End Get
        End Property

        Private Sub ItemsChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim text As String = Me.Text
            Me.FSettingEditValue = True
            Try
                Me.BeginUpdate()
                Me.Items.Clear()
                For Each item As Object In Me.FProperties.Items
                    Me.Items.Add(item)
                Next
                Me.EndUpdate()
                If Me.Text <> text Then Me.Text = text
            Finally
                Me.FSettingEditValue = False
            End Try
        End Sub

        Public Property EditValue As Object
            Get
                Return Me.FEditValue
            End Get
            Set(ByVal value As Object)
                Me.FSettingEditValue = True
                Try
                    Me.Text = If(value Is Nothing OrElse TypeOf value Is DBNull, String.Empty, value.ToString())
                Finally
                    Me.FSettingEditValue = False
                End Try
                Me.SetEditValue(value)
            End Set
        End Property

        Private Sub SetEditValue(ByVal value As Object)
            If Object.Equals(Me.FEditValue, value) Then Return
            Me.FEditValue = value
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Public Overrides Property SelectedIndex As Integer
            Get
                Return MyBase.SelectedIndex
            End Get
            Set(ByVal value As Integer)
                MyBase.SelectedIndex = value
                If value < 0 Then
                    Me.Text = String.Empty
                    Me.SetEditValue(Nothing)
                End If
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not Me.FSettingEditValue Then Me.SetEditValue(Me.Text)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not Me.FSettingEditValue AndAlso MyBase.SelectedIndex >= 0 Then Me.SetEditValue(Me.GetItemText(Me.SelectedItem))
        End Sub

        Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
            Dim editorButton As EditorButton
            If Me.FProperties.Buttons.Count > 0 Then
                editorButton = Me.FProperties.Buttons(0)
            Else
                editorButton = New EditorButton(ButtonPredefines.Combo)
            End If
            RaiseEvent ButtonClick(Me, New ButtonPressedEventArgs(editorButton))
            MyBase.OnDropDown(e)
        End Sub

        ''' <summary>
        ''' Stored only, as in TextEdit; no tooltip is shown.
        ''' </summary>
        Public Property ToolTip As String
            Get
                Return Me.FToolTip
            End Get
            Set(ByVal value As String)
                Me.FToolTip = value
            End Set
        End Property

        Public Property ToolTipTitle As String
            Get
                Return Me.FToolTipTitle
            End Get
            Set(ByVal value As String)
                Me.FToolTipTitle = value
            End Set
        End Property

        Public Property ToolTipIconType As ToolTipIconType
            Get
                Return Me.FToolTipIconType
            End Get
            Set(ByVal value As ToolTipIconType)
                Me.FToolTipIconType = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A drop-down list bound to Properties.DataSource / DisplayMember (/ ValueMember). Nothing is
    ''' selected after binding; Text then returns Properties.NullText, as the original does.
    ''' </summary>
    Public Class LookUpEdit
        Inherits ComboBox

        ''' <summary>
        ''' Only DataSource, DisplayMember and ValueMember reach the list, and it is a plain
        ''' single-column drop-down; DevExpress shows a popup grid built from Properties.Columns.
        ''' </summary>
        Private ReadOnly FProperties As New RepositoryItemLookUpEdit
        Private FToolTip As String = String.Empty
        Private FToolTipTitle As String = String.Empty
        Private FToolTipIconType As ToolTipIconType
        Private FAllowHtmlTextInToolTip As DefaultBoolean = DefaultBoolean.Default
        Private FStyleController As IStyleController

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Me.DropDownStyle = ComboBoxStyle.DropDownList
            AddHandler Me.FProperties.PropertiesChanged, AddressOf Me.PropertiesChanged
        End Sub

        Public ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return Me.FProperties
            End Get
        End Property

        Private Sub PropertiesChanged(ByVal sender As Object, ByVal e As EventArgs)
            If Object.Equals(Me.DataSource, Me.FProperties.DataSource) AndAlso Me.DisplayMember = Me.FProperties.DisplayMember _
               AndAlso Me.ValueMember = Me.FProperties.ValueMember Then Return
            Me.DataSource = Nothing
            Me.DisplayMember = Me.FProperties.DisplayMember
            Me.ValueMember = Me.FProperties.ValueMember
            Me.DataSource = Me.FProperties.DataSource
            If Me.Items.Count > 0 Then Me.SelectedIndex = -1
        End Sub

        Public Property EditValue As Object
            Get
                If Me.SelectedIndex < 0 Then Return Nothing
                If Me.ValueMember <> String.Empty Then Return Me.SelectedValue
                Return Me.SelectedItem
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse TypeOf value Is DBNull Then
                    Me.SelectedIndex = -1
                ElseIf Me.ValueMember <> String.Empty Then
                    Me.SelectedValue = value
                Else
                    Me.SelectedItem = value
                End If
            End Set
        End Property

        Public Shadows Property Text As String
            Get
                If Me.SelectedIndex < 0 Then Return Me.FProperties.NullText
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Stored only; no tooltip is shown.
        ''' </summary>
        Public Property ToolTip As String
            Get
                Return Me.FToolTip
            End Get
            Set(ByVal value As String)
                Me.FToolTip = value
            End Set
        End Property

        Public Property ToolTipTitle As String
            Get
                Return Me.FToolTipTitle
            End Get
            Set(ByVal value As String)
                Me.FToolTipTitle = value
            End Set
        End Property

        Public Property ToolTipIconType As ToolTipIconType
            Get
                Return Me.FToolTipIconType
            End Get
            Set(ByVal value As ToolTipIconType)
                Me.FToolTipIconType = value
            End Set
        End Property

        Public Property AllowHtmlTextInToolTip As DefaultBoolean
            Get
                Return Me.FAllowHtmlTextInToolTip
            End Get
            Set(ByVal value As DefaultBoolean)
                Me.FAllowHtmlTextInToolTip = value
            End Set
        End Property

        Public Property StyleController As IStyleController
            Get
                Return Me.FStyleController
            End Get
            Set(ByVal value As IStyleController)
                Me.FStyleController = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A NumericUpDown without practical limits. EditValue is the Decimal value; setting Text to a
    ''' number sets the value at once.
    ''' </summary>
    Public Class SpinEdit
        Inherits NumericUpDown

        Private ReadOnly FProperties As New RepositoryItemSpinEdit
        Private FToolTip As String = String.Empty
        Private FToolTipTitle As String = String.Empty
        Private FToolTipIconType As ToolTipIconType
        Private FAllowHtmlTextInToolTip As DefaultBoolean = DefaultBoolean.Default

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            ' These fixed bounds make EditValue clamp anything beyond plus or minus 999,999,999,
            ' and a Text outside them leaves Value unchanged. DevExpress SpinEdit has no limits
            ' while Properties.MinValue and MaxValue are both 0.
            Me.Minimum = -999999999D
            Me.Maximum = 999999999D
            AddHandler Me.FProperties.PropertiesChanged, AddressOf Me.PropertiesChanged
        End Sub

        Public ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return Me.FProperties
            End Get
        End Property

        Private Sub PropertiesChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' ReadOnly is the only Properties setting applied to the control; the rest are
            ' ignored.
            Me.ReadOnly = Me.FProperties.ReadOnly
        End Sub

        Public Property EditValue As Object
            Get
                Return Me.Value
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse TypeOf value Is DBNull Then
                    Me.Value = 0D
                Else
                    Me.Value = Math.Max(Me.Minimum, Math.Min(Me.Maximum, Convert.ToDecimal(value)))
                End If
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                Dim number As Decimal
                If Decimal.TryParse(value, number) AndAlso number >= Me.Minimum AndAlso number <= Me.Maximum Then
                    Me.Value = number
                End If
                MyBase.Text = value
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            MyBase.OnValueChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Stored only; no tooltip is shown.
        ''' </summary>
        Public Property ToolTip As String
            Get
                Return Me.FToolTip
            End Get
            Set(ByVal value As String)
                Me.FToolTip = value
            End Set
        End Property

        Public Property ToolTipTitle As String
            Get
                Return Me.FToolTipTitle
            End Get
            Set(ByVal value As String)
                Me.FToolTipTitle = value
            End Set
        End Property

        Public Property ToolTipIconType As ToolTipIconType
            Get
                Return Me.FToolTipIconType
            End Get
            Set(ByVal value As ToolTipIconType)
                Me.FToolTipIconType = value
            End Set
        End Property

        Public Property AllowHtmlTextInToolTip As DefaultBoolean
            Get
                Return Me.FAllowHtmlTextInToolTip
            End Get
            Set(ByVal value As DefaultBoolean)
                Me.FAllowHtmlTextInToolTip = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A CheckBox showing Properties.Caption. EditValue is Properties.ValueChecked or ValueUnchecked.
    ''' A click raises Click first and only then toggles, so a Click handler still sees the old
    ''' Checked value (the src code relies on that).
    ''' </summary>
    Public Class CheckEdit
        Inherits CheckBox

        Private ReadOnly FProperties As New RepositoryItemCheckEdit
        Private FEditValue As Object
        Private FApplying As Boolean
        Private FToolTip As String = String.Empty
        Private FToolTipTitle As String = String.Empty
        Private FToolTipIconType As ToolTipIconType
        Private FAllowHtmlTextInToolTip As DefaultBoolean = DefaultBoolean.Default

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            Me.AutoCheck = False
            Me.Text = Me.FProperties.Caption
            AddHandler Me.FProperties.PropertiesChanged, AddressOf Me.PropertiesChanged
        End Sub

        Public ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return Me.FProperties
            End Get
        End Property

        Private Sub PropertiesChanged(ByVal sender As Object, ByVal e As EventArgs)
            Me.FApplying = True
            Try
                Me.Text = Me.FProperties.Caption
                If Me.FEditValue IsNot Nothing Then Me.Checked = Object.Equals(Me.FEditValue, Me.FProperties.ValueChecked)
            Finally
                Me.FApplying = False
            End Try
        End Sub

        Public Property EditValue As Object
            Get
                Return If(Me.Checked, Me.FProperties.ValueChecked, Me.FProperties.ValueUnchecked)
            End Get
            Set(ByVal value As Object)
                Me.FEditValue = value
                Me.Checked = Object.Equals(value, Me.FProperties.ValueChecked)
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            MyBase.OnCheckedChanged(e)
            If Me.FApplying Then Return
            Me.FEditValue = Me.EditValue
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            If Not Me.FProperties.ReadOnly Then Me.Checked = Not Me.Checked
        End Sub

        ''' <summary>
        ''' Stored only; no tooltip is shown.
        ''' </summary>
        Public Property ToolTip As String
            Get
                Return Me.FToolTip
            End Get
            Set(ByVal value As String)
                Me.FToolTip = value
            End Set
        End Property

        Public Property ToolTipTitle As String
            Get
                Return Me.FToolTipTitle
            End Get
            Set(ByVal value As String)
                Me.FToolTipTitle = value
            End Set
        End Property

        Public Property ToolTipIconType As ToolTipIconType
            Get
                Return Me.FToolTipIconType
            End Get
            Set(ByVal value As ToolTipIconType)
                Me.FToolTipIconType = value
            End Set
        End Property

        Public Property AllowHtmlTextInToolTip As DefaultBoolean
            Get
                Return Me.FAllowHtmlTextInToolTip
            End Get
            Set(ByVal value As DefaultBoolean)
                Me.FAllowHtmlTextInToolTip = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A panel of radio buttons, one per Properties.Items entry, laid out in Properties.Columns
    ''' columns. SelectedIndex, EditValue (the item's Value) and Text (its Description) follow the
    ''' selected item; SelectedIndex = -1 clears all three. Properties.ReadOnly stops user clicks.
    ''' </summary>
    Public Class RadioGroup
        Inherits Panel

        Private ReadOnly FProperties As New RepositoryItemRadioGroup
        Private ReadOnly FButtons As New List(Of RadioButton)
        Private FSelectedIndex As Integer = -1
        Private FEditValue As Object
        ''' <summary>
        ''' Stored only; no tooltip is shown.
        ''' </summary>
        Private FToolTipIconType As ToolTipIconType
        Private FAllowHtmlTextInToolTip As DefaultBoolean = DefaultBoolean.Default

        Public Event EditValueChanged As EventHandler
        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            AddHandler Me.FProperties.Items.Changed, AddressOf Me.ItemsChanged
            AddHandler Me.FProperties.PropertiesChanged, AddressOf Me.PropertiesChanged
        End Sub

        Public ReadOnly Property Properties As RepositoryItemRadioGroup
            Get
                Return Me.FProperties
            End Get
        End Property

        Private Sub PropertiesChanged(ByVal sender As Object, ByVal e As EventArgs)
            Me.FProperties.Appearance.ApplyTo(Me)
            Me.PerformLayout()
        End Sub

        Private Sub ItemsChanged(ByVal sender As Object, ByVal e As EventArgs)
            For Each button As RadioButton In Me.FButtons
                Me.Controls.Remove(button)
                button.Dispose()
            Next
            Me.FButtons.Clear()
            For Each item As RadioGroupItem In Me.FProperties.Items
                Dim button As New RadioButton
                button.AutoCheck = False
                button.Text = item.Description
                AddHandler button.Click, AddressOf Me.RadioButtonClick
                Me.FButtons.Add(button)
                Me.Controls.Add(button)
            Next
            Me.SetSelection(Me.FindIndex(Me.FEditValue), Me.FEditValue)
            Me.PerformLayout()
        End Sub

        Private Sub RadioButtonClick(ByVal sender As Object, ByVal e As EventArgs)
            If Me.FProperties.ReadOnly Then Return
            Me.SelectedIndex = Me.FButtons.IndexOf(DirectCast(sender, RadioButton))
        End Sub

        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            If Me.FButtons.Count = 0 Then Return
            Dim columns As Integer = Math.Max(1, Math.Min(Me.FProperties.Columns, Me.FButtons.Count))
            Dim rows As Integer = CInt(Math.Ceiling(Me.FButtons.Count / columns))
            Dim area As Rectangle = Me.ClientRectangle
            Dim cellWidth As Integer = area.Width \ columns
            Dim cellHeight As Integer = area.Height \ rows
            For index As Integer = 0 To Me.FButtons.Count - 1
                Me.FButtons(index).SetBounds(area.X + (index Mod columns) * cellWidth + 2, area.Y + (index \ columns) * cellHeight, _
                                             cellWidth - 2, cellHeight)
            Next
        End Sub

        Private Function FindIndex(ByVal value As Object) As Integer
            If value Is Nothing Then Return -1
            For index As Integer = 0 To Me.FProperties.Items.Count - 1
                If Object.Equals(Me.FProperties.Items(index).Value, value) Then Return index
            Next
            Return -1
        End Function

        Private Sub SetSelection(ByVal index As Integer, ByVal value As Object)
            Dim indexChanged As Boolean = index <> Me.FSelectedIndex
            Dim valueChanged As Boolean = Not Object.Equals(value, Me.FEditValue)
            Me.FSelectedIndex = index
            Me.FEditValue = value
            For buttonIndex As Integer = 0 To Me.FButtons.Count - 1
                Me.FButtons(buttonIndex).Checked = buttonIndex = index
            Next
            If indexChanged Then RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            If valueChanged Then RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Public Property SelectedIndex As Integer
            Get
                Return Me.FSelectedIndex
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= Me.FProperties.Items.Count Then
                    Me.SetSelection(-1, Nothing)
                Else
                    Me.SetSelection(value, Me.FProperties.Items(value).Value)
                End If
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return Me.FEditValue
            End Get
            Set(ByVal value As Object)
                Me.SetSelection(Me.FindIndex(value), value)
            End Set
        End Property

        ''' <summary>The selected item's Description; with no item selected, EditValue as text.</summary>
        Public Overrides Property Text As String
            Get
                If Me.FProperties Is Nothing Then Return String.Empty
                If Me.FSelectedIndex >= 0 Then Return Me.FProperties.Items(Me.FSelectedIndex).Description
                Return If(Me.FEditValue Is Nothing, String.Empty, Me.FEditValue.ToString())
            End Get
            Set(ByVal value As String)
                If Me.FProperties Is Nothing Then Return
                For index As Integer = 0 To Me.FProperties.Items.Count - 1
                    If Me.FProperties.Items(index).Description = value Then
                        Me.SelectedIndex = index
                        Return
                    End If
                Next
                Me.SelectedIndex = -1
            End Set
        End Property

        Public Property ToolTipIconType As ToolTipIconType
            Get
                Return Me.FToolTipIconType
            End Get
            Set(ByVal value As ToolTipIconType)
                Me.FToolTipIconType = value
            End Set
        End Property

        Public Property AllowHtmlTextInToolTip As DefaultBoolean
            Get
                Return Me.FAllowHtmlTextInToolTip
            End Get
            Set(ByVal value As DefaultBoolean)
                Me.FAllowHtmlTextInToolTip = value
            End Set
        End Property
    End Class

End Namespace
