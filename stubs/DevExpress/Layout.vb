' Stand-in for DevExpress WinForms (DevExpress.XtraLayout), written for this project.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraLayout.Utils

Namespace DevExpress.XtraLayout.Utils

    Public Enum LayoutVisibility
        Always
        Never
        OnlyInCustomization
        OnlyInRuntime
    End Enum

    Public Enum LayoutType
        Horizontal
        Vertical
    End Enum

    Public Structure Padding
        Private FLeft As Integer
        Private FRight As Integer
        Private FTop As Integer
        Private FBottom As Integer

        Public Sub New(ByVal left As Integer, ByVal right As Integer, ByVal top As Integer, ByVal bottom As Integer)
            Me.FLeft = left
            Me.FRight = right
            Me.FTop = top
            Me.FBottom = bottom
        End Sub

        Public ReadOnly Property Left As Integer
            Get
                Return Me.FLeft
            End Get
        End Property

        Public ReadOnly Property Right As Integer
            Get
                Return Me.FRight
            End Get
        End Property

        Public ReadOnly Property Top As Integer
            Get
                Return Me.FTop
            End Get
        End Property

        Public ReadOnly Property Bottom As Integer
            Get
                Return Me.FBottom
            End Get
        End Property
    End Structure

End Namespace

Namespace DevExpress.XtraLayout

    Public Enum ItemDragDropMode
        [Default]
        Allow
        Disable
    End Enum

    Public Enum SizeConstraintsType
        [Default]
        SupportHorzAlignment
        Custom
    End Enum

    Public Enum TextAlignModeItem
        UseParentOptions
        AutoSize
        CustomSize
    End Enum

    Public Enum TextAlignModeGroup
        UseParentOptions
        AlignLocal
        AlignWithChildren
        AutoSize
        CustomSize
    End Enum

    Public Enum TextAlignMode
        AlignInGroups
        AlignInLayoutControl
        AlignInGroupsRecursive
        AutoSize
        CustomSize
    End Enum

    Public Enum MoveFocusDirection
        AcrossThenDown
        DownThenAcross
    End Enum

    Public Class OptionsCustomizationItem
        Private FAllowDrag As ItemDragDropMode
        Private FAllowDrop As ItemDragDropMode

        Public Property AllowDrag As ItemDragDropMode
            Get
                Return Me.FAllowDrag
            End Get
            Set(ByVal value As ItemDragDropMode)
                Me.FAllowDrag = value
            End Set
        End Property

        Public Property AllowDrop As ItemDragDropMode
            Get
                Return Me.FAllowDrop
            End Get
            Set(ByVal value As ItemDragDropMode)
                Me.FAllowDrop = value
            End Set
        End Property
    End Class

    Public Class OptionsToolTipItem
        Private FIconToolTipIconType As ToolTipIconType
        Private FToolTipIconType As ToolTipIconType

        Public Property IconToolTipIconType As ToolTipIconType
            Get
                Return Me.FIconToolTipIconType
            End Get
            Set(ByVal value As ToolTipIconType)
                Me.FIconToolTipIconType = value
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

    ''' <summary>A cell of the layout: Location and Size are in the layout control's coordinates.</summary>
    Public Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly FAppearanceItemCaption As New AppearanceObject
        Private ReadOnly FOptionsCustomization As New OptionsCustomizationItem
        Private ReadOnly FOptionsToolTip As New OptionsToolTipItem
        Private FCustomizationFormText As String = String.Empty
        Private FLocation As Point
        Private FName As String = String.Empty
        Private FSize As Size
        Private FText As String = String.Empty
        Private FTextLocation As Locations
        Private FTextSize As Size
        Private FTextVisible As Boolean = True
        Private FVisibility As LayoutVisibility

        Public ReadOnly Property AppearanceItemCaption As AppearanceObject
            Get
                Return Me.FAppearanceItemCaption
            End Get
        End Property

        Public ReadOnly Property OptionsCustomization As OptionsCustomizationItem
            Get
                Return Me.FOptionsCustomization
            End Get
        End Property

        Public ReadOnly Property OptionsToolTip As OptionsToolTipItem
            Get
                Return Me.FOptionsToolTip
            End Get
        End Property

        Public Property CustomizationFormText As String
            Get
                Return Me.FCustomizationFormText
            End Get
            Set(ByVal value As String)
                Me.FCustomizationFormText = value
            End Set
        End Property

        Public Property Location As Point
            Get
                Return Me.FLocation
            End Get
            Set(ByVal value As Point)
                Me.FLocation = value
            End Set
        End Property

        Public Property Name As String
            Get
                Return Me.FName
            End Get
            Set(ByVal value As String)
                Me.FName = value
            End Set
        End Property

        Public Property Size As Size
            Get
                Return Me.FSize
            End Get
            Set(ByVal value As Size)
                Me.FSize = value
            End Set
        End Property

        Public Property Text As String
            Get
                Return Me.FText
            End Get
            Set(ByVal value As String)
                Me.FText = value
            End Set
        End Property

        Public Property TextLocation As Locations
            Get
                Return Me.FTextLocation
            End Get
            Set(ByVal value As Locations)
                Me.FTextLocation = value
            End Set
        End Property

        Public Property TextSize As Size
            Get
                Return Me.FTextSize
            End Get
            Set(ByVal value As Size)
                Me.FTextSize = value
            End Set
        End Property

        Public Property TextVisible As Boolean
            Get
                Return Me.FTextVisible
            End Get
            Set(ByVal value As Boolean)
                Me.FTextVisible = value
            End Set
        End Property

        Public Property Visibility As LayoutVisibility
            Get
                Return Me.FVisibility
            End Get
            Set(ByVal value As LayoutVisibility)
                Me.FVisibility = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Places Control in its cell, after a caption label of TextSize.Width when TextVisible.</summary>
    Public Class LayoutControlItem
        Inherits BaseLayoutItem

        Private FControl As Control
        Private FControlAlignment As ContentAlignment = ContentAlignment.TopLeft
        Private FImageAlignment As ContentAlignment = ContentAlignment.MiddleLeft
        Private FSizeConstraintsType As SizeConstraintsType
        Private FTextAlignMode As TextAlignModeItem
        Private FTextToControlDistance As Integer = 5

        Public Property Control As Control
            Get
                Return Me.FControl
            End Get
            Set(ByVal value As Control)
                Me.FControl = value
            End Set
        End Property

        Public Property ControlAlignment As ContentAlignment
            Get
                Return Me.FControlAlignment
            End Get
            Set(ByVal value As ContentAlignment)
                Me.FControlAlignment = value
            End Set
        End Property

        Public Property ImageAlignment As ContentAlignment
            Get
                Return Me.FImageAlignment
            End Get
            Set(ByVal value As ContentAlignment)
                Me.FImageAlignment = value
            End Set
        End Property

        Public Property SizeConstraintsType As SizeConstraintsType
            Get
                Return Me.FSizeConstraintsType
            End Get
            Set(ByVal value As SizeConstraintsType)
                Me.FSizeConstraintsType = value
            End Set
        End Property

        Public Property TextAlignMode As TextAlignModeItem
            Get
                Return Me.FTextAlignMode
            End Get
            Set(ByVal value As TextAlignModeItem)
                Me.FTextAlignMode = value
            End Set
        End Property

        Public Property TextToControlDistance As Integer
            Get
                Return Me.FTextToControlDistance
            End Get
            Set(ByVal value As Integer)
                Me.FTextToControlDistance = value
            End Set
        End Property
    End Class

    ''' <summary>A cell left empty.</summary>
    Public Class EmptySpaceItem
        Inherits LayoutControlItem
    End Class

    Public Class BaseLayoutItemCollection
        Inherits NotifyingCollection(Of BaseLayoutItem)
    End Class

    Public Class OptionsItemTextGroup
        Private FTextAlignMode As TextAlignModeGroup

        Public Property TextAlignMode As TextAlignModeGroup
            Get
                Return Me.FTextAlignMode
            End Get
            Set(ByVal value As TextAlignModeGroup)
                Me.FTextAlignMode = value
            End Set
        End Property
    End Class

    Public Class LayoutControlGroup
        Inherits BaseLayoutItem

        Private ReadOnly FItems As New BaseLayoutItemCollection
        Private ReadOnly FAppearanceGroup As New AppearanceObject
        Private ReadOnly FAppearanceTabPage As New DevExpress.XtraTab.PageAppearance
        Private ReadOnly FOptionsItemText As New OptionsItemTextGroup
        Private FBackgroundImageLayout As ImageLayout
        Private FCaptionImageLocation As GroupElementLocation
        Private FContentImageAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Private FDefaultLayoutType As LayoutType
        Private FEnableIndentsWithoutBorders As DefaultBoolean = DefaultBoolean.Default
        Private FExpandButtonLocation As GroupElementLocation
        Private FExpandButtonMode As DevExpress.Utils.Controls.ExpandButtonMode
        Private FGroupBordersVisible As Boolean = True
        Private FSpacing As DevExpress.XtraLayout.Utils.Padding

        Public ReadOnly Property Items As BaseLayoutItemCollection
            Get
                Return Me.FItems
            End Get
        End Property

        Public ReadOnly Property AppearanceGroup As AppearanceObject
            Get
                Return Me.FAppearanceGroup
            End Get
        End Property

        Public ReadOnly Property AppearanceTabPage As DevExpress.XtraTab.PageAppearance
            Get
                Return Me.FAppearanceTabPage
            End Get
        End Property

        Public ReadOnly Property OptionsItemText As OptionsItemTextGroup
            Get
                Return Me.FOptionsItemText
            End Get
        End Property

        Public Property BackgroundImageLayout As ImageLayout
            Get
                Return Me.FBackgroundImageLayout
            End Get
            Set(ByVal value As ImageLayout)
                Me.FBackgroundImageLayout = value
            End Set
        End Property

        Public Property CaptionImageLocation As GroupElementLocation
            Get
                Return Me.FCaptionImageLocation
            End Get
            Set(ByVal value As GroupElementLocation)
                Me.FCaptionImageLocation = value
            End Set
        End Property

        Public Property ContentImageAlignment As ContentAlignment
            Get
                Return Me.FContentImageAlignment
            End Get
            Set(ByVal value As ContentAlignment)
                Me.FContentImageAlignment = value
            End Set
        End Property

        Public Property DefaultLayoutType As LayoutType
            Get
                Return Me.FDefaultLayoutType
            End Get
            Set(ByVal value As LayoutType)
                Me.FDefaultLayoutType = value
            End Set
        End Property

        Public Property EnableIndentsWithoutBorders As DefaultBoolean
            Get
                Return Me.FEnableIndentsWithoutBorders
            End Get
            Set(ByVal value As DefaultBoolean)
                Me.FEnableIndentsWithoutBorders = value
            End Set
        End Property

        Public Property ExpandButtonLocation As GroupElementLocation
            Get
                Return Me.FExpandButtonLocation
            End Get
            Set(ByVal value As GroupElementLocation)
                Me.FExpandButtonLocation = value
            End Set
        End Property

        Public Property ExpandButtonMode As DevExpress.Utils.Controls.ExpandButtonMode
            Get
                Return Me.FExpandButtonMode
            End Get
            Set(ByVal value As DevExpress.Utils.Controls.ExpandButtonMode)
                Me.FExpandButtonMode = value
            End Set
        End Property

        Public Property GroupBordersVisible As Boolean
            Get
                Return Me.FGroupBordersVisible
            End Get
            Set(ByVal value As Boolean)
                Me.FGroupBordersVisible = value
            End Set
        End Property

        Public Property Spacing As DevExpress.XtraLayout.Utils.Padding
            Get
                Return Me.FSpacing
            End Get
            Set(ByVal value As DevExpress.XtraLayout.Utils.Padding)
                Me.FSpacing = value
            End Set
        End Property
    End Class

    Public Class LayoutAppearanceCollection
        Private ReadOnly FControl As New AppearanceObject
        Private ReadOnly FControlDisabled As New AppearanceObject
        Private ReadOnly FControlDropDown As New AppearanceObject
        Private ReadOnly FControlDropDownHeader As New AppearanceObject
        Private ReadOnly FControlFocused As New AppearanceObject
        Private ReadOnly FControlReadOnly As New AppearanceObject

        Public ReadOnly Property Control As AppearanceObject
            Get
                Return Me.FControl
            End Get
        End Property

        Public ReadOnly Property ControlDisabled As AppearanceObject
            Get
                Return Me.FControlDisabled
            End Get
        End Property

        Public ReadOnly Property ControlDropDown As AppearanceObject
            Get
                Return Me.FControlDropDown
            End Get
        End Property

        Public ReadOnly Property ControlDropDownHeader As AppearanceObject
            Get
                Return Me.FControlDropDownHeader
            End Get
        End Property

        Public ReadOnly Property ControlFocused As AppearanceObject
            Get
                Return Me.FControlFocused
            End Get
        End Property

        Public ReadOnly Property ControlReadOnly As AppearanceObject
            Get
                Return Me.FControlReadOnly
            End Get
        End Property
    End Class

    Public Class OptionsFocus
        Private FMoveFocusDirection As MoveFocusDirection

        Public Property MoveFocusDirection As MoveFocusDirection
            Get
                Return Me.FMoveFocusDirection
            End Get
            Set(ByVal value As MoveFocusDirection)
                Me.FMoveFocusDirection = value
            End Set
        End Property
    End Class

    Public Class OptionsItemText
        Private FTextAlignMode As TextAlignMode

        Public Property TextAlignMode As TextAlignMode
            Get
                Return Me.FTextAlignMode
            End Get
            Set(ByVal value As TextAlignMode)
                Me.FTextAlignMode = value
            End Set
        End Property
    End Class

    Public Class OptionsView
        Private FIsReadOnly As DefaultBoolean = DefaultBoolean.Default

        Public Property IsReadOnly As DefaultBoolean
            Get
                Return Me.FIsReadOnly
            End Get
            Set(ByVal value As DefaultBoolean)
                Me.FIsReadOnly = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A panel that puts each LayoutControlItem's Control at the item's Location / Size under Root
    ''' (nested groups add their Location), with a caption label before it; no customization.
    ''' </summary>
    Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize, DevExpress.XtraEditors.IStyleController

        Private Const ItemPadding As Integer = 2
        Private ReadOnly FAppearance As New LayoutAppearanceCollection
        Private ReadOnly FLookAndFeel As New UserLookAndFeel
        Private ReadOnly FOptionsFocus As New OptionsFocus
        Private ReadOnly FOptionsItemText As New OptionsItemText
        Private ReadOnly FOptionsView As New OptionsView
        Private ReadOnly FCaptions As New Dictionary(Of LayoutControlItem, Label)
        Private FRoot As LayoutControlGroup
        Private FArranging As Boolean

        Public ReadOnly Property Appearance As LayoutAppearanceCollection
            Get
                Return Me.FAppearance
            End Get
        End Property

        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return Me.FLookAndFeel
            End Get
        End Property

        Public ReadOnly Property OptionsFocus As OptionsFocus
            Get
                Return Me.FOptionsFocus
            End Get
        End Property

        Public ReadOnly Property OptionsItemText As OptionsItemText
            Get
                Return Me.FOptionsItemText
            End Get
        End Property

        Public ReadOnly Property OptionsView As OptionsView
            Get
                Return Me.FOptionsView
            End Get
        End Property

        Public Property Root As LayoutControlGroup
            Get
                Return Me.FRoot
            End Get
            Set(ByVal value As LayoutControlGroup)
                Me.FRoot = value
                Me.PerformLayout()
            End Set
        End Property

        ''' <summary>
        ''' Unlike the real LayoutControl, which resizes its items to fill the control and lets
        ''' users rearrange them at runtime, this stub places each control at its designer Location
        ''' and Size. Resizing the panel therefore never stretches any item.
        ''' </summary>
        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            If Me.FRoot Is Nothing OrElse Me.FArranging Then Return
            Me.FArranging = True
            Try
                ' The stub reads no group Spacing or padding, which the real control uses to space
                ' items. Instead it insets everything by a fixed 10 pixels when Root borders are
                ' hidden, and by nothing when they show. For example, an item at (0,0) under a
                ' borderless Root lands at (10,10), and then at (12,12) after ItemPadding.
                Dim margin As Integer = If(Me.FRoot.GroupBordersVisible, 0, 10)
                Me.Arrange(Me.FRoot, New Point(margin, margin), Me.GetCaptionWidth(Me.FRoot))
            Finally
                Me.FArranging = False
            End Try
        End Sub

        ''' <summary>
        ''' The width of every left caption: the widest TextSize or measured caption text, so that
        ''' captions line up and are not cut off when the font here is wider than the designer's.
        ''' </summary>
        Private Function GetCaptionWidth(ByVal group As LayoutControlGroup) As Integer
            ' One width is shared by every left caption in the whole tree, whatever
            ' OptionsItemText.TextAlignMode on the control or its groups says; the real control
            ' honours those modes, for example aligning only within each group. For example,
            ' captions measuring 60 and 45 with TextSize widths of 80 and 0 give 80 for all of
            ' them.
            Dim width As Integer = 0
            For Each item As BaseLayoutItem In group.Items
                If TypeOf item Is LayoutControlGroup Then
                    width = Math.Max(width, Me.GetCaptionWidth(DirectCast(item, LayoutControlGroup)))
                ElseIf TypeOf item Is LayoutControlItem AndAlso item.TextVisible AndAlso item.Text <> String.Empty _
                       AndAlso item.TextLocation <> Locations.Top AndAlso DirectCast(item, LayoutControlItem).Control IsNot Nothing Then
                    width = Math.Max(width, Math.Max(item.TextSize.Width, TextRenderer.MeasureText(item.Text, Me.Font).Width))
                End If
            Next
            Return width
        End Function

        Private Sub Arrange(ByVal group As LayoutControlGroup, ByVal origin As Point, ByVal captionWidth As Integer)
            ' Visibility is never read here, so an item set to LayoutVisibility.Never still gets
            ' its control placed, while the real control hides it.
            For Each item As BaseLayoutItem In group.Items
                Dim cell As New Rectangle(origin.X + item.Location.X, origin.Y + item.Location.Y, item.Size.Width, item.Size.Height)
                ' Groups get no border, caption or expand button in this stub, unlike the real
                ' control; only their Location shifts their children. For example, a group at
                ' (0,40) holding an item at (5,5) puts that item's cell at (5,45) from the origin.
                If TypeOf item Is LayoutControlGroup Then
                    Me.Arrange(DirectCast(item, LayoutControlGroup), cell.Location, captionWidth)
                    Continue For
                End If
                Dim controlItem As LayoutControlItem = TryCast(item, LayoutControlItem)
                If controlItem Is Nothing OrElse controlItem.Control Is Nothing Then Continue For
                cell.Inflate(-ItemPadding, -ItemPadding)
                If controlItem.TextVisible AndAlso controlItem.Text <> String.Empty Then
                    Dim caption As Label = Me.GetCaption(controlItem)
                    If controlItem.TextLocation = Locations.Top Then
                        caption.SetBounds(cell.X, cell.Y, cell.Width, controlItem.TextSize.Height)
                        Dim offset As Integer = controlItem.TextSize.Height + controlItem.TextToControlDistance
                        cell = New Rectangle(cell.X, cell.Y + offset, cell.Width, cell.Height - offset)
                    Else
                        caption.SetBounds(cell.X, cell.Y, captionWidth, cell.Height)
                        Dim offset As Integer = captionWidth + controlItem.TextToControlDistance
                        cell = New Rectangle(cell.X + offset, cell.Y, cell.Width - offset, cell.Height)
                    End If
                End If
                controlItem.Control.SetBounds(cell.X, cell.Y, Math.Max(0, cell.Width), Math.Max(0, cell.Height))
            Next
        End Sub

        Private Function GetCaption(ByVal item As LayoutControlItem) As Label
            Dim caption As Label = Nothing
            If Not Me.FCaptions.TryGetValue(item, caption) Then
                caption = New Label
                caption.TextAlign = ContentAlignment.MiddleLeft
                Me.FCaptions.Add(item, caption)
                Me.Controls.Add(caption)
            End If
            caption.Text = item.Text
            Return caption
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Me.PerformLayout()
        End Sub
    End Class

End Namespace
