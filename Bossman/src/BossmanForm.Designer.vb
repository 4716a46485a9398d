Partial Class BossmanForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Friend WithEvents BarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents DockManager As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents imlMainSection As System.Windows.Forms.ImageList
    Friend WithEvents BarAndDockingController As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents tvMainSections As System.Windows.Forms.TreeView
    Friend WithEvents progress As DevExpress.XtraBars.BarEditItem
    Friend WithEvents progressBar As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents sbarPanel1 As DevExpress.XtraBars.BarStaticItem
    Public WithEvents BossStatusBar As DevExpress.XtraBars.Bar
    Friend WithEvents BOSSmenu As DevExpress.XtraBars.Bar
    Friend WithEvents mActions As DevExpress.XtraBars.BarSubItem
    Friend WithEvents miNewBoss As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents miExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mTools As DevExpress.XtraBars.BarSubItem
    Friend WithEvents pnlWelcome As System.Windows.Forms.Panel
    Public WithEvents pnlBaseMain As System.Windows.Forms.Panel
    Public WithEvents picMainBase As System.Windows.Forms.PictureBox
    Friend WithEvents pnlBaseCopyright As System.Windows.Forms.Panel
    Friend WithEvents lBaseCopyright As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnEnable As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lPluginCount As System.Windows.Forms.Label
    Friend WithEvents lWmiStatus As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents miSysMon As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents miFolderGuard As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents miShareMonitor As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bossTreePanel As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents mHelp As DevExpress.XtraBars.BarSubItem
    Friend WithEvents miHelp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents miAbout As DevExpress.XtraBars.BarButtonItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(BossmanForm))
        Me.BarAndDockingController = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.BarManager = New DevExpress.XtraBars.BarManager()
        Me.BossStatusBar = New DevExpress.XtraBars.Bar()
        Me.sbarPanel1 = New DevExpress.XtraBars.BarStaticItem()
        Me.progress = New DevExpress.XtraBars.BarEditItem()
        Me.progressBar = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.BOSSmenu = New DevExpress.XtraBars.Bar()
        Me.mActions = New DevExpress.XtraBars.BarSubItem()
        Me.miNewBoss = New DevExpress.XtraBars.BarButtonItem()
        Me.miExit = New DevExpress.XtraBars.BarButtonItem()
        Me.mTools = New DevExpress.XtraBars.BarSubItem()
        Me.miSysMon = New DevExpress.XtraBars.BarButtonItem()
        Me.miFolderGuard = New DevExpress.XtraBars.BarButtonItem()
        Me.miShareMonitor = New DevExpress.XtraBars.BarButtonItem()
        Me.mHelp = New DevExpress.XtraBars.BarSubItem()
        Me.miHelp = New DevExpress.XtraBars.BarButtonItem()
        Me.miAbout = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.DockManager = New DevExpress.XtraBars.Docking.DockManager()
        Me.imlMainSection = New System.Windows.Forms.ImageList(Me.components)
        Me.bossTreePanel = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.tvMainSections = New System.Windows.Forms.TreeView()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlWelcome = New System.Windows.Forms.Panel()
        Me.pnlBaseMain = New System.Windows.Forms.Panel()
        Me.btnEnable = New DevExpress.XtraEditors.SimpleButton()
        Me.lPluginCount = New System.Windows.Forms.Label()
        Me.lWmiStatus = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.picMainBase = New System.Windows.Forms.PictureBox()
        Me.pnlBaseCopyright = New System.Windows.Forms.Panel()
        Me.lBaseCopyright = New System.Windows.Forms.Label()
        CType(Me.BarAndDockingController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.progressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.bossTreePanel.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        Me.pnlWelcome.SuspendLayout()
        Me.pnlBaseMain.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlBaseCopyright.SuspendLayout()
        Me.SuspendLayout()
        '
        'BarAndDockingController
        '
        Me.BarAndDockingController.AppearancesBar.Bar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarAndDockingController.AppearancesBar.Bar.Options.UseFont = True
        Me.BarAndDockingController.AppearancesBar.Dock.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarAndDockingController.AppearancesBar.Dock.Options.UseFont = True
        Me.BarAndDockingController.AppearancesBar.ItemsFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarAndDockingController.AppearancesBar.MainMenu.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarAndDockingController.AppearancesBar.MainMenu.Options.UseFont = True
        Me.BarAndDockingController.AppearancesBar.StatusBar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarAndDockingController.AppearancesBar.StatusBar.Options.UseFont = True
        Me.BarAndDockingController.AppearancesBar.SubMenu.Menu.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarAndDockingController.AppearancesBar.SubMenu.Menu.Options.UseFont = True
        Me.BarAndDockingController.AppearancesBar.SubMenu.MenuBar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarAndDockingController.AppearancesBar.SubMenu.MenuBar.Options.UseFont = True
        Me.BarAndDockingController.AppearancesBar.SubMenu.SideStrip.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.BarAndDockingController.AppearancesBar.SubMenu.SideStrip.BackColor2 = System.Drawing.SystemColors.InactiveCaption
        Me.BarAndDockingController.AppearancesBar.SubMenu.SideStrip.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarAndDockingController.AppearancesBar.SubMenu.SideStrip.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.BarAndDockingController.AppearancesBar.SubMenu.SideStrip.Options.UseBackColor = True
        Me.BarAndDockingController.AppearancesBar.SubMenu.SideStrip.Options.UseFont = True
        Me.BarAndDockingController.AppearancesBar.SubMenu.SideStripNonRecent.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarAndDockingController.AppearancesBar.SubMenu.SideStripNonRecent.Options.UseFont = True
        Me.BarAndDockingController.AppearancesDocking.ActiveTab.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarAndDockingController.AppearancesDocking.ActiveTab.Options.UseFont = True
        Me.BarAndDockingController.AppearancesDocking.FloatFormCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarAndDockingController.AppearancesDocking.FloatFormCaption.Options.UseFont = True
        Me.BarAndDockingController.AppearancesDocking.FloatFormCaptionActive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarAndDockingController.AppearancesDocking.FloatFormCaptionActive.Options.UseFont = True
        Me.BarAndDockingController.AppearancesDocking.HideContainer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarAndDockingController.AppearancesDocking.HideContainer.Options.UseFont = True
        Me.BarAndDockingController.AppearancesDocking.HidePanelButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarAndDockingController.AppearancesDocking.HidePanelButton.Options.UseFont = True
        Me.BarAndDockingController.AppearancesDocking.HidePanelButtonActive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarAndDockingController.AppearancesDocking.HidePanelButtonActive.Options.UseFont = True
        Me.BarAndDockingController.AppearancesDocking.Panel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarAndDockingController.AppearancesDocking.Panel.Options.UseFont = True
        Me.BarAndDockingController.AppearancesDocking.PanelCaption.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarAndDockingController.AppearancesDocking.PanelCaption.Options.UseFont = True
        Me.BarAndDockingController.AppearancesDocking.PanelCaptionActive.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarAndDockingController.AppearancesDocking.PanelCaptionActive.Options.UseFont = True
        Me.BarAndDockingController.AppearancesDocking.Tabs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarAndDockingController.AppearancesDocking.Tabs.Options.UseFont = True
        Me.BarAndDockingController.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.WindowsXP
        Me.BarAndDockingController.PaintStyleName = "WindowsXP"
        '
        'BarManager
        '
        Me.BarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.BossStatusBar, Me.BOSSmenu})
        Me.BarManager.Controller = Me.BarAndDockingController
        Me.BarManager.DockControls.Add(Me.barDockControlTop)
        Me.BarManager.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager.DockControls.Add(Me.barDockControlRight)
        Me.BarManager.DockManager = Me.DockManager
        Me.BarManager.DockWindowTabFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarManager.Form = Me
        Me.BarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.mActions, Me.progress, Me.sbarPanel1, Me.miNewBoss, Me.miExit, Me.mTools, Me.miSysMon, Me.miFolderGuard, Me.miShareMonitor, Me.mHelp, Me.miHelp, Me.miAbout})
        Me.BarManager.MainMenu = Me.BOSSmenu
        Me.BarManager.MaxItemId = 14
        Me.BarManager.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.progressBar})
        Me.BarManager.StatusBar = Me.BossStatusBar
        Me.BarManager.ToolTipController = Me.ToolTipController
        '
        'BossStatusBar
        '
        Me.BossStatusBar.Appearance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BossStatusBar.Appearance.Options.UseFont = True
        Me.BossStatusBar.BarName = "BossStatusBar"
        Me.BossStatusBar.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.BossStatusBar.DockCol = 0
        Me.BossStatusBar.DockRow = 0
        Me.BossStatusBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.BossStatusBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.sbarPanel1), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.Width, Me.progress, "", False, True, True, 125)})
        Me.BossStatusBar.OptionsBar.AllowQuickCustomization = False
        Me.BossStatusBar.OptionsBar.DrawDragBorder = False
        Me.BossStatusBar.OptionsBar.UseWholeRow = True
        Me.BossStatusBar.Text = "Boss Status Bar"
        '
        'sbarPanel1
        '
        Me.sbarPanel1.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.sbarPanel1.Caption = "CalsaRel BOSS"
        Me.sbarPanel1.Id = 4
        Me.sbarPanel1.Name = "sbarPanel1"
        Me.sbarPanel1.TextAlignment = System.Drawing.StringAlignment.Near
        Me.sbarPanel1.Width = 32
        '
        'progress
        '
        Me.progress.Caption = "Progress: "
        Me.progress.Edit = Me.progressBar
        Me.progress.Id = 3
        Me.progress.Name = "progress"
        Me.progress.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.progress.Width = 125
        '
        'progressBar
        '
        Me.progressBar.Name = "progressBar"
        '
        'BOSSmenu
        '
        Me.BOSSmenu.BarName = "BOSS Main Menu"
        Me.BOSSmenu.DockCol = 0
        Me.BOSSmenu.DockRow = 0
        Me.BOSSmenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.BOSSmenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mActions), New DevExpress.XtraBars.LinkPersistInfo(Me.mTools), New DevExpress.XtraBars.LinkPersistInfo(Me.mHelp)})
        Me.BOSSmenu.OptionsBar.MultiLine = True
        Me.BOSSmenu.OptionsBar.UseWholeRow = True
        Me.BOSSmenu.Text = "BOSS Main Menu"
        '
        'mActions
        '
        Me.mActions.Caption = "Actions"
        Me.mActions.Id = 1
        Me.mActions.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A)
        Me.mActions.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.miNewBoss), New DevExpress.XtraBars.LinkPersistInfo(Me.miExit, True)})
        Me.mActions.Name = "mActions"
        '
        'miNewBoss
        '
        Me.miNewBoss.Caption = "New BOSS Window"
        Me.miNewBoss.Id = 5
        Me.miNewBoss.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.N)
        Me.miNewBoss.Name = "miNewBoss"
        '
        'miExit
        '
        Me.miExit.Caption = "Exit BOSS"
        Me.miExit.Id = 6
        Me.miExit.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X)
        Me.miExit.Name = "miExit"
        '
        'mTools
        '
        Me.mTools.Caption = "Tools"
        Me.mTools.Id = 7
        Me.mTools.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.miSysMon), New DevExpress.XtraBars.LinkPersistInfo(Me.miFolderGuard), New DevExpress.XtraBars.LinkPersistInfo(Me.miShareMonitor)})
        Me.mTools.Name = "mTools"
        '
        'miSysMon
        '
        Me.miSysMon.Caption = "System Monitor"
        Me.miSysMon.Glyph = CType(resources.GetObject("miSysMon.Glyph"), System.Drawing.Image)
        Me.miSysMon.Id = 8
        Me.miSysMon.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F2)
        Me.miSysMon.Name = "miSysMon"
        '
        'miFolderGuard
        '
        Me.miFolderGuard.Caption = "Folder Guard"
        Me.miFolderGuard.Glyph = CType(resources.GetObject("miFolderGuard.Glyph"), System.Drawing.Image)
        Me.miFolderGuard.Id = 9
        Me.miFolderGuard.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F3)
        Me.miFolderGuard.Name = "miFolderGuard"
        '
        'miShareMonitor
        '
        Me.miShareMonitor.Caption = "Shares Activity Monitor"
        Me.miShareMonitor.Glyph = CType(resources.GetObject("miShareMonitor.Glyph"), System.Drawing.Image)
        Me.miShareMonitor.Id = 10
        Me.miShareMonitor.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.miShareMonitor.Name = "miShareMonitor"
        '
        'mHelp
        '
        Me.mHelp.Caption = "Help"
        Me.mHelp.Id = 11
        Me.mHelp.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.miHelp), New DevExpress.XtraBars.LinkPersistInfo(Me.miAbout)})
        Me.mHelp.Name = "mHelp"
        '
        'miHelp
        '
        Me.miHelp.Caption = "Help with BOSS Pro"
        Me.miHelp.Id = 12
        Me.miHelp.Name = "miHelp"
        '
        'miAbout
        '
        Me.miAbout.Caption = "About BOSS Pro"
        Me.miAbout.Id = 13
        Me.miAbout.Name = "miAbout"
        '
        'DockManager
        '
        Me.DockManager.Controller = Me.BarAndDockingController
        Me.DockManager.DockingOptions.ShowCloseButton = False
        Me.DockManager.DockingOptions.ShowMaximizeButton = False
        Me.DockManager.Form = Me
        Me.DockManager.Images = Me.imlMainSection
        Me.DockManager.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.bossTreePanel})
        Me.DockManager.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "System.Windows.Forms.StatusBar"})
        '
        'imlMainSection
        '
        Me.imlMainSection.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlMainSection.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlMainSection.ImageStream = CType(resources.GetObject("imlMainSection.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlMainSection.TransparentColor = System.Drawing.Color.Transparent
        '
        'bossTreePanel
        '
        Me.bossTreePanel.Controls.Add(Me.DockPanel1_Container)
        Me.bossTreePanel.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.bossTreePanel.FloatSize = New System.Drawing.Size(257, 492)
        Me.bossTreePanel.ID = New System.Guid("25039d15-8738-452c-951c-c0ef0b7f4941")
        Me.bossTreePanel.ImageIndex = 0
        Me.bossTreePanel.Location = New System.Drawing.Point(0, 27)
        Me.bossTreePanel.Name = "bossTreePanel"
        Me.bossTreePanel.Options.AllowDockBottom = False
        Me.bossTreePanel.Options.AllowDockTop = False
        Me.bossTreePanel.Size = New System.Drawing.Size(254, 535)
        Me.bossTreePanel.Text = "BOSS Pro Sections"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.tvMainSections)
        Me.DockPanel1_Container.DockPadding.All = 3
        Me.DockPanel1_Container.Location = New System.Drawing.Point(3, 24)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(248, 508)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'tvMainSections
        '
        Me.tvMainSections.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvMainSections.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvMainSections.HideSelection = False
        Me.tvMainSections.ImageList = Me.imlMainSection
        Me.tvMainSections.Indent = 19
        Me.tvMainSections.Location = New System.Drawing.Point(3, 3)
        Me.tvMainSections.Name = "tvMainSections"
        Me.tvMainSections.ShowLines = False
        Me.tvMainSections.ShowRootLines = False
        Me.tvMainSections.Size = New System.Drawing.Size(242, 502)
        Me.tvMainSections.TabIndex = 0
        '
        'ToolTipController
        '
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.RoundRadius = 3
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.Style = New DevExpress.Utils.ViewStyle("ToolTip style", Nothing, New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled Or DevExpress.Utils.StyleOptions.UseBackColor Or DevExpress.Utils.StyleOptions.UseDrawEndEllipsis Or DevExpress.Utils.StyleOptions.UseDrawFocusRect Or DevExpress.Utils.StyleOptions.UseFont Or DevExpress.Utils.StyleOptions.UseForeColor Or DevExpress.Utils.StyleOptions.UseHorzAlignment Or DevExpress.Utils.StyleOptions.UseImage Or DevExpress.Utils.StyleOptions.UseWordWrap Or DevExpress.Utils.StyleOptions.UseVertAlignment, True, True, False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText)
        '
        'pnlBase
        '
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.DockPadding.All = 2
        Me.pnlBase.Location = New System.Drawing.Point(254, 27)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(540, 535)
        Me.pnlBase.TabIndex = 5
        '
        'pnlWelcome
        '
        Me.pnlWelcome.Controls.Add(Me.pnlBaseMain)
        Me.pnlWelcome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlWelcome.Location = New System.Drawing.Point(254, 27)
        Me.pnlWelcome.Name = "pnlWelcome"
        Me.pnlWelcome.Size = New System.Drawing.Size(540, 535)
        Me.pnlWelcome.TabIndex = 0
        '
        'pnlBaseMain
        '
        Me.pnlBaseMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBaseMain.BackColor = System.Drawing.Color.White
        Me.pnlBaseMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBaseMain.Controls.Add(Me.btnEnable)
        Me.pnlBaseMain.Controls.Add(Me.lPluginCount)
        Me.pnlBaseMain.Controls.Add(Me.lWmiStatus)
        Me.pnlBaseMain.Controls.Add(Me.Label13)
        Me.pnlBaseMain.Controls.Add(Me.Label10)
        Me.pnlBaseMain.Controls.Add(Me.PictureBox3)
        Me.pnlBaseMain.Controls.Add(Me.Panel3)
        Me.pnlBaseMain.Controls.Add(Me.picMainBase)
        Me.pnlBaseMain.Controls.Add(Me.pnlBaseCopyright)
        Me.pnlBaseMain.Location = New System.Drawing.Point(9, 18)
        Me.pnlBaseMain.Name = "pnlBaseMain"
        Me.pnlBaseMain.Size = New System.Drawing.Size(523, 499)
        Me.pnlBaseMain.TabIndex = 3
        '
        'btnEnable
        '
        Me.btnEnable.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEnable.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEnable.Location = New System.Drawing.Point(248, 314)
        Me.btnEnable.Name = "btnEnable"
        Me.btnEnable.Size = New System.Drawing.Size(104, 23)
        Me.btnEnable.Style = New DevExpress.Utils.ViewStyle("ControlStyle", Nothing, New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), "", DevExpress.Utils.StyleOptions.StyleEnabled, True, False, False, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.VertAlignment.Center, Nothing, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.ControlText)
        Me.btnEnable.TabIndex = 69
        Me.btnEnable.Text = "Enable WMI"
        Me.btnEnable.ToolTip = "Click this button to enable the Windows Management Istrumentation service."
        Me.btnEnable.Visible = False
        '
        'lPluginCount
        '
        Me.lPluginCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lPluginCount.Location = New System.Drawing.Point(144, 338)
        Me.lPluginCount.Name = "lPluginCount"
        Me.lPluginCount.Size = New System.Drawing.Size(216, 23)
        Me.lPluginCount.TabIndex = 68
        '
        'lWmiStatus
        '
        Me.lWmiStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lWmiStatus.Location = New System.Drawing.Point(128, 316)
        Me.lWmiStatus.Name = "lWmiStatus"
        Me.lWmiStatus.Size = New System.Drawing.Size(124, 23)
        Me.lWmiStatus.TabIndex = 67
        Me.lWmiStatus.Text = "Service Disabled"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label13.Location = New System.Drawing.Point(48, 338)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(104, 23)
        Me.Label13.TabIndex = 66
        Me.Label13.Text = "BOSS Plugins:"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label10.Location = New System.Drawing.Point(48, 316)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 23)
        Me.Label10.TabIndex = 65
        Me.Label10.Text = "WMI Status:"
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(372, 292)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(136, 72)
        Me.PictureBox3.TabIndex = 61
        Me.PictureBox3.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.LightYellow
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.PictureBox2)
        Me.Panel3.Location = New System.Drawing.Point(16, 364)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(489, 80)
        Me.Panel3.TabIndex = 60
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(56, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(409, 56)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "CalsaRel BOSS makes great use of both Windows Management Instrumentation services " & _
            "and Performance Counters service. If either of these have been disabled portions " & _
            "this program will not perform 100%."
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label3.Location = New System.Drawing.Point(48, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 23)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Tech Note:"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        '
        'picMainBase
        '
        Me.picMainBase.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picMainBase.Image = CType(resources.GetObject("picMainBase.Image"), System.Drawing.Image)
        Me.picMainBase.Location = New System.Drawing.Point(4, 4)
        Me.picMainBase.Name = "picMainBase"
        Me.picMainBase.Size = New System.Drawing.Size(512, 444)
        Me.picMainBase.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picMainBase.TabIndex = 9
        Me.picMainBase.TabStop = False
        '
        'pnlBaseCopyright
        '
        Me.pnlBaseCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBaseCopyright.Controls.Add(Me.lBaseCopyright)
        Me.pnlBaseCopyright.DockPadding.Bottom = 5
        Me.pnlBaseCopyright.DockPadding.Left = 35
        Me.pnlBaseCopyright.DockPadding.Right = 32
        Me.pnlBaseCopyright.DockPadding.Top = 5
        Me.pnlBaseCopyright.Location = New System.Drawing.Point(2, 452)
        Me.pnlBaseCopyright.Name = "pnlBaseCopyright"
        Me.pnlBaseCopyright.Size = New System.Drawing.Size(516, 45)
        Me.pnlBaseCopyright.TabIndex = 7
        '
        'lBaseCopyright
        '
        Me.lBaseCopyright.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lBaseCopyright.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lBaseCopyright.Location = New System.Drawing.Point(35, 5)
        Me.lBaseCopyright.Name = "lBaseCopyright"
        Me.lBaseCopyright.Size = New System.Drawing.Size(449, 35)
        Me.lBaseCopyright.TabIndex = 3
        Me.lBaseCopyright.Text = "CalsaRel BOSS is copyright 2005 by CalsaRel and ALL RIGHTS ARE RESERVED. CalsaRel " & _
            "BOSS is copyright protected by Canadian and International copyright laws and any" & _
            " infringement of these laws will result in criminal prosecution."
        '
        'BossmanForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(794, 586)
        Me.Controls.Add(Me.pnlWelcome)
        Me.Controls.Add(Me.pnlBase)
        Me.Controls.Add(Me.bossTreePanel)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "BossmanForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CalsaRel BOSS"
        CType(Me.BarAndDockingController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.progressBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.bossTreePanel.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        Me.pnlWelcome.ResumeLayout(False)
        Me.pnlBaseMain.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pnlBaseCopyright.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
