' Stand-in for DevExpress WinForms (DevExpress.Utils, look-and-feel and skin helpers), written for this project.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum

    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum

    Public Enum Trimming
        [Default]
        None
        Character
        Word
        EllipsisCharacter
        EllipsisWord
        EllipsisPath
    End Enum

    Public Enum HKeyPrefix
        [Default]
        None
        Show
        Hide
    End Enum

    Public Enum ToolTipIconType
        None
        Application
        Asterisk
        [Error]
        Exclamation
        Hand
        Information
        Question
        Warning
        WindLogo
    End Enum

    Public Enum Locations
        [Default]
        Left
        Top
        Right
        Bottom
    End Enum

    Public Enum GroupElementLocation
        [Default]
        BeforeText
        AfterText
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    ''' <summary>
    ''' A Collection(Of T) with AddRange that tells its owner (inside this library) when it changes.
    ''' </summary>
    Public Class NotifyingCollection(Of T)
        Inherits Collection(Of T)

        Private FUpdating As Boolean

        Friend Event Changed As EventHandler

        Public Sub AddRange(ByVal items As IEnumerable(Of T))
            Me.FUpdating = True
            Try
                For Each item As T In items
                    Me.Add(item)
                Next
            Finally
                Me.FUpdating = False
            End Try
            Me.OnChanged()
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            Me.OnChanged()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As T)
            MyBase.SetItem(index, item)
            Me.OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            Me.OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Me.OnChanged()
        End Sub

        Protected Sub OnChanged()
            If Not Me.FUpdating Then RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>
    ''' ApplyTo copies none of these settings, so text alignment, wrapping, trimming and hotkey
    ''' prefix stay as the WinForms control has them. DevExpress draws the text with these options.
    ''' </summary>
    Public Class TextOptions
        Private FHAlignment As HorzAlignment
        Private FVAlignment As VertAlignment
        Private FWordWrap As WordWrap
        Private FTrimming As Trimming
        Private FHotkeyPrefix As HKeyPrefix

        Public Property HAlignment As HorzAlignment
            Get
                Return Me.FHAlignment
            End Get
            Set(ByVal value As HorzAlignment)
                Me.FHAlignment = value
            End Set
        End Property

        Public Property VAlignment As VertAlignment
            Get
                Return Me.FVAlignment
            End Get
            Set(ByVal value As VertAlignment)
                Me.FVAlignment = value
            End Set
        End Property

        Public Property WordWrap As WordWrap
            Get
                Return Me.FWordWrap
            End Get
            Set(ByVal value As WordWrap)
                Me.FWordWrap = value
            End Set
        End Property

        Public Property Trimming As Trimming
            Get
                Return Me.FTrimming
            End Get
            Set(ByVal value As Trimming)
                Me.FTrimming = value
            End Set
        End Property

        Public Property HotkeyPrefix As HKeyPrefix
            Get
                Return Me.FHotkeyPrefix
            End Get
            Set(ByVal value As HKeyPrefix)
                Me.FHotkeyPrefix = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' ApplyTo checks the stored values themselves, not these flags, so clearing a Use flag does
    ''' not stop the font or colour being applied. In DevExpress, these flags decide whether the
    ''' appearance's value overrides the default.
    ''' </summary>
    Public Class AppearanceOptions
        Private FUseFont As Boolean
        Private FUseForeColor As Boolean
        Private FUseBackColor As Boolean

        Public Property UseFont As Boolean
            Get
                Return Me.FUseFont
            End Get
            Set(ByVal value As Boolean)
                Me.FUseFont = value
            End Set
        End Property

        Public Property UseForeColor As Boolean
            Get
                Return Me.FUseForeColor
            End Get
            Set(ByVal value As Boolean)
                Me.FUseForeColor = value
            End Set
        End Property

        Public Property UseBackColor As Boolean
            Get
                Return Me.FUseBackColor
            End Get
            Set(ByVal value As Boolean)
                Me.FUseBackColor = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Font, ForeColor and BackColor are applied to the owning control (see ApplyTo); the rest is
    ''' kept only.
    ''' </summary>
    Public Class AppearanceObject
        Private FFont As Font
        Private FForeColor As Color = Color.Empty
        Private FBackColor As Color = Color.Empty
        Private FGradientMode As LinearGradientMode
        Private FImageAlign As ContentAlignment = ContentAlignment.MiddleCenter
        Private ReadOnly FTextOptions As New TextOptions
        Private ReadOnly FOptions As New AppearanceOptions

        Friend Event Changed As EventHandler

        Public Property Font As Font
            Get
                Return Me.FFont
            End Get
            Set(ByVal value As Font)
                Me.FFont = value
                Me.FOptions.UseFont = value IsNot Nothing
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return Me.FForeColor
            End Get
            Set(ByVal value As Color)
                Me.FForeColor = value
                Me.FOptions.UseForeColor = Not value.IsEmpty
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return Me.FBackColor
            End Get
            Set(ByVal value As Color)
                Me.FBackColor = value
                Me.FOptions.UseBackColor = Not value.IsEmpty
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property GradientMode As LinearGradientMode
            Get
                Return Me.FGradientMode
            End Get
            Set(ByVal value As LinearGradientMode)
                ' GradientMode is stored only, and there is no BackColor2. DevExpress fills the
                ' background with a gradient from BackColor to BackColor2 in this mode.
                Me.FGradientMode = value
            End Set
        End Property

        Public Property ImageAlign As ContentAlignment
            Get
                Return Me.FImageAlign
            End Get
            Set(ByVal value As ContentAlignment)
                Me.FImageAlign = value
            End Set
        End Property

        Public ReadOnly Property TextOptions As TextOptions
            Get
                Return Me.FTextOptions
            End Get
        End Property

        Public ReadOnly Property Options As AppearanceOptions
            Get
                Return Me.FOptions
            End Get
        End Property

        ''' <summary>Copies the colours and font that are set onto a WinForms control.</summary>
        Friend Sub ApplyTo(ByVal target As Control)
            If Me.FFont IsNot Nothing Then target.Font = Me.FFont
            If Not Me.FForeColor.IsEmpty Then target.ForeColor = Me.FForeColor
            If Not Me.FBackColor.IsEmpty Then
                Try
                    target.BackColor = Me.FBackColor
                Catch ex As ArgumentException
                    ' The control does not take transparent colours; keep its own.
                End Try
            End If
        End Sub
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    Public Class KeyShortcut
        Private FKey As Keys

        Public Sub New(ByVal key As Keys)
            Me.FKey = key
        End Sub

        Public ReadOnly Property Key As Keys
            Get
                Return Me.FKey
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.Utils.Controls
    Public Enum ExpandButtonMode
        Normal
        Inverted
    End Enum
End Namespace

Namespace DevExpress.Utils.Drawing
    Public Enum ProgressAnimationMode
        [Default]
        Cycle
        PingPong
    End Enum
End Namespace

Namespace DevExpress.Data
    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum
End Namespace

Namespace DevExpress.LookAndFeel

    Public Enum LookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        Skin
    End Enum

    ''' <summary>Kept only; the stand-in always draws with the plain WinForms look.</summary>
    Public Class UserLookAndFeel
        Private FStyle As LookAndFeelStyle = LookAndFeelStyle.Skin
        Private FSkinName As String = String.Empty

        Public Property Style As LookAndFeelStyle
            Get
                Return Me.FStyle
            End Get
            Set(ByVal value As LookAndFeelStyle)
                Me.FStyle = value
            End Set
        End Property

        Public Property SkinName As String
            Get
                Return Me.FSkinName
            End Get
            Set(ByVal value As String)
                Me.FSkinName = value
            End Set
        End Property
    End Class

    Public NotInheritable Class LookAndFeelHelper
        Private Sub New()
        End Sub

        ''' <summary>No-op: there are no skins here.</summary>
        Public Shared Sub ForceDefaultLookAndFeelChanged()
        End Sub
    End Class

End Namespace

Namespace DevExpress.Skins
    Public NotInheritable Class SkinManager
        Private Sub New()
        End Sub

        ''' <summary>No-op: there are no skins here.</summary>
        Public Shared Sub EnableFormSkins()
        End Sub
    End Class
End Namespace

Namespace DevExpress.UserSkins
    Public NotInheritable Class BonusSkins
        Private Sub New()
        End Sub

        ''' <summary>No-op: there are no skins here.</summary>
        Public Shared Sub Register()
        End Sub
    End Class
End Namespace
