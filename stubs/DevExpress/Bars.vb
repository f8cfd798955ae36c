' Stand-in for DevExpress WinForms (DevExpress.XtraBars: bar items, ribbon, status bar), written for this project.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars

    Public Enum BarItemLinkAlignment
        [Default]
        Left
        Right
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs

        Private ReadOnly FItem As BarItem

        Public Sub New(ByVal item As BarItem)
            Me.FItem = item
        End Sub

        Public ReadOnly Property Item As BarItem
            Get
                Return Me.FItem
            End Get
        End Property
    End Class

    Public Delegate Sub ItemClickEventHandler(ByVal sender As Object, ByVal e As ItemClickEventArgs)

    ''' <summary>A command shown by the ribbon or status bar; clicking its button raises ItemClick.</summary>
    Public Class BarItem
        Inherits Component

        Private FCaption As String = String.Empty
        Private FGlyph As Image
        Private FLargeGlyph As Image
        Private FId As Integer
        Private FName As String = String.Empty
        Private FEnabled As Boolean = True

        Public Event ItemClick As ItemClickEventHandler

        Public Property Caption As String
            Get
                Return Me.FCaption
            End Get
            Set(ByVal value As String)
                Me.FCaption = value
            End Set
        End Property

        Public Property Glyph As Image
            Get
                Return Me.FGlyph
            End Get
            Set(ByVal value As Image)
                Me.FGlyph = value
            End Set
        End Property

        Public Property LargeGlyph As Image
            Get
                Return Me.FLargeGlyph
            End Get
            Set(ByVal value As Image)
                Me.FLargeGlyph = value
            End Set
        End Property

        Public Property Id As Integer
            Get
                Return Me.FId
            End Get
            Set(ByVal value As Integer)
                Me.FId = value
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

        Public Property Enabled As Boolean
            Get
                Return Me.FEnabled
            End Get
            Set(ByVal value As Boolean)
                Me.FEnabled = value
            End Set
        End Property

        ''' <summary>Raises ItemClick as a click on the item's button does.</summary>
        Public Sub PerformClick()
            If Me.FEnabled Then RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    ''' <summary>
    ''' An item that hosts an editor. With a RepositoryItemCheckEdit it shows a check box whose state
    ''' is EditValue (Edit.ValueChecked / ValueUnchecked, True / False by default).
    ''' </summary>
    Public Class BarEditItem
        Inherits BarItem

        Private FEdit As RepositoryItem
        Private FEditValue As Object
        Private FAlignment As BarItemLinkAlignment

        Public Event EditValueChanged As EventHandler

        Public Property Edit As RepositoryItem
            Get
                Return Me.FEdit
            End Get
            Set(ByVal value As RepositoryItem)
                Me.FEdit = value
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return Me.FEditValue
            End Get
            Set(ByVal value As Object)
                If Object.Equals(Me.FEditValue, value) Then Return
                Me.FEditValue = value
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Alignment As BarItemLinkAlignment
            Get
                Return Me.FAlignment
            End Get
            Set(ByVal value As BarItemLinkAlignment)
                Me.FAlignment = value
            End Set
        End Property

        ''' <summary>Makes the control that shows this item in a ribbon group or the status bar.</summary>
        Friend Function CreateControl() As Control
            Dim checkEdit As RepositoryItemCheckEdit = TryCast(Me.FEdit, RepositoryItemCheckEdit)
            If checkEdit Is Nothing Then
                Dim label As New Label
                label.AutoSize = True
                ' An editor other than a check edit shows here as a label built once from Caption
                ' and EditValue. The label is not refreshed when EditValue changes, whereas
                ' DevExpress shows the editor itself.
                label.Text = Me.Caption & " " & Convert.ToString(Me.FEditValue)
                Return label
            End If
            Dim box As New CheckBox
            box.AutoSize = True
            box.Text = Me.Caption
            box.Checked = Object.Equals(Me.FEditValue, checkEdit.ValueChecked)
            AddHandler box.CheckedChanged, Sub(sender As Object, e As EventArgs) Me.EditValue = If(box.Checked, checkEdit.ValueChecked, checkEdit.ValueUnchecked)
            Dim valueChanged As EventHandler = Sub(sender As Object, e As EventArgs) box.Checked = Object.Equals(Me.FEditValue, checkEdit.ValueChecked)
            AddHandler Me.EditValueChanged, valueChanged
            AddHandler box.Disposed, Sub(sender As Object, e As EventArgs) RemoveHandler Me.EditValueChanged, valueChanged
            Return box
        End Function
    End Class

    Public Class BarItemCollection
        Inherits NotifyingCollection(Of BarItem)
    End Class

    ''' <summary>The items shown by a ribbon page group or the status bar, in order.</summary>
    Public Class BarItemLinkCollection
        Inherits NotifyingCollection(Of BarItem)
    End Class

    Public Class BarManagerProperties
        Private FDefaultGlyphSize As Size = New Size(16, 16)
        Private FDefaultLargeGlyphSize As Size = New Size(32, 32)

        Public Property DefaultGlyphSize As Size
            Get
                Return Me.FDefaultGlyphSize
            End Get
            Set(ByVal value As Size)
                Me.FDefaultGlyphSize = value
            End Set
        End Property

        Public Property DefaultLargeGlyphSize As Size
            Get
                Return Me.FDefaultLargeGlyphSize
            End Get
            Set(ByVal value As Size)
                Me.FDefaultLargeGlyphSize = value
            End Set
        End Property
    End Class

    Public Class BarAndDockingController
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly FLookAndFeel As New UserLookAndFeel
        Private ReadOnly FPropertiesBar As New BarManagerProperties

        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return Me.FLookAndFeel
            End Get
        End Property

        Public ReadOnly Property PropertiesBar As BarManagerProperties
            Get
                Return Me.FPropertiesBar
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class DefaultBarAndDockingController
        Inherits Component

        Private ReadOnly FController As New BarAndDockingController

        Public ReadOnly Property Controller As BarAndDockingController
            Get
                Return Me.FController
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraBars.Ribbon

    Public Enum RibbonControlStyle
        [Default]
        Office2007
        Office2010
        Office2013
    End Enum

    Public Class RibbonForm
        Inherits XtraForm

        Private FRibbon As RibbonControl
        Private FStatusBar As RibbonStatusBar

        Public Property Ribbon As RibbonControl
            Get
                Return Me.FRibbon
            End Get
            Set(ByVal value As RibbonControl)
                ' In this stub, setting Ribbon or StatusBar only stores the reference and adds
                ' nothing to the form; a DevExpress RibbonForm draws its ribbon into its title
                ' bar.
                Me.FRibbon = value
            End Set
        End Property

        Public Property StatusBar As RibbonStatusBar
            Get
                Return Me.FStatusBar
            End Get
            Set(ByVal value As RibbonStatusBar)
                Me.FStatusBar = value
            End Set
        End Property
    End Class

    Public Class RibbonPage
        Inherits Component

        Private ReadOnly FGroups As New RibbonPageGroupCollection
        Private FName As String = String.Empty
        Private FText As String = String.Empty

        Public ReadOnly Property Groups As RibbonPageGroupCollection
            Get
                Return Me.FGroups
            End Get
        End Property

        Public Property Name As String
            Get
                Return Me.FName
            End Get
            Set(ByVal value As String)
                Me.FName = value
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
    End Class

    Public Class RibbonPageCollection
        Inherits NotifyingCollection(Of RibbonPage)
    End Class

    Public Class RibbonPageGroup
        Inherits Component

        Private ReadOnly FItemLinks As New BarItemLinkCollection
        Private FName As String = String.Empty
        Private FText As String = String.Empty

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return Me.FItemLinks
            End Get
        End Property

        Public Property Name As String
            Get
                Return Me.FName
            End Get
            Set(ByVal value As String)
                Me.FName = value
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
    End Class

    Public Class RibbonPageGroupCollection
        Inherits NotifyingCollection(Of RibbonPageGroup)
    End Class

    Public Class RepositoryItemCollection
        Inherits NotifyingCollection(Of RepositoryItem)
    End Class

    ''' <summary>
    ''' Docked at the top of its form: one tab per RibbonPage; on each tab one captioned box per
    ''' RibbonPageGroup holding a large button per linked item. A button click raises the item's
    ''' ItemClick. The tabs are built when the designer code ends (EndInit) and again when the
    ''' control is created, so pages, groups and links set up after Pages.AddRange are shown.
    ''' </summary>
    Public Class RibbonControl
        Inherits Control
        Implements ISupportInitialize

        Private Const ButtonHeight As Integer = 66
        Private ReadOnly FTabs As New TabControl
        Private ReadOnly FItems As New BarItemCollection
        Private ReadOnly FPages As New RibbonPageCollection
        Private ReadOnly FRepositoryItems As New RepositoryItemCollection
        Private ReadOnly FExpandCollapseItem As New BarButtonItem
        Private FApplicationButtonText As String
        Private FMaxItemId As Integer
        Private FRibbonStyle As RibbonControlStyle
        Private FStatusBar As RibbonStatusBar

        Public Sub New()
            Me.Dock = DockStyle.Top
            Me.Height = 144
            Me.FTabs.Dock = DockStyle.Fill
            Me.Controls.Add(Me.FTabs)
        End Sub

        Public ReadOnly Property Items As BarItemCollection
            Get
                Return Me.FItems
            End Get
        End Property

        Public ReadOnly Property Pages As RibbonPageCollection
            Get
                Return Me.FPages
            End Get
        End Property

        Public ReadOnly Property RepositoryItems As RepositoryItemCollection
            Get
                Return Me.FRepositoryItems
            End Get
        End Property

        ''' <summary>The built-in minimize-ribbon item; not shown by the stand-in.</summary>
        Public ReadOnly Property ExpandCollapseItem As BarButtonItem
            Get
                Return Me.FExpandCollapseItem
            End Get
        End Property

        Public Property ApplicationButtonText As String
            Get
                Return Me.FApplicationButtonText
            End Get
            Set(ByVal value As String)
                Me.FApplicationButtonText = value
            End Set
        End Property

        Public Property MaxItemId As Integer
            Get
                Return Me.FMaxItemId
            End Get
            Set(ByVal value As Integer)
                Me.FMaxItemId = value
            End Set
        End Property

        Public Property RibbonStyle As RibbonControlStyle
            Get
                Return Me.FRibbonStyle
            End Get
            Set(ByVal value As RibbonControlStyle)
                ' Only stored in this stub, and every style draws the same tabs; in DevExpress the
                ' ribbon's look changes with the style.
                Me.FRibbonStyle = value
            End Set
        End Property

        Public Property StatusBar As RibbonStatusBar
            Get
                Return Me.FStatusBar
            End Get
            Set(ByVal value As RibbonStatusBar)
                Me.FStatusBar = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' Pages, groups or links changed after the control has been created are not shown until
        ''' EndInit runs again. DevExpress instead updates the ribbon as soon as they change.
        ''' </summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Me.BuildPages()
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            Me.BuildPages()
        End Sub

        Private Sub BuildPages()
            Dim selected As Integer = Math.Max(0, Me.FTabs.SelectedIndex)
            Me.FTabs.SuspendLayout()
            Do While Me.FTabs.TabPages.Count > 0
                Dim oldTab As TabPage = Me.FTabs.TabPages(0)
                Me.FTabs.TabPages.RemoveAt(0)
                oldTab.Dispose()
            Loop
            For Each page As RibbonPage In Me.FPages
                Dim tab As New TabPage(page.Text)
                Dim strip As New FlowLayoutPanel
                strip.Dock = DockStyle.Fill
                strip.WrapContents = False
                For Each group As RibbonPageGroup In page.Groups
                    strip.Controls.Add(Me.CreateGroupBox(group))
                Next
                tab.Controls.Add(strip)
                Me.FTabs.TabPages.Add(tab)
            Next
            If selected < Me.FTabs.TabPages.Count Then Me.FTabs.SelectedIndex = selected
            Me.FTabs.ResumeLayout()
        End Sub

        Private Function CreateGroupBox(ByVal group As RibbonPageGroup) As GroupBox
            Dim box As New GroupBox
            box.Text = group.Text
            Dim row As New FlowLayoutPanel
            row.Dock = DockStyle.Fill
            row.WrapContents = False
            Dim width As Integer = 0
            For Each item As BarItem In group.ItemLinks
                Dim itemControl As Control
                If TypeOf item Is BarEditItem Then
                    itemControl = DirectCast(item, BarEditItem).CreateControl()
                Else
                    itemControl = CreateButton(item)
                End If
                row.Controls.Add(itemControl)
                width += itemControl.Width + itemControl.Margin.Horizontal
            Next
            box.Controls.Add(row)
            box.Size = New Size(Math.Max(width, TextRenderer.MeasureText(group.Text, box.Font).Width + 10) + 12, ButtonHeight + 26)
            Return box
        End Function

        Private Shared Function CreateButton(ByVal item As BarItem) As Button
            Dim button As New Button
            button.Text = item.Caption
            ' Enabled is copied once when the button is built, so changing BarItem.Enabled later
            ' leaves the button as it was; in DevExpress the link follows the item.
            button.Enabled = item.Enabled
            Dim glyph As Image = If(item.LargeGlyph, item.Glyph)
            If glyph IsNot Nothing Then
                button.Image = New Bitmap(glyph, New Size(32, 32))
                button.ImageAlign = ContentAlignment.TopCenter
                button.TextAlign = ContentAlignment.BottomCenter
                button.TextImageRelation = TextImageRelation.ImageAboveText
            End If
            button.Size = New Size(Math.Max(72, TextRenderer.MeasureText(item.Caption, button.Font).Width + 16), ButtonHeight)
            AddHandler button.Click, Sub(sender As Object, e As EventArgs) item.PerformClick()
            Return button
        End Function
    End Class

    ''' <summary>
    ''' Docked at the bottom of its form; shows its linked items (right-aligned ones at the right).
    ''' </summary>
    Public Class RibbonStatusBar
        Inherits Panel

        Private ReadOnly FItemLinks As New BarItemLinkCollection
        Private FRibbon As RibbonControl

        Public Sub New()
            Me.Dock = DockStyle.Bottom
            Me.Height = 31
            Me.Padding = New Padding(4, 2, 4, 2)
            AddHandler Me.FItemLinks.Changed, AddressOf Me.ItemLinksChanged
        End Sub

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return Me.FItemLinks
            End Get
        End Property

        Public Property Ribbon As RibbonControl
            Get
                Return Me.FRibbon
            End Get
            Set(ByVal value As RibbonControl)
                ' Only stored in this stub; the status bar never reads it.
                Me.FRibbon = value
            End Set
        End Property

        Private Sub ItemLinksChanged(ByVal sender As Object, ByVal e As EventArgs)
            If Me.IsHandleCreated Then Me.BuildItems()
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            Me.BuildItems()
        End Sub

        Private Sub BuildItems()
            Me.SuspendLayout()
            Do While Me.Controls.Count > 0
                Dim oldControl As Control = Me.Controls(0)
                Me.Controls.RemoveAt(0)
                oldControl.Dispose()
            Loop
            For Each item As BarItem In Me.FItemLinks
                Dim itemControl As Control
                If TypeOf item Is BarEditItem Then
                    itemControl = DirectCast(item, BarEditItem).CreateControl()
                Else
                    ' Buttons for disabled items are not greyed out here; PerformClick just
                    ' ignores their clicks, while DevExpress shows such links disabled.
                    Dim button As New Button
                    button.Text = item.Caption
                    button.AutoSize = True
                    AddHandler button.Click, Sub(sender As Object, e As EventArgs) item.PerformClick()
                    itemControl = button
                End If
                Dim editItem As BarEditItem = TryCast(item, BarEditItem)
                itemControl.Dock = If(editItem IsNot Nothing AndAlso editItem.Alignment = BarItemLinkAlignment.Right, DockStyle.Right, DockStyle.Left)
                Me.Controls.Add(itemControl)
                itemControl.BringToFront()
            Next
            Me.ResumeLayout()
        End Sub
    End Class

End Namespace
