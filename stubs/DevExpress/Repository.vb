' Stand-in for DevExpress WinForms (DevExpress.XtraEditors.Repository: the editors' Properties objects), written for this project.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask

Namespace DevExpress.XtraEditors.Repository

    Public Enum ExportMode
        [Default]
        Value
        DisplayText
    End Enum

    ''' <summary>
    ''' Settings of one editor. The editor listens to PropertiesChanged and copies the settings that
    ''' matter onto its WinForms control; appearance and look-and-feel settings are kept only.
    ''' </summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Private FName As String = String.Empty
        Private FReadOnly As Boolean
        Private FAutoHeight As Boolean = True
        Private FAccessibleRole As AccessibleRole = AccessibleRole.Default
        Private FAllowNullInput As DefaultBoolean = DefaultBoolean.Default
        Private FBorderStyle As BorderStyles = BorderStyles.Default
        Private FEditValueChangedFiringMode As EditValueChangedFiringMode
        Private FExportMode As ExportMode
        Private ReadOnly FAppearance As New AppearanceObject
        Private ReadOnly FAppearanceDisabled As New AppearanceObject
        Private ReadOnly FAppearanceFocused As New AppearanceObject
        Private ReadOnly FAppearanceReadOnly As New AppearanceObject
        Private ReadOnly FLookAndFeel As New UserLookAndFeel

        Friend Event PropertiesChanged As EventHandler

        ''' <summary>
        ''' Only the main Appearance is wired to PropertiesChanged. Changing AppearanceDisabled,
        ''' AppearanceFocused or AppearanceReadOnly raises nothing here, although DevExpress paints
        ''' the editor with those appearances when it is disabled, focused or read-only.
        ''' </summary>
        Public Sub New()
            AddHandler Me.FAppearance.Changed, AddressOf Me.AppearanceChanged
        End Sub

        Private Sub AppearanceChanged(ByVal sender As Object, ByVal e As EventArgs)
            Me.OnPropertiesChanged()
        End Sub

        Protected Sub OnPropertiesChanged()
            RaiseEvent PropertiesChanged(Me, EventArgs.Empty)
        End Sub

        Public Property Name As String
            Get
                Return Me.FName
            End Get
            Set(ByVal value As String)
                Me.FName = value
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return Me.FReadOnly
            End Get
            Set(ByVal value As Boolean)
                Me.FReadOnly = value
                Me.OnPropertiesChanged()
            End Set
        End Property

        Public Property AutoHeight As Boolean
            Get
                Return Me.FAutoHeight
            End Get
            Set(ByVal value As Boolean)
                ' Setting AutoHeight raises no PropertiesChanged, so a listening editor is not
                ' told of the change. In DevExpress, AutoHeight makes the editor resize its height
                ' to fit its font.
                Me.FAutoHeight = value
            End Set
        End Property

        Public Property AccessibleRole As AccessibleRole
            Get
                Return Me.FAccessibleRole
            End Get
            Set(ByVal value As AccessibleRole)
                Me.FAccessibleRole = value
            End Set
        End Property

        Public Property AllowNullInput As DefaultBoolean
            Get
                Return Me.FAllowNullInput
            End Get
            Set(ByVal value As DefaultBoolean)
                Me.FAllowNullInput = value
            End Set
        End Property

        Public Property BorderStyle As BorderStyles
            Get
                Return Me.FBorderStyle
            End Get
            Set(ByVal value As BorderStyles)
                Me.FBorderStyle = value
            End Set
        End Property

        Public Property EditValueChangedFiringMode As EditValueChangedFiringMode
            Get
                Return Me.FEditValueChangedFiringMode
            End Get
            Set(ByVal value As EditValueChangedFiringMode)
                Me.FEditValueChangedFiringMode = value
            End Set
        End Property

        Public Property ExportMode As ExportMode
            Get
                Return Me.FExportMode
            End Get
            Set(ByVal value As ExportMode)
                Me.FExportMode = value
            End Set
        End Property

        Public ReadOnly Property Appearance As AppearanceObject
            Get
                Return Me.FAppearance
            End Get
        End Property

        Public ReadOnly Property AppearanceDisabled As AppearanceObject
            Get
                Return Me.FAppearanceDisabled
            End Get
        End Property

        Public ReadOnly Property AppearanceFocused As AppearanceObject
            Get
                Return Me.FAppearanceFocused
            End Get
        End Property

        Public ReadOnly Property AppearanceReadOnly As AppearanceObject
            Get
                Return Me.FAppearanceReadOnly
            End Get
        End Property

        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return Me.FLookAndFeel
            End Get
        End Property

        ''' <summary>
        ''' This does nothing, so property setters run between BeginInit and EndInit still raise
        ''' PropertiesChanged one at a time, and EndInit then raises it once more. DevExpress
        ''' repository items hold back change notifications until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Me.OnPropertiesChanged()
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Private FCharacterCasing As CharacterCasing = CharacterCasing.Normal
        Private FPasswordChar As Char = ChrW(0)
        Private FMaxLength As Integer
        Private FNullText As String = String.Empty
        Private ReadOnly FMask As New MaskProperties

        Public Property CharacterCasing As CharacterCasing
            Get
                Return Me.FCharacterCasing
            End Get
            Set(ByVal value As CharacterCasing)
                Me.FCharacterCasing = value
                Me.OnPropertiesChanged()
            End Set
        End Property

        Public Property PasswordChar As Char
            Get
                Return Me.FPasswordChar
            End Get
            Set(ByVal value As Char)
                Me.FPasswordChar = value
                Me.OnPropertiesChanged()
            End Set
        End Property

        ''' <summary>0 means no limit.</summary>
        Public Property MaxLength As Integer
            Get
                Return Me.FMaxLength
            End Get
            Set(ByVal value As Integer)
                Me.FMaxLength = value
                Me.OnPropertiesChanged()
            End Set
        End Property

        Public Property NullText As String
            Get
                Return Me.FNullText
            End Get
            Set(ByVal value As String)
                Me.FNullText = value
                Me.OnPropertiesChanged()
            End Set
        End Property

        Public ReadOnly Property Mask As MaskProperties
            Get
                Return Me.FMask
            End Get
        End Property
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit

        Private FScrollBars As ScrollBars = ScrollBars.Vertical

        Public Property ScrollBars As ScrollBars
            Get
                Return Me.FScrollBars
            End Get
            Set(ByVal value As ScrollBars)
                Me.FScrollBars = value
                Me.OnPropertiesChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Private ReadOnly FButtons As New EditorButtonCollection
        Private FTextEditStyle As TextEditStyles = TextEditStyles.Standard

        Public ReadOnly Property Buttons As EditorButtonCollection
            Get
                Return Me.FButtons
            End Get
        End Property

        Public Property TextEditStyle As TextEditStyles
            Get
                Return Me.FTextEditStyle
            End Get
            Set(ByVal value As TextEditStyles)
                ' The value is only stored and raises no PropertiesChanged. In DevExpress,
                ' HideTextEditor and DisableTextEditor hide the text box or block typing in it.
                Me.FTextEditStyle = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit

        Private ReadOnly FItems As New ComboBoxItemCollection

        Public ReadOnly Property Items As ComboBoxItemCollection
            Get
                Return Me.FItems
            End Get
        End Property
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit

        Private FIsFloatValue As Boolean = True
        Private FSpinStyle As SpinStyles = SpinStyles.Vertical

        Public Property IsFloatValue As Boolean
            Get
                Return Me.FIsFloatValue
            End Get
            Set(ByVal value As Boolean)
                ' This is stored only and raises no PropertiesChanged. In DevExpress, setting
                ' IsFloatValue to False makes the spin editor accept whole numbers only.
                Me.FIsFloatValue = value
            End Set
        End Property

        Public Property SpinStyle As SpinStyles
            Get
                Return Me.FSpinStyle
            End Get
            Set(ByVal value As SpinStyles)
                Me.FSpinStyle = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemButtonEdit

        Private FDataSource As Object
        Private FDisplayMember As String = String.Empty
        Private FValueMember As String = String.Empty
        Private ReadOnly FColumns As New LookUpColumnInfoCollection
        Private ReadOnly FAppearanceDropDown As New AppearanceObject
        Private ReadOnly FAppearanceDropDownHeader As New AppearanceObject
        Private FBestFitMode As BestFitMode
        Private FHeaderClickMode As HeaderClickMode
        Private FHighlightedItemStyle As HighlightStyle
        Private FPopupResizeMode As ResizeMode
        Private FSearchMode As SearchMode
        Private FShowDropDown As ShowDropDown = ShowDropDown.SingleClick

        Public Sub New()
            Me.NullText = "[EditValue is null]"
        End Sub

        Public Property DataSource As Object
            Get
                Return Me.FDataSource
            End Get
            Set(ByVal value As Object)
                Me.FDataSource = value
                Me.OnPropertiesChanged()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return Me.FDisplayMember
            End Get
            Set(ByVal value As String)
                Me.FDisplayMember = value
                Me.OnPropertiesChanged()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return Me.FValueMember
            End Get
            Set(ByVal value As String)
                Me.FValueMember = value
                Me.OnPropertiesChanged()
            End Set
        End Property

        Public ReadOnly Property Columns As LookUpColumnInfoCollection
            Get
                Return Me.FColumns
            End Get
        End Property

        Public ReadOnly Property AppearanceDropDown As AppearanceObject
            Get
                Return Me.FAppearanceDropDown
            End Get
        End Property

        Public ReadOnly Property AppearanceDropDownHeader As AppearanceObject
            Get
                Return Me.FAppearanceDropDownHeader
            End Get
        End Property

        Public Property BestFitMode As BestFitMode
            Get
                Return Me.FBestFitMode
            End Get
            Set(ByVal value As BestFitMode)
                Me.FBestFitMode = value
            End Set
        End Property

        Public Property HeaderClickMode As HeaderClickMode
            Get
                Return Me.FHeaderClickMode
            End Get
            Set(ByVal value As HeaderClickMode)
                Me.FHeaderClickMode = value
            End Set
        End Property

        Public Property HighlightedItemStyle As HighlightStyle
            Get
                Return Me.FHighlightedItemStyle
            End Get
            Set(ByVal value As HighlightStyle)
                Me.FHighlightedItemStyle = value
            End Set
        End Property

        Public Property PopupResizeMode As ResizeMode
            Get
                Return Me.FPopupResizeMode
            End Get
            Set(ByVal value As ResizeMode)
                Me.FPopupResizeMode = value
            End Set
        End Property

        Public Property SearchMode As SearchMode
            Get
                Return Me.FSearchMode
            End Get
            Set(ByVal value As SearchMode)
                Me.FSearchMode = value
            End Set
        End Property

        Public Property ShowDropDown As ShowDropDown
            Get
                Return Me.FShowDropDown
            End Get
            Set(ByVal value As ShowDropDown)
                Me.FShowDropDown = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Private FCaption As String = "Check"
        Private FValueChecked As Object = True
        Private FValueUnchecked As Object = False
        Private FCheckStyle As CheckStyles
        Private FNullStyle As StyleIndeterminate
        Private FGlyphAlignment As HorzAlignment

        Public Property Caption As String
            Get
                Return Me.FCaption
            End Get
            Set(ByVal value As String)
                Me.FCaption = value
                Me.OnPropertiesChanged()
            End Set
        End Property

        Public Property ValueChecked As Object
            Get
                Return Me.FValueChecked
            End Get
            Set(ByVal value As Object)
                Me.FValueChecked = value
                Me.OnPropertiesChanged()
            End Set
        End Property

        Public Property ValueUnchecked As Object
            Get
                Return Me.FValueUnchecked
            End Get
            Set(ByVal value As Object)
                Me.FValueUnchecked = value
                Me.OnPropertiesChanged()
            End Set
        End Property

        Public Property CheckStyle As CheckStyles
            Get
                Return Me.FCheckStyle
            End Get
            Set(ByVal value As CheckStyles)
                Me.FCheckStyle = value
            End Set
        End Property

        Public Property NullStyle As StyleIndeterminate
            Get
                Return Me.FNullStyle
            End Get
            Set(ByVal value As StyleIndeterminate)
                Me.FNullStyle = value
            End Set
        End Property

        Public Property GlyphAlignment As HorzAlignment
            Get
                Return Me.FGlyphAlignment
            End Get
            Set(ByVal value As HorzAlignment)
                Me.FGlyphAlignment = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem

        Private ReadOnly FItems As New RadioGroupItemCollection
        Private FColumns As Integer
        Private FGlyphAlignment As HorzAlignment

        Public ReadOnly Property Items As RadioGroupItemCollection
            Get
                Return Me.FItems
            End Get
        End Property

        ''' <summary>Items per row; 0 puts them all in one column.</summary>
        Public Property Columns As Integer
            Get
                Return Me.FColumns
            End Get
            Set(ByVal value As Integer)
                Me.FColumns = value
                Me.OnPropertiesChanged()
            End Set
        End Property

        Public Property GlyphAlignment As HorzAlignment
            Get
                Return Me.FGlyphAlignment
            End Get
            Set(ByVal value As HorzAlignment)
                Me.FGlyphAlignment = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem

        Private FMinimum As Integer
        Private FMaximum As Integer = 100
        Private FShowTitle As Boolean

        Public Property Minimum As Integer
            Get
                Return Me.FMinimum
            End Get
            Set(ByVal value As Integer)
                Me.FMinimum = value
                Me.OnPropertiesChanged()
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return Me.FMaximum
            End Get
            Set(ByVal value As Integer)
                Me.FMaximum = value
                Me.OnPropertiesChanged()
            End Set
        End Property

        Public Property ShowTitle As Boolean
            Get
                Return Me.FShowTitle
            End Get
            Set(ByVal value As Boolean)
                ' Unlike ShowTitle on RepositoryItemMarqueeProgressBar, this setter raises no
                ' PropertiesChanged, so a listening editor is not told when it changes. DevExpress
                ' draws the title text over the bar when ShowTitle is True.
                Me.FShowTitle = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemMarqueeProgressBar
        Inherits RepositoryItem

        Private FShowTitle As Boolean
        Private FProgressAnimationMode As DevExpress.Utils.Drawing.ProgressAnimationMode
        Private FProgressKind As ProgressKind
        Private FProgressViewStyle As ProgressViewStyle

        ''' <summary>When True the bar draws its Text over the moving block.</summary>
        Public Property ShowTitle As Boolean
            Get
                Return Me.FShowTitle
            End Get
            Set(ByVal value As Boolean)
                Me.FShowTitle = value
                Me.OnPropertiesChanged()
            End Set
        End Property

        Public Property ProgressAnimationMode As DevExpress.Utils.Drawing.ProgressAnimationMode
            Get
                Return Me.FProgressAnimationMode
            End Get
            Set(ByVal value As DevExpress.Utils.Drawing.ProgressAnimationMode)
                Me.FProgressAnimationMode = value
            End Set
        End Property

        Public Property ProgressKind As ProgressKind
            Get
                Return Me.FProgressKind
            End Get
            Set(ByVal value As ProgressKind)
                Me.FProgressKind = value
            End Set
        End Property

        Public Property ProgressViewStyle As ProgressViewStyle
            Get
                Return Me.FProgressViewStyle
            End Get
            Set(ByVal value As ProgressViewStyle)
                Me.FProgressViewStyle = value
            End Set
        End Property
    End Class

End Namespace
