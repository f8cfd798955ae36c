' Stand-in for DevExpress WinForms (DevExpress.XtraEditors.Controls and .Mask: editor enums, items, buttons), written for this project.
Imports System.Drawing
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
        [Default]
    End Enum

    ''' <summary>
    ''' Only four of the kinds DevExpress defines exist here; the others, such as Close, Plus or
    ''' Delete, are absent.
    ''' </summary>
    Public Enum ButtonPredefines
        Glyph = -5
        Ellipsis = 0
        Combo = 1
        DropDown = 2
    End Enum

    Public Enum EditValueChangedFiringMode
        [Default]
        Buffered
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    Public Enum ShowDropDown
        Never
        SingleClick
        DoubleClick
    End Enum

    Public Enum ResizeMode
        [Default]
        NoResize
        FrameResize
        LiveResize
    End Enum

    Public Enum BestFitMode
        None
        BestFit
        BestFitResizePopup
    End Enum

    Public Enum StyleIndeterminate
        Unchecked
        Grayed
        Inactive
    End Enum

    Public Enum SpinStyles
        Vertical
        Horizontal
    End Enum

    Public Enum SearchMode
        OnlyInPopup
        AutoComplete
        AutoFilter
    End Enum

    Public Enum ProgressViewStyle
        Broken
        Solid
    End Enum

    Public Enum ProgressKind
        Horizontal
        Vertical
    End Enum

    Public Enum HeaderClickMode
        [Default]
        Sorting
        AutoSearch
    End Enum

    Public Enum CheckStyles
        Standard = 0
        Radio = 1
    End Enum

    Public Class RadioGroupItem
        Private FValue As Object
        Private FDescription As String = String.Empty

        Public Sub New()
        End Sub

        Public Sub New(ByVal value As Object, ByVal description As String)
            Me.FValue = value
            Me.FDescription = description
        End Sub

        Public Property Value As Object
            Get
                Return Me.FValue
            End Get
            Set(ByVal value As Object)
                Me.FValue = value
            End Set
        End Property

        Public Property Description As String
            Get
                Return Me.FDescription
            End Get
            Set(ByVal value As String)
                Me.FDescription = value
            End Set
        End Property
    End Class

    Public Class RadioGroupItemCollection
        Inherits NotifyingCollection(Of RadioGroupItem)
    End Class

    Public Class ComboBoxItemCollection
        Inherits NotifyingCollection(Of Object)
    End Class

    ''' <summary>One button of a button edit; the stand-in shows Caption or a glyph-like text.</summary>
    Public Class EditorButton
        Private FKind As ButtonPredefines
        Private FCaption As String
        Private FEnabled As Boolean
        Private FVisible As Boolean
        Private FImage As Image
        Private FTag As Object

        ''' <summary>
        ''' Only kind, caption, enabled, visible, image and tag are kept. Width, isLeft,
        ''' imageLocation, shortcut, appearance, toolTip, superTip and enableImageTransparency are
        ''' ignored, whereas DevExpress applies them; a shortcut there, for instance, presses the
        ''' button from the keyboard.
        ''' </summary>
        Public Sub New(Optional ByVal kind As ButtonPredefines = ButtonPredefines.Ellipsis, Optional ByVal caption As String = "", _
                       Optional ByVal width As Integer = -1, Optional ByVal enabled As Boolean = True, _
                       Optional ByVal visible As Boolean = True, Optional ByVal isLeft As Boolean = False, _
                       Optional ByVal imageLocation As ImageLocation = ImageLocation.MiddleCenter, Optional ByVal image As Image = Nothing, _
                       Optional ByVal shortcut As KeyShortcut = Nothing, Optional ByVal appearance As AppearanceObject = Nothing, _
                       Optional ByVal toolTip As String = "", Optional ByVal tag As Object = Nothing, _
                       Optional ByVal superTip As Object = Nothing, Optional ByVal enableImageTransparency As Boolean = True)
            Me.FKind = kind
            Me.FCaption = caption
            Me.FEnabled = enabled
            Me.FVisible = visible
            Me.FImage = image
            Me.FTag = tag
        End Sub

        Public Property Kind As ButtonPredefines
            Get
                Return Me.FKind
            End Get
            Set(ByVal value As ButtonPredefines)
                Me.FKind = value
            End Set
        End Property

        Public Property Caption As String
            Get
                Return Me.FCaption
            End Get
            Set(ByVal value As String)
                Me.FCaption = value
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return Me.FEnabled
            End Get
            Set(ByVal value As Boolean)
                Me.FEnabled = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return Me.FVisible
            End Get
            Set(ByVal value As Boolean)
                Me.FVisible = value
            End Set
        End Property

        Public Property Image As Image
            Get
                Return Me.FImage
            End Get
            Set(ByVal value As Image)
                Me.FImage = value
            End Set
        End Property

        Public Property Tag As Object
            Get
                Return Me.FTag
            End Get
            Set(ByVal value As Object)
                Me.FTag = value
            End Set
        End Property

        ''' <summary>The text shown on the stand-in button.</summary>
        Friend ReadOnly Property DisplayText As String
            Get
                ' The text markers stand in for the arrow and ellipsis glyphs DevExpress draws; a
                ' Glyph button without a caption also gets "...".
                If Not String.IsNullOrEmpty(Me.FCaption) Then Return Me.FCaption
                Select Case Me.FKind
                    Case ButtonPredefines.Combo, ButtonPredefines.DropDown
                        Return "v"
                    Case Else
                        Return "..."
                End Select
            End Get
        End Property
    End Class

    Public Class EditorButtonCollection
        Inherits NotifyingCollection(Of EditorButton)
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs

        Private ReadOnly FButton As EditorButton

        Public Sub New(ByVal button As EditorButton)
            Me.FButton = button
        End Sub

        Public ReadOnly Property Button As EditorButton
            Get
                Return Me.FButton
            End Get
        End Property
    End Class

    Public Delegate Sub ButtonPressedEventHandler(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)

    Public Class LookUpColumnInfo
        Private FFieldName As String
        Private FCaption As String
        Private FWidth As Integer
        Private FVisible As Boolean

        ''' <summary>
        ''' Only fieldName, caption, width and visible are kept; formatType, formatString,
        ''' alignment, sortOrder and allowSort are dropped, whereas DevExpress uses them to format,
        ''' align and sort the popup column.
        ''' </summary>
        Public Sub New(Optional ByVal fieldName As String = "", Optional ByVal caption As String = "", _
                       Optional ByVal width As Integer = 20, Optional ByVal formatType As FormatType = FormatType.None, _
                       Optional ByVal formatString As String = "", Optional ByVal visible As Boolean = True, _
                       Optional ByVal alignment As HorzAlignment = HorzAlignment.Default, _
                       Optional ByVal sortOrder As DevExpress.Data.ColumnSortOrder = DevExpress.Data.ColumnSortOrder.None, _
                       Optional ByVal allowSort As DefaultBoolean = DefaultBoolean.Default)
            Me.FFieldName = fieldName
            Me.FCaption = caption
            Me.FWidth = width
            Me.FVisible = visible
        End Sub

        Public Property FieldName As String
            Get
                Return Me.FFieldName
            End Get
            Set(ByVal value As String)
                Me.FFieldName = value
            End Set
        End Property

        Public Property Caption As String
            Get
                Return Me.FCaption
            End Get
            Set(ByVal value As String)
                Me.FCaption = value
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return Me.FWidth
            End Get
            Set(ByVal value As Integer)
                Me.FWidth = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return Me.FVisible
            End Get
            Set(ByVal value As Boolean)
                Me.FVisible = value
            End Set
        End Property
    End Class

    Public Class LookUpColumnInfoCollection
        Inherits NotifyingCollection(Of LookUpColumnInfo)
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Mask

    Public Enum MaskType
        None
        DateTime
        DateTimeAdvancingCaret
        Numeric
        RegEx
        Regular
        Simple
        Custom
    End Enum

    Public Enum AutoCompleteType
        [Default]
        None
        Strong
        Optimistic
    End Enum

    ''' <summary>Kept only; the stand-in editors do not mask input.</summary>
    Public Class MaskProperties
        ''' <summary>
        ''' Stored only; no editor reads these settings, so input is never masked, unlike
        ''' DevExpress, where MaskType and EditMask restrict what can be typed.
        ''' </summary>
        Private FMaskType As MaskType
        Private FEditMask As String = String.Empty
        Private FAutoComplete As AutoCompleteType

        Public Property MaskType As MaskType
            Get
                Return Me.FMaskType
            End Get
            Set(ByVal value As MaskType)
                Me.FMaskType = value
            End Set
        End Property

        Public Property EditMask As String
            Get
                Return Me.FEditMask
            End Get
            Set(ByVal value As String)
                Me.FEditMask = value
            End Set
        End Property

        Public Property AutoComplete As AutoCompleteType
            Get
                Return Me.FAutoComplete
            End Get
            Set(ByVal value As AutoCompleteType)
                Me.FAutoComplete = value
            End Set
        End Property
    End Class

End Namespace
