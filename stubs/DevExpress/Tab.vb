' Stand-in for DevExpress WinForms (DevExpress.XtraTab and DevExpress.XtraTabbedMdi), written for this project.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraTab

    Public Enum TabHeaderLocation
        Top
        Left
        Right
        Bottom
    End Enum

    Public Enum TabPageImagePosition
        None
        Near
        Far
        Center
    End Enum

    Public Enum TabOrientation
        [Default]
        Horizontal
        Vertical
    End Enum

    <Flags()> _
    Public Enum TabButtons
        None = 0
        Prev = 1
        [Next] = 2
        Close = 4
        [Default] = 8
    End Enum

    Public Enum TabButtonShowMode
        [Default]
        Always
        Never
        WhenNeeded
    End Enum

    Public Enum ClosePageButtonShowMode
        [Default]
        InActiveTabPageHeader
        InActiveTabPageAndTabControlHeader
        InAllTabPageHeaders
        InAllTabPagesAndTabControlHeader
        InTabControlHeader
        InActiveTabPageHeaderAndOnMouseHover
    End Enum

    Public Class PageAppearance
        Private ReadOnly FHeader As New AppearanceObject
        Private ReadOnly FHeaderActive As New AppearanceObject
        Private ReadOnly FHeaderDisabled As New AppearanceObject
        Private ReadOnly FHeaderHotTracked As New AppearanceObject
        Private ReadOnly FPageClient As New AppearanceObject

        Public ReadOnly Property Header As AppearanceObject
            Get
                Return Me.FHeader
            End Get
        End Property

        Public ReadOnly Property HeaderActive As AppearanceObject
            Get
                Return Me.FHeaderActive
            End Get
        End Property

        Public ReadOnly Property HeaderDisabled As AppearanceObject
            Get
                Return Me.FHeaderDisabled
            End Get
        End Property

        Public ReadOnly Property HeaderHotTracked As AppearanceObject
            Get
                Return Me.FHeaderHotTracked
            End Get
        End Property

        Public ReadOnly Property PageClient As AppearanceObject
            Get
                Return Me.FPageClient
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A TabControl. SelectedTabPage may be set before the page is added (as the designer does); it
    ''' takes effect when the page arrives. HeaderLocation moves the tabs.
    ''' </summary>
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private ReadOnly FAppearance As New AppearanceObject
        Private ReadOnly FAppearancePage As New PageAppearance
        Private ReadOnly FLookAndFeel As New UserLookAndFeel
        Private FPendingPage As XtraTabPage
        Private FHeaderLocation As TabHeaderLocation = TabHeaderLocation.Top
        Private FBorderStyle As BorderStyles = BorderStyles.Default
        Private FBorderStylePage As BorderStyles = BorderStyles.Default
        Private FClosePageButtonShowMode As ClosePageButtonShowMode
        Private FHeaderAutoFill As DefaultBoolean = DefaultBoolean.Default
        Private FHeaderButtons As TabButtons = TabButtons.Default
        Private FHeaderButtonsShowMode As TabButtonShowMode
        Private FHeaderOrientation As TabOrientation
        Private FMultiLine As DefaultBoolean = DefaultBoolean.Default
        Private FPageImagePosition As TabPageImagePosition = TabPageImagePosition.Near
        Private FShowHeaderFocus As DefaultBoolean = DefaultBoolean.Default
        Private FShowTabHeader As DefaultBoolean = DefaultBoolean.Default
        Private FShowToolTips As DefaultBoolean = DefaultBoolean.Default

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(Me.SelectedTab, XtraTabPage)
            End Get
            Set(ByVal value As XtraTabPage)
                If value IsNot Nothing AndAlso Not Me.TabPages.Contains(value) Then
                    Me.FPendingPage = value
                Else
                    Me.FPendingPage = Nothing
                    Me.SelectedTab = value
                End If
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If e.Control Is Me.FPendingPage Then
                Me.FPendingPage = Nothing
                Me.SelectedTab = DirectCast(e.Control, TabPage)
            End If
        End Sub

        Public Property HeaderLocation As TabHeaderLocation
            Get
                Return Me.FHeaderLocation
            End Get
            Set(ByVal value As TabHeaderLocation)
                Me.FHeaderLocation = value
                Select Case value
                    Case TabHeaderLocation.Bottom
                        Me.Alignment = TabAlignment.Bottom
                    Case TabHeaderLocation.Left
                        Me.Alignment = TabAlignment.Left
                    Case TabHeaderLocation.Right
                        Me.Alignment = TabAlignment.Right
                    Case Else
                        Me.Alignment = TabAlignment.Top
                End Select
            End Set
        End Property

        ''' <summary>
        ''' This shadows TabControl.Appearance, which is the WinForms tab style, so the base tab
        ''' style stays at its WinForms default no matter what is set here.
        ''' </summary>
        Public Shadows ReadOnly Property Appearance As AppearanceObject
            Get
                Return Me.FAppearance
            End Get
        End Property

        Public ReadOnly Property AppearancePage As PageAppearance
            Get
                Return Me.FAppearancePage
            End Get
        End Property

        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return Me.FLookAndFeel
            End Get
        End Property

        Public Property BorderStyle As BorderStyles
            Get
                Return Me.FBorderStyle
            End Get
            Set(ByVal value As BorderStyles)
                Me.FBorderStyle = value
            End Set
        End Property

        Public Property BorderStylePage As BorderStyles
            Get
                Return Me.FBorderStylePage
            End Get
            Set(ByVal value As BorderStyles)
                Me.FBorderStylePage = value
            End Set
        End Property

        Public Property ClosePageButtonShowMode As ClosePageButtonShowMode
            Get
                Return Me.FClosePageButtonShowMode
            End Get
            Set(ByVal value As ClosePageButtonShowMode)
                ' No close buttons are drawn whatever mode is set. DevExpress draws page close
                ' buttons according to this mode and to each page's ShowCloseButton.
                Me.FClosePageButtonShowMode = value
            End Set
        End Property

        Public Property HeaderAutoFill As DefaultBoolean
            Get
                Return Me.FHeaderAutoFill
            End Get
            Set(ByVal value As DefaultBoolean)
                Me.FHeaderAutoFill = value
            End Set
        End Property

        Public Property HeaderButtons As TabButtons
            Get
                Return Me.FHeaderButtons
            End Get
            Set(ByVal value As TabButtons)
                Me.FHeaderButtons = value
            End Set
        End Property

        Public Property HeaderButtonsShowMode As TabButtonShowMode
            Get
                Return Me.FHeaderButtonsShowMode
            End Get
            Set(ByVal value As TabButtonShowMode)
                Me.FHeaderButtonsShowMode = value
            End Set
        End Property

        Public Property HeaderOrientation As TabOrientation
            Get
                Return Me.FHeaderOrientation
            End Get
            Set(ByVal value As TabOrientation)
                Me.FHeaderOrientation = value
            End Set
        End Property

        ''' <summary>
        ''' This shadows TabControl.MultiLine and only stores the value, so the base control keeps
        ''' its default single row of tabs. In DevExpress, MultiLine set to True wraps the headers
        ''' into several rows.
        ''' </summary>
        Public Shadows Property MultiLine As DefaultBoolean
            Get
                Return Me.FMultiLine
            End Get
            Set(ByVal value As DefaultBoolean)
                Me.FMultiLine = value
            End Set
        End Property

        Public Property PageImagePosition As TabPageImagePosition
            Get
                Return Me.FPageImagePosition
            End Get
            Set(ByVal value As TabPageImagePosition)
                Me.FPageImagePosition = value
            End Set
        End Property

        Public Property ShowHeaderFocus As DefaultBoolean
            Get
                Return Me.FShowHeaderFocus
            End Get
            Set(ByVal value As DefaultBoolean)
                Me.FShowHeaderFocus = value
            End Set
        End Property

        Public Property ShowTabHeader As DefaultBoolean
            Get
                Return Me.FShowTabHeader
            End Get
            Set(ByVal value As DefaultBoolean)
                ' The value is kept only, so the headers stay visible. In DevExpress,
                ' DefaultBoolean.False hides the tab headers.
                Me.FShowTabHeader = value
            End Set
        End Property

        ''' <summary>
        ''' This shadows TabControl.ShowToolTips and only stores the value, so the base property
        ''' stays at its WinForms default of False and page ToolTipText is not shown by the base
        ''' control.
        ''' </summary>
        Public Shadows Property ShowToolTips As DefaultBoolean
            Get
                Return Me.FShowToolTips
            End Get
            Set(ByVal value As DefaultBoolean)
                Me.FShowToolTips = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class XtraTabPage
        Inherits TabPage

        Private ReadOnly FAppearance As New PageAppearance
        Private FShowCloseButton As DefaultBoolean = DefaultBoolean.Default
        Private FTooltipIconType As ToolTipIconType

        Public ReadOnly Property Appearance As PageAppearance
            Get
                Return Me.FAppearance
            End Get
        End Property

        Public Property ShowCloseButton As DefaultBoolean
            Get
                Return Me.FShowCloseButton
            End Get
            Set(ByVal value As DefaultBoolean)
                Me.FShowCloseButton = value
            End Set
        End Property

        Public Property TooltipIconType As ToolTipIconType
            Get
                Return Me.FTooltipIconType
            End Get
            Set(ByVal value As ToolTipIconType)
                Me.FTooltipIconType = value
            End Set
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraTabbedMdi

    ''' <summary>Kept only: MDI children show as ordinary MDI windows of MdiParent.</summary>
    Public Class XtraTabbedMdiManager
        Inherits Component
        Implements ISupportInitialize

        Private FMdiParent As Form

        Public Property MdiParent As Form
            Get
                Return Me.FMdiParent
            End Get
            Set(ByVal value As Form)
                Me.FMdiParent = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
