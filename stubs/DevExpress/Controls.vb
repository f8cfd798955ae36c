' Stand-in for DevExpress WinForms (DevExpress.XtraEditors forms, buttons, labels, panels, progress bars), written for this project.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    ''' <summary>
    ''' Imitates DevExpress WinForms editors by deriving from the matching System.Windows.Forms
    ''' controls (Form, UserControl, Button, Label, GroupBox, Panel, ProgressBar, Control) and
    ''' keeping many DevExpress-only settings in fields that nothing else here reads. SimpleButton
    ''' and LabelControl subscribe to their Appearance object's Changed event and apply its settings
    ''' to themselves. ProgressBarControl re-reads its range whenever its Properties raise
    ''' PropertiesChanged. MarqueeProgressBarControl paints its own moving block on a timer that
    ''' runs only while its window handle exists.
    ''' </summary>
    Public Enum LabelAutoSizeMode
        None
        [Default]
        Horizontal
        Vertical
    End Enum

    Public Enum LineLocation
        [Default]
        Left
        Right
        Top
        Bottom
        Center
    End Enum

    Public Enum LabelLineOrientation
        [Default]
        Horizontal
        Vertical
    End Enum

    Public Enum ImageAlignToText
        None
        LeftTop
        LeftCenter
        LeftBottom
        RightTop
        RightCenter
        RightBottom
        TopLeft
        TopCenter
        TopRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

    Public Enum ImageLocation
        [Default]
        TopCenter
        TopLeft
        TopRight
        MiddleCenter
        MiddleLeft
        MiddleRight
        BottomCenter
        BottomLeft
        BottomRight
    End Enum

    Public Class XtraForm
        Inherits Form

        Private ReadOnly FAppearance As New AppearanceObject
        Private ReadOnly FLookAndFeel As New UserLookAndFeel

        Public ReadOnly Property Appearance As AppearanceObject
            Get
                Return Me.FAppearance
            End Get
        End Property

        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return Me.FLookAndFeel
            End Get
        End Property
    End Class

    Public Class XtraUserControl
        Inherits UserControl

        Private ReadOnly FAppearance As New AppearanceObject
        Private ReadOnly FLookAndFeel As New UserLookAndFeel

        Public ReadOnly Property Appearance As AppearanceObject
            Get
                Return Me.FAppearance
            End Get
        End Property

        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return Me.FLookAndFeel
            End Get
        End Property
    End Class

    ''' <summary>Something editors take their look from (a StyleController or a LayoutControl).</summary>
    Public Interface IStyleController
    End Interface

    ''' <summary>Holds a skin name for the editors that point at it; the stand-in has no skins.</summary>
    Public Class StyleController
        Inherits Component
        Implements ISupportInitialize, IStyleController

        Private ReadOnly FLookAndFeel As New UserLookAndFeel

        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return Me.FLookAndFeel
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A Button. ImageLocation places Image (or ImageList/ImageIndex) against the text.</summary>
    Public Class SimpleButton
        Inherits Button

        Private ReadOnly FAppearance As New AppearanceObject
        Private ReadOnly FLookAndFeel As New UserLookAndFeel
        Private FImageLocation As ImageLocation = ImageLocation.Default
        Private FButtonStyle As BorderStyles = BorderStyles.Default
        Private FToolTip As String = String.Empty
        Private FToolTipTitle As String = String.Empty
        Private FToolTipIconType As ToolTipIconType
        Private FAllowHtmlTextInToolTip As DefaultBoolean = DefaultBoolean.Default
        Private FStyleController As IStyleController

        Public Sub New()
            Me.UseVisualStyleBackColor = True
            Me.ImageLocation = ImageLocation.Default
            AddHandler Me.FAppearance.Changed, AddressOf Me.AppearanceChanged
        End Sub

        Private Sub AppearanceChanged(ByVal sender As Object, ByVal e As EventArgs)
            Me.FAppearance.ApplyTo(Me)
        End Sub

        Public ReadOnly Property Appearance As AppearanceObject
            Get
                Return Me.FAppearance
            End Get
        End Property

        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return Me.FLookAndFeel
            End Get
        End Property

        Public Property ImageLocation As ImageLocation
            Get
                Return Me.FImageLocation
            End Get
            Set(ByVal value As ImageLocation)
                Me.FImageLocation = value
                ' TopLeft and TopRight both become TopCenter, and BottomLeft and BottomRight both
                ' become BottomCenter, so the corner is lost here, whereas DevExpress keeps each
                ' corner placement distinct.
                Select Case value
                    Case ImageLocation.TopCenter, ImageLocation.TopLeft, ImageLocation.TopRight
                        Me.ImageAlign = ContentAlignment.TopCenter
                        Me.TextImageRelation = TextImageRelation.ImageAboveText
                    Case ImageLocation.BottomCenter, ImageLocation.BottomLeft, ImageLocation.BottomRight
                        Me.ImageAlign = ContentAlignment.BottomCenter
                        Me.TextImageRelation = TextImageRelation.TextAboveImage
                    Case ImageLocation.MiddleCenter
                        Me.ImageAlign = ContentAlignment.MiddleCenter
                        Me.TextImageRelation = TextImageRelation.Overlay
                    Case ImageLocation.MiddleRight
                        Me.ImageAlign = ContentAlignment.MiddleRight
                        Me.TextImageRelation = TextImageRelation.TextBeforeImage
                    Case Else
                        Me.ImageAlign = ContentAlignment.MiddleLeft
                        Me.TextImageRelation = TextImageRelation.ImageBeforeText
                End Select
            End Set
        End Property

        ''' <summary>
        ''' ButtonStyle is only stored, and the standard Button border is drawn whatever its value,
        ''' whereas DevExpress draws the button's border by this style.
        ''' </summary>
        Public Property ButtonStyle As BorderStyles
            Get
                Return Me.FButtonStyle
            End Get
            Set(ByVal value As BorderStyles)
                Me.FButtonStyle = value
            End Set
        End Property

        ''' <summary>
        ''' The tooltip text, title, icon type and HTML flag are only stored, and nothing in this
        ''' stub shows them, whereas DevExpress shows ToolTip as the button's hover hint.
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
        ''' The style controller is only stored, and the button takes nothing from it here, whereas
        ''' DevExpress takes the editor's look from the assigned controller.
        ''' </summary>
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
    ''' A Label that sizes itself to its text (AutoSizeMode Vertical: keeps its width and wraps).
    ''' Appearance.Font, ForeColor and BackColor are applied to the label.
    ''' </summary>
    Public Class LabelControl
        Inherits Label

        Private ReadOnly FAppearance As New AppearanceObject
        Private ReadOnly FLookAndFeel As New UserLookAndFeel
        Private FAutoSizeMode As LabelAutoSizeMode = LabelAutoSizeMode.Default
        Private FLineLocation As LineLocation
        Private FLineOrientation As LabelLineOrientation
        Private FImageAlignToText As ImageAlignToText
        Private FToolTipIconType As ToolTipIconType
        Private FAllowHtmlTextInToolTip As DefaultBoolean = DefaultBoolean.Default
        Private FFitting As Boolean

        Public Sub New()
            Me.AutoSize = True
            AddHandler Me.FAppearance.Changed, AddressOf Me.AppearanceChanged
        End Sub

        Private Sub AppearanceChanged(ByVal sender As Object, ByVal e As EventArgs)
            Me.FAppearance.ApplyTo(Me)
        End Sub

        Public ReadOnly Property Appearance As AppearanceObject
            Get
                Return Me.FAppearance
            End Get
        End Property

        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return Me.FLookAndFeel
            End Get
        End Property

        Public Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return Me.FAutoSizeMode
            End Get
            Set(ByVal value As LabelAutoSizeMode)
                Me.FAutoSizeMode = value
                Me.AutoSize = value = LabelAutoSizeMode.Default OrElse value = LabelAutoSizeMode.Horizontal
                Me.FitHeight()
            End Set
        End Property

        Private Sub FitHeight()
            If Me.FAutoSizeMode <> LabelAutoSizeMode.Vertical OrElse Me.FFitting Then Return
            Me.FFitting = True
            Try
                Me.Height = TextRenderer.MeasureText(Me.Text, Me.Font, New Size(Math.Max(1, Me.Width), Integer.MaxValue), _
                                                     TextFormatFlags.WordBreak).Height + Me.Padding.Vertical
            Finally
                Me.FFitting = False
            End Try
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Me.FitHeight()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            Me.FitHeight()
        End Sub

        Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
            MyBase.OnSizeChanged(e)
            Me.FitHeight()
        End Sub

        ''' <summary>
        ''' LineLocation, LineOrientation and ImageAlignToText are only stored, and this stub draws
        ''' no line or image from them, whereas DevExpress LabelControl lays out and paints by these
        ''' settings.
        ''' </summary>
        Public Property LineLocation As LineLocation
            Get
                Return Me.FLineLocation
            End Get
            Set(ByVal value As LineLocation)
                Me.FLineLocation = value
            End Set
        End Property

        Public Property LineOrientation As LabelLineOrientation
            Get
                Return Me.FLineOrientation
            End Get
            Set(ByVal value As LabelLineOrientation)
                Me.FLineOrientation = value
            End Set
        End Property

        Public Property ImageAlignToText As ImageAlignToText
            Get
                Return Me.FImageAlignToText
            End Get
            Set(ByVal value As ImageAlignToText)
                Me.FImageAlignToText = value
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

    ''' <summary>A GroupBox; its Text is the caption. Caption images are kept only.</summary>
    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Private ReadOnly FAppearance As New AppearanceObject
        Private ReadOnly FAppearanceCaption As New AppearanceObject
        Private ReadOnly FLookAndFeel As New UserLookAndFeel
        Private FCaptionImage As Image
        Private FCaptionImageLocation As GroupElementLocation
        Private FCaptionLocation As Locations
        Private FContentImageAlignment As ContentAlignment = ContentAlignment.MiddleCenter

        Public ReadOnly Property Appearance As AppearanceObject
            Get
                Return Me.FAppearance
            End Get
        End Property

        Public ReadOnly Property AppearanceCaption As AppearanceObject
            Get
                Return Me.FAppearanceCaption
            End Get
        End Property

        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return Me.FLookAndFeel
            End Get
        End Property

        ''' <summary>
        ''' The caption image and its location are only stored, so the GroupBox caption shows text
        ''' alone, whereas DevExpress draws the image in the group caption.
        ''' </summary>
        Public Property CaptionImage As Image
            Get
                Return Me.FCaptionImage
            End Get
            Set(ByVal value As Image)
                Me.FCaptionImage = value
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

        Public Property CaptionLocation As Locations
            Get
                Return Me.FCaptionLocation
            End Get
            Set(ByVal value As Locations)
                Me.FCaptionLocation = value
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

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly FAppearance As New AppearanceObject
        Private ReadOnly FLookAndFeel As New UserLookAndFeel
        Private FContentImageAlignment As ContentAlignment = ContentAlignment.MiddleCenter

        Public ReadOnly Property Appearance As AppearanceObject
            Get
                Return Me.FAppearance
            End Get
        End Property

        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return Me.FLookAndFeel
            End Get
        End Property

        Public Property ContentImageAlignment As ContentAlignment
            Get
                Return Me.FContentImageAlignment
            End Get
            Set(ByVal value As ContentAlignment)
                Me.FContentImageAlignment = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' A ProgressBar. Position is kept within Properties.Minimum..Maximum: values outside are
    ''' clamped, as the original does.
    ''' </summary>
    Public Class ProgressBarControl
        Inherits ProgressBar

        Private ReadOnly FProperties As New RepositoryItemProgressBar

        Public Sub New()
            AddHandler Me.FProperties.PropertiesChanged, AddressOf Me.PropertiesChanged
        End Sub

        Public ReadOnly Property Properties As RepositoryItemProgressBar
            Get
                Return Me.FProperties
            End Get
        End Property

        Private Sub PropertiesChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim position As Integer = Me.Value
            Me.Minimum = Math.Min(Me.FProperties.Minimum, Me.FProperties.Maximum)
            Me.Maximum = Me.FProperties.Maximum
            Me.Position = position
        End Sub

        Public Property Position As Integer
            Get
                Return Me.Value
            End Get
            Set(ByVal value As Integer)
                Me.Value = Math.Max(Me.Minimum, Math.Min(Me.Maximum, value))
            End Set
        End Property
    End Class

    ''' <summary>
    ''' An endlessly moving bar drawn by the control itself, with its Text drawn over it when
    ''' Properties.ShowTitle is set.
    ''' </summary>
    Public Class MarqueeProgressBarControl
        Inherits Control

        Private Const BlockWidth As Integer = 60
        Private ReadOnly FProperties As New RepositoryItemMarqueeProgressBar
        Private ReadOnly FTimer As New Timer
        Private FOffset As Integer
        Private FEditValue As Object
        Private FToolTipIconType As ToolTipIconType
        Private FAllowHtmlTextInToolTip As DefaultBoolean = DefaultBoolean.Default

        Public Sub New()
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or _
                        ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            ' The 40 ms interval and the 4-pixel step per tick are fixed here, whereas DevExpress
            ' sets the marquee speed through Properties.MarqueeAnimationSpeed.
            Me.FTimer.Interval = 40
            AddHandler Me.FTimer.Tick, AddressOf Me.TimerTick
            AddHandler Me.FProperties.PropertiesChanged, AddressOf Me.PropertiesChanged
        End Sub

        Public ReadOnly Property Properties As RepositoryItemMarqueeProgressBar
            Get
                Return Me.FProperties
            End Get
        End Property

        Private Sub PropertiesChanged(ByVal sender As Object, ByVal e As EventArgs)
            Me.Invalidate()
        End Sub

        Public Property EditValue As Object
            Get
                Return Me.FEditValue
            End Get
            Set(ByVal value As Object)
                Me.FEditValue = value
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                If value = MyBase.Text Then Return
                MyBase.Text = value
                Me.Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            Me.FTimer.Start()
        End Sub

        Protected Overrides Sub OnHandleDestroyed(ByVal e As EventArgs)
            Me.FTimer.Stop()
            MyBase.OnHandleDestroyed(e)
        End Sub

        Private Sub TimerTick(ByVal sender As Object, ByVal e As EventArgs)
            Me.FOffset = (Me.FOffset + 4) Mod (Math.Max(1, Me.Width) + BlockWidth)
            Me.Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim area As Rectangle = Me.ClientRectangle
            e.Graphics.Clear(SystemColors.Window)
            e.Graphics.FillRectangle(SystemBrushes.Highlight, New Rectangle(area.X + Me.FOffset - BlockWidth, area.Y + 2, BlockWidth, area.Height - 4))
            e.Graphics.DrawRectangle(SystemPens.ControlDark, area.X, area.Y, area.Width - 1, area.Height - 1)
            If Me.FProperties.ShowTitle AndAlso Not String.IsNullOrEmpty(Me.Text) Then
                TextRenderer.DrawText(e.Graphics, Me.Text, Me.Font, area, SystemColors.WindowText, _
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End If
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Me.FTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub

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
