' Stand-in for the DevExpress bars and docking (DevExpress.XtraBars, .Docking), which cannot be had here.
' A BarManager shows its bars on the control given as Form when it ends initialisation: the main menu as a
' MenuStrip, the status bar as a StatusStrip, other bars as ToolStrips, each in the BarDockControl of its
' side. A PopupMenu is a ContextMenuStrip. A DockPanel is a Panel docked on its side, its Text as caption.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars

    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    <Flags()> Public Enum BarCanDockStyle
        Floating = 1
        Left = 2
        Top = 4
        Right = 8
        Bottom = 16
        Standalone = 32
        All = 63
    End Enum

    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Enum BarStaticItemSize
        None
        Content
        Spring
    End Enum

    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionInMenu
        CaptionGlyph
    End Enum

    Public Enum BarLinkUserDefines
        None = 0
        Caption = 1
        Glyph = 2
        PaintStyle = 4
        Width = 8
    End Enum

    Public Enum BarButtonStyle
        [Default]
        Check
        DropDown
    End Enum

    Public Class BarShortcut
        Public ReadOnly Key As Keys

        Public Sub New(ByVal key As Keys)
            Me.Key = key
        End Sub
    End Class

    Public Class ItemClickEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' The event data here carry nothing, unlike DevExpress, whose ItemClickEventArgs gives the
        ''' clicked Item and Link.
        ''' </summary>
        Friend Sub New()
        End Sub
    End Class

    Public Delegate Sub ItemClickEventHandler(ByVal sender As Object, ByVal e As ItemClickEventArgs)

    Public Class AppearanceOptions
        Public UseFont As Boolean
        Public UseBackColor As Boolean
    End Class

    Public Class AppearanceObject
        Public Font As Font
        Public BackColor As Color
        Public BackColor2 As Color
        Public GradientMode As Drawing2D.LinearGradientMode
        Public ReadOnly Options As New AppearanceOptions
    End Class

    Public Class SubMenuAppearances
        Public ReadOnly Menu As New AppearanceObject
        Public ReadOnly MenuBar As New AppearanceObject
        Public ReadOnly SideStrip As New AppearanceObject
        Public ReadOnly SideStripNonRecent As New AppearanceObject
    End Class

    Public Class BarAppearances
        Public ReadOnly Bar As New AppearanceObject
        Public ReadOnly Dock As New AppearanceObject
        Public ReadOnly MainMenu As New AppearanceObject
        Public ReadOnly StatusBar As New AppearanceObject
        Public ReadOnly SubMenu As New SubMenuAppearances
        Public ItemsFont As Font
    End Class

    Public Class DockingAppearances
        Public ReadOnly ActiveTab As New AppearanceObject
        Public ReadOnly FloatFormCaption As New AppearanceObject
        Public ReadOnly FloatFormCaptionActive As New AppearanceObject
        Public ReadOnly HideContainer As New AppearanceObject
        Public ReadOnly HidePanelButton As New AppearanceObject
        Public ReadOnly HidePanelButtonActive As New AppearanceObject
        Public ReadOnly Panel As New AppearanceObject
        Public ReadOnly PanelCaption As New AppearanceObject
        Public ReadOnly PanelCaptionActive As New AppearanceObject
        Public ReadOnly Tabs As New AppearanceObject
    End Class

    ''' <summary>Shared look settings of bars and dock panels; kept.</summary>
    Public Class BarAndDockingController
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly AppearancesBar As New BarAppearances
        Public ReadOnly AppearancesDocking As New DockingAppearances
        Public ReadOnly LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public PaintStyleName As String

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>
        ''' Both init calls do nothing. The appearances, look-and-feel and paint style held here are
        ''' never applied to any strip or panel, unlike in DevExpress.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A link of an item on a bar, sub-menu or popup menu.</summary>
    Public Class LinkPersistInfo
        Public Item As BarItem
        Public BeginGroup As Boolean

        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub

        Public Sub New(ByVal item As BarItem, ByVal beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub

        ''' <summary>
        ''' userDefine, caption, mostRecentlyUsed, visible and width are dropped, so every link
        ''' shows its item's own caption and stays visible. In DevExpress these settings belong to
        ''' the link.
        ''' </summary>
        Public Sub New(ByVal userDefine As BarLinkUserDefines, ByVal item As BarItem, ByVal caption As String, _
                       ByVal beginGroup As Boolean, ByVal mostRecentlyUsed As Boolean, ByVal visible As Boolean, ByVal width As Integer)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub
    End Class

    Public Class LinksInfo
        Inherits List(Of LinkPersistInfo)
    End Class

    ''' <summary>
    ''' An item of a bar or menu. Each place it is shown gets a ToolStripItem; setting Caption, Glyph,
    ''' Enabled or Visibility changes them all, and a click on any raises ItemClick.
    ''' </summary>
    Public MustInherit Class BarItem
        Inherits Component

        Private mCaption As String = ""
        Private mGlyph As Image
        Private mEnabled As Boolean = True
        Private mVisibility As BarItemVisibility = BarItemVisibility.Always
        Protected Friend Shown As New List(Of ToolStripItem)
        Public Id As Integer
        Public Name As String
        Public Hint As String
        Public ImageIndex As Integer = -1
        Public ItemShortcut As BarShortcut
        Public Tag As Object
        Public PaintStyle As BarItemPaintStyle
        Public Border As DevExpress.XtraEditors.Controls.BorderStyles
        Public Width As Integer
        Public Event ItemClick As ItemClickEventHandler

        Public Property Caption() As String
            Get
                Return mCaption
            End Get
            Set(ByVal value As String)
                mCaption = value
                For Each t As ToolStripItem In Shown
                    t.Text = value
                Next
            End Set
        End Property

        Public Property Glyph() As Image
            Get
                Return mGlyph
            End Get
            Set(ByVal value As Image)
                mGlyph = value
                For Each t As ToolStripItem In Shown
                    t.Image = value
                Next
            End Set
        End Property

        Public Property Enabled() As Boolean
            Get
                Return mEnabled
            End Get
            Set(ByVal value As Boolean)
                mEnabled = value
                For Each t As ToolStripItem In Shown
                    t.Enabled = value
                Next
            End Set
        End Property

        Public Property Visibility() As BarItemVisibility
            Get
                Return mVisibility
            End Get
            Set(ByVal value As BarItemVisibility)
                mVisibility = value
                For Each t As ToolStripItem In Shown
                    t.Visible = IsVisible
                Next
            End Set
        End Property

        Protected ReadOnly Property IsVisible() As Boolean
            Get
                Return mVisibility = BarItemVisibility.Always OrElse mVisibility = BarItemVisibility.OnlyInRuntime
            End Get
        End Property

        ''' <summary>Makes the ToolStripItem that shows this item in a menu (inMenu) or on a bar.</summary>
        Protected MustOverride Function CreateToolStripItem(ByVal inMenu As Boolean, ByVal onStatusBar As Boolean) As ToolStripItem

        Friend Function MakeToolStripItem(ByVal inMenu As Boolean, ByVal onStatusBar As Boolean) As ToolStripItem
            Dim t As ToolStripItem = CreateToolStripItem(inMenu, onStatusBar)
            t.Name = Name
            t.Text = mCaption
            t.Enabled = mEnabled
            t.Visible = IsVisible
            t.ToolTipText = Hint
            ' Only Glyph gives a picture here. ImageIndex and the manager's Images list are never
            ' read, whereas DevExpress shows the indexed image from that list.
            If mGlyph IsNot Nothing Then t.Image = mGlyph
            Dim mi As ToolStripMenuItem = TryCast(t, ToolStripMenuItem)
            ' A shortcut is set only on menu items, and only when WinForms accepts it. So the
            ' shortcut of an item that sits only on a toolbar does nothing here, unlike in
            ' DevExpress.
            If mi IsNot Nothing AndAlso ItemShortcut IsNot Nothing AndAlso ToolStripManager.IsValidShortcut(ItemShortcut.Key) Then
                mi.ShortcutKeys = ItemShortcut.Key
            End If
            Shown.Add(t)
            Return t
        End Function

        Protected Friend Overridable Sub OnClick()
            RaiseEvent ItemClick(Me, New ItemClickEventArgs())
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem

        Private mChecked As Boolean
        Public ButtonStyle As BarButtonStyle
        Public Event CheckedChanged As ItemClickEventHandler

        ''' <summary>The pressed state of a button whose ButtonStyle is Check.</summary>
        Public Property Checked() As Boolean
            Get
                Return mChecked
            End Get
            Set(ByVal value As Boolean)
                If value = mChecked Then Return
                mChecked = value
                For Each t As ToolStripItem In Shown
                    If TypeOf t Is ToolStripMenuItem Then DirectCast(t, ToolStripMenuItem).Checked = value
                    If TypeOf t Is ToolStripButton Then DirectCast(t, ToolStripButton).Checked = value
                Next
                RaiseEvent CheckedChanged(Me, New ItemClickEventArgs())
            End Set
        End Property

        ''' <summary>
        ''' A ButtonStyle of DropDown gets no drop-down arrow or menu here; only Check changes how
        ''' the button behaves, unlike in DevExpress.
        ''' </summary>
        Protected Overrides Function CreateToolStripItem(ByVal inMenu As Boolean, ByVal onStatusBar As Boolean) As ToolStripItem
            Dim t As ToolStripItem
            If inMenu Then
                t = New ToolStripMenuItem
                DirectCast(t, ToolStripMenuItem).Checked = mChecked
            Else
                t = New ToolStripButton
                DirectCast(t, ToolStripButton).Checked = mChecked
            End If
            AddHandler t.Click, Sub() OnClick()
            Return t
        End Function

        Protected Friend Overrides Sub OnClick()
            If ButtonStyle = BarButtonStyle.Check Then Checked = Not Checked
            MyBase.OnClick()
        End Sub
    End Class

    Public Class BarCheckItem
        Inherits BarButtonItem

        Public Sub New()
            ButtonStyle = BarButtonStyle.Check
        End Sub
    End Class

    Public Class BarSubItem
        Inherits BarItem

        Public ReadOnly LinksPersistInfo As New LinksInfo

        Protected Overrides Function CreateToolStripItem(ByVal inMenu As Boolean, ByVal onStatusBar As Boolean) As ToolStripItem
            Dim t As ToolStripDropDownItem
            ' The drop-down is filled once, when this ToolStripItem is made. Links added
            ' afterwards appear only after the manager shows its bars again, whereas DevExpress
            ' shows them at once.
            If inMenu Then t = New ToolStripMenuItem Else t = New ToolStripDropDownButton
            BarManager.AddLinks(t.DropDownItems, LinksPersistInfo, True, False)
            Return t
        End Function
    End Class

    Public Class BarStaticItem
        Inherits BarItem

        Public AutoSize As BarStaticItemSize = BarStaticItemSize.Content
        Public TextAlignment As StringAlignment

        Protected Overrides Function CreateToolStripItem(ByVal inMenu As Boolean, ByVal onStatusBar As Boolean) As ToolStripItem
            Dim t As ToolStripLabel
            If onStatusBar Then
                Dim s As New ToolStripStatusLabel
                s.Spring = (AutoSize = BarStaticItemSize.Spring)
                t = s
            Else
                t = New ToolStripLabel
            End If
            If TextAlignment = StringAlignment.Near Then t.TextAlign = ContentAlignment.MiddleLeft
            If AutoSize = BarStaticItemSize.None AndAlso Width > 0 Then
                t.AutoSize = False
                t.Width = Width
            End If
            Return t
        End Function
    End Class

    ''' <summary>An editor on a bar; a progress bar repository item shows as a ToolStripProgressBar.</summary>
    Public Class BarEditItem
        Inherits BarItem

        Private WithEvents mEdit As RepositoryItem
        Private mEditValue As Object

        Public Property Edit() As RepositoryItem
            Get
                Return mEdit
            End Get
            Set(ByVal value As RepositoryItem)
                mEdit = value
                Dim bar As RepositoryItemProgressBar = TryCast(value, RepositoryItemProgressBar)
                If bar IsNot Nothing Then AddHandler bar.Changed, AddressOf ShowValue
            End Set
        End Property

        Public Property EditValue() As Object
            Get
                Return mEditValue
            End Get
            Set(ByVal value As Object)
                mEditValue = value
                ShowValue(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub ShowValue(ByVal sender As Object, ByVal e As EventArgs)
            Dim bar As RepositoryItemProgressBar = TryCast(mEdit, RepositoryItemProgressBar)
            For Each t As ToolStripItem In Shown
                Dim p As ToolStripProgressBar = TryCast(t, ToolStripProgressBar)
                If p IsNot Nothing AndAlso bar IsNot Nothing Then
                    p.Maximum = Math.Max(0, bar.Maximum)
                    Dim v As Integer = 0
                    If mEditValue IsNot Nothing AndAlso IsNumeric(mEditValue) Then v = CInt(mEditValue)
                    p.Value = Math.Max(p.Minimum, Math.Min(p.Maximum, v))
                ElseIf p Is Nothing Then
                    t.Text = If(mEditValue Is Nothing, "", mEditValue.ToString())
                End If
            Next
        End Sub

        Protected Overrides Function CreateToolStripItem(ByVal inMenu As Boolean, ByVal onStatusBar As Boolean) As ToolStripItem
            If TypeOf mEdit Is RepositoryItemProgressBar Then
                Dim p As New StripProgressBar
                If Width > 0 Then p.Width = Width
                Return p
            End If
            ' Any other repository item shows as a label with EditValue's text and cannot be
            ' edited, where DevExpress puts the editor itself on the bar.
            Return New ToolStripLabel
        End Function

        ''' <summary>
        ''' Disposed only with its strip: Mono's ToolStripControlHost also disposes its control from the
        ''' finalizer (a page the window never disposed), off the UI thread, and that fails.
        ''' </summary>
        Private Class StripProgressBar
            Inherits ToolStripProgressBar

            Protected Overrides Sub Dispose(ByVal disposing As Boolean)
                If disposing Then MyBase.Dispose(disposing)
            End Sub
        End Class

        Friend Sub Refresh()
            ShowValue(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class BarOptions
        Public AllowQuickCustomization As Boolean = True
        Public DrawDragBorder As Boolean = True
        Public MultiLine As Boolean
        Public UseWholeRow As Boolean
    End Class

    ''' <summary>A bar of item links; the BarManager shows it as a strip.</summary>
    Public Class Bar
        Public BarName As String
        Public Text As String
        ''' <summary>
        ''' DockCol, DockRow, CanDockStyle and OptionsBar are kept but not read. Strips are laid out
        ''' in the order of Bars and cannot be dragged, floated or customised as in DevExpress.
        ''' </summary>
        Public DockStyle As BarDockStyle = BarDockStyle.Top
        Public DockCol As Integer
        Public DockRow As Integer
        Public CanDockStyle As BarCanDockStyle = BarCanDockStyle.All
        Public ReadOnly LinksPersistInfo As New LinksInfo
        Public ReadOnly OptionsBar As New BarOptions
        Public ReadOnly Appearance As New AppearanceObject
    End Class

    Public Class BarDockControl
        Inherits Panel
    End Class

    Public Class DockControlCollection
        Inherits List(Of BarDockControl)
    End Class

    Public Class BarItemCollection
        Inherits List(Of BarItem)
    End Class

    Public Class BarCollection
        Inherits List(Of Bar)
    End Class

    Public Class RepositoryItemCollection
        Inherits List(Of RepositoryItem)
    End Class

    ''' <summary>A context menu of item links, shown by the controls given to BarManager.SetPopupContextMenu.</summary>
    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly LinksPersistInfo As New LinksInfo
        Public Manager As BarManager
        Public Name As String
        Private mStrip As ContextMenuStrip

        ''' <summary>The context menu; its items are made anew each time it opens.</summary>
        Friend ReadOnly Property Strip() As ContextMenuStrip
            Get
                If mStrip Is Nothing Then
                    mStrip = New ContextMenuStrip
                    AddHandler mStrip.Opening, AddressOf Fill
                End If
                Return mStrip
            End Get
        End Property

        Private Sub Fill(ByVal sender As Object, ByVal e As CancelEventArgs)
            For Each t As ToolStripItem In mStrip.Items
                For Each link As LinkPersistInfo In LinksPersistInfo
                    If link.Item IsNot Nothing Then link.Item.Shown.Remove(t)
                Next
            Next
            mStrip.Items.Clear()
            BarManager.AddLinks(mStrip.Items, LinksPersistInfo, True, False)
            e.Cancel = False
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' Holds the bars and items of a form (or user control). At EndInit it shows each bar as a strip in the
    ''' dock control of its side (Top, Bottom, Left, Right, in the order the dock controls were added).
    ''' </summary>
    Public Class BarManager
        Inherits DevExpress.XtraEditors.Container.ComponentEditorContainer
        Implements ISupportInitialize

        Public ReadOnly Bars As New BarCollection
        Public ReadOnly Items As New BarItemCollection
        Public ReadOnly DockControls As New DockControlCollection
        Public ReadOnly RepositoryItems As New RepositoryItemCollection
        Public Form As Control
        Public MainMenu As Bar
        Public StatusBar As Bar
        Public Controller As BarAndDockingController
        Public DockManager As DevExpress.XtraBars.Docking.DockManager
        Public DockWindowTabFont As Font
        Public MaxItemId As Integer
        Public Images As ImageList
        Public ShowFullMenus As Boolean
        Private strips As New List(Of ToolStrip)

        Public Sub SetPopupContextMenu(ByVal ctl As Control, ByVal menu As PopupMenu)
            ctl.ContextMenuStrip = If(menu Is Nothing, Nothing, menu.Strip)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowBars()
        End Sub

        Friend Shared Sub AddLinks(ByVal target As ToolStripItemCollection, ByVal links As LinksInfo, ByVal inMenu As Boolean, ByVal onStatusBar As Boolean)
            For Each link As LinkPersistInfo In links
                If link.Item Is Nothing Then Continue For
                If link.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator)
                target.Add(link.Item.MakeToolStripItem(inMenu, onStatusBar))
            Next
        End Sub

        ''' <summary>Puts every bar on the form anew (a derived page may add bars after the base did).</summary>
        Private Sub ShowBars()
            If Form Is Nothing Then Return
            For Each s As ToolStrip In strips
                If s.Parent IsNot Nothing Then s.Parent.Controls.Remove(s)
                For Each t As ToolStripItem In s.Items
                    For Each item As BarItem In Items
                        item.Shown.Remove(t)
                    Next
                Next
                s.Dispose()
            Next
            strips.Clear()
            For i As Integer = 0 To DockControls.Count - 1
                Dim side() As DockStyle = {DockStyle.Top, DockStyle.Bottom, DockStyle.Left, DockStyle.Right}
                If i < side.Length Then DockControls(i).Dock = side(i)
                If DockControls(i).Dock = DockStyle.Top OrElse DockControls(i).Dock = DockStyle.Bottom Then
                    DockControls(i).Height = 0
                Else
                    DockControls(i).Width = 0
                End If
            Next
            For Each b As Bar In Bars
                Dim strip As ToolStrip
                If b Is MainMenu Then
                    strip = New MenuStrip
                ElseIf b Is StatusBar Then
                    strip = New StatusStrip
                    DirectCast(strip, StatusStrip).SizingGrip = False
                Else
                    strip = New ToolStrip
                End If
                strip.Name = b.BarName
                strip.Text = b.Text
                ' A bar's own font is the only appearance a strip takes. The manager's MainMenu
                ' and StatusBar appearances and ItemsFont are not applied, unlike in DevExpress.
                If b.Appearance.Options.UseFont AndAlso b.Appearance.Font IsNot Nothing Then strip.Font = b.Appearance.Font
                AddLinks(strip.Items, b.LinksPersistInfo, b Is MainMenu, b Is StatusBar)
                PlaceStrip(strip, b.DockStyle)
                strips.Add(strip)
            Next
            For Each item As BarItem In Items
                If TypeOf item Is BarEditItem Then DirectCast(item, BarEditItem).Refresh()
            Next
        End Sub

        Private Sub PlaceStrip(ByVal strip As ToolStrip, ByVal side As BarDockStyle)
            Dim dock As DockStyle
            Select Case side
                Case BarDockStyle.Bottom : dock = DockStyle.Bottom
                Case BarDockStyle.Left : dock = DockStyle.Left
                Case BarDockStyle.Right : dock = DockStyle.Right
                ' None and Standalone bars go to the top here, while DevExpress floats a None bar
                ' and puts a Standalone bar in its own dock control.
                Case Else : dock = DockStyle.Top
            End Select
            Dim host As Control = Nothing
            For Each dc As BarDockControl In DockControls
                If dc.Dock = dock Then host = dc
            Next
            strip.Dock = If(dock = DockStyle.Bottom, DockStyle.Bottom, If(dock = DockStyle.Top, DockStyle.Top, dock))
            If host Is Nothing Then
                Form.Controls.Add(strip)
                strip.SendToBack()
                Return
            End If
            If dock = DockStyle.Left OrElse dock = DockStyle.Right Then
                strip.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
                host.Width += strip.PreferredSize.Width
            Else
                host.Height += Math.Max(strip.PreferredSize.Height, strip.Height)
            End If
            host.Controls.Add(strip)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Docking

    Public Enum DockingStyle
        Float
        Top
        Bottom
        Left
        Right
        Fill
    End Enum

    Public Class DockingOptions
        Public ShowCloseButton As Boolean = True
        Public ShowMaximizeButton As Boolean = True
    End Class

    Public Class DockPanelOptions
        Public AllowDockBottom As Boolean = True
        Public AllowDockTop As Boolean = True
    End Class

    ''' <summary>The panel that holds a DockPanel's controls; it fills the panel under the caption.</summary>
    Public Class ControlContainer
        Inherits Panel

        Public Sub New()
            MyBase.Dock = DockStyle.Fill
        End Sub
    End Class

    ''' <summary>A Panel docked on one side of its form, its Text painted as a caption above its controls.</summary>
    Public Class DockPanel
        Inherits Panel

        Private Const CaptionHeight As Integer = 22
        Private mDock As DockingStyle = DockingStyle.Left
        Public FloatSize As Size
        Public ID As Guid
        Public ImageIndex As Integer = -1
        Public ReadOnly Options As New DockPanelOptions

        Public Sub New()
            Padding = New Padding(0, CaptionHeight, 0, 0)
            MyBase.Dock = DockStyle.Left
        End Sub

        Public Shadows Property Dock() As DockingStyle
            Get
                Return mDock
            End Get
            Set(ByVal value As DockingStyle)
                mDock = value
                Select Case value
                    Case DockingStyle.Top : MyBase.Dock = DockStyle.Top
                    Case DockingStyle.Bottom : MyBase.Dock = DockStyle.Bottom
                    Case DockingStyle.Right : MyBase.Dock = DockStyle.Right
                    Case DockingStyle.Fill : MyBase.Dock = DockStyle.Fill
                    ' A floating panel stays in its form with no docking and FloatSize is not
                    ' used. DevExpress moves such a panel to a separate float window.
                    Case DockingStyle.Float : MyBase.Dock = DockStyle.None
                    Case Else : MyBase.Dock = DockStyle.Left
                End Select
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r As New Rectangle(0, 0, Width, CaptionHeight)
            e.Graphics.FillRectangle(SystemBrushes.ActiveCaption, r)
            ' Only the caption text is drawn. No close, maximize or auto-hide buttons appear,
            ' whatever DockingOptions say, unlike in DevExpress.
            TextRenderer.DrawText(e.Graphics, Text, Font, r, SystemColors.ActiveCaptionText, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class

    Public Class DockPanels
        Inherits List(Of DockPanel)
    End Class

    ''' <summary>Docks its root panels on its form.</summary>
    Public Class DockManager
        Inherits Component
        Implements ISupportInitialize

        Public Form As Control
        Public Controller As BarAndDockingController
        Public Images As ImageList
        Public ReadOnly DockingOptions As New DockingOptions
        Public ReadOnly RootPanels As New DockPanels
        Public ReadOnly TopZIndexControls As New List(Of String)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If Form Is Nothing Then Return
            For Each p As DockPanel In RootPanels
                ' Each root panel is only added to the form. TopZIndexControls and the panel
                ' Options are ignored, and panels get no tabs, auto-hide or drag docking as they
                ' would in DevExpress.
                If p.Parent Is Nothing Then Form.Controls.Add(p)
            Next
        End Sub
    End Class

End Namespace
