Partial Class ExplorerSearchForm
    Inherits BossMisc.PluginPageForm

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents chkCaseSensitive As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkIncludeSubfolders As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkSearchHidden As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkSearchSystem As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents pnlMsg As System.Windows.Forms.Panel
    Friend WithEvents meInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkTweak As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents imlTree As System.Windows.Forms.ImageList
    Friend WithEvents tvTweaks As System.Windows.Forms.TreeView
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents statusInfo As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents LabelGradient3 As LabelGradient.LabelGradient
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents LabelGradient1 As LabelGradient.LabelGradient
    Friend WithEvents barProgress As DevExpress.XtraBars.BarEditItem
    Friend WithEvents pBar As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ExplorerSearchForm))
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.chkSearchSystem = New DevExpress.XtraEditors.CheckEdit
        Me.chkSearchHidden = New DevExpress.XtraEditors.CheckEdit
        Me.chkIncludeSubfolders = New DevExpress.XtraEditors.CheckEdit
        Me.chkCaseSensitive = New DevExpress.XtraEditors.CheckEdit
        Me.pnlMsg = New System.Windows.Forms.Panel
        Me.meInfo = New System.Windows.Forms.RichTextBox
        Me.chkTweak = New DevExpress.XtraEditors.CheckEdit
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton
        Me.pnlSearch = New System.Windows.Forms.Panel
        Me.imlTree = New System.Windows.Forms.ImageList(Me.components)
        Me.tvTweaks = New System.Windows.Forms.TreeView
        Me.LabelGradient3 = New LabelGradient.LabelGradient
        Me.LabelGradient1 = New LabelGradient.LabelGradient
        Me.Bar1 = New DevExpress.XtraBars.Bar
        Me.statusInfo = New DevExpress.XtraBars.BarStaticItem
        Me.barProgress = New DevExpress.XtraBars.BarEditItem
        Me.pBar = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPage.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        CType(Me.chkSearchSystem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSearchHidden.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIncludeSubfolders.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCaseSensitive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMsg.SuspendLayout()
        CType(Me.chkTweak.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSearch.SuspendLayout()
        CType(Me.pBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'baseBarManager
        '
        Me.baseBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.baseBarManager.Images = Me.imlTree
        Me.baseBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.statusInfo, Me.barProgress})
        Me.baseBarManager.MaxItemId = 2
        Me.baseBarManager.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.pBar})
        Me.baseBarManager.StatusBar = Me.Bar1
        Me.baseBarManager.ToolTipController = Me.ToolTipController
        '
        'lPluginTitle
        '
        Me.lPluginTitle.Name = "lPluginTitle"
        Me.lPluginTitle.Text = "Windows Explorer - Search"
        '
        'pnlPage
        '
        Me.pnlPage.Controls.Add(Me.tvTweaks)
        Me.pnlPage.Controls.Add(Me.LabelGradient1)
        Me.pnlPage.Controls.Add(Me.LabelGradient3)
        Me.pnlPage.Controls.Add(Me.pnlMsg)
        Me.pnlPage.DockPadding.All = 3
        Me.pnlPage.Name = "pnlPage"
        Me.pnlPage.Size = New System.Drawing.Size(538, 450)
        '
        'picPluginGraphic
        '
        Me.picPluginGraphic.Image = CType(resources.GetObject("picPluginGraphic.Image"), System.Drawing.Image)
        Me.picPluginGraphic.Name = "picPluginGraphic"
        '
        'pnlHeader
        '
        Me.pnlHeader.DockPadding.All = 4
        Me.pnlHeader.Name = "pnlHeader"
        '
        'ToolTipController
        '
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.Style = New DevExpress.Utils.ViewStyle("ToolTip style", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseDrawEndEllipsis Or DevExpress.Utils.StyleOptions.UseDrawFocusRect Or DevExpress.Utils.StyleOptions.UseFont Or DevExpress.Utils.StyleOptions.UseForeColor Or DevExpress.Utils.StyleOptions.UseHorzAlignment Or DevExpress.Utils.StyleOptions.UseImage Or DevExpress.Utils.StyleOptions.UseWordWrap Or DevExpress.Utils.StyleOptions.UseVertAlignment, True, True, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        '
        'chkSearchSystem
        '
        Me.chkSearchSystem.Location = New System.Drawing.Point(0, 48)
        Me.chkSearchSystem.Name = "chkSearchSystem"
        Me.chkSearchSystem.Properties.AllowFocused = False
        Me.chkSearchSystem.Properties.Caption = "Search system folders"
        Me.chkSearchSystem.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.chkSearchSystem.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlDark)
        Me.chkSearchSystem.Size = New System.Drawing.Size(152, 20)
        Me.chkSearchSystem.TabIndex = 67
        Me.chkSearchSystem.ToolTip = "OS: Windows XP"
        Me.chkSearchSystem.ToolTipController = Me.ToolTipController
        '
        'chkSearchHidden
        '
        Me.chkSearchHidden.Location = New System.Drawing.Point(0, 30)
        Me.chkSearchHidden.Name = "chkSearchHidden"
        Me.chkSearchHidden.Properties.AllowFocused = False
        Me.chkSearchHidden.Properties.Caption = "Search hidden files && folders"
        Me.chkSearchHidden.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.chkSearchHidden.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlDark)
        Me.chkSearchHidden.Size = New System.Drawing.Size(192, 20)
        Me.chkSearchHidden.TabIndex = 66
        Me.chkSearchHidden.ToolTip = "OS: Windows XP"
        Me.chkSearchHidden.ToolTipController = Me.ToolTipController
        '
        'chkIncludeSubfolders
        '
        Me.chkIncludeSubfolders.Location = New System.Drawing.Point(0, 13)
        Me.chkIncludeSubfolders.Name = "chkIncludeSubfolders"
        Me.chkIncludeSubfolders.Properties.AllowFocused = False
        Me.chkIncludeSubfolders.Properties.Caption = "Include subfolders"
        Me.chkIncludeSubfolders.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.chkIncludeSubfolders.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlDark)
        Me.chkIncludeSubfolders.Size = New System.Drawing.Size(136, 20)
        Me.chkIncludeSubfolders.TabIndex = 65
        Me.chkIncludeSubfolders.ToolTip = "OS: Windows XP"
        Me.chkIncludeSubfolders.ToolTipController = Me.ToolTipController
        '
        'chkCaseSensitive
        '
        Me.chkCaseSensitive.Location = New System.Drawing.Point(0, -4)
        Me.chkCaseSensitive.Name = "chkCaseSensitive"
        Me.chkCaseSensitive.Properties.AllowFocused = False
        Me.chkCaseSensitive.Properties.Caption = "Use Case Sensitive"
        Me.chkCaseSensitive.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.chkCaseSensitive.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlDark)
        Me.chkCaseSensitive.Size = New System.Drawing.Size(144, 20)
        Me.chkCaseSensitive.TabIndex = 64
        Me.chkCaseSensitive.ToolTip = "OS: Windows XP"
        Me.chkCaseSensitive.ToolTipController = Me.ToolTipController
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMsg.Controls.Add(Me.meInfo)
        Me.pnlMsg.Controls.Add(Me.chkTweak)
        Me.pnlMsg.Controls.Add(Me.btnSave)
        Me.pnlMsg.Controls.Add(Me.pnlSearch)
        Me.pnlMsg.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlMsg.DockPadding.All = 4
        Me.pnlMsg.Location = New System.Drawing.Point(3, 327)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Size = New System.Drawing.Size(532, 120)
        Me.pnlMsg.TabIndex = 35
        '
        'meInfo
        '
        Me.meInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.meInfo.BackColor = System.Drawing.SystemColors.Window
        Me.meInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.meInfo.ForeColor = System.Drawing.Color.Black
        Me.meInfo.Location = New System.Drawing.Point(208, 5)
        Me.meInfo.Name = "meInfo"
        Me.meInfo.ReadOnly = True
        Me.meInfo.Size = New System.Drawing.Size(318, 109)
        Me.meInfo.TabIndex = 30
        Me.meInfo.TabStop = False
        Me.meInfo.Text = ""
        '
        'chkTweak
        '
        Me.chkTweak.Location = New System.Drawing.Point(8, 5)
        Me.chkTweak.Name = "chkTweak"
        Me.chkTweak.Properties.Caption = "Tweak is enabled"
        Me.chkTweak.Properties.Enabled = False
        Me.chkTweak.Properties.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.chkTweak.Properties.StyleDisabled = New DevExpress.Utils.ViewStyle("ControlStyleDisabled", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseForeColor, True, False, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlDarkDark)
        Me.chkTweak.Size = New System.Drawing.Size(144, 22)
        Me.chkTweak.TabIndex = 53
        Me.chkTweak.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.Enabled = False
        Me.btnSave.Location = New System.Drawing.Point(8, 88)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(176, 23)
        Me.btnSave.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.Color.White, System.Drawing.SystemColors.ControlText)
        Me.btnSave.TabIndex = 54
        Me.btnSave.Text = "&Save Changes"
        Me.btnSave.Visible = False
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.chkSearchSystem)
        Me.pnlSearch.Controls.Add(Me.chkIncludeSubfolders)
        Me.pnlSearch.Controls.Add(Me.chkCaseSensitive)
        Me.pnlSearch.Controls.Add(Me.chkSearchHidden)
        Me.pnlSearch.Location = New System.Drawing.Point(8, 5)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(184, 72)
        Me.pnlSearch.TabIndex = 58
        Me.pnlSearch.Visible = False
        '
        'imlTree
        '
        Me.imlTree.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlTree.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlTree.ImageStream = CType(resources.GetObject("imlTree.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlTree.TransparentColor = System.Drawing.Color.Transparent
        '
        'tvTweaks
        '
        Me.tvTweaks.BackColor = System.Drawing.Color.White
        Me.tvTweaks.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvTweaks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvTweaks.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvTweaks.ForeColor = System.Drawing.Color.Black
        Me.tvTweaks.HideSelection = False
        Me.tvTweaks.ImageList = Me.imlTree
        Me.tvTweaks.Location = New System.Drawing.Point(3, 26)
        Me.tvTweaks.Name = "tvTweaks"
        Me.tvTweaks.ShowLines = False
        Me.tvTweaks.ShowPlusMinus = False
        Me.tvTweaks.ShowRootLines = False
        Me.tvTweaks.Size = New System.Drawing.Size(532, 278)
        Me.tvTweaks.TabIndex = 57
        '
        'LabelGradient3
        '
        Me.LabelGradient3.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.LabelGradient3.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelGradient3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGradient3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelGradient3.GradientColorOne = System.Drawing.SystemColors.ActiveCaption
        Me.LabelGradient3.GradientColorTwo = System.Drawing.SystemColors.InactiveCaption
        Me.LabelGradient3.Image = CType(resources.GetObject("LabelGradient3.Image"), System.Drawing.Image)
        Me.LabelGradient3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelGradient3.Location = New System.Drawing.Point(3, 3)
        Me.LabelGradient3.Name = "LabelGradient3"
        Me.LabelGradient3.Size = New System.Drawing.Size(532, 23)
        Me.LabelGradient3.TabIndex = 58
        Me.LabelGradient3.Text = "       Available Tweaks"
        Me.LabelGradient3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelGradient1
        '
        Me.LabelGradient1.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.LabelGradient1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelGradient1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGradient1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelGradient1.GradientColorOne = System.Drawing.SystemColors.ActiveCaption
        Me.LabelGradient1.GradientColorTwo = System.Drawing.SystemColors.InactiveCaption
        Me.LabelGradient1.Image = CType(resources.GetObject("LabelGradient1.Image"), System.Drawing.Image)
        Me.LabelGradient1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelGradient1.Location = New System.Drawing.Point(3, 304)
        Me.LabelGradient1.Name = "LabelGradient1"
        Me.LabelGradient1.Size = New System.Drawing.Size(532, 23)
        Me.LabelGradient1.TabIndex = 59
        Me.LabelGradient1.Text = "       Tweak Options && Information"
        Me.LabelGradient1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Bar1
        '
        Me.Bar1.Appearance.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.Appearance.Options.UseFont = True
        Me.Bar1.BarName = "Custom 1"
        Me.Bar1.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.statusInfo), New DevExpress.XtraBars.LinkPersistInfo(Me.barProgress)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Custom 1"
        '
        'statusInfo
        '
        Me.statusInfo.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.statusInfo.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.statusInfo.Id = 0
        Me.statusInfo.Name = "statusInfo"
        Me.statusInfo.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.statusInfo.TextAlignment = System.Drawing.StringAlignment.Near
        Me.statusInfo.Width = 32
        '
        'barProgress
        '
        Me.barProgress.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.barProgress.Caption = "Progress:"
        Me.barProgress.Edit = Me.pBar
        Me.barProgress.Id = 1
        Me.barProgress.Name = "barProgress"
        Me.barProgress.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.barProgress.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.barProgress.Width = 75
        '
        'pBar
        '
        Me.pBar.Name = "pBar"
        '
        'ExplorerSearchForm
        '
        Me.Name = "ExplorerSearchForm"
        CType(Me.baseBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPage.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.chkSearchSystem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSearchHidden.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIncludeSubfolders.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCaseSensitive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMsg.ResumeLayout(False)
        CType(Me.chkTweak.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSearch.ResumeLayout(False)
        CType(Me.pBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
